' Shows one pattern's intensity histogram and optional row and column profiles on Chart1,
' resamples images bilinearly, finds a power-of-two exponent and drives a custom progress bar.
' calculation is the main path: it sizes the per-map-pixel result arrays, reads custom sector
' definitions from DataGridView2, and can build a thickened line mask. It then reads each map
' pixel's pattern from file 55, can average it with its neighbours or combine it with its grain's
' reference pattern, and hands it to integre_tout_1D, with ecritout at the end. All of this relies
' on the shared largeur, hauteur, pat_nbpixX, pat_nbpixY and lo_EBSD state. The progress bar must
' be driven in order: debut_PGB_PatAnal, then active_PGB_PatAnal for each step, then
' fin_PGB_PatAnal.
Partial Public Class PatternAnal
    Inherits System.Windows.Forms.Form

    Private Sub faislhisto(ByVal lepix As Integer, ByVal letype As Integer)
        Dim pixel() As Single
        Try
            ' The pattern read is the one at lepixcurrent, not the lepix argument, and neither
            ' argument is used in the body.
            pixel = Pattern___Sng1D_from_BinaryFile(lepixcurrent)

            Dim lenbpix As Integer = largeur * hauteur
            ' A Single set to Nothing is 0, so the histogram always starts at 0.
            Dim lemin As Single = Nothing
            Dim lemax As Single = Maxifromarray1D(pixel)
            ' A pattern whose maximum is 0 leaves the chart untouched.
            If lemax = Nothing Then
                Exit Try
            End If

            Dim pas As Single = 5
            ' Bin count grows with the logarithm of the pixel count. For 100x100 pixels it is 1 +
            ' 10*ln(10000)/3 = 31.7, which the Integer conversion rounds to 32.
            Dim nb_intervals As Integer = 1 + 10 * Math.Log(lenbpix) / 3
            ' With lemax 255 and 32 bins, pas is 255/32 = 7.97. A pixel of 100 then lands in bin
            ' Int(100/7.97) = 12.
            pas = (lemax - lemin) / nb_intervals
            If pas = Nothing Then
                pas = 1
            End If

            Dim inter As Integer
            ' The array has nb_intervals + 2 slots (0 to nb_intervals + 1), so the last bins
            ' plotted below exist even when empty.
            Dim arrayinter(nb_intervals + 1) As Single
            Dim sumarrayinter As Integer
            For i As Single = Nothing To largeur * hauteur - 1
                ' Only values strictly between 0 and the maximum are counted. Zeros and pixels
                ' equal to the maximum stay out of both the bins and the total.
                If pixel(i) < lemax And pixel(i) > lemin Then
                    inter = Int((pixel(i) - lemin) / pas)
                    arrayinter(inter) += 1
                    sumarrayinter += 1
                End If
            Next i
            For i = Nothing To nb_intervals + 1
                If sumarrayinter > 0 Then
                    ' Dividing by the count and by the bin width turns counts into a density, so
                    ' the bar heights times pas add up to 1.
                    arrayinter(i) = arrayinter(i) / sumarrayinter / pas
                Else
                    arrayinter(i) = Nothing
                End If
            Next i

            Chart1.ChartAreas(0).AxisY.LineWidth = Nothing
            Dim chartArea As New System.Windows.Forms.DataVisualization.Charting.ChartArea
            Chart1.Series.Clear()

            Chart1.Series.Add(0)
            If lemin = lemax Then
                lemax = lemin + 1
            End If
            For i = Nothing To nb_intervals + 1
                ' Each bar is placed at the lower edge of its bin.
                Chart1.Series(0).Points.AddXY(i * pas + lemin, arrayinter(i))
            Next i

            If CB_Profile.Checked Then
                Try
                    Chart1.Series.Add(1)
                    Chart1.Series.Add(2)
                    For i As Single = Nothing To largeur - 1
                        ' The horizontal profile reads row NUD_Prof_H. With largeur 100 and row 10
                        ' it reads flat indices 1000 to 1099.
                        Chart1.Series(1).Points.AddXY(i, pixel(Int(i + NUD_Prof_H.Value * largeur)))
                    Next i

                    '''''' Profil Vertical '''''
                    Dim ii11 As Integer = -1
                    ' Stepping by largeur walks down one column. Adding NUD_Prof_V picks the
                    ' column, so index 0, 100, 200 and so on become column offsets.
                    For i As Single = Nothing To largeur * hauteur - 1 Step largeur
                        ii11 = ii11 + 1
                        Chart1.Series(2).Points.AddXY(ii11, pixel(i + NUD_Prof_V.Value))
                    Next i
                    ' Profiles use the secondary axes so their pixel positions and raw intensities
                    ' do not share the histogram's bin and density scales.
                    Chart1.Series(1).XAxisType = DataVisualization.Charting.AxisType.Secondary
                    Chart1.Series(2).XAxisType = DataVisualization.Charting.AxisType.Secondary
                    Chart1.Series(1).YAxisType = DataVisualization.Charting.AxisType.Secondary
                    Chart1.Series(2).YAxisType = DataVisualization.Charting.AxisType.Secondary
                    Chart1.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.FastLine
                    Chart1.Series(1).Color = Color.GreenYellow
                    Chart1.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.FastLine
                    Chart1.Series(2).Color = Color.OrangeRed
                    ' The secondary Y axis runs 0 to the pattern maximum and the secondary X axis
                    ' runs 0 to the larger image side. Any error in the profile block is
                    ' swallowed, so the histogram is still drawn.
                    Chart1.ChartAreas(0).AxisY2.Minimum() = 0
                    Chart1.ChartAreas(0).AxisY2.Maximum() = Math.Round(lemax, 0)
                    Chart1.ChartAreas(0).AxisY2.Interval = Math.Round(lemax / 5, 0)
                    Chart1.ChartAreas(0).AxisX2.Minimum() = 0
                    Chart1.ChartAreas(0).AxisX2.Maximum() = Math.Max(largeur, hauteur)
                    Chart1.ChartAreas(0).AxisX2.Interval = Math.Round(Math.Max(largeur, hauteur) / 5, 0)
                    Chart1.ChartAreas(0).AxisY.LineWidth = 1
                Catch ex As Exception
                End Try
            End If
            ' The primary X axis covers the intensity range in about five labelled steps.
            Chart1.ChartAreas(0).AxisX.Minimum() = Math.Round(lemin, 0)
            Chart1.ChartAreas(0).AxisX.Maximum() = Math.Round(lemax, 0)
            Chart1.ChartAreas(0).AxisX.Interval = Math.Round(lemax / 5, 0)


            ' The Y axis spans 0 to the tallest density bar, with its labels hidden.
            Chart1.ChartAreas(0).AxisY.Minimum() = 0
            Chart1.ChartAreas(0).AxisY.Maximum() = Maxifromarray1D(arrayinter)
            Chart1.ChartAreas(0).AxisY.Interval = Maxifromarray1D(arrayinter) / 5
            Chart1.ChartAreas(0).AxisY.LabelStyle.Enabled = False

            Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
            Chart1.Series(0).CustomProperties = "DrawingStyle=Cylinder"
            Chart1.Series(0).Color = Color.DodgerBlue

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Bilinear resampling from largeur_ini x hauteur_ini to P2l x P2h. Each output pixel maps to a
    ''' normalized position, and its source cell and fractional offset within that cell are found
    ''' from there.
    ''' </summary>
    Function resize_image_rect(ByVal Image_ini(,) As Single, ByVal largeur_ini As Integer, ByVal hauteur_ini As Integer, ByVal P2l As Integer, ByVal P2h As Integer) As Array

        Dim Image_redim(P2l - 1, P2h - 1) As Single
        ' du and dv are the widths of one source pixel in normalized units. The offsets dx and dy
        ' are later divided by them to become fractions from 0 to 1.
        Dim du As Single = 1 / largeur_ini
        Dim dv As Single = 1 / hauteur_ini
        Dim dul As Single = 1 / P2l
        Dim dvh As Single = 1 / P2h
        Dim largemoinslun As Single = P2l
        Dim hautmoinslun As Single = P2h
        Dim largemoinslun_ini As Single = largeur_ini
        Dim hautmoinslun_ini As Single = hauteur_ini
        Dim dul_ini As Single = du
        Dim dvh_ini As Single = dv


        Dim dx As Single
        Dim dy As Single

        Dim du_vr As Single
        Dim dv_vr As Single
        Dim f_dudv_vr As Single
        Dim deriv_dudv_vr As Single
        Dim dderiv_dudv_vr As Single

        Dim u_ini As Integer
        Dim v_ini As Integer

        ' Example with 100 source columns and P2l 128: u_vr 50 gives du_vr 0.390625 and u_ini
        ' Int(39.0625) = 39. dx is then 0.000625, a fraction of 0.0625 of a source pixel.
        For u_vr = Nothing To P2l - 1
            du_vr = u_vr / largemoinslun
            u_ini = Int(du_vr * largemoinslun_ini)
            dx = (du_vr - u_ini * du)
            For v_vr = Nothing To P2h - 1
                dv_vr = v_vr / hautmoinslun
                v_ini = Int(dv_vr * hautmoinslun_ini)
                dy = (dv_vr - v_ini * dv)


                ' The right and lower neighbours are clamped to the last index, so the last row
                ' and column repeat rather than reading past the array.
                f_dudv_vr = Image_ini(Math.Min(u_ini + 1, largeur_ini - 1), v_ini) - Image_ini(u_ini, v_ini)
                deriv_dudv_vr = Image_ini(u_ini, Math.Min(v_ini + 1, hauteur_ini - 1)) - Image_ini(u_ini, v_ini)

                ' This cross term, f00 + f11 - f10 - f01, bends the plane through the four corners
                ' into a bilinear surface.
                dderiv_dudv_vr = (Image_ini(u_ini, v_ini) + Image_ini(Math.Min(u_ini + 1, largeur_ini - 1), Math.Min(v_ini + 1, hauteur_ini - 1)) - Image_ini(Math.Min(u_ini + 1, largeur_ini - 1), v_ini) - Image_ini(u_ini, Math.Min(v_ini + 1, hauteur_ini - 1)))


                ' Result is f00 + (f10-f00)*tx + (f01-f00)*ty + cross*tx*ty, with tx and ty the
                ' fractions in the cell. At tx = ty = 0 it returns the source pixel exactly.
                Image_redim(u_vr, v_vr) = Image_ini(u_ini, v_ini) + f_dudv_vr * dx / dul_ini + deriv_dudv_vr * dy / dvh_ini + dderiv_dudv_vr * dx * dy / dul_ini / dvh_ini


            Next v_vr
        Next u_vr
        Return Image_redim
    End Function
    ''' <summary>
    ''' Leaves in PD2 the exponent of the largest power of two not above the larger image side. For
    ''' 300x200 the loop stops at i = 9 because 2^9 = 512 &gt; 300, so PD2 = 8. For a side of 1 it
    ''' is 0.
    ''' </summary>
    Private Sub resizeKiKu(ByVal largeur_ini As Integer, ByVal hauteur_ini As Integer)
        Dim a As Integer
        If largeur_ini > hauteur_ini Then
            a = largeur_ini
        Else
            a = hauteur_ini
        End If
        Dim i As Integer = 1
        PD2 = 2
        ' The doublings of PD2 inside the loop are overwritten by the assignment after it.
        Do While 2 ^ i <= a
            i = i + 1
            PD2 = PD2 * 2
        Loop
        PD2 = i - 1
    End Sub
    ''' <summary>
    ''' Sets the wait cursor, resets the marker and trailing bar, and shows the progress panel.
    ''' DoEvents lets the form repaint before the long loop blocks the UI thread.
    ''' </summary>
    Private Sub debut_PGB_PatAnal(ByVal letext As String)
        Me.Cursor = Cursors.WaitCursor
        lbl_info.Text = letext + ", please wait..."
        PanFgPGB.Width = CInt(PanBgPGB.Width / 40)
        PanFgPGB.Width = 10
        PanFgPGB.Height = 4
        PanFgPGB.Location = New Point(-5, 2)

        PnPG2.Height = 2
        PnPG2.Width = Nothing
        PnPG2.Visible = True
        PnPG2.Location = New Point(2, 3)
        Panel_progressbar.Visible = True
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Hides the panel shown by debut_PGB_PatAnal and restores the cursor.
    ''' </summary>
    Private Sub fin_PGB_PatAnal()
        Panel_progressbar.Visible = False
        Application.DoEvents()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' i is the zero-based step and lemax the step count. Both the text and the marker show
    ''' (i+1)/lemax.
    ''' </summary>
    Private Sub active_PGB_PatAnal(ByVal i As Single, ByVal lemax As Single)
        If lemax = Nothing Then

            lbl_pgbar.Text = " "
        Else
            ' When the percentage would round to 0, one decimal is shown instead, so i 0 of 500
            ' reads 0.2% rather than 0%.
            If Math.Round((100 * (i + 1) / lemax), 0) = 0 Then
                lbl_pgbar.Text = Math.Min(Math.Round((100 * (i + 1) / lemax), 1), 100).ToString + "%"
            Else
                lbl_pgbar.Text = Math.Min(Math.Round((100 * (i + 1) / lemax), 0), 100).ToString + "%"
            End If
        End If
        ' The marker is centred on the progress point across the background panel's width.
        PanFgPGB.Location = New Point(CInt(PanBgPGB.Width * (i + 1) / lemax) - PanFgPGB.Width / 2, 2)
        ' Up to half way the trailing bar grows with progress. Past half it shrinks to the
        ' remaining fraction and sits just left of the marker. With 10 steps and i 7 its width is
        ' 30% of the panel.
        If i / lemax > 0.5 Then
            PnPG2.Width = CInt(PanBgPGB.Width * (1 - i / lemax))
            PnPG2.Location = New Point(PanFgPGB.Location.X - PnPG2.Width, 3)
        Else
            PnPG2.Width = CInt(PanBgPGB.Width * (i + 1) / lemax)
        End If
        Application.DoEvents()
    End Sub

    Private Sub btn_compute_Click(sender As Object, e As EventArgs) Handles btn_compute.Click
        calculation()
    End Sub
    Private Sub calculation()

        Try
            ' Every per-map-pixel result array is sized before anything is read. Any failure while
            ' allocating shows the message below and stops the run.
            ReDim intens(largeur, hauteur)
            Dim lemaxintens As Integer = largeur * hauteur
            Dim lemaskray(lemaxintens) As Integer
            If 1 = 1 Then
                ' The rectangle results keep 25 layers per map pixel (indices 0 to 24), and the
                ' FSD results keep 3.
                ReDim Intens_Integree_rect(pat_nbpixX - 1, pat_nbpixY - 1, 24)
                ReDim Intens_Integree_Circ(pat_nbpixX - 1, pat_nbpixY - 1)
                ReDim Intens_Integree_Annu(pat_nbpixX - 1, pat_nbpixY - 1)
                ReDim Intens_Integree_Annu_HAADF(pat_nbpixX - 1, pat_nbpixY - 1)
                ReDim Intens_Integree_Secteur(pat_nbpixX - 1, pat_nbpixY - 1, CInt(NUD_Secteur.Value) - 1)
                ReDim Intens_Integree_Secteur_custom(pat_nbpixX - 1, pat_nbpixY - 1, CInt(NUD_Secteur.Value) - 1)
                ReDim Intens_Integree_FSD(pat_nbpixX - 1, pat_nbpixY - 1, 2)
                ' One CDF layer per angular step. A step of 10 degrees gives 36 layers.
                ReDim Intens_Integree_CDF(pat_nbpixX - 1, pat_nbpixY - 1, CInt(360 / NUD_CDF_Step.Value) - 1)
                ReDim intens_integre_RAY(pat_nbpixX - 1, pat_nbpixY - 1)
            End If
        Catch ex As Exception
            Dim pt As New MessageBox("Please select at least one area", False, False, "info")
            pt.ShowDialog()
            Exit Sub
        End Try
        ' With no map pixels, the loop is skipped but ecritout still runs.
        If pat_nbpixX > 0 Then
            Dim i As Integer
            Dim lepixcurrent As Integer
            Dim lepix As Single
            Dim tick1720 As Long
            Dim i1 As Long
            Dim j1 As Integer
            Dim k1 As Integer
            If Chk_Mask_Secteur_custom.Checked Then
                Dim temp1 As Integer = Nothing
                ' Only columns with a value in row 3 are counted, and the sectors read below are
                ' the first that many columns, so filled columns are moved left in their order.
                DataGridView2.ColumnCount = NUD_custom_sector.Value
                For i = Nothing To DataGridView2.ColumnCount - 1
                    If DataGridView2.Rows(3).Cells(i).Value <> "" Then
                        For rr As Integer = 0 To 3
                            ' temp1 never exceeds i, so each copy goes to a column that has
                            ' already been read, and no definition is overwritten before it is
                            ' moved.
                            DataGridView2.Rows(rr).Cells(temp1).Value = DataGridView2.Rows(rr).Cells(i).Value
                        Next
                        temp1 = temp1 + 1
                    End If
                Next i
                ' The sector count is reduced to the number of filled columns. With none filled,
                ' the run stops before any file is opened.
                If temp1 > 0 Then
                    NUD_custom_sector.Value = temp1
                Else
                    Dim pp As New MessageBox("Please define at least one area", False, False, "info")
                    pp.ShowDialog()
                    Exit Sub
                End If
            End If

            If Chk_Mask_Secteur_custom.Checked Then

                ' All per-sector arrays are resized to the custom sector count so they match the
                ' grid columns read next.
                Nb_Secteur_C = NUD_custom_sector.Value
                ReDim alpha(Nb_Secteur_C - 1)
                ReDim Ray(Nb_Secteur_C - 1)
                ReDim leXc(Nb_Secteur_C - 1)
                ReDim leYc(Nb_Secteur_C - 1)
                ReDim anglestart(Nb_Secteur_C - 1)
                ReDim leray(Nb_Secteur_C - 1)
                ReDim lerayext(Nb_Secteur_C - 1)
                ReDim lerayint(Nb_Secteur_C - 1)
            End If

            Dim x1 As Integer
            Dim y1 As Integer
            If Chk_Mask_Secteur_custom.Checked Then

                For i = Nothing To Nb_Secteur_C - 1
                    leXc(i) = DataGridView2.Rows(0).Cells(i).Value
                    leYc(i) = DataGridView2.Rows(1).Cells(i).Value
                    ' Sector width is entered in degrees in row 2 and stored in radians.
                    alpha(i) = DataGridView2.Rows(2).Cells(i).Value * Math.PI / 180
                    Ray(i) = DataGridView2.Rows(3).Cells(i).Value
                    ' The sector is centred on the direction from the origin to its centre, so it
                    ' starts half its width before that direction.
                    anglestart(i) = Math.Atan2(leYc(i), leXc(i)) - alpha(i) / 2
                    ' These stay squared: centre (30, 40) with Ray 20 gives leray 2500, lerayext
                    ' 3600, lerayint 1600.
                    leray(i) = leXc(i) * leXc(i) + leYc(i) * leYc(i)
                    ' Ray is the radial width of the band: outer and inner radii are the centre
                    ' distance plus and minus Ray/2. The inner radius is clamped at 0, so a band
                    ' wider than twice the distance becomes a disc.
                    lerayext(i) = (Math.Sqrt(leray(i)) + Ray(i) / 2) ^ 2
                    lerayint(i) = Math.Max(0, Math.Sqrt(leray(i)) - Ray(i) / 2) ^ 2
                Next i



            End If

            If CB_mask_ray.Checked Then
                ' Both line endpoints are clamped into the image. The min and max names only label
                ' the first and second endpoint, not their order.
                Dim xmin As Integer = Math.Min((Math.Max(0, NUD_trim_X1_CC.Value)), largeur - 1)
                Dim ymin As Integer = Math.Min((Math.Max(0, NUD_trim_Y1_CC.Value)), hauteur - 1)
                Dim xmax As Integer = Math.Min((Math.Max(0, NUD_trim_X2_CC.Value)), largeur - 1)
                Dim ymax As Integer = Math.Min((Math.Max(0, NUD_trim_Y2_CC.Value)), hauteur - 1)
                ' Half thickness goes through Integer rounding to even: a thickness of 5 gives 2,
                ' and 3 also gives 2.
                Dim epai As Integer = NUD_ray_thickness.Value / 2
                ReDim lemaskray(largeur * hauteur - 1)
                Dim x As Integer
                Dim y As Integer
                ' Each sloped case steps x one pixel at a time from the first to the second
                ' endpoint and sets one pixel per column on the straight line between them.
                If xmin < xmax And ymin > ymax Then
                    For x = xmin To xmax
                        x1 = x
                        ' y1 is an Integer, so the interpolated row is rounded to even. From
                        ' (10,20) to (20,25), x 13 gives 21.5, which rounds to row 22.
                        y1 = (ymin - ymax) * (xmax - x1) / (xmax - xmin) + ymax
                        y = y1 * largeur + x1
                        If y >= 0 And y <= largeur * hauteur - 1 Then lemaskray(y) = 1
                    Next
                End If

                If xmin < xmax And ymin < ymax Then
                    For x = xmin To xmax
                        x1 = x
                        y1 = (ymax - ymin) * (x1 - xmin) / (xmax - xmin) + ymin
                        y = y1 * largeur + x1
                        If y >= 0 And y <= largeur * hauteur - 1 Then lemaskray(y) = 1
                    Next
                End If

                ' When x runs backwards, the endpoints are swapped so the For loop counts upward.
                ' After the swap the later sloped test no longer matches, so the line is drawn
                ' once.
                If xmin > xmax And ymin > ymax Then
                    Dim tempx As Integer = xmax
                    xmax = xmin
                    xmin = tempx
                    Dim tempy As Integer = ymax
                    ymax = ymin
                    ymin = tempy
                    For x = xmin To xmax
                        x1 = x
                        y1 = (ymax - ymin) * (x1 - xmin) / (xmax - xmin) + ymin
                        y = y1 * largeur + x1
                        If y >= 0 And y <= largeur * hauteur - 1 Then lemaskray(y) = 1
                    Next
                End If
                If xmin > xmax And ymin < ymax Then
                    Dim tempx As Integer = xmax
                    xmax = xmin
                    xmin = tempx
                    Dim tempy As Integer = ymax
                    ymax = ymin
                    ymin = tempy
                    For x = xmin To xmax
                        x1 = x
                        y1 = (ymin - ymax) * (xmax - x1) / (xmax - xmin) + ymax
                        y = y1 * largeur + x1
                        If y >= 0 And y <= largeur * hauteur - 1 Then lemaskray(y) = 1
                    Next
                End If

                ' A vertical line is stepped in y instead, since stepping x would set only one
                ' pixel.
                If xmin = xmax Then
                    For y1 = Math.Min(ymin, ymax) To Math.Max(ymin, ymax)
                        x1 = xmin
                        y = y1 * largeur + x1
                        If y >= 0 And y <= largeur * hauteur - 1 Then lemaskray(y) = 1
                    Next
                End If

                ' A horizontal line steps x across the row. If both endpoints are equal, this and
                ' the vertical case set the same single pixel.
                If ymin = ymax Then
                    For x = Math.Min(xmin, xmax) To Math.Max(xmin, xmax)
                        x1 = x
                        y1 = ymin
                        y = y1 * largeur + x1
                        If y >= 0 And y <= largeur * hauteur - 1 Then lemaskray(y) = 1
                    Next
                End If
                ' The copy is read while lemaskray is written, so pixels added by thickening are
                ' not thickened again.
                Dim lemaskray_ini() As Integer = CType(lemaskray.Clone(), Integer())
                For px As Single = Nothing To largeur - 1
                    For py As Single = Nothing To hauteur - 1
                        y = py * largeur + px
                        If lemaskray_ini(y) = 1 Then
                            ' Each line pixel is grown into a square of side 2*epai+1. Only the
                            ' flat index is range-checked.
                            For x1 = -epai To epai
                                For y1 = -epai To epai
                                    x = (py + y1) * largeur + (px + x1)
                                    If x >= 0 And x <= largeur * hauteur - 1 Then lemaskray(x) = 1
                                Next y1
                            Next x1
                        End If
                    Next py
                Next px

            End If '  If CB_mask_ray.Checked Then


            ' The progress panel must be up before the loop, which calls active_PGB_PatAnal once
            ' per row of the map.
            debut_PGB_PatAnal("Integrating Patterns")
            Application.DoEvents()
            tick1720 = GetTickCount()
            ' Channel 55 is closed first so a handle left open earlier does not block the reopen.
            ' It is opened read-only and shared for the pattern reads.
            FileClose(55)
            FileOpen(55, datafilefull_TORVATRO, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

            ' Pattern sizes are rounded up to powers of two before init_pattern_anal runs.
            pw_largeur = Pow2___Find_Nearest_Upper(largeur)
            pw_hauteur = Pow2___Find_Nearest_Upper(hauteur)
            lepix = largeur * hauteur
            init_pattern_anal()
            ReDim intens1D(largeur * hauteur - 1)

            ' Shift, pixoct, width and height from lo_EBSD are read once and passed to every
            ' pattern read in the loop.
            i1 = lo_EBSD.KIKU_Shift
            j1 = lo_EBSD.KIKU_pixoct
            k1 = lo_EBSD.KIKU_largeur
            Dim l1 As Integer = lo_EBSD.KIKU_hauteur


            For ky = 0 To pat_nbpixY - 1
                active_PGB_PatAnal(ky, pat_nbpixY)
                For kx = 0 To pat_nbpixX - 1
                    ' Map pixels are numbered row by row, so kx 3 on row 2 of a 50-wide map is
                    ' index 103.
                    i = ky * pat_nbpixX + kx   'le pixcurrent
                    lepixcurrent = lo_EBSD.KIKU_coormap(i)
                    ' A coordinate map entry of 0 or less means no pattern is stored, and that map
                    ' pixel is skipped.
                    If lepixcurrent > 0 Then

                        intens1D = Pattern___Sng1D_from_BinaryFile_EXPLICIT(i1, lepixcurrent, j1, k1, l1)


                        If CB_kernel.Checked Then 'moving averaging
                            ' A kernel size of 5 gives a radius of 2, so up to a 5x5 window. It is
                            ' clipped at the map edges.
                            Dim nb_mean As Integer = (NUD_kernel_size.Value - 1) / 2
                            Dim lepixc As Integer
                            Dim lepixcurrent2 As Integer
                            Dim nbavg As Integer = Nothing
                            Dim intens1D_avg() As Single
                            ' The centre pixel is counted in nbavg. In a map corner with a 3x3
                            ' kernel, four patterns are summed and divided by 4.
                            For x = Math.Max(kx - nb_mean, 0) To Math.Min(kx + nb_mean, lo_EBSD.NbpixX - 1)
                                For y = Math.Max(ky - nb_mean, 0) To Math.Min(ky + nb_mean, lo_EBSD.NbpixY - 1)
                                    lepixc = y * pat_nbpixX + x
                                    lepixcurrent2 = lo_EBSD.KIKU_coormap(lepixc)
                                    If lepixcurrent2 > 0 Then
                                        nbavg = nbavg + 1
                                        ' The centre's pattern is already in intens1D.
                                        If lepixc <> i Then
                                            intens1D_avg = Pattern___Sng1D_from_BinaryFile_EXPLICIT(i1, lepixcurrent2, j1, k1, l1)

                                            For k = 0 To lepix - 1
                                                intens1D(k) = intens1D(k) + intens1D_avg(k)
                                            Next
                                        End If
                                    End If
                                Next
                            Next

                            For k = 0 To lepix - 1
                                intens1D(k) = intens1D(k) / nbavg
                            Next
                        End If

                        If CB_Use_Reference.Checked And nbgrain > 0 Then


                            ' The reference pattern is the one at the centre of this pixel's
                            ' grain, converted from position to map indices using the map step
                            ' sizes.
                            Dim kxa As Integer = Int(XG(igrain(kx, ky)) / lo_EBSD.stepX)
                            Dim kyb As Integer = Int(YG(igrain(kx, ky)) / lo_EBSD.stepY)
                            Dim lepixcurrentREF As Integer = kyb * (lo_EBSD.NbpixX) + kxa

                            intensREF1D = Pattern___Sng1D_from_BinaryFile_EXPLICIT(i1, lo_EBSD.KIKU_coormap(lepixcurrentREF), j1, k1, l1)

                            '===>  mean=0  standard dev =1
                            Dim moy_ecartype_struct1 As moy_ecartype = average1D(intens1D)
                            ' Both patterns are standardized to zero mean and unit deviation, so
                            ' they are compared on the same scale. If no combine option is
                            ' checked, the pattern is still passed on standardized.
                            For a = 0 To lepix - 1
                                intens1D(a) = (intens1D(a) - moy_ecartype_struct1.moy) / moy_ecartype_struct1.ecartype
                            Next a
                            Dim moy_ecartype_structREF As moy_ecartype = average1D(intensREF1D)
                            For a = 0 To lepix - 1
                                intensREF1D(a) = (intensREF1D(a) - moy_ecartype_structREF.moy) / moy_ecartype_structREF.ecartype
                            Next a

                            ' The combine options are each tested separately, so checked ones
                            ' apply in order: difference, add, max, then min.
                            If RB_difference.Checked Then 'difference
                                For a = 0 To lepix - 1
                                    intens1D(a) = intens1D(a) - intensREF1D(a)
                                Next a
                            End If
                            If RB_Add.Checked Then 'Add
                                For a = 0 To lepix - 1
                                    intens1D(a) = intens1D(a) + intensREF1D(a)
                                Next a
                            End If
                            If RB_Max.Checked Then 'Maxi
                                For a = 0 To lepix - 1
                                    intens1D(a) = Math.Max(intens1D(a), intensREF1D(a))
                                Next a
                            End If
                            If RB_Min.Checked Then
                                For a = 0 To lepix - 1
                                    intens1D(a) = Math.Min(intens1D(a), intensREF1D(a))
                                Next a
                            End If

                        End If
                        ' The processed pattern and its map position go to integre_tout_1D, which
                        ' is called once per map pixel that has a pattern.
                        integre_tout_1D(intens1D, kx, ky)
                    End If
                Next kx

            Next ky
            FileClose(55)
            fin_PGB_PatAnal()
        End If  '  If pat_nbpix > 0 Then

        ' ecritout runs after every path that reaches this point, including an empty map.
        ecritout()

    End Sub

End Class
