' Holds the Windows Forms declarations for the Schmid_factor form: its child controls, a block of
' private and public state, disposal and the constructor. Every control field is declared
' WithEvents, so handlers in the partial class can attach through Handles clauses and are rewired
' whenever a field is reassigned. Field initializers run before the constructor body, so the
' counters, image list, point and size below already hold their values when InitializeComponent
' runs. Disposal releases the components container and then hands over to the base form.
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports Accord.Math
Imports Flee.PublicTypes
Imports hdf5
Imports Lumenera
Imports NationalInstruments.DAQmx
Imports PureHDF
Imports PureHDF.Filters
Imports PureHDF.VFD
Imports System.Array
Imports System.Numerics
Imports System.Data.SqlTypes
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Schmid_factor
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base form is disposed even if releasing the components
        ' container throws.
        Try
            ' When disposing is False, as on the finalizer path, managed components are left
            ' alone; a container that is Nothing is also skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents NUD_schmid_min_val As NumericUpDown
    Friend WithEvents CB_result_file As CheckBox
    Friend WithEvents CB_GB_IDEAL As CheckBox
    Friend WithEvents Label34 As Label
    Friend WithEvents ComboBoxColoringBGideal As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents btn_createmapideal As Button
    Friend WithEvents Btn_instantplots As Button
    Friend WithEvents Label13 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Btn_Compcolor As Button
    Friend WithEvents ListView1 As ListView
    Friend WithEvents Btn_Modify As Button
    Friend WithEvents btn_remove As Button
    Friend WithEvents btn_Add As Button
    ''' <summary>
    ''' TB_Mw through TB_Mh are NumericUpDown controls despite the TB prefix, so their input is read
    ''' as a Decimal Value rather than as text.
    ''' </summary>
    Friend WithEvents TB_Mw As NumericUpDown
    Friend WithEvents TB_Ml As NumericUpDown
    Friend WithEvents TB_Mu As NumericUpDown
    Friend WithEvents TB_Mv As NumericUpDown
    Friend WithEvents TB_Mk As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents TB_Mh As NumericUpDown
    Friend WithEvents Btn_color As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents NUDPhase As NumericUpDown
    Friend WithEvents TB_NAME As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents RB_single As RadioButton
    Friend WithEvents RB_list As RadioButton
    Friend WithEvents CB_Ideal As ComboBox
    Friend WithEvents CB_Components As ComboBox
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Label11 As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Label16 As Label
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents Label58 As Label
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Label17 As Label
    ''' <summary>
    ''' The nine NUD_ST fields carry suffixes covering each index pair from 00 to 22, one numeric
    ''' input per pair.
    ''' </summary>
    Friend WithEvents NUD_ST22 As NumericUpDown
    Friend WithEvents NUD_ST12 As NumericUpDown
    Friend WithEvents NUD_ST02 As NumericUpDown
    Friend WithEvents NUD_ST20 As NumericUpDown
    Friend WithEvents NUD_ST10 As NumericUpDown
    Friend WithEvents NUD_ST21 As NumericUpDown
    Friend WithEvents NUD_ST00 As NumericUpDown
    Friend WithEvents NUD_ST11 As NumericUpDown
    Friend WithEvents NUD_ST01 As NumericUpDown
    Friend WithEvents Chart2 As DataVisualization.Charting.Chart
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridView3 As DataGridView
    Friend WithEvents NUD_TAU_zero As NumericUpDown
    Friend WithEvents Label18 As Label
    Friend WithEvents Label_lasym As Label
    Friend WithEvents btn_colorbar_Schmid As Button
    Friend WithEvents btn_colorbar_Schmid_pd As Button
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents CB_colorbartype As ComboBox
    Friend WithEvents Label22 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents NUD_Schmid_min As NumericUpDown
    Friend WithEvents NUD_Schmid_max As NumericUpDown
    Friend WithEvents CB_custom_scale_schmid As CheckBox
    Friend WithEvents Panel_custom_scale_schmid As Panel
    Friend WithEvents Label24 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents NUD_Schmid_PD_min As NumericUpDown
    Friend WithEvents NUD_Schmid_PD_max As NumericUpDown
    Friend WithEvents CB_schmid_export_all_map As CheckBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents Savegraph As ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As SaveFileDialog

#Region "Declaration variable"
    ''' <summary>
    ''' These two-dimensional arrays are declared without bounds, so each stays Nothing until code
    ''' assigns it; SFss holds Integer values while the others hold Single.
    ''' </summary>
    Private SCHMID_DIR(,) As Single
    Private SCHMID_PLA(,) As Single
    Private SCHMIDFAM(,) As Single
    Private SCHMIDFcol(,) As Single
    Private Eachmap(,) As Single
    Private SFss(,) As Integer

    'tableau de listview item
    Public item() As ListViewItem

    'creer le tableau des differentes plan
    Private imageListLarge As New ImageList

    ''' <summary>
    ''' A class-level Dim declares a Private field, the same access as the Private declarations
    ''' around it.
    ''' </summary>
    Dim lacouleur As String

    Dim lastring As String

    Private items As String()

    Dim flaghover As Boolean

    Dim jaifini As Boolean

    ''' <summary>
    ''' lnkMsft is not declared WithEvents, so no Handles clause can bind to its events.
    ''' </summary>
    Dim lnkMsft As LinkLabel

    Private lasymchoisi As String

    Private volfracideal() As Single
    Private volfracSS() As Single

    Private countnbplan As Integer
    Private countnbdire As Integer
    Private nbfam As Integer
    Private SSlist() As String

    Private sscolor() As System.Drawing.Color

    ''' <summary>
    ''' The PRM_comp_ arrays are Public, so code outside the form can read and replace them; like
    ''' the arrays above they start as Nothing, while nbcomp starts at zero.
    ''' </summary>
    Public PRM_comp_uvw(,) As Single
    Public PRM_comp_hkl(,) As Single
    Public PRM_comp_eul(,) As Single
    Public PRM_comp_max(,) As Single
    Public PRM_comp_min(,) As Single
    Public PRM_comp_name() As String
    Public PRM_comp_color() As System.Drawing.Color
    Public PRM_comp_phase() As Integer
    Public prm_comp_check() As Boolean
    Public PRM_comp_misor() As Single
    Public prm_comp_volfrac() As Single
    Public prm_comp_fdeg() As Single
    Public nbcomp As Integer = 0
    Public PRM_IDEAL_SAMPLE_SYM As String ' variable afin de selection la GB ideal associe a la symetrie de l'echantillon
    'contenaire du bouton modifier
    Private nbbtn As Integer = 16
    Private toutlesSS() As slipsystem
    Private toutlesSS_non_normalises() As slipsystem
    'chercher le nombre de slip system par famille
    Private nbSSpFam() As Integer = New Integer(nbcomp - 1) {}
    'chercher le nombre total de slip
    Private totSS As Integer = 0

    'new location
    Dim newpoint As Point = New Point()

    ''' <summary>
    ''' leX, leY, leW and leH are Integer fields that default to zero.
    ''' </summary>
    Dim leX As Integer
    Dim leY As Integer

    Dim newsize As New Size()
    Dim leW As Integer
    Dim leH As Integer

#End Region

    ''' <summary>
    ''' The body runs after the base form constructor and the field initializers above, then
    ''' InitializeComponent creates and places the controls declared WithEvents in this file.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
