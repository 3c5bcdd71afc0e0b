''' <summary>
''' Computes dislocation and disclination density maps from neighbour disorientations. Results go to
''' shared arrays and fields, which each call overwrites.
''' </summary>
Public Class gnddcl
    Dim TolAng As Single
    Dim ScaleFactormax As Single
    Dim ScaleFactormin As Single

    Dim retour_tache As String
    Dim jaifini As Boolean
    Dim savedirname As String = ""
    Dim valmax11, valmax12, valmax13, valmax21, valmax22, valmax23, valmax31, valmax32, valmax33, valmin11, valmin12, valmin13, valmin21, valmin22, valmin23, valmin31, valmin32, valmin33 As Single
    Dim array2() As Single

    Dim nblevel As Integer = 12

    ''' <summary>
    ''' Computes in-plane GND tensor components, their norm and sum, per-phase averages and
    ''' extremes, and optionally disclination densities. Angle limits are in radians. PGB switches
    ''' the progress bar.
    ''' </summary>
    Public Sub plotGND(ByVal anglemingnd As Single, ByVal anglemaxgnd As Single, Optional ByVal PGB As Boolean = True)

        Dim i, j As Integer

        ' Angles arrive in radians and are shown in degrees to one decimal, so 0.0349 rad prints
        ' as 2.0°.
        COMMENTAIRE_parametre_GND = "The GND are calculated for disorientation between " & Math.Round(anglemingnd * 180 / Math.PI, 1).ToString & "° and " & Math.Round(anglemaxgnd * 180 / Math.PI, 1).ToString & "°."
        ' Old results are released and reallocated. ReDim without Preserve gives zero-filled
        ' arrays, which the rest of the method relies on for every pixel it does not write.
        gnd11 = Nothing
        gnd12 = Nothing
        gnd12 = Nothing
        gnd13 = Nothing
        gnd21 = Nothing
        gnd23 = Nothing
        gnd33 = Nothing
        normgnd = Nothing
        totalgnd = Nothing
        dcl13 = Nothing
        dcl23 = Nothing
        dcl33 = Nothing
        gnd11_22 = Nothing
        ' Every per-pixel result is one flat Single per pixel, sized from nbpix. The loops below
        ' address them as j * NbpixX + i, so nbpix must be at least NbpixX * NbpixY for every
        ' index to stay in range.
        ReDim gnd11(lo_EBSD.nbpix - 1)
        ReDim gnd22(lo_EBSD.nbpix - 1)
        ReDim gnd12(lo_EBSD.nbpix - 1)
        ReDim gnd13(lo_EBSD.nbpix - 1)
        ReDim gnd21(lo_EBSD.nbpix - 1)
        ReDim gnd23(lo_EBSD.nbpix - 1)
        ReDim gnd33(lo_EBSD.nbpix - 1)
        ReDim gnd11_22(lo_EBSD.nbpix - 1)
        ReDim normgnd(lo_EBSD.nbpix - 1)
        ReDim totalgnd(lo_EBSD.nbpix - 1)
        ReDim array2(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)


        ' Working components, local, so they start at zero on each call. The right-neighbour
        ' curvature fills tgnd111, tgnd113 and tgnd133, and the lower-neighbour curvature fills
        ' tgnd112, tgnd122 and tgnd121. After the frame rotation they are overwritten in place and
        ' then mapped into the gnd arrays.
        Dim tgnd111(lo_EBSD.nbpix - 1), tgnd122(lo_EBSD.nbpix - 1), tgnd112(lo_EBSD.nbpix - 1), tgnd113(lo_EBSD.nbpix - 1), tgnd121(lo_EBSD.nbpix - 1), tgnd133(lo_EBSD.nbpix - 1) As Single
        Dim aaaa(lo_EBSD.nbpix - 1) As Single
        ' Angles are stored in 2D (i, j) while the densities use the flat index index4.
        ReDim tthetaD(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim tthetaB(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ' The dcl arrays are allocated even when the disclination option is off, because the
        ' masking and averaging passes at the end of this method read them in every case. With the
        ' option off they stay zero.
        ReDim dcl13(lo_EBSD.nbpix - 1)
        ReDim dcl23(lo_EBSD.nbpix - 1)
        ReDim dcl33(lo_EBSD.nbpix - 1)


        ' I_Step_G counts calls in a multi-step run of N_Step_G steps, used for the progress bar.
        I_Step_G += 1
        ' Only this opening depends on PGB here. The per-column updates inside the pixel loop are
        ' also skipped when PGB is false.
        If PGB Then debut_PGB("Calculating GND", I_Step_G, N_Step_G)


        ' Receives the nine values from EULER1D for the current pixel and is passed unchanged to
        ' the DesoFromMatandAXes2 calls for both its right and lower neighbours.
        Dim angv1(8) As Single 'angles d 'Euler du pt considere
        Dim angv2(8) As Single 'angles d 'Euler du pt voisin


        ' Per-pixel copies of the nine symmetry columns for the current pixel's phase. They are
        ' handed to DesoFromMatandAXes2 together with max_posit, the number of rows that belong to
        ' that phase.
        Dim tabsym1(48) As Double
        Dim tabsym2(48) As Double
        Dim tabsym3(48) As Double
        Dim tabsym4(48) As Double
        Dim tabsym5(48) As Double
        Dim tabsym6(48) As Double
        Dim tabsym7(48) As Double
        Dim tabsym8(48) As Double
        Dim tabsym9(48) As Double

        ' Symmetry tables of every phase, unpacked once before the pixel loop. The first index is
        ' the row and the second is the phase minus 1, so the per-pixel copy below reads arrays
        ' instead of DataTable rows.
        Dim matsym1x(48, lo_EBSD.Nbphase - 1) As Double
        Dim matsym1y(48, lo_EBSD.Nbphase - 1) As Double
        Dim matsym1z(48, lo_EBSD.Nbphase - 1) As Double
        Dim matsym2x(48, lo_EBSD.Nbphase - 1) As Double
        Dim matsym2y(48, lo_EBSD.Nbphase - 1) As Double
        Dim matsym2z(48, lo_EBSD.Nbphase - 1) As Double
        Dim matsym3x(48, lo_EBSD.Nbphase - 1) As Double
        Dim matsym3y(48, lo_EBSD.Nbphase - 1) As Double
        Dim matsym3z(48, lo_EBSD.Nbphase - 1) As Double

        Dim sx, sy, sz As Double
        ' Result of each neighbour comparison: deso is the disorientation angle, and x, y and z
        ' are the three components that get scaled into curvature terms.
        Dim angles_voisin As quadruplet
        ' Phase number of the pixel being averaged, used directly as the index into the per-phase
        ' sums.
        Dim suffixe As Integer
        Dim Ok As Boolean
        Dim max_posit As Integer
        Dim index4 As Integer
        ' Holds the factor -theta / (2 sin theta) for the neighbour being processed. A worked
        ' value is given in the right-neighbour branch.
        Dim tampon As Double

        ' Each symmetry row holds nine numbers and is split into nine parallel arrays per phase. A
        ' phase may have at most 49 rows, the size of these buffers.
        For c = 0 To lo_EBSD.Nbphase - 1
            For i = 0 To lo_EBSD.LesMatSyms(c).Rows.Count - 1
                matsym1x(i, c) = lo_EBSD.LesMatSyms(c).Rows(i).Item(0)
                matsym1y(i, c) = lo_EBSD.LesMatSyms(c).Rows(i).Item(1)
                matsym1z(i, c) = lo_EBSD.LesMatSyms(c).Rows(i).Item(2)
                matsym2x(i, c) = lo_EBSD.LesMatSyms(c).Rows(i).Item(3)
                matsym2y(i, c) = lo_EBSD.LesMatSyms(c).Rows(i).Item(4)
                matsym2z(i, c) = lo_EBSD.LesMatSyms(c).Rows(i).Item(5)
                matsym3x(i, c) = lo_EBSD.LesMatSyms(c).Rows(i).Item(6)
                matsym3y(i, c) = lo_EBSD.LesMatSyms(c).Rows(i).Item(7)
                matsym3z(i, c) = lo_EBSD.LesMatSyms(c).Rows(i).Item(8)
            Next
        Next


        ' quad gathers the six working components of one pixel for the frame rotation, and a holds
        ' the first stage of that rotation.
        Dim quad(5) As Single
        Dim a(5) As Single

        ' Main pass, with columns outer and rows inner. Each indexed pixel is compared only with
        ' its right neighbour (i+1, j) and its lower neighbour (i, j+1), so each adjacent pair is
        ' evaluated once, from the left or upper side.
        For i = 0 To lo_EBSD.NbpixX - 1
            ' The bar advances once per column, reporting i out of NbpixX within step I_Step_G of
            ' N_Step_G.
            If PGB Then active_PGB(i, lo_EBSD.NbpixX, I_Step_G, N_Step_G)
            For j = 0 To lo_EBSD.NbpixY - 1
                ' Flat index of (i, j). With NbpixX = 100, pixel (3, 2) is 2 * 100 + 3 = 203.
                index4 = j * lo_EBSD.NbpixX + i

                ' Computed for every pixel, indexed or not, before the phase test.
                angv1 = EULER1D(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j))

                ' Phase 0 marks an unindexed pixel. Those pixels go to the Else branch at the end,
                ' which zeroes their angles and components.
                If lo_EBSD.Phase(i, j) > 0 Then

                    ' Phases are numbered from 1, so table column Phase - 1 belongs to this pixel.
                    ' Only this phase's rows are copied, and rows beyond them keep values from an
                    ' earlier pixel.
                    For c = 0 To lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows.Count - 1
                        tabsym1(c) = matsym1x(c, lo_EBSD.Phase(i, j) - 1)
                        tabsym2(c) = matsym1y(c, lo_EBSD.Phase(i, j) - 1)
                        tabsym3(c) = matsym1z(c, lo_EBSD.Phase(i, j) - 1)
                        tabsym4(c) = matsym2x(c, lo_EBSD.Phase(i, j) - 1)
                        tabsym5(c) = matsym2y(c, lo_EBSD.Phase(i, j) - 1)
                        tabsym6(c) = matsym2z(c, lo_EBSD.Phase(i, j) - 1)
                        tabsym7(c) = matsym3x(c, lo_EBSD.Phase(i, j) - 1)
                        tabsym8(c) = matsym3y(c, lo_EBSD.Phase(i, j) - 1)
                        tabsym9(c) = matsym3z(c, lo_EBSD.Phase(i, j) - 1)
                    Next

                    ' The right neighbour exists for every column except the last. The last column
                    ' gets angle 0 and zero components in the Else branch.
                    If i + 1 <= lo_EBSD.NbpixX - 1 Then
                        'avoir les symetriques a partir d'une matrice de rotation
                        'recuperer leur phase (existant, en trop)
                        If lo_EBSD.Phase(i, j) = lo_EBSD.Phase(i + 1, j) And lo_EBSD.Phase(i, j) > 0 Then

                            ' Both pixels share a phase here, so the symmetry rows just copied for
                            ' the current pixel serve for the pair.
                            angv2 = EULER1D(lo_EBSD.Phi1(i + 1, j), lo_EBSD.Phi0(i + 1, j), lo_EBSD.Phi2(i + 1, j))
                            Ok = True
                            ' Row count of this phase's symmetry table, which is also the number
                            ' of tab entries filled for this phase just above.
                            max_posit = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows.Count
                            angles_voisin = DesoFromMatandAXes2(angv1, angv2, tabsym1, tabsym2, tabsym3, tabsym4, tabsym5, tabsym6, tabsym7, tabsym8, tabsym9, max_posit, Ok)

                            ' Stored before the range test, then replaced by 555 if the angle
                            ' falls outside [anglemingnd, anglemaxgnd].
                            tthetaD(i, j) = angles_voisin.deso

                            ' Closed range on the absolute angle, so both limits count as inside.
                            ' The averaging pass later uses the signed angle and a half-open
                            ' range. An angle exactly at anglemaxgnd therefore gives components
                            ' here but does not by itself qualify the pixel for the averages.
                            If Math.Abs(tthetaD(i, j)) >= anglemingnd And Math.Abs(tthetaD(i, j)) <= anglemaxgnd Then
                                If Math.Abs(tthetaD(i, j)) > 0 Then
                                    ' The factor is -theta/(2 sin theta) and tends to -0.5 as
                                    ' theta goes to 0. For theta = 0.1 rad it is -0.1/2/0.0998 =
                                    ' -0.501. Setting it to 0 at theta = 0 avoids the 0/0.
                                    tampon = -tthetaD(i, j) / 2 / Math.Sin(tthetaD(i, j))
                                Else
                                    tampon = 0
                                End If

                                ' Right-neighbour curvature is divided by stepX. With theta = 0.1
                                ' rad, x = 1 and stepX = 0.5, sx = -0.501 / 0.5 = -1.002. The x, y
                                ' and z parts go to tgnd111, tgnd113 and tgnd133.
                                sx = tampon * angles_voisin.x / lo_EBSD.stepX
                                sy = tampon * angles_voisin.y / lo_EBSD.stepX
                                sz = tampon * angles_voisin.z / lo_EBSD.stepX
                                tgnd111(index4) = sx
                                tgnd113(index4) = sy
                                tgnd133(index4) = sz
                            Else
                                ' 555 lies far above any angle limit in radians. Later tests
                                ' therefore treat this neighbour as above anglemaxgnd: the
                                ' averages skip it, and the disclination masks count it as a large
                                ' angle.
                                tthetaD(i, j) = 555
                                If (i = lo_EBSD.NbpixX - 1) Then
                                    tgnd111(index4) = 0
                                    tgnd113(index4) = 0
                                    tgnd133(index4) = 0
                                Else
                                    tgnd111(index4) = 0
                                    tgnd113(index4) = 0
                                    tgnd133(index4) = 0
                                End If
                            End If
                        Else
                            ' A neighbour in another phase or unindexed stores angle 0, not 555,
                            ' so it counts as below any below-threshold and as below anglemaxgnd
                            ' in the masks.
                            tthetaD(i, j) = 0
                            tgnd111(index4) = 0
                            tgnd113(index4) = 0
                            tgnd133(index4) = 0
                        End If
                    Else
                        ' Last column: with no right neighbour, the angle is stored as 0, as at a
                        ' phase boundary.
                        tthetaD(i, j) = 0
                        tgnd111(index4) = 0
                        tgnd113(index4) = 0
                        tgnd133(index4) = 0
                    End If



                    ' The lower neighbour exists for every row except the last, which gets angle 0
                    ' and zero components.
                    If j + 1 <= lo_EBSD.NbpixY - 1 Then
                        ' Same phase rule as for the right neighbour: both pixels must carry the
                        ' same indexed phase.
                        If lo_EBSD.Phase(i, j) = lo_EBSD.Phase(i, j + 1) And lo_EBSD.Phase(i, j) > 0 Then

                            angv2 = EULER1D(lo_EBSD.Phi1(i, j + 1), lo_EBSD.Phi0(i, j + 1), lo_EBSD.Phi2(i, j + 1))
                            Ok = True
                            max_posit = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows.Count
                            ' The symmetry buffers filled for this pixel serve both neighbour
                            ' comparisons, so they are not refilled here.
                            angles_voisin = DesoFromMatandAXes2(angv1, angv2, tabsym1, tabsym2, tabsym3, tabsym4, tabsym5, tabsym6, tabsym7, tabsym8, tabsym9, max_posit, Ok)

                            tthetaB(i, j) = angles_voisin.deso

                            ' Same closed range on the absolute angle as the right-neighbour test.
                            If Math.Abs(tthetaB(i, j)) >= anglemingnd And Math.Abs(tthetaB(i, j)) <= anglemaxgnd Then
                                If Math.Abs(tthetaB(i, j)) > 0 Then
                                    tampon = -tthetaB(i, j) / 2 / Math.Sin(tthetaB(i, j))
                                Else
                                    tampon = 0
                                End If

                                ' Lower-neighbour curvature is divided by stepY, and its x, y and
                                ' z parts go to tgnd112, tgnd122 and tgnd121.
                                sx = tampon * angles_voisin.x / lo_EBSD.stepY
                                sy = tampon * angles_voisin.y / lo_EBSD.stepY
                                sz = tampon * angles_voisin.z / lo_EBSD.stepY
                                tgnd112(index4) = sx
                                tgnd122(index4) = sy
                                tgnd121(index4) = sz

                            Else
                                ' An out-of-range lower angle gets the same 555 sentinel as the
                                ' right one.
                                tthetaB(i, j) = 555
                                If index4 - lo_EBSD.NbpixX > 0 Then
                                    tgnd112(index4) = 0
                                    tgnd122(index4) = 0
                                    tgnd121(index4) = 0
                                Else
                                    tgnd112(index4) = 0
                                    tgnd122(index4) = 0
                                    tgnd121(index4) = 0
                                End If
                            End If
                        Else
                            ' A lower neighbour that is in a different phase or unindexed gives
                            ' angle 0 and zero components.
                            tthetaB(i, j) = 0
                            tgnd112(index4) = 0
                            tgnd122(index4) = 0
                            tgnd121(index4) = 0
                        End If
                    Else
                        ' Last row: there is no lower neighbour.
                        tthetaB(i, j) = 0
                        tgnd112(index4) = 0
                        tgnd122(index4) = 0
                        tgnd121(index4) = 0

                    End If


                    '---------
                    'work above the surface and then project on reference frame
                    quad(0) = tgnd111(index4)
                    quad(1) = tgnd112(index4)
                    quad(2) = tgnd113(index4)
                    quad(3) = tgnd122(index4)
                    quad(4) = tgnd133(index4)
                    quad(5) = tgnd121(index4)

                    ' mat_rot_frame is read as a 3x3 matrix stored in nine entries. Each quad pair
                    ' holds the x- and y-derivative of one axis component, for example quad(0)=111
                    ' and quad(1)=112. This first stage mixes only entries 0, 1, 3 and 4 because
                    ' no z-derivative exists in a single layer.
                    a(0) = mat_rot_frame(0) * quad(0) + mat_rot_frame(3) * quad(1)
                    a(1) = mat_rot_frame(1) * quad(0) + mat_rot_frame(4) * quad(1)
                    a(2) = mat_rot_frame(0) * quad(2) + mat_rot_frame(3) * quad(3)
                    a(3) = mat_rot_frame(1) * quad(2) + mat_rot_frame(4) * quad(3)
                    a(4) = mat_rot_frame(0) * quad(4) + mat_rot_frame(3) * quad(5)
                    a(5) = mat_rot_frame(1) * quad(4) + mat_rot_frame(4) * quad(5)

                    ' The second stage mixes the three axis components (a(0), a(2), a(4) for the
                    ' x-derivative and a(1), a(3), a(5) for the y-derivative) with all nine
                    ' entries. The results go back into the same tgnd slots so the mapping below
                    ' reads frame-rotated values.
                    tgnd111(index4) = mat_rot_frame(0) * a(0) + mat_rot_frame(3) * a(2) + mat_rot_frame(6) * a(4)
                    tgnd112(index4) = mat_rot_frame(0) * a(1) + mat_rot_frame(3) * a(3) + mat_rot_frame(6) * a(5)
                    tgnd113(index4) = mat_rot_frame(1) * a(0) + mat_rot_frame(4) * a(2) + mat_rot_frame(7) * a(4)
                    tgnd122(index4) = mat_rot_frame(1) * a(1) + mat_rot_frame(4) * a(3) + mat_rot_frame(7) * a(5)
                    tgnd133(index4) = mat_rot_frame(2) * a(0) + mat_rot_frame(5) * a(2) + mat_rot_frame(8) * a(4)
                    tgnd121(index4) = mat_rot_frame(2) * a(1) + mat_rot_frame(5) * a(3) + mat_rot_frame(8) * a(5)


                    '------

                    gnd11(index4) = tgnd122(index4)
                    gnd22(index4) = tgnd111(index4)
                    gnd33(index4) = tgnd111(index4) + tgnd122(index4)
                    gnd12(index4) = tgnd113(index4)
                    gnd13(index4) = tgnd133(index4)
                    gnd21(index4) = tgnd112(index4)
                    gnd23(index4) = tgnd121(index4)
                    gnd11(index4) = -gnd11(index4)
                    gnd22(index4) = -gnd22(index4)
                    gnd33(index4) = -gnd33(index4)
                    gnd12(index4) = -gnd12(index4)
                    gnd13(index4) = -gnd13(index4)
                    gnd21(index4) = -gnd21(index4)
                    gnd23(index4) = -gnd23(index4)
                    ' Taken after the negation, so it is the difference of the final signed
                    ' values.
                    gnd11_22(index4) = gnd11(index4) - gnd22(index4)

                    ' Euclidean norm of the seven stored components; the 31 and 32 terms are not
                    ' part of this 2D tensor. Both this norm and the sum below are recomputed
                    ' after the step scaling, so these first values are intermediate.
                    normgnd(index4) = Math.Sqrt(gnd11(index4) * gnd11(index4) + gnd22(index4) * gnd22(index4) + gnd12(index4) * gnd12(index4) + gnd23(index4) * gnd23(index4) + gnd21(index4) * gnd21(index4) + gnd13(index4) * gnd13(index4) + gnd33(index4) * gnd33(index4))

                    totalgnd(index4) = Math.Abs(gnd11(index4)) + Math.Abs(gnd22(index4)) + Math.Abs(gnd12(index4)) + Math.Abs(gnd23(index4)) + Math.Abs(gnd21(index4)) + Math.Abs(gnd13(index4)) + Math.Abs(gnd33(index4))
                Else
                    ' Unindexed pixel. gnd33, normgnd and totalgnd are not written here and keep
                    ' the zeros from ReDim, so every output is 0 for it.
                    tthetaD(i, j) = 0
                    gnd11(index4) = 0
                    gnd12(index4) = 0
                    gnd13(index4) = 0
                    tthetaB(i, j) = 0
                    gnd21(index4) = 0
                    gnd22(index4) = 0
                    gnd23(index4) = 0
                    gnd11_22(index4) = 0
                End If
            Next
        Next

        ' Length that all components are referred to: the map's own stepX, unless a reference step
        ' is chosen in the interface.
        Dim gndstep As Single

        If EBSD_Interface.CB_GND_refstep.Checked Then
            gndstep = EBSD_Interface.NUD_refstep.Value
            ' The reference step is added to the parameter text, which starts from the angle range
            ' written at the top of the method.
            COMMENTAIRE_parametre_GND = COMMENTAIRE_parametre_GND & " A reference step of " & gndstep.ToString & "is used."
        Else
            gndstep = lo_EBSD.stepX
        End If

        ' Every component is multiplied by stepX / gndstep. With stepX = 0.5 and a reference step
        ' of 1, all values halve. Without a reference step the factor is 1 and values are
        ' unchanged. Unindexed pixels stay 0.
        For i = 0 To lo_EBSD.nbpix - 1

            gnd11(i) = gnd11(i) * lo_EBSD.stepX / gndstep
            gnd12(i) = gnd12(i) * lo_EBSD.stepX / gndstep
            gnd13(i) = gnd13(i) * lo_EBSD.stepX / gndstep
            gnd21(i) = gnd21(i) * lo_EBSD.stepX / gndstep
            gnd22(i) = gnd22(i) * lo_EBSD.stepX / gndstep
            gnd23(i) = gnd23(i) * lo_EBSD.stepX / gndstep
            ' gnd33 is rebuilt from the already scaled 11 and 22 terms instead of being multiplied
            ' by the step ratio itself.
            gnd33(i) = gnd11(i) + gnd22(i)
            gnd11_22(i) = gnd11(i) - gnd22(i)
            ' The norm and sum are rebuilt from the scaled components, overwriting the values from
            ' the main pass.
            normgnd(i) = Math.Sqrt(gnd11(i) * gnd11(i) + gnd22(i) * gnd22(i) + gnd12(i) * gnd12(i) + gnd23(i) * gnd23(i) + gnd21(i) * gnd21(i) + gnd13(i) * gnd13(i) + gnd33(i) * gnd33(i))

            totalgnd(i) = Math.Abs(gnd11(i)) + Math.Abs(gnd22(i)) + Math.Abs(gnd12(i)) + Math.Abs(gnd23(i)) + Math.Abs(gnd21(i)) + Math.Abs(gnd13(i)) + Math.Abs(gnd33(i))
            ' Recovers (i, j) from the flat index. With NbpixX = 100, index 203 gives column 3 and
            ' row 2, matching the 2D angle arrays.
            Dim ipix As Integer = (i Mod lo_EBSD.NbpixX)
            Dim jpix As Integer = (i \ lo_EBSD.NbpixX)
            ' The threshold is given in degrees and converted to radians. Either direction below
            ' it forces the value, and the signed angle is compared, not its absolute value. Edge
            ' pixels and phase boundaries store 0, so they are always forced for any non-negative
            ' threshold.
            If EBSD_Interface.CB_GND_Below.Checked Then
                If tthetaD(ipix, jpix) <= EBSD_Interface.NUD_below.Value * Math.PI / 180 Or tthetaB(ipix, jpix) <= EBSD_Interface.NUD_below.Value * Math.PI / 180 Then
                    ' The same forced value goes into both the norm and the sum. The individual
                    ' components are left as computed.
                    normgnd(i) = EBSD_Interface.NUD_belowval.Value
                    totalgnd(i) = EBSD_Interface.NUD_belowval.Value
                End If
            End If
        Next

        ' The note is appended once, after the loop, so it appears only once in the parameter
        ' text.
        If EBSD_Interface.CB_GND_Below.Checked Then
            COMMENTAIRE_parametre_GND = COMMENTAIRE_parametre_GND & " Bellow " & EBSD_Interface.NUD_below.Value.ToString & "° of disorientation, the GND density is forced to " & EBSD_Interface.NUD_belowval.Value.ToString & "."
        End If

        ' Burgers option: every component, the norm and the sum are divided by b in metres and
        ' then by 1e-6.
        If EBSD_Interface.CB_Burgers_vector.Checked Then
            COMMENTAIRE_parametre_GND = COMMENTAIRE_parametre_GND & " The GND density is divided by the length of the Burgers vector : " & EBSD_Interface.NUD_Burgers_vector.Value.ToString & _angstrom & "."
            For i = 0 To lo_EBSD.nbpix - 1

                ' The Burgers vector length is entered in angstrom; times 1e-10 gives metres, and
                ' the result is then divided by 1e-6. With b = 2.5 and a value of 0.01, this gives
                ' 0.01 / 2.5e-10 / 1e-6 = 4e13.
                gnd11(i) = gnd11(i) / (EBSD_Interface.NUD_Burgers_vector.Value * 0.0000000001) / 0.000001
                gnd12(i) = gnd12(i) / (EBSD_Interface.NUD_Burgers_vector.Value * 0.0000000001) / 0.000001
                gnd13(i) = gnd13(i) / (EBSD_Interface.NUD_Burgers_vector.Value * 0.0000000001) / 0.000001
                gnd21(i) = gnd21(i) / (EBSD_Interface.NUD_Burgers_vector.Value * 0.0000000001) / 0.000001
                gnd22(i) = gnd22(i) / (EBSD_Interface.NUD_Burgers_vector.Value * 0.0000000001) / 0.000001
                gnd23(i) = gnd23(i) / (EBSD_Interface.NUD_Burgers_vector.Value * 0.0000000001) / 0.000001
                gnd33(i) = gnd33(i) / (EBSD_Interface.NUD_Burgers_vector.Value * 0.0000000001) / 0.000001
                ' Rebuilt from the divided components so that it stays consistent with them.
                gnd11_22(i) = gnd11(i) - gnd22(i)
                ' Divided directly instead of recomputed. For a positive b, scaling every
                ' component by one factor scales the norm and the absolute sum by that same
                ' factor.
                normgnd(i) = normgnd(i) / (EBSD_Interface.NUD_Burgers_vector.Value * 0.0000000001) / 0.000001
                totalgnd(i) = totalgnd(i) / (EBSD_Interface.NUD_Burgers_vector.Value * 0.0000000001) / 0.000001
                ' Same pixel-to-grid recovery as in the step-scaling loop, so the below test reads
                ' this pixel's angles.
                Dim ipix As Integer = (i Mod lo_EBSD.NbpixX)
                Dim jpix As Integer = (i \ lo_EBSD.NbpixX)
                If EBSD_Interface.CB_GND_Below.Checked Then
                    If tthetaD(ipix, jpix) <= EBSD_Interface.NUD_below.Value * Math.PI / 180 Or tthetaB(ipix, jpix) <= EBSD_Interface.NUD_below.Value * Math.PI / 180 Then
                        ' The forced value gets the same Burgers scaling so it stays in the same
                        ' units as the surrounding pixels.
                        normgnd(i) = EBSD_Interface.NUD_belowval.Value / (EBSD_Interface.NUD_Burgers_vector.Value * 0.0000000001) / 0.000001
                        totalgnd(i) = EBSD_Interface.NUD_belowval.Value / (EBSD_Interface.NUD_Burgers_vector.Value * 0.0000000001) / 0.000001
                    End If
                End If
            Next
        End If

        ' Step option. It runs after the Burgers division when both options are checked, so the
        ' two factors multiply.
        If EBSD_Interface.CB_Use_Step.Checked Then

            COMMENTAIRE_parametre_GND = COMMENTAIRE_parametre_GND & " The GND density is divided by the step size of the map (or the reference step): " & gndstep.ToString & "µm."
            For i = 0 To lo_EBSD.nbpix - 1

                ' The step is in micrometres; times 1e-6 gives metres, then the result is divided
                ' by 1e-6 again. A step of 0.5 turns a value of 1 into 1 / 5e-7 / 1e-6 = 2e12.
                ' When both options are checked, this applies on top of the Burgers division.
                gnd11(i) = gnd11(i) / (gndstep * 0.000001) / 0.000001
                gnd12(i) = gnd12(i) / (gndstep * 0.000001) / 0.000001
                gnd13(i) = gnd13(i) / (gndstep * 0.000001) / 0.000001
                gnd21(i) = gnd21(i) / (gndstep * 0.000001) / 0.000001
                gnd22(i) = gnd22(i) / (gndstep * 0.000001) / 0.000001
                gnd23(i) = gnd23(i) / (gndstep * 0.000001) / 0.000001
                gnd33(i) = gnd33(i) / (gndstep * 0.000001) / 0.000001
                gnd11_22(i) = gnd11(i) - gnd22(i)
                normgnd(i) = normgnd(i) / (gndstep * 0.000001) / 0.000001
                totalgnd(i) = totalgnd(i) / (gndstep * 0.000001) / 0.000001
                Dim ipix As Integer = (i Mod lo_EBSD.NbpixX)
                Dim jpix As Integer = (i \ lo_EBSD.NbpixX)
                If EBSD_Interface.CB_GND_Below.Checked Then
                    If tthetaD(ipix, jpix) <= EBSD_Interface.NUD_below.Value * Math.PI / 180 Or tthetaB(ipix, jpix) <= EBSD_Interface.NUD_below.Value * Math.PI / 180 Then
                        ' The forced value here takes only the step division. With both options
                        ' checked, it replaces the Burgers-scaled forced value set in the previous
                        ' loop.
                        normgnd(i) = EBSD_Interface.NUD_belowval.Value / (gndstep * 0.000001) / 0.000001
                        totalgnd(i) = EBSD_Interface.NUD_belowval.Value / (gndstep * 0.000001) / 0.000001
                    End If
                End If
            Next
        End If


        ' Per-phase arrays have Nbphase+1 slots and are indexed directly by the 1-based phase
        ' number. Slot 0 is never filled because only phases above 0 are counted.
        Dim avpointcount(lo_EBSD.Nbphase) As Integer
        ' Counts the pixels that enter the map-wide averages.
        Dim avpointValid As Integer = 0
        ' The averages are shared fields summed with +=, so they are reset first. Otherwise a
        ' second call would add onto the previous results.
        avGND11 = 0
        avGND22 = 0
        avGND12 = 0
        avGND13 = 0
        avGND21 = 0
        avGND23 = 0
        avGND33 = 0
        avabsGND11 = 0
        avabsGND22 = 0
        avabsGND12 = 0
        avabsGND13 = 0
        avabsGND21 = 0
        avabsGND23 = 0
        avabsGND33 = 0
        avnormGND = 0
        avtotalGND = 0
        ' ReDim without Preserve gives fresh zero arrays of Nbphase+1 entries, so the per-phase
        ' sums also start at zero on each call.
        ReDim avGND22_p(lo_EBSD.Nbphase)
        ReDim avabsGND22_p(lo_EBSD.Nbphase)
        ReDim avGND11_p(lo_EBSD.Nbphase)
        ReDim avabsGND11_p(lo_EBSD.Nbphase)
        ReDim avGND12_p(lo_EBSD.Nbphase)
        ReDim avabsGND12_p(lo_EBSD.Nbphase)
        ReDim avGND13_p(lo_EBSD.Nbphase)
        ReDim avabsGND13_p(lo_EBSD.Nbphase)
        ReDim avGND21_p(lo_EBSD.Nbphase)
        ReDim avabsGND21_p(lo_EBSD.Nbphase)
        ReDim avGND23_p(lo_EBSD.Nbphase)
        ReDim avabsGND23_p(lo_EBSD.Nbphase)
        ReDim avGND33_p(lo_EBSD.Nbphase)
        ReDim avabsGND33_p(lo_EBSD.Nbphase)
        ReDim avnormGND_p(lo_EBSD.Nbphase)
        ReDim avtotalGND_p(lo_EBSD.Nbphase)
        ReDim pourcent_carte_avGND_p(lo_EBSD.Nbphase)

        ' Averaging pass over the final scaled values, including any forced norm and sum values.
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                index4 = j * lo_EBSD.NbpixX + i
                ' VB gives And priority over Or, so this reads Phase > 0 And (D in range Or B in
                ' range). Both ranges are half-open, [min, max), so the 555 sentinel and an angle
                ' equal to anglemaxgnd are not counted. A 0 from a missing or other-phase
                ' neighbour is counted only when anglemingnd is 0.
                If lo_EBSD.Phase(i, j) > 0 And (tthetaD(i, j) >= anglemingnd And tthetaD(i, j) < anglemaxgnd Or tthetaB(i, j) >= anglemingnd And tthetaB(i, j) < anglemaxgnd) Then
                    ' A pixel qualifies if either of its two signed neighbour angles is in range.
                    ' It then contributes all its components once, not once per qualifying angle.
                    avpointValid += 1
                    avGND11 += gnd11(index4)
                    avGND22 += gnd22(index4)
                    avGND12 += gnd12(index4)
                    avGND13 += gnd13(index4)
                    avGND21 += gnd21(index4)
                    avGND23 += gnd23(index4)
                    avGND33 += gnd33(index4)

                    ' The absolute sums give average magnitudes, which do not cancel between
                    ' positive and negative curvature the way the signed sums can.
                    avabsGND11 += Math.Abs(gnd11(index4))
                    avabsGND22 += Math.Abs(gnd22(index4))
                    avabsGND12 += Math.Abs(gnd12(index4))
                    avabsGND13 += Math.Abs(gnd13(index4))
                    avabsGND21 += Math.Abs(gnd21(index4))
                    avabsGND23 += Math.Abs(gnd23(index4))
                    avabsGND33 += Math.Abs(gnd33(index4))

                    avnormGND += normgnd(index4)
                    avtotalGND += totalgnd(index4)

                    ' Recovered from index4 for the current pixel, so ipix and jpix equal i and j.
                    Dim ipix As Integer = (index4 Mod lo_EBSD.NbpixX)
                    Dim jpix As Integer = (index4 \ lo_EBSD.NbpixX)
                    ' Phase is converted to Integer to index the per-phase arrays, so a phase-2
                    ' pixel adds to slot 2.
                    suffixe = CInt(lo_EBSD.Phase(ipix, jpix))
                    avpointcount(suffixe) = avpointcount(suffixe) + 1

                    avGND11_p(suffixe) = avGND11_p(suffixe) + gnd11(index4)

                    avGND22_p(suffixe) = avGND22_p(suffixe) + gnd22(index4)
                    avGND12_p(suffixe) = avGND12_p(suffixe) + gnd12(index4)
                    avGND13_p(suffixe) = avGND13_p(suffixe) + gnd13(index4)
                    avGND21_p(suffixe) = avGND21_p(suffixe) + gnd21(index4)
                    avGND23_p(suffixe) = avGND23_p(suffixe) + gnd23(index4)
                    avGND33_p(suffixe) = avGND33_p(suffixe) + gnd33(index4)

                    avabsGND11_p(suffixe) = avabsGND11_p(suffixe) + Math.Abs(gnd11(index4))
                    avabsGND22_p(suffixe) = avabsGND22_p(suffixe) + Math.Abs(gnd22(index4))
                    avabsGND12_p(suffixe) = avabsGND12_p(suffixe) + Math.Abs(gnd12(index4))
                    avabsGND13_p(suffixe) = avabsGND13_p(suffixe) + Math.Abs(gnd13(index4))
                    avabsGND21_p(suffixe) = avabsGND21_p(suffixe) + Math.Abs(gnd21(index4))
                    avabsGND23_p(suffixe) = avabsGND23_p(suffixe) + Math.Abs(gnd23(index4))
                    avabsGND33_p(suffixe) = avabsGND33_p(suffixe) + Math.Abs(gnd33(index4))
                    avnormGND_p(suffixe) = avnormGND_p(suffixe) + normgnd(index4)
                    avtotalGND_p(suffixe) = avtotalGND_p(suffixe) + totalgnd(index4)

                End If
            Next
        Next
        ' A phase with no counted pixel is divided by a zero count here.
        For k = 1 To lo_EBSD.Nbphase
            ' The sums become means over the counted pixels of phase k only.
            avGND11_p(k) = avGND11_p(k) / avpointcount(k)
            avGND22_p(k) = avGND22_p(k) / avpointcount(k)

            avGND12_p(k) = avGND12_p(k) / avpointcount(k)
            avGND13_p(k) = avGND13_p(k) / avpointcount(k)
            avGND21_p(k) = avGND21_p(k) / avpointcount(k)
            avGND23_p(k) = avGND23_p(k) / avpointcount(k)
            avGND33_p(k) = avGND33_p(k) / avpointcount(k)

            avabsGND11_p(k) = avabsGND11_p(k) / avpointcount(k)
            avabsGND22_p(k) = avabsGND22_p(k) / avpointcount(k)
            avabsGND12_p(k) = avabsGND12_p(k) / avpointcount(k)
            avabsGND13_p(k) = avabsGND13_p(k) / avpointcount(k)
            avabsGND21_p(k) = avabsGND21_p(k) / avpointcount(k)
            avabsGND23_p(k) = avabsGND23_p(k) / avpointcount(k)
            avabsGND33_p(k) = avabsGND33_p(k) / avpointcount(k)

            avnormGND_p(k) = avnormGND_p(k) / avpointcount(k)
            avtotalGND_p(k) = avtotalGND_p(k) / avpointcount(k)
            ' VB "/" on two Integers is floating division, so the result is a fraction from 0 to
            ' 1, not a percentage. For example, 250 of 1000 pixels gives 0.25.
            pourcent_carte_avGND_p(k) = avpointcount(k) / lo_EBSD.nbpix
        Next


        ' If no pixel fell inside the angle range, avpointValid is 0 for these divisions.
        avGND11 = avGND11 / avpointValid
        avGND22 = avGND22 / avpointValid
        avGND12 = avGND12 / avpointValid
        avGND13 = avGND13 / avpointValid
        avGND21 = avGND21 / avpointValid
        avGND23 = avGND23 / avpointValid
        avGND33 = avGND33 / avpointValid


        avabsGND11 = avabsGND11 / avpointValid
        avabsGND22 = avabsGND22 / avpointValid

        avabsGND12 = avabsGND12 / avpointValid
        avabsGND13 = avabsGND13 / avpointValid
        avabsGND21 = avabsGND21 / avpointValid
        avabsGND23 = avabsGND23 / avpointValid
        avabsGND33 = avabsGND33 / avpointValid

        avnormGND = avnormGND / avpointValid
        avtotalGND = avtotalGND / avpointValid
        ' Fraction of the whole map, with unindexed pixels included in the denominator. For
        ' example, 300 counted of 1200 gives 0.25.
        pourcent_carte_avGND = avpointValid / lo_EBSD.nbpix

        ' Map-wide extremes come from the full arrays. There, unindexed pixels and pixels outside
        ' the angle range hold 0 rather than being excluded.
        GND11Min = Minifromarray1D(gnd11)
        GND11Max = Maxifromarray1D(gnd11)
        GND22Min = Minifromarray1D(gnd22)
        GND22Max = Maxifromarray1D(gnd22)

        GND12Min = Minifromarray1D(gnd12)
        GND12Max = Maxifromarray1D(gnd12)
        GND13Min = Minifromarray1D(gnd13)
        GND13Max = Maxifromarray1D(gnd13)
        GND21Min = Minifromarray1D(gnd21)
        GND21Max = Maxifromarray1D(gnd21)
        GND23Min = Minifromarray1D(gnd23)
        GND23Max = Maxifromarray1D(gnd23)
        GND33Min = Minifromarray1D(gnd33)
        GND33Max = Maxifromarray1D(gnd33)
        ' With the below option on, the lower bound is the forced value itself.
        If EBSD_Interface.CB_GND_Below.Checked Then
            normGNDMin = EBSD_Interface.NUD_belowval.Value
        Else
            normGNDMin = Minifromarray1D(normgnd)
        End If
        ' The maximum is taken from the array in both cases, including any forced values.
        normGNDMax = Maxifromarray1D(normgnd)

        If EBSD_Interface.CB_GND_Below.Checked Then
            totalGNDMin = EBSD_Interface.NUD_belowval.Value
        Else
            totalGNDMin = Minifromarray1D(totalgnd)
        End If
        totalGNDMax = Maxifromarray1D(totalgnd)


        '*-- Phase
        ReDim GND12Min_p(lo_EBSD.Nbphase)
        ReDim GND12Max_p(lo_EBSD.Nbphase)
        ReDim GND13Min_p(lo_EBSD.Nbphase)
        ReDim GND13Max_p(lo_EBSD.Nbphase)
        ReDim GND21Min_p(lo_EBSD.Nbphase)
        ReDim GND21Max_p(lo_EBSD.Nbphase)
        ReDim GND23Min_p(lo_EBSD.Nbphase)
        ReDim GND23Max_p(lo_EBSD.Nbphase)
        ReDim GND33Min_p(lo_EBSD.Nbphase)
        ReDim GND33Max_p(lo_EBSD.Nbphase)

        ReDim normGNDMin_p(lo_EBSD.Nbphase)
        ReDim normGNDMax_p(lo_EBSD.Nbphase)

        ReDim totalGNDMin_p(lo_EBSD.Nbphase)
        ReDim totalGNDMax_p(lo_EBSD.Nbphase)

        '------------------------------------------------------------------------------------------------------------------------------------------------------------------
        ReDim GND11Min_p(lo_EBSD.Nbphase)
        ReDim GND11Max_p(lo_EBSD.Nbphase)
        ReDim GND22Min_p(lo_EBSD.Nbphase)
        ReDim GND22Max_p(lo_EBSD.Nbphase)
        ReDim GND31Min_p(lo_EBSD.Nbphase)
        ReDim GND31Max_p(lo_EBSD.Nbphase)
        ReDim GND32Min_p(lo_EBSD.Nbphase)
        ReDim GND32Max_p(lo_EBSD.Nbphase)
        '------------------------------------------------------------------------------------------------------------------------------------------------------------------
        ReDim normGND3DMin_p(lo_EBSD.Nbphase)
        ReDim normGND3DMax_p(lo_EBSD.Nbphase)
        ReDim totalGND3DMin_p(lo_EBSD.Nbphase)
        ReDim totalGND3DMax_p(lo_EBSD.Nbphase)

        ' Per-phase extremes cover every pixel of phase k, not only those inside the angle range
        ' used for the averages.
        For k = 1 To lo_EBSD.Nbphase


            ' Starting bounds for the scan below: a value must lie inside ±5e7 to replace them.
            GND11Min_p(k) = 50000000.0
            GND22Min_p(k) = 50000000.0

            '------------------------------------------------------------------------------------------------------------------------------------------------------------------

            GND12Min_p(k) = 50000000.0
            GND13Min_p(k) = 50000000.0

            '------------------------------------------------------------------------------------------------------------------------------------------------------------------

            GND21Min_p(k) = 50000000.0
            GND23Min_p(k) = 50000000.0
            GND33Min_p(k) = 50000000.0
            normGNDMin_p(k) = 50000000.0
            totalGNDMin_p(k) = 50000000.0
            '------------------------------------------------------------------------------------------------------------------------------------------------------------------

            GND11Max_p(k) = -50000000.0
            GND22Max_p(k) = -50000000.0

            '------------------------------------------------------------------------------------------------------------------------------------------------------------------

            GND12Max_p(k) = -50000000.0
            GND13Max_p(k) = -50000000.0

            '------------------------------------------------------------------------------------------------------------------------------------------------------------------

            GND21Max_p(k) = -50000000.0
            GND23Max_p(k) = -50000000.0
            GND33Max_p(k) = -50000000.0
            ' Scans the whole map once per phase, skipping pixels of other phases.
            For index4 = 0 To lo_EBSD.nbpix - 1
                ' Recovers column and row from the flat index. Phase 0 pixels never match, since k
                ' starts at 1.
                If lo_EBSD.Phase(index4 Mod lo_EBSD.NbpixX, index4 \ lo_EBSD.NbpixX) <> k Then Continue For
                Dim valtemp As Single
                Dim valtemp2 As Single

                ' Recomputed from the final components rather than read from normgnd. Forced
                ' below-threshold values therefore do not enter the per-phase norm bounds.
                valtemp = Math.Sqrt(gnd11(index4) * gnd11(index4) + gnd22(index4) * gnd22(index4) +
                                         gnd12(index4) * gnd12(index4) + gnd23(index4) * gnd23(index4) + gnd21(index4) * gnd21(index4) +
                                         gnd13(index4) * gnd13(index4) + gnd33(index4) * gnd33(index4))

                ' The absolute sum is recomputed the same way, so forced values do not enter the
                ' per-phase sum bounds either.
                valtemp2 = Math.Abs(gnd11(index4)) + Math.Abs(gnd22(index4)) + Math.Abs(gnd12(index4)) + Math.Abs(gnd23(index4)) + Math.Abs(gnd21(index4)) + Math.Abs(gnd13(index4)) + Math.Abs(gnd33(index4))
                If gnd11(index4) < GND11Min_p(k) Then GND11Min_p(k) = gnd11(index4)
                If gnd22(index4) < GND22Min_p(k) Then GND22Min_p(k) = gnd22(index4)
                '------------------------------------------------------------------------------------------------------------------------------------------------------------------

                If gnd12(index4) < GND12Min_p(k) Then GND12Min_p(k) = gnd12(index4)
                If gnd13(index4) < GND13Min_p(k) Then GND13Min_p(k) = gnd13(index4)
                '------------------------------------------------------------------------------------------------------------------------------------------------------------------

                If gnd21(index4) < GND21Min_p(k) Then GND21Min_p(k) = gnd21(index4)
                If gnd23(index4) < GND23Min_p(k) Then GND23Min_p(k) = gnd23(index4)
                If gnd33(index4) < GND33Min_p(k) Then GND33Min_p(k) = gnd33(index4)
                '------------------------------------------------------------------------------------------------------------------------------------------------------------------

                If gnd11(index4) > GND11Max_p(k) Then GND11Max_p(k) = gnd11(index4)
                If gnd22(index4) > GND22Max_p(k) Then GND22Max_p(k) = gnd22(index4)
                '------------------------------------------------------------------------------------------------------------------------------------------------------------------

                If gnd12(index4) > GND12Max_p(k) Then GND12Max_p(k) = gnd12(index4)
                If gnd13(index4) > GND13Max_p(k) Then GND13Max_p(k) = gnd13(index4)
                '------------------------------------------------------------------------------------------------------------------------------------------------------------------
                If gnd21(index4) > GND21Max_p(k) Then GND21Max_p(k) = gnd21(index4)
                If gnd23(index4) > GND23Max_p(k) Then GND23Max_p(k) = gnd23(index4)
                If gnd33(index4) > GND33Max_p(k) Then GND33Max_p(k) = gnd33(index4)
                If valtemp < normGNDMin_p(k) Then normGNDMin_p(k) = valtemp
                If valtemp > normGNDMax_p(k) Then normGNDMax_p(k) = valtemp
                If valtemp2 < totalGNDMin_p(k) Then totalGNDMin_p(k) = valtemp2
                If valtemp2 > totalGNDMax_p(k) Then totalGNDMax_p(k) = valtemp2

            Next

        Next

        ' And binds before Or, so the bar closes on the last step of a run or whenever N_Step_G is
        ' 0, even with PGB false.
        If PGB And I_Step_G = N_Step_G Or N_Step_G = 0 Then fin_PGB()

        'discli------------
        If EBSD_Interface.CB_DISCLI_GND.Checked = True Then
            ' Reallocated again, so no values from the earlier allocation remain.
            ReDim dcl13(lo_EBSD.nbpix - 1)
            ReDim dcl23(lo_EBSD.nbpix - 1)
            ReDim dcl33(lo_EBSD.nbpix - 1)
            ' Zero-filled local derivative buffers. In this pass, only the dx and dy buffers of
            ' the 11, 12, 13, 21, 22 and 23 terms and ddgnd33dz receive values.
            Dim ddgnd11dx(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd11dy(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd11dz(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd22dx(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd22dy(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd22dz(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd12dx(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd12dy(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd12dz(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd13dx(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd13dy(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd13dz(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd21dx(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd21dy(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd21dz(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd23dx(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd23dy(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd23dz(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd33dx(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd33dy(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd33dz(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd31dx(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd31dy(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd31dz(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd32dx(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd32dy(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd32dz(lo_EBSD.nbpix - 1) As Single

            ' Reference length for the derivatives. It is chosen by its own interface option,
            ' independently of gndstep.
            Dim rdx As Single

            If EBSD_Interface.CB_DCL_refstep.Checked Then
                rdx = EBSD_Interface.NUD_refstepDCL.Value
            Else
                rdx = lo_EBSD.stepX
            End If
            ' Un autre calcul
            For i = 0 To lo_EBSD.NbpixX - 2
                For j = 0 To lo_EBSD.NbpixY - 2
                    index4 = j * lo_EBSD.NbpixX + i

                    ' Forward difference: (current - next) / stepX * stepX / rdx reduces to
                    ' (current - next) / rdx. For a value of 3 here, 5 at the next pixel and rdx =
                    ' 0.5, the result is -4. The loops stop at NbpixX-2 and NbpixY-2 so that
                    ' index4+1 and index4+NbpixX stay inside the arrays. The last column and row
                    ' keep the zeros from ReDim.
                    ddgnd11dx(index4) = ((-gnd11(index4 + 1) + gnd11(index4)) / lo_EBSD.stepX) * lo_EBSD.stepX / rdx
                    ddgnd12dx(index4) = ((-gnd12(index4 + 1) + gnd12(index4)) / lo_EBSD.stepX) * lo_EBSD.stepX / rdx
                    ddgnd13dx(index4) = ((-gnd13(index4 + 1) + gnd13(index4)) / lo_EBSD.stepX) * lo_EBSD.stepX / rdx
                    ddgnd11dy(index4) = ((-gnd11(index4 + lo_EBSD.NbpixX) + gnd11(index4)) / lo_EBSD.stepY) * lo_EBSD.stepY / rdx
                    ddgnd12dy(index4) = ((-gnd12(index4 + lo_EBSD.NbpixX) + gnd12(index4)) / lo_EBSD.stepY) * lo_EBSD.stepY / rdx
                    ddgnd13dy(index4) = ((-gnd13(index4 + lo_EBSD.NbpixX) + gnd13(index4)) / lo_EBSD.stepY) * lo_EBSD.stepY / rdx

                    ' The row-2 components are differentiated the same way as row 1.
                    ddgnd21dx(index4) = ((-gnd21(index4 + 1) + gnd21(index4)) / lo_EBSD.stepX) * lo_EBSD.stepX / rdx
                    ddgnd22dx(index4) = ((-gnd22(index4 + 1) + gnd22(index4)) / lo_EBSD.stepX) * lo_EBSD.stepX / rdx
                    ddgnd23dx(index4) = ((-gnd23(index4 + 1) + gnd23(index4)) / lo_EBSD.stepX) * lo_EBSD.stepX / rdx
                    ddgnd21dy(index4) = ((-gnd21(index4 + lo_EBSD.NbpixX) + gnd21(index4)) / lo_EBSD.stepY) * lo_EBSD.stepY / rdx
                    ddgnd22dy(index4) = ((-gnd22(index4 + lo_EBSD.NbpixX) + gnd22(index4)) / lo_EBSD.stepY) * lo_EBSD.stepY / rdx
                    ddgnd23dy(index4) = ((-gnd23(index4 + lo_EBSD.NbpixX) + gnd23(index4)) / lo_EBSD.stepY) * lo_EBSD.stepY / rdx

                    ddgnd33dz(index4) = (-gnd33(index4) / lo_EBSD.stepX) * lo_EBSD.stepX / rdx


                    ' Each dcl_i3 is the x-derivative of the row-2 component minus the
                    ' y-derivative of the row-1 component.
                    dcl13(index4) = ddgnd21dx(index4) - ddgnd11dy(index4)
                    ' For example, ddgnd22dx = 2 and ddgnd12dy = 0.5 give dcl23 = 1.5.
                    dcl23(index4) = ddgnd22dx(index4) - ddgnd12dy(index4)
                    dcl33(index4) = ddgnd23dx(index4) - ddgnd13dy(index4)
                Next j
            Next i
        End If 'discli


        ' Masking pass over all pixels, run whether or not the disclination option is on; with it
        ' off, every dcl value is already 0. It reads the 555 sentinels and the 0 boundary markers
        ' left by the main pass.
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                index4 = j * lo_EBSD.NbpixX + i

                ' The first two tests zero every pixel whose right and lower angles lie on the
                ' same side of anglemaxgnd, including equality. A value survives only when one of
                ' them is strictly above the limit and the other strictly below. For example, D =
                ' 555 and B = 0.01 survives, since 0.01 is below any positive limit.
                If Math.Abs(tthetaD(i, j)) <= anglemaxgnd And Math.Abs(tthetaB(i, j)) <= anglemaxgnd Then
                    dcl13(index4) = 0
                    dcl23(index4) = 0
                    dcl33(index4) = 0
                End If

                If Math.Abs(tthetaD(i, j)) >= anglemaxgnd And Math.Abs(tthetaB(i, j)) >= anglemaxgnd Then
                    dcl13(index4) = 0
                    dcl23(index4) = 0
                    dcl33(index4) = 0
                End If
                If j >= 1 Then
                    ' The following tests also zero a pixel when a pair made from its own and its
                    ' left or upper neighbour's angles are both at or above anglemaxgnd. They need
                    ' j >= 1 or i >= 1 so that i-1 and j-1 stay in the array.
                    If Math.Abs(tthetaD(i, j)) >= anglemaxgnd And Math.Abs(tthetaB(i, j - 1)) >= anglemaxgnd Then
                        dcl13(index4) = 0
                        dcl23(index4) = 0
                        dcl33(index4) = 0
                    End If
                End If
                If j >= 1 And i >= 1 Then
                    ' The left neighbour's right angle paired with the upper neighbour's lower
                    ' angle.
                    If Math.Abs(tthetaD(i - 1, j)) >= anglemaxgnd And Math.Abs(tthetaB(i, j - 1)) >= anglemaxgnd Then
                        dcl13(index4) = 0
                        dcl23(index4) = 0
                        dcl33(index4) = 0
                    End If
                End If
                ' The left neighbour's right angle paired with this pixel's lower angle.
                If i >= 1 Then
                    If Math.Abs(tthetaD(i - 1, j)) >= anglemaxgnd And Math.Abs(tthetaB(i, j)) >= anglemaxgnd Then
                        dcl13(index4) = 0
                        dcl23(index4) = 0
                        dcl33(index4) = 0
                    End If
                End If

            Next
        Next
        ' Map averages of the three dcl components, reset because they are shared fields built up
        ' by addition.
        avDCL13_carto = 0
        avDCL23_carto = 0
        avDCL33_carto = 0
        Dim index3 As Integer = -1
        ' Counts every indexed pixel, including those masked to zero. The averages are therefore
        ' taken over all indexed pixels, not only over unmasked ones.
        Dim indicepoints As Integer = 0
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1

                index3 = j * lo_EBSD.NbpixX + i
                If lo_EBSD.Phase(i, j) > 0 Then
                    indicepoints += 1
                    avDCL13_carto = avDCL13_carto + dcl13(index3)
                    avDCL23_carto = avDCL23_carto + dcl23(index3)
                    avDCL33_carto = avDCL33_carto + dcl33(index3)
                End If
            Next
        Next

        ' Each sum becomes a mean over indexed pixels. For example, 3.0 summed over 600 indexed
        ' pixels gives 0.005.
        avDCL13_carto = avDCL13_carto / indicepoints
        avDCL23_carto = avDCL23_carto / indicepoints
        avDCL33_carto = avDCL33_carto / indicepoints


        ' Same close test as after the GND pass, repeated once the disclination steps are done.
        If PGB And I_Step_G = N_Step_G Or N_Step_G = 0 Then fin_PGB()

    End Sub

    ''' <summary>
    ''' 3D variant: adds a third neighbour taken from the second layer (PhaseGND, Phi1GND, Phi0GND,
    ''' Phi2GND) at the same (i, j). That layer must cover the same grid as lo_EBSD.
    ''' </summary>
    Sub plotGND3D(ByVal anglemingnd As Single, ByVal anglemaxgnd As Single)

        ' A non-numeric step marks the box and exits before any array is cleared, so earlier
        ' results stay in place.
        If IsNumeric(EBSD_Interface.TB_stepZ.Text) = False Then
            ' OrangeRed flags the step box; a number must be entered there before the 3D pass
            ' runs.
            EBSD_Interface.TB_stepZ.BackColor = Color.OrangeRed
            Exit Sub
        Else
            ' A valid entry restores the box's green colour.
            EBSD_Interface.TB_stepZ.BackColor = Color.FromArgb(255, 151, 192, 62)
        End If

        ' CSng converts the text that IsNumeric accepted. stepz is the spacing between the two
        ' layers.
        Dim stepz As Single = CSng(EBSD_Interface.TB_stepZ.Text)
        ReDim array2(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1)

        ' The gnd, norm, sum and dcl arrays are the same shared fields that plotGND fills, so a 3D
        ' run replaces the 2D results.
        ttheta3DD = Nothing
        ttheta3DB = Nothing
        ttheta3DH = Nothing
        gnd12 = Nothing
        gnd13 = Nothing
        gnd21 = Nothing
        gnd23 = Nothing
        gnd33 = Nothing
        normgnd = Nothing
        totalgnd = Nothing
        dcl13 = Nothing
        dcl23 = Nothing
        dcl33 = Nothing
        gnd11 = Nothing
        gnd22 = Nothing
        gnd31 = Nothing
        gnd32 = Nothing
        normgnd3D = Nothing
        totalgnd3D = Nothing
        ' dcl11, dcl12, dcl21, dcl22, dcl31 and dcl32 are reallocated only in the disclination
        ' branch. With that option off, they stay Nothing after this call.
        dcl11 = Nothing
        dcl12 = Nothing
        dcl21 = Nothing
        dcl22 = Nothing
        dcl31 = Nothing
        dcl32 = Nothing

        ' All outputs are reallocated zero-filled, so any pixel the loop leaves unwritten reads 0.
        ReDim ttheta3DD(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim ttheta3DB(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim ttheta3DH(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim gnd12(lo_EBSD.nbpix - 1)
        ReDim gnd13(lo_EBSD.nbpix - 1)
        ReDim gnd21(lo_EBSD.nbpix - 1)
        ReDim gnd23(lo_EBSD.nbpix - 1)
        ReDim gnd33(lo_EBSD.nbpix - 1)
        ReDim gnd11(lo_EBSD.nbpix - 1)
        ReDim gnd22(lo_EBSD.nbpix - 1)
        ReDim gnd31(lo_EBSD.nbpix - 1)
        ReDim gnd32(lo_EBSD.nbpix - 1)
        ReDim normgnd3D(lo_EBSD.nbpix - 1)
        ReDim totalgnd3D(lo_EBSD.nbpix - 1)

        ReDim dcl13(lo_EBSD.nbpix - 1)
        ReDim dcl23(lo_EBSD.nbpix - 1)
        ReDim dcl33(lo_EBSD.nbpix - 1)

        ' The step arguments are 0 and 0, so this bar is not part of a multi-step run.
        debut_PGB("Calculating 3D GND", 0, 0)

        Dim sx, sy, sz As Single
        ' 3x3 matrices from EULER, one for the current pixel and one for each neighbour in turn.
        Dim Rot_gamma(2, 2), Rot_gammav(2, 2) As Single
        Dim angles_voisin As quadruplet
        Dim index4 As Integer
        Dim rdx As Single

        ' Main pass. Each pixel is compared with its right and lower neighbours in the same layer,
        ' and with the pixel at the same (i, j) in the second layer.
        For i = 0 To lo_EBSD.NbpixX - 1
            ' Updated every column; this method has no PGB switch.
            active_PGB(i, lo_EBSD.NbpixX, 0, 0)
            For j = 0 To lo_EBSD.NbpixY - 1
                index4 = j * lo_EBSD.NbpixX + i

                ' Computed for every pixel, indexed or not, before the phase tests.
                Rot_gamma = EULER(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j))

                If i + 1 <= lo_EBSD.NbpixX - 1 Then
                    'avoir les symetriques a partir d'une matrice de rotation
                    'recuperer leur phase (existant, en trop)
                    If lo_EBSD.Phase(i, j) = lo_EBSD.Phase(i + 1, j) And lo_EBSD.Phase(i, j) > 0 Then
                        Rot_gammav = EULER(lo_EBSD.Phi1(i + 1, j), lo_EBSD.Phi0(i + 1, j), lo_EBSD.Phi2(i + 1, j))
                        ' DesoFromMatandAXes receives the phase's symmetry table directly, so this
                        ' method does no per-phase unpacking.
                        angles_voisin = DesoFromMatandAXes(Rot_gamma, Rot_gammav, lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1))

                        ttheta3DD(i, j) = angles_voisin.deso
                        ' Unlike the 2D pass, a zero or out-of-range angle is stored as 0, not
                        ' 555. The > 0 test keeps Math.Sin out of a 0/0.
                        If Math.Abs(ttheta3DD(i, j)) > 0 And Math.Abs(ttheta3DD(i, j)) >= anglemingnd And Math.Abs(ttheta3DD(i, j)) <= anglemaxgnd Then
                            Dim tampon As Single = -ttheta3DD(i, j) / 2 / Math.Sin(ttheta3DD(i, j))
                            ' Unlike the 2D pass, the components go straight into row 1 of the
                            ' tensor, with no frame rotation and no sign change. With theta = 0.1
                            ' rad, x = 1 and stepX = 0.5, gnd11 = -1.002.
                            sx = tampon * angles_voisin.x / lo_EBSD.stepX
                            sy = tampon * angles_voisin.y / lo_EBSD.stepX
                            sz = tampon * angles_voisin.z / lo_EBSD.stepX
                            gnd11(index4) = sx
                            gnd12(index4) = sy
                            gnd13(index4) = sz
                        Else
                            ' In this pass, zero, out-of-range and missing neighbours all store
                            ' angle 0.
                            ttheta3DD(i, j) = 0
                            gnd11(index4) = 0
                            gnd12(index4) = 0
                            gnd13(index4) = 0
                        End If
                    Else
                        ttheta3DD(i, j) = 0
                        gnd11(index4) = 0
                        gnd12(index4) = 0
                        gnd13(index4) = 0
                    End If
                Else
                    ttheta3DD(i, j) = 0
                    gnd11(index4) = 0
                    gnd12(index4) = 0
                    gnd13(index4) = 0
                End If


                If j + 1 <= lo_EBSD.NbpixY - 1 Then
                    If lo_EBSD.Phase(i, j) = lo_EBSD.Phase(i, j + 1) And lo_EBSD.Phase(i, j) > 0 Then
                        Rot_gammav = EULER(lo_EBSD.Phi1(i, j + 1), lo_EBSD.Phi0(i, j + 1), lo_EBSD.Phi2(i, j + 1))
                        angles_voisin = DesoFromMatandAXes(Rot_gamma, Rot_gammav, lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1))
                        ttheta3DB(i, j) = angles_voisin.deso


                        If Math.Abs(ttheta3DB(i, j)) > 0 And Math.Abs(ttheta3DB(i, j)) >= anglemingnd And Math.Abs(ttheta3DB(i, j)) <= anglemaxgnd Then
                            Dim tampon As Single = -ttheta3DB(i, j) / 2 / Math.Sin(ttheta3DB(i, j))
                            ' Lower-neighbour curvature, divided by stepY, fills row 2: gnd21,
                            ' gnd22 and gnd23.
                            sx = tampon * angles_voisin.x / lo_EBSD.stepY
                            sy = tampon * angles_voisin.y / lo_EBSD.stepY
                            sz = tampon * angles_voisin.z / lo_EBSD.stepY
                            gnd21(index4) = sx
                            gnd22(index4) = sy
                            gnd23(index4) = sz

                        Else
                            ttheta3DB(i, j) = 0
                            gnd21(index4) = 0
                            gnd22(index4) = 0
                            gnd23(index4) = 0
                        End If
                    Else
                        ttheta3DB(i, j) = 0
                        gnd21(index4) = 0
                        gnd22(index4) = 0
                        gnd23(index4) = 0
                    End If
                Else
                    ttheta3DB(i, j) = 0
                    gnd21(index4) = 0
                    gnd22(index4) = 0
                    gnd23(index4) = 0
                End If

                ' The upper neighbour is used only when both layers hold the same indexed phase at
                ' this pixel.
                If lo_EBSD.Phase(i, j) = PhaseGND(i, j) And PhaseGND(i, j) > 0 Then
                    Rot_gammav = EULER(Phi1GND(i, j), Phi0GND(i, j), Phi2GND(i, j))
                    ' Uses the current pixel's phase table for the pair, which the matching-phase
                    ' test above allows.
                    angles_voisin = DesoFromMatandAXes(Rot_gamma, Rot_gammav, lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1))
                    ttheta3DH(i, j) = angles_voisin.deso
                    If Math.Abs(ttheta3DH(i, j)) > 0 And Math.Abs(ttheta3DH(i, j)) >= anglemingnd And Math.Abs(ttheta3DH(i, j)) <= anglemaxgnd Then
                        Dim tampon As Single = -ttheta3DH(i, j) / 2 / Math.Sin(ttheta3DH(i, j))
                        ' Through-thickness curvature is divided by the layer spacing stepz
                        ' instead of an in-plane step.
                        sx = tampon * angles_voisin.x / stepz
                        sy = tampon * angles_voisin.y / stepz
                        sz = tampon * angles_voisin.z / stepz
                        ' Row 3 of the tensor, filled from the through-thickness neighbour.
                        gnd31(index4) = sx
                        gnd32(index4) = sy
                        gnd33(index4) = sz
                    Else
                        ttheta3DH(i, j) = 0
                        gnd31(index4) = 0
                        gnd32(index4) = 0
                        gnd33(index4) = 0
                    End If

                Else
                    ttheta3DH(i, j) = 0
                    gnd31(index4) = 0
                    gnd32(index4) = 0
                    gnd33(index4) = 0
                End If

                ' The norm and sum cover all nine components, including the 31, 32 and 33 terms
                ' from the second layer.
                normgnd3D(index4) = Math.Sqrt(gnd12(index4) * gnd12(index4) + gnd23(index4) * gnd23(index4) +
                                              gnd21(index4) * gnd21(index4) + gnd13(index4) * gnd13(index4) + gnd33(index4) * gnd33(index4) +
                                              gnd11(index4) * gnd11(index4) + gnd22(index4) * gnd22(index4) + gnd31(index4) * gnd31(index4) + gnd32(index4) * gnd32(index4))

                ' Sum of the absolute values of all nine components, recomputed after the step
                ' scaling below.
                totalgnd3D(index4) = Math.Abs(gnd12(index4)) + Math.Abs(gnd23(index4)) + Math.Abs(gnd21(index4)) + Math.Abs(gnd13(index4)) + Math.Abs(gnd33(index4)) + Math.Abs(gnd11(index4)) + Math.Abs(gnd22(index4)) + Math.Abs(gnd31(index4)) + Math.Abs(gnd32(index4))
            Next
        Next

        ' Same reference-step control as the 2D pass.
        If EBSD_Interface.CB_GND_refstep.Checked Then
            rdx = EBSD_Interface.NUD_refstep.Value
        Else
            rdx = lo_EBSD.stepX
        End If


        ' Each row is multiplied back by the step it was divided by, then divided by rdx, so all
        ' nine components share one step. With stepY 2 and rdx 1, a raw s/2 becomes s.
        For index4 = 0 To lo_EBSD.nbpix - 1

            gnd11(index4) = gnd11(index4) * lo_EBSD.stepX / rdx
            gnd12(index4) = gnd12(index4) * lo_EBSD.stepX / rdx
            gnd13(index4) = gnd13(index4) * lo_EBSD.stepX / rdx
            gnd21(index4) = gnd21(index4) * lo_EBSD.stepY / rdx
            gnd22(index4) = gnd22(index4) * lo_EBSD.stepY / rdx
            gnd23(index4) = gnd23(index4) * lo_EBSD.stepY / rdx
            ' Row 3 was divided by stepz, so it is multiplied back by stepz. With stepz = 1 and
            ' rdx = 0.5, a value doubles.
            gnd31(index4) = gnd31(index4) * stepz / rdx
            gnd32(index4) = gnd32(index4) * stepz / rdx
            gnd33(index4) = gnd33(index4) * stepz / rdx
            ' The norm and sum are rebuilt from the scaled components, replacing the values from
            ' the main pass.
            normgnd3D(index4) = Math.Sqrt(gnd12(index4) * gnd12(index4) + gnd23(index4) * gnd23(index4) + gnd21(index4) * gnd21(index4) + gnd13(index4) * gnd13(index4) + gnd33(index4) * gnd33(index4) + gnd11(index4) * gnd11(index4) + gnd22(index4) * gnd22(index4) + gnd31(index4) * gnd31(index4) + gnd32(index4) * gnd32(index4))
            totalgnd3D(index4) = Math.Abs(gnd12(index4)) + Math.Abs(gnd23(index4)) + Math.Abs(gnd21(index4)) + Math.Abs(gnd13(index4)) + Math.Abs(gnd33(index4)) + Math.Abs(gnd11(index4)) + Math.Abs(gnd22(index4)) + Math.Abs(gnd31(index4)) + Math.Abs(gnd32(index4))

        Next

        ' This closes the GND progress bar before the disclination pass opens its own.
        fin_PGB()

        'discli
        If EBSD_Interface.CB_DISCLI_GND.Checked = True Then
            ' All nine dcl arrays are reallocated zero-filled, so the last column and row stay 0.
            ReDim dcl11(lo_EBSD.nbpix - 1)
            ReDim dcl13(lo_EBSD.nbpix - 1)
            ReDim dcl23(lo_EBSD.nbpix - 1)
            ReDim dcl33(lo_EBSD.nbpix - 1)
            ReDim dcl12(lo_EBSD.nbpix - 1)
            ReDim dcl21(lo_EBSD.nbpix - 1)
            ReDim dcl22(lo_EBSD.nbpix - 1)
            ReDim dcl31(lo_EBSD.nbpix - 1)
            ReDim dcl32(lo_EBSD.nbpix - 1)
            ' Zero-filled derivative buffers. The loop writes the dx, dy and dz buffers of all
            ' nine components.
            Dim ddgnd11dx(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd11dy(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd11dz(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd22dx(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd22dy(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd22dz(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd12dx(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd12dy(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd12dz(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd13dx(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd13dy(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd13dz(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd21dx(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd21dy(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd21dz(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd23dx(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd23dy(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd23dz(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd33dx(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd33dy(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd33dz(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd31dx(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd31dy(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd31dz(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd32dx(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd32dy(lo_EBSD.nbpix - 1) As Single
            Dim ddgnd32dz(lo_EBSD.nbpix - 1) As Single


            ' Opened after the GND bar has been closed, with the same 0, 0 step arguments.
            debut_PGB("Calulating 3D Disclinations", 0, 0)

            ' Same bounds as the 2D pass, so index4+1 and index4+NbpixX stay inside the arrays.
            ' The last column and row stay zero.
            For i = 0 To lo_EBSD.NbpixX - 2
                active_PGB(i, lo_EBSD.NbpixX, 0, 0)
                For j = 0 To lo_EBSD.NbpixY - 2
                    index4 = j * lo_EBSD.NbpixX + i
                    ' Un autre calcul
                    ddgnd11dx(index4) = (gnd11(index4 + 1) - gnd11(index4)) / lo_EBSD.stepX * lo_EBSD.stepX / rdx
                    ddgnd12dx(index4) = (gnd12(index4 + 1) - gnd12(index4)) / lo_EBSD.stepX * lo_EBSD.stepX / rdx
                    ddgnd13dx(index4) = (gnd13(index4 + 1) - gnd13(index4)) / lo_EBSD.stepX * lo_EBSD.stepX / rdx
                    ddgnd11dy(index4) = (gnd11(index4 + lo_EBSD.NbpixX) - gnd11(index4)) / lo_EBSD.stepY * lo_EBSD.stepY / rdx
                    ddgnd12dy(index4) = (gnd12(index4 + lo_EBSD.NbpixX) - gnd12(index4)) / lo_EBSD.stepY * lo_EBSD.stepY / rdx
                    ddgnd13dy(index4) = (gnd13(index4 + lo_EBSD.NbpixX) - gnd13(index4)) / lo_EBSD.stepY * lo_EBSD.stepY / rdx
                    ' The dz terms of row 1 use the same right-neighbour difference as dx, and
                    ' stepz cancels. So each equals its dx counterpart.
                    ddgnd11dz(index4) = (gnd11(index4 + 1) - gnd11(index4)) / stepz * stepz / rdx
                    ddgnd12dz(index4) = (gnd12(index4 + 1) - gnd12(index4)) / stepz * stepz / rdx
                    ddgnd13dz(index4) = (gnd13(index4 + 1) - gnd13(index4)) / stepz * stepz / rdx

                    ddgnd21dx(index4) = (gnd21(index4 + 1) - gnd21(index4)) / lo_EBSD.stepX * lo_EBSD.stepX / rdx
                    ddgnd22dx(index4) = (gnd22(index4 + 1) - gnd22(index4)) / lo_EBSD.stepX * lo_EBSD.stepX / rdx
                    ddgnd23dx(index4) = (gnd23(index4 + 1) - gnd23(index4)) / lo_EBSD.stepX * lo_EBSD.stepX / rdx
                    ddgnd21dy(index4) = (gnd21(index4 + lo_EBSD.NbpixX) - gnd21(index4)) / lo_EBSD.stepY * lo_EBSD.stepY / rdx
                    ddgnd22dy(index4) = (gnd22(index4 + lo_EBSD.NbpixX) - gnd22(index4)) / lo_EBSD.stepY * lo_EBSD.stepY / rdx
                    ddgnd23dy(index4) = (gnd23(index4 + lo_EBSD.NbpixX) - gnd23(index4)) / lo_EBSD.stepY * lo_EBSD.stepY / rdx
                    ' The dz terms of row 2 use the lower-neighbour difference, so each equals its
                    ' dy counterpart.
                    ddgnd21dz(index4) = (gnd21(index4 + lo_EBSD.NbpixX) - gnd21(index4)) / stepz * stepz / rdx
                    ddgnd22dz(index4) = (gnd22(index4 + lo_EBSD.NbpixX) - gnd22(index4)) / stepz * stepz / rdx
                    ddgnd23dz(index4) = (gnd23(index4 + lo_EBSD.NbpixX) - gnd23(index4)) / stepz * stepz / rdx

                    ' The 3x terms use the pixel's own value only, with no further layer to
                    ' difference against.
                    ddgnd31dx(index4) = (gnd31(index4) / lo_EBSD.stepX) * lo_EBSD.stepX / rdx
                    ddgnd32dx(index4) = (gnd32(index4) / lo_EBSD.stepX) * lo_EBSD.stepX / rdx
                    ddgnd33dx(index4) = (gnd33(index4) / lo_EBSD.stepX) * lo_EBSD.stepX / rdx
                    ddgnd31dy(index4) = (gnd31(index4) / lo_EBSD.stepY) * lo_EBSD.stepY / rdx
                    ddgnd32dy(index4) = (gnd32(index4) / lo_EBSD.stepY) * lo_EBSD.stepY / rdx
                    ddgnd33dy(index4) = (gnd33(index4) / lo_EBSD.stepY) * lo_EBSD.stepY / rdx
                    ddgnd31dz(index4) = (gnd31(index4) / stepz) * stepz / rdx
                    ddgnd32dz(index4) = (gnd32(index4) / stepz) * stepz / rdx
                    ddgnd33dz(index4) = (gnd33(index4) / stepz) * stepz / rdx


                    ' The nine dcl components take the curl of the GND rows over x, y and z,
                    ' following dcl_i3 = d(2i)/dx - d(1i)/dy and its cyclic partners.
                    dcl11(index4) = ddgnd31dy(index4) - ddgnd21dz(index4)
                    dcl21(index4) = ddgnd32dy(index4) - ddgnd22dz(index4)
                    dcl31(index4) = ddgnd33dy(index4) - ddgnd23dz(index4)
                    dcl12(index4) = ddgnd11dz(index4) - ddgnd31dx(index4)
                    dcl22(index4) = ddgnd12dz(index4) - ddgnd32dx(index4)
                    dcl32(index4) = ddgnd13dz(index4) - ddgnd33dx(index4)
                    ' The i3 row has the same form as the 2D formula. Its differences are next
                    ' minus current, so for the same gnd values it has the opposite sign.
                    dcl13(index4) = ddgnd21dx(index4) - ddgnd11dy(index4)
                    dcl23(index4) = ddgnd22dx(index4) - ddgnd12dy(index4)
                    dcl33(index4) = ddgnd23dx(index4) - ddgnd13dy(index4)
                Next j
            Next i

        End If 'discli

        ' Closes the disclination bar. With the option off, this is a second close after the one
        ' that follows the scaling loop.
        fin_PGB()

    End Sub

End Class
