' Generates a list of crystal orientations from up to three sources that can be switched on in the
' form: a table of single components scattered by a spread angle, a table of fibres, and a number
' of random orientations. Each orientation is an Euler triplet (phi1, phi0, phi2) in radians with
' a weight. Bt_Generate_Click first counts what each enabled source will add, so the arrays can be
' sized. It then fills them in the fixed order components, fibres, random, using the shared field
' Nb_OI_tot as the running write offset. The result is optionally written as a text .smt file by
' Ecrit_txt, then packed with the phase from the text boxes into an ORLI structure for
' Save_un_dataset_h5.
Imports System.IO

Partial Public Class Creator
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes two passes over the same inputs: the first only counts and the second fills. The
    ''' counting rules must match the filling loops exactly, or the fill would index past the arrays
    ''' sized from the count.
    ''' </summary>
    Private Sub Bt_Generate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bt_Generate.Click
        Dim eul(2) As Single
        Dim lid, Nb_OI_poly, Nb_OI_fib, Nb_OI_rand As Integer

        Cursor = Cursors.WaitCursor
        Nb_OI_tot = 0
        ' Seeds Rnd from the timer, so each click gives a different scatter.
        Randomize()

        Dim prm_notes, chaine As String

        Dim latta, lattb, lattc, lattal, lattbe, lattga As Single

        ' The text boxes are converted implicitly to Single, so text that is not a number throws
        ' before anything is allocated.
        latta = TB_a.Text
        lattb = TB_b.Text
        lattc = TB_c.Text
        lattal = TB_al.Text
        lattbe = TB_be.Text
        lattga = TB_ga.Text

        ' The symmetry string from detectsym is later passed to the routines that turn the fibre
        ' indices into directions.
        chaine = detectsym(latta, lattb, lattc, lattal, lattbe, lattga)

        If CB_Generate_Compo.Checked = True Then
            Nb_OI_poly = 0
            For c = 1 To DGV_Generate_Compo.ColumnCount
                ' Row 4 of each component column is its count. A value above 1 after CInt rounding
                ' asks for that many scattered orientations, and anything else asks for one
                ' unscattered orientation. Example: 5 adds 5, while 0.4 rounds to 0 and adds 1.
                If CInt(DGV_Generate_Compo.Rows.Item(4).Cells(c - 1).Value) > 1 Then
                    Nb_OI_poly = Nb_OI_poly + CInt(DGV_Generate_Compo.Rows.Item(4).Cells(c - 1).Value)
                Else
                    Nb_OI_poly = Nb_OI_poly + 1
                End If
            Next c
            Nb_OI_tot = Nb_OI_poly
        End If
        If CB_Fibres.Checked = True Then
            Nb_OI_fib = 0
            For d = 1 To DGV_Generate_Fibre.RowCount
                Nb_OI_fib = Nb_OI_fib + CInt(DGV_Generate_Fibre.Rows.Item(d - 1).Cells(11).Value)
            Next d
            Nb_OI_tot = Nb_OI_tot + Nb_OI_fib
        End If
        If CB_Random.Checked = True Then
            Nb_OI_rand = NuD_generate_Random.Value
            Nb_OI_tot = Nb_OI_tot + Nb_OI_rand
        End If

        ' Sized from the total. A total of zero gives upper bound -1, which makes empty arrays.
        Dim phi1_temp(Nb_OI_tot - 1), phi0_temp(Nb_OI_tot - 1), phi2_temp(Nb_OI_tot - 1), volfra_temp(Nb_OI_tot - 1) As Single

        ' C1 to C5 are not filled in this routine, so they are saved as zeros, one per
        ' orientation.
        Dim C1_texgen(Nb_OI_tot - 1), C2_texgen(Nb_OI_tot - 1), C3_texgen(Nb_OI_tot - 1), C4_texgen(Nb_OI_tot - 1), C5_texgen(Nb_OI_tot - 1) As Single

        ' Reset so it can serve as the running offset for the fill pass.
        Nb_OI_tot = 0
        If CB_Generate_Compo.Checked = True Then
            lid = 0
            Dim phi10, phi0, phi20 As Single
            Dim dphi, phi0_max_check, phi0_min_check, mindelta, maxdelta, delta As Single
            For col = 1 To DGV_Generate_Compo.ColumnCount
                ' Rows 0 to 3 hold phi1, phi0, phi2 and the spread dphi, each multiplied by rad
                ' into the radians that Ecrit_txt later converts back with 180/π.
                phi10 = CSng(DGV_Generate_Compo.Rows.Item(0).Cells(col - 1).Value) * rad 'precision float.IsNan()
                phi0 = CSng(DGV_Generate_Compo.Rows.Item(1).Cells(col - 1).Value) * rad
                phi20 = CSng(DGV_Generate_Compo.Rows.Item(2).Cells(col - 1).Value) * rad
                dphi = CSng(DGV_Generate_Compo.Rows.Item(3).Cells(col - 1).Value) * rad
                ' Wraps phi1 and phi2 into [0, 2π] and phi0 into [0, π]. Example: phi1 = -0.5236
                ' becomes 5.7596.
                Do While phi10 < 0 : phi10 = phi10 + 2 * Math.PI : Loop
                Do While phi0 < 0 : phi0 = phi0 + Math.PI : Loop
                Do While phi20 < 0 : phi20 = phi20 + 2 * Math.PI : Loop
                Do While phi10 > 2 * Math.PI : phi10 = phi10 - 2 * Math.PI : Loop
                Do While phi0 > Math.PI : phi0 = phi0 - Math.PI : Loop
                Do While phi20 > 2 * Math.PI : phi20 = phi20 - 2 * Math.PI : Loop
                ' The scatter window for phi0 is phi0 ± dphi/2. Its end cosines bound the
                ' sampling, which is done uniformly in cos(phi0) rather than in phi0 itself.
                phi0_min_check = phi0 - dphi / 2
                phi0_max_check = phi0 + dphi / 2
                mindelta = Math.Cos(phi0_min_check)
                maxdelta = Math.Cos(phi0_max_check)
                If CInt(DGV_Generate_Compo.Rows.Item(4).Cells(col - 1).Value) > 1 Then
                    For k = lid To lid + CInt(DGV_Generate_Compo.Rows.Item(4).Cells(col - 1).Value) - 1
                        ' When the window crosses 0, a random draw weighted by the end cosines
                        ' decides whether the result is a negated Acos. Delta is redrawn while it
                        ' is above 1, so Acos stays defined.
                        If phi0_min_check < 0 Then
                            If (-mindelta + Rnd() * (maxdelta + mindelta)) < 0 Then
                                delta = Math.Cos(phi0_max_check / 2) + (Rnd() - 0.5) * (1 - mindelta)
                                Do While delta > 1
                                    delta = Math.Cos(phi0_max_check / 2) + (Rnd() - 0.5) * (1 - mindelta)
                                Loop
                                phi0_temp(k) = -Math.Acos(delta)
                            Else
                                delta = Math.Cos(phi0_min_check / 2) + (Rnd() - 0.5) * (1 - maxdelta)
                                Do While delta > 1
                                    delta = Math.Cos(phi0_min_check / 2) + (Rnd() - 0.5) * (1 - maxdelta)
                                Loop
                                phi0_temp(k) = Math.Acos(delta)
                            End If
                        ElseIf phi0_max_check > Math.PI Then
                            If (-maxdelta + Rnd() * (maxdelta + mindelta)) < 0 Then
                                delta = Math.Cos(phi0_min_check / 2) + (Rnd() - 0.5) * (1 + maxdelta)
                                Do While delta > 1
                                    delta = Math.Cos(phi0_min_check / 2) + (Rnd() - 0.5) * (1 + maxdelta)
                                Loop
                                phi0_temp(k) = -Math.Acos(delta)
                            Else
                                delta = Math.Cos(phi0_max_check / 2) + (Rnd() - 0.5) * (1 + mindelta)
                                Do While delta > 1
                                    delta = Math.Cos(phi0_max_check / 2) + (Rnd() - 0.5) * (1 + mindelta)
                                Loop
                                phi0_temp(k) = Math.Acos(delta)
                            End If
                        Else
                            ' Worked example: phi0 = π/2 and dphi = 0.2 give mindelta 0.0998 and
                            ' maxdelta -0.0998. The cosine is then drawn in [-0.0998, 0.0998], so
                            ' phi0 falls in [1.4708, 1.6708].
                            phi0_temp(k) = Math.Acos(Math.Cos(phi0) + (Rnd() - 0.5) * (maxdelta - mindelta))
                        End If
                        ' Acos of a value below -1 returns NaN, which is replaced by 0.
                        If Single.IsNaN(phi0_temp(k)) = True Then phi0_temp(k) = 0.0
                        ' phi1 and phi2 are spread uniformly within ±dphi/2 and are not wrapped
                        ' again afterwards.
                        phi1_temp(k) = phi10 + (Rnd() - 0.5) * dphi
                        phi2_temp(k) = phi20 + (Rnd() - 0.5) * dphi
                        volfra_temp(k) = 1.0
                    Next k
                    lid = lid + CInt(DGV_Generate_Compo.Rows.Item(4).Cells(col - 1).Value)
                Else
                    phi1_temp(lid) = phi10
                    phi0_temp(lid) = phi0
                    phi2_temp(lid) = phi20
                    ' An unscattered component keeps the row-4 value itself as its weight, for
                    ' example 0.4, while scattered ones get weight 1.
                    volfra_temp(lid) = DGV_Generate_Compo.Rows.Item(4).Cells(col - 1).Value
                    lid = lid + 1
                End If
            Next col
            ' lid is the next free index, and the fibre and random sources continue from it.
            Nb_OI_tot = lid
        End If
        If CB_Fibres.Checked = True Then
            Dim Q_Crist As Single(,) = New Single(2, 2) {}
            Dim Q_Fibre_Loc As Single(,) = New Single(2, 2) {}
            Dim Q_Fibre_Glob As Single(,) = New Single(2, 2) {}
            Dim dphi, the_long_X1, the_long_Y1, initial_phi1, the_deltatheta, actual_phi0, actual_phi2 As Single
            Dim deltatheta, delta As Single
            Dim Ladire_dirrection_bande, Ladire_dirrection_fibre, Ndirfibre, Bande_filament, Ncross_produit_norm As vecteur
            Dim DOT As Single
            Dim Min_rad_angle As Single
            Dim chaine_cubique As String

            ' This margin keeps |DOT| below 1, so deltatheta stays strictly between 0 and π.
            Min_rad_angle = 0.000001

            lid = Nb_OI_tot
            ' Each fibre row holds the crystal direction (cells 0 to 2) and its kind (cell 3),
            ' then the sample direction (cells 4 to 6) and its kind (cell 7). Cells 8 and 9 bound
            ' the rotation angle about the fibre axis, cell 10 is the spread and cell 11 the
            ' count.
            For i = 1 To DGV_Generate_Fibre.RowCount
                'récupération des coordonnées
                Bande_filament.X = DGV_Generate_Fibre.Rows.Item(i - 1).Cells(0).Value
                Bande_filament.Y = DGV_Generate_Fibre.Rows.Item(i - 1).Cells(1).Value
                Bande_filament.Z = DGV_Generate_Fibre.Rows.Item(i - 1).Cells(2).Value
                ' 'p' sends the indices through calculnormal_texgen and 'd' through
                ' Ladirection_cristal, both with the phase lattice and symmetry string. Any other
                ' letter leaves the vector from the previous row.
                Select Case CStr(DGV_Generate_Fibre.Rows.Item(i - 1).Cells(3).Value)
                    Case "p", "P"
                        Ladire_dirrection_bande = calculnormal_texgen(chaine, latta, lattb, lattc, lattal, lattbe, lattga, Bande_filament.X, Bande_filament.Y, Bande_filament.Z)
                    Case "d", "D"
                        Ladire_dirrection_bande = Ladirection_cristal(chaine, latta, lattb, lattc, lattal, lattbe, lattga, Bande_filament.X, Bande_filament.Y, Bande_filament.Z)
                End Select

                Ndirfibre.X = DGV_Generate_Fibre.Rows.Item(i - 1).Cells(4).Value
                Ndirfibre.Y = DGV_Generate_Fibre.Rows.Item(i - 1).Cells(5).Value
                Ndirfibre.Z = DGV_Generate_Fibre.Rows.Item(i - 1).Cells(6).Value

                ' On the sample side, 'p' reuses calculnormal_texgen with a unit cubic cell, while
                ' 'd' only normalises the vector. Example: (1, 1, 0) becomes (0.7071, 0.7071, 0).
                Select Case CStr(DGV_Generate_Fibre.Rows.Item(i - 1).Cells(7).Value)
                    Case "p", "P"
                        chaine_cubique = "Cubic"
                        Ladire_dirrection_fibre = calculnormal_texgen(chaine_cubique, 1, 1, 1, 90, 90, 90, Ndirfibre.X, Ndirfibre.Y, Ndirfibre.Z)

                    Case "d", "D"
                        delta = Math.Sqrt(Ndirfibre.X * Ndirfibre.X + Ndirfibre.Y * Ndirfibre.Y + Ndirfibre.Z * Ndirfibre.Z)
                        Ladire_dirrection_fibre.X = Ndirfibre.X / delta
                        Ladire_dirrection_fibre.Y = Ndirfibre.Y / delta
                        Ladire_dirrection_fibre.Z = Ndirfibre.Z / delta
                End Select
                'calcul de la rotation entre les directions cristallo et message
                DOT = Ladire_dirrection_bande.X * Ladire_dirrection_fibre.X + Ladire_dirrection_bande.Y * Ladire_dirrection_fibre.Y + Ladire_dirrection_bande.Z * Ladire_dirrection_fibre.Z
                ' The angle between the two unit directions and their normalised cross product
                ' give the angle and axis from which Mat_Axe_Angle builds Q_Crist.
                If (Math.Abs(DOT) > (1 - Min_rad_angle)) Then DOT = System.Math.Sign(DOT) * (1 - Min_rad_angle)
                deltatheta = Math.Acos(DOT)
                Ncross_produit_norm = Produit_Vectoriel(Ladire_dirrection_bande, Ladire_dirrection_fibre)
                delta = Ncross_produit_norm.X * Ncross_produit_norm.X + Ncross_produit_norm.Y * Ncross_produit_norm.Y + Ncross_produit_norm.Z * Ncross_produit_norm.Z
                ' Parallel directions give a zero cross product. Dividing by 1 instead avoids a
                ' division by zero and leaves a zero axis.
                If delta <= 0 Then delta = 1 Else delta = Math.Sqrt(delta)
                Ncross_produit_norm.X = Ncross_produit_norm.X / delta
                Ncross_produit_norm.Y = Ncross_produit_norm.Y / delta
                ' Q_Crist receives deltatheta / rad, which undoes the rad scaling; the same
                ' unscaled unit is used for the bounds in cells 8 and 9.
                Ncross_produit_norm.Z = Ncross_produit_norm.Z / delta
                'Matrice de rotation correspondante
                Q_Crist = Mat_Axe_Angle(Ncross_produit_norm.X, Ncross_produit_norm.Y, Ncross_produit_norm.Z, deltatheta / rad)

                the_deltatheta = DGV_Generate_Fibre.Rows.Item(i - 1).Cells(8).Value
                the_long_X1 = DGV_Generate_Fibre.Rows.Item(i - 1).Cells(9).Value
                dphi = CSng(DGV_Generate_Fibre.Rows.Item(i - 1).Cells(10).Value) * rad

                For k = lid To lid + CInt(DGV_Generate_Fibre.Rows.Item(i - 1).Cells(11).Value) - 1
                    ' Each orientation picks a spin angle uniformly between the cell 8 and cell 9
                    ' values and turns about the sample fibre direction by it.
                    the_long_Y1 = the_deltatheta + Rnd() * (the_long_X1 - the_deltatheta)
                    Q_Fibre_Loc = Mat_Axe_Angle(Ladire_dirrection_fibre.X, Ladire_dirrection_fibre.Y, Ladire_dirrection_fibre.Z, the_long_Y1)
                    For i1 = 0 To 2
                        For j1 = 0 To 2
                            ' Q_Fibre_Glob = Q_Fibre_Loc × Q_Crist, taking row i times column j.
                            ' The order matters because matrix products do not commute: the spin
                            ' about the fibre is applied on the left of the crystal alignment.
                            Q_Fibre_Glob(i1, j1) = Q_Fibre_Loc(i1, 0) * Q_Crist(0, j1) + Q_Fibre_Loc(i1, 1) * Q_Crist(1, j1) + Q_Fibre_Loc(i1, 2) * Q_Crist(2, j1)
                        Next j1
                    Next i1
                    ' MatToEul_tab returns the Euler triplet, and eul(1) is the phi0 that gets
                    ' scattered.
                    eul = MatToEul_tab(Q_Fibre_Glob)
                    'seuil
                    deltatheta = eul(1) - dphi / 2
                    ' Applies the same cosine-window scatter as for components, centred on eul(1).
                    ' deltatheta and initial_phi1 are reused as the lower and upper window ends,
                    ' and actual_phi0 and actual_phi2 as their cosines.
                    initial_phi1 = eul(1) + dphi / 2
                    actual_phi0 = Math.Cos(deltatheta)
                    actual_phi2 = Math.Cos(initial_phi1)
                    If deltatheta < 0 Then
                        If (-actual_phi0 + Rnd() * (actual_phi2 + actual_phi0)) < 0 Then
                            DOT = Math.Cos(initial_phi1 / 2) + (Rnd() - 0.5) * (1 - actual_phi0)
                            Do While DOT > 1
                                DOT = Math.Cos(initial_phi1 / 2) + (Rnd() - 0.5) * (1 - actual_phi0)
                            Loop
                            ' A cosine within 1e-8 of ±1 is mapped to phi0 = 0 instead of being
                            ' passed to Acos.
                            If Math.Abs(DOT) > (1.0 - Math.Pow(10, -8)) Then
                                phi0_temp(k) = 0.0
                            Else
                                phi0_temp(k) = -Math.Acos(DOT)
                            End If
                        Else
                            DOT = Math.Cos(deltatheta / 2) + (Rnd() - 0.5) * (1 - actual_phi2)
                            Do While DOT > 1
                                DOT = Math.Cos(deltatheta / 2) + (Rnd() - 0.5) * (1 - actual_phi2)
                            Loop
                            If Math.Abs(DOT) > (1.0 - Math.Pow(10, -8)) Then
                                phi0_temp(k) = 0.0
                            Else
                                phi0_temp(k) = Math.Acos(DOT)
                            End If
                        End If
                    ElseIf initial_phi1 > Math.PI Then
                        If (-actual_phi2 + Rnd() * (actual_phi2 + actual_phi0)) < 0 Then
                            DOT = Math.Cos(deltatheta / 2) + (Rnd() - 0.5) * (1 + actual_phi2)
                            Do While DOT > 1
                                DOT = Math.Cos(deltatheta / 2) + (Rnd() - 0.5) * (1 + actual_phi2)
                            Loop
                            If Math.Abs(DOT) > (1.0 - Math.Pow(10, -8)) Then
                                phi0_temp(k) = 0.0
                            Else
                                phi0_temp(k) = -Math.Acos(DOT)
                            End If
                        Else
                            DOT = Math.Cos(initial_phi1 / 2) + (Rnd() - 0.5) * (1 + actual_phi0)
                            Do While DOT > 1
                                DOT = Math.Cos(initial_phi1 / 2) + (Rnd() - 0.5) * (1 + actual_phi0)
                            Loop
                            If Math.Abs(DOT) > (1.0 - Math.Pow(10, -8)) Then
                                phi0_temp(k) = 0.0
                            Else
                                phi0_temp(k) = Math.Acos(DOT)
                            End If
                        End If
                    Else
                        DOT = Math.Cos(eul(1)) + (Rnd() - 0.5) * (actual_phi2 - actual_phi0)
                        If Math.Abs(DOT) > (1.0 - Math.Pow(10, -8)) Then
                            phi0_temp(k) = 0.0
                        Else
                            phi0_temp(k) = Math.Acos(DOT)
                        End If
                    End If
                    If Single.IsNaN(phi0_temp(k)) = True Then phi0_temp(k) = 0.0
                    phi1_temp(k) = eul(0) + (Rnd() - 0.5) * dphi
                    phi2_temp(k) = eul(2) + (Rnd() - 0.5) * dphi
                    volfra_temp(k) = 1.0
                Next k
                ' Advances by the row's cell 11 count, the same sum the first pass added for
                ' fibres.
                lid = lid + CInt(DGV_Generate_Fibre.Rows.Item(i - 1).Cells(11).Value)
            Next i
            Nb_OI_tot = lid
        End If
        If CB_Random.Checked = True Then
            ' The loop variable is a Decimal because NumericUpDown.Value is Decimal. Indices
            ' continue after the fibres, at Nb_OI_tot + k - 1.
            For k As Decimal = 1 To NuD_generate_Random.Value
                phi1_temp(CInt((Nb_OI_tot + k) - 1)) = Rnd() * 2 * Math.PI
                ' Drawing cos(phi0) uniformly in [-1, 1], with phi1 and phi2 uniform in [0, 2π),
                ' spreads orientations uniformly over orientation space; drawing phi0 uniformly
                ' would crowd the poles.
                phi0_temp(CInt((Nb_OI_tot + k) - 1)) = Math.Acos(Rnd() * 2 - 1.0)
                phi2_temp(CInt((Nb_OI_tot + k) - 1)) = Rnd() * 2 * Math.PI
                volfra_temp(CInt((Nb_OI_tot + k) - 1)) = 1.0
            Next k
            Nb_OI_tot = Nb_OI_tot + NuD_generate_Random.Value
        End If

        ' The count of any disabled source stays 0 in this note.
        prm_notes = " Build from " & Nb_OI_poly.ToString & _
                    " Single Orientations & " & Nb_OI_fib.ToString & _
                    " Fibres & " & Nb_OI_rand.ToString & " Random Ori."

        ' Builds a fixed 140-character array. Mid past the end returns an empty string, which
        ' converts to Chr(0), so the padding is zero characters that Ecrit_txt skips. Longer notes
        ' are cut off.
        Dim tableau As Char()
        ReDim tableau(139)
        For i1 = 0 To 139
            tableau(i1) = Mid(prm_notes, i1 + 1, 1)
        Next i1

        ' The form is disabled while writing. Finally re-enables it and restores focus, window
        ' state and cursor even if a write throws.
        Enabled = False
        Try

        Dim Fich_ASC1 As String
        Fich_ASC1 = data_DirNameGEN & "\" & data_FileSansExtGEN & ".orli.torvatro"

        ' The text export runs before the dataset save. If it throws, the save is skipped but
        ' Finally still runs.
        If CB_generate_ASCII.Checked = True Then
            Ecrit_txt(phi1_temp, phi0_temp, phi2_temp, volfra_temp, Nb_OI_tot, tableau)
        End If

        ' The phase is read again from the text boxes. Spatial_Grp goes through CSng first, so
        ' text such as "225.0" is accepted.
        numero_phase_courante = 1
        la_phase_courante.latt_a = TB_a.Text
        la_phase_courante.Latt_b = TB_b.Text
        la_phase_courante.latt_c = TB_c.Text
        la_phase_courante.latt_al = TB_al.Text
        la_phase_courante.latt_be = TB_be.Text
        la_phase_courante.latt_ga = TB_ga.Text
        la_phase_courante.Spatial_Grp = CInt(CSng(TB_SG.Text))
        la_phase_courante.Nom = TB_phase_name.Text

        Dim structure_ORLI As ORLI
        structure_ORLI = New ORLI

        structure_ORLI.laphase = New Structure_Phase
        structure_ORLI.laphase = la_phase_courante
        ' nbpoint_orli equals the number of entries filled above, which matches the length of each
        ' array assigned below.
        structure_ORLI.nbpoint_orli = Nb_OI_tot
        ReDim structure_ORLI.phi1(0 To structure_ORLI.nbpoint_orli - 1)
        ReDim structure_ORLI.phi0(0 To structure_ORLI.nbpoint_orli - 1)
        ReDim structure_ORLI.phi2(0 To structure_ORLI.nbpoint_orli - 1)
        ReDim structure_ORLI.volfrac(0 To structure_ORLI.nbpoint_orli - 1)
        ReDim structure_ORLI.C1(0 To structure_ORLI.nbpoint_orli - 1)
        ReDim structure_ORLI.C2(0 To structure_ORLI.nbpoint_orli - 1)
        ReDim structure_ORLI.C3(0 To structure_ORLI.nbpoint_orli - 1)
        ReDim structure_ORLI.C4(0 To structure_ORLI.nbpoint_orli - 1)
        ReDim structure_ORLI.C5(0 To structure_ORLI.nbpoint_orli - 1)
        structure_ORLI.phi1 = phi1_temp
        structure_ORLI.phi0 = phi0_temp
        structure_ORLI.phi2 = phi2_temp
        structure_ORLI.volfrac = volfra_temp
        structure_ORLI.C1 = C1_texgen
        structure_ORLI.C2 = C2_texgen
        structure_ORLI.C3 = C3_texgen
        structure_ORLI.C4 = C4_texgen
        structure_ORLI.C5 = C5_texgen

        ' The whole structure is handed over with the flag True.
        Save_un_dataset_h5(structure_ORLI, True)

        Finally
        Enabled = True
        Focus()
        WindowState = FormWindowState.Normal
        Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Writes the orientation list in binary through fixed file number 55, so that number must not
    ''' already be open. A reader must consume the fields in exactly the order written.
    ''' </summary>
    Sub write_torvatro_orilist(ByVal phi1 As System.Array, ByVal phi0 As System.Array, ByVal phi2 As System.Array, ByVal volfrac As System.Array, ByVal nbpoint As Integer, ByVal ph_sym_a As Single, ByVal ph_sym_b As Single, ByVal ph_sym_c As Single, ByVal ph_sym_alpha As Single, ByVal ph_sym_beta As Single, ByVal ph_sym_gamma As Single, ByVal lefile As String)
        'écriture en binaire de la liste d'orientations au nouveau format 
        Dim chaine As String

        'ouverture du fichier
        FileOpen(55, lefile, OpenMode.Binary)
        ' Marker strings open the record and matching ones close it after the data.
        chaine = "ATEXFILE"
        FilePut(55, chaine)
        chaine = "CODE_TORVATRO_DEB ORLI"
        FilePut(55, chaine)

        'ecrire le nombre de points
        Dim bunge2() As Single
        ' Five extra arrays of nbpoint values, never filled here, are written as zeros after the
        ' four orientation arrays.
        ReDim bunge2(0 To nbpoint - 1)
        Dim gamma() As Single
        ReDim gamma(0 To nbpoint - 1)
        Dim espace_p() As Single
        ReDim espace_p(0 To nbpoint - 1)
        Dim intensit() As Single
        ReDim intensit(0 To nbpoint - 1)
        Dim pole_h() As Single
        ReDim pole_h(0 To nbpoint - 1)

        ' Writes the count first, then the six lattice values, then the arrays.
        FilePut(55, nbpoint)
        FilePut(55, ph_sym_a)
        FilePut(55, ph_sym_b)
        FilePut(55, ph_sym_c)
        FilePut(55, ph_sym_alpha)
        FilePut(55, ph_sym_beta)
        FilePut(55, ph_sym_gamma)
        FilePut(55, phi1)
        FilePut(55, phi0)
        FilePut(55, phi2)
        FilePut(55, volfrac)
        FilePut(55, bunge2)
        FilePut(55, gamma)
        FilePut(55, espace_p)
        FilePut(55, intensit)
        FilePut(55, pole_h)

        chaine = "CODE_TORVATRO_FIN ORLI"
        FilePut(55, chaine)
        chaine = "ENDOFFILE_ATEXFILE"
        FilePut(55, chaine)

        FileClose(55)
        ' fin_PGB is called only after the file has been closed.
        fin_PGB()
    End Sub

    ''' <summary>
    ''' Writes the .smt text file named from data_DirNameGEN and data_FileSansExtGEN, overwriting
    ''' any existing file.
    ''' </summary>
    Private Sub Ecrit_txt(ByVal phi1 As System.Array, ByVal phi0 As System.Array, ByVal phi2 As System.Array, ByVal volfrac As System.Array, ByVal nbpoint As Integer, ByVal PRM_NOTES As System.Array)
        Dim monstream As StreamWriter
        Dim fichman As String
        Dim chaine As String
        Dim latta, lattal, lattb, lattc, lattbe, lattga As Single
        fichman = data_DirNameGEN & "\" & data_FileSansExtGEN & ".smt"
        monstream = New StreamWriter(fichman)

        chaine = ""
        For i = 0 To 139
            ' The Chr(0) padding has Asc 0, so only the real note characters are kept.
            If Asc(Mid(PRM_NOTES(i), 1, 1)) > 0 Then
                chaine = chaine + PRM_NOTES(i)
            End If
        Next i
        latta = TB_a.Text
        lattb = TB_b.Text
        lattc = TB_c.Text
        lattal = TB_al.Text
        lattbe = TB_be.Text
        lattga = TB_ga.Text

        'écriture de l'en tête
        monstream.WriteLine("# " & Trim(chaine))
        ' Writes three comment lines starting with '#', then "B" followed by the count, then one
        ' line per orientation.
        monstream.WriteLine("# Phase (a,b,c,alpha,beta,gamma) : " & latta.ToString & ";" & " " & lattb.ToString & ";" & " " & lattc.ToString & ";" & " " & lattal.ToString & ";" & " " & lattbe.ToString & ";" & " " & lattga.ToString)
        monstream.WriteLine("# ")
        monstream.WriteLine("B " & nbpoint.ToString)

        Dim resultat As DialogResult

        For i = 0 To nbpoint - 1
            ' Converts angles from radians to degrees with two decimals, each right-aligned in 8
            ' characters. Example: phi1 = π/2 gives "   90.00". The weight is formatted the same
            ' way.
            monstream.WriteLine(RSet(Format((phi1(i) * 180) / Math.PI, "####0.00"), 8) & RSet(Format((phi0(i) * 180) / Math.PI, "####0.00"), 8) & RSet(Format((phi2(i) * 180) / Math.PI, "####0.00"), 8) & RSet(Format(volfrac(i), "####0.00"), 8))
        Next i

        monstream.Close()
        Dim Truc As String

        Truc = data_FileSansExtGEN & ".smt file has been created in your working directory"
        ' Shows a dialog naming the created file; the reply is read but leads to no action.
        Dim message2 As New MessageBox(Truc, False, False, "succes")
        resultat = message2.ShowDialog()

        If resultat = DialogResult.Yes Then
        Else
            If resultat = DialogResult.No Then
            Else
            End If
        End If
    End Sub

    Private Sub NuD_Generate_Compo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NuD_Generate_Compo.ValueChanged
        ' Gives one grid column per component. Sorting is turned off because sorting would reorder
        ' rows 0 to 4, whose positions carry their meaning for the generator.
        TOO_generate_nbadded = NuD_Generate_Compo.Value
        DGV_Generate_Compo.ColumnCount = TOO_generate_nbadded
        For i As Integer = 0 To TOO_generate_nbadded - 1
            DGV_Generate_Compo.Columns(i).Width = 40
        Next i
        For i As Integer = 0 To DGV_Generate_Compo.ColumnCount - 1
            DGV_Generate_Compo.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next i
    End Sub

    Private Sub NuD_Generate_Fibre_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NuD_Generate_Fibre.ValueChanged
        ' Gives one grid row per fibre, and the generator loops over RowCount. Sorting is off so
        ' header clicks cannot reorder rows.
        TOO_generate_nbfibre = NuD_Generate_Fibre.Value
        DGV_Generate_Fibre.RowCount = TOO_generate_nbfibre
        For i As Integer = 0 To DGV_Generate_Fibre.ColumnCount - 1
            DGV_Generate_Fibre.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next i
    End Sub

    Private Sub CB_Fibres_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB_Fibres.CheckedChanged
        ' Only toggles the fibre input group. The generator checks CB_Fibres itself.
        If CB_Fibres.Checked = True Then
            GB_Fibres.Enabled = True
        Else
            GB_Fibres.Enabled = False
        End If
    End Sub

End Class
