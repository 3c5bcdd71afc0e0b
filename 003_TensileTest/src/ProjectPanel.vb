''' <summary>
''' Manages the tensile tests of a project as cards in a flow panel and keeps the module's tabs in
''' step with that list. Tests come either from the project when the panel is built or from a file
''' the user picks. Each test gets a palette color and a card, and then becomes the selection.
''' Selecting a test marks its card, stores it in _selectedCard and initializes the cleaning, fit
''' and hardening tabs with it. UpdatePanel then sets the placeholder, the buttons and the tab
''' buttons from whether any test exists, and refreshes the all-curve tab.
''' </summary>
Public Class ProjectPanel

#Region "Attributes"

    Private ReadOnly _tensileTestModule As TensileTestModule

    Private ReadOnly _allCurveTab As AllCurveTab
    Private ReadOnly _cleaningTab As CleaningTab
    Private ReadOnly _fitTab As FitTab
    Private ReadOnly _hardeningTab As HardeningTab

    Private _selectedCard As TensileTestCard = Nothing

#End Region ' Attributes

#Region "Constructor"

    Public Sub New(tensileTestModule As TensileTestModule, allCurveTab As AllCurveTab, cleaningTab As CleaningTab, fitTab As FitTab, hardeningTab As HardeningTab)

        ' This call is required by the designer.
        InitializeComponent()

        Me.Dock = DockStyle.Fill

        ' The card events are subscribed on the type rather than on an instance, so any card
        ' raising them reaches this panel; they are attached before any card is created.
        AddHandler TensileTestCard.TensileTestSelectionChanged, AddressOf SelectionChanged
        AddHandler TensileTestCard.TensileTestShow, AddressOf ShowTensileTest
        AddHandler TensileTestCard.TensileTestColorChanged, AddressOf TensileTestColorChanged

        _tensileTestModule = tensileTestModule
        _allCurveTab = allCurveTab
        _cleaningTab = cleaningTab
        _fitTab = fitTab
        _hardeningTab = hardeningTab

        'Bind UI with datas
        TextBox_ProjectName.DataBindings.Add("Text", _tensileTestModule.Project, "Name")
        ' Edits in these text boxes are pushed back into the project's Name and Comment
        ' properties, which the save buttons then persist.
        TextBox_ProjectComment.DataBindings.Add("Text", _tensileTestModule.Project, "Comment")

        'Add Empty tensile test card
        FlowLayoutPanel_TensileTestList.Controls.Add(New TensileTestCard.EmptyTensileTestCard())

        'Add loaded cards
        For i As Integer = 0 To _tensileTestModule.Project.TensileTestList.Count - 1
            ' Colors are reassigned from the palette by list position, so the first loaded test
            ' gets TORVATROPalette(0) and the second gets TORVATROPalette(1).
            _tensileTestModule.Project.TensileTestList(i).Color = _tensileTestModule.TORVATROPalette(i)
            ' AddCard selects each card as it is added, so after this loop the last test would be
            ' selected; the call below moves the selection back to the first.
            AddCard(_tensileTestModule.Project.TensileTestList(i))
        Next

        'Select 1st tensile test
        If _tensileTestModule.Project.TensileTestList.Count > 0 Then
            SelectionChanged(_tensileTestModule.Project.TensileTestList(0))
        End If

        'Update UI
        UpdatePanel()

    End Sub

#End Region ' Constructor

#Region "Private Methods"

    ''' <summary>
    ''' Derives every enabled and visible state from one flag, whether the project holds any test.
    ''' With none, the placeholder shows, the remove and save buttons are disabled, the tab buttons
    ''' are hidden, and the all-curve tab is brought to front so no hidden tab stays displayed.
    ''' </summary>
    Private Sub UpdatePanel()

        Dim hasData As Boolean = _tensileTestModule.Project.TensileTestList.Count > 0

        ' Finds the placeholder by its control name, searching child controls too; it must already
        ' be in the panel, which is why the constructor adds it before any card.
        FlowLayoutPanel_TensileTestList.Controls.Find("EmptyTensileTestCard", True)(0).Visible = Not hasData
        Button_RemoveTensileTest.Enabled = hasData
        Button_SaveProject.Enabled = hasData
        Button_SaveProjectAs.Enabled = hasData
        _tensileTestModule.ButtonTab_Fitting.Visible = hasData
        _tensileTestModule.ButtonTab_Fitting.Enabled = hasData
        _tensileTestModule.ButtonTab_Cleaning.Visible = hasData
        _tensileTestModule.ButtonTab_Cleaning.Enabled = hasData
        _tensileTestModule.ButtonTab_Hardening.Visible = hasData
        _tensileTestModule.ButtonTab_Hardening.Enabled = hasData

        If Not hasData Then
            _allCurveTab.BringToFront()
        End If

        ' The all-curve tab is refreshed on every call, whether or not tests exist.
        _allCurveTab.UpdateTab()

    End Sub

    ''' <summary>
    ''' Builds and shows a card for a test already in the project list; unlike AddTensileTest, it
    ''' neither colors the test nor adds it to the list.
    ''' </summary>
    Private Sub AddCard(ByRef TensileTest As TensileTest)

        'Create tensile test card
        Dim card = New TensileTestCard(TensileTest)

        'Add card to panel
        FlowLayoutPanel_TensileTestList.Controls.Add(card)

        'Set card as selected
        SelectionChanged(TensileTest)

        'Update panel
        UpdatePanel()

    End Sub

    Private Sub DeleteCard()
        ' A missing selection or an empty list makes this do nothing.
        If _selectedCard IsNot Nothing AndAlso _tensileTestModule.Project.TensileTestList.Count > 0 Then
            'Remove TensileTest card
            _tensileTestModule.Project.TensileTestList.Remove(_selectedCard.TensileTest)

            'Remove card from panel
            FlowLayoutPanel_TensileTestList.Controls.Remove(_selectedCard)
            ' The card is disposed once it has been taken out of the panel's controls.
            _selectedCard.Dispose()

            'Select first card
            If _tensileTestModule.Project.TensileTestList.Count > 0 Then
                ' Selection falls to the first remaining test, e.g. deleting the second of three
                ' selects the first; when none remain, _selectedCard is cleared so later calls see
                ' no selection.
                SelectionChanged(_tensileTestModule.Project.TensileTestList(0))
            Else
                _selectedCard = Nothing
            End If

            'Update panel
            UpdatePanel()
        End If
    End Sub

    ''' <summary>
    ''' Matches cards by test Id rather than by object reference; the matching card is marked,
    ''' stored and its test handed to the three editing tabs, while every other card is deselected.
    ''' </summary>
    Private Sub SelectionChanged(ByRef TensileTest As TensileTest)
        For Each card In FlowLayoutPanel_TensileTestList.Controls.OfType(Of TensileTestCard)
            If TensileTest.Id = card.TensileTest.Id Then
                card.IsSelected = True
                _selectedCard = card
                _cleaningTab.InitTab(card.TensileTest)
                _fitTab.InitTab(card.TensileTest)
                _hardeningTab.InitTab(card.TensileTest)
            Else
                card.IsSelected = False
            End If
        Next
    End Sub

    Private Sub ShowTensileTest(TensileTest As TensileTest, Show As Boolean)
        _allCurveTab.ShowSerie(TensileTest, Show)
    End Sub

    Private Sub TensileTestColorChanged(TensileTest As TensileTest)
        ' Each chart in the all-curve tab holds a series keyed by the test's Id, so the new color
        ' is copied into every chart.
        For Each curveChart In _allCurveTab.TableLayoutPanel_Charts.Controls.OfType(Of AllCurvesChart)
            curveChart.Chart.Series.Item(TensileTest.Id).Color = TensileTest.Color
        Next
    End Sub

#End Region ' Private Methods

#Region "Public Methods"

    ''' <summary>
    ''' Count is read before Add, so it equals the new test's index. For example, with 2 tests
    ''' loaded the new one gets TORVATROPalette(2).
    ''' </summary>
    Public Sub AddTensileTest(TensileTest As TensileTest)

        'First, Set TensileTest Color
        TensileTest.Color = _tensileTestModule.TORVATROPalette(_tensileTestModule.Project.TensileTestList.Count)

        'Add TensileTest to project
        _tensileTestModule.Project.TensileTestList.Add(TensileTest)

        'Create tensile test card
        Dim card = New TensileTestCard(TensileTest)

        'Add card to panel
        FlowLayoutPanel_TensileTestList.Controls.Add(card)

        'Select card
        SelectionChanged(TensileTest)

        'Update panel
        UpdatePanel()

    End Sub

#End Region ' Public methods

#Region "Events"

    Private Sub ButtonAddTensileTest_Click(sender As Object, e As EventArgs) Handles ButtonAddTensileTest.Click
        'Get Open file dialog
        Dim fileDialog = TensileTestLoader.Dialog

        'If result is OK
        If fileDialog.ShowDialog() = DialogResult.OK Then
            Try
                'Add tensile test to form
                Using loader = New TensileTestLoader(fileDialog.FileName)
                    'If Curves loaded
                    If loader.IsDataLoaded Then
                        ' The loader is disposed when the Using block ends, but its TensileTest
                        ' stays in the project; if IsDataLoaded is false nothing is added and no
                        ' message is shown.
                        AddTensileTest(loader.TensileTest)
                    End If
                End Using
            Catch ex As Exception
                ' Any exception from opening or reading the file is reported in an error dialog
                ' instead of propagating.
                Dim messageDialog = New MessageBox("Error", $"Error while loading tensile test: { ex.Message }", MessageBox.MessageBoxType.Error, False, False)
                messageDialog.ShowDialog()
            End Try
        End If
    End Sub

    Private Sub ButtonRemoveTensileTest_Click(sender As Object, e As EventArgs) Handles Button_RemoveTensileTest.Click
        ' Asks for confirmation naming the selected test, and only a Yes result deletes it;
        ' UpdatePanel enables this button only while tests exist.
        Dim messageDialog = New MessageBox("Delete Test", $"Do you really want to delete tensile test '{_selectedCard.TensileTest.Name}' ?", MessageBox.MessageBoxType.Warning, False, True)
        messageDialog.ShowDialog()
        If messageDialog.DialogResult = Windows.Forms.DialogResult.Yes Then
            DeleteCard()
        End If
    End Sub

    Private Sub Button_SaveProject_Click(sender As Object, e As EventArgs) Handles Button_SaveProject.Click
        Try
            ' Save and Save As share ToH5atex and differ only in the Boolean argument; the success
            ' dialog is reached only if the call returns without throwing.
            _tensileTestModule.Project.ToH5atex(False)
            Dim messageDialog As New MessageBox("Save", "Project saved successfully.", MessageBox.MessageBoxType.Information, False, False)
            messageDialog.ShowDialog()
        Catch ex As Exception
            Dim messageDialog As New MessageBox("Error", $"Error saving project: {ex.Message}", MessageBox.MessageBoxType.Error, False, False)
            messageDialog.ShowDialog()
        End Try
    End Sub

    Private Sub Button_SaveProjectAs_Click(sender As Object, e As EventArgs) Handles Button_SaveProjectAs.Click
        Try
            ' Save As passes True and, unlike Save, shows no confirmation on success.
            _tensileTestModule.Project.ToH5atex(True)
        Catch ex As Exception
            Dim messageDialog As New MessageBox("Error", $"Error saving project: {ex.Message}", MessageBox.MessageBoxType.Error, False, False)
            messageDialog.ShowDialog()
        End Try
    End Sub

#End Region ' Events

End Class
