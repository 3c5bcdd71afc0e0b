' Partial Windows form that releases its designer component container on disposal, declares radio
' buttons and labels for four data sets plus a three-by-three label set in a group box, and keeps
' form state: saved panel sizes, an Eta array with minimum, maximum and step, and pointer and
' resize fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PROF_Strain_Sin2
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on explicit disposal, not during finalization, and only
            ' if the container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel_Prof_Strain_Data_set As Panel
    Friend WithEvents RB_View_set_1 As RadioButton
    Friend WithEvents Lbl_data_set_3 As Label
    Friend WithEvents Lbl_data_set_2 As Label
    Friend WithEvents Lbl_data_set_1 As Label
    Friend WithEvents Lbl_PROF_Data_Sets As Label
    Friend WithEvents RB_View_set_3 As RadioButton
    Friend WithEvents RB_View_set_2 As RadioButton
    Friend WithEvents RB_View_set_4 As RadioButton
    Friend WithEvents Lbl_data_set_4 As Label
    Friend WithEvents GroupBoxML As GroupBox
    Friend WithEvents lbl_ML_01 As Label
    Friend WithEvents lbl_ML_00 As Label
    Friend WithEvents lbl_ML_02 As Label
    Friend WithEvents lbl_ML_10 As Label
    Friend WithEvents lbl_ML_11 As Label
    Friend WithEvents lbl_ML_12 As Label
    Friend WithEvents lbl_ML_20 As Label
    Friend WithEvents lbl_ML_21 As Label
    Friend WithEvents lbl_ML_22 As Label

    ''' <summary>
    ''' Starts True whenever a form instance is built.
    ''' </summary>
    Dim Form_initialisation As Boolean = True

    Private Panel_PROF_Strain_Plot_Ligne_Taille As Taille
    Private Panel_PROF_Strain_Options_Taille As Taille
    Private Panel_Prof_Strain_Data_set_Taille As Taille
    Private Panel_PROF_Strain_Results_Taille As Taille

    Dim FDP_Detecteur As Pole_Figure
    Private Eta() As Single
    Private Eta_min As Single
    Private Eta_max As Single
    Private pas_Eta As Single

    ''' <summary>
    ''' Point is a structure, so this starts at (0,0).
    ''' </summary>
    Private newpoint As Point = New Point
    Private leX As Integer
    Private leY As Integer
    Private leresize As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run first, since every WithEvents control is Nothing until it is
    ''' created.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
