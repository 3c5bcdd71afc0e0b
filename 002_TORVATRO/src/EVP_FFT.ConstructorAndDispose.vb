Partial Public Class EVP_FFT
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim PD2 As Integer = 2
    Dim nbindex As Integer = 0
    Dim nbmat As Integer = -1
    Dim i_iter As Integer = 0
    Dim newpoint As Point = New Point
    Dim leresize As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are freed only on explicit disposal, never from the finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is released even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
