' Fills the results panel of the XRAY_PF form from the CLMN result object held in lo_XIPF.l_ODF,
' then draws its data on Chart2. The Clmn spectrum by order l goes on the primary axes. The
' per-iteration sum of negative values goes on the secondary axes, so both share one chart area.
' Per-figure statistics and global intensity and texture figures go into fixed labels. The CLMN
' object must already be filled before Trace_Resultats_XRay is called, because every count and
' array is read from it.
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class XRAY_PF
    Inherits System.Windows.Forms.Form

#Region "Trace_Resultats_XRay" 'OK
    ''' <summary>
    ''' Rebuilds every label and chart series it touches on each call, so calling it again after a
    ''' new computation replaces the previous display rather than adding to it.
    ''' </summary>
    Public Sub Trace_Resultats_XRay()
        ' _li_X00, _li_Y01 and _li_Y02 hold one entry per order from 2 up to lmaxpp. _li_Itr and
        ' _li_y11 hold one entry per iteration.
        Dim _li_X00()       As Single
        Dim _li_Y01()       As Single
        Dim _li_Y02()       As Single
        Dim _li_Itr()       As Single

        Dim _li_y11()       As Single

        Dim _lo_CLMNn As CLMN

        ' Works on the same instance that lo_XIPF exposes; nothing is copied out of it except into
        ' the local arrays below.
        _lo_CLMNn = lo_XIPF.l_ODF

        ' An upper bound of lmaxpp - 2 gives lmaxpp - 1 slots, one for each order from 2 to
        ' lmaxpp.
        ReDim _li_X00(_lo_CLMNn.lmaxpp - 2)
        ReDim _li_Y01(_lo_CLMNn.lmaxpp - 2)
        ReDim _li_Y02(_lo_CLMNn.lmaxpp - 2)

        For l = 0 To _lo_CLMNn.lmaxpp - 2
            ' The X value is the order shifted by 2, so slot 0 is plotted at l = 2. For example,
            ' lmaxpp = 22 gives X values from 2 to 22.
            _li_X00(l) = l + 2
            _li_Y01(l) = _lo_CLMNn.Spectre_Reel(l)
            _li_Y02(l) = _lo_CLMNn.Spectre_Imag(l)
        Next

        ' Iterations are numbered from 1 on the X2 axis, so slot 0 becomes iteration 1.
        ReDim _li_Itr(_lo_CLMNn.Nb_Iteration - 1)
        ReDim _li_y11(_lo_CLMNn.Nb_Iteration - 1)

        For l = 0 To _lo_CLMNn.Nb_Iteration - 1
            _li_Itr(l) = l + 1
            _li_y11(l) = _lo_CLMNn.Sum_Neg_Values(l)
        Next


        ' All ten figure lines are hidden first, so lines left over from an earlier run with more
        ' figures do not stay on screen.
        lbl_res01.Visible = False
        lbl_res02.Visible = False
        lbl_res03.Visible = False
        lbl_res04.Visible = False
        lbl_res05.Visible = False
        lbl_res06.Visible = False
        lbl_res07.Visible = False
        lbl_res08.Visible = False
        lbl_res09.Visible = False
        lbl_res10.Visible = False

        ' Only figure indices 0 to 9 have a label. Any figure beyond the tenth matches no Case and
        ' is not shown. If Nb_Fig_Exp is 0, the header label keeps its previous state.
        For l = 0 To _lo_CLMNn.Nb_Fig_Exp - 1
            ' Column order matches the text built below: the hkl with spaces removed, then
            ' Exp_Max, Exp_Min, Rec_Max, Rec_Min, Rp and RP1, each with two decimals.
            lbl_res00.Text = "(hkl) E.max E.min R.max R.min err err>1"
            lbl_res00.Visible = True
            Select Case l
                Case Is = 0
                    ' For example, an hkl of "1 1 1" is displayed as "(111)".
                    lbl_res01.Text = "(" + _lo_CLMNn.hkl(0).Replace(" ", "") + ") " +
                        _lo_CLMNn.Exp_Max(0).ToString("0.00") + " " +
                        _lo_CLMNn.Exp_Min(0).ToString("0.00") + " " +
                        _lo_CLMNn.Rec_Max(0).ToString("0.00") + " " +
                        _lo_CLMNn.Rec_Min(0).ToString("0.00") + " " +
                        _lo_CLMNn.Rp(0).ToString("0.00") + " " +
                        _lo_CLMNn.RP1(0).ToString("0.00")
                    lbl_res01.Visible = True
                Case Is = 1
                    lbl_res02.Text = "(" + _lo_CLMNn.hkl(1).Replace(" ", "") + ") " +
                        _lo_CLMNn.Exp_Max(1).ToString("0.00") + " " +
                        _lo_CLMNn.Exp_Min(1).ToString("0.00") + " " +
                        _lo_CLMNn.Rec_Max(1).ToString("0.00") + " " +
                        _lo_CLMNn.Rec_Min(1).ToString("0.00") + " " +
                        _lo_CLMNn.Rp(1).ToString("0.00") + " " +
                        _lo_CLMNn.RP1(1).ToString("0.00")
                    lbl_res02.Visible = True
                Case Is = 2
                    lbl_res03.Text = "(" + _lo_CLMNn.hkl(2).Replace(" ", "") + ") " +
                        _lo_CLMNn.Exp_Max(2).ToString("0.00") + " " +
                        _lo_CLMNn.Exp_Min(2).ToString("0.00") + " " +
                        _lo_CLMNn.Rec_Max(2).ToString("0.00") + " " +
                        _lo_CLMNn.Rec_Min(2).ToString("0.00") + " " +
                        _lo_CLMNn.Rp(2).ToString("0.00") + " " +
                        _lo_CLMNn.RP1(2).ToString("0.00")
                    lbl_res03.Visible = True
                Case Is = 3
                    lbl_res04.Text = "(" + _lo_CLMNn.hkl(3).Replace(" ", "") + ") " +
                        _lo_CLMNn.Exp_Max(3).ToString("0.00") + " " +
                        _lo_CLMNn.Exp_Min(3).ToString("0.00") + " " +
                        _lo_CLMNn.Rec_Max(3).ToString("0.00") + " " +
                        _lo_CLMNn.Rec_Min(3).ToString("0.00") + " " +
                        _lo_CLMNn.Rp(3).ToString("0.00") + " " +
                        _lo_CLMNn.RP1(3).ToString("0.00")
                    lbl_res04.Visible = True
                Case Is = 4
                    lbl_res05.Text = "(" + _lo_CLMNn.hkl(4).Replace(" ", "") + ") " +
                        _lo_CLMNn.Exp_Max(4).ToString("0.00") + " " +
                        _lo_CLMNn.Exp_Min(4).ToString("0.00") + " " +
                        _lo_CLMNn.Rec_Max(4).ToString("0.00") + " " +
                        _lo_CLMNn.Rec_Min(4).ToString("0.00") + " " +
                        _lo_CLMNn.Rp(4).ToString("0.00") + " " +
                        _lo_CLMNn.RP1(4).ToString("0.00")
                    lbl_res05.Visible = True
                Case Is = 5
                    lbl_res06.Text = "(" + _lo_CLMNn.hkl(5).Replace(" ", "") + ") " +
                        _lo_CLMNn.Exp_Max(5).ToString("0.00") + " " +
                        _lo_CLMNn.Exp_Min(5).ToString("0.00") + " " +
                        _lo_CLMNn.Rec_Max(5).ToString("0.00") + " " +
                        _lo_CLMNn.Rec_Min(5).ToString("0.00") + " " +
                        _lo_CLMNn.Rp(5).ToString("0.00") + " " +
                        _lo_CLMNn.RP1(5).ToString("0.00")
                    lbl_res06.Visible = True
                Case Is = 6
                    lbl_res07.Text = "(" + _lo_CLMNn.hkl(6).Replace(" ", "") + ") " +
                        _lo_CLMNn.Exp_Max(6).ToString("0.00") + " " +
                        _lo_CLMNn.Exp_Min(6).ToString("0.00") + " " +
                        _lo_CLMNn.Rec_Max(6).ToString("0.00") + " " +
                        _lo_CLMNn.Rec_Min(6).ToString("0.00") + " " +
                        _lo_CLMNn.Rp(6).ToString("0.00") + " " +
                        _lo_CLMNn.RP1(6).ToString("0.00")
                    lbl_res07.Visible = True
                Case Is = 7
                    lbl_res08.Text = "(" + _lo_CLMNn.hkl(7).Replace(" ", "") + ") " +
                        _lo_CLMNn.Exp_Max(7).ToString("0.00") + " " +
                        _lo_CLMNn.Exp_Min(7).ToString("0.00") + " " +
                        _lo_CLMNn.Rec_Max(7).ToString("0.00") + " " +
                        _lo_CLMNn.Rec_Min(7).ToString("0.00") + " " +
                        _lo_CLMNn.Rp(7).ToString("0.00") + " " +
                        _lo_CLMNn.RP1(7).ToString("0.00")
                    lbl_res08.Visible = True
                Case Is = 8
                    lbl_res09.Text = "(" + _lo_CLMNn.hkl(8).Replace(" ", "") + ") " +
                        _lo_CLMNn.Exp_Max(8).ToString("0.00") + " " +
                        _lo_CLMNn.Exp_Min(8).ToString("0.00") + " " +
                        _lo_CLMNn.Rec_Max(8).ToString("0.00") + " " +
                        _lo_CLMNn.Rec_Min(8).ToString("0.00") + " " +
                        _lo_CLMNn.Rp(8).ToString("0.00") + " " +
                        _lo_CLMNn.RP1(8).ToString("0.00")
                    lbl_res09.Visible = True
                Case Is = 9
                    lbl_res10.Text = "(" + _lo_CLMNn.hkl(9).Replace(" ", "") + ") " +
                        _lo_CLMNn.Exp_Max(9).ToString("0.00") + " " +
                        _lo_CLMNn.Exp_Min(9).ToString("0.00") + " " +
                        _lo_CLMNn.Rec_Max(9).ToString("0.00") + " " +
                        _lo_CLMNn.Rec_Min(9).ToString("0.00") + " " +
                        _lo_CLMNn.Rp(9).ToString("0.00") + " " +
                        _lo_CLMNn.RP1(9).ToString("0.00")
                    lbl_res10.Visible = True
            End Select
        Next
        ' The three global values are rounded to two decimals before display, for example 3.456
        ' shows as 3.46.
        lbl_fgmax.Text = "Maximum Intensity: " & Math.Round(_lo_CLMNn.Fdeg_Max, 2).ToString()
        lbl_fgmin.Text = "Minimum Intensity: " & Math.Round(_lo_CLMNn.Fdeg_Min, 2).ToString()
        lbl_Tindex.Text = "Texture Index: " & Math.Round(_lo_CLMNn.Texture_Index, 2).ToString()
        lbl_fgmax.Visible = True
        lbl_fgmin.Visible = True
        lbl_Tindex.Visible = True

        ' This only clears the local reference. Later code that still needs the counts reads
        ' lo_XIPF.l_ODF directly.
        _lo_CLMNn = Nothing

        ':::GRAPHIQUE:::
        Chart2.Visible = True
        ' Series and legends are cleared so repeated calls do not stack duplicate series. Series 0
        ' to 7 are then recreated, but only series 0 and 1 receive data in this method.
        Chart2.Series.Clear()
        Chart2.Legends.Clear()
        Chart2.Series.Add(0)
        Chart2.Series.Add(1)
        Chart2.Series.Add(2)
        Chart2.Series.Add(3)
        Chart2.Series.Add(4)
        Chart2.Series.Add(5)
        Chart2.Series.Add(6)
        Chart2.Series.Add(7)
        ' Primary axes carry the Clmn spectrum. The secondary axes, enabled next, carry the
        ' negative-value sum per iteration.
        Chart2.ChartAreas(0).AxisY.Title = "Clmn"
        Chart2.ChartAreas(0).AxisX.Title = "l"
        Chart2.ChartAreas(0).AxisY2.Enabled = AxisEnabled.[True]
        Chart2.ChartAreas(0).AxisY2.Title = "negative values"
        Chart2.ChartAreas(0).AxisX2.Enabled = AxisEnabled.[True]
        Chart2.ChartAreas(0).AxisX2.Title = "iteration"
        ' Series 0 is the spectrum, drawn as circle markers with a light border.
        Chart2.Series(0).Color = Color.DodgerBlue
        Chart2.Series(0).ChartType = SeriesChartType.Point
        Chart2.Series(0).MarkerSize = 7
        Chart2.Series(0).MarkerStyle = MarkerStyle.Circle
        Chart2.Series(0).MarkerBorderColor = Color.GhostWhite
        ' Series 1 is the negative-value sum, drawn with slightly smaller markers.
        Chart2.Series(1).Color = Color.GreenYellow
        Chart2.Series(1).ChartType = SeriesChartType.Point
        Chart2.Series(1).MarkerSize = 6
        Chart2.Series(1).MarkerStyle = MarkerStyle.Circle
        Chart2.Series(2).Color = Color.OrangeRed
        Chart2.Series(3).Color = Color.DarkOrange
        Chart2.Series(4).Color = Color.GhostWhite
        Chart2.Series(5).Color = Color.LightGray
        ' Series 2 to 7 are styled as thin lines with small markers.
        For l = 2 To 7
            Chart2.Series(l).ChartType = SeriesChartType.Line
            Chart2.Series(l).MarkerSize = 3
            Chart2.Series(l).MarkerStyle = MarkerStyle.Circle
        Next
        Dim Fmax As Single
        Dim Fmin As Single
        Dim _max As Single
        Dim _min As Single

        ' The X and Y extremes of the spectrum set the primary axis range.
        Fmax = Maxifromarray1D(_li_X00)
        Fmin = Minifromarray1D(_li_X00)
        _max = Maxifromarray1D(_li_Y01)
        _min = Minifromarray1D(_li_Y01)

        ' When the spectrum is flat within 1e-6, the minimum is forced to 0. The next check then
        ' gives a range of at least 1: all values 0 gives a Y range of 0 to 1.
        If Math.Abs(_max - _min) < 0.000001 Then _min = 0
        If Fmax = Fmin Then Fmax = Fmin + 1
        If _max = _min Then _max = _min + 1

        Chart2.ChartAreas(0).AxisX.Maximum = Math.Round(Fmax, 2)
        Chart2.ChartAreas(0).AxisX.Minimum = Math.Round(Fmin, 2)

        ' The Y axis always starts at 0 and leaves 10% headroom above the largest value. For
        ' example, a maximum of 3.2 gives a top of 3.52.
        Chart2.ChartAreas(0).AxisY.Maximum = Math.Round(_max * 1.1, 2)
        Chart2.ChartAreas(0).AxisY.Minimum = Math.Round(0, 2)
        ' Data is bound before the X minimum is reset below. The axis finally runs from 0 to
        ' lmaxpp, with a tick every 4 orders.
        Chart2.Series(0).Points.DataBindXY(_li_X00, _li_Y01)

        Chart2.ChartAreas(0).AxisX.Interval = Math.Round(4, 0)
        Chart2.ChartAreas(0).AxisX.Minimum = Math.Round(0, 0)
        Chart2.ChartAreas(0).AxisY.LabelStyle.Format = "{0:0.00}"

        ' Same range logic for the secondary axes, using the iteration numbers and the
        ' per-iteration sums.
        Fmax = Maxifromarray1D(_li_Itr)
        Fmin = Minifromarray1D(_li_Itr)
        _max = Maxifromarray1D(_li_y11)
        _min = Minifromarray1D(_li_y11)
        ' With a single iteration, Fmin = Fmax = 1, so Fmax becomes 2 to keep a nonzero X2 range.
        If Fmax = Fmin Then Fmax = Fmin + 1
        If _max = _min Then _max = _min + 1
        ' The count is read through lo_XIPF because the local reference has already been cleared.
        ' With one iteration or none, the lower bound is fixed at -1.
        If lo_XIPF.l_ODF.Nb_Iteration <= 1 Then _min = -1
        ' Applied after the -1 override, so a near-empty range still gets a width of 1.
        If Math.Abs(_max - _min) < 0.000001 Then _max = _min + 1
        Chart2.ChartAreas(0).AxisX2.Maximum = Math.Round(Fmax, 1)
        Chart2.ChartAreas(0).AxisX2.Minimum = Math.Round(Fmin, 1)
        ' The Y2 axis runs from 10% below the most negative value up to 0, with one decimal. For
        ' example, a minimum of -5 gives -5.5 to 0, and a single iteration gives -1.1 to 0.
        Chart2.ChartAreas(0).AxisY2.Maximum = Math.Round(0, 1)
        Chart2.ChartAreas(0).AxisY2.Minimum = Math.Round(_min * 1.1, 1)
        ' Both axis types are switched before binding, so series 1 is scaled by the X2 and Y2
        ' ranges just set.
        Chart2.Series(1).YAxisType = AxisType.Secondary
        Chart2.Series(1).XAxisType = AxisType.Secondary
        Chart2.Series(1).Points.DataBindXY(_li_Itr, _li_y11)

        ' One tick per iteration on the X2 axis.
        Chart2.ChartAreas(0).AxisX2.Interval = Math.Round(1, 0)
        Chart2.ChartAreas(0).AxisY2.LabelStyle.Format = "{0:0.00}"
        Chart2.Visible = True
    End Sub
#End Region


End Class
