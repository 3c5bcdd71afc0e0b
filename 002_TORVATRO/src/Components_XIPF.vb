' Declares one part of a partial Windows Forms class: its disposal routine, the controls it
' exposes as fields, and private state kept across the form's events. Controls are held in
' WithEvents fields so that handlers elsewhere in the class can attach through Handles clauses.
' The constructor calls InitializeComponent, and Dispose releases the components container before
' the base form cleans up. Most state fields start empty, while the ImageList, Point and Size are
' created with each instance.
Imports System.Globalization.CultureInfo
Imports Microsoft.VisualBasic.ControlChars
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Windows.Forms.DataVisualization.Charting
Imports PureHDF

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Components_XIPF
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes base disposal run even if disposing the container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed objects are
            ' left alone; components stays Nothing if nothing was placed in the container.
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
    ''' Each WithEvents field rewires its Handles-clause handlers whenever it is assigned a new
    ''' control, so replacing one at run time keeps its events connected.
    ''' </summary>
    Friend WithEvents RB_mil_fibre_direction As System.Windows.Forms.RadioButton
    Friend WithEvents RB_mil_fibre_plane As System.Windows.Forms.RadioButton
    Friend WithEvents panel_euler As System.Windows.Forms.Panel
    Friend WithEvents Panel_euler_fibre As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Panel_miller As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents btn_Mode_ODF As System.Windows.Forms.Button
    Friend WithEvents btn_Mode_EBSD As System.Windows.Forms.Button
    Friend WithEvents CB_partition_files As System.Windows.Forms.CheckBox
    Friend WithEvents Panel_EBSD As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxColoringBGideal As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CB_colorbartype As System.Windows.Forms.ComboBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents TB_ref As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label137 As System.Windows.Forms.Label
    Friend WithEvents Labelmod As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Btn_Compcolor As System.Windows.Forms.Button
    Friend WithEvents btn_save As System.Windows.Forms.Button
    Friend WithEvents Btn_Modify As System.Windows.Forms.Button
    Friend WithEvents btn_EXE As System.Windows.Forms.Button
    Friend WithEvents Btn_Rot As System.Windows.Forms.Button
    Friend WithEvents btn_remove As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btn_Add As System.Windows.Forms.Button
    Friend WithEvents btn_actu_res As System.Windows.Forms.Button
    Friend WithEvents Label176 As System.Windows.Forms.Label
    Friend WithEvents Panel_Export As System.Windows.Forms.Panel
    Friend WithEvents Label9 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents CB_nearest As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_fibre_beta As System.Windows.Forms.Label

    ''' <summary>
    ''' Public array that stays Nothing until code assigns it, so callers must check it before
    ''' indexing.
    ''' </summary>
    Public item() As ListViewItem
    ''' <summary>
    ''' Each form instance gets its own ImageList when the object is constructed.
    ''' </summary>
    Private imageListLarge As New ImageList()
    Private lesymbol As String, lacouleur As String
    Private lastring As String
    Private items() As String
    Private flaghover As Boolean
    Private jaifini As Boolean
    Private lnkMsft As LinkLabel
    Private nbcomp As Integer
    Private Titre_compo As String
    ''' <summary>
    ''' Point and Size are structures, so newpoint and newsize begin at zero until the integer pairs
    ''' beside them are copied in.
    ''' </summary>
    Private newpoint As New System.Drawing.Point
    Private leX As Integer, leY As Integer
    Private newsize As New Size
    Private leW As Integer, leH As Integer
    Private leresize As Boolean
    ''' <summary>
    ''' Stays Nothing until it is sized with ReDim, so reading an element before that raises a
    ''' NullReferenceException.
    ''' </summary>
    Private volfracideal() As Single

    ''' <summary>
    ''' InitializeComponent must run first so the control fields are set before any other code
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
