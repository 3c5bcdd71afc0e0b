' Declares the state of the HR_EBSD window, a Windows Forms form. That state includes its
' WithEvents controls, a hosted WPF user control, and many fields grouped by tab: file and folder
' names, map and grain tables, configuration angles, pattern filtering and masking, DIC settings,
' plot ranges and flags, parallel-run progress, Word report handles and analysis parameters. Each
' instance field holds its type's default value until assigned, while the Shared mask and DIC
' settings keep one value across every instance. Option Explicit On makes any undeclared name a
' compile error. The three Declare statements at the end bind native DLL routines that take every
' argument ByRef except their path strings.
Option Explicit On

Imports System.Windows.Media.Media3D

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stays Nothing until a container is assigned. An IContainer disposes each component added to
    ''' it when the container itself is disposed, so components registered there need no separate
    ''' Dispose call.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared without WithEvents, so no Handles clause can refer to this control and its events
    ''' can only be hooked with AddHandler. Being Public, it can also be replaced by code outside
    ''' this form.
    ''' </summary>
    Public TAB_Config_UserControl As WpfControlLibrary3D.HostingWpfUserControlInWf.UserControl1
    ''' <summary>
    ''' Friend WithEvents fields let Handles clauses in this class bind to whichever control the
    ''' field currently holds. Assigning a new control detaches those handlers from the old one and
    ''' attaches them to the new one, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents Lbl_TAB_Res_Unit_GND_5 As Label
    ''' <summary>
    ''' Each Min or Max box is a separate NumericUpDown that clamps its Value only to its own
    ''' Minimum and Maximum, not to its partner's value, so the pair can show a Min above a Max.
    ''' Value is Decimal and needs a conversion to reach the Single range fields declared further
    ''' down.
    ''' </summary>
    Friend WithEvents NUD_TAB_Res_GND_IND_Max As NumericUpDown
    Friend WithEvents NUD_TAB_Res_GND_IND_Min As NumericUpDown
    Friend WithEvents Lbl_TAB_Res_Map_aij_Indexing As Label
    Friend WithEvents Panel46 As Panel
    ''' <summary>
    ''' CheckBox.Checked reads True both when CheckState is Checked and when it is Indeterminate, so
    ''' on a three-state box Checked alone cannot tell those two states apart.
    ''' </summary>
    Friend WithEvents CB_TAB_Res_Plot_GNDnorm_IND As CheckBox
    Friend WithEvents Lbl_TAB_Res_Unit_GND_6 As Label
    Friend WithEvents NUD_TAB_Res_GNDnoINDMax As NumericUpDown
    Friend WithEvents NUD_TAB_Res_GNDnoINDMin As NumericUpDown
    Friend WithEvents Lbl_TAB_Res_Map_a_norm_Indexing As Label
    Friend WithEvents Panel47 As Panel
    Friend WithEvents Label152 As Label
    Friend WithEvents Panel48 As Panel
    Friend WithEvents Panel49 As Panel
    Friend WithEvents CB_TAB_Res_Plot_Wij_IND_CS1 As CheckBox
    Friend WithEvents Lbl_TAB_Res_Unit_Wij_Indexing As Label
    Friend WithEvents NUD_TAB_Res_Wij_IND_Max As NumericUpDown
    Friend WithEvents NUD_TAB_Res_Wij_IND_Min As NumericUpDown
    Friend WithEvents Lbl_TAB_Res_Map_wij_Indexing As Label
    Friend WithEvents Panel50 As Panel
    Friend WithEvents CB_TAB_Res_Plot_Deso_IND___ As CheckBox
    Friend WithEvents Lbl_TAB_Res_Unit_Deso_Indexing As Label
    Friend WithEvents NUD_TAB_Res_DesoIND_Max As NumericUpDown
    Friend WithEvents NUD_TAB_Res_DesoIND_Min As NumericUpDown
    Friend WithEvents Lbl_TAB_Res_Map_deso_Indexing As Label
    Friend WithEvents Label153 As Label
    Friend WithEvents NUD_TAB_Res_PlotOpt_TALLAZA_Thick As NumericUpDown
    Friend WithEvents Label144 As Label
    Friend WithEvents Btn_TAB_Res_PlotOpt_TALLAZA_Color As Button
    Friend WithEvents CB_TAB_Res_PlotOpt_TALLAZA As CheckBox
    Friend WithEvents Label143 As Label
    Friend WithEvents NUD_TAB_Res_PlotOpt_Exclu_Svm As NumericUpDown
    Friend WithEvents NUD_TAB_Res_PlotOpt_Exclu_Deso As NumericUpDown
    Friend WithEvents CB_TAB_Res_PlotOpt_Exclu_Svm As CheckBox
    Friend WithEvents NUD_TAB_Res_PlotOpt_Exclu_Evm As NumericUpDown
    Friend WithEvents NUD_TAB_Res_PlotOpt_Exclu_Iter As NumericUpDown
    Friend WithEvents Btn_TAB_Res_PlotOpt_Exclu_Color As Button
    Friend WithEvents CB_TAB_Res_PlotOpt_Exclu_Evm As CheckBox
    Friend WithEvents CB_TAB_Res_PlotOpt_Exclu_Iter As CheckBox
    Friend WithEvents Label146 As Label
    Friend WithEvents Lbl_TAB_Res_PlotOpt_Mask_Exclu_Deso As Label
    Friend WithEvents Lbl_TAB_Res_PlotOpt_Exclu_Unit_Svm As Label
    Friend WithEvents Lbl_TAB_Res_PlotOpt_Exclu_Unit_Evm As Label
    Friend WithEvents Label204 As Label
    Friend WithEvents Label205 As Label
    Friend WithEvents Label206 As Label
    ''' <summary>
    ''' Label.Text is a String, so numbers shown in these labels are formatted on the way in and
    ''' must be parsed on the way out. Single.Parse and Double.Parse follow the current culture's
    ''' decimal separator, so "1,5" and "1.5" read differently from one culture to another.
    ''' </summary>
    Friend WithEvents Lbl_TAB_Adv_MatDICM_01 As Label
    Friend WithEvents Lbl_TAB_Adv_MatDICM_11 As Label
    Friend WithEvents Lbl_TAB_Adv_MatDICM_21 As Label
    Friend WithEvents Label216 As Label
    Friend WithEvents Label217 As Label
    Friend WithEvents Label224 As Label
    Friend WithEvents Label225 As Label
    Friend WithEvents Lbl_TAB_Adv_MatDICM_00 As Label
    Friend WithEvents Lbl_TAB_Adv_MatDICM_10 As Label
    Friend WithEvents Lbl_TAB_Adv_MatDICM_20 As Label
    Friend WithEvents Panel17 As Panel
    Friend WithEvents FlowLayoutPanel7 As FlowLayoutPanel
    Friend WithEvents Panel12 As Panel
    ''' <summary>
    ''' Windows Forms makes RadioButtons exclusive only among siblings of one parent control.
    ''' Checking one of these two clears the other only when both sit in the same container.
    ''' </summary>
    Friend WithEvents RB_TAB_Adv_Unit_Wij_DEG As RadioButton
    Friend WithEvents RB_TAB_Adv_Unit_Wij_RAD As RadioButton
    Friend WithEvents Panel64 As Panel
    Friend WithEvents Panel65 As Panel
    Friend WithEvents RB_TAB_Adv_Unit_Eij_Std As RadioButton
    ''' <summary>
    ''' VB identifiers may contain Unicode letters, so this name carries the character µ and has to
    ''' be written exactly that way wherever it is referenced.
    ''' </summary>
    Friend WithEvents RB_TAB_Adv_Unit_Eij_µst As RadioButton
    Friend WithEvents Panel66 As Panel
    Friend WithEvents Panel68 As Panel
    Friend WithEvents Label148 As Label
    Friend WithEvents CB_TAB_Adv_Plot_FMT_PH_____ As CheckBox
    Friend WithEvents Panel67 As Panel
    Friend WithEvents Panel71 As Panel
    Friend WithEvents CB_TAB_Adv_Plot_IGvsSR__Dis____ As CheckBox
    Friend WithEvents Lbl_TAB_Adv_Unit_IGvsSR_Dis As Label
    Friend WithEvents NUD_TAB_Adv_IGvsSR__Dis_Max As NumericUpDown
    Friend WithEvents NUD_TAB_Adv_IGvsSR__Dis_Min As NumericUpDown
    Friend WithEvents Lbl_TAB_Adv_Map_IGvsSR_Dis As Label
    Friend WithEvents Panel63 As Panel
    Friend WithEvents CB_TAB_Adv_Plot_INDvsSR_Wij_CS1 As CheckBox
    Friend WithEvents Lbl_TAB_Adv_Unit_INDvsSR_Wij As Label
    Friend WithEvents NUD_TAB_Adv_INDvsSR_Wij_Max As NumericUpDown
    Friend WithEvents NUD_TAB_Adv_INDvsSR_Wij_Min As NumericUpDown
    Friend WithEvents Lbl_TAB_Adv_Map_INDvsSR_Wij As Label
    Friend WithEvents CB_TAB_Adv_Plot_INDvsSR_Dis____ As CheckBox
    Friend WithEvents Label244 As Label
    Friend WithEvents Lbl_TAB_Adv_MatRESU_02 As Label
    Friend WithEvents Lbl_TAB_Adv_MatRESU_12 As Label
    Friend WithEvents Lbl_TAB_Adv_MatRESU_22 As Label
    Friend WithEvents Label231 As Label
    Friend WithEvents Label232 As Label
    Friend WithEvents Label233 As Label
    Friend WithEvents Lbl_TAB_Adv_MatRESU_01 As Label
    Friend WithEvents Lbl_TAB_Adv_MatRESU_11 As Label
    Friend WithEvents Lbl_TAB_Adv_MatRESU_21 As Label
    Friend WithEvents Label237 As Label
    Friend WithEvents Label238 As Label
    Friend WithEvents Label239 As Label
    Friend WithEvents Label240 As Label
    Friend WithEvents Lbl_TAB_Adv_MatRESU_00 As Label
    Friend WithEvents Lbl_TAB_Adv_MatRESU_10 As Label
    Friend WithEvents Label179 As Label
    Friend WithEvents Btn_TAB_Res_ExportResults As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents Label104 As Label
    Friend WithEvents NUD_TAB_Adv_Cmp_MinTaskSize As NumericUpDown
    Friend WithEvents CB_TAB_Adv_Cmp_HideConsole As CheckBox
    Friend WithEvents CB_TAB_Adv_Cmp_Randomize As CheckBox
    Friend WithEvents Label106 As Label
    Friend WithEvents Panel_TAB_Map_ExportPatt As Panel
    Friend WithEvents Label17 As Label
    Friend WithEvents Btn_TAB_Map_ExportPatt As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Lbl_Panel_TAB_Map_ExportPatt As Label
    Friend WithEvents Label59 As Label
    ''' <summary>
    ''' A ComboBox reports SelectedIndex -1 and SelectedItem Nothing when no entry is chosen, and
    ''' that includes the moment after its Items are cleared.
    ''' </summary>
    Friend WithEvents CBox_TAB_Map_ExportPatt_Filtering As ComboBox
    Friend WithEvents CBox_TAB_Map_ExportPatt_Format As ComboBox
    Friend WithEvents Btn_TAB_Pattern_CmpBkgd As Button
    Friend WithEvents Lbl_TAB_Pattern_ProjGeom As Label
    Friend WithEvents Lbl_TAB_Pattern_ProjGeom_PCx As Label
    Friend WithEvents Btn_TAB_Pattern_Mask_RB_PlotRegions As Button
    Friend WithEvents Lbl_TAB_Pattern_ProjGeom_PCz As Label
    Friend WithEvents Lbl_TAB_Pattern_ProjGeom_PCy As Label
    Friend WithEvents Btn_TAB_Pattern_Mask_All_Color As Button
    Friend WithEvents CB_TAB_Pattern_Draw_Mask_All As CheckBox
    Friend WithEvents RB_TAB_Map_ExportPatt_All As RadioButton
    Friend WithEvents RB_TAB_Map_ExportPatt_Ref As RadioButton
    Friend WithEvents CBox_TAB_Map_ExportPatt_Name As ComboBox
    Friend WithEvents Label176 As Label
    Friend WithEvents Panel_TabControl_EBSD As Panel
    Friend WithEvents FlowLayoutPanel10 As FlowLayoutPanel
    ''' <summary>
    ''' These are ordinary Buttons, not tab headers. A Button does nothing on click beyond raising
    ''' Click and, when its DialogResult is set, passing that value to its form.
    ''' </summary>
    Friend WithEvents Btn_menu_Home As Button
    Friend WithEvents Btn_menu_Config As Button
    Friend WithEvents Btn_menu_Pattern As Button
    Friend WithEvents Btn_menu_DIC As Button
    Friend WithEvents Btn_menu_Map As Button
    Friend WithEvents Btn_menu_Sol As Button
    Friend WithEvents Btn_menu_Res As Button
    Friend WithEvents Btn_menu_Exp As Button
    Friend WithEvents Btn_menu_Rsd As Button
    Friend WithEvents Btn_menu_Adv As Button
    Friend WithEvents Panel81 As Panel
    ''' <summary>
    ''' SelectedIndex is -1 while the TabControl has no pages, and changing it to another page
    ''' raises SelectedIndexChanged.
    ''' </summary>
    Friend WithEvents Tab_Control_HR_EBSD As TabControl
    Friend WithEvents Panel92 As Panel
    ''' <summary>
    ''' Declared as a PictureBox despite the Panel prefix in its name, so its members are those of
    ''' PictureBox, such as Image and SizeMode, not those of Panel.
    ''' </summary>
    Friend WithEvents Panel_Home_LogoLarge As PictureBox

#Region "declaration_MODULE_HREBSD"


    '=========================================
    '=========================================
    '====!!! OPEN  DIALOG INFORMATION !!=====
    '=========================================
    '=========================================


#Region "open_dialog_information"

    ''' <summary>
    ''' These file-name strings are Nothing until assigned. Path.Combine throws
    ''' ArgumentNullException on Nothing rather than treating it as an empty name.
    ''' </summary>
    Private Fich_CTRL As String
    Private Fich_ANAL As String
    Private Fich_CALI As String
    Private Fich_BKGD As String
    Private Fich_RESU As String
    Private Fich_DICM As String
    Private Fich_PNTS As String
    Private Fich_TIME As String
    Private Fich_TIME_Recmp As String
    Private Fich_TUTO As String

    ' Contains names of all DLL required by HREBSD
    Private Fich_DLL_List() As String

    ' File names used by HREBSD task core TORVATRO.exe
    Private Fich_TASK_Prefix As String
    Private Fich_TASK_Ext As String
    ''' <summary>
    ''' Base name and extension are separate Strings, each Nothing until set. The &amp; operator
    ''' treats Nothing as an empty string, so concatenating an unset part yields a shorter name
    ''' instead of an error.
    ''' </summary>
    Private Fich_Core_RESU_sans_ext As String
    Private Fich_Core_RESU_Ext As String
    Private Fich_Core_DICM_sans_ext As String
    Private Fich_Core_DICM_Ext As String
    Private Fich_Core_PRG_sans_ext As String
    Private Fich_Core_PRG_Ext As String

    Private Fich_INIconfig As String

    ''' <summary>
    ''' Path.Combine returns its second argument unchanged when that argument is rooted, so
    ''' combining one of these folders with an absolute file name discards the folder.
    ''' </summary>
    Private Path_Folder_ATEXexe As String
    Private Path_Folder_Exe As String
    Private Path_Folder_HREMtmp As String
    Private Path_Folder_PARA As String
    Private Path_Folder_PARA_Tasks As String
    Private Path_Folder_PARA_Merge As String
    Private Path_Folder_Material As String
    Private Path_Folder_tmp As String
    Private Path_Folder_BkgdCorr As String

    Private Fich_BkgdCorr As String
    Private ATEXCCexe_Info As MOD_File_and_Directory.OpenDialogInfo
    Private SavedHREM_Info As MOD_File_and_Directory.OpenDialogInfo
#End Region
    '=========================================
    '=========================================
    '====!!! KIKU   INFORMATION !!===========
    '=========================================
    '=========================================
#Region "Kiku_information"

    ''' <summary>
    ''' Stored as Single, which holds every integer exactly only up to 16,777,216 (2^24). Above
    ''' that, neighbouring integers collapse; 16,777,217 is stored as 16,777,216. Equality tests on
    ''' this ID are exact only inside that range.
    ''' </summary>
    Private KIKU_CodeID As Single
    ''' <summary>
    ''' Pixel counts are held as Integer, and VB checks Integer overflow by default. A product such
    ''' as Map_NbpixX * Map_NbpixY therefore throws OverflowException past 2,147,483,647; for
    ''' example 50,000 × 50,000 would be 2,500,000,000.
    ''' </summary>
    Private Map_NbpixX As Integer
    Private Map_NbpixY As Integer
    ''' <summary>
    ''' Single keeps about seven significant digits. A step of 0.1 is held as roughly 0.100000001,
    ''' and adding that step repeatedly accumulates the difference.
    ''' </summary>
    Private Map_StepX As Single
    Private Map_StepY As Single
    Private Map_NbGrain As Integer
    Private Map_NbPhase As Integer
    Private Map_IsIndexed As Boolean

    ''' <summary>
    ''' ReDim Preserve can resize only the last dimension of a two-dimensional array like this one.
    ''' Changing the other dimension needs a plain ReDim, which resets every element to 0, or to
    ''' False for the Boolean grids below.
    ''' </summary>
    Private Pix_GrainID(,) As Integer
    ''' <summary>
    ''' VB array bounds are inclusive: ReDim a(W - 1, H - 1) gives W × H elements, while ReDim a(W,
    ''' H) gives (W + 1) × (H + 1).
    ''' </summary>
    Private Pix_PhaseID(,) As Integer

    ''' <summary>
    ''' These per-grain arrays are Nothing until dimensioned, and UBound or .Length on them throws
    ''' until then. Their declarations do not tie their lengths to Map_NbGrain or to each other.
    ''' </summary>
    Private Grain_NbPix() As Integer
    Private Grain_Size() As Single
    ''' <summary>
    ''' Declared As Object: a number assigned here is boxed, the field is Nothing until set, and
    ''' arithmetic or comparison on it is resolved at run time. Such operations compile only with
    ''' Option Strict Off unless an explicit cast is written.
    ''' </summary>
    Private Grain_SizeMin As Object
    Private Grain_SizeMax As Object
    Private Grain_SizeAvg As Object
    Private Grain_SizeMed As Object
    Private Grain_SizeDev As Object
    Private Grain_SizeAmp As Object
    ''' <summary>
    ''' Qualified as System.Drawing.Point, with Integer coordinates, not the Double-based
    ''' System.Windows.Point used on the WPF side of this form.
    ''' </summary>
    Private Grain_Ref_Default() As System.Drawing.Point
    Private Grain_Ref_Custom() As System.Drawing.Point
    ''' <summary>
    ''' Public, so other classes holding this form can read the array, replace it or change its
    ''' elements. Because arrays are reference types, every variable holding the same array sees an
    ''' element change at once.
    ''' </summary>
    Public Grain_Ref_HREBSD() As System.Drawing.Point
    Private Kiku_W As Integer
    Private Kiku_H As Integer
    Private Kiku_PixOct As Integer
    Private Kiku_ID() As Integer
    Private Kiku_LePix As Integer
    Private CrossKiku_CrossParam As MOD_Graphics.GraphStr_CrossParameters
    Private CrossKiku_TexteParam As MOD_Graphics.GraphStr_TextRelativPosParameters
#End Region
    '=========================================
    '=========================================
    '====!!! GRAPHIC   INFORMATION !!=========
    '=========================================
    '=========================================
#Region "Graphic_information"

    Private CurrentMap As MAP

#End Region




    '=========================================
    '=========================================
    '====!!! TAB: CONFIG   INFORMATION !!=====
    '=========================================
    '=========================================
#Region "TAB_Config"
#Region "panel information"
    ''' <summary>
    ''' System.Drawing.Size is a structure. Assigning it copies both Width and Height, and a later
    ''' change to the copy leaves this field as it was.
    ''' </summary>
    Private Form_Size As Size
    Private BenTab_Size_Panel As Size
#End Region

#Region "average geometry: option"
    Private TAB_Config_AvrgProjGeom_Unit As String
    Private TAB_Config_AvrgProjGeom_Convert As Boolean

    Private TAB_Config_PCX As Single
    Private TAB_Config_PCY As Single
    Private TAB_Config_DD As Single

#End Region
#Region "average geometry: value"

    ''' <summary>
    ''' Three arrays to be read with one index. Their types do not bind their lengths together, so
    ''' an index valid in one is not thereby valid in the others.
    ''' </summary>
    Private TAB_Config_PCx_Local() As Single
    Private TAB_Config_PCy_Local() As Single
    Private TAB_Config_DD__Local() As Single
#End Region
#Region "SEM configuration"
    Private TAB_Config_SEMConfig As String
    Private TAB_Config_Constructor As String
    Private TAB_Config_Euler_Acq As MOD_Rotation.Str_Euler
    Private TAB_Config_Euler_Det As MOD_Rotation.Str_Euler
#End Region

#Region "CS1 : TEM FOIL"

    Private TAB_Config_ConfigurationName As String
    Private TAB_Config_CS1_Euler As MOD_Rotation.Str_Euler
    ''' <summary>
    ''' The tilt angle is a Double, while the map step, camera and viewport fields are Single.
    ''' Mixing them in one expression widens the Single to Double, and storing the result back in a
    ''' Single narrows it again, which can round.
    ''' </summary>
    Private TAB_Config_CS1_TiltAngle As Double
    Private TAB_Config_CS1_TiltAxis As String
    Private TAB_Config_CS1_Vertex As Integer
#End Region
#Region "CSm : Scan Mapping"
    Private TAB_Config_SampleTilt_Euler As MOD_Rotation.Str_Euler
    Private TAB_Config_Map_Euler As MOD_Rotation.Str_Euler
    Private TAB_Config_Map_ScanRot As Double
    Private TAB_Config_Map_ScanRot_Direction As Double
    Private TAB_Config_Map_ScanRot_Offset As Double

#End Region
#Region "CSd : Detector_geometry"
    Private TAB_Config_CSd_Euler As MOD_Rotation.Str_Euler
    Private TAB_Config_CSd_TiltAngle As Double
    Private TAB_Config_CSd_TiltAxis As String
    Private TAB_Config_DetectorTilt_Euler As MOD_Rotation.Str_Euler
    ''' <summary>
    ''' Model3DGroup comes from WPF through the Media3D import above. Unless frozen, a WPF object
    ''' may be used only on the thread whose Dispatcher created it; touching it from another thread
    ''' throws InvalidOperationException.
    ''' </summary>
    Private TAB_Config_CSd_Model3DGroup As Model3DGroup
#End Region

#Region "CSc : Configuration mapping coordinates"

    Private TAB_Config_Output_Frame As String ' CSc
    Private TAB_Config_CSc_Euler As MOD_Rotation.Str_Euler
    Private TAB_Config_CSc_Euler_Sens As String
#End Region


#Region "CS3 : Concatenation of acquisition frames "
    Private TAB_Config_CS3_Plot As Boolean ' CS3
    Private TAB_Config_CS3_Euler As MOD_Rotation.Str_Euler
#End Region

#Region "Vertex "
    Private TAB_Config_CS3_Vertex As Integer
    Private TAB_Config_CSc_Vertex As Integer
    Private TAB_Config_CSd_Vertex As Integer
#End Region
#Region "tranfer matrix"
#End Region


#Region "graphic form KIKUCHI pattern"
    Private TAB_Config_ShowedKiku As Integer
    Private TAB_Config_Camera_Zoom As Single
    Private TAB_Config_CameraY As Single
    Private TAB_Config_CameraZ As Single
#End Region

#End Region

    '=========================================
    '=========================================
    '====!!! TAB: PATTERN   INFORMATION !!=====
    '=========================================
    '=========================================

#Region "TAB_Pattern"

#Region "Panel_TAB_Pattern_Filter"

    Private Taille_Panel_TAB_Pattern_Filter As MOD_Interface.Taille_Panel

    Private TAB_Pattern_Filter_Apply As Boolean

    Private TAB_Pattern_ImgBkgd_Apply As Boolean
    Private TAB_Pattern_ImgBkgd_Loaded As Boolean
    Private TAB_Pattern_ImgBkgd_Loaded_From_PrevAnalyis As Boolean
    ''' <summary>
    ''' When an element of a Single array is passed to a ByRef Single parameter of a Declare, the
    ''' array is pinned for the call and that element's address is passed. The elements after it
    ''' then lie at the following addresses for the duration of the call.
    ''' </summary>
    Private TAB_Pattern_ImgBkgd_Sng1D() As Single
    Private BkgdImg_Allowed_Extensions() As String

    Private TAB_Pattern_RemoveDeadPix As Boolean

    Private TAB_Pattern_FilterBkgd_Apply As Boolean

#Region "APPLY_BANDPASS_HREBSD"

    Private TAB_Pattern_FilterBkgd_Type As String
    Private TAB_Pattern_HPL_Size As Integer

    Private TAB_Pattern_FFT_Freq_Low As Single
    Private TAB_Pattern_FFT_Freq_High As Single
    Private TAB_Pattern_FFT_HWHM_Low As Single
    Private TAB_Pattern_FFT_HWHM_High As Single

#End Region
    Private TAB_Pattern_Median_Apply As Boolean
    Private TAB_Pattern_Median_Nb As Integer
    Private TAB_Pattern_Median_Rd As Integer
    Private TAB_Pattern_Gaussian_Apply As Boolean
    Private TAB_Pattern_Gaussian_Nb As Integer
    Private TAB_Pattern_Gaussian_Rd As Integer

    Private TAB_Pattern_NormThreshold As Single
#End Region

#Region "Panel_TAB_Pattern_Mask"

    Private Taille_Panel_TAB_Pattern_Mask As MOD_Interface.Taille_Panel
    Private TAB_Pattern_Mask_Apply As Boolean
    Private TAB_Pattern_Mask_IB As Boolean
    Private TAB_Pattern_Mask_RB As Boolean
    ''' <summary>
    ''' This is a Public instance field, unlike the Private flags beside it, so any class with a
    ''' reference to this form can read or overwrite it directly.
    ''' </summary>
    Public TAB_Pattern_Mask_IB_Method As String
    Private TAB_Pattern_Mask_RB_RegNb As Integer
    ''' <summary>
    ''' Shared, so there is one value for every HR_EBSD instance and for any other class that writes
    ''' it. These thresholds outlive the form that set them and are what the next instance opened in
    ''' the same process starts with.
    ''' </summary>
    Public Shared TAB_Pattern_Mask_Adv_TKD_RawThr As Single
    Public Shared TAB_Pattern_Mask_Adv_TKD_FiltThr As Single
    Public Shared TAB_Pattern_Mask_Adv_TKD_PH_Thr As Single
    Public Shared TAB_Pattern_Mask_Adv_Threshold_Min As Single
    Public Shared TAB_Pattern_Mask_Adv_Threshold_Max As Single

    Private TAB_Pattern_Draw_Mask_All As Boolean
    ''' <summary>
    ''' A Color field defaults to Color.Empty, whose alpha, red, green and blue are all 0, so it
    ''' draws fully transparent until a colour is assigned. IsEmpty tells it apart from
    ''' Color.FromArgb(0, 0, 0, 0).
    ''' </summary>
    Private TAB_Pattern_Mask_All_Color As Color

    ' Visualization
    Private TAB_Pattern_Mask_All_Int1D() As Integer
    Private TAB_Pattern_PlotPC As Boolean
    Private TAB_Pattern_PlotPC_Color As Color
#End Region



#Region "Panel_TAB_Pattern_Display"

    Private TAB_Pattern_Display_QckFilt As Boolean
    Private TAB_Pattern_Display_RefOnly As Boolean
    Private TAB_Pattern_Display_GrNb As Integer
    Private TAB_Pattern_Display_PixX As Integer
    Private TAB_Pattern_Display_PixY As Integer

    ''' <summary>
    ''' Turning a scaled Single back into a pixel index with CInt rounds half to even: 2.5 becomes 2
    ''' and 3.5 becomes 4, while Int or Math.Floor give 2 and 3.
    ''' </summary>
    Private PB_TAB_Pattern_Map_Ratio As Single ' Px / screen
    Private PB_TAB_Pattern_Map_Cross As MOD_Graphics.GraphStr_CrossParameters

    Private PB_TAB_Pattern_Kiku_Ratio As Single ' Px / screen
#End Region

#End Region

    '=========================================
    '=========================================
    'TAB: DIC   INFORMATION !!=====
    '=========================================
    '=========================================
#Region "TAB_DIC"


#Region "DIC_IG: integer guess"

    Private Taille_Panel_TAB_DIC_IG As MOD_Interface.Taille_Panel
    ''' <summary>
    ''' Shared like the mask thresholds: each Shared TAB_DIC_IG* and TAB_DIC_IGCC* member keeps its
    ''' value across form instances and can be changed from outside this form. TAB_DIC_IGCC_HomoInit
    ''' and TAB_DIC_IGCC_Size just below are Private instance fields and start fresh with every new
    ''' form.
    ''' </summary>
    Public Shared TAB_DIC_IG_Method As String
    Private TAB_DIC_IGCC_HomoInit As String
    Private TAB_DIC_IGCC_Size As Integer
    Public Shared TAB_DIC_IGCC_SizeMin As Integer
    Public Shared TAB_DIC_IGCC_BP_Apply As Boolean
    Public Shared TAB_DIC_IGCC_BP_FHigh As Single
    Public Shared TAB_DIC_IGCC_BP_F_Low As Single
    Public Shared TAB_DIC_IGCC_BP_WHigh As Single
    Public Shared TAB_DIC_IGCC_BP_W_Low As Single
    Public Shared TAB_DIC_IGCC_FitXCF_Thr As Single
    Public Shared TAB_DIC_IGCC_FitXCF_Inc As Single
    Public Shared TAB_DIC_IGCC_FT_XCFfit As Boolean
    Public Shared TAB_DIC_IGCC_FT_XCFpo As Boolean
    Public Shared TAB_DIC_IGCC_FMT_XCFfit As Boolean
    Public Shared TAB_DIC_IGCC_FMT_XCFpo As Boolean
    Public Shared TAB_DIC_IGCC_FMT_LogPol As Boolean
    Public Shared TAB_DIC_IGCC_FMT_RowAvg As Boolean
    Public Shared TAB_DIC_IGCC_FMT_Mask As Boolean
    Public Shared TAB_DIC_IGCC_FMT_AngRange As Single
    Public Shared TAB_DIC_IGCC_FT_WindowType As String
    Public Shared TAB_DIC_IGCC_FT_WindowDim As String
    Public Shared TAB_DIC_IGCC_FMT_WindowType As String
    Public Shared TAB_DIC_IGCC_FMT_WindowDim As String

#End Region

#Region "DIC_SR: subpixel refinmeent"
    Private Taille_Panel_TAB_DIC_SR As MOD_Interface.Taille_Panel

    Private TAB_DIC_SR_X0_X As Single
    Private TAB_DIC_SR_X0_Y As Single

    Private TAB_DIC_SR_Interp As String
    Private TAB_DIC_SR_Algo As String
    Private TAB_DIC_SR_NbItMaxi As Integer
    Private TAB_DIC_SR_ConvCrit As Single
    Private TAB_DIC_SR_GradMeth As String
    Private TAB_DIC_SR_ErrorFct As String

    Private TAB_DIC_SR_Shape As String
    Private TAB_DIC_SR_ExcludeMask As Boolean
    ''' <summary>
    ''' These are Integer sizes. Halving an odd width such as 31 gives 15 with the integer \
    ''' operator but 15.5 with /, which returns a floating-point result.
    ''' </summary>
    Private TAB_DIC_SR_Rect_W As Integer
    Private TAB_DIC_SR_Rect_H As Integer
    Private TAB_DIC_SR_Ellipse_W As Integer
    Private TAB_DIC_SR_Ellipse_H As Integer
    Private TAB_DIC_SR_Donut_Rint As Integer
    Private TAB_DIC_SR_Donut_Rext As Integer
#End Region

#Region "DIC_Optical Distorsion"
    Private Taille_Panel_TAB_DIC_OptDist As MOD_Interface.Taille_Panel
    Private TAB_DIC_OptDist_Model As String

    Private TAB_DIC_OptDist_Xopt_X As Single
    Private TAB_DIC_OptDist_Xopt_Y As Single
    Private TAB_DIC_OptDist_PlotFact As Integer

    Private TAB_DIC_OptDist_BC_OrderRd As Integer
    Private TAB_DIC_OptDist_BC_OrderTg As Integer
#End Region

    Private PB_TAB_DIC_Kiku_Ratio As Single
    Private PB_TAB_DIC_IG_TextParam As MOD_Graphics.GraphStr_TextRelativPosParameters
    Private PB_TAB_DIC_SR_TextParam As MOD_Graphics.GraphStr_TextRelativPosParameters

#Region "visual_options"

    ''' <summary>
    ''' All seven display flags start False, and each is independent of the others and of its
    ''' matching colour field below.
    ''' </summary>
    Private TAB_DIC_PlotPC As Boolean
    Private TAB_DIC_PlotX0 As Boolean
    Private TAB_DIC_PlotXopt As Boolean
    Private TAB_DIC_PlotIG As Boolean
    Private TAB_DIC_PlotSR As Boolean
    Private TAB_DIC_PlotIG_Fill As Boolean
    Private TAB_DIC_PlotSR_Fill As Boolean

    Private TAB_DIC_PlotPC_Color As Color
    Private TAB_DIC_PlotX0_Color As Color
    Private TAB_DIC_PlotXopt_Color As Color
    Private TAB_DIC_PlotIG_Color As Color
    Private TAB_DIC_PlotSR_Color As Color

#End Region

    Private TAB_DIC_PlotRef_GrNb As Integer

#End Region
    '=========================================
    '=========================================
    '====!!! TAB: MAP   INFORMATION !!========
    '=========================================
    '=========================================
#Region "TAB_Map"

#Region "Panel_TAB_Map_Region"



#Region "Panel_TAB_Map_Area"

    Private Taille_Panel_TAB_Map_Area As MOD_Interface.Taille_Panel

    Private TAB_Map_Area_Method As String

    ''' <summary>
    ''' A Boolean grid: after a plain ReDim every cell reads False until it is set.
    ''' </summary>
    Private Pix_BelongToAnalysis(,) As Boolean

    Private TAB_Map_Area_GrainList_SelectionEnCours As Boolean
    Private TAB_Map_Area_GrainList_IsDefined As Boolean
    Private TAB_Map_Area_GrainList_Text As String

    Private TAB_Map_Area_Crit As String
    Private TAB_Map_Area_Crit_Min As Single
    Private TAB_Map_Area_Crit_Max As Single
    Private TAB_Map_Area_Crit_Thr As Single

    ''' <summary>
    ''' The two corners are stored separately and nothing orders them. A loop For x = X1 To X2 with
    ''' the default Step 1 runs zero times when X1 &gt; X2, for example with X1 = 10 and X2 = 4,
    ''' unless the bounds are swapped or Step -1 is used.
    ''' </summary>
    Private TAB_Map_Area_Rect_X1 As Integer
    Private TAB_Map_Area_Rect_X2 As Integer
    Private TAB_Map_Area_Rect_Y1 As Integer
    Private TAB_Map_Area_Rect_Y2 As Integer


    Private TAB_Map_Area_Free_IsDefined As Boolean
    Private TAB_Map_Area_FreeShape_SelectionEnCours As Boolean
    Private TAB_Map_Area_Free_IsMoving As Boolean
    ''' <summary>
    ''' Its default of 0 is also the index of the first vertex, so this value alone cannot mean that
    ''' no vertex is held.
    ''' </summary>
    Private TAB_Map_Area_Free_IsMoving_Index As Integer
    Private TAB_Map_Area_Free_DotRadius As Single

#End Region

#Region "Panel_TAB_Map_Refs"

    Private Taille_Panel_TAB_Map_Refs As MOD_Interface.Taille_Panel

    Private TAB_Map_Refs_Method As String

    Private TAB_Map_Refs_Cust_GrID As Integer
    Private TAB_Map_Refs_Cust_RefX As Integer
    Private TAB_Map_Refs_Cust_RefY As Integer
    Private TAB_Map_Refs_Cust_Color As Color

    Private TAB_Map_Refs_Uniq_X As Integer
    Private TAB_Map_Refs_Uniq_Y As Integer
    Private TAB_Map_Refs_Uniq_Color As Color

    Private TAB_Map_Refs_ShowKiku_MouseMoveOn As Boolean
    Private PB_TAB_Map_Refs_Cross As MOD_Graphics.GraphStr_CrossParameters

    Private TAB_Map_Refs_Uniq_IncludeUnindexed As Boolean
#End Region

#Region "Panel_TAB_Map_ShowKiku"
    Private TAB_Map_ShowKiku_Apply As Boolean
    Private TAB_Map_ShowKiku_Filter As Boolean
    Private PB_TAB_Map_ShowKiku_Ratio As Single
#End Region

#Region "Panel_TAB_Map_ExportPtt"

    Private TAB_Map_ExportPatt_Format As String
    Private TAB_Map_ExportPatt_Filtering As String
    Private TAB_Map_ExportPatt_Name As String
    Private Taille_Panel_TAB_Map_ExportPatt As MOD_Interface.Taille_Panel
    Private TAB_Map_ExportPatt_Selection As String

#End Region

#Region "Panel_TAB_Map_PlotRef"

    Private TAB_Map_LengthUnit As String
    Private TAB_Map_PlotRef As Boolean
    Private TAB_Map_PlotRef_ColorMode As String
    Private TAB_Map_PlotRef_ColorCust As Color
    Private TAB_Map_PlotRef_Cross As MOD_Graphics.GraphStr_CrossParameters
    Private TAB_Map_PlotRef_Text As MOD_Graphics.GraphStr_TextRelativPosParameters

    ''' <summary>
    ''' Font wraps a GDI handle and implements IDisposable. Fonts held in this array are released
    ''' only by calling Dispose on each of them or, later, by finalisation.
    ''' </summary>
    Private TAB_Map_PlotRef_Text_Font() As Font
    ''' <summary>
    ''' Display strings and colours sit in separate arrays, for default and custom references alike,
    ''' and are matched to each other only by index.
    ''' </summary>
    Private TAB_Map_PlotRef_Default_Disp() As String
    Private TAB_Map_PlotRef_Custom_Disp() As String
    Private TAB_Map_PlotRef_Default_Color() As Color
    Private TAB_Map_PlotRef_Custom_Color() As Color
    Private TAB_Map_PlotArea As Boolean

#End Region

    Private PB_TAB_Map_Ratio As Single

#End Region
    '=========================================
    '=========================================
    '====!!! TAB: SOLUTION   INFORMATION !!========
    '=========================================
    '=========================================
#Region "TAB_Solution"
    Private TAB_Sol_VaryingProjGeom As Boolean
    Private TAB_Sol_CaliFile_Loaded As Boolean
    Private TAB_Sol_CaliFile_Loaded_From_PrevAnalysis As Boolean

    Private TAB_Sol_Cmp_Framework As String
    Private TAB_Sol_Material_TractionFree As Boolean

    Private TAB_Sol_Material_Current_PhaseID As Integer
    Private TAB_Sol_Material_PhaseNames() As String
    ''' <summary>
    ''' Names, properties and file names of the material list are three arrays matched by index.
    ''' Inserting or removing an entry in one without the others shifts every later entry out of
    ''' step.
    ''' </summary>
    Private TAB_Sol_Material_List_Names() As String
    Private TAB_Sol_Material_List_Propert() As Structure_properties
    Private TAB_Sol_Material_List_Filename_with_Ext() As String

    Private TAB_Sol_PC_NbCoresTot As Integer
    Private TAB_Sol_PC_Name As String
    Private TAB_Sol_PC_Config As String

    Private TAB_Sol_PC_NbCoresUsed As Integer
    Private TAB_Sol_Cmp_AutoSave As Single

    Private TAB_Adv_Cmp_Randomize As Boolean
    Private TAB_Adv_Cmp_HideConsole As Boolean
    ''' <summary>
    ''' NumericUpDown.Value is Decimal, so storing NUD_TAB_Adv_Cmp_MinTaskSize's value here needs a
    ''' conversion. CInt rounds a fractional Decimal half to even.
    ''' </summary>
    Private TAB_Adv_Cmp_MinTaskSize As Integer

    ''' <summary>
    ''' An array field starts as Nothing, not as an array of False values. ReDim creates its
    ''' elements, each False, and indexing it before then throws NullReferenceException.
    ''' </summary>
    Private PARA_CoreID_IsRunning() As Boolean
    Private PARA_IsAborting As Boolean
    Private PARA_IsRunning As Boolean
    Private PARA_IsCompleted As Boolean
    Private PARA_Tasks_Nb As Integer

    Private PARA_NbPts_To_Analyze As Integer
    ''' <summary>
    ''' Code run by this thread is not on the UI thread. Windows Forms controls may only be changed
    ''' from the thread that created them, so this code has to reach them through Invoke or
    ''' BeginInvoke.
    ''' </summary>
    Private PARA_Thread_Update As System.Threading.Thread
    Private PARA_PRG_UpdateNeeded As Boolean
    Private PARA_PRG_AllTasks_Prct() As Single
    Private PARA_PRG_Total_Prct As Single
    Private PARA_PRG_NbTasksCompleted As Integer
    Private PARA_PRG_Avrg_Speed As Single

#End Region

    '=========================================
    '=========================================
    '!! INDEX DERIVATIVE MAPPING At program launch!
    '=========================================
    '=========================================

#Region "INDEX_DERIVATIVE_MAPPING"
    Private IndexingDerived_IsInitialized As Boolean
    ''' <summary>
    ''' Arrays are reference types. Assigning Pix_GrainID to this field would make both names share
    ''' one grid, so that a change through either shows in both; an independent grid needs Clone or
    ''' an element-by-element copy.
    ''' </summary>
    Private Pix_GrainID_for_Mappings(,) As Integer

    '=========================================
    '=========================================
    '====!!!SOLUTION MAPPING   INFORMATION !!===========
    '=========================================
    '=========================================
#Region "Solution_mapping"


#End Region

    '=========================================
    '=========================================
    '====!!! ADVANCED  INFORMATION !!===========
    '=========================================
    '=========================================
#Region "DISLOCATIONS_CONTOURLINE"

#End Region
#End Region

#Region "TAB_Residuals_variables"

#Region "Mapping_residuals"
#Region "List_selected_residuals_to_plot"
    ''' <summary>
    ''' Each plot flag is a separate Boolean starting False. Several may be True at once, since
    ''' nothing in these declarations makes them exclusive.
    ''' </summary>
    Private TAB_Res_Plot_Wij_____CS1 As Boolean
    Private TAB_Res_Plot_Wij_____CSc As Boolean
    Private TAB_Res_Plot_Wij_____CS2 As Boolean


    Private TAB_Res_Plot_Deso_______ As Boolean

    Private TAB_Res_Plot_Eij_____CS1 As Boolean
    Private TAB_Res_Plot_Eij_____CSc As Boolean
    Private TAB_Res_Plot_Eij_____CS2 As Boolean

    Private TAB_Res_Plot_EeqVM______ As Boolean

    Private TAB_Res_Plot_Sij_____CS1 As Boolean
    Private TAB_Res_Plot_Sij_____CSc As Boolean
    Private TAB_Res_Plot_Sij_____CS2 As Boolean

    Private TAB_Res_Plot_SeqVM______ As Boolean

    Private TAB_Res_Plot_Shydrostat_ As Boolean

    Private TAB_Res_Plot_EnergyDensi As Boolean


    Private TAB_Res_Plot_GND_____CS1 As Boolean
    Private TAB_Res_Plot_GND_____CSc As Boolean

    Private TAB_Res_Plot_GNDcurv_CS1 As Boolean
    Private TAB_Res_Plot_GNDcurv_CSc As Boolean

    Private TAB_Res_Plot_GNDcurl_CS1 As Boolean
    Private TAB_Res_Plot_GNDcurl_CSc As Boolean

    Private TAB_Res_Plot_GNDnorm____ As Boolean

    Private TAB_Res_Plot_ICGN_NbIter As Boolean
    Private TAB_Res_Plot_ICGN_RsdIni As Boolean
    Private TAB_Res_Plot_ICGN_RsdFin As Boolean

    Private TAB_Res_Plot_Wij_IND_CS1 As Boolean

    Private TAB_Res_Plot_Deso_IND___ As Boolean

    Private TAB_Res_Plot_GND_IND_CS1 As Boolean
    Private TAB_Res_Plot_GNDnorm_IND As Boolean
#End Region
#Region "unit_correction_plot_list"
    Private TAB_Res_Unit_Wij As String
    Private TAB_Res_Unit_Eij As String
    Private TAB_Res_Unit_Sij As String
    Private TAB_Res_Unit_GND As String
    Private TAB_Res_Unit_GND_Str_um As String
    Private TAB_Res_Unit_GND_Str_m2 As String
    Private TAB_Res_Unit_GND_bnorm As Single

    Private TAB_Res_Convert_Wij As Boolean
    Private TAB_Res_Convert_Eij As Boolean
    Private TAB_Res_Convert_Sij As Boolean
    Private TAB_Res_Convert_GND As Boolean
    Private TAB_Res_Unit_Sij_SameRange As Boolean
    Private TAB_Res_Unit_GND_SameRange As Boolean
    Private TAB_Res_Unit_IND_SameRange As Boolean

    ''' <summary>
    ''' Every Min/Max pair starts at 0 and 0. Single arithmetic does not throw on a zero-width
    ''' range: dividing by Max - Min = 0 yields Infinity, or NaN when the numerator is also 0.
    ''' </summary>
    Private TAB_Res_Wij_____Min As Single
    Private TAB_Res_Wij_____Max As Single

    Private TAB_Res_Deso____Min As Single
    Private TAB_Res_Deso____Max As Single

    Private TAB_Res_Eij_____Min As Single
    Private TAB_Res_Eij_____Max As Single

    Private TAB_Res_EeqVM___Min As Single
    Private TAB_Res_EeqVM___Max As Single

    Private TAB_Res_Sij_____Min As Single
    Private TAB_Res_Sij_____Max As Single

    Private TAB_Res_SeqVM___Min As Single
    Private TAB_Res_SeqVM___Max As Single

    Private TAB_Res_Shydro__Min As Single
    Private TAB_Res_Shydro__Max As Single

    Private TAB_Res_Energy__Min As Single
    Private TAB_Res_Energy__Max As Single

    Private TAB_Res_GND_____Min As Single
    Private TAB_Res_GND_____Max As Single

    Private TAB_Res_GNDcurv_Min As Single
    Private TAB_Res_GNDcurv_Max As Single

    Private TAB_Res_GNDcurl_Min As Single
    Private TAB_Res_GNDcurl_Max As Single

    Private TAB_Res_GNDnorm_Min As Single
    Private TAB_Res_GNDnorm_Max As Single

    Private TAB_Res_NbIter__Min As Single
    Private TAB_Res_NbIter__Max As Single

    Private TAB_Res_RsdIni__Min As Single
    Private TAB_Res_RsdIni__Max As Single

    Private TAB_Res_RsdFin__Min As Single
    Private TAB_Res_RsdFin__Max As Single

    Private TAB_Res_Wij_IND_Min As Single
    Private TAB_Res_Wij_IND_Max As Single

    Private TAB_Res_DesoIND_Min As Single
    Private TAB_Res_DesoIND_Max As Single

    Private TAB_Res_GND_IND_Min As Single
    Private TAB_Res_GND_IND_Max As Single


    Private TAB_Res_GNDnoINDMin As Single
    Private TAB_Res_GNDnoINDMax As Single
    ''' <summary>
    ''' These are Integer exponents. VB's ^ operator always returns Double, so 10 ^ 14 gives 1E+14
    ''' as a Double, and it needs CSng to go back into the Single fields above.
    ''' </summary>
    Private TAB_Res_GND_____Pwr As Integer
    Private TAB_Res_GNDcurv_Pwr As Integer
    Private TAB_Res_GNDcurl_Pwr As Integer
    Private TAB_Res_GNDnorm_Pwr As Integer
    Private TAB_Res_GND_IND_Pwr As Integer
    Private TAB_Res_GNDnoINDPwr As Integer
#End Region
#Region "plot_options"
    Private TAB_Res_PlotOpt_Colorbar_PosNeg As ModulepublicDeclarations.une_colorbar
    Private TAB_Res_PlotOpt_Colorbar_Pos As ModulepublicDeclarations.une_colorbar
    ''' <summary>
    ''' Math.Log10 does not throw on out-of-range input: Log10(0) is -Infinity, and Log10 of a
    ''' negative value is NaN.
    ''' </summary>
    Private TAB_Res_PlotOpt_Logscale As Boolean

    Private TAB_Res_PlotOpt_ShowRef As Boolean
    Private TAB_Res_PlotOpt_RefID As Boolean
    Private TAB_Res_PlotOpt_RefSize_Method As String
    Private TAB_Res_PlotOpt_RefSize As Single
    Private TAB_Res_PlotOpt_RefColor_Method As String
    Private TAB_Res_PlotOpt_RefColor As Color

    Private TAB_Res_PlotOpt_TALLAZA As Boolean
    Private TAB_Res_PlotOpt_TALLAZA_Color As Color
    Private TAB_Res_PlotOpt_TALLAZA_Thick As Single


#Region "exclude contributions"
    Private TAB_Res_PlotOpt_Exclu_Iter_On As Boolean
    Private TAB_Res_PlotOpt_Exclu_Deso_On As Boolean
    Private TAB_Res_PlotOpt_Exclu_Evm__On As Boolean
    Private TAB_Res_PlotOpt_Exclu_Svm__On As Boolean

    ''' <summary>
    ''' Each threshold has a matching _On flag above it. Flags and thresholds are separate fields,
    ''' so a threshold keeps its value while its flag is False.
    ''' </summary>
    Private TAB_Res_PlotOpt_Exclu_Iter_Thr As Single
    Private TAB_Res_PlotOpt_Exclu_Deso_Thr As Single
    Private TAB_Res_PlotOpt_Exclu_Evm__Thr As Single
    Private TAB_Res_PlotOpt_Exclu_Svm__Thr As Single

    Private TAB_Res_PlotOpt_Exclu_Color As Color

    ''' <summary>
    ''' Another Boolean grid whose cells all read False after a plain ReDim. Its bounds are declared
    ''' independently of Pix_GrainID, so any cell-by-cell pairing with that grid needs matching
    ''' dimensions.
    ''' </summary>
    Private Pix_Exclu(,) As Boolean
    Private TAB_Res_PlotOpt_Exclu_Update As Boolean

#End Region
#End Region
#End Region
#End Region
#End Region
#Region "TAB_EXPORT_REPORT variable"

    'REPORT VARIABLES
    ''' <summary>
    ''' Typed as _Application, so Quit resolves to the method, with no clash against the Quit event
    ''' of the combined Application interface. The Word process behind it keeps running until Quit
    ''' is called on it, whatever later happens to this field.
    ''' </summary>
    Private RPT_WordApp As Microsoft.Office.Interop.Word._Application
    ''' <summary>
    ''' _Document likewise makes Close resolve to the method and not to the Close event of the same
    ''' name.
    ''' </summary>
    Private RPT_WordDoc As Microsoft.Office.Interop.Word._Document
    ''' <summary>
    ''' Path.GetFileNameWithoutExtension removes only the last extension: report.v2.docx gives
    ''' report.v2. Path.GetDirectoryName returns the folder part without a trailing separator.
    ''' </summary>
    Private RPT_Docx_Fullpath As String
    Private RPT_FileSansExt As String
    Private RPT_DirName As String
    Private RPT_FileExtension As String
    Private RPT_DataFileFull_pdf As String
    Private RPT_DirName_image As String

    Private TAB_Exp_RPT_Zip As Boolean
    Private TAB_Exp_RPT_Pdf As Boolean
    Private TAB_Exp_RPT_Wrd As Boolean
    Private TAB_Exp_RPT_Img As Boolean
    Private TAB_Exp_RPT_Name As String
#End Region

#Region "TAB_ADVANCED_VARIABLES"

    Private TAB_Adv_Authorized As Boolean
    Private TAB_Adv_IGMethod_from_DICM As String

#Region "advanced plot IG"

    Private TAB_Adv_Wij_IG__Min As Single
    Private TAB_Adv_Wij_IG__Max As Single
    Private TAB_Adv_Dis_IG__Min As Single
    Private TAB_Adv_Dis_IG__Max As Single

#End Region

#Region "advanced plot SR"
    Private TAB_Adv_Wij_SR__Min As Single
    Private TAB_Adv_Wij_SR__Max As Single
    Private TAB_Adv_Eij_SR__Min As Single
    Private TAB_Adv_Eij_SR__Max As Single
#End Region

#Region "advanced plot FMTCC"

    Private TAB_Adv_IGvsSR__Wij_Min As Single
    Private TAB_Adv_IGvsSR__Wij_Max As Single
    Private TAB_Adv_IGvsSR__Dis_Min As Single
    Private TAB_Adv_IGvsSR__Dis_Max As Single

    Private TAB_Adv_INDvsSR_Wij_Min As Single
    Private TAB_Adv_INDvsSR_Wij_Max As Single
    Private TAB_Adv_INDvsSR_Dis_Min As Single
    Private TAB_Adv_INDvsSR_Dis_Max As Single

    Private TAB_Adv_FMT_PH__Min As Single
    Private TAB_Adv_FMT_PH__Max As Single
    Private TAB_Adv_FMT_SF__Min As Single
    Private TAB_Adv_FMT_SF__Max As Single
    Private TAB_Adv_FMT_rZ__Min As Single
    Private TAB_Adv_FMT_rZ__Max As Single

    Private TAB_Adv_FT__PH__Min As Single
    Private TAB_Adv_FT__PH__Max As Single
    Private TAB_Adv_FT__tX__Min As Single
    Private TAB_Adv_FT__tX__Max As Single
    Private TAB_Adv_FT__tY__Min As Single
    Private TAB_Adv_FT__tY__Max As Single

    Private TAB_Adv_hij_IG__Min As Single
    Private TAB_Adv_hij_IG__Max As Single
    Private TAB_Adv_hij_SR__Min As Single
    Private TAB_Adv_hij_SR__Max As Single

    Private TAB_Adv_Plot_Wij_IG__CSd As Boolean
    Private TAB_Adv_Plot_Wij_IG__CS1 As Boolean
    Private TAB_Adv_Plot_Dis_IG_____ As Boolean

    Private TAB_Adv_Plot_Wij_SR__CSd As Boolean
    Private TAB_Adv_Plot_Eij_SR__CSd As Boolean

    Private TAB_Adv_Plot_IGvsSR__Wij_CSd As Boolean
    Private TAB_Adv_Plot_IGvsSR__Dis____ As Boolean

    Private TAB_Adv_Plot_INDvsSR_Wij_CS1 As Boolean
    Private TAB_Adv_Plot_INDvsSR_Dis____ As Boolean

    Private TAB_Adv_Plot_FMT_PH_____ As Boolean
    Private TAB_Adv_Plot_FMT_Scale__ As Boolean
    Private TAB_Adv_Plot_FMT_RotZ___ As Boolean

    Private TAB_Adv_Plot_FT__PH_____ As Boolean
    Private TAB_Adv_Plot_FT__ShiftXY As Boolean

    Private TAB_Adv_Plot_hij_IG__CSd As Boolean
    Private TAB_Adv_Plot_hij_SR__CSd As Boolean

    Private TAB_Adv_Unit_Wij As String
    Private TAB_Adv_Unit_Eij As String

    Private TAB_Adv_Convert_Wij As Boolean
    Private TAB_Adv_Convert_Eij As Boolean

    Private TAB_Adv_IGvsSR__Wij_CSd_Abs As Boolean
    Private TAB_Adv_IGvsSR__Dis_____Abs As Boolean
    Private TAB_Adv_INDvsSR_Wij_CS1_Abs As Boolean
    Private TAB_Adv_INDvsSR_Dis_____Abs As Boolean


#End Region

#End Region

    '=========================================
    '=========================================
    '!! ANALYSIS VARIABLES                  !=
    '=========================================
    '=========================================
#Region "ANALYSIS_VARIABLES"
#Region "declaration_temporary"
    Private ANAL_Code_Analysis As String

    ' GrainDetection
    Private ANAL_GrDet___TolAngle As Single
    Private ANAL_GrDet___NghbrDet As Integer
    Private ANAL_GrDet___NghbrPix As Integer
    Private ANAL_GrDet___ExcluPix As Integer
    Private ANAL_GrDet___BandCont As Integer

    ' GrainIntegration
    Private ANAL_GrInt___From_Ref As Integer
    ''' <summary>
    ''' An Integer form and a String form sit side by side. The declarations keep them in no
    ''' agreement, so updating one leaves the other unchanged.
    ''' </summary>
    Private ANAL_GrInt___RefMethI As Integer
    Private ANAL_GrInt___RefMethS As String
    Private ANAL_GrInt___From_GOS As Integer
    Private ANAL_GrInt___From_Gsd As Integer
    Private ANAL_GrInt___From_Ori As Integer

    ''' <summary>
    ''' Three separate Singles rather than a MOD_Rotation.Str_Euler like the configuration angles,
    ''' so passing them where a Str_Euler is expected means building one from them.
    ''' </summary>
    Private ANAL_GrInt___Ori_Eul1 As Single
    Private ANAL_GrInt___Ori_Eul2 As Single
    Private ANAL_GrInt___Ori_Eul3 As Single

#End Region
#End Region


#End Region
#Region "declaration_userdefined_variable"

    ''' <summary>
    ''' WPF 3D types such as Point3D and Vector3D use Double. These Singles widen to Double exactly,
    ''' while a Double narrowed back into them can lose digits; 0.1, for example, becomes about
    ''' 0.100000001.
    ''' </summary>
    Private Viewport_MaxCamDist As Single
    Private Viewport_Basis_Size_L As Single
    Private Viewport_Basis_Size_Rb As Single
    Private Viewport_Basis_Size_Rp As Single
    Private Viewport_Map_Size_X As Single
    Private Viewport_Map_Size_Y As Single
    Private Viewport_Sample_Size_X As Single
    Private Viewport_Sample_Size_Y As Single
    Private Viewport_Sample_Size_Z As Single
    Private Viewport_Screen_Size_X As Single
    Private Viewport_Screen_Size_Y As Single
    Private Beam_Size_L As Single
    Private Beam_Size_Rb As Single
    Private Beam_Size_Rp As Single
    ''' <summary>
    ''' All four are Integer, because a VB.NET As clause applies to every name listed before it.
    ''' </summary>
    Private leX, leY, leW, leH As Integer
    Private leresize As Boolean
#End Region


#Region "DLL_PINVOKE_declaration"

    ''' <summary>
    ''' A Declare with no Ansi, Unicode or Auto modifier marshals strings as ANSI and Booleans as
    ''' 4-byte Win32 BOOL values. IsNormalised therefore reaches the native side as the address of a
    ''' 4-byte value, not a single byte. No argument is declared as an array, so array data such as
    ''' Raw_Sng1D or Filtered_Int1D can only reach the routine through the address of one element. W
    ''' and H are the only sizes passed with that data.
    ''' </summary>
    Public Declare Sub SHOWPATTERN_INT1D Lib "Pattern_Correction_Quick.dll" Alias "SHOWPATTERN_INT1D" (ByRef W As Integer, ByRef H As Integer, ByRef Raw_Sng1D As Single, ByRef pixoct_sortie As Integer, ByRef IsNormalised As Boolean, ByRef Threshold As Single, ByRef Filter_CodeNb As Integer, ByRef Opt1 As Single, ByRef Opt2 As Single, ByRef Opt3 As Single, ByRef Opt4 As Single, ByRef Filtered_Int1D As Integer, ByRef err As Integer)

    ''' <summary>
    ''' CTRL_Path is the only ByVal argument here. With no charset modifier it is converted to a
    ''' null-terminated string in the system ANSI code page, so characters that code page lacks do
    ''' not reach the DLL unchanged. Filtered_Min, Filtered_Max and err are ByRef, which lets the
    ''' routine hand values back through them.
    ''' </summary>
    Public Declare Sub HR_EBSD___PATTERN_BACKGROUND_CORRECTION Lib "Pattern_Correction_HREBSD.dll" Alias "HR_EBSD___PATTERN_BACKGROUND_CORRECTION" (ByRef W As Integer, ByRef H As Integer, ByRef Raw_Sng1D As Single, ByRef Filtered_Sng1D As Single, ByRef Mask_Int1D As Integer, ByRef Filtered_Min As Single, ByRef Filtered_Max As Single, ByRef err As Integer, CTRL_Path As String)
    ''' <summary>
    ''' KIKU_Path goes out like CTRL_Path above: ByVal, ANSI, null-terminated, with the same loss of
    ''' characters outside the code page. Bkgd_Sng1D is declared as a single Single, so the
    ''' background image can only be exchanged through the address of one array element.
    ''' </summary>
    Public Declare Sub CMP_BACKGROUND Lib "Pattern_CmpBackground.dll" Alias "CMP_BACKGROUND" (ByRef W As Integer, ByRef H As Integer, ByRef Bkgd_Sng1D As Single, ByRef Bkgd_Min As Single, ByRef Bkgd_Max As Single, ByRef err As Integer, KIKU_Path As String)



#End Region


End Class
