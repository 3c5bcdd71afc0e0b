' Declares part of a Windows Forms form: its tab control, tab pages and panels, plus the state its
' other code works on. That state includes two-dimensional Single arrays with a pixel count pair,
' material records with a parallel Boolean array, a bank of MAP fields, multi-dimensional Single
' tables, macro stress and strain histories, an event-raising Process, and public slip and twin
' system tables.
Imports HDF.PInvoke
Imports Accord
Imports Accord.Math
Imports Accord.Math.Differentiation
Imports Accord.Math.Decompositions
Imports NationalInstruments.DAQmx
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Timers
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FDDM_EVPFFT
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents makes these controls reachable from the whole assembly and lets methods
    ''' declared with Handles bind to their events.
    ''' </summary>
    Friend WithEvents Panel81 As System.Windows.Forms.Panel
    Friend WithEvents Tab_Control_FDM_EVPFFT As System.Windows.Forms.TabControl
    Friend WithEvents TAB_Simulations As System.Windows.Forms.TabPage
    Friend WithEvents TAB_Materials As System.Windows.Forms.TabPage
    Friend WithEvents TAB_Result As System.Windows.Forms.TabPage
    Friend WithEvents TAB_Run As System.Windows.Forms.TabPage
    Friend WithEvents TAB_Help As System.Windows.Forms.TabPage
    Friend WithEvents TAB_Poubelle As System.Windows.Forms.TabPage
    Friend WithEvents Panel78 As System.Windows.Forms.Panel

    Private nbpixX_new As Integer
    Private nbpixY_new As Integer
    ''' <summary>
    ''' Arrays declared with empty bounds are Nothing until ReDim sizes them, so each must be
    ''' allocated before it is indexed.
    ''' </summary>
    Private phi1_new(,) As Single
    Private phi0_new(,) As Single
    Private phi2_new(,) As Single
    Private phas_new(,) As Single
    Private BC_new(,) As Single
    Private BS_new(,) As Single
    Private MAD_new(,) As Single
    Private nbpix_new As Integer

    Private iteration As Integer
    Private increment As Integer

    Dim lo_EBSD_EVPFTT As EBSD

    ''' <summary>
    ''' material and check_material are separate arrays, and nothing in these declarations keeps
    ''' their lengths equal.
    ''' </summary>
    Dim material() As mater_struct
    Dim check_material() As Boolean
    ''' <summary>
    ''' A class-level Dim is Private, and each MAP reference starts as Nothing until assigned.
    ''' </summary>
    Dim map_FDM_PHASE As MAP
    Dim map_FDM_ALPHA As MAP
    Dim map_FDM_ALP11 As MAP
    Dim map_FDM_ALP12 As MAP
    Dim map_FDM_ALP13 As MAP
    Dim map_FDM_ALP21 As MAP
    Dim map_FDM_ALP22 As MAP
    Dim map_FDM_ALP23 As MAP
    Dim map_FDM_ALP31 As MAP
    Dim map_FDM_ALP32 As MAP
    Dim map_FDM_ALP33 As MAP
    Dim map_FDM_THETA As MAP
    Dim map_FDM_THE11 As MAP
    Dim map_FDM_THE12 As MAP
    Dim map_FDM_THE13 As MAP
    Dim map_FDM_THE21 As MAP
    Dim map_FDM_THE22 As MAP
    Dim map_FDM_THE23 As MAP
    Dim map_FDM_THE31 As MAP
    Dim map_FDM_THE32 As MAP
    Dim map_FDM_THE33 As MAP
    Dim map_FDM_SIG11 As MAP
    Dim map_FDM_SIG22 As MAP
    Dim map_FDM_SIG33 As MAP
    Dim map_FDM_SIG32 As MAP
    Dim map_FDM_SIG31 As MAP
    Dim map_FDM_SIG12 As MAP
    Dim map_FDM_SIGVM As MAP
    Dim map_FDM_EPS11 As MAP
    Dim map_FDM_EPS22 As MAP
    Dim map_FDM_EPS33 As MAP
    Dim map_FDM_EPS32 As MAP
    Dim map_FDM_EPS31 As MAP
    Dim map_FDM_EPS12 As MAP
    Dim map_FDM_EPSVM As MAP
    Dim map_FDM_OMEl1 As MAP
    Dim map_FDM_OMEl2 As MAP
    Dim map_FDM_OMEl3 As MAP
    Dim map_FDM_OMPl1 As MAP
    Dim map_FDM_OMPl2 As MAP
    Dim map_FDM_OMPl3 As MAP
    Dim map_FDM_ENERG As MAP
    Dim map_FDM_RhoSS As MAP
    Dim temperature() As Single

    Dim listmat() As String
    ''' <summary>
    ''' CC has five dimensions and ML, TE, TC, ER and PE have three each; all stay unsized until
    ''' ReDim.
    ''' </summary>
    Dim CC(,,,,) As Single
    Dim ML(,,) As Single
    Dim TE(,,) As Single
    Dim TC(,,) As Single
    Dim ER(,,) As Single
    Dim PE(,,) As Single

    Private sline As String
    Private Resu As String
    Private Engt As String
    Private Aig_Trv As Integer
    Private ilen As Integer
    ''' <summary>
    ''' MACRO_STRAIN and MACRO_STRESS are two-dimensional, while the iteration and von Mises arrays
    ''' beside them are one-dimensional.
    ''' </summary>
    Dim MACRO_STRAIN(,) As Single
    Dim MACRO_STRESS(,) As Single
    Dim iteration_nb() As Single
    Dim iterationval() As Single
    Dim SIGMA_VM() As Single
    Dim EPSIL_VM() As Single
    ''' <summary>
    ''' Because the field is WithEvents, methods marked Handles MyProcess attach to whatever Process
    ''' is assigned here and detach from the previous one.
    ''' </summary>
    Dim WithEvents MyProcess As Process


    ''' <summary>
    ''' Unlike the Private and Dim fields above, these Public fields can be read and written from
    ''' outside the form.
    ''' </summary>
    Public PRM_comp_uvw(,) As Single
    Public PRM_comp_hkl(,) As Single
    Public PRM_comp_twin() As Single
    Public PRM_comp_strength() As Single

    ''' <summary>
    ''' The counters default to zero until assigned.
    ''' </summary>
    Public nb_tot_SS_and_TW As Integer
    Public nb_tot_SS As Integer
    Public nb_tot_TW As Integer
    Public nb_tot_Fam_SS As Integer
    Public nb_tot_Fam_TW As Integer
    Public tab_slip_system_string() As String
    Public tab_nb_slip_fam() As Integer
    Public tab_fam_twin() As Boolean
    Public list_SS_famille() As List(Of SS_famille)

End Class
