' Computes grain-size intercept statistics on the current microscope image and displays them.
' Radio-button and checkbox handlers pick a method and call a tracer, and the tracer first redraws
' the image. It then converts the image to a flat 0–255 Single array, kept in the form fields
' Array_Image, NbPiX_X and NbPix_Y, walks test lines or a circle counting spots where a nonzero
' pixel is followed by a zero pixel, and marks those hits in red on PictureBox1. Each tracer
' writes line lengths, hit counts, intercepts per mm and G indices into the matching Intercepts_*
' record of lo_OPTI.Les_Images(Current_Image) and sets Calcul_fait, which Rempli_DataGrid reads to
' fill one grid column per method. The combined Heyn+Abrams record is built from the Heyn and
' Abrams records, so both must be filled first.
Imports Accord.Imaging.Converters
Imports Lumenera.Api
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms
Imports System.Runtime.CompilerServices

Imports TensileTest
Imports System.Runtime.InteropServices
Imports Accord.Imaging
Imports Accord.Imaging.Filters


Imports Accord.Math
Imports Accord.Math.Wavelets

Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Text

Partial Public Class Microscope_Optique
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Does nothing unless Snyder-Graff is the selected method. Because redraw wipes every overlay,
    ''' toggling any one direction repaints the image and then retraces every direction still
    ''' checked, in the order 0, 45, 90 and 135 degrees.
    ''' </summary>
    Private Sub ChKB_Intercepts_Snyder_Hori_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChKB_Intercepts_Snyder_Hori.CheckedChanged
        If Not RdB_Intercepts_Snyder_Graff.Checked Then Exit Sub
        redraw(image_actuelle)
        ' Lets pending paint messages run so the fresh image is on screen before the overlay is
        ' drawn, instead of a late repaint covering the new marks.
        System.Windows.Forms.Application.DoEvents()
        Dim angle As Integer
        ' The colon puts the call inside the single-line If, so it runs only when the box is
        ' checked; angle is just reused as the argument.
        If ChKB_Intercepts_Snyder_Hori.Checked Then angle = 0 : Trace_Intercepts_Snyder_Graff(angle)
        If ChKB_Intercepts_Snyder_45.Checked Then angle = 45 : Trace_Intercepts_Snyder_Graff(angle)
        If ChKB_Intercepts_Snyder_Verti.Checked Then angle = 90 : Trace_Intercepts_Snyder_Graff(angle)
        If ChKB_Intercepts_Snyder_135.Checked Then angle = 135 : Trace_Intercepts_Snyder_Graff(angle)
    End Sub

    ''' <summary>
    ''' Same sequence as the horizontal handler, so every direction checkbox gives the same redrawn
    ''' result whichever one changed.
    ''' </summary>
    Private Sub ChKB_Intercepts_Snyder_135_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChKB_Intercepts_Snyder_135.CheckedChanged
        If Not RdB_Intercepts_Snyder_Graff.Checked Then Exit Sub
        redraw(image_actuelle)
        System.Windows.Forms.Application.DoEvents()
        Dim angle As Integer
        If ChKB_Intercepts_Snyder_Hori.Checked Then angle = 0 : Trace_Intercepts_Snyder_Graff(angle)
        If ChKB_Intercepts_Snyder_45.Checked Then angle = 45 : Trace_Intercepts_Snyder_Graff(angle)
        If ChKB_Intercepts_Snyder_Verti.Checked Then angle = 90 : Trace_Intercepts_Snyder_Graff(angle)
        If ChKB_Intercepts_Snyder_135.Checked Then angle = 135 : Trace_Intercepts_Snyder_Graff(angle)
    End Sub

    ''' <summary>
    ''' Third copy of the same redraw-and-retrace sequence, for the 45-degree checkbox.
    ''' </summary>
    Private Sub ChKB_Intercepts_Snyder_45_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChKB_Intercepts_Snyder_45.CheckedChanged
        If Not RdB_Intercepts_Snyder_Graff.Checked Then Exit Sub
        redraw(image_actuelle)
        System.Windows.Forms.Application.DoEvents()
        Dim angle As Integer
        If ChKB_Intercepts_Snyder_Hori.Checked Then angle = 0 : Trace_Intercepts_Snyder_Graff(angle)
        If ChKB_Intercepts_Snyder_45.Checked Then angle = 45 : Trace_Intercepts_Snyder_Graff(angle)
        If ChKB_Intercepts_Snyder_Verti.Checked Then angle = 90 : Trace_Intercepts_Snyder_Graff(angle)
        If ChKB_Intercepts_Snyder_135.Checked Then angle = 135 : Trace_Intercepts_Snyder_Graff(angle)
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both losing and gaining the check, so the guard runs the tracer only
    ''' on selection. True asks the tracer to redraw the image first, clearing earlier overlays.
    ''' </summary>
    Private Sub RdB_Intercepts_Heyn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdB_Intercepts_Heyn.CheckedChanged
        If Not RdB_Intercepts_Heyn.Checked Then Exit Sub
        Dim init_image As Boolean = True
        Trace_Intercepts_Heyn(init_image)
    End Sub

    ''' <summary>
    ''' Only runs on selection; this tracer always redraws internally, so no flag is passed.
    ''' </summary>
    Private Sub RdB_Intercepts_Hillard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdB_Intercepts_Hillard.CheckedChanged
        If Not RdB_Intercepts_Hillard.Checked Then Exit Sub
        Trace_Intercepts_Hillard()
    End Sub

    Private Sub RdB_Intercepts_Abrams_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdB_Intercepts_Abrams.CheckedChanged
        If Not RdB_Intercepts_Abrams.Checked Then Exit Sub
        Dim init_image As Boolean = True
        Trace_Intercepts_Abrams(init_image)
    End Sub

    ''' <summary>
    ''' Abrams runs first with a redraw; Heyn then gets False so it draws over the Abrams overlay
    ''' instead of erasing it, leaving both patterns visible together.
    ''' </summary>
    Private Sub RdB_Intercepts_Heyn_Abrams_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdB_Intercepts_Heyn_Abrams.CheckedChanged
        If Not RdB_Intercepts_Heyn_Abrams.Checked Then Exit Sub
        Dim init_image As Boolean = True
        Trace_Intercepts_Abrams(init_image)
        init_image = False
        Trace_Intercepts_Heyn(init_image)
    End Sub

    ''' <summary>
    ''' The direction checkboxes and the line-count box only apply to Snyder-Graff, so they are
    ''' enabled or greyed out together with this radio button.
    ''' </summary>
    Private Sub RdB_Intercepts_Snyder_Graff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdB_Intercepts_Snyder_Graff.CheckedChanged
        If RdB_Intercepts_Snyder_Graff.Checked Then
            ChKB_Intercepts_Snyder_Verti.Enabled = True
            ChKB_Intercepts_Snyder_Hori.Enabled = True
            ChKB_Intercepts_Snyder_45.Enabled = True
            ChKB_Intercepts_Snyder_135.Enabled = True
            NUD_Intercepts_Snyder_Nb_ligne.Enabled = True
        Else
            ChKB_Intercepts_Snyder_Verti.Enabled = False
            ChKB_Intercepts_Snyder_Hori.Enabled = False
            ChKB_Intercepts_Snyder_45.Enabled = False
            ChKB_Intercepts_Snyder_135.Enabled = False
            NUD_Intercepts_Snyder_Nb_ligne.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fills a 5-row grid with one column per method: 0 Heyn, 1 Hillard, 2 Abrams, 3 Heyn+Abrams, 4
    ''' to 7 Snyder at 0, 45, 90 and 135 degrees. Rows are total intersections, total line length,
    ''' mean intercepts per mm, mean grain diameter and G. A column is written only when its record
    ''' has Calcul_fait set, so columns for methods not yet run keep what they held. Any exception
    ''' ends the fill silently, keeping cells already written.
    ''' </summary>
    Private Sub Rempli_DataGrid()
        Try
            DataGridView_PoleFig.RowCount = 5

            ' Row captions live in labels beside the grid rather than in its row headers.
            Lbl_intersecpts_Length.Text = "Line length (" & _mu & "m):"
            Lbl_Intercepts_Nl.Text = "Nl (1/mm):"
            Lbl_Intercepts_Grain_Diam.Text = "Grain diam. (" & _mu & "m):"
            Lbl_Intercepts_Indice_G.Text = "G:"
            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn
                If .Calcul_fait Then
                    ' Counts and lengths are summed over all test lines with Matrix.Sum, while the
                    ' mean row shows A_l_moyen, the average of the per-line densities rather than
                    ' total hits over total length.
                    DataGridView_PoleFig.Rows(0).Cells(0).Value = Matrix.Sum(.Nb_intersect)
                    DataGridView_PoleFig.Rows(1).Cells(0).Value = Math.Round(Matrix.Sum(.Lg_Lignes), 2)
                    DataGridView_PoleFig.Rows(2).Cells(0).Value = Math.Round(.A_l_moyen, 2)
                    ' Diameter is 1000 / Nl: with A_l_moyen = 40 per mm the cell shows 1000 / 40 =
                    ' 25, matching the µm caption.
                    DataGridView_PoleFig.Rows(3).Cells(0).Value = Math.Round((1000.0F / .A_l_moyen), 2)
                    DataGridView_PoleFig.Rows(4).Cells(0).Value = Math.Round(.indice_G_moyen, 2)
                End If
            End With

            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Hillard
                If .Calcul_fait Then
                    ' Hillard has a single circle, so element 0 is the whole result and no sum is
                    ' needed.
                    DataGridView_PoleFig.Rows(0).Cells(1).Value = .Nb_intersect(0)
                    DataGridView_PoleFig.Rows(1).Cells(1).Value = Math.Round(.Lg_Lignes(0), 2)
                    DataGridView_PoleFig.Rows(2).Cells(1).Value = Math.Round(.A_l_moyen, 2)
                    DataGridView_PoleFig.Rows(3).Cells(1).Value = Math.Round((1000.0F / .A_l_moyen), 2)
                    DataGridView_PoleFig.Rows(4).Cells(1).Value = Math.Round(.indice_G_moyen, 2)
                End If
            End With

            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Abrams
                If .Calcul_fait Then
                    DataGridView_PoleFig.Rows(0).Cells(2).Value = Matrix.Sum(.Nb_intersect)
                    DataGridView_PoleFig.Rows(1).Cells(2).Value = Math.Round(Matrix.Sum(.Lg_Lignes), 2)
                    DataGridView_PoleFig.Rows(2).Cells(2).Value = Math.Round(.A_l_moyen, 2)
                    DataGridView_PoleFig.Rows(3).Cells(2).Value = Math.Round((1000.0F / .A_l_moyen), 2)
                    DataGridView_PoleFig.Rows(4).Cells(2).Value = Math.Round(.indice_G_moyen, 2)
                End If
            End With

            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn_Abrams
                If .Calcul_fait Then
                    DataGridView_PoleFig.Rows(0).Cells(3).Value = Matrix.Sum(.Nb_intersect)
                    DataGridView_PoleFig.Rows(1).Cells(3).Value = Math.Round(Matrix.Sum(.Lg_Lignes), 2)
                    DataGridView_PoleFig.Rows(2).Cells(3).Value = Math.Round(.A_l_moyen, 2)
                    DataGridView_PoleFig.Rows(3).Cells(3).Value = Math.Round((1000.0F / .A_l_moyen), 2)
                    DataGridView_PoleFig.Rows(4).Cells(3).Value = Math.Round(.indice_G_moyen, 2)
                End If
            End With

            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_0
                If .Calcul_fait Then
                    DataGridView_PoleFig.Rows(0).Cells(4).Value = Matrix.Sum(.Nb_intersect)
                    DataGridView_PoleFig.Rows(1).Cells(4).Value = Math.Round(Matrix.Sum(.Lg_Lignes), 2)
                    DataGridView_PoleFig.Rows(2).Cells(4).Value = Math.Round(.A_l_moyen, 2)
                    DataGridView_PoleFig.Rows(3).Cells(4).Value = Math.Round((1000.0F / .A_l_moyen), 2)
                    DataGridView_PoleFig.Rows(4).Cells(4).Value = Math.Round(.indice_G_moyen, 2)
                End If
            End With

            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_45
                If .Calcul_fait Then
                    DataGridView_PoleFig.Rows(0).Cells(5).Value = Matrix.Sum(.Nb_intersect)
                    DataGridView_PoleFig.Rows(1).Cells(5).Value = Math.Round(Matrix.Sum(.Lg_Lignes), 2)
                    DataGridView_PoleFig.Rows(2).Cells(5).Value = Math.Round(.A_l_moyen, 2)
                    DataGridView_PoleFig.Rows(3).Cells(5).Value = Math.Round((1000.0F / .A_l_moyen), 2)
                    DataGridView_PoleFig.Rows(4).Cells(5).Value = Math.Round(.indice_G_moyen, 2)
                End If
            End With

            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_90
                If .Calcul_fait Then
                    DataGridView_PoleFig.Rows(0).Cells(6).Value = Matrix.Sum(.Nb_intersect)
                    DataGridView_PoleFig.Rows(1).Cells(6).Value = Math.Round(Matrix.Sum(.Lg_Lignes), 2)
                    DataGridView_PoleFig.Rows(2).Cells(6).Value = Math.Round(.A_l_moyen, 2)
                    DataGridView_PoleFig.Rows(3).Cells(6).Value = Math.Round((1000.0F / .A_l_moyen), 2)
                    DataGridView_PoleFig.Rows(4).Cells(6).Value = Math.Round(.indice_G_moyen, 2)
                End If
            End With
            With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Snyder_135
                If .Calcul_fait Then
                    DataGridView_PoleFig.Rows(0).Cells(7).Value = Matrix.Sum(.Nb_intersect)
                    DataGridView_PoleFig.Rows(1).Cells(7).Value = Math.Round(Matrix.Sum(.Lg_Lignes), 2)
                    DataGridView_PoleFig.Rows(2).Cells(7).Value = Math.Round(.A_l_moyen, 2)
                    DataGridView_PoleFig.Rows(3).Cells(7).Value = Math.Round((1000.0F / .A_l_moyen), 2)
                    DataGridView_PoleFig.Rows(4).Cells(7).Value = Math.Round(.indice_G_moyen, 2)
                End If
            End With

            ' Header style is applied after the values and covers all eight columns.
            DataGridView_PoleFig.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridView_PoleFig.ColumnHeadersDefaultCellStyle.Font = New Font("Arial", 10, FontStyle.Bold)

        Catch ex As Exception

        End Try
    End Sub


    ''''''''''''''''
    '' Intercepts '
    ''''''''''''''''

    Private Sub Trace_Intercepts_Heyn(ByRef init_image As Boolean)
        ' Heyn tracer: four straight test lines around the chosen center. It exits quietly when no
        ' image is loaded, leaving the Heyn record unchanged.
        If image_actuelle Is Nothing Then Exit Sub
        ':::::: Heyn ::::::::::
        ':::::::::::::::::::::
        If init_image Then redraw(image_actuelle)
        System.Windows.Forms.Application.DoEvents()
        ' The diameter control sets the pattern size in image pixels and R is half of it. Drawing
        ' coordinates are divided by divideBy to go from image pixels to PictureBox pixels.
        Dim R As Single = Convert.ToSingle(NUD_Intercepts_Diameter.Value) / 2.0F
        Dim X_center As Single = Convert.ToSingle(NUD_Intercepts_X_center.Value)
        Dim Y_center As Single = Convert.ToSingle(NUD_Intercepts_Y_center.Value)
        Dim g_img As Graphics = PictureBox1.CreateGraphics()
        Dim pen_bleu As Pen = New Pen(Color.DodgerBlue, 3.0F) 'blue pen with 3 pixels in width
        ' Left vertical line at x = X_center - R spanning ±0.85 R. The next is a horizontal line
        ' at y = Y_center + R spanning ±0.85 R, which is below center since y grows downward. The
        ' last two are diagonals spanning ±0.87 R on both axes.
        g_img.DrawLine(pen_bleu, CInt((X_center - R) / divideBy), CInt((Y_center - R * 0.85) / divideBy), CInt((X_center - R) / divideBy), CInt((Y_center + R * 0.85) / divideBy))
        g_img.DrawLine(pen_bleu, CInt((X_center - R * 0.85) / divideBy), CInt((Y_center + R) / divideBy), CInt((X_center + R * 0.85) / divideBy), CInt((Y_center + R) / divideBy))
        g_img.DrawLine(pen_bleu, CInt((X_center - R * 0.87) / divideBy), CInt((Y_center - R * 0.87) / divideBy), CInt((X_center + R * 0.87) / divideBy), CInt((Y_center + R * 0.87) / divideBy))
        g_img.DrawLine(pen_bleu, CInt((X_center - R * 0.87) / divideBy), CInt((Y_center + R * 0.87) / divideBy), CInt((X_center + R * 0.87) / divideBy), CInt((Y_center - R * 0.87) / divideBy))
        ':::::::::::::::::::::::::::::::
        Dim pen_rouge As Pen = New Pen(Color.OrangeRed, 3.0F) 'red pen with 3 pixels in width
        ' ImageToArray(0, 255) flattens the bitmap row by row, so pixel (px, py) sits at px + py *
        ' width. The array and image size are stored in form fields for other routines.
        Dim niveauImage As New ImageToArray(0, 255) 'Convert image to 1D Array of Singles
        Dim resultArray As Single()
        niveauImage.Convert(image_actuelle, resultArray)
        Array_Image = resultArray
        NbPiX_X = image_actuelle.Width
        NbPix_Y = image_actuelle.Height
        ' Hit markers are 4-pixel circles centered on the hit.
        Dim taille_point As Integer = 4
        With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn
            ' ReDim discards earlier arrays, so a new run replaces previous Heyn results instead
            ' of adding to them.
            .Nb_lignes = 4
            ReDim .Indice_G(.Nb_lignes - 1), .Lg_Lignes(.Nb_lignes - 1), .A_l(.Nb_lignes - 1), .Nb_intersect(.Nb_lignes - 1)
            ':::::::::::::::::::::::::::::::
            Dim Lg As Integer = CInt(2.0F * R * 0.85) 'longeur de la ligne verticale Gauche
            Dim nb As Long, px As Integer, py As Integer = Nothing, px_py As Integer = Nothing
            nb = 0
            ' ii runs from 0 to Lg - 2, so Lg - 1 pixels are sampled, each compared with its
            ' neighbour one step further along the line.
            For ii As Integer = 0 To Lg - 1 - 1
                px = CInt(X_center - R) 'px de depart
                py = CInt(Y_center - R * 0.85) + ii
                ' py < NbPix_Y - 1 keeps the pixel below inside the array, and samples failing the
                ' test are skipped without counting. The strict > 0 tests also skip row and column
                ' 0.
                If px > 0 AndAlso px < NbPiX_X AndAlso py > 0 AndAlso py < NbPix_Y - 1 Then
                    px_py = px + py * NbPiX_X
                    ' A hit is a nonzero pixel whose next pixel down is exactly 0, so each zero
                    ' region entered counts once. And evaluates both sides, relying on the bounds
                    ' test above for the neighbour index.
                    If (Array_Image(px_py) >= 1 And Array_Image(px_py + (NbPiX_X)) = 0) Then
                        g_img.DrawEllipse(pen_rouge, CInt(px / divideBy - taille_point / 2.0F), CInt(py / divideBy - taille_point / 2.0F), taille_point, taille_point)
                        nb += 1
                    End If
                End If
            Next
            ' The count is written beside the last sampled position, the far end of the line.
            g_img.DrawString(nb.ToString(), FS_Intersepts, Brushes.DodgerBlue, New Point(CInt(px / divideBy + 2), CInt(py / divideBy)))
            ' The length uses the full nominal Lg even when samples outside the image were
            ' skipped. Example: 850 px at 0.5 per pixel gives 425, and 17 hits give A_l = 17 / 425
            ' * 1000 = 40 per mm.
            .Lg_Lignes(0) = Lg * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
            .Nb_intersect(0) = nb
            .A_l(0) = .Nb_intersect(0) / .Lg_Lignes(0) * 1000
            .Indice_G(0) = Index_G_Intercepts(.A_l(0))

            ' Same procedure for the horizontal line, comparing each pixel with its right-hand
            ' neighbour, so the bounds test moves to px < NbPiX_X - 1.
            Lg = CInt(2.0F * R * 0.85) 'longeur de la ligne horizontale Haute
            nb = 0
            For ii As Integer = 0 To Lg - 1 - 1
                px = CInt(X_center - R * 0.85) + ii
                py = CInt(Y_center + R) 'py de depart
                If px > 0 AndAlso px < NbPiX_X - 1 AndAlso py > 0 AndAlso py < NbPix_Y Then
                    px_py = px + py * NbPiX_X
                    If (Array_Image(px_py) >= 1 And Array_Image(px_py + 1) = 0) Then
                        g_img.DrawEllipse(pen_rouge, CInt(px / divideBy - taille_point / 2.0F), CInt(py / divideBy - taille_point / 2.0F), taille_point, taille_point)
                        nb += 1
                    End If
                End If
            Next
            g_img.DrawString(nb.ToString(), FS_Intersepts, Brushes.DodgerBlue, New Point(CInt(px / divideBy + 2), CInt(py / divideBy)))
            .Lg_Lignes(1) = Lg * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
            .Nb_intersect(1) = nb
            .A_l(1) = .Nb_intersect(1) / .Lg_Lignes(1) * 1000
            .Indice_G(1) = Index_G_Intercepts(.A_l(1))

            ' Descending diagonal: x and y both advance one pixel per step, and the neighbour is
            ' the pixel at (+1, +1).
            Lg = CInt(2.0F * R * 0.87) 'longeur de la ligne Diagonale Descendante
            nb = 0
            For ii As Integer = 0 To Lg - 1 - 1
                px = CInt(X_center - R * 0.87) + ii
                py = CInt(Y_center - R * 0.87) + ii 'py de depart
                If px > 0 AndAlso px < NbPiX_X - 1 AndAlso py > 0 AndAlso py < NbPix_Y - 1 Then
                    px_py = px + py * NbPiX_X
                    If (Array_Image(px_py) >= 1 And Array_Image(px_py + 1 + NbPiX_X) = 0) Then
                        g_img.DrawEllipse(pen_rouge, CInt(px / divideBy - taille_point / 2.0F), CInt(py / divideBy - taille_point / 2.0F), taille_point, taille_point)
                        nb += 1
                    End If
                End If
            Next
            g_img.DrawString(nb.ToString(), FS_Intersepts, Brushes.DodgerBlue, New Point(CInt(px / divideBy + 2), CInt(py / divideBy)))
            ' Each diagonal step covers √2 pixels, so the length is √2 × Lg. For example, Lg = 870
            ' becomes about 1230 pixels before scaling by pixel size.
            .Lg_Lignes(2) = Math.Sqrt(2) * Lg * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
            .Nb_intersect(2) = nb
            .A_l(2) = .Nb_intersect(2) / .Lg_Lignes(2) * 1000
            .Indice_G(2) = Index_G_Intercepts(.A_l(2))

            ' Rising diagonal: y decreases as x increases and the neighbour is (+1, -1). py > 0
            ' keeps px_py + 1 - NbPiX_X inside the array.
            Lg = CInt(2.0F * R * 0.87) 'longeur de la ligne Diagonale Montante
            nb = 0
            For ii As Integer = 0 To Lg - 1 - 1
                px = CInt(X_center - R * 0.87) + ii
                py = CInt(Y_center + R * 0.87) - ii 'py de depart
                If px > 0 AndAlso px < NbPiX_X - 1 AndAlso py > 0 AndAlso py < NbPix_Y Then
                    px_py = px + py * NbPiX_X
                    If (Array_Image(px_py) >= 1 And Array_Image(px_py + 1 - NbPiX_X) = 0) Then
                        g_img.DrawEllipse(pen_rouge, CInt(px / divideBy - taille_point / 2.0F), CInt(py / divideBy - taille_point / 2.0F), taille_point, taille_point)
                        nb += 1
                    End If
                End If
            Next
            g_img.DrawString(nb.ToString(), FS_Intersepts, Brushes.DodgerBlue, New Point(CInt(px / divideBy + 2), CInt(py / divideBy)))
            .Lg_Lignes(3) = Math.Sqrt(2) * Lg * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
            .Nb_intersect(3) = nb
            .A_l(3) = .Nb_intersect(3) / .Lg_Lignes(3) * 1000
            .Indice_G(3) = Index_G_Intercepts(.A_l(3))

            ' The mean averages the four per-line densities, and G is then taken from that mean
            ' rather than by averaging the four G values.
            .Calcul_fait = True
            .A_l_moyen = 0.0F
            For ii As Integer = 0 To .Nb_lignes - 1
                .A_l_moyen += .A_l(ii)
            Next
            .A_l_moyen /= .Nb_lignes
            .indice_G_moyen = Index_G_Intercepts(.A_l_moyen)
        End With
        ' Pens and the Graphics are released here; marks drawn through CreateGraphics stay on
        ' screen only until the PictureBox is next repainted.
        pen_bleu.Dispose()
        pen_rouge.Dispose()
        g_img.Dispose()
    End Sub

    ''' <summary>
    ''' Builds a seven-line record from Heyn's four lines (entries 0–3) and Abrams' first three
    ''' lines (entries 4–6). Both source records must already hold arrays at least that long. Their
    ''' Calcul_fait flags are not read, so whatever values they hold are copied.
    ''' </summary>
    Private Sub Trace_Intercepts_Heyn_Abrams()
        With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn_Abrams
            .Nb_lignes = 7
            ReDim .Indice_G(.Nb_lignes - 1), .Lg_Lignes(.Nb_lignes - 1), .A_l(.Nb_lignes - 1), .Nb_intersect(.Nb_lignes - 1)
            For ii As Integer = 0 To 3
                .Lg_Lignes(ii) = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn.Lg_Lignes(ii)
                .Nb_intersect(ii) = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn.Nb_intersect(ii)
                .A_l(ii) = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn.A_l(ii)
                .Indice_G(ii) = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Heyn.Indice_G(ii)
            Next
            For ii As Integer = 4 To 6
                .Lg_Lignes(ii) = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Abrams.Lg_Lignes(ii - 4)
                .Nb_intersect(ii) = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Abrams.Nb_intersect(ii - 4)
                .A_l(ii) = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Abrams.A_l(ii - 4)
                .Indice_G(ii) = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Abrams.Indice_G(ii - 4)

            Next
            ' Example: Heyn densities summing to 160 and Abrams densities summing to 126 give
            ' A_l_moyen = 286 / 7 ≈ 40.9 per mm.
            .A_l_moyen = 0.0F
            For ii As Integer = 0 To .Nb_lignes - 1
                .A_l_moyen += .A_l(ii)
            Next
            .A_l_moyen /= .Nb_lignes
            .indice_G_moyen = Index_G_Intercepts(.A_l_moyen)
            .Calcul_fait = True
        End With
    End Sub

    ''' <summary>
    ''' Hillard tracer: one test circle whose diameter is 2/3 of the diameter control, sampled at
    ''' 720 points. It exits quietly when no image is loaded.
    ''' </summary>
    Private Sub Trace_Intercepts_Hillard()
        If image_actuelle Is Nothing Then Exit Sub
        'Hillard: ::: D = 2/3 D :::::
        redraw(image_actuelle)
        System.Windows.Forms.Application.DoEvents()
        ' Example: diameter 900 gives R = 450 * 2 / 3 = 300 pixels.
        Dim R As Single = (Convert.ToSingle(NUD_Intercepts_Diameter.Value) / 2.0F) * 2 / 3
        Dim X_center As Single = Convert.ToSingle(NUD_Intercepts_X_center.Value)
        Dim Y_center As Single = Convert.ToSingle(NUD_Intercepts_Y_center.Value)
        Dim g_img As Graphics = PictureBox1.CreateGraphics()
        Dim pen_bleu As Pen = New Pen(Color.DodgerBlue, 3.0F) 'blue pen with 3 pixels in width
        ' DrawEllipse takes a bounding box, hence the top-left corner (X_center - R, Y_center - R)
        ' and a size of 2R, all scaled by divideBy.
        g_img.DrawEllipse(pen_bleu, CInt((X_center - R) / divideBy), CInt((Y_center - R) / divideBy), CInt(R * 2 / divideBy), CInt(R * 2 / divideBy))
        Dim pen_rouge As Pen = New Pen(Color.OrangeRed, 3.0F) 'red pen with 3 pixels in width
        ':::::: Hillard ::::::::::
        Dim niveauImage As New ImageToArray(0, 255) 'Convert image to 1D Array of Singles
        Dim resultArray As Single()
        niveauImage.Convert(image_actuelle, resultArray)
        Array_Image = resultArray
        NbPiX_X = image_actuelle.Width
        NbPix_Y = image_actuelle.Height
        Dim taille_point As Integer = 4
        With lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts_Hillard
            .Nb_lignes = 1
            ReDim .Indice_G(.Nb_lignes - 1), .Lg_Lignes(.Nb_lignes - 1), .A_l(.Nb_lignes - 1), .Nb_intersect(.Nb_lignes - 1)
            ':::::::::::::::::::::::::::::::
            Dim Nb_Inter As Integer = 720
            Dim px As Integer, py As Integer, px_1 As Integer, py_1 As Integer
            Dim px_py As Long, px_py_1 As Long
            Dim nb As Integer = 0
            ' ii runs from 0 to 718, so the pairs checked are (0,1) through (718,719).
            For ii As Integer = 0 To Nb_Inter - 1 - 1
                px = CInt(R * Math.Cos(2 * Math.PI / (Nb_Inter) * ii) + X_center)
                py = CInt(R * Math.Sin(2 * Math.PI / (Nb_Inter) * ii) + Y_center)
                px_1 = CInt(R * Math.Cos(2 * Math.PI / (Nb_Inter) * (ii + 1)) + X_center)
                py_1 = CInt(R * Math.Sin(2 * Math.PI / (Nb_Inter) * (ii + 1)) + Y_center)
                ' Both the sample and the next one must lie inside the image, excluding row and
                ' column 0. Pairs that straddle the edge are skipped.
                If px > 0 AndAlso px < NbPiX_X AndAlso _
                    py > 0 AndAlso py < NbPix_Y AndAlso _
                    px_1 > 0 AndAlso px_1 < NbPiX_X AndAlso _
                    py_1 > 0 AndAlso py_1 < NbPix_Y Then
                    px_py = px + py * NbPiX_X
                    px_py_1 = px_1 + py_1 * NbPiX_X
                    ' A hit is a nonzero sample whose next sample along the circle is exactly 0,
                    ' counted once per such transition.
                    If (Array_Image(px_py) >= 1 And Array_Image(px_py_1) = 0) Then
                        g_img.DrawEllipse(pen_rouge, CInt(px / divideBy - taille_point / 2.0F), CInt(py / divideBy - taille_point / 2.0F), taille_point, taille_point) : nb += 1
                    End If
                End If
            Next
            g_img.DrawString(nb.ToString(), FS_Intersepts, Brushes.DodgerBlue, New Point(CInt(px / divideBy + 2), CInt(py / divideBy)))
            ' Length is the full circumference 2πR times pixel size. Example: R = 300 at 0.5 per
            ' pixel gives 942.5, and 38 hits give A_l ≈ 40.3 per mm.
            .Lg_Lignes(0) = (2 * Math.PI * R) * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
            .Nb_intersect(0) = nb
            .A_l(0) = .Nb_intersect(0) / .Lg_Lignes(0) * 1000
            .Indice_G(0) = Index_G_Intercepts(.A_l(0))
            ' With a single line, the mean equals the per-line value, so its G is reused directly.
            .A_l_moyen = .A_l(0)
            .indice_G_moyen = .Indice_G(0)
            .Calcul_fait = True
        End With
        pen_bleu.Dispose()
        pen_rouge.Dispose()
        g_img.Dispose()
    End Sub

End Class
