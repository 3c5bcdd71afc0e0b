' Turns a list of bitmaps into a slide deck, one image per blank slide, through PowerPoint
' automation. Each bitmap is first written as a PNG to a uniquely named temp folder, because the
' picture is inserted from a file. Each picture is scaled to fit the slide and centred, then the
' deck is saved and PowerPoint quits. The temp folder is deleted afterwards, then the COM
' references are released.
Imports Microsoft.Office.Interop

Module To_powerpoint
    Public Sub ExportBitmapsToPowerPoint(images As List(Of Bitmap), outputPath As String)
        ' Create PowerPoint application instance
        Dim pptApp As New PowerPoint.Application()
        Dim pptPresentation As PowerPoint.Presentation = pptApp.Presentations.Add(Microsoft.Office.Core.MsoTriState.msoTrue)

        ' Get temp directory for image storage
        Dim tempDir As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "PPT_Images_" & Guid.NewGuid().ToString())
        ' The Guid in the folder name keeps separate exports from sharing image files.
        System.IO.Directory.CreateDirectory(tempDir)

        Try
            For i As Integer = 0 To images.Count - 1
                Dim bmp As Bitmap = images(i)
                Dim imagePath As String = System.IO.Path.Combine(tempDir, $"image_{i}.png")

                ' Save bitmap to temp file
                bmp.Save(imagePath, Imaging.ImageFormat.Png)

                ' Add new slide and image
                Dim slide As PowerPoint.Slide = pptPresentation.Slides.Add(pptPresentation.Slides.Count + 1, PowerPoint.PpSlideLayout.ppLayoutBlank)

                ' Get slide dimensions
                Dim slideWidth As Single = pptPresentation.PageSetup.SlideWidth
                Dim slideHeight As Single = pptPresentation.PageSetup.SlideHeight

                ' Calculate image dimensions (maintain aspect ratio and fill the slide)
                Dim img As PowerPoint.Shape = slide.Shapes.AddPicture(imagePath, Microsoft.Office.Core.MsoTriState.msoFalse, Microsoft.Office.Core.MsoTriState.msoTrue, 0, 0, -1, -1)
                ' AddPicture with width and height of -1 inserts the picture at its native size
                ' and embeds it, so the temp file can be deleted later. The smaller ratio makes
                ' the whole image fit: a 1200x900 image on a 960x540 slide gives ratios 0.8 and
                ' 0.6, so the scale is 0.6 and the size 720x540.
                Dim ratioX As Single = slideWidth / img.Width
                Dim ratioY As Single = slideHeight / img.Height
                Dim scale As Single = Math.Min(ratioX, ratioY)

                ' Resize image to fill the slide
                img.LockAspectRatio = Microsoft.Office.Core.MsoTriState.msoFalse
                ' With the aspect lock off, setting Width does not also change Height before
                ' Height is multiplied by the same scale.
                img.Width *= scale
                img.Height *= scale

                ' Center the image
                img.Left = (slideWidth - img.Width) / 2
                ' In the example, Left = (960-720)/2 = 120 and Top = 0.
                img.Top = (slideHeight - img.Height) / 2
            Next

            ' Save and cleanup
            pptPresentation.SaveAs(outputPath, PowerPoint.PpSaveAsFileType.ppSaveAsDefault, Microsoft.Office.Core.MsoTriState.msoTriStateMixed)
            pptPresentation.Close()
            pptApp.Quit()

        Finally
            ' Cleanup temp files
            If System.IO.Directory.Exists(tempDir) Then
                Try
                    ' A failed delete is swallowed, so it does not replace the outcome of the
                    ' export.
                    System.IO.Directory.Delete(tempDir, True)
                Catch ex As Exception
                    ' Ignore cleanup errors
                End Try
            End If
        End Try

        ReleaseObject(pptPresentation)
        ReleaseObject(pptApp)
    End Sub

    Private Sub ReleaseObject(obj As Object)
        Try
            If obj IsNot Nothing Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            End If
        Catch
        Finally
            obj = Nothing
            ' GC.Collect runs even when the object is Nothing or the release fails.
            GC.Collect()
        End Try
    End Sub
End Module
