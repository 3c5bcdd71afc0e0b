' Draws the profile view of the PROFILES form into PictureBox_prof. It can show a stereographic
' map of the scan orientations, a 2D detector image rebuilt from the scans of one measurement, or,
' for the Pulstec goniometer, write that detector image to TIFF files. PROF_drawPF is the entry
' point: it rebuilds the foreground bitmap and the shared myGraphics, then hands off to
' instrument-specific routines. Those routines either draw on myGraphics or put a colour map from
' Faitunecarto into BackgroundImage, beneath the transparent overlay. The Pulstec routines work on
' the block of scans that shares the measurement file of lo_PROF.le_scan_marque. The first-trace
' flags decide whether background images are rebuilt on a redraw.
Imports TORVATRO.Public_Functions

Partial Public Class PROFILES
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Redraws the whole view; the other drawing routines here rely on the myGraphics it creates,
    ''' so it must run before any of them draws.
    ''' </summary>
    Private Sub PROF_drawPF()
        Dim oldImage As Image = imageFile2
        ' The old Graphics is released before its bitmap is replaced. The old image is disposed
        ' only after PictureBox_prof.Image points to the new one, so the control never holds a
        ' disposed bitmap.
        If myGraphics IsNot Nothing Then myGraphics.Dispose()
        ' A new 32bpp ARGB bitmap starts transparent, so any BackgroundImage set by the detector
        ' routines shows through under the circle, axes and dots drawn below.
        imageFile2 = New Bitmap(PictureBox_prof.Width, PictureBox_prof.Height, Imaging.PixelFormat.Format32bppArgb)
        PictureBox_prof.Image = imageFile2
        If oldImage IsNot Nothing Then oldImage.Dispose()
        imageFile2 = PictureBox_prof.Image
        myGraphics = Graphics.FromImage(imageFile2)
        myGraphics.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
        Dim p2 As New Pen(Color.GhostWhite, 1.0)

        Dim tempx, tempy, x1, y1 As Integer
        Dim circleRect As Rectangle
        Dim X, Y As Single
        Dim myColor As Color

        Dim Rmini, Rayon As Single
        Dim nx As Single
        Dim ny As Single
        Dim taillex As Integer
        Dim tailley As Integer
        Dim rad As Single = (Math.PI / 180)
        ' circleRect is still empty here, so r0 is 0 until it is recomputed from the real circle
        ' further down.
        Dim r0 As Single = circleRect.Width / 2.0
        Dim intensity_max(lo_PROF.Nb_Donnees_lu - 1) As Single

        '''' PULSETEC
        If lo_PROF.type_gonio = numero_gonio.PULSTEC_Lab_03 And PULSETEC_Premier_trace Then
            ' Trace_Detecteur_Pulstec clears PULSETEC_Premier_trace, so later redraws keep the
            ' existing background instead of rebuilding it. There is no Exit Sub here, so the
            ' circle, axes and direction ray are still drawn on top.
            If RdB_PROF_GammaPlot.Checked Then Trace_Detecteur_Pulstec()
            If RdB_PROF_PoleFigure.Checked Then Trace_FDP_Pulstec()
        End If

        '''' PANALYTICAL
        Panalytical_Premier_trace = True
        ' The flag is forced to True just above, so on a Panalytical goniometer every redraw
        ' rebuilds the background, whatever Trace_Detecteur_Panalytical set it to.
        If lo_PROF.type_gonio = numero_gonio.Panalytical And Panalytical_Premier_trace Then
            If RdB_PROF_GammaPlot.Checked Then Trace_Detecteur_Panalytical()
            If RdB_PROF_PoleFigure.Checked Then Trace_FDP_Panalytical()
            ' Leaving here keeps the overlay empty, so only the Panalytical colour map is visible.
            Exit Sub
        End If

        ' A 2-pixel margin keeps the outer circle's pen inside the bitmap.
        tempx = 2
        tempy = 2
        Dim cx = CInt(PictureBox_prof.Width / 2)
        Dim cy = CInt(PictureBox_prof.Height / 2)
        x1 = PictureBox_prof.Width - 2
        y1 = PictureBox_prof.Height - 2
        circleRect.X = tempx
        circleRect.Y = tempy
        circleRect.Width = x1 - tempx
        circleRect.Height = y1 - tempy
        r0 = circleRect.Width / 2.0
        myGraphics.DrawEllipse(p2, circleRect)
        ' axes 
        myGraphics.DrawLine(p2, New Point(tempx, cy), New Point(x1, cy))
        myGraphics.DrawLine(p2, New Point(cx, tempy), New Point(cx, y1))

        '''Cas  PULSTEC : direction du profil choisi
        If lo_PROF.type_gonio = numero_gonio.PULSTEC_Lab_03 Then
            ' On Pulstec the scan dots are not drawn; a single ray from the centre marks the
            ' chosen profile direction instead.
            p2.Color = Color.OrangeRed
            Dim Debut_scan, Nb_scans_dim As Integer
            Dim alpha As Single
            ' In the single-file case, the first loop finds the first scan of the marked scan's
            ' measurement file and the second finds the first scan after it. When a VB For loop
            ' runs to completion its counter ends one past the limit, so a block that reaches the
            ' last scan is still counted in full.
            If lo_PROF.type_scan = TYPE_file_MES.Fichier_uniq Then
                Dim scan_debut As Long
                For scan_debut = 0 To lo_PROF.Nb_Scans - 1
                    If lo_PROF.Fich_MES_Index(scan_debut) = lo_PROF.Fich_MES_Index(lo_PROF.le_scan_marque) Then Exit For
                Next
                Dim fin_scan As Long
                For fin_scan = scan_debut To lo_PROF.Nb_Scans - 1
                    If lo_PROF.Fich_MES_Index(fin_scan) <> lo_PROF.Fich_MES_Index(lo_PROF.le_scan_marque) Then Exit For
                Next
                Debut_scan = scan_debut
                Nb_scans_dim = fin_scan - scan_debut
            Else
                Debut_scan = 0
                Nb_scans_dim = lo_PROF.Nb_Scans
            End If
            ' PRF_Profile is spread over a full turn of Nb_scans_dim steps. For example, 90 of 360
            ' scans gives 90°, so the ray ends at (2·cx, cy) on the right, because angles run
            ' clockwise from the top.
            alpha = PRF_Profile * 360 / Nb_scans_dim * rad
            x1 = CInt(cx + cx * Math.Sin(alpha))
            y1 = CInt(cy - cx * Math.Cos(alpha))
            myGraphics.DrawLine(p2, New Point(cx, cy), New Point(x1, y1))
            ' The label shows the marked scan's angle relative to the start of its block, on the
            ' same 360/Nb_scans_dim scale.
            lbl_phikhi.Text = "Alpha: " & ((lo_PROF.le_scan_marque - Debut_scan) * 360 / Nb_scans_dim).ToString("#0.00") & "°"
            Exit Sub
        End If

        ' Each scan becomes a dot on a stereographic projection, with khi giving the radius and
        ' phi the direction.
        For i = 0 To lo_PROF.Nb_Scans - 1 Step 1
            tailley = 72
            taillex = 36
            Rayon = lo_PROF.khi(i) * rad
            ' Stereographic radius: khi = 0 lands on the centre and khi = 90° gives tan(45°) = 1,
            ' i.e. the outer circle r0.
            Rmini = r0 * Math.Tan(Rayon / 2)

            ' Dot size grows with the radius. For Rmini = 180: nx = CInt(15.7)+1 = 17 and ny =
            ' CInt(5)+1 = 6, so the dot is 6 pixels wide.
            nx = CInt(2 * Rmini * Math.PI / tailley) + 1
            ny = CInt(Rmini / taillex) + 1
            nx = Math.Min(nx, ny)

            myColor = Color.GhostWhite
            ' When a fit is shown, scans below BIN_range are coloured by their Rwp value on a jet
            ' scale capped at NUD_scale_WRP. The highlighted-profile colour is then not used.
            If flagfit Then
                If BIN_range - 1 >= i Then
                    myColor = jetcolorbar(0.0, NUD_scale_WRP.Value, BIN_WRP(i))
                    nx = nx * 1.5
                    lbl_phikhi.Text = "j = " & Math.Round(lo_PROF.phi(BIN_range - 1), 2).ToString & "° - c = " & Math.Round(lo_PROF.khi(BIN_range - 1), 2).ToString & "°"
                    lbl_WRP.Text = "Rwp = " & Math.Round(BIN_WRP(BIN_range - 1), 3).ToString
                End If
            ElseIf PRF_Profile - 1 = i Then
                myColor = Color.OrangeRed
                ' The selected profile is drawn three times larger, with at least 4 pixels, so it
                ' stays visible near the centre where Rmini is small.
                nx = Math.Max(4, nx * 3)
                lbl_phikhi.Text = "j = " & Math.Round(lo_PROF.phi(PRF_Profile - 1), 2).ToString & "° - c = " & Math.Round(lo_PROF.khi(PRF_Profile - 1), 2).ToString & "°"
            End If
            Dim b As New System.Drawing.SolidBrush(myColor)
            ' The angle -phi-90° puts phi = 0 straight above the centre and phi = 90° to the left,
            ' because screen Y grows downward.
            X = cx + (Rmini * Math.Cos((-lo_PROF.phi(i) - 90) * rad))
            Y = cy + (Rmini * Math.Sin((-lo_PROF.phi(i) - 90) * rad))
            circleRect.X = CInt(X - nx / 2)
            circleRect.Y = CInt(Y - nx / 2)
            circleRect.Width = CInt(nx)
            circleRect.Height = CInt(nx)
            ' A full 360° pie fills the dot as a disc centred on (X, Y).
            myGraphics.FillPie(b, circleRect, 0, 360)
            b.Dispose()
        Next
    End Sub


    ''''''''''' AFFICHE DETECTOR
    Private Sub Trace_Detecteur_Pulstec()
        ' scans du fichier de mesure choisi
        Dim Debut_scan, Nb_scans_dim As Integer
        ' Finds the scans of the measurement file holding the marked scan; their order along the
        ' block becomes the azimuth around the detector image.
        If lo_PROF.type_scan = TYPE_file_MES.Fichier_uniq Then
            Dim scan_debut As Long
            For scan_debut = 0 To lo_PROF.Nb_Scans - 1
                If lo_PROF.Fich_MES_Index(scan_debut) = lo_PROF.Fich_MES_Index(lo_PROF.le_scan_marque) Then Exit For
            Next
            Dim fin_scan As Long
            For fin_scan = scan_debut To lo_PROF.Nb_Scans - 1
                If lo_PROF.Fich_MES_Index(fin_scan) <> lo_PROF.Fich_MES_Index(lo_PROF.le_scan_marque) Then Exit For
            Next
            Debut_scan = scan_debut
            Nb_scans_dim = fin_scan - scan_debut
            ' The current file index is recorded only in the single-file case.
            Fich_MES_Index_courant = lo_PROF.Fich_MES_Index(lo_PROF.le_scan_marque)
        Else
            Debut_scan = 0
            Nb_scans_dim = lo_PROF.Nb_Scans
        End If

        Dim taille As Integer
        ' The picture box is made square so the circular detector image is not stretched.
        taille = Math.Min(PictureBox_prof.Width, PictureBox_prof.Height)
        PictureBox_prof.Width = taille
        PictureBox_prof.Height = taille
        Dim cx = CInt(PictureBox_prof.Width / 2)
        Dim cy = CInt(PictureBox_prof.Height / 2)

        Dim Pix_angle2theta, Pix_gamma As Integer
        Dim X_dist, Y_dist As Single

        ''' taille image à construire
        Dim Taille_image As Integer

        ' The image side covers 2θ from Deux_theta_Ini up to 180° on each side of the centre. For
        ' example, a start of 150° with a 0.1° step gives 2·30/0.1 = 600 pixels.
        Taille_image = 2 * (180 - lo_PROF.les_scans(lo_PROF.le_scan_marque).Deux_theta_Ini) / lo_PROF.les_scans(lo_PROF.le_scan_marque).Pas2theta

        '''''Tableau qui reçoit l'image BMP
        Dim X_Pixel_BMP_1D(Taille_image * Taille_image - 1) As Single

        ''''''' Calcul rayon théorique
        Dim distance_detecteur, distance_detecteur_PULSETEC, theta, Max_intensite_PF, Min_intensite_PF As Single
        Dim Phi_PF As Single

        ' This is the pixel distance at which the image edge sits at Deux_theta_Ini. With 600
        ' pixels and 150°: 300 / tan(30°) ≈ 519.6.
        distance_detecteur_PULSETEC = Taille_image / 2.0F / Math.Tan(Math.PI - lo_PROF.les_scans(lo_PROF.le_scan_marque).Deux_theta_Ini * rad)

        ''''''Min-Max
        Max_intensite_PF = -Single.MaxValue
        ' Min and max start at the opposite extremes so the first pixel inside the circle sets
        ' both.
        Min_intensite_PF = Single.MaxValue

        ''' boucle pour chaque pixel image du détecteur
        Dim ijkl As Integer
        ijkl = -1
        ' xx walks rows and yy columns; ijkl follows them in row-major order, matching the 1D
        ' layout Faitunecarto receives.
        For xx = 0 To (Taille_image) - 1

            Y_dist = xx - (Taille_image) / 2.0
            For yy = 0 To (Taille_image) - 1
                ijkl = ijkl + 1

                X_dist = yy - (Taille_image) / 2.0

                '''' test hors image
                distance_detecteur = X_dist * X_dist + Y_dist * Y_dist
                ' Pixels outside the inscribed circle of radius Taille_image/2 are left at 0.
                If distance_detecteur > Taille_image * Taille_image / 4.0 Then
                    X_Pixel_BMP_1D(ijkl) = 0
                    Continue For
                End If

                ' calcul phi
                Phi_PF = Math.Atan2(X_dist, -Y_dist)
                If Phi_PF < 0 Then Phi_PF = Phi_PF + Math.PI * 2.0
                ' Phi_PF is the angle clockwise from straight up, in 0–360°. Int(Phi/360·(Nb-1))
                ' picks the scan; with 360 scans, 90° gives scan Debut_scan+89.
                Phi_PF = Phi_PF / rad

                ' angle en pixel
                Pix_gamma = Debut_scan + Int(Phi_PF / 360 * (Nb_scans_dim - 1))
                ' angle 2theta en degré
                theta = Math.PI - Math.Atan(Math.Sqrt(distance_detecteur) / distance_detecteur_PULSETEC)
                ' theta runs from 180° at the centre down to Deux_theta_Ini at the rim. In the
                ' example above, a radius of 300 gives 180 − atan(300/519.6) = 150°.
                theta = theta / Modulepublicfunction.rad
                ' The 2θ angle is turned into a channel index, 0 at the rim. In the example the
                ' centre is (180−150)/0.1 = 300.
                Pix_angle2theta = Int((theta - lo_PROF.les_scans(lo_PROF.le_scan_marque).Deux_theta_Ini) /
                                      lo_PROF.les_scans(lo_PROF.le_scan_marque).Pas2theta)

                ' Angles beyond the end of the measured 2θ range are set to 0 and do not affect
                ' min or max.
                If theta < lo_PROF.les_scans(lo_PROF.le_scan_marque).Deux_theta_Fin Then
                    X_Pixel_BMP_1D(ijkl) = lo_PROF.les_scans(Pix_gamma).X_intensTOUT(Pix_angle2theta)
                    If X_Pixel_BMP_1D(ijkl) > Max_intensite_PF Then Max_intensite_PF = X_Pixel_BMP_1D(ijkl)
                    If X_Pixel_BMP_1D(ijkl) < Min_intensite_PF Then Min_intensite_PF = X_Pixel_BMP_1D(ijkl)
                Else
                    X_Pixel_BMP_1D(ijkl) = 0
                End If
            Next
        Next

        '' Cree la bitmap
        Dim Ma_Carto As Bitmap
        Dim Cod_couleur As Color = Color.DodgerBlue

        Dim label_couleur As String = ""

        ' The colour map is scaled between the min and max found inside the measured range.
        Ma_Carto = Faitunecarto(X_Pixel_BMP_1D, PictureBox_prof.Width, PictureBox_prof.Height, 1, Cod_couleur, Min_intensite_PF, Max_intensite_PF, label_couleur)
        PictureBox_prof.BackgroundImage = Ma_Carto

        PULSETEC_Premier_trace = False
    End Sub

    ''''''''''' Ecrit un fichier TIFF
    Private Sub Trace_Detecteur_Pulstec_TIFF(ByRef Nom_TIFF As String, Optional ByRef Bit_Deth As Integer = 32)
        ' Only a Pulstec goniometer has the per-scan layout this image is rebuilt from; other
        ' instruments write nothing.
        If lo_PROF.type_gonio <> numero_gonio.PULSTEC_Lab_03 Then Exit Sub

        Dim Pix_angle2theta, Pix_gamma As Integer
        Dim X_dist, Y_dist As Single
        Dim distance_detecteur, distance_detecteur_PULSETEC, Phi_PF, theta As Single

        ' taille image à construire
        Dim Taille_image As Integer
        Dim i As Integer
        Dim Debut_scan, Nb_scans_dim, ijkl As Integer

        ''' il peut y avoir deux fichiers Index_file MES dans le profil 
        If lo_PROF.type_scan = TYPE_file_MES.Fichier_uniq Then
            Dim scan_debut As Long
            For scan_debut = 0 To lo_PROF.Nb_Scans - 1
                If lo_PROF.Fich_MES_Index(scan_debut) = lo_PROF.Fich_MES_Index(lo_PROF.le_scan_marque) Then Exit For
            Next
            Dim fin_scan As Long
            For fin_scan = scan_debut To lo_PROF.Nb_Scans - 1
                If lo_PROF.Fich_MES_Index(fin_scan) <> lo_PROF.Fich_MES_Index(lo_PROF.le_scan_marque) Then Exit For
            Next
            Debut_scan = scan_debut
            Nb_scans_dim = fin_scan - scan_debut
        Else
            Debut_scan = 0
            Nb_scans_dim = lo_PROF.Nb_Scans
        End If

        'tableau de reception int
        Taille_image = 2 * (180 - lo_PROF.les_scans(lo_PROF.le_scan_marque).Deux_theta_Ini) / lo_PROF.les_scans(lo_PROF.le_scan_marque).Pas2theta
        ' The pixel mapping below repeats Trace_Detecteur_Pulstec, without the min/max tracking,
        ' so the TIFF matches the image shown on screen.
        Dim X_Pixel_BMP_1D_int(Taille_image * Taille_image - 1) As Single

        ''''''' Calcul rayon théorique
        distance_detecteur_PULSETEC = Taille_image / 2.0F / Math.Tan(Math.PI - lo_PROF.les_scans(lo_PROF.le_scan_marque).Deux_theta_Ini * rad)

        ijkl = -1
        ''' boucle pour chaque pixel image du détecteur
        For xx = 0 To (Taille_image) - 1

            Y_dist = xx - (Taille_image) / 2.0
            For yy = 0 To (Taille_image) - 1
                ijkl = ijkl + 1

                X_dist = yy - (Taille_image) / 2.0

                '''' test hors image
                distance_detecteur = X_dist * X_dist + Y_dist * Y_dist
                If distance_detecteur > Taille_image * Taille_image / 4.0 Then
                    X_Pixel_BMP_1D_int(ijkl) = 0
                    Continue For
                End If

                ' calcul phi
                Phi_PF = Math.Atan2(X_dist, -Y_dist)
                If Phi_PF < 0 Then Phi_PF = Phi_PF + Math.PI * 2.0
                Phi_PF = Phi_PF / rad

                ' angle en pixel
                Pix_gamma = Debut_scan + Int(Phi_PF / 360 * (Nb_scans_dim - 1))
                ' angle 2theta en degré
                theta = Math.PI - Math.Atan(Math.Sqrt(distance_detecteur) / distance_detecteur_PULSETEC)
                theta = theta / Modulepublicfunction.rad
                Pix_angle2theta = Int((theta - lo_PROF.les_scans(lo_PROF.le_scan_marque).Deux_theta_Ini) /
                                  lo_PROF.les_scans(lo_PROF.le_scan_marque).Pas2theta)

                If theta < lo_PROF.les_scans(lo_PROF.le_scan_marque).Deux_theta_Fin Then
                    ' The pixel value is the intensity of scan Pix_gamma at channel
                    ' Pix_angle2theta; pixels outside the circle or past Deux_theta_Fin stay 0.
                    X_Pixel_BMP_1D_int(ijkl) = lo_PROF.les_scans(Pix_gamma).X_intensTOUT(Pix_angle2theta)
                Else
                    X_Pixel_BMP_1D_int(ijkl) = 0
                End If
            Next
        Next

        '' Ecriture TIFF Pulstec
        Dim Fich_tiff As New X_2D_Fichier_TIFF
        Dim F As Integer

        F = FreeFile()

        ' Any existing file is deleted first, so a binary write cannot leave old bytes past the
        ' end of the new data.
        If System.IO.File.Exists(Nom_TIFF) Then System.IO.File.Delete(Nom_TIFF)
        FileOpen(F, Nom_TIFF, OpenMode.Binary, OpenAccess.Write)
        With Fich_tiff
            ' Detector header fields are filled from the goniometer and tube settings; the
            ' remaining fields get fixed values.
            .Omega_CCD = lo_PROF.Theta_Pulstec
            .Phi_CCD = lo_PROF.Phi_Pulstec
            .Xkhi_CCD = lo_PROF.Theta_Pulstec
            .Theta_CCD = lo_PROF.Theta_Pulstec

            .X_Drive = lo_PROF.X_gonio
            .Y_Drive = lo_PROF.Y_gonio
            .Z_Drive = lo_PROF.Z_gonio

            .Shutter_CCD = 1   'flag
            .OS_th_CCD = 0   'flag
            .OS_phi_CCD = 0   'flag
            .OS_chi_CCD = 0   'flag
            .OS_thth_CCD = 0   'flag
            .OS_X_CCD = lo_PROF.Osc_X_gonio
            .OS_Y_CCD = lo_PROF.Osc_Y_gonio
            .OS_Z_CCD = lo_PROF.Osc_Z_gonio

            .Distance_CCD = lo_PROF.Rayon_gonio

            .X_Pixel_Size_CCD = lo_PROF.Le_detecteur_2D.pixel_size_X_mm
            .Y_Pixel_Size_CCD = lo_PROF.Le_detecteur_2D.pixel_size_Y_mm

            .X_centre_CCD = lo_PROF.Le_detecteur_2D.X_centre_mm
            .Y_centre_CCD = lo_PROF.Le_detecteur_2D.Y_centre_mm

            .Alpha_CCD = 0.0    ' angle initial du CCD
            .Beta_CCD = 0.0    'rotation du CCD
            .Gamma_CCD = 0.0    'rotation du CCD

            ' les caracteristiques tube et goniometre
            .Lambda_CCD = lo_PROF.Long_Onde_Moy
            .Calibration_File_CCD = "none"
            .Xray_GC = lo_PROF.mA 'mA
            .Xray_GV = lo_PROF.kV ' kV
            .Optics_CCD = "n"
            .Xray_Filtre = "Fe"
            .Xray_Anode = ""
            ' The anode name is built by concatenating every entry of lo_PROF.tube.
            For i = 0 To lo_PROF.tube.Length - 1
                .Xray_Anode += lo_PROF.tube(i)
            Next

            .Temperature_CCD = 20.0
            .BgPedestral_CCD = 0
            .binning_CCD_X = 1   'binnage ligne
            .binning_CCD_Y = 1   'binnage colonne 
            .BrightPixel_CCD = 0  'non utilise
            .Clip_CCD = 0
            .Exposure_CCD = lo_PROF.Temps_PPas    'temps de comptage
            .Exposure_Units_CCD = "s"   'unites de temps comptage
            .FlatField_CCD = 0    ' non utilise
            .Flip_LR_CCD = 0    ' non utilise
            .Flip_UD_CCD = 0    ' non utilise
            .FrameNumber_CCD = 1   ' non utilise
            .FrameTime_CCD = 0    ' non utilise
            .RecordNumber_CCD = 1     ' non utilise
            .RecordPath_CCD = " "     ' non utilise
            .d_binning = CInt(lo_PROF.Rayon_gonio)
            ' Only 16 is kept as given; every other depth falls back to 32 bits.
            Select Case Bit_Deth
                Case 16

                    .Nb_Bit_Pixel = 16
                Case 32

                    .Nb_Bit_Pixel = 32
                Case Else

                    .Nb_Bit_Pixel = 32
            End Select

            .Nb_Pixel_X = Taille_image
            .Nb_pixel_Y = Taille_image
            .NbpixX_CCD = Taille_image
            .NbpixY_CCD = Taille_image
            ' The image is square, so the intensity array has Taille_image² values, copied in the
            ' same row-major order they were built in.
            .Intensite_CCD = New Single(.Nb_Pixel_X * .Nb_pixel_Y - 1) {}

            For i = 0 To .Nb_Pixel_X * .Nb_pixel_Y - 1
                .Intensite_CCD(i) = X_Pixel_BMP_1D_int(i)
            Next i
        End With

        ' The file number from FreeFile must be closed after the write so it can be reused.
        Fich_tiff.Write(F)
        FileClose(F)
    End Sub

    '' Ecriture TIFF du detector Pulstec dans DirName_TORVATRO
    Private Sub Trace_Detecteur_Pulstec_All_TIFF(ByRef Nom_TIFF As String, Optional ByRef Bit_Deth As Integer = 32)

        ' Writes one TIFF per measurement file into DirName_TORVATRO, named after the file of its
        ' first scan.
        Call Public_Functions.debut_PGB("Conversion to TIFF", 0, 0)
        Dim i1 As Integer
        For i1 = 0 To lo_PROF.Nb_Scans - 1

            ' Shows progress against the scan count.
            Call Public_Functions.active_PGB(i1, lo_PROF.Nb_Scans - 1, 0, 0)
            Dim Nom_Fich_Int As String
            ' The file is named after the measurement file of scan i1, which is the first scan of
            ' its block.
            Nom_Fich_Int = DirName_TORVATRO + "\" & lo_PROF.Fich_MES_Nom(i1) & "_Detector.TIFF"

            ' Trace_Detecteur_Pulstec_TIFF reads le_scan_marque, so it is set to the block's first
            ' scan. It stays at the last block's first scan afterwards.
            lo_PROF.le_scan_marque = i1
            Call Trace_Detecteur_Pulstec_TIFF(Nom_Fich_Int, Bit_Deth)

            ' Skips the rest of the block. For indices [0,0,0,1,1], the first pass exports scan 0,
            ' stops i1 at 3, and steps back to 2, so Next moves to scan 3 for the second file.
            While lo_PROF.Fich_MES_Index(i1) = lo_PROF.Fich_MES_Index(lo_PROF.le_scan_marque) And i1 < lo_PROF.Nb_Scans - 1
                i1 = i1 + 1
            End While
            ' The step back is skipped when the loop stopped on the last scan of the same file, so
            ' Next ends the loop.
            If lo_PROF.Fich_MES_Index(i1) <> lo_PROF.Fich_MES_Index(lo_PROF.le_scan_marque) Then i1 = i1 - 1

        Next i1

        Call Public_Functions.fin_PGB()

    End Sub

    ''' <summary>
    ''' Draws the Pulstec pole figure on the shared myGraphics, placing each scan by the diffraction
    ''' vector computed from the peak of the marked scan.
    ''' </summary>
    Private Sub Trace_FDP_Pulstec()
        Dim cx, cy, x1, y1, tempx, tempy As Integer
        Dim circleRect As Rectangle
        Dim p2 As System.Drawing.Pen
        Dim X, Y As Single
        Dim myColor As Color

        Dim Rayon As Single
        Dim nx As Single
        Dim ny As Single
        Dim taillex As Integer
        Dim tailley As Integer
        Dim r0 As Single

        p2 = New System.Drawing.Pen(System.Drawing.Color.GhostWhite, 1.0)
        Dim Phi_PULSTEC, Gamma_Pulstec, Theta_Echantillon, delta_ech As Single
        Phi_PULSTEC = lo_PROF.les_scans(lo_PROF.le_scan_marque).Phi
        With lo_PROF.les_scans(lo_PROF.le_scan_marque)

            Dim theta_max As Single = -1000
            Dim i_max As Integer
            ' Finds the channel of highest intensity in the marked scan; the running maximum
            ' starts at -1000.
            For i = 0 To .Nb_Donnees_lu - 1

                If .X_intensTOUT(i) > theta_max Then
                    i_max = i
                    theta_max = .X_intensTOUT(i)
                End If

            Next
            ' The peak 2θ is written into NUD_scale_WRP, which jetcolorbar below also uses as its
            ' upper limit. The value must lie inside the control's Minimum–Maximum, which
            ' NumericUpDown enforces.
            NUD_scale_WRP.Value = .Deux_theta(i_max)
            ' eta is half the angle from the peak to 180°. A peak at 156° gives (180−156)/2 = 12°.
            delta_ech = (180 - NUD_scale_WRP.Value) / 2

        End With

        tempx = 2
        tempy = 2
        cx = CInt(PictureBox_prof.Width / 2)
        cy = CInt(PictureBox_prof.Height / 2)
        x1 = PictureBox_prof.Width - 2
        y1 = PictureBox_prof.Height - 2
        ' Clears the detector background so only the pole-figure overlay is visible.
        PictureBox_prof.BackgroundImage = Nothing
        'plateforme
        circleRect.X = tempx
        circleRect.Y = tempy
        circleRect.Width = x1 - tempx
        circleRect.Height = y1 - tempy
        r0 = circleRect.Width / 2.0
        myGraphics.DrawEllipse(p2, circleRect)
        ' axes
        myGraphics.DrawLine(p2, New Point(tempx, cy), New Point(x1, cy))
        myGraphics.DrawLine(p2, New Point(cx, tempy), New Point(cx, y1))

        ' trace le profil du detecteur
        For i = 0 To lo_PROF.Nb_Scans - 1 Step NUD_Gamma_Step.Value

            ' Dot sizes follow the same rule as in PROF_drawPF. The loop steps through the scans
            ' by NUD_Gamma_Step.
            tailley = 72
            taillex = 36

            ' positionne les echantillons sur la plateforme
            Calcul_Diff_Vect_Pulstec(delta_ech, lo_PROF.les_scans(i).Khi,
                                     CSng(i Mod 500) * 360 / 500,
                                     lo_PROF.les_scans(i).Phi,
                                     Theta_Echantillon, Gamma_Pulstec)
            ' The declination comes back in radians, so tan(Theta/2) gives the stereographic
            ' radius directly. The rotation angle passed in is (i mod 500)·360/500, so scan 125
            ' gives 90°.
            Rayon = r0 * Math.Tan(Theta_Echantillon / 2)

            nx = CInt(2 * Rayon * Math.PI / tailley) + 1
            ny = CInt(Rayon / taillex) + 1
            nx = Math.Min(nx, ny)

            myColor = Color.GhostWhite

            If flagfit Then
                If BIN_range - 1 >= i Then
                    myColor = jetcolorbar(0.0, NUD_scale_WRP.Value, BIN_WRP(i))
                    nx = nx * 1.5

                    lbl_phikhi.Text = "j = " & Math.Round(lo_PROF.phi(BIN_range - 1), 2).ToString & "° - c = " & Math.Round(lo_PROF.khi(BIN_range - 1), 2).ToString & "°"
                    lbl_WRP.Text = "Rwp = " & Math.Round(BIN_WRP(BIN_range - 1), 3).ToString

                End If

            ElseIf PRF_Profile - 1 = i Then
                myColor = Color.OrangeRed
                ' Unlike PROF_drawPF, the enlarged dot has no 4-pixel minimum.
                nx = nx * 3
                lbl_phikhi.Text = "j = " & Math.Round(lo_PROF.phi(PRF_Profile - 1), 2).ToString & "° - c = " & Math.Round(lo_PROF.khi(PRF_Profile - 1), 2).ToString & "°"
            End If
            Dim b As New System.Drawing.SolidBrush(myColor)
            ' Gamma_Pulstec is already in radians; angle 0 points right, and positive angles go
            ' downward on screen.
            X = cx + (Rayon * Math.Cos(Gamma_Pulstec))
            Y = cy + (Rayon * Math.Sin(Gamma_Pulstec))
            circleRect.X = CInt(X - nx / 2)
            circleRect.Y = CInt(Y - nx / 2)
            circleRect.Width = CInt(nx)
            circleRect.Height = CInt(nx)

            myGraphics.FillPie(b, circleRect, 0, 360)
            b.Dispose()

        Next

    End Sub

    ''' <summary>
    ''' Angles come in as degrees. Decli and Azi are returned through ByRef as the polar angle of
    ''' the vector from the z axis and its azimuth in the x–y plane, both in radians.
    ''' </summary>
    Private Sub Calcul_Diff_Vect_Pulstec(ByRef eta As Single,
                                         ByRef psi As Single,
                                         ByRef alpha As Single,
                                         ByRef phi As Single,
                                         ByRef Decli As Single,
                                         ByRef Azi As Single)
        '' calcul par rapport aux axes du détecteur

        Dim ceta, seta, cpsi, spsi, calpha, salpha As Single
        Dim cphi, sphi As Single
        Dim x, y, z As Single

        ceta = Math.Cos(eta * rad)
        seta = Math.Sin(eta * rad)
        cpsi = Math.Cos(psi * rad)
        spsi = Math.Sin(psi * rad)
        calpha = Math.Cos(alpha * rad)
        salpha = Math.Sin(alpha * rad)
        cphi = Math.Cos(phi * rad)
        sphi = Math.Sin(phi * rad)

        ' Check case: with eta = 0 the vector is (sin psi·cos phi, sin psi·sin phi, cos psi), so
        ' Decli = psi and Azi = phi.
        x = ceta * spsi * cphi - seta * cpsi * cphi * calpha - seta * sphi * salpha
        y = ceta * spsi * sphi - seta * cpsi * sphi * calpha + seta * cphi * salpha
        z = ceta * cpsi + seta * spsi * calpha

        Decli = Math.Acos(z)
        Azi = Math.Atan2(y, x)

    End Sub

    ''' <summary>
    ''' Shows Panalytical data as a raw image: one row per scan and one column per data point, with
    ''' no angular remapping.
    ''' </summary>
    Private Sub Trace_Detecteur_Panalytical()

        ' carré 
        Dim taille As Integer
        ' The picture box is made square, even though the data grid need not be.
        taille = Math.Min(PictureBox_prof.Width, PictureBox_prof.Height)
        PictureBox_prof.Width = taille
        PictureBox_prof.Height = taille
        Dim cx = CInt(PictureBox_prof.Width / 2)
        Dim cy = CInt(PictureBox_prof.Height / 2)

        ' pour chaque chi
        Dim X_CCD_size As Integer = lo_PROF.les_scans(0).Nb_Donnees_lu
        ' Row width is taken from scan 0, so every scan must hold at least that many points.
        Dim Y_CCD_Size As Integer = lo_PROF.Nb_Scans
        Dim X_Pixel_BMP_1D(X_CCD_size * Y_CCD_Size - 1) As Single
        Dim intensity_max As Single
        Dim intensity_min As Single
        Dim ij As Integer
        ij = -1
        ' Scan Y fills row Y in row-major order, matching the flat layout Faitunecarto reads.
        For Y = 0 To Y_CCD_Size - 1
            For x = 0 To X_CCD_size - 1
                ij = ij + 1
                Dim gamma As Single = lo_PROF.les_scans(Y).X_gonio
                X_Pixel_BMP_1D(ij) = lo_PROF.les_scans(Y).X_intensTOUT(x)
            Next
        Next

        ' The seed reads element 1, so scan 0 needs at least two points.
        intensity_max = lo_PROF.les_scans(0).X_intensTOUT(1)
        intensity_min = intensity_max

        For scan = 0 To lo_PROF.Nb_Scans - 1
            ' PLINQ Max and Min give each scan's extremes, which are folded into the overall
            ' range.
            intensity_max = Math.Max(intensity_max, lo_PROF.les_scans(scan).X_intensTOUT.AsParallel.Max)
            intensity_min = Math.Min(intensity_min, lo_PROF.les_scans(scan).X_intensTOUT.AsParallel.Min)

        Next
        ' The colour scale's upper bound is set to 20, so intensities above it map to the top
        ' colour; only the computed minimum is passed on.
        intensity_max = 20

        ' code BMP pour une carto
        Dim Cod_couleur As Color = Color.DodgerBlue
        Dim label_couleur As String = ""

        Dim Ma_Carto As Bitmap

        Ma_Carto = Faitunecarto(X_Pixel_BMP_1D, PictureBox_prof.Width, PictureBox_prof.Height, 1, Cod_couleur,
                                 intensity_min, intensity_max, label_couleur)
        PictureBox_prof.BackgroundImage = Ma_Carto

        ' PROF_drawPF sets this flag back to True before testing it, so clearing it here does not
        ' stop the next rebuild.
        Panalytical_Premier_trace = False
    End Sub

End Class
