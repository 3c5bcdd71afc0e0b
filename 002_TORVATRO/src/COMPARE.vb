' Holds the state of a form that keeps two parallel data sets, with each field in a 1 and a 2
' variant, plus export check boxes and saved panel sizes. The constructor only builds the designer
' controls, and Dispose frees the component container before disposing the base form.
Imports System.Net.Mime.MediaTypeNames
Imports System.Windows.Forms.DataVisualization.Charting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class COMPARE
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes MyBase.Dispose run even if disposing the components throws.
        Try
            ' The container is freed only on explicit disposal and only when the designer created
            ' one; the finalizer path skips managed objects.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CB_Export_D_ODF_Abs As CheckBox
    Friend WithEvents CB_Export_D_ODF_2 As CheckBox
    Friend WithEvents CB_Export_D_ODF As CheckBox
    Friend WithEvents Label_Export_TXT As Label
    Friend WithEvents ToolTip_Compare As ToolTip
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel

    'Taille des panels
    Dim Panel_Options_Taille As Taille
    Dim Panel_Textures_Options_Taille As Taille
    Dim Panel_Results_Taille As Taille
    Dim Panel_Export_TXT_Taille As Taille
    '***************************************************
    Dim btndata As Integer
    ''' <summary>
    ''' These three-dimensional arrays are declared without bounds, so they stay Nothing until a
    ''' ReDim sizes them.
    ''' </summary>
    Dim CI1(,,) As Single
    Dim CR1(,,) As Single
    Dim CI2(,,) As Single
    Dim CR2(,,) As Single
    Dim CFGT1(,,) As Single
    Dim CFGT2(,,) As Single
    Dim Cvfpmax1 As Single
    Dim Cvfpmax2 As Single
    Dim texind1 As Single
    Dim texind2 As Single
    Dim texsym1 As String
    Dim texsym2 As String
    Dim tex1EVEN As String
    Dim tex1ODD As String
    Dim tex2EVEN As String
    Dim tex2ODD As String
    '***************************************************
    Dim flagcompute As Boolean
    '***************************************************
    Public DirName_TORVATRO_compare As String
    Dim datafilefull_TORVATRO_compare As String
    Dim FileExtension_TORVATRO_compare As String
    Dim FileSansExt_compare As String
    ''' <summary>
    ''' A comma list with one As clause gives every name that type, so both variables are CLMN.
    ''' </summary>
    Dim lo_odf_compare_1, lo_odf_compare_2 As CLMN
    Dim lo_ODF_Sections_compare_1, lo_ODF_Sections_compare_2 As Euler_Section
    Dim lecode_type_data_1 As String = "", lecode_type_data_2 As String = ""
    Dim EBSD_1, EBSD_2 As EBSD
    Dim orli_1, orli_2 As ORLI
    Dim EBSD3D_1, EBSD3D_2 As E_3D
    '****************************************************
    Dim newpoint As New Point
    Dim leX, leY As Integer
    Dim newsize As New Size
    Dim leW, leH As Integer
    Dim leresize As Boolean

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until InitializeComponent runs, so it must come
    ''' first.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
