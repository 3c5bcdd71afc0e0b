Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Imaging.Converters
''' <summary>
''' Holds one microscope study: its descriptive fields, the images in Les_Images and the microscope
''' with its objectives. The histogram, binning and contour methods all work on
''' Les_Images(Current_Image).
''' </summary>
Public Class OPTI
    '###########################################################################################################
    '###### Les fonctions propres à la lecture et l'écriture des fichiers microstructure au format binaire
    '###########################################################################################################
    Public Nom_Echantillon As String
    Public Nom_Auteur As String
    Public Compagny As String
    Public Origine_Image As String
    Public Microscope As Opti_Microscope

    Public Repertoire_Fichier As String
    Public Current_Image As Integer                 'Indique quelle est l'image courante
    Public Les_Images() As Opti_Image
    '=================================================================================================
    'structure d'image
    Public Structure Opti_Image
        '-------réél--------------------------------------
        Public L_Image() As Single

        Public Max_Val As Single          'valeur maximum de la matrice du niveau de gris
        Public Min_Val As Single          'valeur minimum de la matrice du niveau de gris
        Public Objectif As Opti_Objectif  'objectif utilisé pour prendre l'image

        '-------Entier-------------------------------------
        Public Commentaire As String      'texte libre pour permettre de mettre un commentaire sur l'image
        Public Traitement As String       'texte indiquant le type de traitement. Ce texte est systématiquement 'augmenté d'une ligne au fur et à mesure de la réalisation du traitement

        Public Identite_mere As Integer   'Identité de l'image mère (si une image est déduite d'une autre 'par un traitement)
        Public Identite_fille As Integer  'Identité de l'image fille (si une image est le siège d'un 'traitement, elle peut engendrer une autre image

        '-------Les différents paramètres----------------------------------------------------
        Public Nbpix_X As Integer         'Nombre de pixels suivant "X" de l'image
        Public Nbpix_Y As Integer         'Nombre de pixels suivant "Y" les types sont autorisés : Int32, Int16 et Byte

        Public Planimetrie As Opti_Planimetrie  'Structure de calcul de Planimetrie après un seuillage
        Public Planimetrie_Surf As Opti_Planimetrie  'Structure de calcul de Planimetrie après un seuillage
        '-------calcul structure des intercepts -----------------------------------------------
        Public Intercepts As Opti_Intercepts                'Structure de calcul de grandeurs à partir d'interception de lignes
        Public Intercepts_Heyn As Opti_Intercepts
        Public Intercepts_Hillard As Opti_Intercepts
        Public Intercepts_Abrams As Opti_Intercepts
        Public Intercepts_Heyn_Abrams As Opti_Intercepts
        Public Intercepts_Snyder_0 As Opti_Intercepts
        Public Intercepts_Snyder_45 As Opti_Intercepts
        Public Intercepts_Snyder_90 As Opti_Intercepts
        Public Intercepts_Snyder_135 As Opti_Intercepts

        Public Image_comparison As Integer
        Public Taille_Grain As Single
    End Structure

    '=================================================================================================
    'type microscope
    Public Structure Opti_Microscope
        Public Nom As String                 'le nom du microscope
        Public Camera_type As String         'le type de la caméra utilisée
        Public Connection_type As String     'le type de connexion entre le micro et PC (Firewire ou USB)
        Public Quel_Objectif As Integer      'indique quel objectif est utilisé
        Public Nb_Objectifs As Integer       'le nombre d'objectifs
        Public Les_objectifs() As Opti_Objectif 'liste des objectifs
    End Structure
    '=================================================================================================
    'type objectif
    Public Structure Opti_Objectif
        Public Texte As String
        Public Grandissement As Single        'le grandissement (x20?)
        Public Taille_Pixel_X As Single       'la taille correspondante d'un pixel sur l'objectif suivant "X"
        'en microns microscopiques
        Public Taille_Pixel_Y As Single       'la taille correspondante d'un pixel sur l'objectif suivant "Y"
        'en microns microscopiques
    End Structure
    '=================================================================================================
    'type Image binaire
    Public Structure Opti_Planimetrie
        Public Calcul_fait As Boolean  'Indique si le calcul de la planimétrie est déjà réalisé
        Public Diametre As Integer        'Le diamètre de la vue Planimétrique
        Public X_centre As Integer        'Le Xcentre de la vue Planimétrique
        Public Y_centre As Integer        'Le ycentre de la vue Planimétrique

        Public Indice_G As Single         'indice de la granulométrie
        Public Surf_Moyenne_Grain As Single 'Surface moyenne des grains dans cette planimétrie
        Public Nb_grain As Integer        'Le nombre de grain dans la vue planimétrique

        Public Surface_Grain() As Single  'les surfaces des grains (1d grains),en pixel ou mesuree(100 en pixel =30?m² par exemple)
        Public Centre_Grain() As Long     'le centre du grain,en pixel ou mesuree(100 en pixel =30? par exemple)
        Public Ellipticite_ratio() As Single  'l'ellipticité des grains
        Public Ellipticite_angle() As Single  'l'angle de la grande direction de l'ellipse
        Public Flag_Bord() As Single      'flag des grains du bord (OK ou à éliminer).OK=1,pas OK=0

    End Structure

    Public Structure Opti_Intercepts   'definie des lignes de coupe horizontale de l'image
        'et le no de ligne correspond à no de ligne*espacement des lignes en pixels.
        'Le nombre d'intersection par ligne est identifié resp. au no de ligne
        'Les longueurs de lignes sont au niveau du centre optique
        'A_l est le ratio entre l'air intercepté et la longueur de la coupe, donc les surfaces
        'se parallelisent et la longueur aussi.
        Public Calcul_fait As Boolean  'Indique si le calcul de la planimétrie est déjà réalisé
        Public Diametre As Integer        'Le diamètre(circulaire) de la vue line
        Public X_centre As Integer        'Les coordonnees(x,y) du centre de la vue line
        Public Y_centre As Integer
        Public Nb_lignes As Integer       'Le nombre de lignes(horizontales)
        Public Nb_intersect() As Single    'Le nombre d'intesectionrésultant avec
        'les bords des grains sur chaque ligne
        Public Lg_Lignes() As Single        'Les longueurs de lignes considerees
        Public A_l() As Single              'Les ratios des surfaces interceptees (x (ou A) resp. aux longueurs de lignes
        Public Indice_G() As Single         'indice de la granulométrie pour chaque ligne
        Public A_l_moyen As Single          'moyenne des ratios des surf. interceptees
        Public indice_G_moyen As Single     'indice de granulométrie moyen


    End Structure
    '=================================================================================================
    '=================================================================================================

    Public Sub Read_bin(ByRef Num_Fichier As Integer)
        '---- lecture résultats de l'étude de la microstructure-----------

        FileGetObject(Num_Fichier, Nom_Echantillon)
        ' Every field is read in the exact order Write_bin writes it, starting after the two
        ' header markers that read_bin_file has already consumed. Adding, removing or reordering a
        ' field on one side breaks every file written by the other.
        FileGetObject(Num_Fichier, Nom_Auteur)
        FileGetObject(Num_Fichier, Compagny)
        FileGetObject(Num_Fichier, Origine_Image)
        FileGetObject(Num_Fichier, Repertoire_Fichier)
        ' The histogram, binning and contour methods index Les_Images with this value, so it must
        ' be a valid image index.
        FileGetObject(Num_Fichier, Current_Image)

        '-----lecture des images------------------------------------
        Dim nbdimages As Integer
        FileGetObject(Num_Fichier, nbdimages)
        Verifier_Nombre(Num_Fichier, nbdimages, 4)

        ' A count of 0 gives ReDim Les_Images(-1), a zero-length array, and the loop below does
        ' not run.
        ReDim Les_Images(nbdimages - 1)
        For k = 0 To nbdimages - 1
            With Les_Images(k)
                FileGetObject(Num_Fichier, .Nbpix_X)
                FileGetObject(Num_Fichier, .Nbpix_Y)
                Verifier_Nombre(Num_Fichier, .Nbpix_X, 0)
                Verifier_Nombre(Num_Fichier, .Nbpix_Y, 0)
                ' CLng keeps the product from overflowing Integer before the check, since 50000 ×
                ' 50000 is 2.5e9 and past Integer's range. Each pixel is a 4-byte Single.
                Verifier_Nombre(Num_Fichier, CLng(.Nbpix_X) * CLng(.Nbpix_Y), 4)
                ' The array must be sized before FileGetObject so that exactly Nbpix_X × Nbpix_Y
                ' values are read. Pixel (x, y) sits at x + y * Nbpix_X.
                ReDim .L_Image(.Nbpix_X * .Nbpix_Y - 1)
                FileGetObject(Num_Fichier, .L_Image)
                FileGetObject(Num_Fichier, .Max_Val)
                FileGetObject(Num_Fichier, .Min_Val)
                FileGetObject(Num_Fichier, .Objectif.Texte)
                FileGetObject(Num_Fichier, .Objectif.Grandissement)
                FileGetObject(Num_Fichier, .Objectif.Taille_Pixel_X)
                FileGetObject(Num_Fichier, .Objectif.Taille_Pixel_Y)
                FileGetObject(Num_Fichier, .Commentaire)
                FileGetObject(Num_Fichier, .Traitement)
                FileGetObject(Num_Fichier, .Identite_mere)
                FileGetObject(Num_Fichier, .Identite_fille)

                ' Both readers fill the fresh default structures made by the ReDim above. A block
                ' saved with no grains or no lines comes back with Nothing arrays and zero means.
                Read_bin_Planimetrie(Num_Fichier, .Planimetrie)
                Read_bin_Planimetrie(Num_Fichier, .Planimetrie_Surf)

                Read_bin_Intercepts(Num_Fichier, .Intercepts)
                Read_bin_Intercepts(Num_Fichier, .Intercepts_Heyn)
                Read_bin_Intercepts(Num_Fichier, .Intercepts_Hillard)
                Read_bin_Intercepts(Num_Fichier, .Intercepts_Abrams)
                Read_bin_Intercepts(Num_Fichier, .Intercepts_Heyn_Abrams)

                Read_bin_Intercepts(Num_Fichier, .Intercepts_Snyder_0)
                Read_bin_Intercepts(Num_Fichier, .Intercepts_Snyder_45)
                Read_bin_Intercepts(Num_Fichier, .Intercepts_Snyder_90)
                Read_bin_Intercepts(Num_Fichier, .Intercepts_Snyder_135)

                FileGetObject(Num_Fichier, .Image_comparison)
                FileGetObject(Num_Fichier, .Taille_Grain)

            End With

        Next

        '-----lecture du microscope------------------------------------
        FileGetObject(Num_Fichier, Microscope.Nom)
        FileGetObject(Num_Fichier, Microscope.Camera_type)
        FileGetObject(Num_Fichier, Microscope.Connection_type)
        FileGetObject(Num_Fichier, Microscope.Quel_Objectif)
        FileGetObject(Num_Fichier, Microscope.Nb_Objectifs)
        Verifier_Nombre(Num_Fichier, Microscope.Nb_Objectifs, 4)
        ' The writer loops over Nb_Objectifs, so Les_objectifs must hold at least that many
        ' entries when saving. A count of 0 gives an empty array here.
        ReDim Microscope.Les_objectifs(Microscope.Nb_Objectifs - 1)
        For k = 0 To Microscope.Nb_Objectifs - 1
            FileGetObject(Num_Fichier, Microscope.Les_objectifs(k).Texte)
            FileGetObject(Num_Fichier, Microscope.Les_objectifs(k).Grandissement)
            FileGetObject(Num_Fichier, Microscope.Les_objectifs(k).Taille_Pixel_X)
            FileGetObject(Num_Fichier, Microscope.Les_objectifs(k).Taille_Pixel_Y)
        Next

    End Sub

    ''' <summary>
    ''' Throws InvalidDataException when a count read from the file is negative or would need more
    ''' bytes than remain after the current position. A Taille_Element of 0 checks only the sign.
    ''' </summary>
    Private Shared Sub Verifier_Nombre(ByVal Num_Fichier As Integer, ByVal Nb_Elements As Long, ByVal Taille_Element As Integer)
        'le nombre lu doit être positif et tenir dans ce qui reste du fichier
        If Nb_Elements < 0 OrElse Nb_Elements * Taille_Element > LOF(Num_Fichier) - Seek(Num_Fichier) + 1 Then
            Throw New System.IO.InvalidDataException("Invalid element count in TORVATRO file")
        End If
    End Sub

    ''' <summary>
    ''' Writes the header markers, the study fields, every image, the microscope and two closing
    ''' markers, in the order Read_bin expects.
    ''' </summary>
    Public Sub Write_bin(ByRef Nom_Fichier As String)
        Dim Num_Fich As Integer
        Dim texte_ctrl As String

        'on ouvre le fichier
        Num_Fich = FreeFile()
        FileClose(Num_Fich)

        FileOpen(Num_Fich, Nom_Fichier, OpenMode.Binary)


        'on met le bandeau identifiant le type de fichier
        texte_ctrl = "ATEXFILE"
        ' read_bin_file checks this marker by reading exactly eight characters, so its text must
        ' stay in step with that loop.
        FilePut(Num_Fich, texte_ctrl)
        '---- écriture résultats de l'étude de la microstructure-----------
        'quelques points de controle

        texte_ctrl = "CODE_TORVATRO_DEB OPTI"
        ' read_bin_file reads exactly twenty-two characters here, the length of this text.
        FilePut(Num_Fich, texte_ctrl)

        ' The = test is true for both Nothing and an empty string, so either is replaced by
        ' placeholder text before saving. The field keeps that text afterwards.
        If Nom_Echantillon = vbNullString Then Nom_Echantillon = "Nom echantillon"
        FilePutObject(Num_Fich, Nom_Echantillon)

        If Nom_Auteur = vbNullString Then Nom_Auteur = "Nom auteur"
        FilePutObject(Num_Fich, Nom_Auteur)

        If Compagny = vbNullString Then Compagny = "Company"
        FilePutObject(Num_Fich, Compagny)

        If Origine_Image = vbNullString Then Origine_Image = "Origine image"
        FilePutObject(Num_Fich, Origine_Image)

        If Repertoire_Fichier = vbNullString Then Repertoire_Fichier = " "
        FilePutObject(Num_Fich, Repertoire_Fichier)

        FilePutObject(Num_Fich, Current_Image)

        '-----ecriture des images------------------------------------
        FilePutObject(Num_Fich, Les_Images.Count)
        ' For Each copies each Opti_Image structure, so the placeholder assignments to Commentaire
        ' and Traitement below change only the copy, not Les_Images.
        For Each Une_Image As Opti_Image In Les_Images
            With Une_Image

                FilePutObject(Num_Fich, .Nbpix_X)
                FilePutObject(Num_Fich, .Nbpix_Y)
                FilePutObject(Num_Fich, .L_Image)
                FilePutObject(Num_Fich, .Max_Val)
                FilePutObject(Num_Fich, .Min_Val)
                FilePutObject(Num_Fich, .Objectif.Texte)
                FilePutObject(Num_Fich, .Objectif.Grandissement)
                FilePutObject(Num_Fich, .Objectif.Taille_Pixel_X)
                FilePutObject(Num_Fich, .Objectif.Taille_Pixel_Y)
                If .Commentaire = vbNullString Then .Commentaire = " "
                FilePutObject(Num_Fich, .Commentaire)
                If .Traitement = vbNullString Then .Traitement = " "
                FilePutObject(Num_Fich, .Traitement)
                FilePutObject(Num_Fich, .Identite_mere)
                FilePutObject(Num_Fich, .Identite_fille)

                Write_bin_Planimetrie(Num_Fich, .Planimetrie)
                Write_bin_Planimetrie(Num_Fich, .Planimetrie_Surf)

                Write_bin_Intercepts(Num_Fich, .Intercepts)
                Write_bin_Intercepts(Num_Fich, .Intercepts_Heyn)
                Write_bin_Intercepts(Num_Fich, .Intercepts_Hillard)
                Write_bin_Intercepts(Num_Fich, .Intercepts_Abrams)
                Write_bin_Intercepts(Num_Fich, .Intercepts_Heyn_Abrams)

                Write_bin_Intercepts(Num_Fich, .Intercepts_Snyder_0)
                Write_bin_Intercepts(Num_Fich, .Intercepts_Snyder_45)
                Write_bin_Intercepts(Num_Fich, .Intercepts_Snyder_90)
                Write_bin_Intercepts(Num_Fich, .Intercepts_Snyder_135)

                FilePutObject(Num_Fich, .Image_comparison)
                FilePutObject(Num_Fich, .Taille_Grain)

            End With
        Next
        '-----ecriture du microscope------------------------------------
        FilePutObject(Num_Fich, Microscope.Nom)
        FilePutObject(Num_Fich, Microscope.Camera_type)
        FilePutObject(Num_Fich, Microscope.Connection_type)
        FilePutObject(Num_Fich, Microscope.Quel_Objectif)
        FilePutObject(Num_Fich, Microscope.Nb_Objectifs)
        For k = 0 To Microscope.Nb_Objectifs - 1
            FilePutObject(Num_Fich, Microscope.Les_objectifs(k).Texte)
            FilePutObject(Num_Fich, Microscope.Les_objectifs(k).Grandissement)
            FilePutObject(Num_Fich, Microscope.Les_objectifs(k).Taille_Pixel_X)
            FilePutObject(Num_Fich, Microscope.Les_objectifs(k).Taille_Pixel_Y)
        Next

        'quelques points de controle
        texte_ctrl = "CODE_TORVATRO_FIN OPTI"
        FilePut(Num_Fich, texte_ctrl)

        'on termine le fichier par un bandeau pour repositionner le read à la fin
        texte_ctrl = "ENDOFFILE_ATEXFILE"
        FilePut(Num_Fich, texte_ctrl)

        FileClose(Num_Fich)
    End Sub
    ''' <summary>
    ''' Each array must hold Nb_grain elements, the count Read_bin_Planimetrie allocates before
    ''' reading.
    ''' </summary>
    Private Sub Write_bin_Planimetrie(ByRef Num_Fich As Integer, ByRef Plani As Opti_Planimetrie)
        FilePutObject(Num_Fich, Plani.Calcul_fait)
        FilePutObject(Num_Fich, Plani.Diametre)
        FilePutObject(Num_Fich, Plani.X_centre)
        FilePutObject(Num_Fich, Plani.Y_centre)
        FilePutObject(Num_Fich, Plani.Indice_G)
        FilePutObject(Num_Fich, Plani.Surf_Moyenne_Grain)
        FilePutObject(Num_Fich, Plani.Nb_grain)
        ' The arrays are written only when Nb_grain is positive. Read_bin_Planimetrie uses the
        ' same test to decide whether to read them, so both sides must keep it.
        If Plani.Nb_grain > 0 Then
            FilePutObject(Num_Fich, Plani.Surface_Grain)
            FilePutObject(Num_Fich, Plani.Centre_Grain)
            FilePutObject(Num_Fich, Plani.Ellipticite_ratio)
            FilePutObject(Num_Fich, Plani.Ellipticite_angle)
            FilePutObject(Num_Fich, Plani.Flag_Bord)
        End If
    End Sub

    Private Sub Write_bin_Intercepts(ByRef Num_Fich As Integer, ByRef Intecep As Opti_Intercepts)
        FilePutObject(Num_Fich, Intecep.Calcul_fait)
        FilePutObject(Num_Fich, Intecep.Diametre)
        FilePutObject(Num_Fich, Intecep.X_centre)
        FilePutObject(Num_Fich, Intecep.Y_centre)
        FilePutObject(Num_Fich, Intecep.Nb_lignes)
        ' This is the same gate as in Read_bin_Intercepts. With no lines, the two means are not
        ' saved either.
        If Intecep.Nb_lignes > 0 Then
            FilePutObject(Num_Fich, Intecep.Nb_intersect)
            FilePutObject(Num_Fich, Intecep.Lg_Lignes)
            FilePutObject(Num_Fich, Intecep.A_l)
            FilePutObject(Num_Fich, Intecep.Indice_G)
            FilePutObject(Num_Fich, Intecep.A_l_moyen)
            FilePutObject(Num_Fich, Intecep.indice_G_moyen)
        End If
    End Sub
    Private Sub Read_bin_Planimetrie(ByRef Num_Fich As Integer, ByRef Plani As Opti_Planimetrie)

        FileGetObject(Num_Fich, Plani.Calcul_fait)
        FileGetObject(Num_Fich, Plani.Diametre)
        FileGetObject(Num_Fich, Plani.X_centre)
        FileGetObject(Num_Fich, Plani.Y_centre)
        FileGetObject(Num_Fich, Plani.Indice_G)
        FileGetObject(Num_Fich, Plani.Surf_Moyenne_Grain)
        FileGetObject(Num_Fich, Plani.Nb_grain)
        If Plani.Nb_grain > 0 Then
            ' Rejects grain counts that cannot fit in the remaining bytes at 4 bytes each. The
            ' five arrays then get exactly Nb_grain elements before being filled.
            Verifier_Nombre(Num_Fich, Plani.Nb_grain, 4)
            ReDim Plani.Surface_Grain(Plani.Nb_grain - 1)
            ReDim Plani.Centre_Grain(Plani.Nb_grain - 1)
            ReDim Plani.Ellipticite_ratio(Plani.Nb_grain - 1)
            ReDim Plani.Ellipticite_angle(Plani.Nb_grain - 1)
            ReDim Plani.Flag_Bord(Plani.Nb_grain - 1)
            FileGetObject(Num_Fich, Plani.Surface_Grain)
            FileGetObject(Num_Fich, Plani.Centre_Grain)
            FileGetObject(Num_Fich, Plani.Ellipticite_ratio)
            FileGetObject(Num_Fich, Plani.Ellipticite_angle)
            FileGetObject(Num_Fich, Plani.Flag_Bord)
        End If
    End Sub

    Private Sub Read_bin_Intercepts(ByRef Num_Fich As Integer, ByRef Intecep As Opti_Intercepts)
        FileGetObject(Num_Fich, Intecep.Calcul_fait)
        FileGetObject(Num_Fich, Intecep.Diametre)
        FileGetObject(Num_Fich, Intecep.X_centre)
        FileGetObject(Num_Fich, Intecep.Y_centre)
        FileGetObject(Num_Fich, Intecep.Nb_lignes)
        If Intecep.Nb_lignes > 0 Then
            FileGetObject(Num_Fich, Intecep.Nb_intersect)
            FileGetObject(Num_Fich, Intecep.Lg_Lignes)
            FileGetObject(Num_Fich, Intecep.A_l)
            FileGetObject(Num_Fich, Intecep.Indice_G)
            FileGetObject(Num_Fich, Intecep.A_l_moyen)
            FileGetObject(Num_Fich, Intecep.indice_G_moyen)
        End If
    End Sub

    Public Sub read_bin_file(ByRef Nom_Fichier As String)
        'on ouvre le fichier binaire ATEXfile
        Dim Num_Fich As Integer
        Num_Fich = FreeFile()

        FileOpen(Num_Fich, Nom_Fichier, OpenMode.Binary)
        Dim monstr As String = ""
        Dim ok_ATEXFILE As Boolean

        ' Reads the 8-character marker one Char at a time. On any other file the comparison fails,
        ' and the file is closed before the message.
        For k = 0 To 7
            Dim monchar As Char
            FileGet(Num_Fich, monchar)
            monstr = monstr & monchar
        Next
        'si ok_ATEXFILE=false on a pas un fichier "ATEXFILE"
        ok_ATEXFILE = (monstr = "ATEXFILE")
        If (ok_ATEXFILE = False) Then
            FileClose(Num_Fich)
            ' Whatever the answer, the sub returns with nothing read.
            Dim dlgResult As DialogResult = (New MessageBox("This file is not an TORVATRO file", False, False, "echec")).ShowDialog()

            Select Case dlgResult
                Case DialogResult.Yes
                    Exit Sub
                Case DialogResult.No
                    Exit Sub
            End Select

            Exit Sub
        End If

        '-----on lit la suite pour vérifier si c'est un fichier image ----
        monstr = ""
        ' The second marker is 22 characters long. Only a file that passes both checks reaches
        ' Read_bin.
        For k = 0 To 21
            Dim monchar As Char
            FileGet(Num_Fich, monchar)
            monstr = monstr & monchar
        Next

        ok_ATEXFILE = (monstr = "CODE_TORVATRO_DEB OPTI")
        If ok_ATEXFILE = False Then
            FileClose(Num_Fich)
            Dim dlgResult As DialogResult = (New MessageBox("This file is not an TORVATRO image file", False, False, "echec")).ShowDialog()

            Select Case dlgResult
                Case DialogResult.Yes
                    Exit Sub
                Case DialogResult.No
                    Exit Sub
            End Select

            Exit Sub
        End If

        '-----on lit -------------------------
        Call Read_bin(Num_Fich)
        FileClose(Num_Fich)

    End Sub

    ''' <summary>
    ''' Draws the intensity histogram of Les_Images(Current_Image) into the first chart area, which
    ''' must already exist on le_chart. Bars are percentages of the pixels above -999.
    ''' </summary>
    Public Sub Create_Histo_Chart(ByRef le_chart As Chart)
        Dim nbpix_X As Integer, nbpix_y As Integer
        Dim nb_bandes As Integer
        Dim Tabl_histo() As Single, i As Integer, val_bande As Integer, tot_pix As Integer
        Dim monmin As Single, monmax As Single, mon_pas As Single
        Dim monmax_Y As Single, macouleur As Color

        nbpix_X = Les_Images(Current_Image).Nbpix_X
        nbpix_y = Les_Images(Current_Image).Nbpix_Y
        Dim nbpix As Integer
        nbpix = nbpix_X * nbpix_y
        If nbpix = 0 Then Exit Sub
        ' Min and max include pixels at or below -999, even though those pixels are not counted
        ' below.
        monmin = Les_Images(Current_Image).L_Image.AsParallel().Min() 'Pour avoir la meme échelle que nous dans l'affichage de notre image convertie
        monmax = Les_Images(Current_Image).L_Image.AsParallel().Max() 'Pour avoir la meme échelle que nous dans l'affichage de notre image convertie

        ' Math.Log is the natural log. For 1,000,000 pixels it gives 1 + 138.16 / 6 ≈ 24.03, so 24
        ' bands.
        nb_bandes = CInt(1 + 10 * Math.Log(nbpix) / 3 / 2)
        mon_pas = (monmax - monmin) / nb_bandes
        ' When every pixel has the same value the step would be 0. A step of 1 puts them all in
        ' band 1.
        If mon_pas = 0 Then mon_pas = 1
        ReDim Tabl_histo(nb_bandes + 1)

        tot_pix = 0
        For i = 0 To nbpix_X * nbpix_y - 1
            If Les_Images(Current_Image).L_Image(i) > -999 Then
                ' The +1 shifts indices to 1..nb_bandes + 1. The maximum value lands in band
                ' nb_bandes + 1, and slot 0 is never filled.
                val_bande = CInt(Int((Les_Images(Current_Image).L_Image(i) - monmin) / mon_pas) + 1)
                Tabl_histo(val_bande) = Tabl_histo(val_bande) + 1
                tot_pix = tot_pix + 1
            End If
        Next

        'Calcul de pourcentage de chaque case
        For i = 0 To nb_bandes + 1
            Tabl_histo(i) = Tabl_histo(i) / tot_pix * 100
        Next

        'calcul des max de y
        monmax_Y = Tabl_histo.AsParallel().Max()

        'add new Chartarea --> axis to the chart control
        Dim les_axes As New ChartArea
        le_chart.Series.Clear()
        'add new serie to the chart control
        le_chart.Series.Add("0")


        For i = 0 To nb_bandes + 1

            macouleur = Color.FromArgb(255, 255, 0, 0)
            ' Slot i is labelled monmin + i * mon_pas, the upper edge of the values it holds. With
            ' min 0 and step 10, a pixel of 25 goes to slot 3 and is shown at 30.
            le_chart.Series(0).Points.AddXY(Math.Round(monmin + i * mon_pas, 0), Tabl_histo(i))
            ' ElementAt(i) is the point just added, because the series was cleared and recreated
            ' above.
            le_chart.Series(0).Points.ElementAt(i).Color = macouleur
        Next

        le_chart.ChartAreas(0).AxisX.Title = "Intensity"
        le_chart.ChartAreas(0).AxisY.Title = "Fraction (%)"
        ' The axis top is set to the tallest bar, so that bar reaches the top of the plot.
        le_chart.ChartAreas(0).AxisY.Maximum = monmax_Y

        'assign a style to the series 
        For Each serie As Series In le_chart.Series
            serie.CustomProperties = "DrawingStyle=cylinder"
        Next
        le_chart.Visible = True

    End Sub

    ''' <summary>
    ''' Draws a histogram of Array_to_plot into le_chart's first chart area. Values at or below -999
    ''' are left out of the counts.
    ''' </summary>
    Public Sub Create_Histo_grains(ByRef le_chart As Chart, ByRef Array_to_plot() As Single)
        Dim nb_bandes As Integer
        Dim Tabl_histo() As Single, i As Integer, val_bande As Integer, tot_pix As Integer
        Dim monmin As Single, monmax As Single, mon_pas As Single
        Dim monmax_Y As Single, macouleur As Color

        Dim nbpix As Integer
        nbpix = Array_to_plot.Length
        If nbpix = 0 Then Exit Sub
        ' The lower bound is clamped to 0, so bands start at 0 when all values are positive.
        monmin = Math.Max(0, Array_to_plot.AsParallel().Min()) 'Pour avoir la meme échelle que nous dans l'affichage de notre image convertie
        monmax = Array_to_plot.AsParallel().Max() 'Pour avoir la meme échelle que nous dans l'affichage de notre image convertie

        ' For 100 grains this gives 1 + 10 × 4.605 / 6 ≈ 8.68, rounded to 9 bands.
        nb_bandes = CInt(1 + 10 * Math.Log(nbpix) / 3 / 2)
        mon_pas = (monmax - monmin) / nb_bandes
        If mon_pas = 0 Then mon_pas = 1
        ReDim Tabl_histo(nb_bandes)

        tot_pix = 0
        For i = 0 To nbpix - 1
            If Array_to_plot(i) > -999 Then
                ' There is no +1 here: indices run 0..nb_bandes, and the maximum value fills slot
                ' nb_bandes on its own. With values from 0 to 18 and 9 bands, the step is 2 and 18
                ' goes to slot 9.
                val_bande = Int((Array_to_plot(i) - monmin) / mon_pas)
                Tabl_histo(val_bande) = Tabl_histo(val_bande) + 1
                tot_pix = tot_pix + 1
            End If
        Next

        'Calcul de pourcentage de chaque case
        For i = 0 To nb_bandes
            Tabl_histo(i) = Tabl_histo(i) / tot_pix * 100
        Next

        'calcul des max de y
        monmax_Y = Tabl_histo.AsParallel().Max()

        'add new Chartarea --> axis to the chart control
        Dim les_axes As New ChartArea
        le_chart.Series.Clear()
        'add new serie to the chart control
        le_chart.Series.Add("0")
        'on dessine l'histo avec un shift de bande de mon_pas/2


        For i = 0 To nb_bandes
            macouleur = Color.FromArgb(255, 255, 0, 0)
            ' Each bar is centred on its band. With min 0 and step 2, slot 2 holds values from 4
            ' up to 6 and is drawn at 5.
            le_chart.Series(0).Points.AddXY(Math.Round(monmin + (0.5 + i) * mon_pas, 1), Tabl_histo(i))
            le_chart.Series(0).Points.ElementAt(i).Color = macouleur
        Next

        le_chart.ChartAreas(0).AxisX.Title = "Grain diameter"
        le_chart.ChartAreas(0).AxisY.Title = "Fraction (%)"
        le_chart.ChartAreas(0).AxisY.Maximum = monmax_Y
        le_chart.ChartAreas(0).AxisX.Interval = Math.Round(mon_pas, 1)
        ' Half a step of margin on each side keeps the first and last centred bars inside the
        ' axis.
        le_chart.ChartAreas(0).AxisX.Minimum = Math.Round(monmin - mon_pas / 2, 1)
        le_chart.ChartAreas(0).AxisX.Maximum = Math.Round(monmax + mon_pas / 2, 1)
        'assign a style to the series 
        For Each serie As Series In le_chart.Series
            serie.CustomProperties = "DrawingStyle=cylinder"
        Next
        le_chart.Visible = True

    End Sub

    ''' <summary>
    ''' Returns a half-size bitmap where each output pixel is the largest value of a 2 × 2 block of
    ''' the current image.
    ''' </summary>
    Public Function Binning_Max() As Bitmap
        Dim Mon_bitmap_new_X As Integer, Mon_bitmap_new_Y As Integer
        Dim pval As Single
        Dim Mon_bitmap_new As Bitmap
        ' CInt rounds halves to even, so a width of 5 gives 2 and a width of 7 gives 4.
        Mon_bitmap_new_X = CInt(Les_Images(Current_Image).Nbpix_X / 2)
        Mon_bitmap_new_Y = CInt(Les_Images(Current_Image).Nbpix_Y / 2)
        Mon_bitmap_new = New Bitmap(Mon_bitmap_new_X, Mon_bitmap_new_Y)
        Dim bin_array_1D(Mon_bitmap_new_X * Mon_bitmap_new_Y - 1) As Single
        Dim compt_x As Integer = -1, compt_y As Integer = -1
        For i = 0 To Les_Images(Current_Image).Nbpix_X - 1 - 2 Step 2
            compt_x = compt_x + 1
            compt_y = -1
            For j = 0 To Les_Images(Current_Image).Nbpix_Y - 1 - 2 Step 2
                compt_y = compt_y + 1
                'Calcul du maximum, pour chaque carré de 1 pixel sur 1 pixel pour en faire des groupe de 4 pixels
                pval = Les_Images(Current_Image).L_Image(i + j * Les_Images(Current_Image).Nbpix_X)
                pval = Math.Max(pval, Les_Images(Current_Image).L_Image(i + 1 + j * Les_Images(Current_Image).Nbpix_X))
                pval = Math.Max(pval, Les_Images(Current_Image).L_Image(i + (j + 1) * Les_Images(Current_Image).Nbpix_X))
                pval = Math.Max(pval, Les_Images(Current_Image).L_Image(i + 1 + (j + 1) * Les_Images(Current_Image).Nbpix_X))
                ' The output uses the same row-by-row layout with the halved width.
                bin_array_1D(compt_x + compt_y * CInt(Les_Images(Current_Image).Nbpix_X / 2)) = pval
            Next
        Next
        Dim monArrayToImage As ArrayToImage = New ArrayToImage(CInt(Les_Images(Current_Image).Nbpix_X / 2), CInt(Les_Images(Current_Image).Nbpix_Y / 2))
        monArrayToImage.Convert(bin_array_1D, Mon_bitmap_new)

        Return Mon_bitmap_new
    End Function

    ''' <summary>
    ''' Works as Binning_Max does, but keeps the smallest value of each 2 × 2 block.
    ''' </summary>
    Public Function Binning_Min() As Bitmap
        Dim Mon_bitmap_new_X As Integer, Mon_bitmap_new_Y As Integer
        Dim pval As Single
        Dim Mon_bitmap_new As Bitmap
        Mon_bitmap_new_X = CInt(Les_Images(Current_Image).Nbpix_X / 2)
        Mon_bitmap_new_Y = CInt(Les_Images(Current_Image).Nbpix_Y / 2)
        Mon_bitmap_new = New Bitmap(Mon_bitmap_new_X, Mon_bitmap_new_Y)
        Dim bin_array_1D(Mon_bitmap_new_X * Mon_bitmap_new_Y - 1) As Single
        Dim compt_x As Integer = -1, compt_y As Integer = -1
        For i = 0 To Les_Images(Current_Image).Nbpix_X - 1 - 2 Step 2
            compt_x = compt_x + 1
            compt_y = -1
            For j = 0 To Les_Images(Current_Image).Nbpix_Y - 1 - 2 Step 2
                compt_y = compt_y + 1
                'Calcul du minimum, pour chaque carré de 1 pixel sur 1 pixel pour en faire des groupe de 4 pixels
                pval = Les_Images(Current_Image).L_Image(i + j * Les_Images(Current_Image).Nbpix_X)
                pval = Math.Min(pval, Les_Images(Current_Image).L_Image(i + 1 + j * Les_Images(Current_Image).Nbpix_X))
                pval = Math.Min(pval, Les_Images(Current_Image).L_Image(i + (j + 1) * Les_Images(Current_Image).Nbpix_X))
                pval = Math.Min(pval, Les_Images(Current_Image).L_Image(i + 1 + (j + 1) * Les_Images(Current_Image).Nbpix_X))
                bin_array_1D(compt_x + compt_y * CInt(Les_Images(Current_Image).Nbpix_X / 2)) = pval
            Next
        Next
        Dim monArrayToImage As ArrayToImage = New ArrayToImage(CInt(Les_Images(Current_Image).Nbpix_X / 2), CInt(Les_Images(Current_Image).Nbpix_Y / 2))

        monArrayToImage.Convert(bin_array_1D, Mon_bitmap_new)

        Return Mon_bitmap_new
    End Function

    ''' <summary>
    ''' Works as Binning_Max does, but keeps the median of each 2 × 2 block.
    ''' </summary>
    Public Function Binning_Med() As Bitmap
        Dim Mon_bitmap_new_X As Integer, Mon_bitmap_new_Y As Integer
        Dim pval As Single
        Dim Mon_bitmap_new As Bitmap
        Mon_bitmap_new_X = CInt(Les_Images(Current_Image).Nbpix_X / 2)
        Mon_bitmap_new_Y = CInt(Les_Images(Current_Image).Nbpix_Y / 2)
        Mon_bitmap_new = New Bitmap(Mon_bitmap_new_X, Mon_bitmap_new_Y)
        Dim bin_array_1D(Mon_bitmap_new_X * Mon_bitmap_new_Y - 1) As Single
        Dim compt_x As Integer = -1, compt_y As Integer = -1
        Dim Tab_val(3) As Single

        For i = 0 To Les_Images(Current_Image).Nbpix_X - 1 - 2 Step 2
            compt_x = compt_x + 1
            compt_y = -1
            For j = 0 To Les_Images(Current_Image).Nbpix_Y - 1 - 2 Step 2
                compt_y = compt_y + 1
                'Calcul du median, pour chaque carré de 1 pixel sur 1 pixel pour en faire des groupe de 4 pixels
                Tab_val(0) = Les_Images(Current_Image).L_Image(i + j * Les_Images(Current_Image).Nbpix_X)
                Tab_val(1) = Les_Images(Current_Image).L_Image(i + 1 + j * Les_Images(Current_Image).Nbpix_X)
                Tab_val(2) = Les_Images(Current_Image).L_Image(i + (j + 1) * Les_Images(Current_Image).Nbpix_X)
                Tab_val(3) = Les_Images(Current_Image).L_Image(i + 1 + (j + 1) * Les_Images(Current_Image).Nbpix_X)
                ' Removing the largest and smallest values leaves the two middle ones, and half
                ' their sum is the median of four. For 3, 8, 5, 10: (26 − 10 − 3) / 2 = 6.5.
                pval = Tab_val.Sum - Tab_val.Max - Tab_val.Min
                bin_array_1D(compt_x + compt_y * CInt(Les_Images(Current_Image).Nbpix_X / 2)) = pval / 2
            Next
        Next
        Dim monArrayToImage As ArrayToImage = New ArrayToImage(CInt(Les_Images(Current_Image).Nbpix_X / 2), CInt(Les_Images(Current_Image).Nbpix_Y / 2))
        monArrayToImage.Convert(bin_array_1D, Mon_bitmap_new)

        Return Mon_bitmap_new
    End Function

    ''' <summary>
    ''' Works as Binning_Max does, but keeps the mean of the four pixels.
    ''' </summary>
    Public Function Binning_Mean() As Bitmap
        Dim Mon_bitmap_new_X As Integer, Mon_bitmap_new_Y As Integer
        Dim pval As Single
        Dim Mon_bitmap_new As Bitmap
        Mon_bitmap_new_X = CInt(Les_Images(Current_Image).Nbpix_X / 2)
        Mon_bitmap_new_Y = CInt(Les_Images(Current_Image).Nbpix_Y / 2)
        Mon_bitmap_new = New Bitmap(Mon_bitmap_new_X, Mon_bitmap_new_Y)
        Dim bin_array_1D(Mon_bitmap_new_X * Mon_bitmap_new_Y - 1) As Single
        Dim compt_x As Integer = -1, compt_y As Integer = -1
        For i = 0 To Les_Images(Current_Image).Nbpix_X - 1 - 2 Step 2
            compt_x = compt_x + 1
            compt_y = -1
            For j = 0 To Les_Images(Current_Image).Nbpix_Y - 1 - 2 Step 2
                compt_y = compt_y + 1
                'Calcul de la moyenne, pour chaque carré de 1 pixel sur 1 pixel pour en faire des groupe de 4 pixels
                pval = Les_Images(Current_Image).L_Image(i + j * Les_Images(Current_Image).Nbpix_X)
                pval = pval + Les_Images(Current_Image).L_Image(i + 1 + j * Les_Images(Current_Image).Nbpix_X)
                pval = pval + Les_Images(Current_Image).L_Image(i + (j + 1) * Les_Images(Current_Image).Nbpix_X)
                pval = pval + Les_Images(Current_Image).L_Image(i + 1 + (j + 1) * Les_Images(Current_Image).Nbpix_X)
                bin_array_1D(compt_x + compt_y * CInt(Les_Images(Current_Image).Nbpix_X / 2)) = pval / 4
            Next
        Next
        Dim monArrayToImage As ArrayToImage = New ArrayToImage(CInt(Les_Images(Current_Image).Nbpix_X / 2), CInt(Les_Images(Current_Image).Nbpix_Y / 2))
        monArrayToImage.Convert(bin_array_1D, Mon_bitmap_new)

        Return Mon_bitmap_new
    End Function

    ''' <summary>
    ''' Returns a full-size bitmap of the current image in which two low pixels that meet only at a
    ''' corner are joined, then high pixels are mapped to 1. L_Image is left unchanged because a
    ''' clone is edited.
    ''' </summary>
    Public Function Close_Contour() As Bitmap
        Dim Mon_bitmap_new As Bitmap
        Mon_bitmap_new = New Bitmap(Les_Images(Current_Image).Nbpix_X, Les_Images(Current_Image).Nbpix_Y)
        Dim bin_array_1D(Les_Images(Current_Image).Nbpix_X * Les_Images(Current_Image).Nbpix_Y - 1) As Single
        ' The input is expected to be thresholded to 65535 and 0. Other values pass through
        ' untouched.
        Dim val_haut As Integer = 65535
        Dim val_bas As Integer = 0
        Dim Nb_X_pix As Integer = Les_Images(Current_Image).Nbpix_X
        Dim Nb_Y_pix As Integer = Les_Images(Current_Image).Nbpix_Y
        bin_array_1D = Les_Images(Current_Image).L_Image.Clone()

        ' Only interior pixels are tested as centres, so all eight neighbours exist. Edge pixels
        ' can still be changed as neighbours. Edits are made in place, so later tests see earlier
        ' changes and the scan order affects the result.
        For i = 1 To Les_Images(Current_Image).Nbpix_X - 1 - 1
            For j = 1 To Nb_Y_pix - 1 - 1
                ' Take a low centre and a low diagonal neighbour whose two shared side neighbours
                ' are both high. Both side neighbours are set low, filling the 2 × 2 block.
                ' Example: with (i, j) and (i − 1, j − 1) low and (i, j − 1) and (i − 1, j) high,
                ' the last two turn low.
                If bin_array_1D(i + j * Nb_X_pix) = val_bas Then
                    If bin_array_1D(i - 1 + (j - 1) * Nb_X_pix) = val_bas Then
                        If bin_array_1D(i + (j - 1) * Nb_X_pix) = val_haut Then
                            If bin_array_1D(i - 1 + (j) * Nb_X_pix) = val_haut Then
                                bin_array_1D(i + (j - 1) * Nb_X_pix) = val_bas
                                bin_array_1D(i - 1 + (j) * Nb_X_pix) = val_bas
                            End If
                        End If
                    End If
                    If bin_array_1D(i + 1 + (j - 1) * Nb_X_pix) = val_bas Then
                        If bin_array_1D(i + (j - 1) * Nb_X_pix) = val_haut Then
                            If bin_array_1D(i + 1 + (j) * Nb_X_pix) = val_haut Then
                                bin_array_1D(i + (j - 1) * Nb_X_pix) = val_bas
                                bin_array_1D(i + 1 + (j) * Nb_X_pix) = val_bas
                            End If
                        End If
                    End If
                    If bin_array_1D(i + 1 + (j + 1) * Nb_X_pix) = val_bas Then
                        If bin_array_1D(i + (j + 1) * Nb_X_pix) = val_haut Then
                            If bin_array_1D(i + 1 + (j) * Nb_X_pix) = val_haut Then
                                bin_array_1D(i + (j + 1) * Nb_X_pix) = val_bas
                                bin_array_1D(i + 1 + (j) * Nb_X_pix) = val_bas
                            End If
                        End If
                    End If
                    If bin_array_1D(i - 1 + (j + 1) * Nb_X_pix) = val_bas Then
                        If bin_array_1D(i + (j + 1) * Nb_X_pix) = val_haut Then
                            If bin_array_1D(i - 1 + (j) * Nb_X_pix) = val_haut Then
                                bin_array_1D(i + (j + 1) * Nb_X_pix) = val_bas
                                bin_array_1D(i - 1 + (j) * Nb_X_pix) = val_bas
                            End If
                        End If
                    End If
                End If
            Next
        Next
        ' Changes 65535 to 1, so the output holds 0 and 1 for a thresholded input.
        For i = 0 To Les_Images(Current_Image).Nbpix_X * Les_Images(Current_Image).Nbpix_Y - 1
            If bin_array_1D(i) = val_haut Then
                bin_array_1D(i) = 1
            End If
        Next
        Dim monArrayToImage As ArrayToImage = New ArrayToImage(Les_Images(Current_Image).Nbpix_X, Les_Images(Current_Image).Nbpix_Y)
        monArrayToImage.Convert(bin_array_1D, Mon_bitmap_new)

        Return Mon_bitmap_new
    End Function
End Class
