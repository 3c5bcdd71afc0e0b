' Declares one part of a Windows Forms form: the child controls it exposes with events, and the
' private state its handlers read and write. Because the controls are Friend WithEvents fields,
' code anywhere in the same assembly can reach them, and Handles clauses in the class can attach
' to their events. The plain Dim fields are private to the class but shared by every partial
' declaration of it, so a bitmap, coordinate or device handle set by one handler is still there
' for the next. None of the fields is initialised here, so each one holds its type's default
' (Nothing, 0 or False) until code assigns it.
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports TORVATRO.OPTI
Imports System.Windows.Forms.DataVisualization.Charting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Microscope_Optique
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a new control to one of these fields detaches any Handles-bound
    ''' handlers from the old instance and attaches them to the new one, so swapping a control at
    ''' run time keeps its event wiring.
    ''' </summary>
    Friend WithEvents ToolStripBtnRedo As ToolStripButton
    Friend WithEvents ToolStripButton_3D_EBSDmap As ToolStripButton
    Friend WithEvents ToolStrip_btnshowmax As ToolStripButton
    Friend WithEvents ToolStripSeparator12 As ToolStripSeparator
    Friend WithEvents ToolStripBT_Crop As ToolStripButton
    Friend WithEvents ToolStripBtn_Scale_Bar As ToolStripButton
    Friend WithEvents ToolStripButton_Edit_Trait As ToolStripButton
    Friend WithEvents RdB_Openning_Bottom_Hat As RadioButton
    Friend WithEvents Lbl_Info_Image As Label
    Friend WithEvents NUD_ToGrau_B As NumericUpDown
    Friend WithEvents NUD_ToGrau_G As NumericUpDown
    Friend WithEvents NUD_ToGrau_R As NumericUpDown
    Friend WithEvents RdB_Maths_GrayScale As RadioButton
    ''' <summary>
    ''' Unlike the other controls, this histogram comes from the Accord.Controls library rather than
    ''' System.Windows.Forms, so that assembly must be present at run time for the form to load.
    ''' </summary>
    Friend WithEvents Histogram1 As Accord.Controls.Histogram
    Friend WithEvents Btn_Binning_Apply As Button
    Friend WithEvents Panel_User As Panel
    Friend WithEvents TB_Company As TextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents TB_User_Name As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents TB_SampleName As TextBox
    Friend WithEvents RdB_Pre_Max As RadioButton
    Friend WithEvents RdB_Pre_Min As RadioButton
    Friend WithEvents RdB_Pre_Mean As RadioButton
    Friend WithEvents TrackBar_superimposed As TrackBar
    Friend WithEvents RdB_Pre_Med As RadioButton
    Friend WithEvents RdB_Objectif_X25 As RadioButton
    Friend WithEvents Btn_Analyse_Image_Planimetrie As Button
    Friend WithEvents Panel_Crop As Panel
    Friend WithEvents Btn_Crop As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents NUDY2 As NumericUpDown
    Friend WithEvents NUDX2 As NumericUpDown
    Friend WithEvents Label23 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents NUDY1 As NumericUpDown
    Friend WithEvents NUDX1 As NumericUpDown
    Friend WithEvents Label35 As Label
    Friend WithEvents Panel_Binning As Panel
    Friend WithEvents Label18 As Label
    Friend WithEvents ChKB_Intercepts_Snyder_135 As CheckBox
    Friend WithEvents ChKB_Intercepts_Snyder_Hori As CheckBox
    Friend WithEvents ChKB_Intercepts_Snyder_Verti As CheckBox
    Friend WithEvents ChKB_Intercepts_Snyder_45 As CheckBox
    Friend WithEvents RdB_Intercepts_Snyder_Graff As RadioButton
    Friend WithEvents RdB_Intercepts_Heyn_Abrams As RadioButton
    Friend WithEvents RdB_Intercepts_Heyn As RadioButton
    Friend WithEvents RdB_Intercepts_Hillard As RadioButton
    Friend WithEvents RdB_Intercepts_Abrams As RadioButton
    Friend WithEvents Label14 As Label
    Friend WithEvents DataGridView_PoleFig As DataGridView
    Friend WithEvents Label119 As Label
    Friend WithEvents Lbl_Intercepts_Nl As Label
    Friend WithEvents Lbl_intersecpts_Length As Label
    Friend WithEvents Lbl_Intercepts_Indice_G As Label
    Friend WithEvents Label66 As Label
    Friend WithEvents Chart_Histo As DataVisualization.Charting.Chart
    Friend WithEvents Label116 As Label
    Friend WithEvents Lbl_Planimetrie_Grain_Equi As Label
    Friend WithEvents Lbl_Planimetrie_Grain_Size As Label
    Friend WithEvents Lbl_Planimetrie_Selected_Surface As Label
    Friend WithEvents Lbl_Planimetrie_Nb_Grains As Label
    Friend WithEvents Lbl_Planimetrie_Selected_Area As Label
    Friend WithEvents Label101 As Label
    Friend WithEvents Label93 As Label
    Friend WithEvents Label86 As Label
    Friend WithEvents Label133 As Label
    Friend WithEvents Panel14 As Panel
    Friend WithEvents Label134 As Label
    Friend WithEvents Lbl_Surface_Average_Gr As Label
    Friend WithEvents Label114 As Label
    Friend WithEvents Lbl_Surface_Equi_Surf As Label
    Friend WithEvents Label118 As Label
    Friend WithEvents Lbl_Surface_Max_Gr As Label
    Friend WithEvents Label124 As Label
    Friend WithEvents Label125 As Label
    Friend WithEvents Lbl_Surface_ecart_type As Label
    Friend WithEvents Label127 As Label
    Friend WithEvents Label128 As Label
    Friend WithEvents Lbl_Surface_Min_Gr As Label
    Friend WithEvents Label130 As Label
    Friend WithEvents Lbl_Surface_Mean_Gr_Surf As Label
    Friend WithEvents Lbl_Surface_Nb_Grains As Label
    Friend WithEvents Label103 As Label
    Friend WithEvents Panel13 As Panel
    Friend WithEvents Label104 As Label
    Friend WithEvents Lbl_Planimetrie_Grain_Average As Label
    Friend WithEvents Label102 As Label
    Friend WithEvents Label115 As Label
    Friend WithEvents Lbl_Surface_Indice_G As Label
    Friend WithEvents Label126 As Label
    Friend WithEvents Lbl_Planimetrie_indice_G As Label
    Friend WithEvents ToolStripBtn_Grains As ToolStripButton
    Friend WithEvents Btn_Planimetry_Add_Report As Button
    Friend WithEvents Btn_Intercept_Add_Report As Button
    Friend WithEvents Label132 As Label
    Friend WithEvents Panel15 As Panel
    Friend WithEvents Label123 As Label
    Friend WithEvents NUD_Grid_LineSize As NumericUpDown
    Friend WithEvents Label131 As Label
    Friend WithEvents Btn_Grid_Color As Button
    Friend WithEvents Lbl_Intercepts_Grain_Diam As Label
    Friend WithEvents Btn_Planimetry_Export_Grain_List As Button
    Friend WithEvents Panel10 As Panel
    Friend WithEvents Label120 As Label
    Friend WithEvents NumericUpDown1 As NumericUpDown
    Friend WithEvents NUD_Instant_plot_FontSize As NumericUpDown
    Friend WithEvents Label121 As Label
    Friend WithEvents Label122 As Label
    Friend WithEvents Btn_Instant_plot_Color As Button
    Friend WithEvents NUD_Binarisation_Threshold_Sup As NumericUpDown
    Friend WithEvents Panel_Durete As Panel
    Friend WithEvents RdB_Knoop As RadioButton
    Friend WithEvents Btn_Detect_Durete As Button
    Friend WithEvents RdB_Vickers As RadioButton
    Friend WithEvents Btn_menu_Results As Button
    Friend WithEvents Btn_menu_Miscellaneous As Button
    Friend WithEvents Panel_cache As Panel
    Friend WithEvents Tab_Control_OPTI As TabControl
    Friend WithEvents TAB_Sample As TabPage
    Friend WithEvents TAB_Acqui As TabPage
    Friend WithEvents TAB_Treatment As TabPage
    Friend WithEvents TAB_Analyses As TabPage
    Friend WithEvents TAB_Results As TabPage
    Friend WithEvents TAB_Miscellaneous As TabPage
    Friend WithEvents Panel76 As Panel

    'Declaration des variables
    Dim videoDevices As Accord.Video.DirectShow.FilterInfoCollection
    ''' <summary>
    ''' This capture device from Accord's DirectShow wrapper is not declared WithEvents, so Handles
    ''' clauses cannot bind to its events and any handler has to be attached with AddHandler.
    ''' </summary>
    Dim videoDevice As Accord.Video.DirectShow.VideoCaptureDevice

    ''' <summary>
    ''' This Word document is a COM object reached through Office interop; holding this reference
    ''' keeps the underlying object alive until it is released.
    ''' </summary>
    Dim word_doc As Microsoft.Office.Interop.Word.Document

    Dim ratio_word As Single

    Dim fichier_pdf_report As String
    Dim ladate As String
    Dim fichier_csv_Export As String

    ''' <summary>
    ''' A Graphics wraps an unmanaged GDI+ handle and is only usable while the surface it was
    ''' created from still exists, so keeping one in a field ties it to that surface's lifetime.
    ''' </summary>
    Dim myGraphics As Graphics

    'Déclaration des matrices d'image, y compris l'image stockée qui ne doit pas bouger
    Dim image_origine As Bitmap
    ''' <summary>
    ''' Bitmap is a reference type, so assigning one of these fields to another shares the same
    ''' pixel data instead of copying it; an independent copy needs Clone or a new Bitmap.
    ''' </summary>
    Dim image_actuelle As Bitmap
    Dim Image_Stored As Bitmap

    ''' <summary>
    ''' Each Bitmap holds unmanaged GDI+ memory, so overwriting a field without calling Dispose
    ''' leaves the old image's memory in use until finalisation.
    ''' </summary>
    Dim image_super As Bitmap
    Dim image_video As Bitmap

    ''' <summary>
    ''' Array fields start as Nothing; indexing one before it is allocated throws a
    ''' NullReferenceException rather than returning zero.
    ''' </summary>
    Dim array_labels_grains As Integer()
    Dim Nb_Grains_Total As Long

    Dim Binning_X As Single
    Dim Binning_Y As Single

    Dim ratio As Single
    Dim ledecY As Integer

    Dim Expo_min As Integer
    Dim Expo_max As Integer
    Dim Expo_step As Integer
    Dim Expo_default As Integer

    ''' <summary>
    ''' Private here gives the same scope as the surrounding Dim fields, because Dim at class level
    ''' is already private.
    ''' </summary>
    Private dist As Single

    Dim Num_Fichier As Long
    Dim Nom_Fichier As String

    ''' <summary>
    ''' A DateTime field defaults to DateTime.MinValue, so a duration measured from temps_ini before
    ''' it is assigned comes out enormous rather than zero.
    ''' </summary>
    Dim temps As Long
    Dim minutes As Integer
    Dim secondes As Integer
    Dim temps_ini As System.DateTime

    Dim retour As Boolean
    ''' <summary>
    ''' All four coordinates default to 0, so reading them before assignment gives two coincident
    ''' points at the origin.
    ''' </summary>
    Dim x1 As Integer
    Dim x2 As Integer
    Dim y1 As Integer
    Dim y2 As Integer

    Dim x1_last As Integer
    Dim x2_last As Integer

    Dim y1_last As Integer
    Dim y2_last As Integer

    Dim LongueurMesure As Single
    Dim NbPiX_X As Integer
    Dim NbPix_Y As Integer
    Dim StepX As Single
    Dim StepY As Single
    ''' <summary>
    ''' These three are Double while the neighbouring measures are Single; arithmetic that mixes the
    ''' two widens to Double, and assigning the result back to a Single field narrows it again.
    ''' </summary>
    Dim divideBy As Double
    Dim divideByH As Double
    Dim divideByW As Double

    ''' <summary>
    ''' Defaults to False until code sets it.
    ''' </summary>
    Dim premier_click As Boolean

    Dim ix1 As Integer
    Dim iy1 As Integer
    Dim ix2 As Integer
    Dim iy2 As Integer

    'Déclaration d'un tableau temporaire
    Dim Array_Image As Single()

    ''' <summary>
    ''' Long is 64-bit, so this array uses twice the memory per element of an Integer array of the
    ''' same length.
    ''' </summary>
    Dim Germes As Long()
    Dim Flag_Bord As Single()
    Dim Taille_grain_reduit As Single()
    Dim Taille_grain_diametre As Single()

    Dim Hardness As Single
    Dim Diam_Bille As Single
    Dim Diam_Durete As Single
    Dim Intercep_Manuel As Boolean

    ''' <summary>
    ''' Like the other array fields, this array of OPTI.Opti_Microscope is Nothing until it is
    ''' allocated or assigned.
    ''' </summary>
    Dim liste_microscope As OPTI.Opti_Microscope()
    'Kernels of filters'


    Dim leX As Integer
    Dim leY As Integer
    Dim leW As Integer
    Dim leH As Integer


End Class
