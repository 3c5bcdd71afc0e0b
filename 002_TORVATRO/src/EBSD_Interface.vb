' Declares the fields and setup of a Windows Forms window: the map object, drawing brush, pens and
' fonts, size records for option panels, grain-picking flags with their lists, counters, and
' coherent/incoherent fractions. The constructor builds the controls with InitializeComponent, and
' Dispose frees the component container before the base form does its own cleanup.
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports Accord.Statistics.Visualizations
Imports TORVATRO.ModulepublicDeclarations
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Dim mapsuper As New MAP
    Dim Gradient_couleur_fleche As Color = Color.GreenYellow

    Public flaglayer As Boolean = False
    ''' <summary>
    ''' Starts as a one-slot jagged array whose only row is Nothing until a row array is assigned.
    ''' </summary>
    Dim lesjdg(0)() As Un_TALLAZA
    Private IsDragging As Boolean = False
    ' ends of the measuring / instant-plot line drawn on the map, as in MAIN and Raman_Form
    Dim x1, x2, y1, y2 As Integer
    Public LongueurMesure As Single
    Public igraph As Boolean
    ' sizes (normal / folded) of the option panels of the Partition, GND and Texture tabs
    Dim Panel_EBSD_parti_trim_Taille, Panel_EBSD_parti_removing_taille, Panel_EBSD_parti_byrange_Taille, Panel_EBSD_parti_binning_taille, Panel_EBSD_parti_adding_taille As Taille
    Dim Panel_EBSD_GND_plot_opt_Taille, Panel_EBSD_GND_Disclin_Taille, Panel_EBSD_GND_Calparam_Taille, Panel_EBSD_GND_3D_Taille As Taille
    Dim Panel_Texture_Hexa_Conv_Taille, Panel_Texture_Rotate_Data_Taille As Taille
    Private nbzoomcount As Integer = 0
    ''' <summary>
    ''' The brush and both pens use the same opaque colour (alpha 255, RGB 38, 46, 54); the pens are
    ''' 3 pixels wide.
    ''' </summary>
    Dim Brush_instantplot As New System.Drawing.SolidBrush(Color.FromArgb(255, 38, 46, 54))
    Dim pen_instantplot As Pen = New Pen(Color.FromArgb(255, 38, 46, 54), 3.0F)
    Dim pen_instantplot2 As Pen = New Pen(Color.FromArgb(255, 38, 46, 54), 3.0F)
    Dim FSg As Font = New Font("Arial", 14, FontStyle.Bold)
    Dim FS3 As Font = New Font("symbol", 10, FontStyle.Bold)
    Public initrackvalue As Integer = -1
    Dim nbclick As Integer = 0

    Dim unit_cell_compt_grains As Integer = 0
    Dim unit_cell_compt_pixels As Integer = 0
    Dim unit_traces_compt_grains As Integer = 0
    Dim unit_traces_compt_pixels As Integer = 0

    Public pickgrain_parti_flag As Boolean = False
    Public removegrain_parti_flag As Boolean = False
    ''' <summary>
    ''' Both grain lists start empty; the second set of flags and its list are kept separate from
    ''' these.
    ''' </summary>
    Public pickedgrlist As New List(Of Integer)

    Public pickgrain_parti_flag_rem As Boolean = False
    Public removegrain_parti_flag_rem As Boolean = False
    Public pickedgrlist_rem As New List(Of Integer)

    Dim EVPFFT_full_flag As Boolean = False

    '---------- SCHMID TWIN-------------------------------------
    Dim PD2 As Integer = 2

    Dim nbindex As Integer = 0
    Dim newpoint As Point = Nothing
    Public frac_coherent As Single = 0
    Public frac_incoherent As Single = 0

    Dim leresize As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run here, before any control or component of the form is touched.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' The container is freed only when disposing is True and it exists; a False call
            ' leaves managed objects alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
