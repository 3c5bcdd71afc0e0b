' Sets up the Jalrotec form, releases its component container on disposal, and holds the form's
' public lists of texture components, XIPF objects, Euler sections and a pole figure, plus three
' private single arrays.
Imports System.ComponentModel

Partial Public Class Jalrotec
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            ' When disposing is False, only the base class cleanup runs and the component
            ' container is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base Dispose still runs if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Public lo_Components_CLMN_JALROTEC As New List(Of Texture_Component)
    Public lo_Components_Box_JALROTEC As New List(Of Texture_Component)
    Public lo_Components_Box_Near_JALROTEC As New List(Of Texture_Component)
    Public lo_Components_JALROTEC As New List(Of Texture_Component)
    Public Lo_xipf_JALROTEC As New XIPF
    Public Lo_xipf_trace_PF_JALROTEC As New XIPF
    Public Lo_xipf_trace_EUL_JALROTEC As New XIPF

    Public lo_ODF_Sections_JALROTEC As Euler_Section = New Euler_Section
    Public lo_ODF_Sections_Box_JALROTEC As Euler_Section = New Euler_Section
    Public Lo_PF_Param_Screen As Pole_Figure = New Pole_Figure

    ''' <summary>
    ''' Upper bounds of 2 give a 3 by 3 array, indices 0 to 2.
    ''' </summary>
    Private Rot_Euler_Mat(2, 2) As Single
    ''' <summary>
    ''' An upper bound of 6 gives seven elements, indices 0 to 6.
    ''' </summary>
    Private Taylorfact_random(6) As Single
    Private Taylorfact_mvalue(6) As Single

End Class
