' Declares the form's state fields (flags, per-category counters, a seven-entry boolean array, an
' image list, a zoom value), a constructor that builds the designer controls, and a Dispose
' override.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports LiveCharts.Helpers
Imports System.Xml.Serialization

Partial Public Class phases_test
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form

    Private listsym() As Boolean = {False, False, False, False, False, False, False}
    Dim draw_ok As Boolean = False
    Dim flag_rempli_phases As Boolean = True

    Dim nb_metals As Integer = 0
    Dim nb_steels As Integer = 0
    Dim nb_oxides As Integer = 0
    Dim nb_hidrid As Integer = 0
    Dim nb_minera As Integer = 0
    Dim nb_nuclea As Integer = 0
    Dim nb_rares As Integer = 0
    Dim nb_biomed As Integer = 0

    ''' <summary>
    ''' VB array bounds are inclusive, so an upper bound of 22 gives indices 0 to 22, which is 23
    ''' entries, one per column.
    ''' </summary>
    Public btn_atom_CS(22) As Boolean '23 colonnes de tableau périodique

    Private imagelist_atoms As New ImageList()

    Dim ZOOM As Single = 50.0

    Dim ismoving As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even when disposing components
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
