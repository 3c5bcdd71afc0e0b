' Partial Windows Forms class for an import dialog. It declares the dialog's controls as
' WithEvents fields, so event handlers can bind to them, along with the per-instance state the
' import works on. The constructor runs InitializeComponent, which must happen before any control
' field is read. Parsed values live in Single arrays (Euler angles, phase, MAD, the C1 to C5
' columns and lattice values) that start as Nothing, with paired min and max fields that start at
' zero.
Imports System.IO
Imports System.IO.StreamReader

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class import_ORLI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs designer setup first; until InitializeComponent assigns them, every WithEvents control
    ''' field below is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally ensures MyBase.Dispose still runs even if disposing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing True), not
            ' during finalization, and only when a container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls; assigning a different control to a
    ''' field moves its handlers to that control.
    ''' </summary>
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel31 As Panel
    Friend WithEvents TextBoxNbLineHeader As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents RdBtonRadian As RadioButton
    Friend WithEvents RdBtonDegre As RadioButton
    Friend WithEvents Label135 As Label
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents NUDC5 As NumericUpDown
    Friend WithEvents NUDC4 As NumericUpDown
    Friend WithEvents NUDC3 As NumericUpDown
    Friend WithEvents NUDC2 As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents NUDC1 As NumericUpDown
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents NUDMAD As NumericUpDown
    Friend WithEvents NUDEuler3 As NumericUpDown
    Friend WithEvents NUDPhase As NumericUpDown
    Friend WithEvents NUDEuler2 As NumericUpDown
    Friend WithEvents NUDEuler1 As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents ComboBox_laue As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents NUD_SelPhase As NumericUpDown
    Friend WithEvents Labelphaseinfo As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents TB_jtex_notes As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents OpenFileDialog_orli As OpenFileDialog
    Friend WithEvents btn_run_cross_corr As Button
    Friend WithEvents btn_run As Button
    Friend WithEvents TB_a As TextBox
    Friend WithEvents Btn_phase_adv As Button
    Friend WithEvents TB_c As TextBox
    Friend WithEvents TB_al As TextBox
    Friend WithEvents TB_b As TextBox
    Friend WithEvents TB_ga As TextBox
    Friend WithEvents TB_be As TextBox
    Friend WithEvents Panel_phase As Panel
    Friend WithEvents Label18 As Label
    Friend WithEvents lbl_geom_files As Label

    '******************************************* PROCEDURE D'INITIALISATION DE L'IMPORT *******************************************

    ' Declare local variable for phase

    ' default 
    Dim ph_sym_a, ph_sym_b, ph_sym_c, ph_sym_alpha, ph_sym_beta, ph_sym_gamma As Single
    Dim phaseloc() As Single


    ''' <summary>
    ''' Declared without bounds, these arrays are Nothing until a ReDim sizes them, so indexing them
    ''' earlier throws.
    ''' </summary>
    Dim phi1(), phi0(), phi2(), volfrac(), C1(), C2(), C3(), C4(), C5() As Single
    ''' <summary>
    ''' These bounds, and the minimums below, start at 0 rather than at extreme values.
    ''' </summary>
    Dim Phi1max, Phi2max, Phi0max, volfracmax, C1max, C2max, C3max, C4max, C5max As Single
    Dim Phi1min, Phi2min, Phi0min, volfracmin, C1min, C2min, C3min, C4min, C5min As Single
    Dim lasym As String

    ' V01 16-07-09.
    Public IMP_flagOK As Boolean = True ' Verification of OIM Phase <=14 lines and change to 64!

    Public nbpoint As Integer

    Dim iscorrupted As Boolean

    ''' <summary>
    ''' Each form instance gets its own DataTable named PIXELS, which starts empty with no columns.
    ''' </summary>
    Private tablePixels As New DataTable("PIXELS")

    Dim EditZero As String
    Dim DirName, DataFileFull, FileExtension, FileDeSortie, FichierType As String
    Dim LimNbLigne, N_file, nbpix, NbPhase As Integer
    Dim abc, abg As String

    Dim ErrCol, ErrVal, ErrPhase As Integer
    ''' <summary>
    ''' Upper bound 20 gives 21 slots, indices 0 to 20; Commentaire below has the same size.
    ''' </summary>
    Dim TablCtl(20) As Integer

    Dim Phase(), Euler1(), Euler2(), Euler3(), MAD() As Single

    Dim nbcol As Integer
    ''' <summary>
    ''' With no As clause, both fields are typed Object.
    ''' </summary>
    Dim Info, Donn
    Dim mypath As String

    Dim sym_a(), sym_b(), sym_c(), sym_alpha(), sym_beta(), sym_gamma() As Single

    Dim sline As String
    Dim ilen As Integer

    Dim Aig_Trv As Integer
    Dim Resu, Engt As String
    Dim Commentaire(20) As String

    Dim w As Integer
    ''' <summary>
    ''' Field initializers run in declaration order and ilen is still 0 here, so words2 gets upper
    ''' bound 0 (one element) whatever ilen becomes later.
    ''' </summary>
    Dim words2(ilen) As String

    Dim xxx As Integer
    Dim DataPhase As String

    Dim NbPixX, NbPixY As Integer
    Dim StepX, StepY As Single

    ''' <summary>
    ''' Upper bound 7 gives 8 elements, indices 0 to 7.
    ''' </summary>
    Dim TablVal(7) As Integer

    Dim separator As String

    Dim msg As String
    Dim msg2 As String = "The CTF file is damage or does'nt fit with the standart format"
    Dim title As String = "Error !"
    Dim style As Integer = 4
    Dim words() As String
    Dim nbbtn As Integer = 4

    ''' <summary>
    ''' Stays Nothing until assigned; this declaration creates no instance.
    ''' </summary>
    Dim LORLI As ORLI

    ''' <summary>
    ''' Point and Size are structures, so New yields zeroed values; leX, leY, leW and leH also start
    ''' at 0.
    ''' </summary>
    Dim newpoint As New Point
    Dim leX, leY As Integer
    Dim newsize As New Size
    Dim leW, leH As Integer

End Class
