' Declares the controls and working state of a Windows Forms window, as the designer-generated
' part of a Partial class, so its declarations merge with every other Partial EVP_FFT declaration
' in the assembly. It has no methods, only fields. Controls are Friend WithEvents fields, so
' methods of the class can bind to their events with Handles clauses. The Private fields hold
' arrays, counters, strings and object references that start as Nothing or zero until code assigns
' them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class EVP_FFT
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each Friend WithEvents field is reachable from any code in the same assembly, and assigning
    ''' a new control to it moves all Handles-bound handlers onto the new instance.
    ''' </summary>
    Friend WithEvents TB_evpfft_Sigma_vM_max As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents TB_evpfft_Sigma_vM_min As TextBox
    ''' <summary>
    ''' A TextBox only gives its content back as a String through Text, so any min or max bound read
    ''' from these fields must be parsed into a number before it can be compared.
    ''' </summary>
    Friend WithEvents cb_evpfft_custom_scale_Omega_El As CheckBox
    Friend WithEvents Panel_scales_Omega_El As Panel
    Friend WithEvents TB_evpfft_Omega_El_min As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents TB_evpfft_Omega_El_max As TextBox
    Friend WithEvents cb_evpfft_custom_scale_Omega_Pl As CheckBox
    Friend WithEvents Panel_scales_Omega_Pl As Panel
    Friend WithEvents TB_evpfft_Omega_Pl_max As TextBox
    Friend WithEvents TB_evpfft_Omega_Pl_min As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents CB_VTK_Files As CheckBox
    Friend WithEvents btn_hollywood As Button
    Friend WithEvents CB_TimeStepForce As CheckBox
    Friend WithEvents CB_Transport As CheckBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal clamped between the control's Minimum and Maximum, so
    ''' storing it in the Single fields below needs an explicit conversion.
    ''' </summary>
    Friend WithEvents NUD_epsMachine As NumericUpDown
    Friend WithEvents Label33 As Label
    Friend WithEvents CB_CurlLp As CheckBox
    Friend WithEvents CB_FDDM_onoff As CheckBox
    Friend WithEvents Panel_FDDM As Panel
    Friend WithEvents Label35 As Label
    Friend WithEvents Panel2 As Panel
    ''' <summary>
    ''' RadioButtons that share one parent container are mutually exclusive, so checking one clears
    ''' the others under that same parent.
    ''' </summary>
    Friend WithEvents RB_Video_Alpha As RadioButton
    Friend WithEvents Panel11 As Panel
    Friend WithEvents Label39 As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents Label73 As Label
    Friend WithEvents RB_Video_Energy As RadioButton
    Friend WithEvents NUD_Video_omega_pl_i As NumericUpDown
    Friend WithEvents RB_Video_Omega_PL As RadioButton
    Friend WithEvents NUD_Video_omega_el_i As NumericUpDown
    Friend WithEvents RB_Video_Omega_EL As RadioButton
    Friend WithEvents NUD_Video_Epsilon_j As NumericUpDown
    Friend WithEvents NUD_Video_Epsilon_i As NumericUpDown
    Friend WithEvents RB_Video_Epsilon_ij As RadioButton
    Friend WithEvents RB_Video_Epsilon_vM As RadioButton
    Friend WithEvents NUD_Video_Sigma_j As NumericUpDown
    Friend WithEvents NUD_Video_Sigma_i As NumericUpDown
    Friend WithEvents RB_Video_Sigma_ij As RadioButton
    Friend WithEvents RB_Video_Sigma_vM As RadioButton
    Friend WithEvents NUD_Video_theta_j As NumericUpDown
    Friend WithEvents NUD_Video_theta_i As NumericUpDown
    Friend WithEvents RB_Video_Theta_ij As RadioButton
    Friend WithEvents RB_Video_Theta As RadioButton
    Friend WithEvents NUD_Video_alpha_j As NumericUpDown
    Friend WithEvents NUD_Video_alpha_i As NumericUpDown
    Friend WithEvents RB_Video_Alpha_ij As RadioButton
    Friend WithEvents NUD_video_FPS As NumericUpDown
    Friend WithEvents Label34 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents PictureBox_torvatro As PictureBox
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Panel23 As Panel
    Friend WithEvents Label38 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label37 As Label
    Friend WithEvents cb_evpfft_custom_scale_theta_norm As CheckBox
    Friend WithEvents cb_evpfft_custom_scale_alpha_norm As CheckBox
    Friend WithEvents Panel26 As Panel
    Friend WithEvents TB_evpfft_theta_norm_max As TextBox
    Friend WithEvents Label47 As Label
    Friend WithEvents TB_evpfft_theta_norm_min As TextBox
    Friend WithEvents Panel24 As Panel
    Friend WithEvents TB_evpfft_alpha_norm_max As TextBox
    Friend WithEvents Label45 As Label
    Friend WithEvents TB_evpfft_alpha_norm_min As TextBox
    Friend WithEvents cb_evpfft_custom_scale_theta_ij As CheckBox
    Friend WithEvents cb_evpfft_custom_scale_rhoSSD As CheckBox
    Friend WithEvents cb_evpfft_custom_scale_alpha_ij As CheckBox
    Friend WithEvents Panel25 As Panel
    Friend WithEvents TB_evpfft_theta_ij_max As TextBox
    Friend WithEvents Label46 As Label
    Friend WithEvents TB_evpfft_theta_ij_min As TextBox
    Friend WithEvents Panel18 As Panel
    Friend WithEvents TB_evpfft_rhoSSD_max As TextBox
    Friend WithEvents Label44 As Label
    Friend WithEvents TB_evpfft_rhoSSD_min As TextBox
    Friend WithEvents Panel9 As Panel
    Friend WithEvents TB_evpfft_alpha_ij_max As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TB_evpfft_alpha_ij_min As TextBox
    Friend WithEvents RB_Video_rhoSDD As RadioButton
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Panel_TabControl_EBSD As Panel
    Friend WithEvents Panel81 As Panel
    Friend WithEvents FlowLayoutPanel10 As FlowLayoutPanel
    Friend WithEvents Btn_menu_Simulation As Button
    Friend WithEvents Btn_menu_Materials As Button
    Friend WithEvents Btn_menu_Results As Button
    Friend WithEvents Btn_menu_Run As Button
    Friend WithEvents Btn_menu_help As Button
    ''' <summary>
    ''' A TabControl shows one TabPage at a time, and SelectedTab or SelectedIndex decides which
    ''' page of TAB_Simulations through TAB_Poubelle is visible.
    ''' </summary>
    Friend WithEvents Tab_Control_FDM_EVPFFT As TabControl
    Friend WithEvents TAB_Simulations As TabPage
    Friend WithEvents TAB_Materials As TabPage
    Friend WithEvents TAB_Result As TabPage
    Friend WithEvents TAB_Run As TabPage
    Friend WithEvents TAB_Help As TabPage
    Friend WithEvents Panel54 As Panel
    Friend WithEvents Label147 As Label
    Friend WithEvents TAB_Poubelle As TabPage
    Friend WithEvents Panel78 As Panel
    Friend WithEvents LinkLabel3 As LinkLabel
    Friend WithEvents Label84 As Label
    ''' <summary>
    ''' A SaveFileDialog does nothing until ShowDialog is called, and its FileName is only
    ''' meaningful after that call returns DialogResult.OK.
    ''' </summary>
    Friend WithEvents SaveFileDialog_EVPFFT As SaveFileDialog

    ''' <summary>
    ''' These Integer fields start at 0, so a size read before any assignment gives 0.
    ''' </summary>
    Private nbpixX_new As Integer
    Private nbpixY_new As Integer
    ''' <summary>
    ''' Each two-dimensional array stays Nothing until ReDim or an assignment allocates it, so
    ''' indexing it first throws NullReferenceException. A plain ReDim zero-fills: after ReDim
    ''' phi1_new(2, 3) it holds 3 × 4 = 12 zeros.
    ''' </summary>
    Private phi1_new(,) As Single
    Private phi0_new(,) As Single
    Private phi2_new(,) As Single
    Private phas_new(,) As Single
    Private BC_new(,) As Single
    Private BS_new(,) As Single
    Private MAD_new(,) As Single
    Private nbpix_new As Integer

    ''' <summary>
    ''' Both counters start at 0 when the form is created.
    ''' </summary>
    Private iteration As Integer
    Private increment As Integer

    ''' <summary>
    ''' Holds an object reference that is Nothing until assigned.
    ''' </summary>
    Private lo_EBSD_EVPFTT As EBSD

    ''' <summary>
    ''' No declaration links the lengths of material and check_material, so any loop that indexes
    ''' both with one index depends on code sizing them alike.
    ''' </summary>
    Private material() As mater_struct
    Private check_material() As Boolean

    'colors pictures
    Private map_FDM_PHASE As MAP
    ''' <summary>
    ''' Each MAP field starts as Nothing and must be assigned an instance before any of its members
    ''' are used.
    ''' </summary>
    Private map_FDM_ALPHA As MAP
    Private map_FDM_ALP11 As MAP
    Private map_FDM_ALP12 As MAP
    Private map_FDM_ALP13 As MAP
    Private map_FDM_ALP21 As MAP
    Private map_FDM_ALP22 As MAP
    Private map_FDM_ALP23 As MAP
    Private map_FDM_ALP31 As MAP
    Private map_FDM_ALP32 As MAP
    Private map_FDM_ALP33 As MAP
    Private map_FDM_THETA As MAP
    Private map_FDM_THE11 As MAP
    Private map_FDM_THE12 As MAP
    Private map_FDM_THE13 As MAP
    Private map_FDM_THE21 As MAP
    Private map_FDM_THE22 As MAP
    Private map_FDM_THE23 As MAP
    Private map_FDM_THE31 As MAP
    Private map_FDM_THE32 As MAP
    Private map_FDM_THE33 As MAP
    Private map_FDM_SIG11 As MAP
    Private map_FDM_SIG22 As MAP
    Private map_FDM_SIG33 As MAP
    Private map_FDM_SIG32 As MAP
    Private map_FDM_SIG31 As MAP
    Private map_FDM_SIG12 As MAP
    Private map_FDM_SIGVM As MAP
    Private map_FDM_EPS11 As MAP
    Private map_FDM_EPS22 As MAP
    Private map_FDM_EPS33 As MAP
    Private map_FDM_EPS32 As MAP
    Private map_FDM_EPS31 As MAP
    Private map_FDM_EPS12 As MAP
    Private map_FDM_EPSVM As MAP
    Private map_FDM_OMEl1 As MAP
    Private map_FDM_OMEl2 As MAP
    Private map_FDM_OMEl3 As MAP
    Private map_FDM_OMPl1 As MAP
    Private map_FDM_OMPl2 As MAP
    Private map_FDM_OMPl3 As MAP
    Private map_FDM_ENERG As MAP
    Private map_FDM_RhoSS As MAP

    Private temperature() As Single 'Kelvin
    Private listmat() As String
    ''' <summary>
    ''' CC has five dimensions and the other arrays on the following lines have three; ReDim can
    ''' reshape any of them but cannot change the number of dimensions.
    ''' </summary>
    Private CC(,,,,) As Single
    Private ML(,,) As Single
    Private TE(,,) As Single
    Private TC(,,) As Single
    Private ER(,,) As Single
    Private PE(,,) As Single
    ''' <summary>
    ''' String fields start as Nothing rather than as an empty string, so calling Length or another
    ''' member on them before assignment throws.
    ''' </summary>
    Private sline As String

    Private Resu As String
    Private Engt As String
    Private Aig_Trv As Integer
    Private ilen As Integer
    ''' <summary>
    ''' ReDim Preserve on these two-dimensional arrays may only change the last dimension, while
    ''' resizing the first discards all contents.
    ''' </summary>
    Private MACRO_STRAIN(,) As Single
    Private MACRO_STRESS(,) As Single

    ''' <summary>
    ''' Being one-dimensional, these four arrays can grow with ReDim Preserve and keep their
    ''' existing entries. Growing one from length 10 to 11 keeps elements 0 to 9 and sets element 10
    ''' to 0.
    ''' </summary>
    Private iteration_nb() As Single
    Private iterationval() As Single
    Private SIGMA_VM() As Single
    Private EPSIL_VM() As Single

    ''' <summary>
    ''' Both Integer fields default to 0 until assigned.
    ''' </summary>
    Private leX As Integer
    Private leY As Integer

End Class
