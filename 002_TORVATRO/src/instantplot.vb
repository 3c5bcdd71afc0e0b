' Declares the designer-managed part of the instantplot form: the Dispose override that releases
' the component container, the WithEvents fields for the chart, option checkboxes, radio buttons,
' buttons and export menu items, and a few fields for text, position and size; the constructor
' wires them up through InitializeComponent.
Imports LiveCharts
Imports LiveCharts.Definitions.Series
Imports Microsoft.VisualBasic.ApplicationServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class instantplot
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base Dispose run even if releasing the components throws.
        Try
            ' Components are released only on an explicit Dispose; when disposing is False they
            ' are skipped, and the field may be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class attach event handlers to these
    ''' controls.
    ''' </summary>
    Friend WithEvents btn_small_help As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents CartesianChart_instantplot As LiveCharts.WinForms.CartesianChart
    Friend WithEvents CB_same_axis As CheckBox
    Friend WithEvents btn_refresh_list As Button
    Friend WithEvents SaveValuesInTextFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lbl_export_help As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Label12 As Label
    Friend WithEvents RB_instantplot_abcis_length As RadioButton
    Friend WithEvents RB_instantplot_abcis_point As RadioButton
    Friend WithEvents Label13 As Label
    Friend WithEvents btn_redraw As Button
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Panel_integration As Panel
    Friend WithEvents CB_instantplot_EulerSec As CheckBox
    Friend WithEvents CB_instantplot_IPF As CheckBox
    Friend WithEvents CB_instantplot_PF As CheckBox
    Friend WithEvents CB_ignore_nonindex As CheckBox
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents SaveToExcelFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents btn_save_excel As Button
    Friend WithEvents Label3 As Label

    Public treetext As String
    Dim newpoint As New Point
    Dim leX, leY As Integer
    Dim newsize As New Size
    Dim leW, leH As Integer

    ''' <summary>
    ''' The control fields stay Nothing until InitializeComponent runs, so it must come first.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
