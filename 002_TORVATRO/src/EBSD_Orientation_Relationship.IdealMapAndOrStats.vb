' Computes misorientations across boundaries between two chosen phases of the EBSD map, then
' charts and draws the orientation relationships (ORs) found. desoaxecarte_OR scans each pixel
' against its right and lower neighbours and stores each angle and axis in tthetaOR and
' AxeDeso1OR..AxeDeso3OR. The create-map button runs findCSL_NEW_method_2 first, then
' plotlegraphcsl, which fills the chart, the grid, OR_pourcent and OR_name. It then builds one
' bitmap layer per OR, plus a combined "O.R. Nearest" layer when there is more than one OR. smooth
' is a standalone 3x3 weighted average over a 2-D array.
Imports System.Drawing.Imaging
Partial Public Class EBSD_Orientation_Relationship
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the boundary tables only for neighbour pairs where one pixel has phase1 and the other
    ''' has phase2, in either order. If phase1 equals phase2, every neighbour pair within that phase
    ''' qualifies. Entries for pairs that fail the test are not written, so they keep whatever value
    ''' they had before.
    ''' </summary>
    Sub desoaxecarte_OR(ByVal phase1 As Integer, ByVal phase2 As Integer)
        'creation de la matrice de desorientation aux boundaires entre les deux phases
        debut_PGB("Finding Boundaries", 0, 0)
        Dim NuP, NuP2 As Single
        Dim indice, nbrows1, nbrows2 As Integer
        Dim alpha1 As quadruplet
        Dim e1, e2 As Single()
        ReDim e1(8), e2(8)
        ' These arrays have 49 slots (indices 0 to 48), so each phase's symmetry table must have
        ' at most 49 rows. Each table row gives three triplets: columns 0-2, columns 3-5 and
        ' columns 6-8.
        Dim arh1sym(48), ark1sym(48), arl1sym(48), arh2sym(48), ark2sym(48), arl2sym(48) As Double 'of phase 1 (ar = arragedsym1)
        Dim aru1sym(48), arv1sym(48), arw1sym(48) As Double 'of phase 1
        Dim arh1sym2(48), ark1sym2(48), arl1sym2(48), arh2sym2(48), ark2sym2(48), arl2sym2(48) As Double 'of phase 2
        Dim aru1sym2(48), arv1sym2(48), arw1sym2(48) As Double 'of phase 2

        ' Phase numbers are 1-based, so the symmetry table for phase p is read from LesMatSyms(p -
        ' 1).
        NuP = phase1
        nbrows1 = lo_EBSD.LesMatSyms(NuP - 1).Rows.Count
        For j As Integer = 0 To nbrows1 - 1
            arh1sym(j) = lo_EBSD.LesMatSyms(NuP - 1).Rows(j)(0)
            ark1sym(j) = lo_EBSD.LesMatSyms(NuP - 1).Rows(j)(1)
            arl1sym(j) = lo_EBSD.LesMatSyms(NuP - 1).Rows(j)(2)
            arh2sym(j) = lo_EBSD.LesMatSyms(NuP - 1).Rows(j)(3)
            ark2sym(j) = lo_EBSD.LesMatSyms(NuP - 1).Rows(j)(4)
            arl2sym(j) = lo_EBSD.LesMatSyms(NuP - 1).Rows(j)(5)
            aru1sym(j) = lo_EBSD.LesMatSyms(NuP - 1).Rows(j)(6)
            arv1sym(j) = lo_EBSD.LesMatSyms(NuP - 1).Rows(j)(7)
            arw1sym(j) = lo_EBSD.LesMatSyms(NuP - 1).Rows(j)(8)

        Next

        NuP2 = phase2
        nbrows2 = lo_EBSD.LesMatSyms(NuP2 - 1).Rows.Count
        For j As Integer = 0 To nbrows2 - 1
            arh1sym2(j) = lo_EBSD.LesMatSyms(NuP2 - 1).Rows(j)(0)
            ark1sym2(j) = lo_EBSD.LesMatSyms(NuP2 - 1).Rows(j)(1)
            arl1sym2(j) = lo_EBSD.LesMatSyms(NuP2 - 1).Rows(j)(2)
            arh2sym2(j) = lo_EBSD.LesMatSyms(NuP2 - 1).Rows(j)(3)
            ark2sym2(j) = lo_EBSD.LesMatSyms(NuP2 - 1).Rows(j)(4)
            arl2sym2(j) = lo_EBSD.LesMatSyms(NuP2 - 1).Rows(j)(5)
            aru1sym2(j) = lo_EBSD.LesMatSyms(NuP2 - 1).Rows(j)(6)
            arv1sym2(j) = lo_EBSD.LesMatSyms(NuP2 - 1).Rows(j)(7)
            arw1sym2(j) = lo_EBSD.LesMatSyms(NuP2 - 1).Rows(j)(8)
        Next

        ' The outer loop runs over x, and the progress bar advances once per column.
        For i As Integer = 0 To lo_EBSD.NbpixX - 1
            active_PGB(i, lo_EBSD.NbpixX, 0, 0)
            For j As Integer = 0 To lo_EBSD.NbpixY - 1
                ' A pixel with phase 0 or below is skipped, so no boundary is recorded with it as
                ' the left or upper member.
                If lo_EBSD.Phase(i, j) > 0 Then
                    ' The index is row-major: with NbpixX = 100, the pixel at i = 3, j = 2 gets
                    ' index 203. Slot 0 of the second dimension holds the right-hand boundary and
                    ' slot 1 the lower one, so each boundary is stored once, at its left or upper
                    ' pixel.
                    indice = j * lo_EBSD.NbpixX + i
                    ' Chaque pixel a deux voisins (droite et dessous)
                    ' Table index + X pour droite ; + Y pour bas
                    'angles euler du grain
                    e1 = EULER1D(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j))
                    'angles euler voisins + calcul de la deso et des axes de deso
                    If i + 1 <= lo_EBSD.NbpixX - 1 Then
                        ' The test accepts either ordering, so a phase1 pixel to the right of a
                        ' phase2 pixel is recorded the same way as the reverse.
                        If (lo_EBSD.Phase(i, j) = NuP2 And lo_EBSD.Phase(i + 1, j) = NuP) Or (lo_EBSD.Phase(i, j) = NuP And lo_EBSD.Phase(i + 1, j) = NuP2) Then
                            e2 = EULER1D(lo_EBSD.Phi1(i + 1, j), lo_EBSD.Phi0(i + 1, j), lo_EBSD.Phi2(i + 1, j))


                            ' Both phases' symmetry triplets are passed with their row counts. The
                            ' result carries the angle in deso and the axis components in x, y and
                            ' z.
                            alpha1 = DesoFromMatandAXes2_OR(e1, e2, arh1sym, ark1sym, arl1sym, arh2sym, ark2sym, arl2sym, aru1sym, arv1sym, arw1sym, nbrows1, arh1sym2, ark1sym2, arl1sym2, arh2sym2, ark2sym2, arl2sym2, aru1sym2, arv1sym2, arw1sym2, nbrows2)
                            tthetaOR(indice, 0) = alpha1.deso  'Saving deso angle
                            AxeDeso1OR(indice, 0) = alpha1.x   'Saving deso axes
                            AxeDeso2OR(indice, 0) = alpha1.y
                            AxeDeso3OR(indice, 0) = alpha1.z

                        End If
                    End If
                    ' Mirrors the right-neighbour case for the pixel below. The result goes to
                    ' slot 1, and e1 is reused from the current pixel.
                    If j + 1 <= lo_EBSD.NbpixY - 1 Then
                        If (lo_EBSD.Phase(i, j) = NuP2 And lo_EBSD.Phase(i, j + 1) = NuP) Or (lo_EBSD.Phase(i, j) = NuP And lo_EBSD.Phase(i, j + 1) = NuP2) Then
                            e2 = EULER1D(lo_EBSD.Phi1(i, j + 1), lo_EBSD.Phi0(i, j + 1), lo_EBSD.Phi2(i, j + 1))


                            'calcul de la desorientation d'interface et des axes de desorientation
                            alpha1 = DesoFromMatandAXes2_OR(e1, e2, arh1sym, ark1sym, arl1sym, arh2sym, ark2sym, arl2sym, aru1sym, arv1sym, arw1sym, nbrows1, arh1sym2, ark1sym2, arl1sym2, arh2sym2, ark2sym2, arl2sym2, aru1sym2, arv1sym2, arw1sym2, nbrows2)

                            tthetaOR(indice, 1) = alpha1.deso 'Saving deso angle
                            AxeDeso1OR(indice, 1) = alpha1.x  'Saving deso axes
                            AxeDeso2OR(indice, 1) = alpha1.y
                            AxeDeso3OR(indice, 1) = alpha1.z

                        End If
                    End If

                End If
            Next
        Next

        ' Closes the progress bar that was opened by debut_PGB at the start.
        fin_PGB()

    End Sub

    Private Sub btn_createmapideal_Click(sender As Object, e As EventArgs) Handles btn_createmapideal.Click
        ' With no OR selected, the handler shows a message and returns before any array or layer
        ' is touched.
        If nbcsl = 0 Then
            Dim Message = "Please select at least one OR"
            Dim ButtonDialog As Boolean = False
            Dim ActiveTimer As Boolean = False
            Dim IconDialog As String = "info"
            Dim MyMessageBox = New MessageBox(Message, ButtonDialog, ActiveTimer, IconDialog)
            MyMessageBox.ShowDialog()
            Exit Sub
        End If

        ' These arrays must be allocated before plotlegraphcsl runs, because it writes OR_pourcent
        ' and OR_name by index 0 to nbcsl - 1.
        OR_name = New String(nbcsl - 1) {}
        OR_color = New Color(nbcsl - 1) {}
        OR_pourcent = New Single(nbcsl - 1) {}


        ' Detection runs first. The chart and the layers below then read the OR results in
        ' volfraccsl, the csl_* arrays and CSL_detect_new_D/B.
        findCSL_NEW_method_2()
        plotlegraphcsl()

        'Create the new extra map containing  all the OR
        If nbcsl > 1 Then

            ' OR_color is copied from csl_col only in this branch, so with a single OR its entry
            ' keeps its default value.
            For i = 0 To nbcsl - 1
                OR_color(i) = csl_col(i)
            Next

            ' The scale shrinks as the image widens. A width of 1500 keeps 4, 2500 gives 3, 3500
            ' gives 2, and 4500 gives 1. The bitmap below is width times scale, for example 7500
            ' pixels for a 2500-wide image.
            layer_scale = 4
            If EBSD_Interface.PictureBox1.BackgroundImage.Width > 2000 Then layer_scale = 3
            If EBSD_Interface.PictureBox1.BackgroundImage.Width > 3000 Then layer_scale = 2
            If EBSD_Interface.PictureBox1.BackgroundImage.Width > 4000 Then layer_scale = 1

            ' Removing before the new LAYER is built, then removing again before Add, keeps a
            ' single entry in listlayer. The same Remove then Add on list_layer_TALLAZA keeps one copy
            ' of the name.
            listlayer.Remove(layer_TALLAZA_OR_nearest)
            layer_TALLAZA_OR_nearest?.libere()
            layer_TALLAZA_OR_nearest = New LAYER
            layer_TALLAZA_OR_nearest.nommap = "O.R. Nearest"
            list_layer_TALLAZA.Remove("O.R. Nearest")
            list_layer_TALLAZA.Add("O.R. Nearest")
            layer_TALLAZA_OR_nearest.limage = New Bitmap(EBSD_Interface.PictureBox1.BackgroundImage.Width * layer_scale, EBSD_Interface.PictureBox1.BackgroundImage.Height * layer_scale, PixelFormat.Format32bppArgb)
            layer_TALLAZA_OR_nearest.legraphic = Graphics.FromImage(layer_TALLAZA_OR_nearest.limage)
            ' The combined layer is drawn from the OR colours and from both per-pixel detection
            ' arrays together.
            EBSD_Interface.draw_TALLAZA_OR_nearest(layer_TALLAZA_OR_nearest.legraphic, 0, 0, layer_scale, csl_col, CSL_detect_new_D, CSL_detect_new_B)
            listlayer.Remove(layer_TALLAZA_OR_nearest)
            listlayer.Add(layer_TALLAZA_OR_nearest)
            EBSD_Interface.CreateMyListView_layer(layer_TALLAZA_OR_nearest.nommap, True)

        End If


        'create the extra map for each OR

        Try
            ' Old per-OR layers are taken out of listlayer and released. Any exception in this
            ' cleanup is swallowed, so the rebuild still runs.
            For i = 0 To layer_TALLAZA_OR.Length - 1
                listlayer.Remove(layer_TALLAZA_OR(i))
                layer_TALLAZA_OR(i)?.libere()
            Next
        Catch ex As Exception

        End Try

        ' ReDim without Preserve gives a new array of nbcsl empty slots, so the old layers are no
        ' longer referenced here.
        ReDim layer_TALLAZA_OR(nbcsl - 1)

        For i = 0 To nbcsl - 1
            Dim lcsl_t As String = ""
            Dim lcsl_d As String = ""
            Dim lcsl_i As String = ""
            Dim lcsl_p As String = ""

            ' For a hexagonal first phase, the third Miller-Bravais index is inserted as -(h+k)
            ' and -(u+v). For example, h=1, k=0, l=0 becomes "{10-10}". Indices are joined with no
            ' separator. The crystal system is taken from the NUDPhase1 selection for every OR.
            If lo_EBSD.les_phases(NUDPhase1.Value - 1).SystemCrist = "Hexagonal" Then
                Dim h3 = (-csl_h1(i) - csl_k1(i)).ToString
                Dim u3 = (-csl_u1(i) - csl_v1(i)).ToString
                lcsl_t = "{" + csl_h1(i).ToString + csl_k1(i).ToString + h3 + csl_l1(i).ToString + "}ph" + csl_pha1(i).ToString
                lcsl_i = "<" + csl_u1(i).ToString + csl_v1(i).ToString + u3 + csl_w1(i).ToString + ">ph" + csl_pha1(i).ToString
            Else
                lcsl_t = "{" + csl_h1(i).ToString + csl_k1(i).ToString + csl_l1(i).ToString + "}ph" + csl_pha1(i).ToString
                lcsl_i = "<" + csl_u1(i).ToString + csl_v1(i).ToString + csl_w1(i).ToString + ">ph" + csl_pha1(i).ToString
            End If

            ' The same four-index expansion is applied to the second side, based on the phase
            ' chosen in NUDPhase2.
            If lo_EBSD.les_phases(NUDPhase2.Value - 1).SystemCrist = "Hexagonal" Then
                Dim h3 = (-csl_h2(i) - csl_k2(i)).ToString
                Dim u3 = (-csl_u2(i) - csl_v2(i)).ToString
                lcsl_d = "{" + csl_h2(i).ToString + csl_k2(i).ToString + h3 + csl_l2(i).ToString + "}ph" + csl_pha2(i).ToString
                lcsl_p = "<" + csl_u2(i).ToString + csl_v2(i).ToString + u3 + csl_w2(i).ToString + ">ph" + csl_pha2(i).ToString
            Else
                lcsl_d = "{" + csl_h2(i).ToString + csl_k2(i).ToString + csl_l2(i).ToString + "}ph" + csl_pha2(i).ToString
                lcsl_p = "<" + csl_u2(i).ToString + csl_v2(i).ToString + csl_w2(i).ToString + ">ph" + csl_pha2(i).ToString
            End If

            ' Gives names such as "id:{hkl}ph1//{hkl}ph2 - <uvw>ph1//<uvw>ph2 Tol=5°". The layer
            ' name is "O.R. " plus this text, so two ORs with identical text share one entry in
            ' list_layer_TALLAZA.
            Dim OR_name_tmp As String = csl_id(i) & ":" + lcsl_t + "//" + lcsl_d + " - " + lcsl_i + "//" + lcsl_p + " Tol=" + csl_plane_tol(i).ToString + "°"

            Dim tab_angle As Single()
            Dim tab_angle1 As Single()
            Dim tid As Integer()
            Dim tid1 As Integer()

            ReDim tab_angle(lo_EBSD.nbpix - 1)
            ReDim tab_angle1(lo_EBSD.nbpix - 1)
            ReDim tid(lo_EBSD.nbpix - 1)
            ReDim tid1(lo_EBSD.nbpix - 1)


            ' The per-pixel total misorientation and detected OR id are copied from both detection
            ' arrays (D and B). The copy is identical on every pass of the outer loop.
            For kl = 0 To lo_EBSD.nbpix - 1
                tab_angle(kl) = CSL_detect_new_D(kl).deso_tot
                tab_angle1(kl) = CSL_detect_new_B(kl).deso_tot
                tid(kl) = CSL_detect_new_D(kl).id
                tid1(kl) = CSL_detect_new_B(kl).id
            Next

            ' The scale is recomputed with the same width thresholds as for the combined layer.
            layer_scale = 4
            If EBSD_Interface.PictureBox1.BackgroundImage.Width > 2000 Then layer_scale = 3
            If EBSD_Interface.PictureBox1.BackgroundImage.Width > 3000 Then layer_scale = 2
            If EBSD_Interface.PictureBox1.BackgroundImage.Width > 4000 Then layer_scale = 1

            listlayer.Remove(layer_TALLAZA_OR(i))

            layer_TALLAZA_OR(i) = New LAYER
            ' Each layer name is "O.R. " plus the OR text. The Remove then Add keeps one copy of
            ' the name in list_layer_TALLAZA.
            layer_TALLAZA_OR(i).nommap = "O.R. " + OR_name_tmp
            list_layer_TALLAZA.Remove("O.R. " + OR_name_tmp)
            list_layer_TALLAZA.Add("O.R. " + OR_name_tmp)

            layer_TALLAZA_OR(i).limage = New Bitmap(EBSD_Interface.PictureBox1.BackgroundImage.Width * layer_scale, EBSD_Interface.PictureBox1.BackgroundImage.Height * layer_scale, PixelFormat.Format32bppArgb)
            layer_TALLAZA_OR(i).legraphic = Graphics.FromImage(layer_TALLAZA_OR(i).limage)
            ' Passing index i and this OR's tolerance lets the draw routine pick this OR out of
            ' the shared per-pixel arrays.
            EBSD_Interface.draw_TALLAZA_OR(layer_TALLAZA_OR(i).legraphic, 0, 0, layer_scale, tab_angle, tab_angle1, tid, tid1, i, 0, csl_plane_tol(i))
            listlayer.Remove(layer_TALLAZA_OR(i))
            ' Removing before Add keeps a single entry of this layer in listlayer.
            listlayer.Add(layer_TALLAZA_OR(i))
            EBSD_Interface.CreateMyListView_layer(layer_TALLAZA_OR(i).nommap, True)


        Next


    End Sub

    Private Sub plotlestat()

    End Sub

    ''' <summary>
    ''' Returns a weighted 3x3 average of each cell, using only neighbours that exist. Both sizes
    ''' must be at least 2, because even the corner branches read index 1.
    ''' </summary>
    Private Function smooth(ByVal array(,) As Single, ByVal size1 As Integer, ByVal size2 As Integer) As System.Array

        Dim arrayret(size1 - 1, size2 - 1) As Single
        Dim denominator As Single
        Dim U1L, U2L, U3L, U1C, U2C, U3C, U1R, U2R, U3R As Single
        ' The digit gives the row offset (1 means i-1, 2 means i, 3 means i+1), and L/C/R give the
        ' column offset (j-1, j, j+1). The centre weighs 4, side neighbours 1 and diagonals 0.5.
        U1L = 0.5
        U2L = 1
        U3L = 0.5
        U1C = 1
        U2C = 4
        U3C = 1
        U1R = 0.5
        U2R = 1
        U3R = 0.5

        ' Array Multiplication
        For i As Integer = 0 To size1 - 1
            For j As Integer = 0 To size2 - 1
                ' Corners and edges sum only the neighbours that exist, and the denominator sums
                ' only their weights. A corner divides by 6.5, an edge by 8, and an interior cell
                ' by 10.
                If (i = 0 And j = 0) Then
                    arrayret(i, j) = (array(i, j) * U2C + array(i + 1, j) * U3C + array(i, j + 1) * U2R + array(i + 1, j + 1) * U3R)
                    denominator = U2C + U3C + U2R + U3R
                ElseIf (i = size1 - 1 And j = 0) Then
                    arrayret(i, j) = (array(i - 1, j) * U1C + array(i, j) * U2C + array(i - 1, j + 1) * U1R + array(i, j + 1) * U2R)
                    denominator = U1C + U2C + U1R + U2R
                ElseIf (i = 0 And j = size2 - 1) Then
                    arrayret(i, j) = (array(i, j - 1) * U2L + array(i + 1, j - 1) * U3L + array(i, j) * U2C + array(i + 1, j) * U3C)
                    denominator = U2L + U3L + U2C + U3C
                ElseIf (i = size1 - 1 And j = size2 - 1) Then
                    arrayret(i, j) = (array(i - 1, j - 1) * U1L + array(i, j - 1) * U2L + array(i - 1, j) * U1C + array(i, j) * U2C)
                    denominator = U1L + U2L + U1C + U2C
                ElseIf (j = 0) Then
                    arrayret(i, j) = (array(i - 1, j) * U1C + array(i, j) * U2C + array(i + 1, j) * U3C + array(i - 1, j + 1) * U1R + array(i, j + 1) * U2R + array(i + 1, j + 1) * U3R)
                    denominator = U1C + U2C + U3C + U1R + U2R + U3R
                ElseIf (j = size2 - 1) Then
                    arrayret(i, j) = (array(i - 1, j - 1) * U1L + array(i, j - 1) * U2L + array(i + 1, j - 1) * U3L + array(i - 1, j) * U1C + array(i, j) * U2C + array(i + 1, j) * U3C)
                    denominator = U1L + U2L + U3L + U1C + U2C + U3C
                ElseIf (i = size1 - 1) Then
                    arrayret(i, j) = (array(i - 1, j - 1) * U1L + array(i, j - 1) * U2L + array(i - 1, j) * U1C + array(i, j) * U2C + array(i - 1, j + 1) * U1R + array(i, j + 1) * U2R)
                    denominator = U1L + U2L + U1C + U2C + U1R + U2R
                ElseIf (i = 0) Then
                    arrayret(i, j) = (array(i, j - 1) * U2L + array(i + 1, j - 1) * U3L + array(i, j) * U2C + array(i + 1, j) * U3C + array(i, j + 1) * U2R + array(i + 1, j + 1) * U3R)
                    denominator = U2L + U3L + U2C + U3C + U2R + U3R
                Else
                    arrayret(i, j) = (array(i - 1, j - 1) * U1L + array(i, j - 1) * U2L + array(i + 1, j - 1) * U3L + array(i - 1, j) * U1C + array(i, j) * U2C + array(i + 1, j) * U3C + array(i - 1, j + 1) * U1R + array(i, j + 1) * U2R + array(i + 1, j + 1) * U3R)
                    denominator = U1L + U2L + U3L + U1C + U2C + U3C + U1R + U2R + U3R
                End If

                ' Dividing by the matching weight sum keeps a uniform array unchanged. An interior
                ' cell of 10 with all-zero neighbours gives 10*4/10 = 4.
                arrayret(i, j) = arrayret(i, j) / denominator

            Next
        Next

        Return arrayret
    End Function

    ''' <summary>
    ''' Builds three bar series and a 3-row grid with one column per OR. Every series and grid
    ''' column is indexed 0 to nbcsl - 1.
    ''' </summary>
    Private Sub plotlegraphcsl()
        Chart1.Series.Clear()
        Chart1.Legends.Clear()
        Chart1.Series.Add(0)
        Chart1.Series.Add(1)
        Chart1.Series.Add(2)

        Chart1.ChartAreas(0).AxisY.Title = "Percentage (%)"


        Chart1.Series(0).IsValueShownAsLabel = True
        Chart1.Series(1).IsValueShownAsLabel = True
        Chart1.Series(2).IsValueShownAsLabel = True

        DataGridView1.RowCount = 3
        DataGridView1.ColumnCount = nbcsl

        Dim vol(nbcsl - 1) As Single
        Dim tol_tot As Single = 0

        Dim maxpol, maxpol1, maxpol2 As Single

        ' tol_tot is the sum of the first-series percentages. It normalises the third series so
        ' that its values add up to 100.
        For i = 0 To nbcsl - 1
            tol_tot = tol_tot + (volfraccsl(i) * 100)
        Next
        For i = 0 To nbcsl - 1
            vol(i) = volfraccsl(i) * 100
            Chart1.Series(0).Points.AddY(vol(i))
            Chart1.Series(0).Points.ElementAt(i).Color = Color.GreenYellow
            Chart1.Series(0).Points(i).AxisLabel = csl_id(i)
            Chart1.Series(0).Points(i).Label = Math.Round(volfraccsl(i) * 100, 2).ToString

            Chart1.Series(1).Points.AddY(volfraccsl_totalbound(i) * 100)
            Chart1.Series(1).Points.ElementAt(i).Color = Color.DodgerBlue
            Chart1.Series(1).Points(i).AxisLabel = csl_id(i)
            Chart1.Series(1).Points(i).Label = Math.Round(volfraccsl_totalbound(i) * 100, 2).ToString

            ' The third series gives each OR's share of all ORs found. For example, fractions 0.2
            ' and 0.3 give 20 and 30, tol_tot 50, and shares 40 and 60. If every fraction is 0,
            ' tol_tot is 0 and the shares become NaN.
            Chart1.Series(2).Points.AddY((vol(i) / tol_tot) * 100)
            Chart1.Series(2).Points.ElementAt(i).Color = Color.OrangeRed
            Chart1.Series(2).Points(i).AxisLabel = csl_id(i)
            Chart1.Series(2).Points(i).Label = Math.Round((vol(i) / tol_tot) * 100, 2).ToString


            DataGridView1.Columns(i).HeaderText = csl_id(i)
            DataGridView1.Columns(i).Width = 150

            ' Row 0 stores the unrounded percentage, while row 2 stores the share rounded to two
            ' decimals.
            DataGridView1.Rows(0).Cells(i).Value = vol(i)
            DataGridView1.Rows(1).Cells(i).Value = volfraccsl_totalbound(i) * 100
            DataGridView1.Rows(2).Cells(i).Value = Math.Round((vol(i) / tol_tot) * 100, 2)


            ' These values are written into arrays that the caller allocated before this call.
            OR_pourcent(i) = Math.Round((vol(i) / tol_tot) * 100, 2)
            OR_name(i) = csl_id(i)
        Next

        OR_nb = nbcsl

        ' The Y axis is scaled to 1.1 times the largest value Maxifromarray1D returns across the
        ' three series, capped at 100.
        maxpol = Maxifromarray1D(volfraccsl) * 100
        maxpol1 = Maxifromarray1D(volfraccsl_totalbound) * 100
        maxpol2 = Maxifromarray1D(vol) / tol_tot * 100

        maxpol = Math.Max(maxpol, maxpol1)
        maxpol = Math.Max(maxpol, maxpol2)

        Chart1.Series(0).LabelForeColor = Color.FromArgb(255, 210, 219, 239)
        Chart1.Series(1).LabelForeColor = Color.FromArgb(255, 210, 219, 239)
        Chart1.Series(2).LabelForeColor = Color.FromArgb(255, 210, 219, 239)
        Chart1.ChartAreas(0).AxisY.Maximum = Math.Min(maxpol * 1.1, 100)
        ' An interval of 1 puts one OR label under each bar.
        Chart1.ChartAreas(0).AxisX.Interval = Math.Round(1, 0)

        Chart1.Series(0).CustomProperties = "DrawingStyle=Cylinder"
        Chart1.Series(1).CustomProperties = "DrawingStyle=Cylinder"
        Chart1.Series(2).CustomProperties = "DrawingStyle=Cylinder"

        DataGridView1.Rows(0).HeaderCell.Value = "Length Frac. (%) of boundaries between these two phases"
        DataGridView1.Rows(1).HeaderCell.Value = "Length Frac. (%) of the total boundaries length"
        DataGridView1.Rows(2).HeaderCell.Value = "(%) of Orientation Relationship"
        DataGridView1.Rows(0).HeaderCell.style.BackColor = Color.GreenYellow
        DataGridView1.Rows(1).HeaderCell.style.BackColor = Color.DodgerBlue
        DataGridView1.Rows(2).HeaderCell.style.BackColor = Color.OrangeRed


        DataGridView1.RowHeadersWidth = 350
        Chart1.Visible = True
        DataGridView1.Visible = True


    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Each of these three handlers calls plotlestat. None of them has a Handles clause.
    ''' </summary>
    Private Sub NUD_interval_deso_ValueChanged(sender As Object, e As EventArgs)
        plotlestat()
    End Sub

    Private Sub NUD_smooth_ValueChanged(sender As Object, e As EventArgs)
        plotlestat()
    End Sub

    Private Sub CB_same_axes_CheckedChanged(sender As Object, e As EventArgs)
        plotlestat()
    End Sub
End Class
