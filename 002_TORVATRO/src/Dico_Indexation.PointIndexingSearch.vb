' Finds the crystal orientation of one diffraction pattern by brute force and draws simulated
' Kikuchi lines over the pattern view. index_un_point_avec_show_results thresholds the current
' pattern and scores it against every Euler-angle cell of the precomputed dictionary le_dico for
' each phase. It then writes the best angles into NUD_phi1, NUD_phi0 and NUD_phi2 and sets
' phases_found. vazy_correlation reads those same NUD controls back and fills a flat score array
' over a fixed angle grid. Tra_kikuchi_ben rotates reflector-plane normals by the global Euler
' angles and the frame matrices, projects each plane as a line around the pattern centre, and
' swaps the result into PB_pattern_sim.
Partial Public Class Dico_Indexation
    Inherits System.Windows.Forms.Form

    Sub index_un_point_avec_show_results()

        Dim le_chrono As New Stopwatch
        le_chrono.Start()


        Dim Lexcp As Single = tini
        Dim Leyep As Single = rini
        Dim laD As Single = dd

        Dim thx As Single = PCX
        Dim thy As Single = PCY



        Dim aspectratio As Single
        aspectratio = ModulepublicDeclarations.lo_EBSD.Pattern_Width / ModulepublicDeclarations.lo_EBSD.Pattern_Height
        Dim ratio_affichage As Single = PB_pattern_sim.Width / ModulepublicDeclarations.lo_EBSD.Pattern_Width

        Dim beta As Single = 1 - PCY
        Dim d2 As Single = laD * aspectratio
        thx = thx
        Dim beta2 As Single = beta / aspectratio

        Dim centery As Single = ModulepublicDeclarations.lo_EBSD.Pattern_Height


        Dim xpc As Single = thx * ModulepublicDeclarations.lo_EBSD.Pattern_Width
        ' Pattern-centre pixel from fractional PCX and flipped PCY. For example, a 640x480 pattern
        ' gives an aspect of 1.333, and PCX 0.5 gives xpc = 320. PCY 0.3 gives beta 0.7 and beta2
        ' 0.525, so ypc = 252.
        Dim ypc As Single = beta2 * ModulepublicDeclarations.lo_EBSD.Pattern_Height

        Dim phi01 As Single
        Dim phi0 As Single
        Dim phi02 As Single



        phi01 = phi1
        phi0 = phi
        phi02 = phi2


        Dim lemat(,) As Single


        'recherche du max

        Dim pattern_mask() As Single = Pattern___Sng1D_from_BinaryFile(lepixcourant)
        For ii = 0 To pattern_mask.Length - 1
            ' Pixels below 196 are zeroed, so only bright pixels add to a window sum later.
            If pattern_mask(ii) < 196 Then pattern_mask(ii) = 0
        Next
        Dim angle1min As Single = 0
        Dim angle1max As Single = 360
        ' All three Euler angles share this one step. It must match the step used to build
        ' le_dico, because the loop counters below index the dictionary cells directly.
        Dim anglestep1 As Single = nud_step_phi.Value

        Dim angle2min As Single = 0
        Dim angle2max As Single = 90
        Dim anglestep2 As Single = nud_step_phi.Value

        Dim angle3min As Single = 0
        Dim angle3max As Single = 90
        Dim anglestep3 As Single = nud_step_phi.Value

        Dim points_sur_sphere(2, 2) As Single

        Dim idangle1min As Integer = -1
        Dim idangle2min As Integer = -1
        Dim idangle3min As Integer = -1

        Dim max As Double = 0

        Dim phi1max As Single = 0
        Dim phi2max As Single = 0
        Dim phi3max As Single = 0


        Dim ratio_x As Single = PB_pattern_sim.Width / ModulepublicDeclarations.lo_EBSD.Pattern_Width
        Dim image_out = New Bitmap(PB_pattern_sim.Width, PB_pattern_sim.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)

        Dim maskimg As Graphics = Graphics.FromImage(image_out)


        Dim pen_blanc As Pen


        Dim selthickness As Single = 2


        pen_blanc = New Pen(Color.FromArgb(255, 255, 255, 255), selthickness)


        colorbar_bouton = Get_Colorbars_Structure(300, 100, "TORVATRO_COLORS_3", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")

        With colorbar_bouton

            Dim les_couleurs_quadri() As Color = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs 'setcolorbaR
            Dim lesIntervals() As Single = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals

        End With


        Dim color_pointer As Color

        Dim pen_couleur As Pen

        Dim selectionthickness As Single = 2


        pen_blanc.Dispose()
        pen_blanc = New Pen(Color.FromArgb(255, 255, 255, 255), selectionthickness)
        maskimg.DrawLine(pen_blanc, xpc * ratio_affichage - 20, ypc * ratio_affichage, xpc * ratio_affichage + 20, ypc * ratio_affichage)    'croix pour marquer le pic
        maskimg.DrawLine(pen_blanc, xpc * ratio_affichage, ypc * ratio_affichage - 20, xpc * ratio_affichage, ypc * ratio_affichage + 20)    'croix pour marquer le pic
        pen_blanc.Dispose()
        maskimg.Dispose()
        image_out.Dispose()


        le_chrono = New Stopwatch
        le_chrono.Start()

        'recherche du max


        debut_PGB("tourne le dictionnary", 0, 0)

        Dim lamat(,,) As Double
        ' A zero step makes each bound infinite, so the conversion here throws before any loop
        ' runs.
        ReDim lamat((angle1max - angle1min) / anglestep1, (angle2max - angle2min) / anglestep2, (angle3max - angle3min) / anglestep3)

        Dim w As Integer
        Dim maxw As Integer
        Dim demix As Integer
        maxw = w / 2

        Dim maxlocal1 As Integer = ModulepublicDeclarations.lo_EBSD.Pattern_Width



        idangle1min = -1
        idangle2min = -1
        idangle3min = -1


        Dim chai() As Single

        Dim chaj() As Single

        ' One slot for each grid cell. With a step of 10 that is (36+1)*(9+1)*(9+1) = 3700
        ' entries, indexed 0 to 3699.
        ReDim chai(((angle1max - angle1min) / anglestep1 + 1) * ((angle2max - angle2min) / anglestep2 + 1) * ((angle3max - angle3min) / anglestep3 + 1) - 1)
        ReDim chaj(((angle1max - angle1min) / anglestep1 + 1) * ((angle2max - angle2min) / anglestep2 + 1) * ((angle3max - angle3min) / anglestep3 + 1) - 1)


        Dim id As Integer
        Dim idmx As Integer = 0
        id = 0

        max = 0

        ' The Single loop variables give the angle values, while the idangle counters give the
        ' matching integer dictionary indices. Both counters are reset at the start of each outer
        ' pass.
        For angle1 As Single = angle1min To angle1max Step anglestep1 'Axis Z
            idangle1min = idangle1min + 1
            idangle2min = -1
            idangle3min = -1

            ' Progress is reported once per phi1 slice, from 0 up to the slice count.
            active_PGB(idangle1min, (angle1max - angle1min) / anglestep1, 0, 0)

            For angle2 As Single = angle2min To angle2max Step anglestep2
                idangle2min = idangle2min + 1
                idangle3min = -1
                For angle3 As Single = angle3min To angle3max Step anglestep3
                    idangle3min = idangle3min + 1

                    ' id runs through the grid in row-major order, with angle3 innermost. With
                    ' step 10, the angles (20,30,40) give indices (2,3,4) and id-1 = 2*100 + 3*10
                    ' + 4 = 234.
                    id = id + 1

                    For k = 0 To nbphase - 1

                        ' An empty entry list gives -1, so the pixel loop is skipped and the cell
                        ' scores 0.
                        Dim nbpix As Integer = le_dico(k)(idangle1min, idangle2min, idangle3min).Count - 1


                        Dim somme As Integer = 0
                        For p = 0 To nbpix
                            ' Each dictionary entry carries its own half-width W. The window
                            ' covers columns X-W to X+W-1 and rows Y-W to Y+W-1. For example, W=2
                            ' at (100,50) sums the 4x4 block from columns 98-101 and rows 48-51.
                            maxw = le_dico(k)(idangle1min, idangle2min, idangle3min)(p).W
                            For iii = 0 To (2 * maxw) - 1
                                Dim dx As Integer = le_dico(k)(idangle1min, idangle2min, idangle3min)(p).X - maxw + iii
                                For jjj = 0 To (2 * maxw) - 1
                                    ' Row-major offset into the flat pattern, using Pattern_Width
                                    ' as the stride. Each window has to fall inside the pattern
                                    ' buffer, because indice is not clamped.
                                    Dim indice As Integer = (le_dico(k)(idangle1min, idangle2min, idangle3min)(p).Y - maxw + jjj) * maxlocal1 + dx
                                    somme = somme + pattern_mask(indice)
                                Next
                            Next
                        Next

                        ' chai and chaj are filled inside the phase loop, so each slot ends up
                        ' with the value written for the last phase.
                        chai(id - 1) = CInt(somme)
                        chaj(id - 1) = id - 1
                        ' The comparison is strict, so on a tie the first cell reached wins. If
                        ' every score is 0, the angles stay 0, idmx stays 0 and phases_found is
                        ' left unchanged.
                        If somme > max Then
                            max = somme

                            phi1max = angle1
                            phi2max = angle2
                            phi3max = angle3
                            ' phases_found is 1-based, while k is the 0-based phase index into
                            ' le_dico.
                            phases_found = k + 1
                            ' idmx stores the 1-based id, so the winning point sits at chart X
                            ' value idmx-1.
                            idmx = id
                        End If
                    Next
                Next
            Next
        Next

        fin_PGB()

        le_chrono.Stop()

        lbl_time_un_point.Text = le_chrono.Elapsed().TotalSeconds & " secondes - " & Math.Round(500 / le_chrono.Elapsed().TotalSeconds, 2).ToString

        lbl_phi1.Text = phi1max.ToString
        lbl_phi0.Text = phi2max.ToString
        lbl_phi2.Text = phi3max.ToString
        lbl_idmx.Text = idmx.ToString

        ' NumericUpDown.Value is Decimal, and assigning an angle outside the control's
        ' Minimum/Maximum throws. These values are what vazy_correlation reads next.
        NUD_phi1.Value = phi1max
        NUD_phi0.Value = phi2max
        NUD_phi2.Value = phi3max

        Chart1.Series.Clear()

        Chart1.Series.Add(0)
        ' X is the flat cell index and Y is the window score, so each orientation appears as one
        ' point.
        Chart1.Series(0).Points.DataBindXY(chaj, chai)

        Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "0.00"
        Chart1.Series(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Chart1.Series(0).MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Star4
        Chart1.Series(0).MarkerSize = 8
        Chart1.Series(0).IsValueShownAsLabel = True
        Chart1.Series(0).LabelFormat = "0.00"
        Chart1.Series(0).LabelForeColor = Color.OrangeRed
        Chart1.Series(0).Color = Color.OrangeRed
        Chart1.Series(0).MarkerColor = Color.OrangeRed

    End Sub

    Sub projection_plans()
    End Sub

    Sub vazy_correlation()

        Dim phi1_rad As Single = NUD_phi1.Value * Math.PI / 180
        Dim phi0_rad As Single = NUD_phi0.Value * Math.PI / 180
        Dim phi2_rad As Single = NUD_phi2.Value * Math.PI / 180

        ' Angle counts per axis in one-degree steps. Together they give 360*90*30 = 972000
        ' flattened orientations.
        Dim nb_angle1 As Single = 360
        Dim nb_angle2 As Single = 90
        Dim nb_angle3 As Single = 30

        Dim nb_orientations As Integer = nb_angle1 * nb_angle2 * nb_angle3
        Dim compteur As Integer = 0

        Dim nb_plans As Integer = 10
        Dim plan_h(nb_plans - 1) As Single
        Dim plan_k(nb_plans - 1) As Single
        Dim plan_l(nb_plans - 1) As Single
        Dim plan_fs(nb_plans - 1) As Single

        Dim nb_pixels As Integer = 1

        debut_PGB("Dico Generation", 0, 0)

        Dim correlation(nb_orientations - 1) As Single

        ' nbplan_sel is shared form state, and this sets it to 10 before the loops read it as the
        ' plane count.
        nbplan_sel = 10

        For ipix = 0 To nb_pixels - 1
            compteur = 0
            ' The score array is cleared for each pixel, and compteur restarts so that slot
            ' compteur-1 matches the same orientation on every pass.
            ReDim correlation(nb_orientations - 1)

            active_PGB(ipix, nb_pixels - 1, 0, 0)

            For angle1 As Single = 0 To nb_angle1 - 1
                For angle2 As Single = 0 To nb_angle2 - 1
                    For angle3 As Single = 0 To nb_angle3 - 1
                        compteur = compteur + 1

                        Dim angle1_rad As Single = angle1 * Math.PI / 180
                        Dim angle2_rad As Single = angle2 * Math.PI / 180
                        Dim angle3_rad As Single = angle3 * Math.PI / 180

                        For iplan = 0 To nbplan_sel - 1
                            ' Every plane adds 2, so each orientation ends at 10*2 = 20.
                            correlation(compteur - 1) = correlation(compteur - 1) + 2
                        Next
                    Next
                Next
            Next
        Next

        fin_PGB()

    End Sub

    Sub Tra_kikuchi_ben()

        ' Called before any of the geometry globals below are read.
        read_donnees()


        Dim xlenilo_out1(5000) As Single
        ' Detector distance and pattern centre are converted to pixels, with Y measured from the
        ' top. For example, width 640 and height 480 with PCX 0.5 and PCY 0.3 give thx = 320 and
        ' thy = 0.7*480 = 336.
        Dim laD As Single = dd * ModulepublicDeclarations.lo_EBSD.Pattern_Width
        Dim thx As Single = PCX * ModulepublicDeclarations.lo_EBSD.Pattern_Width
        Dim thy As Single = (1 - PCY) * ModulepublicDeclarations.lo_EBSD.Pattern_Height
        Dim Lexcp As Single = tini
        Dim Leyep As Single = rini
        ' The fixed arrays hold 5001 entries, so tous_nbplan_to_plot can be at most 5001.
        Dim normal(5000) As vecteur
        Dim droite(5000) As vecteur
        Dim phi01 As Single = phi1
        Dim phi0 As Single = phi
        Dim phi02 As Single = phi2

        Dim ratio_affichage As Single = PB_pattern_sim.Width / ModulepublicDeclarations.lo_EBSD.Pattern_Width
        Dim maskimg As Graphics
        Dim image_out = New Bitmap(PB_pattern_sim.Width, PB_pattern_sim.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        maskimg = Graphics.FromImage(image_out)


        Dim pen_couleur As Pen

        Dim selectionthickness As Single = 2


        pen_couleur = New Pen(Color.FromArgb(255, 255, 255, 255), selectionthickness)

        colorbar_bouton = Get_Colorbars_Structure(300, 100, "TORVATRO_COLORS_3", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")


        Dim pen_polydji_epaisseur As Single

        Dim pic_selected As Single

        Dim couleur_carte As Color


        Dim color_pointer As Color

        Dim les_couleurs_quadri() As Color = Get_Colorbars_Structure(300, 100, colorbar_bouton.name, colorbar_bouton.Reverse, colorbar_bouton.custom_color1, colorbar_bouton.custom_color2, colorbar_bouton.mono_color, colorbar_bouton.progression_type).couleurs 'setcolorbaR
        Dim lesIntervals() As Single = Get_Colorbars_Structure(300, 100, colorbar_bouton.name, colorbar_bouton.Reverse, colorbar_bouton.custom_color1, colorbar_bouton.custom_color2, colorbar_bouton.mono_color, colorbar_bouton.progression_type).intervals

        Dim pen_blanc As Pen = New Pen(Color.FromArgb(255, 255, 255, 255), selectionthickness)
        maskimg.DrawLine(pen_blanc, thx * ratio_affichage - 20, thy * ratio_affichage, thx * ratio_affichage + 20, thy * ratio_affichage)    'croix pour marquer le pic
        maskimg.DrawLine(pen_blanc, thx * ratio_affichage, thy * ratio_affichage - 20, thx * ratio_affichage, thy * ratio_affichage + 20)    'croix pour marquer le pic

        For i = 0 To tous_nbplan_to_plot - 1
            normal(i) = calculnormal(tous_plan_h(i), tous_plan_k(i), tous_plan_l(i), les_phases(0), 1)  'avec une génération des plans de reflection des plans et le calcul des vecteur normaux

            Dim matpasflo(2, 2) As Single

            ' tini is added to the second Euler angle before the orientation matrix is built.
            matpasflo = EULER(phi01, phi0 + tini, phi02)

            Dim quasi_null_matrix() As Single = {0, 0, 0, 0, 0, 0, 0, 0, 0}
            Dim mat As Single() = (EULER1D(quasi_null_matrix(0), quasi_null_matrix(1), quasi_null_matrix(2)))
            ' Entries with magnitude below 1e-6 are cleaned before the matrix is reshaped to 3x3.
            Dim mat2 As Single() = clean_mat_rot(mat, 0.000001)
            Dim mat2D(,) As Single = mat1D_to_mat2D(mat2)


            Dim matpasflo2 = matmul(matpasflo, mat2D, 2)

            ' Conjugation: matpasflo becomes mat2D^T * M * mat2D, which re-expresses M in the
            ' frame of mat2D.
            matpasflo = matmul(mattrans(mat2D, 2), matpasflo2, 2)

            'comme matpasflo est en mode graine et que cela ne respecte pas l'IPF et la projection stereographique, il faut faire un passage en mode COS consersion /système non-passif en /passif

            Dim mat_frame As Single() = (mat_rot_frame)
            Dim mat_frame2D(,) As Single = mat1D_to_mat2D(mat_frame)

            Dim matpasflo3 = matmul(matpasflo, mat_frame2D, 2)

            ' The same conjugation is applied with the sample frame matrix: F^T * M * F.
            matpasflo = matmul(mattrans(mat_frame2D, 2), matpasflo3, 2)

            normal(i) = MULTMATVEC_TO_VEC(matpasflo, normal(i))

            Dim vecteur_direction As vecteur
            vecteur_direction.X = 0
            vecteur_direction.Y = 1
            vecteur_direction.Z = 0

            ' The cross product with the Y axis gives a vector perpendicular to both the normal
            ' and Y. Its X and Z components set the drawn line's direction on screen.
            droite(i) = Prod_Vect2(normal(i), vecteur_direction)

            Dim alpha As Single
            ' The band's distance from the centre is tan(90° - angle between normal and Y) times
            ' laD. An angle of 90° gives 0, so the line passes through the centre. An angle of 80°
            ' with laD = 384 gives about 0.176*384 ≈ 67.7 px.
            alpha = Math.Tan(PI / 2 - Prod_Scalaire_angle(normal(i), vecteur_direction)) * laD


            Dim ligne_centre As PointF
            Dim ligne_haute As PointF
            Dim ligne_basse As PointF

            ligne_centre.X = 0
            ligne_centre.Y = alpha * ratio_affichage

            ' The endpoints are pushed 1000 units each way along the line direction so the segment
            ' crosses the whole image. Graphics clips whatever falls outside the bitmap.
            ligne_haute.X = ligne_centre.X + droite(i).X * 1000
            ligne_haute.Y = ligne_centre.Y + droite(i).Z * 1000

            ligne_basse.X = ligne_centre.X - droite(i).X * 1000
            ligne_basse.Y = ligne_centre.Y - droite(i).Z * 1000

            ' All three points are then shifted from origin-relative coordinates to the pattern
            ' centre in display pixels.
            ligne_centre.X = ligne_centre.X + thx * ratio_affichage
            ligne_centre.Y = ligne_centre.Y + thy * ratio_affichage

            ligne_haute.X = ligne_haute.X + thx * ratio_affichage
            ligne_haute.Y = ligne_haute.Y + thy * ratio_affichage

            ligne_basse.X = ligne_basse.X + thx * ratio_affichage
            ligne_basse.Y = ligne_basse.Y + thy * ratio_affichage
            ' The colour is mapped over the fixed range 0 to 1, so structure factors outside that
            ' range fall at the ends of the colour scale.
            pen_couleur.Color = Map_colorbar(0, 1, tous_plan_Fact_Struct(i), les_couleurs_quadri, lesIntervals, colorbar_bouton.progression_type)

            maskimg.DrawLine(pen_couleur, ligne_haute.X, ligne_haute.Y, ligne_basse.X, ligne_basse.Y)

            ' With X = 0, Single division gives ±Infinity and Atan returns ±π/2. If X and Z are
            ' both 0, the result is NaN.
            xlenilo_out1(i) = Math.Atan(droite(i).Z / droite(i).X)


        Next
        pen_couleur.Dispose()
        pen_blanc.Dispose()
        maskimg.Dispose()
        ' The old image is kept until the new one is assigned, so the PictureBox never points at a
        ' disposed bitmap.
        Dim ancienne_image As System.Drawing.Image = PB_pattern_sim.Image
        PB_pattern_sim.Image = image_out
        If ancienne_image IsNot Nothing Then ancienne_image.Dispose()

    End Sub


End Class
