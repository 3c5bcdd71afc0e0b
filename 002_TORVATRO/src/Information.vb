''' <summary>
''' Shows message text in a window whose title, text and OK-button visibility are kept in the shared
''' JTEX_Information state. Affiche_MSG fills that state and shows the form, Load restores the text
''' and button from it, and OK closes and disposes the form.
''' </summary>
Public Class Information
    Private Sub Information_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Text = JTEX_Information.text
        If JTEX_Information.avec_retour = True Then
            btn_OK.Visible = True
        Else : btn_OK.Visible = False
        End If
    End Sub

    Public Sub Rafraichi_Information(ByVal texte As String)
        TextBox1.Text = texte
    End Sub
    Public Sub Ajoute_Information(ByVal texte As String)
        ' Appends on a new line, so the earlier text stays visible.
        TextBox1.Text = TextBox1.Text + Environment.NewLine + texte
    End Sub
    Public Sub Change_titre(ByVal texte As String)
    End Sub

    Public Sub Affiche_MSG(ByVal titre As String, ByVal Texte As String, ByVal retour As Boolean)
        JTEX_Information.avec_retour = retour
        JTEX_Information.text = Texte
        JTEX_Information.titre = titre
        Me.Text = titre
        TextBox1.Text = Texte
        btn_OK.Visible = retour
        Show()
    End Sub


    Private Sub btn_bound_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        Close()
        Dispose()
    End Sub
End Class
