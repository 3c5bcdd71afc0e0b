' Sets up the optical microscopy analysis form when it opens, loads the microscope catalogue and
' crops the working image. On load, Init either restores the first image of the existing lo_OPTI
' sample (its dimensions, pixel size, list view entry and bitmap) or creates an empty sample and
' disables the processing panels through Enable_Panels. Init ends by calling Read_Microscope_ini,
' which fills liste_microscope either from an INI file in the mypath folder or from two built-in
' microscopes. Crop works on the shared image_actuelle bitmap and redraws it, so it expects an
' image to have been loaded first.
Imports Accord.Imaging
Imports Accord.Imaging.ColorReduction
Imports Accord.Imaging.Converters
Imports Accord.Imaging.Converters.IBitmapToColor
Imports Accord.Imaging.Filters
Imports Accord.MachineLearning
Imports Accord.Math.Distances
Imports System.Drawing.Imaging

Partial Public Class IMAGES_Analyses
    Inherits System.Windows.Forms.Form

    'procedure chargement de la Form
    Private Sub IMAGES_Analyses_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Init()
        Rempli_Kernel_Filtres()
        Public_Functions.color_bouton_menu(FlowLayoutPanel10, 0)
        PictureBox1.Visible = True


    End Sub

    ''' <summary>
    ''' Init
    ''' </summary>
    Private Sub Init()

        'initialisation de l'histogramme
        Histogram1.Visible = False
        ' A factor of 1.0 on both axes means no pixel grouping, so a fresh form starts from the
        ' image at its native size; ratio also starts at 1.0.
        Binning_X = 1.0F    'redimension des images par groupe de pixels en mode binning
        Binning_Y = 1.0F
        ratio = 1.0F
        ledecY = 0
        ' les valeurs par defaut du crop
        Me.NUDX1.Value = 50
        Me.NUDY1.Value = 50
        ' Crop later passes NUDX2 and NUDY2 as the rectangle's width and height rather than as a
        ' far corner, so these defaults keep a 1292 by 940 region that starts at (50, 50).
        Me.NUDX2.Value = 1292
        Me.NUDY2.Value = 940

        'cache les onglets masters
        Tab_Control_OPTI.Appearance = TabAppearance.FlatButtons
        ' With flat buttons and fixed sizing, a header height of 1 pixel collapses the tab strip,
        ' so pages can only be switched from code.
        Tab_Control_OPTI.ItemSize = New Size(0, 1)
        Tab_Control_OPTI.SizeMode = TabSizeMode.Fixed
        Btn_menu_Sample.ForeColor = Color.GreenYellow

        'redimensionne la picturebox1 à la taille du panel
        PictureBox1.Size = Panel_Image.Size
        ' Placing the picture box at the panel origin with the panel's size makes it fill the
        ' panel exactly.
        PictureBox1.Location = New Point(0, 0)
        Panel_Maps.BackColor = Color.FromArgb(255, 38, 46, 54)

        ' prise en compte de la donnée OPTI existante
        If lo_OPTI IsNot Nothing Then

            ' An existing sample shows its stored author, company and sample name rather than the
            ' current user's.
            TB_User_Name.Text = lo_OPTI.Nom_Auteur
            TB_Company.Text = lo_OPTI.Compagny
            TB_SampleName.Text = lo_OPTI.Nom_Echantillon

            'verifie si les photos existes
            If lo_OPTI.Les_Images IsNot Nothing Then

                'positionne sur la première image
                lo_OPTI.Current_Image = 0

                ' Only the first image's pixel counts and its objective's pixel sizes are copied
                ' to NbPiX_X, NbPix_Y, StepX and StepY; the other images are not read here.
                With lo_OPTI.Les_Images(lo_OPTI.Current_Image)

                    NbPiX_X = .Nbpix_X
                    NbPix_Y = .Nbpix_Y
                    StepX = .Objectif.Taille_Pixel_X
                    StepY = .Objectif.Taille_Pixel_Y

                    'déclarent qu'aucun calcul n'a été réalisé
                    .Intercepts_Heyn.Calcul_fait = False
                    ' Together with the Heyn flag above, the flags for every intercept method,
                    ' including all four Snyder angles, are reset, so stored results count as not
                    ' computed for this image.
                    .Intercepts_Hillard.Calcul_fait = False
                    .Intercepts_Abrams.Calcul_fait = False
                    .Intercepts_Heyn_Abrams.Calcul_fait = False
                    .Intercepts_Snyder_0.Calcul_fait = False
                    .Intercepts_Snyder_45.Calcul_fait = False
                    .Intercepts_Snyder_90.Calcul_fait = False
                    .Intercepts_Snyder_135.Calcul_fait = False

                    ' construction de ma liste des images 
                    CreateMyListView()
                    ' Selecting item Current_Image, which is 0, needs CreateMyListView to have
                    ' added at least one item, and it highlights the image being shown.
                    Me.ListView1.Items(lo_OPTI.Current_Image).Selected = True

                    'sauve la photo reférence
                    Dim cArraytoImage As New ArrayToImage(.Nbpix_X, .Nbpix_Y)
                    ' ArrayToImage turns the stored pixel array L_Image, sized Nbpix_X by Nbpix_Y,
                    ' into the Bitmap written to image_actuelle through its output argument.
                    cArraytoImage.Convert(.L_Image, image_actuelle)

                    ' Bitmap is a reference type, so image_origine and image_actuelle name the
                    ' same object here; Crop later assigns a new bitmap to image_actuelle, which
                    ' leaves image_origine on the loaded one.
                    image_origine = image_actuelle
                    Try
                        ' Any exception from redraw or from setting the status text is caught and
                        ' dropped, so Init still goes on to the checkbox, label and microscope
                        ' setup below.
                        redraw(image_actuelle)
                        ToolStripStatusPhase.Text = .Commentaire
                    Catch ex As Exception

                    End Try


                End With
            End If

        Else

            ' Without a sample, an empty OPTI is created with placeholder dimensions of 1000 by
            ' 800 pixels and a step of 1 per pixel.
            lo_OPTI = New OPTI
            NbPiX_X = 1000
            NbPix_Y = 800
            StepX = 1
            StepY = 1


            ' With a dongle present, the author and company come from the dongle's user record;
            ' otherwise they come from the global user-name variables.
            If flag_dongle = True Then
                TB_User_Name.Text = usernamedongle.prenom + " " + usernamedongle.nom
                TB_Company.Text = usernamedongle.compagny

            Else
                TB_User_Name.Text = NomUTILISATEUR + " " + NomUTILISATEUR2
                TB_Company.Text = user_from
            End If


            ' The processing and result panels stay disabled because there is no image to work on
            ' yet.
            Enable_Panels(False)

        End If

        ChKB_Intercepts_Snyder_135.Enabled = False    'empeche l'utilisation des intercepts de snyder à 135 degres (inctif par defaut)
        ChKB_Intercepts_Snyder_Hori.Enabled = False   'empeche l'utilisation des intercepts de snyder horizontale
        ChKB_Intercepts_Snyder_Verti.Enabled = False  'empeche l'utilisation des intercepts de snyder verticale
        ChKB_Intercepts_Snyder_45.Enabled = False     'empeche l'utilisation des intercepts de snyder à 45 degres
        NUD_Intercepts_Snyder_Nb_ligne.Enabled = False 'empeche la modification du nombre de ligne pour les intercepts de snyder

        ChKB_Intercepts_Manuel.Checked = False      'decoche 
        ' Both the checkbox and the Intercep_Manuel flag are cleared, so manual intercept mode
        ' starts off even if the flag was left set earlier.
        Intercep_Manuel = False      'decoche 

        ChkB_Microscope_Same.Checked = True
        ' Starting with the same-size box checked and the Y pixel-size field disabled means that
        ' only the X size is edited by default.
        NUD_Microscope_Pix_Size_Y.Enabled = False


        'affiche le nom du fichier de données dans la Forme master
        If datafilefull_TORVATRO IsNot Nothing Then
            ' The form title carries the data file's full path when one is set.
            Me.Text = " - Optical Microscopy - " + datafilefull_TORVATRO
        Else
            Me.Text = " - Optical Microscopy - "
        End If

        'initialisation des champs résultats
        Lbl_Planimetrie_Selected_Area.Text = "-"
        ' Every planimetry and surface result label is reset to a dash, so no value from a
        ' previous sample stays on screen.
        Lbl_Planimetrie_Selected_Surface.Text = "-"
        Lbl_Planimetrie_Nb_Grains.Text = "-"
        Lbl_Planimetrie_Grain_Size.Text = "-"
        Lbl_Planimetrie_Grain_Equi.Text = "-"
        Lbl_Planimetrie_Grain_Average.Text = "-"
        Lbl_Planimetrie_indice_G.Text = "-"
        Lbl_Surface_Nb_Grains.Text = "-"
        Lbl_Surface_Mean_Gr_Surf.Text = "-"
        Lbl_Surface_Max_Gr.Text = "-"
        Lbl_Surface_Min_Gr.Text = "-"
        Lbl_Surface_ecart_type.Text = "-"
        Lbl_Surface_Equi_Surf.Text = "-"
        Lbl_Surface_Average_Gr.Text = "-"
        Lbl_Surface_Indice_G.Text = "-"
        Lbl_Surface_Eqca.Text = "-"

        'charge les paramètres de la microscope stockés dans un fichier INI
        Read_Microscope_ini()

    End Sub

    'procedure de lecture de valeurs stockées dans la fichier ini des microscopes
    Private Sub Read_Microscope_ini()
        ' The INI layout read below is one skipped header line, then a line whose first token is
        ' the microscope count and whose second is the 1-based default; each microscope block then
        ' has a skipped line, name, camera type, connection and objective count, followed by four
        ' lines per objective (label, magnification, pixel size X, pixel size Y), and each of
        ' those keeps only its first space-separated token.
        Dim myline As String, mytab As String()
        Dim i, j As Integer
        'test si le fichier microscope.ini existe
        If Directory___Check_if_File_Exist(mypath + "\" + "INI_FILE_TORVATRO_Optical_Microscope.ini") = True Then

            Using The_File As New System.IO.StreamReader(mypath + "\" + "INI_FILE_TORVATRO_Optical_Microscope.ini")

            myline = The_File.ReadLine
            myline = The_File.ReadLine
            mytab = myline.Split(New [Char]() {" "},
                                         StringSplitOptions.RemoveEmptyEntries)

            ' For example, a second line of "2 1" gives i = 2 microscopes and j = 0 after the
            ' 1-based default is converted; Math.Max keeps j at 0 for values of 0 or below, and a
            ' missing second token is swallowed by the empty Catch.
            i = CInt(mytab(0))      'récupère le nombre de microscopes listés dans le fichier
            Try
                j = Math.Max(0, CInt(mytab(1)) - 1)      'stocke le microscope par defaut 
            Catch ex As Exception

            End Try

            'recupération des informations sur la microscope
            ReDim liste_microscope(0 To i - 1)

            ' The array is resized to exactly i entries, so i must match the number of microscope
            ' blocks that follow; a count of 0 gives an empty array and the loop does not run.
            For t = 0 To i - 1
                ' The first ReadLine of each block skips a line, and the second is kept whole as
                ' the name, so names may contain spaces, unlike the fields that are split below.
                myline = The_File.ReadLine
                myline = The_File.ReadLine
                liste_microscope(t).Nom = myline

                myline = The_File.ReadLine
                liste_microscope(t).Camera_type = myline

                myline = The_File.ReadLine
                mytab = myline.Split(New [Char]() {" "},
                                         StringSplitOptions.RemoveEmptyEntries)
                liste_microscope(t).Connection_type = mytab(0)

                myline = The_File.ReadLine
                mytab = myline.Split(New [Char]() {" "},
                                         StringSplitOptions.RemoveEmptyEntries)
                ' Nb_Objectifs and the objective fields below receive string tokens and rely on
                ' implicit numeric conversion, so a non-numeric token throws.
                liste_microscope(t).Nb_Objectifs = mytab(0)
                ' The objectives array is sized from the count just read, so exactly that many
                ' four-line objective groups must follow.
                ReDim liste_microscope(t).Les_objectifs(0 To liste_microscope(t).Nb_Objectifs - 1)   'declare les objectifs du microscope

                'recupere les infos des objectifs
                For r = 0 To liste_microscope(t).Nb_Objectifs - 1

                    myline = The_File.ReadLine
                    mytab = myline.Split(New [Char]() {" "},
                                         StringSplitOptions.RemoveEmptyEntries)
                    liste_microscope(t).Les_objectifs(r).Texte = mytab(0)

                    myline = The_File.ReadLine
                    mytab = myline.Split(New [Char]() {" "},
                                         StringSplitOptions.RemoveEmptyEntries)
                    liste_microscope(t).Les_objectifs(r).Grandissement = mytab(0)

                    myline = The_File.ReadLine
                    mytab = myline.Split(New [Char]() {" "},
                                         StringSplitOptions.RemoveEmptyEntries)
                    liste_microscope(t).Les_objectifs(r).Taille_Pixel_X = mytab(0)

                    myline = The_File.ReadLine
                    mytab = myline.Split(New [Char]() {" "},
                                         StringSplitOptions.RemoveEmptyEntries)
                    liste_microscope(t).Les_objectifs(r).Taille_Pixel_Y = mytab(0)
                Next
            Next t

            End Using
        Else
            ' When the INI file is absent, two built-in microscopes with 4 and 6 objectives are
            ' used instead.
            i = 2
            ReDim liste_microscope(0 To i - 1)

            liste_microscope(0).Nom = "Olympus GX53"
            liste_microscope(0).Camera_type = "CCD USB"
            liste_microscope(0).Connection_type = "USB"
            liste_microscope(0).Nb_Objectifs = 4
            ReDim liste_microscope(0).Les_objectifs(0 To liste_microscope(0).Nb_Objectifs - 1)

            liste_microscope(0).Les_objectifs(0).Texte = "X5"
            liste_microscope(0).Les_objectifs(0).Grandissement = 50
            ' Pixel size shrinks as magnification grows: 5 at 50, 2.5 at 100, 1.25 at 200 and 0.5
            ' at 500.
            liste_microscope(0).Les_objectifs(0).Taille_Pixel_X = 5
            liste_microscope(0).Les_objectifs(0).Taille_Pixel_Y = 5

            liste_microscope(0).Les_objectifs(1).Texte = "X10"
            liste_microscope(0).Les_objectifs(1).Grandissement = 100
            liste_microscope(0).Les_objectifs(1).Taille_Pixel_X = 2.5
            liste_microscope(0).Les_objectifs(1).Taille_Pixel_Y = 2.5

            liste_microscope(0).Les_objectifs(2).Texte = "X20"
            liste_microscope(0).Les_objectifs(2).Grandissement = 200
            liste_microscope(0).Les_objectifs(2).Taille_Pixel_X = 1.25
            liste_microscope(0).Les_objectifs(2).Taille_Pixel_Y = 1.25

            liste_microscope(0).Les_objectifs(3).Texte = "X50"
            liste_microscope(0).Les_objectifs(3).Grandissement = 500
            liste_microscope(0).Les_objectifs(3).Taille_Pixel_X = 0.5
            liste_microscope(0).Les_objectifs(3).Taille_Pixel_Y = 0.5


            liste_microscope(1).Nom = "Reichert"
            liste_microscope(1).Camera_type = "CCD USB"
            liste_microscope(1).Connection_type = "USB"
            liste_microscope(1).Nb_Objectifs = 6
            ReDim liste_microscope(1).Les_objectifs(0 To liste_microscope(1).Nb_Objectifs - 1)

            liste_microscope(1).Les_objectifs(0).Texte = "X2.5"
            liste_microscope(1).Les_objectifs(0).Grandissement = 50
            liste_microscope(1).Les_objectifs(0).Taille_Pixel_X = 5
            liste_microscope(1).Les_objectifs(0).Taille_Pixel_Y = 5

            liste_microscope(1).Les_objectifs(1).Texte = "X5"
            liste_microscope(1).Les_objectifs(1).Grandissement = 50
            liste_microscope(1).Les_objectifs(1).Taille_Pixel_X = 5
            liste_microscope(1).Les_objectifs(1).Taille_Pixel_Y = 5

            liste_microscope(1).Les_objectifs(2).Texte = "X10"
            liste_microscope(1).Les_objectifs(2).Grandissement = 100
            liste_microscope(1).Les_objectifs(2).Taille_Pixel_X = 2.4
            liste_microscope(1).Les_objectifs(2).Taille_Pixel_Y = 2.4

            liste_microscope(1).Les_objectifs(3).Texte = "X20"
            liste_microscope(1).Les_objectifs(3).Grandissement = 200
            liste_microscope(1).Les_objectifs(3).Taille_Pixel_X = 1.26
            liste_microscope(1).Les_objectifs(3).Taille_Pixel_Y = 1.26

            liste_microscope(1).Les_objectifs(4).Texte = "X50"
            liste_microscope(1).Les_objectifs(4).Grandissement = 500
            liste_microscope(1).Les_objectifs(4).Taille_Pixel_X = 0.51
            liste_microscope(1).Les_objectifs(4).Taille_Pixel_Y = 0.51

            liste_microscope(1).Les_objectifs(5).Texte = "X100"
            liste_microscope(1).Les_objectifs(5).Grandissement = 1000
            liste_microscope(1).Les_objectifs(5).Taille_Pixel_X = 0.26
            liste_microscope(1).Les_objectifs(5).Taille_Pixel_Y = 0.26

        End If
    End Sub
    ''' <summary>
    ''' fonction de decoupage de l'image
    ''' </summary>
    Private Sub Crop()
        ' Crop replaces image_actuelle with the filter's new bitmap and appends a marker to the
        ' status text, so repeated crops work on the already cropped image and pile up in the
        ' status bar.
        Dim pic1 As Bitmap = image_actuelle
        ' System.Drawing.Rectangle takes x, y, width and height, so the defaults 50, 50, 1292 and
        ' 940 keep x 50 to 1341 and y 50 to 989; CInt rounds the NUD values to integers.
        Dim f As New Accord.Imaging.Filters.Crop(New System.Drawing.Rectangle(CInt(Me.NUDX1.Value), CInt(Me.NUDY1.Value), CInt(Me.NUDX2.Value), CInt(Me.NUDY2.Value)))
        image_actuelle = f.Apply(pic1)
        redraw(image_actuelle)
        'gere l'affichage dans le status bar
        ToolStripStatusPhase.Text += "Crop - "


    End Sub


    ''' <summary>
    ''' The image comparison panels are disabled whatever Etat_Panel is, so passing True enables
    ''' every listed panel except those two.
    ''' </summary>
    Private Sub Enable_Panels(ByRef Etat_Panel As Boolean)
        'activation ou desactivation des panels
        Panel_Binning.Enabled = Etat_Panel
        Panel_Crop.Enabled = Etat_Panel
        Panel_Filtres.Enabled = Etat_Panel
        Panel_Seuillage.Enabled = Etat_Panel
        Panel_Morphologie.Enabled = Etat_Panel
        Panel_Maths.Enabled = Etat_Panel
        Panel_Images_Comparaison.Enabled = False
        Panel_Interceptes.Enabled = Etat_Panel
        Panel_Planimetrie.Enabled = Etat_Panel


        Panel_Results_Image_Compare.Enabled = False
        Panel_Results_Intercepts.Enabled = Etat_Panel
        Panel_Results_Planimetrie.Enabled = Etat_Panel

        Panel_Durete.Enabled = Etat_Panel

    End Sub

    Private Sub Btn_Crop_Click_1(sender As Object, e As EventArgs) Handles Btn_Crop.Click
        Crop()
    End Sub

    Private Sub Eval_Young_Click(sender As Object, e As EventArgs)

    End Sub

End Class
