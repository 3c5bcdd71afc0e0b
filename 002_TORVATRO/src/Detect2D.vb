' Declares the controls and shared state of a partial Windows Forms class, with no methods. The
' state covers five dead-pixel rectangle inputs, three flip options, menu and save buttons,
' two-dimensional intensity arrays, DT2 header values and integer selection coordinates. Every
' field starts at its type default (zero, False or Nothing) until it is assigned, so each array
' must be allocated before any element is read.
Imports Accord.Imaging.Filters
Imports Accord.Math
Imports NationalInstruments
Imports PureHDF
Imports PureHDF.VOL.Native

#Region "XRD_2D_Detector"

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Detect2D
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods in any part of this partial class attach to these controls
    ''' with Handles clauses; the three flip choices are X, Y and, further down, XY.
    ''' </summary>
    Friend WithEvents RdB_Flip_Y As RadioButton
    Friend WithEvents RdB_Flip_X As RadioButton
    Friend WithEvents Panel1 As Panel
    ''' <summary>
    ''' Dead-pixel groups are numbered 0 to 4, and each holds X and Y minimum and maximum
    ''' NumericUpDown bounds, a button and a label; NumericUpDown.Value is Decimal, so integer pixel
    ''' indices need an explicit conversion.
    ''' </summary>
    Friend WithEvents Lbl_DeadPix_4 As Label
    Friend WithEvents Btn_DeadPix_4 As Button
    Friend WithEvents NUD_DeadPix_Y_Min_4 As NumericUpDown
    Friend WithEvents NUD_DeadPix_X_Max_4 As NumericUpDown
    Friend WithEvents NUD_DeadPix_Y_Max_4 As NumericUpDown
    Friend WithEvents NUD_DeadPix_X_Min_4 As NumericUpDown
    Friend WithEvents Lbl_DeadPix_3 As Label
    Friend WithEvents Btn_DeadPix_3 As Button
    Friend WithEvents NUD_DeadPix_Y_Min_3 As NumericUpDown
    Friend WithEvents NUD_DeadPix_X_Max_3 As NumericUpDown
    Friend WithEvents NUD_DeadPix_Y_Max_3 As NumericUpDown
    Friend WithEvents NUD_DeadPix_X_Min_3 As NumericUpDown
    Friend WithEvents Lbl_DeadPix_2 As Label
    Friend WithEvents Btn_DeadPix_2 As Button
    Friend WithEvents NUD_DeadPix_Y_Min_2 As NumericUpDown
    Friend WithEvents NUD_DeadPix_X_Max_2 As NumericUpDown
    Friend WithEvents NUD_DeadPix_Y_Max_2 As NumericUpDown
    Friend WithEvents NUD_DeadPix_X_Min_2 As NumericUpDown
    Friend WithEvents Lbl_DeadPix_1 As Label
    Friend WithEvents Btn_DeadPix_1 As Button
    Friend WithEvents NUD_DeadPix_Y_Min_1 As NumericUpDown
    Friend WithEvents NUD_DeadPix_X_Max_1 As NumericUpDown
    Friend WithEvents NUD_DeadPix_Y_Max_1 As NumericUpDown
    Friend WithEvents NUD_DeadPix_X_Min_1 As NumericUpDown
    Friend WithEvents Label40 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Lbl_DeadPix_0 As Label
    Friend WithEvents Btn_DeadPix_0 As Button
    Friend WithEvents NUD_DeadPix_Y_Min_0 As NumericUpDown
    Friend WithEvents NUD_DeadPix_X_Max_0 As NumericUpDown
    Friend WithEvents NUD_DeadPix_Y_Max_0 As NumericUpDown
    Friend WithEvents NUD_DeadPix_X_Min_0 As NumericUpDown
    Friend WithEvents Label3 As Label
    Friend WithEvents Label33 As Label
    ''' <summary>
    ''' The enabling checkboxes are declared out of order (1 to 4, then 0), but each one still pairs
    ''' with the group of the same suffix.
    ''' </summary>
    Friend WithEvents CB_DeadPixel_1 As CheckBox
    Friend WithEvents CB_DeadPixel_2 As CheckBox
    Friend WithEvents CB_DeadPixel_3 As CheckBox
    Friend WithEvents CB_DeadPixel_4 As CheckBox
    Friend WithEvents Label34 As Label
    Friend WithEvents CB_DeadPixel_0 As CheckBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label42 As Label
    Friend WithEvents NUD_Dividing_Factor As NumericUpDown
    Friend WithEvents Label53 As Label
    Friend WithEvents FlowLayoutPanel10 As FlowLayoutPanel
    Friend WithEvents Btn_menu_Gonio As Button
    Friend WithEvents Btn_menu_Mater As Button
    Friend WithEvents Btn_menu_Image As Button
    Friend WithEvents Btn_menu_Plotting As Button
    Friend WithEvents Btn_menu_Correction As Button
    Friend WithEvents Btn_menu_Integ As Button
    Friend WithEvents Panel22 As Panel
    Friend WithEvents btn_Genere As Button
    Friend WithEvents Btn_Save_HDF5 As Button
    Friend WithEvents RdB_Flip_XY As RadioButton

    '**************************************************
    '    Declarations
    '**************************************************

    Private Const nbe_fig_max As Integer = 12
    ''' <summary>
    ''' These Const limits are fixed at compile time, so changing a capacity means editing the value
    ''' here and rebuilding.
    ''' </summary>
    Private Const nbe_case_max As Integer = 120
    Private Const nbe_cour_max As Integer = 90
    Private Const Nb_Donnees_lu_max As Integer = 4500

    ''' <summary>
    ''' This flag and the selection counter stay at False and zero until assigned, so a first
    ''' selection starts from that state.
    ''' </summary>
    Private premier_click As Boolean
    Private nbclick As Integer ' nombre de point selectionnés

    ''' <summary>
    ''' This is one set of integer corner coordinates, kept separate from x1..y2 below, so the two
    ''' sets must not be mixed up when editing.
    ''' </summary>
    Private ix1 As Integer
    Private iy1 As Integer
    Private ix2 As Integer
    Private iy2 As Integer

    Public binning_sauvegarde As Integer

    Public Theta As Single
    Public Theta_CCD As Single
    Public Theta_CCD_Prem As Single
    Public Current_Pattern As Integer
    ''' <summary>
    ''' Both names on this line are Integer, because a single As clause in VB applies to every
    ''' variable in the list.
    ''' </summary>
    Public nbpixX, nbpixY As Integer


    Private StartPoint As Point
    Private StartPointini As Point
    Private EndPoint As Point
    Private LocalMousePosition As Point

    Private x1 As Integer
    Private x2 As Integer
    Private y1 As Integer
    Private y2 As Integer
    Private imgShow As Bitmap

    Private nbimage As Integer
    Private imageFile2 As Bitmap
    Private myGraphics As Graphics
    Private nbfigu As Integer
    Private Nb_plan_hkl As Integer
    Private Masque_bord As Integer
    Private Output_Format As Integer
    Private nbphase As Integer

    ''' <summary>
    ''' This array is Nothing until it is ReDim'd, so it must be sized before any ListViewItem is
    ''' stored in it.
    ''' </summary>
    Public item() As ListViewItem

    Private divideBy As Double
    Private divideByH As Double
    Private divideByW As Double

    Private Type_fichier As String
    ''' <summary>
    ''' These two-dimensional Single arrays are Nothing until allocated, so code that reads them
    ''' must run after they are created.
    ''' </summary>
    Private lasomme(,) As Single
    Private Flood_Fill(,) As Single

    Private flagsomme As Boolean

    Private Extended_MES As Boolean
    '*******************************************
    '        Type  Neutron Carress
    '*******************************************

    Private Neutron_data() As Neutron_CARESS

    ''' <summary>
    ''' This counter and the block array are declared together with the Neutron_CARESS array above,
    ''' but the array stays Nothing until it is sized.
    ''' </summary>
    Private Compteur_data_Neutron As Integer
    Private les_blocs() As Neutron_Bloc

    Public Degre_Calibration As Integer

    '*******************************************
    '         Format DT2  TL7800_c
    '*******************************************

    Public DT2_Num_Manip As Integer
    ''' <summary>
    ''' Most DT2 header values are Single, while the tube settings kV and mA below are Integer and
    ''' would truncate any fractional value.
    ''' </summary>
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
    '*******************************************
    '       Format XRYMEXT/XRY_MES
    '*******************************************

    Public Const Intens_min_2D As Single = -100

    ''' <summary>
    ''' This field is Public, so other classes can read or overwrite the count directly.
    ''' </summary>
    Public XRY_Nbe_fig As Integer ' nbe de figures (pic de = Nbe_cliche) (=nbré de cliches/phase
    '*******************************************
    '***************************************************
    '  les tableaux image
    '***************************************************

    Public X_intensTOUT(,) As Single
    ''' <summary>
    ''' The range and data-block counts both default to zero until assigned.
    ''' </summary>
    Public Nb_Ranges As Integer
    Public Nb_Data_Blocs As Integer

    '*******************************************
    '       la total_ray en pixels
    '*******************************************
    Public Nb_Donnees_lu As Long
    ''' <summary>
    ''' These Single arrays are Public and start as Nothing, so callers must check that they have
    ''' been allocated before indexing them.
    ''' </summary>
    Public PRF_khi() As Single
    Public PRF_phi() As Single

    '           DIVERSES
    '***************************************************

    Private leX As Integer
    ''' <summary>
    ''' This is a third group of integers, holding a position and a size, that is separate from the
    ''' corner coordinate sets above.
    ''' </summary>
    Private leY As Integer
    Private leW As Integer
    Private leH As Integer
    Private numimage As Integer
    ''' <summary>
    ''' This path string is Nothing rather than empty until assigned, so string operations on it
    ''' need a Nothing check first.
    ''' </summary>
    Public currentpathimage As String
    Private currentnomcarte As String
    ''' <summary>
    ''' These error fields are integers that start at zero.
    ''' </summary>
    Private ErrCol As Integer
    Private ErrVal As Integer
    Private ErrPhase As Integer
    Private DataPhase As String
    ''' <summary>
    ''' The intensity bounds both start at zero, so a comparison against them before they are set
    ''' uses zero as the bound.
    ''' </summary>
    Private Intens_max As Single
    Private Intens_min As Single

End Class

#End Region
