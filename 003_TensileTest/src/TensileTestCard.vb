''' <summary>
''' Shows one tensile test as a card with its name, a colour button, a properties button and a
''' show/hide toggle. The card keeps a reference to the test and writes colour changes straight into
''' it. Selection requests, visibility and colour changes go out through shared events, so one
''' handler hears every card and tells them apart by the test passed. IsSelected only repaints the
''' card and raises nothing, so the highlight changes only when outside code sets it.
''' </summary>
Public Class TensileTestCard
    Private _tensileTest As TensileTest
    Private _isSelected As Boolean
    ''' <summary>
    ''' Starts True to match a curve that is shown when the card is created.
    ''' </summary>
    Private _isVisible As Boolean = True

    Public Delegate Sub TensileTestSelectionChangedEventHandler(ByRef TensileTest As TensileTest.Metal)
    Public Shared Event TensileTestSelectionChanged As TensileTestSelectionChangedEventHandler


    Public Delegate Sub TensileTestShowEventHandler(TensileTest As TensileTest, Show As Boolean)
    Public Shared Event TensileTestShow As TensileTestShowEventHandler

    Public Delegate Sub TensileTestColorChangedEventHandler(TensileTest As TensileTest)
    Public Shared Event TensileTestColorChanged As TensileTestColorChangedEventHandler


    Public Sub New(ByRef TensileTest As TensileTest)
        _tensileTest = TensileTest

        ' Cet appel est requis par le concepteur.
        InitializeComponent()
        Label_SampleName.Text = _tensileTest.Name
        Button_SampleColor.BackColor = _tensileTest.Color
        ' The binding keeps the label in step with later changes to Name.
        Label_SampleName.DataBindings.Add("Text", _tensileTest, "Name")

    End Sub

    Public ReadOnly Property TensileTest As TensileTest
        Get
            Return _tensileTest
        End Get
    End Property

    Public Property IsSelected As Boolean
        Get
            Return _isSelected
        End Get
        Set(value As Boolean)
            _isSelected = value
            If _isSelected Then
                ' Selected cards use the lighter grey (80) and unselected cards use the darker
                ' grey (50).
                TableLayoutPanel_TensileTestCard.BackColor = Color.FromArgb(80, 80, 80)
            Else
                TableLayoutPanel_TensileTestCard.BackColor = Color.FromArgb(50, 50, 50)
            End If
        End Set
    End Property


#Region "EvHandlers"

    Private Sub Button_SampleColor_Click(sender As Object, e As EventArgs) Handles Button_SampleColor.Click
        ' Cancelling the dialog leaves the test's colour unchanged and raises no event.
        If ColorDialog.ShowDialog = DialogResult.OK Then
            _tensileTest.Color = ColorDialog.Color
            Button_SampleColor.BackColor = ColorDialog.Color
            Label_SampleName.ForeColor = ColorDialog.Color
            RaiseEvent TensileTestColorChanged(_tensileTest)
        End If
    End Sub

    Private Sub Button_TensileTestProp_Click(sender As Object, e As EventArgs) Handles Button_TensileTestProp.Click
        ' Using disposes the dialog once it closes.
        Using tensileTestInfo As New TensileTestInfo(_tensileTest)
            tensileTestInfo.ShowDialog()

        End Using
    End Sub

    ''' <summary>
    ''' A click on the panel, the label or the card itself lands here, and clicking a card that is
    ''' already selected does nothing.
    ''' </summary>
    Private Sub TableLayoutPanel_TensileTestCard_Click(sender As Object, e As EventArgs) Handles TableLayoutPanel_TensileTestCard.Click, Label_SampleName.Click, MyBase.Click
        If Not _isSelected Then
            RaiseEvent TensileTestSelectionChanged(_tensileTest)
        End If
    End Sub

    Private Sub Button_ShowHideCurve_Click(sender As Object, e As EventArgs) Handles Button_ShowHideCurve.Click
        ' Starting from True, the first click hides the curve: it shows the gray eye and raises
        ' False.
        _isVisible = Not _isVisible
        Button_ShowHideCurve.BackgroundImage = If(_isVisible, My.Resources.eye_bleu, My.Resources.eye_gray)
        RaiseEvent TensileTestShow(_tensileTest, _isVisible)
    End Sub

#End Region

    ''' <summary>
    ''' Placeholder shown in the project's test list while it holds no test.
    ''' </summary>
    Public Class EmptyTensileTestCard
        Inherits Label

        Public Sub New()
            Name = "EmptyTensileTestCard"
            Text = "No tensile test yet: click Add Test."
            ForeColor = Color.Gray
            ' The fixed 243 by 31 size does not follow the text length.
            Size = New Size(243, 31)
            TextAlign = ContentAlignment.MiddleCenter
        End Sub
    End Class

End Class
