Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting
Imports NationalInstruments.DAQmx
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Runtime.InteropServices
Imports HDF.PInvoke
Imports System.Security.Cryptography
Imports System.Data
Imports Accord.Math

Partial Public Class FDDM_EVPFFT
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form

    Dim PD2 As Integer = 2
    Dim nbindex As Integer = 0
    Dim nbmat As Integer = -1
    Dim i_iter As Integer = 0
    Dim nbcomp As Integer = 0
    Dim textfam As String = ""
    Dim flaginputtexture As Boolean = False
    ' flag to know if project is in input texture measurements or prediiiction
    Dim LesMatSymsvpsc(0) As DataTable

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are freed only on an explicit Dispose, not from the finalizer, and only
            ' if a container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form still releases its resources even when disposing
            ' the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
