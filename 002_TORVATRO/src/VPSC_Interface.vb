' Declares the controls and shared state of a Windows Forms window as a partial class marked for
' the Windows Forms designer, with every field visible to all methods of the class. The WithEvents
' fields let handler methods in the class bind to their events through Handles clauses. The array
' fields are declared without bounds, so each stays Nothing until it is allocated, and indexing
' one before then raises a NullReferenceException.
Imports System.IO.Compression
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System
Imports System.Data

Imports System.Windows
Imports System.Windows.Media.Media3D
Imports WpfControlLibrary3D

Imports System.Math
Imports Accord.Video.FFMPEG
Imports Accord
Imports Accord.Math
Imports Accord.Math.Decompositions
Imports Accord.MachineLearning

Imports System.Windows.Forms.DataVisualization.Charting

Imports System.Runtime.InteropServices.Marshal
Imports HDF.PInvoke 'hdf5-et-cie
Imports HDF5DotNet
Imports PureHDF
Imports PureHDF.VOL
Imports System.Management
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar



<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class VPSC_Interface
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared Public but without WithEvents, so no Handles clause can attach to this control's
    ''' events. Like any object field, it is Nothing until assigned.
    ''' </summary>
    Public UserControl11 As WpfControlLibrary3D.HostingWpfUserControlInWf.UserControl1
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents CB_add_second_orientation As System.Windows.Forms.CheckBox
    Friend WithEvents CB_from_disor As System.Windows.Forms.CheckBox
    Friend WithEvents Panel_from_disor As System.Windows.Forms.Panel
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents CB_equivalent As System.Windows.Forms.CheckBox
    Friend WithEvents NUD_rot_w As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_rot_v As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_rot_u As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_rot_om As System.Windows.Forms.NumericUpDown
    Friend WithEvents TP_Autre_bouton As System.Windows.Forms.TabPage
    Friend WithEvents CB_stability As System.Windows.Forms.CheckBox
    Friend WithEvents NUD_Stab_phi1_min As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Stab_phi0_min As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Stab_phi2_min As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents NUD_Stab_phi1_max As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Stab_phi0_max As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Stab_phi2_max As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents NUD_Stab_Step As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Panel_vpsc_stability As System.Windows.Forms.Panel
    Friend WithEvents btn_draw_stability As System.Windows.Forms.Button
    Friend WithEvents RB_stab_rate_of_change As System.Windows.Forms.RadioButton
    Friend WithEvents RB_stab_stability_param As System.Windows.Forms.RadioButton
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents lbl_systcrist As System.Windows.Forms.Label
    Friend WithEvents TB_sim_name As System.Windows.Forms.TextBox
    Friend WithEvents Label366 As System.Windows.Forms.Label
    Friend WithEvents Panel_vel_grad_constant As System.Windows.Forms.Panel
    Friend WithEvents Panel_vel_grad_file As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel_VPSC As System.Windows.Forms.Panel
    Friend WithEvents Panel_hardenning As System.Windows.Forms.Panel
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Panel_vel_grad_tensor As System.Windows.Forms.Panel
    Friend WithEvents lbl_velgrad_file As System.Windows.Forms.Label

    ''' <summary>
    ''' These are Public, so code outside the form can read and change them. Like any String field,
    ''' they start as Nothing.
    ''' </summary>
    Public dirname_h5 As String
    Public datafilefull_h5 As String
    Public FileExtension_h5 As String
    Public FileSansExt_h5 As String

    ''' <summary>
    ''' A second set of the same four path fields, so a second file's location can be tracked
    ''' separately from the first.
    ''' </summary>
    Public dirname_texin As String
    Public datafilefull_texin As String
    Public FileExtension_texin As String
    Public FileSansExt_texin As String

    ''' <summary>
    ''' A class-level Dim makes these Private to the form, and both Integer fields start at zero.
    ''' </summary>
    Dim nbpoint_selectedphase As Integer
    Dim laphase_selectionnee As Integer

    Public aa As Single
    Public bb As Single
    Public cc As Single
    Public al As Single
    Public be As Single
    Public ga As Single

    Dim nbstep As Integer
    Public la_phase_vpsc As Structure_Phase


    ''' <summary>
    ''' Three parallel Single arrays. Because they are separate arrays, nothing in the type keeps
    ''' their lengths equal.
    ''' </summary>
    Dim sav_OR_single_phi1() As Single
    Dim sav_OR_single_phi0() As Single
    Dim sav_OR_single_phi2() As Single

    Dim phi1plot() As Single

    ''' <summary>
    ''' These counters start at zero. Nothing in the declarations links them to the lengths of the
    ''' Public arrays that follow.
    ''' </summary>
    Public nb_tot_SS_and_TW As Integer
    Public nb_tot_SS As Integer
    Public nb_tot_TW As Integer
    Public nb_tot_Fam_SS As Integer
    Public nb_tot_Fam_TW As Integer
    Public tab_slip_system_string() As String
    Public tab_nb_slip_fam() As Integer
    Public tab_fam_twin() As Boolean
    Public tabcouleur() As System.Drawing.Color

    ''' <summary>
    ''' Three private parallel arrays, two of Single and one of System.Drawing.Color, each Nothing
    ''' until allocated.
    ''' </summary>
    Dim LANK_ALPHA() As Single
    Dim LANK_LANK() As Single
    Dim LANK_couleur() As System.Drawing.Color

    ''' <summary>
    ''' Four Single arrays in X and Y pairs. A pair can serve as point coordinates only if both
    ''' halves are allocated to the same length.
    ''' </summary>
    Dim YIELD_STRESS_IN_STRAIN_DIR_X() As Single
    Dim YIELD_STRESS_IN_STRAIN_DIR_Y() As Single
    Dim YIELD_STRESS_IN_DEV_PLANE_X() As Single
    Dim YIELD_STRESS_IN_DEV_PLANE_Y() As Single


    ''' <summary>
    ''' These series are stored as Single, which keeps about seven significant digits and so limits
    ''' the precision of every value held here.
    ''' </summary>
    Dim lesstep() As Single
    Dim vonmisesstrain() As Single
    Dim vonmisesstress() As Single
    Dim vonmisesstrainacti() As Single
    Dim acti() As Single
    Dim Averagetaylorfactor() As Single

    Dim AveragePlasticSpin() As Single
    Dim AverageOmega1() As Single
    Dim AverageOmega2() As Single
    Dim AverageOmega3() As Single

    ''' <summary>
    ''' Nine separate one-dimensional arrays, one for each row and column suffix from 00 to 22.
    ''' </summary>
    Dim velograd00() As Single
    Dim velograd01() As Single
    Dim velograd02() As Single
    Dim velograd10() As Single
    Dim velograd11() As Single
    Dim velograd12() As Single
    Dim velograd20() As Single
    Dim velograd21() As Single
    Dim velograd22() As Single

    Dim ladef(,) As Single

    ''' <summary>
    ''' Six arrays, one each for the suffixes 11, 22, 33, 12, 31 and 23. There is no array for 21,
    ''' 13 or 32.
    ''' </summary>
    Dim ST11() As Single
    Dim ST22() As Single
    Dim ST33() As Single
    Dim ST12() As Single
    Dim ST31() As Single
    Dim ST23() As Single



    ''' <summary>
    ''' WithEvents lets methods of this form handle the Process object's events through Handles
    ''' MyProcess clauses. Assigning another Process, or Nothing, moves those handlers to the new
    ''' value, so the earlier process's events are no longer handled.
    ''' </summary>
    Dim WithEvents MyProcess As Process
    Dim save_alpha As Single
    Dim leX As Integer
    Dim leY As Integer
    Dim leW As Integer
    Dim leH As Integer

    ''' <summary>
    ''' PRM_comp_uvw and PRM_comp_hkl are two-dimensional, while PRM_comp_twin and PRM_comp_strength
    ''' are one-dimensional, so a component index selects a row in the first pair and a single value
    ''' in the second. A VB ReDim bound is an upper index, so a bound of 3 gives columns 0 to 3.
    ''' </summary>
    Public PRM_comp_uvw(,) As Single 'nbcomp , 3 doit contenir 011 100
    Public PRM_comp_hkl(,) As Single
    Public PRM_comp_twin() As Single
    Public PRM_comp_strength() As Single

End Class
