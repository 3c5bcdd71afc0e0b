' Declares the instance state of a Windows Forms window: its controls, a DirectShow video source,
' a Word document handle, and the bitmaps, arrays and numeric values its image work reads and
' writes. Every field here lives per form instance, so any method of the class sees the same
' values, and each starts at its type's default until assigned.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class IMAGES_Analyses
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' As an IContainer, this can hold components so they are disposed together with the form; it
    ''' stays Nothing until assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind handlers to these controls, and assigning a new object
    ''' to one of these fields moves those handlers to that new object.
    ''' </summary>
    Friend WithEvents TrackBar_superimposed As TrackBar
    Friend WithEvents Lbl_Info_Image As Label
    Friend WithEvents btn_open As Button
    Friend WithEvents btn_save As Button
    Friend WithEvents SaveFileDialogMicroscope As SaveFileDialog
    Friend WithEvents OpenFileDialogMicroscope As OpenFileDialog
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Lbl_Panel_Image As Label
    Friend WithEvents ToolStriplocalvaluecurrentmap As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusEuler As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusMousePos As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusBS As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusBC As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusMAD As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusPhase As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusMapSize As ToolStripStatusLabel
    Friend WithEvents StatusStripDataFile As StatusStrip
    Friend WithEvents Btn_Update_Image As Button
    Friend WithEvents Btn_Add_to_List As Button
    Friend WithEvents Btn_Remove_Image As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents PictureBox10 As PictureBox

    ''' <summary>
    ''' A FilterInfoCollection lists DirectShow filters of one category, and a VideoCaptureDevice
    ''' reads frames from one source; both are Nothing until created.
    ''' </summary>
    Private videoDevices As Accord.Video.DirectShow.FilterInfoCollection
    Private videoDevice As Accord.Video.DirectShow.VideoCaptureDevice

    '###########################################"
    '                   Word
    Private word_doc As Microsoft.Office.Interop.Word.Document
    Private ratio_word As Single
    Private fichier_pdf_report As String
    Private ladate As String
    Private fichier_csv_Export As String

    '#####################################################
    '                       Variables Generales Objets

    Private myGraphics As Graphics
    ''' <summary>
    ''' The bitmaps start as Nothing, so reading Width, Height or pixels before assignment throws a
    ''' NullReferenceException.
    ''' </summary>
    Private image_origine As Bitmap
    Private image_actuelle As Bitmap
    Private Image_Stored As Bitmap
    Private image_super As Bitmap
    Private image_video As Bitmap
    ''' <summary>
    ''' The array stays Nothing until dimensioned, so its Length cannot be read before then.
    ''' </summary>
    Private array_labels_grains() As Int32
    Private Nb_Grains_Total As Int64
    ''' <summary>
    ''' These Single fields start at 0, and Single division by zero gives no exception: 10 / 0 gives
    ''' PositiveInfinity and 0 / 0 gives NaN.
    ''' </summary>
    Private Binning_X As Single
    Private Binning_Y As Single
    Private ratio As Single
    Private ledecY As Integer
    Private Expo_min As Integer
    Private Expo_max As Integer
    Private Expo_step As Integer
    Private Expo_default As Integer
    Private dist As Single
    Private Num_Fichier As Int64
    Private Nom_Fichier As String
    Private temps As Long
    Private minutes As Integer
    Private secondes As Integer
    ''' <summary>
    ''' DateTime defaults to DateTime.MinValue, so subtracting it from Now before it is set yields a
    ''' very large span.
    ''' </summary>
    Private temps_ini As DateTime
    Private retour As Boolean
#Region "Fonctions Zoom + et Zoom - et Resize"
    '#******************************************************************
    ''' <summary>
    ''' All eight coordinates default to 0, so before any assignment both the current and the last
    ''' rectangle have zero width and height.
    ''' </summary>
    Private x1 As Integer
    Private x2 As Integer
    Private y1 As Integer
    Private y2 As Integer
    Private x1_last As Integer
    Private x2_last As Integer
    Private y1_last As Integer
    Private y2_last As Integer
#End Region

    'Variables calculs et mesure
    Private LongueurMesure As Single
    Private NbPiX_X As Integer
    Private NbPix_Y As Integer
    Private StepX As Single
    Private StepY As Single
    ''' <summary>
    ''' These Doubles start at 0, so dividing by them before assignment gives Infinity or NaN rather
    ''' than an error.
    ''' </summary>
    Private divideBy As Double
    Private divideByH As Double
    Private divideByW As Double
    ''' <summary>
    ''' Starts as False.
    ''' </summary>
    Private premier_click As Boolean
    Private ix1 As Integer
    Private iy1 As Integer
    Private ix2 As Integer
    Private iy2 As Integer

    'Algo
    Private Array_Image() As Single
    Private Germes() As Int64
    Private Flag_Bord() As Single


    Private Taille_grain_reduit() As Single
    Private Taille_grain_diametre() As Single
    Private Hardness As Single
    Private Diam_Bille As Single
    Private Diam_Durete As Single
    Private Intercep_Manuel As Boolean

    ''' <summary>
    ''' This array of OPTI.Opti_Microscope stays Nothing until dimensioned.
    ''' </summary>
    Private liste_microscope() As OPTI.Opti_Microscope

    'Filtres 

    Private leX As Integer
    Private leY As Integer
    Private leW As Integer
    Private leH As Integer
End Class
