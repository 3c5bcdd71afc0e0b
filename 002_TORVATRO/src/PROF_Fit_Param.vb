' Partial form class whose shown code builds its controls in the constructor, keeps
' single-precision working and result arrays, and releases designer components on disposal.
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Runtime.CompilerServices

Partial Public Class PROF_Fit_Param
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim Quat(3), hkl(2), uvw(2), Eul(2), Eul_A(2), Eul_B(2), RF(3), AA(3) As Single
    ''' <summary>
    ''' Bounds are upper indices, so Res_hkluvw holds six values and Res_Quat four.
    ''' </summary>
    Dim Res_Quat(3), Res_hkluvw(5), Res_Eul(2), Res_RF(3), Res_AA(3) As Single
    Dim newpoint As Point = New Point()
    Dim newsize As Size = New Size()

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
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
