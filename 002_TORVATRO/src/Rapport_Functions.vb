Imports Microsoft.Office.Interop

''' <summary>
''' The running report of the session (word_doc, opened on the first addition): the windows' "Add to
''' report" commands put their figure in it under a title, and the report is written again as a PDF
''' (reportfile, in the report folder) after each addition.
''' </summary>
Module Rapport_Functions

    Private Nb_images_rapport As Integer = 0

    Public Sub Ajoute_image_au_rapport(ByVal limage As Image, ByVal letitre As String)
        If word_doc Is Nothing OrElse Not RPT_ouvert Then
            word_doc = New Word.Document
            word_doc.PageSetup.Orientation = Word.WdOrientation.wdOrientPortrait
            Dim dossier As String = If(String.IsNullOrEmpty(DIR_REPORT), DirName_TORVATRO, DIR_REPORT)
            reportfile = IO.Path.Combine(dossier, "TORVATRO_report.pdf")
            Nb_images_rapport = 0
            RPT_ouvert = True
        End If
        paracorps = word_doc.Paragraphs.Add
        paracorps.Range.Text = letitre
        paracorps.Range.InsertParagraphAfter()
        Nb_images_rapport += 1
        Dim fichier_image As String = IO.Path.Combine(IO.Path.GetDirectoryName(reportfile), "TORVATRO_report_" & Nb_images_rapport.ToString & ".png")
        limage.Save(fichier_image, Imaging.ImageFormat.Png)
        paraimage = word_doc.Paragraphs.Add
        paraimage.Range.InlineShapes.AddPicture(fichier_image)
        paraimage.Range.InsertParagraphAfter()
        word_doc.ExportAsFixedFormat(reportfile, Word.WdExportFormat.wdExportFormatPDF)
    End Sub

    ''' <summary>
    ''' The chart as it shows, on a white background (as the windows save it as PNG).
    ''' </summary>
    Public Function Image_du_graphique(ByVal lechart As Control) As Bitmap
        Dim couleur As Color = lechart.BackColor
        lechart.BackColor = Color.White
        Application.DoEvents()
        Dim bmp As New Bitmap(lechart.Width, lechart.Height, Imaging.PixelFormat.Format32bppArgb)
        lechart.DrawToBitmap(bmp, New Rectangle(0, 0, lechart.Width, lechart.Height))
        lechart.BackColor = couleur
        Return bmp
    End Function

    ''' <summary>
    ''' The figures side by side in one image, in the order given.
    ''' </summary>
    Public Function Images_en_ligne(ByVal les_images As List(Of Image)) As Bitmap
        Dim largeur As Integer = les_images.Sum(Function(im) im.Width)
        Dim hauteur As Integer = les_images.Max(Function(im) im.Height)
        Dim bmp As New Bitmap(largeur, hauteur, Imaging.PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(bmp)
            Dim x As Integer = 0
            For Each im In les_images
                g.DrawImage(im, New Rectangle(x, 0, im.Width, im.Height))
                x += im.Width
            Next
        End Using
        Return bmp
    End Function

End Module
