' Declares the controls of a designer-generated Windows Forms window: a hosted WPF user control, a
' picture box, four checkboxes, seven panels, four numeric spinners, a save-file dialog, a flow
' panel, six menu buttons and labels. Every control except the WPF host is a WithEvents field, and
' one private string field ends the declarations.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TextBox
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Math
Imports Wpf = System.Windows.Controls
Imports System.Windows.Forms.DataVisualization.Charting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Module_Education
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared Public and without WithEvents, so, unlike the fields below, it cannot be wired with
    ''' Handles clauses and is reachable from outside the assembly.
    ''' </summary>
    Public UserControl11 As WpfControlLibrary3D.HostingWpfUserControlInWf.UserControl1
    ''' <summary>
    ''' WithEvents lets handlers for this and each following control be attached with Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents Pict_ODF_Ref_Sys As System.Windows.Forms.PictureBox
    Friend WithEvents CB_ODF_grid As System.Windows.Forms.CheckBox
    Friend WithEvents CB_ODF_Axes As System.Windows.Forms.CheckBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel_from_disor As System.Windows.Forms.Panel
    Friend WithEvents CB_from_disor As System.Windows.Forms.CheckBox
    Friend WithEvents Panel_second_or As System.Windows.Forms.Panel
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents CB_equivalent As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Each NumericUpDown Value is a Decimal kept between its Minimum and Maximum.
    ''' </summary>
    Friend WithEvents NUD_rot_w As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_rot_v As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_rot_u As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_rot_om As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user confirms a file name.
    ''' </summary>
    Friend WithEvents SaveFileDialog_Education As System.Windows.Forms.SaveFileDialog
    Friend WithEvents FlowLayoutPanel10 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Btn_menu_Orientations As System.Windows.Forms.Button
    Friend WithEvents Btn_menu_Phases As System.Windows.Forms.Button
    Friend WithEvents Btn_menu_PF As System.Windows.Forms.Button
    Friend WithEvents Btn_menu_IPF As System.Windows.Forms.Button
    Friend WithEvents Btn_menu_Euler As System.Windows.Forms.Button
    Friend WithEvents Btn_menu_3D As System.Windows.Forms.Button
    Friend WithEvents lbl_system As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label

    ''' <summary>
    ''' Not a control; as a String field it stays Nothing until some code assigns it.
    ''' </summary>
    Private Oper_frame_deriv As String
End Class
