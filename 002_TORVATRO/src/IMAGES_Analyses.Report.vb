Partial Public Class IMAGES_Analyses
    Inherits System.Windows.Forms.Form

    ' Pages of the PDF report built in PDF_do_un_report, written into this window's document.
    Private Sub PDF_page_de_garde()
        rapport_opti_page_de_garde(word_doc)
    End Sub

    Private Sub ajoute_une_page_carto(ByVal limage As OPTI.Opti_Image)
        rapport_opti_carto(word_doc, limage)
    End Sub

    Private Sub ajoute_une_page_intercepts()
        rapport_opti_intercepts(word_doc, lo_OPTI.Les_Images(lo_OPTI.Current_Image))
    End Sub

    Private Sub ajoute_une_page_planimetrie(ByVal limage As OPTI.Opti_Image)
        rapport_opti_planimetrie(word_doc, limage)
    End Sub

End Class
