' Reads the microscope, detector, orientation and crystal settings from the form and uses them to
' sweep rotation angles and compute the tilts that put each selected plane in diffraction
' condition. read_donnees must run before calculation, because it fills the shared state that
' calculation reads: le_microscope (including the electron wavelength), the Euler angles
' phi1/phi/phi2 in radians, the plane list les_plans and the symmetry matrix in LesMatSyms(0).
' recup_les_plans expands each checked family of phase 0 into its member planes, each with a
' colour and a Cartesian normal. recup_les_plans_spots does the same but keeps only families whose
' label appears in familyspot_trouve. calculation then builds a new pole-figure bitmap, draws the
' background, the Kikuchi lines, the projected planes and the two-wave results on it, and swaps it
' into PB_FDP.
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Math
Imports Flee
Imports Flee.PublicTypes
Imports Accord.IO


Partial Public Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies every relevant control value into le_microscope and the form's fields, and switches
    ''' the labels between two-beam and zone-axis wording.
    ''' </summary>
    Private Sub read_donnees()

        le_microscope.type_TEM = "Calremex TEM"
        ' Any state other than the double-tilt button checked is stored as a rotation-tilt holder.
        If RB_Condition_Double_TILT.Checked = True Then
            le_microscope.Holder_Type = "Double-Tilt"
        Else
            le_microscope.Holder_Type = "Rotation-Tilt" 'RB_Condition_ROTATION_TILT
        End If


        le_microscope.Holder_max_gamma_or_beta_DEG = NUD_max_beta_tilt.Value
        le_microscope.Holder_max_alpha_DEG = NUD_max_alpha_tilt.Value

        le_microscope.Beam_tension_V = NUD_tension_V.Value
        le_microscope.Beam_Convergence_mrad = NUD_Beam_Convergence_mrad.Value
        le_microscope.Beam_Divergence_mrad = NUD_Beam_Divergence_mrad.Value
        le_microscope.Beam_ShiftX_mrad = NUD_Beam_ShiftX_mrad.Value
        le_microscope.Beam_ShiftY_mrad = NUD_Beam_ShiftY_mrad.Value
        le_microscope.Beam_TiltX_mrad = NUD_Beam_TiltX_mrad.Value
        le_microscope.Beam_TiltY_mrad = NUD_Beam_TiltY_mrad.Value
        le_microscope.Beam_Rotation_DEG = NUD_Beam_Rotation.Value
        le_microscope.Beam_Lens_Excitation_A = NUD_Beam_Lens_Excitation_A.Value
        le_microscope.Beam_Magnification = NUD_Beam_Magnification.Value

        ' Relativistic electron wavelength from the accelerating voltage, e.g. V = 200000 gives
        ' 200000 + 40000 = 240000, sqrt ≈ 489.9, so lambda ≈ 1.23 / 489.9 ≈ 0.00251 nm.
        le_microscope.Beam_lambda_nm = (1230 / 1000) / Math.Sqrt((le_microscope.Beam_tension_V + (le_microscope.Beam_tension_V * le_microscope.Beam_tension_V * 0.000001)))


        le_microscope.Detector_PCX_Frac = NUD_PCX.Value
        le_microscope.Detector_PCY_Frac = NUD_PCY.Value
        le_microscope.Detector_DD_Frac = NUD_dd.Value
        le_microscope.Detector_Sample_Det_Dist_mm = NUD_Sample_Detector_mm.Value
        le_microscope.Detector_Width_mm = NUD_Detector_Width_mm.Value
        le_microscope.Detector_Height_mm = NUD_Detector_Height_mm.Value
        le_microscope.Detector_Width_Resolution_pixels = NUD_Detecteur_Width_Resolution_pixels.Value
        le_microscope.Detector_Height_Resolution_pixels = NUD_Detecteur_Height_Resolution_pixels.Value

        le_microscope.Detector_Tilt_DEG = NUD_Detector_Tilt.Value
        le_microscope.Detector_Camera_Lens_mm = NUD_Camera_Lens_mm.Value
        le_microscope.Detector_Camera_Exposure_Time = NUD_Exposure_Time.Value
        le_microscope.Detector_Camera_Above = False
        If CB_Cam_Above.Checked = True Then
            le_microscope.Detector_Camera_Above = True
        End If

        ' Pixel size in mm is the physical width over the horizontal pixel count, e.g. 30 mm over
        ' 1000 pixels gives 0.03 mm.
        le_microscope.Detector_taille_du_pixels_mm = le_microscope.Detector_Width_mm / le_microscope.Detector_Width_Resolution_pixels

        ' Fractional pattern-centre values are scaled to the PB_KIKU control size, e.g. PCX 0.5 on
        ' a 640-pixel-wide box gives 320; DD is scaled by the width only.
        le_microscope.PCX_pos_interface_pixels = CSng(NUD_PCX.Value * PB_KIKU.Width)
        le_microscope.PCY_pos_interface_pixels = CSng(NUD_PCY.Value * PB_KIKU.Height)
        le_microscope.DD_pos_interface_pixels = CSng(NUD_dd.Value * PB_KIKU.Width)


        ' The two branches set the same bracket symbols and differ only in label texts, visibility
        ' of the alpha/beta-only readouts and colours; only the two-beam branch calls
        ' actualise_TEM_type.
        If RB_TWO_BEAMS.Checked = True Then
            symb_dir_plan_1 = "("
            symb_dir_plan_2 = ")"
            lbl_plans.Text = "Plane(s) in Two-Beam Conditions"
            lbl_conditions.Text = "Two-Beam Conditions (mouse location)"
            lbl_dir_plan.Text = ":Plan"
            lbl_legend.Text = "Two-beams condition orientations"
            lbl_instructions.Text = "Put the mouse on a plan in the pole figure to obtain its two-beam Conditions"
            lbl_ALPHA_ONLY.Visible = True
            lbl_BETA_ONLY.Visible = True
            Label_ONLY_ALPHA.Visible = True
            Label_ONLY_BETA.Visible = True
            Label_ROT.ForeColor = Color.OrangeRed
            lbl_ROT.ForeColor = Color.OrangeRed
            lbl_TILT.ForeColor = Color.OrangeRed
            Label_TILT.ForeColor = Color.OrangeRed
            Label42.ForeColor = Color.OrangeRed
            actualise_TEM_type()
        Else
            symb_dir_plan_1 = "("
            symb_dir_plan_2 = ")"
            lbl_plans.Text = "Plane(s) in Zone Axis Conditions"
            lbl_conditions.Text = "Zone Axis Condition (mouse location)"
            lbl_dir_plan.Text = ":Direction"
            lbl_legend.Text = "Zone Axis condition orientations"
            lbl_instructions.Text = "Put the mouse on a direction in the pole figure to obtain its zone axis Conditions"
            lbl_ALPHA_ONLY.Visible = False
            lbl_BETA_ONLY.Visible = False
            Label_ONLY_ALPHA.Visible = False
            Label_ONLY_BETA.Visible = False
            Label_ROT.ForeColor = Color.DodgerBlue
            lbl_ROT.ForeColor = Color.DodgerBlue
            lbl_TILT.ForeColor = Color.GreenYellow
            Label_TILT.ForeColor = Color.GreenYellow
            Label42.ForeColor = Color.GreenYellow
        End If


        ' tini and rini are zeroed and later converted, so they stay 0 radians.
        tini = 0
        rini = 0
        ' phi1, phi and phi2 hold degrees only until the deg2rad calls below; the EULER*_deg and
        ' EULER*_rad fields keep both forms separately.
        phi1 = NUD_phi1.Value
        phi = NUD_phi0.Value
        phi2 = NUD_phi2.Value

        EULER1_deg = NUD_phi1.Value
        EULER0_deg = NUD_phi0.Value
        EULER2_deg = NUD_phi2.Value
        EULER1_rad = NUD_phi1.Value * Math.PI / 180
        EULER0_rad = NUD_phi0.Value * Math.PI / 180
        EULER2_rad = NUD_phi2.Value * Math.PI / 180

        ' The plane list is rebuilt from the checked families each time, so unchecking a family
        ' removes its planes on the next read.
        les_plans = New List(Of un_plan)
        les_plans = recup_les_plans()

        'recuperation des valeurs des nombres d'onde de reference
        asy = NUD_aa.Value
        bsy = NUD_bb.Value
        csy = NUD_cc.Value
        alphasy = NUD_al.Value
        betasy = NUD_be.Value
        gammasy = NUD_ga.Value


        tini = deg2rad(tini)
        rini = deg2rad(rini)
        phi1 = deg2rad(phi1)
        phi = deg2rad(phi)
        phi2 = deg2rad(phi2)


        'Obtención de la mtx de simetria 
        ReDim LesMatSyms(0)

        ' The crystal symmetry is detected from the lattice parameters, and LesMatSyms is reset to
        ' a single entry so index 0 is the one calculation reads.
        LaSym = detectsym(asy, bsy, csy, alphasy, betasy, gammasy)
        LesMatSyms(0) = SymMatLoad(LaSym)

    End Sub

    ''' <summary>
    ''' Expands every checked family in ListView_reflectors into one un_plan per member plane of
    ''' phase 0.
    ''' </summary>
    Private Function recup_les_plans() As List(Of un_plan)
        Dim Lesplans As List(Of un_plan)
        Dim un_plan As un_plan
        Dim poscol As Integer

        Dim lafamille As Integer

        Lesplans = New List(Of un_plan)

        'ON SAUVE LES PLANS COCHES
        lafamille = -1
        ' poscol counts only checked items, so the colour index is the rank among checked
        ' families: the first checked family takes labels_clusters_couleurs(0) even if it is not
        ' the first row.
        poscol = -1
        For Each item As ListViewItem In ListView_reflectors.Items
            If item.Checked Then
                poscol += 1
                ' The item Tag holds the index of the family in
                ' les_phases(0).les_familles_de_plans.
                lafamille = item.Tag

                For i = 0 To les_phases(0).les_familles_de_plans(lafamille).les_plans.Count - 1
                    ' Each member plane gets the family label built from the family indices, e.g.
                    ' 1, 1, -1 gives "(11-1)", plus the family's d-spacing, structure factors and
                    ' normalised intensity.
                    un_plan = New un_plan
                    'AJOUTER LA FAMILLE
                    un_plan.lafamille = "(" & les_phases(0).les_familles_de_plans(lafamille).h & les_phases(0).les_familles_de_plans(lafamille).k & les_phases(0).les_familles_de_plans(lafamille).l & ")"
                    un_plan.h_int = les_phases(0).les_familles_de_plans(lafamille).les_plans(i).h
                    un_plan.k_int = les_phases(0).les_familles_de_plans(lafamille).les_plans(i).k
                    un_plan.l_int = les_phases(0).les_familles_de_plans(lafamille).les_plans(i).l
                    un_plan.dhkl = les_phases(0).les_familles_de_plans(lafamille).dhkl
                    un_plan.fact_struct = les_phases(0).les_familles_de_plans(lafamille).fact_structure_pour_1VOLT
                    un_plan.fact_struct_norm = les_phases(0).les_familles_de_plans(lafamille).fact_structure_pour_1VOLT_norm
                    un_plan.intensity = les_phases(0).les_familles_de_plans(lafamille).Intensity_Normalised
                    un_plan.couleur = labels_clusters_couleurs(poscol)
                    un_plan.laphase = 0
                    Dim mode As Integer = 2
                    ' Mode 1 is used when X is taken along a, otherwise mode 2; h, k, l become the
                    ' Cartesian normal while h_int, k_int, l_int keep the Miller indices.
                    If RB_X_in_a.Checked = True Then mode = 1
                    Dim vecteur As vecteur = calculnormal(un_plan.h_int, un_plan.k_int, un_plan.l_int, les_phases(0), mode)
                    un_plan.h = vecteur.X
                    un_plan.k = vecteur.Y
                    un_plan.l = vecteur.Z

                    Lesplans.Add(un_plan)


                Next

            End If
        Next

        Return Lesplans

    End Function



    ''' <summary>
    ''' Same expansion as recup_les_plans, but a plane is kept only if its family label matches a
    ''' string in familyspot_trouve.
    ''' </summary>
    Private Function recup_les_plans_spots() As List(Of un_plan)
        Dim Lesplans As List(Of un_plan)
        Dim un_plan As un_plan
        Dim poscol As Integer

        Dim lafamille As Integer

        Lesplans = New List(Of un_plan)

        'ON SAUVE LES PLANS COCHES
        lafamille = -1
        poscol = -1
        For Each item As ListViewItem In ListView_reflectors.Items
            If item.Checked Then
                poscol += 1
                lafamille = item.Tag

                For i = 0 To les_phases(0).les_familles_de_plans(lafamille).les_plans.Count - 1
                    un_plan = New un_plan
                    'AJOUTER LA FAMILLE
                    un_plan.lafamille = "(" & les_phases(0).les_familles_de_plans(lafamille).h & les_phases(0).les_familles_de_plans(lafamille).k & les_phases(0).les_familles_de_plans(lafamille).l & ")"
                    un_plan.h_int = les_phases(0).les_familles_de_plans(lafamille).les_plans(i).h
                    un_plan.k_int = les_phases(0).les_familles_de_plans(lafamille).les_plans(i).k
                    un_plan.l_int = les_phases(0).les_familles_de_plans(lafamille).les_plans(i).l
                    un_plan.dhkl = les_phases(0).les_familles_de_plans(lafamille).dhkl
                    un_plan.fact_struct = les_phases(0).les_familles_de_plans(lafamille).fact_structure_pour_1VOLT
                    un_plan.fact_struct_norm = les_phases(0).les_familles_de_plans(lafamille).fact_structure_pour_1VOLT_norm
                    un_plan.intensity = les_phases(0).les_familles_de_plans(lafamille).Intensity_Normalised
                    un_plan.couleur = labels_clusters_couleurs(poscol)
                    un_plan.laphase = 0
                    Dim mode As Integer = 2
                    If RB_X_in_a.Checked = True Then mode = 1
                    Dim vecteur As vecteur = calculnormal(un_plan.h_int, un_plan.k_int, un_plan.l_int, les_phases(0), mode)
                    un_plan.h = vecteur.X
                    un_plan.k = vecteur.Y
                    un_plan.l = vecteur.Z

                    'CI-dessous, on entre dans la boucle que ssi il a été trouvé dans les spots 
                    For Each lespot_trouve As String In familyspot_trouve
                        ' The match is an exact string comparison, and each matching entry adds
                        ' the plane again, so a label listed twice in familyspot_trouve gives two
                        ' entries.
                        If un_plan.lafamille = lespot_trouve Then
                            Lesplans.Add(un_plan)
                        End If
                    Next
                Next
            End If
        Next

        Return Lesplans


    End Function

    ''' <summary>
    ''' For each plane, sweeps the rotation angle over a full turn and computes the tilt for each
    ''' step, then redraws the pole figure with background, Kikuchi lines, planes and two-wave
    ''' results.
    ''' </summary>
    Private Sub calculation()

        Dim STEP_ANGLE As Single
        STEP_ANGLE = NUD_step_Angle.Value 'ATTENTION cette valeur ne peut pas prendre sa valuer dans le fenetre de calculation du fonds de carte wulff car l'objet n'est cée qu'après l'execution du sous programme de filling du csv.
        Dim n_mesures_angle As Integer
        ' Number of steps over 360°, e.g. a step of 1 gives Int(360) - 1 = 359 steps, covering 0°
        ' to 358°.
        n_mesures_angle = Int(360 / STEP_ANGLE) - 1


        Dim h As Single
        Dim k As Single
        Dim l As Single

        Dim phi1_loc As Single
        Dim phi_loc As Single
        Dim phi2_loc As Single

        'geometria
        Dim posy1 As Integer = -1 'la posición del plano dentro de la matriz maestra de los planos 

        Dim trouve_tilt_angular_step_count As Single
        Dim trouve_rot_angular_step_count As Single

        Dim AXIS_ROTX(n_mesures_angle - 1) As Single
        Dim AXIS_TILT(n_mesures_angle - 1) As Single

        For i = 0 To les_plans.Count - 1
            h = les_plans(i).h
            k = les_plans(i).k
            l = les_plans(i).l
            ' The normal is made unit length; a zero normal gives NaN components in Single
            ' arithmetic.
            Dim distF1 As Single = Sqrt((h * h) + (k * k) + (l * l))
            h = h / distF1
            k = k / distF1
            l = l / distF1
            Dim prevEULER(2, 2) As Single
            Dim temp(2, 2) As Single
            Dim R1(2, 2) As Single


            'Lecture de l'orientation initiale et des paramètres de rotation
            phi1_loc = phi1
            phi_loc = phi
            phi2_loc = phi2

            Dim alp As Single

            'Détermination des paramètres de travail
            'Recuperanto il simmetry matrix
            Dim nrows As Integer = LesMatSyms(0).Rows.Count 'numero de simetrias dentro el gruppo spaziale


            ReDim angle(n_mesures_angle - 1)
            ReDim tilt(n_mesures_angle - 1)

            Dim dif_min_tilt_a_0 As Single = 1000000
            Dim dif_min_rot_a_0 As Single = 1000000

            Dim Gx As Single
            Dim Gy As Single
            Dim Gz As Single

            Dim Gx1 As Single
            Dim Gy1 As Single
            Dim Gz1 As Single

            posy1 += 1 'posizione all'interno della matrice dei piani della struttura master
            ' The orientation matrix comes from the radian Euler angles, and G is the plane normal
            ' multiplied by its transpose (column j dotted with the normal).
            temp = EULER(phi1_loc, phi_loc, phi2_loc)


            'Il cavallo di battaglia
            Gx = temp(0, 0) * h + temp(1, 0) * k + temp(2, 0) * l
            Gy = temp(0, 1) * h + temp(1, 1) * k + temp(2, 1) * l
            Gz = temp(0, 2) * h + temp(1, 2) * k + temp(2, 2) * l

            ' Components closer to zero than 0.001 are replaced: Gx always becomes +0.001, while
            ' Gy and Gz keep their sign, so -0.0004 becomes -0.001 and an exact 0 stays 0 because
            ' Sign(0) is 0.
            If Abs(Gx) < 0.001 Then
                Gx1 = 0.001
            Else
                Gx1 = Gx
            End If

            If Abs(Gy) < 0.001 Then
                Gy1 = 0.001 * Sign(Gy)
            Else
                Gy1 = Gy
            End If

            If Abs(Gz) < 0.001 Then
                Gz1 = 0.001 * Sign(Gz)
            Else
                Gz1 = Gz
            End If


            ' Bragg angle in degrees, e.g. lambda 0.00251 nm and d = 0.2 nm give asin(0.00628) ≈
            ' 0.36°.
            bragg = Math.Asin(le_microscope.Beam_lambda_nm / 2 / les_plans(i).dhkl) * 180 / Math.PI


            '********************************************'PROBLEMAS EN EL SIGNO DEL ANGULO EN ESTE SEGMENTO
            For g = 0 To n_mesures_angle - 1

                alp = (g - (n_mesures_angle / 2)) * PI / 180 * STEP_ANGLE              'Angulo a pasar y actualizar en el vector a calcular el tilt
                alp = (g) * PI / 180 * STEP_ANGLE
                ' The stored angle is g times the step in degrees, so angle(0) is 0 and the values
                ' only grow.
                angle(g) = alp * 180 / PI
                'Conversioni


                If RB_Condition_ROTATION_TILT.Checked = True Then
                    Dim gamma4 As Double
                    ' In rotation-tilt mode, rotation is measured from the initial rotation set in
                    ' NUD_rot_ini, and the computed angle is offset by the Bragg angle.
                    gamma4 = Calculer_Gamma_Alpha_Graph(Gx1, Gy1, Gz1, 1, angle(g) - NUD_rot_ini.Value)
                    tilt(g) = gamma4 - bragg


                    ' AXIS_ROTX and AXIS_TILT are local and are refilled for each plane, so after
                    ' the loop they hold the last plane's values.
                    AXIS_ROTX(g) = 90 - angle(g)
                    AXIS_TILT(g) = tilt(g)


                Else
                    ' In double-tilt mode, the beta angle for this alpha step is offset by the
                    ' Bragg angle, and the stored tilt axis is its complement to 90°.
                    tilt(g) = Compute_Beta_Alpha_Graph(Gx1, Gy1, Gz1, angle(g)) - bragg

                    AXIS_ROTX(g) = 90 - angle(g)
                    AXIS_TILT(g) = 90 - tilt(g)


                End If
                'Script che permette di fare un reset sull'angolo per cercare il tilt a 0.

                If Abs(tilt(g)) <= dif_min_tilt_a_0 Then
                    ' With <=, a tie in |tilt| is won by the later step; the result is the
                    ' rotation at which this plane's tilt is nearest zero.
                    dif_min_tilt_a_0 = Abs(tilt(g))
                    trouve_rot_angular_step_count = angle(g)
                End If

                ' Since angles start at 0 and only grow, only g = 0 passes this test, so the
                ' stored tilt is tilt(0).
                If Abs(angle(g)) <= dif_min_rot_a_0 Then
                    dif_min_rot_a_0 = Abs(angle(g))
                    trouve_tilt_angular_step_count = tilt(g)
                End If
            Next

        Next


        ' Clears the mouse readouts, since the drawing below is redone from scratch.
        lbl_ROT.Text = "-"
        lbl_TILT.Text = "-"
        lbl_g.Text = "-"
        lbl_braggg.Text = "-"
        lbl_ALPHA_ONLY.Text = "-"

        ' Creazione bitmap e relativo oggetto grafica
        ' Sfondo trasparente in formato ARGB 32 bit per canale
        Dim b As New Bitmap(PB_FDP.Width, PB_FDP.Height, PixelFormat.Format32bppArgb)



        ' Creazione oggetto Graphics previa encapsulation
        Dim gr As Graphics = Graphics.FromImage(b)


        ' Draws the pole-figure background with the axis labels, Wulff net size and the holder's
        ' alpha/beta tilt limits.
        trace_fond_FDP_to_graph(gr, 10, Color.GhostWhite, 255, 1, PB_FDP, TB_Wulfax1.Text, TB_Wulfax2.Text, TB_Wulfax3.Text, TB_Wulfrot.Text, NUD_taille_wulf.Value, NUD_max_alpha_tilt.Value, NUD_max_beta_tilt.Value)


        ' The Euler triplet passed to the projection uses the radian values set in read_donnees.
        Dim Matrix_triade_Euler As TripletEuler
        Matrix_triade_Euler.fi1 = phi1
        Matrix_triade_Euler.fi = phi
        Matrix_triade_Euler.fi2 = phi2

        Dim rot_z As Single = 0
        ' lbl_ROT was set to "-" just above, so rot_z is 0 here.
        If lbl_ROT.Text <> "-" Then
            rot_z = lbl_ROT.Text.Replace("°", "")
        Else
            rot_z = 0
        End If

        ' The Kikuchi pattern is redrawn before the planes are projected on the pole figure.
        _Tra_kikuchi()

        projection_stereo_to_graphic(gr, les_plans, Matrix_triade_Euler, PB_FDP, rot_z)


        ' The new bitmap is assigned before the old one is disposed, so the PictureBox never
        ' refers to a disposed image.
        Dim ancienne_image As Image = PB_FDP.Image
        PB_FDP.Image = b
        If ancienne_image IsNot Nothing Then ancienne_image.Dispose()


        ' The two-wave results are drawn with the same Graphics object, so it is disposed only
        ' after this call.
        calcul_tout_les_2_ondes(gr)
        gr.Dispose()


    End Sub


End Class
