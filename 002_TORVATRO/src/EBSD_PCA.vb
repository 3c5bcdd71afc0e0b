' Declares part of a Windows Forms window that disposes its component container, holds its child
' controls as event-bound fields, and keeps array and model fields shared by the rest of the
' class. The constructor builds the controls through InitializeComponent, so no control field
' should be used before construction finishes. The data, result and clustering fields start as
' Nothing and are only filled by other code of the class. The batch counters start at zero.
Imports System.Drawing
Imports System.Windows.Forms.DataVisualization.Charting

Imports Microsoft.Win32
Imports System.Drawing.Drawing2D
Imports HDF5DotNet
Imports Accord.Statistics.Analysis
Imports Accord.Statistics.Models.Regression

Imports System.Windows
Imports System.Windows.Media.Media3D
Imports System.Windows.Media
Imports System.Windows.Controls


Imports Accord.Imaging.Filters
Imports Accord.Math
Imports Accord.MachineLearning

Imports Accord.Imaging
Imports Accord.Statistics.Kernels
Imports LiveCharts
Imports System.Windows.Forms

Imports Flee




<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class EBSD_PCA
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base form's Dispose run even if disposing the component
        ' container throws.
        Try
            ' Managed components are released only on an explicit Dispose call (disposing True)
            ' and only when the container exists, because a form without designer components never
            ' creates it.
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
    ''' WithEvents lets Handles clauses in the class bind their event handlers to these controls.
    ''' </summary>
    Friend WithEvents TreeView_Export_file As System.Windows.Forms.TreeView
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents CB_map_contrib As System.Windows.Forms.CheckBox
    Friend WithEvents CB_map_quality As System.Windows.Forms.CheckBox
    Friend WithEvents cb_bcsuper_phase As System.Windows.Forms.CheckBox
    Friend WithEvents CB_Export_ATEXFILE As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel_batch_pca As System.Windows.Forms.Panel
    Friend WithEvents TB_listfile As System.Windows.Forms.TextBox
    Friend WithEvents btn_data1 As System.Windows.Forms.Button
    Friend WithEvents btn_do_report_batching As System.Windows.Forms.Button
    Friend WithEvents label_progress As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CB_BATCH_CELLS As System.Windows.Forms.CheckBox
    Friend WithEvents CB_BATCH_GOSd As System.Windows.Forms.CheckBox
    Friend WithEvents CB_BATCH_GOS As System.Windows.Forms.CheckBox
    Friend WithEvents CB_BATCH_GND As System.Windows.Forms.CheckBox
    Friend WithEvents nud_clust_batch As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents RB_CLUSTERS As System.Windows.Forms.RadioButton
    Friend WithEvents RB_PCA_CLUSTERS As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox_torvatro As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_TabControl_EBSD As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel10 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Btn_Data As System.Windows.Forms.Button
    Friend WithEvents Btn_Graphics As System.Windows.Forms.Button
    Friend WithEvents Panel81 As System.Windows.Forms.Panel
    Friend WithEvents Tab_Control_PCA As System.Windows.Forms.TabControl
    Friend WithEvents Data As System.Windows.Forms.TabPage
    Friend WithEvents Graphics As System.Windows.Forms.TabPage
    Friend WithEvents Panel76 As System.Windows.Forms.Panel
    Friend WithEvents Panel78 As System.Windows.Forms.Panel

    ''' <summary>
    ''' These two-dimensional arrays have no size here, so code must assign them before indexing
    ''' them.
    ''' </summary>
    Dim data_matrix(,) As Double
    Dim data_matrix_C_R(,) As Double

    Dim corr_matrix(,) As Double
    Dim data_matrix_trans(,) As Double
    ''' <summary>
    ''' Public, so code outside this form can read or replace this array directly.
    ''' </summary>
    Public prop_surf() As Single

    Dim data_label() As String, var_label() As String
    ''' <summary>
    ''' These counts default to zero until other methods of the class set them.
    ''' </summary>
    Dim nb_var As Integer, nb_data As Integer

    Dim Valeurs_propres() As Double
    Dim Matrice_vec_pro(,) As Double
    Dim Matrice_CompPrin(,) As Double
    Dim Compo_principales(,) As Double
    Dim Pourcentage() As Double
    Dim Contributions(,) As Double
    Dim Contributions12() As Double
    Dim Qualites(,) As Double
    Dim Qualites12() As Double

    ''' <summary>
    ''' Holds a une_colorbar instance, which stays Nothing until one is assigned.
    ''' </summary>
    Dim colorbar_contributions As une_colorbar


    Dim FILE_DATA As OpenDialogInfo

    'variables CLUSTERING

    Dim lescouleurs() As System.Drawing.Color
    ''' <summary>
    ''' Public, so other classes can read the cluster collection and the labels array below.
    ''' </summary>
    Public clusters As KMeansClusterCollection
    Public labels_clusters() As Integer
    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until it is dimensioned or assigned.
    ''' </summary>
    Dim map_EBSD_CPA() As MAP
    Dim map_EBSD_clusters As MAP

    'for batch
    Dim nbfilebatching As Integer = 0
    ''' <summary>
    ''' Batch counter initialised to zero when the form is created.
    ''' </summary>
    Dim nb_var_batch As Integer = 0

    ''' <summary>
    ''' Creates the form and builds its controls before returning.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
