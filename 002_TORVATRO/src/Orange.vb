Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.ComponentModel
Imports System.Threading
Imports PureHDF.Filters
Imports PureHDF
Imports HDF.PInvoke
Imports HDF5DotNet
Imports System.Numerics
Imports Accord.Video.FFMPEG
Imports System.Text.RegularExpressions
Imports System.Net.Sockets

Imports System.Security
Imports NationalInstruments
Imports NationalInstruments.DAQmx
Imports System.Runtime.Remoting.Messaging
Imports Lumenera.USB
Imports Accord.Video.DirectShow
Imports Accord.Video
Imports Accord.Vision.Tracking


'imports pour le squelette du filte 
Imports Accord.Imaging.Filters
Imports System.Drawing.Imaging 'pour le passage d'une image u capture video a une picturebox 

Imports Microsoft.VisualBasic.Interaction

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Orange
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Video_Resize As System.Windows.Forms.Button
    Friend WithEvents Video_Zoom_Out As System.Windows.Forms.Button
    Friend WithEvents Video_Zoom_In As System.Windows.Forms.Button
    Friend WithEvents Panel_Video As System.Windows.Forms.Panel
    Friend WithEvents Btn_Take_Image_Slow As System.Windows.Forms.Button
    Friend WithEvents Btn_Take_Image_Middle As System.Windows.Forms.Button
    Friend WithEvents NUD_DMD_Binning As System.Windows.Forms.NumericUpDown
    Friend WithEvents btn_Mapping_Mode As System.Windows.Forms.Button
    Friend WithEvents btn_Mode_Imaging As System.Windows.Forms.Button
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents PictureBox_torvatro As System.Windows.Forms.PictureBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents Btn_DMD_Load_File As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog_Orange_DMD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents NUD_Image_Max As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents NUD_Image_Min As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Btn_Reset_min_max As System.Windows.Forms.Button
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents ChK_Mask_From_File As System.Windows.Forms.CheckBox
    Friend WithEvents NUD_PWM_Offset As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents NUD_PWM_Gain As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Btn_Take_Image_Very_Slow As System.Windows.Forms.Button

    Private videoDevices As FilterInfoCollection
    Private videoCapabilities() As VideoCapabilities
    ''' <summary>
    ''' Dim at class level declares a Private field, the same access as the Private lines above.
    ''' </summary>
    Dim videoDevice As VideoCaptureDevice
    Dim Nom_Fichier As String 'Nom_du_fichier Image

    Dim Panel_areas_Taille As Taille
    Dim Panel_operations_Taille As Taille
    Dim panel_subset_Taille As Taille

    'declaration des variables proces graphiques
    Dim myGraphics As System.Drawing.Graphics
    ''' <summary>
    ''' Graphics objects wrap a native drawing surface and are IDisposable; one obtained from a
    ''' control is valid only while that control exists.
    ''' </summary>
    Dim myGraphics_TKD As System.Drawing.Graphics
    Dim myGraphics_test As System.Drawing.Graphics
    Dim Binning_X As Single
    Dim Binning_Y As Single
    Dim ratio As Single
    Dim ledecY As Integer
    ''' <summary>
    ''' Starts at zero. Dividing a Single by zero raises no error: 5 / 0 gives Infinity and 0 / 0
    ''' gives NaN, so a zero left here spreads silently into every value derived from it.
    ''' </summary>
    Dim divideBy As Single
    Dim sav_center_X As Integer
    Dim sav_center_Y As Integer
    Dim Nb_Secteur_C As Integer
    'calcul des triangles formes par les differents secteurs radiaux
    Dim alphak() As Single
    ''' <summary>
    ''' Like alphak above, these arrays are Nothing until sized with ReDim; indexing or reading
    ''' .Length before that throws NullReferenceException. ReDim without Preserve clears values
    ''' already stored.
    ''' </summary>
    Dim Rayk() As Single
    Dim leXck() As Single
    Dim leYck() As Single
    Dim anglestartk() As Single
    Dim lerayk() As Single
    Dim lerayextk() As Single
    Dim lerayintk() As Single

    Dim hauteur As Integer
    Dim largeur As Integer
    'verification du format du dmd
    Dim dmd_hauteur As Integer
    Dim dmd_largeur As Integer
    ''' <summary>
    ''' In Visual Basic, / on two Integers returns a Double (1024 / 1280 = 0.8) while \ truncates
    ''' (1024 \ 1280 = 0); a ratio stored in these Single fields keeps its fraction only when
    ''' computed with /.
    ''' </summary>
    Dim ratio_dmd_camera_X As Single
    Dim ratio_dmd_camera_Y As Single
    ''' <summary>
    ''' Byte elements hold 0 to 255; assigning a larger Integer throws OverflowException unless
    ''' integer overflow checks are disabled. The array is Nothing until allocated with both bounds.
    ''' </summary>
    Dim DMDimage(,) As Byte
    'Declaration des variables pour le module de detection
    Dim arraylistview() As Boolean
    'Declaration des vasriables pour le DMD
    Dim m_bInitialized As Boolean
    ''' <summary>
    ''' As a Const it can be an attribute argument such as a DllImport library name, and its value
    ''' is compiled into every place that uses it, so a change needs those places rebuilt.
    ''' </summary>
    Public Const AlpDllFileName As String = "alpV42basic.dll" 'Name of the used Dll
    Dim m_AlpDeviceId As Integer
    Dim m_DmdType As ALP_basic_Import.AlpBasicDmdTypes
    Dim Mapping_X As Integer
    Dim Mapping_Y As Integer


    Dim SEM_Magnification() As Single
    Dim SEM_Field_of_view_H() As Single
    Dim SEM_Field_of_view_V() As Single
    Dim Nb_Magnification As Integer

    ''' <summary>
    ''' These String fields start as Nothing, not "". In Visual Basic s = "" is True for Nothing,
    ''' but s.Length or s.Trim() throws NullReferenceException on it.
    ''' </summary>
    Dim workingdir As String
    Dim outputfile As String
    Dim outputfile2 As String
    Dim outfull As String
    Dim outfull2 As String
    Dim Nom_Fichier_DMD As String
    ' ----------------------caméra----- declaration des variables 

    ''' <summary>
    ''' IntPtr fields start as IntPtr.Zero, which is what the handle reads before anything is
    ''' assigned to it.
    ''' </summary>
    Dim LUCAM_h_camera As System.IntPtr 'handle camera ouverte
    Dim LUCAM_h_fenetre As System.IntPtr

    Dim LUCAM_nombre_camera As Integer 'nombre de caméra vu par l'ordi
    Dim LUCAM_Retour As Boolean 'retour de la fonction lucam
    '----------------
    Dim LUCAM_Format_Lu As dll.LucamFrameFormat ' le format lu
    Dim LUCAM_Format_Modif As dll.LucamFrameFormat 'le format modifié 
    Dim LUCAM_Vitesse_Lue As Single 'la vitesse de la capture vidéo
    Dim LUCAM_Vitesse_Modif As Single
    Dim LUCAM_Nombre_Images As Integer
    Dim LUCAM_Ix As Integer
    Dim LUCAM_Temps_Attente As Integer
    Dim LUCAM_Nom_Fichier As String
    Dim LUCAM_Extension As String
    Dim LUCAM_Nom_Fichier_RAW As String
    Dim LUCAM_Streaming_en_cours As Boolean ' variable qui indique qu'on est dans une phase de streaming
    Dim LUCAM_N_File_bin As Integer ' nom de base des fichiers binaires (monocouleur)
    Dim LUCAM_Nb_Pixel_X As Integer
    Dim LUCAM_Nb_Pixel_Y As Integer
    ''' <summary>
    ''' A Long can hold products of the Integer pixel counts, but multiplying two Integers is done
    ''' in Integer and throws OverflowException past 2,147,483,647 (for example 50000 * 50000), so
    ''' one operand must be widened to Long before the product, not after.
    ''' </summary>
    Dim LUCAM_Taille_Image As Long
    Dim LUCAM_Nb_Pts As Integer
    ''' <summary>
    ''' Nothing until sized, like LUCAM_Y_pt and LUCAM_eps below; all three must be allocated before
    ''' any point is stored.
    ''' </summary>
    Dim LUCAM_X_pt() As Single
    Dim LUCAM_Y_pt() As Single
    Dim LUCAM_eps() As Single
    Dim LUCAM_Nb_Camera As Integer
    Dim LUCAM_Num_Camera As Integer
    Dim LUCAM_Echelle As Single
    Dim Lucam_le_frame_format As dll.LucamFrameFormat 'format de la capture vidéo
    ''' <summary>
    ''' A Bitmap holds unmanaged GDI+ memory; the previous bitmap must be disposed before this field
    ''' takes a new one, and not while a PictureBox still displays it.
    ''' </summary>
    Dim Lucam_Bitmap_Lu As System.Drawing.Bitmap
    'affichage sur la couleur.
    '------------------caméra------------------
    'ajouter poour le NI
    ' declaration des variables pour le NI
    Dim NI_Device_Present As Boolean
    ''' <summary>
    ''' A DAQmx Task reserves its physical channels while it runs, and another task on the same
    ''' channel fails with a resource error until this one is stopped or disposed. Task is
    ''' IDisposable, so the old task must be disposed before one of these fields takes a new one.
    ''' </summary>
    Dim myTask_X As NationalInstruments.DAQmx.Task
    Dim myTask_Y As NationalInstruments.DAQmx.Task
    Dim myTask_E As NationalInstruments.DAQmx.Task
    Dim myTask_PM As NationalInstruments.DAQmx.Task
    Dim myTask_PWM_Gain As NationalInstruments.DAQmx.Task
    Dim myTask_PWM_Offset As NationalInstruments.DAQmx.Task
    Dim runningTask As NationalInstruments.DAQmx.Task
    ''' <summary>
    ''' An AsyncCallback receives the IAsyncResult of a Begin call; the matching End call must be
    ''' made inside it to collect the samples and raise any acquisition error.
    ''' </summary>
    Dim inputCallback As System.AsyncCallback
    ''' <summary>
    ''' A channel writer or reader works on the stream of the task it was built from and is usable
    ''' only while that task exists; it has to be rebuilt whenever its task is recreated.
    ''' </summary>
    Dim writer_X As NationalInstruments.DAQmx.AnalogSingleChannelWriter
    Dim writer_Y As NationalInstruments.DAQmx.AnalogSingleChannelWriter
    Dim reader_PM As NationalInstruments.DAQmx.AnalogSingleChannelReader

    ''' <summary>
    ''' data_image and Data_Image_1D are separate arrays; filling one does not update the other.
    ''' </summary>
    Dim data_image(,) As Single 'variables pour acquisition
    Dim Data_Image_1D() As Single 'données sous forme 1D

    ''' <summary>
    ''' Converting these Double values into the Single image arrays keeps about 7 significant
    ''' digits, so 1.23456789 becomes about 1.234568.
    ''' </summary>
    Dim data_ligne() As Double

    ''' <summary>
    ''' Point and Size are structures, so setting newpoint.X only changes this copy; a control moves
    ''' or resizes only when the whole value is assigned back to its Location or Size.
    ''' </summary>
    Dim newpoint As System.Drawing.Point
    Dim leX As Integer
    Dim leY As Integer
    Dim newsize As System.Drawing.Size
    Dim leW As Integer
    Dim leH As Integer

End Class
