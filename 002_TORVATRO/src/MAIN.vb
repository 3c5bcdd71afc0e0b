' Declares the shared state of the main WinForms window: settings-file reader and writer, mouse
' and rectangle coordinates, window-size and hover bookkeeping, and the constants and setupapi.dll
' imports used to watch for and list hardware devices. The device imports follow a fixed order:
' open a device-information set, enumerate it by index, read each entry's instance ID, then
' destroy the set so its handle is not leaked.
Imports System.IO
Imports System.Management
Imports System.Speech.Synthesis
Imports System.Net
Imports System.Net.Mail
Imports System.Runtime.InteropServices
Imports System.Text
Imports NationalInstruments.DAQmx
Imports System.Threading
Imports System.Math
Imports Accord
Imports Accord.Video
Imports Accord.Video.FFMPEG
Imports PureHDF
Imports PureHDF.Filters
Imports WpfControlLibrary3D
Imports LiveCharts
Imports LiveCharts.Wpf
Imports System.Windows
Imports System.Runtime.CompilerServices
Imports lumenera
Imports Accord.Imaging
Imports Accord.Statistics.Moving
Imports System.IO.Compression
Imports Accord.Video.DirectShow

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class MAIN
    Inherits System.Windows.Forms.Form

    Public flagXRAYimport As String
    Public flagtest As Boolean
    Public iniwriter As StreamWriter
    Public inireader As StreamReader
    Private le_point_pick As System.Drawing.PointF
    Private lescreen As System.Windows.Forms.Screen
    Public LongueurMesure As Single
    Public igraph As Boolean
    ''' <summary>
    ''' Fields declared with Dim in a class are Private, so x1 to y2 and the points below are
    ''' visible only inside MAIN and its other partial parts.
    ''' </summary>
    Dim x1 As Integer
    Dim x2 As Integer
    Dim y1 As Integer
    Dim y2 As Integer
    Dim LocalMousePosition As System.Drawing.Point

    Dim StartPoint, StartPointini As System.Drawing.Point
    Dim EndPoint As System.Drawing.Point
    Private timeme As Integer
    Private Prof_Initialisation As Boolean
    Private Panel_main_size As System.Drawing.Size
    Private IniCaption As String
    Private Const Plus As Integer = 0
    ''' <summary>
    ''' This is the Win32 code GetLastError reports when SetupDiEnumDeviceInfo is asked for an index
    ''' past the last device, which is how enumeration knows to stop rather than fail.
    ''' </summary>
    Private Const ERROR_NO_MORE_ITEMS As Int32 = 259
    Private flaghover As Boolean
    Private leX As Integer
    Private leY As Integer
    Private leW As Integer
    Private leH As Integer
    ''' <summary>
    ''' WM_DEVICECHANGE carries the event kind in wParam; arrival (&amp;H8000) and remove-complete
    ''' (&amp;H8004) are the two kinds named here.
    ''' </summary>
    Private Const WM_DEVICECHANGE As Integer = &H219
    Private Const DBT_DEVICEARRIVAL As Integer = &H8000
    Private Const DBT_DEVICEREMOVECOMPLETE As Integer = &H8004
    ''' <summary>
    ''' With DIGCF_ALLCLASSES set, SetupDiGetClassDevs ignores the class GUID, and DIGCF_PRESENT
    ''' keeps only devices currently attached.
    ''' </summary>
    Private Const DIGCF_PRESENT As UInt32 = &H2
    Private Const DIGCF_ALLCLASSES As UInt32 = &H4
    ''' <summary>
    ''' Both IDs are held as text, not numbers, so they can be compared directly against the
    ''' characters of a device instance ID.
    ''' </summary>
    Private Const MyVendorId As String = "1234"
    Private Const MyProductId As String = "ABCD"

    Private components As System.ComponentModel.IContainer
    Friend WithEvents PictureBox28 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox29 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox30 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox31 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox36 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox37 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox38 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox39 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox32 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox33 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox34 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox35 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btn_Movie As System.Windows.Forms.Button
    Friend WithEvents btn_unfold_h5 As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog_MAIN As System.Windows.Forms.SaveFileDialog
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents btn_tensile_test As System.Windows.Forms.Button
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents btn_two_beams As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents lbl_Acti_Mod_EBSD_ADVANCED As System.Windows.Forms.Label

    ''' <summary>
    ''' Returns a device-information-set handle, or INVALID_HANDLE_VALUE (-1) on failure, with the
    ''' reason available through SetLastError.
    ''' </summary>
    <
        DllImport("setupapi.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function SetupDiGetClassDevs(ByRef ClassGuid As Guid, ByVal Enumerator As String, ByVal hwndParent As IntPtr, ByVal Flags As UInt32) As IntPtr
    End Function


    ''' <summary>
    ''' The SP_DEVINFO_DATA passed in must have its size field set before the call, and it is filled
    ''' for the device at MemberIndex.
    ''' </summary>
    <DllImport("setupapi.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function SetupDiEnumDeviceInfo(ByVal DeviceInfoSet As IntPtr, ByVal MemberIndex As UInt32, ByRef DeviceInfoData As SP_DEVINFO_DATA) As Boolean
    End Function

    ''' <summary>
    ''' CharSet.Auto selects the Unicode entry point on current Windows; if the StringBuilder
    ''' capacity is too small the call fails and RequiredSize gives the needed length.
    ''' </summary>
    <DllImport("setupapi.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function SetupDiGetDeviceInstanceId(ByVal DeviceInfoSet As IntPtr, ByRef DeviceInfoData As SP_DEVINFO_DATA, ByVal DeviceInstanceId As StringBuilder, ByVal DeviceInstanceIdSize As Int32, ByRef RequiredSize As Int32) As Boolean
    End Function

    ''' <summary>
    ''' Takes no strings, so no CharSet is needed; it must be called once per successful
    ''' SetupDiGetClassDevs handle.
    ''' </summary>
    <Runtime.InteropServices.DllImport("setupapi.dll", SetLastError:=True)>
    Private Shared Function SetupDiDestroyDeviceInfoList(ByVal DeviceInfoSet As IntPtr) As Boolean
    End Function
End Class
