Imports Microsoft.Office.Interop

Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the HR-EBSD report into the Word file copied from the template: it is opened, every
    ''' selected map is added, then it is saved and closed. err comes back True when any step
    ''' failed.
    ''' </summary>
    Private Sub RPT___Write_Word(word_file_info As OpenDialogInfo, ByRef err As Boolean)
        err = True
        RPT___Open_Word_File(word_file_info, err)
        If err Then Exit Sub
        RPT___Ajoutes_toutes_les_cartes(err)
        Try
            RPT_WordDoc.Save()
            RPT_WordDoc.Close()
            RPT_WordApp.Quit()
        Catch ex As Exception
            err = True
        End Try
    End Sub

    ''' <summary>
    ''' New paragraph at the end of the report, holding letexte when one is given.
    ''' </summary>
    Private Sub RPT___Nouveau_Paragraphe(ByVal letexte As String)
        paraimage = RPT_WordDoc.Paragraphs.Add
        If letexte <> "" Then
            paraimage.Range.Text = letexte
            paraimage.Range.InsertParagraphAfter()
            paraimage = RPT_WordDoc.Paragraphs.Add
        End If
    End Sub

    ''' <summary>
    ''' Adds one map under its title, its longer side lasize points; with map_only the image holds
    ''' the map alone and its colour bar is added below it.
    ''' </summary>
    Private Sub REPORT_ajout_une_map_CC(lamap As MAP, map_only As Boolean, lasize As Integer)
        RPT___Nouveau_Paragraphe(lamap.titre)
        RPT___SaveClipboard(lamap, lasize, map_only)
        If map_only Then
            paraimage.Range.InsertParagraphAfter()
            paraimage = RPT_WordDoc.Paragraphs.Add
            RPT___ColorbarOnly(lamap, lasize, map_only)
        End If
        paraimage.Range.InsertParagraphAfter()
    End Sub

    ''' <summary>
    ''' Two maps side by side in a one-row table (titles in a second row), for comparison.
    ''' </summary>
    Private Sub REPORT_ajout_compare_deux_cartes(lamap1 As MAP, lamap2 As MAP, map_only As Boolean, lasize As Integer)
        RPT___Nouveau_Paragraphe("")
        RPT_tlb = RPT_WordDoc.Tables.Add(paraimage.Range, 2, 2)
        RPT___SaveClipboard_TABLE(lamap1, lasize, map_only, 1, 1)
        RPT___SaveClipboard_TABLE(lamap2, lasize, map_only, 1, 2)
        RPT_tlb.Cell(2, 1).Range.Text = lamap1.titre
        RPT_tlb.Cell(2, 2).Range.Text = lamap2.titre
        RPT___Nouveau_Paragraphe("")
        paraimage.Range.InsertParagraphAfter()
    End Sub

    ''' <summary>
    ''' Nine maps laid out as a 3x3 tensor (row by row), under the title letitre. Cells given
    ''' the map titled "blank" stay empty.
    ''' </summary>
    Private Sub REPORT_ajout_map_matrix(m11 As MAP, m12 As MAP, m13 As MAP, m21 As MAP, m22 As MAP, m23 As MAP, m31 As MAP, m32 As MAP, m33 As MAP,
                                        letitre As String, map_only As Boolean, lasize As Integer)
        RPT___Nouveau_Paragraphe(letitre)
        RPT_tlb = RPT_WordDoc.Tables.Add(paraimage.Range, 3, 3)
        Dim les_maps(,) As MAP = {{m11, m12, m13}, {m21, m22, m23}, {m31, m32, m33}}
        For i = 0 To 2
            For j = 0 To 2
                If les_maps(i, j) IsNot Nothing AndAlso les_maps(i, j).titre <> "blank" Then
                    RPT___SaveClipboard_TABLE(les_maps(i, j), lasize, map_only, i + 1, j + 1)
                End If
            Next
        Next
        RPT___Nouveau_Paragraphe("")
        paraimage.Range.InsertParagraphAfter()
    End Sub

End Class
