' Opens a scan data file picked by the user, decides its kind from the last three characters of
' the path, loads the matching scan parameters, and draws the background and calibration views
' into the form's picture boxes. State is shared through form and module fields such as DirName,
' datafilefull, FILETYPE, Param_scan and lo_EBSD, so the order of calls matters. Parameters must
' be loaded before ouverture_fichier reads Param_scan, and the numeric range controls are reset
' only after loading. get_value_kiku1D_Double separately reads one stored pattern back from the
' binary file at a computed byte offset.
Imports System
Imports System.IO
Imports System.Math
Imports NationalInstruments.DAQmx
Imports NationalInstruments
Imports System.Windows.Forms
Imports System.Drawing.Imaging
Imports System.Drawing
Partial Public Class Indexation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The four result picture boxes are cleared before the dialog opens, so they end up empty even
    ''' when the user cancels.
    ''' </summary>
    Private Sub Btn_Open_Click(sender As Object, e As EventArgs)
        OpenFileDialog_BDF.Title = "Open files"
        OpenFileDialog_BDF.InitialDirectory = DirName
        ' The last pattern matches any file name ending in kiku.torvatro, not only that extension.
        OpenFileDialog_BDF.Filter = "Btimap files *.bmp, *.dat, *kiku.torvatro|*.bmp;*.dat;*kiku.torvatro"
        PB_Carto.Image = Nothing
        PB_Carto.BackgroundImage = Nothing
        PB_phase_map.Image = Nothing
        PB_phase_map.BackgroundImage = Nothing
        PB_BC.Image = Nothing
        PB_BC.BackgroundImage = Nothing
        PB_MAD.Image = Nothing
        PB_MAD.BackgroundImage = Nothing
        If OpenFileDialog_BDF.ShowDialog() = DialogResult.OK Then
            Call debut_PGB_indexation("Opening data")
            ' DirName is kept so the next dialog starts in the same folder, and the NORDIF branch
            ' reads Setting.txt from this folder.
            DirName = System.IO.Path.GetDirectoryName(OpenFileDialog_BDF.FileName)
            datafilefull = System.IO.Path.GetFullPath(OpenFileDialog_BDF.FileName)
            ' Only the last three characters are kept, so "kiku.torvatro" yields "tro" and ".dat"
            ' yields "dat". Other extensions set no FILETYPE, so it keeps its earlier value.
            FileExtension = Mid(datafilefull, Len(datafilefull) - 2, 4)
            FileExtension = StrConv(FileExtension, vbLowerCase)
            ' FileSansExt is a module field that trace_calibration_TORVATRO later uses to build
            ' the PNG file name.
            ModulepublicDeclarations.FileSansExt = Path.GetFileNameWithoutExtension(OpenFileDialog_BDF.FileName)
            If FileExtension = "tro" Then FILETYPE = "TORVATRO"
            If FileExtension = "dat" Then FILETYPE = "NORDIF"
            lbl_data1.Text = datafilefull
            PB_calibration_map.Image = Nothing
            PB_calibration_map.BackgroundImage = Nothing
            TV_data.Visible = True
            ' Each branch loads parameters into Param_scan first, because ouverture_fichier takes
            ' the pattern resolution and map size from it.
            Select Case FILETYPE
                Case "TORVATRO"
                    Call set_param_torvatro()
                    Call ouverture_fichier()
                Case "NORDIF"
                    Call Open_Settings_nordif((DirName) + "\Setting.txt")
                    Call ouverture_fichier()
                    Dim f As Image = New Bitmap(PB_calibration_map.Width, PB_calibration_map.Height, PixelFormat.Format32bppArgb)
                    PB_calibration_map.DrawToBitmap(f, New Rectangle(0, 0, f.Width, f.Height))
            End Select
            Call fin_PGB_indexation()

            ' Bounds are set before values so each Value assignment falls inside its range; the
            ' min controls are zero-based up to N-1 and the max controls run from 1 to N.
            NUD_X_min.Minimum = 0
            NUD_X_min.Maximum = Param_scan.area_NbpixX - 1
            NUD_Y_min.Minimum = 0
            NUD_Y_min.Maximum = Param_scan.area_NbpixY - 1

            NUD_X_max.Minimum = 1
            NUD_X_max.Maximum = Param_scan.area_NbpixX
            NUD_Y_max.Minimum = 1
            NUD_Y_max.Maximum = Param_scan.area_NbpixY

            NUD_X_min.Value = 0
            NUD_Y_min.Value = 0

            NUD_X_max.Value = Param_scan.area_NbpixX
            NUD_Y_max.Value = Param_scan.area_NbpixY

            NUD_Xmap_min.Minimum = 1
            NUD_Xmap_min.Maximum = Param_scan.area_NbpixX
            NUD_Xmap_min.Value = 1

            NUD_Xmap_max.Minimum = 1
            NUD_Xmap_max.Maximum = Param_scan.area_NbpixX
            NUD_Xmap_max.Value = Param_scan.area_NbpixX

            NUD_Xmap_stp.Minimum = 1
            NUD_Xmap_stp.Maximum = Param_scan.area_NbpixX
            ' The default step is one twentieth of the map width, truncated and at least 1: 250 px
            ' gives Int(12.5) = 12, and 15 px gives 0, raised to 1.
            NUD_Xmap_stp.Value = Max(1, Int(Param_scan.area_NbpixX / 20))

            NUD_Ymap_min.Minimum = 1
            NUD_Ymap_min.Maximum = Param_scan.area_NbpixY
            NUD_Ymap_min.Value = 1

            NUD_Ymap_max.Minimum = 1
            NUD_Ymap_max.Maximum = Param_scan.area_NbpixY
            NUD_Ymap_max.Value = Param_scan.area_NbpixY

            NUD_Ymap_stp.Minimum = 1
            NUD_Ymap_stp.Maximum = Param_scan.area_NbpixY
            NUD_Ymap_stp.Value = Max(1, Int(Param_scan.area_NbpixY / 20))
        End If
    End Sub

    ''' <summary>
    ''' Returns one pattern, number lepix, as a flat array of Double with one entry per pixel
    ''' (largeur × hauteur); KIKU_pixoct gives the bytes per stored pixel.
    ''' </summary>
    Function get_value_kiku1D_Double(lepix As Integer) As Array
        Dim buffer_kiku_list_one_byte(lo_EBSD.KIKU_pixoct * lo_EBSD.KIKU_largeur * lo_EBSD.KIKU_hauteur - 1) As Byte
        Dim buffer_onepixo_1b(lo_EBSD.KIKU_largeur * lo_EBSD.KIKU_hauteur - 1) As Byte
        Dim icluster_serie(lo_EBSD.KIKU_largeur * lo_EBSD.KIKU_hauteur - 1) As Double
        ' Closing file number 55 first stops FileOpen from failing if an earlier read left that
        ' number open.
        FileClose(55)
        FileOpen(55, datafilefull_TORVATRO, OpenMode.Binary, OpenAccess.Default, OpenShare.Default)
        ' Only 1, 2 and 4 bytes per pixel are handled; any other value returns the array still
        ' filled with zeros.
        Select Case lo_EBSD.KIKU_pixoct
            Case 1
                Dim Positionpixok As Long
                ' The offset skips a 20-byte header, 24 bytes per phase, 28 bytes per map point,
                ' 12 more bytes, then lepix whole patterns. Example: Nbphase 1, nbpix 100, 1 byte
                ' per pixel, 10×10 patterns and lepix 2 gives 20+24+2800+12+200 = 3056. CDbl keeps
                ' the product from overflowing Integer on large files.
                Positionpixok = CLng(
20 + 24 * lo_EBSD.Nbphase + 28 * lo_EBSD.nbpix + 12 + CDbl(lepix) * lo_EBSD.KIKU_pixoct * (CDbl(lo_EBSD.KIKU_largeur) * lo_EBSD.KIKU_hauteur))
                Positionpixok = Positionpixok + 4
                ' Each KIKU_coormap entry takes two 4-byte values. With an empty map, the example
                ' above reaches 3060 + 62 = 3122, which FileGet treats as a 1-based byte position.
                Positionpixok = Positionpixok + lo_EBSD.KIKU_coormap.Length * 2 * 4
                Positionpixok = Positionpixok + 62
                ' FileGet fills the whole one-byte buffer, so exactly one pattern of largeur ×
                ' hauteur bytes is read.
                FileGet(55, buffer_onepixo_1b, Positionpixok)
                For i = 0 To (lo_EBSD.KIKU_largeur * lo_EBSD.KIKU_hauteur - 1)
                    icluster_serie(i) = buffer_onepixo_1b(i)
                Next

            Case 2
                Dim Positionpixok As Long
                Positionpixok = CLng(
20 + 24 * lo_EBSD.Nbphase + 28 * lo_EBSD.nbpix + 12 + CDbl(lepix) * lo_EBSD.KIKU_pixoct * (CDbl(lo_EBSD.KIKU_largeur) * lo_EBSD.KIKU_hauteur))
                Positionpixok = Positionpixok + 4
                Positionpixok = Positionpixok + lo_EBSD.KIKU_coormap.Length * 2 * 4
                Positionpixok = Positionpixok + 62
                FileGet(55, buffer_kiku_list_one_byte, Positionpixok)
                Dim octetun As Single
                Dim nocctet As Integer
                For nocctet = 0 To lo_EBSD.KIKU_pixoct * lo_EBSD.KIKU_largeur * lo_EBSD.KIKU_hauteur - 1 Step lo_EBSD.KIKU_pixoct
                    ' Two bytes per pixel are combined low byte first: bytes 16 and 2 give 16 +
                    ' 256 × 2 = 528. Byte index nocctet \ 2 is the pixel index.
                    octetun = buffer_kiku_list_one_byte(nocctet) + 256 * buffer_kiku_list_one_byte(nocctet + 1)
                    icluster_serie(nocctet \ 2) = octetun
                Next
            Case 4
                Dim Positionpixok As Long
                Positionpixok = CLng(
20 + 24 * lo_EBSD.Nbphase + 28 * lo_EBSD.nbpix + 12 + CDbl(lepix) * lo_EBSD.KIKU_pixoct * (CDbl(lo_EBSD.KIKU_largeur) * lo_EBSD.KIKU_hauteur))
                Positionpixok = Positionpixok + 4
                Positionpixok = Positionpixok + lo_EBSD.KIKU_coormap.Length * 2 * 4
                Positionpixok = Positionpixok + 62
                FileGet(55, buffer_kiku_list_one_byte, Positionpixok)
                Dim octetun As Single
                Dim nocctet As Integer
                For nocctet = 0 To lo_EBSD.KIKU_pixoct * lo_EBSD.KIKU_largeur * lo_EBSD.KIKU_hauteur - 1 Step lo_EBSD.KIKU_pixoct
                    ' For 4-byte pixels, only the first two bytes of each group are used, high
                    ' byte first: bytes 1 and 44 give 44 + 256 = 300. The other two bytes are
                    ' ignored, and nocctet \ 4 is the pixel index.
                    octetun = buffer_kiku_list_one_byte(nocctet + 1) + 256 * buffer_kiku_list_one_byte(nocctet)
                    icluster_serie(nocctet \ 4) = octetun
                Next

        End Select

        ' The file is closed before returning, so each call opens and releases number 55 on its
        ' own.
        FileClose(55)
        Return icluster_serie
    End Function


    ''' <summary>
    ''' Copies the pattern resolution and the PC_X, PC_Y and DD control values into fields, sizes
    ''' the working arrays, computes the background from datafilefull_KIKU, and draws it. It then
    ''' draws the maps for the pattern source.
    ''' </summary>
    Private Sub ouverture_fichier()
        Largeur = Param_scan.Acquisition_settings_Resolution_X
        Hauteur = Param_scan.Acquisition_settings_Resolution_Y

        Le_PC_X = NUD_PC_X.Value
        Le_PC_Y = NUD_PC_Y.Value
        Le_DD = NUD_DD.Value

        Call init_control()
        Call dimensionnement()
        Call Bruit_de_Fond(datafilefull_KIKU)


        Call trace_image_1D(BdF_1D, Largeur, Hauteur, PB_BdF, "V")

        ' The strings must match exactly, trailing underscores included. BRUKER, OXFORD, EDAX__
        ' and any unlisted value draw no calibration map.
        Select Case lo_EBSD.Constructeur_cliches
            Case "SELBEVEL__"
                Call tracelemaxBDF()
                Call trace_calibration_TORVATRO()
            Case "BRUKER", "OXFORD", "EDAX__"

            Case "NTNU__"
                ' FSD must run before trace_calibration_NTNU, because that method draws limageFSD,
                ' and limageFSD_NB is used just below.
                Call FSD(datafilefull_TORVATRO)
                Call trace_calibration_NTNU()

                Call Image_to_PB_background(limageFSD_NB, PB_Carto, PictureBoxSizeMode.AutoSize)
                Call Image_to_PB_background(limageFSD_NB, PB_phase_map, PictureBoxSizeMode.AutoSize)
        End Select

        ' Physical size is pixel count times step size: an area_width of 200 with step 0.5 shows
        ' 100 µm.
        lbl_mapsize.Text = "Map Size: " + Param_scan.area_NbpixX.ToString + " x " + Param_scan.area_NbpixY.ToString + " [px] | " + (Param_scan.area_width * Param_scan.area_step_size).ToString + " x " + (Param_scan.area_height * Param_scan.area_step_size).ToString + " [µm]"

    End Sub

    ''' <summary>
    ''' Builds a scene whose coordinates are scan positions, sets one scale factor from the picture
    ''' box width, and draws the FSD image inside the scan area rectangle. It then marks every
    ''' calibration position (GreenYellow) and acquisition position (GhostWhite) with a numbered
    ''' cross.
    ''' </summary>
    Sub trace_calibration_NTNU()
        Dim bmp As Image = New Bitmap(PB_calibration_map.Width, PB_calibration_map.Height, PixelFormat.Format32bppArgb)
        PB_calibration_map.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))

        ' Create graphics context and assosiate it with the image bitmap
        Dim graph As Graphics = Graphics.FromImage(bmp)
        Dim green_pen As New Pen(Color.GhostWhite, 2)
        Dim yellow_pen As New Pen(Color.GreenYellow, 1)
        yellow_pen.DashStyle = Drawing2D.DashStyle.Dot
        Dim r As Rectangle
        ' The minimums start very high and the maximums at 0, so the first position replaces them.
        ' With no calibration positions they stay at these values.
        Dim minixcalib As Integer = 10000000
        Dim maxixcalib As Integer = 0
        Dim miniycalib As Integer = 10000000
        Dim maxiycalib As Integer = 0
        Dim rbmp As Rectangle
        Dim interr As Single
        Dim centremapx, centremapy, actualX, actualY As Integer
        Dim ipas As Integer

        For p = 0 To Param_scan.Calibration_patterns_position_X.Length - 1
            If Param_scan.Calibration_patterns_position_X(p) < minixcalib Then minixcalib = Param_scan.Calibration_patterns_position_X(p)

            If Param_scan.Calibration_patterns_position_Y(p) < miniycalib Then miniycalib = Param_scan.Calibration_patterns_position_Y(p)

            If Param_scan.Calibration_patterns_position_X(p) > maxixcalib Then maxixcalib = Param_scan.Calibration_patterns_position_X(p)

            If Param_scan.Calibration_patterns_position_Y(p) > maxiycalib Then maxiycalib = Param_scan.Calibration_patterns_position_Y(p)

        Next
        ' The scene spans the larger of the position spread plus 10% and the scan area. X from 100
        ' to 600 gives 500 × 1.1 = 550, which beats an area_width of 400.
        rbmp.Width = Max((maxixcalib - minixcalib) * 1.1, Param_scan.area_width)
        rbmp.Height = Max((maxiycalib - miniycalib) * 1.1, Param_scan.area_height)

        ' When the scan area is the larger of the two, the scene origin moves to the area's left
        ' or top edge so the area starts at zero.
        If (maxixcalib - minixcalib) * 1.1 < Param_scan.area_width Then minixcalib = Param_scan.area_left
        If (maxiycalib - miniycalib) * 1.1 < Param_scan.area_height Then miniycalib = Param_scan.area_top

        ' One factor serves both axes, so the aspect ratio is kept. A 275 px wide box and a
        ' 550-unit scene give 0.5, which also shrinks the crosses and labels.
        interr = PB_calibration_map.Width / rbmp.Width
        graph.ScaleTransform(interr, interr)

        ' Half of the 10% margin, 550 × 0.05 = 27.5 rounded to 28, shifts the positions in from
        ' the scene edge.
        centremapx = rbmp.Width * 0.05
        centremapy = rbmp.Width * 0.05

        rbmp.Width = maxixcalib - minixcalib
        rbmp.Height = maxiycalib - miniycalib

        rbmp.X = centremapx
        rbmp.Y = centremapy
        ' No offset is needed when the origin already sits on the scan area edge.
        If (maxixcalib - minixcalib) * 1.1 < Param_scan.area_width Then centremapx = 0
        If (maxiycalib - miniycalib) * 1.1 < Param_scan.area_height Then centremapy = 0

        ' The scan area is placed in scene units. With area_left 50, minixcalib 100 and offset 28,
        ' r.X = -22, partly left of the origin.
        r.X = Param_scan.area_left + centremapx - minixcalib
        r.Y = Param_scan.area_top + centremapy - miniycalib
        r.Width = Param_scan.area_width
        r.Height = Param_scan.area_height

        ' The background is set to the same Bitmap that the crosses are drawn into afterwards.
        graph.DrawImage(limageFSD, r)
        graph.DrawRectangle(green_pen, r)
        PB_calibration_map.BackgroundImage = bmp

        ipas = 15

        Dim gy_pen3 As New Pen(Brushes.GreenYellow, 3)
        Dim gy_pen1 As New Pen(Brushes.GreenYellow, 1)
        Dim gw_pen3 As New Pen(Brushes.GhostWhite, 3)
        Dim gw_pen1 As New Pen(Brushes.GhostWhite, 1)
        Dim label_font As New Font("Arial", 10, FontStyle.Regular)
        Dim gy_brush As New SolidBrush(Color.GreenYellow)
        Dim gw_brush As New SolidBrush(Color.GhostWhite)

        For p = 0 To Param_scan.Calibration_patterns_position_X.Length - 1
            ' Draw crosses using Lines
            actualX = Param_scan.Calibration_patterns_position_X(p) + centremapx - minixcalib
            actualY = Param_scan.Calibration_patterns_position_Y(p) + centremapy - miniycalib

            ' Thick arms run from ipas/3 to ipas (5 to 15 units), leaving a gap around the point.
            ' The thin lines below then cross through the centre.
            graph.DrawLine(gy_pen3, New Point(actualX, actualY - ipas), New Point(actualX, actualY - ipas / 3))
            graph.DrawLine(gy_pen3, New Point(actualX, actualY + ipas / 3), New Point(actualX, actualY + ipas))
            graph.DrawLine(gy_pen3, New Point(actualX - ipas, actualY), New Point(actualX - ipas / 3, actualY))
            graph.DrawLine(gy_pen3, New Point(actualX + ipas / 3, actualY), New Point(actualX + ipas, actualY))

            graph.DrawLine(gy_pen1, New Point(actualX, actualY - ipas), New Point(actualX, actualY + ipas))
            graph.DrawLine(gy_pen1, New Point(actualX - ipas, actualY), New Point(actualX + ipas, actualY))

            ' The labels are 1-based and sit up and to the left of the cross, at offsets of 16.5
            ' and 21 units.
            graph.DrawString((p + 1).ToString, label_font, gy_brush, New Point(actualX - ipas * 1.1, actualY - ipas * 1.4))
        Next

        ' Acquisition positions use the same origin and offset, so they line up with the
        ' calibration crosses, and their numbering restarts at 1.
        For p = 0 To Param_scan.Acquisition_patterns_position_X.Length - 1
            ' Draw crosses using Lines
            actualX = Param_scan.Acquisition_patterns_position_X(p) + centremapx - minixcalib
            actualY = Param_scan.Acquisition_patterns_position_Y(p) + centremapy - miniycalib

            graph.DrawLine(gw_pen3, New Point(actualX, actualY - ipas), New Point(actualX, actualY - ipas / 3))
            graph.DrawLine(gw_pen3, New Point(actualX, actualY + ipas / 3), New Point(actualX, actualY + ipas))
            graph.DrawLine(gw_pen3, New Point(actualX - ipas, actualY), New Point(actualX - ipas / 3, actualY))
            graph.DrawLine(gw_pen3, New Point(actualX + ipas / 3, actualY), New Point(actualX + ipas, actualY))

            graph.DrawLine(gw_pen1, New Point(actualX, actualY - ipas), New Point(actualX, actualY + ipas))
            graph.DrawLine(gw_pen1, New Point(actualX - ipas, actualY), New Point(actualX + ipas, actualY))

            graph.DrawString((p + 1).ToString, label_font, gw_brush, New Point(actualX - ipas * 1.1, actualY - ipas * 1.4))
        Next

        ' Pens, brushes, the font and the Graphics are released. The bitmap is not, because the
        ' picture box still shows it.
        gy_pen3.Dispose()
        gy_pen1.Dispose()
        gw_pen3.Dispose()
        gw_pen1.Dispose()
        label_font.Dispose()
        gy_brush.Dispose()
        gw_brush.Dispose()
        green_pen.Dispose()
        yellow_pen.Dispose()
        graph.Dispose()

    End Sub

    ''' <summary>
    ''' Sets the BC range from its own minimum and maximum so the gray scale covers the data. It
    ''' builds the Band Contrast map, saves a bitmap copy and shows the image in three picture
    ''' boxes.
    ''' </summary>
    Sub trace_calibration_TORVATRO()
        map_BC = New MAP
        lo_EBSD.BCMin = Minifromarray(lo_EBSD.BC)
        lo_EBSD.BCMax = Maxifromarray(lo_EBSD.BC)
        ' The PNG name takes at most the first 8 characters of the file name without its extension.
        map_BC.faitunemap_old(lo_EBSD.BC, "Gray", Color.White, lo_EBSD.BCMin, lo_EBSD.BCMax, lo_EBSD.ifois, DirName_TORVATRO + "\" + "BAND_CONTRAST " + ModulepublicDeclarations.FileSansExt.Substring(0, Math.Min(8, ModulepublicDeclarations.FileSansExt.Length)) + ".png", True, 0, 0)
        map_BC.titre = "Band Contrast"
        ' The fixed name means each file opening replaces the previous testBC.bmp in mypath.
        map_BC.limage.Save(mypath & "\testBC.bmp")
        AutosizeImageCCfromImage(map_BC.limage, PB_calibration_map, PictureBoxSizeMode.AutoSize)
        AutosizeImageCCfromImage(map_BC.limage, PB_Carto, PictureBoxSizeMode.AutoSize)
        AutosizeImageCCfromImage(map_BC.limage, PB_phase_map, PictureBoxSizeMode.AutoSize)

    End Sub

End Class
