' Builds the form's controls when constructed and frees the designer component container on
' disposal, and keeps fixed-size Single arrays paired as inputs and Res_ results.
Partial Class Module_Education
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even if freeing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub


    Dim init_ODF_flag As Boolean = False

    'these are dedicated
    Dim Quat As Single() = New Single(3) {}
    ''' <summary>
    ''' In VB the number given is the upper bound, so New Single(2) gives three elements (0 to 2)
    ''' and Single(3) gives four.
    ''' </summary>
    Dim hkl As Single() = New Single(2) {}
    Dim uvw As Single() = New Single(2) {}
    Dim Eul As Single() = New Single(2) {}
    Dim Eul_A As Single() = New Single(2) {}
    Dim Eul_B As Single() = New Single(2) {}
    Dim RF As Single() = New Single(3) {}
    Dim AA As Single() = New Single(3) {}

    Dim Res_Quat As Single() = New Single(3) {}
    ''' <summary>
    ''' Six slots (0 to 5), which fits three hkl values plus three uvw values.
    ''' </summary>
    Dim Res_hkluvw As Single() = New Single(5) {}
    Dim Res_Eul As Single() = New Single(2) {}
    Dim Res_RF As Single() = New Single(3) {}
    Dim Res_AA As Single() = New Single(3) {}

End Class
