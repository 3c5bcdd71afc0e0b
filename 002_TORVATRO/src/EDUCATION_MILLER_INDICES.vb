' Partial Windows Forms class that declares the window's controls, including a hosted WPF control,
' along with its drawing state: zoom, two angles, mouse position and per-category counters.
' Dispose releases the component container before handing off to the base form.
Imports System.ComponentModel
Imports TORVATRO.Classes_TORVATRO
Imports TORVATRO.mat_objects

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class EDUCATION_Miller_indices
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared without WithEvents, so Handles clauses cannot attach to this control's events.
    ''' </summary>
    Public UserControl11 As WpfControlLibrary3D.HostingWpfUserControlInWf.UserControl1
    Friend WithEvents CB_show_Direction As CheckBox
    Friend WithEvents btn_color_directions As Button
    Friend WithEvents Label28 As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Panel_planes As Panel
    Friend WithEvents CB_plane_family_colored As CheckBox
    Friend WithEvents CB_plan_full_family As CheckBox
    Friend WithEvents NUD_planes_transparency As NumericUpDown
    Friend WithEvents Label32 As Label
    Friend WithEvents NUD_plan_k As NumericUpDown
    Friend WithEvents NUD_plan_h As NumericUpDown
    Friend WithEvents NUD_plan_l As NumericUpDown
    Friend WithEvents Label43 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents Label50 As Label
    Friend WithEvents Label51 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents CB_show_plan As CheckBox
    Friend WithEvents Label52 As Label
    Friend WithEvents btn_color_planes As Button
    Friend WithEvents btn_load_phase As Button
    Friend WithEvents Label54 As Label
    Friend WithEvents PictureBox_torvatro As PictureBox
    Friend WithEvents lbl_system As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents SaveFileDialog_phases As SaveFileDialog

    'j'initialise des listes précises à partir de la bdd.
    Dim fulllist_phases As List(Of Structure_Phase)
    Dim laphase_common As Structure_Phase
    ''' <summary>
    ''' VB bounds are upper indices, so this holds seven flags, 0 through 6.
    ''' </summary>
    Dim listsym(6) As Boolean
    Dim atom_colorbar As String = "JMOL"
    Private draw_ok As Boolean = False

    Dim nb_metals As Integer = 0
    Dim nb_steels As Integer = 0
    Dim nb_oxides As Integer = 0
    Dim nb_hidrid As Integer = 0
    Dim nb_minera As Integer = 0

    ''' <summary>
    ''' Holds 23 flags, indexed 0 through 22, all False at start.
    ''' </summary>
    Public btn_atom_CS(22) As Boolean

    Dim imagelist_atoms As New ImageList


    Dim mouse_pos As PointF
    ''' <summary>
    ''' Zoom starts at 50, while ALPHA and BETA start at 0.
    ''' </summary>
    Dim ZOOM As Single = 50
    Dim ALPHA As Single
    Dim BETA As Single
    Dim ismoving As Boolean = False
    Dim ajoute As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is released only on an explicit dispose call (disposing True), and
            ' only if it exists, which avoids a null reference.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is still disposed even if releasing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
