Imports System.Math
Imports System.Windows.Media.Media3D
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.IO

''' <summary>
''' Holds one pole figure together with every option used to draw it on Le_graphics. The data are
''' either on a regular khi/phi grid (the *_reg matrices, indexed from 1) or a list of scattered
''' points (the *_crm arrays, indexed from 0). Regular_Grid decides which set is read, written,
''' drawn and normalised.
''' </summary>
Public Class Pole_Figure
    Implements ICloneable                   '.Net requires this to use Clone method
    '****************************************************************
    ' Echantillons (Sample)
    Public Sample As String                 ' Echantillon
    Public User As String                   ' Utilisateur
    Public Comment As String                ' Commentaire
    Public Datte As String                  ' Date d'aquisition
    Public Heure As String                  ' Heure d'aquisition

    '****************************************************************
    ' appareillage
    Public Origine_Data As String           ' Origine de la figure de pole 
    Public Type_Gonio As String             ' Type de gonio
    Public Type_Optics As String            ' Optiques utilisees (incidentes et reflechies)
    Public Type_Detector As String          ' Detecteur utilise

    '****************************************************************
    ' configuration de diffraction et phases
    Public PF_Type As String                ' type de figure conventional /  polycrystal / recalculee
    Public Experimental As Boolean          ' la figure est elle experimentale ?
    Public Normalized As Boolean            ' la figure est elle normalisee ?
    Public la_phase As New Structure_Phase  ' la phase constituant les grains et les spherules
    ''' <summary>
    ''' Four entries. Drawing and the title use indices 0, 1 and 3 only, so index 3 must hold the
    ''' last Miller index whether or not the phase is hexagonal.
    ''' </summary>
    Public hkl(3) As Integer                '  indice de Miller 
    Public hkl_multi_Nb As Integer          '  Nombre de plans de diffraction distinct (dans le cas d'une figure a hkl multiple, odf non resolues...) 
    ''' <summary>
    ''' Resized by read_bin to hkl_multi_Nb rows. For MXP figures, row 0 is copied into hkl after
    ''' reading or writing.
    ''' </summary>
    Public hkl_multi(1, 3) As Integer       ' Matrice hkl+ Poids = matrice de structure(2, 3) ' ligne1= h1k1l1, ligne2= h2k2l2,...., avec colonne(4)= poids hk 
    ''' <summary>
    ''' After read_bin these weights sum to 1 when their total is positive.
    ''' </summary>
    Public hkl_poids(1) As Single           ' poids des (hkl)

    '****************************************************************
    ' geometrie de diffraction des XPF classiques
    Public Regular_Grid As Boolean          ' grille de points de mesure regulierement espacee :  la grille est definie par les incrementents
    Public tet2 As Single                   ' angle 2 theta du detecteur 
    Public tet As Single                    ' angle theta du detecteur
    Public tet2bdf_inf As Single            ' borne inf de l'angle 2 theta du detecteur   pour la figure de pole
    Public tet2bdf_sup As Single            ' borne sup de l'angle 2 theta du detecteur   pour la figure de pole
    ' geometrie de diffraction des XPF  sur ondulateur en dispersion angulaire
    Public ICode_Scan As Integer            ' Type de scan 0=GramFaber / 1=Khi / 2=Phi / 3=Bi-parametrique
    ' geometrie de diffraction des XPF classiques
    Public PasKhi As Single                 ' incrementation en Khi pour les figures de pole regulieres
    Public PasPhi As Single                 ' incrementation en Phi pour les figures de pole regulieres
    ' grille de points de mesure regulierement espacee 
    Public Nbe_Cour As Integer              ' nombre de courones ( dimension de GSTLCours) 
    Public Nbe_Cases As Integer             ' nombre de secteurs (dimension de GSTL_MESURES)
    ' geometrie de diffraction des XPF  sur ondulateur en dispersion angulaire
    Public Temps_Pas As Single              ' Temps d'acquisition par pas
    Public Temps_BDF As Single              ' Temps d'acquisition par point 
    Public Temps_Defoc As Single            ' Temps de defocalisation

    '****************************************************************
    ' parametres d'acquisition
    Public Collimateur_Hauteur As Single    ' longueur du collimateur en milimetre
    Public Collimateur_Largeur As Single    ' larg du collimateur en milimetre
    Public Fentes_Hauteur As Single         ' longueur de la fente du detecteur en milimetre
    Public Fentes_Largeur As Single         ' larg de la fente du detecteur en milimetre

    '****************************************************************
    ' Type de figure de pole : corrigee ou non
    Public Bruit_Fond As Integer            ' bruit de fond = 0 ou 1 (voir fichier xipf) fond traité par TRILS ou pas
    Public Defocalisation As Integer        ' 0= pas de defocalisation 1= defocalisation calculee ; 2= defocalisation exp.
    Public Advanced_Corrections As Integer  ' attn ; def ; abs ; backgroud... -1 si pas de corr.

    Public Sample_Symetry As String         ' symetrie de l'echantillon : "No" = wire rod ; "Orthorhombic / X" ; sheet ; "Orthorhombic / Y" ; "Pseudo-monoclinique" ;"Monoclinic / X" ; "Monoclinic / Y" ; "Monoclinic / Z" ;    "Orthorhombic" (XYZ) 

    ' free space
    Public Canal_BKG As Boolean             ' figures XPF enregistrees par ondulateur en dispersion angulaire avec canal du background

    '*********************************************************************************************************************************
    ' Figure du pole pour les figures de pole classiques
    Public Coef_Defocalisation() As Single  ' debut de la plage en 2 theta ou Bragg angle  # defocalisation 0 if no normalization
    Public Bruit_Fond_Lu As Single          ' Only fixed BKG

    '*********************************************************************************************************************************
    ' Parametres de geometrie et intensites des figures 
    ' -> Figure classique sur grille regulibre
    Public khi_reg(,) As Single             ' matrice des angles en khi
    Public Phi_reg(,) As Single             ' matrice des angles en phi
    Public intensite_reg(,) As Single       ' incensites en chaque pun de la grille
    Public bdf_inf_reg(,) As Single         ' borne inf du BDF (en 2thet)
    Public bdf_sup_reg(,) As Single         ' borne sup du BDF
    Public Coef_Cor_reg(,) As Single        ' coeffiscient de correction within the regular grid 
    ' -> Figures non corrigees et figures sur ondulateur en dispersion angulaire : mesures non sur une grille 
    Public nbpo_crm As Integer              ' number of measurement points que si mesure non reguliere
    Public phi_crm() As Single              ' rotation direct angle chi measurement 
    Public khi_crm() As Single              ' inclination angle Phi measurement which is also sperised within the RVE
    Public dphi_crm() As Single             '  azimuthal bdf
    Public dkhi_crm() As Single             ' lowitude bdf
    Public Int_crm() As Single              ' Integrated Peak intensties
    Public d2T_crm() As Single              ' Angle de bragg
    Public FWHM_crm() As Single             ' FWHM
    Public FormFact_crm() As Single         ' Form factor
    Public BkG_crm() As Single              ' BkG
    Public WRP_crm() As Single              ' Profil Parameters
    Public Dyss_crm() As Single

    '*********************************************************************************************************************************
    'Parametres de traces
    Public Trace_Intens As Boolean          ' Trace des points colories par la valeur de l'intensite meusuree
    Public Trace_d2T As Boolean
    Public Trace_FWHM As Boolean
    Public Trace_FormFact As Boolean
    Public Trace_BKG As Boolean
    Public Trace_WRP As Boolean
    Public Trace_Dyss As Boolean


    '*********************************************************************************************************************************
    ' Angles de Euler 
    Public Euler_Phi1() As Single           ' Map  of the rotation angle around Z axis phi1 following Bunge notation 
    Public Euler_Phi() As Single            ' Map  of the rotation angle around X axis Phi following Bunge notation 
    Public Euler_Phi2() As Single           ' Map  of the rotation angle around X axis phi2 following Bunge notation 
    Public Poids() As Single                ' poids de chaque orientation 

    '****************************************************************
    ' Parametres de tracés de cartographie d'orientations locales 
    Public Current_Map_Value() As Single    ' current Map of desired values
    Public Color_Map() As Color             ' Map de couleurs de toutes les individualites determinees par la couleur currente  ColorChannel
    Public Euler_Phi1_Max As Single         ' extheme values on the Map are stored and can be used to plot the colorbars
    Public Euler_Phi1_Min As Single         ' extheme values on the Map are stored and can be used to plot the colorbars
    Public Euler_Phi_Max As Single          ' extheme values on the Map are stored and can be used to plot the colorbars
    Public Euler_Phi_Min As Single          ' extheme values on the Map are stored and can be used to plot the colorbars
    Public Euler_Phi2_Max As Single         ' extheme values on the Map are stored and can be used to plot the colorbars
    Public Euler_Phi2_Min As Single         ' extheme values on the Map are stored and can be used to plot the colorbars
    Public Poids_Max As Single              ' exteme values on the Map are stored and can be used to plot the colorbars
    Public Poids_Min As Single              ' exteme values on the Map are stored and can be used to plot the colorbars
    Public Current_Map_Value_Max As Single  ' exteme values on the Map are stored and can be used to plot the colorbars
    Public Current_Map_Value_Min As Single  ' exteme values on the Map are stored and can be used to plot the colorbars

    ''' <summary>
    ''' Every intensity drawn or printed is divided by Norme, so it must be non-zero before
    ''' plotting. Normalise_FDP sets it and falls back to 1.
    ''' </summary>
    Public Norme As Single                  ' Norme of the figure ( if defocalization...)
    Public Norme_2 As Single                ' nécessaire POUR LE CALCUL DU PF_index
    Public PF_Index As Single               ' index de barriere pour les phaes  multiples 

    ' Valeurs extremes de la figure de pole 
    Public Intens_Max As Single             ' Valeur maxi des intensites  mesurees dans la figure 
    Public Intens_Min As Single             ' Valeur mini  des intensites  mesurees dans la figure 
    Public Min_Khi As Single                ' Angle khi mini dans la figure experimentale (defaut de montage...)
    ''' <summary>
    ''' In degrees. Reduit_FDP uses it to cut the number of drawn rings, and Trace_Repere draws a
    ''' dashed circle at it.
    ''' </summary>
    Public Max_Khi As Single                ' Angle khi maxi dans la figure experimentale (defaut de montage...)

    ' donnees utiles pour la reconstruction
    Public nbpointstep As Integer           ' number of points used for the complete computation (in Rings )
    Public La_ODF As New Param_ODF          ' l'ODF
    Public Les_Composantes As New List(Of Texture_Component)   ' ensemble des composantes a tracer (calculees ou definies...) : Structure Texture_Component()

    '*************************************************************************************************************************
    '-> parametres de tracé 
    Public Wulf_axe As vecteur             ' axe de rotation de trage du Wulf par rapport a la bases crystal 
    Public Wulf_Rot As Single               ' decalage en degres par rapport a la base sample 
    Public Wulf_Pas As Single               ' pas angulaire des lignes du Wulf
    Public Wulf_Brush As SolidBrush         ' couleur du pinceau pour le tracé des spheres partielle
    Public Wulf_Trait As Single             ' diametre du pinceau du tracé du Wulf
    ''' <summary>
    ''' Must be set before plot_Graphics or Get_Status_Info; both return at once when it is Nothing.
    ''' Its VisibleClipBounds fixes the figure size in Quel_Rayon.
    ''' </summary>
    Public Le_graphics As Graphics          ' surface de trace de la figure

    '*********************************************************************************************************************************
    ' Plot parameters for contouring
    Public Nb_Niveaux As Integer            ' Nombre de niveaux de tracage  )
    Public Couleurs() As Color              ' Couleurs de tracage 
    Public Levels() As Single               ' niveaux de contours 

    ' Tracés du reperes et des SyTudes Sphériques Partielles (SSP)
    Public Contour_Pen As Pen               ' couleur de tracage du rectangle
    Public Repere_Pen As Pen                ' Couleur de stylo pour le repere 'stylo pour tracage du repere
    Public Ecriture_Brush As SolidBrush     ' Couleur du pinceau pour au tracage des ecriture
    Public Ecriture_FontName As String = "Arial"
    Public Ecriture_FontSize As Integer = 12
    Public Ecriture_Font As Font            ' police d'ecriture des titres sur le trace 
    Public Epaisseur_traits As Single       ' epaisseur des traits de contour

    ' Tracés des composantes
    Public Composantes_Taille As Single     ' Rayon de la composante tracée auxquelles on a fait subir les transformations de matrice de rotation voulues
    Public Composantes_Font As Font         ' Font used for composantes and orientation Plots
    Public Composantes_FontName As String = "Arial"
    Public composantes_Brush As SolidBrush  ' Couleur du pinceau utilise pour le tracage des composantes
    '-> Parmaters for a direct projection plot 
    Public Taille_Projection_Directe As Single  ' Rayon de la composante tracée auxquelles on a fait subir les transformations de matrice de rotation voulues
    Public Label_Axe_X As String            ' title associated to the figure plotted if need might correspond of the piet substrate_ euler angle imposed etc. 
    Public Label_Axe_Y As String            ' title associated to the figure plotted if need might correspond of the piet substrate_ euler angle imposed etc. 
    Public Label_Ax_X_North As Boolean      ' Label associated with the reference Ox is north (up) not south (down)
    Public Label_Axe_Y_West As Boolean      ' Label associated with the reference Ox is north (up) not south (down)

    ' messages sur trace de l'utilisateur
    Public message As New Missive           ' message à inscrire en haut a gauche sur la figure de pole tracée

    ' nature du trace 
    Public Color_Fill As Integer            ' Fill countour ou pas : fill =1 -> colors,  fill =0 -> valeur numeriques
    Public Color_Channel As String

    Public Plot_Contour As Boolean
    Public Plot_Fill_Contour As Boolean
    Public Plot_Fill As Boolean
    Public Plot_Points As Boolean
    Public Plot_Composantes As Boolean
    Public Plot_Direct As Boolean

    ' options de tracé 
    Public Affiche_Stereo As Boolean
    Public Affiche_Composantes_Nom As Boolean
    Public Affiche_Composantes_Symbol As Boolean
    Public Affiche_Composantes_Points As Boolean
    Public Affiche_Composantes_Spread As Boolean
    Public Affiche_Repere As Boolean
    Public Affiche_Colorbar As Boolean
    Public Affiche_Axes As Boolean
    Public Affiche_Max_Min As Boolean
    Public Affiche_Wulf As Boolean
    Public Affiche_hkl As Boolean
    Public Affiche_Message As Boolean
    Public Affiche_Logo As Boolean
    ''' <summary>
    ''' Display rotation of the figure, in degrees. It is applied to every drawn point and removed
    ''' again from the angle returned by Get_Status_Info.
    ''' </summary>
    Public Affiche_Rotation As Single
    ''' <summary>
    ''' rayon, xm and ym are recomputed by Quel_Rayon from the current graphics surface at the start
    ''' of every plot.
    ''' </summary>
    Public rayon As Single                  ' rayon de la figure de pole 
    Public xm As Single                     '  centre du cercle
    Public ym As Single                     '  milieu de la figure Y
    ' -> Tracés du reperes et des SyTudes Sphériques Partielles (SSP)
    Private LesMatSyms As System.Data.DataTable
    Private PasKhi_rad As Single            ' pas khi en radians
    Private PasPhi_rad As Single            ' pas khi en radians
    Private Max_Khi_rad As Single
    ''' <summary>
    ''' With this factor the equal-area radius R·√2·sin(khi/2) equals R at khi = 90°, the same edge
    ''' as the stereographic R·tan(khi/2).
    ''' </summary>
    Private Const RAC2 As Single = 1.4142135F   ' racine de 2 
    '****************************************************************
    ' Sauvegarde de la figure de pole
    Public Sub write_bin(Num_Fichier As Integer)

        ' Writes the figure to a file already open in binary mode under Num_Fichier. read_bin
        ' reads the same items in the same order, so any field added, removed or moved here must
        ' move there too. The layout is: Regular_Grid, three type letters, Canal_BKG, the Miller
        ' block, tet2, tet, tet2bdf_inf, tet2bdf_sup, PasKhi, PasPhi, Nbe_Cour, Nbe_Cases, their
        ' product, Advanced_Corrections, four slit sizes, then the grid cells or the point
        ' records. Sample text, times, Defocalisation, Sample_Symetry, Euler data and plot options
        ' are not stored.
        Dim i As Integer
        Dim index As Integer

        FilePut(Num_Fichier, Regular_Grid)

        For index = 1 To 3
            ' One character is written per call. read_bin reads back exactly three characters and
            ' accepts only EXP, COR, REC, ENO, CNO or MXP, so PF_Type must be one of these
            ' three-letter codes.
            FilePut(Num_Fichier, Mid(PF_Type, index, 1), -1, False)       '  ecrit une lettre a la fois le type de figure
        Next

        FilePut(Num_Fichier, Canal_BKG)                                   '  ecriture du canal du bruit de fond 

        '  ecriture des incdices de milles 
        If PF_Type = "MXP" Then
            ' MXP layout: the row count, then for each row four Integers and one Single weight (20
            ' bytes). With a count of 1 or less only the count is written, and read_bin then reads
            ' no rows either.
            FilePut(Num_Fichier, hkl_multi_Nb)
            If hkl_multi_Nb > 1 Then
                For index = 0 To hkl_multi_Nb - 1                         '  ecriture de la matrice des indice de miller avec leur poids
                    FilePut(Num_Fichier, hkl_multi(index, 0))
                    FilePut(Num_Fichier, hkl_multi(index, 1))
                    FilePut(Num_Fichier, hkl_multi(index, 2))           '  ecriture des 3 indices de miller 
                    FilePut(Num_Fichier, hkl_multi(index, 3))           '  ecriture des 3 indices de miller 
                    FilePut(Num_Fichier, hkl_poids(index))
                Next index
            Else
                MsgBox("PB with mulitple (hkl)")

            End If
            ' Writing also overwrites hkl with the first row. read_bin does the same step on
            ' loading, so both sides agree on hkl for MXP files.
            hkl(0) = hkl_multi(0, 0)
            hkl(1) = hkl_multi(0, 1)
            hkl(2) = hkl_multi(0, 2)
            hkl(3) = hkl_multi(0, 3)


        Else
            FilePut(Num_Fichier, hkl(0))
            FilePut(Num_Fichier, hkl(1))
            FilePut(Num_Fichier, hkl(2))           '  ecriture des 3 indices de miller 
            FilePut(Num_Fichier, hkl(3))           '  ecriture des 3 indices de miller 
        End If


        FilePut(Num_Fichier, tet2)                 '    angle bragg de diffraction  2*theta
        FilePut(Num_Fichier, tet)
        FilePut(Num_Fichier, tet2bdf_inf)          ' borne inf du BDF (en 2thet)
        FilePut(Num_Fichier, tet2bdf_sup)

        FilePut(Num_Fichier, PasKhi)
        FilePut(Num_Fichier, PasPhi)               '  stockage des angles de pas 

        FilePut(Num_Fichier, Nbe_Cour)             ' stockage du nomnre de courones 
        FilePut(Num_Fichier, Nbe_Cases)

        ' Stored only as a check value. read_bin compares it with Nbe_Cour × Nbe_Cases and warns
        ' on a mismatch.
        Dim K As Integer = Nbe_Cases * Nbe_Cour
        FilePut(Num_Fichier, K)
        FilePut(Num_Fichier, Advanced_Corrections)

        FilePut(Num_Fichier, Collimateur_Hauteur)  '  longueur du collimateur en milimetre
        FilePut(Num_Fichier, Collimateur_Largeur)  '  longueur du collimateur en milimetre
        FilePut(Num_Fichier, Fentes_Hauteur)       '  longueur du collimateur en milimetre
        FilePut(Num_Fichier, Fentes_Largeur)       '  longueur du collimateur en milimetre


        ' Six Singles per cell (24 bytes), ring by ring, over indices 1 to Nbe_Cour and 1 to
        ' Nbe_Cases. read_bin sizes its end-of-file check on these 24 bytes.
        If Regular_Grid = True Then
            ' stockage des matrices de mesures 
            For i = 1 To Nbe_Cour
                For index = 1 To Nbe_Cases
                    FilePut(Num_Fichier, khi_reg(i, index))
                    FilePut(Num_Fichier, Phi_reg(i, index))
                    FilePut(Num_Fichier, intensite_reg(i, index))
                    FilePut(Num_Fichier, bdf_inf_reg(i, index))
                    FilePut(Num_Fichier, bdf_sup_reg(i, index))
                    FilePut(Num_Fichier, Coef_Cor_reg(i, index))
                Next index
            Next i

        Else

            ' If any profile array is missing, the five profile slots are filled with 1.0. Each
            ' point then still takes the ten Singles (40 bytes) that read_bin expects.
            If d2T_crm Is Nothing Or FWHM_crm Is Nothing Or FormFact_crm Is Nothing Or Dyss_crm Is Nothing Or WRP_crm Is Nothing Then
                FilePut(Num_Fichier, nbpo_crm)
                For i = 0 To nbpo_crm - 1
                    Dim dumy As Single = 1.0
                    FilePut(Num_Fichier, phi_crm(i))
                    FilePut(Num_Fichier, khi_crm(i))
                    FilePut(Num_Fichier, dphi_crm(i))
                    FilePut(Num_Fichier, dkhi_crm(i))
                    FilePut(Num_Fichier, Int_crm(i))
                    FilePut(Num_Fichier, dumy)
                    FilePut(Num_Fichier, dumy)
                    FilePut(Num_Fichier, dumy)
                    FilePut(Num_Fichier, dumy)
                    FilePut(Num_Fichier, dumy)
                Next i
            Else


                FilePut(Num_Fichier, nbpo_crm)
                ' Slot nine carries BkG_crm when Canal_BKG is set and Dyss_crm otherwise. The flag
                ' sits near the head of the file, so read_bin knows which array to fill before it
                ' reaches the points.
                If Canal_BKG = True Then
                    For i = 0 To nbpo_crm - 1
                        FilePut(Num_Fichier, phi_crm(i))
                        FilePut(Num_Fichier, khi_crm(i))
                        FilePut(Num_Fichier, dphi_crm(i))
                        FilePut(Num_Fichier, dkhi_crm(i))
                        FilePut(Num_Fichier, Int_crm(i))
                        FilePut(Num_Fichier, d2T_crm(i))
                        FilePut(Num_Fichier, FWHM_crm(i))
                        FilePut(Num_Fichier, FormFact_crm(i))
                        FilePut(Num_Fichier, BkG_crm(i))
                        FilePut(Num_Fichier, WRP_crm(i))


                    Next i

                Else

                    For i = 0 To nbpo_crm - 1
                        FilePut(Num_Fichier, phi_crm(i))
                        FilePut(Num_Fichier, khi_crm(i))
                        FilePut(Num_Fichier, dphi_crm(i))
                        FilePut(Num_Fichier, dkhi_crm(i))
                        FilePut(Num_Fichier, Int_crm(i))
                        FilePut(Num_Fichier, d2T_crm(i))
                        FilePut(Num_Fichier, FWHM_crm(i))
                        FilePut(Num_Fichier, FormFact_crm(i))
                        FilePut(Num_Fichier, Dyss_crm(i))
                        FilePut(Num_Fichier, WRP_crm(i))
                    Next i

                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Loads a figure written by write_bin from a file already open in binary mode. On a bad type,
    ''' or on a count that would read past the end of the file, the file is closed here and the
    ''' method returns. Fields read up to that point stay in place. Fields that are not in the file
    ''' keep their previous values.
    ''' </summary>
    Public Sub read_bin(Num_Fichier As Integer)                             '################ Lecture d'un fichier 
        Dim i As Integer
        Dim index As Integer
        Dim total As Single
        Dim lachar As Char
        Dim K As Integer


        FileGet(Num_Fichier, Me.Regular_Grid)
        ' Cleared first because the three characters are appended one by one.
        Me.PF_Type = ""


        For index = 1 To 3
            FileGet(Num_Fichier, lachar)
            Me.PF_Type = Me.PF_Type & lachar
        Next

        ' Any other code stops reading before a single array is resized.
        If Me.PF_Type <> "EXP" And Me.PF_Type <> "COR" And Me.PF_Type <> "REC" And Me.PF_Type <> "ENO" And Me.PF_Type <> "CNO" And Me.PF_Type <> "MXP" Then
            MsgBox(" Wrong Pole Figure type.")
            FileClose(Num_Fichier)
            Exit Sub
        End If
        ' REC leaves Experimental unchanged rather than setting it to False.
        If Me.PF_Type = "EXP" Or Me.PF_Type = "COR" Or Me.PF_Type = "ENO" Or Me.PF_Type = "CNO" Or Me.PF_Type = "MXP" Then Me.Experimental = True
        FileGet(Num_Fichier, Canal_BKG)                                     '  lecture du canal du bruit de fond 


        If Me.PF_Type = "MXP" Then

            FileGet(Num_Fichier, hkl_multi_Nb)
            ' Each row is four Integers and a Single, 20 bytes, so three rows need 60 unread
            ' bytes. CLng keeps the product from overflowing Integer when the count is corrupt.
            If hkl_multi_Nb > 1 AndAlso CLng(hkl_multi_Nb) * 20 > Octets_Restants(Num_Fichier) Then
                MsgBox("PB with mulitple (hkl)")
                FileClose(Num_Fichier)
                Exit Sub
            End If
            If hkl_multi_Nb > 1 Then
                ReDim hkl_multi(hkl_multi_Nb - 1, 3)
                ReDim hkl_poids(hkl_multi_Nb - 1)
                For index = 0 To hkl_multi_Nb - 1                           '  lecture de la matrice des indice de miller avec leur poids
                    FileGet(Num_Fichier, hkl_multi(index, 0))
                    FileGet(Num_Fichier, hkl_multi(index, 1))
                    FileGet(Num_Fichier, hkl_multi(index, 2))           '  lecture des 3 indices de miller 
                    FileGet(Num_Fichier, hkl_multi(index, 3))           '  lecture des 3 indices de miller 
                    '  lecture des poids 
                    FileGet(Num_Fichier, hkl_poids(index))
                Next index
                ' Weights are rescaled to sum to 1; for example 2 and 6 become 0.25 and 0.75. A
                ' zero or negative total leaves them as read.
                total = 0
                For index = 0 To hkl_multi_Nb - 1
                    total = total + hkl_poids(index)
                Next
                If total > 0 Then
                    For index = 0 To hkl_multi_Nb - 1
                        hkl_poids(index) = hkl_poids(index) / total
                    Next
                Else
                    MsgBox("Sum of (hkl) weigths has to be positiv")
                End If
            Else
                MsgBox("PB with mulitple (hkl)")
            End If
            ' With a count of 1 or less, hkl_multi is not resized here, so hkl takes whatever row
            ' 0 already holds.
            Me.hkl(0) = Me.hkl_multi(0, 0)
            Me.hkl(1) = Me.hkl_multi(0, 1)
            Me.hkl(2) = Me.hkl_multi(0, 2)
            Me.hkl(3) = Me.hkl_multi(0, 3)

        Else
            FileGet(Num_Fichier, Me.hkl(0))
            FileGet(Num_Fichier, Me.hkl(1))
            FileGet(Num_Fichier, Me.hkl(2))           '  lecture des 3 indices de miller 
            FileGet(Num_Fichier, Me.hkl(3))           '  lecture des 3 indices de miller
        End If
        FileGet(Num_Fichier, tet2)                    '    angle bragg de diffraction  2*theta
        FileGet(Num_Fichier, tet)
        FileGet(Num_Fichier, tet2bdf_inf)             ' borne inf du BDF (en 2thet)
        FileGet(Num_Fichier, tet2bdf_sup)

        FileGet(Num_Fichier, PasKhi)
        FileGet(Num_Fichier, PasPhi)

        ' Radian steps are kept for drawing. Quel_Rayon also recomputes them before each plot.
        Me.PasPhi_rad = Me.PasPhi * PI / 180.0
        Me.PasKhi_rad = Me.PasKhi * PI / 180.0

        FileGet(Num_Fichier, Me.Nbe_Cour)             'nombre de lignes de la structure GSTL_MESURE
        FileGet(Num_Fichier, Me.Nbe_Cases)            'nombre de colonnes de la structure GSTL_MESURE
        FileGet(Num_Fichier, K)
        ' Only a warning: reading continues with the stored Nbe_Cour and Nbe_Cases.
        If K <> Me.Nbe_Cases * Me.Nbe_Cour Then MsgBox("Pb during reading Nbe_Cases or Nbe_Cour is wrong")

        FileGet(Num_Fichier, Advanced_Corrections)

        FileGet(Num_Fichier, Collimateur_Hauteur)     '  longueur du collimateur en milimetre
        FileGet(Num_Fichier, Collimateur_Largeur)     '  longueur du collimateur en milimetre
        FileGet(Num_Fichier, Fentes_Hauteur)          '  longueur du collimateur en milimetre
        FileGet(Num_Fichier, Fentes_Largeur)          '  longueur du collimateur en milimetre


        If Regular_Grid = True Then
            ' Each cell is six Singles, 24 bytes; for example 19 rings × 72 sectors need 32 832
            ' bytes. Zero dimensions are checked as one cell. CLng keeps the product in Long so a
            ' corrupt count cannot overflow.
            If Nbe_Cour < 0 OrElse Nbe_Cases < 0 OrElse CLng(Math.Max(Nbe_Cour, 1)) * Math.Max(Nbe_Cases, 1) * 24 > Octets_Restants(Num_Fichier) Then
                MsgBox("Pb during reading Nbe_Cases or Nbe_Cour is wrong")
                FileClose(Num_Fichier)
                Exit Sub
            End If
            ' Upper bounds of Nbe_Cour and Nbe_Cases leave room for indices 1..N. Index 0 stays at
            ' zero and is never read by the drawing code.
            ReDim khi_reg(Nbe_Cour, Nbe_Cases)
            ReDim Phi_reg(Nbe_Cour, Nbe_Cases)
            ReDim intensite_reg(Nbe_Cour, Nbe_Cases)
            ReDim bdf_inf_reg(Nbe_Cour, Nbe_Cases)
            ReDim bdf_sup_reg(Nbe_Cour, Nbe_Cases)
            ReDim Coef_Cor_reg(Nbe_Cour, Nbe_Cases)

            ' stockage des matrices de mesures 
            For i = 1 To Nbe_Cour
                For index = 1 To Nbe_Cases
                    FileGet(Num_Fichier, khi_reg(i, index))
                    FileGet(Num_Fichier, Phi_reg(i, index))
                    FileGet(Num_Fichier, intensite_reg(i, index))
                    FileGet(Num_Fichier, bdf_inf_reg(i, index))
                    FileGet(Num_Fichier, bdf_sup_reg(i, index))
                    FileGet(Num_Fichier, Coef_Cor_reg(i, index))
                Next index
            Next i
            'determiantions niveaux extremes
            Dim Le_i1 As Single = -1000.0
            Dim Le_i2 As Single = 1000000.0
            ' These are seed values. With no cells the figure keeps Intens_Max = -1000 and
            ' Intens_Min = 1 000 000.
            For i = 1 To Nbe_Cour
                For index = 1 To Nbe_Cases
                    If Me.intensite_reg(i, index) > Le_i1 Then Le_i1 = Me.intensite_reg(i, index)
                    If Me.intensite_reg(i, index) < Le_i2 Then Le_i2 = Me.intensite_reg(i, index)
                Next
            Next
            Me.Intens_Max = Le_i1
            Me.Intens_Min = Le_i2
            ' Grid files are flagged with Bruit_Fond = 1 and point files with 0.
            Me.Bruit_Fond = 1

        Else
            ' stockage des matrices de mesures 
            FileGet(Num_Fichier, nbpo_crm)
            ' Each point is ten Singles, 40 bytes, so 500 points need 20 000 bytes. A count of 0
            ' passes the check.
            If nbpo_crm < 0 OrElse CLng(nbpo_crm) * 40 > Octets_Restants(Num_Fichier) Then
                MsgBox("Pb during reading the number of measurement points")
                FileClose(Num_Fichier)
                Exit Sub
            End If
            ' ReDim 0 To -1 yields empty arrays when there are no points.
            ReDim phi_crm(0 To nbpo_crm - 1)
            ReDim khi_crm(0 To nbpo_crm - 1)
            ReDim dphi_crm(0 To nbpo_crm - 1)
            ReDim dkhi_crm(0 To nbpo_crm - 1)
            ReDim Int_crm(0 To nbpo_crm - 1)
            ReDim d2T_crm(0 To nbpo_crm - 1)
            ReDim FWHM_crm(0 To nbpo_crm - 1)
            ReDim FormFact_crm(0 To nbpo_crm - 1)
            ' All eleven arrays are allocated, but a file fills only one of BkG_crm and Dyss_crm.
            ' The other stays at zero.
            ReDim BkG_crm(0 To nbpo_crm - 1)
            ReDim Dyss_crm(0 To nbpo_crm - 1)
            ReDim WRP_crm(0 To nbpo_crm - 1)
            If Me.Canal_BKG = True Then
                For i = 0 To nbpo_crm - 1
                    FileGet(Num_Fichier, phi_crm(i))
                    FileGet(Num_Fichier, khi_crm(i))
                    FileGet(Num_Fichier, dphi_crm(i))
                    FileGet(Num_Fichier, dkhi_crm(i))
                    FileGet(Num_Fichier, Int_crm(i))
                    FileGet(Num_Fichier, d2T_crm(i))
                    FileGet(Num_Fichier, FWHM_crm(i))
                    FileGet(Num_Fichier, FormFact_crm(i))
                    FileGet(Num_Fichier, BkG_crm(i))
                    FileGet(Num_Fichier, WRP_crm(i))

                Next i
            Else

                For i = 0 To nbpo_crm - 1
                    FileGet(Num_Fichier, phi_crm(i))
                    FileGet(Num_Fichier, khi_crm(i))
                    FileGet(Num_Fichier, dphi_crm(i))
                    FileGet(Num_Fichier, dkhi_crm(i))
                    FileGet(Num_Fichier, Int_crm(i))
                    FileGet(Num_Fichier, d2T_crm(i))
                    FileGet(Num_Fichier, FWHM_crm(i))
                    FileGet(Num_Fichier, FormFact_crm(i))
                    FileGet(Num_Fichier, Dyss_crm(i))
                    FileGet(Num_Fichier, WRP_crm(i))
                Next i
            End If

            'determiantions niveaux extremes
            Dim Le_i1 As Single = -1000.0
            Dim Le_i2 As Single = 1000000.0
            For i = 0 To nbpo_crm - 1
                If Int_crm(i) > Le_i1 Then Le_i1 = Int_crm(i)
                If Int_crm(i) < Le_i2 Then Le_i2 = Int_crm(i)
            Next
            Me.Intens_Max = Le_i1
            Me.Intens_Min = Le_i2

            Me.Bruit_Fond = 0
            ' Point figures default to colouring by intensity in Trace_Points.
            Me.Trace_Intens = True
            ' Max_Khi is taken from the measured points here. Reduit_FDP and the dashed circle in
            ' Trace_Repere depend on it.
            If nbpo_crm > 0 Then Me.Max_Khi = Enumerable.Max(khi_crm)
            Me.Max_Khi_rad = Me.Max_Khi * rad

        End If
    End Sub

    ''' <summary>
    ''' Returns the bytes not yet read. Seek gives the 1-based position of the next byte, hence the
    ''' +1: a 1000-byte file at Seek 201 has 800 bytes left.
    ''' </summary>
    Private Function Octets_Restants(Num_Fichier As Integer) As Long
        ' nombre d'octets restant a lire dans le fichier
        Return LOF(Num_Fichier) - Seek(Num_Fichier) + 1
    End Function

    ''' <summary>
    ''' Builds the copy from PF, not from Me. Only intensite_reg is duplicated. Every other array,
    ''' the component list, pens, brushes and fonts are shared with PF, so changing their contents
    ''' in one figure changes the other. PF.intensite_reg must not be Nothing.
    ''' </summary>
    Public Function copie(PF As Pole_Figure) As Pole_Figure
        Dim Nouv_Fig As New Pole_Figure

        '****************************************************************
        ' configuration de diffraction et phases
        Nouv_Fig.PF_Type = PF.PF_Type                      ' type de figure conventional /  polycrystal / recalculee
        Nouv_Fig.Experimental = PF.Experimental            ' la figure est elle experimentale ?
        Nouv_Fig.Normalized = PF.Normalized                ' la figure est elle normalisee ?
        Nouv_Fig.la_phase = PF.la_phase
        Nouv_Fig.hkl(0) = PF.hkl(0)                        '  indice de Miller 
        Nouv_Fig.hkl(1) = PF.hkl(1)                        '  indice de Miller 
        Nouv_Fig.hkl(2) = PF.hkl(2)                        '  indice de Miller 
        Nouv_Fig.hkl(3) = PF.hkl(3)

        ' geometrie de diffraction des XPF classiques
        Nouv_Fig.Regular_Grid = PF.Regular_Grid            ' grille de points de mesure regulierement espacee :  la grille est definie par les incrementents
        Nouv_Fig.tet2 = PF.tet2                            ' angle 2 theta du detecteur pour la figure de pole
        Nouv_Fig.tet = PF.tet                              ' angle theta du detecteur
        Nouv_Fig.tet2bdf_inf = PF.tet2bdf_inf              ' borne inf de l'angle 2 theta du detecteur   pour la figure de pole
        Nouv_Fig.tet2bdf_sup = PF.tet2bdf_sup              ' borne sup de l'angle 2 theta du detecteur   pour la figure de pole
        Nouv_Fig.ICode_Scan = PF.ICode_Scan                ' Type de scan 0=GramFaber / 1=Khi / 2=Phi / 3=Bi-parametrique
        ' geometrie de diffraction des XPF classiques
        Nouv_Fig.PasKhi = PF.PasKhi                        ' incrementation en Khi pour les figures de pole regulieres
        Nouv_Fig.PasPhi = PF.PasPhi                        ' incrementation en Phi pour les figures de pole regulieres


        '****************************************************************
        ' Geometrie de diffraction : Vitesse de rotation du stage
        Nouv_Fig.Nbe_Cour = PF.Nbe_Cour                    ' nombre de courones ( dimension de GSTLCours) 
        Nouv_Fig.Nbe_Cases = PF.Nbe_Cases                  ' nombre de secteurs (dimension de GSTL_MESURES)

        ' geometrie de diffraction des XPF classiques
        Nouv_Fig.Temps_Pas = PF.Temps_Pas                  ' Temps d'acquisition par pas
        Nouv_Fig.Temps_BDF = PF.Temps_BDF                  ' Temps d'acquisition par point 
        Nouv_Fig.Temps_Defoc = PF.Temps_Defoc              ' Temps de defocalisation

        '****************************************************************
        ' parametres d'acquisition
        Nouv_Fig.Collimateur_Hauteur = PF.Collimateur_Hauteur  '  longueur du collimateur en milimetre
        Nouv_Fig.Collimateur_Largeur = PF.Collimateur_Largeur  '  longueur du collimateur en milimetre
        Nouv_Fig.Fentes_Hauteur = PF.Fentes_Hauteur        '  hauteur de la fente en milimetre
        Nouv_Fig.Fentes_Largeur = PF.Fentes_Largeur        '  largeur de la fente en milimetre

        '****************************************************************
        ' Type de figure de pole : corrigee ou non
        Nouv_Fig.Bruit_Fond = PF.Bruit_Fond                ' bruit de fond = 0 ou 1 (voir fichier xipf) fond traité par TRILS ou pas
        Nouv_Fig.Defocalisation = PF.Defocalisation        ' 0= pas de defocalisation 1= defocalisation calculee ; 2= defocalisation exp.
        Nouv_Fig.Advanced_Corrections = PF.Advanced_Corrections
        Nouv_Fig.Sample_Symetry = PF.Sample_Symetry        ' symetrie de l'echantillon : "No" = wire rod ; "Orthorhombic / X" ; "Orthorhombic / Y" ; "Monoclinic / X" ; "Monoclinic / Y" ; "Monoclinic / Z" ;    "Orthorhombic" (XYZ) 
        ' free space
        Nouv_Fig.Canal_BKG = PF.Canal_BKG                  ' figures XPF enregistrees par ondulateur en dispersion angulaire avec canal du background

        '****************************************************************
        ' Figure du pole pour les figures de pole classiques
        '   en acquisition en regular
        Nouv_Fig.Coef_Defocalisation = PF.Coef_Defocalisation  ' debut de la plage en 2 theta ou Bragg angle  # defocalisation 0 if no normalization
        Nouv_Fig.Bruit_Fond_Lu = PF.Bruit_Fond_Lu          ' Only fixed BKG
        ' Parametres de geometrie et intensites des figures 
        ' -> Figure classique sur grille regulibre
        Nouv_Fig.khi_reg = PF.khi_reg                      ' matrice des angles en khi
        Nouv_Fig.Phi_reg = PF.Phi_reg                      ' matrice des angles en phi
        Nouv_Fig.intensite_reg = CType(PF.intensite_reg.Clone(), Single(,))
        Nouv_Fig.bdf_inf_reg = PF.bdf_inf_reg
        Nouv_Fig.bdf_sup_reg = PF.bdf_sup_reg
        Nouv_Fig.Coef_Cor_reg = PF.Coef_Cor_reg
        Nouv_Fig.nbpo_crm = PF.nbpo_crm
        Nouv_Fig.phi_crm = PF.phi_crm
        Nouv_Fig.khi_crm = PF.khi_crm
        Nouv_Fig.dphi_crm = PF.dphi_crm
        Nouv_Fig.dkhi_crm = PF.dkhi_crm
        Nouv_Fig.Int_crm = PF.Int_crm
        Nouv_Fig.d2T_crm = PF.d2T_crm
        Nouv_Fig.FWHM_crm = PF.FWHM_crm
        Nouv_Fig.FormFact_crm = PF.FormFact_crm
        Nouv_Fig.BkG_crm = PF.BkG_crm
        Nouv_Fig.WRP_crm = PF.WRP_crm
        Nouv_Fig.Dyss_crm = PF.Dyss_crm

        Nouv_Fig.Trace_Intens = PF.Trace_Intens
        Nouv_Fig.Trace_d2T = PF.Trace_d2T
        Nouv_Fig.Trace_FWHM = PF.Trace_FWHM
        Nouv_Fig.Trace_FormFact = PF.Trace_FormFact
        Nouv_Fig.Trace_BKG = PF.Trace_BKG
        Nouv_Fig.Trace_WRP = PF.Trace_WRP
        Nouv_Fig.Trace_Dyss = PF.Trace_Dyss

        Nouv_Fig.Euler_Phi1 = PF.Euler_Phi1
        Nouv_Fig.Euler_Phi = PF.Euler_Phi
        Nouv_Fig.Euler_Phi2 = PF.Euler_Phi2
        Nouv_Fig.Poids = PF.Poids
        Nouv_Fig.nbpointstep = PF.nbpointstep
        Nouv_Fig.Color_Map = PF.Color_Map

        '****************************************************************
        ' valeurs extremes de la figure de pole 
        Nouv_Fig.Norme = PF.Norme                          ' norme de la figure  
        Nouv_Fig.Intens_Max = PF.Intens_Max                ' Valeur maxi des intensites   
        Nouv_Fig.Intens_Min = PF.Intens_Min                ' Valeur mini  des intensites   
        Nouv_Fig.Max_Khi = PF.Max_Khi                      ' Angle khi maxi dans la figure experimentale (defaut de montage...)
        ' donnees utiles pour la reconstruction
        Nouv_Fig.La_ODF = PF.La_ODF                        ' l'ODF
        Nouv_Fig.Les_Composantes = PF.Les_Composantes      ' ensemble des composantes a tracer (calculees ou definies...) : Structure Texture_Component()

        '****************************************************************
        '-> parametres de tracé d'une figure de pole 
        Nouv_Fig.Wulf_axe = PF.Wulf_axe                    ' axe de rotation de trage du Wulf par rapport a la bases crystal 
        Nouv_Fig.Wulf_Rot = PF.Wulf_Rot                    ' decalage en degres par rapport a la base sample 
        Nouv_Fig.Wulf_Pas = PF.Wulf_Pas                    ' decalage en degres par rapport a la base sample 
        Nouv_Fig.Wulf_Brush = PF.Wulf_Brush                ' couleur du pinceau pour le tracé des spheres partielle
        Nouv_Fig.Wulf_Trait = PF.Wulf_Trait                ' diametre du pinceau du tracé du Wulf

        ' Tracés des contours 
        Nouv_Fig.Nb_Niveaux = PF.Nb_Niveaux                ' Nombre de niveaux de tracage  )
        Nouv_Fig.Couleurs = PF.Couleurs                    ' Couleurs de tracage 
        Nouv_Fig.Levels = PF.Levels                        ' niveaux de contours 
        ' Tracés du reperes et des SyTudes Sphériques Partielles (SSP)
        Nouv_Fig.Contour_Pen = PF.Contour_Pen              ' couleur de tracage du rectangle
        Nouv_Fig.Repere_Pen = PF.Repere_Pen                ' Couleur de stylo pour le repere 'stylo pour tracage du repere
        Nouv_Fig.Ecriture_Brush = PF.Ecriture_Brush        ' Couleur du pinceau pour au tracage des ecriture
        Nouv_Fig.Ecriture_FontName = PF.Ecriture_FontName
        Nouv_Fig.Ecriture_FontSize = PF.Ecriture_FontSize
        Nouv_Fig.Ecriture_Font = PF.Ecriture_Font          ' police d'ecriture des titres sur le trace 
        Nouv_Fig.Epaisseur_traits = PF.Epaisseur_traits    ' epaisseur des traits de contour
        ' Tracés des composantes
        Nouv_Fig.Composantes_Taille = PF.Composantes_Taille    ' Rayon de la composante tracée auxquelles on a fait subir les transformations de matrice de rotation voulues
        Nouv_Fig.Composantes_Font = PF.Composantes_Font    ' Font used for composantes and orientation Plots
        Nouv_Fig.Composantes_FontName = PF.Composantes_FontName
        Nouv_Fig.composantes_Brush = PF.composantes_Brush  ' Couleur du pinceau utilise pour le tracage des composantes


        Nouv_Fig.Taille_Projection_Directe = PF.Taille_Projection_Directe  ' Rayon de la composante tracée auxquelles on a fait subir les transformations de matrice de rotation voulues
        Nouv_Fig.Label_Axe_X = PF.Label_Axe_X              ' title associated to the figure plotted if need might correspond of the piet substrate_ euler angle imposed etc. 
        Nouv_Fig.Label_Axe_Y = PF.Label_Axe_Y              ' title associated to the figure plotted if need might correspond of the piet substrate_ euler angle imposed etc. 
        Nouv_Fig.Label_Ax_X_North = PF.Label_Ax_X_North    ' Label associated with the reference Ox is north (up) not south (down)
        Nouv_Fig.Label_Axe_Y_West = PF.Label_Axe_Y_West    ' Label associated with the reference Ox is north (up) not south (down)

        Nouv_Fig.Plot_Contour = PF.Plot_Contour            ' utilisation des couleurs pour le trace des contours 
        Nouv_Fig.Plot_Fill_Contour = PF.Plot_Fill_Contour  ' utilisation des couleurs pour le trace des contours 
        Nouv_Fig.Plot_Fill = PF.Plot_Fill                  ' utilisation des couleurs pour le trace des contours 
        Nouv_Fig.Plot_Points = PF.Plot_Points              ' utilisation des couleurs pour le trace des contours 
        Nouv_Fig.Plot_Composantes = PF.Plot_Composantes    ' utilisation des couleurs pour le trace des contours 
        Nouv_Fig.Plot_Direct = PF.Plot_Direct              ' utilisation des couleurs pour le trace des contours 
        Nouv_Fig.Color_Fill = PF.Color_Fill                ' fill countour ou pas : fill =1 -> colors,  fill =0 -> valeur numeriques
        Nouv_Fig.Color_Channel = PF.Color_Channel

        Nouv_Fig.Affiche_Stereo = PF.Affiche_Stereo
        Nouv_Fig.Affiche_Composantes_Nom = PF.Affiche_Composantes_Nom
        Nouv_Fig.Affiche_Composantes_Symbol = PF.Affiche_Composantes_Symbol
        Nouv_Fig.Affiche_Composantes_Points = PF.Affiche_Composantes_Points
        Nouv_Fig.Affiche_Composantes_Spread = PF.Affiche_Composantes_Spread
        Nouv_Fig.Affiche_Repere = PF.Affiche_Repere
        Nouv_Fig.Affiche_Colorbar = PF.Affiche_Colorbar
        Nouv_Fig.Affiche_Axes = PF.Affiche_Axes
        Nouv_Fig.Affiche_Max_Min = PF.Affiche_Max_Min
        Nouv_Fig.Affiche_Wulf = PF.Affiche_Wulf
        Nouv_Fig.Affiche_hkl = PF.Affiche_hkl

        Return Nouv_Fig
    End Function
#Region "Cloning"
    '.Net requires this to use Clone method
    Public Function Clone() As Object Implements ICloneable.Clone
        ' MemberwiseClone copies fields one level deep, so arrays, the component list, pens,
        ' brushes and fonts remain shared with the original.
        Return MemberwiseClone()  ' Shallow copy or nothing
    End Function

    ' Deep clone ( shallow copy of all levels)
    Public Function DeepClone() As Pole_Figure
        ' Copies into new arrays the measurement arrays that match Regular_Grid, plus the Euler,
        ' colour and level arrays. Pens, brushes, fonts and the component list are still shared.
        ' Couleurs and Levels must not be Nothing, and on a regular grid none of the six grid
        ' matrices may be.
        Dim Nouv_Fig As New Pole_Figure
        With Nouv_Fig

            '****************************************************************
            ' configuration de diffraction et phases
            .PF_Type = Me.PF_Type                       ' type de figure conventional /  polycrystal / recalculee
            .Experimental = Me.Experimental             ' la figure est elle experimentale ?
            .Normalized = Me.Normalized
            .la_phase = Me.la_phase
            .hkl(0) = Me.hkl(0)                         '  indice de Miller 
            .hkl(1) = Me.hkl(1)                         '  indice de Miller 
            .hkl(2) = Me.hkl(2)                         '  indice de Miller 
            .hkl(3) = Me.hkl(3)
            ' geometrie de diffraction des XPF classiques
            .Regular_Grid = Me.Regular_Grid             ' grille de points de mesure regulierement espacee :  la grille est definie par les incrementents
            .tet2 = Me.tet2
            .tet = Me.tet                               ' angle 2 theta du detecteur pour la figure de pole
            .tet2bdf_inf = Me.tet2bdf_inf
            .tet2bdf_sup = Me.tet2bdf_sup               ' angle 2 theta du detecteur pour la figure de pole
            '****************************************************************
            ' Type de scan
            .ICode_Scan = Me.ICode_Scan                 '    Type de scan 0=GramFaber / 1=Khi / 2=Phi / 3=Bi-parametrique
            ' geometrie de diffraction des XPF classiques
            .PasKhi = Me.PasKhi                         ' incrementation en Khi pour les figures de pole regulieres
            .PasPhi = Me.PasPhi                         ' incrementation en Khi pour les figures de pole regulieres
            ' Geometrie de diffraction : Vitesse de rotation du stage
            .Nbe_Cour = Me.Nbe_Cour                     ' nombre de courones ( dimension de GSTLCours) 
            .Nbe_Cases = Me.Nbe_Cases                   ' nombre de secteurs (dimension de GSTL_MESURES)

            ' geometrie de diffraction des XPF classiques
            .Temps_Pas = Me.Temps_Pas                   ' Temps d'acquisition par pas
            .Temps_BDF = Me.Temps_BDF                   ' Temps d'acquisition par point 
            .Temps_Defoc = Me.Temps_Defoc               ' Temps de defocalisation

            '****************************************************************
            ' parametres d'acquisition
            .Collimateur_Hauteur = Me.Collimateur_Hauteur   '  longueur du collimateur en milimetre
            .Collimateur_Largeur = Me.Collimateur_Largeur   ' larg du collimateur en milimetre
            .Fentes_Hauteur = Me.Fentes_Hauteur         '  longueur de la fente du detecteur en milimetre
            .Fentes_Largeur = Me.Fentes_Largeur         ' larg de la fente du detecteur en milimetre

            '****************************************************************
            ' Type de figure de pole : corrigee ou non
            .Bruit_Fond = Me.Bruit_Fond                 ' bruit de fond = 0 ou 1 (voir fichier xipf) fond traité par TRILS ou pas
            .Defocalisation = Me.Defocalisation         ' 0= pas de defocalisation 1= defocalisation calculee ; 2= defocalisation exp.
            .Advanced_Corrections = Me.Advanced_Corrections ' attn ; def ; abs ; backgroud... -1 si pas de corr.
            '**********************************************************************************************************************************************
            ' symetrie de l'echantillon : "No" = wire rod ; "Orthorhombic / X" ; "Orthorhombic / Y" ; "Monoclinic / X" ; "Monoclinic / Y" ; "Monoclinic / Z" ;    "Orthorhombic" (XYZ) 
            .Sample_Symetry = Me.Sample_Symetry
            ' free space
            .Canal_BKG = Me.Canal_BKG

            ' Figure du pole pour les figures de pole classiques
            .Bruit_Fond_Lu = Me.Bruit_Fond_Lu
            ' Only the first weight is copied, into the new object's default two-entry array;
            ' hkl_multi and hkl_multi_Nb keep their defaults.
            .hkl_poids(0) = Me.hkl_poids(0)

            ' Parametres de geometrie et intensites des figures 
            ' -> Figure classique sur grille regulibre
            If Me.Regular_Grid = True Then

                ' Coef_Defocalisation is duplicated only when Defocalisation = 3; for any other
                ' value the copy holds Nothing.
                If Me.Defocalisation = 3 Then
                    .Coef_Defocalisation = CType(Me.Coef_Defocalisation.Clone(), Single())  ' coefficients de defocalisation
                End If
                .khi_reg = CType(Me.khi_reg.Clone(), Single(,))             ' matrice des angles en khi
                .Phi_reg = CType(Me.Phi_reg.Clone(), Single(,))             ' matrice des angles en phi
                .intensite_reg = CType(Me.intensite_reg.Clone(), Single(,))
                .bdf_inf_reg = CType(Me.bdf_inf_reg.Clone(), Single(,))     ' borne inf des bandes dess fases
                .bdf_sup_reg = CType(Me.bdf_sup_reg.Clone(), Single(,))     ' borne sup des bandes dess fases
                .Coef_Cor_reg = CType(Me.Coef_Cor_reg.Clone(), Single(,))   ' coeff de correctioon calclule pour la figure corrigee 
            End If

            ' -> Figures non corrigees et figures sur ondulateur en dispersion angulaire : mesures non sur une grille 

            .nbpo_crm = Me.nbpo_crm                     ' number of measurement points que si mesure non reguliere
            ' Point arrays are duplicated only for point figures with at least one point. In that
            ' case all eleven arrays must exist, as read_bin guarantees.
            If Me.Regular_Grid = False And Me.nbpo_crm > 0 Then
                .phi_crm = CType(Me.phi_crm.Clone(), Single())              ' rotation direct angle chi measurement 
                .khi_crm = CType(Me.khi_crm.Clone(), Single())              ' inclination angle Phi measurement which is also sperised within the RVE
                .dphi_crm = CType(Me.dphi_crm.Clone(), Single())            ' azimuthal bdf
                .dkhi_crm = CType(Me.dkhi_crm.Clone(), Single())            ' lowitude bdf
                .Int_crm = CType(Me.Int_crm.Clone(), Single())              ' Integrated Peak intensties
                .d2T_crm = CType(Me.d2T_crm.Clone(), Single())              ' Angle de bragg
                .FWHM_crm = CType(Me.FWHM_crm.Clone(), Single())            ' FWHM
                .FormFact_crm = CType(Me.FormFact_crm.Clone(), Single())    ' Form factor
                .BkG_crm = CType(Me.BkG_crm.Clone(), Single())              ' BkG
                .WRP_crm = CType(Me.WRP_crm.Clone(), Single())              ' Profile parameters
                .Dyss_crm = CType(Me.Dyss_crm.Clone(), Single())            ' Disspaceled sperad ignoring the Formfactro fluctuations
            End If

            .Trace_Intens = Me.Trace_Intens
            .Trace_d2T = Me.Trace_d2T
            .Trace_FWHM = Me.Trace_FWHM
            .Trace_FormFact = Me.Trace_FormFact
            .Trace_BKG = Me.Trace_BKG
            .Trace_WRP = Me.Trace_WRP
            .Trace_Dyss = Me.Trace_Dyss
            ' donnees utiles pour la reconstruction
            If Me.Euler_Phi IsNot Nothing Then
                ' Only Euler_Phi is tested, so Euler_Phi1, Euler_Phi2, Poids and Color_Map must be
                ' present whenever it is.
                .Euler_Phi1 = CType(Me.Euler_Phi1.Clone(), Single())
                .Euler_Phi = CType(Me.Euler_Phi.Clone(), Single())
                .Euler_Phi2 = CType(Me.Euler_Phi2.Clone(), Single())
                .nbpointstep = Me.nbpointstep
                .Poids = CType(Me.Poids.Clone(), Single())                  ' poids de chaque individulatie issus du processus d'acceptance rejection
                .Color_Map = CType(Me.Color_Map.Clone(), Color())
            End If
            .Norme = Me.Norme                           ' Calcul de Norme
            .Intens_Max = Me.Intens_Max
            .Intens_Min = Me.Intens_Min
            .Max_Khi = Me.Max_Khi                       ' Angle khi maxi dans la figure experimentale (defaut de montage...)

            .La_ODF = Me.La_ODF
            .Les_Composantes = Me.Les_Composantes       ' ensemble des composantes a tracer (calculees ou definies...) : Structure Texture_Component()


            '*************************************************************************************************************************
            '-> parametres de tracé d'une figure de pole 
            .Wulf_axe = Me.Wulf_axe                     ' axe de rotation de trage du Wulf par rapport a la bases crystal 
            .Wulf_Rot = Me.Wulf_Rot                     ' decalage en degres par rapport a la base sample 
            .Wulf_Pas = Me.Wulf_Pas                     ' decalage en degres par rapport a la base sample 
            .Wulf_Brush = Me.Wulf_Brush                 ' couleur du pinceau pour le tracé des spheres partielle
            .Wulf_Trait = Me.Wulf_Trait                 ' diametre du pinceau du tracé du Wulf

            ' Tracés des contours 
            .Nb_Niveaux = Me.Nb_Niveaux
            .Couleurs = CType(Me.Couleurs.Clone(), Color())     ' Couleurs de tracage 
            .Levels = CType(Me.Levels.Clone(), Single())        ' niveaux de contours ()

            ' Tracés du reperes et des SyTudes Sphériques Partielles (SSP)
            .Contour_Pen = Me.Contour_Pen               ' couleur de tracage du rectangle
            .Repere_Pen = Me.Repere_Pen                 ' Couleur de stylo pour le repere 'stylo pour tracage du repere
            .Ecriture_Brush = Me.Ecriture_Brush         ' Couleur du pinceau pour au tracage des ecriture
            .Ecriture_FontName = Me.Ecriture_FontName
            .Ecriture_FontSize = Me.Ecriture_FontSize
            .Ecriture_Font = Me.Ecriture_Font           ' police d'ecriture des titres sur le trace 
            .Epaisseur_traits = Me.Epaisseur_traits     ' epaisseur des traits de contour

            ' Tracés des composantes
            .Composantes_Taille = Me.Composantes_Taille ' Rayon de la composante tracée auxquelles on a fait subir les transformations de matrice de rotation voulues
            .Composantes_Font = Me.Composantes_Font     ' Font used for composantes and orientation Plots
            .Composantes_FontName = Me.Composantes_FontName
            .composantes_Brush = Me.composantes_Brush   ' Couleur du pinceau utilise pour le tracage des composantes

            '-> Parmaters for a direct projection plot 
            .Taille_Projection_Directe = Me.Taille_Projection_Directe  ' Rayon de la composante tracée auxquelles on a fait subir les transformations de matrice de rotation voulues
            .Label_Axe_X = Me.Label_Axe_X               ' title associated to the figure plotted if need might correspond to the piet substrate_ euler angle imposed etc. 
            .Label_Axe_Y = Me.Label_Axe_Y               ' title associated to the figure plotted if need might correspond to the piet substrate_ euler angle imposed etc. 
            .Label_Ax_X_North = Me.Label_Ax_X_North     ' Label associated with the reference Ox is north (up) not south (down)
            .Label_Axe_Y_West = Me.Label_Axe_Y_West     ' Label associated with the reference Ox is north (up) not south (down)

            ' nature du trace 
            .Plot_Contour = Me.Plot_Contour
            .Plot_Fill_Contour = Me.Plot_Fill_Contour   ' fill countour ou pas : fill =1 -> colors,  fill =0 -> valeur numeriques
            .Plot_Fill = Me.Plot_Fill
            .Plot_Points = Me.Plot_Points
            .Plot_Composantes = Me.Plot_Composantes
            .Plot_Direct = Me.Plot_Direct

            .Color_Fill = Me.Color_Fill                 ' fill countour ou pas : fill =1 -> colors,  fill =0 -> valeur numeriques
            .Color_Channel = Me.Color_Channel

            ' options de tracé 
            .Affiche_Stereo = Me.Affiche_Stereo
            .Affiche_Composantes_Nom = Me.Affiche_Composantes_Nom
            .Affiche_Composantes_Symbol = Me.Affiche_Composantes_Symbol
            .Affiche_Composantes_Points = Me.Affiche_Composantes_Points
            .Affiche_Composantes_Spread = Me.Affiche_Composantes_Spread
            .Affiche_Repere = Me.Affiche_Repere
            .Affiche_Colorbar = Me.Affiche_Colorbar
            .Affiche_Axes = Me.Affiche_Axes
            .Affiche_Max_Min = Me.Affiche_Max_Min
            .Affiche_Wulf = Me.Affiche_Wulf
            .Affiche_hkl = Me.Affiche_hkl
            .Affiche_Message = Me.Affiche_Message
        End With
        Return Nouv_Fig
    End Function
#End Region
    ''' <summary>
    ''' Converts a mouse position on Le_graphics into figure angles in degrees and the intensity at
    ''' that point. Outside the projection circle, Phi, Khi and Intens are all set to -1.
    ''' </summary>
    Public Sub Get_Status_Info(ByVal X As Single, ByVal Y As Single, ByRef Phi As Single, ByRef Khi As Single, ByRef Intens As Single)
        'Info sur le pixel ou se trouve le curseur

        Dim Theta As Single
        Dim Rayon_X As Single

        If Le_graphics Is Nothing Then Exit Sub

        ' xm, ym and rayon must match the current surface before pixel coordinates are turned into
        ' unit-disc coordinates.
        Call Quel_Rayon()

        Rayon_X = (X - xm) / Me.rayon
        Theta = (Y - ym) / Me.rayon
        If Theta * Theta + Rayon_X * Rayon_X < 1 Then
            ' Phi is measured from the downward screen axis towards +X. After the +180 shift
            ' below, the top of the figure is 0°, left 90°, bottom 180° and right 270°.
            Phi = Math.Atan2(Rayon_X, Theta)
            Dim Cosp As Single = Math.Cos(Phi)


            If Me.Affiche_Stereo = True Then
                ' The radial distance is recovered as Theta/cos(Phi) or Rayon_X/sin(Phi), choosing
                ' the larger factor so the division never approaches zero. Stereographic inverse:
                ' r = tan(Khi/2), so the rim r = 1 gives Khi = 90°.
                If Math.Abs(Cosp) > 0.5 Then
                    Khi = 2 * Math.Atan(Theta / Math.Cos(Phi))
                Else
                    Khi = 2 * Math.Atan(Rayon_X / Math.Sin(Phi))
                End If
            Else
                If Math.Abs(Cosp) > 0.5 Then
                    ' Equal-area inverse: r = √2·sin(Khi/2); r = 1 again gives 90°.
                    Khi = 2 * Math.Asin(Theta / Math.Cos(Phi) / RAC2)
                Else
                    Khi = 2 * Math.Asin(Rayon_X / Math.Sin(Phi) / RAC2)
                End If
            End If

            Khi = Khi * 180 / Math.PI
            Phi = Phi * 180 / Math.PI  'conversion en degres

            Phi = Phi + 180
            If Phi < 0 Then Phi = 360 + Phi
            ' After the shift Phi lies in (0, 360]. A value within 0.01 of 360 is folded to 0.
            If Math.Abs(Phi - 360) < 0.01 Then Phi = 0

            Try

                ' The display rotation is removed before the lookup, so the cell matches the data
                ' angle. For Affiche_Rotation between 0 and 360 the result stays in [0, 360).
                Phi = (Phi + 360 - Affiche_Rotation) Mod 360

                If Me.Regular_Grid = True Then
                    ' Ring and sector indices count from 1: with PasKhi = 5, Khi = 12 falls in
                    ' ring Int(1 + 2.4) = 3. An index past the grid raises an exception, which is
                    ' caught below and reports 0.
                    Intens = intensite_reg(Int(1 + Khi / Me.PasKhi), Int(1 + Phi / Me.PasPhi))
                Else
                    Dim mini As Single = 10000
                    Dim pos As Integer = -1
                    ' The nearest measured point is found by the sum of absolute angle differences
                    ' in degrees, not by distance on the sphere.
                    For i = 0 To nbpo_crm - 1
                        If Math.Abs(Phi - phi_crm(i)) + Math.Abs(Khi - khi_crm(i)) < mini Then
                            mini = Math.Abs(Phi - phi_crm(i)) + Math.Abs(Khi - khi_crm(i))
                            pos = i
                        End If
                    Next i
                    ' Points beyond Max_Khi report an intensity of 0.
                    If pos >= 0 And Khi < Max_Khi Then
                        Intens = Int_crm(pos)
                    Else
                        Intens = 0
                    End If


                End If

            Catch ex As Exception
                Intens = 0
            End Try
        Else
            Phi = (-1)
            Khi = (-1)
            Intens = (-1)
        End If

    End Sub

    ''' <summary>
    ''' Sets Norme to the mean intensity weighted by solid angle, sin(khi)·dkhi·dphi, so dividing by
    ''' Norme gives 1 for a uniform figure. A flat intensity of 50 yields Norme = 50. The
    ''' intensities themselves are not changed.
    ''' </summary>
    Public Sub Normalise_FDP()
        'Normalise la FDP (Norme à 1)
        Dim Vol As Single
        Dim aire As Single

        If Me.Regular_Grid = True Then
            Vol = 0
            aire = 0
            For i = 1 To Me.Nbe_Cour
                ' Ring i sits at khi_reg(1,1) + (i - 1)·PasKhi; all sectors of a ring share this
                ' sin(khi) weight.
                Dim coef As Single = Math.Sin((i - 1) * Me.PasKhi * rad + Me.khi_reg(1, 1) * rad)
                For j = 1 To Me.Nbe_Cases
                    aire = aire + coef
                    Vol = Vol + Me.intensite_reg(i, j) * coef
                Next j
            Next i
            ' The PasPhi·PasKhi factor cancels in Vol/aire; it only turns both sums into true
            ' integrals.
            Vol = Vol * PasPhi * rad * PasKhi * rad
            aire = aire * PasPhi * rad * PasKhi * rad
            ' A near-zero area, such as a single ring at khi = 0 where sin(khi) = 0, leaves Norme
            ' at 1 instead of dividing by zero.
            If Math.Abs(aire) > 0.00001 Then
                Norme = Vol / aire
            Else
                Norme = 1
            End If
        Else
            Vol = 0
            aire = 0
            For i = 0 To Me.nbpo_crm - 1
                ' Point figures weight each point by sin(khi)·dkhi; dphi does not enter the
                ' weight.
                Dim coef As Single = Math.Sin(Me.khi_crm(i) * rad) * Me.dkhi_crm(i) * rad
                aire = aire + coef
                Vol = Vol + Me.Int_crm(i) * coef
            Next

            If Math.Abs(aire) > 0.00001 Then
                Norme = Vol / aire
            Else
                Norme = 1
            End If
        End If
    End Sub

    Public Sub plot_Panel(le_panel As Panel)


    End Sub

    Public Sub plot_Bitmap(la_image As Bitmap)

    End Sub

    ''' <summary>
    ''' Draws the whole figure on Le_graphics. The call order decides what covers what, because
    ''' later layers paint over earlier ones.
    ''' </summary>
    Public Sub plot_Graphics()
        ' cree la figure de pole dans un pictureBox

        If Le_graphics Is Nothing Then Exit Sub

        Le_graphics.SmoothingMode = SmoothingMode.HighQuality
        Le_graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        Le_graphics.CompositingQuality = CompositingQuality.HighQuality

        ' preparation du trace 
        Call Quel_Rayon()
        ' Reduction eventuelle du nombre de courbes a tracer 
        Call Reduit_FDP()

        ' Drawn first so it is visible when no fill is used. It is drawn again after points and
        ' fills, which would otherwise hide it.
        If Me.Affiche_Wulf = True Then Call Trace_Wulf()

        If Plot_Direct Then Call Trace_Projection_Directe()

        ' Forced on for every plot; Trace_Min_Max draws LOGO_USER only when this flag is set.
        Affiche_Logo = True
        '-> trace les cosmetiques 
        If Affiche_Max_Min Then Call Trace_Min_Max()
        If Affiche_Colorbar = True Then Call Trace_Colorbar()

        ' titre de la figure de pole
        Call Trace_hkl()

        ' trace des points colories 
        If Me.Regular_Grid = True Then
            ' Points, fills and contours are drawn here only for grid figures. Point figures take
            ' the ElseIf branch below and get points only.
            If Plot_Points Then
                Call Trace_Points()
                If Me.Affiche_Wulf = True Then Call Trace_Wulf()
            End If

            ' remplit avec les couleurs determinees par le contours discretes
            If Plot_Fill = True Then
                Call Trace_Fill()
                If Me.Affiche_Wulf = True Then Call Trace_Wulf()
            End If

            ' trace des contours issus des intensites reguliere tres echanti sur une peau
            If Plot_Contour = True Then Call Trace_Niveaux()
        ElseIf Plot_Points Then
            Call Trace_Points()

        End If

        If Me.Plot_Composantes = True Then
            ' Components are drawn only if at least one of name, point or symbol display is on.
            If Me.Affiche_Composantes_Nom = True Or Affiche_Composantes_Points = True Or Affiche_Composantes_Symbol Then Call Trace_Composantes()
        End If

        ' The frame, axes and labels go on top of fills and points. For ENO and CNO types,
        ' Trace_Repere also greys the whole surface and covers everything drawn before it.
        Call Trace_Repere()

        If Me.Affiche_Message = True Then
            Call Trace_Texte()
            ' The user message is shown on one plot only; the flag is cleared once it has been
            ' drawn.
            Me.Affiche_Message = False
        End If
        If FULLVERSION = False Then
            ' message en cas de version non enregistree
            Call Trace_le_fond()
        End If
    End Sub

    Private Sub Trace_le_fond()
        Dim X As Single
        Dim Y As Single
        Dim X_2 As Single
        Dim Y_2 As Single

        ' message sur la figure 
        ' - > Initialisation du stylo message
        Dim pinceau As New SolidBrush(Color.FromArgb(255, 128, 128, 128))
        Dim quelmessage As String = "TORVATRO"
        Dim quelmessage2 As String = "Unregistered Version"
        ' - > calcul de la longueur du message et choix de la police associee
        Dim taille_Texte As SizeF = Le_graphics.MeasureString(quelmessage, Ecriture_Font)
        Dim taille_Texte_quelmessage2 As SizeF = Le_graphics.MeasureString(quelmessage2, Ecriture_Font)
        ' - > Police 
        Dim la_Font As Font
        '  --> reduction eventuelle de la taille de la police 
        Dim coeff As Single = 1.0
        ' The font is scaled so the second caption spans the diameter: with rayon = 200 and a
        ' measured width of 160 at the base size, coeff = 2.5. Both sizes are measured again with
        ' the new font before centring.
        coeff = 2 * Me.rayon / taille_Texte_quelmessage2.Width
        la_Font = New Font(Ecriture_FontName, Ecriture_FontSize * coeff, FontStyle.Regular)
        taille_Texte = Le_graphics.MeasureString(quelmessage, la_Font)
        taille_Texte_quelmessage2 = Le_graphics.MeasureString(quelmessage2, la_Font)

        ' Calcul des positions 
        X = Me.xm - taille_Texte.Width / 2
        Y = Me.ym - taille_Texte.Height
        ' - > trace la message sur le bit map
        Le_graphics.DrawString(quelmessage, la_Font, pinceau, New Point(X, Y))

        ' second message 
        X_2 = Me.xm - taille_Texte_quelmessage2.Width / 2
        Y_2 = Me.ym
        ' - > trace la message sur le bit map
        Le_graphics.DrawString(quelmessage2, la_Font, pinceau, New Point(X_2, Y_2))
    End Sub

    Private Sub Trace_le_Logo()
        Dim X, Y As Single
        Le_graphics.DrawImage(LOGO_USER, X, Y)


        Dim X_2 As Single
        Dim Y_2 As Single
        ' message sur la figure 
        ' - > Initialisation du stylo message
        Dim pinceau As New SolidBrush(Color.FromArgb(255, 128, 128, 128))
        Dim quelmessage As String = "TORVATRO"
        Dim quelmessage2 As String = "Unregistered Version"
        ' - > calcul de la longueur du message et choix de la police associee
        Dim taille_Texte As SizeF = Le_graphics.MeasureString(quelmessage, Ecriture_Font)
        Dim taille_Texte_quelmessage2 As SizeF = Le_graphics.MeasureString(quelmessage2, Ecriture_Font)
        ' - > Police 
        Dim la_Font As Font
        '  --> reduction eventuelle de la taille de la police 
        Dim coeff As Single = 1.0
        coeff = 2 * Me.rayon / taille_Texte_quelmessage2.Width
        la_Font = New Font(Ecriture_FontName, Ecriture_FontSize * coeff, FontStyle.Regular)
        taille_Texte = Le_graphics.MeasureString(quelmessage, la_Font)
        taille_Texte_quelmessage2 = Le_graphics.MeasureString(quelmessage2, la_Font)

        ' Calcul des positions 
        X = Me.xm - taille_Texte.Width / 2
        Y = Me.ym - taille_Texte.Height
        ' - > trace la message sur le bit map
        Le_graphics.DrawString(quelmessage, la_Font, pinceau, New Point(X, Y))

        ' second message 
        X_2 = Me.xm - taille_Texte_quelmessage2.Width / 2
        Y_2 = Me.ym
        ' - > trace la message sur le bit map
        Le_graphics.DrawString(quelmessage2, la_Font, pinceau, New Point(X_2, Y_2))
    End Sub


    ''' <summary>
    ''' Draws one filled dot per measurement, coloured by its value between Levels(0) and
    ''' Levels(Nb_Niveaux - 1). Grid values are divided by Norme; point values are used as stored.
    ''' </summary>
    Private Sub Trace_Points()
        Dim i, j As Integer
        Dim Angle_Khi As Single
        Dim R As Single
        Dim X, Y As Single

        Dim rectangle As Rectangle
        Dim taille As Single

        Dim couleur As New Color
        Dim brosse As New SolidBrush(couleur)

        Dim colorbar As Color()
        Dim intervals As Single()
        With colorbar_PoleFig
            colorbar = Public_Functions.Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
            intervals = Public_Functions.Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
        End With
        ' couleurs pour les spherules 
        If Me.Regular_Grid = True Then
            ' Rings are drawn from the outside in, so inner dots lie over outer ones where they
            ' touch.
            For i = Nbe_Cour To 1 Step -1
                ' Dots sit at the middle of each ring band, half a step beyond the ring's start
                ' angle.
                Angle_Khi = (i - 1) * Me.PasKhi_rad + Me.PasKhi_rad / 2
                If Affiche_Stereo = True Then
                    R = Me.rayon * Math.Tan(Angle_Khi / 2)
                Else
                    R = Me.rayon * RAC2 * Math.Sin(Angle_Khi / 2)
                End If
                ' The dot size is the smaller of the arc length per sector and R/Nbe_Cour, plus
                ' one pixel, and never below 1. With R = 100, 72 sectors and 18 rings this gives 9
                ' + 1 = 10 and 6 + 1 = 7, so 7 pixels.
                Dim TailleX As Single = CInt((2 * PI * R) / Nbe_Cases) + 1   '  Taille d'une ellipse ddans la direction azimutale 
                Dim TailleY As Single = CInt(R / Nbe_Cour) + 1             '  Taille de l'ellipse dans la direction axiale
                taille = Math.Max(1, Math.Min(TailleX, TailleY))
                With rectangle
                    .Width = taille
                    .Height = taille
                End With


                For j = 1 To Nbe_Cases
                    ' Sector j is placed at (Nbe_Cases - j + 0.5)·PasPhi minus 90°, with screen Y
                    ' pointing down. Sector 1 therefore sits just left of the top and sectors
                    ' advance counter-clockwise, as in Trace_Fill.
                    X = Me.xm + R * Math.Cos(Me.PasPhi_rad * (Nbe_Cases - j + 0.5) - Me.Affiche_Rotation * rad - PI / 2)
                    Y = Me.ym + R * Math.Sin(Me.PasPhi_rad * (Nbe_Cases - j + 0.5) - Me.Affiche_Rotation * rad - PI / 2)

                    rectangle.X = X - taille / 2
                    rectangle.Y = Y - taille / 2
                    brosse.Color = Public_Functions.Map_colorbar(Me.Levels(0), Me.Levels(Me.Nb_Niveaux - 1), intensite_reg(i, j) / Norme, colorbar, intervals, colorbar_PoleFig.progression_type)
                    Le_graphics.FillPie(brosse, rectangle, 0, 360)
                Next j

            Next i
        Else
            ' Defaults to zeros when no Trace_ flag is set. If several flags are set the last
            ' assignment wins, so BkG_crm has the highest priority and Int_crm the lowest.
            Dim Val_Trace(Me.nbpo_crm) As Single
            If Trace_Intens = True Then Val_Trace = CType(Me.Int_crm.Clone(), Single())
            If Trace_FWHM = True Then Val_Trace = CType(Me.FWHM_crm.Clone(), Single())
            If Trace_Dyss = True Then Val_Trace = CType(Me.Dyss_crm.Clone(), Single())
            If Trace_d2T = True Then Val_Trace = CType(Me.d2T_crm.Clone(), Single())
            If Trace_FormFact = True Then Val_Trace = CType(Me.FormFact_crm.Clone(), Single())
            If Trace_WRP = True Then Val_Trace = CType(Me.WRP_crm.Clone(), Single())
            If Trace_BKG = True Then Val_Trace = CType(Me.BkG_crm.Clone(), Single())
            For i = 0 To Me.nbpo_crm - 1
                Dim point As PointF
                ' The azimuth 2π - φ - π/2 puts φ = 0 at the top and turns counter-clockwise, the
                ' same orientation as the grid drawing.
                point = projection(Me.rayon, (Me.khi_crm(i)) * rad, 2 * PI - (Me.phi_crm(i) + Affiche_Rotation) * rad - PI / 2)
                ' Never smaller than 4 pixels.
                taille = Max(4, Min(Me.rayon / 2 * Me.dphi_crm(i) * rad, Me.rayon / 2 * Me.dkhi_crm(i) * rad))
                rectangle.X = point.X - taille / 2
                rectangle.Y = point.Y - taille / 2
                rectangle.Width = taille
                rectangle.Height = taille

                brosse.Color = Public_Functions.Map_colorbar(Me.Levels(0), Me.Levels(Me.Nb_Niveaux - 1), Val_Trace(i), colorbar, intervals, colorbar_PoleFig.progression_type)
                Le_graphics.FillPie(brosse, rectangle, 0, 360)

            Next i

        End If

    End Sub

    ''' <summary>
    ''' Plots the chosen (hkl) pole of every nbpointstep-th orientation under each crystal symmetry
    ''' operator. Each pole is one disc of Taille_Projection_Directe pixels, coloured by
    ''' Color_Channel.
    ''' </summary>
    Private Sub Trace_Projection_Directe()

        Dim rectangle As Rectangle
        Dim Couleur As Color
        Dim ph, pk, pl As Single


        Dim Phi1, Phi2, PHI As Single
        Dim matrice(2, 2) As Single
        Dim matorthsym(2, 2) As Single

        Dim SC1 As Single
        Dim SC2 As Single
        Dim SC3 As Single
        Dim SC1bis As Single
        Dim SC2bis As Single
        Dim SC3bis As Single
        Dim l As Single
        Dim ph_3 As Single
        Dim Ph_1 As Single
        Dim m As Single
        Dim LeVector() As vecteur
        Dim P_Max As Single
        Dim P_Min As Single
        Dim valeur As Single

        ' With no Euler data there is nothing to draw; an empty array shows a message instead.
        If Me.Euler_Phi Is Nothing Then Exit Sub
        Dim Nb As Integer = Me.Euler_Phi.Length
        If Nb < 1 Then
            MsgBox("No data to display.")
            Exit Sub
        End If

        ' calcul du domaine de colorisation 
        ph = Me.hkl(0)
        pk = Me.hkl(1)
        pl = Me.hkl(3)
        ' Only hkl(0), hkl(1) and hkl(3) build the plane, as in the title written by Trace_hkl.
        ' They must not all be zero, since the normalisation divides by their length.
        m = Math.Sqrt(ph * ph + pk * pk + pl * pl)
        ph = ph / m
        pk = pk / m
        pl = pl / m

        LesMatSyms = Public_Functions.matrices_de_sym(Me.la_phase)
        ' Eight slots per symmetry operator. That is the most Trace_Composantes can add per
        ' operator: the pole, its rim twin and six orthorhombic copies.
        ReDim LeVector(LesMatSyms.Rows.Count * 8 - 1)

        ' Colour range for the numeric channels. The Euler extremes are stored in radians and
        ' shown in degrees.
        Select Case Me.Color_Channel
            Case "Current Map"
                Intens_Max = Current_Map_Value_Max
                Intens_Min = Current_Map_Value_Min
            Case "Phi1"
                Intens_Max = Euler_Phi1_Max * 180 / Math.PI
                Intens_Min = Euler_Phi1_Min * 180 / Math.PI
            Case "Phi"
                Intens_Max = Euler_Phi_Max * 180 / Math.PI
                Intens_Min = Euler_Phi_Min * 180 / Math.PI
            Case "Phi2"
                Intens_Max = Euler_Phi2_Max * 180 / Math.PI
                Intens_Min = Euler_Phi2_Min * 180 / Math.PI

            Case "Vol. Fraction"
                Intens_Max = Poids_Max
                Intens_Min = Poids_Min   '  bug potentiel     
                ' Equal extremes are spread by ±0.1% so the colour scale has a non-zero span; 0.5
                ' becomes 0.4995 to 0.5005.
                If Intens_Max = Intens_Min Then
                    Intens_Max = Intens_Max * 1.001
                    Intens_Min = Intens_Min * 0.999
                End If
            Case Else
                Intens_Max = Current_Map_Value_Max
                Intens_Min = Current_Map_Value_Min

        End Select
        P_Max = Intens_Max
        P_Min = Intens_Min
        Dim V As vecteur
        If (Me.la_phase.hexa_conv = "X_in_A") Then
            V = Public_Functions.calculnormal(ph, pk, pl, Me.la_phase, 0)
        Else
            V = Public_Functions.calculnormal(ph, pk, pl, Me.la_phase, 1)
        End If
        ph = V.X
        pk = V.Y
        pl = V.Z
        With rectangle
            .Width = Taille_Projection_Directe
            .Height = Taille_Projection_Directe
        End With
        Dim colorbar As Color()
        Dim intervals As Single()
        With colorbar_PoleFig_DirectProj
            colorbar = Public_Functions.Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
            intervals = Public_Functions.Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
        End With


        ' Step nbpointstep thins the plot; it must be at least 1.
        For i As Integer = 0 To Nb - 1 Step Me.nbpointstep
            ' Mod binds tighter than +, so only the rotation term is reduced modulo 2π. The +π/2
            ' offset on φ1 is the same one applied to texture components, so both sets land in the
            ' same place.
            Phi1 = Me.Euler_Phi1(i) + PI / 2 + Me.Affiche_Rotation * rad Mod 2 * PI
            PHI = Me.Euler_Phi(i)
            Phi2 = Me.Euler_Phi2(i)
            matrice = CType(Public_Functions.EULER(Phi1, PHI, Phi2), Single(,))
            Dim brosse As SolidBrush
            ' Couleur determinee par un code couleur 
            If Me.Color_Channel = "Current Map" Or Me.Color_Channel = "Channel 1" Or Me.Color_Channel = "Channel 2" Or Me.Color_Channel = "Channel 3" Or Me.Color_Channel = "Channel 4" Or Me.Color_Channel = "Channel 5" Then
                Couleur = Color_Map(i)
            Else
                Select Case Me.Color_Channel
                    Case "Current Map"
                        MsgBox("If this point is reached, something went wrong.")
                    Case "Phi1"
                        valeur = Me.Euler_Phi1(i) * 180 / PI
                    Case "Phi"
                        valeur = PHI * 180 / PI
                    Case "Phi2"
                        valeur = Phi2 * 180 / PI
                    Case "Vol. Fraction"
                        valeur = Poids(i)
                    Case Else
                        valeur = Current_Map_Value(i)
                End Select

                Couleur = Public_Functions.Map_colorbar(P_Min, P_Max, valeur, colorbar, intervals, colorbar_PoleFig_DirectProj.progression_type)
            End If

            ' One brush per orientation, reused for every symmetric pole of that orientation.
            brosse = New SolidBrush(Couleur)

            ' creation des individualites 
            For j = 0 To LesMatSyms.Rows.Count - 1
                ' Each row of LesMatSyms is one symmetry operator. SC1..SC3 are the direction
                ' cosines of the pole in sample axes: the dot products of the plane normal with
                ' the columns of the combined matrix.
                matorthsym = Public_Functions.MULTMATtable(matrice, LesMatSyms, j)
                SC1 = matorthsym(0, 0) * ph + matorthsym(1, 0) * pk + matorthsym(2, 0) * pl
                SC2 = matorthsym(0, 1) * ph + matorthsym(1, 1) * pk + matorthsym(2, 1) * pl
                SC3 = matorthsym(0, 2) * ph + matorthsym(1, 2) * pk + matorthsym(2, 2) * pl
                If Math.Abs(SC1) < 0.001 Then
                    SC1bis = 0.001
                Else
                    SC1bis = SC1
                End If
                If Math.Abs(SC2) < 0.001 Then
                    SC2bis = 0.001 * Math.Sign(SC2)
                Else
                    SC2bis = SC2
                End If
                If Math.Abs(SC3) < 0.001 Then
                    SC3bis = 0.001 * Math.Sign(SC3)
                Else
                    SC3bis = SC3
                End If


                ' limitation aux valeurs +-1
                If Math.Abs(SC1) > 1 Then
                    SC1bis = 1 * Math.Sign(SC1)
                Else
                    SC1bis = SC1
                End If
                If Math.Abs(SC2) > 1 Then
                    SC2bis = 1 * Math.Sign(SC2)
                Else
                    SC2bis = SC2
                End If
                If Math.Abs(SC3) > 1 Then
                    SC3bis = 1 * Math.Sign(SC3)
                Else
                    SC3bis = SC3
                End If

                ' The cosines are clamped to ±1 above because rounding can push them past it.
                ' projvec returns the polar angle in X and the screen azimuth in Z.
                LeVector(j) = projvec(SC1bis, SC2bis, SC3bis)
                ' A pole within 0.01 rad of the equator lies on the rim. Its opposite end is also
                ' projected so the point shows on both halves of the rim.
                If Math.Abs(LeVector(j).X - PI / 2) < 0.01 Then
                    Dim pointrim As PointF = projection(Me.rayon, LeVector(j).X, LeVector(j).Z)
                    rectangle.X = pointrim.X - Taille_Projection_Directe / 2
                    rectangle.Y = pointrim.Y - Taille_Projection_Directe / 2
                    Le_graphics.FillEllipse(brosse, rectangle)
                    SC3bis = -SC3bis
                    LeVector(j) = projvec(SC1bis, SC2bis, SC3bis)
                End If

                ' trace 
                Dim X, Y As Single
                Dim pointdep As PointF = projection(Me.rayon, LeVector(j).X, LeVector(j).Z)
                X = pointdep.X - Taille_Projection_Directe / 2
                Y = pointdep.Y - Taille_Projection_Directe / 2
                rectangle.X = X
                rectangle.Y = Y
                Le_graphics.FillEllipse(brosse, rectangle)

                If Math.Round(Math.Abs(l - PI / 2), 2) < 0.01 Then
                    SC3bis = -SC3bis
                    If SC3bis < 0 Then l = PI - Math.Acos(SC3bis) Else l = (Math.Acos(SC3bis))
                    ph_3 = Math.Atan2(SC2bis, SC1bis)
                    If SC3bis < 0 Then Ph_1 = ph_3 + PI Else Ph_1 = ph_3
                    Ph_1 = -Ph_1             ' on change de convention
                    pointdep = projection(Me.rayon, l, Ph_1)
                    X = pointdep.X - Taille_Projection_Directe / 2
                    Y = pointdep.Y - Taille_Projection_Directe / 2
                    rectangle.X = X
                    rectangle.Y = Y
                    Le_graphics.FillEllipse(brosse, rectangle)
                End If

                If Math.Round(Math.Abs(l - PI / 2), 2) < 0.01 Then
                    SC3bis = -SC3bis
                    SC1bis = -SC1bis
                    If SC3bis < 0 Then l = PI - Math.Acos(SC3bis) Else l = (Math.Acos(SC3bis))
                    ph_3 = Math.Atan2(SC2bis, SC1bis)
                    If SC3bis < 0 Then Ph_1 = ph_3 + PI Else Ph_1 = ph_3
                    Ph_1 = -Ph_1             ' on change de convention

                    pointdep = projection(Me.rayon, l, Ph_1)
                    X = pointdep.X - Taille_Projection_Directe / 2
                    Y = pointdep.Y - Taille_Projection_Directe / 2
                    rectangle.X = X
                    rectangle.Y = Y
                    Le_graphics.FillEllipse(brosse, rectangle)
                End If
            Next j
            brosse.Dispose()

        Next i
    End Sub

    ''' <summary>
    ''' Writes one line per plotted pole, "azimuth ; polar angle ; value", in degrees with three
    ''' decimals and the azimuth wrapped to [0, 360). It follows the same selection and symmetry
    ''' steps as Trace_Projection_Directe but draws nothing.
    ''' </summary>
    Public Sub Trace_Projection_Directe_Export(ByRef TXT As StreamWriter)
        'trace la symetrisee dans l'espace reel

        Dim rectangle As Rectangle
        Dim ph, pk, pl As Single


        Dim Phi1, Phi2, PHI As Single
        Dim matrice(2, 2) As Single
        Dim matorthsym(2, 2) As Single

        Dim SC1 As Single
        Dim SC2 As Single
        Dim SC3 As Single
        Dim SC1bis As Single
        Dim SC2bis As Single
        Dim SC3bis As Single
        Dim l As Single
        Dim ph_3 As Single
        Dim Ph_1 As Single
        Dim m As Single
        Dim LeVector() As vecteur
        Dim P_Max As Single
        Dim P_Min As Single
        Dim valeur As Single

        If Me.Euler_Phi Is Nothing Then Exit Sub
        Dim Nb As Integer = Me.Euler_Phi.Length
        If Nb < 1 Then
            MsgBox("No data to display.")
            Exit Sub
        End If

        ' calcul du domaine de colorisation 
        ph = Me.hkl(0)
        pk = Me.hkl(1)
        pl = Me.hkl(3)
        m = Math.Sqrt(ph * ph + pk * pk + pl * pl)
        ph = ph / m
        pk = pk / m
        pl = pl / m

        LesMatSyms = Public_Functions.matrices_de_sym(Me.la_phase)
        ReDim LeVector(LesMatSyms.Rows.Count * 8 - 1)

        Select Case Me.Color_Channel
            Case "Current Map"
                Intens_Max = Enumerable.Max(Current_Map_Value)
                Intens_Min = Enumerable.Min(Current_Map_Value)
            Case "Phi1"
                Intens_Max = Enumerable.Max(Euler_Phi1)
                Intens_Min = Enumerable.Min(Euler_Phi1)
            Case "Phi"
                Intens_Max = Enumerable.Max(Euler_Phi)
                Intens_Min = Enumerable.Min(Euler_Phi)
            Case "Phi2"
                Intens_Max = Enumerable.Max(Euler_Phi2)
                Intens_Min = Enumerable.Min(Euler_Phi2)
            Case "Vol. Fraction"
                Intens_Max = Enumerable.Max(Poids)
                Intens_Min = Enumerable.Min(Poids)   '  bug potentiel 
                If Intens_Max = Intens_Min Then
                    Intens_Max = Intens_Max + (Intens_Max * 0.01)
                    Intens_Min = Intens_Min + (Intens_Min * 0.01)
                End If
            Case Else
                Intens_Max = Enumerable.Max(Current_Map_Value)
                Intens_Min = Enumerable.Min(Current_Map_Value)


        End Select
        P_Max = Intens_Max
        P_Min = Intens_Min
        Dim V As vecteur
        ' calculnormal gets 0 for "X_in_A" and 1 for any other convention.
        If (Me.la_phase.hexa_conv = "X_in_A") Then
            V = Public_Functions.calculnormal(ph, pk, pl, Me.la_phase, 0)
        Else
            V = Public_Functions.calculnormal(ph, pk, pl, Me.la_phase, 1)
        End If

        ph = V.X
        pk = V.Y
        pl = V.Z
        With rectangle
            .Width = Taille_Projection_Directe
            .Height = Taille_Projection_Directe
        End With

        ' As in the drawing, nbpointstep must be at least 1.
        For i As Integer = 0 To Nb - 1 Step Me.nbpointstep
            Phi1 = Me.Euler_Phi1(i) + PI / 2 + Me.Affiche_Rotation * rad Mod 2 * PI
            PHI = Me.Euler_Phi(i)
            Phi2 = Me.Euler_Phi2(i)
            matrice = CType(Public_Functions.EULER(Phi1, PHI, Phi2), Single(,))
            ' Couleur determinee par un code couleur 
            If Me.Color_Channel = "Current Map" Or Me.Color_Channel = "Channel 1" Or Me.Color_Channel = "Channel 2" Or Me.Color_Channel = "Channel 3" Or Me.Color_Channel = "Channel 4" Or Me.Color_Channel = "Channel 5" Then
                ' Colour channels are exported as one number, R + 255·G + 255²·B. For example (10,
                ' 20, 30) gives 10 + 5 100 + 1 950 750 = 1 955 860.
                valeur = (Color_Map(i).R + Color_Map(i).G * 255 + Color_Map(i).B * 255 * 255)
            Else
                Select Case Me.Color_Channel
                    Case "Current Map"
                        MsgBox("If this point is reached, something went wrong.")
                    Case "Phi1"
                        valeur = Me.Euler_Phi1(i) * 180 / PI
                    Case "Phi"
                        valeur = PHI * 180 / PI
                    Case "Phi2"
                        valeur = Phi2 * 180 / PI
                    Case "Vol. Fraction"
                        valeur = Poids(i)
                    Case Else
                        valeur = Current_Map_Value(i)

                End Select
            End If


            ' creation des individualites 
            For j = 0 To LesMatSyms.Rows.Count - 1
                matorthsym = Public_Functions.MULTMATtable(matrice, LesMatSyms, j)
                SC1 = matorthsym(0, 0) * ph + matorthsym(1, 0) * pk + matorthsym(2, 0) * pl
                SC2 = matorthsym(0, 1) * ph + matorthsym(1, 1) * pk + matorthsym(2, 1) * pl
                SC3 = matorthsym(0, 2) * ph + matorthsym(1, 2) * pk + matorthsym(2, 2) * pl
                If Math.Abs(SC1) < 0.001 Then
                    SC1bis = 0.001
                Else
                    SC1bis = SC1
                End If
                If Math.Abs(SC2) < 0.001 Then
                    SC2bis = 0.001 * Math.Sign(SC2)
                Else
                    SC2bis = SC2
                End If
                If Math.Abs(SC3) < 0.001 Then
                    SC3bis = 0.001 * Math.Sign(SC3)
                Else
                    SC3bis = SC3
                End If


                ' limitation aux valeurs +-1
                If Math.Abs(SC1) > 1 Then
                    SC1bis = 1 * Math.Sign(SC1)
                Else
                    SC1bis = SC1
                End If
                If Math.Abs(SC2) > 1 Then
                    SC2bis = 1 * Math.Sign(SC2)
                Else
                    SC2bis = SC2
                End If
                If Math.Abs(SC3) > 1 Then
                    SC3bis = 1 * Math.Sign(SC3)
                Else
                    SC3bis = SC3
                End If

                LeVector(j) = projvec(SC1bis, SC2bis, SC3bis)
                If Math.Abs(LeVector(j).X - PI / 2) < 0.01 Then
                    If LeVector(j).Z < 0 Then LeVector(j).Z += Math.PI * 2
                    LeVector(j).Z = LeVector(j).Z Mod (PI * 2)
                    TXT.WriteLine(((LeVector(j).Z) * 180 / PI).ToString("F3") & " ; " & ((LeVector(j).X) * 180 / PI).ToString("F3") & " ; " & valeur.ToString)
                    SC3bis = -SC3bis
                    LeVector(j) = projvec(SC1bis, SC2bis, SC3bis)
                End If
                ' The azimuth is brought into [0, 2π): one +2π for negatives, then Mod for values
                ' of 2π and above.
                If LeVector(j).Z < 0 Then
                    LeVector(j).Z += Math.PI * 2
                End If
                LeVector(j).Z = LeVector(j).Z Mod (PI * 2)
                TXT.WriteLine(((LeVector(j).Z) * 180 / PI).ToString("F3") & " ; " & ((LeVector(j).X) * 180 / PI).ToString("F3") & " ; " & valeur.ToString)


                If Math.Round(Math.Abs(l - PI / 2), 2) < 0.01 Then
                    SC3bis = -SC3bis
                    If SC3bis < 0 Then l = PI - Math.Acos(SC3bis) Else l = (Math.Acos(SC3bis))
                    ph_3 = Math.Atan2(SC2bis, SC1bis)
                    If SC3bis < 0 Then Ph_1 = ph_3 + PI Else Ph_1 = ph_3
                    Ph_1 = -Ph_1             ' on change de convention
                    If Ph_1 < 0 Then Ph_1 += Math.PI * 2
                    Ph_1 = Ph_1 Mod (PI * 2)
                    TXT.WriteLine(((Ph_1) * 180 / PI).ToString("F3") & " ; " & ((l) * 180 / PI).ToString("F3") & " ; " & valeur.ToString)

                End If
                If Math.Round(Math.Abs(l - PI / 2), 2) < 0.01 Then
                    SC3bis = -SC3bis
                    SC1bis = -SC1bis
                    If SC3bis < 0 Then l = PI - Math.Acos(SC3bis) Else l = (Math.Acos(SC3bis))
                    ph_3 = Math.Atan2(SC2bis, SC1bis)
                    If SC3bis < 0 Then Ph_1 = ph_3 + PI Else Ph_1 = ph_3
                    Ph_1 = -Ph_1             ' on change de convention
                    If Ph_1 < 0 Then Ph_1 += Math.PI * 2
                    Ph_1 = Ph_1 Mod (PI * 2)
                    TXT.WriteLine(((Ph_1) * 180 / PI).ToString("F3") & " ; " & ((l) * 180 / PI).ToString("F3") & " ; " & valeur.ToString)

                End If

            Next j

        Next i
    End Sub

    ''' <summary>
    ''' Draws each checked texture component as symbols, names, dots and optional spread discs.
    ''' Fibres are drawn along a rotation path or over an Euler range. Single components are drawn
    ''' with their symmetric and sample-symmetric copies.
    ''' </summary>
    Private Sub Trace_Composantes()
        Dim rectangle As Rectangle
        Dim cb As Texture_Component
        Dim Ph1, PHI, Phi2 As Single
        Dim SC1, SC2, SC3, SC1bis, SC2bis, SC3bis As Single
        Dim l As Single
        Dim ph_3, Ph_1 As Single
        Dim Ind As Integer
        Dim Phi_ind(2) As Single
        Dim LeVector() As vecteur
        If Me.Les_Composantes.Count < 1 Then Exit Sub

        LesMatSyms = Public_Functions.matrices_de_sym(Me.la_phase)
        ReDim LeVector(LesMatSyms.Rows.Count * 8 - 1)
        ' Composantes_Taille serves both as the label font size and as the dot size.
        Dim FontComp As New Font(Composantes_FontName, Composantes_Taille, FontStyle.Regular)

        For Each cb In Les_Composantes
            If cb.Checked Then

                ' gestion de la conventione des plans de laminage
                Dim TailleSymbole As SizeF = Le_graphics.MeasureString(cb.Symbole, FontComp)
                Dim TailleNom As SizeF = Le_graphics.MeasureString(cb.Nom, FontComp)
                Dim brosse_composantes As New SolidBrush(cb.Couleur)

                ' Ph1, PHI and Phi2 here hold the plane (hkl(0), hkl(1), hkl(3)), not Euler
                ' angles. They are replaced by the vector from calculnormal just below.
                Ph1 = Me.hkl(0)
                PHI = Me.hkl(1)
                Phi2 = Me.hkl(3)
                Dim V1 As vecteur
                ' "Y_in_A" selects 1; "X_in_A" and any other value select 0.
                If Me.la_phase.hexa_conv = "X_in_A" Then
                    V1 = Public_Functions.calculnormal(Ph1, PHI, Phi2, Me.la_phase, 0)
                ElseIf Me.la_phase.hexa_conv = "Y_in_A" Then
                    V1 = Public_Functions.calculnormal(Ph1, PHI, Phi2, Me.la_phase, 1)
                Else
                    V1 = Public_Functions.calculnormal(Ph1, PHI, Phi2, Me.la_phase, 0)
                End If
                Ph1 = V1.X
                PHI = V1.Y
                Phi2 = V1.Z

                If cb.Fibre = True Then
                    ' Fibre dots are a quarter of Composantes_Taille and at least 3 pixels, so
                    ' size 20 gives 5.
                    Dim Dphi As Single = Math.Max(Me.Composantes_Taille / 4, 3)
                    If cb.Miller_Fibre = True Then
                        Dim ph0, pk0, pl0 As Single
                        Dim ph_n, pk_n, pl_n As Single
                        Dim V As vecteur
                        '########################################################################
                        'determination des noneurs des vecteurs 
                        ph0 = cb.uvw(0)
                        pk0 = cb.uvw(1)
                        pl0 = cb.uvw(2)
                        If Me.la_phase.hexa_conv = "X_in_A" Then
                            V = Public_Functions.calculnormal(ph0, pk0, pl0, Me.la_phase, 0)
                        Else
                            V = Public_Functions.calculnormal(ph0, pk0, pl0, Me.la_phase, 1)
                        End If
                        ph0 = V.X
                        pk0 = V.Y
                        pl0 = V.Z

                        Dim m1 As Single
                        ph_n = cb.hkl(0)
                        pk_n = cb.hkl(1)
                        pl_n = cb.hkl(2)
                        m1 = Math.Sqrt(pk_n * pk_n + ph_n * ph_n + pl_n * pl_n)
                        pk_n = pk_n / m1
                        ph_n = ph_n / m1
                        pl_n = pl_n / m1

                        'determination de l'angle de bragg entre le vecteur generateur (Z) et les vecteurs axes noted 1 et on determine l'angle de decallage(K)
                        Dim Kapa As Single = Math.Acos(ph0 * pk_n + pk0 * ph_n + pl0 * pl_n) / PI * 180

                        'determination du vecteur de rotation on applique le produit vectoriel z ^ 
                        Dim VectorC(2) As Single
                        VectorC(0) = pk0 * pl_n - pl0 * ph_n
                        VectorC(1) = pl0 * pk_n - ph0 * pl_n
                        VectorC(2) = ph0 * ph_n - pk0 * pk_n


                        m1 = Math.Sqrt(VectorC(0) * VectorC(0) + VectorC(1) * VectorC(1) + VectorC(2) * VectorC(2))
                        VectorC(0) = VectorC(0) / m1
                        VectorC(1) = VectorC(1) / m1
                        VectorC(2) = VectorC(2) / m1
                        Dim MatAxerotation(2, 2) As Single
                        MatAxerotation = CType(Mat_Axe_Angle(VectorC(0), VectorC(1), VectorC(2), Kapa), Single(,))

                        MatAxerotation = Public_Functions.MULTMAT(CType(Public_Functions.EULER(Me.Affiche_Rotation * PI / 180, 0, 0), Single(,)), MatAxerotation)
                        Dim mat_matrot(2, 2) As Single
                        Dim i As Integer
                        Dim j As Integer
                        Dim teta As Single
                        Dim matmatrot(2, 2) As Single
                        Dim Ind2 As Single
                        Dim pofff As Integer = 0

                        For Ind = 0 To LesMatSyms.Rows.Count - 1

                            ' Takes 360/pas_omega positions around the fibre axis for each
                            ' symmetry operator: a 5° step gives 72, numbered 0 to 71. pas_omega
                            ' must be positive.
                            For Ind2 = 0 To 360 / cb.pas_omega - 1
                                teta = Ind2 * cb.pas_omega
                                matmatrot = CType(Mat_Axe_Angle(ph0, pk0, pl0, teta), Single(,))
                                For i = 0 To 2
                                    For j = 0 To 2
                                        mat_matrot(i, j) = matmatrot(i, 0) * MatAxerotation(j, 0) + matmatrot(i, 1) * MatAxerotation(j, 1) + matmatrot(i, 2) * MatAxerotation(j, 2)
                                    Next j
                                Next i
                                Dim matrice2(2, 2) As Single
                                matrice2 = CType(Public_Functions.MULTMATtable(mat_matrot, LesMatSyms, Ind), Single(,))

                                SC1 = matrice2(0, 0) * Ph1 + matrice2(1, 0) * PHI + matrice2(2, 0) * Phi2
                                SC2 = matrice2(0, 1) * Ph1 + matrice2(1, 1) * PHI + matrice2(2, 1) * Phi2
                                SC3 = matrice2(0, 2) * Ph1 + matrice2(1, 2) * PHI + matrice2(2, 2) * Phi2
                                If Math.Abs(SC1) < 0.001 Then
                                    SC1bis = 0.001
                                Else
                                    SC1bis = SC1
                                End If
                                If Math.Abs(SC2) < 0.001 Then
                                    SC2bis = 0.001 * Math.Sign(SC2)
                                Else
                                    SC2bis = SC2
                                End If
                                If Math.Abs(SC3) < 0.001 Then
                                    SC3bis = 0.001 * Math.Sign(SC3)
                                Else
                                    SC3bis = SC3
                                End If

                                l = Math.Acos(SC3bis)
                                ph_3 = Math.Atan2(SC2bis, SC1bis)
                                ' Only the upper hemisphere is drawn. Poles with a polar angle of
                                ' 90° or more are skipped rather than folded.
                                If l < (PI / 2) Then
                                    pofff = pofff + 1
                                    Dim point_proj As PointF = Me.projection(Me.rayon, l, ph_3)

                                    rectangle.X = point_proj.X - Dphi / 2
                                    rectangle.Y = point_proj.Y - Dphi / 2
                                    rectangle.Width = Dphi
                                    rectangle.Height = rectangle.Width
                                    If Me.Affiche_Composantes_Symbol = True Then
                                        point_proj.X = point_proj.X - TailleSymbole.Width
                                        point_proj.Y = point_proj.Y - TailleSymbole.Height
                                        Le_graphics.FillEllipse(brosse_composantes, rectangle)
                                        ' pofff counts drawn points across all operators, so each
                                        ' label is written once, next to the first visible point.
                                        If pofff = 1 Then Le_graphics.DrawString(cb.Symbole, FontComp, brosse_composantes, point_proj)
                                    End If

                                    If Me.Affiche_Composantes_Nom = True Then
                                        point_proj.X = point_proj.X - TailleNom.Width / 2
                                        point_proj.Y = point_proj.Y - TailleNom.Height / 2
                                        Le_graphics.FillEllipse(brosse_composantes, rectangle)
                                        If pofff = 1 Then Le_graphics.DrawString(cb.Nom, FontComp, brosse_composantes, point_proj)
                                    End If

                                    If Me.Affiche_Composantes_Points = True Then
                                        Le_graphics.FillEllipse(brosse_composantes, rectangle)
                                    End If
                                End If

                            Next Ind2
                        Next Ind


                    Else                                                  'cas ou la fibre est repetee par rapport à un angle de roatation 

                        '*************************** fibre u.v.w


                        Dim incr1 As Integer = 1
                        Dim inc_min0 As Single = -1
                        Dim inc_min1 As Single = -1
                        Dim inc_min2 As Single = -1
                        Dim inc_max0 As Boolean = False
                        Dim inc_max1 As Boolean = False
                        Dim inc_max2 As Boolean = False
                        Dim premier As Boolean = True
                        ' An Euler range whose ends share the same integer part is treated as
                        ' fixed: the offset stays 0 and the angle equals min.
                        If Int(cb.min(0)) <> Int(cb.max(0)) Then
                            inc_max0 = True
                        End If
                        If Int(cb.min(1)) <> Int(cb.max(1)) Then
                            inc_max1 = True
                        End If
                        If Int(cb.min(2)) <> Int(cb.max(2)) Then
                            inc_max2 = True
                        End If

                        ' trace des composantes 
                        With rectangle
                            .Width = Dphi
                            .Height = rectangle.Width
                        End With

                        ' Each range is walked in whole-degree steps, so 0 to 90 gives 91 values.
                        For O1 = Int(cb.min(0)) To Int(cb.max(0)) Step incr1
                            inc_min0 = inc_min0 + incr1                              ' tournamentation autour de la tire de fibre 
                            If inc_max0 = False Then inc_min0 = 0
                            ' φ1 gets the display rotation and the +90° plotting offset used for
                            ' all components.
                            Dim O2 As Single = (cb.min(0) + inc_min0 + Me.Affiche_Rotation) * PI / 180 + PI / 2       ' O1 = orientation reelle La 0 est decale de 90° pour la tracé
                            inc_min1 = -1
                            For O3 = Int(cb.min(1)) To Int(cb.max(1)) Step incr1                   ' L'orientation rotation
                                inc_min1 = inc_min1 + incr1
                                If inc_max1 = False Then inc_min1 = 0
                                Dim O4 As Single = (cb.min(1) + inc_min1) * PI / 180       ' O2 = orientation reelle
                                inc_min2 = -1
                                For O5 = Int(cb.min(2)) To Int(cb.max(2)) Step incr1               ' L'orientation d'ouverture de la fibre
                                    inc_min2 = inc_min2 + incr1
                                    If inc_max2 = False Then inc_min2 = 0
                                    Dim O6 As Single = (cb.min(2) + inc_min2) * PI / 180       ' O2 = orientation reelle

                                    ' calcul de chaque composante
                                    Dim mat1(2, 2) As Single

                                    ' Conversion des angles d'Euler en matrice 
                                    mat1 = CType(Public_Functions.EULER(O2, O4, O6), Single(,))
                                    For incsym = 0 To LesMatSyms.Rows.Count - 1
                                        Dim matrice2(2, 2) As Single
                                        matrice2 = CType(Public_Functions.MULTMATtable(mat1, LesMatSyms, incsym), Single(,))


                                        SC1 = matrice2(0, 0) * Ph1 + matrice2(1, 0) * PHI + matrice2(2, 0) * Phi2
                                        SC2 = matrice2(0, 1) * Ph1 + matrice2(1, 1) * PHI + matrice2(2, 1) * Phi2
                                        SC3 = matrice2(0, 2) * Ph1 + matrice2(1, 2) * PHI + matrice2(2, 2) * Phi2
                                        If Math.Abs(SC1) < 0.001 Then
                                            SC1bis = 0.001
                                        Else
                                            SC1bis = SC1
                                        End If
                                        If Math.Abs(SC2) < 0.001 Then
                                            SC2bis = 0.001 * Math.Sign(SC2)
                                        Else
                                            SC2bis = SC2
                                        End If
                                        If Math.Abs(SC3) < 0.001 Then
                                            SC3bis = 0.001 * Math.Sign(SC3)
                                        Else
                                            SC3bis = SC3
                                        End If
                                        ' Lower-hemisphere poles are folded onto their opposite,
                                        ' with polar angle π - acos(z) and azimuth + π, the same
                                        ' rule as projvec.
                                        If SC3bis < 0 Then
                                            Ph_1 = PI - Math.Acos(SC3bis)
                                        Else
                                            Ph_1 = Math.Acos(SC3bis)
                                        End If
                                        ph_3 = Math.Atan2(SC2bis, SC1bis)
                                        If SC3bis < 0 Then
                                            Phi_ind(0) = ph_3 + PI
                                        Else
                                            Phi_ind(0) = ph_3
                                        End If
                                        ' The azimuth is negated because screen Y grows downwards,
                                        ' which keeps angles counter-clockwise.
                                        Phi_ind(0) = -Phi_ind(0)             ' on change de convention


                                        Dim point_proj As PointF = Me.projection(Me.rayon, Ph_1, Phi_ind(0))
                                        rectangle.X = point_proj.X - Dphi / 2
                                        rectangle.Y = point_proj.Y - Dphi / 2

                                        If Me.Affiche_Composantes_Symbol = True Then
                                            Le_graphics.FillEllipse(brosse_composantes, rectangle)
                                            If premier = True Then Le_graphics.DrawString(cb.Symbole, FontComp, brosse_composantes, point_proj.X - TailleSymbole.Width / 2, point_proj.Y - TailleSymbole.Height / 2)
                                        End If
                                        If Me.Affiche_Composantes_Nom = True Then
                                            Le_graphics.FillEllipse(brosse_composantes, rectangle)
                                            If premier = True Then Le_graphics.DrawString(cb.Nom, FontComp, brosse_composantes, point_proj.X - TailleNom.Width, point_proj.Y - TailleNom.Height)
                                        End If
                                        If Me.Affiche_Composantes_Points = True Then Le_graphics.FillEllipse(brosse_composantes, rectangle)

                                        ' A pole on the rim is drawn a second time at its opposite
                                        ' point so it shows on both sides.
                                        If Math.Abs(Ph_1 - PI / 2) < 0.01 Then
                                            SC3bis = -SC3bis
                                            If SC3bis < 0 Then
                                                Ph_1 = PI - Math.Acos(SC3bis)
                                            Else
                                                Ph_1 = Math.Acos(SC3bis)
                                            End If
                                            ph_3 = Math.Atan2(SC2bis, SC1bis)
                                            If SC3bis < 0 Then
                                                Phi_ind(0) = ph_3 + PI
                                            Else
                                                Phi_ind(0) = ph_3
                                            End If
                                            Phi_ind(0) = -Phi_ind(0)             ' on change de convention
                                            point_proj = Me.projection(Me.rayon, Ph_1, Phi_ind(0))
                                            rectangle.X = point_proj.X - Dphi / 2
                                            rectangle.Y = point_proj.Y - Dphi / 2
                                            If Me.Affiche_Composantes_Symbol = True Then
                                                Le_graphics.FillEllipse(brosse_composantes, rectangle)
                                                If premier = True Then Le_graphics.DrawString(cb.Symbole, FontComp, brosse_composantes, point_proj.X - TailleSymbole.Width / 2, point_proj.Y - TailleSymbole.Height / 2)

                                            End If
                                            If Me.Affiche_Composantes_Nom = True Then
                                                Le_graphics.FillEllipse(brosse_composantes, rectangle)
                                                If premier = True Then Le_graphics.DrawString(cb.Nom, FontComp, brosse_composantes, point_proj.X - TailleNom.Width, point_proj.Y - TailleNom.Height)

                                            End If
                                            If Me.Affiche_Composantes_Points = True Then Le_graphics.FillEllipse(brosse_composantes, rectangle)


                                        End If
                                        ' Labels are drawn only for the very first pole of the
                                        ' fibre.
                                        premier = False
                                    Next incsym
                                Next O5
                            Next O3
                        Next O1
                    End If

                ElseIf cb.Fibre = False Then
                    ' autres composantes
                    Dim mat1(2, 2) As Single

                    ' Conversion des angles d'Euler en matrice 
                    mat1 = CType(Public_Functions.EULER((cb.Euler(0) + Me.Affiche_Rotation) * PI / 180 + PI / 2, cb.Euler(1) * PI / 180, cb.Euler(2) * PI / 180), Single(,))
                    ' Dots for single components use the full Composantes_Taille. The Euler matrix
                    ' above adds the display rotation and the +90° offset to φ1, with angles given
                    ' in degrees.
                    With rectangle
                        .Width = Composantes_Taille
                        .Height = Composantes_Taille
                    End With

                    ' Ind indexes LeVector across all operators. Each operator adds one pole plus
                    ' optional rim twins and sample-symmetry copies, at most 8, which is the size
                    ' reserved per operator.
                    Ind = -1
                    For incsym = 0 To LesMatSyms.Rows.Count - 1
                        Ind += 1
                        Dim matrice2(2, 2) As Single

                        matrice2 = CType(Public_Functions.MULTMATtable(mat1, LesMatSyms, incsym), Single(,))


                        SC1 = matrice2(0, 0) * Ph1 + matrice2(1, 0) * PHI + matrice2(2, 0) * Phi2
                        SC2 = matrice2(0, 1) * Ph1 + matrice2(1, 1) * PHI + matrice2(2, 1) * Phi2
                        SC3 = matrice2(0, 2) * Ph1 + matrice2(1, 2) * PHI + matrice2(2, 2) * Phi2
                        If Math.Abs(SC1) < 0.001 Then
                            SC1bis = 0.001
                        Else
                            SC1bis = SC1
                        End If
                        If Math.Abs(SC2) < 0.001 Then
                            SC2bis = 0.001 * Math.Sign(SC2)
                        Else
                            SC2bis = SC2
                        End If
                        If Math.Abs(SC3) < 0.001 Then
                            SC3bis = 0.001 * Math.Sign(SC3)
                        Else
                            SC3bis = SC3
                        End If

                        ' limitation aux valeurs +-1
                        If Math.Abs(SC1) > 1 Then
                            SC1bis = 1 * Math.Sign(SC1)
                        Else
                            SC1bis = SC1
                        End If
                        If Math.Abs(SC2) > 1 Then
                            SC2bis = 1 * Math.Sign(SC2)
                        Else
                            SC2bis = SC2
                        End If
                        If Math.Abs(SC3) > 1 Then
                            SC3bis = 1 * Math.Sign(SC3)
                        Else
                            SC3bis = SC3
                        End If

                        LeVector(Ind) = projvec(SC1bis, SC2bis, SC3bis)

                        If Math.Abs(LeVector(Ind).X - PI / 2) < 0.01 Then
                            Ind += 1
                            SC3bis = -SC3bis
                            LeVector(Ind) = projvec(SC1bis, SC2bis, SC3bis)
                        End If

                        ' Prise en compte de la symetrie induite par l'echantillon "Orthorhombique"
                        If cb.Component_Sample_Symmetry = "Monoclinic / X" Then
                            ' Monoclinic sample symmetry adds the pole with one direction cosine
                            ' negated (X flips the first, Y the second, Z the third), each with
                            ' its own rim twin.
                            Ind += 1
                            SC1bis = -SC1bis
                            LeVector(Ind) = projvec(SC1bis, SC2bis, SC3bis)

                            If Math.Abs(LeVector(Ind).X - PI / 2) < 0.01 Then
                                Ind += 1
                                SC3bis = -SC3bis
                                LeVector(Ind) = projvec(SC1bis, SC2bis, SC3bis)
                            End If
                        End If

                        If cb.Component_Sample_Symmetry = "Monoclinic / Y" Then
                            Ind += 1
                            SC2bis = -SC2bis
                            LeVector(Ind) = projvec(SC1bis, SC2bis, SC3bis)

                            If Math.Abs(LeVector(Ind).X - PI / 2) < 0.01 Then
                                Ind += 1
                                SC3bis = -SC3bis
                                LeVector(Ind) = projvec(SC1bis, SC2bis, SC3bis)
                            End If
                        End If

                        If cb.Component_Sample_Symmetry = "Monoclinic / Z" Then
                            Ind += 1
                            SC3bis = -SC3bis
                            LeVector(Ind) = projvec(SC1bis, SC2bis, SC3bis)

                            If Math.Abs(LeVector(Ind).X - PI / 2) < 0.01 Then
                                Ind += 1
                                SC3bis = -SC3bis
                                LeVector(Ind) = projvec(SC1bis, SC2bis, SC3bis)
                            End If
                        End If


                        ' Orthorhombic sample symmetry adds six more sign-flipped copies of the
                        ' pole, with no rim check.
                        If cb.Component_Sample_Symmetry = "Orthorhombic" Then
                            Ind += 1
                            SC3bis = -SC3bis
                            SC1bis = -SC1bis
                            LeVector(Ind) = projvec(SC1bis, SC2bis, SC3bis)
                            Ind += 1
                            SC3bis = -SC3bis
                            LeVector(Ind) = projvec(SC1bis, SC2bis, SC3bis)
                            Ind += 1
                            SC2bis = -SC2bis

                            LeVector(Ind) = projvec(SC1bis, SC2bis, SC3bis)
                            Ind += 1
                            SC1bis = -SC1bis
                            LeVector(Ind) = projvec(SC1bis, SC2bis, SC3bis)
                            Ind += 1
                            SC1bis = -SC1bis
                            SC2bis = -SC2bis
                            LeVector(Ind) = projvec(SC1bis, SC2bis, SC3bis)
                            Ind += 1
                            SC3bis = -SC3bis
                            SC2bis = -SC2bis
                            LeVector(Ind) = projvec(SC1bis, SC2bis, SC3bis)
                        End If

                    Next incsym
                    ' Ind is the last slot written, so the loop runs up to it inclusive.
                    Dim nb As Integer = Ind
                    For Ind = 0 To nb
                        Dim point_proj As PointF
                        point_proj = Me.projection(Me.rayon, LeVector(Ind).X, LeVector(Ind).Z)

                        If Me.Affiche_Composantes_Symbol = True Then
                            Le_graphics.DrawString(cb.Symbole, FontComp, brosse_composantes, point_proj.X - TailleSymbole.Width / 2, point_proj.Y - TailleSymbole.Height / 2)
                        End If
                        If Me.Affiche_Composantes_Nom = True Then
                            Le_graphics.DrawString(cb.Nom, FontComp, brosse_composantes, point_proj.X - TailleNom.Width, point_proj.Y - TailleNom.Height)
                        End If
                        If Me.Affiche_Composantes_Points = True Then
                            rectangle.X = Int(point_proj.X - Composantes_Taille / 2)
                            rectangle.Y = Int(point_proj.Y - Composantes_Taille / 2)
                            Le_graphics.FillEllipse(brosse_composantes, rectangle)
                        End If
                        If Me.Affiche_Composantes_Spread = True Then
                            rectangle.X = Int(point_proj.X - Composantes_Taille / 2)
                            rectangle.Y = Int(point_proj.Y - Composantes_Taille / 2)
                            rectangle.Width = Composantes_Taille
                            rectangle.Height = Composantes_Taille
                            Le_graphics.FillEllipse(brosse_composantes, rectangle)
                            ' The spread disc has radius Spread·rayon/250 and alpha 64. For
                            ' example Spread = 10 with rayon = 250 gives a 10-pixel translucent
                            ' disc over the solid dot.
                            rectangle.X = Int(point_proj.X - cb.Spread * Me.rayon / 250)
                            rectangle.Y = Int(point_proj.Y - cb.Spread * Me.rayon / 250)
                            rectangle.Height = cb.Spread * 2 * Me.rayon / 250
                            rectangle.Width = cb.Spread * 2 * Me.rayon / 250
                            Using brosse_spread As New SolidBrush(Color.FromArgb(64, brosse_composantes.Color.R, brosse_composantes.Color.G, brosse_composantes.Color.B))
                                Le_graphics.FillEllipse(brosse_spread, rectangle)
                            End Using
                        End If
                    Next Ind
                End If
                brosse_composantes.Dispose()

            End If


        Next cb
        FontComp.Dispose()
    End Sub

    Private Sub Trace_Niveaux_2triangles()
        Dim i, j, k1, k2 As Integer
        Dim Int_1, Int_2, Int_3, Int_4 As Single
        Dim Phi_1, Phi_2, Phi_3 As Single
        Dim Khi_1, Khi_2, Khi_3, Khi_4 As Single
        Dim Lev As Single
        Dim P1, P2 As PointF
        Dim X_1, X_2, X_3, X_4 As Single
        Dim Y_1, Y_2, Y_3, Y_4 As Single
        Dim eps As Single = 0.00001

        If Regular_Grid = False Then
            MsgBox("Works only for regular grid ")
            Exit Sub
        End If

        For i = 1 To Nbe_Cour - 1
            k1 = i + 1
            Khi_1 = (k1 - 1) * PasKhi
            Khi_2 = (i - 1) * PasKhi
            Khi_3 = Khi_1
            Khi_4 = Khi_2
            For j = 1 To Nbe_Cases - 1
                k2 = j + 1
                Int_1 = intensite_reg(k1, j)    ' I(i + 1, j)
                Int_2 = intensite_reg(i, j)
                Int_3 = intensite_reg(k1, k2)
                Int_4 = intensite_reg(i, k2)
                Phi_1 = (j - 1) * PasPhi
                Phi_2 = Phi_1
                Phi_3 = (k2 - 1) * PasPhi

                If Math.Abs(Int_2 - Int_1) < eps Or Math.Abs(Int_3 - Int_1) < eps Or Math.Abs(Int_4 - Int_3) < eps Or Math.Abs(Int_4 - Int_2) < eps Then GoTo Suivant

                For k = 0 To Nb_Niveaux - 1
                    Lev = Levels(k)

                    X_4 = -1000
                    X_2 = -1000

                    If Lev >= Int_2 And Lev <= Int_1 Or Lev <= Int_2 And Lev >= Int_1 Then
                        X_4 = Phi_2
                        Y_4 = Khi_2 + PasKhi * (Lev - Int_2) / (Int_1 - Int_2)
                    End If

                    If Lev >= Int_1 And Lev <= Int_3 Or Lev <= Int_1 And Lev >= Int_3 Then
                        If X_4 > -100 Then
                            X_2 = Phi_1 + PasPhi * (Lev - Int_1) / (Int_3 - Int_1)
                            Y_2 = Khi_3
                        Else
                            X_4 = Phi_1 + PasPhi * (Lev - Int_1) / (Int_3 - Int_1)
                            Y_4 = Khi_3
                        End If
                    End If

                    If Lev >= Int_2 And Lev <= Int_3 Or Lev <= Int_2 And Lev >= Int_3 Then
                        If X_4 > -100 Then
                            X_2 = Phi_2 + PasPhi * (Lev - Int_2) / (Int_3 - Int_2)
                            Y_2 = Khi_2 + PasKhi * (Lev - Int_2) / (Int_3 - Int_2)
                        Else
                            Exit For
                        End If
                    End If

                    If X_4 > -100 And X_2 > -100 Then
                        projection(X_1, Y_1, Me.rayon, Y_4, X_4)
                        projection(X_3, Y_3, Me.rayon, Y_2, X_2)

                        P1.X = -Y_1 + xm
                        P1.Y = -X_1 + ym

                        P2.X = -Y_3 + xm
                        P2.Y = -X_3 + ym

                        Me.Contour_Pen.Color = Couleurs(k)
                        Le_graphics.DrawLine(Contour_Pen, P1, P2)
                        If X_4 > Phi_3 Or X_4 < Phi_1 Or Y_4 > Khi_3 Or Y_4 < Khi_2 Then
                            MsgBox("achtung... P1 deconne")
                        End If
                        If X_2 > Phi_3 Or X_2 < Phi_1 Or Y_2 > Khi_3 Or Y_2 < Khi_2 Then
                            MsgBox("achtung... P2 deconne")
                        End If
                    End If
                Next k

                For k = 0 To Nb_Niveaux - 1
                    Lev = Levels(k)
                    X_4 = -1000
                    X_2 = -1000
                    ' Test decouverte des 2 cotes de droite du petit triangle 

                    If Lev >= Int_3 And Lev <= Int_4 Or Lev <= Int_3 And Lev >= Int_4 Then
                        X_4 = Phi_3
                        Y_4 = Khi_4 + PasKhi * (Lev - Int_4) / (Int_3 - Int_4)
                    End If
                    If Lev >= Int_2 And Lev <= Int_4 Or Lev <= Int_2 And Lev >= Int_4 Then
                        If X_4 > -100 Then
                            X_2 = Phi_2 + PasPhi * (Lev - Int_2) / (Int_4 - Int_2)
                            Y_2 = Khi_2
                        Else
                            X_4 = Phi_2 + PasPhi * (Lev - Int_2) / (Int_4 - Int_2)
                            Y_4 = Khi_2
                        End If
                    End If
                    If Lev >= Int_2 And Lev <= Int_3 Or Lev <= Int_2 And Lev >= Int_3 Then
                        If X_4 > -100 Then
                            X_2 = Phi_2 + PasPhi * (Lev - Int_2) / (Int_3 - Int_2)
                            Y_2 = Khi_2 + PasKhi * (Lev - Int_2) / (Int_3 - Int_2)
                        Else
                            Exit For
                        End If
                    End If
                    If X_4 > -100 And X_2 > -100 Then

                        projection(X_1, Y_1, Me.rayon, Y_4, X_4)
                        projection(X_3, Y_3, Me.rayon, Y_2, X_2)

                        P1.X = -Y_1 + xm
                        P1.Y = -X_1 + ym

                        P2.X = -Y_3 + xm
                        P2.Y = -X_3 + ym

                        Me.Contour_Pen.Color = Couleurs(k)
                        Le_graphics.DrawLine(Contour_Pen, P1, P2)
                        If X_4 > Phi_3 Or X_4 < Phi_1 Or Y_4 > Khi_3 Or Y_4 < Khi_2 Then
                            MsgBox("achtung... P1 deconne")
                        End If
                        If X_2 > Phi_3 Or X_2 < Phi_1 Or Y_2 > Khi_3 Or Y_2 < Khi_2 Then
                            MsgBox("achtung... P2 deconne")
                        End If
                    End If
                Next k
Suivant:
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Draws iso-intensity lines on the regular grid. Each cell between rings i, i+1 and sectors j,
    ''' j+1 is split into four triangles that meet at the centre value Int_5, the mean of the four
    ''' corners. Each level is interpolated linearly along the triangle sides. Intensities are
    ''' divided by Norme, so Levels are in normalised units.
    ''' </summary>
    Private Sub Trace_Niveaux()

        Dim i, j, k1, k2 As Integer
        Dim Int_1, Int_2, Int_3, Int_4, Int_5 As Single
        Dim Phi_1, Phi_2, Phi_3, Phi_4 As Single
        Dim Khi_3, Khi_4, Khi_5, Khi As Single
        Dim Lev As Single
        Dim P1, P2 As PointF
        Dim X_1, X_2, X_3, X_4 As Single
        Dim Y_1, Y_2, Y_3, Y_4 As Single

        ' Needs grid angles and intensities; point figures have no cells.
        If (Me.Regular_Grid = False) Or Me.khi_reg Is Nothing Or Me.Phi_reg Is Nothing Or Me.intensite_reg Is Nothing Then
            MsgBox("Contour Plot Works only for regular grid ")
            Exit Sub
        End If

        ' Works on pairs of adjacent rings, so Nbe_Cour rings give Nbe_Cour - 1 bands.
        For i = 1 To Me.Nbe_Cour - 1
            k1 = i + 1
            ' Ring angles come from column 1 of khi_reg; every sector in a ring is taken to share
            ' that angle.
            Khi_3 = Me.khi_reg(k1, 1) * rad
            Khi_4 = Me.khi_reg(i, 1) * rad
            Khi_5 = Khi_3
            Khi = Khi_4
            For j = 1 To Me.Nbe_Cases
                k2 = j + 1
                ' The last sector pairs with sector 1, which closes the lines across 360°.
                If j = Me.Nbe_Cases Then k2 = 1
                ' Corners: Int_1 is outer ring / sector j, Int_2 inner / j, Int_3 outer / j+1,
                ' Int_4 inner / j+1.
                Int_1 = intensite_reg(k1, j) / Norme
                Int_2 = intensite_reg(i, j) / Norme
                Int_3 = intensite_reg(k1, k2) / Norme
                Int_4 = intensite_reg(i, k2) / Norme
                Int_5 = 0.25 * (Int_1 + Int_2 + Int_3 + Int_4)

                ' Mod binds tighter than +, so only Affiche_Rotation is reduced before it is added
                ' to the sector angle.
                Phi_1 = (Me.Phi_reg(1, j) + Me.Affiche_Rotation Mod 360) * rad
                Phi_2 = Phi_1
                Phi_3 = Phi_1 + Me.PasPhi_rad
                Phi_4 = Phi_3

                ' petit triangle de gauche
                For k = 0 To Me.Nb_Niveaux - 1
                    Lev = Levels(k)

                    ' -1000 marks "no crossing found". The tests against -100 separate it from
                    ' real angles in radians.
                    X_4 = -1000
                    X_2 = -1000
                    ' Test decouverte du cote gauche du petit triangle 
                    If Lev >= Int_2 And Lev <= Int_1 Or Lev <= Int_2 And Lev >= Int_1 Then
                        X_4 = Phi_2
                        ' Linear interpolation along the side: Int_2 = 1, Int_1 = 3 and Lev = 2
                        ' put the point halfway, at Khi_4 + PasKhi_rad/2. Sides that run to the
                        ' centre use half steps, because the centre is half a cell away.
                        Y_4 = Khi_4 + Me.PasKhi_rad * (Lev - Int_2) / (Int_1 - Int_2)
                    End If
                    ' Test decouverte du cote haut du triangle 
                    If Lev >= Int_1 And Lev <= Int_5 Or Lev <= Int_1 And Lev >= Int_5 Then
                        If X_4 > -100 Then
                            X_2 = Phi_1 + Me.PasPhi_rad * (Lev - Int_1) / (Int_5 - Int_1) / 2
                            Y_2 = Khi_3 - Me.PasKhi_rad * (Lev - Int_1) / (Int_5 - Int_1) / 2
                        Else
                            X_4 = Phi_1 + Me.PasPhi_rad * (Lev - Int_1) / (Int_5 - Int_1) / 2
                            Y_4 = Khi_3 - Me.PasKhi_rad * (Lev - Int_1) / (Int_5 - Int_1) / 2
                        End If
                    End If
                    ' Test decouverte du cote bas du triangle 
                    If Lev >= Int_2 And Lev <= Int_5 Or Lev <= Int_2 And Lev >= Int_5 Then
                        If X_4 > -100 Then
                            X_2 = Phi_2 + Me.PasPhi_rad * (Lev - Int_2) / (Int_5 - Int_2) / 2
                            Y_2 = Khi_4 + Me.PasKhi_rad * (Lev - Int_2) / (Int_5 - Int_2) / 2
                        Else
                            Exit For
                        End If
                    End If


                    ' A cell flat at the level gives 0/0: GDI+ on Windows draws nothing for such a point, libgdiplus a line to the corner.
                    If X_4 > -100 And X_2 > -100 And Not Single.IsNaN(X_4 + Y_4 + X_2 + Y_2) Then

                        ' projection fills X along the azimuth cosine and Y along the sine. The
                        ' swap and negation below put azimuth 0 at the top and turn
                        ' counter-clockwise, matching Trace_Fill.
                        projection(X_1, Y_1, Me.rayon, Y_4, X_4)
                        projection(X_3, Y_3, Me.rayon, Y_2, X_2)

                        P1.X = -Y_1 + xm
                        P1.Y = -X_1 + ym

                        P2.X = -Y_3 + xm
                        P2.Y = -X_3 + ym

                        Me.Contour_Pen.Color = Couleurs(k)
                        Le_graphics.DrawLine(Contour_Pen, P1, P2)
                    End If

                Next k

                ' petit triangle du haut
                For k = 0 To Me.Nb_Niveaux - 1
                    Lev = Levels(k)
                    X_4 = -1000
                    X_2 = -1000

                    ' Test decouverte du cote haut horizontal
                    If Lev >= Int_1 And Lev <= Int_3 Or Lev <= Int_1 And Lev >= Int_3 Then
                        X_4 = Phi_1 + Me.PasPhi_rad * (Lev - Int_1) / (Int_3 - Int_1)
                        Y_4 = Khi_3
                    End If
                    ' Test decouverte du cote : haut à droite
                    If Lev >= Int_3 And Lev <= Int_5 Or Lev <= Int_3 And Lev >= Int_5 Then
                        If X_4 > -100 Then
                            X_2 = Phi_3 - Me.PasPhi_rad * (Lev - Int_3) / (Int_5 - Int_3) / 2
                            Y_2 = Khi_5 - Me.PasKhi_rad * (Lev - Int_3) / (Int_5 - Int_3) / 2
                        Else
                            X_4 = Phi_3 - Me.PasPhi_rad * (Lev - Int_3) / (Int_5 - Int_3) / 2
                            Y_4 = Khi_5 - Me.PasKhi_rad * (Lev - Int_3) / (Int_5 - Int_3) / 2
                        End If
                    End If
                    ' Test decouverte du cote : haut à gauche
                    If Lev >= Int_1 And Lev <= Int_5 Or Lev <= Int_1 And Lev >= Int_5 Then
                        If X_4 > -100 Then
                            X_2 = Phi_1 + Me.PasPhi_rad * (Lev - Int_1) / (Int_5 - Int_1) / 2
                            Y_2 = Khi_3 - Me.PasKhi_rad * (Lev - Int_1) / (Int_5 - Int_1) / 2
                        Else
                            Exit For
                        End If
                    End If


                    If X_4 > -100 And X_2 > -100 And Not Single.IsNaN(X_4 + Y_4 + X_2 + Y_2) Then
                        projection(X_1, Y_1, Me.rayon, Y_4, X_4)
                        projection(X_3, Y_3, Me.rayon, Y_2, X_2)

                        P1.X = -Y_1 + xm
                        P1.Y = -X_1 + ym

                        P2.X = -Y_3 + xm
                        P2.Y = -X_3 + ym

                        Me.Contour_Pen.Color = Couleurs(k)
                        Le_graphics.DrawLine(Contour_Pen, P1, P2)
                    End If
                Next k


                '####################################################################################################
                ' Attention au problemes d'arrondis pour les diagonale parallele les unes aux aures

                ' petit triangle de droite
                For k = 0 To Me.Nb_Niveaux - 1
                    Lev = Levels(k)
                    X_4 = -1000
                    X_2 = -1000

                    ' Test de detection du cote droit vertical
                    If Lev >= Int_3 And Lev <= Int_4 Or Lev <= Int_3 And Lev >= Int_4 Then
                        X_4 = Phi_3
                        Y_4 = Khi + Me.PasKhi_rad * (Lev - Int_4) / (Int_3 - Int_4)
                    End If

                    ' Test de detection du cote haut
                    If Lev >= Int_3 And Lev <= Int_5 Or Lev <= Int_3 And Lev >= Int_5 Then
                        If X_4 > -100 Then
                            X_2 = Phi_3 - Me.PasPhi_rad * (Lev - Int_3) / (Int_5 - Int_3) / 2
                            Y_2 = Khi_5 - Me.PasKhi_rad * (Lev - Int_3) / (Int_5 - Int_3) / 2
                        Else
                            X_4 = Phi_3 - Me.PasPhi_rad * (Lev - Int_3) / (Int_5 - Int_3) / 2
                            Y_4 = Khi_5 - Me.PasKhi_rad * (Lev - Int_3) / (Int_5 - Int_3) / 2
                        End If
                    End If

                    ' Test de detection du cote bas
                    If Lev >= Int_4 And Lev <= Int_5 Or Lev <= Int_4 And Lev >= Int_5 Then
                        If X_4 > -100 Then
                            X_2 = Phi_4 - Me.PasPhi_rad * (Lev - Int_4) / (Int_5 - Int_4) / 2
                            Y_2 = Khi + Me.PasKhi_rad * (Lev - Int_4) / (Int_5 - Int_4) / 2
                        Else
                            Exit For
                        End If
                    End If

                    If X_4 > -100 And X_2 > -100 And Not Single.IsNaN(X_4 + Y_4 + X_2 + Y_2) Then

                        projection(X_1, Y_1, Me.rayon, Y_4, X_4)
                        projection(X_3, Y_3, Me.rayon, Y_2, X_2)

                        P1.X = -Y_1 + xm
                        P1.Y = -X_1 + ym

                        P2.X = -Y_3 + xm
                        P2.Y = -X_3 + ym

                        Me.Contour_Pen.Color = Couleurs(k)

                        Le_graphics.DrawLine(Contour_Pen, P1, P2)
                    End If
                Next k

                ' petit triangle du bas
                For k = 0 To Me.Nb_Niveaux - 1
                    Lev = Levels(k)
                    X_4 = -1000
                    X_2 = -1000

                    ' Test de detection du bas horizontal 
                    If Lev >= Int_2 And Lev <= Int_4 Or Lev <= Int_2 And Lev >= Int_4 Then
                        X_4 = Phi_2 + Me.PasPhi_rad * (Lev - Int_2) / (Int_4 - Int_2)
                        Y_4 = Khi_4
                    End If
                    ' Test de detection du cote bas, extremite vers le bas 
                    If Lev >= Int_2 And Lev <= Int_5 Or Lev <= Int_2 And Lev >= Int_5 Then
                        If X_4 > -100 Then
                            X_2 = Phi_2 + Me.PasPhi_rad * (Lev - Int_2) / (Int_5 - Int_2) / 2
                            Y_2 = Khi_4 + Me.PasKhi_rad * (Lev - Int_2) / (Int_5 - Int_2) / 2
                        Else
                            X_4 = Phi_2 + Me.PasPhi_rad * (Lev - Int_2) / (Int_5 - Int_2) / 2
                            Y_4 = Khi_4 + Me.PasKhi_rad * (Lev - Int_2) / (Int_5 - Int_2) / 2
                        End If
                    End If
                    ' Test de detection du cote droit à partir du bas 
                    If Lev >= Int_4 And Lev <= Int_5 Or Lev <= Int_4 And Lev >= Int_5 Then
                        If X_4 > -100 Then
                            X_2 = Phi_4 - Me.PasPhi_rad * (Lev - Int_4) / (Int_5 - Int_4) / 2
                            Y_2 = Khi + Me.PasKhi_rad * (Lev - Int_4) / (Int_5 - Int_4) / 2
                        Else
                            Exit For
                        End If
                    End If

                    If X_4 > -100 And X_2 > -100 And Not Single.IsNaN(X_4 + Y_4 + X_2 + Y_2) Then
                        projection(X_1, Y_1, Me.rayon, Y_4, X_4)
                        projection(X_3, Y_3, Me.rayon, Y_2, X_2)

                        P1.X = -Y_1 + xm
                        P1.Y = -X_1 + ym

                        P2.X = -Y_3 + xm
                        P2.Y = -X_3 + ym

                        Me.Contour_Pen.Color = Couleurs(k)

                        Le_graphics.DrawLine(Contour_Pen, P1, P2)
                    End If

                Next k

            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Paints each ring as a full pie of radius R(khi), from the outer ring inwards. Each inner
    ''' ring covers the centre of the one before it, so every ring's colour remains as a band from
    ''' its own khi out to the next ring. Running the loop the other way would leave only the
    ''' outermost ring visible.
    ''' </summary>
    Private Sub Trace_Fill()
        '   Remplit les intervalles de niveaux avec les couleurs choisies dans la colorbar

        Dim i, j As Integer
        Dim Angle_Khi As Single
        Dim R As Single
        Dim PasPhi As Single = Me.PasPhi

        Dim rectangle As Rectangle
        Dim couleur As New Color
        Dim brosse As New SolidBrush(couleur)

        If Regular_Grid = False Then
            MsgBox("Works only for regular grid ")
            Exit Sub
        End If

        Dim colorbar As Color()
        Dim intervals As Single()
        With colorbar_PoleFig
            colorbar = Public_Functions.Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
            intervals = Public_Functions.Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
        End With
        For i = Me.Nbe_Cour To 1 Step -1
            ' The radius comes from the ring's first khi value, using the same stereographic or
            ' equal-area formula as projection.
            Angle_Khi = Me.khi_reg(i, 1) * rad
            If Me.Affiche_Stereo = True Then
                R = Me.rayon * Math.Tan(Angle_Khi / 2)
            Else
                R = Me.rayon * RAC2 * Math.Sin(Angle_Khi / 2)
            End If

            With rectangle
                .X = xm - R
                .Y = ym - R
                ' At least 1 pixel, so the ring at khi = 0 still gets a valid rectangle.
                .Width = Math.Max(2 * R, 1)
                .Height = Math.Max(2 * R, 1)
            End With
            For j = 1 To Me.Nbe_Cases
                brosse.Color = Public_Functions.Map_colorbar(Levels(0), Levels(Me.Nb_Niveaux - 1), intensite_reg(i, j) / Norme, colorbar, intervals, colorbar_PoleFig.progression_type)
                ' GDI+ angles are in degrees clockwise from +X, so -90 is the top. With 72 sectors
                ' of 5°, sector 72 spans the top to 5° right of it and sector 1 spans 265° to
                ' 270°, just left of the top. Sectors therefore run counter-clockwise, as in
                ' Trace_Points.
                Le_graphics.FillPie(brosse, rectangle, PasPhi * (Me.Nbe_Cases - j) - 90 - Me.Affiche_Rotation, PasPhi)
            Next j
        Next i

    End Sub

    ''' <summary>
    ''' Draws the Wulf net as dots every degree: latitude circles spaced Wulf_Pas apart, then the
    ''' matching great circles. Both sets are turned by Wulf_Rot degrees about Wulf_axe.
    ''' </summary>
    Private Sub Trace_Wulf()
        Dim a As Single = Math.Sqrt(2)
        Dim matrot(2, 2) As Single                ' matrice de rotation du trace du wullf...meme que pour la BUD
        Dim Xv, Yv, Zv As Single
        Dim XX, YY, ZZ, X1, Y As Single
        Dim PHIWF, THETAWF, ZWF As Single
        Dim Ang1, Ang2, Ang3 As Single
        Dim ANG1RAD, ANG2RAD As Single
        Dim PLT_LTM, PLT_CHGSIGNE, PHIM As Single
        Dim N1 As Integer
        Dim Encas As Single
        Dim JAW As Integer = 1                    ' pas d'angle pour les courbes
        Dim rectangle As RectangleF

        Encas = Me.rayon
        ' PHI ET KHASI sont les angles d'orientation du axes du wulf par rapport au axes de l'echantillon
        PHIWF = Me.Wulf_axe.X
        THETAWF = Me.Wulf_axe.Y
        ZWF = Me.Wulf_axe.Z
        ' - > calcul de la matrice pour applique une rotation d'axe (phiwf ; thetawf) d'angle (wulfRot)
        ' - > sur les axes orthonormaux sur lesquels on va tracer le wulff
        Dim Ang_Rot As Single = Me.Wulf_Rot * PI / 180
        ' Wulf_axe is normalised here and must not be the zero vector.
        Dim Norme_Axe As Single = Math.Sqrt(PHIWF * PHIWF + THETAWF * THETAWF + ZWF * ZWF)
        PHIWF = PHIWF / Norme_Axe
        THETAWF = THETAWF / Norme_Axe
        ZWF = ZWF / Norme_Axe

        '###########################################################################################################
        ' WuLF ET TROUS (lignes de meme courbures)
        matrot = CType(Public_Functions.ROTW(ZWF, PHIWF, THETAWF, Ang_Rot), Single(,))
        Dim le_pas As Single = 180 - Me.Wulf_Pas
        ' Circles at 0, Wulf_Pas, ... up to 180 - Wulf_Pas. With Wulf_Pas = 10 that is 18 circles
        ' of 180 dots each, about 6 480 dots over both passes.
        For Lat As Single = 0 To le_pas Step Me.Wulf_Pas          ' latitude
            ANG1RAD = Lat * PI / 180
            N1 = 180 - JAW
            For Lon As Integer = 0 To N1 Step JAW                  ' longitude
                ANG2RAD = Lon * PI / 180
                Xv = Math.Cos(ANG1RAD)
                Yv = Math.Sin(ANG1RAD) * Math.Sin(ANG2RAD)
                Zv = Math.Sin(ANG1RAD) * Math.Cos(ANG2RAD)

                XX = matrot(0, 0) * Xv + matrot(1, 0) * Yv + matrot(2, 0) * Zv    ' produit matrice x vecteur
                YY = matrot(0, 1) * Xv + matrot(1, 1) * Yv + matrot(2, 1) * Zv
                ZZ = matrot(0, 2) * Xv + matrot(1, 2) * Yv + matrot(2, 2) * Zv
                ' The axes are swapped (X ← -Z, Z ← X) before projecting.
                Dim Temp As Single = XX
                XX = -ZZ
                ZZ = Temp
                ' Near-zero components are replaced by ±0.001. Ang1 is the divisor of the Atan
                ' below and is forced positive so it is never zero.
                If Math.Abs(XX) < 0.001 Then
                    Ang1 = 0.001
                Else
                    Ang1 = XX
                End If
                If Math.Abs(YY) < 0.001 Then
                    Ang2 = 0.001 * Math.Sign(YY)
                Else
                    Ang2 = YY
                End If
                If Math.Abs(ZZ) < 0.001 Then
                    Ang3 = 0.001 * Math.Sign(ZZ)
                Else
                    Ang3 = ZZ
                End If

                ' Lower-hemisphere points are folded onto their opposite, as in projvec: polar
                ' angle π - acos(z) and azimuth + π.
                If Ang3 < 0 Then
                    PLT_LTM = PI - Math.Acos(Ang3)
                Else
                    PLT_LTM = Math.Acos(Ang3)
                End If
                ' TAN PHIM=y/x
                If Ang1 < 0 Then
                    ' Atan gives only -90°..90°; adding π for a negative Ang1 restores the full
                    ' azimuth.
                    PLT_CHGSIGNE = PI + Math.Atan(Ang2 / Ang1)
                Else
                    PLT_CHGSIGNE = Math.Atan(Ang2 / Ang1)
                End If

                If Ang3 < 0 Then PHIM = PLT_CHGSIGNE + PI Else PHIM = PLT_CHGSIGNE

                ' Same radius formulas as projection: R·tan(θ/2) or R·√2·sin(θ/2).
                If Me.Affiche_Stereo = True Then
                    X1 = Encas * Math.Tan(PLT_LTM / 2) * Math.Cos(PHIM) + xm
                    Y = Encas * Math.Tan(PLT_LTM / 2) * Math.Sin(PHIM) + ym
                Else
                    X1 = Encas * a * Math.Sin(PLT_LTM / 2) * Math.Cos(PHIM) + xm
                    Y = Encas * a * Math.Sin(PLT_LTM / 2) * Math.Sin(PHIM) + ym
                End If
                rectangle.X = X1 - Me.Wulf_Trait / 2
                rectangle.Y = Y - Me.Wulf_Trait / 2
                rectangle.Width = Me.Wulf_Trait
                rectangle.Height = Me.Wulf_Trait

                Le_graphics.FillEllipse(Me.Wulf_Brush, rectangle)
            Next Lon
        Next Lat

        ' WuLF ET TROUS (lignes de meme courbures)
        Dim le_pas2 As Single = 180 - Me.Wulf_Pas
        For Lat As Single = 0 To le_pas2 Step Me.Wulf_Pas          ' latitude

            ANG1RAD = Lat * PI / 180
            N1 = 180 - JAW
            For Lon As Integer = 0 To N1 Step JAW                  ' longitude
                ANG2RAD = Lon * PI / 180
                Xv = Math.Cos(ANG2RAD)
                Yv = -Math.Sin(ANG1RAD) * Math.Sin(ANG2RAD)
                Zv = Math.Cos(ANG1RAD) * Math.Sin(ANG2RAD)

                XX = matrot(0, 0) * Xv + matrot(1, 0) * Yv + matrot(2, 0) * Zv    ' produit matrice x vecteur
                YY = matrot(0, 1) * Xv + matrot(1, 1) * Yv + matrot(2, 1) * Zv
                ZZ = matrot(0, 2) * Xv + matrot(1, 2) * Yv + matrot(2, 2) * Zv
                Dim Temp As Single = XX
                XX = -ZZ
                ZZ = Temp
                If Math.Abs(XX) < 0.001 Then
                    Ang1 = 0.001
                Else
                    Ang1 = XX
                End If
                If Math.Abs(YY) < 0.001 Then
                    Ang2 = 0.001 * Math.Sign(YY)
                Else
                    Ang2 = YY
                End If
                If Math.Abs(ZZ) < 0.001 Then
                    Ang3 = 0.001 * Math.Sign(ZZ)
                Else
                    Ang3 = ZZ
                End If

                ' Ang2 & Ang1 puis Ang3
                If Ang3 < 0 Then
                    PLT_LTM = PI - Math.Acos(Ang3)
                Else
                    PLT_LTM = Math.Acos(Ang3)
                End If
                ' TAN PHIM=y/x
                If Ang1 < 0 Then
                    PLT_CHGSIGNE = PI + Math.Atan(Ang2 / Ang1)
                Else
                    PLT_CHGSIGNE = Math.Atan(Ang2 / Ang1)
                End If

                If Ang3 < 0 Then PHIM = PLT_CHGSIGNE + PI Else PHIM = PLT_CHGSIGNE

                If Me.Affiche_Stereo = True Then
                    X1 = Encas * Math.Tan(PLT_LTM / 2) * Math.Cos(PHIM) + xm
                    Y = Encas * Math.Tan(PLT_LTM / 2) * Math.Sin(PHIM) + ym
                Else
                    X1 = Encas * a * Math.Sin(PLT_LTM / 2) * Math.Cos(PHIM) + xm
                    Y = Encas * a * Math.Sin(PLT_LTM / 2) * Math.Sin(PHIM) + ym
                End If
                rectangle.X = X1 - Me.Wulf_Trait / 2
                rectangle.Y = Y - Me.Wulf_Trait / 2
                rectangle.Width = Me.Wulf_Trait
                rectangle.Height = Me.Wulf_Trait

                Le_graphics.FillEllipse(Me.Wulf_Brush, rectangle)
            Next Lon

        Next Lat
    End Sub

    Private Sub Trace_Repere()
        Dim Min_X As Single
        Dim Min_Y As Single
        Dim Max_X As Single
        Dim Max_Y As Single
        Dim Repere_Rectangle As RectangleF
        ' Variables utiles pour ecriture message
        Dim taille_Texte As SizeF
        Dim taille_Texte_label As SizeF
        Dim taille_Texte_label2 As SizeF
        Dim taille_Texte2 As SizeF

        '  Tracé du repere 
        ' Calcul de la largeur des message pour le positionnement 

        taille_Texte_label = Le_graphics.MeasureString(Me.Label_Axe_X, Ecriture_Font)
        taille_Texte_label2 = Le_graphics.MeasureString(Me.Label_Axe_Y, Ecriture_Font)
        taille_Texte = Le_graphics.MeasureString(Me.PF_Type, Ecriture_Font)
        taille_Texte2 = Le_graphics.MeasureString("X", Ecriture_Font)

        ' calcul des point extremums 
        Min_X = Me.xm - Me.rayon + Me.Repere_Pen.Width / 2
        Min_Y = Me.ym - Me.rayon + Me.Repere_Pen.Width / 2
        Max_X = Me.xm + Me.rayon - Me.Repere_Pen.Width / 2
        Max_Y = Me.ym + Me.rayon - Me.Repere_Pen.Width / 2

        'reperes 
        If Me.Affiche_Axes = True Then
            Le_graphics.DrawLine(Me.Repere_Pen, New Point(Min_X, ym), New Point(Max_X, ym))
            Le_graphics.DrawLine(Me.Repere_Pen, New Point(Me.xm, Min_Y), New Point(xm, Max_Y))
        End If
        ' Labels des axes 
        If Me.Affiche_Repere = True Then
            If Me.Label_Ax_X_North = True Then
                Le_graphics.DrawString(Me.Label_Axe_X, Me.Ecriture_Font, Ecriture_Brush, xm - taille_Texte_label.Width / 2, ym - rayon - taille_Texte_label.Height * 1.1)
            Else
                Le_graphics.DrawString(Me.Label_Axe_X, Me.Ecriture_Font, Ecriture_Brush, xm - taille_Texte_label.Width / 2, ym + rayon + taille_Texte_label.Height * 0.3)
            End If
            If Me.Label_Axe_Y_West = True Then
                Le_graphics.DrawString(Me.Label_Axe_Y, Me.Ecriture_Font, Ecriture_Brush, xm - rayon - taille_Texte_label2.Width - taille_Texte2.Width * 0.1, ym - taille_Texte_label2.Height / 2)
            Else
                Le_graphics.DrawString(Me.Label_Axe_Y, Me.Ecriture_Font, Ecriture_Brush, xm + rayon + taille_Texte2.Width * 0.3, ym - taille_Texte_label2.Height / 2)
            End If
        End If
        ' cercle principal 
        Repere_Rectangle.X = xm - rayon
        Repere_Rectangle.Y = ym - rayon
        Repere_Rectangle.Width = 2 * rayon
        Repere_Rectangle.Height = 2 * rayon
        Le_graphics.DrawEllipse(Me.Repere_Pen, Repere_Rectangle)
        ' Dans le cas de figures experimentales on precise la valeur du pole minimum avec un petit cercle
        If Me.Experimental = True Then
            Dim Repere_Pen_vert As New Pen(Me.Repere_Pen.Color, Me.Repere_Pen.Width)
            Repere_Pen_vert.DashStyle = DashStyle.Dash
            ' Experimental figures get a dashed circle at Max_Khi, the edge of the measured area.
            ' Its radius is read from the projected point at azimuth 0; with Max_Khi = 80° in
            ' stereographic mode it is tan 40° ≈ 0.84 of rayon.
            Dim point_max As PointF = projection(Me.rayon, Me.Max_Khi * PI / 180, 0)
            Dim diam As Single = point_max.X - xm
            Repere_Rectangle.X = xm - diam
            Repere_Rectangle.Y = ym - diam
            Repere_Rectangle.Width = 2 * diam
            Repere_Rectangle.Height = 2 * diam
            Le_graphics.DrawEllipse(Repere_Pen_vert, Repere_Rectangle)
        End If
        'grise si necessaire 
        If Me.PF_Type = "ENO" Or Me.PF_Type = "CNO" Then
            Repere_Rectangle = Le_graphics.VisibleClipBounds
            ' ENO and CNO figures are covered by a translucent grey layer (alpha 170 of 255) over
            ' the whole visible area.
            Le_graphics.FillRectangle(New SolidBrush(Color.FromArgb(170, 38, 46, 54)), Repere_Rectangle)          ' transparence 0 = transparent ; 255 = opaque   
        End If
    End Sub


    Private Sub Trace_Colorbar()
        Dim rectangle As Rectangle
        Dim rectangle2 As Rectangle
        Dim a As Integer
        Dim i As Integer
        Dim Colorbar_Pen As New Pen(Brushes.Black)
        Dim Message As String
        Dim maxi, mini As String
        Dim Colorbar_Linear As New ColorBlend
        ' The bar sits right of the figure, further out when the Y label is on the east side.
        If Label_Axe_Y_West = True Then
            rectangle.X = xm + rayon + rayon / 10
        Else
            rectangle.X = xm + rayon + rayon / 4
        End If


        If Label_Ax_X_North = True Then
            rectangle.Y = ym - rayon
        Else
            rectangle.Y = ym - rayon + Me.Ecriture_Font.Height / 2
        End If
        rectangle.Width = rayon / 5
        rectangle.Height = rayon * 4 / 3

        If Plot_Direct = True Then
            Colorbar_Linear = New ColorBlend
            Dim colorbar As Color()
            Dim intervals As Single()
            With colorbar_PoleFig_DirectProj
                ' Colours are built with Reverse inverted because the vertical gradient runs from
                ' top to bottom; this puts the highest value at the top.
                colorbar = Public_Functions.Get_Colorbars_Structure(300, 100, .name, Not .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
                intervals = Public_Functions.Get_Colorbars_Structure(300, 100, .name, Not .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
            End With
            Colorbar_Linear.Colors = colorbar
            Colorbar_Linear.Positions = intervals

            If Me.Color_Channel <> "" Then

                Select Case colorbar_PoleFig_DirectProj.progression_type
                    Case "linear"
                        Using newColor1 As New LinearGradientBrush(rectangle, Color.White, Color.Black, LinearGradientMode.Vertical)
                            newColor1.InterpolationColors = Colorbar_Linear
                            Le_graphics.FillRectangle(newColor1, rectangle)
                        End Using
                    Case "sector"
                        Dim nbcol As Integer = colorbar.Count
                        rectangle2.Width = rectangle.Width
                        rectangle2.Height = rectangle.Height / nbcol
                        rectangle2.X = rectangle.X
                        For i = 0 To nbcol - 1
                            rectangle2.Y = rectangle.Y + (i * rectangle2.Height)
                            Le_graphics.FillRectangle(New SolidBrush(colorbar(i)), rectangle2)
                        Next
                End Select
                Le_graphics.DrawRectangle(Repere_Pen, rectangle)


                Dim strmax As String = Me.Intens_Max.ToString("##0.00")
                Dim strmin As String = Me.Intens_Min.ToString("##0.00")
                Dim X As Single = rectangle.X + rectangle.Width + Me.Ecriture_Font.Height / 2
                Dim Y As Single = (rectangle.Y + rectangle.Height) - Me.Ecriture_Font.Height / 2

                Le_graphics.DrawString(strmin, Me.Ecriture_Font, Ecriture_Brush, New PointF(X, Y))
                Le_graphics.DrawString(strmax, Me.Ecriture_Font, Ecriture_Brush, New PointF(X, Y - rectangle.Height))


            End If

            Exit Sub
        End If
        If Plot_Fill = True Or Plot_Fill_Contour = True Or Plot_Points = True Then
            Colorbar_Linear = New ColorBlend
            Dim colorbar As Color()
            Dim intervals As Single()
            With colorbar_PoleFig
                colorbar = Public_Functions.Get_Colorbars_Structure(300, 100, .name, Not .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
                intervals = Public_Functions.Get_Colorbars_Structure(300, 100, .name, Not .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
            End With
            Colorbar_Linear.Colors = colorbar
            Colorbar_Linear.Positions = CType(intervals.Clone, Single())
            Dim le_nb As Integer = intervals.Length
            For i = 0 To le_nb - 1
                ' Positions are mirrored to match the inverted colours, so intervals 0, 0.25, 1
                ' become 0, 0.75, 1. A ColorBlend needs its first position at 0 and its last at 1.
                Colorbar_Linear.Positions(i) = 1 - intervals(le_nb - 1 - i)
            Next
            Select Case colorbar_PoleFig.progression_type
                Case "linear"
                    Using newColor1 As New LinearGradientBrush(rectangle, Color.White, Color.Black, LinearGradientMode.Vertical)
                        newColor1.InterpolationColors = Colorbar_Linear
                        Le_graphics.FillRectangle(newColor1, rectangle)
                    End Using
                Case "sector"
                    Dim nbcol As Integer = colorbar.Count
                    rectangle2.Width = rectangle.Width
                    rectangle2.Height = rectangle.Height / nbcol
                    rectangle2.X = rectangle.X
                    For i = 0 To nbcol - 1
                        rectangle2.Y = rectangle.Y + (i * rectangle2.Height)
                        Le_graphics.FillRectangle(New SolidBrush(colorbar(i)), rectangle2)
                    Next
            End Select

            If Plot_Contour = False Then

                ' Normalised and recalculated figures show two decimals; raw counts show none.
                If Me.Normalized = True Or PF_Type = "REC" Then
                    maxi = Me.Levels(Me.Nb_Niveaux - 1).ToString("##0.00")
                    mini = Me.Levels(0).ToString("##0.00")
                Else
                    maxi = Me.Levels(Me.Nb_Niveaux - 1).ToString("##0")
                    mini = Me.Levels(0).ToString("##0")
                End If
                Dim X As Single = (rectangle.X + rectangle.Width) + (Me.Ecriture_Font.Height / 2)
                Dim Y As Single = (rectangle.Y + rectangle.Height) - (Me.Ecriture_Font.Height / 2)

                Le_graphics.DrawString(mini, Me.Ecriture_Font, Ecriture_Brush, New PointF(X, Y))
                Le_graphics.DrawString(maxi, Me.Ecriture_Font, Ecriture_Brush, New PointF(X, Y - rectangle.Height))

            End If

        End If

        If Plot_Contour = True Then
            ' Contour marks are at most three times the line thickness and at most 70% of the gap
            ' between marks, so a 200-pixel bar with 11 levels caps them at 14 pixels. Max(…, 1)
            ' keeps a single level from dividing by zero.
            Colorbar_Pen.Width = Math.Min(Me.Epaisseur_traits * 3, (rectangle.Height * 0.7) / Math.Max(Me.Nb_Niveaux - 1, 1))

            For a = 0 To Me.Nb_Niveaux - 1
                Dim X As Single = rectangle.X
                ' Level 0 is at the bottom and the last level at the top.
                Dim Y As Single = (rectangle.Y + rectangle.Height) - ((a * rectangle.Height) / Math.Max(Me.Nb_Niveaux - 1, 1))

                ' Petit trait en raj

                Colorbar_Pen.Color = Me.Couleurs(a)

                Le_graphics.DrawLine(Colorbar_Pen, X, Y, (X + rectangle.Width), Y)
                If Me.Normalized = True Or PF_Type = "REC" Then
                    Message = Me.Levels(a).ToString("##0.00")
                Else
                    Message = Me.Levels(a).ToString("##0")
                End If
                ' - > trace la message sur le bit map
                Le_graphics.DrawString(Message, Me.Ecriture_Font, Ecriture_Brush, New Point((X + rectangle.Width) + (Me.Ecriture_Font.Height / 2), Y - (Me.Ecriture_Font.Height / 2)))

            Next

        End If


    End Sub

    ''' <summary>
    ''' Writes the extremes, Lmax for REC, the file name and the sample symmetry in a column below
    ''' the colour bar, then the logo.
    ''' </summary>
    Private Sub Trace_Min_Max()

        Dim Le_message1 As String
        Dim Le_message2 As String
        Dim Le_message3 As String
        Dim Le_message4 As String
        Dim X, Y As Single
        '  Tracé de l'intensité minumum et maximum
        'Et traçage du nom de l'echantillon et du Lmax
        '***************************************************************************************************
        ' Police 
        Dim rectangle As RectangleF
        Dim la_Font As New Font(Ecriture_FontName, CInt(Ecriture_FontSize * 0.9), Ecriture_Font.Style)

        If Me.Affiche_Stereo = True Then
            Le_message1 = "Stereographic"
            Le_message1 = FileSansExt.Substring(0, Math.Min(FileSansExt.Length, 15))
        Else
            Le_message1 = "Schmidt"
            Le_message1 = FileSansExt.Substring(0, Math.Min(FileSansExt.Length, 15))
        End If

        Le_message2 = "Lmax = " & Me.La_ODF.lmaxpp.ToString
        If Me.Normalized = True Or PF_Type = "REC" Then
            ' The printed extremes are divided by Norme, like the drawn values.
            Le_message3 = "max = " & (Intens_Max / Norme).ToString("##0.00")
            Le_message4 = "min = " & (Intens_Min / Norme).ToString("##0.00")
        Else
            Le_message3 = "max = " & (Intens_Max / Norme).ToString("##0")
            Le_message4 = "min = " & (Intens_Min / Norme).ToString("##0")
        End If

        ' - > calcul de la longueur du message et choix de la police associee
        Dim taille_Texte As SizeF = Le_graphics.MeasureString(Label_Axe_X, Ecriture_Font)
        ' - > Calcul de la position / centre du bitmap 

        rectangle.X = xm + rayon + rayon / 12
        If Label_Ax_X_North = True Then
            rectangle.Y = ym - rayon
        Else
            rectangle.Y = (ym - rayon + Me.Ecriture_Font.Height / 2)
        End If
        rectangle.Width = rayon / 5
        rectangle.Height = rayon * 4 / 3
        X = rectangle.X
        Y = (rectangle.Y + rectangle.Height)
        Y = Y + Me.Ecriture_Font.Height
        If Plot_Direct = False Then
            Le_graphics.DrawString(Le_message3, la_Font, Ecriture_Brush, New Point(X, Y))
            Y = Y + Me.Ecriture_Font.Height
            Le_graphics.DrawString(Le_message4, la_Font, Ecriture_Brush, New Point(X, Y))
            Y = Y + Me.Ecriture_Font.Height
            If Me.PF_Type = "REC" Then
                Le_graphics.DrawString(Le_message2, la_Font, Ecriture_Brush, New Point(X, Y))
                Y = Y + Me.Ecriture_Font.Height
                If Lo_xipf_trace.l_ODF.Texture_Index > 0.001 Then
                    Dim Le_message5 As String
                    Le_message5 = "Tex. Idx = " & (Lo_xipf_trace.l_ODF.Texture_Index.ToString("##0.00"))
                    Le_graphics.DrawString(Le_message5, la_Font, Ecriture_Brush, New Point(X, Y))
                    Y = Y + Me.Ecriture_Font.Height
                End If
            End If
        End If

        Le_graphics.DrawString(Le_message1, la_Font, Ecriture_Brush, New Point(X, Y))
        Y = Y + Me.Ecriture_Font.Height
        If Me.PF_Type = "EXP" Or Me.PF_Type = "MXP" Then
            Y = Y + Me.Ecriture_Font.Height
        Else
            Le_graphics.DrawString(Me.Sample_Symetry, la_Font, Ecriture_Brush, New Point(X, Y))
            Y = Y + Me.Ecriture_Font.Height
        End If

        Dim Le_message_size As SizeF = Le_graphics.MeasureString(Le_message1, la_Font)
        If LOGO_USER IsNot Nothing And Affiche_Logo = True Then
            ' The logo is scaled to the caption width, keeping its aspect ratio: 200 × 50 at a
            ' 100-pixel caption becomes 100 × 25.
            Dim sizeLogo As Size = New Size(Le_message_size.Width, LOGO_USER.Height * Le_message_size.Width / LOGO_USER.Width)
            Le_graphics.DrawImage(LOGO_USER, X, Y - Me.Ecriture_Font.Height + CInt(Me.Ecriture_Font.Height / 2), sizeLogo.Width, sizeLogo.Height)
        End If


    End Sub

    Private Sub Trace_hkl()
        Dim taille_Texte As SizeF

        Dim la_Font As New Font(Ecriture_FontName, CInt(Ecriture_FontSize * 1.4), Ecriture_Font.Style)
        Dim Le_message As String
        Dim Le_message1 As String
        Dim taille_Texte1 As SizeF
        Dim taille_Texte2 As SizeF = Le_graphics.MeasureString(Me.PF_Type, Ecriture_Font)


        ' PRP figures show the message text instead of Miller indices, shrunk so it is no wider
        ' than rayon.
        If Me.PF_Type = "PRP" Then
            Le_message1 = Me.message.Texte
            taille_Texte1 = Le_graphics.MeasureString(Le_message1, la_Font)
            If taille_Texte1.Width > rayon Then
                Dim coeff As Single = (rayon / taille_Texte1.Width)
                la_Font = New Font(Ecriture_FontName, CInt(Ecriture_FontSize * 1.4 * coeff), Ecriture_Font.Style)
            End If

            Le_graphics.DrawString(Le_message1, la_Font, Ecriture_Brush, New Point(10, 10))
            Exit Sub
        End If
        ' figure de pole classique
        If Me.la_phase.SystemCrist.ToLower = "hexagonal" Then
            ' pour les figures de pole hexagonales on utilise ph,pk,il,pl au lieu de ph,pk,pl
            Le_message = "(" + Me.hkl(0).ToString + Me.hkl(1).ToString + "." + Me.hkl(3).ToString + ")"
        Else
            Le_message = "(" + Me.hkl(0).ToString + Me.hkl(1).ToString + Me.hkl(3).ToString + ")"
        End If

        ' Both forms print hkl(0), hkl(1) and hkl(3). The hexagonal form adds a dot before l, so
        ' 1, 0, 1 reads (10.1).
        taille_Texte = Le_graphics.MeasureString(Le_message, la_Font)

        ' 0.7071 is cos 45°, so (xm - 0.7071·rayon)/2 centres the title in the empty corner
        ' between the circle and the top-left edge. The title is never closer than 5 pixels to the
        ' border.
        Le_graphics.DrawString(Le_message, la_Font, Ecriture_Brush, New Point(Math.Max((xm - rayon * 0.7071) / 2 - taille_Texte.Width / 2, 5), Math.Max((ym - rayon * 0.7071) / 2 - taille_Texte.Height / 2, 5)))
        If Me.Experimental = True Then Le_graphics.DrawString(Me.PF_Type, Me.Ecriture_Font, Ecriture_Brush, New Point(Math.Max((xm - rayon * 0.7071) / 2 - taille_Texte.Width / 2, 5), Math.Max((ym - rayon * 0.7071) / 2 - taille_Texte.Height / 2, 5) + (taille_Texte2.Height * 1.4)))
    End Sub

    Private Sub Trace_Texte()
        ' - > trace le message dans l'image
        Le_graphics.DrawString(Me.message.Texte, New Font(Me.Ecriture_FontName, Me.message.Taille), New SolidBrush(Me.message.Couleur), Me.message.Position)
    End Sub

    ''' <summary>
    ''' Projection with the centre at the origin. dec is the polar angle in radians; X follows
    ''' cos(azimuth) and Y follows sin(azimuth). At dec = 60° the stereographic radius is 0.577·R
    ''' and the equal-area radius is 0.707·R; both reach R at 90°.
    ''' </summary>
    Private Sub projection(ByRef X As Single, ByRef Y As Single, ByVal Rayon_Trace As Single, ByVal dec As Single, ByVal azi As Single)
        If Me.Affiche_Stereo = True Then
            X = Rayon_Trace * Math.Tan(dec / 2) * Math.Cos(azi)
            Y = Rayon_Trace * Math.Tan(dec / 2) * Math.Sin(azi)
        Else
            X = Rayon_Trace * RAC2 * Math.Sin(dec / 2) * Math.Cos(azi)
            Y = Rayon_Trace * RAC2 * Math.Sin(dec / 2) * Math.Sin(azi)
        End If
    End Sub
    ''' <summary>
    ''' Same projection, shifted to the figure centre (xm, ym) and returned as a screen point.
    ''' </summary>
    Private Function projection(ByVal rayon As Single, ByVal dec As Single, ByVal azi As Single) As PointF
        Dim point As PointF
        If Me.Affiche_Stereo = True Then
            point.X = rayon * Math.Tan(dec / 2) * Math.Cos(azi) + Me.xm
            point.Y = rayon * Math.Tan(dec / 2) * Math.Sin(azi) + Me.ym
        Else
            point.X = rayon * RAC2 * Math.Sin(dec / 2) * Math.Cos(azi) + Me.xm
            point.Y = rayon * RAC2 * Math.Sin(dec / 2) * Math.Sin(azi) + Me.ym
        End If
        Return point
    End Function
    ''' <summary>
    ''' Fits the circle to the visible area and must run before any drawing or hit test. It sets xm,
    ''' ym and rayon, rebuilds Ecriture_Font, and converts the steps and Max_Khi to radians.
    ''' </summary>
    Private Sub Quel_Rayon()
        ' calcul du rayon du disque sur lequel on va tracer : dans les limites de la figures pour que tout soit visible.
        '   calcul du diametre du panel et report vis à vis du milieu
        '   qui permet de laisser la place pour les dessins supplementaires 
        Dim le_rectangle As RectangleF = Le_graphics.VisibleClipBounds
        Me.xm = le_rectangle.Width / 2
        Me.ym = le_rectangle.Height / 2
        ' 90% of half the smaller side: a 400 × 300 surface gives xm = 200, ym = 150 and rayon =
        ' 135.
        Me.rayon = Math.Min(Me.xm, Me.ym) * 0.9
        ' The centre moves by a thirtieth of the height: down when the X label sits above the
        ' circle, up otherwise.
        If Label_Ax_X_North = True Then
            Me.ym = Me.ym + le_rectangle.Height / 30
        Else
            Me.ym = Me.ym - le_rectangle.Height / 30
        End If
        ' With the Y label on the west, the centre moves left by a tenth of the width. Otherwise
        ' xm is set to rayon/0.95 from the left edge (142 for rayon = 135), leaving the right side
        ' free for the colour bar and captions.
        If Label_Axe_Y_West = True Then
            Me.xm = Me.xm - le_rectangle.Width / 10
        Else
            Me.xm = Me.rayon / 0.95
        End If

        If Me.Ecriture_Font Is Nothing OrElse Me.Ecriture_Font.Name <> Me.Ecriture_FontName OrElse Me.Ecriture_Font.Size <> CSng(Me.Ecriture_FontSize) OrElse Me.Ecriture_Font.Style <> FontStyle.Regular Then
            Me.Ecriture_Font = New Font(Me.Ecriture_FontName, CSng(Me.Ecriture_FontSize), FontStyle.Regular)
        End If
        Me.PasPhi_rad = Me.PasPhi * PI / 180
        Me.PasKhi_rad = Me.PasKhi * PI / 180
        Me.Max_Khi_rad = Me.Max_Khi * PI / 180
    End Sub

    ''' <summary>
    ''' For experimental grid figures, limits the drawn rings to those within Max_Khi. Nbe_Cour is
    ''' changed on the object itself, so later saves, normalisations and plots use the reduced
    ''' count. With Max_Khi = 80 and PasKhi = 5 this gives 17 rings when the first ring is at khi ≈
    ''' 0, and 16 otherwise.
    ''' </summary>
    Private Sub Reduit_FDP()
        If Me.Experimental AndAlso Me.Regular_Grid = True Then
            If Me.khi_reg(1, 1) < 0.05 Then
                Me.Nbe_Cour = Int(Me.Max_Khi / Me.PasKhi + 0.1 + 1)
            Else
                Me.Nbe_Cour = Me.Max_Khi / Me.PasKhi
            End If
            ' Never more rings than intensite_reg holds.
            Me.Nbe_Cour = Math.Min(Me.Nbe_Cour, Me.intensite_reg.GetUpperBound(0))
        End If
    End Sub

    Private Sub Euler_to_PF()
        ' calcule la figure de pole a partir des orientations locales 
    End Sub

    ''' <summary>
    ''' Converts a direction (x, y, z) to projection angles. X is the polar angle folded onto the
    ''' upper hemisphere, Y is the raw azimuth, and Z is the azimuth used for drawing. For example
    ''' (0.6, 0, -0.8) gives X = acos(0.8) ≈ 36.9° and Z = -180°.
    ''' </summary>
    Private Function projvec(ByVal ph2 As Single, ByVal pk2 As Single, ByVal pl2 As Single) As vecteur
        ' - > changement de coordonnees pour passage a un coordonnees sphériques elevation azimuth
        'de coordonnees cartesiennes X,Y,Z
        pl2 = Math.Sign(pl2) * Math.Min(Math.Abs(pl2), 1)
        If pl2 < 0 Then
            projvec.X = PI - (Math.Acos(pl2))
        Else
            projvec.X = (Math.Acos(pl2))
        End If

        projvec.Y = Math.Atan2(pk2, ph2)
        ' A lower-hemisphere direction is replaced by its opposite (azimuth + π). Z is then
        ' negated because screen Y grows downwards, which keeps angles counter-clockwise on
        ' screen.
        If pl2 < 0 Then projvec.Z = projvec.Y + PI Else projvec.Z = projvec.Y
        projvec.Z = -projvec.Z                       ' on change de convention
    End Function

    '************************************************************************
    Private Function Rotation_FDP(ByRef Mat_Rot() As Single) As Pole_Figure
        ' fait subir une rotation a la figure de pole en applique 9, 6 ou 3 matrices 
        ' arguments: -> Mat_Rot() matrice de rotation 9, 6 ou 3 composante 
        '            <- Rotation_FDP ; nouvelle matrice de rotation issue des 3 matrice passes en arguments


        'cree un recalcul de la figure 
        Dim Nouv_FigX As New Pole_Figure
        Dim threeDV As vecteur
        Dim rotthreeDV As vecteur
        ' Declaration des tableaux 
        Dim tab_teta(Me.Nbe_Cour, Me.Nbe_Cases) As Double
        Dim tab_phi(Me.Nbe_Cour, Me.Nbe_Cases) As Double

        ' verififcation du format de la matrice de rotation
        Select Case Mat_Rot.Length
            Case 3 ' matrice de rotation selon un angle de Euler 
            Case 6 ' matrice de rotation selon 2 angles d'Euler 
            Case 9 ' matrice de rotation selon 3 angles d'Euler 
            Case Else ' renvoie vers la sub appelante avec une figure 'nulle'
                Rotation_FDP = Nouv_FigX
                Exit Function
        End Select

        ' recopie de la figure de pole 
        Nouv_FigX = DeepClone()
        If Me.Regular_Grid = True Then


            ' rotation directe des vecteurs 
            For i = 1 To Me.Nbe_Cour
                Dim A As Double = Math.Sin((i - 1) * Me.PasKhi * rad + Me.khi_reg(1, 1) * rad)
                Dim coskhi As Double = Math.Cos((i - 1) * Me.PasKhi * rad + Me.khi_reg(1, 1) * rad)
                For j = 1 To Me.Nbe_Cases
                    ' produit vectoriel 
                    threeDV.X = A * Math.Cos((j - 1) * Me.PasPhi * rad)
                    threeDV.Y = A * Math.Sin((j - 1) * Me.PasPhi * rad)
                    threeDV.Z = coskhi

                    ' calcul du point tourn selon la matrice de rotation connue
                    rotthreeDV = Public_Functions.RotVECT(Mat_Rot, threeDV)

                    ' calcul in fine des angles khi et phi 
                    tab_teta(i, j) = Math.Acos(Math.Abs(rotthreeDV.Z)) / rad
                    tab_phi(i, j) = Math.Atan2(rotthreeDV.Y, rotthreeDV.X) / rad
                    If rotthreeDV.Z < 0 Then
                        tab_phi(i, j) += 180
                        If tab_phi(i, j) < 0 Then tab_phi(i, j) += 360
                        If tab_phi(i, j) > 360 Then tab_phi(i, j) -= 360
                    Else
                        If tab_phi(i, j) < 0 Then tab_phi(i, j) += 360
                    End If
                Next j
            Next i
            For i = 1 To Me.Nbe_Cour
                For j = 1 To Me.Nbe_Cases
                    Nouv_FigX.khi_reg(i, j) = CSng(tab_teta(i, j))
                    Nouv_FigX.Phi_reg(i, j) = CSng(tab_phi(i, j))
                Next j
            Next i

        Else

            For i = 0 To Me.nbpo_crm - 1

                ' produit vectoriel 
                threeDV.X = Math.Sin(Me.khi_crm(i) * rad) * Math.Cos(Me.phi_crm(i) * rad)
                threeDV.Y = Math.Sin(Me.khi_crm(i) * rad) * Math.Sin(Me.phi_crm(i) * rad)
                threeDV.Z = Math.Cos(Me.khi_crm(i) * rad)
                ' calcul du point tourn selon la matrice de rotation connue
                rotthreeDV = Public_Functions.RotVECT(Mat_Rot, threeDV)
                ' calcul in fine des angles khi et phi 
                Nouv_FigX.khi_crm(i) = Math.Acos(Math.Abs(rotthreeDV.Z)) / rad
                Nouv_FigX.phi_crm(i) = Math.Atan2(rotthreeDV.Y, rotthreeDV.X) / rad
                If rotthreeDV.Z < 0 Then
                    Nouv_FigX.phi_crm(i) += 180
                    If Nouv_FigX.phi_crm(i) < 0 Then Nouv_FigX.phi_crm(i) += 360
                    If Nouv_FigX.phi_crm(i) > 360 Then Nouv_FigX.phi_crm(i) -= 360
                    Nouv_FigX.Int_crm(i) = Int_crm(i)
                Else
                    If Nouv_FigX.phi_crm(i) < 0 Then Nouv_FigX.phi_crm(i) += 360
                    Nouv_FigX.Int_crm(i) = Int_crm(i)

                End If
            Next
        End If

        Rotation_FDP = Nouv_FigX

    End Function

    Private Function Distance_sphere(ByRef Phi_A As Single, ByRef Khi_A As Single, ByRef Phi_B As Single, ByRef Khi_B As Single) As Single
        Dim Vect_A As Declaration_indexation.VecteurIndexation
        Vect_A.x = Math.Sin(Khi_A * rad) * Math.Cos(Phi_A * rad)
        Vect_A.y = Math.Sin(Khi_A * rad) * Math.Sin(Phi_A * rad)
        Vect_A.z = Math.Cos(Khi_A * rad)
        Dim Vect_B As Declaration_indexation.VecteurIndexation
        Vect_B.x = Math.Sin(Khi_B * rad) * Math.Cos(Phi_B * rad)
        Vect_B.y = Math.Sin(Khi_B * rad) * Math.Sin(Phi_B * rad)
        Vect_B.z = Math.Cos(Khi_B * rad)
        Distance_sphere = Public_Functions.Prod_Scal_Ang(Vect_A, Vect_B)
    End Function
End Class
