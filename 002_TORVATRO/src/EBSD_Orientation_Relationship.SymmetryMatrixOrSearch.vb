' Scans an EBSD map for neighbouring pixel pairs whose orientations fit one of several
' orientation-relationship candidates. Each candidate gives a plane (hkl) and a direction [uvw] in
' each of two phases, with plane and direction tolerances. findCSL_NEW_method compares every
' indexed pixel with its neighbour at i+1, storing results in CSL_detect_new_D, and with its
' neighbour at ii+1, storing results in CSL_detect_new_B. For each candidate whose phase pair
' matches, it finds the smallest plane and direction misfits over all pairs of symmetry operators,
' and keeps the best candidate within tolerance. A second pass counts matches per candidate and
' divides by the number of neighbour pairs with those phases, giving fractions in volfraccsl.
Imports System.Drawing.Imaging

Imports NationalInstruments
Imports NationalInstruments.DAQmx

Imports System.Timers
Imports System.Windows.Forms.DataVisualization.Charting

Imports LiveCharts
Imports LiveCharts.Wpf
Imports LiveCharts.Helpers
Imports LiveCharts.Definitions.Series

Imports Accord.Video

Imports Accord.Math
Imports Accord.MachineLearning


Imports Accord.Statistics
Imports Accord.Statistics.Distributions
Imports Accord.Statistics.Distributions.Fitting

Partial Public Class EBSD_Orientation_Relationship
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads map size, phases, Euler angles and symmetry tables from lo_EBSD, and candidate data
    ''' from the csl_* arrays (phases, hkl, uvw, tolerances in degrees). It writes per-pixel misfits
    ''' and candidate ids into the two detection arrays, and per-candidate fractions into
    ''' volfraccsl. Angles are computed and stored in radians.
    ''' </summary>
    Private Sub findCSL_NEW_method()

        Dim i, ii As Integer
        Dim n1 As Integer

        ' When ttheta has not been filled yet, lo_EBSD is asked to prepare it with
        ' desoaxecarte(True) before any orientation work starts.
        If lo_EBSD.ttheta Is Nothing Then
            lo_EBSD.desoaxecarte(True)
        End If

        ' Each 9-element array holds the orientation matrix of one pixel of the pair being
        ' compared (A is the current pixel, B the neighbour). Prod_Mat_Vect1D uses it to carry
        ' crystal vectors into a frame shared by both pixels.
        Dim EuleurA(8), EuleurB(8) As Single

        ' Both result arrays have one entry per pixel, addressed by ii * NbpixX + i. D holds the
        ' comparison with the pixel at i+1, B the comparison with the pixel at ii+1.
        ReDim CSL_detect_new_B(lo_EBSD.nbpix - 1)
        ReDim CSL_detect_new_D(lo_EBSD.nbpix - 1)

        Dim gA, gB, gc2, gc1 As VecteurIndexation

        Dim pt1x, pt1y, pt1z As Single

        Dim min1 As Single

        Dim irotation As Integer

        ' Every id starts at -1, meaning "no candidate matched". The counting pass at the end only
        ' tallies ids above -1, so a pixel that is never tested, or never passes the tolerances,
        ' adds nothing.
        For ii = 0 To lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1
            CSL_detect_new_D(ii).id = -1
            CSL_detect_new_B(ii).id = -1

        Next ii
        ' ReDim leaves every entry at zero, so the fractions are rebuilt from scratch on each
        ' call.
        ReDim volfraccsl(nbcsl - 1)

        ' irotation reflects which axis convention the user chose for hexagonal cells: 0 when the
        ' Cartesian x axis lies along a, 1 otherwise. The same radio button also picks the
        ' direction-conversion formula further down.
        If EBSD_Interface.RB_x_in_a.Checked = True Then
            irotation = 0
        Else
            irotation = 1
        End If


        ' A progress bar is opened here, advanced once per map column in the main loop, and closed
        ' by fin_PGB at the end.
        Public_Functions.debut_PGB("Finding O.R.", 0, 0)

        ' Counts neighbour pairs by (phase of pixel, phase of neighbour), indexed 0..Nbphase in
        ' both dimensions so that phase 0 pixels can be counted too. The final normalisation reads
        ' it.
        Dim nbpixi(lo_EBSD.Nbphase, lo_EBSD.Nbphase) As Integer

        Dim id_pix As Integer
        Dim test1 As Single


        Dim id_csl_B, id_csl_D As Integer
        ' The outer loop runs over columns and the inner loop over rows. Each pixel is compared
        ' only with its neighbours at i+1 and ii+1, so every adjacent pair is examined exactly
        ' once.
        For i = 0 To lo_EBSD.NbpixX - 1
            active_PGB(i, lo_EBSD.NbpixX - 1, 0, 0)

            For ii = 0 To lo_EBSD.NbpixY - 1
                ' Row-major index with x varying fastest. For example, on a map 100 pixels wide,
                ' pixel (i=3, ii=2) maps to 2*100+3 = 203.
                id_pix = ii * lo_EBSD.NbpixX + i

                ' Phase 0 pixels are skipped entirely, so their ids stay -1. A neighbour is tested
                ' only when its phase is above 0.
                If lo_EBSD.Phase(i, ii) <> 0 Then

                    ' min1 (for the ii+1 neighbour) and test1 (for the i+1 neighbour) are reset
                    ' for each pixel. They track the lowest total misfit seen so far across
                    ' candidates, so the candidate loop picks the best-fitting candidate for this
                    ' pixel.
                    min1 = Single.MaxValue
                    test1 = Single.MaxValue

                    '==================================================================================================
                    '=============================================================================================================================================================
                    '    VERIFICATION VERTICAL PERPENDICULAIRE
                    '=============================================================================================================================================================
                    '==================================================================================================
                    For n1 = 0 To nbcsl - 1
                        ' Pixels in the last column have no i+1 neighbour and skip this half of
                        ' the test.
                        If i < lo_EBSD.NbpixX - 1 Then
                            If lo_EBSD.Phase(i + 1, ii) > 0 Then
                                ' A candidate applies when the two pixels' phases equal its two
                                ' phases in either order. For example, a candidate with phases 1
                                ' and 2 is tested for a 1|2 pair and for a 2|1 pair.
                                If (csl_pha1(n1) = lo_EBSD.Phase(i, ii) And csl_pha2(n1) = lo_EBSD.Phase(i + 1, ii)) Or (csl_pha2(n1) = lo_EBSD.Phase(i, ii) And csl_pha1(n1) = lo_EBSD.Phase(i + 1, ii)) Then

                                    ' Nine parallel arrays hold the nine elements of each symmetry
                                    ' matrix of the first phase; the B arrays do the same for the
                                    ' second phase. With indices 0..48, a phase can contribute at
                                    ' most 49 operators.
                                    Dim LesMat1(48) As Double
                                    Dim LesMat2(48) As Double
                                    Dim LesMat3(48) As Double
                                    Dim LesMat4(48) As Double
                                    Dim LesMat5(48) As Double
                                    Dim LesMat6(48) As Double
                                    Dim LesMat7(48) As Double
                                    Dim LesMat8(48) As Double
                                    Dim LesMat9(48) As Double

                                    Dim LesMatB1(48) As Double
                                    Dim LesMatB2(48) As Double
                                    Dim LesMatB3(48) As Double
                                    Dim LesMatB4(48) As Double
                                    Dim LesMatB5(48) As Double
                                    Dim LesMatB6(48) As Double
                                    Dim LesMatB7(48) As Double
                                    Dim LesMatB8(48) As Double
                                    Dim LesMatB9(48) As Double

                                    Dim imax1, imax2 As Integer
                                    Dim NumMat1, NumMat2 As Single

                                    ' The candidate's phase numbers are 1-based, while LesMatSyms
                                    ' and les_phases are 0-based, hence the "- 1" on every lookup.
                                    NumMat1 = csl_pha1(n1)
                                    ' Each row of the symmetry table is one 3x3 operator stored
                                    ' row by row in columns 0 to 8. Columns 0-2 form the first
                                    ' row, as the products below show (x' = M0*x + M1*y + M2*z).
                                    imax1 = lo_EBSD.LesMatSyms(NumMat1 - 1).Rows.Count
                                    For i1 = 0 To imax1 - 1
                                        ' The table is copied into plain arrays before the
                                        ' operator-pair loop, so the inner loop, which runs
                                        ' imax1*imax2 times, reads arrays instead of data rows.
                                        LesMat1(i1) = lo_EBSD.LesMatSyms(NumMat1 - 1).Rows(i1)(0)
                                        LesMat2(i1) = lo_EBSD.LesMatSyms(NumMat1 - 1).Rows(i1)(1)
                                        LesMat3(i1) = lo_EBSD.LesMatSyms(NumMat1 - 1).Rows(i1)(2)
                                        LesMat4(i1) = lo_EBSD.LesMatSyms(NumMat1 - 1).Rows(i1)(3)
                                        LesMat5(i1) = lo_EBSD.LesMatSyms(NumMat1 - 1).Rows(i1)(4)
                                        LesMat6(i1) = lo_EBSD.LesMatSyms(NumMat1 - 1).Rows(i1)(5)
                                        LesMat7(i1) = lo_EBSD.LesMatSyms(NumMat1 - 1).Rows(i1)(6)
                                        LesMat8(i1) = lo_EBSD.LesMatSyms(NumMat1 - 1).Rows(i1)(7)
                                        LesMat9(i1) = lo_EBSD.LesMatSyms(NumMat1 - 1).Rows(i1)(8)
                                    Next

                                    NumMat2 = csl_pha2(n1)
                                    imax2 = lo_EBSD.LesMatSyms(NumMat2 - 1).Rows.Count
                                    For i1 = 0 To imax2 - 1
                                        LesMatB1(i1) = lo_EBSD.LesMatSyms(NumMat2 - 1).Rows(i1)(0)
                                        LesMatB2(i1) = lo_EBSD.LesMatSyms(NumMat2 - 1).Rows(i1)(1)
                                        LesMatB3(i1) = lo_EBSD.LesMatSyms(NumMat2 - 1).Rows(i1)(2)
                                        LesMatB4(i1) = lo_EBSD.LesMatSyms(NumMat2 - 1).Rows(i1)(3)
                                        LesMatB5(i1) = lo_EBSD.LesMatSyms(NumMat2 - 1).Rows(i1)(4)
                                        LesMatB6(i1) = lo_EBSD.LesMatSyms(NumMat2 - 1).Rows(i1)(5)
                                        LesMatB7(i1) = lo_EBSD.LesMatSyms(NumMat2 - 1).Rows(i1)(6)
                                        LesMatB8(i1) = lo_EBSD.LesMatSyms(NumMat2 - 1).Rows(i1)(7)
                                        LesMatB9(i1) = lo_EBSD.LesMatSyms(NumMat2 - 1).Rows(i1)(8)
                                    Next



                                    '==============================================================================================================================

                                    EuleurA = EULER1D(lo_EBSD.Phi1(i, ii), lo_EBSD.Phi0(i, ii), lo_EBSD.Phi2(i, ii))
                                    ' Orientation matrices of the current pixel and of its i+1
                                    ' neighbour, each built from that pixel's three Euler angles.
                                    EuleurB = EULER1D(lo_EBSD.Phi1(i + 1, ii), lo_EBSD.Phi0(i + 1, ii), lo_EBSD.Phi2(i + 1, ii))

                                    ' calculnormal turns the candidate's plane indices for each
                                    ' phase into a Cartesian plane-normal vector, using that
                                    ' phase's lattice data and the axis convention in irotation.
                                    ' gA and gB are these normals scaled to unit length.
                                    Dim normale1 As vecteur = calculnormal(csl_h1(n1), csl_k1(n1), csl_l1(n1), lo_EBSD.les_phases(NumMat1 - 1), irotation)
                                    gc1.x = normale1.X
                                    gc1.y = normale1.Y
                                    gc1.z = normale1.Z

                                    Dim normale2 As vecteur = calculnormal(csl_h2(n1), csl_k2(n1), csl_l2(n1), lo_EBSD.les_phases(NumMat2 - 1), irotation)
                                    gc2.x = normale2.X
                                    gc2.y = normale2.Y
                                    gc2.z = normale2.Z

                                    gA = Normalise_Vect(gc1)
                                    gB = Normalise_Vect(gc2)

                                    ' Directions are converted to Cartesian form here, while plane
                                    ' normals come from calculnormal. Non-hexagonal phases use u,
                                    ' v, w directly as x, y, z. Hexagonal phases use the formula
                                    ' below, chosen by the same x-in-a option, with z scaled by
                                    ' c/a.
                                    If lo_EBSD.les_phases(NumMat1 - 1).SystemCrist = "Hexagonal" Then
                                        pt1x = csl_u1(n1)
                                        pt1y = csl_v1(n1)
                                        pt1z = csl_w1(n1)
                                        If EBSD_Interface.RB_x_in_a.Checked = True Then
                                            ' Worked case with u=1, v=0, w=0: this branch gives
                                            ' (1.5, 0.866, 0), which normalises to (0.866, 0.5,
                                            ' 0), 30° from x. The other branch gives (1.732, 0,
                                            ' 0), which lies along x.
                                            gc1.x = 1.5 * pt1x
                                            gc1.y = (2 * pt1y + pt1x) * Math.Sqrt(3) / 2
                                            gc1.z = pt1z * lo_EBSD.les_phases(NumMat1 - 1).latt_c / lo_EBSD.les_phases(NumMat1 - 1).latt_a
                                        Else
                                            ' Same conversion with x and y roles swapped, for the
                                            ' convention where x is not along a.
                                            gc1.x = (2 * pt1x + pt1y) * Math.Sqrt(3) / 2
                                            gc1.y = 1.5 * pt1y
                                            gc1.z = pt1z * lo_EBSD.les_phases(NumMat1 - 1).latt_c / lo_EBSD.les_phases(NumMat1 - 1).latt_a
                                        End If

                                    Else
                                        ' For non-hexagonal phases the direction indices are used
                                        ' as Cartesian components unchanged.
                                        gc1.x = csl_u1(n1)
                                        gc1.y = csl_v1(n1)
                                        gc1.z = csl_w1(n1)
                                    End If


                                    If lo_EBSD.les_phases(NumMat2 - 1).SystemCrist = "Hexagonal" Then
                                        pt1x = csl_u2(n1)
                                        pt1y = csl_v2(n1)
                                        pt1z = csl_w2(n1)
                                        If EBSD_Interface.RB_x_in_a.Checked = True Then
                                            gc2.x = 1.5 * pt1x
                                            gc2.y = (2 * pt1y + pt1x) * Math.Sqrt(3) / 2
                                            gc2.z = pt1z * lo_EBSD.les_phases(NumMat2 - 1).latt_c / lo_EBSD.les_phases(NumMat2 - 1).latt_a
                                        Else
                                            gc2.x = (2 * pt1x + pt1y) * Math.Sqrt(3) / 2
                                            gc2.y = 1.5 * pt1y
                                            gc2.z = pt1z * lo_EBSD.les_phases(NumMat2 - 1).latt_c / lo_EBSD.les_phases(NumMat2 - 1).latt_a
                                        End If

                                    Else
                                        gc2.x = csl_u2(n1)
                                        gc2.y = csl_v2(n1)
                                        gc2.z = csl_w2(n1)
                                    End If

                                    ' gA1 and gB1 are the unit candidate directions, while gA and
                                    ' gB are the unit plane normals. gc1 and gc2 are reused for
                                    ' both, so the normals had to be normalised before these lines
                                    ' overwrite them.
                                    Dim gA1 As VecteurIndexation = Normalise_Vect(gc1)
                                    Dim gB1 As VecteurIndexation = Normalise_Vect(gc2)

                                    ' Running minima of the plane and direction misfit angles over
                                    ' all operator pairs. They start at MaxValue so the first
                                    ' finite angle always replaces them.
                                    Dim dg1 As Single = Single.MaxValue
                                    Dim db1 As Single = Single.MaxValue

                                    ' Every operator of phase 1 is paired with every operator of
                                    ' phase 2. For two phases with 24 operators each, that is 576
                                    ' evaluations per candidate and neighbour.
                                    For i2 = 0 To imax1 - 1
                                        For i3 = 0 To imax2 - 1

                                            '======================================================================================================
                                            'plan de macle
                                            '======================================================================================================

                                            Dim sis1, sis11 As VecteurIndexation
                                            ' Applies symmetry operator i2 to the plane normal of
                                            ' the first phase, and operator i3 to that of the
                                            ' second phase, giving one symmetry-equivalent normal
                                            ' in each crystal.
                                            sis1.x = LesMat1(i2) * gA.x + LesMat2(i2) * gA.y + LesMat3(i2) * gA.z
                                            sis1.y = LesMat4(i2) * gA.x + LesMat5(i2) * gA.y + LesMat6(i2) * gA.z
                                            sis1.z = LesMat7(i2) * gA.x + LesMat8(i2) * gA.y + LesMat9(i2) * gA.z

                                            sis11.x = LesMatB1(i3) * gB.x + LesMatB2(i3) * gB.y + LesMatB3(i3) * gB.z
                                            sis11.y = LesMatB4(i3) * gB.x + LesMatB5(i3) * gB.y + LesMatB6(i3) * gB.z
                                            sis11.z = LesMatB7(i3) * gB.x + LesMatB8(i3) * gB.y + LesMatB9(i3) * gB.z

                                            ' Normalising makes the dot product below equal the
                                            ' cosine of the angle between the two vectors, so Acos
                                            ' returns that angle in radians.
                                            sis1 = Normalise_Vect(sis1)
                                            sis11 = Normalise_Vect(sis11)

                                            ' Rotating each equivalent vector by its own pixel's
                                            ' orientation matrix brings the two crystals' vectors
                                            ' into the same frame before comparing them.
                                            sis1 = Prod_Mat_Vect1D(EuleurA, sis1)
                                            sis11 = Prod_Mat_Vect1D(EuleurB, sis11)

                                            ' Only parallel vectors give zero, and antiparallel
                                            ' vectors give π unless some operator pair reverses
                                            ' one of them. If rounding pushes the dot product just
                                            ' past ±1, Acos returns NaN, which fails this
                                            ' comparison and is ignored.
                                            If Math.Acos(sis1.x * sis11.x + sis1.y * sis11.y + sis1.z * sis11.z) < dg1 Then
                                                dg1 = Math.Acos(sis1.x * sis11.x + sis1.y * sis11.y + sis1.z * sis11.z)
                                                CSL_detect_new_D(id_pix).deso_plan = dg1
                                            End If

                                            '======================================================================================================
                                            'axe de macle
                                            '======================================================================================================

                                            Dim sis3, sis33 As VecteurIndexation
                                            ' The direction misfit is minimised separately from
                                            ' the plane misfit, so the smallest plane angle and
                                            ' the smallest direction angle may come from different
                                            ' operator pairs.
                                            sis3.x = LesMat1(i2) * gA1.x + LesMat2(i2) * gA1.y + LesMat3(i2) * gA1.z
                                            sis3.y = LesMat4(i2) * gA1.x + LesMat5(i2) * gA1.y + LesMat6(i2) * gA1.z
                                            sis3.z = LesMat7(i2) * gA1.x + LesMat8(i2) * gA1.y + LesMat9(i2) * gA1.z

                                            sis33.x = LesMatB1(i3) * gB1.x + LesMatB2(i3) * gB1.y + LesMatB3(i3) * gB1.z
                                            sis33.y = LesMatB4(i3) * gB1.x + LesMatB5(i3) * gB1.y + LesMatB6(i3) * gB1.z
                                            sis33.z = LesMatB7(i3) * gB1.x + LesMatB8(i3) * gB1.y + LesMatB9(i3) * gB1.z


                                            sis3 = Normalise_Vect(sis3)
                                            sis33 = Normalise_Vect(sis33)

                                            sis3 = Prod_Mat_Vect1D(EuleurA, sis3)
                                            sis33 = Prod_Mat_Vect1D(EuleurB, sis33)

                                            ' The smallest direction angle found so far is stored
                                            ' in the pixel's entry, just as the plane angle is
                                            ' above.
                                            If Math.Acos(sis3.x * sis33.x + sis3.y * sis33.y + sis3.z * sis33.z) < db1 Then
                                                db1 = Math.Acos(sis3.x * sis33.x + sis3.y * sis33.y + sis3.z * sis33.z)
                                                CSL_detect_new_D(id_pix).deso_dir = db1
                                            End If

                                        Next
                                    Next

                                    ' The total misfit is the sum of the two minimum angles. For
                                    ' example, a plane misfit of 0.02 rad and a direction misfit
                                    ' of 0.03 rad give 0.05 rad.
                                    CSL_detect_new_D(id_pix).deso_tot = CSL_detect_new_D(id_pix).deso_plan + CSL_detect_new_D(id_pix).deso_dir
                                    ' Tolerances are stored in degrees and converted to radians
                                    ' here. A candidate replaces the current best only if both
                                    ' misfits are within its own tolerances and its total is lower
                                    ' than the best total so far for this pixel.
                                    If CSL_detect_new_D(id_pix).deso_tot < test1 And CSL_detect_new_D(id_pix).deso_plan <= csl_plane_tol(n1) * Math.PI / 180.0# And CSL_detect_new_D(id_pix).deso_dir <= csl_dir_tol(n1) * Math.PI / 180.0# Then

                                        test1 = CSL_detect_new_D(id_pix).deso_tot
                                        id_csl_D = n1


                                    End If

                                    ' When this candidate is within tolerance, the pixel's id is
                                    ' set to id_csl_D, which the test above has just set to the
                                    ' lowest-total candidate accepted so far. The entry's deso_*
                                    ' fields keep the misfits of the last candidate tested, not
                                    ' necessarily the one whose id is stored.
                                    If (CSL_detect_new_D(id_pix).deso_plan <= csl_plane_tol(n1) * Math.PI / 180.0# And CSL_detect_new_D(id_pix).deso_dir <= csl_dir_tol(n1) * Math.PI / 180.0#) Then
                                        CSL_detect_new_D(id_pix).id = id_csl_D

                                    End If

                                End If
                            End If

                        End If


                        '==================================================================================================
                        '=============================================================================================================================================================
                        '    VERIFICATION HORIZONTAL COLINEAIRE
                        '=============================================================================================================================================================
                        '==================================================================================================

                        If ii < lo_EBSD.NbpixY - 1 Then 'verif dimension
                            ' Pixels in the last row have no ii+1 neighbour. The rest of the loop
                            ' body repeats the i+1 test for the neighbour at ii+1, writing into
                            ' CSL_detect_new_B.
                            If lo_EBSD.Phase(i, ii + 1) > 0 Then

                                ' Same phase-pair test, in either order, against the pixel at
                                ' ii+1.
                                If (csl_pha1(n1) = lo_EBSD.Phase(i, ii) And csl_pha2(n1) = lo_EBSD.Phase(i, ii + 1)) Or (csl_pha2(n1) = lo_EBSD.Phase(i, ii) And csl_pha1(n1) = lo_EBSD.Phase(i, ii + 1)) Then


                                    ' The operator arrays are rebuilt here, exactly as in the i+1
                                    ' test, from the same candidate's phases.
                                    Dim LesMat1(48) As Double
                                    Dim LesMat2(48) As Double
                                    Dim LesMat3(48) As Double
                                    Dim LesMat4(48) As Double
                                    Dim LesMat5(48) As Double
                                    Dim LesMat6(48) As Double
                                    Dim LesMat7(48) As Double
                                    Dim LesMat8(48) As Double
                                    Dim LesMat9(48) As Double

                                    Dim LesMatB1(48) As Double
                                    Dim LesMatB2(48) As Double
                                    Dim LesMatB3(48) As Double
                                    Dim LesMatB4(48) As Double
                                    Dim LesMatB5(48) As Double
                                    Dim LesMatB6(48) As Double
                                    Dim LesMatB7(48) As Double
                                    Dim LesMatB8(48) As Double
                                    Dim LesMatB9(48) As Double

                                    Dim imax1, imax2 As Integer
                                    Dim NumMat1, NumMat2 As Single

                                    NumMat1 = csl_pha1(n1)
                                    imax1 = lo_EBSD.LesMatSyms(NumMat1 - 1).Rows.Count
                                    For i1 = 0 To imax1 - 1
                                        LesMat1(i1) = lo_EBSD.LesMatSyms(NumMat1 - 1).Rows(i1)(0)
                                        LesMat2(i1) = lo_EBSD.LesMatSyms(NumMat1 - 1).Rows(i1)(1)
                                        LesMat3(i1) = lo_EBSD.LesMatSyms(NumMat1 - 1).Rows(i1)(2)
                                        LesMat4(i1) = lo_EBSD.LesMatSyms(NumMat1 - 1).Rows(i1)(3)
                                        LesMat5(i1) = lo_EBSD.LesMatSyms(NumMat1 - 1).Rows(i1)(4)
                                        LesMat6(i1) = lo_EBSD.LesMatSyms(NumMat1 - 1).Rows(i1)(5)
                                        LesMat7(i1) = lo_EBSD.LesMatSyms(NumMat1 - 1).Rows(i1)(6)
                                        LesMat8(i1) = lo_EBSD.LesMatSyms(NumMat1 - 1).Rows(i1)(7)
                                        LesMat9(i1) = lo_EBSD.LesMatSyms(NumMat1 - 1).Rows(i1)(8)
                                    Next

                                    NumMat2 = csl_pha2(n1)
                                    imax2 = lo_EBSD.LesMatSyms(NumMat2 - 1).Rows.Count
                                    For i1 = 0 To imax2 - 1
                                        LesMatB1(i1) = lo_EBSD.LesMatSyms(NumMat2 - 1).Rows(i1)(0)
                                        LesMatB2(i1) = lo_EBSD.LesMatSyms(NumMat2 - 1).Rows(i1)(1)
                                        LesMatB3(i1) = lo_EBSD.LesMatSyms(NumMat2 - 1).Rows(i1)(2)
                                        LesMatB4(i1) = lo_EBSD.LesMatSyms(NumMat2 - 1).Rows(i1)(3)
                                        LesMatB5(i1) = lo_EBSD.LesMatSyms(NumMat2 - 1).Rows(i1)(4)
                                        LesMatB6(i1) = lo_EBSD.LesMatSyms(NumMat2 - 1).Rows(i1)(5)
                                        LesMatB7(i1) = lo_EBSD.LesMatSyms(NumMat2 - 1).Rows(i1)(6)
                                        LesMatB8(i1) = lo_EBSD.LesMatSyms(NumMat2 - 1).Rows(i1)(7)
                                        LesMatB9(i1) = lo_EBSD.LesMatSyms(NumMat2 - 1).Rows(i1)(8)
                                    Next

                                    '==============================================================================================================================

                                    EuleurA = EULER1D(lo_EBSD.Phi1(i, ii), lo_EBSD.Phi0(i, ii), lo_EBSD.Phi2(i, ii))
                                    ' The second orientation matrix now comes from the neighbour
                                    ' at ii+1.
                                    EuleurB = EULER1D(lo_EBSD.Phi1(i, ii + 1), lo_EBSD.Phi0(i, ii + 1), lo_EBSD.Phi2(i, ii + 1))

                                    Dim normale1 As vecteur = calculnormal(csl_h1(n1), csl_k1(n1), csl_l1(n1), lo_EBSD.les_phases(NumMat1 - 1), irotation)
                                    gc1.x = normale1.X
                                    gc1.y = normale1.Y
                                    gc1.z = normale1.Z

                                    Dim normale2 As vecteur = calculnormal(csl_h2(n1), csl_k2(n1), csl_l2(n1), lo_EBSD.les_phases(NumMat2 - 1), irotation)
                                    gc2.x = normale2.X
                                    gc2.y = normale2.Y
                                    gc2.z = normale2.Z

                                    gA = Normalise_Vect(gc1)
                                    gB = Normalise_Vect(gc2)

                                    ' Plane normals and hexagonal direction conversion follow the
                                    ' same rules as in the i+1 test.
                                    If lo_EBSD.les_phases(NumMat1 - 1).SystemCrist = "Hexagonal" Then
                                        pt1x = csl_u1(n1)
                                        pt1y = csl_v1(n1)
                                        pt1z = csl_w1(n1)
                                        If EBSD_Interface.RB_x_in_a.Checked = True Then
                                            gc1.x = 1.5 * pt1x
                                            gc1.y = (2 * pt1y + pt1x) * Math.Sqrt(3) / 2
                                            gc1.z = pt1z * lo_EBSD.les_phases(NumMat1 - 1).latt_c / lo_EBSD.les_phases(NumMat1 - 1).latt_a
                                        Else
                                            gc1.x = (2 * pt1x + pt1y) * Math.Sqrt(3) / 2
                                            gc1.y = 1.5 * pt1y
                                            gc1.z = pt1z * lo_EBSD.les_phases(NumMat1 - 1).latt_c / lo_EBSD.les_phases(NumMat1 - 1).latt_a
                                        End If

                                    Else
                                        gc1.x = csl_u1(n1)
                                        gc1.y = csl_v1(n1)
                                        gc1.z = csl_w1(n1)
                                    End If


                                    If lo_EBSD.les_phases(NumMat2 - 1).SystemCrist = "Hexagonal" Then
                                        pt1x = csl_u2(n1)
                                        pt1y = csl_v2(n1)
                                        pt1z = csl_w2(n1)
                                        If EBSD_Interface.RB_x_in_a.Checked = True Then
                                            gc2.x = 1.5 * pt1x
                                            gc2.y = (2 * pt1y + pt1x) * Math.Sqrt(3) / 2
                                            gc2.z = pt1z * lo_EBSD.les_phases(NumMat2 - 1).latt_c / lo_EBSD.les_phases(NumMat2 - 1).latt_a
                                        Else
                                            gc2.x = (2 * pt1x + pt1y) * Math.Sqrt(3) / 2
                                            gc2.y = 1.5 * pt1y
                                            gc2.z = pt1z * lo_EBSD.les_phases(NumMat2 - 1).latt_c / lo_EBSD.les_phases(NumMat2 - 1).latt_a
                                        End If

                                    Else
                                        gc2.x = csl_u2(n1)
                                        gc2.y = csl_v2(n1)
                                        gc2.z = csl_w2(n1)
                                    End If

                                    Dim gA1 As VecteurIndexation = Normalise_Vect(gc1)
                                    Dim gB1 As VecteurIndexation = Normalise_Vect(gc2)

                                    ' Fresh minima for this neighbour, so the i+1 results do not
                                    ' affect the ii+1 comparison.
                                    Dim dg1 As Single = Single.MaxValue
                                    Dim db1 As Single = Single.MaxValue

                                    For i2 = 0 To imax1 - 1
                                        For i3 = 0 To imax2 - 1

                                            '======================================================================================================
                                            'plan de macle
                                            '======================================================================================================

                                            Dim sis1, sis11 As VecteurIndexation
                                            sis1.x = LesMat1(i2) * gA.x + LesMat2(i2) * gA.y + LesMat3(i2) * gA.z
                                            sis1.y = LesMat4(i2) * gA.x + LesMat5(i2) * gA.y + LesMat6(i2) * gA.z
                                            sis1.z = LesMat7(i2) * gA.x + LesMat8(i2) * gA.y + LesMat9(i2) * gA.z

                                            sis11.x = LesMatB1(i3) * gB.x + LesMatB2(i3) * gB.y + LesMatB3(i3) * gB.z
                                            sis11.y = LesMatB4(i3) * gB.x + LesMatB5(i3) * gB.y + LesMatB6(i3) * gB.z
                                            sis11.z = LesMatB7(i3) * gB.x + LesMatB8(i3) * gB.y + LesMatB9(i3) * gB.z

                                            sis1 = Normalise_Vect(sis1)
                                            sis11 = Normalise_Vect(sis11)

                                            sis1 = Prod_Mat_Vect1D(EuleurA, sis1)
                                            sis11 = Prod_Mat_Vect1D(EuleurB, sis11)

                                            ' The smallest equivalent-plane angle for the ii+1
                                            ' neighbour is stored in the B array.
                                            If Math.Acos(sis1.x * sis11.x + sis1.y * sis11.y + sis1.z * sis11.z) < dg1 Then
                                                dg1 = Math.Acos(sis1.x * sis11.x + sis1.y * sis11.y + sis1.z * sis11.z)
                                                CSL_detect_new_B(id_pix).deso_plan = dg1
                                            End If

                                            '======================================================================================================
                                            'axe de macle
                                            '======================================================================================================
                                            Dim sis3, sis33 As VecteurIndexation
                                            sis3.x = LesMat1(i2) * gA1.x + LesMat2(i2) * gA1.y + LesMat3(i2) * gA1.z
                                            sis3.y = LesMat4(i2) * gA1.x + LesMat5(i2) * gA1.y + LesMat6(i2) * gA1.z
                                            sis3.z = LesMat7(i2) * gA1.x + LesMat8(i2) * gA1.y + LesMat9(i2) * gA1.z

                                            sis33.x = LesMatB1(i3) * gB1.x + LesMatB2(i3) * gB1.y + LesMatB3(i3) * gB1.z
                                            sis33.y = LesMatB4(i3) * gB1.x + LesMatB5(i3) * gB1.y + LesMatB6(i3) * gB1.z
                                            sis33.z = LesMatB7(i3) * gB1.x + LesMatB8(i3) * gB1.y + LesMatB9(i3) * gB1.z

                                            sis3 = Normalise_Vect(sis3)
                                            sis33 = Normalise_Vect(sis33)

                                            sis3 = Prod_Mat_Vect1D(EuleurA, sis3)
                                            sis33 = Prod_Mat_Vect1D(EuleurB, sis33)

                                            If Math.Acos(sis3.x * sis33.x + sis3.y * sis33.y + sis3.z * sis33.z) < db1 Then
                                                db1 = Math.Acos(sis3.x * sis33.x + sis3.y * sis33.y + sis3.z * sis33.z)
                                                CSL_detect_new_B(id_pix).deso_dir = db1
                                            End If

                                        Next
                                    Next

                                    CSL_detect_new_B(id_pix).deso_tot = CSL_detect_new_B(id_pix).deso_plan + CSL_detect_new_B(id_pix).deso_dir
                                    ' min1 plays the role test1 plays for the i+1 neighbour: the
                                    ' candidate with the lowest total among those within both
                                    ' tolerances becomes id_csl_B.
                                    If CSL_detect_new_B(id_pix).deso_tot < min1 And CSL_detect_new_B(id_pix).deso_plan <= csl_plane_tol(n1) * Math.PI / 180.0# And CSL_detect_new_B(id_pix).deso_dir <= csl_dir_tol(n1) * Math.PI / 180.0# Then

                                        min1 = CSL_detect_new_B(id_pix).deso_tot
                                        id_csl_B = n1
                                    End If
                                    ' A within-tolerance candidate stores the current best id for
                                    ' the ii+1 neighbour.
                                    If (CSL_detect_new_B(id_pix).deso_plan <= csl_plane_tol(n1) * Math.PI / 180.0# And CSL_detect_new_B(id_pix).deso_dir <= csl_dir_tol(n1) * Math.PI / 180.0#) Then
                                        CSL_detect_new_B(id_pix).id = id_csl_B

                                    End If

                                End If
                            End If

                        End If
                    Next


                End If
            Next


        Next

        Dim id_pix1 As Integer

        ' Second pass over the whole map, after every pixel's ids are final. Phase-pair counts
        ' include phase 0 pixels, because this loop does not skip them.
        For i7 = 0 To lo_EBSD.NbpixX - 1
            For i8 = 0 To lo_EBSD.NbpixY - 1
                id_pix1 = i8 * lo_EBSD.NbpixX + i7

                If i7 < lo_EBSD.NbpixX - 1 Then
                    ' Each right-hand and next-row adjacency is counted once, keyed by the ordered
                    ' pair (current phase, neighbour phase). For example, a phase 1 pixel with a
                    ' phase 2 pixel at i+1 adds 1 to nbpixi(1, 2).
                    nbpixi(lo_EBSD.Phase(i7, i8), lo_EBSD.Phase(i7 + 1, i8)) += 1
                End If

                If i8 < lo_EBSD.NbpixY - 1 Then
                    nbpixi(lo_EBSD.Phase(i7, i8), lo_EBSD.Phase(i7, i8 + 1)) += 1
                End If

                ' Each matched neighbour pair adds one count to its candidate. A pixel can add up
                ' to two counts, one for each neighbour direction.
                If CSL_detect_new_B(id_pix1).id > -1 Then
                    volfraccsl(CSL_detect_new_B(id_pix1).id) += 1
                End If

                If CSL_detect_new_D(id_pix1).id > -1 Then
                    volfraccsl(CSL_detect_new_D(id_pix1).id) += 1
                End If

            Next

        Next


        ' Turns match counts into fractions of all neighbour pairs whose phases match the
        ' candidate.
        For n1 = 0 To nbcsl - 1
            ' For different phases both orders are added. For example, 30 pairs counted as (1,2)
            ' plus 20 as (2,1) give 50, so 10 matches yield 0.2. For identical phases only
            ' nbpixi(p, p) is used, so those pairs are not counted twice.
            Dim nbpaires As Integer = nbpixi(csl_pha1(n1), csl_pha2(n1)) + If(csl_pha1(n1) = csl_pha2(n1), 0, nbpixi(csl_pha2(n1), csl_pha1(n1)))
            If nbpaires > 0 Then
                ' Candidates whose phase pair never occurs keep their count of zero instead of
                ' being divided by zero.
                volfraccsl(n1) /= nbpaires
            End If
        Next

        ' Closes the progress bar opened by debut_PGB.
        Public_Functions.fin_PGB()

    End Sub

End Class
