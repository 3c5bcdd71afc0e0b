Imports System.Windows.Forms.DataVisualization.Charting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ODF_CLMN
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button

    Private newpoint As New Point
    ''' <summary>
    ''' Dim at class level declares Private fields. leX and leY start at zero.
    ''' </summary>
    Dim leX, leY As Integer
    ''' <summary>
    ''' Starts False until code on this form sets it.
    ''' </summary>
    Dim leresize As Boolean = False

    ''' <summary>
    ''' Every control field here stays Nothing until InitializeComponent runs, so no code in the
    ''' constructor may use a control before that call.
    ''' </summary>
    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

    End Sub

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form still releases its window handle and child controls
        ' even if disposing the components throws.
        Try
            ' components stays Nothing when the designer created no component that needs
            ' disposing. When disposing is False the call comes from the finalizer, so other
            ' managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
