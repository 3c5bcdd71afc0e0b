''' <summary>
''' "Add to report" of the figure windows: the images go, one slide each, into the PowerPoint file
''' the user names, as the windows' PowerPoint exports do.
''' </summary>
Module Report_Images

    Public Sub Ajoute_Images_Report(images As List(Of Bitmap), nom_defaut As String)
        If images Is Nothing OrElse images.Count = 0 Then Exit Sub
        Using saveFileDialog As New SaveFileDialog()
            saveFileDialog.Filter = "PowerPoint File (*.pptx)|*.pptx"
            saveFileDialog.Title = "Add to report"
            saveFileDialog.DefaultExt = "pptx"
            saveFileDialog.InitialDirectory = DirName_TORVATRO
            saveFileDialog.FileName = nom_defaut & Date.Now.ToString("yyyyMMdd_HHmmss") & ".pptx"
            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                To_powerpoint.ExportBitmapsToPowerPoint(images, saveFileDialog.FileName)
                Dim myresult = New MessageBox("The file: " & saveFileDialog.FileName & " has been saved in your working directory.", False, False, "succes").ShowDialog
            End If
        End Using
    End Sub

End Module
