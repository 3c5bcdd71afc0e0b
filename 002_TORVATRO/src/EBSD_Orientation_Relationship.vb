' Declares the window that holds Miller-index inputs for a plane and a direction, phase-name
' labels, display and thickness options, and a set of unsized single-precision arrays alongside
' color, text, flag and count fields. The constructor builds the controls, and Dispose releases
' the component container before the base form.
Option Explicit On
Imports System.ComponentModel

Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Imports System.IO.Compression
Imports Accord.Video

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class EBSD_Orientation_Relationship
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields stay Nothing until InitializeComponent assigns them, so handlers bound
    ''' with Handles attach only at that assignment.
    ''' </summary>
    Friend WithEvents NUD_Plane1_h As Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As Windows.Forms.Label
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents NUD_Dir1_w As Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Plane1_l As Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Dir1_v As Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Plane1_k As Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As Windows.Forms.Label
    Friend WithEvents Label22 As Windows.Forms.Label
    Friend WithEvents Label21 As Windows.Forms.Label
    Friend WithEvents lbl_4_d2 As Windows.Forms.Label
    Friend WithEvents lbl_4_d1 As Windows.Forms.Label
    Friend WithEvents lbl_4_n2 As Windows.Forms.Label
    Friend WithEvents lbl_4_n1 As Windows.Forms.Label
    Friend WithEvents Label7 As Windows.Forms.Label
    Friend WithEvents btn_colorbar_OR As Windows.Forms.Button
    Friend WithEvents Label138 As Windows.Forms.Label
    Friend WithEvents CB_nonindexed As Windows.Forms.CheckBox
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents Label4 As Windows.Forms.Label
    Friend WithEvents RB_y_in_a As Windows.Forms.RadioButton
    Friend WithEvents RB_x_in_a As Windows.Forms.RadioButton
    Friend WithEvents lbl_phasename2 As Windows.Forms.Label
    Friend WithEvents lbl_phasename1 As Windows.Forms.Label
    Friend WithEvents RB_TALLAZA_CUSTOM_THICKNESS As Windows.Forms.RadioButton
    Friend WithEvents RB_TALLAZA_DEFAUT_THICKNESS As Windows.Forms.RadioButton
    Friend WithEvents Label75 As Windows.Forms.Label
    Friend WithEvents CB_TALLAZA_OR_add_scale As Windows.Forms.CheckBox
    Friend WithEvents Button1 As Windows.Forms.Button

    ''' <summary>
    ''' These arrays are declared without bounds, so each is Nothing until dimensioned, and indexing
    ''' one earlier throws a NullReferenceException.
    ''' </summary>
    Dim csl_ang() As Single
    Dim csl_ami() As Single
    Dim csl_ama() As Single
    Dim csl_axt() As Single

    Dim csl_h() As Single
    Dim csl_k() As Single
    Dim csl_l() As Single

    Dim csl_h1() As Single
    Dim csl_h2() As Single
    Dim csl_k1() As Single
    Dim csl_k2() As Single
    Dim csl_l1() As Single
    Dim csl_l2() As Single

    Dim csl_u1() As Single
    Dim csl_u2() As Single
    Dim csl_v1() As Single
    Dim csl_v2() As Single
    Dim csl_w1() As Single
    Dim csl_w2() As Single

    Dim csl_plane_tol() As Single
    Dim csl_dir_tol() As Single
    Dim csl_col() As System.Drawing.Color
    Dim csl_id() As String
    Dim csl_pha1() As Single
    Dim csl_pha2() As Single
    ''' <summary>
    ''' Two-dimensional arrays whose rank is fixed here; ReDim can resize them but cannot change the
    ''' rank.
    ''' </summary>
    Dim tthetaOR(,) As Single
    Dim AxeDeso1OR(,) As Single
    Dim AxeDeso2OR(,) As Single
    Dim AxeDeso3OR(,) As Single
    Dim flagrien As Boolean
    ''' <summary>
    ''' Starts at zero when the form is created.
    ''' </summary>
    Dim nbcsl As Integer
    Dim volfraccsl() As Single
    Dim volfraccsl_totalbound() As Single

    ''' <summary>
    ''' InitializeComponent must run before anything touches a control field, since every control is
    ''' Nothing until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose itself even if releasing the components
        ' throws.
        Try
            ' Components are released only on explicit disposal, not from the finalizer, where
            ' disposing is False, and only when the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
