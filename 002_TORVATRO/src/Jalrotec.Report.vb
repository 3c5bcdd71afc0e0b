Imports Microsoft.Office.Interop

Partial Public Class Jalrotec

    ''' <summary>
    ''' PDF report of the sample (FichPath__REPORT): its name, then the images Make_Images wrote
    ''' (measured, corrected and recalculated pole figures, Euler sections, component graph), each
    ''' under its title; images not written are left out.
    ''' </summary>
    Private Sub Make_Report()
        Dim doc As Word._Document = New Word.Document
        doc.PageSetup.Orientation = Word.WdOrientation.wdOrientPortrait
        Dim para = doc.Paragraphs.Add
        para.Range.Text = "Texture analysis of sample " & PREFIXE
        para.Range.InsertParagraphAfter()
        Dim titres() As String = {"Measured pole figures", "Corrected pole figures", "Recalculated pole figures", "Euler sections", "Texture components"}
        Dim fichiers() As String = {FichPath_FDP_RAW, FichPath_FDP_COR, FichPath_FDP_REC, FichPath_EULER_S, FichPath_GRPAH_C}
        For k As Integer = 0 To fichiers.Length - 1
            If IO.File.Exists(fichiers(k)) Then
                para = doc.Paragraphs.Add
                para.Range.Text = titres(k)
                para.Range.InsertParagraphAfter()
                doc.Paragraphs.Add.Range.InlineShapes.AddPicture(fichiers(k))
            End If
        Next
        doc.ExportAsFixedFormat(FichPath__REPORT, Word.WdExportFormat.wdExportFormatPDF)
        doc.Close(SaveChanges:=False)
    End Sub

End Class
