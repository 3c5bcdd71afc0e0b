''' <summary>
''' A form that hides TabControl1's tab strip and switches pages through Button1 and Button2, which
''' share one handler that picks the page from the sender's name.
''' </summary>
Public Class tab_control_custom
    Private Sub tab_control_custom_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TabControl1.Appearance = TabAppearance.FlatButtons
        TabControl1.ItemSize = New Size(0, 1)
        ' Fixed sizing lets the one-pixel ItemSize height take effect, so the flat tab headers all
        ' but vanish.
        TabControl1.SizeMode = TabSizeMode.Fixed
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button1.Click, Button2.Click
        Try
            Dim buttonName As String
            buttonName = CType(sender, Button).Name
            ' Renaming either button in the designer stops its case from matching, and the empty
            ' Catch hides a sender that is not a Button.
            Select Case buttonName
                Case "Button1"
                    TabControl1.SelectedTab = TabPage1
                Case "Button2"
                    TabControl1.SelectedTab = TabPage2
            End Select
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs)

    End Sub
End Class
