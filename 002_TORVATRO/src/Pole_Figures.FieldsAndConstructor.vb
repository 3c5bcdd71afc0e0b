Imports System.ComponentModel
Partial Public Class Pole_Figures
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A value of 1 means no scaling.
    ''' </summary>
    Private Xray_Zoom_Factor As Single = 1

    ''' <summary>
    ''' Done when the control has finished to resize
    ''' </summary>
    Private Rize_Done As Boolean = True

    ''' <summary>
    ''' Set to true after the initialisation of Pole_Figures
    ''' </summary>
    Private Init_Pole_Figure As Boolean = False

    ''' <summary>
    ''' Set to true while reading options
    ''' </summary>
    Private Read_PF_Options As Boolean = False

    Private newpoint As New Point

    Private newsize As New Size

    ''' <summary>
    ''' La zone sur laquelle on travail est tracée
    ''' par 2 points dont celui qui est déja tracé
    ''' </summary>
    Private Premier_Point_OK As Boolean = False, Second_Point_OK As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form release its own resources even when disposing the
        ' components throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed components are
            ' left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form

End Class
