' Declares the controls and the state of a Windows Forms dialog: panels, buttons, check boxes,
' numeric up-downs, tab pages holding text boxes, radio buttons, grid text columns, then
' instrument values, angle and intensity arrays, symmetry parameters, file-path strings and
' per-import buffers. No field is given an initial value, so each starts at its type default
' (zero, False or Nothing). The Imports of System.Math and of the two reflection classes let this
' class call their shared members without qualifying them.
Imports System.Drawing
Imports System.Math
Imports System.Reflection.Assembly
Imports System.Reflection.AssemblyName

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class XRAY_Imports
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause attach to these controls' events; reassigning
    ''' a field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Label14 As Label
    Friend WithEvents Btn_Import_XRAY As Button
    Friend WithEvents Chk_Box_90_Khi As CheckBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents NUD_Khi As NumericUpDown
    Friend WithEvents NUD_Intens As NumericUpDown
    Friend WithEvents NUD_Phi As NumericUpDown
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents Lbl_Nb_Lignes As Label
    Friend WithEvents TextBoxNbLineHeader As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents RdBtonRadian As RadioButton
    Friend WithEvents RdBtonDegre As RadioButton
    Friend WithEvents TB_Khi_Max As TextBox
    Friend WithEvents Lbl_Khi_Max As Label
    Friend WithEvents TB_Khi_Min As TextBox
    Friend WithEvents Lbl_Khi_Min As Label
    Friend WithEvents btn_profiles As Button
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents Panel_structure As Panel
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Label16 As Label
    Friend WithEvents Panel_data_help As Panel
    Friend WithEvents Label185 As Label
    Friend WithEvents Panel_profile_import As Panel
    Friend WithEvents Btn_Neutron As Button
    Friend WithEvents CB_I_Williams As CheckBox
    Friend WithEvents btn_Beartex As Button
    Friend WithEvents Btn_phase_adv As Button
    Friend WithEvents Label1 As Label
    ''' <summary>
    ''' Declaring these columns in this order, with Column13 between Column4 and Column5, does not
    ''' fix their display order; that comes from the order they are added to a grid's Columns
    ''' collection or from DisplayIndex.
    ''' </summary>
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column13 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column11 As DataGridViewTextBoxColumn
    Friend WithEvents Column12 As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewTextBoxColumn

    ''' <summary>
    ''' At class level Dim declares a Private field.
    ''' </summary>
    Dim resu As String
    ' fonction logicielle variables
    Public Const nbe_cour_max As Integer = 90
    Public Const nbe_case_max As Integer = 361
    Public Const nbe_fig_max As Integer = 12
    ' variables globales instrument
    Public DT2_Num_Manip As Integer
    Public DT2_Theta_Lu_R4 As Single
    Public DT2_Pas2theta As Single
    Public DT2_2theta_Ini As Single
    Public DT2_2theta_Fin As Single
    Public DT2_Temps_PPas As Single
    Public DT2_Rayon_gonio As Single
    Public DT2_largColl As Single
    Public DT2_hautColl As Single
    Public DT2_kV As Integer
    Public DT2_mA As Integer
    Public Theta_Lu As Double
    ''' <summary>
    ''' Arrays declared without bounds are Nothing until ReDim or an assignment allocates them;
    ''' indexing them first throws NullReferenceException.
    ''' </summary>
    Public Deux_theta() As Single
    Public X_intensTOUT(,) As Single
    Public Nb_Ranges As Integer
    Public Nb_Data_Blocs As Integer
    ''' <summary>
    ''' Long, unlike the Integer counters around it, so a count above Integer.MaxValue still fits.
    ''' </summary>
    Public Nb_Donnees_lu As Long
    Public PRF_khi() As Single
    Public PRF_phi() As Single
    Public Degre_Calibration As Integer
    ''' <summary>
    ''' Stays Nothing until assigned; reading its members before then throws.
    ''' </summary>
    Public PBL_osInfo As System.OperatingSystem
    Public PBL_laversionwindows As String
    Public PBL_lenomdugars As String
    Public PBL_Register As Boolean
    Public Lmaxpair As Integer
    Public Lmaximpair As Integer
    Public data_Lmaxpair As Integer
    Public data_Lmaximpair As Integer
    Public ph_sym_a As Single
    Public ph_sym_b As Single
    Public ph_sym_c As Single
    Public ph_sym_alpha As Single
    Public ph_sym_beta As Single
    Public ph_sym_gamma As Single
    Public XRY_Commentaire As String
    Public XRY_Canal_BkG As Boolean
    Dim disposedValue As Boolean
    Public DirNameXray As String
    Public DataFileFullXray As String
    Public FileExtensionXray As String
    Public FileSansExtXray As String
    Private SelectedEXT As String
    Dim sline As String
    Dim outfilename As String
    ' variables jtex ODF vers PF
    Private syma As Single
    Private symb As Single
    Private symc As Single
    Private symal As Single
    Private symbe As Single
    Private symga As Single
    Private notes As String
    ' variables import 2 files (SPINX)
    Private Header() As String
    Private Texte_Entier() As String
    Private panaflag As Integer
    Private letype As String
    Private filenb As Integer
    ' variables XY multi BT2 vers 1 JTEX
    Private phi_crm(,) As Single
    Private khi_crm(,) As Single
    Private dphi_crm(,) As Single
    Private dkhi_crm(,) As Single
    Private FWHM_crm(,) As Single
    Private Int_crm(,) As Single
    Private d2T_crm(,) As Single
    Private FormFact_crm(,) As Single
    Private Dyss_crm(,) As Single
    Private WRP_crm(,) As Single
    Private BkG_crm(,) As Single
    ''' <summary>
    ''' These column indexes and flags default to 0, so a column index of 0 is what they read before
    ''' any assignment.
    ''' </summary>
    Private Nb_colonne_crm As Integer
    Private Colonne_Khi_crm As Integer
    Private Colonne_Phi_crm As Integer
    Private Colonne_Intens_crm As Integer
    Private radians_crm As Integer
    Private Khi_90_crm As Integer
    Private Import_crm_OK As Boolean
    Private err_Import_crm As Integer
    Private Nb_Ligne_Max As Long
    'variables COMMUNES
    Private errhkl As Integer
    ''' <summary>
    ''' The four Integer fields default to 0 until assigned.
    ''' </summary>
    Private leX As Integer
    Private leY As Integer
    Private leW As Integer
    Private leH As Integer
    'nouvelles variables UXD
    Private uxd_nbranges As Integer
    Private uxd_nbdonnees_lu As Integer
    ''' <summary>
    ''' uxd_thetastart is Double while the step and the other angles are Single, so an expression
    ''' mixing them is evaluated in Double.
    ''' </summary>
    Private uxd_thetastart As Double
    Private uxd_thetastep As Single
    Private uxd_Dtheta As Single
    Private uxd_thetalu As Single

    'variables dt2

    Private Aig_Trv As String
    Private Engt As String


End Class
