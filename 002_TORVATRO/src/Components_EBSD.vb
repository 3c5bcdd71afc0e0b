' A Windows Forms dialog (partial class) that declares its child controls and a set of parallel
' public arrays describing a list of components, each field of a component stored at the same
' index across the PRM_comp_* arrays. The public constructor builds the controls through
' InitializeComponent, and the overridden Dispose releases the designer container before handing
' off to the base form. The arrays start unsized and the counter nbcomp starts at zero, so other
' code in the class must size and fill them before any reads.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Components_EBSD
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets handlers bind through Handles clauses; assigning a
    ''' new control to one of these fields moves those bindings to the new instance.
    ''' </summary>
    Friend WithEvents TB_Mv As System.Windows.Forms.TextBox
    Friend WithEvents TB_P0 As System.Windows.Forms.TextBox
    Friend WithEvents TB_Mw As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel_Export As System.Windows.Forms.Panel
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CB_partition_files As System.Windows.Forms.CheckBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog_components_ebsd As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog_components_ebsd As System.Windows.Forms.SaveFileDialog
    Friend WithEvents panel_euler As System.Windows.Forms.Panel
    Friend WithEvents TB_P1max As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TB_P2max As System.Windows.Forms.TextBox
    Friend WithEvents TB_P0max As System.Windows.Forms.TextBox
    Friend WithEvents Panel_miller_fibre As System.Windows.Forms.Panel
    Friend WithEvents CB_fibre As System.Windows.Forms.CheckBox
    Friend WithEvents Panel_euler_fibre As System.Windows.Forms.Panel
    Friend WithEvents Panel_miller As System.Windows.Forms.Panel
    Friend WithEvents RB_mil_fibre_direction As System.Windows.Forms.RadioButton
    Friend WithEvents RB_mil_fibre_plane As System.Windows.Forms.RadioButton
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents RB_perpendicular As System.Windows.Forms.RadioButton
    Friend WithEvents RB_parallele As System.Windows.Forms.RadioButton
    Friend WithEvents TB_hu_fibre As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_miller_fibre_indices As System.Windows.Forms.Label
    Friend WithEvents TB_kv_fibre As System.Windows.Forms.TextBox
    Friend WithEvents TB_lw_fibre As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TB_SA_X As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TB_SA_Y As System.Windows.Forms.TextBox
    Friend WithEvents TB_SA_Z As System.Windows.Forms.TextBox
    Friend WithEvents lbl_hexa_conv As System.Windows.Forms.Label
    Friend WithEvents NUD_rot_ECAE As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_ECAE_rot As System.Windows.Forms.Label

    '*-- Variable to hold ImageList for the large icons
    '*-- Allows the list of icons to change dynamically in ListView
    Public item() As ListViewItem
    ''' <summary>
    ''' Created with the form, unlike the controls, so it exists even before InitializeComponent
    ''' runs.
    ''' </summary>
    Private imageListLarge As New ImageList
    Private lacouleur As String
    Private lastring As String
    Private items() As String
    Dim flaghover As Boolean
    Dim jaifini As Boolean
    Private lnkMsft As LinkLabel
    Private lasymchoisi As String
    Private volfracideal() As Single
    ''' <summary>
    ''' The PRM_comp_* and prm_comp_* arrays are declared without bounds, so each one is Nothing
    ''' until it is ReDim'd; indexing one earlier throws a NullReferenceException. Two-dimensional
    ''' ones carry several values per component, one-dimensional ones carry a single value per
    ''' component.
    ''' </summary>
    Public PRM_comp_uvw(,) As Single
    Public PRM_comp_hkl(,) As Single
    Public PRM_comp_eul(,) As Single
    Public PRM_comp_max(,) As Single
    Public PRM_comp_min(,) As Single
    Public PRM_comp_eulmax(,) As Single
    Public PRM_comp_name() As String
    Public PRM_comp_color() As Color
    Public PRM_comp_phase() As Integer
    Public PRM_comp_fibre() As Boolean
    Public prm_comp_check() As Boolean
    Public PRM_comp_misor() As Single
    Public PRM_comp_milfibre() As Boolean
    Public PRM_comp_sample_sim() As String
    Public PRM_comp_uvw_or_hkl(,) As Single
    Public PRM_comp_axe_XYZ(,) As Single
    Public prm_comp_volfrac() As Single
    Public prm_comp_fdeg() As Single

    ''' <summary>
    ''' Starts at zero, matching the unsized arrays above.
    ''' </summary>
    Public nbcomp As Integer = 0
    Public PRM_IDEAL_SAMPLE_SYM As String
    Dim nbbtn As Integer = 16

#Region "Form handling"
    ''' <summary>
    ''' These fields get their default values here: an origin Point, an empty Size and zero
    ''' integers.
    ''' </summary>
    Dim newpoint As New System.Drawing.Point
    Dim leX As Integer
    Dim leY As Integer
    Dim newsize As New System.Drawing.Size
    Dim leW As Integer
    Dim leH As Integer
#End Region

    ''' <summary>
    ''' InitializeComponent must run first, since every WithEvents control field above is Nothing
    ''' until it does.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form cleanup still runs if disposing the container
        ' throws.
        Try
            ' When disposing is False the call comes from the finalizer, and other managed objects
            ' must not be touched then. components stays Nothing if the form never created a
            ' container, hence the null check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base class releases the window handle and the child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
