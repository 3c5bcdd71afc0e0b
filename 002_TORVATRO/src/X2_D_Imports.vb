' Holds the declarations and lifetime code of a Windows Forms form: its controls are fields
' declared WithEvents so that Handles clauses can bind event handlers to them, and the form also
' keeps state for selected files and folders. The constructor must call InitializeComponent before
' anything else. Dispose releases the component container before the base form tears down.
Imports System.Drawing.Imaging
Imports System.Drawing.Bitmap
Imports Accord.Video
Imports Accord.Video.DirectShow
Imports System.Math
Imports System.Windows.Forms
Imports System.Threading.Thread
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class X2_D_Imports
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column11 As DataGridViewTextBoxColumn
    Friend WithEvents Column12 As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewTextBoxColumn
    Friend WithEvents Panel_xrayPF As Panel
    Friend WithEvents btn_KU_Velvitec As Button
    Friend WithEvents btn_LABOTEX As Button
    Friend WithEvents btn_SELBEVEL As Button
    Friend WithEvents btn_Pana As Button
    Friend WithEvents btn_ResMat As Button
    Friend WithEvents btn_RIGAKU As Button
    Friend WithEvents btn_SEIFERT As Button
    Friend WithEvents btn_BRUKER As Button
    Friend WithEvents btn_phikhi As Button
    Friend WithEvents Panel_load_file_xray As Panel
    Friend WithEvents btn_load_defuck_file As Button
    Friend WithEvents btn_load_corr_file As Button
    Friend WithEvents CB_filetypeDF As ComboBox
    Friend WithEvents CB_filetypeCR As ComboBox
    Friend WithEvents lbl_DF As Label
    Friend WithEvents lbl_CR As Label
    Friend WithEvents CB_filetypePF As ComboBox
    Friend WithEvents lbl_PF As Label
    Friend WithEvents btn_load_data_file As Button
    Friend WithEvents Panel_xray_2D As Panel
    Friend WithEvents btn_2D As Button
    Friend WithEvents btn_SYNC As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Btn_PulsTec As Button
    Friend WithEvents Btn_Diamond As Button
    Friend WithEvents btn_help_youtube As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Btn_phase_adv As Button
    Friend WithEvents btn_load_data_directory As Button
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog

    Dim panaflag As Integer
    Dim letype As String

    ''' <summary>
    ''' A VB array bound of 500 is the highest index, so each of these four arrays holds 501 entries
    ''' (indices 0 to 500). They share one bound, so an index that is valid in one is valid in all;
    ''' index 501 raises IndexOutOfRangeException.
    ''' </summary>
    Private DirNameXrayS_2D(500) As String
    Private DataFileFullXrayS_2D(500) As String
    Private FileExtensionXrayS_2D(500) As String
    Private FileSansExtXrayS_2D(500) As String
    Private DirNameXray_2D As String
    Private DataFileFullXray_2D As String
    Private FileExtensionXray_2D As String
    Private FileSansExtXray_2D As String

    Private DirName_TIF_Folder As String
    Private SelectedEXT As String
    Private filenb As Integer
    ''' <summary>
    ''' Point and System.Windows.Size are structures, so newpoint and newsize start with zero
    ''' coordinates and zero size rather than Nothing.
    ''' </summary>
    Dim newpoint As New Point()
    Dim leX As Integer
    Dim leY As Integer
    Dim newsize As New System.Windows.Size()
    Dim leW As Integer
    Dim leH As Integer

    ''' <summary>
    ''' Until InitializeComponent runs, every control field is Nothing, so any added setup that
    ''' touches controls must come after that call.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even if components.Dispose throws.
        Try
            ' components stays Nothing when the designer adds no container-owned component. When
            ' disposing is False, the call comes from finalization, and managed objects are left
            ' alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
