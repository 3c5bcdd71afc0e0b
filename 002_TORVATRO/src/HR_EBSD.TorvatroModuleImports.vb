Imports TORVATRO.GlobalVariables
Imports TORVATRO.TransformationsCalculations
Imports System.Windows.Forms.DataVisualization.Charting
Imports TORVATRO.TesselationFunctions
Imports TORVATRO.DataBase_Functions
Imports System.Drawing.Design
Imports NationalInstruments.DAQmx
Imports TORVATRO.FilterIO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports TORVATRO.Graphic_Controls_and_Functions
Imports TORVATRO.CalibrationFunctions
Imports TORVATRO.Convert
Imports Accord.Statistics
Imports System.IO.Compression
Imports PureHDF
Imports System.Management
Imports TORVATRO.UnitConversion
Imports System.Reflection.Emit
Imports System.Security.Cryptography
Imports System.Windows.Controls.Primitives
Imports System.Windows.Markup




Partial Public Class HR_EBSD

    Inherits System.Windows.Forms.Form
End Class
