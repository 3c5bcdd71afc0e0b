' Declares a Windows Forms window with a chart, a data grid, a 3x3 grid of labels and three
' parallel data-set slots, each with its own load button, view radio button and file path. Each
' slot pairs a Strain with a PROF object, and the slots sit beside a 3x3 single-precision tensor
' and two stress differences. Disposal releases the component container before the base form. The
' constructor only runs InitializeComponent, which must finish before any control field is used.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting

Imports Accord.Math
Imports Accord.MachineLearning
Imports Accord.MachineLearning.VectorMachines
Imports Accord.MachineLearning.VectorMachines.Learning
Imports Accord.Statistics.Kernels

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Prof_Strain_Complet
    Inherits System.Windows.Forms.Form

    'Form écrase la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the component container
        ' throws.
        Try
            ' Components are released only on explicit disposal (disposing True), and only if a
            ' container was created; otherwise components stays Nothing.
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
    ''' Controls are declared WithEvents so that Handles clauses in the partial class can bind to
    ''' their events.
    ''' </summary>
    Friend WithEvents AddToReportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents CopyToClipboardToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents GroupBoxML As GroupBox
    ''' <summary>
    ''' Labels named 00 to 22 form row-column pairs, the same 3x3 shape as tenseur_complet.
    ''' </summary>
    Friend WithEvents lbl_ML_01 As Label
    Friend WithEvents lbl_ML_00 As Label
    Friend WithEvents lbl_ML_02 As Label
    Friend WithEvents lbl_ML_10 As Label
    Friend WithEvents lbl_ML_11 As Label
    Friend WithEvents lbl_ML_12 As Label
    Friend WithEvents lbl_ML_20 As Label
    Friend WithEvents lbl_ML_21 As Label
    Friend WithEvents lbl_ML_22 As Label
    Friend WithEvents Panel_Prof_Strain_Data_set As Panel
    Friend WithEvents Btn_Load_Data_3 As Button
    Friend WithEvents Btn_Load_Data_2 As Button
    Friend WithEvents Btn_Load_Data_1 As Button
    Friend WithEvents Lbl_data_set_1 As Label
    Friend WithEvents Lbl_PROF_Data_Sets As Label
    Friend WithEvents RB_View_set_3 As RadioButton
    Friend WithEvents RB_View_set_2 As RadioButton
    Friend WithEvents Lbl_data_set_3 As Label
    Friend WithEvents Lbl_data_set_2 As Label
    Friend WithEvents RB_View_set_1 As RadioButton
    Friend WithEvents OpenFileDialog_Strain As OpenFileDialog
    Friend WithEvents Button1 As Button
    Friend WithEvents Label13 As Label
    Friend WithEvents Lbl_Distance_init_3 As Label
    Friend WithEvents Nud_Distance_Detec_Sample_3 As NumericUpDown
    Friend WithEvents Nud_Incidence_angle_3 As NumericUpDown
    Friend WithEvents Label11 As Label
    Friend WithEvents Lbl_Distance_init_2 As Label
    Friend WithEvents Nud_Distance_Detec_Sample_2 As NumericUpDown
    Friend WithEvents Nud_Incidence_angle_2 As NumericUpDown
    Friend WithEvents Label10 As Label
    Friend WithEvents Label12 As Label


#Region " --> DECLARATIONS <---------------------------------------------------"

    '*********************************************************************************
    '--> VARIABLES

    Private Form_initialisation As Boolean = True

    ' --> Tailles pour redimenssionnement
    Dim Panel_PROF_Strain_Plot_Ligne_Taille As Taille
    Dim Panel_PROF_Strain_Options_Taille As Taille
    Dim Panel_Prof_Strain_Data_set_Taille As Taille

    Dim FDP_Detecteur As Pole_Figure

    ' --> Variables de Stockage des positions en ANGLES (2Theta & Eta) 

    Dim Eta() As Single
    Dim Eta_min, Eta_max, pas_Eta As Single

    ' Strain
    Dim datafilefull_TORVATRO_Strain_1 As String
    ''' <summary>
    ''' There are three full-path fields, one per slot, but only one directory, extension and
    ''' base-name field, so these can hold the parts of just one path at a time.
    ''' </summary>
    Dim datafilefull_TORVATRO_Strain_2 As String
    Dim datafilefull_TORVATRO_Strain_3 As String
    Dim DirName_TORVATRO_Strain As String
    Dim FileExtension_TORVATRO_Strain As String
    Dim FileSansExt_Strain As String

    ''' <summary>
    ''' In VB the bound 2 is the upper index, so this is a 3x3 array (indices 0 to 2), not a 2x2
    ''' one.
    ''' </summary>
    Dim tenseur_complet(2, 2) As Single
    Dim sigma_X_moins_Z, sigma_Y_moins_Z As Single
    ''' <summary>
    ''' Slots 1 to 3 each pair a Strain with the matching PROF; all six fields stay Nothing until
    ''' they are assigned.
    ''' </summary>
    Dim strain_1 As Strain
    Dim strain_2 As Strain
    Dim strain_3 As Strain
    Dim le_prof_1 As PROF
    Dim le_prof_2 As PROF
    Dim le_prof_3 As PROF
    '*********************************************************************************

    Dim newpoint As System.Drawing.Point = New Point
    ''' <summary>
    ''' Class-level Dim fields are Private; leX and leY start at 0, and leresize starts False.
    ''' </summary>
    Dim leX As Integer
    Dim leY As Integer
    Dim leresize As Boolean = False
#End Region

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field is Nothing until
    ''' it is assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
