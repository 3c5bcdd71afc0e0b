' A user control that ties one fit model of a tensile test to a chart series and shows its
' parameters, bounds and steps in numeric up-downs. The constructor trims the parameter and
' settings tables to the model's parameter count and wires each row by an index-suffixed control
' name, so the handlers recover the parameter index from the last character of the sender's name.
' DoFit runs an initialization pass, then a NelderMead refinement. It keeps new parameters only
' when R² does not drop, then raises the shared FitDone event and calls UpdateDisplay.
' UpdateDisplay pushes the model state back into the controls and rebinds the series.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class FitModelCard

    '_____________________________________________ Variables ________________________________________________

    Private ReadOnly _tensileTest As Metal
    Private ReadOnly _model As FitModel
    Private ReadOnly _serie As Series
    Private _isVisible As Boolean = False
    Private _paramsToggle As Boolean = False
    ''' <summary>
    ''' Being Shared, a single handler receives this event from every card, and the event carries no
    ''' reference to the card that finished.
    ''' </summary>
    Public Shared Event FitDone()

    '_____________________________________________ Constructors ________________________________________________

    Public Sub New(ByRef TensileTest As Metal, ModelName As String, ByRef Serie As Series)
        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _tensileTest = TensileTest
        ' The model is looked up on the test by ModelName, and every later edit in this card goes
        ' through this reference.
        _model = _tensileTest.FitModel(ModelName)
        _serie = Serie

        Name = _model.Name
        Label_FitModelName.Text = _model.Name
        Label_FitModelName.ForeColor = _serie.Color
        Label_ModelLaw.Text = _model.LawText
        Button_FitCurveColor.BackColor = _serie.Color

        ' Surplus rows are removed from the bottom up so that lower indices stay valid. For
        ' example, with 4 designer rows and ParamsNb = 2, i runs 3 then 2. The settings table is
        ' shifted by one row, so its rows 4 and 3 go. If ParamsNb is at least RowCount, nothing is
        ' removed.
        For i = TableLayoutPanel_ModelParams.RowCount - 1 To _model.ParamsNb Step -1
            RemoveRow(TableLayoutPanel_ModelParams, i)
            RemoveRow(TableLayoutPanel_ModelSettings, i + 1)
        Next

        ' Decimals: a step whose magnitude is above 1 gets 1 decimal place. Any other step gets
        ' |OrderOfMagnitude(step)| + 1; if that returns -2 for a step of 0.01, the result is 3
        ' places. A step of exactly 1 or -1 takes the second branch.
        For i = 0 To _model.ParamsNb - 1

            ' Decimal places automated depending on step values
            Dim decimals As Integer = If(_model.StepBounds(i) > 1 Or _model.StepBounds(i) < -1, 1, Math.Abs(OrderOfMagnitude(_model.StepBounds(i))) + 1)

            ' Design params
            Dim labelParam As Label = CType(Controls.Find($"Label_Param{i}", True)(0), Label)
            labelParam.Text = _model.ParamsText(i)

            ' Controls are found by name with a recursive search, so the designer must provide the
            ' Param, MinParam, MaxParam and StepParam controls for each index. Otherwise indexing
            ' (0) on the empty result throws.
            Dim nudParam As NumericUpDown = CType(Controls.Find($"NUD_Param{i}", True)(0), NumericUpDown)
            nudParam.Increment = _model.StepBounds(i)
            nudParam.DecimalPlaces = decimals
            ' All up-downs share one wheel handler that swallows scrolling, so the wheel cannot
            ' change a value by accident.
            AddHandler nudParam.MouseWheel, AddressOf NUD_OnMouseWheel

            ' Design settings
            Dim nudMinSettings As NumericUpDown = CType(Controls.Find($"NUD_MinParam{i}", True)(0), NumericUpDown)
            ' Value is set before ValueChanged is attached, so this first load does not write back
            ' into the model. NumericUpDown throws if the bound falls outside its Minimum/Maximum.
            nudMinSettings.Value = _model.LowerBounds(i)
            nudMinSettings.Increment = _model.StepBounds(i)
            nudMinSettings.DecimalPlaces = decimals
            AddHandler nudMinSettings.MouseWheel, AddressOf NUD_OnMouseWheel
            AddHandler nudMinSettings.ValueChanged, AddressOf LowerBoundsChanged

            Dim nudMaxSettings As NumericUpDown = CType(Controls.Find($"NUD_MaxParam{i}", True)(0), NumericUpDown)
            nudMaxSettings.Value = _model.UpperBounds(i)
            nudMaxSettings.Increment = _model.StepBounds(i)
            nudMaxSettings.DecimalPlaces = decimals
            AddHandler nudMaxSettings.MouseWheel, AddressOf NUD_OnMouseWheel
            AddHandler nudMaxSettings.ValueChanged, AddressOf UpperBoundsChanged

            Dim nudStepSettings As NumericUpDown = CType(Controls.Find($"NUD_StepParam{i}", True)(0), NumericUpDown)
            ' The step up-down starts with its own value as its increment.
            nudStepSettings.Value = _model.StepBounds(i)
            nudStepSettings.Increment = _model.StepBounds(i)
            nudStepSettings.DecimalPlaces = decimals
            AddHandler nudStepSettings.MouseWheel, AddressOf NUD_OnMouseWheel
            AddHandler nudStepSettings.ValueChanged, AddressOf StepBoundsChanged

        Next

        ' Ajust height
        Height = TableLayoutPanel_ModelSettings.Location.Y - 5

        ' Update Display
        UpdateDisplay()

    End Sub

    '_____________________________________________ Handlers ________________________________________________

    Private Sub LowerBoundsChanged(ByVal sender As NumericUpDown, ByVal e As System.EventArgs)
        ' Val on the last character gives the parameter index, so this works only for indices 0 to
        ' 9.
        _model.LowerBounds(Val(sender.Name.Last)) = sender.Value
    End Sub
    Private Sub UpperBoundsChanged(ByVal sender As NumericUpDown, ByVal e As System.EventArgs)
        _model.UpperBounds(Val(sender.Name.Last)) = sender.Value
    End Sub
    Private Sub StepBoundsChanged(ByVal sender As NumericUpDown, ByVal e As System.EventArgs)
        _model.StepBounds(Val(sender.Name.Last)) = sender.Value
        ' The parameter up-down's increment follows the new step, but its DecimalPlaces keeps the
        ' value set in the constructor.
        CType(Controls.Find("NUD_Param" & sender.Name.Last, True)(0), NumericUpDown).Increment = sender.Value
    End Sub

    '_____________________________________________ Properties ________________________________________________

    Public ReadOnly Property Model As FitModel
        Get
            Return _model
        End Get
    End Property
    Public Property IsCurveVisible As Boolean
        Get
            Return _isVisible
        End Get
        Set(ByVal value As Boolean)
            ' Only the eye icon changes here; callers set _serie.Enabled themselves.
            Button_ShowFitModelCurve.BackgroundImage = If(value, My.Resources.eye_bleu, My.Resources.eye_gray)
            _isVisible = value
        End Set
    End Property
    Public WriteOnly Property IsProcessing As Boolean
        Set(value As Boolean)
            BackColor = If(value, Color.FromArgb(100, 100, 100), Color.FromArgb(56, 56, 64))
            ' DoEvents lets the new background paint before the blocking fit continues on the UI
            ' thread.
            Application.DoEvents()
        End Set
    End Property
    Public WriteOnly Property Toggle As Boolean
        Set(value As Boolean)
            If value Then
                ' Each settings row adds 25 px plus 5, so with 3 rows the card grows by 80 px; the
                ' matching subtraction restores the collapsed height set in the constructor.
                Height += (TableLayoutPanel_ModelSettings.RowCount * 25) + 5
                Button_Toggle.BackgroundImage = My.Resources.circle_up_bleu
            Else
                Height -= (TableLayoutPanel_ModelSettings.RowCount * 25) + 5
                Button_Toggle.BackgroundImage = My.Resources.circle_down_bleu
            End If
            _paramsToggle = value
        End Set
    End Property

    '_____________________________________________ Subs ________________________________________________


    Private Sub RemoveRow(ByVal tableLayoutPanel As TableLayoutPanel, ByVal rowIndex As Integer)
        ' Control check
        If rowIndex < 0 OrElse rowIndex >= tableLayoutPanel.RowCount Then
            Throw New ArgumentOutOfRangeException("rowIndex")
        End If

        ' Delete all controls of row that will be deleted
        For i As Integer = tableLayoutPanel.ColumnCount - 1 To 0 Step -1
            ' Columns are scanned in reverse, and any occupied cell of the row is detached from
            ' the panel.
            Dim control As Control = tableLayoutPanel.GetControlFromPosition(i, rowIndex)
            If control IsNot Nothing Then
                tableLayoutPanel.Controls.Remove(control)
            End If
        Next

        ' Copy all controls of next row to upper row
        tableLayoutPanel.RowStyles.RemoveAt(rowIndex)

        ' Every control below the removed row moves up one row, then RowCount shrinks to match the
        ' RowStyle removed above.
        For i As Integer = rowIndex + 1 To tableLayoutPanel.RowCount - 1
            For j As Integer = 0 To tableLayoutPanel.ColumnCount - 1
                Dim control As Control = tableLayoutPanel.GetControlFromPosition(j, i)
                If control IsNot Nothing Then
                    tableLayoutPanel.SetRow(control, i - 1)
                End If
            Next
        Next

        tableLayoutPanel.RowCount -= 1
    End Sub
    Private Sub NUD_OnMouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs)
        ' The wheel event is marked handled, so the up-down ignores it.
        CType(e, HandledMouseEventArgs).Handled = True
    End Sub
    Public Sub UpdateDisplay()
        ' _________________ Display Model characteristics

        IsCurveVisible = _model.IsParamFound
        Label_FitModelR2.Visible = _model.IsParamFound
        ' R² is truncated toward zero to four decimals, not rounded: 0.98765 gives 9876.5, then
        ' 9876, then 0.9876.
        Label_FitModelR2.Text = "R" + ChrW(&HB2) + " = " & (Math.Truncate(_model.R2 * 10000) / 10000).ToString
        For i As Integer = 0 To _model.ParamsNb - 1
            ' Assigning Value throws if a parameter lies outside the up-down's Minimum/Maximum.
            CType(TableLayoutPanel_ModelParams.Controls.Find($"NUD_Param{i}", True)(0), NumericUpDown).Value = _model.Params(i)
        Next
        Button_PlotModel.Visible = _model.IsParamInit
        Button_ResetParamFitModel.Visible = _model.IsParamInit
        Button_ShowFitModelCurve.Visible = _model.IsParamFound
        If _model.IsParamInit Then
            ' The model is evaluated on the X region of its domain. The braces pass that result as
            ' the single Y series to DataBindXY.
            _serie.Points.DataBindXY(_tensileTest(_model.Domain).XROI, {_model.ModelValue(_tensileTest(_model.Domain).XROI, Nothing)})
        End If
        _serie.Enabled = _model.IsParamInit
    End Sub
    Private Sub Button_ResetParamFitModel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ResetParamFitModel.Click
        ' Resetting changes the model's parameters and flags, so the display is refreshed right
        ' after.
        _model.ResetParams()
        UpdateDisplay()
    End Sub
    Private Sub Button_ShowFitModelCurve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_ShowFitModelCurve.Click
        IsCurveVisible = Not IsCurveVisible
        _serie.Enabled = IsCurveVisible
    End Sub


    Private Sub Button_Fit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Fit.Click
        DoFit()
    End Sub
    Private Sub Button_FitCurveColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_FitCurveColor.Click
        ' Dialog to choose fit color
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            ' Serie color
            _serie.Color = ColorDialog1.Color
            ' ToolStripMenu Color gradient
            Button_FitCurveColor.BackColor = ColorDialog1.Color
            ' ToolStripMenu Label text
            Label_FitModelName.ForeColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub Button_PlotModel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_PlotModel.Click

        For i As Integer = 0 To _model.ParamsNb - 1
            ' Manual edits in the up-downs are copied into the model first, so the plotted curve
            ' reflects them; each Decimal value becomes a Single.
            _model.Params(i) = CType(TableLayoutPanel_ModelParams.Controls.Find($"NUD_Param{i}", True)(0), NumericUpDown).Value
        Next
        IsCurveVisible = True
        _serie.Points.DataBindXY(_tensileTest(_model.Domain.ToString).XROI, {_model.ModelValue(_tensileTest(_model.Domain.ToString).XROI, Nothing)})
        _serie.Enabled = True
    End Sub
    Private Sub Button_Toggle_Click(sender As Object, e As EventArgs) Handles Button_Toggle.Click
        Toggle = Not _paramsToggle
    End Sub

    '_____________________________________________ Functions ________________________________________________

    Private Sub DoFit()

        ' Initialisation
        _serie.Enabled = False
        ' Both status panels are cleared, then move from blue (running) to green (done) or
        ' orange-red (rejected) as the steps complete.
        Panel_InitializationFitStatus.BackColor = Color.Transparent
        Panel_RefinementFitStatus.BackColor = Color.Transparent
        IsProcessing = True

        ' Props init
        Dim x() = _tensileTest(_model.Domain).XROI
        Dim y() = _tensileTest(_model.Domain).YROI
        ' The array is sized to the model's parameter count, matching the up-down rows.
        Dim paramsInit(_model.ParamsNb - 1) As Single

        ' _________________ Initialization
        Panel_InitializationFitStatus.BackColor = Color.DodgerBlue
        Application.DoEvents()

        If Not _model.IsParamInit Then
            ' SimpleLoopFit supplies the initial guess only on the first fit. Once IsParamInit is
            ' set, later fits start from whatever the up-downs hold.
            paramsInit = SimpleLoopFit(_model, x, y, Nothing, 50)
            _model.IsParamInit = True
            Panel_InitializationFitStatus.BackColor = Color.GreenYellow
            Application.DoEvents()
        Else
            ' Params must be updated with those in NUD
            For i As Integer = 0 To _model.ParamsNb - 1
                paramsInit(i) = CType(TableLayoutPanel_ModelParams.Controls.Find($"NUD_Param{i}", True)(0), NumericUpDown).Value
            Next
            Panel_InitializationFitStatus.BackColor = Color.GreenYellow
            Application.DoEvents()
        End If


        ' Evaluate R² of initialised params
        Dim r2Init As Single
        r2Init = DeterminationCoefficient(_model, x, y, paramsInit)

        ' ToolTip
        ToolTip_InitializationFitStatus.SetToolTip(Panel_InitializationFitStatus, $"Params initialization {Chr(13)}" & _model.ParamsToText(paramsInit) & $"{Chr(13)} R" & ChrW(&HB2) & $": {r2Init}")

        ' Params are set if fit produce better results
        If r2Init >= _model.R2 Then
            ' Params assignation
            _model.R2 = r2Init
            ' Parameters are accepted only when the new R² is at least the stored one, and a tie
            ' counts as accepted.
            _model.Params = paramsInit
        End If

        ' _________________ Refinement
        Dim paramsTarget() As Single
        Dim r2Target As Single
        Panel_RefinementFitStatus.BackColor = Color.DodgerBlue
        Application.DoEvents()

        ' The refinement starts from _model.Params. That is paramsInit if it was accepted, or else
        ' the previous best, so a worse initialization is discarded.
        paramsTarget = NelderMead(_model, _model.Params, x, y, 500, 0.000000001F)

        ' Evaluate R²
        r2Target = DeterminationCoefficient(_model, x, y, paramsTarget)

        ToolTip_RefinementFitStatus.SetToolTip(Panel_RefinementFitStatus, $"Params refinement {Chr(13)}" & _model.ParamsToText(paramsTarget) & $"{Chr(13)} R" & ChrW(&HB2) & ": " & r2Target.ToString)

        ' Params are set if fit produce better results
        If r2Target >= _model.R2 Then
            ' Params assignation
            _model.R2 = r2Target
            ' Only a successful refinement sets IsParamFound. On failure the previous parameters
            ' and R² stay, and the panel turns orange-red.
            _model.Params = paramsTarget
            _model.IsParamFound = True
            Panel_RefinementFitStatus.BackColor = Color.GreenYellow
            Application.DoEvents()
        Else
            Panel_RefinementFitStatus.BackColor = Color.OrangeRed
            Application.DoEvents()
        End If

        IsProcessing = False

        ' The event fires before UpdateDisplay, so handlers see the updated model while this
        ' card's controls still show the old values.
        RaiseEvent FitDone()
        UpdateDisplay()
    End Sub

End Class
