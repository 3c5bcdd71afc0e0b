Option Explicit On
Partial Public Class Phase_Plan_Param
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form

    Private Lambda As Single = 0.154
    Private Accelerating_voltage As Single = 20.0
    ''' <summary>
    ''' Upper bound 1 gives two elements, indices 0 and 1.
    ''' </summary>
    Private Marqueur_X(1) As Single
    Private Marqueur_Y(1) As Single
    Private newpoint As New Point
    Private newsize As New System.Drawing.Size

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
            ' In Finally, so the base form is still disposed if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
