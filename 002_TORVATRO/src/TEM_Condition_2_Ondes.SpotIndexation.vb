' Indexes a spot diffraction pattern by brute-force orientation search. For each candidate on an
' Euler-angle grid, BuildProjectedSpots projects the reduced plane list onto the detector, and
' PrecomputeDirs2D_Binned turns those spots into unit directions from the pattern centre, grouped
' by polar-angle bin. OrientationScore2D_BINNED then compares them with the experimental spots
' binned the same way. indexation_spot_fast runs a coarse grid, then a finer grid around the
' winner, and writes the best angles into the phi1/Phi/phi2 controls. All of this reads shared
' state from les_phases(0), le_microscope, les_spots_trouves and the pattern-centre controls; the
' other scorers, the triplet selection and the closed-form 3x3 solve work on the same Spot type.
Imports System.Management
Imports System.Threading.Thread
Imports System.Data.OleDb
Imports System.IO.Directory
Imports System.IO.File
Imports Microsoft.VisualBasic.FileIO
Imports Accord.Video.FFMPEG
Imports Accord.Video
Imports Accord.Imaging 'pour image
Imports Accord.Statistics
Imports Accord.Math
Imports Accord.Imaging.Converters
Imports Accord.Imaging.Filters
Imports Accord.Imaging.ColorReduction
Imports System.Drawing.Imaging
Imports System.Windows
Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft.Win32.SafeHandles
Imports PureHDF
Imports PureHDF.VOL.Native
Imports System.Drawing.Drawing2D
Imports System.Windows.Media.Media3D
Imports System.Math
Imports System.Runtime.InteropServices

Partial Public Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Calcul l'ensemble des points d'impacts sur le detecteur
    ''' </summary>
    Private Function BuildProjectedSpots(
    ByVal les_plans_reduits As List(Of un_plan),
    ByVal phi1 As Single, ByVal Phi As Single, ByVal phi2 As Single,
    ByVal screenW As Single, ByVal screenH As Single) As List(Of Spot)

        Dim spots As New List(Of Spot)
        Dim image_panel_width As Integer = PB_Diff_Diag.Width
        Dim image_panel_height As Integer = PB_Diff_Diag.Height
        ' The pattern centre is the fractional NUD_PCX/NUD_PCY value times the PB_Diff_Diag size;
        ' for example 0.5 on a 600-pixel-wide box gives x_center = 300.
        Dim x_center As Single = CSng(NUD_PCX.Value) * image_panel_width
        Dim y_center As Single = CSng(NUD_PCY.Value) * image_panel_height
        Dim Thickness_mm As Double = NUD_Foil_Thickness.Value
        Dim FF_Microscope As Single = le_microscope.Detector_DD_Frac
        ' These are the lattice parameters of the first phase only: each Miller index below is
        ' divided by the matching parameter to build the reciprocal vector.
        Dim alpha1 As Single = les_phases(0).latt_a
        Dim alpha2 As Single = les_phases(0).Latt_b
        Dim alpha3 As Single = les_phases(0).latt_c
        Dim diam_spot As Double = 0.0
        ' This is a running maximum, so the intensity ratio of a plane is taken against that plane
        ' and the ones before it, not against the whole list; the first plane always gets a ratio
        ' of 1.
        Dim max_intensity As Double = 0.0
        Dim rotTilt_Ini As System.Array = rot_tilt_ini()
        ' The Euler rotation is combined with the initial tilt rotation, and every reciprocal
        ' vector in this call is rotated by this single matrix.
        Dim matrice As System.Array = Public_Functions.matmul(EULER(phi1, Phi, phi2), rotTilt_Ini, 2)

        For j = 0 To les_plans_reduits.Count - 1
            ' Calcul des intensités et diametres des spots
            '-------------------------
            Dim Sg As Double = Math.PI * les_phases(0).volume_maille / (le_microscope.Beam_lambda_nm * les_plans_reduits(j).fact_struct)
            ' Sg has the form pi*V/(lambda*F), so it grows as the structure factor falls; the
            ' wavelength is passed times 1000, the same scaling used for TotalAngularSpotWidth.
            Dim intensity As Single = TEM_Diffraction_Effect(Thickness_mm, Sg, (le_microscope.Beam_lambda_nm * 1000))
            If max_intensity < intensity Then max_intensity = intensity
            Dim alpha As Double = le_microscope.Beam_Convergence_mrad
            Dim W As Double = TotalAngularSpotWidth(Thickness_mm, le_microscope.Beam_lambda_nm * 1000, alpha)
            ' The angular width is turned into a pixel diameter, e.g. 2*100 mm*0.001 rad/0.05 mm
            ' gives 4 pixels. This uses NUD_Sample_Detector_mm, while the spot position further
            ' down uses le_microscope.Detector_Sample_Det_Dist_mm.
            Dim pixel_BC_width As Double = 2.0 * NUD_Sample_Detector_mm.Value * W / le_microscope.Detector_taille_du_pixels_mm
            If diam_spot < pixel_BC_width Then diam_spot = pixel_BC_width
            'verif fam inverse
            For l = 0 To 1
                Dim sp As New Spot
                Dim h_vec As New vecteur
                h_vec.X = les_plans_reduits(j).h_int
                h_vec.Y = les_plans_reduits(j).k_int
                h_vec.Z = les_plans_reduits(j).l_int
                If l = 1 Then
                    h_vec.X = -les_plans_reduits(j).h_int
                    h_vec.Y = -les_plans_reduits(j).k_int
                    h_vec.Z = -les_plans_reduits(j).l_int
                End If
                Dim hkl_vec As New vecteur
                hkl_vec.X = h_vec.X * (1 / alpha1)
                hkl_vec.Y = h_vec.Y * (1 / alpha2)
                hkl_vec.Z = h_vec.Z * (1 / alpha3)
                Dim hkl_vec_final = MULT_VEC_by_MAT_TO_VEC_2ondes(hkl_vec, matrice)
                ' The sample-detector distance is expressed in pixels so the projected offsets
                ' come out directly in pixels.
                Dim Distance_Spot_Ecran As Double = le_microscope.Detector_Sample_Det_Dist_mm / le_microscope.Detector_taille_du_pixels_mm
                ' Bragg angle from lambda/(2d), with the wavelength times 10 to match dhkl's unit.
                ' For example, 0.00251 nm becomes 0.0251, and with d = 2.0 theta is about 0.00628
                ' rad; a ratio above 1 gives NaN.
                Dim theta As Single = Math.Asin(le_microscope.Beam_lambda_nm * 10.0 / 2.0 / les_plans_reduits(j).dhkl)
                Dim norm_hkl As Double = Math.Sqrt(hkl_vec_final.X ^ 2 + hkl_vec_final.Y ^ 2 + hkl_vec_final.Z ^ 2)
                ' The radial distance Distance*tan(theta) is shared between X and Y by the
                ' in-plane fraction of the rotated vector. For example, 2000 px * 0.00628 gives
                ' about 12.6 px times X/norm.
                Dim X_spot_center As Single = hkl_vec_final.X * Math.Tan(theta) * Distance_Spot_Ecran / norm_hkl
                Dim Y_spot_center As Single = hkl_vec_final.Y * Math.Tan(theta) * Distance_Spot_Ecran / norm_hkl
                Dim intensityratio As Double
                Dim brightness As Integer
                Dim lebigx As Single
                Dim lebigy As Single
                Dim angle As Single

                ' A zero offset (vector along the beam) is flagged with Angle 99999 and never
                ' added to the list.
                If X_spot_center = 0 And Y_spot_center = 0 Then
                    If l = 1 Then
                        sp.Angle = 99999
                    Else
                        sp.Angle = 99999
                    End If

                Else
                    lebigx = x_center + X_spot_center
                    ' Image rows grow downward, so the vertical offset is subtracted to keep +Y
                    ' pointing up on screen.
                    lebigy = y_center - Y_spot_center
                    ' Spots falling outside the panel are dropped here, so the result depends on
                    ' the panel size.
                    If lebigx >= 0 AndAlso lebigx <= image_panel_width AndAlso
                               lebigy >= 0 AndAlso lebigy <= image_panel_height Then
                        angle = AngleRad_0_2PI(lebigx - x_center, lebigy - y_center)
                        If l = 1 Then
                            sp.Angle = 99999
                        Else
                            sp.Angle = 99999
                        End If
                        intensityratio = intensity / max_intensity
                        brightness = Max(40, Min(255, CInt(255 * intensityratio)))
                        Dim factor As Double = NUD_boost_hkl.Value
                        Dim norm_hkl2 As Double = Math.Sqrt(hkl_vec_final.X ^ 2 + hkl_vec_final.Y ^ 2 + hkl_vec_final.Z ^ 2)
                        ' Continue For here advances the inner Friedel-pair loop, skipping only
                        ' this sign of the reflection.
                        If norm_hkl2 < 0.000000000001 Then Continue For
                        ' cosTheta measures how far the rotated vector leans toward the beam axis
                        ' Z; a vector lying in the screen plane gives sinTheta = 1.
                        Dim cosTheta As Double = Abs(hkl_vec_final.Z) / norm_hkl2
                        Dim sinTheta As Double = Math.Sqrt(1.0 - cosTheta ^ 2)
                        ' sinTheta^100 falls off steeply: 0.99^100 is about 0.366, so a 10 px spot
                        ' gives 4 and is kept, while 0.98^100 is about 0.133, which gives 1 and is
                        ' dropped. Spots under 3 px wide never pass.
                        Dim test_affichage As Integer = CInt(pixel_BC_width * sinTheta ^ 100)
                        If test_affichage >= 3 Then
                            sp.Center.X = lebigx
                            sp.Center.Y = lebigy
                            sp.Intensity = intensity
                            sp.Diameter = pixel_BC_width
                            ' The plane's family label is stored because every scorer that filters
                            ' on fam_find matches spots only within the same family.
                            sp.fam_find = les_plans_reduits(j).lafamille
                            spots.Add(sp)

                        End If
                    End If
                End If
            Next
        Next

        Return spots

    End Function

    ''' <summary>
    ''' Coarse-to-fine search: the grid result is refined with CreateEulerGridAround, and bestScore
    ''' is not reset in between, so the refined orientation replaces the coarse one only if it
    ''' scores strictly higher.
    ''' </summary>
    Private Sub indexation_spot_fast()


        les_plans_indexation = recup_les_plans_spots() 'on a d essence que des plans plutot cubiques

        ' Grid orientations carry angles in radians, as the later conversions by 180/PI show.
        Dim grid = CreateEulerGrid(2.0F)

        ' Directions are measured from this centre, which comes from PB_KIKU's size, while
        ' BuildProjectedSpots places its spots around a centre from PB_Diff_Diag's size; the two
        ' agree only when both boxes have the same dimensions.
        Dim xc = CSng(NUD_PCX.Value) * PB_KIKU.Width
        Dim yc = CSng(NUD_PCY.Value) * PB_KIKU.Height

        ' Bins are 5 degrees wide, and the match tolerance is half a bin: cos(2.5 deg) is about
        ' 0.99905, so paired directions must lie within 2.5 degrees.
        Dim binSize = 5.0F          ' degrés
        Dim cosMax = CSng(Cos(2.5 * PI / 180))

        ' 1) Expérimental figé
        Dim expBins = PrecomputeDirs2D_Binned(les_spots_trouves, xc, yc, binSize)

        ' Starting at negative infinity lets any orientation with at least one match win.
        ' Orientations with no match also return negative infinity and never replace the current
        ' best, because the comparison is strict.
        Dim bestScore As Double = Double.NegativeInfinity
        Dim bestOrient As Orientation = Nothing
        ' debut_PGB_tem, active_PGB_tem and fin_PGB_tem must run in that order around the loop for
        ' the progress panel to open, advance and close.
        debut_PGB_tem("Indexation spots TEM", lbl_info_spot, Panel_progressbar_spot, PanBgPGB_spot, lbl_pgbar_spot, PanFgPGB_spot, PnPG2_spot)
        Dim ii As Integer = 0
        For Each o In grid
            ii += 1
            active_PGB_tem(ii, grid.Count, lbl_info_spot, Panel_progressbar_spot, PanBgPGB_spot, lbl_pgbar_spot, PanFgPGB_spot, PnPG2_spot)
            ' The full projection is rebuilt for every grid point, so run time scales with grid
            ' size times the number of planes.
            Dim projSpots = BuildProjectedSpots(
        les_plans_indexation,
        o.Phi1, o.Phi, o.Phi2,
        PB_KIKU.Width,
        PB_KIKU.Height
    )
            Dim projBins = PrecomputeDirs2D_Binned(projSpots, xc, yc, binSize)
            Dim score = OrientationScore2D_BINNED(expBins, projBins, cosMax)
            If score > bestScore Then
                bestScore = score
                bestOrient = o
            End If
        Next
        fin_PGB_tem()
        ' If no orientation matched anything, bestOrient stays Nothing and none of the labels or
        ' angle controls change.
        If Not bestOrient Is Nothing Then
            ' The angles are shown in degrees, rounded to one decimal place.
            lbl_indextion_solution_spot.Text = "(" & Round(bestOrient.Phi1 * 180 / PI, 1).ToString & " , " & Round(bestOrient.Phi * 180 / PI, 1).ToString & " , " & Round(bestOrient.Phi2 * 180 / PI, 1).ToString & ")"
            Panel_sol1_spot.Visible = True
            Dim grid2 = CreateEulerGridAround(bestOrient, 2.0F, 0.1F)
            debut_PGB_tem("Refinement 0.1°", lbl_info_spotR, Panel_progressbar_spotR, PanBgPGB_spotR, lbl_pgbar_spotR, PanFgPGB_spotR, PnPG2_spotR)
            ii = 0
            For Each o In grid2
                ii += 1
                active_PGB_tem(ii, grid2.Count, lbl_info_spotR, Panel_progressbar_spotR, PanBgPGB_spotR, lbl_pgbar_spotR, PanFgPGB_spotR, PnPG2_spotR)
                Dim projSpots = BuildProjectedSpots(
        les_plans_indexation,
        o.Phi1, o.Phi, o.Phi2,
        PB_KIKU.Width,
        PB_KIKU.Height
    )
                Dim projBins = PrecomputeDirs2D_Binned(projSpots, xc, yc, binSize)
                Dim score = OrientationScore2D_BINNED(expBins, projBins, cosMax)
                ' bestScore still holds the coarse result here, so a refinement point must beat
                ' it, not merely be the best of the fine grid.
                If score > bestScore Then
                    bestScore = score
                    bestOrient = o
                End If
            Next
            fin_PGB_tem()

            lbl_refinement_solution_spot.Text = "(" & Round(bestOrient.Phi1 * 180 / PI, 1).ToString & " , " & Round(bestOrient.Phi * 180 / PI, 1).ToString & " , " & Round(bestOrient.Phi2 * 180 / PI, 1).ToString & ")"
            Panel_sol2_spot.Visible = True
            ' The flag is cleared while phi1 and phi0 are set and restored before phi2, so any
            ' change handler that checks active_interface sees only the phi2 update, by which time
            ' all three angles are in place.
            active_interface = False
            NUD_phi1.Value = bestOrient.Phi1 * 180 / System.Math.PI
            NUD_phi0.Value = bestOrient.Phi * 180 / System.Math.PI
            active_interface = True
            NUD_phi2.Value = bestOrient.Phi2 * 180 / System.Math.PI
            RB_TWO_BEAMS.Checked = True

        End If

    End Sub
    Private Sub btn_indexation_spots_Click(sender As System.Object, e As System.EventArgs) Handles btn_indexation_spots.Click

        indexation_spot_fast()

    End Sub

    ''' <summary>
    ''' Spots are grouped by polar angle. For example, dx=10, dy=-10 gives atan2 = -45 degrees,
    ''' shifted to 315, which is bin floor(315/5) = 63 with 5-degree bins. Keys run from 0 to
    ''' 360/binSizeDeg - 1, and because image y points down the angles increase clockwise on screen.
    ''' </summary>
    Public Function PrecomputeDirs2D_Binned(
    spots As List(Of Spot),
    xc As Single,
    yc As Single,
    binSizeDeg As Single
    ) As Dictionary(Of Integer, List(Of SpotDir2D))


        Dim result As New Dictionary(Of Integer, List(Of SpotDir2D))

        For Each s In spots

            ' Vecteur 2D dans l'image
            Dim dx As Single = s.Center.X - xc
            Dim dy As Single = s.Center.Y - yc
            Dim n As Double = Math.Sqrt(dx * dx + dy * dy)
            ' Spots within 1 pixel of the centre have no usable direction and are skipped.
            If n < 1 Then Continue For

            ' On peut normaliser (inutile mais OK)
            dx = CSng(dx / n)
            dy = CSng(dy / n)

            ' Angle dans [0,360)
            Dim ang As Double = Math.Atan2(dy, dx) * 180 / Math.PI
            If ang < 0 Then ang += 360

            Dim bin As Integer = CInt(Math.Floor(ang / binSizeDeg))

            Dim vec As New SpotDir2D With {
            .dx = dx,
            .dy = dy,
            .fam = s.fam_find,
            .diam = CSng(s.Diameter),
            .bin = bin
        }

            ' Lists are created only for bins that receive a spot, so a missing key means the bin
            ' is empty.
            If Not result.ContainsKey(bin) Then
                result(bin) = New List(Of SpotDir2D)
            End If

            result(bin).Add(vec)
        Next

        Return result

    End Function
    ''' <summary>
    ''' Each experimental bin is compared with projected bins key-1, key and key+1. A pair counts
    ''' when both spots share a family, the projected diameter is at least 5 px and their cosine
    ''' exceeds cosMax. The score is a sum, not a mean, so more matches raise it; two matches at
    ''' 0.9995 and 0.9999 give 1.9994.
    ''' </summary>
    Public Function OrientationScore2D_BINNED(
    expBins As Dictionary(Of Integer, List(Of SpotDir2D)),
    projBins As Dictionary(Of Integer, List(Of SpotDir2D)),
    cosMax As Single
    ) As Double

        Dim score As Double = 0
        Dim nb As Integer = 0

        For Each entry In expBins

            Dim expBin As Integer = entry.Key
            Dim expList = entry.Value

            Dim maxBin As Integer = 1 ' bin ±1 → tolérance

            For db = -maxBin To maxBin

                Dim bin As Integer = expBin + db
                If Not projBins.ContainsKey(bin) Then Continue For

                For Each e As SpotDir2D In expList
                    For Each p In projBins(bin)

                        ' One experimental spot can be counted against several projected spots in
                        ' the three bins, and each such pair adds to the sum.
                        If e.fam = p.fam AndAlso p.diam >= 5 Then

                            Dim cosAng As Single =
                            (e.dx * p.dx + e.dy * p.dy)

                            If cosAng > cosMax Then
                                score += cosAng
                                nb += 1
                            End If

                        End If

                    Next
                Next

            Next
        Next

        ' Negative infinity, rather than 0, marks "no match" so callers comparing with > can never
        ' pick such an orientation.
        If nb = 0 Then Return Double.NegativeInfinity
        Return score

    End Function
    ''' <summary>
    ''' Directions are 3D rays (dx, dy, L) normalised, so the third component L lowers the angular
    ''' spread of offsets. Each experimental spot keeps only its closest projected spot, accepted
    ''' within 10 degrees, and the result is the mean of the accepted cosines, or -1 if none pass.
    ''' </summary>
    Public Function OrientationScore(
    expSpots As List(Of Spot),
    projSpots As List(Of Spot),
    xc As Single, yc As Single, L As Single
) As Double

        Dim totalScore As Double = 0.0
        Dim totalMatch As Integer = 0

        ' Seuils tolerance
        Dim tolerance As Double = 10 * PI / 180 ' 10° angulaire
        ' cos(10 deg) is about 0.985, the minimum cosine for a spot to count as matched.
        Dim cosMax As Double = Cos(tolerance)

        For Each e As Spot In expSpots

            Dim eDir = SpotDirection(e, xc, yc, L)
            If eDir Is Nothing Then Continue For

            Dim bestCos As Double = -1

            For Each p In projSpots

                Dim pDir = ProjSpotDirection(p, xc, yc, L)
                If pDir Is Nothing Then Continue For

                Dim cosAng = VectorDot(eDir, pDir)
                If cosAng > bestCos Then
                    bestCos = cosAng
                End If

            Next

            ' Seulement si le spot exp a un vis-à-vis théorique
            If bestCos > cosMax Then
                totalScore += bestCos
                totalMatch += 1
            End If

        Next

        ' Averaging means the score does not grow with the number of matched spots, unlike the
        ' summed binned score.
        If totalMatch = 0 Then Return -1.0

        Return totalScore / totalMatch

    End Function
    ''' <summary>
    ''' Every projected spot within the fixed angular tolerance, of the same family and wider than 5
    ''' px, adds its cosine. The total is summed, not averaged, so a projected spot may be counted
    ''' for several experimental spots.
    ''' </summary>
    Public Function OrientationScore2D_Threshold(
    expSpots As List(Of Spot),
    projSpots As List(Of Spot),
    xc As Single, yc As Single
    ) As Double

        Dim totalScore As Double = 0
        Dim totalMatch As Integer = 0

        Dim cosMax As Double = Math.Cos(0.04363323129985824)

        For Each e As Spot In expSpots

            Dim eDir = SpotDirection2D(e, xc, yc)
            If eDir Is Nothing Then Continue For

            For Each p In projSpots

                Dim pDir = SpotDirection2D(p, xc, yc)
                If pDir Is Nothing Then Continue For

                Dim cosAng = eDir(0) * pDir(0) + eDir(1) * pDir(1)
                ' The cosine is clamped to [-1, 1] to absorb rounding on unit vectors.
                cosAng = Math.Max(-1.0, Math.Min(1.0, cosAng))

                If cosAng > cosMax And (e.fam_find = p.fam_find And p.Diameter > 5) Then
                    totalScore += cosAng
                    totalMatch += 1
                End If

            Next

        Next

        If totalMatch = 0 Then Return Double.NegativeInfinity

        Return totalScore

    End Function
    ''' <summary>
    ''' Like OrientationScore, but in the image plane only, with a 3-degree tolerance and no family
    ''' or diameter filter. It returns the mean best cosine over matched experimental spots, or
    ''' negative infinity if none match.
    ''' </summary>
    Public Function OrientationScore2D(
    expSpots As List(Of Spot),
    projSpots As List(Of Spot),
    xc As Single, yc As Single
    ) As Double

        Dim totalScore As Double = 0
        Dim totalMatch As Integer = 0

        ' tolérance angulaire
        Dim tolerance As Double = 3 * PI / 180 ' 3°
        Dim cosMax As Double = Math.Cos(tolerance)

        For Each e As Spot In expSpots

            Dim eDir = SpotDirection2D(e, xc, yc)
            If eDir Is Nothing Then Continue For

            Dim bestCos As Double = -1

            For Each p In projSpots

                Dim pDir = SpotDirection2D(p, xc, yc)
                If pDir Is Nothing Then Continue For

                Dim cosAng = eDir(0) * pDir(0) + eDir(1) * pDir(1)
                cosAng = Math.Max(-1.0, Math.Min(1.0, cosAng))

                If cosAng > bestCos Then
                    bestCos = cosAng
                End If

            Next

            ' seulement si le spot exp a un homologue
            If bestCos > cosMax Then
                totalScore += bestCos ' pondération du score
                totalMatch += 1
            End If

        Next

        If totalMatch = 0 Then Return Double.NegativeInfinity

        Return totalScore / totalMatch

    End Function
    ''' <summary>
    ''' Returns the unit vector from the centre to the spot, or Nothing when the spot sits exactly
    ''' on the centre.
    ''' </summary>
    Public Function SpotDirection2D(s As Spot, xc As Single, yc As Single) As Double()

        Dim dx As Single = s.Center.X - xc
        Dim dy As Single = s.Center.Y - yc

        Dim norme As Double =
        Math.Sqrt(dx * dx + dy * dy)

        If norme <= 0 Then Return Nothing

        Return {dx / norme, dy / norme}

    End Function
    Public Function Dot2D(v1() As Double, v2() As Double) As Double
        Return v1(0) * v2(0) + v1(1) * v2(1)
    End Function
    ''' <summary>
    ''' With dz = L, a spot at offset (30, 40) and L = 0 gives (0.6, 0.8, 0). Larger L tilts every
    ''' vector toward the beam axis; a zero, NaN or infinite length returns Nothing.
    ''' </summary>
    Public Function SpotDirection(s As Spot, xc As Single, yc As Single, L As Single) As Double()

        ' Vecteur spot dans le plan image
        Dim dx As Single = s.Center.X - xc
        Dim dy As Single = s.Center.Y - yc
        Dim dz As Single = L ' direction du faisceau

        Dim v() As Double = {dx, dy, dz}
        Dim n As Double = Norm(v)
        If n <= 0 OrElse Double.IsNaN(n) OrElse Double.IsInfinity(n) Then Return Nothing

        ' normalisation
        v(0) /= n
        v(1) /= n
        v(2) /= n

        Return v
    End Function
    ''' <summary>
    ''' Computes the same normalised (dx, dy, L) ray as SpotDirection, applied here to projected
    ''' spots.
    ''' </summary>
    Public Function ProjSpotDirection(s As Spot, xc As Single, yc As Single, L As Single) As Double()

        ' Vecteur spot dans le plan image
        Dim dx As Single = s.Center.X - xc
        Dim dy As Single = s.Center.Y - yc
        Dim dz As Single = L ' direction du faisceau

        Dim v() As Double = {dx, dy, dz}
        Dim n As Double = Norm(v)
        If n <= 0 OrElse Double.IsNaN(n) OrElse Double.IsInfinity(n) Then Return Nothing

        ' normalisation
        v(0) /= n
        v(1) /= n
        v(2) /= n

        Return v
    End Function

    ''' <summary>
    ''' Tries every unordered triplet, so cost grows as n^3. It rejects Friedel pairs, pairs less
    ''' than 0.5 rad apart about the centre, and triplets whose first two hkl have a cross product
    ''' shorter than 0.5; for example (1,1,0) x (1,1,1) = (1,-1,0) has norm 1.414. Only a and b
    ''' enter the cross product. It returns Nothing with fewer than 3 spots or when no score exceeds
    ''' 0.
    ''' </summary>
    Public Function Select3BestSpotsForPQR(
    spots As List(Of Spot),
    xc As Single, yc As Single
) As List(Of Spot)

        Dim bestScore As Double = 0.0
        Dim bestTriplet As List(Of Spot) = Nothing

        For i = 0 To spots.Count - 3
            For j = i + 1 To spots.Count - 2
                For k = j + 1 To spots.Count - 1

                    Dim a = spots(i)
                    Dim b = spots(j)
                    Dim c = spots(k)

                    '--- Rejet si deux spots sont antipodaux
                    If IsAntipode(a, b) Then Continue For
                    If IsAntipode(a, c) Then Continue For
                    If IsAntipode(b, c) Then Continue For

                    '--- filtre angulaire l'angle doit etre superieur a 0.5 rad
                    If AngleBetweenSpots(a, b, xc, yc) < 0.5 Then Continue For
                    If AngleBetweenSpots(a, c, xc, yc) < 0.5 Then Continue For
                    If AngleBetweenSpots(b, c, xc, yc) < 0.5 Then Continue For

                    '--- conditions cristallographiques
                    Dim hkl_a = HKLVector(a)
                    Dim hkl_b = HKLVector(b)
                    Dim hkl_c = HKLVector(c)

                    ' Rejet si produit vectoriel trop petit (axes trop alignés)
                    Dim cross = VectorCross(hkl_a, hkl_b)
                    Dim crossNorm = Norm(cross)
                    If crossNorm < 0.5 Then Continue For

                    '--- score --- produit vectoriel 
                    ' norme relie a la surface du parallelogramme forme par les deux premiers hkl
                    ' ponderee par l'intensite totale des trois spots et divisee par leur distance totale au centre de projection
                    Dim score = crossNorm * (a.Intensity + b.Intensity + c.Intensity) / (a.dist_to_PC + b.dist_to_PC + c.dist_to_PC)

                    If score > bestScore Then
                        bestScore = score
                        bestTriplet = New List(Of Spot) From {a, b, c}
                    End If

                Next
            Next
        Next

        Return bestTriplet

    End Function
    Public Function Norm(v() As Double) As Double
        Return Math.Sqrt(v(0) * v(0) + v(1) * v(1) + v(2) * v(2))
    End Function
    ''' <summary>
    ''' Exact negation of all three indices; a (0,0,0) spot counts as its own antipode.
    ''' </summary>
    Public Function IsAntipode(a As Spot, b As Spot) As Boolean
        Return (a.h_find = -b.h_find AndAlso
            a.k_find = -b.k_find AndAlso
            a.l_find = -b.l_find)
    End Function
    Private Function HKLVector(s As Spot) As Double()
        Return {s.h_find, s.k_find, s.l_find}
    End Function
    Private Function VectorCross(a() As Double, b() As Double) As Double()
        Return {a(1) * b(2) - a(2) * b(1),
            a(2) * b(0) - a(0) * b(2),
            a(0) * b(1) - a(1) * b(0)}
    End Function
    Private Function VectorDot(a() As Double, b() As Double) As Double
        Return a(0) * b(0) + a(1) * b(1) + a(2) * b(2)
    End Function
    Private Function VectorNorm(v() As Double) As Double
        Return Math.Sqrt(VectorDot(v, v))
    End Function
    ''' <summary>
    ''' Returns the unsigned angle in [0, pi] between the two centre-to-spot vectors, and 0 if
    ''' either spot sits on the centre, which makes the 0.5 rad filter in Select3BestSpotsForPQR
    ''' reject it.
    ''' </summary>
    Public Function AngleBetweenSpots(s1 As Spot, s2 As Spot, xc As Single, yc As Single) As Double
        Dim dx1 = s1.Center.X - xc
        Dim dy1 = s1.Center.Y - yc
        Dim dx2 = s2.Center.X - xc
        Dim dy2 = s2.Center.Y - yc

        Dim norm1 = Math.Sqrt(dx1 * dx1 + dy1 * dy1)
        Dim norm2 = Math.Sqrt(dx2 * dx2 + dy2 * dy2)
        If norm1 = 0 OrElse norm2 = 0 Then Return 0

        Dim cos_theta = (dx1 * dx2 + dy1 * dy2) / (norm1 * norm2)
        ' clamp pour éviter erreurs numériques
        cos_theta = Math.Max(-1.0, Math.Min(1.0, cos_theta))

        Return Math.Acos(cos_theta)
    End Function
    Public Function Trouve_la_Matrice_2_sans_SVD_SPOTINDEX(ByVal hkl As nonuplet_plan,
                  ByVal pqr As nonuplet_bande) As System.Array
        ' hkl  matrice des plans
        ' PQR  matrice des bandes
        ' trouve la matrice Transitoire entre le repere echantillon et le repere cristallin
        Dim MatriceTransitoire(2, 2) As Single
        Dim a, b, c, d, e, f, g, h, i As Single
        Dim j, k, l, m, n, o, p, q, r As Single
        Dim norme As Double
        Dim denominateur2 As Double
        'remplissage
        a = hkl.h1
        b = hkl.h2
        c = hkl.h3
        d = hkl.k1
        e = hkl.k2
        f = hkl.k3
        g = hkl.l1
        h = hkl.l2
        i = hkl.l3
        j = pqr.p1
        k = pqr.p2
        l = pqr.p3
        m = pqr.q1
        n = pqr.q2
        o = pqr.q3
        p = pqr.r1
        q = pqr.r2
        r = pqr.r3
        'normalisation
        norme = Math.Sqrt(a ^ 2 + b ^ 2 + c ^ 2)
        a = a / norme
        b = b / norme
        c = c / norme
        norme = Math.Sqrt(d ^ 2 + e ^ 2 + f ^ 2)
        d = d / norme
        e = e / norme
        f = f / norme
        norme = Math.Sqrt(g ^ 2 + h ^ 2 + i ^ 2)
        g = g / norme
        h = h / norme
        i = i / norme
        norme = Math.Sqrt(j ^ 2 + k ^ 2 + l ^ 2)
        j = j / norme
        k = k / norme
        l = l / norme
        norme = Math.Sqrt(m ^ 2 + n ^ 2 + o ^ 2)
        m = m / norme
        n = n / norme
        o = o / norme
        norme = Math.Sqrt(p ^ 2 + q ^ 2 + r ^ 2)
        p = p / norme
        q = q / norme
        r = r / norme
        'calcul du determinant
        denominateur2 = -a * h * f - b * d * i + b * g * f +
                         a * i * e + c * d * h - c * g * e
        'multiplication
        Dim denominator2(2, 2) As Single
        ' By Cramer's rule, row i solves M*t = (p_i, q_i, r_i), with M the matrix of h, k, l rows.
        ' The returned matrix therefore maps each normalised h, k, l vector onto its paired
        ' normalised p, q, r vector; for example, identical unit axes on both sides give the
        ' identity.
        MatriceTransitoire(0, 0) = (m * c * h - f * j * h - i * b * m + i * j * e +
                         p * b * f - p * c * e) / denominateur2
        MatriceTransitoire(0, 1) = -(-d * p * c + d * i * j - i * a * m +
                     p * a * f + m * g * c - f * g * j) / denominateur2
        MatriceTransitoire(0, 2) = (-a * h * m - b * d * p + b * g * m +
                    a * p * e + j * d * h - j * g * e) / denominateur2
        MatriceTransitoire(1, 0) = (n * c * h - f * k * h - i * b * n + i * k * e +
                         q * b * f - q * c * e) / denominateur2
        MatriceTransitoire(1, 1) = -(-d * q * c + d * i * k - i * a * n +
                     q * a * f + n * g * c - f * g * k) / denominateur2
        MatriceTransitoire(1, 2) = (-a * h * n - b * d * q + b * g * n +
                    a * q * e + k * d * h - k * g * e) / denominateur2
        MatriceTransitoire(2, 0) = (o * c * h - f * l * h - i * b * o + i * l * e +
                         r * b * f - r * c * e) / denominateur2
        MatriceTransitoire(2, 1) = -(-d * r * c + d * i * l - i * a * o +
                     r * a * f + o * g * c - f * g * l) / denominateur2
        MatriceTransitoire(2, 2) = (-a * h * o - b * d * r + b * g * o +
                    a * r * e + l * d * h - l * g * e) / denominateur2
        Return MatriceTransitoire 'on retourne une matrice à 9 éléments
    End Function
End Class
