' Measures grain size on the current labelled image by planimetry, either over the whole image or
' inside a circle, and starts the intercept-line analyses. Planimetry reads the shared label map
' array_labels_grains (one label per pixel, row after row, with values of 0 or below for boundary
' pixels) and the grain count from an earlier grain detection. It builds per-grain pixel counts
' and centroids, drops grains below a minimum size and weights edge grains by one half. Results go
' into the Planimetrie and Planimetrie_Surf records of the current lo_OPTI.Les_Images entry, the
' labels and a histogram, and the shared Germes and Flag_Bord arrays are later drawn as markers by
' the toolbar button. The intercept button either toggles a manual flag or runs every tracing
' routine and then redraws only the selected ones.
Option Explicit On
Imports System.Math
Imports vb = Microsoft.VisualBasic

Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports PureHDF
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports LiveCharts.Wpf.Charts.Base
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Controls
Imports Accord.Math

Partial Public Class IMAGES_Analyses
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs planimetry for the area chosen by the radio buttons: count pixels per grain, drop small
    ''' grains, halve the weight of edge grains, scale by a boundary correction factor, then derive
    ''' mean area, equivalent diameters and a size index.
    ''' </summary>
    Private Sub Btn_Analyse_Image_Planimetrie_Click(sender As Object, e As EventArgs) Handles Btn_Analyse_Image_Planimetrie.Click

        ' The three guards below each show a message and leave before any stored result is
        ' touched.
        If image_actuelle Is Nothing Then
            Dim rr_mail = New MessageBox("There is no current image loaded.", False, False, "echec")
            Dim a15 As DialogResult = rr_mail.ShowDialog
            If a15 = DialogResult.Yes Then
            ElseIf a15 = DialogResult.No Then
            End If
            Exit Sub
        End If

        ' Needs the label map and grain count from grain detection; without them the per-grain
        ' arrays below cannot be sized or indexed.
        If (array_labels_grains Is Nothing Or Nb_Grains_Total < 1) Then
            Dim rr_mail = New MessageBox("The grains have to be detected prior to do planimetry.", False, False, "echec")
            Dim a15 As DialogResult = rr_mail.ShowDialog
            If a15 = DialogResult.Yes Then
            ElseIf a15 = DialogResult.No Then
            End If
            Exit Sub
        End If

        If (lo_OPTI Is Nothing OrElse lo_OPTI.Les_Images Is Nothing) Then
            Dim rrr_mail = New MessageBox("The image list is empty, please fill it prior to perform planimetry analysis.", False, False, "echec")
            Dim aa5 As DialogResult = rrr_mail.ShowDialog
            If aa5 = DialogResult.Yes Then
            ElseIf aa5 = DialogResult.No Then
            End If
            Exit Sub
        End If

        NbPiX_X = image_actuelle.Width
        NbPix_Y = image_actuelle.Height

        ' Both result records are marked as not computed first, so an early exit below leaves them
        ' flagged invalid; they are set back to True only at the end.
        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie.Calcul_fait = False
        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Calcul_fait = False

        Dim Taille_moy_grain As Single

        Dim Nb_Joints As Long

        Dim Surface_image As Single = 1
        Dim Nb_grains_contact_bord As Single

        Dim i As Integer
        Dim j As Integer

        Dim Nb_Grains_Final As Long

        Dim Ellipse_half_Width As Single

        Dim Limit_Ellipse As Single
        Dim Center_Ellipse_X As Single
        Dim Center_Ellipse_Y As Single
        Dim Var_Flag_Bord() As Integer

        Dim Taille_Grain_tempo As Single()
        Dim Vector_Y_Centroid As Single()
        Dim Vector_X_Centroid As Single()

        Dim pen_graff As System.Drawing.Pen

        Dim Label_grain As Long


        If RdB_Planimetry_image.Checked Then

            Dim Nb_Grains_Total_temp As Long

            ReDim Taille_Grain_tempo(Nb_Grains_Total - 1)
            ReDim Flag_Bord(Nb_Grains_Total - 1)

            ReDim Vector_Y_Centroid(Nb_Grains_Total - 1)
            ReDim Vector_X_Centroid(Nb_Grains_Total - 1)

            ' Whole-image area in the objective's units, using the X pixel size squared for both
            ' axes, e.g. 0.5 ^ 2 * 1000 * 800 = 200000.
            Surface_image = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X ^ 2 * NbPiX_X * NbPix_Y

            ' Flag value 1 means the grain is fully inside the area and counts as one grain; it is
            ' lowered to 0.5 for grains touching the edge.
            For k = 0 To Nb_Grains_Total - 1
                Flag_Bord(k) = 1 ' we start hypothesing that no grains is on the side
            Next

            Nb_Joints = 0

            For k = 0 To NbPiX_X * NbPix_Y - 1 ' We scan the pixels in the images.

                ' Grain label L is stored at index L - 1, so labels must run from 1 to
                ' Nb_Grains_Total.
                Label_grain = array_labels_grains(k) ' We get the label's index of the grain

                If Label_grain > 0 Then
                    ' Pixels are stored row by row, so k = i * width + j; e.g. with width 512, k =
                    ' 1030 gives column j = 6 and row i = 2.
                    j = (k Mod NbPiX_X)                         ' We get the i,j position of the pixel.
                    i = ((k - j) / NbPiX_X)

                    Taille_Grain_tempo(Label_grain - 1) += 1 ' We incremente the size of the grain with label N°Label_grain
                    Vector_X_Centroid(Label_grain - 1) += j  ' We incremente the grain centroid vector
                    Vector_Y_Centroid(Label_grain - 1) += i

                    ' Tests first column, last column, first row (k below the width) and last row;
                    ' the first pixel of the last row is caught by j = 0.
                    If j = 0 Or j = NbPiX_X - 1 Or k < NbPiX_X Or k > NbPiX_X * (NbPix_Y - 1) Then

                        Flag_Bord(Label_grain - 1) = 0.5                      ' We put the flag "the grain touches the side" to 0.5

                    End If

                Else
                    ' Pixels without a positive label are counted as grain boundary area.
                    Nb_Joints += 1                          ' We sum all the grains joints surfaces
                End If

            Next

            ReDim Taille_Grain_reduit(Nb_Grains_Total - 1)

            ' The counter starts at -1 and is raised before each write, so it ends as the last
            ' used index, not the count; it never exceeds k, so compacting in place does not
            ' overwrite an entry not yet read.
            Nb_Grains_Total_temp = -1

            For k = 0 To Nb_Grains_Total - 1
                ' Grains of at most the minimum pixel count are discarded and their pixels added
                ' to the boundary area instead.
                If Taille_Grain_tempo(k) > CSng(NUD_Taille_Grain_Mini.Value) Then ' We verify the size of the grain
                    Nb_Grains_Total_temp += 1                                         ' we incremente the concerved grain number

                    ' An edge grain's pixel count is divided by 0.5, i.e. doubled, e.g. 300 pixels
                    ' become 600; the centroid sums are turned into mean positions here.
                    Taille_Grain_reduit(Nb_Grains_Total_temp) = Taille_Grain_tempo(k) / Flag_Bord(k) ' We reaffect the tempo variables to the final variable
                    Vector_X_Centroid(Nb_Grains_Total_temp) = Vector_X_Centroid(k) / Taille_Grain_tempo(k)
                    Vector_Y_Centroid(Nb_Grains_Total_temp) = Vector_Y_Centroid(k) / Taille_Grain_tempo(k)
                    Flag_Bord(Nb_Grains_Total_temp) = Flag_Bord(k)
                    Taille_Grain_tempo(Nb_Grains_Total_temp) = Taille_Grain_tempo(k)
                Else
                    Nb_Joints = Nb_Joints + Taille_Grain_tempo(k)                ' We sum the grains joints surface
                End If
            Next

            ' Nb_Grains_Final is an upper index, so the arrays below hold Nb_Grains_Final + 1
            ' entries; it stays -1 when no grain is kept, which the check after both branches
            ' catches.
            Nb_Grains_Final = Nb_Grains_Total_temp

            ReDim Preserve Taille_Grain_reduit(Nb_Grains_Final)
            ReDim Preserve Taille_Grain_tempo(Nb_Grains_Final)
            ReDim Preserve Vector_X_Centroid(Nb_Grains_Final)                        'We resize the tables according to the new grain quantity
            ReDim Preserve Vector_Y_Centroid(Nb_Grains_Final)
            ReDim Preserve Flag_Bord(Nb_Grains_Final)

            ReDim Germes(Nb_Grains_Final)

            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Nb_grain = Nb_Grains_Final

            ReDim lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Centre_Grain(Nb_Grains_Final)
            ReDim lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Surface_Grain(Nb_Grains_Final)
            ReDim lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Flag_Bord(Nb_Grains_Final)
            ReDim lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Ellipticite_ratio(Nb_Grains_Final)
            ReDim lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Ellipticite_angle(Nb_Grains_Final)

            ' Stores the raw pixel counts of the kept grains, without edge weighting or the
            ' boundary factor.
            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Surface_Grain = Taille_Grain_tempo.Clone

            Nb_grains_contact_bord = 0

            For k = 0 To Nb_Grains_Final

                ' The centroid is rounded to the nearest pixel and stored as a linear index x + y
                ' * width, the same layout the marker drawing decodes.
                Germes(k) = CInt(Vector_X_Centroid(k)) + CInt(Vector_Y_Centroid(k)) * NbPiX_X
                lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Centre_Grain(k) = Germes(k)
                lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Flag_Bord(k) = Flag_Bord(k)

                ' Grains fully inside add 1 to the count and edge grains add 0.5, e.g. 40 inner
                ' and 10 edge grains give 45.
                If Flag_Bord(k) > 0.5 Then
                    Nb_grains_contact_bord += 1
                Else
                    Nb_grains_contact_bord += 0.5
                End If


            Next

            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie.Nb_grain = Nb_grains_contact_bord


            PictureBox1.Refresh()

        End If

        ' Circle mode restricts the analysis to pixels within a circle whose diameter is read from
        ' NUD_Planimetry_Circle.
        If RdB_Planimetry_Circle.Checked Then

            Dim Nb_Grains_Total_temp As Long


            Ellipse_half_Width = NUD_Planimetry_Circle.Value                                    'We start reading the Ellipse half Width


            ' The squared radius: the value read is a diameter, so the radius is half of it, e.g.
            ' 400 gives a limit of 40000 for squared pixel distances.
            Limit_Ellipse = Ellipse_half_Width * Ellipse_half_Width / 4                        'We calculate the limit value of the Ellipse
            Center_Ellipse_X = CSng(NUD_Planimetry_X_center.Value)                                   'We start reading the Ellipse center X
            Center_Ellipse_Y = CSng(NUD_Planimetry_Y_center.Value)                                   'We start reading the Ellipse center Y

            ReDim Taille_Grain_tempo(Nb_Grains_Total - 1)
            ReDim Flag_Bord(Nb_Grains_Total - 1)

            ReDim Vector_Y_Centroid(Nb_Grains_Total - 1)
            ReDim Vector_X_Centroid(Nb_Grains_Total - 1)
            ReDim Var_Flag_Bord(Nb_Grains_Total - 1)

            ' Area of a circle with that diameter in physical units, e.g. diameter 400 pixels at
            ' 0.5 per pixel gives PI / 4 * 200 ^ 2 ≈ 31416.
            Surface_image = PI / 4 * (Ellipse_half_Width * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X) ^ 2             'We calculate the real surface of the ellipse

            For k = 0 To Nb_Grains_Total - 1
                Flag_Bord(k) = 1                                                                           ' For each grain number we set the flag's value equal to "1" (grain is not on the Ellipse side) 
                ' Var_Flag_Bord marks grains with at least one pixel inside the circle; grains
                ' never marked are ignored entirely later.
                Var_Flag_Bord(k) = 0
            Next

            Nb_Joints = 0

            For k = 0 To NbPiX_X * NbPix_Y - 1                                                                    ' for each pixel  

                Label_grain = array_labels_grains(k)
                j = (k Mod NbPiX_X)
                i = ((k - j) / NbPiX_X)

                ' Only pixels inside the circle add to grain sizes, centroids and boundary area,
                ' so a grain crossing the edge is measured by its inner part only.
                If ((j - Center_Ellipse_X) ^ 2 + (i - Center_Ellipse_Y) ^ 2) <= Limit_Ellipse Then               'We search for the pixels that are inside the circle

                    If Label_grain > 0 Then                                                                       'We find the grain number from the label's map
                        Var_Flag_Bord(Label_grain - 1) = 1                                                          'We set the flag that says the grain is inside the circle

                        Taille_Grain_tempo(Label_grain - 1) += 1
                        Vector_X_Centroid(Label_grain - 1) += j
                        Vector_Y_Centroid(Label_grain - 1) += i

                    Else
                        Nb_Joints += 1                                                                           'If the pixel is in the circle and doesn't belong to a grain then it belongs to a grains joint 
                    End If
                End If

            Next

            ' The second pass needs the first to be complete: a grain's outside pixel can only be
            ' recognised as crossing the edge once its inside pixels have set Var_Flag_Bord.
            For k = 0 To NbPiX_X * NbPix_Y - 1

                Label_grain = array_labels_grains(k)
                j = (k Mod NbPiX_X)
                i = ((k - j) / NbPiX_X)

                If Label_grain > 0 Then

                    If ((j - Center_Ellipse_X) ^ 2 + (i - Center_Ellipse_Y) ^ 2) > Limit_Ellipse Then

                        If Var_Flag_Bord(Label_grain - 1) = 1 Then
                            Flag_Bord(Label_grain - 1) = 0.5                                                   'The grain crosses the circle's edge
                        End If

                    End If

                End If
            Next

            ReDim Taille_Grain_reduit(Nb_Grains_Total - 1)

            Nb_Grains_Total_temp = -1

            For k = 0 To Nb_Grains_Total - 1
                ' Grains wholly outside the circle are skipped and, unlike small grains inside,
                ' add nothing to the boundary area.
                If Var_Flag_Bord(k) = 1 Then
                    If Taille_Grain_tempo(k) > CSng(NUD_Taille_Grain_Mini.Value) Then
                        Nb_Grains_Total_temp += 1
                        Taille_Grain_reduit(Nb_Grains_Total_temp) = Taille_Grain_tempo(k) / Flag_Bord(k) ' We reaffect the tempo variables to the final variable
                        Vector_X_Centroid(Nb_Grains_Total_temp) = Vector_X_Centroid(k) / Taille_Grain_tempo(k)
                        Vector_Y_Centroid(Nb_Grains_Total_temp) = Vector_Y_Centroid(k) / Taille_Grain_tempo(k)
                        Flag_Bord(Nb_Grains_Total_temp) = Flag_Bord(k)
                        Taille_Grain_tempo(Nb_Grains_Total_temp) = Taille_Grain_tempo(k)
                    Else
                        Nb_Joints = Nb_Joints + Taille_Grain_tempo(k)
                    End If
                End If
            Next

            Nb_Grains_Final = Nb_Grains_Total_temp

            'We resize the tables according to the new grain quantity
            ReDim Preserve Taille_Grain_tempo(Nb_Grains_Final)
            ReDim Preserve Taille_Grain_reduit(Nb_Grains_Final)
            ReDim Preserve Vector_X_Centroid(Nb_Grains_Final)
            ReDim Preserve Vector_Y_Centroid(Nb_Grains_Final)
            ReDim Preserve Flag_Bord(Nb_Grains_Final)

            ReDim Germes(Nb_Grains_Final)

            ReDim lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Centre_Grain(Nb_Grains_Final)
            ReDim lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Flag_Bord(Nb_Grains_Final)
            ReDim lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Ellipticite_ratio(Nb_Grains_Final)
            ReDim lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Ellipticite_angle(Nb_Grains_Final)
            ReDim lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Surface_Grain(Nb_Grains_Final)

            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Surface_Grain = Taille_Grain_tempo.Clone

            Nb_grains_contact_bord = 0

            For k = 0 To Nb_Grains_Final

                Germes(k) = CInt(Vector_X_Centroid(k)) + CInt(Vector_Y_Centroid(k)) * NbPiX_X
                lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Centre_Grain(k) = Germes(k)
                lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Flag_Bord(k) = Flag_Bord(k)

                If Flag_Bord(k) > 0.5 Then
                    Nb_grains_contact_bord += 1
                Else
                    Nb_grains_contact_bord += 0.5
                End If


            Next

            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie.Nb_grain = Nb_grains_contact_bord
            ' The circle's diameter and centre are kept with the result so the measured area can
            ' be reproduced.
            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie.Diametre = Ellipse_half_Width
            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie.X_centre = Center_Ellipse_X
            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie.Y_centre = Center_Ellipse_Y


            PictureBox1.Refresh()
            '
            ' dessin du controle Ellipse
            '
            Dim graffeur As Graphics = PictureBox1.CreateGraphics()
            ' Drawn after Refresh so the repaint does not erase it; the bounding box is the centre
            ' minus half the diameter with side equal to the diameter, all divided by divideBy to
            ' map image pixels to display pixels.
            pen_graff = New System.Drawing.Pen(Color.DodgerBlue, 3)
            graffeur.DrawEllipse(pen_graff, CInt((Center_Ellipse_X - Ellipse_half_Width / 2) / divideBy), CInt((Center_Ellipse_Y - Ellipse_half_Width / 2) / divideBy), CInt(Ellipse_half_Width / divideBy), CInt(Ellipse_half_Width / divideBy))
            pen_graff.Dispose()
            graffeur.Dispose()

        End If

        ' Nb_Grains_Final is -1 when every grain was dropped, leaving nothing to average.
        If Nb_Grains_Final < 0 Then
            Dim rr_mail = New MessageBox("No grain is retained for planimetry in the selected area.", False, False, "echec")
            rr_mail.ShowDialog()
            Exit Sub
        End If

        ' Scales grain areas so the kept grains fill the whole measured area, e.g. area 10000 with
        ' 1000 boundary pixels of area 1 gives 10000 / 9000 ≈ 1.111.
        Facteur_Joints = Surface_image / (Surface_image - Nb_Joints * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X ^ 2)
        'This factor is used to correct the surface of the grains according to the proportion of grains' boundaries distribution on the surface.

        For k = 0 To Taille_grain_reduit.Length - 1
            ' Converts the weighted pixel counts into physical areas with the boundary correction
            ' applied.
            Taille_grain_reduit(k) = Taille_grain_reduit(k) * Facteur_Joints * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X ^ 2 'Eventually corrected size in µm²
        Next

        ReDim Taille_grain_diametre(Nb_Grains_Final)

        'Transform the surface of the grain in diameter
        For k = 0 To Nb_Grains_Final
            ' Diameter of the circle with the same area, e.g. area 314.16 gives 2 * Sqrt(100) =
            ' 20.
            Taille_grain_diametre(k) = 2 * Sqrt(Taille_grain_reduit(k) / PI)
        Next


        lo_OPTI.Create_Histo_grains(Chart_Histo, Taille_grain_diametre)

        Chart_Histo.Visible = True


        Dim Result_Calcul As statis

        ' The second argument is the last index of the array; only the Moyenne and Ecartype fields
        ' of the result are used.
        Result_Calcul = calcecartype(Taille_grain_reduit, Taille_grain_reduit.Length - 1)


        ToolStripStatusPhase.Text = " grains infos: " & Taille_grain_reduit.Length.ToString & "  " & Result_Calcul.Moyenne.ToString & "  " & Result_Calcul.Ecartype.ToString


        If RdB_Planimetry_Circle.Checked Then
            Lbl_Planimetrie_Selected_Area.Text = "Circle"
        Else
            Lbl_Planimetrie_Selected_Area.Text = "Whole image"
        End If

        Lbl_Planimetrie_Selected_Surface.Text = Surface_image.ToString + " " + _mu + "m^2"
        Lbl_Planimetrie_Nb_Grains.Text = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie.Nb_grain.ToString

        ' Mean grain area from the half-weighted count, e.g. area 10000 and count 45 give about
        ' 222.22.
        Taille_moy_grain = Surface_image / lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie.Nb_grain


        Lbl_Planimetrie_Grain_Size.Text = Taille_moy_grain.ToString("###.00") + " " + _mu + "m^2"
        Lbl_Planimetrie_Grain_Equi.Text = (2 * Sqrt(Taille_moy_grain / PI)).ToString("###.00") + " " + _mu + "m"
        ' Side of a square with the mean grain area.
        Lbl_Planimetrie_Grain_Average.Text = Sqrt(Taille_moy_grain).ToString("###.00") + " " + _mu + "m"
        ' 3.321928 * Log10 equals Log2, so the index is Log2(1000 ^ 2 / area) - 2.954; e.g. area
        ' 1000 gives about 9.966 - 2.954 ≈ 7.01.
        Lbl_Planimetrie_indice_G.Text = (3.321928 * Log10(1000 ^ 2 / Taille_moy_grain) - 2.954).ToString("###.00")

        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie.Surf_Moyenne_Grain = Taille_moy_grain
        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie.Indice_G = 3.321928 * Log10(1000 ^ 2 / Taille_moy_grain) - 2.954
        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie.Calcul_fait = True

        ' The second set of results uses the mean of individual corrected grain areas instead of
        ' area divided by grain count.
        Lbl_Surface_Nb_Grains.Text = Taille_grain_reduit.Length.ToString
        Lbl_Surface_Mean_Gr_Surf.Text = Result_Calcul.Moyenne.ToString("###.00") + " " + _mu + "m¨2"
        Lbl_Surface_Max_Gr.Text = Matrix.Max(Taille_grain_reduit).ToString("###.00") + " " + _mu + "m¨2"
        Lbl_Surface_Min_Gr.Text = Matrix.Min(Taille_grain_reduit).ToString("###.00") + " " + _mu + "m¨2"
        Lbl_Surface_ecart_type.Text = Result_Calcul.Ecartype.ToString("###.00") + " " + _mu + "m¨2"
        Lbl_Surface_Equi_Surf.Text = (2 * Sqrt(Result_Calcul.Moyenne / PI)).ToString("###.00") + " " + _mu + "m"
        ' Uses the raw pixel counts, without edge doubling or the boundary factor, converted to
        ' the diameter of a circle with the mean area.
        Lbl_Surface_Eqca.Text = (2 * Sqrt((Matrix.Sum(Taille_Grain_tempo) / Taille_Grain_tempo.Length) * lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X ^ 2 / (PI))).ToString("###.00") + " " + _mu + "m"
        ' Mean of the individual diameters, which differs from the diameter of the mean area shown
        ' above.
        Lbl_Surface_Average_Gr.Text = (Matrix.Sum(Taille_grain_diametre) / Taille_grain_diametre.Length).ToString("###.00") + " " + _mu + "m"
        Lbl_Surface_Indice_G.Text = (3.321928 * Log10(1000 ^ 2 / Result_Calcul.Moyenne) - 2.954).ToString("###.00")


        ' Replaces the upper index stored earlier with the actual number of kept grains.
        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Nb_grain = Taille_grain_reduit.Length
        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Surf_Moyenne_Grain = Result_Calcul.Moyenne
        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Diametre = Result_Calcul.Moyenne
        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Indice_G = 3.321928 * Log10(1000 ^ 2 / Result_Calcul.Moyenne) - 2.954
        lo_OPTI.Les_Images(lo_OPTI.Current_Image).Planimetrie_Surf.Calcul_fait = True

    End Sub
    ''' <summary>
    ''' Draws a small marker at each stored grain centroid, blue for grains fully inside the area
    ''' and orange-red for edge grains.
    ''' </summary>
    Private Sub ToolStrip_btnshowmax_Click(sender As Object, e As EventArgs) Handles ToolStrip_btnshowmax.Click

        ' Germes and Flag_Bord are filled together by planimetry and share the same index order.
        If (Germes Is Nothing Or Flag_Bord Is Nothing) Then Exit Sub

        'create the graphics
        Dim graffeur = PictureBox1.CreateGraphics
        Dim pen_graff As New System.Drawing.Pen(Color.DodgerBlue, 3)
        Dim pen_graff_bords As New System.Drawing.Pen(Color.OrangeRed, 3)
        Dim x_graff As Integer

        Dim B_graff As Integer

        Dim Taille_Germes As Integer = 3
        Dim Top_Germes As Integer = 3

        ' Decoding assumes the current image has the same width as the one the centroids were
        ' computed on.
        Dim Nb_Pix_Width As Integer = image_actuelle.Width
        Dim Nb_Pix_Height As Integer = image_actuelle.Height

        For i = 0 To Germes.Length - 1
            ' Reverses the linear index x + y * width: the remainder gives the column and the
            ' quotient the row, truncated by Int.
            x_graff = Int(Germes(i) Mod Nb_Pix_Width)
            B_graff = Int(Germes(i) / Nb_Pix_Width)
            If Flag_Bord(i) > 0.5 Then
                graffeur.DrawEllipse(pen_graff, CInt(x_graff / divideBy), CInt((B_graff) / divideBy), Taille_Germes, Top_Germes)
            Else
                graffeur.DrawEllipse(pen_graff_bords, CInt(x_graff / divideBy), CInt((B_graff) / divideBy), Taille_Germes, Top_Germes)
            End If
        Next

        pen_graff.Dispose()
        pen_graff_bords.Dispose()
        graffeur.Dispose()

    End Sub

    ''' <summary>
    ''' Runs the intercept analyses for the current image, or in manual mode toggles a flag instead
    ''' of computing.
    ''' </summary>
    Private Sub Btn_Analyse_Image_Intercepts_Click(sender As Object, e As EventArgs) Handles Btn_Analyse_Image_Intercepts.Click


        Try

            If image_actuelle Is Nothing Then
                Dim rr_mail = New MessageBox("There is no current image loaded.", False, False, "echec")
                Dim a15 As DialogResult = rr_mail.ShowDialog
                If a15 = DialogResult.Yes Then
                ElseIf a15 = DialogResult.No Then
                End If
                Exit Sub
            End If

            ' The circle diameter and centre are stored on the image record before any tracing
            ' routine runs.
            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts.Diametre = NUD_Intercepts_Diameter.Value
            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts.X_centre = NUD_Intercepts_X_center.Value
            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Intercepts.Y_centre = NUD_Intercepts_Y_center.Value

            If ChKB_Intercepts_Manuel.Checked Then


                ' The button colour holds the manual-mode state: each click flips both the colour
                ' and Intercep_Manuel.
                If Btn_Analyse_Image_Intercepts.BackColor = Color.DodgerBlue Then
                    Btn_Analyse_Image_Intercepts.BackColor = Color.OrangeRed
                    Intercep_Manuel = True
                Else
                    Btn_Analyse_Image_Intercepts.BackColor = Color.DodgerBlue
                    Intercep_Manuel = False
                End If
            Else

                ' Every tracing routine is run once with the picture hidden, then the image is
                ' redrawn and only the selected method's traces are drawn again on the visible
                ' picture.
                PictureBox1.Visible = False

                Trace_Intercepts_Heyn(True)

                Trace_Intercepts_Hillard()

                Trace_Intercepts_Abrams(True)

                Trace_Intercepts_Heyn_Abrams()

                Dim Orientation_Groupe As Integer = 0
                Trace_Intercepts_Snyder_Graff(Orientation_Groupe)

                Orientation_Groupe = 45
                Trace_Intercepts_Snyder_Graff(Orientation_Groupe)

                Orientation_Groupe = 90
                Trace_Intercepts_Snyder_Graff(Orientation_Groupe)

                Orientation_Groupe = 135
                Trace_Intercepts_Snyder_Graff(Orientation_Groupe)

                PictureBox1.Visible = True
                redraw(image_actuelle)
                If RdB_Intercepts_Heyn.Checked Then

                    Trace_Intercepts_Heyn(True)

                End If

                If RdB_Intercepts_Hillard.Checked Then

                    Trace_Intercepts_Hillard()

                End If

                If RdB_Intercepts_Abrams.Checked Then

                    Trace_Intercepts_Abrams(True)

                End If

                ' This combined option redraws with the Abrams and Heyn routines, Heyn getting
                ' False, rather than with Trace_Intercepts_Heyn_Abrams.
                If RdB_Intercepts_Heyn_Abrams.Checked Then

                    Trace_Intercepts_Abrams(True)

                    Trace_Intercepts_Heyn(False)


                End If

                ' The Snyder orientation controls are enabled only while that method is selected.
                If RdB_Intercepts_Snyder_Graff.Checked Then
                    ChKB_Intercepts_Snyder_Verti.Enabled = True
                    ChKB_Intercepts_Snyder_Hori.Enabled = True
                    ChKB_Intercepts_Snyder_45.Enabled = True
                    ChKB_Intercepts_Snyder_135.Enabled = True

                    NUD_Intercepts_Snyder_Nb_ligne.Enabled = True

                    If RdB_Intercepts_Snyder_Graff.Checked Then
                        redraw(image_actuelle)
                        ' Lets the redraw be processed before the orientation traces are drawn
                        ' over it.
                        Application.DoEvents()

                        If ChKB_Intercepts_Snyder_Hori.Checked Then

                            Orientation_Groupe = 0
                            Trace_Intercepts_Snyder_Graff(Orientation_Groupe)

                        End If

                        If ChKB_Intercepts_Snyder_45.Checked Then

                            Orientation_Groupe = 45
                            Trace_Intercepts_Snyder_Graff(Orientation_Groupe)
                        End If

                        If ChKB_Intercepts_Snyder_Verti.Checked Then

                            Orientation_Groupe = 90
                            Trace_Intercepts_Snyder_Graff(Orientation_Groupe)

                        End If

                        If ChKB_Intercepts_Snyder_135.Checked Then

                            Orientation_Groupe = 135
                            Trace_Intercepts_Snyder_Graff(Orientation_Groupe)

                        End If

                    End If

                Else

                    ChKB_Intercepts_Snyder_Verti.Enabled = False
                    ChKB_Intercepts_Snyder_Hori.Enabled = False
                    ChKB_Intercepts_Snyder_45.Enabled = False
                    ChKB_Intercepts_Snyder_135.Enabled = False

                    NUD_Intercepts_Snyder_Nb_ligne.Enabled = False
                End If
            End If
        Catch ex As Exception
            ' The picture may have been hidden above, so it is made visible again before the error
            ' is shown.
            PictureBox1.Visible = True
            Dim rr_mail = New MessageBox(ex.Message, False, False, "echec")
            rr_mail.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Toggling the vertical box redraws the image and traces every checked Snyder orientation in
    ''' the order 0, 45, 90, 135; it does nothing unless the Snyder method is selected.
    ''' </summary>
    Private Sub ChKB_Intercepts_Snyder_Verti_CheckedChanged(sender As Object, e As EventArgs) Handles ChKB_Intercepts_Snyder_Verti.CheckedChanged

        If RdB_Intercepts_Snyder_Graff.Checked Then
            redraw(image_actuelle)
            Application.DoEvents()

            Dim Orientation_Groupe As Integer
            If ChKB_Intercepts_Snyder_Hori.Checked Then

                Orientation_Groupe = 0
                Trace_Intercepts_Snyder_Graff(Orientation_Groupe)

            End If

            If ChKB_Intercepts_Snyder_45.Checked Then

                Orientation_Groupe = 45
                Trace_Intercepts_Snyder_Graff(Orientation_Groupe)
            End If

            If ChKB_Intercepts_Snyder_Verti.Checked Then

                Orientation_Groupe = 90
                Trace_Intercepts_Snyder_Graff(Orientation_Groupe)

            End If

            If ChKB_Intercepts_Snyder_135.Checked Then

                Orientation_Groupe = 135
                Trace_Intercepts_Snyder_Graff(Orientation_Groupe)

            End If

        End If
    End Sub

End Class
