
Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the HR-EBSD report into the Word file copied from the template: it is opened, every
    ''' selected map is added, then it is saved as it is closed. err comes back True when any
    ''' step failed.
    ''' </summary>
    Private Sub RPT___Write_Word(word_file_info As OpenDialogInfo, ByRef err As Boolean)
        err = True
        RPT___Open_Word_File(word_file_info, err)
        If err Then Exit Sub
        RPT___Ajoutes_toutes_les_cartes(err)
        Try
            RPT_WordDoc.Close(True)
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
    ''' Two maps one after the other, for comparison.
    ''' </summary>
    Private Sub REPORT_ajout_compare_deux_cartes(lamap1 As MAP, lamap2 As MAP, map_only As Boolean, lasize As Integer)
        REPORT_ajout_une_map_CC(lamap1, map_only, lasize)
        REPORT_ajout_une_map_CC(lamap2, map_only, lasize)
    End Sub

    ''' <summary>
    ''' The nine maps of a 3x3 tensor (row by row) under the title letitre; the maps titled
    ''' "blank" fill empty places of the tensor and are left out.
    ''' </summary>
    Private Sub REPORT_ajout_map_matrix(m11 As MAP, m12 As MAP, m13 As MAP, m21 As MAP, m22 As MAP, m23 As MAP, m31 As MAP, m32 As MAP, m33 As MAP,
                                        letitre As String, map_only As Boolean, lasize As Integer)
        RPT___Nouveau_Paragraphe(letitre)
        For Each lamap In {m11, m12, m13, m21, m22, m23, m31, m32, m33}
            If lamap IsNot Nothing AndAlso lamap.titre <> "blank" Then REPORT_ajout_une_map_CC(lamap, map_only, lasize)
        Next
    End Sub

End Class
