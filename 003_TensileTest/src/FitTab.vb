' A tab page for a metal tensile test that lets the user pick a curve domain, set its strain range
' of interest, read that domain's energy per unit of sample section, and fit models on a chart.
' InitTab is the entry point: it runs whenever a tensile test is selected and again from ResetTab,
' and it rebuilds the chart, the domain list, the range limits and one FitModelCard per fit model.
' Each card gets its own chart series. Changing the domain then filters the cards and reloads the
' range boxes. Edits to the range boxes write back into the selected domain as (sample index,
' strain) pairs.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Windows.Forms.DataVisualization.Charting

Public Class FitTab
    Private _tensileTest As Metal
    Private _chart As Chart

    ''' <summary>
    ''' Looks the domain up by the combo box text, so it is only meaningful once the box shows a
    ''' domain name.
    ''' </summary>
    Private ReadOnly Property SelectedDomain() As CurveDomain
        Get
            Return _tensileTest.Item(ComboBox_DomainSelector.Text)
        End Get
    End Property

    Sub New()
        Initializecomponent()

        ' Set the display up to fill the entire tabpage
        Me.Dock = DockStyle.Fill

        ' Cursor readouts follow mouse moves over the fit chart.
        AddHandler TensileTestCard.TensileTestSelectionChanged, AddressOf Me.InitTab
        AddHandler TensileTest.FitChart.onMouseMoved, AddressOf Me.UpdateCursorValues

        FlowLayoutPanel_FitModel.AutoScroll = True
        FlowLayoutPanel_FitModel.VerticalScroll.Visible = True

    End Sub

    Private Sub ResetTab()
        _tensileTest.ResetFitModel()
        Call Me.InitTab(_tensileTest)
    End Sub

    Sub InitTab(ByRef TensileTest As TensileTest.Metal)
        Me._tensileTest = TensileTest

        If TypeOf _tensileTest Is Metal Then
            _chart = New FitChart.MetalChart(_tensileTest)

            ' The new chart replaces whatever chart the panel held for the previous test.
            Panel_FitChart.Controls.Clear()
            Panel_FitChart.Controls.Add(_chart)
        End If


        ' Update the new domain list
        ComboBox_DomainSelector.Items.Clear()

        For Each dom As CurveDomain In _tensileTest.DomainList
            ComboBox_DomainSelector.Items.Add(dom.Name.ToString)
        Next
        ' Both range boxes are limited to the measured true-strain range.
        NUD_ROIFrom.Minimum = CDec(_tensileTest.Acquisition.TrueStrain.Value.Min)
        NUD_ROIFrom.Maximum = CDec(_tensileTest.Acquisition.TrueStrain.Value.Max)
        NUD_ROITo.Minimum = CDec(NUD_ROIFrom.Minimum)
        NUD_ROITo.Maximum = CDec(NUD_ROIFrom.Maximum)

        ' Setting the index raises SelectedIndexChanged, which loads the range values and energy.
        ' An empty domain list makes this assignment throw.
        ComboBox_DomainSelector.SelectedIndex = 0
        Label_Energy.Text = (_tensileTest.Item(ComboBox_DomainSelector.Text).Energy / TensileTest.Sample.Section).ToString("F3")

        FlowLayoutPanel_FitModel.Controls.Clear()

        ' Each model gets a FastLine series; reapplying the palette gives it a colour. A card
        ' starts visible only if its domain matches the selected one.
        For Each model As FitModel In _tensileTest.FitModelList
            Dim but As System.Windows.Forms.DataVisualization.Charting.Series
            but = New System.Windows.Forms.DataVisualization.Charting.Series

            but.Name = model.Name
            but.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastLine
            but.BorderWidth = 2

            _chart.Series.Add(but)
            _chart.ApplyPaletteColors()

            Dim cardTemp As New FitModelCard(_tensileTest, model.Name, but) With {.Visible = model.Domain.ToString = SelectedDomain.Name.ToString}
            Me.FlowLayoutPanel_FitModel.Controls.Add(cardTemp)
        Next

    End Sub

    Private Sub ComboBox_DomainSelector_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_DomainSelector.SelectedIndexChanged
        ' Only cards belonging to the newly chosen domain stay visible.
        For Each crd As FitModelCard In FlowLayoutPanel_FitModel.Controls
            crd.Visible = crd.Model.Domain.ToString = SelectedDomain.Name.ToString
        Next

        ' Item2 of each stored pair is the strain value.
        NUD_ROIFrom.Value = CDec(_tensileTest.Item(ComboBox_DomainSelector.Text).XFrom.Item2)
        NUD_ROITo.Value = CDec(_tensileTest.Item(ComboBox_DomainSelector.Text).XTo.Item2)

        Label_Energy.Text = (_tensileTest.Item(ComboBox_DomainSelector.Text).Energy / _tensileTest.Sample.Section).ToString("F3")
    End Sub

    Private Sub NUD_ROIFrom_ValueChanged(sender As Object, e As EventArgs) Handles NUD_ROIFrom.ValueChanged
        If ComboBox_DomainSelector.SelectedIndex < 0 Then Return

        ' A start past the end reverts to the stored value; that assignment raises this handler
        ' again.
        If NUD_ROIFrom.Value > NUD_ROITo.Value Then
            NUD_ROIFrom.Value = CDec(SelectedDomain.XFrom.Item2)
        End If

        ' FindIndex returns the first sample with strain at or above the entry, or -1 if none. For
        ' strains 0, 0.01, 0.02 and an entry of 0.015, it gives (2, 0.015).
        SelectedDomain.XFrom = (Array.FindIndex(_tensileTest.Acquisition.TrueStrain.Value, Function(x) CDec(x) >= NUD_ROIFrom.Value), Convert.ToDouble(NUD_ROIFrom.Value))
        Label_Energy.Text = (_tensileTest.Item(ComboBox_DomainSelector.Text).Energy / _tensileTest.Sample.Section).ToString("F3")
    End Sub

    Private Sub NUD_ROITo_ValueChanged(sender As Object, e As EventArgs) Handles NUD_ROITo.ValueChanged
        If ComboBox_DomainSelector.SelectedIndex < 0 Then Return

        If NUD_ROITo.Value < NUD_ROIFrom.Value Then
            NUD_ROITo.Value = CDec(SelectedDomain.XTo.Item2)
        End If

        SelectedDomain.XTo = (Array.FindIndex(_tensileTest.Acquisition.TrueStrain.Value, Function(x) CDec(x) >= NUD_ROITo.Value), Convert.ToDouble(NUD_ROITo.Value))
        Label_Energy.Text = (_tensileTest.Item(ComboBox_DomainSelector.Text).Energy / _tensileTest.Sample.Section).ToString("F3")
    End Sub

    Private Sub UpdateCursorValues(xVal As Single?, yVal As Single?)
        ' Strain is shown to three decimals and stress to one; the label is blank when the cursor
        ' has no value.
        Label_XChartValue.Text = If(xVal.HasValue, String.Format("{0:F3}", xVal), String.Empty)
        Label_YChartValue.Text = If(yVal.HasValue, String.Format("{0:F1}", yVal), String.Empty)
    End Sub

    Private Sub Button_ResetZoomChart_Click(sender As Object, e As EventArgs) Handles Button_ResetZoomChart.Click
        _chart.ChartAreas(0).AxisX.ScaleView.ZoomReset()
        _chart.ChartAreas(0).AxisY.ScaleView.ZoomReset()
    End Sub


    Private Sub Button_FitAll_Click(sender As Object, e As EventArgs) Handles Button_FitAll.Click
        ' Clicks every card, hidden ones included, so models of all domains are fitted.
        For Each crd As FitModelCard In FlowLayoutPanel_FitModel.Controls
            crd.Button_Fit.PerformClick()
        Next
    End Sub

    Private Sub Button_ResetAllParam_Click(sender As Object, e As EventArgs) Handles Button_ResetAllParam.Click
        For Each crd As FitModelCard In FlowLayoutPanel_FitModel.Controls
            crd.Button_ResetParamFitModel.PerformClick()
        Next
    End Sub

End Class
