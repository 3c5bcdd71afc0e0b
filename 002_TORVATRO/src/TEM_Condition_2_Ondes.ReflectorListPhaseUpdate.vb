' Builds the reflector list and phase data for a TEM two-beam and zone-axis form, and supplies the
' vector and matrix helpers it draws with. Loading a phase reads it from XML. actualise_la_phase
' then makes it the only entry of les_phases and normalises its structure factors and intensities.
' actualise_Listview_famille or select_possible_Listview_famille fills ListView_reflectors from
' les_phases, and redraw_all recomputes the views. The shared active_interface flag is cleared
' during each list refill and mode switch, so the ItemChecked and other handlers do not redraw
' half-built state. Most control handlers end in redraw_all, which does nothing while the flag is
' False.
Imports Accord.Imaging
Imports Accord.Math.Geometry
Imports System.Windows.Forms
Imports System.Drawing
Imports Accord.Math
Imports Accord.Imaging.Filters
Imports System.Drawing.Imaging

Partial Public Class TEM_Condition_2_Ondes
    Inherits Form

    ''' <summary>
    ''' Adds two angular broadenings in quadrature and returns radians: the thickness term lambda/t
    ''' (after pm→m and nm→m) and the convergence angle (mrad→rad). Example: t = 100 nm and lambda =
    ''' 2.51 pm give 2.51e-5 rad; with alpha = 0.5 mrad the result is sqrt((2.51e-5)² + (5e-4)²) ≈
    ''' 5.006e-4 rad.
    ''' </summary>
    Public Function TotalAngularSpotWidth(thicknessNm As Double,
                                          lambdaPm As Double,
                                          alphaMrad As Double) As Double
        Dim thicknessM As Double = thicknessNm * 0.000000001      ' Convert thickness to meters
        Dim lambdaM As Double = lambdaPm * (10 ^ -12)
        Dim thetaThickness As Double = lambdaM / thicknessM        ' Angular width due to Shape Effect
        Dim alphaRad As Double = alphaMrad * 10 ^ -3        ' Assuming alpha is provided in milliradians, convert to radians
        Dim totalAngularWidth As Double = Math.Sqrt(thetaThickness * thetaThickness + alphaRad * alphaRad)        ' Total angular width considering spot size
        Return totalAngularWidth
    End Function
    ''' <summary>
    ''' Gaussian fall-off maxIntensity·exp(-d²/2σ²), clamped to the 0–255 range of a colour channel
    ''' before CInt. Example: d = σ gives exp(-0.5) ≈ 0.607, so maxIntensity 200 becomes 121.
    ''' </summary>
    Private Function GetGaussianIntensity(distance As Double, maxIntensity As Integer, sigma As Double) As Integer
        Dim intensity As Double = maxIntensity * Math.Exp(-(distance * distance) / (2 * sigma * sigma))
        Return CInt(Math.Min(Math.Max(intensity, 0), 255)) ' Clip between 0 and 255
    End Function
    ''' <summary>
    ''' Returns sin²(π·t/ξg), with thickness and ξg in the same unit (nm). t = ξg/2 gives 1, and t
    ''' equal to a whole multiple of ξg gives about 0, so the result oscillates with thickness.
    ''' </summary>
    Public Function TEM_Diffraction_Effect(thicknessNm As Single, xiGnm As Single, lambdaPm As Single) As Single
        Dim t_xig, sint, result As Single
        t_xig = thicknessNm
        sint = xiGnm
        result = Math.Sin(Math.PI * t_xig / sint)
        Return result * result
    End Function
    ''' <summary>
    ''' Component-wise cross product u × v. Example: (1,0,0) × (0,1,0) = (0,0,1).
    ''' </summary>
    Function Cross(u As vecteur, v As vecteur) As vecteur
        Dim res As vecteur
        res = New vecteur() With {.X = u.Y * v.Z - u.Z * v.Y, .Y = u.Z * v.X - u.X * v.Z, .Z = u.X * v.Y - u.Y * v.X}
        Return res
    End Function
    ''' <summary>
    ''' Returns the 3×3 product rotbis · (R_ini·T_ini) · (R_fin·T_fin). Each factor is the transpose
    ''' of a ROTW matrix built from an axis triplet and an angle in radians. Matrix products do not
    ''' commute, so changing the multiplication order changes the resulting orientation.
    ''' </summary>
    Private Function rot_tilt_ini() As Array
        'ATTENTION il fait ROT(ROT_ini)*TILT(tilt_ini)

        Dim m_rot_tilt_ini(2, 2), mat_tmp_rot_Ini(2, 2), mat_tmp_tilt_Ini(2, 2), mat_tmp_M_ini_init(2, 2) As Single
        Dim rot_rad, rot_rad_ini, tilt_rad, tilt_rad_ini, beam_rot_rad As Single
        ' The NumericUpDown values are degrees; each is converted to radians before it goes to
        ' ROTW.
        rot_rad_ini = NUD_rot_ini_ini.Value * Math.PI / 180
        tilt_rad_ini = NUD_tilt_ini_ini.Value * Math.PI / 180
        rot_rad = NUD_rot_ini.Value * Math.PI / 180
        tilt_rad = NUD_tilt_ini.Value * Math.PI / 180
        beam_rot_rad = NUD_Beam_Rotation.Value * Math.PI / 180
        Dim rotbis As Single(,) = Mat_transpose(ROTW(0, 0, 1, beam_rot_rad))
        ' In rotation-tilt mode the holder rotation is about Z; otherwise (double tilt) the second
        ' axis is Y. The tilt is always about X.
        If RB_Condition_ROTATION_TILT.Checked Then
            mat_tmp_rot_Ini = Mat_transpose(ROTW(0, 0, 1, rot_rad_ini))
        Else
            mat_tmp_rot_Ini = Mat_transpose(ROTW(0, 1, 0, rot_rad_ini))
        End If
        mat_tmp_tilt_Ini = Mat_transpose(ROTW(1, 0, 0, tilt_rad_ini))

        ' Initial orientation: the rotation factor is applied before the tilt factor.
        mat_tmp_M_ini_init = MULTMAT(mat_tmp_rot_Ini, mat_tmp_tilt_Ini)
        'Attention calcul que pour l'etat final
        Dim mat_tmp_rot_fin(2, 2), mat_tmp_tilt_fin(2, 2), mat_tmp_M_fin(2, 2) As Single
        If RB_Condition_ROTATION_TILT.Checked Then
            mat_tmp_rot_fin = Mat_transpose(ROTW(0, 0, 1, rot_rad))
        Else
            mat_tmp_rot_fin = Mat_transpose(ROTW(0, 1, 0, rot_rad))
        End If
        mat_tmp_tilt_fin = Mat_transpose(ROTW(1, 0, 0, tilt_rad))

        ' Final orientation, built the same way from the current rotation and tilt values.
        mat_tmp_M_fin = MULTMAT(mat_tmp_rot_fin, mat_tmp_tilt_fin)
        Dim m_rot_tilt_ini_tmp(2, 2) As Single
        ' The initial state comes first, so the current rotation and tilt act relative to it.
        m_rot_tilt_ini_tmp = MULTMAT(mat_tmp_M_ini_init, mat_tmp_M_fin)
        ' The beam rotation about Z is applied last, outermost.
        m_rot_tilt_ini = MULTMAT(rotbis, m_rot_tilt_ini_tmp)
        Return m_rot_tilt_ini
    End Function

    ''' <summary>
    ''' Returns a unit vector perpendicular to normal at angle theta (radians) around it. theta = 0
    ''' gives the first perpendicular and π/2 gives the second. Sweeping theta traces the unit
    ''' circle in the plane normal to that vector.
    ''' </summary>
    Public Function GeneratePointOnCircle(normal As Accord.Math.Vector3, theta As Single) As Accord.Math.Vector3

        ' 1. Find a vector perpendicular to the normal
        Dim perpendicular As Accord.Math.Vector3

        ' Both candidates have zero dot product with the normal: X·Z − Z·X = 0 and Y·Z − Z·Y = 0.
        ' The branch uses a component that is non-zero, so the candidate is the zero vector only
        ' when the normal itself is zero.
        If Math.Abs(normal.X) > Math.Abs(normal.Y) Then
            perpendicular = New Accord.Math.Vector3(normal.Z, 0, -normal.X)
        Else
            perpendicular = New Accord.Math.Vector3(0, normal.Z, -normal.Y)
        End If

        'Normalize the perpendicular vector
        perpendicular.Normalize()

        ' 2. Use the cross product to find a vector perpendicular to both the normal and the perpendicular vector
        Dim anotherPerpendicular As Accord.Math.Vector3 = Accord.Math.Vector3.Cross(normal, perpendicular)
        ' The normal need not be unit length, so the cross product is normalised as well.
        anotherPerpendicular.Normalize()

        ' 3. Use polar coordinates to find a point on the circle
        Dim point As Accord.Math.Vector3 = perpendicular * CSng(Math.Cos(theta)) + anotherPerpendicular * CSng(Math.Sin(theta))
        Return point
    End Function
    ''' <summary>
    ''' Tests every unordered pair (i &lt; k) of band traces, so n traces give n(n−1)/2 tests and
    ''' fewer than two give an empty list. Only crossings strictly inside the display box are kept;
    ''' points exactly on an edge are dropped.
    ''' </summary>
    Public Function TrouverIntersections(lesplans As List(Of [un_plan]), x_min As Single, x_max As Single, y_min As Single, y_max As Single) As List(Of [intersection_bande])

        Dim lesintersect = New List(Of [intersection_bande])
        For i As Integer = 0 To lesplans.Count - 2
            For k As Integer = i + 1 To lesplans.Count - 1
                Dim p1 = lesplans(i)
                Dim p2 = lesplans(k)


                Dim pointInter As PointF


                Dim test As Boolean = Intersecte(p1.pt1, p1.pt2, p2.pt1, p2.pt2, pointInter)
                If (test = True) Then 'intersect
                    ' Combines the integer indices of the two planes. Example: (1,0,0) and (0,1,0)
                    ' give prodX = 0, prodY = 0, prodZ = −1.
                    Dim prodh = p1.h_int * p2.l_int - p1.l_int * p2.h_int
                    Dim prodk = p1.l_int * p2.k_int - p1.k_int * p2.l_int
                    Dim prodl = p1.k_int * p2.h_int - p1.h_int * p2.k_int

                    Dim cetraceintersect As [intersection_bande]
                    ' Assigning Nothing resets every field of the structure to its default before
                    ' the fields are filled.
                    cetraceintersect = Nothing 'reset
                    cetraceintersect.position = pointInter
                    cetraceintersect.h1 = CInt(p1.h)
                    cetraceintersect.k1 = CInt(p1.k)
                    cetraceintersect.l1 = CInt(p1.l)
                    cetraceintersect.h2 = CInt(p2.h)
                    cetraceintersect.k2 = CInt(p2.k)
                    cetraceintersect.l2 = CInt(p2.l)
                    cetraceintersect.prodX = prodh
                    cetraceintersect.prodY = prodk
                    cetraceintersect.prodZ = prodl
                    If (cetraceintersect.position.X > x_min AndAlso cetraceintersect.position.X < x_max AndAlso cetraceintersect.position.Y > y_min AndAlso cetraceintersect.position.Y < y_max) Then 'si le point est dans la zone d'affichage
                        lesintersect.Add(cetraceintersect) 'on le rajoute dans la liste
                    End If
                End If

            Next
        Next

        Return lesintersect

    End Function
    ''' <summary>
    ''' Intersects segments AB and CD, parametrised as A + r(B−A) and C + s(D−C). When denom is near
    ''' zero (parallel, collinear or zero-length segments) it returns False and P is left unchanged.
    ''' Example: A(0,0), B(2,2), C(0,2), D(2,0) give denom = −8 and r = s = 0.5, so P = (1,1).
    ''' </summary>
    Private Function Intersecte(A As PointF, B As PointF, C As PointF, D As PointF, ByRef P As PointF) As Boolean
        ' d = (B.x-A.x)*(D.y-C.y) - (B.y-A.y)*(D.x-C.x)
        Dim denom As Single = (B.X - A.X) * (D.Y - C.Y) - (B.Y - A.Y) * (D.X - C.X)
        If (Math.Abs(denom) < 0.00001) Then
            Return False
        End If
        Dim r As Single = ((C.X - A.X) * (D.Y - C.Y) - (C.Y - A.Y) * (D.X - C.X)) / denom

        Dim s As Single = ((C.X - A.X) * (B.Y - A.Y) - (C.Y - A.Y) * (B.X - A.X)) / denom

        ' Both parameters must lie in [0,1], so the crossing must be on both segments; touching at
        ' an endpoint counts.
        If (r < 0 Or r > 1 Or s < 0 Or s > 1) Then
            Return False
        End If

        P.X = (A.X + r * (B.X - A.X))
        P.Y = (A.Y + r * (B.Y - A.Y))

        Return True

    End Function
    ''' <summary>
    ''' One row is made for each family of each phase. Tag holds only the family index j within its
    ''' phase, so with several phases the Tag values repeat. A row starts checked and is unchecked
    ''' if any one of structure factor, d-spacing or intensity is below its threshold control.
    ''' </summary>
    Private Sub actualise_Listview_famille()
        active_interface = False
        ' Clear removes columns as well as items, which is why the columns are rebuilt after the
        ' rows are added.
        ListView_reflectors.Clear()
        ListView_reflectors.View = View.List
        ListView_reflectors.FullRowSelect = True
        ListView_reflectors.CheckBoxes = True
        ListView_reflectors.View = View.Details

        For i As Integer = 0 To Declaration_indexation.NbPhases - 1
            For j As Integer = 0 To les_phases(i).nb_families - 1
                Dim str_family, str_dhkl, str_fact_struct, str_int_norm, text_phase As String
                If les_phases(i).SystemCrist = "Hexagonal" Or la_phase_courante.SystemCrist = "Trigonal" Then
                    str_family = "( " + les_phases(i).les_familles_de_plans(j).h.ToString + " " + les_phases(i).les_familles_de_plans(j).k.ToString + " . " + les_phases(i).les_familles_de_plans(j).l.ToString + " )"
                Else
                    str_family = "( " + les_phases(i).les_familles_de_plans(j).h.ToString + " " + les_phases(i).les_familles_de_plans(j).k.ToString + " " + les_phases(i).les_familles_de_plans(j).l.ToString + " )"
                End If
                str_dhkl = les_phases(i).les_familles_de_plans(j).dhkl.ToString("#0.000")
                str_fact_struct = les_phases(i).les_familles_de_plans(j).fact_structure_pour_1VOLT_norm.ToString("#0.000")
                ' Math.Round with 0 digits uses banker's rounding by default, so 2.5 is shown as
                ' 2.
                Dim str_int_norm_int = Math.Round(les_phases(i).les_familles_de_plans(j).Intensity_Normalised, 0)
                str_int_norm = str_int_norm_int.ToString
                text_phase = "Phase " + i.ToString
                Dim lvi As New ListViewItem(str_family)
                lvi.Checked = True
                If les_phases(i).les_familles_de_plans(j).fact_structure_pour_1VOLT_norm < NUD_fact_struct_limit.Value Then lvi.Checked = False
                If les_phases(i).les_familles_de_plans(j).dhkl < NUD_dhkl_limit.Value Then lvi.Checked = False
                If les_phases(i).les_familles_de_plans(j).Intensity_Normalised < NUD_plan_intensity.Value Then lvi.Checked = False
                lvi.SubItems.Add(str_int_norm)
                lvi.SubItems.Add(str_dhkl)
                lvi.Tag = j
                ListView_reflectors.Items.Add(lvi)
            Next
        Next
        Dim col As ListView.ColumnHeaderCollection = ListView_reflectors.Columns
        col.Clear()
        '--Ajout des colonnes au ListView ---
        If les_phases(0).SystemCrist = "Hexagonal" Or la_phase_courante.SystemCrist = "Trigonal" Then
            col.Add("  (h k . l)", 80, HorizontalAlignment.Center)
        Else
            col.Add("  (h k l)", 80, HorizontalAlignment.Center)
        End If
        col.Add("Intensity [%]", 85, HorizontalAlignment.Center)
        col.Add("d [Å]", 45, HorizontalAlignment.Center)

        col = Nothing
        ListView_reflectors.CheckBoxes = True

        ' Colours are handed out in check order: the nth checked row gets
        ' labels_clusters_couleurs(n−1), so that list needs at least as many entries as there are
        ' checked rows.
        nbplan_to_plot = 0
        For Each lvi As ListViewItem In ListView_reflectors.Items
            If lvi.Checked Then
                nbplan_to_plot += 1
                lvi.ForeColor = labels_clusters_couleurs(nbplan_to_plot - 1)

            End If
        Next
        ' Re-enabled only after all rows are built, so the ItemChecked events raised while filling
        ' do not redraw.
        active_interface = True

    End Sub

    ''' <summary>
    ''' sortColumn and sortOrder persist between clicks. Clicking the same column again reverses the
    ''' order, while a new column always starts ascending. A new comparer is set each time before
    ''' Sort.
    ''' </summary>
    Private Sub ListView_reflectors_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListView_reflectors.ColumnClick

        ' Determine whether the column is the same as the last column clicked.
        If e.Column = sortColumn Then
            ' Reverse the current sort direction for this column.
            If sortOrder = System.Windows.Forms.SortOrder.Ascending Then
                sortOrder = System.Windows.Forms.SortOrder.Descending
            Else
                sortOrder = System.Windows.Forms.SortOrder.Ascending
            End If
        Else
            ' Set the column number that is to be sorted; default to ascending.
            sortColumn = e.Column
            sortOrder = System.Windows.Forms.SortOrder.Ascending
        End If

        ' Set the ListViewItemSorter property to a new ListViewItemComparer
        ' object
        ListView_reflectors.ListViewItemSorter = New ListViewItemComparer(sortColumn, sortOrder)
        ' Call the sort method.
        ListView_reflectors.Sort()
    End Sub

    ''' <summary>
    ''' Checks each family whose predicted band width lies strictly between 95 % of leminlargeur and
    ''' 105 % of lemaxlargeur. The width is lambda(Å)/dhkl/sin(alpha) scaled by PB_KIKU.Width and
    ''' Detector_DD_Frac, with alpha = acos(1/|hkl|).
    ''' </summary>
    Private Sub select_possible_Listview_famille(leminlargeur As Single, lemaxlargeur As Single)
        '-------------------------------------------
        '---  Remplissage du Listview Famille   ----
        '-------------------------------------------
        active_interface = False
        ListView_reflectors.Clear()
        ListView_reflectors.View = View.List
        ListView_reflectors.FullRowSelect = True
        ListView_reflectors.CheckBoxes = True
        active_interface = False
        For i As Integer = 0 To Declaration_indexation.NbPhases - 1
            For j As Integer = 0 To les_phases(i).nb_families - 1
                Dim str_family, str_dhkl, str_phase As String
                If les_phases(i).SystemCrist = "Hexagonal" Then
                    str_family = "( " + les_phases(i).les_familles_de_plans(j).h.ToString + " " + les_phases(i).les_familles_de_plans(j).k.ToString + " . " + les_phases(i).les_familles_de_plans(j).l.ToString + " )"
                Else
                    str_family = "( " + les_phases(i).les_familles_de_plans(j).h.ToString + " " + les_phases(i).les_familles_de_plans(j).k.ToString + " " + les_phases(i).les_familles_de_plans(j).l.ToString + " )"
                End If
                str_dhkl = "d_hkl: " + les_phases(i).les_familles_de_plans(j).dhkl.ToString("#0.000")
                str_phase = "Phase " + i.ToString
                Dim lvi As New ListViewItem(str_family)
                lvi.SubItems.Add(str_dhkl)
                lvi.SubItems.Add(str_phase)

                lvi.Checked = True
                'calcul de l'angle

                ' SQR ( HH² + KK² + LL² )
                Dim vec As vecteur
                vec.X = les_phases(i).les_familles_de_plans(j).h
                vec.Y = les_phases(i).les_familles_de_plans(j).k
                vec.Z = les_phases(i).les_familles_de_plans(j).l


                Dim alpha_deg, leur As Single
                ' Math.Acos returns radians, which Math.Sin takes directly. For (1,0,0), |hkl| = 1
                ' gives alpha = 0 and an infinite width, so that row ends up unchecked. For
                ' (1,1,1), 1/√3 gives alpha ≈ 0.955 rad and sin ≈ 0.816.
                alpha_deg = Math.Acos(1 / Math.Sqrt(vec.X ^ 2 + vec.Y ^ 2 + vec.Z ^ 2))
                ' Beam_lambda_nm·10 converts the wavelength to Å, the same unit as dhkl.
                leur = CSng(le_microscope.Beam_lambda_nm * 10 / les_phases(i).les_familles_de_plans(j).dhkl / Math.Sin(alpha_deg)) * Me.PB_KIKU.Width * le_microscope.Detector_DD_Frac

                If (leur > leminlargeur * 0.95 And leur < lemaxlargeur * 1.05) Then
                    lvi.Checked = True
                Else
                    lvi.Checked = False
                End If
                ' Writes each family and its computed width to the console.
                Console.WriteLine(str_family + " " + leur.ToString)
                ListView_reflectors.Items.Add(lvi)
            Next

        Next

        ' Here every row is counted, not only the checked ones. A checked row takes the colour of
        ' the family of phase 0 at its row position.
        nbplan_to_plot = 0
        For Each lvi As ListViewItem In ListView_reflectors.Items
            nbplan_to_plot += 1
            If lvi.Checked Then lvi.ForeColor = les_phases(0).les_familles_de_plans(nbplan_to_plot - 1).couleur

        Next
        active_interface = True


    End Sub
    ''' <summary>
    ''' Copies the current phase into the labels and lattice controls, and reloads the space-group,
    ''' Wyckoff and atom tables. It then replaces les_phases with this single phase and computes its
    ''' normalised values. Structure factors are divided by their maximum so that the largest is 1.
    ''' Intensity = F_norm²/dhkl, rescaled so that the largest is 100.
    ''' </summary>
    Private Sub actualise_la_phase()
        lbl_phase_name.Text = la_phase_courante.Nom
        lbl_phase_a.Text = la_phase_courante.latt_a.ToString
        lbl_phase_b.Text = la_phase_courante.Latt_b.ToString
        lbl_phase_c.Text = la_phase_courante.latt_c.ToString
        lbl_phase_al.Text = la_phase_courante.latt_al.ToString
        lbl_phase_be.Text = la_phase_courante.latt_be.ToString
        lbl_phase_ga.Text = la_phase_courante.latt_ga.ToString
        lbl_phase_spg.Text = la_phase_courante.Spatial_Grp.ToString
        lbl_phase_name.Text = la_phase_courante.Nom.ToString.Replace("_", " ")
        lbl_system.Text = la_phase_courante.SystemCrist
        lbl_phase_formula.Text = la_phase_courante.formule.ToString
        lbl_motif.Text = la_phase_courante.Motif
        lbl_GR_ponc1.Text = la_phase_courante.Groupe_Ponc1
        lbl_GR_ponc2.Text = la_phase_courante.Groupe_Ponc2
        read_space_groupe()
        Phases_IO.read_Wyckoff_ini(mypath & "\INI_FILE_TORVATRO_wyckoff.ini")
        Tableau_periodique.read_atome()
        ' NumericUpDown.Value throws if the value lies outside the control's Minimum/Maximum, and
        ' setting it raises ValueChanged.
        NUD_aa.Value = la_phase_courante.latt_a
        NUD_bb.Value = la_phase_courante.Latt_b
        NUD_cc.Value = la_phase_courante.latt_c
        NUD_al.Value = la_phase_courante.latt_al
        NUD_be.Value = la_phase_courante.latt_be
        NUD_ga.Value = la_phase_courante.latt_ga
        If la_phase_courante.SystemCrist = "Hexagonal" Or la_phase_courante.SystemCrist = "Trigonal" Then
            Panel_hexaconv.Enabled = True
        Else
            Panel_hexaconv.Enabled = False
        End If
        ' For hexagonal phases the direction resets to [0 0 1], and T is shown as −(U+V).
        If la_phase_courante.SystemCrist = "Hexagonal" Then
            NUD_U.Value = 0
            NUD_V.Value = 0
            NUD_W.Value = 1
            lbl_T.Text = (-NUD_U.Value - NUD_V.Value).ToString
        Else
            lbl_T.Text = " -"
        End If
        ' The lattice fields used by later calculations come from the controls, not from the
        ' phase.
        asy = NUD_aa.Value
        bsy = NUD_bb.Value
        csy = NUD_cc.Value
        alphasy = NUD_al.Value
        betasy = NUD_be.Value
        gammasy = NUD_ga.Value
        NbPhases = 1
        ReDim les_phases(NbPhases - 1)
        les_phases(0) = New Structure_Phase
        les_phases(0) = la_phase_courante
        ' Spatial_Grp is a 1-based group number, hence the −1 index into les_spaces_groupes.
        les_phases(0).Motif = les_spaces_groupes(la_phase_courante.Spatial_Grp - 1).Motif
        'Calcul des intensitées
        Dim fact_struc_max = Single.MinValue
        For k As Integer = 0 To les_phases(0).les_familles_de_plans.Count - 1
            les_phases(0).les_familles_de_plans(k).fact_structure_pour_1VOLT = les_phases(0).les_familles_de_plans(k).fact_structure_pour_1VOLT
            If les_phases(0).les_familles_de_plans(k).fact_structure_pour_1VOLT > fact_struc_max Then
                fact_struc_max = les_phases(0).les_familles_de_plans(k).fact_structure_pour_1VOLT
            End If
        Next
        'et normalisation
        For k As Integer = 0 To les_phases(0).les_familles_de_plans.Count - 1
            les_phases(0).les_familles_de_plans(k).fact_structure_pour_1VOLT_norm = les_phases(0).les_familles_de_plans(k).fact_structure_pour_1VOLT / fact_struc_max
        Next

        Dim intensity_max = Single.MinValue

        For k As Integer = 0 To les_phases(0).les_familles_de_plans.Count - 1
            ' Example: F_norm 1 and 0.5 with dhkl 2 and 1 give 0.5 and 0.25. After rescaling these
            ' become 100 and 50.
            les_phases(0).les_familles_de_plans(k).Intensity_Normalised = les_phases(0).les_familles_de_plans(k).fact_structure_pour_1VOLT_norm ^ 2 / les_phases(0).les_familles_de_plans(k).dhkl
            If les_phases(0).les_familles_de_plans(k).Intensity_Normalised > intensity_max Then
                intensity_max = les_phases(0).les_familles_de_plans(k).Intensity_Normalised
            End If
        Next
        For k As Integer = 0 To les_phases(0).les_familles_de_plans.Count - 1
            les_phases(0).les_familles_de_plans(k).Intensity_Normalised = les_phases(0).les_familles_de_plans(k).Intensity_Normalised / intensity_max * 100
        Next

    End Sub



    ''' <summary>
    ''' Runs the five steps in this fixed order only while the interface is active. Any exception
    ''' stops the chain at that step, and the later steps are skipped without any message.
    ''' </summary>
    Private Sub redraw_all()
        If active_interface Then

            'récupère les paramètres de cette fenetre
            Try
                calcul_PC_frac()
                actualise_TEM_type()
                read_donnees()
                update_value()
                calculation()
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Unchecking a row only greys it and leaves the other colours unchanged. Checking a row
    ''' recolours all checked rows in order, so colours after it shift by one. The handler is
    ''' ignored during list refills because active_interface is False then.
    ''' </summary>
    Private Sub ListView_reflectors_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ListView_reflectors.ItemChecked
        If active_interface Then
            If Not e.Item.Checked Then 'non checké
                e.Item.ForeColor = Color.GhostWhite
            Else
                nbplan_to_plot = 0
                For Each lvi As ListViewItem In ListView_reflectors.Items
                    If lvi.Checked Then
                        nbplan_to_plot += 1
                        lvi.ForeColor = labels_clusters_couleurs(nbplan_to_plot - 1)

                    End If
                Next
            End If
            redraw_all()
        End If
    End Sub
    ''' <summary>
    ''' Order matters: the phase is read from the file chosen in the dialog, then actualise_la_phase
    ''' fills les_phases, which the list refill reads, and only then is the view redrawn.
    ''' </summary>
    Private Sub btn_load_phase_Click(sender As Object, e As EventArgs) Handles btn_load_phase.Click
        phases_test.ShowDialog()
        la_phase_courante = Phases_IO.phase_from_fichier_xml(la_phase_courante.nom_du_fichier, CInt(NUD_max_indices.Value))
        actualise_la_phase()
        actualise_Listview_famille()
        redraw_all()
    End Sub

    Private Sub Calculer_Click(sender As Object, e As EventArgs) Handles Calculer.Click
        redraw_all()
    End Sub

    Private Sub RB_Condition_Double_TILT_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Condition_Double_TILT.CheckedChanged
        actualise_TEM_type()
        redraw_all()
    End Sub

    ''' <summary>
    ''' Converts hexagonal indices with h' = (2h+k)/√3 and l' = l/(c/a), then uses d =
    ''' a/√(h'²+k²+l'²). Other systems use that formula directly with the raw h, k, l. Example: a =
    ''' 3 and (1 0 0) hexagonal give h' ≈ 1.155 and d ≈ 2.598 = a√3/2. The result goes to the dhkl
    ''' field.
    ''' </summary>
    Private Sub btn_add_to_list_Click(sender As Object, e As EventArgs) Handles btn_add_to_list.Click
        Dim phh, pkk, pll As Single 'indices de Miller généraliées
        phh = NUD_H.Value
        pkk = NUD_K.Value
        pll = NUD_L.Value
        If les_phases(0).SystemCrist = "Hexagonal" Then
            phh = (2 * phh + pkk) / Math.Sqrt(3)
            ccsy = csy / asy
            pll = pll / ccsy
        End If
        dhkl = asy / Math.Sqrt(phh ^ 2 + pkk ^ 2 + pll ^ 2)
    End Sub

    ''' <summary>
    ''' Any change to a display setting triggers a full recompute.
    ''' </summary>
    Private Sub NUD_zone_line_thick_ValueChanged(sender As Object, e As EventArgs) Handles NUD_zone_line_thick.ValueChanged, NUD_zone_trans.ValueChanged, NUD_taille_wulf.ValueChanged, NUD_Rings_transparency.ValueChanged, NUD_Text_size.ValueChanged, NUD_band_transparency.ValueChanged, NUD_boost_hkl.ValueChanged, NUD_size_text_kiku.ValueChanged
        redraw_all()
    End Sub

    Private Sub CB_Show_Wulf_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Show_Wulf.CheckedChanged, CB_show_band_indices.CheckedChanged, CB_Spot_on_Kiku.CheckedChanged, CB_Band_bords.CheckedChanged, CB_Band.CheckedChanged
        redraw_all()
    End Sub
    ''' <summary>
    ''' Marks the clicked link as visited and opens the paper with the system's default handler.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        LinkLabel4.Links(LinkLabel4.Links.IndexOf(e.Link)).Visited = True
        System.Diagnostics.Process.Start("http://www.software-papers.example/papers/TEM_Aligner_Paper.pdf")
    End Sub

    Private Sub PB_Doi_Rolling_Click(sender As Object, e As EventArgs) Handles PB_Doi_Rolling.Click
        System.Diagnostics.Process.Start("http://www.software-papers.example/papers/TEM_Aligner_Paper.pdf")
    End Sub
    ''' <summary>
    ''' The image format follows the file name's extension, compared case-insensitively, and
    ''' defaults to JPEG when none matches. Any save failure, including a missing image, shows the
    ''' same message.
    ''' </summary>
    Private Sub btn_export_image_Click(sender As Object, e As EventArgs) Handles btn_export_image.Click

        Dim sf = New SaveFileDialog()

        sf.Title = "Save your BackgroundImage picture As...."
        sf.InitialDirectory = DirName_TORVATRO
        sf.Filter = "Png files (*.png)|*.png|" _
        & "Jpeg files (*.jpg)|*.jpg|" _
        & "Bitmap files (*.bmp)|*.bmp"

        If sf.ShowDialog() = DialogResult.OK Then

            If sf.FileName = String.Empty Then

                Exit Sub

            End If

            Dim imageformat = Drawing.Imaging.ImageFormat.Jpeg

            If sf.FileName.ToString.ToUpper.EndsWith("JPG") Then

                imageformat = Drawing.Imaging.ImageFormat.Jpeg

            ElseIf sf.FileName.ToString.ToUpper.EndsWith("BMP") Then

                imageformat = Drawing.Imaging.ImageFormat.Bmp

            ElseIf sf.FileName.ToString.ToUpper.EndsWith("PNG") Then

                imageformat = Drawing.Imaging.ImageFormat.Png

            End If
            Try
                Me.PB_FDP.Image.Save(sf.FileName, imageformat)
            Catch ex As Exception
                MsgBox("The current image Is used by another application, please choose another name", vbInformation, "A T E X - Info")
            End Try
        End If


    End Sub
#Region "interface_condition mode"
    ''' <summary>
    ''' Rebuilds the reflector list before redrawing; it is ignored while the interface is inactive.
    ''' </summary>
    Private Sub RB_X_in_a_CheckedChanged(sender As Object, e As EventArgs) Handles RB_X_in_a.CheckedChanged
        If active_interface = False Then
            Exit Sub
        End If
        actualise_Listview_famille()
        redraw_all()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for both the button losing the check and the one gaining it, so this
    ''' runs twice per switch. The flag stays False while the tabs and menus change.
    ''' </summary>
    Private Sub RB_TWO_BEAMS_CheckedChanged(sender As Object, e As EventArgs) Handles RB_TWO_BEAMS.CheckedChanged, RB_ZONES_AXIS.CheckedChanged, RB_Indexation.CheckedChanged, RB_SPOTS.CheckedChanged
        active_interface = False
        actualise_RB_Modes()
        active_interface = True
        If active_interface Then redraw_all()
    End Sub
    ''' <summary>
    ''' The selected mode's button turns GreenYellow and the others DarkOliveGreen. The mode also
    ''' sets which menu button is visible and which tab is shown. The instruction label is made
    ''' visible only when to_us is set, and only in the two-beam and zone-axis modes. The horizontal
    ''' menu buttons are resized afterwards.
    ''' </summary>
    Private Sub actualise_RB_Modes()
        If RB_TWO_BEAMS.Checked Then
            RB_TWO_BEAMS.ForeColor = Color.GreenYellow
            RB_ZONES_AXIS.ForeColor = Color.DarkOliveGreen
            RB_Indexation.ForeColor = Color.DarkOliveGreen
            RB_SPOTS.ForeColor = Color.DarkOliveGreen
            Panel_Options_ZA_DIR.Enabled = False
            If to_us Then lbl_instructions_kiku.Visible = True
            lbl_instructions_kiku.Text = "--> Select a zone axis to get the needed sample holder rotations"
            Btn_menu_Indexation.Visible = False
            Btn_menu_Spots.Visible = False
            Tab_Control_2ONDDES.SelectedTab = Tab_Material
            actualise_tab(Btn_menu_Material)
        End If
        If RB_ZONES_AXIS.Checked Then
            RB_TWO_BEAMS.ForeColor = Color.DarkOliveGreen
            RB_ZONES_AXIS.ForeColor = Color.GreenYellow
            RB_Indexation.ForeColor = Color.DarkOliveGreen
            RB_SPOTS.ForeColor = Color.DarkOliveGreen
            Panel_Options_ZA_DIR.Enabled = True
            If to_us Then lbl_instructions_kiku.Visible = True
            lbl_instructions_kiku.Text = "--> Select a point to get the needed sample holder rotations"
            Btn_menu_Indexation.Visible = False
            Btn_menu_Spots.Visible = False
            Tab_Control_2ONDDES.SelectedTab = Tab_Material
            actualise_tab(Btn_menu_Material)
        End If
        If RB_Indexation.Checked Then
            RB_TWO_BEAMS.ForeColor = Color.DarkOliveGreen
            RB_ZONES_AXIS.ForeColor = Color.DarkOliveGreen
            RB_Indexation.ForeColor = Color.GreenYellow
            RB_SPOTS.ForeColor = Color.DarkOliveGreen
            lbl_instructions_kiku.Text = "--> Draw kikuchi Lines"
            Btn_menu_Indexation.Visible = True
            Btn_menu_Spots.Visible = False
            Tab_Control_2ONDDES.SelectedTab = Tab_Indexation
            actualise_tab(Btn_menu_Indexation)
        End If
        If RB_SPOTS.Checked Then
            RB_TWO_BEAMS.ForeColor = Color.DarkOliveGreen
            RB_ZONES_AXIS.ForeColor = Color.DarkOliveGreen
            RB_Indexation.ForeColor = Color.DarkOliveGreen
            RB_SPOTS.ForeColor = Color.GreenYellow
            Btn_menu_Spots.Visible = True
            Btn_menu_Indexation.Visible = False
            Tab_Control_2ONDDES.SelectedTab = Tab_Spots
            actualise_tab(Btn_menu_Spots)
        End If
        resize_bouton_menu_horizontal(FlowLayoutPanel10, 0, 3000)

    End Sub
#End Region
    Private Sub NUD_PCX_ValueChanged(sender As Object, e As EventArgs) Handles NUD_PCX.ValueChanged, NUD_PCY.ValueChanged, NUD_dd.ValueChanged
        redraw_all()
    End Sub
    Private Sub RB_directions_CheckedChanged(sender As Object, e As EventArgs)
        actualise_panels()
    End Sub

    ''' <summary>
    ''' The fourth hexagonal index is T = −(U+V); for example, U = 1 and V = 0 give T = −1.
    ''' </summary>
    Private Sub NUD_U_ValueChanged(sender As Object, e As EventArgs) Handles NUD_U.ValueChanged, NUD_V.ValueChanged, NUD_W.ValueChanged
        If Not active_interface Then Exit Sub
        If la_phase_courante.SystemCrist = "Hexagonal" Then

            lbl_T.Text = (-NUD_U.Value - NUD_V.Value).ToString
        Else
            lbl_T.Text = " -"
        End If
        redraw_all()
    End Sub

End Class
