' Measures mean linear intercepts on an EBSD map at a series of line directions, and handles the
' form's grain-size and intercept controls. intercept_shape rotates the lo_EBSD pixel grid and
' each pixel's orientation for each angle, fills small holes, and then scans horizontal rows of
' the rotated map, counting boundaries at five misorientation thresholds. The 15° results stay in
' final_intercept15, which the intercept panel's label handler checks to pick its collapse height.
' The results are written to a text file in DirName_TORVATRO and the 15° curve is plotted on
' Chart_interecpt. Label click handlers collapse or expand panels using the Taille fields declared
' here.
Imports System.IO

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each Taille is handed, with its matching panel, to repli_Petit_Panel or
    ''' repli_Petit_Panel_spec by that panel's label click handler.
    ''' </summary>
    Private Panel_EBSD_Grains_Detection_taille As Taille
    Private Panel_EBSD_grains_plot_options_taille As Taille
    Private Panel_EBSD_Intercepts_taille As Taille
    Private Panel_EBSD_shapefactor_taille As Taille
    ''' <summary>
    ''' Rotated map arrays, indexed (x, y), that intercept_shape rebuilds for every angle, so after
    ''' a run they hold the map for the last angle only.
    ''' </summary>
    Private phi1new_2(,) As Single
    Private phi0new_2(,) As Single
    Private phi2new_2(,) As Single
    Private phasnew_2(,) As Single
    Private BC__new_2(,) As Single
    Private BS__new_2(,) As Single
    Private MAD_new_2(,) As Single
    ''' <summary>
    ''' Mean intercept per angle at the 15° tolerance, one entry per angle step; it stays Nothing
    ''' until intercept_shape has run, and Label_EBSD_Intercepts_Click relies on that.
    ''' </summary>
    Private final_intercept15() As Single

    ''' <summary>
    ''' Converts Euler angles in radians (the order phi1, Phi, phi2 as passed) into a unit
    ''' quaternion from half-angle sines and cosines, normalises it, and returns it in the q1..q4
    ''' fields of a Weldetec. The ByRef arguments are only read. Example: phi1 = Phi = phi2 = 0
    ''' gives (1, 0, 0, 0), with a norm of 1 and no sign change.
    ''' </summary>
    Private Function QUATERNION2_Correction_map_rot(ByRef afi1 As Single, ByRef afi As Single, ByRef afi2 As Single) As Weldetec

        Dim Orientquaterni(3) As Single

        Dim val1, som_carre2, fi_55, modulos, longuebase As Single

        val1 = 2.0
        ' som_carre2 is the half-sum and fi_55 the half-difference of phi1 and phi2, and
        ' longuebase is Phi/2; the four components below combine them.
        som_carre2 = (afi1 + afi2) / val1
        fi_55 = (afi2 - afi1) / (val1)
        longuebase = afi / val1
        Orientquaterni(0) = Math.Cos(longuebase) * Math.Cos(som_carre2)
        Orientquaterni(1) = Math.Sin(longuebase) * Math.Cos(fi_55)
        Orientquaterni(2) = -Math.Sin(longuebase) * Math.Sin(fi_55)
        Orientquaterni(3) = Math.Cos(longuebase) * Math.Sin(som_carre2)

        'norm of quaternions
        modulos = CSng(Math.Sqrt(CDbl((Orientquaterni(0) * Orientquaterni(0)) + (Orientquaterni(1) * Orientquaterni(1)) + (Orientquaterni(2) * Orientquaterni(2)) + (Orientquaterni(3) * Orientquaterni(3)))))

        Orientquaterni(0) = Orientquaterni(0) / modulos
        Orientquaterni(1) = Orientquaterni(1) / modulos
        Orientquaterni(2) = Orientquaterni(2) / modulos
        Orientquaterni(3) = Orientquaterni(3) / modulos

        ' q and -q describe the same rotation, so the sign is chosen to keep the fourth component
        ' non-negative and give one canonical form.
        If Orientquaterni(3) < 0 Then
            Orientquaterni(0) = Orientquaterni(0) * -1.0
            Orientquaterni(1) = Orientquaterni(1) * -1.0
            Orientquaterni(2) = Orientquaterni(2) * -1.0
            Orientquaterni(3) = Orientquaterni(3) * -1.0
        End If

        QUATERNION2_Correction_map_rot.q1 = Orientquaterni(0)

        'changement 21/02/2008
        QUATERNION2_Correction_map_rot.q2 = Orientquaterni(1)
        QUATERNION2_Correction_map_rot.q3 = Orientquaterni(2)
        QUATERNION2_Correction_map_rot.q4 = Orientquaterni(3)

    End Function

    Private Sub btn_map_z_rotation_angle_Click(sender As Object, e As EventArgs) Handles btn_map_z_rotation_angle.Click

        rotate_map_z2()

    End Sub
    Private Sub btn_phase_color_grainsize_Click(sender As Object, e As EventArgs) Handles btn_phase_color_grainsize.Click

        ' The button colour changes only when the dialog is closed with OK.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            btn_phase_color_grainsize.BackColor = ColorDialog1.Color
        End If

    End Sub
    ''' <summary>
    ''' ColorDialog1 is shared with the phase colour button, so the dialog opens on the last colour
    ''' picked with either button.
    ''' </summary>
    Private Sub btn_tallaza_color_GRAINSIZE_Click(sender As Object, e As EventArgs) Handles btn_tallaza_color_GRAINSIZE.Click

        If ColorDialog1.ShowDialog() = DialogResult.OK Then btn_tallaza_color_GRAINSIZE.BackColor = ColorDialog1.Color

    End Sub
    ''' <summary>
    ''' The min and max scale boxes can only be edited while the custom scale box is ticked.
    ''' </summary>
    Private Sub CB_custom_scale_GRAINS_CheckedChanged(sender As Object, e As EventArgs) Handles CB_custom_scale_GRAINS.CheckedChanged

        If CB_custom_scale_GRAINS.Checked Then

            NUD_custom_scale_grain_size_min.Enabled = True
            NUD_custom_scale_grain_size_max.Enabled = True

        Else

            NUD_custom_scale_grain_size_min.Enabled = False
            NUD_custom_scale_grain_size_max.Enabled = False

        End If

    End Sub
    Private Sub CB_phase_color_CheckedChanged(sender As Object, e As EventArgs) Handles CB_phase_color.CheckedChanged

        If CB_phase_color.Checked Then

            NUD_phase_color.Enabled = True

        Else

            NUD_phase_color.Enabled = False

        End If

    End Sub
    Private Sub CB_show_phase_grainsize_CheckedChanged(sender As Object, e As EventArgs) Handles CB_show_phase_grainsize.CheckedChanged

        If CB_show_phase_grainsize.Checked Then

            NUD_phase_color_grainsize.Enabled = True

        Else

            NUD_phase_color_grainsize.Enabled = False

        End If

    End Sub
    Private Sub btn_intercept_shape_Click(sender As Object, e As EventArgs) Handles btn_intercept_shape.Click

        intercept_shape()

    End Sub
    ''' <summary>
    ''' For each line direction, intercept_shape builds a rotated copy of the map and counts
    ''' boundaries along its rows. It turns the counts into mean intercept lengths for 1°, 3°, 5°,
    ''' 10° and 15° tolerances, then writes them all to a file and charts the 15° series. The angle
    ''' step comes from NUD_intercept_angle_step, and every angle rebuilds its arrays from lo_EBSD.
    ''' </summary>
    Private Sub intercept_shape()

        Dim IntercRot_angle As Single = Convert.ToSingle(NUD_intercept_angle_step.Value)
        ' Integer division sets how many directions cover a half turn. Example: a step of 15 gives
        ' 180 \ 15 = 12 angles (0, 15, …, 165), and a step of 7 gives 25 angles, ending at 168.
        Dim Nbangle As Integer = CInt(180 \ Convert.ToInt64(NUD_intercept_angle_step.Value))

        Dim AxX As Single
        Dim AxY As Single
        Dim AxZ As Single
        Dim angz As Single

        Dim ang_W(Nbangle - 1) As Single
        Dim moyintercept_L1(Nbangle - 1) As Single
        Dim moyintercept_L2(Nbangle - 1) As Single
        Dim moyintercept_L3(Nbangle - 1) As Single
        Dim moyintercept_L4(Nbangle - 1) As Single
        ReDim final_intercept15(Nbangle - 1)

        debut_PGB("Calcultating intercepts", 0, 0)

        For ang = 0 To Nbangle - 1

            ' ang_W keeps the angle in degrees for the file and the chart X axis, while
            ' IntercRot_angle below holds the same angle in radians for the trigonometry.
            ang_W(ang) = Convert.ToSingle(ang * NUD_intercept_angle_step.Value)
            active_PGB(ang, Nbangle - 1, 0, 0)

            IntercRot_angle = ang * NUD_intercept_angle_step.Value * Math.PI / 180

            Dim Nb_indexX, NbindexY As Integer
            Nb_indexX = lo_EBSD.NbpixX
            NbindexY = lo_EBSD.NbpixY

            Dim Index_Xi_Max, Index_Yi_Max As Integer
            Dim Index_Xi_Min, Index_Yi_Min As Integer
            Index_Xi_Max = 0
            Index_Yi_Max = 0
            Index_Xi_Min = 0
            Index_Yi_Min = 0

            Dim Coeff_accrois As Integer
            Dim Largeur, Hauteur As Integer

            ' With a factor of 1, jj = ll and per = c in the copy loops, so the Rotmap arrays are
            ' a one-to-one copy of lo_EBSD and Largeur/Hauteur equal the map size.
            Coeff_accrois = 1

            Largeur = lo_EBSD.NbpixX * Coeff_accrois
            Hauteur = lo_EBSD.NbpixY * Coeff_accrois

            Dim PHASESRotmap(Largeur - 1, Hauteur - 1), fi1Rotmap(Largeur - 1, Hauteur - 1), FiRotmap(Largeur - 1, Hauteur - 1), fi2Rotmap(Largeur - 1, Hauteur - 1) As Single
            Dim MADRotmap(Largeur - 1, Hauteur - 1), BCRotmap(Largeur - 1, Hauteur - 1), BSRotmap(Largeur - 1, Hauteur - 1) As Single
            Dim IndexgRotmap(Largeur - 1, Hauteur - 1), IndexiRotmap(Largeur - 1, Hauteur - 1) As Integer

            Dim Speedfi1rot(Largeur - 1, Hauteur - 1), Speedfirot(Largeur - 1, Hauteur - 1) As Single

            ' Copies each lo_EBSD field into a working array so the orientation update below can
            ' overwrite Euler angles without touching the loaded dataset.
            For ll = 0 To Largeur - 1
                Dim jj As Integer = CInt(Int(ll / Coeff_accrois))
                For c = 0 To Hauteur - 1
                    Dim per As Integer = CInt(Int(c / Coeff_accrois))
                    PHASESRotmap(ll, c) = lo_EBSD.Phase(jj, per)
                    fi1Rotmap(ll, c) = lo_EBSD.Phi1(jj, per)
                    FiRotmap(ll, c) = lo_EBSD.Phi0(jj, per)
                    fi2Rotmap(ll, c) = lo_EBSD.Phi2(jj, per)
                    MADRotmap(ll, c) = lo_EBSD.MAD(jj, per)
                    BCRotmap(ll, c) = lo_EBSD.BC(jj, per)
                    BSRotmap(ll, c) = lo_EBSD.BS(jj, per)

                Next
            Next

            Dim Speed_Rot As Double
            Dim Index_Xi, Index_Yi As Integer

            For ll = 0 To Largeur - 1

                For c = 0 To Hauteur - 1
                    ' Each source pixel (ll, c) is rotated about the origin and rounded to integer
                    ' target coordinates. Example at 90°: (2, 1) becomes (-1, 2).
                    Speed_Rot = ll * Math.Cos(IntercRot_angle) - c * Math.Sin(IntercRot_angle)
                    Index_Xi = Math.Round(Speed_Rot)
                    Speed_Rot = ll * Math.Sin(IntercRot_angle) + c * Math.Cos(IntercRot_angle)
                    Index_Yi = Math.Round(Speed_Rot)

                    ' The extremes start at 0, so Index_Xi_Min and Index_Yi_Min are never positive
                    ' and can serve directly as the shift that makes every index non-negative.
                    If Index_Xi > Index_Xi_Max Then
                        Index_Xi_Max = Index_Xi
                    End If
                    If Index_Yi > Index_Yi_Max Then
                        Index_Yi_Max = Index_Yi
                    End If

                    If Index_Xi < Index_Xi_Min Then
                        Index_Xi_Min = Index_Xi
                    End If
                    If Index_Yi < Index_Yi_Min Then
                        Index_Yi_Min = Index_Yi
                    End If

                    ' The rotated indices are kept per source pixel; they are shifted in the next
                    ' loop and then used to scatter the data.
                    IndexgRotmap(ll, c) = Math.Round(ll * Math.Cos(IntercRot_angle) - c * Math.Sin(IntercRot_angle))
                    IndexiRotmap(ll, c) = Math.Round(ll * Math.Sin(IntercRot_angle) + c * Math.Cos(IntercRot_angle))
                Next
            Next

            Dim Max_index_xi, Max_index_yi As Integer
            Max_index_xi = 0
            Max_index_yi = 0
            For ll = 0 To Largeur - 1
                For c = 0 To Hauteur - 1
                    ' Shifting by |min| moves the rotated grid into the positive quadrant.
                    ' Example: a 3×2 map at 90° has x' values of 0 and -1, so adding 1 gives 0..1
                    ' and Max_index_xi = 1, while y' stays 0..2.
                    IndexgRotmap(ll, c) = IndexgRotmap(ll, c) + Math.Abs(Index_Xi_Min)
                    IndexiRotmap(ll, c) = IndexiRotmap(ll, c) + Math.Abs(Index_Yi_Min)
                    If IndexgRotmap(ll, c) > Max_index_xi Then
                        Max_index_xi = IndexgRotmap(ll, c)
                    End If
                    If IndexiRotmap(ll, c) > Max_index_yi Then
                        Max_index_yi = IndexiRotmap(ll, c)
                    End If
                Next
            Next


            Dim maxavant = Math.Max(Math.Abs(Index_Xi_Max), Math.Abs(Index_Xi_Min))
            Dim maxavant2 = Math.Max(Math.Abs(Index_Yi_Max), Math.Abs(Index_Yi_Min))

            Dim MatrotkarTSL_rot(2, 2), MatrotkarData_rot(2, 2), Matrot_rot(2, 2) As Single

            angz = IntercRot_angle
            AxX = 0.0
            AxY = 0.0
            AxZ = 1.0
            ' Below about 1e-6 rad the rotation is treated as the identity, so at angle 0 the
            ' orientations are copied unchanged.
            If Math.Abs(angz) > (0.000001) Then

                angz = angz
                ' The matrix for a rotation about the z axis (0, 0, 1) by the current angle is
                ' built once per angle and applied to every pixel.
                MatrotkarTSL_rot = ROTW(AxX, AxY, AxZ, angz)

                For ll = 0 To Largeur - 1

                    For c = 0 To Hauteur - 1

                        Matrot_rot = EULER(fi1Rotmap(ll, c), FiRotmap(ll, c), fi2Rotmap(ll, c))

                        Dim i1, j1 As Integer

                        For i1 = 0 To 2

                            For j1 = 0 To 2

                                MatrotkarData_rot(i1, j1) = 0.0
                                Dim k As Integer

                                For k = 0 To 2

                                    ' This sum over k forms the product of the ROTW matrix with
                                    ' the transpose of the pixel's EULER matrix, so each
                                    ' orientation is turned along with the pixel grid before
                                    ' MatToEul converts it back to three angles.
                                    MatrotkarData_rot(i1, j1) = MatrotkarData_rot(i1, j1) + MatrotkarTSL_rot(i1, k) * Matrot_rot(j1, k)

                                Next k

                            Next j1

                        Next i1

                        Dim THEuler As TripletEuler

                        THEuler = MatToEul(MatrotkarData_rot)
                        fi1Rotmap(ll, c) = THEuler.fi1
                        FiRotmap(ll, c) = THEuler.fi
                        fi2Rotmap(ll, c) = THEuler.fi2

                    Next

                Next

            End If

            ' VB array bounds are inclusive, so each array has Max_index + 1 cells per axis and
            ' every shifted index fits. Cells never written stay 0, and the row scan later treats
            ' a phase of 0 as no data.
            Dim phasesnewavant(Max_index_xi, Max_index_yi) As Single
            Dim fi1newavant(Max_index_xi, Max_index_yi) As Single
            Dim FInewavant(Max_index_xi, Max_index_yi) As Single
            Dim fi2newavant(Max_index_xi, Max_index_yi) As Single
            Dim MADnewavant(Max_index_xi, Max_index_yi) As Single
            Dim BCnewavant(Max_index_xi, Max_index_yi) As Single
            Dim BSnewavant(Max_index_xi, Max_index_yi) As Single
            Dim remp_avant(Max_index_xi, Max_index_yi) As Boolean

            ' This forward scatter can send two source pixels to the same target because of
            ' rounding; the remp_avant flag keeps the first one in this scan order (rows c outer,
            ' ll inner). Other targets receive nothing and become holes.
            For c = 0 To Hauteur - 1

                For ll = 0 To Largeur - 1

                    If remp_avant(IndexgRotmap(ll, c), IndexiRotmap(ll, c)) = False Then

                        'Interpolation
                        phasesnewavant(IndexgRotmap(ll, c), IndexiRotmap(ll, c)) = PHASESRotmap(ll, c)
                        fi1newavant(IndexgRotmap(ll, c), IndexiRotmap(ll, c)) = fi1Rotmap(ll, c)
                        FInewavant(IndexgRotmap(ll, c), IndexiRotmap(ll, c)) = FiRotmap(ll, c)
                        fi2newavant(IndexgRotmap(ll, c), IndexiRotmap(ll, c)) = fi2Rotmap(ll, c)
                        MADnewavant(IndexgRotmap(ll, c), IndexiRotmap(ll, c)) = MADRotmap(ll, c)
                        BCnewavant(IndexgRotmap(ll, c), IndexiRotmap(ll, c)) = BCRotmap(ll, c)
                        BSnewavant(IndexgRotmap(ll, c), IndexiRotmap(ll, c)) = BSRotmap(ll, c)
                        remp_avant(IndexgRotmap(ll, c), IndexiRotmap(ll, c)) = True

                    End If

                Next

            Next

            ' First hole-filling pass: an empty interior cell whose eight neighbours are all
            ' filled takes the values of its right neighbour. The cell is flagged at once, so
            ' cells scanned later in the same pass count it as filled.
            For c = 1 To Max_index_yi - 2

                For ll = 1 To Max_index_xi - 2

                    If remp_avant(ll, c) = False Then

                        If remp_avant(ll + 1, c) = True And remp_avant(ll - 1, c) = True And remp_avant(ll, c + 1) = True And remp_avant(ll, c - 1) = True And remp_avant(ll - 1, c - 1) = True And remp_avant(ll + 1, c + 1) = True And remp_avant(ll - 1, c + 1) = True And remp_avant(ll + 1, c - 1) = True Then

                            phasesnewavant(ll, c) = phasesnewavant(ll + 1, c)
                            fi1newavant(ll, c) = fi1newavant(ll + 1, c)
                            FInewavant(ll, c) = FInewavant(ll + 1, c)
                            fi2newavant(ll, c) = fi2newavant(ll + 1, c)
                            MADnewavant(ll, c) = MADnewavant(ll + 1, c)
                            BCnewavant(ll, c) = BCnewavant(ll + 1, c)
                            BSnewavant(ll, c) = BSnewavant(ll + 1, c)
                            remp_avant(ll, c) = True

                        End If

                    End If

                Next

            Next

            ' Second pass for holes that remain: the centre is empty here, so a count of 7 or more
            ' means at least seven of the eight neighbours are filled. Those cells again copy from
            ' ll + 1, and the border rows and columns (0 and the last two) are never filled by
            ' either pass.
            For c = 1 To Max_index_yi - 2

                For ll = 1 To Max_index_xi - 2

                    If remp_avant(ll, c) = False Then
                        Dim compteur_avant As Integer = 0
                        For c1 = ll - 1 To ll + 1
                            For c2 = c - 1 To c + 1
                                If remp_avant(c1, c2) = True Then
                                    compteur_avant = compteur_avant + 1
                                End If
                            Next
                        Next

                        If compteur_avant >= 7 Then
                            phasesnewavant(ll, c) = phasesnewavant(ll + 1, c)
                            fi1newavant(ll, c) = fi1newavant(ll + 1, c)
                            FInewavant(ll, c) = FInewavant(ll + 1, c)
                            fi2newavant(ll, c) = fi2newavant(ll + 1, c)
                            MADnewavant(ll, c) = MADnewavant(ll + 1, c)
                            BCnewavant(ll, c) = BCnewavant(ll + 1, c)
                            BSnewavant(ll, c) = BSnewavant(ll + 1, c)
                            remp_avant(ll, c) = True

                        End If

                    End If

                Next



            Next


            Dim NB_PIXEX As Integer
            Dim NB_PIXEY As Integer

            ' NB_PIXEX equals Max_index_xi because the factor is 1, so the _2 arrays drop the last
            ' column and row of the *avant arrays, which hold index Max.
            NB_PIXEX = Max_index_xi \ Coeff_accrois

            NB_PIXEY = Max_index_yi \ Coeff_accrois

            ReDim phi1new_2((NB_PIXEX) - 1, (NB_PIXEY) - 1)
            ReDim phi0new_2((NB_PIXEX) - 1, (NB_PIXEY) - 1)
            ReDim phi2new_2((NB_PIXEX) - 1, (NB_PIXEY) - 1)
            ReDim phasnew_2((NB_PIXEX) - 1, (NB_PIXEY) - 1)
            ReDim BC__new_2((NB_PIXEX) - 1, (NB_PIXEY) - 1)
            ReDim BS__new_2((NB_PIXEX) - 1, (NB_PIXEY) - 1)
            ReDim MAD_new_2((NB_PIXEX) - 1, (NB_PIXEY) - 1)


            ' jj = c and per = ll because the factor is 1, so this is a direct copy into the
            ' fields, with the first index as x and the second as y.
            For c = 0 To (NB_PIXEX - 1)
                Dim jj As Integer = Int(c * Coeff_accrois)
                For ll = 0 To (NB_PIXEY - 1)
                    Dim per As Integer = Int(ll * Coeff_accrois)
                    phi1new_2(c, ll) = fi1newavant(jj, per)
                    phi0new_2(c, ll) = FInewavant(jj, per)
                    phi2new_2(c, ll) = fi2newavant(jj, per)
                    phasnew_2(c, ll) = phasesnewavant(jj, per)
                    BC__new_2(c, ll) = BCnewavant(jj, per)
                    BS__new_2(c, ll) = BSnewavant(jj, per)
                    MAD_new_2(c, ll) = MADnewavant(jj, per)

                Next
            Next

            ' Nine parallel arrays hold the nine entries of each symmetry matrix, one matrix per
            ' index, with room for 49 matrices.
            Dim Matscolodata1_(48), Matscolodata2_(48), Matscolodata3_(48), Matscolodata4_(48), Matscolodata5_(48), Matscolodata6_(48), Matscolodata7_(48), Matscolodata8_(48), Matscolodata9_(48) As Double
            Dim nbsymmetrie As Integer
            ' With a single phase the symmetry set is loaded once per angle; with several phases
            ' it is reloaded for each pixel pair in the row loop below.
            If lo_EBSD.Nbphase = 1 Then

                nbsymmetrie = lo_EBSD.LesMatSyms(0).Rows.Count

                For i = 0 To nbsymmetrie - 1

                    Matscolodata1_(i) = lo_EBSD.LesMatSyms(0).Rows(i).Item(0)
                    Matscolodata2_(i) = lo_EBSD.LesMatSyms(0).Rows(i).Item(1)
                    Matscolodata3_(i) = lo_EBSD.LesMatSyms(0).Rows(i).Item(2)
                    Matscolodata4_(i) = lo_EBSD.LesMatSyms(0).Rows(i).Item(3)
                    Matscolodata5_(i) = lo_EBSD.LesMatSyms(0).Rows(i).Item(4)
                    Matscolodata6_(i) = lo_EBSD.LesMatSyms(0).Rows(i).Item(5)
                    Matscolodata7_(i) = lo_EBSD.LesMatSyms(0).Rows(i).Item(6)
                    Matscolodata8_(i) = lo_EBSD.LesMatSyms(0).Rows(i).Item(7)
                    Matscolodata9_(i) = lo_EBSD.LesMatSyms(0).Rows(i).Item(8)

                Next
            End If

            Dim moyintercept_b_cu(NB_PIXEY - 1) As Single
            Dim moyintercept_b_chro(NB_PIXEY - 1) As Single
            Dim moyintercept_b_cu1(NB_PIXEY - 1) As Single
            Dim moyintercept_b_chro1(NB_PIXEY - 1) As Single
            Dim moyintercept_b_cu10(NB_PIXEY - 1) As Single

            ' Each mi is one horizontal row of the rotated map, that is, one test line at the
            ' current angle.
            For mi = 0 To NB_PIXEY - 1

                Dim compteur_CUTCP1 As Single

                compteur_CUTCP1 = 0
                Dim mm As Integer

                ' The upper bound NB_PIXEX - 2 lets mm + 1 stay inside the row, so every adjacent
                ' pair (mm, mm + 1) is tested once.
                For mm = 0 To ((NB_PIXEX) - 1) - 1

                    Dim symm1(8), symm2(8) As Single

                    ' A pair counts as a line step only when both pixels have non-zero BC and
                    ' phase, which excludes the zero-filled padding around the rotated map and
                    ' unfilled holes. compteur_CUTCP1 is the number of valid steps in the row.
                    If Not (BC__new_2(mm, mi) = 0.0 Or BC__new_2(mm + 1, mi) = 0.0 Or phasnew_2(mm, mi) = 0 Or phasnew_2(mm + 1, mi) = 0) Then

                        compteur_CUTCP1 = compteur_CUTCP1 + 1

                        symm1 = EULER1D(phi1new_2(mm, mi), phi0new_2(mm, mi), phi2new_2(mm, mi))
                        symm2 = EULER1D(phi1new_2(mm + 1, mi), phi0new_2(mm + 1, mi), phi2new_2(mm + 1, mi))
                        ' The symmetry set comes from the right pixel's phase; phases are numbered
                        ' from 1, hence the - 1 index into LesMatSyms.
                        If lo_EBSD.Nbphase > 1 Then
                            nbsymmetrie = lo_EBSD.LesMatSyms(phasnew_2(mm + 1, mi) - 1).Rows.Count


                            For o = 0 To nbsymmetrie - 1
                                '1eres colonnes des symtries
                                Matscolodata1_(o) = lo_EBSD.LesMatSyms(phasnew_2(mm + 1, mi) - 1).Rows(o).Item(0)
                                Matscolodata2_(o) = lo_EBSD.LesMatSyms(phasnew_2(mm + 1, mi) - 1).Rows(o).Item(1)
                                Matscolodata3_(o) = lo_EBSD.LesMatSyms(phasnew_2(mm + 1, mi) - 1).Rows(o).Item(2)
                                Matscolodata4_(o) = lo_EBSD.LesMatSyms(phasnew_2(mm + 1, mi) - 1).Rows(o).Item(3)
                                Matscolodata5_(o) = lo_EBSD.LesMatSyms(phasnew_2(mm + 1, mi) - 1).Rows(o).Item(4)
                                Matscolodata6_(o) = lo_EBSD.LesMatSyms(phasnew_2(mm + 1, mi) - 1).Rows(o).Item(5)
                                Matscolodata7_(o) = lo_EBSD.LesMatSyms(phasnew_2(mm + 1, mi) - 1).Rows(o).Item(6)
                                Matscolodata8_(o) = lo_EBSD.LesMatSyms(phasnew_2(mm + 1, mi) - 1).Rows(o).Item(7)
                                Matscolodata9_(o) = lo_EBSD.LesMatSyms(phasnew_2(mm + 1, mi) - 1).Rows(o).Item(8)
                            Next

                        End If

                        ' A change of phase is counted as a boundary at every tolerance, without
                        ' computing a misorientation.
                        If phasnew_2(mm, mi) <> phasnew_2(mm + 1, mi) Then
                            moyintercept_b_cu(mi) = moyintercept_b_cu(mi) + 1
                            moyintercept_b_chro(mi) = moyintercept_b_chro(mi) + 1
                            moyintercept_b_cu1(mi) = moyintercept_b_cu1(mi) + 1
                            moyintercept_b_chro1(mi) = moyintercept_b_chro1(mi) + 1
                            moyintercept_b_cu10(mi) = moyintercept_b_cu10(mi) + 1
                        Else
                            Dim qui As Boolean = False
                            ' The .deso field of the result is in radians and is converted to
                            ' degrees so it can be compared with the tolerance thresholds.
                            Dim pointdecoherb As Double = DesoFromMatandAXes2(symm1, symm2, Matscolodata1_, Matscolodata2_, Matscolodata3_, Matscolodata4_, Matscolodata5_, Matscolodata6_, Matscolodata7_, Matscolodata8_, Matscolodata9_, nbsymmetrie, qui).deso * 180 / Math.PI

                            ' The comparisons are strict and cumulative. Example: 7° counts for
                            ' 1°, 3° and 5° but not for 10° or 15°, and exactly 1° counts for none
                            ' of them.
                            If pointdecoherb > 1.0 Then moyintercept_b_cu(mi) = moyintercept_b_cu(mi) + 1.0
                            If pointdecoherb > 3.0 Then moyintercept_b_chro(mi) = moyintercept_b_chro(mi) + 1.0
                            If pointdecoherb > 5.0 Then moyintercept_b_cu1(mi) = moyintercept_b_cu1(mi) + 1.0
                            If pointdecoherb > 10.0 Then moyintercept_b_chro1(mi) = moyintercept_b_chro1(mi) + 1.0
                            If pointdecoherb > 15.0 Then moyintercept_b_cu10(mi) = moyintercept_b_cu10(mi) + 1.0

                        End If
                    End If
                Next

                ' Row intercept = valid steps / boundaries × stepX. Example: 200 steps, 4
                ' boundaries and stepX = 0.5 give 25. A row with no boundary gets the 999999
                ' marker, which the averaging below skips.
                If moyintercept_b_cu(mi) > 0 Then
                    moyintercept_b_cu(mi) = compteur_CUTCP1 / moyintercept_b_cu(mi) * lo_EBSD.stepX
                Else
                    moyintercept_b_cu(mi) = 999999.0
                End If

                If moyintercept_b_chro(mi) > 0 Then
                    moyintercept_b_chro(mi) = compteur_CUTCP1 / moyintercept_b_chro(mi) * lo_EBSD.stepX
                Else
                    moyintercept_b_chro(mi) = 999999.0
                End If
                If moyintercept_b_cu1(mi) > 0 Then
                    moyintercept_b_cu1(mi) = compteur_CUTCP1 / moyintercept_b_cu1(mi) * lo_EBSD.stepX
                Else
                    moyintercept_b_cu1(mi) = 999999.0
                End If
                If moyintercept_b_chro1(mi) > 0 Then
                    moyintercept_b_chro1(mi) = compteur_CUTCP1 / moyintercept_b_chro1(mi) * lo_EBSD.stepX
                Else
                    moyintercept_b_chro1(mi) = 999999.0
                End If
                If moyintercept_b_cu10(mi) > 0 Then
                    moyintercept_b_cu10(mi) = compteur_CUTCP1 / moyintercept_b_cu10(mi) * lo_EBSD.stepX
                Else
                    moyintercept_b_cu10(mi) = 999999.0
                End If

            Next

            Dim mox1, mox2, mox3, mox4, mox5 As Single
            Dim nb1, nb2, nb3, nb4, nb5 As Integer
            mox1 = 0.0
            mox2 = 0.0
            mox3 = 0.0
            mox4 = 0.0
            mox5 = 0.0
            For mi = 0 To NB_PIXEY - 1
                If moyintercept_b_cu(mi) < 999990.0 Then
                    mox1 = mox1 + moyintercept_b_cu(mi)
                    nb1 = nb1 + 1
                End If
                If moyintercept_b_chro(mi) < 999990.0 Then
                    mox2 = mox2 + moyintercept_b_chro(mi)
                    nb2 = nb2 + 1
                End If
                If moyintercept_b_cu1(mi) < 999990.0 Then
                    mox3 = mox3 + moyintercept_b_cu1(mi)
                    nb3 = nb3 + 1
                End If
                If moyintercept_b_chro1(mi) < 999990.0 Then
                    mox4 = mox4 + moyintercept_b_chro1(mi)
                    nb4 = nb4 + 1
                End If
                If moyintercept_b_cu10(mi) < 999990.0 Then
                    mox5 = mox5 + moyintercept_b_cu10(mi)
                    nb5 = nb5 + 1
                End If
            Next

            ' Lines that kept the 999999 marker add nothing to the sum and do not count in the
            ' divisor. So the average runs over the rows with at least one boundary.
            moyintercept_L1(ang) = If(nb1 > 0, mox1 / nb1, 0.0F)
            moyintercept_L2(ang) = If(nb2 > 0, mox2 / nb2, 0.0F)
            moyintercept_L3(ang) = If(nb3 > 0, mox3 / nb3, 0.0F)
            moyintercept_L4(ang) = If(nb4 > 0, mox4 / nb4, 0.0F)
            final_intercept15(ang) = If(nb5 > 0, mox5 / nb5, 0.0F)
        Next

        fin_PGB()

        ' The file is written to DirName_TORVATRO and is recreated on every run.
        Dim writer As New StreamWriter(DirName_TORVATRO + "\TORVATRO_OUT_SHAPE_INTERCEPTS.txt")

        writer.WriteLine("Angle(°) = Angle of the line intercepts 0° -> horizontal 90°-> vertical")
        writer.WriteLine("Intercepts x° = size in µm obtain for a boundary tolerance angle of x°")
        writer.WriteLine("Angle(°)  Intercepts_1°  Intercepts_3°  Intercepts_5°  Intercepts_10°  Intercepts_15°")
        For i = 0 To Nbangle - 1
            ' One line per angle, with six values separated by two spaces in the column order of
            ' the header above; an angle whose rows all lacked boundaries shows 0.
            writer.WriteLine(ang_W(i).ToString + "  " + moyintercept_L1(i).ToString + "  " + moyintercept_L2(i).ToString + "  " + moyintercept_L3(i).ToString + "  " + moyintercept_L4(i).ToString + "  " + final_intercept15(i).ToString)
        Next
        writer.Close()

        Dim MSGBOX As New DialogResult

        ' This MessageBox is built with a constructor and shown with ShowDialog, so it is the
        ' project's own dialog class and not the static WinForms one.
        MSGBOX = New MessageBox("The results file TORVATRO_OUT_SHAPE_INTERCEPTS.txt has been saved in your working directory.", False, False, "succes").ShowDialog

        ' The file is already written at this point, and any exception raised while the chart is
        ' set up is caught and ignored.
        Try

            ' Averages of 0 mean no row at that angle crossed a 15° boundary, so a maximum of 0
            ' means there is nothing to plot.
            If final_intercept15.Max > 0 Then
                ' Clear All Lines
                Panel_EBSD_Intercepts.Height = 143
                Chart_interecpt.Series.Clear()

                Chart_interecpt.Series.Add(0)
                ' Use Databind() sub routine to increase control performance
                Chart_interecpt.Series(0).Points().DataBindXY(ang_W, final_intercept15)

                Chart_interecpt.Visible = True
                Dim cp_pourbreak As Single

                ' The Y range pads the data by 5% on each side, rounded to 2 decimals. Example: a
                ' minimum of 20 and a maximum of 30 give an axis from 19 to 31.5.
                Chart_interecpt.ChartAreas(0).AxisY.Minimum = Math.Round(Minifromarray1D(final_intercept15) * 0.95, 2)
                Chart_interecpt.ChartAreas(0).AxisY.Maximum = Math.Round(Maxifromarray1D(final_intercept15) * 1.05, 2)

                Chart_interecpt.ChartAreas(0).AxisX.Minimum = 0.0
                Chart_interecpt.ChartAreas(0).AxisX.Maximum = 180.0
                Chart_interecpt.ChartAreas(0).AxisX.Interval = Math.Round(45, 0)

                'echo axisy
                cp_pourbreak = Math.Round(Math.Abs(Minifromarray1D(final_intercept15) * 0.9 - Maxifromarray1D(final_intercept15) * 1.1), 2)
                Chart_interecpt.ChartAreas(0).AxisY.Interval = Math.Round(cp_pourbreak / 5, 2)
            Else
                Dim MSGBOX_2 As New DialogResult
                MSGBOX_2 = New MessageBox("There is no boundary in you map.", False, False, "info").ShowDialog
            End If

        Catch ex As Exception
        End Try

    End Sub
    Private Sub Label_EBSD_Grains_Detection_Click(sender As Object, e As EventArgs) Handles Label_EBSD_Grains_Detection.Click

        ' Once GrSize is set, the panel is toggled with the fixed height 351 instead of the plain
        ' collapse.
        If GrSize IsNot Nothing Then
            repli_Petit_Panel_spec(Panel_EBSD_Grains_Detection, Panel_EBSD_Grains_Detection_taille, 351)
        Else
            repli_Petit_Panel(Panel_EBSD_Grains_Detection, Panel_EBSD_Grains_Detection_taille)
        End If

    End Sub
    Private Sub Label_EBSD_Intercepts_Click(sender As Object, e As EventArgs) Handles Label_EBSD_Intercepts.Click

        ' final_intercept15 is set only after intercept_shape has run, and from then on the panel
        ' uses height 143 to leave room for the chart.
        If final_intercept15 IsNot Nothing Then
            repli_Petit_Panel_spec(Panel_EBSD_Intercepts, Panel_EBSD_Intercepts_taille, 143)
        Else
            repli_Petit_Panel(Panel_EBSD_Intercepts, Panel_EBSD_Intercepts_taille)
        End If

    End Sub
    Private Sub Label_EBSD_shapefactor_Click(sender As Object, e As EventArgs) Handles Label_EBSD_shapefactor.Click

        repli_Petit_Panel(Panel_EBSD_shapefactor, Panel_EBSD_shapefactor_taille)

    End Sub
    Private Sub Label_EBSD_grains_plot_options_Click(sender As Object, e As EventArgs) Handles Label_EBSD_grains_plot_options.Click

        repli_Petit_Panel(Panel_EBSD_grains_plot_options, Panel_EBSD_grains_plot_options_taille)

    End Sub
    Private Sub btn_save_Click(sender As Object, e As EventArgs) Handles btn_save.Click

        ' The two user name parts are joined with a single space and stored on the dataset before
        ' it is saved.
        lo_EBSD.UserName = NomUTILISATEUR + " " + NomUTILISATEUR2
        Save_un_dataset_h5(lo_EBSD, True)

    End Sub
    Private Sub btn_resize_Click(sender As Object, e As EventArgs)


    End Sub
    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs) Handles PictureBox1.Paint

    End Sub
End Class
