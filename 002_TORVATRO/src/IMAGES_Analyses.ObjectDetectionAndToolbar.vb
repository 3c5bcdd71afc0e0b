' Handles the optical-microscopy form's file, display and measurement actions: it opens and saves
' a .opti.torvatro record held in lo_OPTI, rebuilds its first image as a bitmap and shows images
' scaled into PictureBox1, with zoom, grid, scale-bar and superimposed-image options. The open
' handler fills lo_OPTI, image_origine and image_actuelle, which the zoom, redraw, update and
' detection code then read. redraw sets divideBy from the image-to-box ratio, and blob detection
' divides image coordinates by it so its outlines land over the displayed picture. Detection
' writes measured indentation sizes into NUD_Lg_Durete_X, which the hardness routine reads to
' compute Brinell, Vickers or Knoop values. A chain-tracing routine and two numbering helpers work
' on lo_OPTI's data.
Imports Accord.Imaging
Imports Accord.Imaging.Converters
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Math

Partial Public Class IMAGES_Analyses
    Inherits System.Windows.Forms.Form

#Region ""

    ''' <summary>
    ''' The manual threshold box only matters when Otsu's method is not chosen, since Otsu derives
    ''' the binarisation threshold from the image itself, so the box is disabled while the Otsu
    ''' button is checked and enabled otherwise.
    ''' </summary>
    Private Sub RdB_Seuillage_Otsu_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Seuillage_Otsu.CheckedChanged
        If RdB_Seuillage_Otsu.Checked = True Then
            NUD_Binarisation_Threshold.Enabled = False
        Else
            NUD_Binarisation_Threshold.Enabled = True
        End If
    End Sub

    Private Sub Btn_Store_Image_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Store_Image.Click
        ' Keeps a reference to the bitmap currently in the background, which is the scaled display
        ' copy that redraw builds, not the full-resolution image_actuelle.
        Image_Stored = PictureBox1.BackgroundImage
    End Sub

#End Region

#Region "MENU Sauvegarde"

    '------------------------MENU SAUVEGARDE--------------------------------------------

    Private Sub btn_save_Click(sender As System.Object, e As System.EventArgs) Handles btn_save.Click
        ' Saves the whole lo_OPTI record in its binary format under the chosen name; the dialog
        ' starts in the folder and base name remembered by the open handler, and cancelling leaves
        ' the record and the window title unchanged.
        SaveFileDialogMicroscope.Filter = "TORVATRO files (*.torvatro)|*.torvatro"
        SaveFileDialogMicroscope.InitialDirectory = DirName_TORVATRO
        SaveFileDialogMicroscope.FileName = FileSansExt + ".opti.torvatro"
        Dim result As DialogResult = SaveFileDialogMicroscope.ShowDialog
        If result = DialogResult.OK Then
            lo_OPTI.Write_bin(SaveFileDialogMicroscope.FileName)
            Me.Text = " - Optical Microscopy - " & SaveFileDialogMicroscope.FileName
        End If
    End Sub

#End Region

#Region "Evènements Panel MICROSCOPE"

    '<Evènements du panel Image_________________________________________________________
    Private Sub btn_open_Click_1(sender As System.Object, e As System.EventArgs) Handles btn_open.Click
        ' Loading replaces lo_OPTI with a fresh record before reading, so the previous record is
        ' dropped even when the new file holds no images; the path fields set next are kept for
        ' later save dialogs.
        OpenFileDialogMicroscope.Title = "Open *.opti.torvatro files"
        OpenFileDialogMicroscope.Filter = "image files *.opti.torvatro|*.opti.torvatro"
        Dim result As DialogResult = OpenFileDialogMicroscope.ShowDialog
        If result = Windows.Forms.DialogResult.OK Then
            If OpenFileDialogMicroscope.FileName <> String.Empty Then
                lo_OPTI = New OPTI
                lo_OPTI.read_bin_file(OpenFileDialogMicroscope.FileName)
                DirName_TORVATRO = Path.GetDirectoryName(OpenFileDialogMicroscope.FileName)
                datafilefull_TORVATRO = Path.GetFullPath(OpenFileDialogMicroscope.FileName)
                ' Takes the last four characters of the full path, "torvatro" for a *.opti.torvatro file.
                FileExtension_TORVATRO = Mid(datafilefull_TORVATRO, Len(datafilefull_TORVATRO) - 3, 4)
                ' GetFileNameWithoutExtension strips only the final extension, so
                ' sample.opti.torvatro gives sample.opti.
                FileSansExt = Path.GetFileNameWithoutExtension(OpenFileDialogMicroscope.FileName)
                '$$----------------affichage dans le PICTUREBOX-----------------------------------------------------------
                If lo_OPTI.Les_Images.Count > 0 Then
                    '---------on affiche la première-----------------------------------------------------------------------
                    lo_OPTI.Current_Image = 0
                    ' The first stored image is rebuilt as a 32-bit ARGB bitmap; ArrayToImage maps
                    ' the record's values from the Min_Val to Max_Val range onto display
                    ' intensities, with Min_Val shown darkest and Max_Val brightest.
                    image_origine = New Bitmap(lo_OPTI.Les_Images(0).Nbpix_X, lo_OPTI.Les_Images(0).Nbpix_Y,
                                               Imaging.PixelFormat.Format32bppArgb)
                    Dim converter2 As New ArrayToImage(lo_OPTI.Les_Images(0).Nbpix_X, lo_OPTI.Les_Images(0).Nbpix_Y)
                    converter2.Max = lo_OPTI.Les_Images(0).Max_Val
                    converter2.Min = lo_OPTI.Les_Images(0).Min_Val
                    converter2.Convert(lo_OPTI.Les_Images(0).L_Image, image_origine)
                    ' image_actuelle and image_origine now refer to the same Bitmap object, so
                    ' anything drawn into one appears in the other until one of them is
                    ' reassigned.
                    image_actuelle = image_origine
                    redraw(image_actuelle)

                    ' NbPiX_X and NbPix_Y take the full image size, not the scaled size that
                    ' redraw put on screen.
                    NbPiX_X = (image_actuelle).Width
                    NbPix_Y = (image_actuelle).Height

                    ToolStripStatusPhase.Text = "Original "

                    '----------------Informations importantes-----------------------------------------------------------
                    TB_User_Name.Text = lo_OPTI.Nom_Auteur
                    TB_Company.Text = lo_OPTI.Compagny
                    TB_SampleName.Text = lo_OPTI.Nom_Echantillon

                    ' Both analysis preview boxes are hidden on each load; Btn_Analyse_Image_Type
                    ' shows them again.
                    PictBox_Image_Micro.Visible = False
                    PictBox_Image_Type.Visible = False
                    '----------------Affichage de la listview---------------------------------------------------------
                    CreateMyListView()
                    ' Selects the list row with index Current_Image, which is 0 here;
                    ' Enable_Panels(True) is only reached when the file held at least one image.
                    ListView1.Items(lo_OPTI.Current_Image).Selected = True
                    Call Enable_Panels(True)
                    Me.Text = " - Optical Microscopy - " & OpenFileDialogMicroscope.FileName
                End If
            End If
        End If
    End Sub

#End Region

#Region "analyse des données"

    '--------------------------Fin du module de visualisation et de mesures automatiques
    '---------------------------------------------------------------------------------------------------------------------
    Private Function Trouve_Identite_mere() As Integer
        ' Returns the smallest positive integer that no image uses as Identite_mere: ii starts at
        ' 0, and each pass increments it and scans every image, looping again while a match is
        ' found. With mother ids 1, 2 and 4 the passes test 1, 2 and 3 and return 3; an empty
        ' image list returns 1.
        Dim ii As Integer
        Dim Est_ok As Boolean
        Est_ok = True
        Do While Est_ok = True
            ii = ii + 1
            Est_ok = False
            For Each jj In lo_OPTI.Les_Images
                If ii = jj.Identite_mere Then Est_ok = True
            Next
        Loop
        Return ii
    End Function

    ''' <summary>
    ''' Counts the images whose Identite_mere equals that of image I_image, the image itself
    ''' included, and returns one more than that count, so three images sharing mother id 2 give 4.
    ''' I_image is ByRef but is not changed; an index outside Les_Images throws.
    ''' </summary>
    Private Function Trouve_Identite_fille(ByRef I_image As Integer) As Integer
        Dim Jj As Integer
        Dim Uu As Integer
        Uu = lo_OPTI.Les_Images(I_image).Identite_mere
        For Each ll In lo_OPTI.Les_Images
            If ll.Identite_mere = Uu Then Jj = Jj + 1
        Next
        Return Jj + 1
    End Function

    Private Sub objetdetection(limage As Bitmap)
    End Sub

    ''' <summary>
    ''' Traces a connected chain of dark pixels (values below 0.5) in the row-major array Tablo of
    ''' NbpixX by NbpixY values, starting on row Y0, and replaces Tablo with a map of the same size
    ''' that holds 1 on each traced pixel and 0 elsewhere. Tablf records the visited pixels so no
    ''' pixel is stepped on twice, which is what lets the walk end.
    ''' </summary>
    Private Sub Suivre_Joint_Grain(ByRef Tablo() As Double, ByRef NbpixX As Integer, ByRef NbpixY As Integer, ByRef X0 As Integer, ByRef Y0 As Integer)
        Dim Ti As Integer
        Dim Tablf() As Double
        ' Tablf is sized from the two dimensions while the bounds below are checked against npt,
        ' the length of Tablo; the two agree only when Tablo holds exactly NbpixX * NbpixY values.
        ReDim Tablf(NbpixX * NbpixY - 1)
        Dim npt As Integer
        Dim kk As Integer
        npt = Tablo.Length
        Dim Lx(1000) As Integer
        Dim Ly(1000) As Integer
        'ETAPE 1 : DETERMINATION DU POINT DE DEPART---------------------------------------------------------------
        Ti = X0
        ' Moves right along row Y0 to the first pixel at or below 0.5; that pixel is where the
        ' trace starts. A row with none there gives an empty map.
        While (Ti < NbpixX AndAlso Tablo(Y0 * NbpixX + Ti) > 0.5)
            Ti += 1
        End While
        If Ti >= NbpixX Then
            Tablo = Tablf.Clone
            Exit Sub
        End If
        ' Example: with X0 = 0 and row Y0 reading 0.9, 0.8, 0.2, the scan stops at Ti = 2, which
        ' becomes the first traced pixel.
        Dim x_start As Integer = Ti
        Dim y_start As Integer = Y0
        Tablf((y_start * NbpixX + x_start)) = 1
        'ETAPE 2 : CONSTRUCTION DU TABLEAU DE CONTOUR----------------------------------------------------
        Dim YTI As Integer = Y0
        Dim x_p As Integer = x_start
        Dim y_p As Integer = y_start
        Dim Not_Ok As Boolean = True
        Dim Before_Start As Boolean = True
        Dim N_Tablo As Integer
        ' Each pass moves to the first unvisited dark neighbour, tried clockwise from the right:
        ' right, down-right, down, down-left, left, up-left, up, up-right. Only the first match is
        ' taken, so the walk favours rightward and downward steps.
        Do While Not_Ok = True
            Ti = x_p
            YTI = y_p
            Not_Ok = False
            'suivant quel voisin est à zéro'-----------------------------
            N_Tablo = YTI * NbpixX + Ti + 1
            ' Forward neighbours are guarded by index < npt and backward ones by index >= 0, so no
            ' index past either end of the array is read.
            If N_Tablo < npt AndAlso (Tablo(N_Tablo) < 0.5 And Tablf(N_Tablo) = 0) Then
                Tablf(N_Tablo) = 1
                Not_Ok = True
                y_p = YTI
                x_p = Ti + 1
            Else
                N_Tablo = YTI * NbpixX + Ti + NbpixX + 1
                If N_Tablo < npt AndAlso (Tablo(N_Tablo) < 0.5 And Tablf(N_Tablo) = 0) Then
                    Tablf(N_Tablo) = 1
                    Not_Ok = True
                    y_p = YTI + 1
                    x_p = Ti + 1
                Else
                    N_Tablo = YTI * NbpixX + Ti + NbpixX
                    If N_Tablo < npt AndAlso (Tablo(N_Tablo) < 0.5 And Tablf(N_Tablo) = 0) Then
                        Tablf(N_Tablo) = 1
                        Not_Ok = True
                        y_p = YTI + 1
                        x_p = Ti
                    Else
                        N_Tablo = YTI * NbpixX + Ti + NbpixX - 1
                        If N_Tablo < npt AndAlso (Tablo(N_Tablo) < 0.5 And Tablf(N_Tablo) = 0) Then
                            Tablf(N_Tablo) = 1
                            Not_Ok = True
                            y_p = YTI + 1
                            x_p = Ti - 1
                        Else
                            N_Tablo = YTI * NbpixX + Ti - 1
                            If N_Tablo >= 0 AndAlso (Tablo(N_Tablo) < 0.5 And Tablf(N_Tablo) = 0) Then
                                Tablf(N_Tablo) = 1
                                Not_Ok = True
                                y_p = YTI
                                x_p = Ti - 1

                            Else
                                N_Tablo = YTI * NbpixX + Ti - NbpixX - 1
                                If N_Tablo >= 0 AndAlso (Tablo(N_Tablo) < 0.5 And Tablf(N_Tablo) = 0) Then
                                    Tablf(N_Tablo) = 1
                                    Not_Ok = True
                                    y_p = YTI - 1
                                    x_p = Ti - 1
                                Else
                                    N_Tablo = YTI * NbpixX + Ti - NbpixX
                                    If N_Tablo >= 0 AndAlso (Tablo(N_Tablo) < 0.5 And Tablf(N_Tablo) = 0) Then
                                        Tablf(N_Tablo) = 1
                                        Not_Ok = True
                                        y_p = YTI - 1
                                        x_p = Ti
                                    Else
                                        N_Tablo = YTI * NbpixX + Ti - NbpixX + 1
                                        If N_Tablo >= 0 AndAlso (Tablo(N_Tablo) < 0.5 And Tablf(N_Tablo) = 0) Then
                                            Tablf(N_Tablo) = 1
                                            Not_Ok = True
                                            y_p = YTI - 1
                                            x_p = Ti + 1
                                        Else
                                            ' When no neighbour is free, the first dead end sends
                                            ' the walk back to the start point so the other branch
                                            ' through it is followed; the second dead end leaves
                                            ' Not_Ok false and ends the loop.
                                            If Not_Ok = False Then
                                                If Before_Start = True Then
                                                    Before_Start = False
                                                    Not_Ok = True
                                                    x_p = x_start
                                                    y_p = y_start
                                                Else
                                                    'on sort'
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' Also ends the walk once the new position's index passes the end of the array.
            If y_p * NbpixX + x_p > npt - 1 Then Not_Ok = False
        Loop
        ' Clone copies the visit map, so the caller's array ends up holding only the traced
        ' pixels.
        Tablo = Tablf.Clone
    End Sub

    ''' <summary>
    ''' Fills both filter lists size by size, each as Light, Medium and Heavy, so index 3 * s + k
    ''' gives size 3, 5 or 7 for s = 0, 1 or 2 and strength k; for example, index 4 is 5x5 Medium.
    ''' Both lists are left disabled with their first entry selected.
    ''' </summary>
    Private Sub Rempli_Kernel_Filtres()
        CmB_Filtering_HighPass.Items.Clear()
        CmB_Filtering_HighPass.Items.Add("HighPass 3x3 Light")
        CmB_Filtering_HighPass.Items.Add("HighPass 3x3 Medium")
        CmB_Filtering_HighPass.Items.Add("HighPass 3x3 Heavy")

        CmB_Filtering_HighPass.Items.Add("HighPass 5x5 Light")
        CmB_Filtering_HighPass.Items.Add("HighPass 5x5 Medium")
        CmB_Filtering_HighPass.Items.Add("HighPass 5x5 Heavy")

        CmB_Filtering_HighPass.Items.Add("HighPass 7x7 Light")
        CmB_Filtering_HighPass.Items.Add("HighPass 7x7 Medium")
        CmB_Filtering_HighPass.Items.Add("HighPass 7x7 Heavy")
        CmB_Filtering_HighPass.SelectedIndex = 0
        CmB_Filtering_HighPass.Enabled = False

        CmB_Filtering_LowPass.Items.Clear()
        CmB_Filtering_LowPass.Items.Add("lowPass 3x3 Light")
        CmB_Filtering_LowPass.Items.Add("lowPass 3x3 Medium")
        CmB_Filtering_LowPass.Items.Add("lowPass 3x3 Heavy")

        CmB_Filtering_LowPass.Items.Add("lowPass 5x5 Light")
        CmB_Filtering_LowPass.Items.Add("lowPass 5x5 Medium")
        CmB_Filtering_LowPass.Items.Add("lowPass 5x5 Heavy")

        CmB_Filtering_LowPass.Items.Add("lowPass 7x7 Light")
        CmB_Filtering_LowPass.Items.Add("lowPass 7x7 Medium")
        CmB_Filtering_LowPass.Items.Add("lowPass 7x7 Heavy")
        CmB_Filtering_LowPass.SelectedIndex = 0

        CmB_Filtering_LowPass.Enabled = False
    End Sub

    ''' <summary>
    ''' Shows the bitmap currently on screen, at display scale, zoomed into the microscope preview
    ''' next to the type preview; the open handler hides both again.
    ''' </summary>
    Private Sub Btn_Analyse_Image_Type_Click(sender As Object, e As EventArgs) Handles Btn_Analyse_Image_Type.Click
        PictBox_Image_Micro.BackgroundImageLayout = ImageLayout.Zoom
        PictBox_Image_Micro.BackgroundImage = PictureBox1.BackgroundImage
        PictBox_Image_Type.BackgroundImageLayout = ImageLayout.Zoom
        PictBox_Image_Micro.Visible = True
        PictBox_Image_Type.Visible = True
    End Sub

    ''' <summary>
    ''' Reads the indentation size from NUD_Lg_Durete_X and the load from NUD_Charge_Durete, then
    ''' writes the result to Hardness and to the label; each of the three method buttons is tested
    ''' in its own If, so every checked method's formula runs.
    ''' </summary>
    Private Sub Calcul_Durete()
        If RdB_Brinell.Checked Then
            Diam_Bille = NUD_Diam_Brinell.Value
            Diam_Durete = NUD_Lg_Durete_X.Value
            ' Brinell is only computed when the indentation diameter lies between 0.24 and 0.6
            ' times the ball diameter, which is 2.4 to 6 for a ball of 10; outside that range the
            ' label gives advice instead and Hardness keeps its previous value.
            If Diam_Durete > 0.6 * Diam_Bille Then
                Lbl_Result_Durete.Text = "Diameter is out of range (too large)," & vbCrLf & " increase the ball diameter or decrease the load."
            Else
                If Diam_Durete < 0.24 * Diam_Bille Then
                    Lbl_Result_Durete.Text = "Diameter is out of range (too small), " & vbCrLf & " decrease the ball diameter or increase the load."
                Else
                    ' Example: ball 10, diameter 4 and load 3000 give sqrt(100 - 16) = 9.165, a
                    ' depth term of 0.835, and 0.204 * 3000 / pi / 10 / 0.835, about 23.3.
                    Hardness = 0.204 * NUD_Charge_Durete.Value / (PI) /
                    Diam_Bille / (Diam_Bille - Sqrt(Diam_Bille * Diam_Bille - Diam_Durete * Diam_Durete))
                    Lbl_Result_Durete.Text = "Hardness: " & Hardness.ToString("#.0") & "HB"
                End If
            End If
        End If
        '-----------------Vickers-----------------
        If RdB_Vickers.Checked Then
            Diam_Durete = NUD_Lg_Durete_X.Value
            ' Example: load 10 and size 0.5 give 0.1891455054 * 10 / 0.25, about 7.6.
            Hardness = 0.1891455054 * NUD_Charge_Durete.Value / (Diam_Durete * Diam_Durete)
            Lbl_Result_Durete.Text = "Hardness: " & Hardness.ToString("#.0") & "HV"
        End If
        '-----------------Knoop-------------------
        Dim k As Single = 0.070279
        If RdB_Knoop.Checked Then
            Diam_Durete = NUD_Lg_Durete_X.Value
            Hardness = 0.102 * NUD_Charge_Durete.Value / k / (Diam_Durete * Diam_Durete)
            Lbl_Result_Durete.Text = "Hardness: " & Hardness.ToString("#.0") & "HK"
        End If
    End Sub

    ''' <summary>
    ''' Finds blobs of indentation size in limage, outlines those matching the chosen method's shape
    ''' directly on PictureBox1 and writes each match's measured size into NUD_Lg_Durete_X, so after
    ''' the loop the box holds the size of the last match.
    ''' </summary>
    Private Sub objetdetectiontest(limage As Bitmap)
        ' lock image to unsafe memory
        Dim bmpData As System.Drawing.Imaging.BitmapData =
        limage.LockBits(New Rectangle(0, 0, limage.Width, limage.Height),
                         System.Drawing.Imaging.ImageLockMode.ReadWrite,
                         limage.PixelFormat)
        Dim imageTest As New Bitmap(limage.Width, limage.Height,
                                     System.Drawing.Imaging.PixelFormat.Format24bppRgb)
        ' Création d'un objet graphique.
        Dim g As Graphics = PictureBox1.CreateGraphics()
        ' The outlines are drawn on the control surface, not into a bitmap, so they are temporary;
        ' Refresh repaints the box first, clearing earlier outlines.
        PictureBox1.Refresh()
        ' step 1 - locating objects
        Dim blob_Counter As New BlobCounter
        ' Ignorer les objets trop petits ou trop gros...
        blob_Counter.FilterBlobs = True
        ' Blobs smaller than the minimum size or larger than the maximum are dropped before any
        ' shape check; one value sets both width and height.
        blob_Counter.MinHeight = CInt(NUD_Durete_mini_size.Value)
        blob_Counter.MinWidth = CInt(NUD_Durete_mini_size.Value)
        blob_Counter.MaxHeight = CInt(NUD_Durete_maxi_size.Value)
        blob_Counter.MaxWidth = CInt(NUD_Durete_maxi_size.Value)
        ' The counter reads the locked pixel data, so the bits stay locked until the blob
        ' information has been collected.
        blob_Counter.ProcessImage(bmpData)
        Dim blobs As Blob() = blob_Counter.GetObjectsInformation()
        ' unlock image
        limage.UnlockBits(bmpData)

        ' step 2 - check objects' type and highlight
        Dim shapeChecker As New Accord.Math.Geometry.SimpleShapeChecker
        Dim Crayon_Jaune As Pen = New Pen(System.Drawing.Color.Yellow, 2)
        Dim Crayon_Rouge As Pen = New Pen(System.Drawing.Color.Red, 2)
        Dim Crayon_Brown As Pen = New Pen(System.Drawing.Color.Brown, 2)
        Dim Crayon_Vert As Pen = New Pen(System.Drawing.Color.Green, 2)
        Dim Crayon_bleu As Pen = New Pen(System.Drawing.Color.Blue, 2)
        Dim Nb_Duretes As Integer
        Dim I As Integer
        ' Each blob's edge points are tested against the shape of every checked method; a match is
        ' outlined with its coordinates divided by divideBy, the image-to-display ratio left by
        ' the last redraw.
        For I = 0 To blobs.Length - 1
            Dim edgePoints As List(Of Accord.IntPoint) = blob_Counter.GetBlobsEdgePoints(blobs(I))
            Dim vertices As List(Of Accord.IntPoint) = Nothing
            ' is circle ?
            Dim center As Accord.Point
            Dim RAYON As Single
            If RdB_Brinell.Checked Then
                If shapeChecker.IsCircle(edgePoints, center, RAYON) Then
                    ' The Brinell size is the diameter of a circle with the blob's area, 2 *
                    ' sqrt(area / pi), times the image's Taille_Pixel_X and divided by 1000;
                    ' 314.16 pixels are 20 pixels across, giving 10 with a pixel size of 500.
                    ' Values below the box's Minimum are raised to it, while a value above its
                    ' Maximum makes the NumericUpDown setter throw.
                    g.DrawEllipse(Crayon_Rouge, CSng((center.X - RAYON) / divideBy),
                    CSng((center.Y - RAYON) / divideBy), CSng(RAYON * 2 / divideBy), CSng(RAYON * 2 / divideBy))
                    '-----------------Brinell-------------------
                    NUD_Lg_Durete_X.Value = Math.Max(NUD_Lg_Durete_X.Minimum, 2 * Sqrt(blobs(I).Area / PI) * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X / 1000)
                    Nb_Duretes = Nb_Duretes + 1
                End If
            End If
            'vickers et knoop
            '-----------------Vickers-------------------
            Dim point_F(-1) As PointF
            If RdB_Vickers.Checked Then
                ' For a square indentation the area is half the diagonal squared, so the diagonal
                ' is sqrt(2 * area); an area of 200 pixels gives 20 pixels before the pixel-size
                ' conversion.
                If shapeChecker.IsQuadrilateral(edgePoints, vertices) Then
                    ' get edge points of the blob
                    ' does it look like a quadrilateral ?
                    ' get details
                    shapeChecker.CheckPolygonSubType(vertices)
                    ' convert quadrilateral's points to absolute coordinates
                    ReDim point_F(vertices.Count - 1)
                    ' Vertex coordinates are divided by divideBy to convert them from image pixels
                    ' to display pixels.
                    For jj = 0 To vertices.Count - 1
                        point_F(jj).X = vertices(jj).X / divideBy
                        point_F(jj).Y = vertices(jj).Y / divideBy
                    Next
                    g.DrawPolygon(Crayon_Rouge, point_F)
                    '-----------------Vickers-------------------
                    NUD_Lg_Durete_X.Value = Math.Max(NUD_Lg_Durete_X.Minimum, Sqrt(2 * blobs(I).Area) * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X / 1000)
                    Nb_Duretes = Nb_Duretes + 1
                End If
            End If
            '-----------------Knoop-------------------
            If RdB_Knoop.Checked Then
                ' The size is the long diagonal L of a rhombus whose short diagonal is a seventh
                ' of it; its area is L squared over 14, so L = sqrt(14 * area), and an area of 350
                ' pixels gives 70 pixels.
                If shapeChecker.IsQuadrilateral(edgePoints, vertices) Then
                    ' get edge points of the blob
                    ' does it look like a quadrilateral ?
                    ' get details
                    shapeChecker.CheckPolygonSubType(vertices)
                    ' convert quadrilateral's points to absolute coordinates
                    ReDim point_F(vertices.Count - 1)
                    For jj = 0 To vertices.Count - 1
                        point_F(jj).X = vertices(jj).X / divideBy
                        point_F(jj).Y = vertices(jj).Y / divideBy
                    Next
                    g.DrawPolygon(Crayon_Rouge, point_F)
                    NUD_Lg_Durete_X.Value = Math.Max(NUD_Lg_Durete_X.Minimum, Sqrt(14 * blobs(I).Area) * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X / 1000)
                    Nb_Duretes = Nb_Duretes + 1
                End If
            End If
        Next
        ' The count covers every blob that matched a checked shape, across all checked methods.
        Lbl_Panel_Image.Text = Nb_Duretes.ToString & " features find in the image."
        Crayon_Jaune.Dispose()
        Crayon_Rouge.Dispose()
        Crayon_bleu.Dispose()
        Crayon_Vert.Dispose()
        Crayon_Brown.Dispose()
    End Sub

#End Region

#Region "buttons"

    Private Sub BraveVo_OPTICAL_SelectedIndexChanged(sender As System.Object, e As System.EventArgs)
        '_____Il faut ajuster la largeur du Tab_control
        If Tab_Control_OPTI.SelectedTab.Name = "TAB_Results" Then
            PictureBox1.Visible = False
            Tab_Control_OPTI.Width = Me.Width - Panel_des_maps.Width - 25
            Rempli_DataGrid()
        Else
            Tab_Control_OPTI.Width = 463
        End If
    End Sub

#End Region

#Region "Processing"

#Region "Zoom"

    '---------------------------------évènements ToolStripzoom-------------------------------------------------

    Private Sub ToolStripGlasses_Click(sender As Object, e As EventArgs) Handles ToolStripGlasses.Click
        'Active le zoom dans Picturebox
        'pour activer/desactiver
        If ToolStripGlasses.Checked Then
            ' pic_zoom's visibility follows the check state of the glasses button.
            pic_zoom.Visible = True
        Else
            pic_zoom.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Fits the picture box to the panel and redraws image_origine at that size; nbzoomcount
    ''' returns to 0 because this is the unzoomed state.
    ''' </summary>
    Private Sub ToolStripBtnResize_Click(sender As Object, e As EventArgs) Handles ToolStripBtnResize.Click
        If PictureBox1.Visible = True Then
            PictureBox1.Width = Panel_Image.Width
            PictureBox1.Height = Panel_Image.Height
            nbzoomcount = 0
            redraw(image_origine)
        End If
    End Sub

    ''' <summary>
    ''' Each click enlarges the box by 25 percent, so 800 x 600 becomes 1000 x 750, and re-renders
    ''' image_origine at the new size; growth continues while either side is under 10000 pixels.
    ''' </summary>
    Private Sub ToolStripBtnZoomPlus_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripBtnZoomPlus.Click
        If PictureBox1.Visible = True Then
            If PictureBox1.Width < 10000 Or PictureBox1.Height < 10000 Then
                Try
                    nbzoomcount = nbzoomcount + 1
                    PictureBox1.Size = New Point(PictureBox1.Width * 1.25, PictureBox1.Height * 1.25)
                    redraw(image_origine)
                Catch ex As Exception
                    nbzoomcount = CInt(nbzoomcount = 0)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shrinks by 20 percent, which undoes one zoom-in step since 1.25 * 0.8 = 1, and only while
    ''' the box is still larger than the panel on at least one side.
    ''' </summary>
    Private Sub ToolStripBtnZoomMoins_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripBtnZoomMoins.Click
        If PictureBox1.Visible = True Then
            If PictureBox1.Width > Panel_Image.Width Or PictureBox1.Height > Panel_Image.Height Then
                PictureBox1.Size = New Point(PictureBox1.Width * 0.8, PictureBox1.Height * 0.8)
                nbzoomcount = nbzoomcount - 1
                redraw(image_origine)
            End If
        End If
    End Sub

#End Region

#Region "3D"

    Private Sub ToolStripButton_3D_EBSDmap_Click(sender As Object, e As EventArgs) Handles ToolStripButton_3D_EBSDmap.Click
        ' ImageToArray(0, 255) turns the displayed background bitmap into a flat array on a 0 to
        ' 255 scale, so the plot uses the on-screen resolution rather than the full image;
        ' DoEvents lets the new window paint at once.
        Dim converter_arr As New ImageToArray(0, 255)
        Dim focused_image_arr As Single()
        converter_arr.Convert(PictureBox1.BackgroundImage, focused_image_arr)

        OPTI_LaBoule.Sequenceplot(focused_image_arr, PictureBox1.BackgroundImage.Width, PictureBox1.BackgroundImage.Height)
        OPTI_LaBoule.Show()
        System.Windows.Forms.Application.DoEvents()
    End Sub

#End Region

    Private Sub ToolStripBtnProj_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripBtnRedo.Click

        ' Undoes processing by pointing image_actuelle back at image_origine and clearing the
        ' remembered x and y bounds. The box is set to map_size_ini and then to the panel size, so
        ' the panel size remains; the final redraw, the zoom reset and moving the box to 0,0
        ' restore the fitted view.
        image_actuelle = image_origine

        x1_last = 0
        x2_last = 0
        y1_last = 0
        y2_last = 0
        redraw(image_actuelle)
        ToolStripStatusPhase.Text = "Actions: "
        PictureBox1.Width = map_size_ini.Width
        PictureBox1.Height = map_size_ini.Height

        PictureBox1.Width = Panel_Image.Width
        PictureBox1.Height = Panel_Image.Height

        nbzoomcount = 0


        redraw(image_actuelle)

        PictureBox1.Location = New Point(0, 0)

    End Sub

    ''' <summary>
    ''' Renders image_actuelle with the active scale bar, grid and measurement overlays into a new
    ''' bitmap, shows it as the background, then offers to save that background as TIFF. divideBy is
    ''' set to 1 here and stays so for detection outlines until the next redraw. Any error in the
    ''' rendering step is discarded, and the dialog still opens if a background image exists.
    ''' </summary>
    Private Sub btn_save_maps_Click(sender As System.Object, e As System.EventArgs) Handles btn_save_maps.Click
        'en fonction des widths
        'save the maps
        Dim old_width As Integer
        Dim old_height As Integer
        Try
            Dim map_width As Integer = old_width
            Dim map_height As Integer = old_height

            divideByW = 1
            divideByH = 1
            divideBy = Math.Max(divideByW, divideByH)
            If IsNumeric(divideBy) And divideBy > 0 Then
                Dim map_bitmap As New Bitmap(CInt(map_width / divideBy), CInt(map_height / divideBy))
                map_bitmap.SetResolution(image_actuelle.HorizontalResolution, image_actuelle.VerticalResolution)
                Dim mapgraph As Graphics = Graphics.FromImage(map_bitmap)
                mapgraph.InterpolationMode = InterpolationMode.NearestNeighbor
                mapgraph.PixelOffsetMode = PixelOffsetMode.HighQuality
                mapgraph.DrawImage(image_actuelle,
                        New Rectangle(0, 0, map_width / divideBy, map_height / divideBy),
                        0, 0, image_actuelle.Width, image_actuelle.Height, GraphicsUnit.Pixel)
                If Me.ToolStripBtn_Scale_Bar.Checked Then
                    Dim Xtemp As Integer = CInt(map_width / divideBy)
                    Dim Ytemp As Integer = CInt(map_height / divideBy)
                    Call Draw_Scale_Bar(mapgraph, Xtemp, Ytemp)
                End If
                If Me.ToolStripBtnGrid.Checked Then
                    ' Draw_Grid receives the width first and then the height, the same order as in
                    ' redraw.
                    Dim Ytemp As Integer = CInt(map_width / divideBy)
                    Dim Xtemp As Integer = CInt(map_height / divideBy)
                    Call Draw_Grid(mapgraph, Ytemp, Xtemp)
                End If
                If Me.ToolStripMeasure.Checked Then
                    Dim Xtemp As Integer = CInt(map_width / divideBy)
                    Dim Ytemp As Integer = CInt(map_height / divideBy)
                    Call Draw_Mesure_Bar(mapgraph, Xtemp, Ytemp, True)
                End If
                mapgraph.Dispose()
                PictureBox1.BackgroundImage = map_bitmap
            End If
        Catch ex As Exception

        End Try
        '----------------------on sauve dans le fichier-------------------------------------------
        If Not PictureBox1.BackgroundImage Is Nothing Then
            ' Saves whatever bitmap is the background at that moment, in TIFF format; an empty
            ' file name writes nothing.
            SaveFileDialogMicroscope.Title = "Save *.TIF files"
            SaveFileDialogMicroscope.Filter = "Tif files (*.tif)|*.tif"
            Dim result As DialogResult = SaveFileDialogMicroscope.ShowDialog
            If result = Windows.Forms.DialogResult.OK Then
                If SaveFileDialogMicroscope.FileName <> String.Empty Then
                    PictureBox1.BackgroundImage.Save(SaveFileDialogMicroscope.FileName, Imaging.ImageFormat.Tiff)
                End If
            End If
        End If
    End Sub

    Private Sub Btn_Remove_Image_Click(sender As Object, e As EventArgs) Handles Btn_Remove_Image.Click
        Remove_from_maps()
    End Sub

    Private Sub Btn_Add_to_List_Click(sender As Object, e As EventArgs) Handles Btn_Add_to_List.Click
        Add_to_maps()
    End Sub

    ''' <summary>
    ''' Writes the processed image_actuelle back into the record at Current_Image. ImageToArray(0,
    ''' 65535) fills L_Image on a 0 to 65535 scale, and Max_Val and Min_Val take that converter's
    ''' range, which the open handler gives to ArrayToImage to map values back. Magnification
    ''' becomes 1, the comment is cleared, the status text is kept as the processing record and
    ''' pixel sizes come from the microscope boxes.
    ''' </summary>
    Private Sub Btn_Update_Image_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Update_Image.Click
        If image_actuelle IsNot Nothing Then
            With lo_OPTI.Les_Images(lo_OPTI.Current_Image)
                Dim Convert_image As New ImageToArray(0, 65535)
                Convert_image.Convert(image_actuelle, .L_Image)
                .Max_Val = Convert_image.Max
                .Min_Val = Convert_image.Min
                .Objectif.Grandissement = 1
                .Commentaire = ""
                .Traitement = ToolStripStatusPhase.Text
                .Nbpix_X = image_actuelle.Width
                .Nbpix_Y = image_actuelle.Height
                .Objectif.Taille_Pixel_X = NUD_Microscope_Pix_Size_X.Value
                .Objectif.Taille_Pixel_Y = NUD_Microscope_Pix_Size_Y.Value
                CreateMyListView()
            End With
        End If
    End Sub

    Private Sub ToolStripBtnInstantPlot_Click(sender As Object, e As EventArgs) Handles ToolStripBtnInstantPlot.Click
        ' Any exception from closing the existing plot window is discarded; the window is then set
        ' to type 4 and shown.
        Try
            instantgraph.Close()
        Catch ex As Exception

        End Try
        instantgraph.select_type(4)
        instantgraph.Show()
    End Sub

    Private Sub ToolStripBtnGrid_Click(sender As Object, e As EventArgs) Handles ToolStripBtnGrid.Click
        ' Toggling the grid redraws image_origine, so the overlay appears or disappears at once.
        redraw(image_origine)
    End Sub

    ''' <summary>
    ''' Renders limage scaled to fit PictureBox1 with its aspect ratio kept, adds the optional
    ''' overlays, puts the result in the background, optionally lays the superimposed image over it
    ''' and refreshes the histogram. divideBy, which detection and saving share, holds the
    ''' image-to-display ratio afterwards.
    ''' </summary>
    Private Sub redraw(limage As System.Drawing.Image)
        ' Any exception, such as a zero-sized picture box leading to an empty scaled bitmap, is
        ' discarded, which also skips the histogram update.
        Try
            divideByW = limage.Width / PictureBox1.Width
            divideByH = limage.Height / PictureBox1.Height
            ' Taking the larger ratio makes the image fit both ways: a 2000 x 1000 image in a 500
            ' x 500 box gives ratios 4 and 2, so divideBy is 4 and the copy is 500 x 250.
            divideBy = Math.Max(divideByW, divideByH)
            'toutefois, tant que divideby > 32767x32767 pour resize on continue
            'maxi memory stream on utilise = 500Mo me semble t-il

            If IsNumeric(divideBy) And divideBy > 0 Then
                Dim nimage As New Bitmap(CInt(limage.Width / divideBy), CInt(limage.Height / divideBy))
                nimage.SetResolution(limage.HorizontalResolution, limage.VerticalResolution)
                Dim nimagegraph As Graphics = Graphics.FromImage(nimage)
                ' Nearest-neighbour sampling copies source pixels without blending, so each
                ' displayed pixel keeps an actual image value.
                nimagegraph.InterpolationMode = InterpolationMode.NearestNeighbor
                nimagegraph.PixelOffsetMode = PixelOffsetMode.HighQuality
                nimagegraph.DrawImage(limage,
                        New Rectangle(0, 0, limage.Width / divideBy, limage.Height / divideBy),
                        0, 0, limage.Width, limage.Height, GraphicsUnit.Pixel)
                ' The overlays receive the scaled size, so they are drawn in display pixels on the
                ' scaled copy.
                If Me.ToolStripBtn_Scale_Bar.Checked Then
                    Dim Xtemp As Integer = CInt(limage.Width / divideBy)
                    Dim Ytemp As Integer = CInt(limage.Height / divideBy)
                    Call Draw_Scale_Bar(nimagegraph, Xtemp, Ytemp)
                End If
                If Me.ToolStripBtnGrid.Checked Then
                    Dim Ytemp As Integer = CInt(limage.Width / divideBy)
                    Dim Xtemp As Integer = CInt(limage.Height / divideBy)
                    Call Draw_Grid(nimagegraph, Ytemp, Xtemp)
                End If
                nimagegraph.Dispose()
                PictureBox1.BackgroundImage = nimage
            End If

            '________________________________ajout de l'image superimposée
            If Me.ToolStripBtnSuper.Checked Then
                ' The superimposed image is scaled by its own ratio and goes into the foreground
                ' Image; from here on divideBy holds image_super's ratio, not that of limage.
                divideByW = image_super.Width / PictureBox1.Width
                divideByH = image_super.Height / PictureBox1.Height
                divideBy = Math.Max(divideByW, divideByH)
                'toutefois, tant que divideby > 32767x32767 pour resize on continue
                'maxi memory stream on utilise = 500Mo me semble t-il
                If IsNumeric(divideBy) And divideBy > 0 Then
                    Dim nimage As New Bitmap(CInt(image_super.Width / divideBy), CInt(image_super.Height / divideBy))
                    nimage.SetResolution(image_super.HorizontalResolution, image_super.VerticalResolution)

                    Dim nimagegraph As Graphics = Graphics.FromImage(nimage)
                    nimagegraph.PixelOffsetMode = PixelOffsetMode.HighQuality
                    nimagegraph.InterpolationMode = InterpolationMode.NearestNeighbor
                    nimagegraph.DrawImage(image_super, New Rectangle(0, 0, image_super.Width / divideBy, image_super.Height / divideBy), 0, 0, image_super.Width, image_super.Height, GraphicsUnit.Pixel)
                    nimagegraph.Dispose()
                    PictureBox1.Image = nimage
                End If

                Dim Temp_Bit_Image As Bitmap
                Temp_Bit_Image = PictureBox1.Image
                ' T falls as the track bar rises: at 25 of a maximum of 100, (1 - 0.25) * 255 =
                ' 191.25, stored as 191.
                Dim T As Byte = (1 - TrackBar_superimposed.Value / TrackBar_superimposed.Maximum) * 255 'codage de la transparence
                Call SetTransparency(Temp_Bit_Image, T)
                PictureBox1.Refresh()
            End If
            ' The statistics come from the unscaled limage: the gray histogram for grayscale
            ' images, otherwise the red channel.
            Dim Image_stats As New Accord.Imaging.ImageStatistics(limage)
            If Image_stats.IsGrayscale Then
                Histogram1.Values = Image_stats.Gray.Values
            Else
                Histogram1.Values = Image_stats.Red.Values
            End If
            Histogram1.Show()
            Histogram1.Color = Color.GreenYellow
            Histogram1.Visible = True
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
