' Partial Windows Forms class that declares the PROF_Austenite window's controls and its
' form-level state, including two Strain instances, ratio arrays, annotation colours and flags.
' The constructor builds the controls through InitializeComponent, and Dispose releases the
' components container before the base form.
Imports System.ComponentModel
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Timers
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class PROF_Austenite
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers bind to these controls with Handles clauses, and the fields
    ''' hold Nothing until they are assigned.
    ''' </summary>
    Friend WithEvents Btn_color_line_Austenite As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents NUD_linewidth_Austenite As NumericUpDown
    Friend WithEvents CB_markertype_Austenite As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents NUD_markersize_Austenite As NumericUpDown
    Friend WithEvents Label12 As Label
    Friend WithEvents Btn_color_Points_Austenite As Button
    Friend WithEvents Label13 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Nud_Distance_Detec_Sample As NumericUpDown
    Friend WithEvents Lbl_Distance_init As Label
    Friend WithEvents Lbl_status_1 As Label
    Friend WithEvents CB_Legende As CheckBox
    Friend WithEvents Lbl_Status_2 As Label
    Friend WithEvents Lbl_Moyenne_Volume_Fit As Label
    Friend WithEvents SaveFileDialog_Prof As OpenFileDialog

    ''' <summary>
    ''' Starts True, while Calculate_Austenite_OK and leresize start False.
    ''' </summary>
    Dim Form_initialisation As Boolean = True
    Dim Panel_PROF_Strain_Options_Taille As Taille

    Dim Panel_PROF_Strain_Plot_Ligne_Austenite_Taille As Taille
    Dim Panel_PROF_Strain_Plot_Ligne_Ferrite_Taille As Taille
    Dim Phase_ferr As Integer
    Dim Phase_aust As Integer
    Dim quel_plan As Integer = 0
    ''' <summary>
    ''' Both Strain objects are created with the form, before the constructor body calls
    ''' InitializeComponent.
    ''' </summary>
    Dim Le_strain_Ferr As New Strain
    Dim le_strain_Aust As New Strain

    ''' <summary>
    ''' The four ratio arrays have no size and stay Nothing until assigned.
    ''' </summary>
    Dim Ratio_Int_Simple() As Single
    Dim Ratio_Int_Fit() As Single
    Dim Ratio_Vol_Simple() As Single
    Dim Ratio_Vol_Fit() As Single

    Dim Annotation_Ferrite_color As System.Drawing.Color
    Dim Annotation_Austenite_color As System.Drawing.Color

    Dim Calculate_Austenite_OK As Boolean


    Dim newpoint As New Point
    Dim leX As Integer
    Dim leY As Integer
    Dim leresize As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' The container is disposed only on an explicit Dispose (disposing True), and only
            ' when it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
