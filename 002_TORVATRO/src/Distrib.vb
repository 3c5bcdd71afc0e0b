' Declares the Distrib Windows Forms window as a designer-generated partial class, with its radio
' buttons, label, panel and class-level working fields, plus its constructor and disposal. Because
' the fields are class-level, every method of Distrib reads and writes the same values, so they
' keep state between calls.
Imports Accord.Imaging.Filters.ResizeNearestNeighbor
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord
Imports Accord.Video
Imports Accord.Statistics.Distributions.Univariate
Imports LiveCharts.Definitions.Series
Imports LiveCharts
Imports LiveCharts.Wpf
Imports LiveCharts.Helpers
Imports LiveCharts.SeriesAlgorithms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Distrib
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label6 As Label
    Friend WithEvents RB_Cumulative As RadioButton
    Friend WithEvents RB_Distribution As RadioButton
    Friend WithEvents Panel_cumulative As Panel

    Dim sline As String
    Dim X As Integer
    Dim i As Integer
    Dim va As Integer
    Dim Resu As String
    Dim Engt As String
    Dim rw As Integer
    Dim aig_trv As Integer


    Dim HistMin As Single
    Dim HistMax As Single
    Dim HistNbEcha As Integer
    Dim HistClas As Integer
    Dim HistAmpl As Single
    ''' <summary>
    ''' Declared without bounds, so these arrays stay Nothing until a ReDim sizes them; indexing
    ''' them first throws NullReferenceException.
    ''' </summary>
    Dim HistVal() As Single
    Dim HistValNb(,) As Single

    Dim HistValNbKDE(,) As Single
    Dim letotal() As Single
    Dim r As Integer
    Dim words As String()

    Dim retour_tache As String
    ''' <summary>
    ''' A single Process instance is created with each form and reused by every method of that form.
    ''' </summary>
    Dim Tache As New Process()
    Dim jaifini As Boolean
    Dim treetext As String

    Dim moyenne As Single
    Dim ecartype As Single
    Dim variance As Single
    Dim skewness As Single
    Dim kurtosis As Single

    Dim savnode As String
    Dim savtreetext As String

    Dim newpoint As New System.Drawing.Point
    Dim leX As Integer
    Dim leY As Integer
    Dim newsize As New System.Drawing.Size
    Dim leW As Integer
    Dim leH As Integer

    Dim flagsub As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if disposing the container throws.
        Try
            ' With disposing False only base disposal runs, and a Nothing container is skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
