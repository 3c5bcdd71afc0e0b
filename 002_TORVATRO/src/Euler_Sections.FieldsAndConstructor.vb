Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Partial Public Class Euler_Sections
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form

    Private ODF_Zoom_Factor As Single = 1
    Private Rize_Done As Boolean = True
    Private flag_energy_map As Boolean = False
    Private Init_Euler_Section As Boolean = False

    Private newpoint As New Point
    Private newsize As New Size
    Private leresize As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Le formulaire remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when no designer components exist; they are released only
            ' when disposing is True.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally so the base form is still disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
