Imports System.IO
Imports System.Security.Cryptography

''' <summary>
''' Registration asked at start-up when the vendor's server answers and this computer has not
''' registered yet. The record is kept crypted for the current user (MAIN.USER_INFO_FILE) and
''' sent to the vendor by e-mail with the computer's licence number; closing without registering
''' sets regisclose, which closes the program.
''' </summary>
Public Class Registration_formulaire

    Private Sub btn_register_Click(sender As Object, e As EventArgs) Handles btn_register.Click
        Dim champs() As String = {TB_nom.Text.Trim, TB_prenom.Text.Trim, TB_from.Text.Trim, TB_place.Text.Trim, TB_email.Text.Trim}
        If champs.Any(Function(c) c = "") Or Not TB_email.Text.Contains("@") Then
            Dim msg As New MessageBox("Please fill in every field with a valid e-mail address.", False, False, "echec")
            msg.ShowDialog()
            Exit Sub
        End If
        Dim clair As Byte() = System.Text.Encoding.UTF8.GetBytes(String.Join(vbLf, champs))
        File.WriteAllBytes(MAIN.USER_INFO_FILE, ProtectedData.Protect(clair, Nothing, DataProtectionScope.CurrentUser))
        Try
            Process.Start("mailto:contact@vendor.example?subject=" & Uri.EscapeDataString("TORVATRO registration") &
                          "&body=" & Uri.EscapeDataString(String.Join(vbCrLf, champs) & vbCrLf & licence_number))
        Catch ex As Exception
        End Try
        regisclose = False
        Me.Close()
    End Sub

    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.Close()
    End Sub

    Private Sub Registration_formulaire_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If Not File.Exists(MAIN.USER_INFO_FILE) Then regisclose = True
    End Sub

End Class
