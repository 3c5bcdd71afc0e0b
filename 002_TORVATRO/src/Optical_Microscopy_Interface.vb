' Holds the designer-managed part of a Windows Forms class: the dispose override, a few designer
' controls, and form-level state for camera capture, video writing, two-point measurement and an
' image list. The constructor only calls InitializeComponent, so the controls are built before any
' other code in the form can touch them.
Imports PureHDF
Imports PureHDF.VOL.Native
Imports System.ComponentModel
Imports Accord.Math.Geometry


Imports System.Environment
Imports System.Data.OleDb
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Bitmap
Imports System.Math
Imports System.Runtime.InteropServices
Imports System.Runtime.Remoting.Messaging

Imports System.Diagnostics

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Optical_Microscopy_Interface
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is disposed only when disposing is True and it exists; the Finally
            ' block runs base disposal even if that call throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lbl_record As System.Windows.Forms.Label
    Friend WithEvents NUD_video_FPS As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents AddAllImagesToPowerpointToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_save_ppt As System.Windows.Forms.Button

    ''' <summary>
    ''' The video writer is only declared here, so it stays Nothing until something assigns it.
    ''' </summary>
    Dim lewriter As Accord.Video.FFMPEG.VideoFileWriter

#Region "Param previous Form"


    Dim videoDevices As Accord.Video.DirectShow.FilterInfoCollection
    Dim videoDevice As Accord.Video.DirectShow.VideoCaptureDevice
    Dim image_origine As Bitmap
    Dim Expo_min As Integer
    Dim Expo_max As Integer
    Dim Expo_step As Integer
    Dim Expo_default As Integer

    ''' <summary>
    ''' The form starts with the camera flagged as not running.
    ''' </summary>
    Dim Camera_Running As Boolean = False
    Dim retour As Boolean
    Dim x1 As Integer
    Dim x2 As Integer
    Dim y1 As Integer
    Dim y2 As Integer
    Dim x1_last As Integer
    Dim x2_last As Integer
    Dim y1_last As Integer
    Dim y2_last As Integer
    Dim nbclick As Integer = 0
    Dim LongueurMesure As Single
    Dim ix1 As Integer
    Dim iy1 As Integer
    Dim ix2 As Integer
    Dim iy2 As Integer
    Dim liste_microscope() As OPTI.Opti_Microscope

#End Region


    Public les_images() As Une_Image
    ''' <summary>
    ''' The count starts at -1, one below the first valid index 0, while no image is stored.
    ''' </summary>
    Dim nb_images As Integer = -1

    ''' <summary>
    ''' This starts at 0 because it is an Integer with no initializer.
    ''' </summary>
    Public num_current_image As Integer

    Dim color_legende As System.Drawing.Color = Color.GhostWhite
    Dim lo_OPTI As OPTI
    Dim graph_legende As System.Drawing.Graphics
    Dim nbzoomcount As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
