' Sets up the optical microscope form when it loads and reads the microscope settings. On load,
' init either restores the author, sample, first image and its pixel calibration from a project
' that is already open, or creates an empty project with default sizes and disables the processing
' panels. Read_Microscope_ini then fills the microscope list from a settings file, or from two
' built-in microscopes when the file is absent, and init reselects the project's own microscope
' afterwards. The form then lists video devices, fills the filter kernels, shows the acquisition
' tab and tries to start the camera. Crop cuts the current image to the rectangle typed in the
' four crop boxes.
Imports Accord.Imaging
Imports Accord.Imaging.Filters
Imports System.Drawing
Imports Accord.Math
Imports System.IO
Imports Microsoft.Win32.SafeHandles
Imports Accord.Imaging.Converters
Imports Accord.Math.Geometry
Imports Accord.Statistics
Imports Accord.Statistics.Models.Regression
Imports Accord.Statistics.Models.Regression.Linear
Imports Accord.Statistics.Distributions.Fitting
Imports Flee.PublicTypes
Partial Public Class Microscope_Optique
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' init runs first because it creates lo_OPTI when none exists and fills the microscope list;
    ''' the camera is started last, once the acquisition tab is selected.
    ''' </summary>
    Private Sub Microscope_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        init()
        EnumerateVideoDevices()
        Rempli_Kernel_Filtres()
        Tab_Control_OPTI.SelectTab(TAB_Acqui)
        color_bouton_menu(FlowLayoutPanel10, 0)
        ' If starting the camera throws, the live player is hidden and the still picture box is
        ' shown instead, so the form still opens without a working camera.
        Try
            PictureBox1.Visible = False
            VideoSourcePlayer1.Visible = True
            CameraStart()
        Catch ex As Exception
            PictureBox1.Visible = True
            VideoSourcePlayer1.Visible = False
        End Try

    End Sub

    ''' <summary>
    ''' Resets the view and results, then takes its data from lo_OPTI when a project was loaded or
    ''' from defaults otherwise; it ends by reading the microscope settings and selecting the
    ''' project's microscope.
    ''' </summary>
    Private Sub init()

        Dim nom_microscope As String = Nothing

        Histogram1.Visible = False
        'binning
        Binning_X = 1
        Binning_Y = 1
        ratio = 1
        ledecY = 0
        'Crop
        NUDX1.Value = 50
        NUDY1.Value = 50
        NUDX2.Value = 1292
        NUDY2.Value = 940

        ' A flat-button tab strip with a fixed 1-pixel item height hides the tab headers, so pages
        ' are switched from code, as the load handler does with SelectTab.
        Tab_Control_OPTI.Appearance = TabAppearance.FlatButtons
        Tab_Control_OPTI.ItemSize = New Size(0, 1)
        Tab_Control_OPTI.SizeMode = TabSizeMode.Fixed

        Btn_menu_Acquisition.ForeColor = Color.GreenYellow

        PictureBox1.Size = Panel_Image.Size
        PictureBox1.Location = New Point(0, 0)

        'ramené la couleur des panels à une valeur en dur...
        Panel_Maps.BackColor = Color.FromArgb(255, 38, 46, 54)
        VideoSourcePlayer1.Location = New Point(0, 0)

        ' Only the acquisition page shows the live video player; every other page shows the still
        ' image box in the same place.
        If Me.Tab_Control_OPTI.SelectedTab.Name = "TAB_Acqui" Then
            PictureBox1.Visible = False
            VideoSourcePlayer1.Visible = True
        Else
            PictureBox1.Visible = True
            VideoSourcePlayer1.Visible = False
        End If
        VideoSourcePlayer1.BorderColor = Color.FromArgb(255, 38, 46, 54)

        If lo_OPTI IsNot Nothing Then 'une structure lo_OPTI a été créée lors du chargement du fichier .torvatro

            TB_User_Name.Text = lo_OPTI.Nom_Auteur
            TB_Company.Text = lo_OPTI.Compagny
            TB_SampleName.Text = lo_OPTI.Nom_Echantillon
            nom_microscope = lo_OPTI.Microscope.Nom
            If lo_OPTI.Les_Images IsNot Nothing Then
                ' Reopening a project always starts on its first image, and the list view
                ' selection below uses the same index.
                lo_OPTI.Current_Image = 0
                With lo_OPTI.Les_Images(lo_OPTI.Current_Image)
                    NbPiX_X = .Nbpix_X
                    NbPix_Y = .Nbpix_Y
                    StepX = .Objectif.Taille_Pixel_X
                    StepY = .Objectif.Taille_Pixel_Y
                    ' Each intercept result is flagged as not computed for the displayed image.
                    .Intercepts_Heyn.Calcul_fait = False
                    .Intercepts_Hillard.Calcul_fait = False
                    .Intercepts_Abrams.Calcul_fait = False
                    .Intercepts_Heyn_Abrams.Calcul_fait = False
                    .Intercepts_Snyder_0.Calcul_fait = False
                    .Intercepts_Snyder_45.Calcul_fait = False
                    .Intercepts_Snyder_90.Calcul_fait = False
                    .Intercepts_Snyder_135.Calcul_fait = False
                End With

                ' The list view is rebuilt before an item is selected, so its item index must
                ' match the image index in Les_Images.
                CreateMyListView()
                Me.ListView1.Items(lo_OPTI.Current_Image).Selected = True

                With lo_OPTI.Les_Images(lo_OPTI.Current_Image)
                    ' ArrayToImage turns the stored pixel array L_Image, of Nbpix_X by Nbpix_Y
                    ' pixels, into the bitmap written to image_actuelle.
                    Dim que_pour_voir = New Accord.Imaging.Converters.ArrayToImage(.Nbpix_X, .Nbpix_Y)
                    que_pour_voir.Convert(.L_Image, image_actuelle)
                End With

                ' image_origine keeps the reference to the image as loaded, before any processing
                ' step replaces image_actuelle.
                image_origine = image_actuelle
                ' A failure while drawing is swallowed, which also leaves the status bar without
                ' the image comment.
                Try
                    redraw(image_actuelle)
                    ToolStripStatusPhase.Text = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Commentaire
                Catch ex As Exception

                End Try

            End If
        Else 'si pas ouvert via TORVATRO, le micro doit etre cree "from scratch"
            ' Without a project, a blank one is created with a 1000 by 800 pixel frame and a step
            ' of 1 in both directions.
            lo_OPTI = New OPTI

            NbPiX_X = 1000
            NbPix_Y = 800
            StepX = 1.0
            StepY = 1.0

            ' The author and company come from the dongle user when flag_dongle is set, and from
            ' the stored user name and origin otherwise.
            If flag_dongle Then
                TB_User_Name.Text = usernamedongle.prenom & " " & usernamedongle.nom
                TB_Company.Text = usernamedongle.compagny
            Else
                TB_User_Name.Text = NomUTILISATEUR & " " & NomUTILISATEUR2
                TB_Company.Text = user_from
            End If

            'on disabled les options et comparaison tant que l'utilisateur n'a pas selectionne "aucune image"

            Enable_Panels(False)

        End If
        '-------------------------------------------------------
        '--- Onglet intercept
        ChKB_Intercepts_Snyder_135.Enabled = False
        ChKB_Intercepts_Snyder_Hori.Enabled = False
        ChKB_Intercepts_Snyder_Verti.Enabled = False
        ChKB_Intercepts_Snyder_45.Enabled = False
        NUD_Intercepts_Snyder_Nb_ligne.Enabled = False
        ChKB_Intercepts_Manuel.Checked = False
        Intercep_Manuel = False
        '-------------------------------------------------------
        ChkB_Microscope_Same.Checked = True
        NUD_Microscope_Pix_Size_Y.Enabled = False

        If datafilefull_TORVATRO IsNot Nothing Then Me.Text = " - Optical Microscopy - " & datafilefull_TORVATRO Else Me.Text = " - Optical Microscopy - "

        ' Every planimetry and surface result label is reset to "-" until a new measurement fills
        ' it.
        Lbl_Planimetrie_Selected_Area.Text = "-"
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

        Read_Microscope_ini()
        ' This must follow Read_Microscope_ini, which fills CB_Microscope; a name missing from the
        ' list leaves the selection made from the settings file.
        If nom_microscope IsNot Nothing AndAlso CB_Microscope.Items.Contains(nom_microscope) Then CB_Microscope.SelectedItem = nom_microscope

    End Sub

    ''' <summary>
    ''' The settings file has a header line, then a line with the microscope count and an optional
    ''' 1-based active index. Each microscope takes one skipped line, a name, a camera type, a
    ''' connection type and an objective count, followed by four lines per objective: label,
    ''' magnification, pixel size X and pixel size Y. Only the first space-separated word of a
    ''' numeric line is used.
    ''' </summary>
    Private Sub Read_Microscope_ini()

        Dim i As Integer
        Dim Type_Objectif_ini As String
        Dim Lignes() As String
        Dim nb_microscope As Integer
        Dim ligneactive As Integer

        ligneactive = 0

        If Directory___Check_if_File_Exist(mypath & "\INI_FILE_TORVATRO_Optical_Microscope.ini") Then
            Dim monreadmicroscope As New StreamReader(mypath & "\INI_FILE_TORVATRO_Optical_Microscope.ini")
            ' The Finally closes the reader even when a line fails to parse; the error then passes
            ' on to the caller.
            Try

            Type_Objectif_ini = monreadmicroscope.ReadLine
            Type_Objectif_ini = monreadmicroscope.ReadLine
            Lignes = Type_Objectif_ini.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            nb_microscope = Lignes(0)

            Try
                ' For a line "3 2", three microscopes are read and index 1 is selected; the index
                ' is clamped to 0..nb_microscope-1, and a missing second word leaves it at 0.
                ligneactive = Math.Max(0, CInt(Lignes(1)) - 1)
                If ligneactive > nb_microscope - 1 Then ligneactive = nb_microscope - 1
            Catch ex As Exception

            End Try

            ' Each pass re-dimensions the list, so microscopes from an earlier call are replaced.
            ReDim liste_microscope(nb_microscope - 1)

            For i = 0 To nb_microscope - 1

                ' The first line read here is skipped as a separator before the name.
                Type_Objectif_ini = monreadmicroscope.ReadLine
                Type_Objectif_ini = monreadmicroscope.ReadLine
                liste_microscope(i).Nom = Type_Objectif_ini
                Type_Objectif_ini = monreadmicroscope.ReadLine
                liste_microscope(i).Camera_type = Type_Objectif_ini
                Type_Objectif_ini = monreadmicroscope.ReadLine
                Lignes = Type_Objectif_ini.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                liste_microscope(i).Connection_type = Lignes(0)
                Type_Objectif_ini = monreadmicroscope.ReadLine
                Lignes = Type_Objectif_ini.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                liste_microscope(i).Nb_Objectifs = Lignes(0)

                ReDim liste_microscope(i).Les_objectifs(liste_microscope(i).Nb_Objectifs - 1)
                Dim j As Integer
                For j = 0 To liste_microscope(i).Nb_Objectifs - 1

                    Type_Objectif_ini = monreadmicroscope.ReadLine
                    Lignes = Type_Objectif_ini.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    liste_microscope(i).Les_objectifs(j).Texte = Lignes(0)

                    Type_Objectif_ini = monreadmicroscope.ReadLine
                    Lignes = Type_Objectif_ini.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    liste_microscope(i).Les_objectifs(j).Grandissement = Lignes(0)

                    Type_Objectif_ini = monreadmicroscope.ReadLine
                    Lignes = Type_Objectif_ini.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    liste_microscope(i).Les_objectifs(j).Taille_Pixel_X = Lignes(0)

                    Type_Objectif_ini = monreadmicroscope.ReadLine
                    Lignes = Type_Objectif_ini.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    liste_microscope(i).Les_objectifs(j).Taille_Pixel_Y = Lignes(0)

                Next j

            Next i

            Finally
                monreadmicroscope.Close()
            End Try

            ' The combo box items follow the order of liste_microscope, so SelectedIndex matches
            ' the array index.
            For i = 0 To nb_microscope - 1
                CB_Microscope.Items.Add(liste_microscope(i).Nom)
            Next
            CB_Microscope.SelectedIndex = ligneactive

        Else
            'construction par default d'un fichier INI
            nb_microscope = 2
            ' Without a settings file, two microscopes are built in code and the first one is
            ' selected.
            ReDim liste_microscope(nb_microscope - 1)

            liste_microscope(0).Nom = "Olympus GX53"
            liste_microscope(0).Camera_type = "CCD USB"
            liste_microscope(0).Connection_type = "USB"
            liste_microscope(0).Nb_Objectifs = 4
            ReDim liste_microscope(0).Les_objectifs(liste_microscope(0).Nb_Objectifs - 1)
            liste_microscope(0).Les_objectifs(0).Texte = "X5"
            liste_microscope(0).Les_objectifs(0).Grandissement = 50
            ' Pixel size scales inversely with magnification: X5 gives 5 and X10 gives 2.5, half
            ' as much.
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
            ReDim liste_microscope(1).Les_objectifs(liste_microscope(1).Nb_Objectifs - 1)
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

            For i = 0 To nb_microscope - 1
                CB_Microscope.Items.Add(liste_microscope(i).Nom)
            Next
            CB_Microscope.SelectedIndex = 0

        End If

    End Sub

    ''' <summary>
    ''' Cuts image_actuelle with the Accord Crop filter and redraws the result; each call crops the
    ''' already processed image, not image_origine.
    ''' </summary>
    Private Sub Crop()

        Dim monimage As Bitmap
        monimage = image_actuelle

        'rectangle pour la découpe
        Dim monRect As New Rectangle(Convert.ToInt32(NUDX1.Value), Convert.ToInt32(NUDY1.Value), Convert.ToInt32(NUDX2.Value), Convert.ToInt32(NUDY2.Value))

        Dim cropping As New Accord.Imaging.Filters.Crop(monRect)
        ' Apply returns a new bitmap, which then replaces the current image.
        image_actuelle = cropping.Apply(monimage)

        redraw(image_actuelle)

        ' The status text accumulates the processing steps applied, each followed by " - ".
        ToolStripStatusPhase.Text += "Crop - "

    End Sub

    ''' <summary>
    ''' Turns every processing and result panel on or off together, except the two image comparison
    ''' panels, which are always disabled here.
    ''' </summary>
    Private Sub Enable_Panels(ByRef Etat_Panel As Boolean)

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

    Private Sub Eval_Young_Click(sender As Object, e As EventArgs) Handles Eval_Young.Click


    End Sub

End Class
