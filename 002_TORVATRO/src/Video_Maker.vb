''' <summary>
''' Movie maker: images chosen by the user become the frames of an MPEG-4 movie
''' (TORVATRO_Video.make_mpg4_from_image), each scaled to the size of the first one.
''' </summary>
Public Class Video_Maker

    Private les_images As New List(Of Bitmap)

    ''' <summary>
    ''' Image of a colour table indexed (column, row), each cell drawn as facteur x facteur pixels.
    ''' </summary>
    Public Function Image_from_tableau2D_single(ByVal couleurs(,) As Color, ByVal facteur As Integer) As Bitmap
        Dim image As New Bitmap(couleurs.GetLength(0) * facteur, couleurs.GetLength(1) * facteur)
        Using g As Graphics = Graphics.FromImage(image)
            For x As Integer = 0 To couleurs.GetLength(0) - 1
                For y As Integer = 0 To couleurs.GetLength(1) - 1
                    Using pinceau As New SolidBrush(couleurs(x, y))
                        g.FillRectangle(pinceau, x * facteur, y * facteur, facteur, facteur)
                    End Using
                Next
            Next
        End Using
        Return image
    End Function

    Private Sub btn_add_images_Click(sender As Object, e As EventArgs) Handles btn_add_images.Click
        Dim choix As New OpenFileDialog With {.Multiselect = True, .Filter = "Images (*.png;*.bmp;*.jpg;*.tif;*.tiff)|*.png;*.bmp;*.jpg;*.tif;*.tiff"}
        If choix.ShowDialog() <> DialogResult.OK Then Exit Sub
        For Each fichier As String In choix.FileNames
            Dim image As New Bitmap(fichier)
            If les_images.Count > 0 Then image = New Bitmap(image, les_images(0).Size)
            les_images.Add(image)
            ListBox_images.Items.Add(IO.Path.GetFileName(fichier))
        Next
    End Sub

    Private Sub btn_clear_Click(sender As Object, e As EventArgs) Handles btn_clear.Click
        les_images.Clear()
        ListBox_images.Items.Clear()
    End Sub

    Private Sub btn_make_movie_Click(sender As Object, e As EventArgs) Handles btn_make_movie.Click
        If les_images.Count = 0 Then Exit Sub
        make_mpg4_from_image(les_images, "TORVATRO_movie.mp4", CInt(NUD_FPS.Value))
    End Sub

End Class
