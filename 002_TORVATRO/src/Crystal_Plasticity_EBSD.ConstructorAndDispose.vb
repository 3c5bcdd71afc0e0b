' Sets up the form: field initializers run when it is created, the constructor builds its
' controls, and Dispose frees the component container before the base form's cleanup.
Imports System.Windows
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Windows.Media
Imports System.IO.StringReader
Imports System.Data.OleDb
Imports System.Math
Imports System.Data

Imports System.Windows.Media.Media3D
Imports WpfControlLibrary3D
Imports TORVATRO.Selection_Data
Imports System.Data.SqlTypes
Imports System.ComponentModel
Imports HDF5DotNet
Imports TORVATRO.Import_ANGFile
Imports TORVATRO.PureHDFATEX
Imports TORVATRO.Import_CRSTFile
Imports Accord.MachineLearning

Partial Public Class Crystal_Plasticity_EBSD
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public flag_Energy As Boolean = False
    ''' <summary>
    ''' One slot per pixel, sized when the form is created; an nbpix of zero gives an empty array.
    ''' </summary>
    Public loc_indice_pix(lo_EBSD.nbpix - 1) As Integer
    Public les_param_SC As New Param_VPSC

    Private nbcomp As Integer = 0
    Private textfam As String = ""
    Private flaginputtexture As Boolean = False

    Private LesMatSymsvpsc(0) As DataTable
    Private flagvelgrad As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ' Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base cleanup run even if disposing the components throws.
        Try
            ' Frees components only on an explicit Dispose, not on finalization, and only if the
            ' container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
