Option Explicit On
Imports System.Threading.Thread
Imports NationalInstruments
Imports NationalInstruments.DAQmx
Imports System.Drawing
Imports System.Windows.Forms.DataVisualization.Charting
Imports LiveCharts
Imports LiveCharts.Wpf
Imports LiveCharts.Defaults

Imports TORVATRO.DataTreatment
Imports TORVATRO.Raman_Function

Partial Public Class Raman_Form
    Inherits System.Windows.Forms.Form

#Region "VAR"

    'Format of Label Y Chart
    Public Property MyFormatter As Func(Of Double, String)

#End Region

#Region "SUB"

#End Region


End Class
