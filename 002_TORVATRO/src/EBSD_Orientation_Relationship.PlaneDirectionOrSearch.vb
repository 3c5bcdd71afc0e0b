' Scores the pixel boundaries of an EBSD map against a list of candidate orientation
' relationships, each given as a plane pair and a direction pair between two phases. For each
' indexed pixel and each relationship, the code builds a rotation from the plane/direction frames.
' It combines that rotation with the symmetry operators of both phases and keeps the smallest
' misorientation between the pixel's measured orientation and the one predicted from each indexed
' four-neighbour whose phases match the relationship. Results go into CSL_detect_new_D (the
' boundary to the right of a pixel) or CSL_detect_new_B (the boundary below a pixel), as an angle
' in deso_tot and a relationship index in id. A second pass counts boundaries and matched slots,
' and a last loop turns the counts in volfraccsl into fractions per phase pair and over all
' boundaries above the minimum boundary angle.
Imports System.Linq
Imports Accord.Video
Partial Public Class EBSD_Orientation_Relationship
    Inherits System.Windows.Forms.Form


    Private Sub findCSL_NEW_method_2()

        Dim g_tab(2, 2), gp_tab(2, 2) As Single
        Dim VecPlanCrist1, DirCrist1, VecPlanCrist2, DirCrist2 As VecteurIndexation
        ' Clamp threshold for the cosine derived from a trace. As a Double it is
        ' 0.999999999999999, so any Single value of magnitude 1 or more passes the test and is
        ' pulled back to exactly ±1 before Math.Acos. Without it, a rounding result such as
        ' 1.0000001 would make Acos return NaN.
        Dim PrecisionDiffraction As Double = 1 - 0.000000000000001
        ' ReDim without Preserve rebuilds both arrays on each call, so every entry starts with
        ' deso_tot = 0 and nothing from an earlier run survives. D(k) ends up describing the
        ' boundary between pixel k and its right-hand neighbour, and B(k) the boundary between
        ' pixel k and the pixel below.
        ReDim CSL_detect_new_B(lo_EBSD.nbpix - 1)
        ReDim CSL_detect_new_D(lo_EBSD.nbpix - 1)
        Dim nb_interface As Integer
        ' The loop covers NbpixX * NbpixY entries, so it relies on nbpix being at least that
        ' product. An id of -1 marks "no relationship found", since 0 is a valid relationship
        ' index; the counting pass later tests id > -1.
        For i As Integer = 0 To lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1
            CSL_detect_new_D(i).id = -1
            CSL_detect_new_B(i).id = -1
        Next
        ' Fresh zeroed arrays, one entry per relationship. volfraccsl first collects raw counts
        ' with += and becomes a fraction only at the end.
        ReDim volfraccsl(nbcsl - 1)
        ReDim volfraccsl_totalbound(nbcsl - 1)

        Dim tolerance_boundaries_xy As Boolean = EBSD_Interface.RB_x_in_a.Checked

        ' debut_PGB is called once before the scan and fin_PGB once after it, with active_PGB
        ' called for each column using x and NbpixX - 1 in between.
        debut_PGB("Finding O.R.", 0, 0)
        ' Indexed by raw phase numbers from 0 to Nbphase, so unindexed pixels (phase 0) are
        ' counted too, and every phase value in the map must be at most Nbphase.
        Dim nb_boundaries(lo_EBSD.Nbphase, lo_EBSD.Nbphase) As Integer
        ' Columns are the outer loop and rows the inner one, so a pixel's left and upper
        ' neighbours are processed before it. The left and up branches below therefore run after
        ' the right and down branches that share the same boundary slot, and they overwrite its
        ' deso_tot.
        For x As Integer = 0 To lo_EBSD.NbpixX - 1
            active_PGB(x, lo_EBSD.NbpixX - 1, 0, 0)
            For y As Integer = 0 To lo_EBSD.NbpixY - 1
                ' Row-major linear index, so indexpix - 1 is the pixel to the left and indexpix -
                ' NbpixX the pixel above. For NbpixX = 100, pixel (3, 2) has index 203, its left
                ' neighbour 202 and the one above 103.
                Dim indexpix As Integer = y * lo_EBSD.NbpixX + x
                ' Unindexed pixels never start a comparison; neighbours with phase 0 are filtered
                ' out by each branch's own Phase > 0 test.
                If lo_EBSD.Phase(x, y) = 0 Then Continue For
                ' Measured orientation of the current pixel, compared in every branch against the
                ' orientation predicted from a neighbour.
                g_tab = EULERtrans(lo_EBSD.Phi1(x, y), lo_EBSD.Phi0(x, y), lo_EBSD.Phi2(x, y))
                ' Four independent running minima, one per neighbour direction (xy for right, x
                ' for left, y for up, tot for down). They are reset for each pixel so the best
                ' relationship is chosen per boundary across all icsl.
                Dim min_depl_boundaries_xy, min_depl_boundaries_x, min_depl_boundaries_y, min_depl_tot As Single
                min_depl_boundaries_xy = Single.MaxValue
                min_depl_boundaries_x = Single.MaxValue
                min_depl_boundaries_y = Single.MaxValue
                min_depl_tot = Single.MaxValue
                ' These indices are assigned only where the matching minimum is lowered, and they
                ' are read only after a tolerance test passes. A passing test means the minimum
                ' was already set at this pixel, so a value left over from a previous pixel is not
                ' used.
                Dim index_boundaries_xy, index_boundaries_x, index_boundaries_y, index_tot As Integer
                For icsl As Integer = 0 To nbcsl - 1
                    ' Phase numbers are 1-based: the relationship phases index les_phases and
                    ' LesMatSyms at phase - 1, while the map stores the same numbers directly in
                    ' Phase(x, y).
                    Dim phase1, phase2 As Single
                    phase1 = csl_pha1(icsl)
                    phase2 = csl_pha2(icsl)
                    VecPlanCrist1.x = csl_h1(icsl)
                    VecPlanCrist1.y = csl_k1(icsl)
                    VecPlanCrist1.z = csl_l1(icsl)
                    VecPlanCrist2.x = csl_h2(icsl)
                    VecPlanCrist2.y = csl_k2(icsl)
                    VecPlanCrist2.z = csl_l2(icsl)
                    DirCrist1.x = csl_u1(icsl)
                    DirCrist1.y = csl_v1(icsl)
                    DirCrist1.z = csl_w1(icsl)
                    DirCrist2.x = csl_u2(icsl)
                    DirCrist2.y = csl_v2(icsl)
                    DirCrist2.z = csl_w2(icsl)
                    ' For phases whose SystemCrist is "Hexagonal", the plane and direction indices
                    ' pass through miller_bravais_to_miller with the c/a ratio and a "plan" or
                    ' "direction" tag; phases of any other system keep the indices as given.
                    If lo_EBSD.les_phases(phase1 - 1).SystemCrist = "Hexagonal" Then
                        VecPlanCrist1 = miller_bravais_to_miller(VecPlanCrist1.x, VecPlanCrist1.y, VecPlanCrist1.z, lo_EBSD.les_phases(phase1 - 1).latt_c / lo_EBSD.les_phases(phase1 - 1).latt_a, "plan", EBSD_Interface.RB_y_in_a.Checked)
                        DirCrist1 = miller_bravais_to_miller(DirCrist1.x, DirCrist1.y, DirCrist1.z, lo_EBSD.les_phases(phase1 - 1).latt_c / lo_EBSD.les_phases(phase1 - 1).latt_a, "direction", EBSD_Interface.RB_y_in_a.Checked)
                    End If

                    If lo_EBSD.les_phases(phase2 - 1).SystemCrist = "Hexagonal" Then
                        VecPlanCrist2 = miller_bravais_to_miller(VecPlanCrist2.x, VecPlanCrist2.y, VecPlanCrist2.z, lo_EBSD.les_phases(phase2 - 1).latt_c / lo_EBSD.les_phases(phase2 - 1).latt_a, "plan", EBSD_Interface.RB_y_in_a.Checked)
                        DirCrist2 = miller_bravais_to_miller(DirCrist2.x, DirCrist2.y, DirCrist2.z, lo_EBSD.les_phases(phase2 - 1).latt_c / lo_EBSD.les_phases(phase2 - 1).latt_a, "direction", EBSD_Interface.RB_y_in_a.Checked)
                    End If


                    ' The trace-to-angle step further down treats the products as rotations, which
                    ' holds only when each plane and direction pair has unit length and is
                    ' perpendicular. Normalise_Vect handles the length, but perpendicularity has
                    ' to come from the relationship data itself.
                    VecPlanCrist1 = Normalise_Vect(VecPlanCrist1)
                    VecPlanCrist2 = Normalise_Vect(VecPlanCrist2)
                    DirCrist1 = Normalise_Vect(DirCrist1)
                    DirCrist2 = Normalise_Vect(DirCrist2)

                    ' Each matrix has the plane normal, the direction and their cross product
                    ' (plane × direction) as columns 0, 1 and 2, giving a right-handed frame. For
                    ' plane (1,0,0) and direction (0,1,0), the third column is (0,0,1).
                    Dim Plane_Direction_Ortho_Mat_1(2, 2), Plane_Direction_Ortho_Mat_2(2, 2) As Single
                    Plane_Direction_Ortho_Mat_1(0, 0) = VecPlanCrist1.x
                    Plane_Direction_Ortho_Mat_1(1, 0) = VecPlanCrist1.y
                    Plane_Direction_Ortho_Mat_1(2, 0) = VecPlanCrist1.z
                    Plane_Direction_Ortho_Mat_1(0, 1) = DirCrist1.x
                    Plane_Direction_Ortho_Mat_1(1, 1) = DirCrist1.y
                    Plane_Direction_Ortho_Mat_1(2, 1) = DirCrist1.z
                    Plane_Direction_Ortho_Mat_1(0, 2) = VecPlanCrist1.y * DirCrist1.z - VecPlanCrist1.z * DirCrist1.y
                    Plane_Direction_Ortho_Mat_1(1, 2) = VecPlanCrist1.z * DirCrist1.x - VecPlanCrist1.x * DirCrist1.z
                    Plane_Direction_Ortho_Mat_1(2, 2) = VecPlanCrist1.x * DirCrist1.y - VecPlanCrist1.y * DirCrist1.x

                    Plane_Direction_Ortho_Mat_2(0, 0) = VecPlanCrist2.x
                    Plane_Direction_Ortho_Mat_2(1, 0) = VecPlanCrist2.y
                    Plane_Direction_Ortho_Mat_2(2, 0) = VecPlanCrist2.z
                    Plane_Direction_Ortho_Mat_2(0, 1) = DirCrist2.x
                    Plane_Direction_Ortho_Mat_2(1, 1) = DirCrist2.y
                    Plane_Direction_Ortho_Mat_2(2, 1) = DirCrist2.z
                    Plane_Direction_Ortho_Mat_2(0, 2) = VecPlanCrist2.y * DirCrist2.z - VecPlanCrist2.z * DirCrist2.y
                    Plane_Direction_Ortho_Mat_2(1, 2) = VecPlanCrist2.z * DirCrist2.x - VecPlanCrist2.x * DirCrist2.z
                    Plane_Direction_Ortho_Mat_2(2, 2) = VecPlanCrist2.x * DirCrist2.y - VecPlanCrist2.y * DirCrist2.x


                    ' For an orthonormal frame the transpose is the inverse, so after this line
                    ' the matrix sends crystal-2 coordinates onto that frame's own axes.
                    Plane_Direction_Ortho_Mat_2 = Mat_transpose(Plane_Direction_Ortho_Mat_2)

                    Dim Mat_pass_cr2_to_cr1(2, 2) As Single
                    ' M1 · M2ᵀ maps the plane and direction of phase 2 onto those of phase 1. M2ᵀ
                    ' sends plane 2 to (1,0,0), which M1 sends to plane 1; likewise direction 2
                    ' goes to (0,1,0) and then to direction 1. The result depends only on icsl,
                    ' not on the pixel.
                    Mat_pass_cr2_to_cr1 = matmul(Plane_Direction_Ortho_Mat_1, Plane_Direction_Ortho_Mat_2, 2)


                    'chercher relation entre 2 grains branches droite

                    If x < lo_EBSD.NbpixX - 1 Then
                        ' Right neighbour: the relationship applies only when the current pixel
                        ' has phase pha2 and the neighbour has pha1. For two different phases,
                        ' this side tests one ordering and the other pixel's left branch tests the
                        ' reverse ordering.
                        If lo_EBSD.Phase(x + 1, y) > 0 Then
                            If csl_pha2(icsl) = lo_EBSD.Phase(x, y) And csl_pha1(icsl) = lo_EBSD.Phase(x + 1, y) Then

                                Dim g1_tab(2, 2), g2_tab(2, 2) As Single

                                ' Each symmetry table is copied row by row into nine arrays of 49
                                ' slots (indices 0 to 48), so a phase's LesMatSyms can hold at
                                ' most 49 rows. The nine items of a row are one matrix in
                                ' row-major order.
                                Dim g1(48), g2(48), g3(48), g4(48), g5(48), g6(48), g7(48), g8(48), g9(48) As Double
                                Dim gg1(48), gg2(48), gg3(48), gg4(48), gg5(48), gg6(48), gg7(48), gg8(48), gg9(48) As Double
                                Dim symnbcr1, symnbcr2 As Integer
                                ' The copy is repeated for every pixel, relationship and branch.
                                ' With no rows, the loops below never run, and deso_tot keeps
                                ' whatever value it already had, which is 0 if nothing was written
                                ' since the ReDim.
                                symnbcr1 = lo_EBSD.LesMatSyms(phase1 - 1).Rows.Count
                                For i As Integer = 0 To symnbcr1 - 1
                                    g1(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(0)
                                    g2(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(1)
                                    g3(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(2)
                                    g4(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(3)
                                    g5(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(4)
                                    g6(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(5)
                                    g7(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(6)
                                    g8(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(7)
                                    g9(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(8)
                                Next
                                symnbcr2 = lo_EBSD.LesMatSyms(phase2 - 1).Rows.Count

                                For i As Integer = 0 To symnbcr2 - 1
                                    gg1(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(0)
                                    gg2(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(1)
                                    gg3(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(2)
                                    gg4(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(3)
                                    gg5(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(4)
                                    gg6(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(5)
                                    gg7(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(6)
                                    gg8(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(7)
                                    gg9(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(8)
                                Next

                                ' The neighbour's orientation; the neighbour plays phase 1 of the
                                ' relationship.
                                gp_tab = EULERtrans(lo_EBSD.Phi1(x + 1, y), lo_EBSD.Phi0(x + 1, y), lo_EBSD.Phi2(x + 1, y))
                                Dim reste, cos_misori, cos_min As Single
                                Dim misori As Single
                                misori = Single.MaxValue
                                ' The trace of a rotation is never below -1, so starting at -200
                                ' means the first symmetry pair is accepted and deso_tot is
                                ' written at least once whenever both tables have rows.
                                cos_min = -200 ' on fait tous les produits scalaires par toutes les matrices de sym
                                ' Every pair of symmetry operators of the two phases is tried,
                                ' symnbcr1 × symnbcr2 combinations in all: two phases with 24 rows
                                ' each give 576 pairs.
                                For ista1 As Integer = 0 To symnbcr1 - 1
                                    g1_tab(0, 0) = g1(ista1)
                                    g1_tab(0, 1) = g2(ista1)
                                    g1_tab(0, 2) = g3(ista1)
                                    g1_tab(1, 0) = g4(ista1)
                                    g1_tab(1, 1) = g5(ista1)
                                    g1_tab(1, 2) = g6(ista1)
                                    g1_tab(2, 0) = g7(ista1)
                                    g1_tab(2, 1) = g8(ista1)
                                    g1_tab(2, 2) = g9(ista1)

                                    For ista2 As Integer = 0 To symnbcr2 - 1

                                        g2_tab(0, 0) = gg1(ista2)
                                        g2_tab(0, 1) = gg2(ista2)
                                        g2_tab(0, 2) = gg3(ista2)
                                        g2_tab(1, 0) = gg4(ista2)
                                        g2_tab(1, 1) = gg5(ista2)
                                        g2_tab(1, 2) = gg6(ista2)
                                        g2_tab(2, 0) = gg7(ista2)
                                        g2_tab(2, 1) = gg8(ista2)
                                        g2_tab(2, 2) = gg9(ista2)

                                        ' Predicted orientation = neighbour orientation · S1 · (M1
                                        ' · M2ᵀ) · S2, built in three matmul steps; only the
                                        ' operator pair changes inside the double loop.
                                        Dim Mat_pass_cr2_to_cr1_sym As Single(,) = matmul(Mat_pass_cr2_to_cr1, g2_tab, 2)


                                        Dim tempg1_g2cal As Single(,) = matmul(g1_tab, Mat_pass_cr2_to_cr1_sym, 2)
                                        Dim tempDF As Single(,) = matmul(gp_tab, tempg1_g2cal, 2)
                                        ' The sum of element-wise products of tempDF and g_tab
                                        ' equals trace(tempDFᵀ · g_tab), the trace of the rotation
                                        ' between the predicted and measured orientations. A
                                        ' larger trace means a smaller angle, so keeping the
                                        ' maximum yields the minimum misorientation over all
                                        ' symmetry pairs.
                                        cos_misori = tempDF(0, 0) * g_tab(0, 0) + tempDF(1, 0) * g_tab(1, 0) + tempDF(2, 0) * g_tab(2, 0) + tempDF(0, 1) * g_tab(0, 1) + tempDF(1, 1) * g_tab(1, 1) + tempDF(2, 1) * g_tab(2, 1) + tempDF(0, 2) * g_tab(0, 2) + tempDF(1, 2) * g_tab(1, 2) + tempDF(2, 2) * g_tab(2, 2)
                                        If cos_misori > cos_min Then
                                            cos_min = cos_misori
                                            ' For a rotation, trace = 1 + 2·cos(angle), so this
                                            ' recovers the cosine. A trace of 3 gives 1 and angle
                                            ' 0; a trace of 2 gives 0.5 and about 1.047 rad (60
                                            ' degrees); a trace of 1 gives 0 and π/2.
                                            reste = (cos_min - 1) / 2 ' calcul de laxe de rotation et de son angle

                                            ' Pulls rounding overshoot back to ±1: a trace of
                                            ' 3.0000002 gives 1.0000001, which is clamped to 1,
                                            ' giving angle 0.
                                            If (Math.Abs(reste) > PrecisionDiffraction) Then reste /= Math.Abs(reste)
                                            misori = Math.Abs(Math.Acos(reste))
                                            ' Written on every improvement, so after both loops
                                            ' this slot holds, in radians, the smallest angle
                                            ' found for the current relationship.
                                            CSL_detect_new_D(indexpix).deso_tot = misori
                                            Dim Err(8) As Single
                                            Err(0) = tempDF(0, 0) * g_tab(1, 0) + tempDF(0, 1) * g_tab(1, 1) + tempDF(0, 2) * g_tab(1, 2)
                                            Err(1) = tempDF(0, 0) * g_tab(2, 0) + tempDF(0, 1) * g_tab(2, 1) + tempDF(0, 2) * g_tab(2, 2)

                                            Err(2) = tempDF(1, 0) * g_tab(0, 0) + tempDF(1, 1) * g_tab(0, 1) + tempDF(1, 2) * g_tab(0, 2)
                                            Err(3) = tempDF(1, 0) * g_tab(2, 0) + tempDF(1, 1) * g_tab(2, 1) + tempDF(1, 2) * g_tab(2, 2)
                                            Err(4) = tempDF(2, 0) * g_tab(0, 0) + tempDF(2, 1) * g_tab(0, 1) + tempDF(2, 2) * g_tab(0, 2)
                                            Err(5) = tempDF(2, 0) * g_tab(1, 0) + tempDF(2, 1) * g_tab(1, 1) + tempDF(2, 2) * g_tab(1, 2)

                                        End If

                                    Next
                                Next

                                ' Tracks, per pixel, the relationship with the smallest angle for
                                ' the right-hand boundary among those inside their own tolerance.
                                If CSL_detect_new_D(indexpix).deso_tot < min_depl_boundaries_xy And CSL_detect_new_D(indexpix).deso_tot <= (csl_plane_tol(icsl) * Math.PI) / 180 Then
                                    min_depl_boundaries_xy = CSL_detect_new_D(indexpix).deso_tot
                                    index_boundaries_xy = icsl
                                End If

                                ' The tolerance is in degrees and deso_tot is in radians, so 5
                                ' degrees becomes about 0.0873 rad. The id written is the
                                ' best-fitting relationship within its own tolerance seen so far
                                ' for this boundary from this pixel, which can be an earlier icsl
                                ' than the one just tested. A later relationship overwrites the id
                                ' only when it passes its own tolerance, and ids are never reset to
                                ' -1 here.
                                If CSL_detect_new_D(indexpix).deso_tot <= (csl_plane_tol(icsl) * Math.PI) / 180 Then
                                    CSL_detect_new_D(indexpix).id = index_boundaries_xy
                                End If

                            End If
                        End If
                    End If


                    'chercher relation entre 2 grains branches gauche
                    If x > 0 Then
                        ' Left neighbour: its boundary is stored in slot indexpix - 1, the same
                        ' slot the left neighbour's right branch used, now tested with the phase
                        ' roles reversed (this pixel as pha2, the left one as pha1).
                        If lo_EBSD.Phase(x - 1, y) > 0 Then
                            If csl_pha2(icsl) = lo_EBSD.Phase(x, y) And csl_pha1(icsl) = lo_EBSD.Phase(x - 1, y) Then

                                Dim g1_tab(2, 2), g2_tab(2, 2) As Single
                                Dim g1(48), g2(48), g3(48), g4(48), g5(48), g6(48), g7(48), g8(48), g9(48) As Double
                                Dim gg1(48), gg2(48), gg3(48), gg4(48), gg5(48), gg6(48), gg7(48), gg8(48), gg9(48) As Double
                                Dim symnbcr1, symnbcr2 As Integer
                                symnbcr1 = lo_EBSD.LesMatSyms(phase1 - 1).Rows.Count
                                For i As Integer = 0 To symnbcr1 - 1
                                    g1(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(0)
                                    g2(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(1)
                                    g3(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(2)
                                    g4(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(3)
                                    g5(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(4)
                                    g6(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(5)
                                    g7(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(6)
                                    g8(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(7)
                                    g9(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(8)
                                Next
                                symnbcr2 = lo_EBSD.LesMatSyms(phase2 - 1).Rows.Count
                                For i As Integer = 0 To symnbcr2 - 1
                                    gg1(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(0)
                                    gg2(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(1)
                                    gg3(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(2)
                                    gg4(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(3)
                                    gg5(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(4)
                                    gg6(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(5)
                                    gg7(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(6)
                                    gg8(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(7)
                                    gg9(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(8)
                                Next

                                ' The left neighbour's orientation, playing phase 1.
                                gp_tab = EULERtrans(lo_EBSD.Phi1(x - 1, y), lo_EBSD.Phi0(x - 1, y), lo_EBSD.Phi2(x - 1, y))
                                Dim reste, cos_misori, cos_min As Single
                                Dim misori As Single
                                misori = Single.MaxValue
                                cos_min = -200 ' on fait tous les produits scalaires par toutes les matrices de sym

                                ' misoni_tab records the trace of every symmetry pair in visiting
                                ' order. indexmisori starts at -1 so the first value lands at 0,
                                ' and the size symnbcr1 * symnbcr2 matches the number of pairs
                                ' exactly.
                                Dim misoni_tab(symnbcr1 * symnbcr2 - 1) As Single
                                Dim indexmisori As Integer = -1
                                For ista1 As Integer = 0 To symnbcr1 - 1
                                    g1_tab(0, 0) = g1(ista1)
                                    g1_tab(0, 1) = g2(ista1)
                                    g1_tab(0, 2) = g3(ista1)
                                    g1_tab(1, 0) = g4(ista1)
                                    g1_tab(1, 1) = g5(ista1)
                                    g1_tab(1, 2) = g6(ista1)
                                    g1_tab(2, 0) = g7(ista1)
                                    g1_tab(2, 1) = g8(ista1)
                                    g1_tab(2, 2) = g9(ista1)

                                    For ista2 As Integer = 0 To symnbcr2 - 1

                                        g2_tab(0, 0) = gg1(ista2)
                                        g2_tab(0, 1) = gg2(ista2)
                                        g2_tab(0, 2) = gg3(ista2)
                                        g2_tab(1, 0) = gg4(ista2)
                                        g2_tab(1, 1) = gg5(ista2)
                                        g2_tab(1, 2) = gg6(ista2)
                                        g2_tab(2, 0) = gg7(ista2)
                                        g2_tab(2, 1) = gg8(ista2)
                                        g2_tab(2, 2) = gg9(ista2)

                                        Dim Mat_pass_cr2_to_cr1_sym As Single(,) = matmul(Mat_pass_cr2_to_cr1, g2_tab, 2)

                                        Dim tempg1_g2cal As Single(,) = matmul(g1_tab, Mat_pass_cr2_to_cr1_sym, 2)
                                        Dim tempDF As Single(,) = matmul(gp_tab, tempg1_g2cal, 2)
                                        cos_misori = tempDF(0, 0) * g_tab(0, 0) + tempDF(1, 0) * g_tab(1, 0) + tempDF(2, 0) * g_tab(2, 0) + tempDF(0, 1) * g_tab(0, 1) + tempDF(1, 1) * g_tab(1, 1) + tempDF(2, 1) * g_tab(2, 1) + tempDF(0, 2) * g_tab(0, 2) + tempDF(1, 2) * g_tab(1, 2) + tempDF(2, 2) * g_tab(2, 2)
                                        indexmisori += 1
                                        misoni_tab(indexmisori) = cos_misori
                                        If cos_misori > cos_min Then
                                            cos_min = cos_misori
                                            reste = (cos_min - 1) / 2 ' calcul de laxe de rotation et de son angle
                                            If (Math.Abs(reste) > PrecisionDiffraction) Then reste /= Math.Abs(reste)
                                            misori = Math.Abs(Math.Acos(reste))
                                            ' Writes the left neighbour's slot, replacing whatever
                                            ' deso_tot that pixel's right branch stored earlier
                                            ' for the same boundary.
                                            CSL_detect_new_D(indexpix - 1).deso_tot = misori
                                            Dim Err(8) As Single
                                            Err(0) = tempDF(0, 0) * g_tab(1, 0) + tempDF(0, 1) * g_tab(1, 1) + tempDF(0, 2) * g_tab(1, 2)
                                            Err(1) = tempDF(0, 0) * g_tab(2, 0) + tempDF(0, 1) * g_tab(2, 1) + tempDF(0, 2) * g_tab(2, 2)

                                            Err(2) = tempDF(1, 0) * g_tab(0, 0) + tempDF(1, 1) * g_tab(0, 1) + tempDF(1, 2) * g_tab(0, 2)
                                            Err(3) = tempDF(1, 0) * g_tab(2, 0) + tempDF(1, 1) * g_tab(2, 1) + tempDF(1, 2) * g_tab(2, 2)
                                            Err(4) = tempDF(2, 0) * g_tab(0, 0) + tempDF(2, 1) * g_tab(0, 1) + tempDF(2, 2) * g_tab(0, 2)
                                            Err(5) = tempDF(2, 0) * g_tab(1, 0) + tempDF(2, 1) * g_tab(1, 1) + tempDF(2, 2) * g_tab(1, 2)

                                        End If


                                    Next
                                Next

                                ' Same selection as the right branch, with its own minimum
                                ' min_depl_boundaries_x. The id is written only when this
                                ' relationship is within tolerance; otherwise a passing id from
                                ' the neighbour's right branch stays in place.
                                If CSL_detect_new_D(indexpix - 1).deso_tot < min_depl_boundaries_x And CSL_detect_new_D(indexpix - 1).deso_tot <= (csl_plane_tol(icsl) * Math.PI) / 180 Then
                                    min_depl_boundaries_x = CSL_detect_new_D(indexpix - 1).deso_tot
                                    index_boundaries_x = icsl
                                End If
                                If CSL_detect_new_D(indexpix - 1).deso_tot <= (csl_plane_tol(icsl) * Math.PI) / 180 Then
                                    CSL_detect_new_D(indexpix - 1).id = index_boundaries_x
                                End If
                            End If
                        End If
                    End If


                    'chercher relation entre 2 grains branches haut
                    If y > 0 Then
                        ' Upper neighbour: its boundary lives in CSL_detect_new_B at indexpix -
                        ' NbpixX, the slot the upper pixel's down branch filled earlier in the
                        ' same column. Here it is tested with this pixel as pha2.
                        If lo_EBSD.Phase(x, y - 1) > 0 Then
                            If csl_pha2(icsl) = lo_EBSD.Phase(x, y) And csl_pha1(icsl) = lo_EBSD.Phase(x, y - 1) Then

                                Dim g1_tab(2, 2), g2_tab(2, 2) As Single
                                Dim g1(48), g2(48), g3(48), g4(48), g5(48), g6(48), g7(48), g8(48), g9(48) As Double
                                Dim gg1(48), gg2(48), gg3(48), gg4(48), gg5(48), gg6(48), gg7(48), gg8(48), gg9(48) As Double
                                Dim symnbcr1, symnbcr2 As Integer
                                symnbcr1 = lo_EBSD.LesMatSyms(phase1 - 1).Rows.Count
                                For i As Integer = 0 To symnbcr1 - 1
                                    g1(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(0)
                                    g2(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(1)
                                    g3(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(2)
                                    g4(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(3)
                                    g5(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(4)
                                    g6(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(5)
                                    g7(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(6)
                                    g8(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(7)
                                    g9(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(8)
                                Next
                                symnbcr2 = lo_EBSD.LesMatSyms(phase2 - 1).Rows.Count
                                For i As Integer = 0 To symnbcr2 - 1
                                    gg1(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(0)
                                    gg2(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(1)
                                    gg3(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(2)
                                    gg4(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(3)
                                    gg5(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(4)
                                    gg6(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(5)
                                    gg7(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(6)
                                    gg8(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(7)
                                    gg9(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(8)
                                Next


                                ' The upper neighbour's orientation, playing phase 1.
                                gp_tab = EULERtrans(lo_EBSD.Phi1(x, y - 1), lo_EBSD.Phi0(x, y - 1), lo_EBSD.Phi2(x, y - 1))
                                Dim reste, cos_misori, cos_min As Single
                                Dim misori As Single
                                misori = Single.MaxValue
                                cos_min = -200 ' on fait tous les produits scalaires par toutes les matrices de sym

                                For ista1 As Integer = 0 To symnbcr1 - 1
                                    g1_tab(0, 0) = g1(ista1)
                                    g1_tab(0, 1) = g2(ista1)
                                    g1_tab(0, 2) = g3(ista1)
                                    g1_tab(1, 0) = g4(ista1)
                                    g1_tab(1, 1) = g5(ista1)
                                    g1_tab(1, 2) = g6(ista1)
                                    g1_tab(2, 0) = g7(ista1)
                                    g1_tab(2, 1) = g8(ista1)
                                    g1_tab(2, 2) = g9(ista1)

                                    For ista2 As Integer = 0 To symnbcr2 - 1

                                        g2_tab(0, 0) = gg1(ista2)
                                        g2_tab(0, 1) = gg2(ista2)
                                        g2_tab(0, 2) = gg3(ista2)
                                        g2_tab(1, 0) = gg4(ista2)
                                        g2_tab(1, 1) = gg5(ista2)
                                        g2_tab(1, 2) = gg6(ista2)
                                        g2_tab(2, 0) = gg7(ista2)
                                        g2_tab(2, 1) = gg8(ista2)
                                        g2_tab(2, 2) = gg9(ista2)

                                        Dim Mat_pass_cr2_to_cr1_sym As Single(,) = matmul(Mat_pass_cr2_to_cr1, g2_tab, 2)

                                        Dim tempg1_g2cal As Single(,) = matmul(g1_tab, Mat_pass_cr2_to_cr1_sym, 2)
                                        Dim tempDF As Single(,) = matmul(gp_tab, tempg1_g2cal, 2)
                                        cos_misori = tempDF(0, 0) * g_tab(0, 0) + tempDF(1, 0) * g_tab(1, 0) + tempDF(2, 0) * g_tab(2, 0) + tempDF(0, 1) * g_tab(0, 1) + tempDF(1, 1) * g_tab(1, 1) + tempDF(2, 1) * g_tab(2, 1) + tempDF(0, 2) * g_tab(0, 2) + tempDF(1, 2) * g_tab(1, 2) + tempDF(2, 2) * g_tab(2, 2)

                                        If cos_misori > cos_min Then
                                            cos_min = cos_misori
                                            reste = (cos_min - 1) / 2 ' calcul de laxe de rotation et de son angle

                                            If (Math.Abs(reste) > PrecisionDiffraction) Then reste /= Math.Abs(reste)
                                            misori = Math.Abs(Math.Acos(reste))
                                            ' Same trace-to-angle steps as the horizontal
                                            ' branches, stored in the upper pixel's B slot.
                                            CSL_detect_new_B(indexpix - lo_EBSD.NbpixX).deso_tot = misori

                                        End If
                                    Next
                                Next

                                ' The minimum and id follow the same rules as the other branches,
                                ' using min_depl_boundaries_y and index_boundaries_y.
                                If CSL_detect_new_B(indexpix - lo_EBSD.NbpixX).deso_tot < min_depl_boundaries_y And CSL_detect_new_B(indexpix - lo_EBSD.NbpixX).deso_tot <= (csl_plane_tol(icsl) * Math.PI) / 180 Then
                                    min_depl_boundaries_y = CSL_detect_new_B(indexpix - lo_EBSD.NbpixX).deso_tot
                                    index_boundaries_y = icsl
                                End If

                                If CSL_detect_new_B(indexpix - lo_EBSD.NbpixX).deso_tot <= (csl_plane_tol(icsl) * Math.PI) / 180 Then
                                    CSL_detect_new_B(indexpix - lo_EBSD.NbpixX).id = index_boundaries_y

                                End If
                            End If
                        End If
                    End If

                    'chercher relation entre 2 grains branches bas 
                    If y < lo_EBSD.NbpixY - 1 Then
                        ' Lower neighbour: the boundary between this pixel and the one below is
                        ' stored in this pixel's own B slot.
                        If lo_EBSD.Phase(x, y + 1) > 0 Then
                            If csl_pha2(icsl) = lo_EBSD.Phase(x, y) And csl_pha1(icsl) = lo_EBSD.Phase(x, y + 1) Then

                                Dim g1_tab(2, 2), g2_tab(2, 2) As Single

                                Dim g1(48), g2(48), g3(48), g4(48), g5(48), g6(48), g7(48), g8(48), g9(48) As Double
                                Dim gg1(48), gg2(48), gg3(48), gg4(48), gg5(48), gg6(48), gg7(48), gg8(48), gg9(48) As Double
                                Dim symnbcr1, symnbcr2 As Integer
                                symnbcr1 = lo_EBSD.LesMatSyms(phase1 - 1).Rows.Count
                                For i As Integer = 0 To symnbcr1 - 1
                                    g1(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(0)
                                    g2(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(1)
                                    g3(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(2)
                                    g4(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(3)
                                    g5(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(4)
                                    g6(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(5)
                                    g7(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(6)
                                    g8(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(7)
                                    g9(i) = lo_EBSD.LesMatSyms(phase1 - 1).Rows(i).Item(8)
                                Next

                                symnbcr2 = lo_EBSD.LesMatSyms(phase2 - 1).Rows.Count
                                For i As Integer = 0 To symnbcr2 - 1
                                    gg1(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(0)
                                    gg2(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(1)
                                    gg3(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(2)
                                    gg4(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(3)
                                    gg5(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(4)
                                    gg6(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(5)
                                    gg7(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(6)
                                    gg8(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(7)
                                    gg9(i) = lo_EBSD.LesMatSyms(phase2 - 1).Rows(i).Item(8)
                                Next

                                ' Orientation of the pixel below, playing phase 1.
                                gp_tab = EULERtrans(lo_EBSD.Phi1(x, y + 1), lo_EBSD.Phi0(x, y + 1), lo_EBSD.Phi2(x, y + 1))
                                Dim reste, cos_misori, cos_min As Single
                                Dim misori As Single
                                misori = Single.MaxValue
                                cos_min = -200 ' on fait tous les produits scalaires par toutes les matrices de sym
                                For ista1 As Integer = 0 To symnbcr1 - 1
                                    g1_tab(0, 0) = g1(ista1)
                                    g1_tab(0, 1) = g2(ista1)
                                    g1_tab(0, 2) = g3(ista1)
                                    g1_tab(1, 0) = g4(ista1)
                                    g1_tab(1, 1) = g5(ista1)
                                    g1_tab(1, 2) = g6(ista1)
                                    g1_tab(2, 0) = g7(ista1)
                                    g1_tab(2, 1) = g8(ista1)
                                    g1_tab(2, 2) = g9(ista1)
                                    For ista2 As Integer = 0 To symnbcr2 - 1
                                        g2_tab(0, 0) = gg1(ista2)
                                        g2_tab(0, 1) = gg2(ista2)
                                        g2_tab(0, 2) = gg3(ista2)
                                        g2_tab(1, 0) = gg4(ista2)
                                        g2_tab(1, 1) = gg5(ista2)
                                        g2_tab(1, 2) = gg6(ista2)
                                        g2_tab(2, 0) = gg7(ista2)
                                        g2_tab(2, 1) = gg8(ista2)
                                        g2_tab(2, 2) = gg9(ista2)

                                        Dim Mat_pass_cr2_to_cr1_sym As Single(,) = matmul(Mat_pass_cr2_to_cr1, g2_tab, 2)

                                        Dim tempg1_g2cal As Single(,) = matmul(g1_tab, Mat_pass_cr2_to_cr1_sym, 2)
                                        Dim tempDF As Single(,) = matmul(gp_tab, tempg1_g2cal, 2)
                                        cos_misori = tempDF(0, 0) * g_tab(0, 0) + tempDF(1, 0) * g_tab(1, 0) + tempDF(2, 0) * g_tab(2, 0) + tempDF(0, 1) * g_tab(0, 1) + tempDF(1, 1) * g_tab(1, 1) + tempDF(2, 1) * g_tab(2, 1) + tempDF(0, 2) * g_tab(0, 2) + tempDF(1, 2) * g_tab(1, 2) + tempDF(2, 2) * g_tab(2, 2)
                                        If cos_misori > cos_min Then
                                            cos_min = cos_misori
                                            reste = (cos_min - 1) / 2 ' calcul de laxe de rotation et de son angle

                                            If (Math.Abs(reste) > PrecisionDiffraction) Then reste /= Math.Abs(reste)
                                            misori = Math.Abs(Math.Acos(reste))
                                            ' Best angle so far for the boundary below this pixel;
                                            ' the up branch of the pixel below can overwrite it
                                            ' later in the scan.
                                            CSL_detect_new_B(indexpix).deso_tot = misori

                                        End If
                                    Next

                                Next
                                ' Per-pixel choice for the lower boundary, using min_depl_tot and
                                ' index_tot.
                                If CSL_detect_new_B(indexpix).deso_tot < min_depl_tot And CSL_detect_new_B(indexpix).deso_tot <= (csl_plane_tol(icsl) * Math.PI) / 180 Then
                                    min_depl_tot = CSL_detect_new_B(indexpix).deso_tot
                                    index_tot = icsl
                                End If

                                If CSL_detect_new_B(indexpix).deso_tot <= (csl_plane_tol(icsl) * Math.PI) / 180 Then
                                    CSL_detect_new_B(indexpix).id = index_tot
                                End If
                            End If
                        End If
                    End If
                Next

            Next
        Next


        ' Second scan over the map. It looks only at right and lower neighbours, so each boundary
        ' is counted once.
        For x As Integer = 0 To lo_EBSD.NbpixX - 1
            For y As Integer = 0 To lo_EBSD.NbpixY - 1
                Dim indexpix As Integer = y * lo_EBSD.NbpixX + x
                If lo_EBSD.Phase(x, y) > 0 Then
                    If x < lo_EBSD.NbpixX - 1 Then
                        ' ttheta column 0 is read for the right neighbour and column 1 for the
                        ' lower one. NUD_MinBoundAngle is in degrees, so 15 degrees becomes about
                        ' 0.2618 rad before the comparison.
                        If lo_EBSD.ttheta(indexpix, 0) > EBSD_Interface.NUD_MinBoundAngle.Value * Math.PI / 180 Then
                            If lo_EBSD.Phase(x + 1, y) > 0 Then
                                ' nb_interface counts only pairs where both pixels are indexed and
                                ' the angle passes the threshold; it is the denominator of
                                ' volfraccsl_totalbound.
                                nb_interface += 1
                            End If
                        End If
                    End If

                    If y < lo_EBSD.NbpixY - 1 Then
                        ' The lower pair follows the same rule, using ttheta column 1.
                        If lo_EBSD.ttheta(indexpix, 1) > EBSD_Interface.NUD_MinBoundAngle.Value * Math.PI / 180 Then
                            If lo_EBSD.Phase(x, y + 1) > 0 Then nb_interface += 1
                        End If
                    End If
                End If

                ' nb_boundaries counts every adjacent pair by its ordered phases, (left, right) or
                ' (upper, lower), including phase 0 and without any angle threshold.
                If x < lo_EBSD.NbpixX - 1 Then
                    nb_boundaries(lo_EBSD.Phase(x, y), lo_EBSD.Phase(x + 1, y)) += 1
                End If

                If y < lo_EBSD.NbpixY - 1 Then
                    nb_boundaries(lo_EBSD.Phase(x, y), lo_EBSD.Phase(x, y + 1)) += 1
                End If

                ' Each B and D slot with an id adds one to that relationship's count; the slot's
                ' angle is not checked against NUD_MinBoundAngle here.
                If CSL_detect_new_B(indexpix).id > -1 Then
                    volfraccsl(CSL_detect_new_B(indexpix).id) += 1
                End If
                If CSL_detect_new_D(indexpix).id > -1 Then
                    volfraccsl(CSL_detect_new_D(indexpix).id) += 1
                End If
            Next
        Next

        ' volfraccsl_totalbound must be filled before volfraccsl is overwritten, because both are
        ' computed from the same raw count.
        For icsl As Integer = 0 To nbcsl - 1
            If nb_interface > 0 Then
                ' Fraction of all boundaries above the minimum angle; when nb_interface is 0, the
                ' result is set to 0 instead of dividing.
                volfraccsl_totalbound(icsl) = volfraccsl(icsl) / nb_interface
            Else
                volfraccsl_totalbound(icsl) = 0
            End If
            ' Counts boundaries between the relationship's two phases in either order. With phases
            ' 1 and 2, nb_boundaries(1, 2) = 30 and nb_boundaries(2, 1) = 20 give 50, and 10
            ' matched slots then give 0.2. When both phases are the same, the single entry is
            ' taken once, so no boundary is counted twice.
            Dim totalboundspha1pha2 = nb_boundaries(csl_pha1(icsl), csl_pha2(icsl)) + If(csl_pha1(icsl) = csl_pha2(icsl), 0, nb_boundaries(csl_pha2(icsl), csl_pha1(icsl)))
            If totalboundspha1pha2 > 0 Then
                ' Replaces the raw count with a fraction; a relationship whose phase pair has no
                ' boundaries at all gets 0.
                volfraccsl(icsl) = volfraccsl(icsl) / totalboundspha1pha2
            Else
                volfraccsl(icsl) = 0
            End If

        Next
        fin_PGB()
    End Sub


End Class
