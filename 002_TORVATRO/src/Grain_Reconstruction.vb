Public Class Grain_Reconstruction
    Dim tthetaOR(,) As Single
    Dim AxeDeso1OR(,) As Single
    Dim AxeDeso2OR(,) As Single
    Dim AxeDeso3OR(,) As Single
    Dim flagrien As Boolean
    ''' <summary>
    ''' Per-relation share of boundaries between the relation's two phases that carry that relation.
    ''' find_OR_for_GR sizes it to Gr_nbOR, first uses it as a raw count of tagged boundary records,
    ''' then divides it in place by the phase-pair adjacency count.
    ''' </summary>
    Dim volfraccsl() As Single
    ''' <summary>
    ''' Per-relation count of tagged boundary records divided by the number of boundaries above the
    ''' minimum boundary angle. It is computed from volfraccsl before that array is divided, so both
    ''' fractions share the same raw count.
    ''' </summary>
    Dim volfraccsl_totalbound() As Single

    ''' <summary>
    ''' Variant matrices appended by find_OR_for_GR2, one per operator of the first phase, in
    ''' operator order; GetParentOrientation reads them by 1-based id. The shown code only appends
    ''' to the list, so every call of find_OR_for_GR2 adds another full set after any earlier ones
    ''' and ids keep pointing at the first set.
    ''' </summary>
    Public les_mat_parents As New List(Of Single(,))()

    ''' <summary>
    ''' Runs the graph-based reconstruction: builds matOR and both symmetry tables, measures
    ''' neighbour misorientations, lists theoretical variant misorientations, links grain pairs
    ''' whose angles agree within 3 degrees, takes connected components as parent groups and
    ''' reconstructs one parent orientation per group. Apart from les_mat_parents, the results live
    ''' in local variables; lo_EBSD orientations are read but not rewritten here.
    ''' </summary>
    Sub find_OR_for_GR2()

        ' === Paramètres d'entrée ===
        ' lo_EBSD : objet contenant NbpixX, NbpixY, Phase(x,y), Phi1, Phi0, Phi2, LesMatSyms (liste de DataTable)
        ' Gr_nbOR, Gr_csl_pha1, Gr_csl_pha2, GR_csl_h1, GR_csl_k1, GR_csl_l1, Gr_csl_h2, Gr_csl_k2, Gr_csl_l2, GR_csl_u1, GR_csl_v1, GR_csl_w1, Gr_csl_u2, Gr_csl_v2, Gr_csl_w2, Gr_csl_plane_tol

        Dim VPS2D1GT, VPS2D2GT, VPS2D1R, VPS2D2R As Declaration_indexation.VecteurIndexation
        Dim VPE3D1GT, VPE3D2GT, VPE3D1R, VPE3D2R As vecteur
        Dim Nbsymgr1 As Integer
        Dim Nbsymgr2 As Integer
        ' symgr1_k(i) holds element k of operator i of the first phase, with k = 3·row + column,
        ' which is how BuildSymListFromArrays reassembles it. The arrays have 49 slots (0 to 48),
        ' so a symmetry table with more than 49 rows would index past their end.
        Dim symgr1_0(48) As Double
        Dim symgr1_1(48) As Double
        Dim symgr1_2(48) As Double
        Dim symgr1_3(48) As Double
        Dim symgr1_4(48) As Double
        Dim symgr1_5(48) As Double
        Dim symgr1_6(48) As Double
        Dim symgr1_7(48) As Double
        Dim symgr1_8(48) As Double
        Dim symgr2_0(48) As Double
        Dim symgr2_1(48) As Double
        Dim symgr2_2(48) As Double
        Dim symgr2_3(48) As Double
        Dim symgr2_4(48) As Double
        Dim symgr2_5(48) As Double
        Dim symgr2_6(48) As Double
        Dim symgr2_7(48) As Double
        Dim symgr2_8(48) As Double
        ' Rotation from the second phase's frame into the first phase's frame; it stays all zeros
        ' when Gr_nbOR is 0, and so do the operator counts.
        Dim matOR(2, 2) As Single

        ' Each pass overwrites matOR, Nbsymgr1, Nbsymgr2 and the symgr tables, so every step after
        ' this loop uses the values of the relation at index Gr_nbOR - 1.
        For l As Integer = 0 To Gr_nbOR - 1
            ' Phase numbers are 1-based: phase p reads les_phases(p - 1) and LesMatSyms(p - 1), so
            ' a phase number of 0 in the relation tables would fail on the lookups below.
            Dim phase1 As Single = Gr_csl_pha1(l)
            Dim phase2 As Single = Gr_csl_pha2(l)

            ' GT vectors take the plane indices (h, k, l) of the relation and R vectors its
            ' direction indices (u, v, w), one plane and one direction per phase.
            VPS2D1GT.x = GR_csl_h1(l)
            VPS2D1GT.y = GR_csl_k1(l)
            VPS2D1GT.z = GR_csl_l1(l)
            VPS2D2GT.x = Gr_csl_h2(l)
            VPS2D2GT.y = Gr_csl_k2(l)
            VPS2D2GT.z = Gr_csl_l2(l)

            VPS2D1R.x = GR_csl_u1(l)
            VPS2D1R.y = GR_csl_v1(l)
            VPS2D1R.z = GR_csl_w1(l)
            VPS2D2R.x = Gr_csl_u2(l)
            VPS2D2R.y = Gr_csl_v2(l)
            VPS2D2R.z = Gr_csl_w2(l)

            ' For a hexagonal phase the plane and the direction are converted separately with that
            ' phase's c/a ratio, once flagged as a plane and once as a direction, with the axis
            ' setting given by the RB_y_in_a option; phases of any other crystal system keep their
            ' indices unchanged.
            If lo_EBSD.les_phases(phase1 - 1).SystemCrist = "Hexagonal" Then
                VPS2D1GT = Public_Functions.miller_bravais_to_miller(VPS2D1GT.x, VPS2D1GT.y, VPS2D1GT.z,
                                                                         lo_EBSD.les_phases(phase1 - 1).latt_c / lo_EBSD.les_phases(phase1 - 1).latt_a, "plan",
                                                                         EBSD_Interface.RB_y_in_a.Checked)
                VPS2D1R = Public_Functions.miller_bravais_to_miller(VPS2D1R.x, VPS2D1R.y, VPS2D1R.z,
                                                                         lo_EBSD.les_phases(phase1 - 1).latt_c / lo_EBSD.les_phases(phase1 - 1).latt_a, "direction",
                                                                         EBSD_Interface.RB_y_in_a.Checked)
            End If

            If lo_EBSD.les_phases(phase2 - 1).SystemCrist = "Hexagonal" Then
                VPS2D2GT = Public_Functions.miller_bravais_to_miller(VPS2D2GT.x, VPS2D2GT.y, VPS2D2GT.z,
                                                                         lo_EBSD.les_phases(phase2 - 1).latt_c / lo_EBSD.les_phases(phase2 - 1).latt_a, "plan",
                                                                         EBSD_Interface.RB_y_in_a.Checked)
                VPS2D2R = Public_Functions.miller_bravais_to_miller(VPS2D2R.x, VPS2D2R.y, VPS2D2R.z,
                                                                         lo_EBSD.les_phases(phase2 - 1).latt_c / lo_EBSD.les_phases(phase2 - 1).latt_a, "direction",
                                                                         EBSD_Interface.RB_y_in_a.Checked)
            End If

            'Normalise les vecteurs normaux aux plans
            VPS2D1GT = Public_Functions.Normalise_Vect(VPS2D1GT)
            VPS2D2GT = Public_Functions.Normalise_Vect(VPS2D2GT)

            'Normalise les vecteurs directions
            VPS2D1R = Public_Functions.Normalise_Vect(VPS2D1R)
            ' Unit vectors are needed for the columns of mata and matb below to form rotations;
            ' the cross product of a unit normal and a perpendicular unit direction is then also
            ' of unit length.
            VPS2D2R = Public_Functions.Normalise_Vect(VPS2D2R)

            ' Préparation de VPE3D1, VPE3D2
            VPE3D1GT.X = VPS2D1GT.x
            VPE3D1GT.Y = VPS2D1GT.y
            VPE3D1GT.Z = VPS2D1GT.z
            VPE3D2GT.X = VPS2D2GT.x
            VPE3D2GT.Y = VPS2D2GT.y
            VPE3D2GT.Z = VPS2D2GT.z
            VPE3D1R.X = VPS2D1R.x
            VPE3D1R.Y = VPS2D1R.y
            VPE3D1R.Z = VPS2D1R.z
            VPE3D2R.X = VPS2D2R.x
            VPE3D2R.Y = VPS2D2R.y
            VPE3D2R.Z = VPS2D2R.z

            ' colonnes : normale au plan, direction, produit vectoriel (phase 1)
            Dim mata As Single(,) = {{VPS2D1GT.x, VPS2D1R.x, VPS2D1GT.y * VPS2D1R.z - VPS2D1GT.z * VPS2D1R.y},
                                     {VPS2D1GT.y, VPS2D1R.y, VPS2D1GT.z * VPS2D1R.x - VPS2D1GT.x * VPS2D1R.z},
                                     {VPS2D1GT.z, VPS2D1R.z, VPS2D1GT.x * VPS2D1R.y - VPS2D1GT.y * VPS2D1R.x}}

            ' colonnes : normale au plan, direction, produit vectoriel (phase 2)
            Dim matb(2, 2) As Single
            ' With unit, mutually perpendicular normal and direction, mata and matb are rotations
            ' whose columns are the normal, the direction and their cross product; here column 2
            ' holds the components of VPS2D2GT × VPS2D2R, written out element by element.
            matb(0, 0) = VPS2D2GT.x
            matb(0, 1) = VPS2D2R.x
            matb(0, 2) = VPS2D2GT.y * VPS2D2R.z - VPS2D2GT.z * VPS2D2R.y
            matb(1, 0) = VPS2D2GT.y
            matb(1, 1) = VPS2D2R.y
            matb(1, 2) = VPS2D2GT.z * VPS2D2R.x - VPS2D2GT.x * VPS2D2R.z
            matb(2, 0) = VPS2D2GT.z
            matb(2, 1) = VPS2D2R.z
            matb(2, 2) = VPS2D2GT.x * VPS2D2R.y - VPS2D2GT.y * VPS2D2R.x

            ' --- matOR = mata * (matb^T) ---
            matb = Public_Functions.Mat_transpose(matb)
            ' Because matbᵀ maps the second phase's normal to (1,0,0) and its direction to
            ' (0,1,0), matOR sends them onto the first phase's normal and direction. Example: n1 =
            ' n2 = (0,0,1), d1 = (1,0,0), d2 = (0,1,0) give a quarter turn about z that maps
            ' (0,1,0) to (1,0,0).
            matOR = Public_Functions.matmul(mata, matb, 2)

            'boucle sur les matsym
            Nbsymgr1 = lo_EBSD.LesMatSyms(phase1 - 1).Rows.Count
            ' Each DataTable row holds one operator's nine entries in columns 0 to 8, read as
            ' Double; after this loop only the first Nbsymgr1 slots of each symgr1 array hold
            ' meaningful values.
            For isym = 0 To Nbsymgr1 - 1
                symgr1_0(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(0))
                symgr1_1(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(1))
                symgr1_2(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(2))
                symgr1_3(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(3))
                symgr1_4(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(4))
                symgr1_5(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(5))
                symgr1_6(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(6))
                symgr1_7(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(7))
                symgr1_8(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(8))
            Next isym
            Nbsymgr2 = lo_EBSD.LesMatSyms(phase2 - 1).Rows.Count
            For isym = 0 To Nbsymgr2 - 1
                symgr2_0(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(0))
                symgr2_1(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(1))
                symgr2_2(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(2))
                symgr2_3(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(3))
                symgr2_4(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(4))
                symgr2_5(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(5))
                symgr2_6(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(6))
                symgr2_7(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(7))
                symgr2_8(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(8))
            Next isym
        Next l

        ' Étape 1 : désorientations expérimentales entre grains voisins
        Dim les_deso_variants_exp As New List(Of (Single, Integer, Integer)) ' (déso, grain1, grain2)
        Dim vect(8), vect1(8) As Single

        ' Grain ids run from 1 to nbgrain and index GrEul directly, while grain_neighbors is
        ' indexed by id - 1 and lists neighbour ids. A pair is therefore recorded once from each
        ' side when both neighbour lists name each other, and a neighbour listed twice is recorded
        ' twice.
        For ining1 As Integer = 1 To nbgrain
            vect = Public_Functions.EULERtrans1D(GrEul(ining1).fi1, GrEul(ining1).fi, GrEul(ining1).fi2)
            'on ne cherche pas sur tous les pixels mais uniquement sur les grains voisins
            For inei As Integer = 0 To grain_neighbors(ining1 - 1).Count - 1
                Dim ining2 As Integer = grain_neighbors(ining1 - 1)(inei)
                vect1 = Public_Functions.EULERtrans1D(GrEul(ining2).fi1, GrEul(ining2).fi, GrEul(ining2).fi2)
                Dim bbb As Boolean = False
                ' The misorientation is reduced with the second phase's operators only.
                ' DesoFromMatandAXes2 returns radians in .deso, converted here to degrees and
                ' rounded to two decimals, e.g. 0.7854 rad becomes 45.00.
                Dim deso As Double = Public_Functions.DesoFromMatandAXes2(vect, vect1, symgr2_0, symgr2_1, symgr2_2, symgr2_3, symgr2_4, symgr2_5, symgr2_6, symgr2_7, symgr2_8, Nbsymgr2, bbb).deso * 180 / Math.PI
                les_deso_variants_exp.Add((CSng(Math.Round(deso, 2)), ining1, ining2))
            Next
        Next

        ' Étape 2 : orientations théoriques des parents (une par symétrie de la phase 1)
        Dim mat_parent(2, 2) As Single
        Dim les_parents_theo As New List(Of (Single(,), Integer))
        ' One theoretical variant per operator of the first phase: matOR times the operator,
        ' passed through OrthoNormalize so each stored variant is a proper rotation despite Single
        ' round-off. Item2 keeps the operator index, which equals the list position.
        For ivar1 As Integer = 0 To Nbsymgr1 - 1
            Dim sgl0(2, 2) As Single
            sgl0(0, 0) = CSng(symgr1_0(ivar1))
            sgl0(0, 1) = CSng(symgr1_1(ivar1))
            sgl0(0, 2) = CSng(symgr1_2(ivar1))
            sgl0(1, 0) = CSng(symgr1_3(ivar1))
            sgl0(1, 1) = CSng(symgr1_4(ivar1))
            sgl0(1, 2) = CSng(symgr1_5(ivar1))
            sgl0(2, 0) = CSng(symgr1_6(ivar1))
            sgl0(2, 1) = CSng(symgr1_7(ivar1))
            sgl0(2, 2) = CSng(symgr1_8(ivar1))
            mat_parent = Public_Functions.matmul(matOR, sgl0, 2)
            mat_parent = OrthoNormalize(mat_parent)
            les_parents_theo.Add((mat_parent, ivar1))
            ' The same array instance goes into the local list and into les_mat_parents, so
            ' changing it through one would show in the other.
            les_mat_parents.Add(mat_parent)
        Next

        ' Étape 3 : désorientations théoriques entre paires de variants
        Dim liste_deso_variant_theo As New List(Of (Single, Integer, Integer, Integer)) 'deso, ivar1, ivar2, ivarmincomm
        Dim SGLGAMMA As New List(Of Single(,))
        For isym2 As Integer = 0 To Nbsymgr2 - 1
            Dim sgl1(2, 2) As Single
            sgl1(0, 0) = CSng(symgr2_0(isym2))
            sgl1(0, 1) = CSng(symgr2_1(isym2))
            sgl1(0, 2) = CSng(symgr2_2(isym2))
            sgl1(1, 0) = CSng(symgr2_3(isym2))
            sgl1(1, 1) = CSng(symgr2_4(isym2))
            sgl1(1, 2) = CSng(symgr2_5(isym2))
            sgl1(2, 0) = CSng(symgr2_6(isym2))
            sgl1(2, 1) = CSng(symgr2_7(isym2))
            sgl1(2, 2) = CSng(symgr2_8(isym2))
            SGLGAMMA.Add(sgl1)
        Next

        ' Every unordered pair of variants (ivar1 < ivar2) is scored once; with 24 operators that
        ' is 24·23/2 = 276 entries, and fewer than two operators give none.
        For ivar1 As Integer = 0 To les_parents_theo.Count - 2
            For ivar2 As Integer = ivar1 + 1 To les_parents_theo.Count - 1
                Dim iminimum As Integer = -1
                Dim vecteur1theo() As Single = Public_Functions.mat2D_to_mat1D(les_parents_theo(ivar1).Item1)
                Dim vecteur2theo() As Single = Public_Functions.mat2D_to_mat1D(les_parents_theo(ivar2).Item1)
                Dim trace As Double = 4000
                Dim cosmax As Double = 0.999999999999999
                Dim vc(8) As Double
                ' tracemax starts at -4, below the smallest trace a rotation can have (-1), so the
                ' first operator always replaces it. With no second-phase operators it stays -4,
                ' cosdeso becomes -2.5, is clamped to -1, and the pair gets 180 degrees with
                ' iminimum still -1.
                Dim tracemax As Double = -4
                For isym As Integer = 0 To Nbsymgr2 - 1
                    ' Reading each operator row by row, vc(3a + b) = Σk S(k, a)·v1(3k + b), i.e.
                    ' the operator's transpose times the first variant when the flat variant is
                    ' also row by row. The next sum pairs vc element by element with the second
                    ' variant, giving the trace of the rotation between the two variants under
                    ' that operator.
                    vc(0) = symgr2_0(isym) * vecteur1theo(0) + symgr2_3(isym) * vecteur1theo(3) + symgr2_6(isym) * vecteur1theo(6)
                    vc(1) = symgr2_0(isym) * vecteur1theo(1) + symgr2_3(isym) * vecteur1theo(4) + symgr2_6(isym) * vecteur1theo(7)
                    vc(2) = symgr2_0(isym) * vecteur1theo(2) + symgr2_3(isym) * vecteur1theo(5) + symgr2_6(isym) * vecteur1theo(8)
                    vc(3) = symgr2_1(isym) * vecteur1theo(0) + symgr2_4(isym) * vecteur1theo(3) + symgr2_7(isym) * vecteur1theo(6)
                    vc(4) = symgr2_1(isym) * vecteur1theo(1) + symgr2_4(isym) * vecteur1theo(4) + symgr2_7(isym) * vecteur1theo(7)
                    vc(5) = symgr2_1(isym) * vecteur1theo(2) + symgr2_4(isym) * vecteur1theo(5) + symgr2_7(isym) * vecteur1theo(8)
                    vc(6) = symgr2_2(isym) * vecteur1theo(0) + symgr2_5(isym) * vecteur1theo(3) + symgr2_8(isym) * vecteur1theo(6)
                    vc(7) = symgr2_2(isym) * vecteur1theo(1) + symgr2_5(isym) * vecteur1theo(4) + symgr2_8(isym) * vecteur1theo(7)
                    vc(8) = symgr2_2(isym) * vecteur1theo(2) + symgr2_5(isym) * vecteur1theo(5) + symgr2_8(isym) * vecteur1theo(8)
                    trace = vc(0) * vecteur2theo(0) + vc(1) * vecteur2theo(1) + vc(2) * vecteur2theo(2) + vc(3) * vecteur2theo(3) + vc(4) * vecteur2theo(4) + vc(5) * vecteur2theo(5) + vc(6) * vecteur2theo(6) + vc(7) * vecteur2theo(7) + vc(8) * vecteur2theo(8)
                    ' A larger trace means a smaller rotation angle, since trace = 1 + 2·cos θ for
                    ' a rotation by θ; iminimum records the operator giving the largest trace, and
                    ' the first one wins on equal traces.
                    If trace > tracemax Then
                        tracemax = trace
                        iminimum = isym
                    End If
                Next
                ' Example: tracemax 2 gives cos 0.5 and 60 degrees. A round-off overshoot such as
                ' 3.0000001 gives a cosine just above 1, which the next line snaps to exactly 1,
                ' so Acos returns 0 rather than NaN.
                Dim cosdeso As Double = (tracemax - 1) / 2
                If Math.Abs(cosdeso) > cosmax Then cosdeso /= Math.Abs(cosdeso)
                Dim deso_theo As Double = Math.Abs(Math.Acos(cosdeso)) * 180 / Math.PI
                liste_deso_variant_theo.Add((CSng(Math.Round(deso_theo, 2)), ivar1, ivar2, iminimum))
            Next
        Next

        ' Parents fiables par vote des voisins
        Dim voisins As List(Of List(Of Integer)) = grain_neighbors.Select(Function(arr) arr.ToList()).ToList()
        ' omega2 is in degrees, the same unit as both misorientation lists, and is the voting
        ' window for IdentifyReliableParents.
        Dim omega2 As Double = 3
        ' Votes use the 3-degree window, require at least 2 votes and a lead of at least 1 over
        ' the runner-up. GetParentOrientation is passed as a delegate bound to this instance, so
        ' it would see the les_mat_parents filled just above.
        Dim fiabilite = IdentifyReliableParents(nbgrain, voisins, les_deso_variants_exp, liste_deso_variant_theo, AddressOf GetParentOrientation, omega2, 2, 1)

        ' Étape 4 : correspondances entre variants expérimentaux et théoriques
        Dim deso_tol_variant As Single = 3
        ' Fields: measured angle, grain 1, grain 2, theoretical angle, ivar1, ivar2, best common
        ' operator index and absolute gap in degrees.
        Dim correspondances As New List(Of (Single, Integer, Integer, Single, Integer, Integer, Integer, Single))
        ' Every theoretical pair within 3 degrees yields its own entry, so one grain pair can
        ' appear many times; a grain pair with no match gets a single entry with -1 fields and a
        ' NaN gap. Example: measured 60.12 against theoretical 59.00 gives a gap of 1.12 and is
        ' kept, against 10.50 it is not.
        For Each dexp In les_deso_variants_exp
            Dim trouve As Boolean = False
            For Each dtheo In liste_deso_variant_theo
                Dim ecart As Single = Math.Abs(dexp.Item1 - dtheo.Item1)
                If ecart <= deso_tol_variant Or dtheo.Item2 = dtheo.Item3 Then
                    correspondances.Add((dexp.Item1, dexp.Item2, dexp.Item3, dtheo.Item1, dtheo.Item2, dtheo.Item3, dtheo.Item4, ecart))
                    trouve = True
                End If
            Next
            If Not trouve Then
                correspondances.Add((dexp.Item1, dexp.Item2, dexp.Item3, -1.0F, -1, -1, -1, Single.NaN))
            End If
        Next

        ' variants retenus pour chaque grain
        Dim variants_par_grain As New Dictionary(Of Integer, List(Of (Integer, Integer, Single, Single)))
        ' Item4 is -1 only for the no-match entries, since a misorientation angle is never
        ' negative, so this test keeps matched pairs. Grain 1 is credited with ivar1 and grain 2
        ' with ivar2, both with the shared operator index, the theoretical angle and the gap.
        For Each corr In correspondances
            If corr.Item4 >= 0 Then
                Dim g1 As Integer = corr.Item2
                Dim g2 As Integer = corr.Item3
                If Not variants_par_grain.ContainsKey(g1) Then
                    variants_par_grain(g1) = New List(Of (Integer, Integer, Single, Single))()
                End If
                variants_par_grain(g1).Add((corr.Item5, corr.Item7, corr.Item4, corr.Item8))
                If Not variants_par_grain.ContainsKey(g2) Then
                    variants_par_grain(g2) = New List(Of (Integer, Integer, Single, Single))()
                End If
                variants_par_grain(g2).Add((corr.Item6, corr.Item7, corr.Item4, corr.Item8))
            End If
        Next

        ' graphe des grains enfants reliés
        Dim graphe As New Dictionary(Of Integer, HashSet(Of Integer))()
        ' Creates an empty neighbour set the first time a grain id is seen, so later lookups of
        ' graphe(id) during the search do not throw.
        Dim ajouteNoeud As Action(Of Integer) =
            Sub(idNoeud As Integer)
                If Not graphe.ContainsKey(idNoeud) Then
                    graphe(idNoeud) = New HashSet(Of Integer)()
                End If
            End Sub
        ' Undirected edge: each endpoint gets the other in its set. Self-pairs are ignored, and
        ' the HashSet drops repeated edges, which occur because a grain pair can match many
        ' theoretical entries.
        Dim ajouteArete As Action(Of Integer, Integer) =
            Sub(idA As Integer, idB As Integer)
                If idA <> idB Then
                    ajouteNoeud(idA)
                    ajouteNoeud(idB)
                    graphe(idA).Add(idB)
                    graphe(idB).Add(idA)
                End If
            End Sub

        ' Every matched grain pair becomes an edge, whatever variants produced the match.
        For Each corrA In correspondances
            If corrA.Item4 >= 0 Then
                ajouteArete(corrA.Item2, corrA.Item3)
            End If
        Next

        ' grains partageant le même variant commun
        Dim grains_par_variant As New Dictionary(Of Integer, HashSet(Of Integer))()
        ' Inverts variants_par_grain into operator index → set of grains that recorded it; the -1
        ' index produced by an empty operator list is left out.
        For Each kvGrain In variants_par_grain
            Dim idGrain As Integer = kvGrain.Key
            For Each vg In kvGrain.Value
                Dim ivarmin As Integer = vg.Item2
                If ivarmin >= 0 Then
                    If Not grains_par_variant.ContainsKey(ivarmin) Then
                        grains_par_variant(ivarmin) = New HashSet(Of Integer)()
                    End If
                    grains_par_variant(ivarmin).Add(idGrain)
                End If
            Next
        Next

        ' Grains that recorded the same operator index are linked only when they are neighbours,
        ' since the operator index alone does not identify a parent.
        For Each kvVariant In grains_par_variant
            ' Each unordered pair of grains in the set is tested once, and adjacency is checked
            ' only in the first grain's neighbour list.
            Dim lst As List(Of Integer) = kvVariant.Value.ToList()
            For i1 As Integer = 0 To lst.Count - 2
                For i2 As Integer = i1 + 1 To lst.Count - 1
                    If grain_neighbors(lst(i1) - 1).Contains(lst(i2)) Then ajouteArete(lst(i1), lst(i2))
                Next
            Next
        Next

        ' Guarantees a node for every grain with retained variants, including one whose only match
        ' was with itself, which ajouteArete skips; such a grain then forms a group of its own.
        For Each idCle In variants_par_grain.Keys
            ajouteNoeud(idCle)
        Next

        ' composantes connexes = groupes d'enfants d'un même parent
        Dim visites As New HashSet(Of Integer)()
        Dim groupes As New List(Of HashSet(Of Integer))()
        ' Iterative depth-first search. A grain is marked visited when pushed rather than when
        ' popped, so it enters the stack once and ends up in exactly one component.
        For Each depart In graphe.Keys
            If Not visites.Contains(depart) Then
                Dim pile As New Stack(Of Integer)()
                Dim composante As New HashSet(Of Integer)()
                pile.Push(depart)
                visites.Add(depart)
                While pile.Count > 0
                    Dim courant As Integer = pile.Pop()
                    composante.Add(courant)
                    For Each suivant In graphe(courant)
                        If Not visites.Contains(suivant) Then
                            visites.Add(suivant)
                            pile.Push(suivant)
                        End If
                    Next
                End While
                groupes.Add(composante)
            End If
        Next

        ' Group number per grain, starting at 1 in the order the groups were found; grains in no
        ' group keep 0, and ids outside 1..nbgrain are ignored by the bounds test below.
        Dim id_parent_grain(nbgrain - 1) As Integer
        For ig As Integer = 0 To nbgrain - 1
            id_parent_grain(ig) = 0
        Next
        Dim idp As Integer = 1
        For Each groupe In groupes
            For Each idEnf In groupe
                If idEnf - 1 >= 0 AndAlso idEnf - 1 < nbgrain Then
                    id_parent_grain(idEnf - 1) = idp
                End If
            Next
            idp += 1
        Next

        ' Étape 5 : reconstruction de l'orientation de chaque parent
        Dim parents_reconstruits As New List(Of (Integer, Single(,), Single, Single, Single))()
        ' Builds a grain's 3×3 orientation matrix from its Euler angles in GrEul, filling rows
        ' from the flat EULERtrans1D result in order 0 to 8.
        Dim matrice_enfant As Func(Of Integer, Single(,)) =
            Function(idMat As Integer)
                Dim eul() As Single = Public_Functions.EULERtrans1D(GrEul(idMat).fi1, GrEul(idMat).fi, GrEul(idMat).fi2)
                Return New Single(,) {{eul(0), eul(1), eul(2)}, {eul(3), eul(4), eul(5)}, {eul(6), eul(7), eul(8)}}
            End Function
        Dim numParent As Integer = 0
        For Each groupeR In groupes
            ' numParent advances for every group, including ones whose reconstruction throws, so
            ' each stored number is the group's position in groupes plus one.
            numParent += 1
            Dim enfants As New List(Of Integer)(groupeR)
            Try
                ' Both operator lists are rebuilt from the arrays for each group. The tolerance
                ' 0.0001 is the Frobenius distance under which two candidate parents count as the
                ' same orientation.
                Dim res = ReconstructParentFromGroup(enfants, matrice_enfant,
                    BuildSymListFromArrays(Nbsymgr1, symgr1_0, symgr1_1, symgr1_2, symgr1_3, symgr1_4, symgr1_5, symgr1_6, symgr1_7, symgr1_8),
                    BuildSymListFromArrays(Nbsymgr2, symgr2_0, symgr2_1, symgr2_2, symgr2_3, symgr2_4, symgr2_5, symgr2_6, symgr2_7, symgr2_8),
                    matOR, 0.0001F)
                parents_reconstruits.Add((numParent, res.Item1, res.Item2, res.Item3, res.Item4))
            Catch ex As Exception
                Console.WriteLine($"Erreur reconstruction parent {numParent} : {ex.Message}")
            End Try
        Next

        ' carte des orientations parents
        Dim nbx As Integer = lo_EBSD.NbpixX
        Dim nby As Integer = lo_EBSD.NbpixY
        ' Per pixel, the 3×3 parent matrix of its grain; pixels whose grain has no reconstructed
        ' parent keep zeros.
        Dim carte_parents(nbx - 1, nby - 1, 2, 2) As Single
        Dim parent_du_grain As New Dictionary(Of Integer, (Single(,), Single, Single, Single))()
        ' Each entry of parents_reconstruits carries its group number in Item1, so groups whose
        ' reconstruction failed are skipped.
        For ig As Integer = 0 To parents_reconstruits.Count - 1
            Dim p = parents_reconstruits(ig)
            ' Components are disjoint, so each grain id is written at most once here.
            For Each idEnf In groupes(p.Item1 - 1)
                parent_du_grain(idEnf) = (p.Item2, p.Item3, p.Item4, p.Item5)
            Next
        Next
        For ix As Integer = 0 To nbx - 1
            For iy As Integer = 0 To nby - 1
                ' igrain gives the grain id of a pixel; 0 marks pixels without a grain and is
                ' skipped.
                Dim idg As Integer = igrain(ix, iy)
                If idg > 0 AndAlso parent_du_grain.ContainsKey(idg) Then
                    Dim p = parent_du_grain(idg)
                    For i1 As Integer = 0 To 2
                        For i2 As Integer = 0 To 2
                            carte_parents(ix, iy, i1, i2) = p.Item1(i1, i2)
                        Next
                    Next
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Ranks, for every grain, its neighbours by how many measured-versus-theoretical
    ''' misorientation agreements their shared boundary collects, and marks the grain reliable when
    ''' the top neighbour has enough votes and a clear lead. Returns arrays indexed by grain id - 1:
    ''' best neighbour id (0 if none), its vote count, the runner-up count and the reliability flag,
    ''' plus agreement counts keyed "child-neighbour".
    ''' </summary>
    Public Function IdentifyReliableParents(
        nbGrains As Integer,
        grainNeighbors As List(Of List(Of Integer)),
        les_deso_variants_exp As List(Of (Single, Integer, Integer)),
        les_deso_variants_theo As List(Of (Single, Integer, Integer, Integer)),
        GetParentOrientation As Func(Of Integer, Single(,)),
        omega2Deg As Double,
        Optional minCount As Integer = 2,
        Optional minGap As Integer = 1
        ) As Tuple(Of Integer(), Integer(), Integer(), Boolean(), Dictionary(Of String, Integer))

        ' === Tableaux de sortie
        Dim bestParent(nbGrains - 1) As Integer
        ' New arrays default to 0 and False, which is what grains without neighbours or without
        ' any vote keep in the result.
        Dim bestCount(nbGrains - 1) As Integer
        Dim secondCount(nbGrains - 1) As Integer
        Dim isReliable(nbGrains - 1) As Boolean
        Dim recoveryCount As New Dictionary(Of String, Integer)()

        For idEnfant As Integer = 1 To nbGrains
            Dim voisins As List(Of Integer) = grainNeighbors(idEnfant - 1)
            ' A Nothing or empty neighbour list leaves the grain at those defaults.
            If voisins IsNot Nothing AndAlso voisins.Count <> 0 Then
                Dim votes As New Dictionary(Of Integer, Integer) 'dictionary fonctionne par clef

                For Each voisin As Integer In voisins
                    ' désorientations expérimentales de la paire (enfant, voisin)
                    Dim paires_exp As List(Of (Single, Integer, Integer)) = les_deso_variants_exp.FindAll(Function(pe) pe.Item2 = idEnfant AndAlso pe.Item3 = voisin)
                    ' FindAll scans the whole experimental list for this ordered pair, so an entry
                    ' recorded from the neighbour's side (neighbour, child) is not counted for
                    ' this child.
                    If paires_exp.Count <> 0 Then
                        For Each pexp In paires_exp
                            For Each ptheo In les_deso_variants_theo
                                ' Each theoretical entry within omega2Deg adds one vote, so a
                                ' single grain pair can collect several votes when many variant
                                ' pairs have similar angles; a neighbour listed twice is processed
                                ' twice and counted twice.
                                If Math.Abs(pexp.Item1 - ptheo.Item1) <= omega2Deg Then
                                    ' ajoute un vote pour ce voisin
                                    If votes.ContainsKey(voisin) Then
                                        votes(voisin) += 1
                                    Else
                                        votes(voisin) = 1
                                    End If
                                    ' Counts the same agreements as the votes, but per ordered
                                    ' pair and across all grains, for return to the caller.
                                    Dim key As String = $"{idEnfant}-{voisin}"
                                    If recoveryCount.ContainsKey(key) Then
                                        recoveryCount(key) += 1
                                    Else
                                        recoveryCount(key) = 1
                                    End If
                                End If
                            Next
                        Next
                    End If
                Next

                If votes.Count > 0 Then
                    ' OrderByDescending is a stable sort, so neighbours with equal vote counts
                    ' keep the dictionary's enumeration order and the first of them becomes
                    ' bestParent.
                    Dim classement = votes.OrderByDescending(Function(kv) kv.Value).ToList()
                    bestParent(idEnfant - 1) = classement(0).Key
                    bestCount(idEnfant - 1) = classement(0).Value
                    ' Example: votes {7: 5, 9: 3} give bestParent 7, bestCount 5, secondCount 3
                    ' and, with minCount 2 and minGap 1, a reliable grain; a tie of 4 and 4 gives
                    ' a gap of 0 and fails the gap test.
                    If classement.Count > 1 Then
                        secondCount(idEnfant - 1) = classement(1).Value
                    Else
                        secondCount(idEnfant - 1) = 0
                    End If
                    ' fiable si assez de votes et un écart suffisant avec le second
                    isReliable(idEnfant - 1) = bestCount(idEnfant - 1) >= minCount AndAlso bestCount(idEnfant - 1) - secondCount(idEnfant - 1) >= minGap
                End If
            End If
        Next

        Return Tuple.Create(bestParent, bestCount, secondCount, isReliable, recoveryCount)
    End Function

    ''' <summary>
    ''' Liste des parents candidats possibles pour ce grain.
    ''' </summary>
    Private Function GetCandidateParents(grainId As Integer) As List(Of Integer)
        ' grainId is not read; each call returns a new list holding 1 to 24.
        Dim candidates As New List(Of Integer)

        ' Pour l'instant, liste simulée de 24 parents
        For parentId As Integer = 1 To 24
            candidates.Add(parentId)
        Next

        Return candidates
    End Function

    ''' <summary>
    ''' Retourne l'orientation du parent (matrice de rotation)
    ''' </summary>
    Private Function GetParentOrientation(parentId As Integer) As Single(,)
        ' Renvoie une matrice 3x3
        Dim resultat(2, 2) As Single

        ' Ids are 1-based into les_mat_parents. The matrix is copied element by element, so
        ' callers can change the result without altering the stored variant; any id outside
        ' 1..Count, including every id before find_OR_for_GR2 has filled the list, yields the
        ' identity.
        If parentId >= 1 AndAlso parentId <= les_mat_parents.Count Then
            Dim m = les_mat_parents(parentId - 1)
            For i = 0 To 2
                For j = 0 To 2
                    resultat(i, j) = m(i, j)
                Next
            Next
        Else
            ' identité par défaut
            resultat(0, 0) = 1
            resultat(1, 1) = 1
            resultat(2, 2) = 1
        End If

        Return resultat
    End Function

    ''' <summary>
    ''' Reconstruction that builds matOR and the operator tables, lists variant and measured
    ''' misorientations, links grain pairs agreeing within 3 degrees, groups linked grains by
    ''' merging overlapping sets, picks a majority variant per grain and reconstructs each group's
    ''' parent. It then writes the parent's Euler angles, in degrees, into lo_EBSD.Phi1, Phi0 and
    ''' Phi2 for every pixel of a reconstructed grain.
    ''' </summary>
    Sub find_OR_for_GR2_old()

        Dim VPS2D1GT, VPS2D2GT, VPS2D1R, VPS2D2R As Declaration_indexation.VecteurIndexation
        Dim VPE3D1GT, VPE3D2GT, VPE3D1R, VPE3D2R As vecteur
        Dim Nbsymgr1 As Integer
        Dim Nbsymgr2 As Integer
        ' Same layout as in find_OR_for_GR2: element k of operator i at symgrX_k(i), k = 3·row +
        ' column, with room for 49 operators.
        Dim symgr1_0(48) As Double
        Dim symgr1_1(48) As Double
        Dim symgr1_2(48) As Double
        Dim symgr1_3(48) As Double
        Dim symgr1_4(48) As Double
        Dim symgr1_5(48) As Double
        Dim symgr1_6(48) As Double
        Dim symgr1_7(48) As Double
        Dim symgr1_8(48) As Double
        Dim symgr2_0(48) As Double
        Dim symgr2_1(48) As Double
        Dim symgr2_2(48) As Double
        Dim symgr2_3(48) As Double
        Dim symgr2_4(48) As Double
        Dim symgr2_5(48) As Double
        Dim symgr2_6(48) As Double
        Dim symgr2_7(48) As Double
        Dim symgr2_8(48) As Double
        Dim matOR(2, 2) As Single

        ' Only the last relation's matOR and operator tables survive this loop and are used below.
        For l As Integer = 0 To Gr_nbOR - 1
            Dim phase1 As Single = Gr_csl_pha1(l)
            Dim phase2 As Single = Gr_csl_pha2(l)

            VPS2D1GT.x = GR_csl_h1(l)
            VPS2D1GT.y = GR_csl_k1(l)
            VPS2D1GT.z = GR_csl_l1(l)
            VPS2D2GT.x = Gr_csl_h2(l)
            VPS2D2GT.y = Gr_csl_k2(l)
            VPS2D2GT.z = Gr_csl_l2(l)

            VPS2D1R.x = GR_csl_u1(l)
            VPS2D1R.y = GR_csl_v1(l)
            VPS2D1R.z = GR_csl_w1(l)
            VPS2D2R.x = Gr_csl_u2(l)
            VPS2D2R.y = Gr_csl_v2(l)
            VPS2D2R.z = Gr_csl_w2(l)

            ' Hexagonal plane and direction indices are converted with the phase's c/a ratio;
            ' other crystal systems use the indices as given.
            If lo_EBSD.les_phases(phase1 - 1).SystemCrist = "Hexagonal" Then
                VPS2D1GT = Public_Functions.miller_bravais_to_miller(VPS2D1GT.x, VPS2D1GT.y, VPS2D1GT.z,
                                                                         lo_EBSD.les_phases(phase1 - 1).latt_c / lo_EBSD.les_phases(phase1 - 1).latt_a, "plan",
                                                                         EBSD_Interface.RB_y_in_a.Checked)
                VPS2D1R = Public_Functions.miller_bravais_to_miller(VPS2D1R.x, VPS2D1R.y, VPS2D1R.z,
                                                                         lo_EBSD.les_phases(phase1 - 1).latt_c / lo_EBSD.les_phases(phase1 - 1).latt_a, "direction",
                                                                         EBSD_Interface.RB_y_in_a.Checked)
            End If

            If lo_EBSD.les_phases(phase2 - 1).SystemCrist = "Hexagonal" Then
                VPS2D2GT = Public_Functions.miller_bravais_to_miller(VPS2D2GT.x, VPS2D2GT.y, VPS2D2GT.z,
                                                                         lo_EBSD.les_phases(phase2 - 1).latt_c / lo_EBSD.les_phases(phase2 - 1).latt_a, "plan",
                                                                         EBSD_Interface.RB_y_in_a.Checked)
                VPS2D2R = Public_Functions.miller_bravais_to_miller(VPS2D2R.x, VPS2D2R.y, VPS2D2R.z,
                                                                         lo_EBSD.les_phases(phase2 - 1).latt_c / lo_EBSD.les_phases(phase2 - 1).latt_a, "direction",
                                                                         EBSD_Interface.RB_y_in_a.Checked)
            End If

            'Normalise les vecteurs normaux aux plans
            VPS2D1GT = Public_Functions.Normalise_Vect(VPS2D1GT)
            VPS2D2GT = Public_Functions.Normalise_Vect(VPS2D2GT)

            'Normalise les vecteurs directions
            VPS2D1R = Public_Functions.Normalise_Vect(VPS2D1R)
            VPS2D2R = Public_Functions.Normalise_Vect(VPS2D2R)

            ' Préparation de VPE3D1, VPE3D2
            VPE3D1GT.X = VPS2D1GT.x
            VPE3D1GT.Y = VPS2D1GT.y
            VPE3D1GT.Z = VPS2D1GT.z
            VPE3D2GT.X = VPS2D2GT.x
            VPE3D2GT.Y = VPS2D2GT.y
            VPE3D2GT.Z = VPS2D2GT.z
            VPE3D1R.X = VPS2D1R.x
            VPE3D1R.Y = VPS2D1R.y
            VPE3D1R.Z = VPS2D1R.z
            VPE3D2R.X = VPS2D2R.x
            VPE3D2R.Y = VPS2D2R.y
            VPE3D2R.Z = VPS2D2R.z

            ' Columns are the first phase's unit plane normal, unit direction and their cross
            ' product; matb below does the same for the second phase.
            Dim mata As Single(,) = {{VPS2D1GT.x, VPS2D1R.x, VPS2D1GT.y * VPS2D1R.z - VPS2D1GT.z * VPS2D1R.y},
                                     {VPS2D1GT.y, VPS2D1R.y, VPS2D1GT.z * VPS2D1R.x - VPS2D1GT.x * VPS2D1R.z},
                                     {VPS2D1GT.z, VPS2D1R.z, VPS2D1GT.x * VPS2D1R.y - VPS2D1GT.y * VPS2D1R.x}}

            Dim matb(2, 2) As Single
            matb(0, 0) = VPS2D2GT.x
            matb(0, 1) = VPS2D2R.x
            matb(0, 2) = VPS2D2GT.y * VPS2D2R.z - VPS2D2GT.z * VPS2D2R.y
            matb(1, 0) = VPS2D2GT.y
            matb(1, 1) = VPS2D2R.y
            matb(1, 2) = VPS2D2GT.z * VPS2D2R.x - VPS2D2GT.x * VPS2D2R.z
            matb(2, 0) = VPS2D2GT.z
            matb(2, 1) = VPS2D2R.z
            matb(2, 2) = VPS2D2GT.x * VPS2D2R.y - VPS2D2GT.y * VPS2D2R.x

            ' --- matOR = mata * (matb^T) ---
            matb = Public_Functions.Mat_transpose(matb)
            ' matOR maps the second phase's normal and direction onto the first phase's ones when
            ' each pair is perpendicular and of unit length.
            matOR = Public_Functions.matmul(mata, matb, 2)

            'boucle sur les matsym
            Nbsymgr1 = lo_EBSD.LesMatSyms(phase1 - 1).Rows.Count
            For isym = 0 To Nbsymgr1 - 1
                symgr1_0(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(0))
                symgr1_1(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(1))
                symgr1_2(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(2))
                symgr1_3(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(3))
                symgr1_4(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(4))
                symgr1_5(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(5))
                symgr1_6(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(6))
                symgr1_7(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(7))
                symgr1_8(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(8))
            Next isym
            Nbsymgr2 = lo_EBSD.LesMatSyms(phase2 - 1).Rows.Count
            For isym = 0 To Nbsymgr2 - 1
                symgr2_0(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(0))
                symgr2_1(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(1))
                symgr2_2(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(2))
                symgr2_3(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(3))
                symgr2_4(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(4))
                symgr2_5(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(5))
                symgr2_6(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(6))
                symgr2_7(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(7))
                symgr2_8(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(8))
            Next isym
        Next l

        Dim les_deso_variants_exp As New List(Of (Single, Integer, Integer)) ' (déso, grain1, grain2)

        ' Étape 1 : orientations théoriques des parents
        Dim mat_parent(2, 2) As Single
        Dim les_parents_theo As New List(Of (Single(,), Integer))
        ' One orthonormalised variant per first-phase operator; the list is local, so
        ' les_mat_parents is not touched here.
        For ivar1 As Integer = 0 To Nbsymgr1 - 1
            Dim sgl0(2, 2) As Single
            sgl0(0, 0) = CSng(symgr1_0(ivar1))
            sgl0(0, 1) = CSng(symgr1_1(ivar1))
            sgl0(0, 2) = CSng(symgr1_2(ivar1))
            sgl0(1, 0) = CSng(symgr1_3(ivar1))
            sgl0(1, 1) = CSng(symgr1_4(ivar1))
            sgl0(1, 2) = CSng(symgr1_5(ivar1))
            sgl0(2, 0) = CSng(symgr1_6(ivar1))
            sgl0(2, 1) = CSng(symgr1_7(ivar1))
            sgl0(2, 2) = CSng(symgr1_8(ivar1))
            mat_parent = Public_Functions.matmul(matOR, sgl0, 2)
            mat_parent = OrthoNormalize(mat_parent)
            les_parents_theo.Add((mat_parent, ivar1))
        Next

        ' Étape 2 : désorientations théoriques entre variants
        Dim liste_deso_variant_theo As New List(Of (Single, Integer, Integer, Integer, Integer, Integer)) 'deso, ivar1, ivar2, isym1, isym2, ivarmincomm
        Dim SGLGAMMA As New List(Of Single(,))
        For isym2 As Integer = 0 To Nbsymgr2 - 1
            Dim sgl1(2, 2) As Single
            sgl1(0, 0) = CSng(symgr2_0(isym2))
            sgl1(0, 1) = CSng(symgr2_1(isym2))
            sgl1(0, 2) = CSng(symgr2_2(isym2))
            sgl1(1, 0) = CSng(symgr2_3(isym2))
            sgl1(1, 1) = CSng(symgr2_4(isym2))
            sgl1(1, 2) = CSng(symgr2_5(isym2))
            sgl1(2, 0) = CSng(symgr2_6(isym2))
            sgl1(2, 1) = CSng(symgr2_7(isym2))
            sgl1(2, 2) = CSng(symgr2_8(isym2))
            SGLGAMMA.Add(sgl1)
        Next

        ' Each unordered variant pair once, scored with the same largest-trace search over the
        ' second phase's operators.
        For ivar1 As Integer = 0 To les_parents_theo.Count - 2
            For ivar2 As Integer = ivar1 + 1 To les_parents_theo.Count - 1
                Dim iminimum As Integer = -1
                Dim vecteur1theo() As Single = Public_Functions.mat2D_to_mat1D(les_parents_theo(ivar1).Item1)
                Dim vecteur2theo() As Single = Public_Functions.mat2D_to_mat1D(les_parents_theo(ivar2).Item1)
                Dim deso_theo As Double
                Dim trace As Double = 4000
                Dim cosdeso As Double
                Dim cosmax As Double = 0.999999999999999
                Dim vc(8) As Double
                Dim tracemax As Double = -4
                For isym As Integer = 0 To Nbsymgr2 - 1
                    vc(0) = symgr2_0(isym) * vecteur1theo(0) + symgr2_3(isym) * vecteur1theo(3) + symgr2_6(isym) * vecteur1theo(6)
                    vc(1) = symgr2_0(isym) * vecteur1theo(1) + symgr2_3(isym) * vecteur1theo(4) + symgr2_6(isym) * vecteur1theo(7)
                    vc(2) = symgr2_0(isym) * vecteur1theo(2) + symgr2_3(isym) * vecteur1theo(5) + symgr2_6(isym) * vecteur1theo(8)
                    vc(3) = symgr2_1(isym) * vecteur1theo(0) + symgr2_4(isym) * vecteur1theo(3) + symgr2_7(isym) * vecteur1theo(6)
                    vc(4) = symgr2_1(isym) * vecteur1theo(1) + symgr2_4(isym) * vecteur1theo(4) + symgr2_7(isym) * vecteur1theo(7)
                    vc(5) = symgr2_1(isym) * vecteur1theo(2) + symgr2_4(isym) * vecteur1theo(5) + symgr2_7(isym) * vecteur1theo(8)
                    vc(6) = symgr2_2(isym) * vecteur1theo(0) + symgr2_5(isym) * vecteur1theo(3) + symgr2_8(isym) * vecteur1theo(6)
                    vc(7) = symgr2_2(isym) * vecteur1theo(1) + symgr2_5(isym) * vecteur1theo(4) + symgr2_8(isym) * vecteur1theo(7)
                    vc(8) = symgr2_2(isym) * vecteur1theo(2) + symgr2_5(isym) * vecteur1theo(5) + symgr2_8(isym) * vecteur1theo(8)
                    trace = vc(0) * vecteur2theo(0) + vc(1) * vecteur2theo(1) + vc(2) * vecteur2theo(2) + vc(3) * vecteur2theo(3) + vc(4) * vecteur2theo(4) + vc(5) * vecteur2theo(5) + vc(6) * vecteur2theo(6) + vc(7) * vecteur2theo(7) + vc(8) * vecteur2theo(8)
                    If trace > tracemax Then
                        tracemax = trace
                        iminimum = isym
                    End If
                Next
                ' Same conversion: cos θ = (trace - 1)/2, snapped to ±1 when beyond cosmax so Acos
                ' stays defined; the angle is then turned into degrees.
                cosdeso = (tracemax - 1) / 2
                If Math.Abs(cosdeso) > cosmax Then cosdeso /= Math.Abs(cosdeso)
                deso_theo = Math.Abs(Math.Acos(cosdeso)) * 180 / Math.PI
                ' les_parents_theo(i).Item2 equals i, so Item4 and Item5 repeat ivar1 and ivar2;
                ' Item6 is the operator index that gave the largest trace, -1 without operators.
                liste_deso_variant_theo.Add((CSng(Math.Round(deso_theo, 2)), ivar1, ivar2, les_parents_theo(ivar1).Item2, les_parents_theo(ivar2).Item2, iminimum))
            Next
        Next

        ' Étape 3 : désorientations expérimentales entre grains voisins
        Dim vect(8), vect1(8) As Single
        ' Measured misorientation per ordered neighbour pair, reduced with the second phase's
        ' operators, in degrees rounded to 0.01.
        For ining1 As Integer = 1 To nbgrain
            vect = Public_Functions.EULERtrans1D(GrEul(ining1).fi1, GrEul(ining1).fi, GrEul(ining1).fi2)
            For inei As Integer = 0 To grain_neighbors(ining1 - 1).Count - 1
                Dim ining2 As Integer = grain_neighbors(ining1 - 1)(inei)
                vect1 = Public_Functions.EULERtrans1D(GrEul(ining2).fi1, GrEul(ining2).fi, GrEul(ining2).fi2)
                Dim deso As Double
                Dim bbb As Boolean = False
                deso = Public_Functions.DesoFromMatandAXes2(vect, vect1, symgr2_0, symgr2_1, symgr2_2, symgr2_3, symgr2_4, symgr2_5, symgr2_6, symgr2_7, symgr2_8, Nbsymgr2, bbb).deso * 180 / Math.PI
                les_deso_variants_exp.Add((CSng(Math.Round(deso, 2)), ining1, ining2))
            Next
        Next

        ' Étape 4 : correspondances entre variants expérimentaux et théoriques
        Dim deso_tol_variant As Single = 3
        ' Ten fields: measured angle, grain 1, grain 2, theoretical angle, ivar1, ivar2, the two
        ' operator indices taken from les_parents_theo, the best common operator and the gap.
        Dim correspondances As New List(Of (Single, Integer, Integer, Single, Integer, Integer, Integer, Integer, Integer, Single))
        ' Each theoretical entry within 3 degrees adds a row, so a grain pair can get many rows;
        ' an unmatched grain pair gets one row with -1 fields and a NaN gap.
        For Each dexp In les_deso_variants_exp
            Dim trouve As Boolean = False
            For Each dtheo In liste_deso_variant_theo
                Dim ecart As Single = Math.Abs(dexp.Item1 - dtheo.Item1)
                If ecart <= deso_tol_variant Or dtheo.Item2 = dtheo.Item3 Then
                    correspondances.Add((dexp.Item1, dexp.Item2, dexp.Item3, dtheo.Item1, dtheo.Item2, dtheo.Item3, dtheo.Item4, dtheo.Item5, dtheo.Item6, ecart))
                    trouve = True
                End If
            Next
            If Not trouve Then
                correspondances.Add((dexp.Item1, dexp.Item2, dexp.Item3, -1.0F, -1, -1, -1, -1, -1, Single.NaN))
            End If
        Next

        ' variants retenus pour chaque grain : (ivar, isym, ivarmin, déso théo, écart)
        Dim variants_par_grain As New Dictionary(Of Integer, List(Of (Integer, Integer, Integer, Single, Single)))
        ' Grain 1 receives ivar1 with its operator index, grain 2 receives ivar2 with its own;
        ' both share the best operator, the theoretical angle and the gap.
        For Each corr In correspondances
            If corr.Item4 >= 0 Then
                Dim g1 As Integer = corr.Item2
                Dim g2 As Integer = corr.Item3
                If Not variants_par_grain.ContainsKey(g1) Then
                    variants_par_grain(g1) = New List(Of (Integer, Integer, Integer, Single, Single))()
                End If
                variants_par_grain(g1).Add((corr.Item5, corr.Item7, corr.Item9, corr.Item4, corr.Item10))
                If Not variants_par_grain.ContainsKey(g2) Then
                    variants_par_grain(g2) = New List(Of (Integer, Integer, Integer, Single, Single))()
                End If
                variants_par_grain(g2).Add((corr.Item6, corr.Item8, corr.Item9, corr.Item4, corr.Item10))
            End If
        Next

        Dim paires As New List(Of (Integer, Integer))
        ' Matched grain pairs, repeated once per matching theoretical entry; the repeats only
        ' re-add grains already present in a set.
        For Each corrP In correspondances
            If corrP.Item4 >= 0 Then
                paires.Add((corrP.Item2, corrP.Item3))
            End If
        Next

        ' regroupement des grains reliés
        Dim groupes As New List(Of HashSet(Of Integer))
        ' Greedy pass: a pair joins the first set holding either grain, otherwise it starts a new
        ' set. A pair that bridges two existing sets only joins the first, so the merge loop below
        ' is needed. Example: pairs (1,2), (3,4), (2,3) give {1,2,3} and {3,4} at this stage.
        For Each paire In paires
            Dim g1 As Integer = paire.Item1
            Dim g2 As Integer = paire.Item2
            Dim ajoute As Boolean = False
            For Each grp In groupes
                If grp.Contains(g1) Or grp.Contains(g2) Then
                    grp.Add(g1)
                    grp.Add(g2)
                    ajoute = True
                    Exit For
                End If
            Next
            If Not ajoute Then
                Dim nouveau As New HashSet(Of Integer)()
                nouveau.Add(g1)
                nouveau.Add(g2)
                groupes.Add(nouveau)
            End If
        Next

        ' fusion des groupes qui se recoupent
        Dim fusion As Boolean = True
        ' Repeats until no two sets share a grain, restarting the scan after every merge because
        ' RemoveAt shifts the later indices. In the example, {1,2,3} and {3,4} become {1,2,3,4};
        ' the final sets are the connected components of the pair graph.
        While fusion
            fusion = False
            For i1 As Integer = 0 To groupes.Count - 2
                For i2 As Integer = i1 + 1 To groupes.Count - 1
                    If groupes(i1).Intersect(groupes(i2)).Any() Then
                        groupes(i1).UnionWith(groupes(i2))
                        groupes.RemoveAt(i2)
                        fusion = True
                        Exit For
                    End If
                Next
                If fusion Then Exit For
            Next
        End While

        ' variant majoritaire par grain (le plus fréquent, puis le plus petit écart)
        Dim variant_majoritaire As New Dictionary(Of Integer, (Integer, Integer))
        ' Entries are grouped by variant; the most frequent variant wins and ties go to the
        ' smallest gap among each group's best entry. Example: [(3, gap 1.2), (3, gap 0.4), (5,
        ' gap 0.1)] selects variant 3 with its 0.4 entry, even though variant 5 has the smaller
        ' gap.
        For Each kvGrain In variants_par_grain
            Dim idGrain As Integer = kvGrain.Key
            Dim variants As List(Of (Integer, Integer, Integer, Single, Single)) = kvGrain.Value
            Dim meilleur = variants.GroupBy(Function(cand) cand.Item1) _
                .Select(Function(grpV) New With {.var = grpV.Key, .count = grpV.Count(), .best = grpV.OrderBy(Function(elt) elt.Item5).First()}) _
                .OrderByDescending(Function(sel) sel.count) _
                .ThenBy(Function(sel) sel.best.Item5) _
                .First()
            variant_majoritaire(idGrain) = (meilleur.var, meilleur.best.Item2)
        Next

        Dim id_parent_grain(nbgrain - 1) As Integer
        For ig As Integer = 0 To nbgrain - 1
            id_parent_grain(ig) = 0
        Next
        Dim groupes_finaux As New List(Of HashSet(Of Integer))
        Dim idp As Integer = 1
        ' Groups are numbered from 1 in list order; each copy goes to groupes_finaux and the
        ' number to every member grain within 1..nbgrain.
        For Each groupe In groupes
            Dim copie As New HashSet(Of Integer)()
            For Each idEnf In groupe
                copie.Add(idEnf)
                If idEnf - 1 >= 0 AndAlso idEnf - 1 < nbgrain Then
                    id_parent_grain(idEnf - 1) = idp
                End If
            Next
            groupes_finaux.Add(copie)
            idp += 1
        Next

        ' Étape 5 : reconstruction des parents
        Dim parents_reconstruits As New List(Of (Integer, Single(,), Single, Single, Single))
        ' Builds a grain's orientation matrix from GrEul, rows taken from the flat EULERtrans1D
        ' result in order.
        Dim matrice_enfant As Func(Of Integer, Single(,)) =
            Function(idMat As Integer)
                Dim eul() As Single = Public_Functions.EULERtrans1D(GrEul(idMat).fi1, GrEul(idMat).fi, GrEul(idMat).fi2)
                Return New Single(,) {{eul(0), eul(1), eul(2)}, {eul(3), eul(4), eul(5)}, {eul(6), eul(7), eul(8)}}
            End Function
        Dim numParent As Integer = 0
        ' numParent counts every group, failed ones included, so it stays equal to the group's
        ' 1-based position in groupes_finaux.
        For Each groupeF In groupes_finaux
            numParent += 1
            Dim enfants As New List(Of Integer)(groupeF)
            Try
                Dim res = ReconstructParentFromGroup(enfants, matrice_enfant,
                    BuildSymListFromArrays(Nbsymgr1, symgr1_0, symgr1_1, symgr1_2, symgr1_3, symgr1_4, symgr1_5, symgr1_6, symgr1_7, symgr1_8),
                    BuildSymListFromArrays(Nbsymgr2, symgr2_0, symgr2_1, symgr2_2, symgr2_3, symgr2_4, symgr2_5, symgr2_6, symgr2_7, symgr2_8),
                    matOR, 0.0001F)
                parents_reconstruits.Add((numParent, res.Item1, res.Item2, res.Item3, res.Item4))
            Catch ex As Exception
                Console.WriteLine($"Erreur reconstruction parent {numParent} : {ex.Message}")
            End Try
        Next

        ' carte des parents et angles d'Euler
        Dim nbx As Integer = lo_EBSD.NbpixX
        Dim nby As Integer = lo_EBSD.NbpixY
        Dim carte_parents(nbx - 1, nby - 1, 2, 2) As Single
        Dim parent_du_grain As New Dictionary(Of Integer, (Single(,), Single, Single, Single))
        ' Each reconstructed parent is copied to every grain of its group, found through its group
        ' number minus one.
        For ig As Integer = 0 To parents_reconstruits.Count - 1
            Dim p = parents_reconstruits(ig)
            For Each idEnf In groupes_finaux(p.Item1 - 1)
                parent_du_grain(idEnf) = (p.Item2, p.Item3, p.Item4, p.Item5)
            Next
        Next
        For ix As Integer = 0 To nbx - 1
            For iy As Integer = 0 To nby - 1
                Dim idg As Integer = igrain(ix, iy)
                If idg > 0 AndAlso parent_du_grain.ContainsKey(idg) Then
                    Dim p = parent_du_grain(idg)
                    For i1 As Integer = 0 To 2
                        For i2 As Integer = 0 To 2
                            carte_parents(ix, iy, i1, i2) = p.Item1(i1, i2)
                        Next
                    Next
                    ' The pixel's measured Euler angles are overwritten with the parent's, in
                    ' degrees as returned by ReconstructParentFromGroup; pixels with grain id 0 or
                    ' without a reconstructed parent keep their values.
                    lo_EBSD.Phi1(ix, iy) = p.Item2
                    lo_EBSD.Phi0(ix, iy) = p.Item3
                    lo_EBSD.Phi2(ix, iy) = p.Item4
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Narrows each element to Single with CSng, which rounds to the nearest Single; the input
    ''' array is left unchanged and an empty array gives an empty result.
    ''' </summary>
    Private Function ToSingleArray(arr As Double()) As Single()
        Return Array.ConvertAll(arr, Function(d) CSng(d))
    End Function

    ''' <summary>
    ''' Reconstruction that compares each measured neighbour misorientation with the distinct
    ''' theoretical variant angles only, links a grain pair on the first angle within 6 degrees,
    ''' merges linked grains into groups and reconstructs each group's parent. Per-parent results
    ''' are printed to the console, and the parent Euler angles, in degrees, replace lo_EBSD.Phi1,
    ''' Phi0 and Phi2 for the pixels of reconstructed grains.
    ''' </summary>
    Sub find_OR_for_GR2_sav()

        Dim VPS2D1GT, VPS2D2GT, VPS2D1R, VPS2D2R As Declaration_indexation.VecteurIndexation
        Dim VPE3D1GT, VPE3D2GT, VPE3D1R, VPE3D2R As vecteur
        Dim Nbsymgr1 As Integer
        Dim Nbsymgr2 As Integer
        Dim symgr1_0(48) As Double
        Dim symgr1_1(48) As Double
        Dim symgr1_2(48) As Double
        Dim symgr1_3(48) As Double
        Dim symgr1_4(48) As Double
        Dim symgr1_5(48) As Double
        Dim symgr1_6(48) As Double
        Dim symgr1_7(48) As Double
        Dim symgr1_8(48) As Double
        Dim symgr2_0(48) As Double
        Dim symgr2_1(48) As Double
        Dim symgr2_2(48) As Double
        Dim symgr2_3(48) As Double
        Dim symgr2_4(48) As Double
        Dim symgr2_5(48) As Double
        Dim symgr2_6(48) As Double
        Dim symgr2_7(48) As Double
        Dim symgr2_8(48) As Double
        Dim matOR(2, 2) As Single

        ' As elsewhere, only the last relation's matOR and operator tables remain after this loop.
        For l As Integer = 0 To Gr_nbOR - 1
            Dim phase1 As Single = Gr_csl_pha1(l)
            Dim phase2 As Single = Gr_csl_pha2(l)

            VPS2D1GT.x = GR_csl_h1(l)
            VPS2D1GT.y = GR_csl_k1(l)
            VPS2D1GT.z = GR_csl_l1(l)
            VPS2D2GT.x = Gr_csl_h2(l)
            VPS2D2GT.y = Gr_csl_k2(l)
            VPS2D2GT.z = Gr_csl_l2(l)

            VPS2D1R.x = GR_csl_u1(l)
            VPS2D1R.y = GR_csl_v1(l)
            VPS2D1R.z = GR_csl_w1(l)
            VPS2D2R.x = Gr_csl_u2(l)
            VPS2D2R.y = Gr_csl_v2(l)
            VPS2D2R.z = Gr_csl_w2(l)

            If lo_EBSD.les_phases(phase1 - 1).SystemCrist = "Hexagonal" Then
                VPS2D1GT = Public_Functions.miller_bravais_to_miller(VPS2D1GT.x, VPS2D1GT.y, VPS2D1GT.z,
                                                                     lo_EBSD.les_phases(phase1 - 1).latt_c / lo_EBSD.les_phases(phase1 - 1).latt_a, "plan",
                                                                     EBSD_Interface.RB_y_in_a.Checked)
                VPS2D1R = Public_Functions.miller_bravais_to_miller(VPS2D1R.x, VPS2D1R.y, VPS2D1R.z,
                                                                     lo_EBSD.les_phases(phase1 - 1).latt_c / lo_EBSD.les_phases(phase1 - 1).latt_a, "direction",
                                                                     EBSD_Interface.RB_y_in_a.Checked)
            End If

            If lo_EBSD.les_phases(phase2 - 1).SystemCrist = "Hexagonal" Then
                VPS2D2GT = Public_Functions.miller_bravais_to_miller(VPS2D2GT.x, VPS2D2GT.y, VPS2D2GT.z,
                                                                     lo_EBSD.les_phases(phase2 - 1).latt_c / lo_EBSD.les_phases(phase2 - 1).latt_a, "plan",
                                                                     EBSD_Interface.RB_y_in_a.Checked)
                VPS2D2R = Public_Functions.miller_bravais_to_miller(VPS2D2R.x, VPS2D2R.y, VPS2D2R.z,
                                                                     lo_EBSD.les_phases(phase2 - 1).latt_c / lo_EBSD.les_phases(phase2 - 1).latt_a, "direction",
                                                                     EBSD_Interface.RB_y_in_a.Checked)
            End If

            'Normalise les vecteurs normaux aux plans
            VPS2D1GT = Public_Functions.Normalise_Vect(VPS2D1GT)
            VPS2D2GT = Public_Functions.Normalise_Vect(VPS2D2GT)

            'Normalise les vecteurs directions
            VPS2D1R = Public_Functions.Normalise_Vect(VPS2D1R)
            VPS2D2R = Public_Functions.Normalise_Vect(VPS2D2R)

            ' Préparation de VPE3D1, VPE3D2
            VPE3D1GT.X = VPS2D1GT.x
            VPE3D1GT.Y = VPS2D1GT.y
            VPE3D1GT.Z = VPS2D1GT.z
            VPE3D2GT.X = VPS2D2GT.x
            VPE3D2GT.Y = VPS2D2GT.y
            VPE3D2GT.Z = VPS2D2GT.z
            VPE3D1R.X = VPS2D1R.x
            VPE3D1R.Y = VPS2D1R.y
            VPE3D1R.Z = VPS2D1R.z
            VPE3D2R.X = VPS2D2R.x
            VPE3D2R.Y = VPS2D2R.y
            VPE3D2R.Z = VPS2D2R.z

            Dim mata As Single(,) = {{VPS2D1GT.x, VPS2D1R.x, VPS2D1GT.y * VPS2D1R.z - VPS2D1GT.z * VPS2D1R.y},
                                     {VPS2D1GT.y, VPS2D1R.y, VPS2D1GT.z * VPS2D1R.x - VPS2D1GT.x * VPS2D1R.z},
                                     {VPS2D1GT.z, VPS2D1R.z, VPS2D1GT.x * VPS2D1R.y - VPS2D1GT.y * VPS2D1R.x}}

            Dim matb(2, 2) As Single
            matb(0, 0) = VPS2D2GT.x
            matb(0, 1) = VPS2D2R.x
            matb(0, 2) = VPS2D2GT.y * VPS2D2R.z - VPS2D2GT.z * VPS2D2R.y
            matb(1, 0) = VPS2D2GT.y
            matb(1, 1) = VPS2D2R.y
            matb(1, 2) = VPS2D2GT.z * VPS2D2R.x - VPS2D2GT.x * VPS2D2R.z
            matb(2, 0) = VPS2D2GT.z
            matb(2, 1) = VPS2D2R.z
            matb(2, 2) = VPS2D2GT.x * VPS2D2R.y - VPS2D2GT.y * VPS2D2R.x

            ' --- matOR = mata * (matb^T) ---
            matb = Public_Functions.Mat_transpose(matb)
            matOR = Public_Functions.matmul(mata, matb, 2)

            'boucle sur les matsym
            Nbsymgr1 = lo_EBSD.LesMatSyms(phase1 - 1).Rows.Count
            For isym = 0 To Nbsymgr1 - 1
                symgr1_0(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(0))
                symgr1_1(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(1))
                symgr1_2(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(2))
                symgr1_3(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(3))
                symgr1_4(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(4))
                symgr1_5(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(5))
                symgr1_6(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(6))
                symgr1_7(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(7))
                symgr1_8(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(8))
            Next isym
            Nbsymgr2 = lo_EBSD.LesMatSyms(phase2 - 1).Rows.Count
            For isym = 0 To Nbsymgr2 - 1
                symgr2_0(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(0))
                symgr2_1(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(1))
                symgr2_2(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(2))
                symgr2_3(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(3))
                symgr2_4(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(4))
                symgr2_5(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(5))
                symgr2_6(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(6))
                symgr2_7(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(7))
                symgr2_8(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(8))
            Next isym
        Next l

        ' Variant matrices matOR·S for each first-phase operator, stored here without
        ' orthonormalisation; the measured-angle lists use the same degree rounding.
        Dim les_mat_OR_theo As New List(Of Single(,))
        Dim deso_theo As New List(Of Single)
        Dim deso_theo_uniques As New List(Of Single)
        Dim les_deso_variants_exp As New List(Of (Single, Integer, Integer)) ' (déso, grain1, grain2)

        Dim sgl0(2, 2) As Single
        Dim Matrot_repere_2D(2, 2) As Single

        ' Étape 1 : orientations théoriques des parents
        For isym As Integer = 0 To Nbsymgr1 - 1
            sgl0(0, 0) = CSng(symgr1_0(isym))
            sgl0(0, 1) = CSng(symgr1_1(isym))
            sgl0(0, 2) = CSng(symgr1_2(isym))
            sgl0(1, 0) = CSng(symgr1_3(isym))
            sgl0(1, 1) = CSng(symgr1_4(isym))
            sgl0(1, 2) = CSng(symgr1_5(isym))
            sgl0(2, 0) = CSng(symgr1_6(isym))
            sgl0(2, 1) = CSng(symgr1_7(isym))
            sgl0(2, 2) = CSng(symgr1_8(isym))
            Matrot_repere_2D = Public_Functions.matmul(matOR, sgl0, 2)
            les_mat_OR_theo.Add(Matrot_repere_2D)
        Next

        ' Étape 2 : désorientations théoriques entre variants
        Dim vecteur1theo(), vecteur2theo() As Single
        Dim bbb As Boolean
        ' Each variant pair's misorientation is computed with DesoFromMatandAXes2 and the second
        ' phase's operators, in degrees rounded to 0.01; only the angle is kept, not which
        ' variants produced it.
        For ivar1 As Integer = 0 To les_mat_OR_theo.Count - 2
            For ivar2 As Integer = ivar1 + 1 To les_mat_OR_theo.Count - 1
                vecteur1theo = Public_Functions.mat2D_to_mat1D(les_mat_OR_theo(ivar1))
                vecteur2theo = Public_Functions.mat2D_to_mat1D(les_mat_OR_theo(ivar2))
                bbb = False
                Dim deso As Double = Public_Functions.DesoFromMatandAXes2(vecteur1theo, vecteur2theo, symgr2_0, symgr2_1, symgr2_2, symgr2_3, symgr2_4, symgr2_5, symgr2_6, symgr2_7, symgr2_8, Nbsymgr2, bbb).deso * 180 / Math.PI
                deso_theo.Add(CSng(Math.Round(deso, 2)))
            Next
        Next
        ' Duplicate rounded angles are removed, so e.g. 60.00 produced by several variant pairs
        ' appears once in the list that step 4 scans.
        deso_theo_uniques = deso_theo.Distinct().ToList()

        ' Étape 3 : désorientations expérimentales entre grains voisins
        Dim vect(8), vect1(8) As Single
        ' Measured misorientation per ordered neighbour pair, in degrees rounded to 0.01, with the
        ' second phase's operators.
        For ining1 As Integer = 1 To nbgrain
            vect = Public_Functions.EULERtrans1D(GrEul(ining1).fi1, GrEul(ining1).fi, GrEul(ining1).fi2)
            For inei As Integer = 0 To grain_neighbors(ining1 - 1).Count - 1
                Dim ining2 As Integer = grain_neighbors(ining1 - 1)(inei)
                vect1 = Public_Functions.EULERtrans1D(GrEul(ining2).fi1, GrEul(ining2).fi, GrEul(ining2).fi2)
                bbb = False
                Dim deso_exp As Double = Public_Functions.DesoFromMatandAXes2(vect, vect1, symgr2_0, symgr2_1, symgr2_2, symgr2_3, symgr2_4, symgr2_5, symgr2_6, symgr2_7, symgr2_8, Nbsymgr2, bbb).deso * 180 / Math.PI
                les_deso_variants_exp.Add((CSng(Math.Round(deso_exp, 2)), ining1, ining2))
            Next
        Next

        ' Étape 4 : première désorientation théorique proche pour chaque paire expérimentale
        Dim deso_tol_variant As Single = 6
        Dim correspondances As New List(Of (Single, Single, Single, Integer, Integer)) ' (déso exp, déso théo, écart, grain1, grain2)
        ' Stops at the first distinct theoretical angle within 6 degrees, so each measured pair
        ' yields exactly one row, matched or not. Example: measured 57.3 against a list starting
        ' 10.5, 60.0 stops at 60.0 with a gap of 2.7.
        For Each dexp In les_deso_variants_exp
            Dim trouve As Boolean = False
            For Each dtheo As Single In deso_theo_uniques
                Dim ecart As Single
                ecart = Math.Abs(dexp.Item1 - dtheo)
                If ecart <= deso_tol_variant Then
                    correspondances.Add((dexp.Item1, dtheo, ecart, dexp.Item2, dexp.Item3))
                    trouve = True
                    Exit For
                End If
            Next
            If Not trouve Then
                correspondances.Add((dexp.Item1, -1.0F, Single.NaN, dexp.Item2, dexp.Item3))
            End If
        Next

        ' Keeps rows whose theoretical angle is not the -1 marker; the query is evaluated when the
        ' loop below enumerates it.
        Dim retenues = From c In correspondances Where c.Item2 >= 0 Select c

        ' Fields: grain 1, grain 2, measured angle, theoretical angle.
        Dim paires As New List(Of (Integer, Integer, Single, Single))
        For Each ret In retenues
            paires.Add((ret.Item4, ret.Item5, ret.Item1, ret.Item2))
        Next

        ' regroupement des grains reliés
        Dim groupes As New List(Of HashSet(Of Integer))
        ' Greedy pass joining a pair to the first set that holds either grain; overlapping sets
        ' are merged by the loop below.
        For Each paire In paires
            Dim g1 As Integer = paire.Item1
            Dim g2 As Integer = paire.Item2
            Dim ajoute As Boolean = False
            For Each grp In groupes
                If grp.Contains(g1) Or grp.Contains(g2) Then
                    grp.Add(g1)
                    grp.Add(g2)
                    ajoute = True
                    Exit For
                End If
            Next
            If Not ajoute Then
                Dim nouveau As New HashSet(Of Integer)()
                nouveau.Add(g1)
                nouveau.Add(g2)
                groupes.Add(nouveau)
            End If
        Next

        ' fusion des groupes qui se recoupent
        Dim fusion As Boolean = True
        ' Merges any two sets sharing a grain and restarts the scan after each merge, until the
        ' sets are disjoint connected components.
        While fusion
            fusion = False
            For i1 As Integer = 0 To groupes.Count - 2
                For i2 As Integer = i1 + 1 To groupes.Count - 1
                    If groupes(i1).Intersect(groupes(i2)).Any() Then
                        groupes(i1).UnionWith(groupes(i2))
                        groupes.RemoveAt(i2)
                        fusion = True
                        Exit For
                    End If
                Next
                If fusion Then Exit For
            Next
        End While

        ' Étape 5 : reconstruction des parents
        Dim parents As New List(Of (Integer, Single(,), Single, Single, Single))
        ' Operator lists are built once for all groups, element k of operator i going to row k \
        ' 3, column k Mod 3.
        Dim sym_parent As New List(Of Single(,))
        Dim sym_enfant As New List(Of Single(,))
        For isym1 As Integer = 0 To Nbsymgr1 - 1
            Dim s1(2, 2) As Single
            s1(0, 0) = CSng(symgr1_0(isym1))
            s1(0, 1) = CSng(symgr1_1(isym1))
            s1(0, 2) = CSng(symgr1_2(isym1))
            s1(1, 0) = CSng(symgr1_3(isym1))
            s1(1, 1) = CSng(symgr1_4(isym1))
            s1(1, 2) = CSng(symgr1_5(isym1))
            s1(2, 0) = CSng(symgr1_6(isym1))
            s1(2, 1) = CSng(symgr1_7(isym1))
            s1(2, 2) = CSng(symgr1_8(isym1))
            sym_parent.Add(s1)
        Next
        For isym2 As Integer = 0 To Nbsymgr2 - 1
            Dim s2(2, 2) As Single
            s2(0, 0) = CSng(symgr2_0(isym2))
            s2(0, 1) = CSng(symgr2_1(isym2))
            s2(0, 2) = CSng(symgr2_2(isym2))
            s2(1, 0) = CSng(symgr2_3(isym2))
            s2(1, 1) = CSng(symgr2_4(isym2))
            s2(1, 2) = CSng(symgr2_5(isym2))
            s2(2, 0) = CSng(symgr2_6(isym2))
            s2(2, 1) = CSng(symgr2_7(isym2))
            s2(2, 2) = CSng(symgr2_8(isym2))
            sym_enfant.Add(s2)
        Next

        Dim matrice_enfant As Func(Of Integer, Single(,)) =
            Function(idMat As Integer)
                Dim eul() As Single = Public_Functions.EULERtrans1D(GrEul(idMat).fi1, GrEul(idMat).fi, GrEul(idMat).fi2)
                Return New Single(,) {{eul(0), eul(1), eul(2)}, {eul(3), eul(4), eul(5)}, {eul(6), eul(7), eul(8)}}
            End Function
        Dim numParent As Integer = 0
        ' Each group is reconstructed on its own; numParent advances even when a group fails,
        ' keeping it equal to the group's 1-based position in groupes.
        For Each groupe In groupes
            numParent += 1
            Dim enfants As New List(Of Integer)(groupe)
            Try
                Dim res = ReconstructParentFromGroup(enfants, matrice_enfant, sym_parent, sym_enfant, matOR, 0.0001F)
                Dim mat_parent As Single(,) = res.Item1
                Dim angle_phi1 As Single = res.Item2
                Dim angle_Phi As Single = res.Item3
                Dim angle_phi2 As Single = res.Item4
                parents.Add((numParent, mat_parent, angle_phi1, angle_Phi, angle_phi2))
                Console.WriteLine($"Parent {numParent}: φ1={angle_phi1:F2}°, Φ={angle_Phi:F2}°, φ2={angle_phi2:F2}° ({enfants.Count} enfants)")
            Catch ex As Exception
                Console.WriteLine($"Erreur reconstruction parent {numParent}: {ex.Message}")
            End Try
        Next

        ' carte des parents et angles d'Euler
        Dim carte_parents(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1, 2, 2) As Single
        Dim parent_du_grain As New Dictionary(Of Integer, (Single(,), Single, Single, Single))
        ' Every grain of a reconstructed group gets the group's parent matrix and its three Euler
        ' angles.
        For Each p In parents
            For Each idEnf In groupes(p.Item1 - 1)
                parent_du_grain(idEnf) = (p.Item2, p.Item3, p.Item4, p.Item5)
            Next
        Next
        For ix As Integer = 0 To lo_EBSD.NbpixX - 1
            For iy As Integer = 0 To lo_EBSD.NbpixY - 1
                Dim idg As Integer = igrain(ix, iy)
                If parent_du_grain.ContainsKey(idg) Then
                    Dim p = parent_du_grain(idg)
                    For i1 As Integer = 0 To 2
                        For i2 As Integer = 0 To 2
                            carte_parents(ix, iy, i1, i2) = p.Item1(i1, i2)
                        Next
                    Next
                    ' The pixel's Euler angles are replaced by the parent's, in degrees as
                    ' produced by ReconstructParentFromGroup.
                    lo_EBSD.Phi1(ix, iy) = p.Item2
                    lo_EBSD.Phi0(ix, iy) = p.Item3
                    lo_EBSD.Phi2(ix, iy) = p.Item4
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds nbSym operators as 3×3 Single matrices, reading element k of operator i from array
    ''' k, so sym0..sym2 fill row 0, sym3..sym5 row 1 and sym6..sym8 row 2. nbSym 0 gives an empty
    ''' list, and each operator gets its own array.
    ''' </summary>
    Public Function BuildSymListFromArrays(nbSym As Integer, sym0 As Double(), sym1 As Double(), sym2 As Double(), sym3 As Double(), sym4 As Double(), sym5 As Double(), sym6 As Double(), sym7 As Double(), sym8 As Double()) As List(Of Single(,))
        Dim liste As New List(Of Single(,))
        For isym As Integer = 0 To nbSym - 1
            Dim s(2, 2) As Single
            s(0, 0) = CSng(sym0(isym))
            s(0, 1) = CSng(sym1(isym))
            s(0, 2) = CSng(sym2(isym))
            s(1, 0) = CSng(sym3(isym))
            s(1, 1) = CSng(sym4(isym))
            s(1, 2) = CSng(sym5(isym))
            s(2, 0) = CSng(sym6(isym))
            s(2, 1) = CSng(sym7(isym))
            s(2, 2) = CSng(sym8(isym))
            liste.Add(s)
        Next
        Return liste
    End Function

    ''' <summary>
    ''' Each child yields one candidate parent for every pair of child and parent operators: inverse
    ''' parent operator × inverse relation × inverse child operator × child matrix,
    ''' re-orthonormalised. Candidates are clustered within prec, and the largest cluster is
    ''' averaged, re-orthonormalised and returned with its Bunge Euler angles in degrees. Example: 3
    ''' children with 24 operators on each side give 3·24·24 = 1728 candidates.
    ''' </summary>
    Public Function ReconstructParentFromGroup(enfants_ids As List(Of Integer), GetChildMatrix As Func(Of Integer, Single(,)), sym_parent_list As List(Of Single(,)), sym_enfant_list As List(Of Single(,)), mat_de_rot_OR As Single(,), prec As Single) As (Single(,), Single, Single, Single)
        ' The relation matrix is inverted once for all candidates; a near-zero determinant throws
        ' from MatInverse, and the callers' Try blocks catch it.
        Dim invOR As Single(,) = MatInverse(mat_de_rot_OR)
        Dim candidats As New List(Of Single(,))

        ' toutes les orientations parentes possibles de chaque enfant
        For Each idEnf In enfants_ids
            Dim mEnfant As Single(,) = GetChildMatrix(idEnf)
            For Each symE In sym_enfant_list
                For Each symP In sym_parent_list
                    ' For an orthonormal operator the inverse equals its transpose up to Single
                    ' round-off; a singular operator would throw here.
                    Dim invSymE As Single(,) = MatInverse(symE)
                    Dim invSymP As Single(,) = MatInverse(symP)
                    Dim t1 As Single(,) = MatMulX(invSymE, mEnfant)
                    Dim t2 As Single(,) = MatMulX(invOR, t1)
                    ' Order matters: the child operator acts next to the child matrix, then the
                    ' inverse relation, then the parent operator on the far left; swapping any two
                    ' factors gives a different candidate.
                    Dim candidat As Single(,) = MatMulX(invSymP, t2)
                    candidat = OrthoNormalize(candidat)
                    candidats.Add(candidat)
                Next
            Next
        Next

        ' regroupement des candidats identiques
        Dim clusters As New List(Of List(Of Single(,)))
        ' First-fit clustering: a candidate joins the first cluster whose first member lies within
        ' Frobenius distance prec, otherwise it starts a new cluster. Membership is judged against
        ' the first member only, so the outcome depends on candidate order.
        For Each cand In candidats
            Dim trouve As Boolean = False
            For Each cl In clusters
                If AreMatricesEqual(cand, cl(0), prec) Then
                    cl.Add(cand)
                    trouve = True
                    Exit For
                End If
            Next
            If Not trouve Then
                Dim nouveau As New List(Of Single(,))
                nouveau.Add(cand)
                clusters.Add(nouveau)
            End If
        Next

        ' Reached only with an empty child list or an empty operator list, since otherwise every
        ' candidate lands in some cluster.
        If clusters.Count = 0 Then
            Throw New Exception("Aucune candidate parent")
        End If

        ' le cluster le plus peuplé donne le parent
        Dim meilleur As List(Of Single(,)) = clusters.OrderByDescending(Function(clu) clu.Count).First()
        ' Element-wise mean of the largest cluster; the mean of nearly equal rotations is close to
        ' a rotation, and OrthoNormalize below turns it back into one. With equal cluster sizes
        ' the cluster created first wins, as OrderByDescending is stable.
        Dim somme(2, 2) As Single
        For Each mat In meilleur
            For ii As Integer = 0 To 2
                For jj As Integer = 0 To 2
                    somme(ii, jj) += mat(ii, jj)
                Next
            Next
        Next
        Dim nb As Single = meilleur.Count
        For ii As Integer = 0 To 2
            For jj As Integer = 0 To 2
                somme(ii, jj) /= nb
            Next
        Next
        ' Removes the small shrinkage and skew that averaging leaves, so MatToEulerBunge receives
        ' a proper rotation.
        Dim mat_parent As Single(,) = OrthoNormalize(somme)
        ' MatToEulerBunge returns radians, converted to degrees in the return statement.
        Dim eul As (Double, Double, Double) = MatToEulerBunge(mat_parent)
        Dim phi1 As Double = eul.Item1
        Dim PhiAngle As Double = eul.Item2
        Dim phi2 As Double = eul.Item3
        Return (mat_parent, CSng(phi1 * 180 / Math.PI), CSng(PhiAngle * 180 / Math.PI), CSng(phi2 * 180 / Math.PI))
    End Function

    ''' <summary>
    ''' Plain 3×3 product A·B accumulated in Single; res is a new array, so A and B may be the same
    ''' matrix.
    ''' </summary>
    Public Function MatMulX(A As Single(,), B As Single(,)) As Single(,)
        Dim res(2, 2) As Single
        For i As Integer = 0 To 2
            For j As Integer = 0 To 2
                Dim s As Single = 0
                For k As Integer = 0 To 2
                    s += A(i, k) * B(k, j)
                Next
                res(i, j) = s
            Next
        Next
        Return res
    End Function

    ''' <summary>
    ''' Returns a new transposed 3×3 array; the input is left unchanged.
    ''' </summary>
    Public Function MatTranspose(A As Single(,)) As Single(,)
        Dim res(2, 2) As Single
        For i As Integer = 0 To 2
            For j As Integer = 0 To 2
                res(i, j) = A(j, i)
            Next
        Next
        Return res
    End Function

    ''' <summary>
    ''' Inverse by cofactors divided by the determinant expanded along the first row; a determinant
    ''' below 1e-12 in magnitude throws. For a rotation the determinant is 1 and the result equals
    ''' the transpose, e.g. rows (0,-1,0), (1,0,0), (0,0,1) invert to rows (0,1,0), (-1,0,0),
    ''' (0,0,1).
    ''' </summary>
    Public Function MatInverse(mat As Single(,)) As Single(,)
        Dim m11 As Single = mat(0, 0)
        Dim m12 As Single = mat(0, 1)
        Dim m13 As Single = mat(0, 2)
        Dim m21 As Single = mat(1, 0)
        Dim m22 As Single = mat(1, 1)
        Dim m23 As Single = mat(1, 2)
        Dim m31 As Single = mat(2, 0)
        Dim m32 As Single = mat(2, 1)
        Dim m33 As Single = mat(2, 2)
        Dim det As Single = m11 * (m22 * m33 - m23 * m32) - m12 * (m21 * m33 - m23 * m31) + m13 * (m21 * m32 - m22 * m31)
        If Math.Abs(det) < 1.0E-12F Then
            Throw New Exception("MatInverse: matrice singulière")
        End If
        Return New Single(,) {
            {(m22 * m33 - m23 * m32) / det, -(m12 * m33 - m13 * m32) / det, (m12 * m23 - m13 * m22) / det},
            {-(m21 * m33 - m23 * m31) / det, (m11 * m33 - m13 * m31) / det, -(m11 * m23 - m13 * m21) / det},
            {(m21 * m32 - m22 * m31) / det, -(m11 * m32 - m12 * m31) / det, (m11 * m22 - m12 * m21) / det}}
    End Function

    ''' <summary>
    ''' Uses the first three elements only, whatever the array lengths.
    ''' </summary>
    Public Function DotVec(a As Single(), b As Single()) As Single
        Return a(0) * b(0) + a(1) * b(1) + a(2) * b(2)
    End Function

    ''' <summary>
    ''' Below a length of 1e-12 the input array itself is returned, not a copy, so a zero vector
    ''' stays zero instead of turning into NaN.
    ''' </summary>
    Public Function NormalizeVec(a As Single()) As Single()
        Dim res As Single()
        Dim n As Single = CSng(Math.Sqrt(DotVec(a, a)))
        If n < 1.0E-12F Then
            res = a
        Else
            res = {a(0) / n, a(1) / n, a(2) / n}
        End If
        Return res
    End Function

    Public Function ScaleVec(a As Single(), s As Single) As Single()
        Return {a(0) * s, a(1) * s, a(2) * s}
    End Function

    Public Function SubVec(a As Single(), b As Single()) As Single()
        Return {a(0) - b(0), a(1) - b(1), a(2) - b(2)}
    End Function

    ''' <summary>
    ''' Right-handed cross product, e.g. (1,0,0) × (0,1,0) = (0,0,1).
    ''' </summary>
    Public Function CrossVec(a As Single(), b As Single()) As Single()
        Return {a(1) * b(2) - a(2) * b(1), a(2) * b(0) - a(0) * b(2), a(0) * b(1) - a(1) * b(0)}
    End Function

    ''' <summary>
    ''' Only the first two columns of the input are read; the third is rebuilt as their cross
    ''' product, so with two independent columns the result is orthonormal with determinant +1. If
    ''' the second column is parallel to the first, it becomes zero after the projection, and the
    ''' second and third columns of the result are zero.
    ''' </summary>
    Public Function OrthoNormalize(mat As Single(,)) As Single(,)
        ' Gram-Schmidt sur les deux premières colonnes, la troisième par produit vectoriel
        Dim col1 As Single() = {mat(0, 0), mat(1, 0), mat(2, 0)}
        Dim col2 As Single() = {mat(0, 1), mat(1, 1), mat(2, 1)}
        col1 = NormalizeVec(col1)
        ' Example: columns (2,0,0) and (1,1,0) give first column (1,0,0), projection (1,0,0),
        ' second column (0,1,0) and third column (0,0,1).
        Dim proj As Single() = ScaleVec(col1, DotVec(col1, col2))
        col2 = SubVec(col2, proj)
        col2 = NormalizeVec(col2)
        Dim col3 As Single() = CrossVec(col1, col2)
        Dim res(2, 2) As Single
        For i As Integer = 0 To 2
            res(i, 0) = col1(i)
            res(i, 1) = col2(i)
            res(i, 2) = col3(i)
        Next
        Return res
    End Function

    ''' <summary>
    ''' Frobenius distance test: the square root of the summed squared element differences must not
    ''' exceed tol. Example: one element off by 0.00005 gives 0.00005, equal under the 0.0001
    ''' tolerance of the reconstruction; two elements off by 0.0001 give about 0.000141, not equal.
    ''' </summary>
    Public Function AreMatricesEqual(A As Single(,), B As Single(,), tol As Single) As Boolean
        Dim somme As Double = 0
        For i As Integer = 0 To 2
            For j As Integer = 0 To 2
                Dim diff As Double = A(i, j) - B(i, j)
                somme += diff * diff
            Next
        Next
        Return Math.Sqrt(somme) <= tol
    End Function

    ''' <summary>
    ''' Reads the matrix in the Bunge layout: r33 = cos Φ, (r31, -r32) are proportional to (sin φ1,
    ''' cos φ1), and (r13, r23) to (sin φ2, cos φ2). All angles are in radians; φ1 and φ2 come from
    ''' Atan2, so they lie in (-π, π] rather than [0, 2π).
    ''' </summary>
    Public Function MatToEulerBunge(M As Single(,)) As (Double, Double, Double)
        Dim r11 As Single = M(0, 0)
        Dim r12 As Single = M(0, 1)
        Dim r13 As Single = M(0, 2)
        Dim r21 As Single = M(1, 0)
        Dim r22 As Single = M(1, 1)
        Dim r23 As Single = M(1, 2)
        Dim r31 As Single = M(2, 0)
        Dim r32 As Single = M(2, 1)
        Dim r33 As Single = M(2, 2)
        ' Clamping keeps Acos in its domain when Single round-off pushes r33 just past ±1.
        Dim PhiAngle As Double = Math.Acos(Clamp(r33, -1, 1))
        Dim phi1, phi2 As Double
        ' At Φ = 0 or π only a combination of φ1 and φ2 is defined, so φ1 is set to 0 and the
        ' in-plane angle goes into φ2; at Φ = π that combination is φ1 - φ2, hence the sign change
        ' on r12. Since r33 is a Single, only a value of exactly ±1 gives an Acos this close to 0
        ' or π.
        If Math.Abs(PhiAngle - Math.PI) < 0.000000001 Then
            phi1 = 0
            phi2 = Math.Atan2(-r12, r11)
        ElseIf Math.Abs(PhiAngle) < 0.000000001 Then
            phi1 = 0
            phi2 = Math.Atan2(r12, r11)
        Else
            phi1 = Math.Atan2(r31, -r32)
            phi2 = Math.Atan2(r13, r23)
        End If
        Return (phi1, PhiAngle, phi2)
    End Function

    ''' <summary>
    ''' Returns x limited to [a, b]. A NaN input passes through unchanged because both comparisons
    ''' fail, and with a &gt; b every x below a returns a.
    ''' </summary>
    Public Function Clamp(x As Double, a As Double, b As Double) As Double
        Dim res As Double
        If x < a Then
            res = a
        ElseIf x > b Then
            res = b
        Else
            res = x
        End If
        Return res
    End Function

    ''' <summary>
    ''' Scores each boundary between a pixel and its four neighbours against each relation: the
    ''' smallest angle left after applying the relation and both phases' operators, in radians, is
    ''' stored in CSL_detect_new_D for a pixel's right boundary and CSL_detect_new_B for its lower
    ''' one. Boundaries within tolerance get the best relation's index; the method then counts
    ''' tagged boundaries per relation, fills volfraccsl and volfraccsl_totalbound and draws one map
    ''' layer named after the first relation.
    ''' </summary>
    Public Sub find_OR_for_GR()
        Dim mat_pix(2, 2) As Single
        Dim mat_voisin(2, 2) As Single
        Dim VPS2D1GT, VPS2D2GT, VPS2D1R, VPS2D2R As Declaration_indexation.VecteurIndexation
        Dim cosmax As Double = 0.999999999999999

        ' One record per pixel at index iy·NbpixX + ix; an id of -1 marks a boundary not tagged
        ' with any relation.
        ReDim CSL_detect_new_B(lo_EBSD.nbpix - 1)
        ReDim CSL_detect_new_D(lo_EBSD.nbpix - 1)

        Dim nbboun As Integer
        Dim imin_gauche, imin_droite, imin_bas, imin_haut As Integer
        Dim desomin_gauche, desomin_droite, desomin_haut, desomin_bas As Single

        ' Every record starts untagged; deso_tot keeps its default 0 until a score is written.
        For ipix As Integer = 0 To lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1
            CSL_detect_new_D(ipix).id = -1
            CSL_detect_new_B(ipix).id = -1
        Next

        ReDim volfraccsl(Gr_nbOR - 1)
        ReDim volfraccsl_totalbound(Gr_nbOR - 1)

        Public_Functions.debut_PGB("Finding O.R.", 0, 0)

        ' Adjacency counts indexed by the two phase numbers from 0 to Nbphase inclusive, so pairs
        ' involving phase 0 fit in the table.
        Dim ctsl(lo_EBSD.Nbphase, lo_EBSD.Nbphase) As Integer

        For ix As Integer = 0 To lo_EBSD.NbpixX - 1
            Public_Functions.active_PGB(ix, lo_EBSD.NbpixX - 1, 0, 0)
            For iy As Integer = 0 To lo_EBSD.NbpixY - 1
                Dim ixy As Integer = iy * lo_EBSD.NbpixX + ix
                If lo_EBSD.Phase(ix, iy) <> 0 Then
                    mat_pix = Public_Functions.EULERtrans(lo_EBSD.Phi1(ix, iy), lo_EBSD.Phi0(ix, iy), lo_EBSD.Phi2(ix, iy))
                    ' Smallest deviation found so far for each side of this pixel across
                    ' relations, reset for every pixel so each pixel's sides start fresh.
                    desomin_gauche = Single.MaxValue
                    desomin_droite = Single.MaxValue
                    desomin_haut = Single.MaxValue
                    desomin_bas = Single.MaxValue

                    ' The relation's matOR and operator tables are rebuilt inside this loop, once
                    ' for every pixel and relation, from the Gr_csl arrays and lo_EBSD.
                    For ior As Integer = 0 To Gr_nbOR - 1
                        Dim phase1 As Single = Gr_csl_pha1(ior)
                        Dim phase2 As Single = Gr_csl_pha2(ior)

                        VPS2D1GT.x = GR_csl_h1(ior)
                        VPS2D1GT.y = GR_csl_k1(ior)
                        VPS2D1GT.z = GR_csl_l1(ior)
                        VPS2D2GT.x = Gr_csl_h2(ior)
                        VPS2D2GT.y = Gr_csl_k2(ior)
                        VPS2D2GT.z = Gr_csl_l2(ior)

                        VPS2D1R.x = GR_csl_u1(ior)
                        VPS2D1R.y = GR_csl_v1(ior)
                        VPS2D1R.z = GR_csl_w1(ior)
                        VPS2D2R.x = Gr_csl_u2(ior)
                        VPS2D2R.y = Gr_csl_v2(ior)
                        VPS2D2R.z = Gr_csl_w2(ior)

                        If lo_EBSD.les_phases(phase1 - 1).SystemCrist = "Hexagonal" Then
                            VPS2D1GT = Public_Functions.miller_bravais_to_miller(VPS2D1GT.x, VPS2D1GT.y, VPS2D1GT.z,
                                                                                 lo_EBSD.les_phases(phase1 - 1).latt_c / lo_EBSD.les_phases(phase1 - 1).latt_a, "plan",
                                                                                 EBSD_Interface.RB_y_in_a.Checked)
                            VPS2D1R = Public_Functions.miller_bravais_to_miller(VPS2D1R.x, VPS2D1R.y, VPS2D1R.z,
                                                                                 lo_EBSD.les_phases(phase1 - 1).latt_c / lo_EBSD.les_phases(phase1 - 1).latt_a, "direction",
                                                                                 EBSD_Interface.RB_y_in_a.Checked)
                        End If

                        If lo_EBSD.les_phases(phase2 - 1).SystemCrist = "Hexagonal" Then
                            VPS2D2GT = Public_Functions.miller_bravais_to_miller(VPS2D2GT.x, VPS2D2GT.y, VPS2D2GT.z,
                                                                                 lo_EBSD.les_phases(phase2 - 1).latt_c / lo_EBSD.les_phases(phase2 - 1).latt_a, "plan",
                                                                                 EBSD_Interface.RB_y_in_a.Checked)
                            VPS2D2R = Public_Functions.miller_bravais_to_miller(VPS2D2R.x, VPS2D2R.y, VPS2D2R.z,
                                                                                 lo_EBSD.les_phases(phase2 - 1).latt_c / lo_EBSD.les_phases(phase2 - 1).latt_a, "direction",
                                                                                 EBSD_Interface.RB_y_in_a.Checked)
                        End If

                        VPS2D1GT = Public_Functions.Normalise_Vect(VPS2D1GT)
                        VPS2D2GT = Public_Functions.Normalise_Vect(VPS2D2GT)
                        VPS2D1R = Public_Functions.Normalise_Vect(VPS2D1R)
                        VPS2D2R = Public_Functions.Normalise_Vect(VPS2D2R)

                        Dim mata As Single(,) = {{VPS2D1GT.x, VPS2D1R.x, VPS2D1GT.y * VPS2D1R.z - VPS2D1GT.z * VPS2D1R.y},
                                                 {VPS2D1GT.y, VPS2D1R.y, VPS2D1GT.z * VPS2D1R.x - VPS2D1GT.x * VPS2D1R.z},
                                                 {VPS2D1GT.z, VPS2D1R.z, VPS2D1GT.x * VPS2D1R.y - VPS2D1GT.y * VPS2D1R.x}}

                        Dim matb(2, 2) As Single
                        matb(0, 0) = VPS2D2GT.x
                        matb(0, 1) = VPS2D2R.x
                        matb(0, 2) = VPS2D2GT.y * VPS2D2R.z - VPS2D2GT.z * VPS2D2R.y
                        matb(1, 0) = VPS2D2GT.y
                        matb(1, 1) = VPS2D2R.y
                        matb(1, 2) = VPS2D2GT.z * VPS2D2R.x - VPS2D2GT.x * VPS2D2R.z
                        matb(2, 0) = VPS2D2GT.z
                        matb(2, 1) = VPS2D2R.z
                        matb(2, 2) = VPS2D2GT.x * VPS2D2R.y - VPS2D2GT.y * VPS2D2R.x
                        matb = Public_Functions.Mat_transpose(matb)

                        Dim matOR(2, 2) As Single
                        ' matOR maps the second phase's normal and direction onto the first
                        ' phase's ones, as in the reconstruction methods.
                        matOR = Public_Functions.matmul(mata, matb, 2)

                        Dim sym1(2, 2) As Single
                        Dim sym2(2, 2) As Single
                        Dim symgr1_0(48) As Double
                        Dim symgr1_1(48) As Double
                        Dim symgr1_2(48) As Double
                        Dim symgr1_3(48) As Double
                        Dim symgr1_4(48) As Double
                        Dim symgr1_5(48) As Double
                        Dim symgr1_6(48) As Double
                        Dim symgr1_7(48) As Double
                        Dim symgr1_8(48) As Double
                        Dim symgr2_0(48) As Double
                        Dim symgr2_1(48) As Double
                        Dim symgr2_2(48) As Double
                        Dim symgr2_3(48) As Double
                        Dim symgr2_4(48) As Double
                        Dim symgr2_5(48) As Double
                        Dim symgr2_6(48) As Double
                        Dim symgr2_7(48) As Double
                        Dim symgr2_8(48) As Double

                        Dim Nbsymgr1 As Integer = lo_EBSD.LesMatSyms(phase1 - 1).Rows.Count
                        For isym = 0 To Nbsymgr1 - 1
                            symgr1_0(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(0))
                            symgr1_1(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(1))
                            symgr1_2(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(2))
                            symgr1_3(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(3))
                            symgr1_4(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(4))
                            symgr1_5(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(5))
                            symgr1_6(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(6))
                            symgr1_7(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(7))
                            symgr1_8(isym) = CDbl(lo_EBSD.LesMatSyms(phase1 - 1).Rows(isym)(8))
                        Next isym
                        Dim Nbsymgr2 As Integer = lo_EBSD.LesMatSyms(phase2 - 1).Rows.Count
                        For isym = 0 To Nbsymgr2 - 1
                            symgr2_0(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(0))
                            symgr2_1(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(1))
                            symgr2_2(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(2))
                            symgr2_3(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(3))
                            symgr2_4(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(4))
                            symgr2_5(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(5))
                            symgr2_6(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(6))
                            symgr2_7(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(7))
                            symgr2_8(isym) = CDbl(lo_EBSD.LesMatSyms(phase2 - 1).Rows(isym)(8))
                        Next isym

                        ' voisin de droite
                        If ix < lo_EBSD.NbpixX - 1 AndAlso lo_EBSD.Phase(ix + 1, iy) > 0 AndAlso (Gr_csl_pha2(ior) = lo_EBSD.Phase(ix, iy) And Gr_csl_pha1(ior) = lo_EBSD.Phase(ix + 1, iy)) Then
                            ' This branch runs only when the right neighbour exists, has a phase,
                            ' and the relation names this pixel's phase as its second phase and
                            ' the neighbour's as its first. For a relation between two different
                            ' phases each boundary is therefore scored from one side only.
                            mat_voisin = Public_Functions.EULERtrans(lo_EBSD.Phi1(ix + 1, iy), lo_EBSD.Phi0(ix + 1, iy), lo_EBSD.Phi2(ix + 1, iy))
                            Dim deso As Single = Single.MaxValue
                            Dim tracemax As Single = Single.MinValue
                            ' Searches all pairs of first- and second-phase operators; the largest
                            ' trace gives the smallest angle through cos θ = (trace - 1)/2,
                            ' snapped to ±1 beyond cosmax.
                            For isym1 As Integer = 0 To Nbsymgr1 - 1
                                sym1(0, 0) = CSng(symgr1_0(isym1))
                                sym1(0, 1) = CSng(symgr1_1(isym1))
                                sym1(0, 2) = CSng(symgr1_2(isym1))
                                sym1(1, 0) = CSng(symgr1_3(isym1))
                                sym1(1, 1) = CSng(symgr1_4(isym1))
                                sym1(1, 2) = CSng(symgr1_5(isym1))
                                sym1(2, 0) = CSng(symgr1_6(isym1))
                                sym1(2, 1) = CSng(symgr1_7(isym1))
                                sym1(2, 2) = CSng(symgr1_8(isym1))
                                For isym2 As Integer = 0 To Nbsymgr2 - 1
                                    sym2(0, 0) = CSng(symgr2_0(isym2))
                                    sym2(0, 1) = CSng(symgr2_1(isym2))
                                    sym2(0, 2) = CSng(symgr2_2(isym2))
                                    sym2(1, 0) = CSng(symgr2_3(isym2))
                                    sym2(1, 1) = CSng(symgr2_4(isym2))
                                    sym2(1, 2) = CSng(symgr2_5(isym2))
                                    sym2(2, 0) = CSng(symgr2_6(isym2))
                                    sym2(2, 1) = CSng(symgr2_7(isym2))
                                    sym2(2, 2) = CSng(symgr2_8(isym2))
                                    ' m3 = mat_voisin · sym1 · matOR · sym2, built right to left;
                                    ' the trace below is the element-wise product of m3 and
                                    ' mat_pix summed, i.e. trace(m3ᵀ·mat_pix).
                                    Dim m1 As Single(,) = Public_Functions.matmul(matOR, sym2, 2)
                                    Dim m2 As Single(,) = Public_Functions.matmul(sym1, m1, 2)
                                    Dim m3 As Single(,) = Public_Functions.matmul(mat_voisin, m2, 2)
                                    Dim trace As Single = m3(0, 0) * mat_pix(0, 0) + m3(1, 0) * mat_pix(1, 0) + m3(2, 0) * mat_pix(2, 0) + m3(0, 1) * mat_pix(0, 1) + m3(1, 1) * mat_pix(1, 1) + m3(2, 1) * mat_pix(2, 1) + m3(0, 2) * mat_pix(0, 2) + m3(1, 2) * mat_pix(1, 2) + m3(2, 2) * mat_pix(2, 2)
                                    ' deso_tot is written only when the trace improves, so after
                                    ' both loops it holds the smallest angle over all operator
                                    ' pairs for the current relation, in radians.
                                    If trace > tracemax Then
                                        tracemax = trace
                                        Dim cosdeso As Single = (tracemax - 1) / 2
                                        If Math.Abs(cosdeso) > cosmax Then cosdeso /= Math.Abs(cosdeso)
                                        deso = CSng(Math.Abs(Math.Acos(cosdeso)))
                                        CSL_detect_new_D(ixy).deso_tot = deso
                                    End If
                                Next
                            Next
                            ' desomin_droite and imin_droite track the relation with the smallest
                            ' deviation for this boundary so far; the id written below is that
                            ' best relation, not necessarily the current one.
                            If CSL_detect_new_D(ixy).deso_tot < desomin_droite Then
                                desomin_droite = CSL_detect_new_D(ixy).deso_tot
                                imin_droite = ior
                            End If
                            ' The tolerance is given per relation in degrees and converted to
                            ' radians. Example: with a 3-degree tolerance (0.0524 rad), a
                            ' deviation of 0.03 rad (1.72 degrees) tags the boundary.
                            If CSL_detect_new_D(ixy).deso_tot <= Gr_csl_plane_tol(ior) * Math.PI / 180 Then
                                CSL_detect_new_D(ixy).id = imin_droite
                            End If
                        End If

                        ' voisin de gauche
                        If ix > 0 AndAlso lo_EBSD.Phase(ix - 1, iy) > 0 AndAlso (Gr_csl_pha2(ior) = lo_EBSD.Phase(ix, iy) And Gr_csl_pha1(ior) = lo_EBSD.Phase(ix - 1, iy)) Then
                            ' Left neighbour: the score goes into record ixy - 1, which is the
                            ' left pixel's right boundary, the same record that pixel's own
                            ' right-neighbour test uses.
                            mat_voisin = Public_Functions.EULERtrans(lo_EBSD.Phi1(ix - 1, iy), lo_EBSD.Phi0(ix - 1, iy), lo_EBSD.Phi2(ix - 1, iy))
                            Dim deso As Single = Single.MaxValue
                            Dim tracemax As Single = Single.MinValue
                            Dim traces(Nbsymgr1 * Nbsymgr2 - 1) As Single
                            Dim itrace As Integer = -1
                            For isym1 As Integer = 0 To Nbsymgr1 - 1
                                sym1(0, 0) = CSng(symgr1_0(isym1))
                                sym1(0, 1) = CSng(symgr1_1(isym1))
                                sym1(0, 2) = CSng(symgr1_2(isym1))
                                sym1(1, 0) = CSng(symgr1_3(isym1))
                                sym1(1, 1) = CSng(symgr1_4(isym1))
                                sym1(1, 2) = CSng(symgr1_5(isym1))
                                sym1(2, 0) = CSng(symgr1_6(isym1))
                                sym1(2, 1) = CSng(symgr1_7(isym1))
                                sym1(2, 2) = CSng(symgr1_8(isym1))
                                For isym2 As Integer = 0 To Nbsymgr2 - 1
                                    sym2(0, 0) = CSng(symgr2_0(isym2))
                                    sym2(0, 1) = CSng(symgr2_1(isym2))
                                    sym2(0, 2) = CSng(symgr2_2(isym2))
                                    sym2(1, 0) = CSng(symgr2_3(isym2))
                                    sym2(1, 1) = CSng(symgr2_4(isym2))
                                    sym2(1, 2) = CSng(symgr2_5(isym2))
                                    sym2(2, 0) = CSng(symgr2_6(isym2))
                                    sym2(2, 1) = CSng(symgr2_7(isym2))
                                    sym2(2, 2) = CSng(symgr2_8(isym2))
                                    Dim m1 As Single(,) = Public_Functions.matmul(matOR, sym2, 2)
                                    Dim m2 As Single(,) = Public_Functions.matmul(sym1, m1, 2)
                                    Dim m3 As Single(,) = Public_Functions.matmul(mat_voisin, m2, 2)
                                    Dim trace As Single = m3(0, 0) * mat_pix(0, 0) + m3(1, 0) * mat_pix(1, 0) + m3(2, 0) * mat_pix(2, 0) + m3(0, 1) * mat_pix(0, 1) + m3(1, 1) * mat_pix(1, 1) + m3(2, 1) * mat_pix(2, 1) + m3(0, 2) * mat_pix(0, 2) + m3(1, 2) * mat_pix(1, 2) + m3(2, 2) * mat_pix(2, 2)
                                    itrace += 1
                                    traces(itrace) = trace
                                    If trace > tracemax Then
                                        tracemax = trace
                                        Dim cosdeso As Single = (tracemax - 1) / 2
                                        If Math.Abs(cosdeso) > cosmax Then cosdeso /= Math.Abs(cosdeso)
                                        deso = CSng(Math.Abs(Math.Acos(cosdeso)))
                                        CSL_detect_new_D(ixy - 1).deso_tot = deso
                                    End If
                                Next
                            Next
                            If CSL_detect_new_D(ixy - 1).deso_tot < desomin_gauche Then
                                desomin_gauche = CSL_detect_new_D(ixy - 1).deso_tot
                                imin_gauche = ior
                            End If
                            If CSL_detect_new_D(ixy - 1).deso_tot <= Gr_csl_plane_tol(ior) * Math.PI / 180 Then
                                CSL_detect_new_D(ixy - 1).id = imin_gauche
                            End If
                        End If

                        ' voisin du haut
                        If iy > 0 AndAlso lo_EBSD.Phase(ix, iy - 1) > 0 AndAlso (Gr_csl_pha2(ior) = lo_EBSD.Phase(ix, iy) And Gr_csl_pha1(ior) = lo_EBSD.Phase(ix, iy - 1)) Then
                            ' Upper neighbour: record ixy - NbpixX is the upper pixel's lower
                            ' boundary, so vertical boundaries always live in B records.
                            mat_voisin = Public_Functions.EULERtrans(lo_EBSD.Phi1(ix, iy - 1), lo_EBSD.Phi0(ix, iy - 1), lo_EBSD.Phi2(ix, iy - 1))
                            Dim deso As Single = Single.MaxValue
                            Dim tracemax As Single = Single.MinValue
                            For isym1 As Integer = 0 To Nbsymgr1 - 1
                                sym1(0, 0) = CSng(symgr1_0(isym1))
                                sym1(0, 1) = CSng(symgr1_1(isym1))
                                sym1(0, 2) = CSng(symgr1_2(isym1))
                                sym1(1, 0) = CSng(symgr1_3(isym1))
                                sym1(1, 1) = CSng(symgr1_4(isym1))
                                sym1(1, 2) = CSng(symgr1_5(isym1))
                                sym1(2, 0) = CSng(symgr1_6(isym1))
                                sym1(2, 1) = CSng(symgr1_7(isym1))
                                sym1(2, 2) = CSng(symgr1_8(isym1))
                                For isym2 As Integer = 0 To Nbsymgr2 - 1
                                    sym2(0, 0) = CSng(symgr2_0(isym2))
                                    sym2(0, 1) = CSng(symgr2_1(isym2))
                                    sym2(0, 2) = CSng(symgr2_2(isym2))
                                    sym2(1, 0) = CSng(symgr2_3(isym2))
                                    sym2(1, 1) = CSng(symgr2_4(isym2))
                                    sym2(1, 2) = CSng(symgr2_5(isym2))
                                    sym2(2, 0) = CSng(symgr2_6(isym2))
                                    sym2(2, 1) = CSng(symgr2_7(isym2))
                                    sym2(2, 2) = CSng(symgr2_8(isym2))
                                    Dim m1 As Single(,) = Public_Functions.matmul(matOR, sym2, 2)
                                    Dim m2 As Single(,) = Public_Functions.matmul(sym1, m1, 2)
                                    Dim m3 As Single(,) = Public_Functions.matmul(mat_voisin, m2, 2)
                                    Dim trace As Single = m3(0, 0) * mat_pix(0, 0) + m3(1, 0) * mat_pix(1, 0) + m3(2, 0) * mat_pix(2, 0) + m3(0, 1) * mat_pix(0, 1) + m3(1, 1) * mat_pix(1, 1) + m3(2, 1) * mat_pix(2, 1) + m3(0, 2) * mat_pix(0, 2) + m3(1, 2) * mat_pix(1, 2) + m3(2, 2) * mat_pix(2, 2)
                                    If trace > tracemax Then
                                        tracemax = trace
                                        Dim cosdeso As Single = (tracemax - 1) / 2
                                        If Math.Abs(cosdeso) > cosmax Then cosdeso /= Math.Abs(cosdeso)
                                        deso = CSng(Math.Abs(Math.Acos(cosdeso)))
                                        CSL_detect_new_B(ixy - lo_EBSD.NbpixX).deso_tot = deso
                                    End If
                                Next
                            Next
                            If CSL_detect_new_B(ixy - lo_EBSD.NbpixX).deso_tot < desomin_haut Then
                                desomin_haut = CSL_detect_new_B(ixy - lo_EBSD.NbpixX).deso_tot
                                imin_haut = ior
                            End If
                            If CSL_detect_new_B(ixy - lo_EBSD.NbpixX).deso_tot <= Gr_csl_plane_tol(ior) * Math.PI / 180 Then
                                CSL_detect_new_B(ixy - lo_EBSD.NbpixX).id = imin_haut
                            End If
                        End If

                        ' voisin du bas
                        If iy < lo_EBSD.NbpixY - 1 AndAlso lo_EBSD.Phase(ix, iy + 1) > 0 AndAlso (Gr_csl_pha2(ior) = lo_EBSD.Phase(ix, iy) And Gr_csl_pha1(ior) = lo_EBSD.Phase(ix, iy + 1)) Then
                            ' Lower neighbour: the pixel's own B record, its lower boundary.
                            mat_voisin = Public_Functions.EULERtrans(lo_EBSD.Phi1(ix, iy + 1), lo_EBSD.Phi0(ix, iy + 1), lo_EBSD.Phi2(ix, iy + 1))
                            Dim deso As Single = Single.MaxValue
                            Dim tracemax As Single = Single.MinValue
                            For isym1 As Integer = 0 To Nbsymgr1 - 1
                                sym1(0, 0) = CSng(symgr1_0(isym1))
                                sym1(0, 1) = CSng(symgr1_1(isym1))
                                sym1(0, 2) = CSng(symgr1_2(isym1))
                                sym1(1, 0) = CSng(symgr1_3(isym1))
                                sym1(1, 1) = CSng(symgr1_4(isym1))
                                sym1(1, 2) = CSng(symgr1_5(isym1))
                                sym1(2, 0) = CSng(symgr1_6(isym1))
                                sym1(2, 1) = CSng(symgr1_7(isym1))
                                sym1(2, 2) = CSng(symgr1_8(isym1))
                                For isym2 As Integer = 0 To Nbsymgr2 - 1
                                    sym2(0, 0) = CSng(symgr2_0(isym2))
                                    sym2(0, 1) = CSng(symgr2_1(isym2))
                                    sym2(0, 2) = CSng(symgr2_2(isym2))
                                    sym2(1, 0) = CSng(symgr2_3(isym2))
                                    sym2(1, 1) = CSng(symgr2_4(isym2))
                                    sym2(1, 2) = CSng(symgr2_5(isym2))
                                    sym2(2, 0) = CSng(symgr2_6(isym2))
                                    sym2(2, 1) = CSng(symgr2_7(isym2))
                                    sym2(2, 2) = CSng(symgr2_8(isym2))
                                    Dim m1 As Single(,) = Public_Functions.matmul(matOR, sym2, 2)
                                    Dim m2 As Single(,) = Public_Functions.matmul(sym1, m1, 2)
                                    Dim m3 As Single(,) = Public_Functions.matmul(mat_voisin, m2, 2)
                                    Dim trace As Single = m3(0, 0) * mat_pix(0, 0) + m3(1, 0) * mat_pix(1, 0) + m3(2, 0) * mat_pix(2, 0) + m3(0, 1) * mat_pix(0, 1) + m3(1, 1) * mat_pix(1, 1) + m3(2, 1) * mat_pix(2, 1) + m3(0, 2) * mat_pix(0, 2) + m3(1, 2) * mat_pix(1, 2) + m3(2, 2) * mat_pix(2, 2)
                                    If trace > tracemax Then
                                        tracemax = trace
                                        Dim cosdeso As Single = (tracemax - 1) / 2
                                        If Math.Abs(cosdeso) > cosmax Then cosdeso /= Math.Abs(cosdeso)
                                        deso = CSng(Math.Abs(Math.Acos(cosdeso)))
                                        CSL_detect_new_B(ixy).deso_tot = deso
                                    End If
                                Next
                            Next
                            If CSL_detect_new_B(ixy).deso_tot < desomin_bas Then
                                desomin_bas = CSL_detect_new_B(ixy).deso_tot
                                imin_bas = ior
                            End If
                            If CSL_detect_new_B(ixy).deso_tot <= Gr_csl_plane_tol(ior) * Math.PI / 180 Then
                                CSL_detect_new_B(ixy).id = imin_bas
                            End If
                        End If
                    Next
                End If
            Next
        Next

        ' Determination des joints et des fractions
        For ix As Integer = 0 To lo_EBSD.NbpixX - 1
            For iy As Integer = 0 To lo_EBSD.NbpixY - 1
                Dim ixy As Integer = iy * lo_EBSD.NbpixX + ix
                If lo_EBSD.Phase(ix, iy) > 0 Then
                    ' Counts boundaries once each, right and lower only, when both pixels have a
                    ' phase and the stored boundary angle ttheta (radians) exceeds the
                    ' NUD_MinBoundAngle setting in degrees. This total is the denominator of
                    ' volfraccsl_totalbound.
                    If ix + 1 < lo_EBSD.NbpixX AndAlso lo_EBSD.ttheta(ixy, 0) > EBSD_Interface.NUD_MinBoundAngle.Value * Math.PI / 180 AndAlso lo_EBSD.Phase(ix + 1, iy) > 0 Then
                        nbboun += 1
                    End If
                    If iy + 1 < lo_EBSD.NbpixY AndAlso lo_EBSD.ttheta(ixy, 1) > EBSD_Interface.NUD_MinBoundAngle.Value * Math.PI / 180 AndAlso lo_EBSD.Phase(ix, iy + 1) > 0 Then
                        nbboun += 1
                    End If
                End If

                ' Phase-pair adjacency counts over right and lower neighbours, including pairs
                ' with phase 0; ctsl(a, b) and ctsl(b, a) are summed per relation below, so the
                ' order of the two phases does not matter.
                If ix < lo_EBSD.NbpixX - 1 Then ctsl(lo_EBSD.Phase(ix, iy), lo_EBSD.Phase(ix + 1, iy)) += 1
                If iy < lo_EBSD.NbpixY - 1 Then ctsl(lo_EBSD.Phase(ix, iy), lo_EBSD.Phase(ix, iy + 1)) += 1

                ' Each tagged record adds one to its relation's count; D and B records together
                ' hold every internal boundary once.
                If CSL_detect_new_B(ixy).id > -1 Then
                    volfraccsl(CSL_detect_new_B(ixy).id) += 1
                End If
                If CSL_detect_new_D(ixy).id > -1 Then
                    volfraccsl(CSL_detect_new_D(ixy).id) += 1
                End If
            Next
        Next

        ' volfraccsl_totalbound is computed first because volfraccsl is divided in place next.
        ' Example: 30 tagged records, 200 boundaries above the angle and 120 adjacencies between
        ' the relation's two phases give 0.15 and 0.25.
        For l = 0 To Gr_nbOR - 1
            If nbboun > 0 Then
                volfraccsl_totalbound(l) = volfraccsl(l) / CSng(nbboun)
            Else
                volfraccsl_totalbound(l) = 0
            End If
            If ctsl(Gr_csl_pha1(l), Gr_csl_pha2(l)) +
               ctsl(Gr_csl_pha2(l), Gr_csl_pha1(l)) > 0 Then
                volfraccsl(l) /= (ctsl(Gr_csl_pha1(l), Gr_csl_pha2(l)) +
                       ctsl(Gr_csl_pha2(l), Gr_csl_pha1(l)))
            Else
                volfraccsl(l) = 0
            End If
        Next

        Dim dev() As Single
        Dim devp() As Single
        Dim idev() As Integer
        Dim idevp() As Integer
        ReDim dev(lo_EBSD.nbpix - 1)
        ReDim devp(lo_EBSD.nbpix - 1)
        ReDim idev(lo_EBSD.nbpix - 1)
        ReDim idevp(lo_EBSD.nbpix - 1)
        ' Flattened copies of deviation and OR index for draw_TALLAZA_OR. dev and idev hold right
        ' boundaries, devp and idevp bottom ones.
        For i = 0 To lo_EBSD.nbpix - 1
            dev(i) = CSL_detect_new_D(i).deso_tot
            devp(i) = CSL_detect_new_B(i).deso_tot
            idev(i) = CSL_detect_new_D(i).id
            idevp(i) = CSL_detect_new_B(i).id
        Next i

        'drawing
        'creation du bitmap

        Dim tallaza_name As String = GR_csl_nickname(0)

        'on aggrandit la taille des graph suivant la taille de la carte suite a de l'interpolation
        layer_scale = 4
        ' The layer is drawn enlarged by layer_scale: 4 up to 2000 pixels of background width,
        ' then 3, 2 and 1 above 2000, 3000 and 4000. Example: a width of 3500 gives scale 2 and a
        ' 7000-pixel-wide layer bitmap.
        If EBSD_Interface.PictureBox1.BackgroundImage.Width > 2000 Then layer_scale = 3
        If EBSD_Interface.PictureBox1.BackgroundImage.Width > 3000 Then layer_scale = 2
        If EBSD_Interface.PictureBox1.BackgroundImage.Width > 4000 Then layer_scale = 1

        ' Keeps a single layer slot; Preserve keeps an existing layer at index 0 so it can be
        ' removed and released below.
        ReDim Preserve layer_TALLAZA_OR(0)

        ' A single pass: the layer uses the first relation's nickname and tolerance, whatever the
        ' number of relations.
        For i = 0 To 0

            colorbar_OR = Public_Functions.Get_Colorbars_Structure(300, 100, "MATLABHOT",
                Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")

            'on enleve le layer du tableau des layers s'il existe
            listlayer.Remove(layer_TALLAZA_OR(i))
            ' The previous layer of this slot is released before being replaced; the ?. operator
            ' skips the call when the slot is still empty.
            layer_TALLAZA_OR(i)?.libere()
            layer_TALLAZA_OR(i) = New LAYER
            layer_TALLAZA_OR(i).nommap = "O.R. " & tallaza_name
            ' Remove then Add keeps exactly one entry with this name in list_layer_TALLAZA and
            ' moves it to the end.
            list_layer_TALLAZA.Remove("O.R. " & tallaza_name)
            list_layer_TALLAZA.Add("O.R. " & tallaza_name)
            layer_TALLAZA_OR(i).limage = New Bitmap(EBSD_Interface.PictureBox1.BackgroundImage.Width * layer_scale, EBSD_Interface.PictureBox1.BackgroundImage.Height * layer_scale, Imaging.PixelFormat.Format32bppArgb)
            layer_TALLAZA_OR(i).legraphic = Graphics.FromImage(layer_TALLAZA_OR(i).limage)
            ' Receives the flat deviation and id arrays for right and lower boundaries, the
            ' drawing scale and the first relation's tolerance in degrees.
            EBSD_Interface.draw_TALLAZA_OR(layer_TALLAZA_OR(i).legraphic, 0, 0, layer_scale, dev, devp, idev, idevp, i, 0, Gr_csl_plane_tol(i))

            'on remet le layer en tete du tableau des layers des gif
            listlayer.Remove(layer_TALLAZA_OR(i))
            ' Removing before adding moves the layer to the end of listlayer instead of adding it
            ' a second time.
            listlayer.Add(layer_TALLAZA_OR(i))

            'on met a jour le listview du formulaire ou se trouvent les images chargées
            EBSD_Interface.CreateMyListView_layer(layer_TALLAZA_OR(i).nommap, True)
        Next
        Public_Functions.fin_PGB()
    End Sub

    ''' <summary>
    ''' Flags boundaries whose misorientation angle lies strictly between two limits and whose
    ''' misorientation axis is within NUD_Twin_diso_axe_tol degrees of a symmetry-equivalent of a
    ''' reference axis, writing 1 into tthetatwins(pixel, 0) for the right boundary or (pixel, 1)
    ''' for the lower one. fullmap selects the variant limits and an axis from rot4, otherwise the
    ''' twin limits and the three axis fields; fullmap also calls genere_twin_variant_fullmap at the
    ''' end.
    ''' </summary>
    Public Sub Trouve_les_tallaza_OR_GR(pourreport As Boolean, fullmap As Boolean)
        Dim Axex, Axey, Axez, AxR As Single
        Dim ix, iy As Integer
        Dim ixy As Integer
        Dim ligne As Integer
        Dim thetalim_max, thetalim_min As Single
        Dim vsym(2) As Single
        Dim v(2) As Single

        Dim avantgrain, versbaset As Boolean
        versbaset = False
        avantgrain = False

        If fullmap Then
            thetalim_max = EBSD_Interface.NUD_Twin_Variant_AngMax.Value * Math.PI / 180
            thetalim_min = EBSD_Interface.NUD_Twin_Variant_AngMin.Value * Math.PI / 180
            ' Elements 0, 1 and 3 of the first row of rot4 are read; element 2 is skipped.
            Axex = EBSD_Interface.rot4(0, 0)
            Axey = EBSD_Interface.rot4(0, 1)
            Axez = EBSD_Interface.rot4(0, 3)
        Else
            thetalim_max = EBSD_Interface.NUD_Twin_AngMax.Value * Math.PI / 180
            thetalim_min = EBSD_Interface.NUD_Twin_AngMin.Value * Math.PI / 180
            Axex = EBSD_Interface.NUD_Twin_AX1.Value
            Axey = EBSD_Interface.NUD_Twin_AX2.Value
            Axez = EBSD_Interface.NUD_Twin_AX3.Value
        End If

        If lo_EBSD.LesSyms(0) = "Hexagonal" Then
            ' Only phase 0's symmetry name and c/a ratio decide this conversion, whatever the
            ' pixel phases are.
            Dim Axe1w, Axe2w, Axe3w As Single
            'conversion des indices de Miller-Bravais
            Axe1w = Axex
            Axe2w = Axey
            Axe3w = Axez
            ' Converts to Cartesian components using the convention chosen by RB_x_in_a. Example
            ' with x along a: (1, 0, 0) becomes (1.5, 0.866, 0), which the normalisation below
            ' turns into (0.866, 0.5, 0).
            If EBSD_Interface.RB_x_in_a.Checked Then
                Axex = 1.5 * Axe1w
                Axey = (2 * Axe2w + Axe1w) * Math.Sqrt(3) / 2
                Axez = Axe3w * lo_EBSD.les_phases(0).latt_c / lo_EBSD.les_phases(0).latt_a
            Else
                Axex = (2 * Axe1w + Axe2w) * Math.Sqrt(3) / 2
                Axey = 1.5 * Axe2w
                Axez = Axe3w * lo_EBSD.les_phases(0).latt_c / lo_EBSD.les_phases(0).latt_a
            End If
        End If

        ' A zero axis makes AxR 0 and all components NaN; every dot product is then NaN, the
        ' tolerance test fails, and no boundary is flagged.
        AxR = Math.Sqrt(Axex * Axex + Axey * Axey + Axez * Axez)

        Axex /= AxR
        Axey /= AxR
        Axez /= AxR

        v(0) = Axex
        v(1) = Axey
        v(2) = Axez

        ' Fresh zeroed flags on every call: column 0 for the right boundary, column 1 for the
        ' lower one.
        ReDim tthetatwins(lo_EBSD.nbpix - 1, 1)
        'detection des joints entre 2 grains dont l'axe de désorientation correspond à l'axe de mâcle
        I_Step_G += 1
        Public_Functions.debut_PGB("Finding Boundaries", I_Step_G, N_Step_G)

        ' ipix runs row by row; ligne is the row (iy) and colonne the column (ix), so ixy equals
        ' ipix.
        For ipix As Integer = 0 To lo_EBSD.nbpix - 1
            Public_Functions.active_PGB(ipix, lo_EBSD.nbpix, I_Step_G, N_Step_G)
            ligne = Int(ipix / lo_EBSD.NbpixX)
            Dim colonne As Integer = Int(ipix Mod lo_EBSD.NbpixX)
            iy = Int(ligne)
            ix = Int(colonne)
            ixy = iy * lo_EBSD.NbpixX + ix
            If lo_EBSD.Phase(ix, iy) <> 0 Then
                ' Operators come from this pixel's phase only, even when the neighbour has another
                ' phase.
                Dim nbsym As Integer = lo_EBSD.LesMatSyms(lo_EBSD.Phase(ix, iy) - 1).Rows.Count

                ' joint avec le pixel de droite
                If lo_EBSD.ttheta(ixy, 0) > thetalim_min And lo_EBSD.ttheta(ixy, 0) < thetalim_max AndAlso ix + 1 < lo_EBSD.NbpixX AndAlso lo_EBSD.Phase(ix + 1, iy) <> 0 Then
                    ' The stored axis is normalised in place, so lo_EBSD.AxeDeso1..3 hold unit
                    ' vectors for this boundary afterwards; a zero axis is left as it is and gives
                    ' a 90-degree angle to any reference axis.
                    Dim norme As Single = Math.Sqrt(lo_EBSD.AxeDeso1(ixy, 0) * lo_EBSD.AxeDeso1(ixy, 0) + lo_EBSD.AxeDeso2(ixy, 0) * lo_EBSD.AxeDeso2(ixy, 0) + lo_EBSD.AxeDeso3(ixy, 0) * lo_EBSD.AxeDeso3(ixy, 0))
                    If norme > 0.0 Then
                        lo_EBSD.AxeDeso1(ixy, 0) /= norme
                        lo_EBSD.AxeDeso2(ixy, 0) /= norme
                        lo_EBSD.AxeDeso3(ixy, 0) /= norme
                    End If
                    versbaset = False
                    ' Any operator bringing the reference axis within tolerance sets the flag. The
                    ' dot product is not taken in absolute value, so an axis pointing the opposite
                    ' way matches only through an operator that reverses it. Example: a 5-degree
                    ' tolerance and a dot of 0.998 (3.6 degrees) match.
                    For isym As Integer = 0 To nbsym - 1
                        vsym = Public_Functions.MULTVECtable(v, lo_EBSD.LesMatSyms(lo_EBSD.Phase(ix, iy) - 1), isym)
                        If Math.Abs(CSng(Math.Acos(Math.Max(-1.0, Math.Min(1.0, vsym(0) * lo_EBSD.AxeDeso1(ixy, 0) + vsym(1) * lo_EBSD.AxeDeso2(ixy, 0) + vsym(2) * lo_EBSD.AxeDeso3(ixy, 0)))))) < EBSD_Interface.NUD_Twin_diso_axe_tol.Value * Math.PI / 180 Then
                            versbaset = True
                        End If
                    Next
                    If versbaset Then
                        tthetatwins(ixy, 0) = 1
                    End If
                End If

                ' joint avec le pixel du bas
                If lo_EBSD.ttheta(ixy, 1) > thetalim_min And lo_EBSD.ttheta(ixy, 1) < thetalim_max AndAlso iy + 1 < lo_EBSD.NbpixY AndAlso lo_EBSD.Phase(ix, iy + 1) <> 0 Then
                    ' Same test for the lower boundary, reading column 1 of the angle and axis
                    ' arrays.
                    Dim norme As Single = Math.Sqrt(lo_EBSD.AxeDeso1(ixy, 1) * lo_EBSD.AxeDeso1(ixy, 1) + lo_EBSD.AxeDeso2(ixy, 1) * lo_EBSD.AxeDeso2(ixy, 1) + lo_EBSD.AxeDeso3(ixy, 1) * lo_EBSD.AxeDeso3(ixy, 1))
                    If norme > 0.0 Then
                        lo_EBSD.AxeDeso1(ixy, 1) /= norme
                        lo_EBSD.AxeDeso2(ixy, 1) /= norme
                        lo_EBSD.AxeDeso3(ixy, 1) /= norme
                    End If
                    avantgrain = False
                    For isym As Integer = 0 To nbsym - 1
                        vsym = Public_Functions.MULTVECtable(v, lo_EBSD.LesMatSyms(lo_EBSD.Phase(ix, iy) - 1), isym)
                        If Math.Abs(CSng(Math.Acos(Math.Max(-1.0, Math.Min(1.0, vsym(0) * lo_EBSD.AxeDeso1(ixy, 1) + vsym(1) * lo_EBSD.AxeDeso2(ixy, 1) + vsym(2) * lo_EBSD.AxeDeso3(ixy, 1)))))) < EBSD_Interface.NUD_Twin_diso_axe_tol.Value * Math.PI / 180 Then
                            avantgrain = True
                        End If
                    Next
                    If avantgrain Then
                        tthetatwins(ixy, 1) = 1
                    End If
                End If
            End If
        Next

        ' The progress bar is closed only on the last step of a multi-step run or when no step
        ' count is set.
        If I_Step_G = N_Step_G Or N_Step_G = 0 Then
            Public_Functions.fin_PGB()
        End If

        detect_parent_Grain(pourreport)

        If fullmap Then
            EBSD_Interface.genere_twin_variant_fullmap()
        End If
    End Sub

    Private Sub detect_parent_Grain(pourreport As Boolean)

    End Sub

    ''' <summary>
    ''' Divides by the Euclidean length; a zero vector gives NaN components (0/0 in Double), which
    ''' makes IsParallel return False.
    ''' </summary>
    Function Normalize(v As Double()) As Double()
        Dim mag = Math.Sqrt(v(0) * v(0) + v(1) * v(1) + v(2) * v(2))
        Return {v(0) / mag, v(1) / mag, v(2) / mag}
    End Function

    ''' <summary>
    ''' Parallel or antiparallel within tol on |cos θ|: the default 0.01 accepts angles up to about
    ''' 8.1 degrees, or within about 8.1 degrees of 180.
    ''' </summary>
    Function IsParallel(v1 As Double(), v2 As Double(), Optional tol As Double = 0.01) As Boolean
        Dim a = Normalize(v1)
        Dim b = Normalize(v2)
        Return Math.Abs(Math.Abs(a(0) * b(0) + a(1) * b(1) + a(2) * b(2)) - 1.0) < tol
    End Function

    ''' <summary>
    ''' R·v with v treated as a column vector.
    ''' </summary>
    Function MatVecMul(R As Double(,), v As Double()) As Double()
        Return {
            R(0, 0) * v(0) + R(0, 1) * v(1) + R(0, 2) * v(2),
            R(1, 0) * v(0) + R(1, 1) * v(1) + R(1, 2) * v(2),
            R(2, 0) * v(0) + R(2, 1) * v(1) + R(2, 2) * v(2)
        }
    End Function

    ''' <summary>
    ''' True when Rgamma·(1,1,1) is parallel to Ralpha·(1,1,0) and Rgamma·(1,-1,0) is parallel to
    ''' Ralpha·(1,-1,1), both up to sign within tol. These are the {111}/{110} plane and ⟨110⟩/⟨111⟩
    ''' direction pairings of the Kurdjumov–Sachs relation, with plane normals handled as ordinary
    ''' vectors.
    ''' </summary>
    Function CheckKSRelation(Rgamma As Double(,), Ralpha As Double(,), Optional tol As Double = 0.01) As Boolean
        Dim u1g = {1.0, 1.0, 1.0}
        Dim l1a = {1.0, 1.0, 0.0}
        Dim l2g = {1.0, -1.0, 0.0}
        Dim n2g = {1.0, -1.0, 1.0}

        ' Each fixed vector is rotated by its own phase's matrix before comparison, and the same
        ' tol applies to both tests.
        Dim u1g_rot = MatVecMul(Rgamma, u1g)
        Dim l1a_rot = MatVecMul(Ralpha, l1a)
        Dim l2g_rot = MatVecMul(Rgamma, l2g)
        Dim n2g_rot = MatVecMul(Ralpha, n2g)

        Dim cond1 = IsParallel(u1g_rot, l1a_rot, tol)
        Dim cond2 = IsParallel(l2g_rot, n2g_rot, tol)

        Return cond1 AndAlso cond2
    End Function

End Class
