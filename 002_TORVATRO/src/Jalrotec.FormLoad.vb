' Prepares the form when it loads: runs Initialisation, makes executebutton respond to Enter, and
' starts two hidden shells whose input, output and error streams are redirected so commands can be
' written in and lines read back asynchronously. Each shell reports its start time through its own
' append method. The parameters and the component list are then read from files under mypath, each
' in its own Try so that a bad file shows a dialog without stopping the load. CB_lankford finally
' decides whether CB_ODF_discr_file is forced on.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Drawing.Imaging
Imports System.Security.Permissions
Imports FastImagingDotNet
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports TORVATRO.CMOS_Pixelink
Imports System.Data.SqlClient
Imports NationalInstruments
Imports NationalInstruments.DAQmx
Imports System.Windows.Forms.DataVisualization.Charting
'pour excuter des commande cmd 
Imports System.Diagnostics.Process
'pour la camera Pixelink
Imports PixeLINKWrapper
Imports som
Imports mscorlib
Imports System.Numerics
Imports System.Drawing.Bitmap
Imports LiveCharts
Imports LiveCharts.Wpf
Imports Accord.Statistics.distributions.multivariate
Imports Accord
Imports Accord.IO
Imports Accord.Math
Imports Accord.Math.Decompositions
Imports accord_image_processing
Imports Accord.Statistics
Imports Accord.Statistics.Analysis
Imports Accord.MachineLearning.Clustering
Imports DWORD = System.UInt32
'pour utiliser le programme scan: 
Imports System.Net.Sockets
Imports lumenera.api
Imports System.Security.AccessControl
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class Jalrotec
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses subscribe to this process's events; two separate shells keep
    ''' two command streams independent.
    ''' </summary>
    Private WithEvents MyProcess As Process
    Private WithEvents MyProcess2 As Process

    Private Sub Jalrotec_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Initialisation()

        Me.AcceptButton = executebutton

        'initialisation de la proccess

        Me.MyProcess = New Process

        ' Start the cmd process
        With Me.MyProcess.StartInfo
            ' Where there is no CMD.EXE (Mono on Linux), the system shell stands in.
            .FileName = If(Environment.OSVersion.Platform = PlatformID.Unix, "sh", "CMD.EXE")
            ' Stream redirection only works with UseShellExecute off, so this must stay False.
            .UseShellExecute = False
            .CreateNoWindow = True

            .RedirectStandardInput = True
            .RedirectStandardOutput = True
            .RedirectStandardError = True

        End With
        Me.MyProcess.Start()
        ' The asynchronous reads may only begin after Start and only on redirected streams;
        ' otherwise an InvalidOperationException is thrown.
        Me.MyProcess.BeginErrorReadLine()
        Me.MyProcess.BeginOutputReadLine()

        ' Let's us know that the process has started
        AppendOutputText("Process Started at: " & Me.MyProcess.StartTime.ToString)


        Me.AcceptButton = executebutton

        'initialisation de la proccess

        Me.MyProcess2 = New Process

        ' Start the cmd process
        With Me.MyProcess2.StartInfo
            ' Where there is no CMD.EXE (Mono on Linux), the system shell stands in.
            .FileName = If(Environment.OSVersion.Platform = PlatformID.Unix, "sh", "CMD.EXE")
            .UseShellExecute = False
            .CreateNoWindow = True

            .RedirectStandardInput = True
            .RedirectStandardOutput = True
            .RedirectStandardError = True

        End With
        Me.MyProcess2.Start()
        Me.MyProcess2.BeginErrorReadLine()
        Me.MyProcess2.BeginOutputReadLine()

        ' Let's us know that the process has started
        AppendOutputText2("Process Started at: " & Me.MyProcess2.StartTime.ToString)

        Try
            ' mypath has no trailing separator, so the backslash is added here.
            read_profile(mypath + "\parametres.jalrotec")
        Catch ex As Exception
            ' Load continues after this dialog closes, whichever button is pressed.
            Dim myMessageBox1 = New MessageBox("Problem during the reading of parametres.jalrotec file, please check it. The default paremeters will be applied", False, False, "echec")
            Dim res1_save_before_exit As DialogResult = myMessageBox1.ShowDialog()
            If res1_save_before_exit = System.Windows.Forms.DialogResult.Yes Then
            End If
            If res1_save_before_exit = System.Windows.Forms.DialogResult.No Then
            End If

        End Try

        Try
            read_component_file(mypath + "\components.dat")
            ' This runs only if read_component_file did not throw, since both share one Try.
            rempli_list_components()

        Catch ex As Exception
            Dim myMessageBox2 = New MessageBox("Problem during the reading of components.dat file, please check it. No components will be loaded", False, False, "echec")
            Dim res2_save_before_exit As DialogResult = myMessageBox2.ShowDialog()
            If res2_save_before_exit = System.Windows.Forms.DialogResult.Yes Then
            End If
            If res2_save_before_exit = System.Windows.Forms.DialogResult.No Then
            End If

        End Try

        ' When CB_lankford is checked, CB_ODF_discr_file is checked and locked. When it is not,
        ' the box is unlocked but keeps its current checked state.
        If CB_lankford.Checked = True Then

            CB_ODF_discr_file.Checked = True
            CB_ODF_discr_file.Enabled = False
        Else
            CB_ODF_discr_file.Enabled = True

        End If


    End Sub

End Class
