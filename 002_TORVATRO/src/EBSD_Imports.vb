' Holds the state of a Windows Forms dialog: its designer-declared controls, per-pixel arrays for
' phase, three Euler angles and MAD, BC and BS values, acquisition settings such as tilt, working
' distance and detector orientation, and per-field indices. The constructor builds the controls
' and Dispose releases them. The arrays and settings are plain fields with no initial size or
' value here, apart from the fixed tables and message defaults.
Option Strict Off
Option Explicit On
Imports System.Drawing.Color
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class EBSD_Imports
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label22 As Label
    Friend WithEvents NUD_phase_start As NumericUpDown
    Friend WithEvents Label23 As Label
    Friend WithEvents Panel_X_varie_first As Panel
    Friend WithEvents RB_button_Y_first As RadioButton
    Friend WithEvents RB_button_X_first As RadioButton
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label1 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents CB_default_rot As CheckBox
    Friend WithEvents Panel_oxford_ctf As Panel
    Friend WithEvents PictureBox_torvatro As PictureBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents SaveFileDialog_ImportEBSD As SaveFileDialog

    ''' <summary>
    ''' Both tables carry the name "PIXELS", so code must tell them apart by field rather than by
    ''' table name.
    ''' </summary>
    Private tablePixels As New DataTable("PIXELS") 'Dim as datatable for the EBSD array columns
    Private tablePixelsYfirst As New DataTable("PIXELS") 'Dim as datatable in case of yfirst oxford file

    Public CPR_version As Single
    Private flagANGspec As Boolean = False
    Private abc As String
    Private abg As String

    ''' <summary>
    ''' In VB the bound is the upper index, so this array holds 21 entries, indices 0 to 20.
    ''' </summary>
    Private TablCtl(20) As Int32
    Private Phase() As Int32
    Private Euler1() As Single
    Private Euler2() As Single
    Private Euler3() As Single
    Private MAD() As Single
    Private BC() As Single
    Private BS() As Single
    Private le_Magnification As Single
    Private le_Coverage As Single
    Private le_Device As Single
    Private le_Tension As Single
    Private le_TiltAngle As Single
    Private le_TiltAxis As Single
    Private le_DataRotation_EUL1 As Single
    Private le_DataRotation_EUL2 As Single
    Private le_DataRotation_EUL3 As Single
    Private le_DetectorOrientationE1 As Single
    Private le_DetectorOrientationE2 As Single
    Private le_DetectorOrientationE3 As Single
    Private le_WorkingDistance As Single
    Private le_InsertionDistance As Single

    Public CPR_NB_fields As Integer
    Public CPR_NB_EDX As Integer
    Public EDX_names As String()
    Private CPR_field1 As Integer
    Private CPR_field2 As Integer
    Private CPR_field3 As Integer
    Private CPR_field4 As Integer
    Private CPR_field5 As Integer
    Private CPR_field6 As Integer
    Private CPR_field7 As Integer
    Private CPR_field8 As Integer
    Private CPR_field9 As Integer
    Private CPR_field10 As Integer
    Private CPR_field11 As Integer
    Private CPR_field12 As Integer


    Private Info, Donn As Object

    Private ilen As Integer
    Private Aig_Trv As Int32
    Private Resu As String
    Private Engt As String

    Private w As Int32
    ''' <summary>
    ''' Field initializers run in declaration order and ilen is still 0 here, so this starts as a
    ''' one-element array with index 0 only.
    ''' </summary>
    Private words2(ilen) As String
    Private xxx As Integer

    Private DataPhase As String

    ''' <summary>
    ''' Upper bound 6 gives seven entries, indices 0 to 6.
    ''' </summary>
    Private TablVal(6) As Int32

    Private separator As String
    Private msg As String
    ''' <summary>
    ''' With no As clause and Option Strict Off, msg2, title and style are typed Object and
    ''' late-bound when used.
    ''' </summary>
    Private msg2 = "The CTF file is damage or does'nt fit with the standart format"
    Private title = "Error !"
    Private style = MsgBoxStyle.YesNo
    Dim hexaflag As Boolean = False
    ''' <summary>
    ''' A fresh EBSD instance is created with every form and is public, so callers can read it from
    ''' the form.
    ''' </summary>
    Public LEBSD As EBSD = New EBSD()
    Private lebcf As BCFReader

    ''' <summary>
    ''' InitializeComponent must run first so the WithEvents controls exist before any event handler
    ''' can touch them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the component container
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
