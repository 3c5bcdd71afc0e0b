' A partial Windows Forms window with panels, picture boxes, labels, a checkbox group, a
' radio-button pair to choose between an equal-area and a stereographic projection, and numeric
' up-down boxes for three integer indices and a divisor. Beside the controls it keeps four saved
' pixel coordinate pairs and a stored point, size and position values. Building the controls
' happens in the constructor, and disposal releases the component container before the base form
' cleans up.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class projstereo_EBSD
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles on these fields attach automatically to
    ''' whichever control is assigned to the field.
    ''' </summary>
    Friend WithEvents Btn_Small_mini As Button
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents CB_Show_AllP As CheckBox
    Friend WithEvents CB_Show_Aver As CheckBox
    Friend WithEvents CB_Show_Grav As CheckBox
    Friend WithEvents RBtn_Equal_Area As RadioButton
    Friend WithEvents RBtn_Stereo As RadioButton
    Friend WithEvents NUD_oneover As NumericUpDown
    Friend WithEvents NUD_L As NumericUpDown
    Friend WithEvents NUD_K As NumericUpDown
    Friend WithEvents NUD_H As NumericUpDown
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents lblMAD As Label
    Friend WithEvents lblPhase As Label
    Friend WithEvents lblBC As Label
    Friend WithEvents lblEuler As Label
    Friend WithEvents lblBS As Label
    Friend WithEvents lblPosition As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents PictureBox14 As PictureBox
    Friend WithEvents Label3 As Label

    Dim couleurverte As Color = Color.FromArgb(255, 151, 192, 62)
    ''' <summary>
    ''' Each saved pair starts at -1, a value no pixel index can take.
    ''' </summary>
    Dim savlepixx As Integer = -1, savlepixy As Integer = -1
    Dim savlepixx2 As Integer = -1, savlepixy2 As Integer = -1
    Dim savlepixx3 As Integer = -1, savlepixy3 As Integer = -1
    Dim savlepixx4 As Integer = -1, savlepixy4 As Integer = -1
    Dim newpoint As New Point
    Dim leX As Integer
    Dim leY As Integer
    Dim newsize As New Size
    Dim leW As Integer
    Dim leH As Integer

    ''' <summary>
    ''' InitializeComponent must run first, so the controls exist before the form is shown.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block runs the base Dispose even if disposing the container throws.
        Try
            ' The container is released only on explicit disposal, not during finalization, and
            ' only when it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
