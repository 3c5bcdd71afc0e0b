' Declares the shared state of a Windows Forms class that a partial, designer-generated
' declaration splits across files: a few controls plus public fields for lattice values, slip and
' twin system tables, per-entry angle and weight arrays, result arrays and stress components. The
' class has no methods, so any order of use comes from other members of the class. Each result
' array has a matching pair of Single fields ending in _min and _max. Being Public, most fields
' can be read and written by any code holding the form.
Imports System.Math
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports PureHDF
Imports HDF.PInvoke

Imports HDF5DotNet

Imports LiveCharts
Imports LiveCharts.Configurations
Imports LiveCharts.Wpf
Imports LiveCharts.Helpers

Imports System.Data.OleDb
Imports System.Security.Permissions

Imports Accord
Imports Accord.Video
Imports Accord.Video.DirectShow
Imports Accord.Video.FFMPEG


Imports Accord.Math
Imports Accord.Math.Random
Imports Accord.Math.Optimization

Imports Accord.MachineLearning

Imports Accord.Controls

Imports System.Xml.Serialization
Imports Microsoft.VisualBasic.CompilerServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Crystal_Plasticity_EBSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Private, so only code inside this partial class can reach this container.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this class attach to these controls' events through Handles
    ''' clauses, and a handler stays attached when the field is given a new control.
    ''' </summary>
    Friend WithEvents btn_colorbar_CrystPlast As Button
    Friend WithEvents Label30 As Label
    Friend WithEvents btn_colorbar_CrystPlastposneg As Button
    Friend WithEvents Label31 As Label
    Friend WithEvents btn_help_video As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label4 As Label
    Friend WithEvents CB_Map_Stresses As CheckBox
    Friend WithEvents lbl_stresses As Label

#Region "declaration des variables"
    ''' <summary>
    ''' Six unrelated-looking Single fields; with no initializer each starts at 0 until code assigns
    ''' it.
    ''' </summary>
    Public aa As Single
    Public bb As Single
    Public cc As Single
    Public al As Single
    Public be As Single
    Public ga As Single

    ''' <summary>
    ''' These counts start at 0. Code that sizes the slip and twin arrays below from them must run
    ''' after the counts are set.
    ''' </summary>
    Public nb_tot_SS_and_TW As Integer
    Public nb_tot_SS As Integer
    Public nb_tot_TW As Integer
    Public nb_tot_Fam_SS As Integer
    Public nb_tot_Fam_TW As Integer
    Public tab_slip_system_string() As String 'Description of each slip / twining system
    Public tab_nb_slip_fam() As Integer ' Indicate to wich family belong each slip / twining system
    Public tab_fam_twin() As Boolean ' Indicate if family correspond to twin or not
    Public tabcouleur() As System.Drawing.Color ' Color printed on the phase map to help user
    ''' <summary>
    ''' Arrays declared with empty parentheses are Nothing until a ReDim or assignment, so reading
    ''' an element before allocation throws.
    ''' </summary>
    Public CP_EBSD_Phi1() As Single
    Public CP_EBSD_Phi0() As Single
    Public CP_EBSD_Phi2() As Single
    Public CP_EBSD_wgt() As Single
    Public CP_EBSD_Omega1() As Single
    Public CP_EBSD_Omega2() As Single
    Public CP_EBSD_Omega3() As Single

    Public CP_EBSD_TAYLOR_FACTOR() As Single
    Public CP_EBSD_ENERGY_MAP() As Single

    Public CP_EBSD_PLAST_SPIN() As Single
    Public CP_EBSD_LATTICE_ROT() As Single
    ''' <summary>
    ''' Two-dimensional, so a ReDim must give both bounds and ReDim Preserve can only change the
    ''' last one.
    ''' </summary>
    Public CP_EBSD_GAMMA_S(,) As Single
    Public CP_EBSD_TAU_S(,) As Single


    ' MAP INTERNAL STRESSES
    Public CP_STRESS_00() As Single
    Public CP_STRESS_11() As Single
    Public CP_STRESS_22() As Single
    Public CP_STRESS_01() As Single
    Public CP_STRESS_12() As Single
    Public CP_STRESS_20() As Single
    Public CP_STRESS_VM() As Single


    ''' <summary>
    ''' Each bound starts at 0 and holds no value tied to its array until code assigns it.
    ''' </summary>
    Public CP_EBSD_TAYLOR_FACTOR_min As Single
    Public CP_EBSD_TAYLOR_FACTOR_max As Single
    Public CP_EBSD_ENERGY_MAP_min As Single
    Public CP_EBSD_ENERGY_MAP_max As Single
    Public CP_EBSD_PLAST_SPIN_min As Single
    Public CP_EBSD_PLAST_SPIN_max As Single
    Public CP_EBSD_LATTICE_ROT_min As Single
    Public CP_EBSD_LATTICE_ROT_max As Single

    ' Internal stress
    Public CP_STRESS_00_min As Single
    Public CP_STRESS_11_min As Single
    Public CP_STRESS_22_min As Single
    Public CP_STRESS_01_min As Single
    Public CP_STRESS_12_min As Single
    Public CP_STRESS_20_min As Single
    Public CP_STRESS_VM_min As Single

    Public CP_STRESS_00_max As Single
    Public CP_STRESS_11_max As Single
    Public CP_STRESS_22_max As Single
    Public CP_STRESS_01_max As Single
    Public CP_STRESS_12_max As Single
    Public CP_STRESS_20_max As Single
    Public CP_STRESS_VM_max As Single


    ''' <summary>
    ''' Private, so only this class sees these location and size fields.
    ''' </summary>
    Private newpoint As System.Drawing.Point
    Private leX As Integer
    Private leY As Integer
    Private newsize As System.Drawing.Size
    Private leW As Integer
    Private leH As Integer

    ''' <summary>
    ''' The uvw and hkl tables are two-dimensional and the twin and strength tables one-dimensional.
    ''' All four are Nothing until allocated.
    ''' </summary>
    Public PRM_comp_uvw(,) As Single
    Public PRM_comp_hkl(,) As Single
    Public PRM_comp_twin() As Single
    Public PRM_comp_strength() As Single

    ''' <summary>
    ''' These String fields start as Nothing, not as an empty string, so string members called on
    ''' them fail until they are assigned.
    ''' </summary>
    Private dirname_texin As String
    Private datafilefull_texin As String
    Private FileExtension_texin As String
    Private FileSansExt_texin As String
    ''' <summary>
    ''' Both Integers start at 0 until code assigns them.
    ''' </summary>
    Private nbpoint_selectedphase As Integer
    Private laphase_selectionnee As Integer


#End Region


End Class
