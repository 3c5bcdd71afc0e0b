' Finds the boundary segments of an EBSD map whose misorientation axis matches a given crystal
' direction. When CB_split_coherent is checked, it also splits those segments into two classes by
' comparing trace angles, then tallies and draws them. A first pass checks each pixel's boundaries
' with (i+1, j) and (i, j+1): it normalises the stored misorientation axes in place and sets
' flagboundparD/flagboundparG and lecouple_bound on a match. The split pass projects each symmetry
' variant of the calculnormal result into the frame of the pixel and each neighbour, then compares
' those angles with lesangles. lo_EBSD supplies the map, and frac_coherent, frac_incoherent and
' two labels receive the totals. The method disposes g, so the caller must not draw with it
' afterwards.
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    Private Sub draw_TALLAZA_Split(ByVal g As Graphics, pos_X As Single, pos_Y As Single, scale As Integer, minbound As Single, maxbound As Single, ax_u As Single, ax_v As Single, ax_w As Single, ax_tol As Single)

        Me.Cursor = Cursors.WaitCursor
        ' size is background-image pixels per map pixel, taken from whichever image side is
        ' longer, then multiplied by scale; e.g. an 800-wide image over 200 map columns at scale 2
        ' gives 8.
        Dim size As Single
        '---- calulate scale factor
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            size = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
        Else
            size = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        End If
        size = size * scale

        'Variables for graphic
        Dim diametre As Single
        Dim minrad, Maxrad As Single

        diametre = PictureBox1.BackgroundImage.Width / (Math.Sqrt(nbgrain)) / 8 * scale * NUD_triple_size.Value
        minrad = NUD_MinBoundAngle.Value * Math.PI / 180
        Maxrad = NUD_MaxBoundAngle.Value * Math.PI / 180

        Dim index As Integer
        Dim FlagVerif As Boolean


        Dim MonPen As Pen

        ' The default width is half a map pixel on screen, capped at 12; with size 8 that is 4,
        ' and RB_TALLAZA_CUSTOM_THICKNESS replaces it with NUD_sizebound.
        Dim line_width = Math.Min(size / 2, 12)
        If RB_TALLAZA_CUSTOM_THICKNESS.Checked = True Then
            line_width = NUD_sizebound.Value
        End If
        MonPen = New Pen(Color.FromArgb(255, 255, 0, 0), line_width)

        Get_Colorbars_Structure(300, 100, colorbar_TALLAZA.name, colorbar_TALLAZA.Reverse, colorbar_TALLAZA.custom_color1, colorbar_TALLAZA.custom_color2, colorbar_TALLAZA.mono_color, colorbar_TALLAZA.progression_type)
        Get_Colorbars_Structure(300, 100, colorbar_TALLAZA.name, colorbar_TALLAZA.Reverse, colorbar_TALLAZA.custom_color1, colorbar_TALLAZA.custom_color2, colorbar_TALLAZA.mono_color, colorbar_TALLAZA.progression_type)


        ' ttheta is compared in radians below, so the bounds are converted; they are ByVal, so the
        ' caller's values stay in degrees.
        minbound = minbound * Math.PI / 180
        maxbound = maxbound * Math.PI / 180

        Dim bound_ang As Single
        Dim x1, y1, x2, y2 As Single
        Dim norm As Single
        Dim u As Single = ax_u
        Dim v As Single = ax_v
        Dim w As Single = ax_w
        Dim nbmat As Integer

        debut_PGB("Finding Consistent/Inconsistent", I_Step_G, N_Step_G)

        Dim Grain0(2) As Single
        Dim Grain1(2) As Single
        Dim norm_axe0 As Single
        Dim axe_normal(2) As Single


        ' ReDim without Preserve reallocates, so every flag from an earlier call starts False;
        ' there is one entry per pixel, indexed j * NbpixX + i.
        ReDim flagboundparG(lo_EBSD.nbpix - 1)
        ReDim flagboundparD(lo_EBSD.nbpix - 1)

        Get_Colorbars_Structure(300, 100, colorbar_TALLAZA.name, colorbar_TALLAZA.Reverse, colorbar_TALLAZA.custom_color1, colorbar_TALLAZA.custom_color2, colorbar_TALLAZA.mono_color, colorbar_TALLAZA.progression_type)
        Get_Colorbars_Structure(300, 100, colorbar_TALLAZA.name, colorbar_TALLAZA.Reverse, colorbar_TALLAZA.custom_color1, colorbar_TALLAZA.custom_color2, colorbar_TALLAZA.mono_color, colorbar_TALLAZA.progression_type)

        Dim nbboundD As Single = 0
        Dim nbboundG As Single = 0
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1

                index = j * lo_EBSD.NbpixX + i

                If lo_EBSD.Phase(i, j) = 0 Then
                Else

                    ' The hexagonal conversion and normalisation overwrite u, v, w, so they are
                    ' reset from the parameters at each pixel; otherwise an already converted axis
                    ' would be converted again.
                    u = ax_u : v = ax_v : w = ax_w
                    If lo_EBSD.LesSyms(lo_EBSD.Phase(i, j) - 1) = "Hexagonal" Then
                        Dim np As vecteur = HEXAGONAL_direction_MB4_to_M3(u, v, w, lo_EBSD.les_phases(lo_EBSD.Phase(i, j) - 1), RB_x_in_a.Checked)
                        u = np.X
                        v = np.Y
                        w = np.Z
                    End If

                    ' Normalising makes the dot product in the Acos below equal the cosine of the
                    ' angle between the two axes.
                    norm = Math.Sqrt(u * u + v * v + w * w)
                    u = u / norm
                    v = v / norm
                    w = w / norm

                    Dim Axe_ref(2) As Single

                    ' Grain0 keeps its last value after this loop and is reused as the reference
                    ' axis in the split pass.
                    Grain0(0) = u
                    Grain0(1) = v
                    Grain0(2) = w

                    ' The row count of the phase's symmetry-matrix table is the number of axis
                    ' variants tried for this pixel.
                    nbmat = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows.Count


                    FlagVerif = 0

                    ' Column 0 of ttheta and the AxeDeso arrays belongs to the boundary with (i+1,
                    ' j); the angle must lie strictly between the two bounds.
                    If lo_EBSD.ttheta(index, 0) > minbound And lo_EBSD.ttheta(index, 0) < maxbound Then
                        If i + 1 < lo_EBSD.NbpixX Then
                            If lo_EBSD.Phase(i + 1, j) <> 0 Or lo_EBSD.Phase(i, j) <> 0 Then
                                ' The stored axis is normalised in lo_EBSD itself, so later calls
                                ' see a unit vector; a zero axis is left alone and gives a dot
                                ' product of 0, i.e. an angle of 90°.
                                norm_axe0 = Math.Sqrt(lo_EBSD.AxeDeso1(index, 0) * lo_EBSD.AxeDeso1(index, 0) + lo_EBSD.AxeDeso2(index, 0) * lo_EBSD.AxeDeso2(index, 0) + lo_EBSD.AxeDeso3(index, 0) * lo_EBSD.AxeDeso3(index, 0))

                                If norm_axe0 > 0 Then
                                    lo_EBSD.AxeDeso1(index, 0) = lo_EBSD.AxeDeso1(index, 0) / norm_axe0 : lo_EBSD.AxeDeso2(index, 0) = lo_EBSD.AxeDeso2(index, 0) / norm_axe0 : lo_EBSD.AxeDeso3(index, 0) = lo_EBSD.AxeDeso3(index, 0) / norm_axe0
                                End If

                                FlagVerif = 0
                                ' All variants are tried without an early exit, so several matches
                                ' each add to nbboundG while setting the same flag and pair.
                                For nb1 = 0 To nbmat - 1
                                    Axe_ref = MULTVECtable(Grain0, lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1), nb1)

                                    ' Axe_ref and the stored axis are both unit length, so this is
                                    ' the angle between them. Only variants pointing the same way
                                    ' within ax_tol match. The dot product is kept within ±1,
                                    ' since rounding can push it past and Acos then gives NaN.
                                    bound_ang = Math.Acos(Math.Max(-1.0, Math.Min(1.0, Axe_ref(0) * lo_EBSD.AxeDeso1(index, 0) + Axe_ref(1) * lo_EBSD.AxeDeso2(index, 0) + Axe_ref(2) * lo_EBSD.AxeDeso3(index, 0))))

                                    If Math.Abs(bound_ang) < ax_tol * Math.PI / 180 Then

                                        FlagVerif = 1
                                        flagboundparD(index) = True
                                        nbboundG += 1

                                        ' lecouple_bound(i, j, ·) holds the grain numbers on both
                                        ' sides; the (i, j+1) test below writes the same slots, so
                                        ' when both boundaries match, that pair is what remains.
                                        lecouple_bound(i, j, 0) = igrain(i, j)
                                        lecouple_bound(i, j, 1) = igrain(i + 1, j)

                                    End If


                                Next
                            End If
                        End If
                    End If

                    ' Same test for the boundary with (i, j+1), using column 1 of ttheta and the
                    ' AxeDeso arrays, and recording the match in flagboundparG.
                    If lo_EBSD.ttheta(index, 1) > minbound And lo_EBSD.ttheta(index, 1) < maxbound Then
                        If j + 1 < lo_EBSD.NbpixY Then
                            If lo_EBSD.Phase(i, j + 1) <> 0 Or lo_EBSD.Phase(i, j) <> 0 Then
                                norm_axe0 = Math.Sqrt(lo_EBSD.AxeDeso1(index, 1) * lo_EBSD.AxeDeso1(index, 1) + lo_EBSD.AxeDeso2(index, 1) * lo_EBSD.AxeDeso2(index, 1) + lo_EBSD.AxeDeso3(index, 1) * lo_EBSD.AxeDeso3(index, 1))

                                If norm_axe0 > 0 Then
                                    lo_EBSD.AxeDeso1(index, 1) = lo_EBSD.AxeDeso1(index, 1) / norm_axe0 : lo_EBSD.AxeDeso2(index, 1) = lo_EBSD.AxeDeso2(index, 1) / norm_axe0 : lo_EBSD.AxeDeso3(index, 1) = lo_EBSD.AxeDeso3(index, 1) / norm_axe0
                                End If


                                FlagVerif = 0
                                For nb1 = 0 To nbmat - 1
                                    Axe_ref = MULTVECtable(Grain0, lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1), nb1)

                                    bound_ang = Math.Acos(Math.Max(-1.0, Math.Min(1.0, Axe_ref(0) * lo_EBSD.AxeDeso1(index, 1) + Axe_ref(1) * lo_EBSD.AxeDeso2(index, 1) + Axe_ref(2) * lo_EBSD.AxeDeso3(index, 1))))

                                    If Math.Abs(bound_ang) < ax_tol * Math.PI / 180 Then
                                        flagboundparG(index) = True
                                        nbboundG += 1
                                        FlagVerif = 1
                                        lecouple_bound(i, j, 0) = igrain(i, j)
                                        lecouple_bound(i, j, 1) = igrain(i, j + 1)

                                    End If
                                Next

                            End If
                        End If
                    End If

                End If
            Next
        Next

        ' nbboundG is recounted from the flags, so each flagged boundary counts once however many
        ' variants matched.
        nbboundG = 0

        For j = 0 To lo_EBSD.NbpixY - 1
            For i = 0 To lo_EBSD.NbpixX - 1
                index = j * lo_EBSD.NbpixX + i

                If flagboundparD(index) = True Then
                    nbboundG += 1 : End If
                If flagboundparG(index) = True Then
                    nbboundG += 1 : End If

                ' nbboundD counts every boundary whose angle lies in (min, max] from the spin
                ' boxes, whatever its axis, and is the denominator of both fractions below; here
                ' the upper bound is inclusive, unlike the first pass.
                If lo_EBSD.ttheta(index, 0) > NUD_MinBoundAngle.Value * Math.PI / 180 And lo_EBSD.ttheta(index, 0) <= NUD_MaxBoundAngle.Value * Math.PI / 180 Then nbboundD += 1
                If lo_EBSD.ttheta(index, 1) > NUD_MinBoundAngle.Value * Math.PI / 180 And lo_EBSD.ttheta(index, 1) <= NUD_MaxBoundAngle.Value * Math.PI / 180 Then nbboundD += 1

            Next
        Next

        '---- Splitting coherent - incoherent


        If CB_split_coherent.Checked Then

            ' VB array bounds are upper bounds, so each table has one zero-filled cell per pixel,
            ' allocated anew on each call.
            Dim table_angles(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Single
            Dim table_angproj(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Integer
            Dim table_anproj_g(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Integer

            For j = 0 To lo_EBSD.NbpixY - 1
                For i = 0 To lo_EBSD.NbpixX - 1

                    If lecouple_bound(i, j, 0) > 0 And lecouple_bound(i, j, 1) > 0 Then
                        ' Only pixels with a recorded grain pair get a value; it is in degrees,
                        ' because it is compared with the degree-valued projection angles below.
                        table_angles(i, j) = 180 - lesangles(i, j)
                    End If

                Next
            Next

            Dim angproj_G As Single
            Dim angleDA, angleDB As Single


            '--- case of left and right grain

            Dim table_angprojD(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1, 48) As Single
            ' The third index runs 0 to 48, so up to 49 symmetry matrices fit; entries for skipped
            ' variants stay 0.
            Dim table_angprojG(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1, 48) As Single
            Dim table_angprojGD(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1, 48) As Single

            ' The loops cover every pixel; k = 1 and k = 2 read pixels (i+1, j) and (i, j+1),
            ' so each is skipped when that neighbour lies outside the map.
            For j = 0 To lo_EBSD.NbpixY - 1

                ' The progress bar advances once per row of the map.
                active_PGB(j, lo_EBSD.NbpixY, I_Step_G, N_Step_G)

                For i = 0 To lo_EBSD.NbpixX - 1


                    '--- Rotation repere frame user bound ---
                    If lecouple_bound(i, j, 0) > 0 And lecouple_bound(i, j, 1) > 0 Then

                        '--- Projection boundary plan in case of left and right grain in order to calculate the numbers of variants
                        '--- case of left and right grain

                        For k = 0 To 2

                            If k = 1 And i + 1 > lo_EBSD.NbpixX - 1 Then Continue For
                            If k = 2 And j + 1 > lo_EBSD.NbpixY - 1 Then Continue For

                            Dim BOUNDpl(2) As Single
                            Dim GRAINaxB(2) As Single
                            Dim pjection_pl(2) As Single
                            Dim norm_BP As Single

                            ' BOUNDpl starts from Grain0, the unit reference axis left by the
                            ' first pass, not from an axis computed for this pixel.
                            BOUNDpl(0) = Grain0(0)
                            BOUNDpl(1) = Grain0(1)
                            BOUNDpl(2) = Grain0(2)

                            norm_BP = Math.Sqrt(BOUNDpl(0) * BOUNDpl(0) + BOUNDpl(1) * BOUNDpl(1) + BOUNDpl(2) * BOUNDpl(2))

                            If norm_BP > 0 Then
                                BOUNDpl(0) = BOUNDpl(0) / norm_BP
                                BOUNDpl(1) = BOUNDpl(1) / norm_BP
                                BOUNDpl(2) = BOUNDpl(2) / norm_BP
                            Else
                                ' A zero axis leaves the whole method here, before anything is
                                ' drawn, the labels are set, or g is disposed.
                                Exit Sub
                            End If

                            Dim rot_reperG(2, 2), rot_reperD(2, 2) As Single

                            ' k picks whose orientation builds the frame: 0 this pixel, 1 the
                            ' pixel (i+1, j), 2 the pixel (i, j+1); the Euler angles are passed as
                            ' Phi1, Phi0, Phi2.
                            If k = 0 Then
                                rot_reperG = EULERtrans(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j))
                            End If
                            If k = 1 Then rot_reperG = EULERtrans(lo_EBSD.Phi1(i + 1, j), lo_EBSD.Phi0(i + 1, j), lo_EBSD.Phi2(i + 1, j))
                            If k = 2 Then rot_reperG = EULERtrans(lo_EBSD.Phi1(i, j + 1), lo_EBSD.Phi0(i, j + 1), lo_EBSD.Phi2(i, j + 1))
                            rot_reperG = rotate_repere_frame_user(rot_reperG)

                            ' Phase, symmetry matrices and crystal system come from (i, j) for
                            ' every k, so neighbour projections also use this pixel's symmetry.
                            Dim grain_ph As Integer = lo_EBSD.Phase(i, j)
                            Dim nbmat_grain = lo_EBSD.LesMatSyms(grain_ph - 1).Rows.Count

                            If grain_ph >= 1 Then

                                Dim sys_cris1 As String = lo_EBSD.les_phases(grain_ph - 1).SystemCrist
                                ' int_opt is 1 when RB_x_in_a is checked and 2 otherwise, the same
                                ' choice passed as a Boolean to the hexagonal conversion.
                                Dim int_opt As Integer = 2
                                If RB_x_in_a.Checked = True Then int_opt = 1


                                ' The calculnormal result replaces BOUNDpl, and the symmetry
                                ' variants below are applied to it.
                                Dim v_norm As vecteur = calculnormal(BOUNDpl(0), BOUNDpl(1), BOUNDpl(2), lo_EBSD.les_phases(grain_ph - 1), int_opt)

                                BOUNDpl(0) = v_norm.X
                                BOUNDpl(1) = v_norm.Y
                                BOUNDpl(2) = v_norm.Z

                                For nb = 0 To nbmat_grain - 1

                                    GRAINaxB = MULTVECtable(BOUNDpl, lo_EBSD.LesMatSyms(grain_ph - 1), nb)

                                    norm_BP = Math.Sqrt(GRAINaxB(0) * GRAINaxB(0) + GRAINaxB(1) * GRAINaxB(1) + GRAINaxB(2) * GRAINaxB(2))

                                    ' Normalising keeps each projected component within ±1, so the
                                    ' test against exactly 1 below can hold.
                                    If norm_BP > 0 Then
                                        GRAINaxB(0) = GRAINaxB(0) / norm_BP
                                        GRAINaxB(1) = GRAINaxB(1) / norm_BP
                                        GRAINaxB(2) = GRAINaxB(2) / norm_BP
                                    Else
                                        Exit Sub
                                    End If

                                    ' Each row of rot_reperG is dotted with the variant, giving
                                    ' its components in that frame; index is recomputed at the
                                    ' start of each later pixel loop, so this reuse does not carry
                                    ' over.
                                    For index = 0 To 2
                                        pjection_pl(index) = GRAINaxB(0) * rot_reperG(index, 0) + GRAINaxB(1) * rot_reperG(index, 1) + GRAINaxB(2) * rot_reperG(index, 2)
                                    Next

                                    ' After rounding to 6 places, (0, 0, ±1) means the variant
                                    ' lies along the third axis and has no direction in the first
                                    ' two, so it is skipped and its entry stays 0.
                                    If Math.Abs(Math.Round(pjection_pl(0), 6)) = 0 And Math.Abs(Math.Round(pjection_pl(1), 6)) = 0 And Math.Abs(Math.Round(pjection_pl(2), 6)) = 1 Then
                                        '--- can d'ont be 
                                    Else
                                        ' Atan2 takes the first component as its y argument, so
                                        ' the angle is measured from the second axis toward the
                                        ' first.
                                        angproj_G = Math.Atan2(pjection_pl(0), pjection_pl(1))
                                        ' The angle is negated, folded into [0, 180), shifted by
                                        ' -90 and folded again; e.g. 30° gives -30, then 150, then
                                        ' 60, and -120° gives 120, then 30.
                                        If k = 0 Then
                                            table_angprojD(i, j, nb) = -angproj_G * 180 / Math.PI
                                            If table_angprojD(i, j, nb) < 0 Then table_angprojD(i, j, nb) = table_angprojD(i, j, nb) + 180
                                            table_angprojD(i, j, nb) = table_angprojD(i, j, nb) - 90
                                            If table_angprojD(i, j, nb) < 0 Then table_angprojD(i, j, nb) = table_angprojD(i, j, nb) + 180
                                        End If
                                        ' table_angprojG holds the projections in the frame of
                                        ' (i+1, j), and table_angprojGD below those of (i, j+1).
                                        If k = 1 Then
                                            table_angprojG(i, j, nb) = -angproj_G * 180 / Math.PI
                                            If table_angprojG(i, j, nb) < 0 Then table_angprojG(i, j, nb) = table_angprojG(i, j, nb) + 180
                                            table_angprojG(i, j, nb) = table_angprojG(i, j, nb) - 90
                                            If table_angprojG(i, j, nb) < 0 Then table_angprojG(i, j, nb) = table_angprojG(i, j, nb) + 180
                                        End If
                                        If k = 2 Then
                                            table_angprojGD(i, j, nb) = -angproj_G * 180 / Math.PI
                                            If table_angprojGD(i, j, nb) < 0 Then table_angprojGD(i, j, nb) = table_angprojGD(i, j, nb) + 180
                                            table_angprojGD(i, j, nb) = table_angprojGD(i, j, nb) - 90
                                            If table_angprojGD(i, j, nb) < 0 Then table_angprojGD(i, j, nb) = table_angprojGD(i, j, nb) + 180
                                        End If
                                    End If

                                Next

                            End If
                        Next

                    End If
                Next
            Next

            ' Both fields first count boundaries and become fractions only after the division
            ' below.
            frac_coherent = 0 : frac_incoherent = 0

            For j = 0 To lo_EBSD.NbpixY - 1
                For i = 0 To lo_EBSD.NbpixX - 1

                    Dim ph As Integer = lo_EBSD.Phase(i, j)

                    If ph >= 1 Then
                        Dim nbmat_ph = lo_EBSD.LesMatSyms(ph - 1).Rows.Count
                        index = j * lo_EBSD.NbpixX + i

                        ' This branch handles the boundary with (i+1, j) and records its class in
                        ' table_angproj.
                        If flagboundparD(index) = True Then '---case of right bound

                            For nb1 = 0 To nbmat_ph - 1

                                If i + 1 > lo_EBSD.NbpixX - 1 Then Exit For

                                ' angleDA is the distance modulo 180 between the trace and this
                                ' grain's projection; e.g. 170 and 5 give 165, 345 and 15, so 15.
                                angleDA = Math.Min(Math.Min(Math.Abs(table_angles(i, j) - table_angprojD(i, j, nb1)), Math.Abs(table_angles(i, j) - (table_angprojD(i, j, nb1) - 180))), Math.Abs(table_angles(i, j) - (table_angprojD(i, j, nb1) + 180)))

                                ' A boundary is class 2 only if one variant of this grain and one
                                ' of the neighbour both fall within NUD_split_coherent_tol.
                                For nb3 = 0 To nbmat_ph - 1

                                    angleDB = Math.Min(Math.Min(Math.Abs(table_angles(i, j) - table_angprojG(i, j, nb3)), Math.Abs(table_angles(i, j) - (table_angprojG(i, j, nb3) - 180))), Math.Abs(table_angles(i, j) - (table_angprojG(i, j, nb3) + 180)))

                                    If angleDA < NUD_split_coherent_tol.Value And angleDB < NUD_split_coherent_tol.Value Then
                                        table_angproj(i, j) = 2
                                        ' The first matching pair ends both loops through pass0;
                                        ' if no pair matches, the value stays 1, and if the loops
                                        ' never run, it stays 0.
                                        GoTo pass0
                                    Else
                                        table_angproj(i, j) = 1
                                    End If

                                Next
                            Next

pass0:
                            ' Class 2 counts as coherent, while 1 or 0 counts as incoherent.
                            If table_angproj(i, j) = 2 Then
                                frac_coherent += 1
                            Else
                                frac_incoherent += 1
                            End If

                        End If

                        ' This branch handles the boundary with (i, j+1): table_anproj_g records
                        ' it, and the neighbour side reads table_angprojGD.
                        If flagboundparG(index) = True Then '---case of upper bound

                            For nb1 = 0 To nbmat_ph - 1

                                If j + 1 > lo_EBSD.NbpixY - 1 Then Exit For

                                ' This grain's side reuses table_angprojD and table_angles(i, j),
                                ' the same values used for the (i+1, j) boundary.
                                angleDA = Math.Min(Math.Min(Math.Abs(table_angles(i, j) - table_angprojD(i, j, nb1)), Math.Abs(table_angles(i, j) - (table_angprojD(i, j, nb1) - 180))), Math.Abs(table_angles(i, j) - (table_angprojD(i, j, nb1) + 180)))

                                For nb2 = 0 To nbmat_ph - 1

                                    angleDB = Math.Min(Math.Min(Math.Abs(table_angles(i, j) - table_angprojGD(i, j, nb2)), Math.Abs(table_angles(i, j) - (table_angprojGD(i, j, nb2) - 180))), Math.Abs(table_angles(i, j) - (table_angprojGD(i, j, nb2) + 180)))

                                    If angleDA < NUD_split_coherent_tol.Value And angleDB < NUD_split_coherent_tol.Value Then
                                        table_anproj_g(i, j) = 2
                                        GoTo pass1
                                    Else
                                        table_anproj_g(i, j) = 1
                                    End If

                                Next
                            Next

pass1:
                            If table_anproj_g(i, j) = 2 Then
                                frac_coherent += 1
                            Else
                                frac_incoherent += 1
                            End If

                        End If
                    End If
                Next
            Next

            ' Both fractions are relative to all in-range boundaries; e.g. 30 coherent and 10
            ' incoherent with nbboundD 80 give 0.375 and 0.125.
            frac_coherent /= nbboundD
            frac_incoherent /= nbboundD

            Dim col_coh = Color.OrangeRed
            Dim col_inc = Color.DodgerBlue

            For i = 0 To lo_EBSD.NbpixX - 1
                For j = 0 To lo_EBSD.NbpixY - 1

                    index = j * lo_EBSD.NbpixX + i

                    ' Only flagged (i+1, j) boundaries have a non-zero class here, and each is
                    ' drawn along the right edge of the pixel cell.
                    If table_angproj(i, j) > 0 Then
                        If i + 1 < lo_EBSD.NbpixX Then
                            If lo_EBSD.Phase(i + 1, j) <> 0 Or lo_EBSD.Phase(i, j) <> 0 Then

                                If table_angproj(i, j) = 1 Then
                                    MonPen = New Pen(Color.FromArgb(255, col_coh), line_width)
                                Else
                                    MonPen = New Pen(Color.FromArgb(255, col_inc), line_width)
                                End If

                                ' With size 4 at i = 2, j = 3, the segment runs from (12, 12) to
                                ' (12, 16).
                                x1 = (i + 1) * size
                                y1 = j * size
                                y2 = (j + 1) * size
                                g.DrawLine(MonPen, x1, y1, x1, y2)
                                ' Each pen serves one line and is disposed right after it.
                                MonPen.Dispose()
                            End If
                        End If

                    End If

                    If table_anproj_g(i, j) > 0 Then

                        If j + 1 < lo_EBSD.NbpixY Then
                            If lo_EBSD.Phase(i, j + 1) <> 0 Or lo_EBSD.Phase(i, j) <> 0 Then

                                If table_anproj_g(i, j) = 1 Then
                                    MonPen = New Pen(Color.FromArgb(255, col_coh), line_width)
                                Else
                                    MonPen = New Pen(Color.FromArgb(255, col_inc), line_width)
                                End If

                                ' The (i, j+1) boundary is a horizontal segment at the cell's far
                                ' y edge; with size 4 at i = 2, j = 3, it runs from (8, 16) to
                                ' (12, 16).
                                x1 = i * size
                                x2 = (i + 1) * size
                                y1 = (j + 1) * size
                                g.DrawLine(MonPen, x1, y1, x2, y1)
                                MonPen.Dispose()
                            End If
                        End If
                    End If

                Next

            Next

            ' The first percentage is the share among classified boundaries; the second is already
            ' relative to nbboundD. With the example above, that gives 25% and 12.5% incoherent.
            lbl_results_split.Text = "---- Inconsistent: " & Math.Round(frac_incoherent / (frac_coherent + frac_incoherent) * 100, 1).ToString & "%. /total bound: " & Math.Round(frac_incoherent * 100, 1).ToString & "%"
            lbl_results_split2.Text = "---- Consistent: " & Math.Round(frac_coherent / (frac_coherent + frac_incoherent) * 100, 1).ToString & "%. /total bound: " & Math.Round(frac_coherent * 100, 1).ToString & "%"

        End If

        '---- Finished split coherent 


        g.Flush()
        ' The Graphics passed in is disposed here, so it belongs to this method once called.
        g.Dispose()
        Me.Cursor = Cursors.Default

    End Sub

End Class
