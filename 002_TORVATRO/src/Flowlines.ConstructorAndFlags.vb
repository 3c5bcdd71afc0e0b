' Declares the Flowlines form's construction and disposal, plus form-level fields: a speed range,
' a point and size, and paired write flags that all start False.
Imports System.Drawing.Imaging
Partial Public Class Flowlines
    Inherits System.Windows.Forms.Form

    'Требуется системой для конструктора форм Windows Forms

    Dim minspeed As Single = 0
    Dim maxspeed As Single = 50000

    Dim newpoint As New Point
    Dim newsize As New Size

    Dim flagwrite_ecae As Boolean = False
    Dim flagwrite_ecae_add As Boolean = False

    Dim flagwrite_wire As Boolean = False
    Dim flagwrite_wire_add As Boolean = False

    Dim flagwrite_roll As Boolean = False
    Dim flagwrite_roll_add As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form dispose even if releasing components throws.
        Try
            ' Components are released only on explicit disposal, not from a finalizer, and only
            ' when present.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
