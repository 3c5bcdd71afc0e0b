' Matches every pixel boundary of the map held in lo_EBSD against the selected CSL types, counts
' each type's share of boundaries, and draws the matches as a map layer. findcsl reads each
' pixel's misorientation angle and axis towards its (x+1,y) and (x,y+1) neighbours. It keeps, per
' boundary, the best type under the chosen scoring mode, in CSL_detect_D and CSL_detect_G. A
' second pass turns match counts into fractions in volfraccsl. vazyCSL, which both create buttons
' call, runs findcsl first and then plotlegraphcsl, then rebuilds the "C.S.L." layer bitmap and
' draws both result arrays on it. The remaining handlers export the chart as PNG and toggle the
' thickness input.
Imports System.IO

Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports Accord.Imaging
Imports Accord.Math
Imports Accord.Math.Geometry
Imports System.Drawing

Partial Public Class CSL_Detection
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each entry of CSL_detect_D and CSL_detect_G holds id (matched type index, or -1 for none),
    ''' deso (boundary angle), desoaxe (axis deviation) and desodeso (distance from the window
    ''' centre), all in radians. D is the boundary with pixel (x+1,y), read from column 0 of ttheta
    ''' and the axis arrays; G is the boundary with (x,y+1), read from column 1.
    ''' </summary>
    Private Sub findcsl()
        ' desoaxecarte(True) runs only while ttheta is still Nothing, so later runs reuse the
        ' angles and axes lo_EBSD already holds.
        If lo_EBSD.ttheta Is Nothing Then
            lo_EBSD.desoaxecarte(True)
        End If

        ' excludebound runs before matching whenever any of the three exclusion boxes is ticked.
        If EBSD_Interface.CB_Ex_1.Checked = True Or EBSD_Interface.CB_Ex_2.Checked = True Or EBSD_Interface.CB_Ex_3.Checked = True Then
            excludebound()
        End If
        ' If no option is checked, str_detect stays empty and no Case below matches. Every id then
        ' stays -1 and every share ends at 0.
        Dim str_detect As String = ""
        If RB_select_axis.Checked = True Then
            str_detect = "AXIS"
        End If
        If RB_select_both.Checked = True Then
            str_detect = "BOTH"
        End If
        If RB_select_disorientaion.Checked = True Then
            str_detect = "DISO"
        End If
        If RB_select_or.Checked = True Then
            str_detect = "OR"
        End If


        ' ReDim discards the previous run's results. The arrays are sized by nbpix but initialised
        ' over NbpixX*NbpixY, so the two counts must agree.
        ReDim CSL_detect_G(lo_EBSD.nbpix - 1)
        ReDim CSL_detect_D(lo_EBSD.nbpix - 1)


        For j = 0 To lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1
            ' -1 means no match; both the scoring branches and the counting pass test for it.
            CSL_detect_D(j).id = -1
            CSL_detect_G(j).id = -1
        Next

        ' A fresh zeroed array, one slot per selected type, is used first as a counter and then
        ' holds fractions.
        ReDim volfraccsl(nbcsl - 1)
        debut_PGB("Finding CSL", 0, 0)
        For pix_x = 0 To lo_EBSD.NbpixX - 1
            ' The progress bar advances once per column.
            active_PGB(pix_x, lo_EBSD.NbpixX - 1, 0, 0)
            For pix_y = 0 To lo_EBSD.NbpixY - 1
                ' Row-major index: with NbpixX = 100, pixel (3,2) gives 2*100+3 = 203. The same
                ' index picks the row of ttheta and of the axis arrays.
                Dim ind As Integer = pix_y * lo_EBSD.NbpixX + pix_x

                ' Pixels of phase 0 get no match in either direction.
                If Not lo_EBSD.Phase(pix_x, pix_y) = 0 Then
                    ' 360 exceeds any radian score, so the first candidate always beats it. These
                    ' bests are per pixel and shared by all types, so types compete with each
                    ' other. best_desoaxe_* is used only in AXIS mode, best_desodeso_* only in the
                    ' other three.
                    Dim best_desoaxe_D As Single = 360
                    Dim best_desoaxe_G As Single = 360
                    Dim best_desodeso_G As Single = 360
                    Dim best_desodeso_D As Single = 360
                    For cp = 0 To nbcsl - 1
                        Dim axe_field, ang_field As Single
                        Dim theta1, theta2, theta3 As Single
                        theta1 = csl_h(cp)
                        theta2 = csl_k(cp)
                        theta3 = csl_l(cp)
                        ' Phase numbers are 1-based, hence the -1 when indexing. For a hexagonal
                        ' phase the three stored indices are replaced by the vector
                        ' HEXAGONAL_direction_MB4_to_M3 returns for that phase and the RB_x_in_a
                        ' setting.
                        If lo_EBSD.LesSyms(csl_pha(cp) - 1) = "Hexagonal" Then

                            Dim myvec As vecteur = HEXAGONAL_direction_MB4_to_M3(theta1, theta2, theta3, lo_EBSD.les_phases(csl_pha(cp) - 1), EBSD_Interface.RB_x_in_a.Checked)
                            theta1 = myvec.x
                            theta2 = myvec.y
                            theta3 = myvec.z

                        End If
                        ' Unit length makes the dot product below the cosine of the angle; (1,1,1)
                        ' becomes about (0.577,0.577,0.577). A (0,0,0) axis gives NaN components,
                        ' so axe_field is NaN, the tolerance test fails, and the type never
                        ' matches.
                        Dim nomvect As Single = Sqrt(theta1 * theta1 + theta2 * theta2 + theta3 * theta3)
                        theta1 = theta1 / nomvect
                        theta2 = theta2 / nomvect
                        theta3 = theta3 / nomvect
                        Dim direct(2), OrientReseau(2) As Single
                        OrientReseau(0) = theta1
                        OrientReseau(1) = theta2
                        OrientReseau(2) = theta3
                        ' A type of another phase is skipped, and the loop goes on to the next
                        ' type for this pixel.
                        If Not lo_EBSD.Phase(pix_x, pix_y) = csl_pha(cp) Then
                            Continue For
                        End If

                        ' The row count of the phase's symmetry table sets how many operators j
                        ' the loops below apply through MULTVECtable.
                        Dim ordresym As Integer = lo_EBSD.LesMatSyms(lo_EBSD.Phase(pix_x, pix_y) - 1).Rows.Count
                        ' The window is open at both ends and given in degrees. For ami = 58 and
                        ' ama = 62 the angle must lie strictly between 1.0123 and 1.0821 rad.
                        If lo_EBSD.ttheta(ind, 0) > csl_ami(cp) * PI / 180 And lo_EBSD.ttheta(ind, 0) < csl_ama(cp) * PI / 180 Then

                            ' The neighbour must be inside the map and have a non-zero phase, so
                            ' the last column never gets a D match.
                            If pix_x + 1 < lo_EBSD.NbpixX Then
                                If Not lo_EBSD.Phase(pix_x + 1, pix_y) = 0 Then
                                    ' Distance from the window centre: for 58 to 62 the centre is
                                    ' 60° = 1.0472 rad, so an angle of 1.04 gives 0.0072.
                                    Dim deso_de_theta As Single = Abs((csl_ama(cp) + csl_ami(cp)) / 2 * PI / 180 - lo_EBSD.ttheta(ind, 0))
                                    Dim norme As Single

                                    norme = Sqrt(lo_EBSD.AxeDeso1(ind, 0) * lo_EBSD.AxeDeso1(ind, 0) + lo_EBSD.AxeDeso2(ind, 0) * lo_EBSD.AxeDeso2(ind, 0) + lo_EBSD.AxeDeso3(ind, 0) * lo_EBSD.AxeDeso3(ind, 0))

                                    ' The axis is normalised in place inside lo_EBSD, so later
                                    ' types and later runs see a unit axis. A zero-length axis is
                                    ' left as is, its dot product is 0, and axe_field is PI/2.
                                    If norme > 0 Then
                                        lo_EBSD.AxeDeso1(ind, 0) = lo_EBSD.AxeDeso1(ind, 0) / norme
                                        lo_EBSD.AxeDeso2(ind, 0) = lo_EBSD.AxeDeso2(ind, 0) / norme
                                        lo_EBSD.AxeDeso3(ind, 0) = lo_EBSD.AxeDeso3(ind, 0) / norme

                                    End If


                                    ' Every symmetry-equivalent copy of the type's axis is tried,
                                    ' and each one within tolerance is a separate candidate. One
                                    ' type can therefore be offered several times for the same
                                    ' boundary.
                                    For j = 0 To ordresym - 1
                                        direct = MULTVECtable(OrientReseau, lo_EBSD.LesMatSyms(lo_EBSD.Phase(pix_x, pix_y) - 1), j)
                                        ' Acos gives 0 to PI. The dot product is kept within ±1,
                                        ' since rounding can push it past and Acos then gives NaN.
                                        axe_field = Acos(Max(-1.0, Min(1.0, direct(0) * lo_EBSD.AxeDeso1(ind, 0) + direct(1) * lo_EBSD.AxeDeso2(ind, 0) + direct(2) * lo_EBSD.AxeDeso3(ind, 0))))
                                        ' csl_axt is a tolerance in degrees; 5° is 0.0873 rad.
                                        If Abs(axe_field) < csl_axt(cp) * PI / 180 Then

                                            ' The first match claims the boundary and sets the
                                            ' score to beat. AXIS scores by axis deviation, DISO
                                            ' by distance from the window centre, BOTH by their
                                            ' product, and OR by their sum, all in radians. In
                                            ' AXIS a later match replaces it if its axis deviation
                                            ' is below the best so far. In the other modes a later
                                            ' match replaces it only if its axis deviation is
                                            ' larger than the stored one and its score is below
                                            ' that first score.
                                            Select Case str_detect
                                                Case "AXIS"
                                                    If CSL_detect_D(ind).id = -1 Then
                                                        CSL_detect_D(ind).deso = lo_EBSD.ttheta(ind, 0)
                                                        CSL_detect_D(ind).desoaxe = axe_field
                                                        CSL_detect_D(ind).desodeso = deso_de_theta
                                                        CSL_detect_D(ind).id = cp
                                                        best_desoaxe_D = axe_field
                                                    Else
                                                        ' Example: a first match with axis deviation 0.05
                                                        ' sets the best; a later 0.03 replaces it, and a
                                                        ' still later 0.04 does not.
                                                        If axe_field < best_desoaxe_D Then
                                                            best_desoaxe_D = axe_field
                                                            CSL_detect_D(ind).deso = lo_EBSD.ttheta(ind, 0)
                                                            CSL_detect_D(ind).desoaxe = axe_field
                                                            CSL_detect_D(ind).desodeso = deso_de_theta
                                                            CSL_detect_D(ind).id = cp
                                                        End If
                                                    End If

                                                Case "DISO"
                                                    If CSL_detect_D(ind).id = -1 Then
                                                        CSL_detect_D(ind).deso = lo_EBSD.ttheta(ind, 0)
                                                        CSL_detect_D(ind).desoaxe = axe_field
                                                        CSL_detect_D(ind).desodeso = deso_de_theta
                                                        CSL_detect_D(ind).id = cp
                                                        best_desodeso_D = deso_de_theta
                                                    ElseIf CSL_detect_D(ind).desoaxe < axe_field Then
                                                        If deso_de_theta < best_desodeso_D Then
                                                            CSL_detect_D(ind).deso = lo_EBSD.ttheta(ind, 0)
                                                            CSL_detect_D(ind).desodeso = deso_de_theta
                                                            CSL_detect_D(ind).desoaxe = axe_field
                                                            CSL_detect_D(ind).id = cp
                                                        End If
                                                    End If

                                                Case "BOTH"
                                                    If CSL_detect_D(ind).id = -1 Then
                                                        CSL_detect_D(ind).deso = lo_EBSD.ttheta(ind, 0)
                                                        CSL_detect_D(ind).desoaxe = axe_field
                                                        CSL_detect_D(ind).desodeso = deso_de_theta
                                                        CSL_detect_D(ind).id = cp
                                                        ' Score is distance times axis deviation: 0.006 ×
                                                        ' 0.04 = 0.00024.
                                                        best_desodeso_D = deso_de_theta * axe_field
                                                    ElseIf CSL_detect_D(ind).desoaxe < axe_field Then
                                                        If deso_de_theta * axe_field < best_desodeso_D Then
                                                            CSL_detect_D(ind).deso = lo_EBSD.ttheta(ind, 0)
                                                            CSL_detect_D(ind).desodeso = deso_de_theta
                                                            CSL_detect_D(ind).desoaxe = axe_field
                                                            CSL_detect_D(ind).id = cp
                                                        End If
                                                    End If

                                                Case "OR"
                                                    If CSL_detect_D(ind).id = -1 Then
                                                        CSL_detect_D(ind).deso = lo_EBSD.ttheta(ind, 0)
                                                        CSL_detect_D(ind).desoaxe = axe_field
                                                        CSL_detect_D(ind).desodeso = deso_de_theta
                                                        CSL_detect_D(ind).id = cp
                                                        ' Score is distance plus axis deviation: 0.006 +
                                                        ' 0.04 = 0.046.
                                                        best_desodeso_D = deso_de_theta + axe_field
                                                    ElseIf CSL_detect_D(ind).desoaxe < axe_field Then
                                                        If deso_de_theta + axe_field < best_desodeso_D Then
                                                            CSL_detect_D(ind).deso = lo_EBSD.ttheta(ind, 0)
                                                            CSL_detect_D(ind).desodeso = deso_de_theta
                                                            CSL_detect_D(ind).desoaxe = axe_field
                                                            CSL_detect_D(ind).id = cp
                                                        End If
                                                    End If
                                            End Select
                                        End If
                                    Next j

                                End If
                            End If
                        End If

                        ' Same procedure for the boundary with (x,y+1), using column 1 and filling
                        ' CSL_detect_G with its own best values.
                        If lo_EBSD.ttheta(ind, 1) > csl_ami(cp) * PI / 180 And lo_EBSD.ttheta(ind, 1) < csl_ama(cp) * PI / 180 Then

                            ' The last row never gets a G match, since it has no lower neighbour.
                            If pix_y + 1 < lo_EBSD.NbpixY Then
                                If Not lo_EBSD.Phase(pix_x, pix_y + 1) = 0 Then
                                    Dim deso_de_theta As Single = Abs((csl_ama(cp) + csl_ami(cp)) / 2 * PI / 180 - lo_EBSD.ttheta(ind, 1))
                                    Dim norme As Single

                                    norme = Sqrt(lo_EBSD.AxeDeso1(ind, 1) * lo_EBSD.AxeDeso1(ind, 1) + lo_EBSD.AxeDeso2(ind, 1) * lo_EBSD.AxeDeso2(ind, 1) + lo_EBSD.AxeDeso3(ind, 1) * lo_EBSD.AxeDeso3(ind, 1))

                                    If norme > 0 Then
                                        lo_EBSD.AxeDeso1(ind, 1) = lo_EBSD.AxeDeso1(ind, 1) / norme
                                        lo_EBSD.AxeDeso2(ind, 1) = lo_EBSD.AxeDeso2(ind, 1) / norme
                                        lo_EBSD.AxeDeso3(ind, 1) = lo_EBSD.AxeDeso3(ind, 1) / norme
                                    End If

                                    For j = 0 To ordresym - 1
                                        direct = MULTVECtable(OrientReseau, lo_EBSD.LesMatSyms(lo_EBSD.Phase(pix_x, pix_y) - 1), j)
                                        'produit scalaire
                                        axe_field = Acos(Max(-1.0, Min(1.0, direct(0) * lo_EBSD.AxeDeso1(ind, 1) + direct(1) * lo_EBSD.AxeDeso2(ind, 1) + direct(2) * lo_EBSD.AxeDeso3(ind, 1))))
                                        If Abs(axe_field) < csl_axt(cp) * PI / 180 Then
                                            ' Same scoring rules as the D branch, tracked
                                            ' separately through best_desoaxe_G and
                                            ' best_desodeso_G.
                                            Select Case str_detect
                                                Case "AXIS"
                                                    If CSL_detect_G(ind).id = -1 Then
                                                        CSL_detect_G(ind).deso = lo_EBSD.ttheta(ind, 1)
                                                        CSL_detect_G(ind).desoaxe = axe_field
                                                        CSL_detect_G(ind).desodeso = deso_de_theta
                                                        CSL_detect_G(ind).id = cp
                                                        best_desoaxe_G = axe_field
                                                    Else
                                                        If axe_field < best_desoaxe_G Then
                                                            best_desoaxe_G = axe_field
                                                            CSL_detect_G(ind).deso = lo_EBSD.ttheta(ind, 1)
                                                            CSL_detect_G(ind).desoaxe = axe_field
                                                            CSL_detect_G(ind).desodeso = deso_de_theta
                                                            CSL_detect_G(ind).id = cp
                                                        End If
                                                    End If

                                                Case "DISO"
                                                    If CSL_detect_G(ind).id = -1 Then
                                                        CSL_detect_G(ind).deso = lo_EBSD.ttheta(ind, 1)
                                                        CSL_detect_G(ind).desoaxe = axe_field
                                                        CSL_detect_G(ind).desodeso = deso_de_theta
                                                        CSL_detect_G(ind).id = cp
                                                        best_desodeso_G = deso_de_theta
                                                    ElseIf CSL_detect_G(ind).desoaxe < axe_field Then
                                                        If deso_de_theta < best_desodeso_G Then
                                                            CSL_detect_G(ind).deso = lo_EBSD.ttheta(ind, 1)
                                                            CSL_detect_G(ind).desodeso = deso_de_theta
                                                            CSL_detect_G(ind).desoaxe = axe_field
                                                            CSL_detect_G(ind).id = cp
                                                        End If
                                                    End If

                                                Case "BOTH"
                                                    If CSL_detect_G(ind).id = -1 Then
                                                        CSL_detect_G(ind).deso = lo_EBSD.ttheta(ind, 1)
                                                        CSL_detect_G(ind).desoaxe = axe_field
                                                        CSL_detect_G(ind).desodeso = deso_de_theta
                                                        CSL_detect_G(ind).id = cp
                                                        best_desodeso_G = deso_de_theta * axe_field
                                                    ElseIf CSL_detect_G(ind).desoaxe < axe_field Then
                                                        If deso_de_theta * axe_field < best_desodeso_G Then
                                                            CSL_detect_G(ind).deso = lo_EBSD.ttheta(ind, 1)
                                                            CSL_detect_G(ind).desodeso = deso_de_theta
                                                            CSL_detect_G(ind).desoaxe = axe_field
                                                            CSL_detect_G(ind).id = cp
                                                        End If
                                                    End If
                                                Case "OR"
                                                    If CSL_detect_G(ind).id = -1 Then
                                                        CSL_detect_G(ind).deso = lo_EBSD.ttheta(ind, 1)
                                                        CSL_detect_G(ind).desoaxe = axe_field
                                                        CSL_detect_G(ind).desodeso = deso_de_theta
                                                        CSL_detect_G(ind).id = cp
                                                        best_desodeso_G = deso_de_theta + axe_field
                                                    ElseIf CSL_detect_G(ind).desoaxe < axe_field Then
                                                        If deso_de_theta + axe_field < best_desodeso_G Then
                                                            CSL_detect_G(ind).deso = lo_EBSD.ttheta(ind, 1)
                                                            CSL_detect_G(ind).desodeso = deso_de_theta
                                                            CSL_detect_G(ind).desoaxe = axe_field
                                                            CSL_detect_G(ind).id = cp
                                                        End If
                                                    End If

                                            End Select


                                        End If
                                    Next j


                                End If
                            End If
                        End If
                    Next

                End If
            Next

        Next
        ' Second pass. Each pixel adds at most two segments to the total, and each matched
        ' boundary adds one to its type's count. Each run counts from zero.
        totalboundlentgh = 0
        ' Only boundaries whose angle exceeds NUD_min_angle count towards the total, and ttheta
        ' values of 998 or more are left out of it.
        For pix_x = 0 To lo_EBSD.NbpixX - 1
            For pix_y = 0 To lo_EBSD.NbpixY - 1
                Dim ind As Integer = pix_y * lo_EBSD.NbpixX + pix_x


                If lo_EBSD.ttheta(ind, 0) < 998 Then
                    ' NUD_min_angle is in degrees; 15 becomes 0.2618 rad before the comparison.
                    If lo_EBSD.ttheta(ind, 0) > CDbl(NUD_min_angle.Value) * PI / 180 Then
                        totalboundlentgh = totalboundlentgh + 1
                    End If

                End If
                If lo_EBSD.ttheta(ind, 1) < 998 Then
                    If lo_EBSD.ttheta(ind, 1) > CDbl(NUD_min_angle.Value) * PI / 180 Then
                        totalboundlentgh = totalboundlentgh + 1
                    End If
                End If
                ' id is a type index from 0 to nbcsl-1 here, so it addresses volfraccsl directly.
                If CSL_detect_G(ind).id > -1 Then
                    volfraccsl(CSL_detect_G(ind).id) = volfraccsl(CSL_detect_G(ind).id) + 1
                End If

                If CSL_detect_D(ind).id > -1 Then
                    volfraccsl(CSL_detect_D(ind).id) = volfraccsl(CSL_detect_D(ind).id) + 1
                End If

            Next
        Next

        ' Counts become fractions: 50 matches of one type over 1000 counted boundaries give 0.05.
        ' A zero total sets every type to 0 rather than dividing by zero.
        For cp = 0 To nbcsl - 1
            If totalboundlentgh > 0 Then
                volfraccsl(cp) = volfraccsl(cp) / totalboundlentgh
            Else
                volfraccsl(cp) = 0
            End If

        Next

        ' Closes the progress display opened by debut_PGB.
        fin_PGB()

    End Sub


    ''' <summary>
    ''' Entry point for both create buttons: it detects, plots, and then replaces the "C.S.L." layer
    ''' with a freshly drawn one.
    ''' </summary>
    Public Sub vazyCSL()
        ' With no type selected nothing is computed. The dialog only informs, and its answer
        ' changes nothing.
        If nbcsl = 0 Then
            Dim messbox As New MessageBox("Please select at least one CSL", False, False, "info")
            Dim res As DialogResult = messbox.ShowDialog

            If res = Windows.Forms.DialogResult.Yes Then

            ElseIf res = Windows.Forms.DialogResult.No Then

            End If
            Exit Sub
        End If

        ' findcsl fills CSL_detect_D and CSL_detect_G, which the drawing call below receives, so
        ' it must run first.
        findcsl()
        plotlegraphcsl()

        ' The scale shrinks as the image widens: width 1500 gives 4 (6000 px), 2500 gives 3 (7500
        ' px), 3500 gives 2 (7000 px), and anything above 4000 gives 1.
        layer_scale = 4
        If EBSD_Interface.PictureBox1.BackgroundImage.Width > 2000 Then
            layer_scale = 3
        End If
        If EBSD_Interface.PictureBox1.BackgroundImage.Width > 3000 Then
            layer_scale = 2
        End If
        If EBSD_Interface.PictureBox1.BackgroundImage.Width > 4000 Then
            layer_scale = 1
        End If
        ' The previous layer's Graphics and Bitmap are disposed before being replaced, but only
        ' when that layer is still listed.
        If listlayer.Contains(layer_TALLAZA_CSL) Then
            layer_TALLAZA_CSL.legraphic.Dispose()
            layer_TALLAZA_CSL.limage.Dispose()
        End If
        listlayer.Remove(layer_TALLAZA_CSL)
        layer_TALLAZA_CSL = New LAYER
        layer_TALLAZA_CSL.nommap = "C.S.L."
        ' Remove then Add leaves exactly one "C.S.L." entry, at the end of the list.
        list_layer_TALLAZA.Remove("C.S.L.")
        list_layer_TALLAZA.Add("C.S.L.")
        ' A new 32bpp ARGB bitmap starts fully transparent, and its size is the background size
        ' times layer_scale.
        layer_TALLAZA_CSL.limage = New Bitmap(EBSD_Interface.PictureBox1.BackgroundImage.Width * layer_scale, EBSD_Interface.PictureBox1.BackgroundImage.Height * layer_scale, PixelFormat.Format32bppArgb)
        layer_TALLAZA_CSL.legraphic = Graphics.FromImage(layer_TALLAZA_CSL.limage)

        ' Draws both detection arrays at offset (0,0) with the same layer_scale and the per-type
        ' colours in csl_col.
        EBSD_Interface.draw_TALLAZA_CSL(layer_TALLAZA_CSL.legraphic, 0, 0, layer_scale, csl_col, CSL_detect_D, CSL_detect_G)


        ' Removing before adding places the new layer last in listlayer, exactly once.
        listlayer.Remove(layer_TALLAZA_CSL)
        listlayer.Add(layer_TALLAZA_CSL)
        EBSD_Interface.CreateMyListView_layer(layer_TALLAZA_CSL.nommap, True)

    End Sub

    ''' <summary>
    ''' Both buttons run the same detection and drawing.
    ''' </summary>
    Private Sub btn_createmapideal_Click(sender As Object, e As EventArgs) Handles btn_createmapideal.Click, Button1.Click
        vazyCSL()
    End Sub


    ''' <summary>
    ''' Saves Chart_CSL as a PNG after switching it to dark-on-white colours for the export.
    ''' </summary>
    Private Sub Btn_instantplots_Click(sender As Object, e As EventArgs) Handles Btn_instantplots.Click

        SaveFileDialog1.Filter = "Png files (*.png)|*.png"
        ' Proposes CSL_graph.png in the DirName_TORVATRO folder.
        SaveFileDialog1.FileName = DirName_TORVATRO & "\" & "CSL_graph.png"

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim file As String = Path.GetFullPath(SaveFileDialog1.FileName)
            ' Colours change only after the user confirms a file. DoEvents lets the chart repaint
            ' before it is captured.
            Chart_CSL.BackColor = Color.White
            Chart_CSL.Series(0).LabelForeColor = Color.FromArgb(255, 38, 46, 54)
            Chart_CSL.ChartAreas(0).BackColor = Color.White
            Chart_CSL.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.FromArgb(255, 38, 46, 54)
            Chart_CSL.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.FromArgb(255, 38, 46, 54)
            Chart_CSL.ChartAreas(0).AxisX.LineColor = Color.FromArgb(255, 38, 46, 54)
            Chart_CSL.ChartAreas(0).AxisY.LineColor = Color.FromArgb(255, 38, 46, 54)

            Chart_CSL.ChartAreas(0).AxisY.TitleForeColor = Color.FromArgb(255, 38, 46, 54)

            Chart_CSL.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.FromArgb(255, 38, 46, 54)
            Chart_CSL.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.FromArgb(255, 38, 46, 54)
            Application.DoEvents()
            Try
                ' The bitmap matches the control's size and is disposed by Using once saved.
                Using sfc As New Bitmap(Chart_CSL.Width, Chart_CSL.Height, PixelFormat.Format32bppArgb)
                    Chart_CSL.DrawToBitmap(sfc, New Rectangle(0, 0, Chart_CSL.Width, Chart_CSL.Height))
                    sfc.Save(file)
                End Using
            Finally
            ' The Finally restores the light-on-transparent colours even if drawing or saving
            ' throws; in that case the confirmation below is not shown.
            Chart_CSL.BackColor = Color.Transparent
            Chart_CSL.Series(0).LabelForeColor = Color.FromArgb(255, 210, 219, 239)
            Chart_CSL.ChartAreas(0).BackColor = Color.Transparent
            Chart_CSL.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.FromArgb(255, 210, 219, 239)
            Chart_CSL.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.FromArgb(255, 210, 219, 239)
            Chart_CSL.ChartAreas(0).AxisX.LineColor = Color.FromArgb(255, 210, 219, 239)
            Chart_CSL.ChartAreas(0).AxisY.LineColor = Color.FromArgb(255, 210, 219, 239)

            Chart_CSL.ChartAreas(0).AxisY.TitleForeColor = Color.FromArgb(255, 210, 219, 239)

            Chart_CSL.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.FromArgb(255, 210, 219, 239)
            Chart_CSL.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.FromArgb(255, 210, 219, 239)
            End Try
            Application.DoEvents()
            ' Reached only when saving succeeded. The dialog answer is not acted upon.
            Dim messbox As New MessageBox("The graphic has been saved", False, False, "info")
            Dim res As DialogResult = messbox.ShowDialog

            If res = Windows.Forms.DialogResult.Yes Then

            ElseIf res = Windows.Forms.DialogResult.No Then

            End If

        End If


    End Sub

    ''' <summary>
    ''' NUD_sizebound is editable only while the custom thickness option is checked.
    ''' </summary>
    Private Sub RB_TALLAZA_CUSTOM_THICKNESS_CheckedChanged(sender As Object, e As EventArgs) Handles RB_TALLAZA_CUSTOM_THICKNESS.CheckedChanged
        If RB_TALLAZA_CUSTOM_THICKNESS.Checked Then
            NUD_sizebound.Enabled = True
        Else
            NUD_sizebound.Enabled = False
        End If
    End Sub

End Class
