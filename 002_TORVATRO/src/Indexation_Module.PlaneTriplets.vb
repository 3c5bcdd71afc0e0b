' Builds, for each phase in les_phases, the individual planes that its families generate by
' symmetry, then the distinct angles between pairs of those planes, then triplets of planes with
' their three mutual angles. Data flows from famille into plans, then into a local pairplans list
' holding one pair per distinct folded angle, sorted by angle. Pairs that share a plane are joined
' into triplet_plans, and the triplets are sorted and exact duplicates are dropped. The families
' (Nb_Famille, hkl, nbysm, LesMatSyms and the copied properties) must already be filled before the
' call. plans, Nb_Plans, triplet_plans and nb_triplet_plan of every phase are replaced.
Option Strict Off
Option Explicit On

Partial Module Indexation_Module

    ''' <summary>
    ''' Each phase is handled on its own, and nothing carries over between phases except the reused
    ''' scratch variables. Plane indices stored in the pairs and triplets (ind1, ind2, ind3) point
    ''' into the same phase's plans array, which this routine rebuilds first.
    ''' </summary>
    Sub construit_triplets_plans()
        ' m, n and o are reused as counters and as Integer swap scratch in several unrelated
        ' steps; their meaning changes from block to block.
        Dim m, n, o As Integer
        Dim Vect1, Vect2 As VecteurIndexation
        ' El holds a cosine in the pair step and is later reused as Single swap scratch. Ila and
        ' Ilb hold vector lengths.
        Dim El, Ila, Ilb As Single

        For i = 0 To NbPhases - 1
            m = les_phases(i).Nb_Famille
            ' Leaves room for 24 generated planes per family. The number actually written is the
            ' sum of nbysm over the families, and the array is cut down to that count once the
            ' family loop ends.
            ReDim les_phases(i).plans(m * 24 - 1)
            ' n is the index of the last plane written; -1 means none yet.
            n = -1
            For j = 0 To m - 1
                ' The family's (h,k,l) becomes the vector that each symmetry entry is applied to.
                Vect1.x = les_phases(i).famille(j).h
                Vect1.y = les_phases(i).famille(j).k
                Vect1.z = les_phases(i).famille(j).l
                For k = 0 To les_phases(i).famille(j).nbysm - 1
                    n = n + 1
                    ' Each of the family's nbysm entries yields one plane: the k-th entry
                    ' extracted from LesMatSyms, combined with the family's (h,k,l) through
                    ' Prod_Mat_Vect1D.
                    Vect2 = Prod_Mat_Vect1D(extract_from_1D_sym1D(les_phases(i).famille(j).LesMatSyms, k), Vect1)
                    les_phases(i).plans(n).h = Vect2.x
                    les_phases(i).plans(n).k = Vect2.y
                    les_phases(i).plans(n).l = Vect2.z
                    ' Every generated plane inherits the family's d_hkl, structure factor, band
                    ' width and equi_code unchanged. Only the indices differ.
                    les_phases(i).plans(n).d_hkl = les_phases(i).famille(j).d_hkl
                    les_phases(i).plans(n).Struct_Fact = les_phases(i).famille(j).Struct_Fact
                    les_phases(i).plans(n).Largeur_bande = les_phases(i).famille(j).Largeur_bande
                    les_phases(i).plans(n).equi_code = les_phases(i).famille(j).equi_code
                    ' num_famille keeps the index of the source family, so each plane can be
                    ' traced back to it.
                    les_phases(i).plans(n).num_famille = j
                Next k
            Next j
            ' With no families, Nb_Plans is 0 and every array built below for this phase ends up
            ' empty, with nb_triplet_plan at 0.
            les_phases(i).Nb_Plans = n + 1
            ReDim Preserve les_phases(i).plans(les_phases(i).Nb_Plans - 1)

            ' This local list is sized Nb_Plans squared, which is more than the
            ' Nb_Plans*(Nb_Plans-1)/2 unordered pairs the next loop can store. It is rebuilt for
            ' each phase and is not kept on the phase.
            Dim pairplans(les_phases(i).Nb_Plans * les_phases(i).Nb_Plans - 1) As pair_plan
            n = -1
            o = -1
            With les_phases(i)
                For j = 0 To .Nb_Plans - 1
                    ' The length of plane j is computed once per outer step and reused for every
                    ' partner k.
                    Ila = CSng(Math.Sqrt(.plans(j).h * .plans(j).h + .plans(j).k * .plans(j).k + .plans(j).l * .plans(j).l))
                    ' Starting k at j+1 visits each unordered pair once, so (a,b) and (b,a) are
                    ' never both stored.
                    For k = j + 1 To .Nb_Plans - 1
                        Ilb = CSng(Math.Sqrt(.plans(k).h * .plans(k).h + .plans(k).k * .plans(k).k + .plans(k).l * .plans(k).l))
                        ' The cosine of the angle between the two plane normals is their dot
                        ' product divided by both lengths.
                        El = (.plans(j).h * .plans(k).h + .plans(j).k * .plans(k).k + .plans(j).l * .plans(k).l) / Ila / Ilb
                        ' When the cosine lies within 1e-5 of ±1, the angle is set directly to 0
                        ' or π. This keeps Acos from receiving a rounding result just past ±1,
                        ' which would give NaN. Vect1.z only serves here as scratch for the angle.
                        If Math.Abs(Math.Abs(El) - 1) < 1.0E-05 Then
                            If El > 0 Then
                                Vect1.z = 0
                            Else
                                Vect1.z = CSng(Math.PI)
                            End If
                        Else
                            Vect1.z = CSng(Math.Acos(El))
                        End If
                        ' Two symmetry entries can produce the same (h,k,l). Such a pair of
                        ' identical planes is skipped, so every stored pair joins two different
                        ' planes.
                        If (Not (.plans(j).h = .plans(k).h And .plans(j).k = .plans(k).k And .plans(j).l = .plans(k).l)) Then
                            o = o + 1
                            pairplans(o).ang = Vect1.z
                            ' Angles are folded into [0, π/2], so a plane and its negative give
                            ' the same angle. For example, 2.0944 rad (120°) becomes 1.0472 rad
                            ' (60°).
                            If pairplans(o).ang > Math.PI / 2 Then pairplans(o).ang = CSng(Math.PI - pairplans(o).ang)
                            pairplans(o).h1 = .plans(j).h
                            pairplans(o).k1 = .plans(j).k
                            pairplans(o).l1 = .plans(j).l
                            pairplans(o).h2 = .plans(k).h
                            pairplans(o).k2 = .plans(k).k
                            pairplans(o).l2 = .plans(k).l
                            pairplans(o).ind1 = j
                            pairplans(o).ind2 = k
                        End If
                    Next k
                Next j

                n = -1
                ' Deduplicates by angle alone: each later entry whose angle is within 0.001 rad of
                ' an earlier one gets 1001, a value no folded angle can reach. For example, angles
                ' 0.7854, 0.7857 and 1.5708 leave only 0.7854 and 1.5708, so one representative
                ' pair is kept per distinct angle.
                For j = 0 To .Nb_Plans * .Nb_Plans - 2
                    For k = j + 1 To .Nb_Plans * .Nb_Plans - 1
                        If Math.Abs(pairplans(j).ang - pairplans(k).ang) < 0.001 Then pairplans(k).ang = 1001
                    Next k
                Next j
                n = -1
                ' Compacts the unmarked entries to the front. Copying in place works because the
                ' write index n never passes the read index j.
                For j = 0 To .Nb_Plans * (.Nb_Plans - 1) - 1
                    If pairplans(j).ang < 1000 Then
                        n = n + 1
                        pairplans(n).ang = pairplans(j).ang
                        pairplans(n).h1 = pairplans(j).h1
                        pairplans(n).k1 = pairplans(j).k1
                        pairplans(n).l1 = pairplans(j).l1
                        pairplans(n).h2 = pairplans(j).h2
                        pairplans(n).k2 = pairplans(j).k2
                        pairplans(n).l2 = pairplans(j).l2
                        pairplans(n).ind1 = pairplans(j).ind1
                        pairplans(n).ind2 = pairplans(j).ind2
                    End If
                Next j
                ' n now holds the number of kept pairs, and the list is trimmed to it.
                n = n + 1
                ReDim Preserve pairplans(n - 1)
            End With

            With les_phases(i)
                ' A bubble sort orders the pairs by ascending angle. El carries the Single fields
                ' through each swap, and m carries the Integer plane indices.
                For j = 0 To n - 1
                    For k = 0 To n - 2 - j
                        If pairplans(k).ang > pairplans(k + 1).ang Then
                            El = pairplans(k).ang : pairplans(k).ang = pairplans(k + 1).ang : pairplans(k + 1).ang = El
                            El = pairplans(k).h1 : pairplans(k).h1 = pairplans(k + 1).h1 : pairplans(k + 1).h1 = El
                            El = pairplans(k).k1 : pairplans(k).k1 = pairplans(k + 1).k1 : pairplans(k + 1).k1 = El
                            El = pairplans(k).l1 : pairplans(k).l1 = pairplans(k + 1).l1 : pairplans(k + 1).l1 = El
                            El = pairplans(k).h2 : pairplans(k).h2 = pairplans(k + 1).h2 : pairplans(k + 1).h2 = El
                            El = pairplans(k).k2 : pairplans(k).k2 = pairplans(k + 1).k2 : pairplans(k + 1).k2 = El
                            El = pairplans(k).l2 : pairplans(k).l2 = pairplans(k + 1).l2 : pairplans(k + 1).l2 = El
                            m = pairplans(k).ind1 : pairplans(k).ind1 = pairplans(k + 1).ind1 : pairplans(k + 1).ind1 = m
                            m = pairplans(k).ind2 : pairplans(k).ind2 = pairplans(k + 1).ind2 : pairplans(k + 1).ind2 = m
                        End If
                    Next k
                Next j

                ' This counting pass only sizes triplet_plans. It counts every (j,k), including j
                ' = k, where the two pairs share a plane in any of the four position combinations.
                ' The filling pass adds the condition that the unshared planes differ, so it
                ' writes no more entries than are counted here. When j = k, the first and third
                ' tests always match, which is one reason the count is an upper bound.
                .nb_triplet_plan = 0
                For j = 0 To n - 1
                    For k = 0 To n - 1
                        If pairplans(j).h1 = pairplans(k).h1 And pairplans(j).k1 = pairplans(k).k1 And pairplans(j).l1 = pairplans(k).l1 Then
                            .nb_triplet_plan = .nb_triplet_plan + 1
                        End If
                        If pairplans(j).h1 = pairplans(k).h2 And pairplans(j).k1 = pairplans(k).k2 And pairplans(j).l1 = pairplans(k).l2 Then
                            .nb_triplet_plan = .nb_triplet_plan + 1
                        End If
                        If pairplans(j).h2 = pairplans(k).h2 And pairplans(j).k2 = pairplans(k).k2 And pairplans(j).l2 = pairplans(k).l2 Then
                            .nb_triplet_plan = .nb_triplet_plan + 1
                        End If
                        If pairplans(j).h2 = pairplans(k).h1 And pairplans(j).k2 = pairplans(k).k1 And pairplans(j).l2 = pairplans(k).l1 Then
                            .nb_triplet_plan = .nb_triplet_plan + 1
                        End If

                    Next k
                Next j
                ' If nothing matched, this creates an empty array and the loops below do nothing.
                ReDim .triplet_plans(.nb_triplet_plan - 1)
                Dim tH1, tH2, tH3, tk1, tk2, tk3, tl1, tl2, tl3 As Single
                .nb_triplet_plan = 0
                ' Each ordered (j,k) is tested in four cases, depending on which slot of pair j
                ' matches which slot of pair k. Planes 1 and 2 of the triplet always come from
                ' pair j, and plane 3 is pair k's unshared plane. Every stored pair joins two
                ' different planes, and the unshared planes are required to differ, so each
                ' triplet has three distinct planes.
                For j = 0 To n - 1
                    For k = 0 To n - 1
                        ' Case 1: both pairs start with the same plane. Plane 3 is k's second
                        ' plane, and ind3 comes from k's ind2.
                        If ((pairplans(j).h1 = pairplans(k).h1 And pairplans(j).k1 = pairplans(k).k1 And pairplans(j).l1 = pairplans(k).l1) AndAlso (Not (pairplans(j).h2 = pairplans(k).h2) Or Not (pairplans(j).k2 = pairplans(k).k2) Or Not (pairplans(j).l2 = pairplans(k).l2))) Then
                            .nb_triplet_plan = .nb_triplet_plan + 1
                            .triplet_plans(.nb_triplet_plan - 1).h1 = pairplans(j).h1
                            .triplet_plans(.nb_triplet_plan - 1).k1 = pairplans(j).k1
                            .triplet_plans(.nb_triplet_plan - 1).l1 = pairplans(j).l1
                            .triplet_plans(.nb_triplet_plan - 1).h2 = pairplans(j).h2
                            .triplet_plans(.nb_triplet_plan - 1).k2 = pairplans(j).k2
                            .triplet_plans(.nb_triplet_plan - 1).l2 = pairplans(j).l2
                            .triplet_plans(.nb_triplet_plan - 1).h3 = pairplans(k).h2
                            .triplet_plans(.nb_triplet_plan - 1).k3 = pairplans(k).k2
                            .triplet_plans(.nb_triplet_plan - 1).l3 = pairplans(k).l2
                            tH1 = .triplet_plans(.nb_triplet_plan - 1).h1
                            tk1 = .triplet_plans(.nb_triplet_plan - 1).k1
                            tl1 = .triplet_plans(.nb_triplet_plan - 1).l1
                            tH2 = .triplet_plans(.nb_triplet_plan - 1).h2
                            tk2 = .triplet_plans(.nb_triplet_plan - 1).k2
                            tl2 = .triplet_plans(.nb_triplet_plan - 1).l2
                            tH3 = .triplet_plans(.nb_triplet_plan - 1).h3
                            tk3 = .triplet_plans(.nb_triplet_plan - 1).k3
                            tl3 = .triplet_plans(.nb_triplet_plan - 1).l3
                            ' The lengths of the three planes feed the three cosines below.
                            Ila = CSng(Math.Sqrt(tH1 * tH1 + tk1 * tk1 + tl1 * tl1))
                            Ilb = CSng(Math.Sqrt(tH2 * tH2 + tk2 * tk2 + tl2 * tl2))
                            Dim Ilc As Single = CSng(Math.Sqrt(tH3 * tH3 + tk3 * tk3 + tl3 * tl3))
                            ' ang_1 is the angle opposite plane 1 (between planes 2 and 3); ang_2
                            ' is opposite plane 2 and ang_3 opposite plane 3. The cosine is held
                            ' within ±0.999999 so Acos cannot see values beyond ±1. Parallel planes
                            ' therefore give about 0.0014 rad, not 0. Results are rounded to 5
                            ' decimals.
                            .triplet_plans(.nb_triplet_plan - 1).ang_1 = CSng(Math.Round(CDbl(Math.Acos(Math.Max(-0.999999, Math.Min(0.999999, CDbl((tH2 * tH3 + tk2 * tk3 + tl2 * tl3) / Ilb / Ilc))))), 5))
                            .triplet_plans(.nb_triplet_plan - 1).ang_2 = CSng(Math.Round(CDbl(Math.Acos(Math.Max(-0.999999, Math.Min(0.999999, CDbl((tH1 * tH3 + tk1 * tk3 + tl1 * tl3) / Ila / Ilc))))), 5))
                            .triplet_plans(.nb_triplet_plan - 1).ang_3 = CSng(Math.Round(CDbl(Math.Acos(Math.Max(-0.999999, Math.Min(0.999999, CDbl((tH1 * tH2 + tk1 * tk2 + tl1 * tl2) / Ila / Ilb))))), 5))
                            ' Each of the three angles is folded into [0, π/2], the same way as
                            ' the pair angles, so a plane and its negative give the same value.
                            If .triplet_plans(.nb_triplet_plan - 1).ang_1 > Math.PI / 2 Then .triplet_plans(.nb_triplet_plan - 1).ang_1 = CSng(Math.PI - .triplet_plans(.nb_triplet_plan - 1).ang_1)
                            If .triplet_plans(.nb_triplet_plan - 1).ang_2 > Math.PI / 2 Then .triplet_plans(.nb_triplet_plan - 1).ang_2 = CSng(Math.PI - .triplet_plans(.nb_triplet_plan - 1).ang_2)
                            If .triplet_plans(.nb_triplet_plan - 1).ang_3 > Math.PI / 2 Then .triplet_plans(.nb_triplet_plan - 1).ang_3 = CSng(Math.PI - .triplet_plans(.nb_triplet_plan - 1).ang_3)
                            ' ind1 and ind2 follow pair j's planes. ind3 is the plans index of the
                            ' plane taken from pair k.
                            .triplet_plans(.nb_triplet_plan - 1).ind1 = pairplans(j).ind1
                            .triplet_plans(.nb_triplet_plan - 1).ind2 = pairplans(j).ind2
                            .triplet_plans(.nb_triplet_plan - 1).ind3 = pairplans(k).ind2
                        End If
                        ' Case 2: j's first plane is k's second plane. Plane 3 is k's first plane,
                        ' and ind3 comes from k's ind1.
                        If ((pairplans(j).h1 = pairplans(k).h2 And pairplans(j).k1 = pairplans(k).k2 And pairplans(j).l1 = pairplans(k).l2) AndAlso (Not (pairplans(j).h2 = pairplans(k).h1) Or Not (pairplans(j).k2 = pairplans(k).k1) Or Not (pairplans(j).l2 = pairplans(k).l1))) Then
                            .nb_triplet_plan = .nb_triplet_plan + 1
                            .triplet_plans(.nb_triplet_plan - 1).h1 = pairplans(j).h1
                            .triplet_plans(.nb_triplet_plan - 1).k1 = pairplans(j).k1
                            .triplet_plans(.nb_triplet_plan - 1).l1 = pairplans(j).l1
                            .triplet_plans(.nb_triplet_plan - 1).h2 = pairplans(j).h2
                            .triplet_plans(.nb_triplet_plan - 1).k2 = pairplans(j).k2
                            .triplet_plans(.nb_triplet_plan - 1).l2 = pairplans(j).l2
                            .triplet_plans(.nb_triplet_plan - 1).h3 = pairplans(k).h1
                            .triplet_plans(.nb_triplet_plan - 1).k3 = pairplans(k).k1
                            .triplet_plans(.nb_triplet_plan - 1).l3 = pairplans(k).l1
                            tH1 = .triplet_plans(.nb_triplet_plan - 1).h1
                            tk1 = .triplet_plans(.nb_triplet_plan - 1).k1
                            tl1 = .triplet_plans(.nb_triplet_plan - 1).l1
                            tH2 = .triplet_plans(.nb_triplet_plan - 1).h2
                            tk2 = .triplet_plans(.nb_triplet_plan - 1).k2
                            tl2 = .triplet_plans(.nb_triplet_plan - 1).l2
                            tH3 = .triplet_plans(.nb_triplet_plan - 1).h3
                            tk3 = .triplet_plans(.nb_triplet_plan - 1).k3
                            tl3 = .triplet_plans(.nb_triplet_plan - 1).l3
                            Ila = CSng(Math.Sqrt(tH1 * tH1 + tk1 * tk1 + tl1 * tl1))
                            Ilb = CSng(Math.Sqrt(tH2 * tH2 + tk2 * tk2 + tl2 * tl2))
                            Dim Ilc As Single = CSng(Math.Sqrt(tH3 * tH3 + tk3 * tk3 + tl3 * tl3))
                            ' Same angle rules as in case 1: each angle is opposite its plane, the
                            ' cosine is clamped, the result is rounded to 5 decimals and then
                            ' folded.
                            .triplet_plans(.nb_triplet_plan - 1).ang_1 = CSng(Math.Round(CDbl(Math.Acos(Math.Max(-0.999999, Math.Min(0.999999, CDbl((tH2 * tH3 + tk2 * tk3 + tl2 * tl3) / Ilb / Ilc))))), 5))
                            .triplet_plans(.nb_triplet_plan - 1).ang_2 = CSng(Math.Round(CDbl(Math.Acos(Math.Max(-0.999999, Math.Min(0.999999, CDbl((tH1 * tH3 + tk1 * tk3 + tl1 * tl3) / Ila / Ilc))))), 5))
                            .triplet_plans(.nb_triplet_plan - 1).ang_3 = CSng(Math.Round(CDbl(Math.Acos(Math.Max(-0.999999, Math.Min(0.999999, CDbl((tH1 * tH2 + tk1 * tk2 + tl1 * tl2) / Ila / Ilb))))), 5))
                            If .triplet_plans(.nb_triplet_plan - 1).ang_1 > Math.PI / 2 Then .triplet_plans(.nb_triplet_plan - 1).ang_1 = CSng(Math.PI - .triplet_plans(.nb_triplet_plan - 1).ang_1)
                            If .triplet_plans(.nb_triplet_plan - 1).ang_2 > Math.PI / 2 Then .triplet_plans(.nb_triplet_plan - 1).ang_2 = CSng(Math.PI - .triplet_plans(.nb_triplet_plan - 1).ang_2)
                            If .triplet_plans(.nb_triplet_plan - 1).ang_3 > Math.PI / 2 Then .triplet_plans(.nb_triplet_plan - 1).ang_3 = CSng(Math.PI - .triplet_plans(.nb_triplet_plan - 1).ang_3)
                            .triplet_plans(.nb_triplet_plan - 1).ind1 = pairplans(j).ind1
                            .triplet_plans(.nb_triplet_plan - 1).ind2 = pairplans(j).ind2
                            .triplet_plans(.nb_triplet_plan - 1).ind3 = pairplans(k).ind1

                        End If
                        ' Case 3: both pairs end with the same plane. Plane 3 is k's first plane,
                        ' and ind3 comes from k's ind1.
                        If ((pairplans(j).h2 = pairplans(k).h2 And pairplans(j).k2 = pairplans(k).k2 And pairplans(j).l2 = pairplans(k).l2) AndAlso (Not (pairplans(j).h1 = pairplans(k).h1) Or Not (pairplans(j).k1 = pairplans(k).k1) Or Not (pairplans(j).l1 = pairplans(k).l1))) Then
                            .nb_triplet_plan = .nb_triplet_plan + 1
                            .triplet_plans(.nb_triplet_plan - 1).h1 = pairplans(j).h1
                            .triplet_plans(.nb_triplet_plan - 1).k1 = pairplans(j).k1
                            .triplet_plans(.nb_triplet_plan - 1).l1 = pairplans(j).l1
                            .triplet_plans(.nb_triplet_plan - 1).h2 = pairplans(j).h2
                            .triplet_plans(.nb_triplet_plan - 1).k2 = pairplans(j).k2
                            .triplet_plans(.nb_triplet_plan - 1).l2 = pairplans(j).l2
                            .triplet_plans(.nb_triplet_plan - 1).h3 = pairplans(k).h1
                            .triplet_plans(.nb_triplet_plan - 1).k3 = pairplans(k).k1
                            .triplet_plans(.nb_triplet_plan - 1).l3 = pairplans(k).l1
                            tH1 = .triplet_plans(.nb_triplet_plan - 1).h1
                            tk1 = .triplet_plans(.nb_triplet_plan - 1).k1
                            tl1 = .triplet_plans(.nb_triplet_plan - 1).l1
                            tH2 = .triplet_plans(.nb_triplet_plan - 1).h2
                            tk2 = .triplet_plans(.nb_triplet_plan - 1).k2
                            tl2 = .triplet_plans(.nb_triplet_plan - 1).l2
                            tH3 = .triplet_plans(.nb_triplet_plan - 1).h3
                            tk3 = .triplet_plans(.nb_triplet_plan - 1).k3
                            tl3 = .triplet_plans(.nb_triplet_plan - 1).l3
                            Ila = CSng(Math.Sqrt(tH1 * tH1 + tk1 * tk1 + tl1 * tl1))
                            Ilb = CSng(Math.Sqrt(tH2 * tH2 + tk2 * tk2 + tl2 * tl2))
                            Dim Ilc As Single = CSng(Math.Sqrt(tH3 * tH3 + tk3 * tk3 + tl3 * tl3))
                            .triplet_plans(.nb_triplet_plan - 1).ang_1 = CSng(Math.Round(CDbl(Math.Acos(Math.Max(-0.999999, Math.Min(0.999999, CDbl((tH2 * tH3 + tk2 * tk3 + tl2 * tl3) / Ilb / Ilc))))), 5))
                            .triplet_plans(.nb_triplet_plan - 1).ang_2 = CSng(Math.Round(CDbl(Math.Acos(Math.Max(-0.999999, Math.Min(0.999999, CDbl((tH1 * tH3 + tk1 * tk3 + tl1 * tl3) / Ila / Ilc))))), 5))
                            .triplet_plans(.nb_triplet_plan - 1).ang_3 = CSng(Math.Round(CDbl(Math.Acos(Math.Max(-0.999999, Math.Min(0.999999, CDbl((tH1 * tH2 + tk1 * tk2 + tl1 * tl2) / Ila / Ilb))))), 5))
                            If .triplet_plans(.nb_triplet_plan - 1).ang_1 > Math.PI / 2 Then .triplet_plans(.nb_triplet_plan - 1).ang_1 = CSng(Math.PI - .triplet_plans(.nb_triplet_plan - 1).ang_1)
                            If .triplet_plans(.nb_triplet_plan - 1).ang_2 > Math.PI / 2 Then .triplet_plans(.nb_triplet_plan - 1).ang_2 = CSng(Math.PI - .triplet_plans(.nb_triplet_plan - 1).ang_2)
                            If .triplet_plans(.nb_triplet_plan - 1).ang_3 > Math.PI / 2 Then .triplet_plans(.nb_triplet_plan - 1).ang_3 = CSng(Math.PI - .triplet_plans(.nb_triplet_plan - 1).ang_3)
                            .triplet_plans(.nb_triplet_plan - 1).ind1 = pairplans(j).ind1
                            .triplet_plans(.nb_triplet_plan - 1).ind2 = pairplans(j).ind2
                            .triplet_plans(.nb_triplet_plan - 1).ind3 = pairplans(k).ind1
                        End If
                        ' Case 4: j's second plane is k's first plane. Plane 3 is k's second
                        ' plane, and ind3 comes from k's ind2.
                        If ((pairplans(j).h2 = pairplans(k).h1 And pairplans(j).k2 = pairplans(k).k1 And pairplans(j).l2 = pairplans(k).l1) AndAlso (Not (pairplans(j).h1 = pairplans(k).h2) Or Not (pairplans(j).k1 = pairplans(k).k2) Or Not (pairplans(j).l1 = pairplans(k).l2))) Then
                            .nb_triplet_plan = .nb_triplet_plan + 1
                            .triplet_plans(.nb_triplet_plan - 1).h1 = pairplans(j).h1
                            .triplet_plans(.nb_triplet_plan - 1).k1 = pairplans(j).k1
                            .triplet_plans(.nb_triplet_plan - 1).l1 = pairplans(j).l1
                            .triplet_plans(.nb_triplet_plan - 1).h2 = pairplans(j).h2
                            .triplet_plans(.nb_triplet_plan - 1).k2 = pairplans(j).k2
                            .triplet_plans(.nb_triplet_plan - 1).l2 = pairplans(j).l2
                            .triplet_plans(.nb_triplet_plan - 1).h3 = pairplans(k).h2
                            .triplet_plans(.nb_triplet_plan - 1).k3 = pairplans(k).k2
                            .triplet_plans(.nb_triplet_plan - 1).l3 = pairplans(k).l2
                            tH1 = .triplet_plans(.nb_triplet_plan - 1).h1
                            tk1 = .triplet_plans(.nb_triplet_plan - 1).k1
                            tl1 = .triplet_plans(.nb_triplet_plan - 1).l1
                            tH2 = .triplet_plans(.nb_triplet_plan - 1).h2
                            tk2 = .triplet_plans(.nb_triplet_plan - 1).k2
                            tl2 = .triplet_plans(.nb_triplet_plan - 1).l2
                            tH3 = .triplet_plans(.nb_triplet_plan - 1).h3
                            tk3 = .triplet_plans(.nb_triplet_plan - 1).k3
                            tl3 = .triplet_plans(.nb_triplet_plan - 1).l3
                            Ila = CSng(Math.Sqrt(tH1 * tH1 + tk1 * tk1 + tl1 * tl1))
                            Ilb = CSng(Math.Sqrt(tH2 * tH2 + tk2 * tk2 + tl2 * tl2))
                            Dim Ilc As Single = CSng(Math.Sqrt(tH3 * tH3 + tk3 * tk3 + tl3 * tl3))
                            .triplet_plans(.nb_triplet_plan - 1).ang_1 = CSng(Math.Round(CDbl(Math.Acos(Math.Max(-0.999999, Math.Min(0.999999, CDbl((tH2 * tH3 + tk2 * tk3 + tl2 * tl3) / Ilb / Ilc))))), 5))
                            .triplet_plans(.nb_triplet_plan - 1).ang_2 = CSng(Math.Round(CDbl(Math.Acos(Math.Max(-0.999999, Math.Min(0.999999, CDbl((tH1 * tH3 + tk1 * tk3 + tl1 * tl3) / Ila / Ilc))))), 5))
                            .triplet_plans(.nb_triplet_plan - 1).ang_3 = CSng(Math.Round(CDbl(Math.Acos(Math.Max(-0.999999, Math.Min(0.999999, CDbl((tH1 * tH2 + tk1 * tk2 + tl1 * tl2) / Ila / Ilb))))), 5))
                            If .triplet_plans(.nb_triplet_plan - 1).ang_1 > Math.PI / 2 Then .triplet_plans(.nb_triplet_plan - 1).ang_1 = CSng(Math.PI - .triplet_plans(.nb_triplet_plan - 1).ang_1)
                            If .triplet_plans(.nb_triplet_plan - 1).ang_2 > Math.PI / 2 Then .triplet_plans(.nb_triplet_plan - 1).ang_2 = CSng(Math.PI - .triplet_plans(.nb_triplet_plan - 1).ang_2)
                            If .triplet_plans(.nb_triplet_plan - 1).ang_3 > Math.PI / 2 Then .triplet_plans(.nb_triplet_plan - 1).ang_3 = CSng(Math.PI - .triplet_plans(.nb_triplet_plan - 1).ang_3)
                            .triplet_plans(.nb_triplet_plan - 1).ind1 = pairplans(j).ind1
                            .triplet_plans(.nb_triplet_plan - 1).ind2 = pairplans(j).ind2
                            .triplet_plans(.nb_triplet_plan - 1).ind3 = pairplans(k).ind2
                        End If
                    Next k
                Next j

                ' Three compare-swaps sort each triplet's angles in ascending order. The planes
                ' and indices move together with their angles, so ang_n stays the angle opposite
                ' plane n: after planes 1 and 2 are swapped, the angle opposite the new plane 1 is
                ' the old ang_2. For example, (1.2, 0.5, 0.9) becomes (0.5, 1.2, 0.9), then (0.5,
                ' 0.9, 1.2).
                For j = 0 To .nb_triplet_plan - 1
                    If .triplet_plans(j).ang_1 > .triplet_plans(j).ang_2 Then
                        El = .triplet_plans(j).ang_1
                        .triplet_plans(j).ang_1 = .triplet_plans(j).ang_2
                        .triplet_plans(j).ang_2 = El
                        El = .triplet_plans(j).h1
                        .triplet_plans(j).h1 = .triplet_plans(j).h2
                        .triplet_plans(j).h2 = El
                        El = .triplet_plans(j).k1
                        .triplet_plans(j).k1 = .triplet_plans(j).k2
                        .triplet_plans(j).k2 = El
                        El = .triplet_plans(j).l1
                        .triplet_plans(j).l1 = .triplet_plans(j).l2
                        .triplet_plans(j).l2 = El
                        El = .triplet_plans(j).ind1
                        .triplet_plans(j).ind1 = .triplet_plans(j).ind2
                        ' The index went through the Single scratch El, so CInt turns it back into
                        ' an integer. Small plans indices are exact in Single.
                        .triplet_plans(j).ind2 = CInt(El)
                    End If
                    If .triplet_plans(j).ang_2 > .triplet_plans(j).ang_3 Then
                        El = .triplet_plans(j).ang_2
                        .triplet_plans(j).ang_2 = .triplet_plans(j).ang_3
                        .triplet_plans(j).ang_3 = El
                        El = .triplet_plans(j).h2
                        .triplet_plans(j).h2 = .triplet_plans(j).h3
                        .triplet_plans(j).h3 = El
                        El = .triplet_plans(j).k2
                        .triplet_plans(j).k2 = .triplet_plans(j).k3
                        .triplet_plans(j).k3 = El
                        El = .triplet_plans(j).l2
                        .triplet_plans(j).l2 = .triplet_plans(j).l3
                        .triplet_plans(j).l3 = El
                        El = .triplet_plans(j).ind2
                        .triplet_plans(j).ind2 = .triplet_plans(j).ind3
                        .triplet_plans(j).ind3 = CInt(El)
                    End If
                    ' This repeat is needed because the previous swap can move a smaller value
                    ' into slot 2. In the example above, the third check finds 0.5 ≤ 0.9 and
                    ' leaves the triplet as it is.
                    If .triplet_plans(j).ang_1 > .triplet_plans(j).ang_2 Then
                        El = .triplet_plans(j).ang_1
                        .triplet_plans(j).ang_1 = .triplet_plans(j).ang_2
                        .triplet_plans(j).ang_2 = El
                        El = .triplet_plans(j).h1
                        .triplet_plans(j).h1 = .triplet_plans(j).h2
                        .triplet_plans(j).h2 = El
                        El = .triplet_plans(j).k1
                        .triplet_plans(j).k1 = .triplet_plans(j).k2
                        .triplet_plans(j).k2 = El
                        El = .triplet_plans(j).l1
                        .triplet_plans(j).l1 = .triplet_plans(j).l2
                        .triplet_plans(j).l2 = El
                        El = .triplet_plans(j).ind1
                        .triplet_plans(j).ind1 = .triplet_plans(j).ind2
                        .triplet_plans(j).ind2 = CInt(El)
                    End If
                Next j

                ' A bubble sort orders the triplets by ang_1 only. Because the comparison is
                ' strict, triplets with equal ang_1 keep their relative order. All fifteen fields
                ' are swapped together so each triplet stays intact.
                For j = 0 To .nb_triplet_plan - 1
                    For k = 0 To .nb_triplet_plan - 2 - j
                        If .triplet_plans(k).ang_1 > .triplet_plans(k + 1).ang_1 Then
                            El = .triplet_plans(k).ang_1
                            .triplet_plans(k).ang_1 = .triplet_plans(k + 1).ang_1
                            .triplet_plans(k + 1).ang_1 = El

                            El = .triplet_plans(k).ang_2
                            .triplet_plans(k).ang_2 = .triplet_plans(k + 1).ang_2
                            .triplet_plans(k + 1).ang_2 = El

                            El = .triplet_plans(k).ang_3
                            .triplet_plans(k).ang_3 = .triplet_plans(k + 1).ang_3
                            .triplet_plans(k + 1).ang_3 = El

                            El = .triplet_plans(k).h1
                            .triplet_plans(k).h1 = .triplet_plans(k + 1).h1
                            .triplet_plans(k + 1).h1 = El

                            El = .triplet_plans(k).k1
                            .triplet_plans(k).k1 = .triplet_plans(k + 1).k1
                            .triplet_plans(k + 1).k1 = El

                            El = .triplet_plans(k).l1
                            .triplet_plans(k).l1 = .triplet_plans(k + 1).l1
                            .triplet_plans(k + 1).l1 = El

                            El = .triplet_plans(k).h2
                            .triplet_plans(k).h2 = .triplet_plans(k + 1).h2
                            .triplet_plans(k + 1).h2 = El

                            El = .triplet_plans(k).k2
                            .triplet_plans(k).k2 = .triplet_plans(k + 1).k2
                            .triplet_plans(k + 1).k2 = El

                            El = .triplet_plans(k).l2
                            .triplet_plans(k).l2 = .triplet_plans(k + 1).l2
                            .triplet_plans(k + 1).l2 = El

                            El = .triplet_plans(k).h3
                            .triplet_plans(k).h3 = .triplet_plans(k + 1).h3
                            .triplet_plans(k + 1).h3 = El

                            El = .triplet_plans(k).k3
                            .triplet_plans(k).k3 = .triplet_plans(k + 1).k3
                            .triplet_plans(k + 1).k3 = El

                            El = .triplet_plans(k).l3
                            .triplet_plans(k).l3 = .triplet_plans(k + 1).l3
                            .triplet_plans(k + 1).l3 = El

                            El = .triplet_plans(k).ind1
                            .triplet_plans(k).ind1 = .triplet_plans(k + 1).ind1
                            .triplet_plans(k + 1).ind1 = CInt(El)

                            El = .triplet_plans(k).ind2
                            .triplet_plans(k).ind2 = .triplet_plans(k + 1).ind2
                            .triplet_plans(k + 1).ind2 = CInt(El)

                            El = .triplet_plans(k).ind3
                            .triplet_plans(k).ind3 = .triplet_plans(k + 1).ind3
                            .triplet_plans(k + 1).ind3 = CInt(El)
                        End If
                    Next k
                Next j

                ' already(k) = 1 marks a triplet whose nine indices match an earlier one in the
                ' same order. The per-triplet ordering puts the same three planes in the same
                ' order whenever their three angles differ, so a triplet found from both (j,k) and
                ' (k,j), or through different cases, is caught here. The 5-decimal rounding makes
                ' equal angles compare exactly. With tied angles, the planes can end up in a
                ' different order, and both copies then survive.
                Dim already(.nb_triplet_plan - 1) As Integer
                For j = 0 To .nb_triplet_plan - 1
                    ' A triplet that is already marked is skipped as a reference. Its duplicates
                    ' match the first copy, which has already marked them.
                    If already(j) = 0 Then
                        ' The scan covers all later entries, not just neighbours, because triplets
                        ' sorted only by ang_1 can have their duplicates further away.
                        For k = j + 1 To .nb_triplet_plan - 1
                            If .triplet_plans(j).h1 = .triplet_plans(k).h1 And .triplet_plans(j).k1 = .triplet_plans(k).k1 _
                            And .triplet_plans(j).l1 = .triplet_plans(k).l1 And .triplet_plans(j).h2 = .triplet_plans(k).h2 And .triplet_plans(j).k2 = .triplet_plans(k).k2 _
                            And .triplet_plans(j).l2 = .triplet_plans(k).l2 And .triplet_plans(j).h3 = .triplet_plans(k).h3 And .triplet_plans(j).k3 = .triplet_plans(k).k3 And .triplet_plans(j).l3 = .triplet_plans(k).l3 Then
                                already(k) = 1
                            End If
                        Next k
                    End If
                Next j

                ' Compacts the unmarked triplets to the front in place. This is safe because n
                ' never passes j.
                n = -1
                For j = 0 To .nb_triplet_plan - 1
                    If already(j) = 0 Then
                        n = n + 1
                        .triplet_plans(n).ang_1 = .triplet_plans(j).ang_1
                        .triplet_plans(n).ang_2 = .triplet_plans(j).ang_2
                        .triplet_plans(n).ang_3 = .triplet_plans(j).ang_3

                        .triplet_plans(n).h1 = .triplet_plans(j).h1
                        .triplet_plans(n).k1 = .triplet_plans(j).k1
                        .triplet_plans(n).l1 = .triplet_plans(j).l1
                        .triplet_plans(n).h2 = .triplet_plans(j).h2
                        .triplet_plans(n).k2 = .triplet_plans(j).k2
                        .triplet_plans(n).l2 = .triplet_plans(j).l2
                        .triplet_plans(n).h3 = .triplet_plans(j).h3
                        .triplet_plans(n).k3 = .triplet_plans(j).k3
                        .triplet_plans(n).l3 = .triplet_plans(j).l3

                        .triplet_plans(n).ind1 = .triplet_plans(j).ind1
                        .triplet_plans(n).ind2 = .triplet_plans(j).ind2
                        .triplet_plans(n).ind3 = .triplet_plans(j).ind3
                    End If
                Next j

                m = .nb_triplet_plan
                ' The phase keeps only the distinct triplets. With none, the count is 0 and the
                ' array is empty.
                .nb_triplet_plan = n + 1
                ReDim Preserve .triplet_plans(.nb_triplet_plan - 1)
            End With
        Next i
    End Sub


End Module
