' Holds the state of the Rolling form: designer-managed controls, flags and inputs for a rolling
' test, computed result values, and National Instruments DAQmx objects and buffers for speed
' acquisition. Every field starts at its type default (Nothing, 0 or False). The tasks, reader,
' arrays and writer therefore need assigning before use.
Imports System.ComponentModel
Imports System.IO
Imports NationalInstruments.DAQmx

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Rolling
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TB_Speed_Lower_Acq As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents TB_Speed_Upper_Acq As TextBox
    Friend WithEvents PB_test_name As PictureBox
    Friend WithEvents Label28 As Label
    Friend WithEvents TB_testname As TextBox
    Friend WithEvents btn_browse As Button
    Friend WithEvents TB_file As TextBox
    ''' <summary>
    ''' WithEvents lets Tick handlers bind through Handles clauses. A Forms timer raises Tick on the
    ''' UI thread, so its handlers can update controls directly.
    ''' </summary>
    Friend WithEvents LoopTimer As System.Windows.Forms.Timer
    Friend WithEvents AcqTimer As System.Windows.Forms.Timer
    Friend WithEvents Label29 As Label
    Friend WithEvents Lbl_AcqDwn As Label
    Friend WithEvents LbllAcqUp As Label
    Friend WithEvents Label101 As Label
    Friend WithEvents Label100 As Label
    Friend WithEvents CB_Sense As ComboBox

    Private Panel_areas_Taille As ModulepublicDeclarations.Taille
    Private Panel_operations_Taille As ModulepublicDeclarations.Taille
    Private panel_subset_Taille As ModulepublicDeclarations.Taille


    Dim workingdir As String
    Dim outputfile As String
    Dim outputfile2 As String
    Dim outfull As String
    Dim outfull2 As String
    Dim Title As String
    Dim Speedupper As Single
    Dim speedlower As Single
    Dim Rotsense As Integer
    Dim Tole_length As Single
    Dim EntryThick As Single
    Dim ExitThick As Single
    ''' <summary>
    ''' A class-level Dim is Private, and each of these flags starts False until code sets it.
    ''' </summary>
    Dim flagtitle As Boolean
    Dim flagspeedup As Boolean
    Dim flagspeedlow As Boolean
    Dim flagentry As Boolean
    Dim flagexit As Boolean
    Dim flagspeedratio As Boolean
    Dim flagreduction As Boolean
    Dim flagtot As Boolean
    Dim flagtolelentgh As Boolean
    Dim flagrollN_expo As Boolean
    Dim flagtolelargeur As Boolean
    Dim flagfrot As Boolean
    Dim flagsigma0 As Boolean
    Dim flagrollradius As Boolean

    'Déclaration de variables
    'Inputs
    Dim dielongueur As Single
    Dim velup As Single
    Dim velow As Single
    Dim rolldiam As Single
    Dim rollrayon As Single
    Dim reduction As Single
    Dim speedratio As Single
    Dim switch As Boolean
    Dim switchcam As Boolean
    'Outputs
    Dim glissement As Single
    Dim VEnT As Single
    Dim VExT As Single
    Dim VEnB As Single
    Dim VExB As Single
    Dim Tempsessai As Single
    Dim N_expo As Single
    Dim hn As Single
    Dim thetan As Single
    Dim arhs As Single
    Dim mfrot As Single
    Dim angleattaque As Single
    Dim xneutre As Single
    Dim ForceLam As Single
    Dim CoupleLam As Single
    Dim puissanceLam As Single
    Dim sigma0 As Single
    Dim rayondef As Single
    Dim nuroll As Single
    Dim Eroll As Single
    Dim largeurbande As Single
    Dim EQVM As Single

    'Decalartions for speed acquisition
    Private VRotMax As Integer
    ''' <summary>
    ''' VoltMax and VoltMin are Integer while VoltUp, VoltDwn and Check are Decimal, so arithmetic
    ''' that mixes them widens to Decimal.
    ''' </summary>
    Private VoltMax As Integer
    Private VoltMin As Integer
    Private VoltUp As Decimal
    Private VoltDwn As Decimal
    Private dataColumn() As DataColumn
    ''' <summary>
    ''' There are two separate tasks but only one reader field, so that reader can be bound to just
    ''' one task's stream at a time.
    ''' </summary>
    Dim TaskAcqVoltUp As NationalInstruments.DAQmx.Task
    Dim TaskAcqVoltDown As NationalInstruments.DAQmx.Task
    Dim reader As AnalogMultiChannelReader
    ''' <summary>
    ''' These arrays are declared without bounds, so they stay Nothing until assigned, and indexing
    ''' them earlier throws NullReferenceException.
    ''' </summary>
    Dim dataUp() As Double
    Dim dataDown() As Double
    Private Check As Decimal

    'Declaration for Force
    Dim kompteur As Integer
    ''' <summary>
    ''' The writer lives across calls and keeps its file open until it is closed. Buffered text
    ''' reaches the file only on Flush or Close.
    ''' </summary>
    Private CTL As StreamWriter
    Dim leX As Integer
    Dim leY As Integer
    Dim leW As Integer
    Dim leH As Integer

End Class
