' Hosts a tensile-test project in a window that stacks four views (all curves, fitting, cleaning,
' hardening) in one panel, with a project panel beside them. The constructor gives each test a
' palette color, builds the views and passes them to the project panel, then loads the first test
' into the three single-test views. The tab buttons pick which stacked view is on top. Closing the
' window asks for confirmation; if confirmed, it empties the test list and disposes every view.
Imports TensileTest.Chartmodule

Public Class TensileTestModule
    Private ReadOnly _project As TENS

    Public ReadOnly Property Project As TENS
        Get
            Return _project
        End Get
    End Property

    Private ReadOnly _projectPanel As ProjectPanel
    Private ReadOnly _allCurveTab As AllCurveTab
    Private ReadOnly _fitTab As FitTab
    Private ReadOnly _cleaningTab As CleaningTab
    Private ReadOnly _hardeningTab As HardeningTab

    Protected ReadOnly _palette As New TORVATROPalette
    Public ReadOnly Property TORVATROPalette As TORVATROPalette
        Get
            Return _palette
        End Get
    End Property

    Public Sub New(Optional Project As TENS = Nothing)

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' A missing project becomes an empty one, so the rest of the constructor never meets
        ' Nothing.
        _project = If(Project, New TENS())

        'Set Colors
        For i = 0 To _project.TensileTestList.Count - 1
            ' Test i gets palette entry i, so each curve's color follows its position in the list.
            _project.TensileTestList(i).Color = _palette(i)
        Next

        _allCurveTab = New AllCurveTab(_project.TensileTestList)
        _cleaningTab = New CleaningTab()
        _fitTab = New FitTab()
        _hardeningTab = New HardeningTab()
        Panel_MainView.Controls.AddRange({_allCurveTab, _fitTab, _cleaningTab, _hardeningTab})

        _projectPanel = New ProjectPanel(Me, _allCurveTab, _cleaningTab, _fitTab, _hardeningTab)
        Panel_Project.Controls.Add(_projectPanel)
        ' The project panel needs the cleaning tab to be built, so the tab's link back to the
        ' panel is set afterwards.
        _cleaningTab.ProjectPanel = _projectPanel

        If _project.TensileTestList.Count > 0 Then
            _fitTab.InitTab(_project.TensileTestList(0))
            ' The first test must convert to Metal, or this cast throws.
            _cleaningTab.InitTab(CType(_project.TensileTestList(0), Metal))
            _hardeningTab.InitTab(CType(_project.TensileTestList(0), Metal))
        End If
    End Sub

    Private Sub TabSelector_Click(sender As Object, e As EventArgs) Handles ButtonTab_Fitting.Click, ButtonTab_AllCurves.Click, ButtonTab_Hardening.Click, ButtonTab_Cleaning.Click
        Dim btn = TryCast(sender, Button)
        If btn IsNot Nothing Then
            ' Buttons are matched by Name. The clicked one gets a tint of its text color at alpha
            ' 100 of 255 and a 3-pixel border; the others are reset.
            For Each bt In TableLayoutPanel_TabSelector.Controls.OfType(Of Button)()
                If bt.Name = btn.Name Then
                    bt.BackColor = Color.FromArgb(100, btn.ForeColor)
                    bt.FlatAppearance.BorderSize = 3
                Else
                    bt.BackColor = Color.Transparent
                    bt.FlatAppearance.BorderSize = 1
                End If
            Next

            Select Case btn.Name
                Case ButtonTab_AllCurves.Name
                    ' The views share one panel, so bringing one to the front puts it on top of
                    ' the others.
                    _allCurveTab.BringToFront()
                Case ButtonTab_Fitting.Name
                    _fitTab.BringToFront()
                Case ButtonTab_Cleaning.Name
                    _cleaningTab.BringToFront()
                Case ButtonTab_Hardening.Name
                    _hardeningTab.BringToFront()
            End Select
        End If
    End Sub

    Private Sub CloseModule(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim close As New MessageBox("Close Module",
                                   $"Do you really want to close the tensile test Module.{vbCrLf}Unsaved changements will be lost.",
                                   MessageBox.MessageBoxType.Information, True, False)

        close.ShowDialog()
        If close.DialogResult = DialogResult.Yes Then

            ' Clears the list object held by the project, which may be the caller's own project.
            _project.TensileTestList.Clear()

            Panel_MainView.Controls.Clear()
            Panel_Project.Controls.Clear()

            _projectPanel.Dispose()
            _allCurveTab.Dispose()
            _fitTab.Dispose()
            _cleaningTab.Dispose()
            _hardeningTab.Dispose()
        Else
            ' Cancelling the event keeps the window and its data open.
            e.Cancel = True
        End If
    End Sub


End Class
