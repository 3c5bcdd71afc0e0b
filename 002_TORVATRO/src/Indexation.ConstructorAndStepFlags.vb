' Holds the Indexation form's step, abort and resize flags, which all start False, and its
' lifecycle: the constructor builds the designer controls and Dispose releases them.
Imports TORVATRO.Indexation_Module
Imports TORVATRO.Main_Module
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms
Imports System.Math
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Net.NetworkInformation
Imports System.Data.SqlClient
Imports System.Management
Imports TORVATRO.General_Module
Imports System.Drawing.Bitmap
Imports PureHDF
Imports System.Data.OleDb


Partial Public Class Indexation
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form

    Private CHECK_STEP_DATA As Boolean = False
    Private CHECK_STEP_PHASEE As Boolean = False
    Private CHECK_STEP_FSD As Boolean = False
    Private CHECK_STEP_CALIBRATION As Boolean = False
    Private abort As Boolean = False
    Private leresize As Boolean = False

    ''' <summary>
    ''' InitializeComponent runs first so the designer controls exist before the form is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are freed only on an explicit Dispose (disposing True), not during
            ' finalization, and only if the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base Form cleanup still runs if freeing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
