Imports NationalInstruments.DAQmx
Imports Accord.Math
Imports System.Threading
Imports Accord.MachineLearning
Imports Accord.Statistics
Imports Incite_Force_Sensor

Partial Public Class Rolling
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim minspeed As Single = 0
    Dim maxspeed As Single = 50000

    Dim dataTable As New DataTable
    Dim datatable2 As New DataTable


    ' Creation of Tasks for DAQmx for both axes.

    ''' <summary>
    ''' Bounds are inclusive in Visual Basic, so each array holds 5001 readings, indexes 0 to 5000.
    ''' </summary>
    Dim Force_Up(0 To 5000) As Double    ' First data set
    Dim Force_Do(0 To 5000) As Double

    Dim flagwrite As Boolean = False

    Dim newpoint As New Point
    Dim newsize As New Size
    Dim leresize As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when the designer has added no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
