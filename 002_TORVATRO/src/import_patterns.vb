' Declares the state of a Windows Forms dialog that imports pattern maps. It holds the controls,
' the settings read from them, and the native entry points of an external data-import library.
' WithEvents control fields let handlers bind through Handles clauses. Plain fields keep the
' chosen file, map geometry, per-format binary layout and export choices between events. The
' native functions take no file handle, so the load and close calls bracket every query on the
' file the library has open, and buffer sizes go by reference.
Imports System.IO
Imports System.Runtime.InteropServices


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class import_patterns
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The controls and components are created here, so every WithEvents field is Nothing until
    ''' InitializeComponent returns.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form release its handle even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, and the managed container
            ' must not be touched then.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel_Constructor As Panel
    Friend WithEvents Btn_OXFORD As Button
    Friend WithEvents Btn_SELBEVEL As Button
    Friend WithEvents Btn_EDAX As Button
    Friend WithEvents Btn_BRUKER As Button
    Friend WithEvents CBox_FileType As ComboBox
    Friend WithEvents lbl_fmt As Label
    Friend WithEvents Btn_Neutron As Button
    Friend WithEvents btn_SEIFERT As Button
    Friend WithEvents OpenFileDialog_ImportPatterns As OpenFileDialog
    Friend WithEvents Lbl_Filename_Info As Label
    Friend WithEvents Panel_Common As Panel
    Friend WithEvents NUD_Map_NbPixY As NumericUpDown
    Friend WithEvents NUD_Map_NbPixX As NumericUpDown
    Friend WithEvents Label23 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents NUD_Map_Step As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents Btn_import_Pattern As Button
    Friend WithEvents Panel_Oxford_Opt As Panel
    Friend WithEvents CB_Calibration_File As CheckBox
    Friend WithEvents FlowPanel_ImportPatterns As FlowLayoutPanel
    Friend WithEvents RB_Config_TKDonaxis As RadioButton
    Friend WithEvents RB_Config_TKDoffaxis As RadioButton
    Friend WithEvents RB_Config_EBSD As RadioButton
    Friend WithEvents Btn_NTNU As Button
    Friend WithEvents CBox_Oxford_Filename_Format As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel_Options As Panel
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel_Info As Panel
    Friend WithEvents CB_Export_Tiff As CheckBox
    Friend WithEvents CB_Export_Raw As CheckBox
    Friend WithEvents Panel_Selbevel_Opt As Panel
    Friend WithEvents CBox_SELBEVEL_Filename_Format As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents RB_SELBEVEL_Kiku_BigEndian As RadioButton
    Friend WithEvents RB_SELBEVEL_Kiku_LittleEndian As RadioButton
    Friend WithEvents CBox_SELBEVEL_Kiku_NbBits As ComboBox
    Friend WithEvents NUD_SELBEVEL_Kiku_H As NumericUpDown
    Friend WithEvents Label5 As Label
    Friend WithEvents NUD_SELBEVEL_Kiku_W As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents CB_Kiku_File As CheckBox

#Region "variable"

    Dim EventsOn As Boolean = False 'flag to enable/disable the events in this subVI

    Dim SelectedFile_Info As OpenDialogInfo
    Dim KIKU_fullpath As String
    Dim CALI_fullpath As String

    Dim ConstructorCode As String 'TKD/EBSD
    Dim SEM_Config As String
    Dim FileType As String
    Dim Allowed_Extension As String

    Dim Map_NbPixX As Integer
    Dim Map_NbPixY As Integer
    Dim Map_Step As Single

    Dim SELBEVEL_Kiku_W As Integer
    Dim SELBEVEL_Kiku_H As Integer
    Dim SELBEVEL_Kiku_PixOct As Integer
    Dim SELBEVEL_IsLittleEndian As Boolean

    Dim SELBEVEL_Filename_Format As String

    Dim Oxford_Filename_Format As String

    ''' <summary>
    ''' Read once when the form is constructed, so a later change to GV_EBSD.HREBSD_Version does not
    ''' reach an open dialog.
    ''' </summary>
    Dim CurrentVersion As Single = GV_EBSD.HREBSD_Version 'version of the MTEX file format consistent with the current soft release

    ''' <summary>
    ''' Starts at -1, a value no real pixel size can take, so a negative value can mark that none
    ''' has been set yet.
    ''' </summary>
    Dim PixelSize As Single = -1 'pixel size in micron
    Dim Oxford_LensFieldOfView As Single 'lens field with of view in microns

    ''' <summary>
    ''' These four flags are copies of the dialog's checkbox states kept as plain fields for later
    ''' use.
    ''' </summary>
    Dim Cali_File As Boolean
    Dim Kiku_File As Boolean
    Dim Export_Raw As Boolean
    Dim Export_Tiff As Boolean

#End Region

#Region "BRUKER DLL CALL & Structure"

    ''' <summary>
    ''' The path goes in as a Byte array, so the caller must encode it beforehand; CharSet applies
    ''' only to string parameters. Each entry point returns an Int32 status.
    ''' </summary>
    <DllImport("Bruker.API.DataImport64.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function EBSDLoadFile(ByVal FileName As Byte()) As Int32
    End Function

    <DllImport("Bruker.API.DataImport64.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function EBSDCloseFile() As Int32
    End Function

    ''' <summary>
    ''' The caller allocates unmanaged memory and passes its pointer and size. BufferSize is ByRef,
    ''' so the library can write back a size.
    ''' </summary>
    <DllImport("Bruker.API.DataImport64.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function EBSDGetSEMImage(ByVal Buffer As IntPtr, ByRef BufferSize As Int32) As Int32
    End Function

    ''' <summary>
    ''' Width and Height come back through ByRef parameters, not the return value, which stays free
    ''' for the status code.
    ''' </summary>
    <DllImport("Bruker.API.DataImport64.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function EBSDGetMapSize(ByRef Width As Int32, ByRef Height As Int32) As Int32
    End Function

    ''' <summary>
    ''' Returns one pattern at map position x, y into the caller's buffer, along with three Double
    ''' values written through ByRef.
    ''' </summary>
    <DllImport("Bruker.API.DataImport64.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function EBSDGetPatternFromPosition(ByVal x As Integer, ByVal y As Integer, ByVal Buffer As IntPtr, ByRef Buffersize As Int32, ByRef PCX As Double, ByRef PCY As Double, ByRef PCL As Double) As Int32
    End Function

    ''' <summary>
    ''' LPStruct passes the MapInfo instance as a pointer, while buffersize goes by value and should
    ''' match the structure's marshaled size.
    ''' </summary>
    <DllImport("Bruker.API.DataImport64.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function EBSDGetMapInfoData(<MarshalAs(UnmanagedType.LPStruct)> buffer As MapInfo, buffersize As Int32) As Int32
    End Function

    <DllImport("Bruker.API.DataImport64.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Shared Function EBSDGetMapMask(ByVal Buffer As IntPtr, ByRef BufferSize As Int32) As Int32
    End Function

#End Region

#Region "Parameters"

    ''' <summary>
    ''' A location stored both as a Point and as separate X and Y integers. The Point starts at the
    ''' origin.
    ''' </summary>
    Dim newpoint As System.Drawing.Point = New System.Drawing.Point()
    Dim leX As Integer
    Dim leY As Integer

    ''' <summary>
    ''' Same pattern for a size, starting at zero width and height. The leresize flag defaults to
    ''' False.
    ''' </summary>
    Dim newsize As System.Drawing.Size = New System.Drawing.Size()
    Dim leW As Integer
    Dim leH As Integer

    Dim leresize As Boolean

#End Region

End Class
