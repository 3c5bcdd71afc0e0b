' Declares the designer-side half of a Windows Forms window for plotting axes, apparently in
' pole-figure or inverse-pole-figure style, going by its picture boxes and its projection, colour
' and size controls. The constructor builds the controls, and Dispose releases the component
' container before handing off to the base form. The private fields hold drawing state and Single
' arrays, meant to be shared by the methods of the form's other partial parts.
Imports NationalInstruments
Imports System.Math
Imports System.Runtime.InteropServices
Imports Accord

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DesoAxesProj
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents, assigning a control instance to one of them attaches any
    ''' Handles-clause handlers, and replacing the instance detaches the handlers from the old one.
    ''' </summary>
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents PictureBox6 As PictureBox
    Friend WithEvents PictureBox7 As PictureBox
    Friend WithEvents PictureBox8 As PictureBox
    Friend WithEvents PictureBox9 As PictureBox
    Friend WithEvents PictureBox10 As PictureBox
    Friend WithEvents PictureBox11 As PictureBox
    Friend WithEvents PictureBox12 As PictureBox
    Friend WithEvents NUD_MaxAngle_par As NumericUpDown
    Friend WithEvents NUD_MinAngle_par As NumericUpDown
    Friend WithEvents Label67 As Label
    Friend WithEvents NUDNbPole As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ComboBoxColoringProj As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents PROJ_NUDPhase As NumericUpDown
    Friend WithEvents Label15 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents RBtn_Stereo As RadioButton
    Friend WithEvents NUD_PFsize As NumericUpDown
    Friend WithEvents NUD_oneover As NumericUpDown
    Friend WithEvents RBtn_Equal_Area As RadioButton
    Friend WithEvents Btn_instantplots As Button
    Friend WithEvents Label30 As Label
    Friend WithEvents Panel19 As Panel
    Friend WithEvents btn_play As Button
    Friend WithEvents Label99 As Label
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents NUD_pointsize As NumericUpDown
    Friend WithEvents PictureBox13 As PictureBox
    Friend WithEvents Lbl_sample_axis As Label
    Friend WithEvents CB_WULF_IPF As CheckBox
    Friend WithEvents Panel_AXES_IPF As Panel
    Friend WithEvents btn_color_label As Button
    Friend WithEvents btn_color_point As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents Label81 As Label
    Friend WithEvents CB_show_label As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents NUD_font_size As NumericUpDown
    Friend WithEvents NUD_point_size As NumericUpDown
    Friend WithEvents NUD_maxindice As NumericUpDown

    Private PRM_nbpolefig As Integer
    Dim flagsave As Boolean
    ''' <summary>
    ''' The Bitmap and Graphics fields start as Nothing, so any method drawing through them relies
    ''' on an earlier assignment.
    ''' </summary>
    Dim imagesave2, imagesave As Bitmap
    Dim graphic_wulf, graphic_IPF As Graphics
    Dim lacouleur As Color
    ''' <summary>
    ''' These two-dimensional Single arrays have no bounds here and stay Nothing until ReDim or an
    ''' assignment gives them storage.
    ''' </summary>
    Private lttheta(,) As Single, AxeDesoX(,) As Single, AxeDesoY(,) As Single, AxeDesoZ(,) As Single
    ''' <summary>
    ''' Point and Size are structures, so New yields zeroed values, just as leX, leY, leW and leH
    ''' start at 0.
    ''' </summary>
    Dim newpoint As New Point
    Dim leX, leY As Integer
    Dim newsize As New System.Drawing.Size
    Dim leW, leH As Integer

    ''' <summary>
    ''' InitializeComponent runs first so the control fields are populated before any other code
    ''' uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode de modèle dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block guarantees the base Form cleanup runs even if disposing the container
        ' throws.
        Try
            ' When disposing is False, the call comes from finalization, so the container is left
            ' alone; it may also be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
