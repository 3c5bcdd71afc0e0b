' Designer-generated partial Windows Forms class that declares the form's buttons, labels, text
' boxes, panels and check boxes, plus private fields for initialisation, zoom, click and resize
' state. The constructor builds the controls through InitializeComponent, and Dispose releases the
' designer's component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Properties_Figures
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form dispose even if releasing the components throws.
        Try
            ' Components are released only on an explicit Dispose, not from finalization; the
            ' container stays Nothing when the designer created no components.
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
    ''' WithEvents lets Handles clauses bind to these controls; each field stays Nothing until
    ''' InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents Button5 As Button
    Friend WithEvents Label17 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Button8 As Button
    Friend WithEvents Label20 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents TextBox11 As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Label23 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents TextBox10 As TextBox
    Friend WithEvents Button12 As Button
    Friend WithEvents Label19 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Button10 As Button
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents Button11 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel15 As Panel
    Friend WithEvents Panel8 As Panel
    Friend WithEvents CB_west As CheckBox
    Friend WithEvents CB_north As CheckBox
    Friend WithEvents TB_lbl_Y As TextBox
    Friend WithEvents TB_lbl_X As TextBox
    Friend WithEvents btn_colorbar_PoleFig As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents btn_colorbar_PoleFig_Levels As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents CB_circle As CheckBox
    Friend WithEvents CB_Isolines As CheckBox
    Friend WithEvents CB_Filled As CheckBox

    Dim Init_Faite As Boolean = False
    Dim errtbox, errphase As Integer

    ''' <summary>
    ''' The zoom factor starts at 1.0.
    ''' </summary>
    Dim Xray_Zoom_Factor As Single = 1.0
    Dim la_Size_initiale As Size

    ''' <summary>
    ''' These Integer fields start at 0, the Visual Basic default.
    ''' </summary>
    Dim nbclick, ix1, iy1, ix2, iy2 As Integer

    ''' <summary>
    ''' Rize_Done starts True, unlike the other Boolean flags here, which start False.
    ''' </summary>
    Dim Rize_Done As Boolean = True
    Dim newpoint As New Point
    Dim leX, leY, leW, leH As Integer
    Dim newsize As New Size
    Dim leresize As Boolean
    Dim La_Figure_Marque As Integer
    Dim Coord_Marque As PointF
    Dim Premier_Point_OK As Boolean = False
    Dim Second_Point_OK As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run here, before any control field is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
