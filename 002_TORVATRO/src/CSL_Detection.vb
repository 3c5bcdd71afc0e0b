' Partial Windows Forms class that declares a dialog's controls and its form-level state: a data
' grid, a chart, a list view, colour and save dialogs, numeric inputs, combo boxes, check boxes
' and radio buttons. The controls are declared WithEvents so that handlers can attach to them
' through Handles clauses, but they are not created in these declarations. Next to them sit
' unsized Single, Color and String arrays, counters, and position and size fields, all starting at
' their default values. The constructor relies on InitializeComponent running before anything else
' touches these fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CSL_Detection
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form's Dispose still runs if disposing the
        ' component container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' not touched. The Nothing check avoids a NullReferenceException when no container was
            ' ever assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Chart_CSL As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Label16 As Label
    Friend WithEvents CB_result_file As CheckBox
    Friend WithEvents ComboBoxColoringBGideal As ComboBox
    Friend WithEvents CB_GB_IDEAL As CheckBox
    Friend WithEvents Label34 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label30 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents btn_createmapideal As Button
    Friend WithEvents ListView1 As ListView
    Friend WithEvents Btn_instantplots As Button
    Friend WithEvents btn_Add As Button
    Friend WithEvents Label13 As Label
    Friend WithEvents btn_remove As Button
    Friend WithEvents Label15 As Label
    Friend WithEvents Btn_Modify As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents Btn_Compcolor As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents TB_NAME As TextBox
    Friend WithEvents NUDPhase As NumericUpDown
    Friend WithEvents Label4 As Label
    Friend WithEvents Btn_color As Button
    Friend WithEvents Label68 As Label
    Friend WithEvents Label66 As Label
    Friend WithEvents CB_CSL As ComboBox
    Friend WithEvents NUD_axDes_w As NumericUpDown
    Friend WithEvents Label70 As Label
    Friend WithEvents NUD_axDes_u As NumericUpDown
    Friend WithEvents NUD_AxeTolAng As NumericUpDown
    Friend WithEvents NUD_MaxAngle_par As NumericUpDown
    Friend WithEvents NUD_axDes_v As NumericUpDown
    Friend WithEvents NUD_MinAngle_par As NumericUpDown
    Friend WithEvents Label60 As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents NUD_sizebound As NumericUpDown
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Label17 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents RB_select_or As RadioButton
    Friend WithEvents RB_select_both As RadioButton
    Friend WithEvents RB_select_disorientaion As RadioButton
    Friend WithEvents RB_select_axis As RadioButton
    Friend WithEvents NUD_min_angle As NumericUpDown
    Friend WithEvents Label7 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents RB_TALLAZA_CUSTOM_THICKNESS As RadioButton
    Friend WithEvents RB_TALLAZA_DEFAUT_THICKNESS As RadioButton
    Friend WithEvents Label3 As Label

    Dim totalboundlentgh As Integer
    ''' <summary>
    ''' These arrays are declared without bounds, so each stays Nothing until it is allocated with
    ''' ReDim or assigned. Indexing one before that raises a NullReferenceException.
    ''' </summary>
    Dim csl_ang() As Single
    Dim csl_ami() As Single
    Dim csl_ama() As Single
    Dim csl_axt() As Single
    Dim csl_h() As Single
    Dim csl_k() As Single
    Dim csl_l() As Single
    Dim csl_pha() As Single
    Dim csl_col() As Color
    Dim csl_id() As String
    Dim flagrien As Boolean

    ''' <summary>
    ''' nbcsl starts at 0, and volfraccsl is unsized, so it is Nothing until it is allocated.
    ''' </summary>
    Dim nbcsl As Integer
    Dim volfraccsl() As Single

    ''' <summary>
    ''' Point and Size are structures, so New gives zeroed values. leX, leY, leW and leH likewise
    ''' start at 0.
    ''' </summary>
    Dim newpoint As New Point
    Dim leX As Integer
    Dim leY As Integer
    Dim newsize As New Size
    Dim leW As Integer
    Dim leH As Integer

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field above is Nothing
    ''' until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
