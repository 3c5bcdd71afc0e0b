' Draws the pole figures held in lo_XIPF into the picture boxes of FlowPanel_XIPF. For a single
' figure, it also charts the per-ring mean backgrounds, the mean intensity and a correction curve
' in Chart_corr. redraw_xipf_exp pairs the figure at each index with the panel control at the same
' index, gives that figure a new Graphics over a fresh bitmap, and lets the figure plot itself.
' trace_BdF reads one figure's regridded arrays, indexed from 1 by ring and by case, and turns
' them into chart series. Which correction curve appears depends on the form's radio buttons,
' check boxes and numeric inputs at call time.
Partial Public Class XRAY_PF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replots every pole figure that has a panel control at the same index. Figures or controls
    ''' without a partner stay hidden.
    ''' </summary>
    Private Sub redraw_xipf_exp()
        Dim xmax_Screen As Integer
        Dim nbe_fig_hor As Integer

        Dim TmpSize As Size

        Dim i As Integer
        Dim k As Integer
        Dim ind_fig_graph As Integer

        Dim pic_local As Bitmap
        Dim Pic As PictureBox

        xmax_Screen = FlowPanel_XIPF.Width

        ' Only EXP, ENO and MXP figures set the number of columns, yet the loop below gives every
        ' drawn figure this same size.
        nbe_fig_hor = 0
        For Each lafig As Pole_Figure In lo_XIPF.Les_figure_pole
            If lafig.PF_Type = "EXP" Or lafig.PF_Type = "ENO" Or lafig.PF_Type = "MXP" Then
                nbe_fig_hor = nbe_fig_hor + 1
            End If
        Next

        ' The panel width less a 25-pixel margin is shared among those figures, scaled by the zoom
        ' factor and truncated. For example, width 1025, four figures and zoom 1 give 250. Max(…,
        ' 1) keeps the division finite when no figure of those types exists.
        xmax_Screen = Int((xmax_Screen - 25) / Math.Max(nbe_fig_hor, 1) * Xray_Zoom_Factor)

        ' Height is 80% of the width minus 15, so 250 wide gives 185 high.
        TmpSize = New Size(xmax_Screen, CInt(xmax_Screen * 0.8 - 15))

        For Each cont As Control In FlowPanel_XIPF.Controls
            cont.Visible = False
        Next

        ' The bound stops at the shorter of the two lists, so each index names both a figure and a
        ' control.
        For ind_fig_graph = 0 To Math.Min(lo_XIPF.Les_figure_pole.Count - 1, FlowPanel_XIPF.Controls.Count - 1)

            Read_Plot_Param_PF(ind_fig_graph)

            FlowPanel_XIPF.Controls(ind_fig_graph).Visible = True
            FlowPanel_XIPF.Controls(ind_fig_graph).Size = TmpSize

            pic_local = New Bitmap(FlowPanel_XIPF.Controls(ind_fig_graph).Width * 1, FlowPanel_XIPF.Controls(ind_fig_graph).Height * 1, Imaging.PixelFormat.Format32bppArgb)

            ' The previous Graphics is disposed before it is replaced, so repeated redraws do not
            ' leave old drawing surfaces open.
            If lo_XIPF.Les_figure_pole(ind_fig_graph).Le_graphics IsNot Nothing Then
                lo_XIPF.Les_figure_pole(ind_fig_graph).Le_graphics.Dispose()
            End If
            lo_XIPF.Les_figure_pole(ind_fig_graph).Le_graphics = Graphics.FromImage(pic_local)

            ' Each figure's ODF takes lmaxpp from the shared l_ODF before plotting, so all drawn
            ' figures use one value.
            lo_XIPF.Les_figure_pole(ind_fig_graph).La_ODF.lmaxpp = lo_XIPF.l_ODF.lmaxpp
            lo_XIPF.Les_figure_pole(ind_fig_graph).plot_Graphics()

            ' The control at this index must be a PictureBox; any other control type raises an
            ' invalid cast here.
            Pic = FlowPanel_XIPF.Controls(ind_fig_graph)
            Public_Functions.AutosizeImagePF(pic_local, Pic, PictureBoxSizeMode.Normal)


        Next


        ' Each COR figure is plotted again as a relative deviation from 1. The new values go into
        ' the object returned by DeepClone, and that object is plotted; lafig.intensite_reg is
        ' only read.
        If CHK_Show_Err_Coef.Checked Then
            k = 0
            For Each lafig As Pole_Figure In lo_XIPF.Les_figure_pole
                If lafig.PF_Type = "COR" Then
                    k += 1

                    With lafig.DeepClone
                        For i = 1 To lafig.Nbe_Cour
                            For ind_fig_graph = 1 To lafig.Nbe_Cases
                                ' Each cell becomes |x - 1| / x * 100, so 0.8 gives 25 and 1.25
                                ' gives 20. ind_fig_graph is reused here as the 1-based case
                                ' index.
                                .intensite_reg(i, ind_fig_graph) = Math.Abs(lafig.intensite_reg(i, ind_fig_graph) - 1) / lafig.intensite_reg(i, ind_fig_graph) * 100
                            Next
                        Next
                        .plot_Graphics()
                    End With


                End If
            Next

        End If


    End Sub

    ''' <summary>
    ''' Builds the correction chart for the pole figure at index lafig. Working arrays are 0-based
    ''' with one slot per ring, while the figure's arrays are read at i + 1 and case + 1.
    ''' </summary>
    Public Sub trace_BdF(lafig As Integer)

        Dim i As Integer, ind_fig_graph As Integer
        Dim thetree() As Single, thebdf() As Single
        Dim tmp_mean_bdfs(lo_XIPF.Les_figure_pole(lafig).Nbe_Cour - 1) As Single
        Dim tmp_mean_bdfi(lo_XIPF.Les_figure_pole(lafig).Nbe_Cour - 1) As Single
        Dim tmp_mean_int(lo_XIPF.Les_figure_pole(lafig).Nbe_Cour - 1) As Single
        Dim theta As Single, theta2 As Single
        Dim zz As Single, theeta As Single
        Dim tmp_val As Single, tmp_val2 As Single

        Dim part_1 As Single
        Dim part_2 As Single
        Dim part_3 As Single
        Dim tmp_extent As Single
        Dim depoli As Single


        ReDim thetree(lo_XIPF.Les_figure_pole(lafig).Nbe_Cour - 1)
        ReDim thebdf(lo_XIPF.Les_figure_pole(lafig).Nbe_Cour - 1)

        'Average of Bdf 
        'Pas de lisser les Bdf.
        For i = 0 To lo_XIPF.Les_figure_pole(lafig).Nbe_Cour - 1
            tmp_val = 0
            For ind_fig_graph = 0 To lo_XIPF.Les_figure_pole(lafig).Nbe_Cases - 1
                tmp_val = tmp_val + lo_XIPF.Les_figure_pole(lafig).bdf_sup_reg(i + 1, ind_fig_graph + 1)
            Next
            tmp_mean_bdfs(i) = tmp_val / lo_XIPF.Les_figure_pole(lafig).Nbe_Cases
        Next
        For i = 0 To lo_XIPF.Les_figure_pole(lafig).Nbe_Cour - 1
            tmp_val = 0
            For ind_fig_graph = 0 To lo_XIPF.Les_figure_pole(lafig).Nbe_Cases - 1
                tmp_val = tmp_val + lo_XIPF.Les_figure_pole(lafig).bdf_inf_reg(i + 1, ind_fig_graph + 1)
            Next
            tmp_mean_bdfi(i) = tmp_val / lo_XIPF.Les_figure_pole(lafig).Nbe_Cases
        Next

        ' tmp_mean_int is later overwritten with the correction curve, once series 4 has been
        ' bound from it.
        For i = 0 To lo_XIPF.Les_figure_pole(lafig).Nbe_Cour - 1
            tmp_val = 0
            For ind_fig_graph = 0 To lo_XIPF.Les_figure_pole(lafig).Nbe_Cases - 1
                tmp_val = tmp_val + lo_XIPF.Les_figure_pole(lafig).intensite_reg(i + 1, ind_fig_graph + 1)
            Next
            tmp_mean_int(i) = tmp_val / lo_XIPF.Les_figure_pole(lafig).Nbe_Cases
        Next


        Chart_corr.Visible = True
        Chart_corr.Series.Clear()
        Chart_corr.Legends.Clear()

        ' Series 0 and 1 are styled as point series, but this method binds no data to them; series
        ' 2 to 5 become lines.
        Chart_corr.Series.Add(0)
        Chart_corr.Series.Add(1)
        Chart_corr.Series.Add(2)
        Chart_corr.Series.Add(3)
        Chart_corr.Series.Add(4)
        Chart_corr.Series.Add(5)

        Chart_corr.ChartAreas(0).AxisY.Title = "Intensity"
        Chart_corr.ChartAreas(0).AxisX.Title = "Khi"
        Chart_corr.ChartAreas(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.False
        Chart_corr.ChartAreas(0).AxisY2.Title = " "

        'Serie 1
        Chart_corr.Series(0).Color = Drawing.Color.GhostWhite
        Chart_corr.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Point
        Chart_corr.Series(0).MarkerSize = 10
        Chart_corr.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle

        'Serie 2
        Chart_corr.Series(1).Color = Drawing.Color.FromArgb(255, 210, 219, 239)
        Chart_corr.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Point
        Chart_corr.Series(1).MarkerSize = 7
        Chart_corr.Series(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle

        Chart_corr.Series(2).Color = Drawing.Color.OrangeRed
        Chart_corr.Series(3).Color = Drawing.Color.DarkOrange
        Chart_corr.Series(4).Color = Drawing.Color.GhostWhite
        Chart_corr.Series(5).Color = Drawing.Color.LightGray

        For i = 2 To 5
            Chart_corr.Series(i).ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart_corr.Series(i).MarkerSize = 3
            Chart_corr.Series(i).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        Next

        For i = 0 To lo_XIPF.Les_figure_pole(lafig).Nbe_Cour - 1
            ' X values start at khi_reg(1, 1) and step by PasKhi per ring, so a start of 0 with
            ' PasKhi 5 gives 0, 5, 10 and so on.
            thetree(i) = i * lo_XIPF.Les_figure_pole(lafig).PasKhi + lo_XIPF.Les_figure_pole(lafig).khi_reg(1, 1)
            thebdf(i) = tmp_mean_bdfi(i)
        Next

        ' DataBindXY creates the points from the arrays at call time, which is why thebdf can be
        ' refilled for the next series.
        Chart_corr.Series(2).Points.DataBindXY(thetree, thebdf)
        Chart_corr.Series(2).Name = "Mean left Bkg"

        For i = 0 To lo_XIPF.Les_figure_pole(lafig).Nbe_Cour - 1
            thebdf(i) = tmp_mean_bdfs(i)
        Next

        Chart_corr.Series(3).Points.DataBindXY(thetree, thebdf)
        Chart_corr.Series(3).Name = "Mean right Bkg"
        For i = 0 To lo_XIPF.Les_figure_pole(lafig).Nbe_Cour - 1
            thebdf(i) = tmp_mean_int(i)
        Next
        Chart_corr.Series(4).Points.DataBindXY(thetree, thebdf)
        Chart_corr.Series(4).Name = "Mean intensity"

        Chart_corr.ChartAreas(0).AxisX.Minimum = Convert.ToDouble(0)
        Chart_corr.ChartAreas(0).AxisX.Interval = Convert.ToDouble(10)

        ' tet and tet2 are in degrees and are converted to radians.
        If RB_Defocussing_Analytical.Checked Then
            theta2 = lo_XIPF.Les_figure_pole(lafig).tet2 * Math.PI / 180.0
            theta = lo_XIPF.Les_figure_pole(lafig).tet * Math.PI / 180.0

            Chart_corr.ChartAreas(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.True
            Chart_corr.ChartAreas(0).AxisY2.Title = "Defocussing"

            ' Defocussing depending Defocussing_Entry
            ' run-lines from "High_Resolution_X-Ray_Diffraction Techniques"
            part_1 = 1 / Math.Tan(theta) * Math.Sin(theta2) - Math.Cos(theta2)
            ' Dividing by sin(theta2/2), by 2 and by cos(theta2/2) amounts to dividing by
            ' sin(theta2). When tet = tet2/2, part_1 is exactly 1. A slit ratio below 1 then makes
            ' the root NaN, every comparison below fails and all rings get 1.
            zz = Math.Sqrt((lo_XIPF.Les_figure_pole(lafig).Fentes_Largeur / lo_XIPF.Les_figure_pole(lafig).Collimateur_Largeur) ^ 2 - (part_1 ^ 2)) * Math.Sin(theta) / Math.Sin(theta2 / 2) / 2 / Math.Cos(theta2 / 2)
            ' theeta is the khi threshold, in radians, at or below which a ring keeps coefficient
            ' 1.
            theeta = Math.Atan(zz)

            For i = 0 To lo_XIPF.Les_figure_pole(lafig).Nbe_Cour - 1
                ' Each ring is tested at its centre, (i + 0.5) * PasKhi degrees.
                tmp_val = (i * lo_XIPF.Les_figure_pole(lafig).PasKhi + lo_XIPF.Les_figure_pole(lafig).PasKhi / 2) * Math.PI / 180.0
                ' Criterion of existence of D2.
                If tmp_val > theeta Then

                    ' Criterion of existence of D1. Strongly slit defocalisation
                    part_2 = Math.Sqrt(part_1 ^ 2 + (Math.Sin(theta2) * Math.Tan(tmp_val) / Math.Sin(theta)) ^ 2) * lo_XIPF.Les_figure_pole(lafig).Collimateur_Largeur
                    ' part_3 is the slit width over the projected collimator width part_2. It must
                    ' lie within [-1, 1] for the arccosine below.
                    part_3 = lo_XIPF.Les_figure_pole(lafig).Fentes_Largeur / part_2

                    ' Outside that range, the method ends with series 2 to 4 bound, series 5 empty
                    ' and the thin-film step skipped.
                    If part_3 > 1 Or part_3 < -1 Then
                        MsgBox(" ACOS determination impossible  X = " & part_3)
                        Exit Sub
                    End If

                    ' atan(-x / sqrt(1 - x^2)) + pi/2 equals acos(x). At x = 1 the division gives
                    ' minus infinity, so depoli is 0.
                    depoli = Math.Atan(-part_3 / Math.Sqrt(1 - part_3 * part_3)) + Math.PI / 2
                    ' The coefficient is 1 - 2·acos(x)/pi + x·sqrt(1 - x^2)/pi. x = 1 gives 1,
                    ' matching the below-threshold value, and x = 0 gives 0.
                    tmp_mean_int(i) = 1 - 2 * depoli / Math.PI + lo_XIPF.Les_figure_pole(lafig).Fentes_Largeur / Math.PI / part_2 * Math.Sqrt(1 - (lo_XIPF.Les_figure_pole(lafig).Fentes_Largeur / part_2) ^ 2)
                Else
                    ' Defocussing before D2

                    tmp_mean_int(i) = 1
                End If
            Next

            '    Defocussing on earths. No defocussing => Incident beam tangeant to the surface of the sample

            Chart_corr.Series(5).Points.DataBindXY(thetree, tmp_mean_int)
            Chart_corr.Series(5).YAxisType = DataVisualization.Charting.AxisType.Secondary

        End If

        If RB_Defocussing_Imported.Checked Then

            Chart_corr.ChartAreas(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.True
            Chart_corr.ChartAreas(0).AxisY2.Title = "Defocussing"

            ' The imported curve is averaged from Coef_Cor_reg once and kept on the figure, so
            ' later calls reuse it.
            If lo_XIPF.Les_figure_pole(lafig).Coef_Defocalisation Is Nothing Then

                ' The array gets Nbe_Cour + 1 slots, of which only 0 to Nbe_Cour - 1 are filled.
                ' Coef_Cor_reg is read with ring index i as it stands and case index from 1.
                ReDim lo_XIPF.Les_figure_pole(lafig).Coef_Defocalisation(lo_XIPF.Les_figure_pole(lafig).Nbe_Cour)

                For i = 0 To lo_XIPF.Les_figure_pole(lafig).Nbe_Cour - 1
                    tmp_val2 = 0
                    For ind_fig_graph = 1 To lo_XIPF.Les_figure_pole(lafig).Nbe_Cases
                        tmp_val2 = tmp_val2 + lo_XIPF.Les_figure_pole(lafig).Coef_Cor_reg(i, ind_fig_graph)
                    Next
                    lo_XIPF.Les_figure_pole(lafig).Coef_Defocalisation(i) = tmp_val2 / lo_XIPF.Les_figure_pole(lafig).Nbe_Cases
                Next
            End If
            ' The curve is divided by its largest value, searched from 0, so 2, 4 and 3 become
            ' 0.5, 1 and 0.75.
            tmp_val = 0
            For i = 0 To lo_XIPF.Les_figure_pole(lafig).Nbe_Cour - 1
                If tmp_val < lo_XIPF.Les_figure_pole(lafig).Coef_Defocalisation(i) Then
                    tmp_val = lo_XIPF.Les_figure_pole(lafig).Coef_Defocalisation(i)
                End If

            Next

            For i = 0 To lo_XIPF.Les_figure_pole(lafig).Nbe_Cour - 1
                tmp_mean_int(i) = lo_XIPF.Les_figure_pole(lafig).Coef_Defocalisation(i) / tmp_val
            Next

            Chart_corr.Series(5).Points.DataBindXY(thetree, tmp_mean_int)
            Chart_corr.Series(5).YAxisType = DataVisualization.Charting.AxisType.Secondary

        End If

        ' x-ray film correction

        If CB_Xray_Cor_Thin_Film.Checked Then
            ' This step multiplies whatever tmp_mean_int holds, so it must run after the
            ' defocussing blocks.
            theta2 = lo_XIPF.Les_figure_pole(lafig).tet2 * Math.PI / 180.0
            theta = lo_XIPF.Les_figure_pole(lafig).tet * Math.PI / 180.0

            Dim depth As Single
            Dim absor As Single
            depth = Convert.ToSingle(NUD_Xray_Cor_epaisseur.Value)
            absor = Convert.ToSingle(NUD_Xray_Cor_Abs_Coeff.Value)
            ' When tet = tet2/2 the tangent term is 0 and part_1 is 1.
            part_1 = 1 + Math.Tan(theta2 / 2 - theta) / Math.Tan(theta2 / 2)
            ' Minus thickness times absorption times the summed inverse sines of the two beam
            ' angles; in the symmetric case this is -2·depth·absor/sin(theta).
            tmp_extent = -depth * absor * (1 / Math.Sin(theta2 - theta) + 1 / Math.Sin(theta))

            Chart_corr.ChartAreas(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.True
            ' Without a defocussing mode the array still holds mean intensities, so it is reset to
            ' 1 and the curve shows the thickness term alone.
            If RB_Defocussing_Imported.Checked = True Or RB_Defocussing_Analytical.Checked = True Then
                Chart_corr.ChartAreas(0).AxisY2.Title = "Defoc. * Thickness"
            Else
                Chart_corr.ChartAreas(0).AxisY2.Title = "Thickness"
                For i = 0 To lo_XIPF.Les_figure_pole(lafig).Nbe_Cour - 1
                    tmp_mean_int(i) = 1
                Next
            End If

            For i = 0 To lo_XIPF.Les_figure_pole(lafig).Nbe_Cour - 1
                tmp_val = (i * lo_XIPF.Les_figure_pole(lafig).PasKhi + lo_XIPF.Les_figure_pole(lafig).PasKhi / 2) * Math.PI / 180.0

                ' The exponent grows as 1/cos(khi). With tmp_extent = -1 and part_1 = 1, a ring
                ' centred at 60 degrees gives 1 - exp(-2), about 0.86, and one near 0 gives about
                ' 0.63.
                part_2 = part_1 * (1 - Math.Exp(tmp_extent / Math.Cos(tmp_val)))
                tmp_mean_int(i) = tmp_mean_int(i) * part_2
            Next

            Chart_corr.Series(5).Points.DataBindXY(thetree, tmp_mean_int)
            Chart_corr.Series(5).YAxisType = DataVisualization.Charting.AxisType.Secondary

        End If

    End Sub

End Class
