' Holds the form's shared fields, a constructor that builds the designer controls, and a Dispose
' override that frees the components container before base disposal.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports LiveCharts.Dtos
Imports System.Windows.Forms.DataVisualization.Charting.DataFormula

Partial Public Class Creator
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form

    Dim iteration As Single = 0
    ''' <summary>
    ''' Declared with upper bound 3, so it holds four entries.
    ''' </summary>
    Dim tabphasetrier(3) As Integer
    Dim nbno As Integer = 0
    Dim les_phases_creator(0) As Structure_Phase
    Dim Nb_OI_tot As Long = 0
    Private newpoint As New Point
    Private newsize As New Size

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so base disposal still runs if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
