' Computes lattice-plane spacings and their diffraction angles for a crystal phase, draws the 2D
' detector image into PictureBox1, copies the form's correction settings into the detector object,
' and shows the current image's header values on the form. All of this works through the shared
' Lo_X_2D object, and every routine that uses it without first checking it exits early when it is
' Nothing. The plotting routines follow a fixed order: start the progress bar, read parameters
' (lecture_param), compute angles, draw through Lo_X_2D.Le_graphics into a new bitmap, swap that
' bitmap into the picture box, then fill the charts. Corrige_tout fills Lo_X_2D.Corrections and
' le_Detecteur from the controls and only then asks Lo_X_2D to correct the current image.
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Windows.Forms.PictureBox
Imports System.Timers
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D
Imports System.Management
Imports System.Speech.Synthesis



Partial Public Class Detect2D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills d_hkl for every plane from the lattice parameters using the formula for the phase's
    ''' crystal system, then turns each d into a 2θ angle through Bragg's law; lattice angles are in
    ''' degrees and are converted to radians in each formula.
    ''' </summary>
    Sub Calcul_dtheta(ByRef La_Phase As Structure_Phase, ByRef Lambda As Single)

        Dim temp As Double
        Dim xx As Double, yy As Double, zz As Double, c1 As Double, c2 As Double, c3 As Double
        Dim k As Integer

        'On calcul ici teta ' , en fonction de la ligne h k l, du système cristallin et des paramètres de maille

        With La_Phase
            ' An unrecognised SystemCrist leaves every d_hkl unchanged, and the Bragg loop below
            ' still runs on those old values.
            Select Case .SystemCrist
                Case "Cubic"
                    'On calcule d 
                    For k = 0 To .Nb_Plans - 1
                        ' Example with a = 4 and plane (1,1,1): sqrt(3) = 1.732, so d = 4 / 1.732
                        ' = 2.309; if h, k and l are all 0, Double division gives an infinite d
                        ' and the angle below comes out as 0.
                        .plans(k).d_hkl = .latt_a / Math.Sqrt(Math.Pow(.plans(k).h, 2) + Math.Pow(.plans(k).k, 2) + Math.Pow(.plans(k).l, 2))
                    Next k

                Case "Hexagonal"
                    'On calcule d
                    For k = 0 To .Nb_Plans - 1
                        ' Hexagonal axes: 1/d² = 4/3·(h²+hk+k²)/a² + l²/c², written here with a
                        ' pulled out of the square root, so d = a / sqrt(4/3·(h²+hk+k²) +
                        ' l²·a²/c²).
                        .plans(k).d_hkl = .latt_a / Math.Sqrt(4 / 3 * (Math.Pow(.plans(k).h, 2) + Math.Pow(.plans(k).k, 2) + .plans(k).h * .plans(k).k) + Math.Pow(.plans(k).l, 2) * .latt_a * .latt_a / .latt_c / .latt_c)
                    Next k

                Case "Trigonal"
                    'On calcule d
                    For k = 0 To .Nb_Plans - 1
                        ' Trigonal phases use the same hexagonal-axes formula.
                        .plans(k).d_hkl = .latt_a / Math.Sqrt(4 / 3 * (Math.Pow(.plans(k).h, 2) + Math.Pow(.plans(k).k, 2) + .plans(k).h * .plans(k).k) + Math.Pow(.plans(k).l, 2) * .latt_a * .latt_a / .latt_c / .latt_c)
                    Next k

                Case "Tetragonal"
                    'On calcule d
                    For k = 0 To .Nb_Plans - 1
                        .plans(k).d_hkl = .latt_a / Math.Sqrt(Math.Pow(.plans(k).h, 2) + Math.Pow(.plans(k).k, 2) + Math.Pow(.plans(k).l, 2) * .latt_a * .latt_a / .latt_c / .latt_c)
                    Next k

                Case "Orthorhombic"
                    'On calcule d
                    For k = 0 To .Nb_Plans - 1
                        ' Orthogonal axes, so 1/d² = (h/a)² + (k/b)² + (l/c)², using all three
                        ' lengths.
                        .plans(k).d_hkl = 1 / (Math.Sqrt(Math.Pow(.plans(k).h / .latt_a, 2) + Math.Pow(.plans(k).k / .Latt_b, 2) + Math.Pow(.plans(k).l / .latt_c, 2)))
                    Next k

                Case "Monoclinic"
                    'On calcule d
                    For k = 0 To .Nb_Plans - 1
                        ' Monoclinic with β as the non-right angle: temp accumulates sin²β/d², so
                        ' d = sinβ / sqrt(temp).
                        temp = Math.Pow(.plans(k).h / .latt_a, 2)
                        temp = temp + Math.Pow(.plans(k).l / .latt_c, 2)
                        temp = temp + Math.Pow(.plans(k).k * Math.Sin(.latt_be * Math.PI / 180) / .Latt_b, 2)
                        temp = temp - 2 * .plans(k).h * .plans(k).l * Math.Cos(.latt_be * Math.PI / 180) / .latt_a / .latt_c
                        .plans(k).d_hkl = Math.Sin(.latt_be * Math.PI / 180) / Math.Sqrt(temp)
                    Next k

                Case "Triclinic"
                    'On cherche d
                    'Calcul des termes xx, yy et zz
                    For k = 0 To .Nb_Plans - 1
                        ' yy, zz and xx are the cosines of the reciprocal angles α*, β* and γ*;
                        ' they depend only on the lattice, so each plane gets the same values.
                        yy = (Math.Cos(.latt_ga * Math.PI / 180) * Math.Cos(.latt_be * Math.PI / 180) - Math.Cos(.latt_al * Math.PI / 180)) / Math.Sin(.latt_ga * Math.PI / 180) / Math.Sin(.latt_be * Math.PI / 180)
                        zz = (Math.Cos(.latt_al * Math.PI / 180) * Math.Cos(.latt_ga * Math.PI / 180) - Math.Cos(.latt_be * Math.PI / 180)) / Math.Sin(.latt_al * Math.PI / 180) / Math.Sin(.latt_ga * Math.PI / 180)
                        xx = (Math.Cos(.latt_al * Math.PI / 180) * Math.Cos(.latt_be * Math.PI / 180) - Math.Cos(.latt_ga * Math.PI / 180)) / Math.Sin(.latt_al * Math.PI / 180) / Math.Sin(.latt_be * Math.PI / 180)

                        ' c1, c2 and c3 are the reciprocal lengths a*, b* and c*, each built from
                        ' a direct length, one direct angle and the sine of one reciprocal angle.
                        c1 = 1 / .latt_a / Math.Sin(.latt_be * Math.PI / 180) / Math.Sin(Math.Acos(xx))
                        c2 = 1 / .Latt_b / Math.Sin(Math.Acos(yy)) / Math.Sin(.latt_ga * Math.PI / 180)
                        c3 = 1 / .latt_c / Math.Sin(.latt_al * Math.PI / 180) / Math.Sin(Math.Acos(zz))

                        ' temp becomes 1/d² as the full quadratic form, with squared terms plus
                        ' 2hk·a*b*·cosγ*, 2kl·b*c*·cosα* and 2lh·c*a*·cosβ*.
                        temp = Math.Pow(.plans(k).h * c1, 2)
                        temp = temp + Math.Pow(.plans(k).k * c2, 2)
                        temp = temp + Math.Pow(.plans(k).l * c3, 2)
                        'On ajoute 2hk ab +2kl bc + 2lh ca
                        temp = temp + 2 * .plans(k).h * .plans(k).k * c1 * c2 * xx
                        temp = temp + 2 * .plans(k).k * .plans(k).l * c2 * c3 * yy
                        temp = temp + 2 * .plans(k).l * .plans(k).h * c3 * c1 * zz
                        .plans(k).d_hkl = Math.Sqrt(1 / temp)
                    Next k
            End Select
            For k = 0 To .Nb_Plans - 1

                ' Bragg's law gives sinθ = λ/(2d), so Lambda and d_hkl must be in the same length
                ' unit.
                temp = Lambda / 2 / .plans(k).d_hkl
                ' When λ/(2d) exceeds 1, the plane cannot diffract at this wavelength, and the
                ' width is set to the 180° limit.
                If temp > 1 Then
                    .plans(k).Largeur_bande = 180.0!
                Else
                    ' Stores 2θ in degrees; with λ = 1.5406 and d = 2.309, temp = 0.3336, asin =
                    ' 19.49°, so the stored value is 38.98°.
                    .plans(k).Largeur_bande = Math.Asin(temp) * 2 * 180 / Math.PI
                End If

                'FIN du calcul de teta
            Next k
        End With

    End Sub

    ''' <summary>
    ''' Full redraw: the detector image, the optional gamma-integrated 2θ chart in Chart2, and the
    ''' histogram in Chart1.
    ''' </summary>
    Friend Sub Trace_tout()

        Dim PictureBox_Image As Bitmap

        If IsNothing(Lo_X_2D) Then
            Exit Sub
        End If

        Call debut_PGB("Plotting in progress", 0, 0)
        ' Parameters are read before Calcul_Angles so the angles use the current form values.
        Call lecture_param()

        Lo_X_2D.Calcul_Angles()
        ' A new Bitmap with zero width or height throws, so a collapsed picture box falls back to
        ' 468 pixels.
        If PictureBox1.Width < 1 Then
            PictureBox1.Width = 468
        End If
        If PictureBox1.Height < 1 Then
            PictureBox1.Height = 468
        End If

        ' Color_Channel 6 marks gamma–2θ display mode; Transfert_to_instantgraph also branches on
        ' this value.
        If RdB_Canal_Gamma_2Theta.Checked Then
            Lo_X_2D.Color_Channel = 6
            Lo_X_2D.Color_Fill = 2
        End If
        PictureBox_Image = New Bitmap(PictureBox1.Width, PictureBox1.Height, Imaging.PixelFormat.Format32bppArgb)

        'On copie l'image dans l'image de la picture box
        If Lo_X_2D.Le_graphics IsNot Nothing Then Lo_X_2D.Le_graphics.Dispose()
        ' The previous Graphics was disposed just above, so Plot_Graphics always draws into the
        ' new bitmap.
        Lo_X_2D.Le_graphics = Graphics.FromImage(PictureBox_Image)
        Lo_X_2D.Plot_Graphics()
        ' The old image is disposed only after the new one is assigned, so the picture box never
        ' shows a disposed image.
        Dim Old_Image As Image = PictureBox1.Image
        PictureBox1.Image = PictureBox_Image
        If Old_Image IsNot Nothing Then Old_Image.Dispose()
        ' Lets the picture box repaint before the slower integration and chart work that follows.
        Application.DoEvents()

        'On affiche le graphique
        If ToolStripBtn_InstantGraph.Checked Then
            ' Gamma integration runs only when the instant graph button is checked, before Chart2
            ' is built from its result.
            Lo_X_2D.Integration_gamma()
            Lo_X_2D.Create_2Theta_Chart(Chart2)
            Chart2.Visible = True
        Else
            Chart2.Visible = False
        End If

        Lo_X_2D.Create_Histo_Chart(Chart1)

        Call fin_PGB()
    End Sub
    ''' <summary>
    ''' Redraws only the detector image, with no chart work and no switch to gamma–2θ mode.
    ''' </summary>
    Private Sub Trace_Cliche_Courant()

        Dim PictureBox_Image As Bitmap

        If IsNothing(Lo_X_2D) Then
            Exit Sub
        End If

        Call debut_PGB("Plotting in progress", 0, 0)
        Call lecture_param()

        Lo_X_2D.Calcul_Angles()
        If PictureBox1.Width < 1 Then
            PictureBox1.Width = 468
        End If
        If PictureBox1.Height < 1 Then
            PictureBox1.Height = 468
        End If
        PictureBox_Image = New Bitmap(PictureBox1.Width, PictureBox1.Height, Imaging.PixelFormat.Format32bppArgb)
        If Lo_X_2D.Le_graphics IsNot Nothing Then Lo_X_2D.Le_graphics.Dispose()
        Lo_X_2D.Le_graphics = Graphics.FromImage(PictureBox_Image)

        Lo_X_2D.Plot_Graphics()
        Application.DoEvents()
        Dim Old_Image As Image = PictureBox1.Image
        PictureBox1.Image = PictureBox_Image
        If Old_Image IsNot Nothing Then Old_Image.Dispose()

        Call fin_PGB()

    End Sub
    ''' <summary>
    ''' Unlike Trace_Cliche_Courant, no Calcul_Angles call or size fallback comes before the
    ''' drawing, and the previous Le_graphics and picture box image are replaced without being
    ''' disposed.
    ''' </summary>
    Private Sub Trace_Cliche_Somme()

        Dim PictureBox_Image As Bitmap

        If IsNothing(Lo_X_2D) Then
            Exit Sub
        End If

        Call debut_PGB("Plotting in progress", 0, 0)
        Call lecture_param()

        PictureBox_Image = New Bitmap(PictureBox1.Width, PictureBox1.Height, Imaging.PixelFormat.Format32bppArgb)
        Lo_X_2D.Le_graphics = Graphics.FromImage(PictureBox_Image)
        Lo_X_2D.Plot_Graphics()
        Application.DoEvents()
        PictureBox1.Image = PictureBox_Image

        Call fin_PGB()
    End Sub


    ''' <summary>
    ''' Scales an image to fit picBox with its aspect ratio kept, then shows the result; any
    ''' exception is reported in a message box.
    ''' </summary>
    Private Sub AutosizeImagePF_X_2D(ByVal ImagePath As Image, ByRef picBox As PictureBox, Optional ByVal pSizeMode As PictureBoxSizeMode = PictureBoxSizeMode.CenterImage)
        Try

            picBox.Image = Nothing
            picBox.SizeMode = pSizeMode

            Dim tBitmap As Bitmap = Nothing
            Dim dDivide As Double

            tBitmap = CType(ImagePath, Bitmap)

            Dim dWidthRatio As Double = CDbl(tBitmap.Width) / CDbl(picBox.Width)
            Dim dHeightRatio As Double = CDbl(tBitmap.Height) / CDbl(picBox.Height)
            ' The larger of the two ratios is the divisor, so both scaled sides fit; for 1024×512
            ' into 468×468 the ratios are 2.188 and 1.094, giving 468×234.
            If dWidthRatio > dHeightRatio Then
                dDivide = dWidthRatio
            ElseIf dWidthRatio < dHeightRatio Then
                dDivide = dHeightRatio
            End If
            If dWidthRatio = dHeightRatio Then
                dDivide = dWidthRatio
            End If

            If IsNumeric(dDivide) And dDivide > 0 Then
                Dim bTarget As New Bitmap(CInt(tBitmap.Width / dDivide), CInt(tBitmap.Height / dDivide), PixelFormat.Format32bppArgb)
                bTarget.SetResolution(tBitmap.HorizontalResolution, tBitmap.VerticalResolution)

                Dim g As Graphics = Graphics.FromImage(bTarget)
                ' Nearest-neighbour interpolation copies source pixel values without blending
                ' them.
                g.InterpolationMode = InterpolationMode.NearestNeighbor
                g.DrawImage(tBitmap, New Rectangle(0, 0, CInt(tBitmap.Width / dDivide), CInt(tBitmap.Height / dDivide)), 0, 0, tBitmap.Width, tBitmap.Height, GraphicsUnit.Pixel)
                g.Dispose()
                tBitmap.Dispose()

                picBox.Image = bTarget
            End If
            tBitmap.Dispose()

        Catch ex As Exception

            MsgBox(ex.ToString)

        End Try
    End Sub

    Private Sub btn_help_youtube_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_help_youtube.Click
        Process.Start("https://www.youtube.com/watch?v=-PuWBL9CYeY")
    End Sub

    ''' <summary>
    ''' Copies every correction setting from the form into Lo_X_2D, then runs the correction on the
    ''' current image, which must be the last step.
    ''' </summary>
    Private Sub Corrige_tout()

        If IsNothing(Lo_X_2D) Then
            Exit Sub
        End If


        Lo_X_2D.Les_Parametres.Binning = CInt(NUD_Binning.Value)

        'Correction des signaux aberrants
        If CB_OutLayers.Checked Then
            ' Mode fields use 0 for off; background also uses 1 for the threshold filter and 2 for
            ' rolling ball.
            Lo_X_2D.Corrections.OutLayers_mode = 1
            Lo_X_2D.Corrections.OutLayers_Value = CInt(NUD_OutLayers_Value.Value)
            Lo_X_2D.Corrections.OutLayers_Threshold = CSng(NUD_OutLayers_Threshold.Value)
        Else
            Lo_X_2D.Corrections.OutLayers_mode = 0
        End If
        'Retrait du piedestal
        If CB_Remove_Piedestal.Checked Then
            Lo_X_2D.Corrections.Piedestal_mode = 1
            Lo_X_2D.Corrections.Piedestal_Value = CSng(NUD_Piedestal.Value)
        Else
            Lo_X_2D.Corrections.Piedestal_mode = 0
        End If
        'Pas de correction du Background
        If RdB_Background_None.Checked Then
            Lo_X_2D.Corrections.Back_Ground_mode = 0
        End If
        'Correction du Background filter
        If RdB_Background_Filter.Checked Then
            Lo_X_2D.Corrections.Back_Ground_mode = 1
            Lo_X_2D.Corrections.Back_Ground_Threshold = CSng(NUD_BkG_Threshold.Value)
        End If
        'Correction du Background roll ball
        If RdB_Background_Roll_Ball.Checked Then
            Lo_X_2D.Corrections.Back_Ground_mode = 2
            Lo_X_2D.Corrections.Roll_Ball_Size = CSng(NUD_Roll_Ball_Radius.Value)
            Lo_X_2D.Corrections.Roll_Ball_Binning = CInt(NUD_Roll_Ball_Binning.Value)
        End If
        'Rotation
        If RdB_Rotation_None.Checked Then Lo_X_2D.Corrections.Rotation_Angle = 0
        If RdB_Rotation_90_CW.Checked Then Lo_X_2D.Corrections.Rotation_Angle = 90
        If RdB_Rotation_180_CW.Checked Then Lo_X_2D.Corrections.Rotation_Angle = 180
        If RdB_Rotation_270_CW.Checked Then Lo_X_2D.Corrections.Rotation_Angle = 270
        'Flip
        Lo_X_2D.Corrections.Flip = " "
        If RdB_Flip_X.Checked Then Lo_X_2D.Corrections.Flip = "X"
        If RdB_Flip_Y.Checked Then Lo_X_2D.Corrections.Flip = "Y"
        If RdB_Flip_XY.Checked Then Lo_X_2D.Corrections.Flip = "XY"


        'Correction des pixels morts
        Lo_X_2D.le_Detecteur.Dead_Pixels = New X_2D.X_2D_Zones(4) {}
        If CB_DeadPixel_0.Checked Then
            With Lo_X_2D.le_Detecteur.Dead_Pixels(0)
                .checked = True
                .X_min = CInt(NUD_DeadPix_X_Min_0.Value)
                .Y_min = CInt(NUD_DeadPix_Y_Min_0.Value)
                .X_max = CInt(NUD_DeadPix_X_Max_0.Value)
                .Y_max = CInt(NUD_DeadPix_Y_Max_0.Value)
            End With
        End If
        If CB_DeadPixel_1.Checked Then
            With Lo_X_2D.le_Detecteur.Dead_Pixels(1)
                .checked = True
                .X_min = CInt(NUD_DeadPix_X_Min_1.Value)
                .Y_min = CInt(NUD_DeadPix_Y_Min_1.Value)
                .X_max = CInt(NUD_DeadPix_X_Max_1.Value)
                .Y_max = CInt(NUD_DeadPix_Y_Max_1.Value)
            End With
        End If

        If CB_DeadPixel_2.Checked Then
            With Lo_X_2D.le_Detecteur.Dead_Pixels(2)
                .checked = True
                .X_min = CInt(NUD_DeadPix_X_Min_2.Value)
                .Y_min = CInt(NUD_DeadPix_Y_Min_2.Value)
                .X_max = CInt(NUD_DeadPix_X_Max_2.Value)
                .Y_max = CInt(NUD_DeadPix_Y_Max_2.Value)
            End With
        End If

        If CB_DeadPixel_3.Checked Then
            With Lo_X_2D.le_Detecteur.Dead_Pixels(3)
                .checked = True
                .X_min = CInt(NUD_DeadPix_X_Min_3.Value)
                .Y_min = CInt(NUD_DeadPix_Y_Min_3.Value)
                .X_max = CInt(NUD_DeadPix_X_Max_3.Value)
                .Y_max = CInt(NUD_DeadPix_Y_Max_3.Value)
            End With
        End If

        If CB_DeadPixel_4.Checked Then
            With Lo_X_2D.le_Detecteur.Dead_Pixels(4)
                .checked = True
                .X_min = CInt(NUD_DeadPix_X_Min_4.Value)
                .Y_min = CInt(NUD_DeadPix_Y_Min_4.Value)
                .X_max = CInt(NUD_DeadPix_X_Max_4.Value)
                .Y_max = CInt(NUD_DeadPix_Y_Max_4.Value)
            End With
        End If

        Lo_X_2D.le_Detecteur.Dividing_Factor = CSng(NUD_Dividing_Factor.Value)

        ' The correction receives Lo_X_2D.Dirname as its argument.
        Call Lo_X_2D.Correction_Cliche_Courant(Lo_X_2D.Dirname)

    End Sub

    Private Sub rescalecolors()

    End Sub

    ''' <summary>
    ''' Shows the header values of the current image and detector in labels and copies some of them
    ''' into the editable controls.
    ''' </summary>
    Private Sub affiche_data_premier_TIFF(ByVal kkk As Integer)

        With Lo_X_2D.Le_Cliche_Courant

            'Gonio
            Lbl_Gonio.Text = "Goniometer: Default Values"
            Label44.Text = Math.Round(.Gonio_Deux_Theta, 3).ToString + " ° (default)"
            Label45.Text = Math.Round(.Gonio_Theta, 3).ToString + " ° (default)"
            Label46.Text = Math.Round(.Gonio_Khi, 3).ToString + " ° (default)"
            Label101.Text = Math.Round(.Gonio_Phi, 3).ToString + " ° (default)"

            Lbl_Lamnda.Text = Math.Round(Lo_X_2D.Lambda, 5).ToString + " (default)"

            Label98.Text = Math.Round(.Gonio_X_drive, 2).ToString + " mm"
            Label99.Text = Math.Round(.Gonio_Y_drive, 2).ToString + " mm"
            Label100.Text = Math.Round(.Gonio_Z_drive, 2).ToString + " mm"

        End With

        ' Values with magnitude above 990 are shown as "-", not as a number.
        If Math.Abs(Lo_X_2D.Xray_GC) > 990 Then
            Label123.Text = "- mA"
        Else
            Label123.Text = Lo_X_2D.Xray_GC.ToString + " mA"
        End If

        If Math.Abs(Lo_X_2D.Xray_GV) > 990 Then
            Label122.Text = "- KV"
        Else
            Label122.Text = Lo_X_2D.Xray_GV.ToString + " KV"
        End If

        'Detecteur
        With Lo_X_2D.le_Detecteur

            Lbl_Nb_Pix_Detec2D.Text = .NbpixX_CCD.ToString + " x " + .NbpixY_CCD.ToString + " = " + (.NbpixX_CCD * .NbpixY_CCD).ToString
            Label108.Text = "X : " + .binning_X_CCD.ToString + "  Y : " + .binning_Y_CCD.ToString

            Lbl_Temperature.Text = Math.Round(.Temperature_CCD, 2).ToString + " °C"

            ' A distance whose magnitude exceeds 9990 is still shown, but with a "(default)" tag.
            If Math.Abs(.Sample_Distance_mm) > 9990 Then
                Lbl_Distance.Text = Math.Round(.Sample_Distance_mm, 2).ToString + " mm (default)"
            Else
                Lbl_Distance.Text = Math.Round(.Sample_Distance_mm, 2).ToString + " mm"
            End If
            ' Setting a NumericUpDown value outside its Minimum–Maximum range throws.
            NUD_Distance.Value = CDec(.Sample_Distance_mm)

            If Math.Abs(.pixel_size_X_mm) > 9990 Then
                Lbl_PixelSize.Text = Math.Round(.pixel_size_X_mm, 4).ToString + " / " + Math.Round(.pixel_size_Y_mm, 4).ToString + " mm (default)"
            Else
                Lbl_PixelSize.Text = Math.Round(.pixel_size_X_mm, 4).ToString + " / " + Math.Round(.pixel_size_Y_mm, 4).ToString + " mm"
            End If

            Lbl_X_Center.Text = Math.Round(.X_centre_mm_bin, 2).ToString + " mm (default)"
            ' The centre is divided by the binning, with Math.Max(1, …) keeping a zero or negative
            ' binning from being used as the divisor.
            NUD_Xcentre.Value = CDec(.X_centre_mm_bin / Math.Max(1, Lo_X_2D.Les_Parametres.Binning))
            Lbl_Y_Center.Text = Math.Round(.Y_centre_mm_bin, 2).ToString + " mm (default)"
            NUD_Ycentre.Value = CDec(.Y_centre_mm_bin / Math.Max(1, Lo_X_2D.Les_Parametres.Binning))

            'Retournement du CCD
            Label47.Text = .Flip_UD_CCD.ToString
            Label48.Text = .Flip_LR_CCD.ToString
            Label49.Text = .Rotate_CCD.ToString

            Label50.Text = Lo_X_2D.Le_Cliche_Courant.Detect_BgPedestral.ToString

            Label111.Text = Lo_X_2D.Le_Cliche_Courant.Temps_Expo.ToString + " s"
            Label115.Text = .rot1_deg.ToString + " ° (default)"
            Label116.Text = .rot2_deg.ToString + " ° (default)"
            Label117.Text = .rot3_deg.ToString + " ° (default)"

            Label119.Text = .Nb_Bit_Pixel.ToString

        End With

        'Le cliche
        With Lo_X_2D.Le_Cliche_Courant

            Label62.Text = (.Nb_Pixel_X).ToString + " x " + (.Nb_Pixel_Y).ToString + " = " + (.Nb_Pixel_X * .Nb_Pixel_Y).ToString

        End With

        'Les parametres
        With Lo_X_2D.Les_Parametres
            NUD_Binning.Value = .Binning
            If .Masque_bord = 1 Then
                CB_Mask.Checked = True
            Else
                CB_Mask.Checked = False
            End If
            ' Output_Format 1 selects CRM and 2 selects DT2; any other value leaves both radio
            ' buttons as they were.
            Select Case .Output_Format

                Case 1
                    RdB_Format_CRM.Checked = True
                Case 2
                    RdB_format_DT2.Checked = True
                Case 3

            End Select
        End With
    End Sub


    ''' <summary>
    ''' Sends a point to the gamma plot when Color_Channel is 6, which Trace_tout sets in gamma–2θ
    ''' mode, and to the detector plot otherwise.
    ''' </summary>
    Private Sub Transfert_to_instantgraph(ByVal xx As Single, ByVal yy As Single, ByVal num_fig As Integer)

        If Lo_X_2D.Color_Channel = 6 Then
            Transfert_to_instantgraph_Gamma_Plot(xx, yy, num_fig)
        Else
            Transfert_to_instantgraph_Detector_Plot(xx, yy, num_fig)
        End If

    End Sub


End Class
