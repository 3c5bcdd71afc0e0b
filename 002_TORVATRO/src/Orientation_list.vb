' Declares the controls of a Windows Forms window: eight labels, four numeric inputs, three
' buttons, two picture boxes, a check box, a tab control with two pages and a save dialog, plus a
' point, two integers and a flag held as form-level state. The constructor runs
' InitializeComponent, and Dispose releases the components container before the base form disposes
' itself.
Imports System.ComponentModel

Imports Accord.Controls.Imaging
Imports Accord.Imaging.Filters
Imports Accord.Imaging
Imports Accord.Math.Geometry
Imports Accord.Math
Imports Accord

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ORIENTATION_LIST
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents PictureBox_Rotation As PictureBox
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents CB_equivalent As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents NUD_rot_w As NumericUpDown
    Friend WithEvents Label7 As Label
    Friend WithEvents NUD_rot_v As NumericUpDown
    Friend WithEvents Label8 As Label
    Friend WithEvents NUD_rot_u As NumericUpDown
    Friend WithEvents NUD_rot_om As NumericUpDown
    Friend WithEvents btn_rot_crystal As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents PictureBox_torvatro As PictureBox
    Friend WithEvents Btn_Export_Txt As Button
    Friend WithEvents SaveFileDialog_ORLI As SaveFileDialog
    Friend WithEvents btn_vpsc_export_txt As Button

    ''' <summary>
    ''' newpoint starts at (0,0), leX and leY start at zero, and leresize starts False.
    ''' </summary>
    Dim newpoint As Point = New Point()
    Dim leX, leY As Integer
    Dim leresize As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' The managed container is released only when disposing is True, and is skipped while
            ' it is Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
