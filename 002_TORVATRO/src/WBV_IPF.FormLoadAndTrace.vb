' Loading the form sets its controls to defaults, then draws an inverse pole figure of the stored
' directions that belong to one chosen phase. initval runs once on load, sets the phase range from
' the EBSD data and calls vazytrace. vazytrace gathers the matching directions into the shared
' AxeDeso and lttheta arrays, draws them onto a fresh bitmap and shows it in PictureBox_IPF. When
' flagsave is set, the same pass draws a doubled, white-backed image for vazysavela, and the box
' then returns to its size.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Tab
Imports Accord.Math
Imports Accord.Statistics

Partial Public Class WBV_IPF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load only hands over to initval, so all first-time setup lives in one place.
    ''' </summary>
    Private Sub WBV_IPF_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        initval()

    End Sub
    Sub initval()

        btn_color_label.BackColor = Color.FromArgb(255, 38, 46, 54)
        btn_color_point.BackColor = Color.FromArgb(255, 38, 46, 54)

        ' Phases are numbered from 1 here, so the value minus one indexes LesSyms and les_phases.
        PROJ_NUDPhase.Maximum = lo_EBSD.Nbphase

        ComboBoxColoringProj.SelectedItem = ComboBoxColoringProj.Items(0)
        ColorDialog1.Color = Color.GhostWhite
        NUD_oneover.Value = 1

        ' The result is unused, and any exception from this lookup is discarded.
        Try
            Dim test = lo_EBSD.LesSyms(PROJ_NUDPhase.Value - 1)
        Catch ex As Exception

        End Try

        PRM_nbpolefig = 12

        'maj projection
        Dim test2 = lo_EBSD.LesSyms(PROJ_NUDPhase.Value - 1)
        PictureBox_IPF.Refresh()

        ' Draws the first figure with the defaults just set.
        vazytrace()

    End Sub
    ' The colours of the chosen phase's directions, in the order of AxeDesoX/Y/Z, for dots
    ' coloured by the current map.
    Private couleurs_phase() As Color
    ''' <summary>
    ''' Rebuilds the whole figure on each call from wbv_dir and the current control settings.
    ''' </summary>
    Private Sub vazytrace()

        Dim ltwulff As Single
        Dim phiwulff As Single
        Dim tabphi1() As Single
        Dim tabphi2() As Single
        Dim tabphi3() As Single
        Dim k As Integer

        PictureBox_IPF.Refresh()
        PictureBox_IPF.Image = Nothing

        ComboBoxColoringProj.Visible = True
        Label15.Visible = True

        '''''''''''''''''''''

        Dim lenwbv As Integer = wbv_dir.Length

        ' The arrays are first sized for every stored direction, because the count in the chosen
        ' phase is known only after the loop fills them from index 0.
        ReDim lttheta(lenwbv)
        ReDim AxeDesoX(lenwbv)
        ReDim AxeDesoY(lenwbv)
        ReDim AxeDesoZ(lenwbv)
        ReDim tabphi1(lenwbv), tabphi2(lenwbv), tabphi3(lenwbv)
        ReDim couleurs_phase(lenwbv)

        Dim nb_selected As Integer = 0

        For k = 0 To lenwbv - 1

            ' The phase is compared with the control value directly, so wbv_dir phases use the
            ' same 1-based numbering.
            If wbv_dir(k).phase = PROJ_NUDPhase.Value Then
                lttheta(nb_selected) = 0.05235988F '3°
                AxeDesoX(nb_selected) = wbv_dir(k).X
                AxeDesoY(nb_selected) = wbv_dir(k).Y
                AxeDesoZ(nb_selected) = wbv_dir(k).Z
                couleurs_phase(nb_selected) = wbv_dir(k).col
                ' The orientation of the direction's pixel, which the sample-frame plot turns it back by.
                Dim pix_x As Integer = wbv_dir(k).pixel Mod lo_EBSD.NbpixX
                ' Pixel indices run row by row: with NbpixX = 100, pixel 250 gives x = 50 and y =
                ' 2.
                Dim pix_y As Integer = wbv_dir(k).pixel \ lo_EBSD.NbpixX
                tabphi1(nb_selected) = lo_EBSD.Phi1(pix_x, pix_y)
                ' Phi0 takes the middle slot, so the arrays hold the angles in phi1, Phi0, phi2
                ' order.
                tabphi2(nb_selected) = lo_EBSD.Phi0(pix_x, pix_y)
                tabphi3(nb_selected) = lo_EBSD.Phi2(pix_x, pix_y)
                nb_selected += 1
            End If

        Next k

        ' ReDim takes an upper bound, so each array ends with nb_selected + 1 slots; the tabphi
        ' arrays and couleurs_phase keep their full length.
        ReDim Preserve lttheta(nb_selected)
        ReDim Preserve AxeDesoX(nb_selected)
        ReDim Preserve AxeDesoY(nb_selected)
        ReDim Preserve AxeDesoZ(nb_selected)

        If flagsave = False Then
            PictureBox_IPF.BackColor = Color.FromArgb(255, 38, 46, 54)
        Else
            PictureBox_IPF.BackColor = Color.FromArgb(255, 255, 255, 255)
            ' The size is doubled for the saved image and halved again after saving.
            PictureBox_IPF.Width = PictureBox_IPF.Width * 2
            PictureBox_IPF.Height = PictureBox_IPF.Height * 2
        End If

        imagesave = New Bitmap(PictureBox_IPF.Width, PictureBox_IPF.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb) 'pictureboxwulf.dimension
        ' Copies the box's current look, including the background just set, as the base; both
        ' Graphics objects draw onto this one bitmap.
        PictureBox_IPF.DrawToBitmap(imagesave, New Rectangle(0, 0, PictureBox_IPF.Width, PictureBox_IPF.Height))
        graphic_wulf = Graphics.FromImage(imagesave)
        graphic_IPF = Graphics.FromImage(imagesave)

        ' The sample-frame plot, which needs the per-pixel angles, is used only when in-sample is
        ' ticked and neither integration option is.
        If instantplot.CB_in_sample.Checked = True And
           instantplot.CB_Integration.Checked = False And
           instantplot.RB_Integr_Larg.Checked = False Then

            traceaxefdpsample(PictureBox_IPF,
                              ltwulff,
                              phiwulff,
                              tabphi1,
                              tabphi2,
                              tabphi3)

        Else

            traceaxefdp(PictureBox_IPF.Width,
                        PictureBox_IPF.Height,
                        ltwulff,
                        phiwulff)

        End If

        If CB_WULF_IPF.Checked Then
            Select Case lo_EBSD.les_phases(PROJ_NUDPhase.Value - 1).Groupe_Ponc2
                ' Only these hexagonal groups get the hexagonal axes; every other group goes to
                ' trace_main_axes_IPF.
                Case "-3m", "622", "6mm", "6/mmm"
                    trace_main_axes_IPF_HEXA(PictureBox_IPF.Width,
                                                    PictureBox_IPF.Height,
                                                    NUD_maxindice.Value)

                Case "23", "m3"
                    trace_main_axes_IPF(PictureBox_IPF.Width,
                                        PictureBox_IPF.Height,
                                        NUD_maxindice.Value)

                Case "432", "-43m", "m3m"
                    trace_main_axes_IPF(PictureBox_IPF.Width,
                                        PictureBox_IPF.Height,
                                        NUD_maxindice.Value)

                Case Else
                    trace_main_axes_IPF(PictureBox_IPF.Width,
                                        PictureBox_IPF.Height,
                                        NUD_maxindice.Value)

            End Select


        End If


        ' The image is assigned after all drawing, so the box shows the finished bitmap.
        PictureBox_IPF.Image = imagesave

        If flagsave = True Then
            vazysavela(ltwulff, phiwulff)
            PictureBox_IPF.Width = PictureBox_IPF.Width / 2
            PictureBox_IPF.Height = PictureBox_IPF.Height / 2
        End If

    End Sub


End Class
