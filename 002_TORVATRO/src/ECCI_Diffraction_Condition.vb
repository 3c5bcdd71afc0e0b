' Declares a Windows Forms window whose shown code only builds its controls in the constructor and
' releases them in Dispose, while its fields hold per-instance drawing and crystallographic state:
' pole lists with colour, size and halo entries, scalar angles and lattice values, and arrays of
' plane indices, spacings and structure factors.
Imports System.Data.OleDb
Imports System.Math
Imports System.Runtime.Serialization.Formatters.Binary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ECCI_Diffraction_Condition
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone then.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btn_2_XB_YD_ZS As Button
    Friend WithEvents btn_7_XH_YD_ZR As Button

    ''' <summary>
    ''' These four lists are created with the form, so they are empty rather than Nothing before
    ''' anything is added.
    ''' </summary>
    Dim listpole As New List(Of vecteur)
    Dim listcolor As New List(Of Color)
    Dim listtaille As New List(Of Single)
    Dim listhalo As New List(Of Boolean)

    Dim active_interface As Boolean = False

    Dim tini As Single
    Dim rini As Single
    Dim phi1 As Single
    Dim phi As Single
    Dim phi2 As Single
    Dim hexplan_h As Single
    Dim hexplan_l As Single
    Dim tension As Single
    Dim lambda As Single
    Dim dhkl As Single
    Dim dhklhex As Single
    Dim bragghex As Single
    Dim bragg As Single
    Dim mat As String
    Dim asy As Single
    Dim bsy As Single
    Dim csy As Single
    Dim alphasy As Single
    Dim gammasy As Single
    Dim betasy As Single
    ''' <summary>
    ''' Arrays declared without bounds, here and below, are Nothing until sized, so indexing them or
    ''' reading Length first would throw.
    ''' </summary>
    Dim angle() As Single
    Dim tilt() As Single
    Dim angleHKL() As Single
    Dim tiltHKL() As Single

    Dim maxX As Single
    Dim minX As Single
    Dim maxY As Single
    Dim minY As Single
    Dim plan_h() As Single
    Dim plan_k() As Single
    Dim plan_l() As Single
    Dim plan_dhkl() As Single
    Dim plan_Fact_Struct() As Single

    Dim nbplan_to_plot As Integer

    Dim tous_nbplan_to_plot As Integer
    Dim tous_plan_dhkl() As Single
    Dim tous_plan_Fact_Struct() As Single
    Dim tous_plan_h() As Single
    Dim tous_plan_k() As Single
    Dim tous_plan_l() As Single
    Dim dalnofen As Single
    Dim ccsy As Single
    Dim LaSym As String

    ''' <summary>
    ''' LesMatSyms is also Nothing until sized, while nbphase starts at 0. The phases go in
    ''' Declaration_indexation.les_phases, which the family generation reads.
    ''' </summary>
    Dim LesMatSyms() As DataTable
    Dim nbphase As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
