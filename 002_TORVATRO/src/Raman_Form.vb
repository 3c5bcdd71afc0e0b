' Holds the state of the partial Raman_Form class and defines no methods: full and interval X/Y
' arrays, intensity bounds, select and draw index pairs, MAP objects, zoom count, coordinates,
' mouse position, a formatter and flags.
Imports TORVATRO.MeasurementTool
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Media.Media3D
Imports LiveCharts
Imports LiveCharts.Wpf
Imports System.Windows.Media
Imports TORVATRO.CurveFitter
Imports Microsoft.Office.Interop
Imports System.Windows.Forms

Partial Public Class Raman_Form

#Region "VARIABLES"
    ''' <summary>
    ''' Each line declares two Single arrays that share one type and access level.
    ''' </summary>
    Public curr_data_X_full, curr_data_Y_full As Single()
    Public interv_data_X, interv_data_Y As Single()
    Public list_som_int_interv As Single()
    Public btmp_clicked As Boolean
    Public intens_min, intens_max As Single
    Public Indice_Raman_Select_Inf, Indice_Raman_Select_Sup As Integer
    Public Indice_Raman_Draw_Inf, Indice_Raman_Draw_Sup As Integer

    ''' <summary>
    ''' Holds an array of MAP values, apart from the single MAP in map_raman_max_prof.
    ''' </summary>
    Private map_raman() As MAP
    Private map_raman_max_prof As MAP
    Private Point_map_profile As PointF
    Private nbzoomcount As Integer

    Private x1 As Integer
    Private x2 As Integer
    Private y1 As Integer
    Private y2 As Integer
    Public LongueurMesure As Single
    Public img_bkg_superimposed As System.Drawing.Image
    Public igraph As Boolean

    Private LocalMousePosition As System.Drawing.Point

    ''' <summary>
    ''' A public property holding a function that maps a Double to a String, which other code can
    ''' set or replace.
    ''' </summary>
    Public Property MyFormatter As Func(Of Double, String)

    Private Initialisation_pas_faite As Boolean

    Private Reset_Nud_Bkg_Threshold As Boolean

#End Region

End Class
