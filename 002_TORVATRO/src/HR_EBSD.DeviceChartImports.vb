Imports lumenera
Imports LiveCharts
Imports LiveCharts.Wpf
Imports LiveCharts.WinForms
Imports System.Math
Imports System.Windows.Threading
Imports NationalInstruments.DAQmx
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Imaging.Filters
Imports Accord.Statistics.Filters
Imports PureHDF

Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form


End Class
