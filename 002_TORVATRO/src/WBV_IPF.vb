' Declares a Windows Forms window whose controls are a picture box, numeric spin boxes, two
' projection radio buttons, check boxes, buttons, a colour dialog and a save-file dialog. Every
' control field is declared WithEvents, so handlers can attach through Handles clauses. Alongside
' the controls sit the drawing state (two Graphics objects, a Bitmap and a save flag), a colour
' and four Single arrays. The constructor builds the controls, and Dispose frees the component
' container before passing control to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class WBV_IPF
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PictureBox_IPF As PictureBox
    Friend WithEvents Panel19 As Panel
    Friend WithEvents btn_play As Button
    Friend WithEvents Label99 As Label
    Friend WithEvents ComboBoxColoringProj As ComboBox
    Friend WithEvents RBtn_Equal_Area As RadioButton
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents NUD_oneover As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents NUD_pointsize As NumericUpDown
    Friend WithEvents NUD_PFsize As NumericUpDown
    Friend WithEvents RBtn_Stereo As RadioButton
    Friend WithEvents Label15 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents PROJ_NUDPhase As NumericUpDown
    Friend WithEvents Btn_instantplots As Button
    Friend WithEvents Label30 As Label
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents Panel1 As Panel
    Friend WithEvents CB_WULF_IPF As CheckBox
    Friend WithEvents NUD_maxindice As NumericUpDown
    Friend WithEvents Panel_AXES_IPF As Panel
    Friend WithEvents CB_show_label As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents NUD_font_size As NumericUpDown
    Friend WithEvents NUD_point_size As NumericUpDown
    Friend WithEvents btn_color_label As Button
    Friend WithEvents btn_color_point As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents Label81 As Label
    Friend WithEvents Label178 As Label
    Friend WithEvents btn_EXport_IIPF_val As Button
    Friend WithEvents SaveFileDialog_WBV As SaveFileDialog

    Private PRM_nbpolefig As Integer

    Private flagsave As Boolean
    Private imagesave As Bitmap
    Private graphic_wulf As Graphics


    Private graphic_IPF As Graphics

    Private lacouleur As Color
    Private lttheta() As Single 'liste des angles de phase
    Private AxeDesoX() As Single
    Private AxeDesoY() As Single
    Private AxeDesoZ() As Single
    Private flagwrite As Boolean = False
    Private name_write_txt As String = ""

    ''' <summary>
    ''' Until InitializeComponent runs, every WithEvents control field here is still Nothing, so any
    ''' code that reads them must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure MyBase.Dispose still runs even when disposing the component
        ' container throws.
        Try
            ' When disposing is False, the call comes from finalization, so managed objects are
            ' left alone. The components field stays Nothing when the form holds no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
