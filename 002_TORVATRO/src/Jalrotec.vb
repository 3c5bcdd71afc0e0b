' Holds part of a designer-generated Windows Forms window: control fields declared WithEvents,
' plus form-level state for colour bars, file selections, output file paths, flags and numeric
' result arrays. Because the class is Partial, the code that creates these controls and fills
' these fields lives in its other parts. WithEvents lets those parts attach handlers to the
' controls with Handles clauses. None of the fields here has an initializer, so each starts at its
' type's default value until other code assigns it.
Imports System.ComponentModel
Imports System.Security.Claims
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Math
Imports NationalInstruments
Imports PureHDF


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Jalrotec
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These controls are Friend, so any code in the same assembly can read or replace them.
    ''' Because they are WithEvents, assigning a new control to one of these fields moves any
    ''' Handles-bound handlers to the new instance.
    ''' </summary>
    Friend WithEvents Label71 As Label
    Friend WithEvents NUD_BkG_Roll_Ball_Bin As NumericUpDown
    Friend WithEvents Label69 As Label
    Friend WithEvents NUD_BkG_Roll_Ball_Size As NumericUpDown
    ''' <summary>
    ''' In Windows Forms, RadioButton controls that share a parent container are mutually exclusive,
    ''' so checking one unchecks the others in that same container.
    ''' </summary>
    Friend WithEvents RdB_BkG_Piedestal As RadioButton
    Friend WithEvents NUD_BgK_Piedestal As NumericUpDown
    Friend WithEvents RdB_BkG_Local_Min As RadioButton
    Friend WithEvents NUD_BgK_Local_Min As NumericUpDown
    Friend WithEvents RdB_Bkg_Lieber_Mahadevan As RadioButton
    Friend WithEvents Label68 As Label
    Friend WithEvents NUD_BkG_Lieb_Maha_Deg As NumericUpDown
    Friend WithEvents Label67 As Label
    Friend WithEvents NUD_BkG_Lieb_Maha_Iter As NumericUpDown
    Friend WithEvents Lbl_BkG As Label
    Friend WithEvents Panel27 As Panel
    Friend WithEvents RdB_Smooth_None As RadioButton
    Friend WithEvents RdB_Smooth_Sav_Gol As RadioButton
    Friend WithEvents Label66 As Label
    Friend WithEvents NUD_Smooth_Sav_Gol_Deg As NumericUpDown
    Friend WithEvents Label65 As Label
    Friend WithEvents NUD_Smooth_Sav_Gol_Size As NumericUpDown
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents NumericUpDown3 As NumericUpDown
    Friend WithEvents RdB_Smooth_Mediane As RadioButton
    Friend WithEvents NUD_Smooth_Median_Filt As NumericUpDown
    Friend WithEvents Label64 As Label
    Friend WithEvents Panel26 As Panel
    Friend WithEvents RdB_Norm_None As RadioButton
    Friend WithEvents RdB_Norm_Maxi As RadioButton
    Friend WithEvents Label63 As Label
    Friend WithEvents NumericUpDown5 As NumericUpDown
    Friend WithEvents Label28 As Label
    Friend WithEvents RdB_Norm_Variance As RadioButton
    Friend WithEvents NumericUpDown2 As NumericUpDown
    Friend WithEvents RdB_Norm_Integral As RadioButton
    Friend WithEvents RdB_Norm_Max_Max As RadioButton
    Friend WithEvents Lbl_Normalisation As Label
    Friend WithEvents Panel25 As Panel
    Friend WithEvents RdB_AntiSpike_None As RadioButton
    Friend WithEvents RdB_AntiSpike_Filtre As RadioButton
    Friend WithEvents NUD_Spike_Thereshold As NumericUpDown
    Friend WithEvents ComBox_Spike_Methods As ComboBox
    Friend WithEvents Label62 As Label
    Friend WithEvents Lbl_Anti_Spikes As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents TB_Comment_Raman As TextBox
    Friend WithEvents Lbl_Scale As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents NuD_Scale As NumericUpDown
    Friend WithEvents Label24 As Label
    Friend WithEvents NUD_pixel_size As NumericUpDown
    Friend WithEvents TreeView_data_info As TreeView
    Friend WithEvents Label23 As Label
    Friend WithEvents PB_image_video As PictureBox
    Friend WithEvents Label192 As Label
    Friend WithEvents btn_add_carto As Button
    Friend WithEvents CB_add_bkg_image As CheckBox
    Friend WithEvents Panel81 As Panel
    Friend WithEvents PictureBox_torvatro As PictureBox

    ''' <summary>
    ''' A class-level Dim gives a Private field. lo_CODF and lo_ORLI stay Nothing until assigned, so
    ''' any member access before that raises a NullReferenceException.
    ''' </summary>
    Dim lo_CODF As CLMN
    Dim lo_ORLI As ORLI

    ''' <summary>
    ''' In a VB.NET Dim list, the As clause applies to every name before it, so both colour bar
    ''' fields on this line are of type une_colorbar.
    ''' </summary>
    Dim colorbar_PF_jalrotec_fill, colorbar_PF_jalrotec_isoline As une_colorbar
    Dim colorbar_EUL_jalrotec_fill, colorbar_EUL_jalrotec_isoline As une_colorbar

    Dim colorbar_PF_jalrotec_Screen As une_colorbar

    ''' <summary>
    ''' Declared without bounds, these arrays are Nothing rather than empty until ReDim or an
    ''' assignment, so reading Length or an element before then throws.
    ''' </summary>
    Dim FILE_DATA() As OpenDialogInfo
    Dim FILE_DEFOC() As OpenDialogInfo
    Dim FILE_CORR() As OpenDialogInfo
    Dim FILE_PARAM As OpenDialogInfo
    Dim FILE_COMPO As OpenDialogInfo

    'Composants de texture 
    ' ** Classique CLMN **
    'Boite de Que contient des Copies des Composants de CLMN
    'Boite de de Base de Rotation  Proche de Euler contient les Copies des composant de CLMN

    ' ** Nouveau  ODF **

    'Vecteur Contenant les figures de pole d'acquisition, deformées et corrigées

    'Vecteur Contenant les figures de pole tracée (Théoriques et reconstruites)
    'Vecteur Contenant les sections d'ODF

    Dim panaflag As Integer
    Dim La_Section_Marque As Integer
    ''' <summary>
    ''' Single fields default to 0, so the three rotation angles read as 0 until they are set.
    ''' </summary>
    Dim Rot_Phi1, Rot_Phi0, Rot_Phi2 As Single

    ''' <summary>
    ''' These path and file name strings start as Nothing until assigned.
    ''' </summary>
    Dim PREFIXE As String
    Dim FichPath_FDP_RAW As String
    Dim FichPath_FDP_COR As String
    Dim FichPath_FDP_REC As String
    Dim FichPath_EULER_S As String
    Dim FichPath_GRPAH_C As String
    Dim FichPath__REPORT As String
    Dim FichPath_____CSV As String
    Dim FichPath_CSV_BIS As String
    Dim FichPath_ODF_CSV As String
    Dim FichPath_ODF_GRD As String
    Dim FichPath_ODF_TAY As String
    Dim FichPath_CLM_CSV As String
    Dim FichPath_____ODF As String
    Dim FichPath____XIPF As String
    Dim FichPath____ORLI As String
    Dim FichPath_LANKCSV As String
    Dim FichPath_GRAPH_L As String
    Dim Nom_Fichier_Param As String
    Dim Nom_Fichier_Compo As String

    ''' <summary>
    ''' Both flags start False.
    ''' </summary>
    Dim flag_yield_surface As Boolean
    Dim flag_lankford As Boolean

    ''' <summary>
    ''' Like the file arrays, these Single arrays are Nothing until allocated or assigned.
    ''' </summary>
    Dim LANK_ALPHA() As Single
    Dim LANK_LANK() As Single
    Dim YIELD_STRESS_IN_STRAIN_DIR_X() As Single
    Dim YIELD_STRESS_IN_STRAIN_DIR_Y() As Single
    Dim YIELD_STRESS_IN_DEV_PLANE_X() As Single
    Dim YIELD_STRESS_IN_DEV_PLANE_Y() As Single
    Dim TAYLFACT() As Single
    Dim TAYLFACT_non_NORME() As Single
    Dim mvalue_user As Single
    ''' <summary>
    ''' Point and Size are structures, so newpoint and newsize start as (0,0) rather than Nothing,
    ''' and the integer fields leX, leY, leW and leH start at 0.
    ''' </summary>
    Dim newpoint As Point
    Dim leX, leY As Integer
    Dim newsize As Size
    Dim leW, leH As Integer


End Class
