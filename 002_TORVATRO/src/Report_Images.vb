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

    ''' <summary>
    ''' The images side by side, ncol per row, each in a cell the size of the first one.
    ''' </summary>
    Public Function Assemble_Images(images As List(Of Bitmap), ncol As Integer) As Bitmap
        ncol = Math.Max(1, Math.Min(ncol, images.Count))
        Dim nlin As Integer = CInt(Math.Ceiling(images.Count / ncol))
        Dim lebmp As New Bitmap(images(0).Width * ncol, images(0).Height * nlin, Imaging.PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(lebmp)
            For i As Integer = 0 To images.Count - 1
                g.DrawImage(images(i), (i Mod ncol) * images(0).Width, (i \ ncol) * images(0).Height)
            Next
        End Using
        Return lebmp
    End Function

End Module
