''' <summary>
''' "Add to report" of several figures: each goes to the session report (Ajoute_image_au_rapport)
''' under the same title, in the order given.
''' </summary>
Module Report_Images

    Public Sub Ajoute_Images_Report(images As List(Of Bitmap), letitre As String)
        For Each limage As Bitmap In images
            Ajoute_image_au_rapport(limage, letitre)
        Next
    End Sub

End Module
