' Builds, for each crystal phase, a dictionary that maps every step of a grid of Euler angles to
' up to three small square zones on the pattern, then scores a measured pattern against it.
' create_dico rotates each plane normal by the orientation and traces the plane as a line on the
' simulated screen. It then intersects every pair of lines and keeps the in-bounds crossings with
' the largest summed structure factors. index_un_point sums thresholded pattern intensity inside
' those zones for each orientation and phase and keeps the best match. The two share le_dico, and
' lepixcourant, set by a click on the map, selects the scored pattern, so create_dico must run
' first with the same angular step.
Imports System.Runtime.CompilerServices
Imports Accord.MachineLearning.VectorMachines

Imports Accord.Math
Imports System.Math
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Drawing.Point
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Media.Animation


Partial Public Class Dico_Indexation
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Fills le_dico(phase)(i, j, k) with the zones for the orientation whose Euler angles are i, j
    ''' and k times lesptep_angle degrees, the first angle over 0 to 360 and the other two over 0 to
    ''' 90. Geometry comes from tini, rini, dd, PCX and PCY after read_donnees, and from the sizes
    ''' of the simulation box and pattern.
    ''' </summary>
    Public Sub create_dico(ByVal lesptep_angle As Single)

        Dim stp As New Stopwatch
        stp.Start()
        read_donnees()

        ' Indexed by plane number, so a phase may hold at most 5001 planes; les_plans_normal is
        ' reused for every orientation and vec_ibc for every phase.
        Dim les_plans_normal(5000) As vecteur


        Dim vec_ibc(5000) As vecteur


        Dim a, H_r, l As Single


        a = tini
        H_r = rini


        l = dd
        Dim xstar As Single = PCX
        Dim ystar As Single = PCY


        Dim ratio As Single = CSng(lo_EBSD.Pattern_Width / lo_EBSD.Pattern_Height)
        Dim ratio_2 As Single = CSng(PB_pattern_sim.Width / lo_EBSD.Pattern_Width)


        ' The centre's y is taken from the other edge and, like the distance l, rescaled by the
        ' width/height ratio; for a 400 by 300 pattern (ratio 1.333) and PCY = 0.4, ystar becomes
        ' 0.6 / 1.333 = 0.45 and l grows by a third.
        ystar = 1 - PCY
        l = l * ratio
        xstar = xstar
        ystar = ystar / ratio


        Dim hpd = CSng(lo_EBSD.Pattern_Height)
        Dim wpd = CSng(lo_EBSD.Pattern_Width)
        Dim Hpixpatt = CSng(lo_EBSD.Pattern_Height)
        Dim phi1d As Single = phi1
        Dim phid As Single = phi
        Dim phi2d As Single = phi2


        Dim thetaca As Single
        ' Tilt angle built from a and H_r; Rca is a rotation by it about the x axis and is applied
        ' to every orientation.
        thetaca = CSng(a - (PI / 2) - H_r)



        Dim Rca(2, 2) As Single
        Rca(0, 0) = 1
        Rca(0, 1) = 0
        Rca(0, 2) = 0
        Rca(1, 0) = 0
        Rca(1, 1) = Cos(thetaca)
        Rca(1, 2) = Sin(thetaca)
        Rca(2, 0) = 0
        Rca(2, 1) = -Sin(thetaca)
        Rca(2, 2) = Cos(thetaca)


        Dim ratio_2_pat As Single
        ratio_2_pat = CSng(lo_EBSD.Pattern_Width / lo_EBSD.Pattern_Height)

        Dim xi, yi As Single
        xi = ystar / l
        yi = -(1.0 - ystar) / l

        Dim xeMe, ye As Single
        xeMe = (1.0 - xstar) * ratio_2_pat / l
        ye = -(xstar * ratio_2_pat) / l


        Dim euler1_min1, euler1_max1, euler1_step1 As Single
        Dim euler1_min0, euler1_max0, euler1_step0 As Single
        Dim euler1_min2, euler1_max2, euler1_step2 As Single

        euler1_min1 = 0
        euler1_max1 = 360
        euler1_step1 = lesptep_angle
        euler1_min0 = 0
        euler1_max0 = 90
        euler1_step0 = lesptep_angle
        euler1_min2 = 0
        euler1_max2 = 90
        euler1_step2 = lesptep_angle


        ReDim le_dico(nbphase - 1)


        For phase = 0 To nbphase - 1
            Dim Vala As Single = CSng(les_phases(phase).latt_a)
            Dim Valb As Single = CSng(les_phases(phase).Latt_b)
            Dim Valc As Single = CSng(les_phases(phase).latt_c)


            Dim ValAlpha As Single
            Dim ValGamma As Single
            Dim ValBeta As Single

            ValAlpha = CSng((les_phases(phase).latt_al * PI / 180))

            ValGamma = CSng((les_phases(phase).latt_ga * PI / 180))
            ValBeta = CSng((les_phases(phase).latt_be * PI / 180))

            ' Each bound is a step count, and arrays are sized by upper bound, so each grid angle,
            ' both ends included, gets a cell: step 5 gives 73 x 19 x 19 cells.
            ReDim le_dico(phase)(CInt((euler1_max1 - euler1_min1) / euler1_step1), CInt((euler1_max0 - euler1_min0) / euler1_step0), CInt((euler1_max2 - euler1_min2) / euler1_step2))

            Dim Rhkl(2, 2) As Single
            Dim MauxMfhkl(2, 2), Mfhkl(2, 2), invMfhkl(2, 2) As Single
            ' Volume factor of the triclinic cell; for a cubic phase all angles are 90 degrees,
            ' fact_vol is 1 and Rhkl reduces to diag(a, b, c).
            Dim fact_vol As Single = Sqrt(1 - Cos(ValAlpha) ^ 2 - Cos(ValBeta) ^ 2 - Cos(ValGamma) ^ 2 + 2 * Cos(ValAlpha) * Cos(ValBeta) * Cos(ValGamma))
            Rhkl(0, 0) = Vala * fact_vol / Sin(ValAlpha)
            Rhkl(0, 1) = 0
            Rhkl(0, 2) = 0
            Rhkl(1, 0) = Vala * (Cos(ValGamma) - Cos(ValAlpha) * Cos(ValBeta)) / Sin(ValAlpha)
            Rhkl(1, 1) = Valb * Sin(ValAlpha)
            Rhkl(1, 2) = 0
            Rhkl(2, 0) = Vala * Cos(ValBeta)
            Rhkl(2, 1) = Valb * Cos(ValAlpha)
            Rhkl(2, 2) = Valc

            Mfhkl = Mat_transpose(Rhkl)
            ' MauxMfhkl, the inverse of Rhkl, is the matrix that feeds Mgu and so the rotated
            ' normals below.
            MauxMfhkl = InverseMatrice(Rhkl)
            invMfhkl = InverseMatrice(Mfhkl)

            Dim Product_for_DI(2, 2) As Single

            Dim hh, kk, lll As Integer
            hh = -1 : kk = -1 : lll = -1
            Dim ratio1 As Single
            ' Converts simulation-box pixels to pattern pixels; a 600-pixel-wide box over a
            ' 300-pixel pattern gives 2.
            ratio1 = CSng(PB_pattern_sim.Width / lo_EBSD.Pattern_Width)


            debut_PGB("genere dictionnary", 0, 0)
            Dim sim_width_sub_area_zone_small As Integer
            ' Zone side in pattern pixels; it is also the margin a crossing must keep from every
            ' pattern edge.
            sim_width_sub_area_zone_small = CInt(nud_size_zones.Value)


            ' Normals depend only on the phase and hkl, so they are computed once per phase and
            ' only rotated inside the orientation loops.
            For h = 0 To les_plans(phase).Count - 1

                vec_ibc(h) = Public_Functions.calculnormal(CSng(les_plans(phase)(h).h), CSng(les_plans(phase)(h).k), CSng(les_plans(phase)(h).l), les_phases(phase), 1)

            Next


            Dim Meuler(2, 2) As Single
            Dim liste_pt As New List(Of PointF)
            Dim liste_zone_axis_blanQ As New List(Of un_zone_axis)
            Dim liste_zone_axis As List(Of un_zone_axis)
            Dim liste_zone_axis_intens_all As New List(Of un_zone_axis_intens)
            Dim liste_zone_axis_intens As List(Of un_zone_axis_intens)
            Dim mat_rot_spl_gruj(2, 2), Mca(2, 2), Mgu(2, 2) As Single
            Dim longline As Single = 100
            Dim coef_theta As Single

            Dim xv1, yv1 As Single
            ' Each plane is drawn as a chord of a circle of radius coef_theta, which is longline
            ' times the screen distance in box pixels, centred on the pattern centre (xv1, yv1).
            coef_theta = longline * (l * PB_pattern_sim.Height)
            xv1 = xstar * PB_pattern_sim.Width
            yv1 = ystar * PB_pattern_sim.Height



            ' hh, kk and lll count steps from -1 so they equal the le_dico cell indices; kk and
            ' lll restart on each outer step.
            For euler_1 = euler1_min1 To euler1_max1 Step euler1_step1
                hh += 1
                kk = -1
                lll = -1
                active_PGB(hh, (euler1_max1 - euler1_min1) / euler1_step1, 0, 0)

                For euler_0 = euler1_min0 To euler1_max0 Step euler1_step0
                    kk += 1
                    lll = -1
                    For euler_2 = euler1_min2 To euler1_max2 Step euler1_step2
                        lll += 1
                        liste_pt.Clear()
                        liste_zone_axis_blanQ.Clear()
                        liste_zone_axis_intens_all.Clear()


                        ' The orientation matrix, in radians, is combined with the tilt Rca and
                        ' then with the inverse lattice matrix into Mgu.
                        Meuler = EULER(euler_1 * (PI / 180), euler_0 * (PI / 180), euler_2 * (PI / 180))

                        Mca = matmul(Meuler, Rca, 2)

                        mat_rot_spl_gruj = matmul(Mfhkl, Mca, 2)

                        Mgu = matmul(MauxMfhkl, Mca, 2)

                        For ind = 0 To les_plans(phase).Count - 1

                            ' Only planes with l >= 0 get new line endpoints for this orientation.
                            If les_plans(phase)(ind).l >= 0 Then

                                les_plans_normal(ind) = MULT_VEC_by_MAT_TO_VEC(vec_ibc(ind), Mgu)

                                Dim norm_calcul As Single = Sqrt(les_plans_normal(ind).X ^ 2 + les_plans_normal(ind).Y ^ 2 + les_plans_normal(ind).Z ^ 2)

                                Dim phib As Single = Atan2(les_plans_normal(ind).Y, les_plans_normal(ind).X)
                                ' phib is the azimuth and thetab the polar angle of the rotated
                                ' normal; dividing by the norm makes thetab independent of the
                                ' normal's length.
                                Dim thetab As Single = Acos(les_plans_normal(ind).Z / norm_calcul)

                                ' A plane through the origin cuts a screen at distance l along a
                                ' line l*cot(thetab) from the centre. The chord whose ends sit at
                                ' phib - PI +/- thetaG lies coef_theta*cos(thetaG) =
                                ' l*H*cot(thetab) from the centre, that trace in box pixels; for
                                ' thetab = 45 degrees cos(thetaG) = 0.01 and thetaG is about 89.4
                                ' degrees. If the normal is within about 0.57 degrees of the axis,
                                ' the ratio passes 1 and Acos returns NaN.
                                Dim thetaG As Single = Acos(CSng(Tan((PI / 2) - thetab)) / longline)
                                Dim phiG1 As Single = phib - PI + thetaG
                                Dim phiG2 As Single = phib - PI - thetaG

                                Dim ptini1, ptini2 As New PointF
                                ptini1.X = coef_theta * Cos(phiG1)
                                ptini1.Y = coef_theta * Sin(phiG1)

                                ptini2.X = coef_theta * Cos(phiG2)
                                ptini2.Y = coef_theta * Sin(phiG2)

                                ' Screen y grows downward, so y is negated before shifting to the
                                ' centre.
                                ptini1.X = ptini1.X + xv1
                                ptini1.Y = -ptini1.Y + yv1

                                ptini2.X = ptini2.X + xv1
                                ptini2.Y = -ptini2.Y + yv1

                                Dim K As un_plan = les_plans(phase)(ind)
                                K.pt1 = ptini1
                                K.pt2 = ptini2

                                ' Written back into the list so the pair search below reads this
                                ' orientation's endpoints.
                                les_plans(phase)(ind) = K

                            End If
                        Next

                        Dim ptR1, ptR2 As New PointF
                        For ind_a = 0 To les_plans(phase).Count - 1

                            Dim plan_a = les_plans(phase)(ind_a)

                            Dim aa, bb As Single

                            ' Each line is held as y = aa*x + bb; a vertical line, with equal x
                            ' ends, is left out by the test below.
                            aa = (plan_a.pt2.Y - plan_a.pt1.Y) / (plan_a.pt2.X - plan_a.pt1.X)

                            bb = plan_a.pt1.Y - aa * plan_a.pt1.X

                            If plan_a.pt2.X - plan_a.pt1.X <> 0 Then

                                For ind_b = ind_a + 1 To les_plans(phase).Count - 1

                                    Dim plan_b = les_plans(phase)(ind_b)
                                    Dim Rdxx, yrr As Single
                                    Rdxx = (plan_b.pt2.Y - plan_b.pt1.Y) / (plan_b.pt2.X - plan_b.pt1.X)

                                    yrr = plan_b.pt1.Y - Rdxx * plan_b.pt1.X


                                    ' Continue For skips only this pair, so a vertical or
                                    ' parallel plan_b does not end the pair search for this plan_a.
                                    If plan_b.pt2.X - plan_b.pt1.X = 0 Then Continue For

                                    ' Solving aa*x + bb = Rdxx*x + yrr gives the crossing, the
                                    ' zone axis shared by the two planes; lines with equal slopes
                                    ' are skipped.
                                    ptR1.X = (yrr - bb) / (aa - Rdxx)
                                    ptR1.Y = aa * ptR1.X + bb
                                    If aa - Rdxx = 0 Then Continue For



                                    ' Box coordinates are divided by ratio1 and rounded to pattern
                                    ' pixels; with ratio1 = 2, (250.6, 180.2) becomes (125, 90).
                                    ptR2.X = CSng(Math.Round(ptR1.X / ratio1, 0))
                                    ptR2.Y = CSng(Math.Round(ptR1.Y / ratio1, 0))

                                    ' Strict bounds: with a margin of 20 on a 300-pixel-wide
                                    ' pattern, X must lie in 21 to 279, which keeps the square
                                    ' read by index_un_point inside the pattern.
                                    If ptR2.X > 0 + sim_width_sub_area_zone_small AndAlso ptR2.X < lo_EBSD.Pattern_Width - sim_width_sub_area_zone_small _
                                        AndAlso ptR2.Y > 0 + sim_width_sub_area_zone_small AndAlso ptR2.Y < lo_EBSD.Pattern_Height - sim_width_sub_area_zone_small _
                                        Then

                                        liste_pt.Add(ptR2)
                                    End If


                                    If ptR2.X > 0 + sim_width_sub_area_zone_small AndAlso ptR2.X < lo_EBSD.Pattern_Width - sim_width_sub_area_zone_small _
                                    AndAlso ptR2.Y > 0 + sim_width_sub_area_zone_small AndAlso ptR2.Y < lo_EBSD.Pattern_Height - sim_width_sub_area_zone_small Then

                                        Dim un_zone_axi As un_zone_axis

                                        un_zone_axi.h1 = les_plans(phase)(ind_a).h
                                        un_zone_axi.k1 = les_plans(phase)(ind_a).k
                                        un_zone_axi.l1 = les_plans(phase)(ind_a).l
                                        un_zone_axi.dhkl1 = les_plans(phase)(ind_a).dhkl
                                        un_zone_axi.fact_struct1 = les_plans(phase)(ind_a).fact_struct
                                        un_zone_axi.couleur1 = les_plans(phase)(ind_a).couleur

                                        un_zone_axi.h2 = les_plans(phase)(ind_b).h
                                        un_zone_axi.k2 = les_plans(phase)(ind_b).k
                                        un_zone_axi.l2 = les_plans(phase)(ind_b).l
                                        un_zone_axi.dhkl2 = les_plans(phase)(ind_b).dhkl
                                        un_zone_axi.fact_struct2 = les_plans(phase)(ind_b).fact_struct
                                        un_zone_axi.couleur2 = les_plans(phase)(ind_b).couleur

                                        un_zone_axi.X = ptR2.X
                                        un_zone_axi.Y = ptR2.Y
                                        ' The rounded pixel becomes a text key, so every pair
                                        ' meeting at the same pixel shares one position.
                                        un_zone_axi.position = "X" & Math.Round(un_zone_axi.X, 3).ToString & "Y" & Math.Round(un_zone_axi.Y, 3).ToString


                                        liste_zone_axis_blanQ.Add(un_zone_axi)

                                    End If

                                Next

                            End If

                        Next


                        liste_zone_axis = New List(Of un_zone_axis)
                        ' Sorting by key puts equal positions next to each other in a fixed order,
                        ' which the summing and grouping below rely on.
                        liste_zone_axis = liste_zone_axis_blanQ.OrderBy(Function(p) p.position).ToList

                        Dim obj_inten As un_zone_axis_intens
                        ' Each entry's intensity is its own two structure factors plus those of
                        ' every later entry at the same position, so only the first entry of a
                        ' position holds the full total; three pairs at one pixel with sums 2, 3
                        ' and 4 give 9, 7 and 4.
                        For h = 0 To liste_zone_axis.Count - 1
                            Dim Intensite_du_pt As Single
                            Intensite_du_pt = liste_zone_axis(h).fact_struct1 + liste_zone_axis(h).fact_struct2
                            For hhh = h + 1 To liste_zone_axis.Count - 1
                                If liste_zone_axis(h).position = liste_zone_axis(hhh).position Then Intensite_du_pt += liste_zone_axis(hhh).fact_struct1 + liste_zone_axis(hhh).fact_struct2
                            Next
                            obj_inten.position = liste_zone_axis(h).position
                            obj_inten.pt = New Point(CInt(liste_zone_axis(h).X), CInt(liste_zone_axis(h).Y))
                            obj_inten.intensity = Intensite_du_pt
                            liste_zone_axis_intens_all.Add(obj_inten)
                        Next
                        liste_zone_axis_intens = New List(Of un_zone_axis_intens)
                        ' GroupBy keeps source order inside each group, so First picks the entry
                        ' with the full total; survivors are then ranked by that total, strongest
                        ' first.
                        liste_zone_axis_intens = liste_zone_axis_intens_all.GroupBy(Function(p) p.position).Select(Function(gf) gf.First).ToList
                        liste_zone_axis_intens = liste_zone_axis_intens.OrderByDescending(Function(p) p.intensity).ToList


                        ' Every cell gets a list, possibly empty, so index_un_point can read Count
                        ' for any grid cell.
                        le_dico(phase)(hh, kk, lll) = New List(Of une_zone)
                        Dim une_zoni As une_zone

                        ' Keeps the three strongest zone axes. If fewer than three distinct axes
                        ' fall inside the margin, only those found are kept.
                        For i = 0 To Math.Min(2, liste_zone_axis_intens.Count - 1)

                            ' X and Y come from the integer pixel point, and W and H both equal
                            ' the margin.
                            une_zoni.X = (liste_zone_axis_intens(i).pt.X)
                            une_zoni.Y = (liste_zone_axis_intens(i).pt.Y)
                            une_zoni.W = sim_width_sub_area_zone_small
                            une_zoni.H = sim_width_sub_area_zone_small
                            le_dico(phase)(hh, kk, lll).Add(une_zoni)

                        Next


                    Next

                Next

            Next

            fin_PGB()
            stp.Stop()
            lbl_time_dico.Text = stp.Elapsed.TotalSeconds & " secondes - " & Math.Round((500 / stp.Elapsed.TotalSeconds), 2).ToString
            ' Stopwatch.Start resumes without resetting, so the time shown after a later phase
            ' includes the earlier phases.
            stp.Start()

        Next



    End Sub

    ''' <summary>
    ''' Refreshes the phase families after a cell edit, but only while active_interface is true.
    ''' </summary>
    Private Sub DGW_Indexation_Phases_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DGW_Indexation_Phases.CellValidated
        If active_interface Then
            actualise_phase_famille()

        End If
    End Sub


    Private Sub PB_Map3_MouseDown(sender As Object, e As MouseEventArgs) Handles PB_Map3.MouseDown
        Dim Ratio As Single


        ' Display pixels per unit of map distance, from PB_Map's image; dividing the click by it
        ' and then by the step gives the pixel. With a 500-wide image, 100 columns and stepX 0.5,
        ' Ratio is 10 and a click at x = 237 lands in column 47.
        Ratio = CSng((PB_Map.Image.Width / lo_EBSD.NbpixX) / lo_EBSD.stepX)


        Dim location_mouse As New PointF
        location_mouse = New Point(e.X, e.Y)

        Dim locX As Single = location_mouse.X / Ratio
        Dim locY As Single = location_mouse.Y / Ratio


        NumPixXlocMouse = CInt(Int(locX / lo_EBSD.stepX))
        NumPixYlocMouse = CInt(Int(locY / lo_EBSD.stepY))

        ' Row-major pixel number, which update_pattern and index_un_point use to select the
        ' pattern.
        lepixcourant = NumPixXlocMouse + (NumPixYlocMouse * lo_EBSD.NbpixX)

        update_pattern(lepixcourant, PB_first_pattern)


    End Sub


    ''' <summary>
    ''' A change to any of the four bounds redraws the sub-area frame.
    ''' </summary>
    Private Sub NUD_X_min_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Y_max.ValueChanged, NUD_X_min.ValueChanged, NUD_X_max.ValueChanged, NUD_Y_min.ValueChanged
        draw_sub_area()
    End Sub

    ''' <summary>
    ''' Refreshes first so the previous frame is erased, then draws four coloured edges and a
    ''' translucent fill, scaled from map pixels to PB_Map2 image pixels. Drawing through
    ''' CreateGraphics does not persist, so the next repaint of PB_Map2 clears it; any exception,
    ''' such as a missing image, is swallowed and the rest is skipped.
    ''' </summary>
    Private Sub draw_sub_area()
        Try


            PB_Map2.Refresh()

            Dim ratio As Single = CSng(PB_Map2.Image.Width / lo_EBSD.NbpixX)

            Dim br_box As New SolidBrush(Color.FromArgb(96, 255, 0, 0))

            Dim br_box_add As New SolidBrush(Color.FromArgb(96, 173, 255, 47))

            Dim gr As Graphics

            gr = PB_Map2.CreateGraphics

            Using gr
                Using p_or As New Pen(Brushes.OrangeRed, 3), p_db As New Pen(Brushes.DodgerBlue, 3), p_yg As New Pen(Brushes.YellowGreen, 3), p_y As New Pen(Brushes.Yellow, 3), br_fill As New SolidBrush(Color.FromArgb(64, 38, 46, 54))
                    gr.DrawLine(p_or, New Point(System.Convert.ToSingle(NUD_X_min.Value) * ratio, System.Convert.ToSingle(NUD_Y_min.Value) * ratio), New Point(System.Convert.ToSingle(NUD_X_min.Value) * ratio, System.Convert.ToSingle(NUD_Y_max.Value) * ratio))
                    gr.DrawLine(p_db, New Point(System.Convert.ToSingle(NUD_X_max.Value) * ratio, System.Convert.ToSingle(NUD_Y_min.Value) * ratio), New Point(System.Convert.ToSingle(NUD_X_max.Value) * ratio, System.Convert.ToSingle(NUD_Y_max.Value) * ratio))
                    gr.DrawLine(p_yg, New Point(System.Convert.ToSingle(NUD_X_min.Value) * ratio, System.Convert.ToSingle(NUD_Y_min.Value) * ratio), New Point(System.Convert.ToSingle(NUD_X_max.Value) * ratio, System.Convert.ToSingle(NUD_Y_min.Value) * ratio))
                    gr.DrawLine(p_y, New Point(System.Convert.ToSingle(NUD_X_min.Value) * ratio, System.Convert.ToSingle(NUD_Y_max.Value) * ratio), New Point(System.Convert.ToSingle(NUD_X_max.Value) * ratio, System.Convert.ToSingle(NUD_Y_max.Value) * ratio))

                    gr.FillRectangle(br_fill, New Rectangle(System.Convert.ToSingle(NUD_X_min.Value) * ratio, System.Convert.ToSingle(NUD_Y_min.Value) * ratio, System.Convert.ToSingle(NUD_X_max.Value) * ratio - System.Convert.ToSingle(NUD_X_min.Value) * ratio, System.Convert.ToSingle(NUD_Y_max.Value) * ratio - System.Convert.ToSingle(NUD_Y_min.Value) * ratio))
                    gr.Flush()
                End Using
            End Using
            br_box.Dispose()
            br_box_add.Dispose()
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Scores the pattern of lepixcourant against le_dico over the given angle ranges and records
    ''' the best angles and phase in euler1_found, euler0_found, euler2_found and phases_found.
    ''' Angles map to cells by Int(angle / step), so they match create_dico's grid only when each
    ''' step equals its lesptep_angle and each min is a multiple of it: with step 5, angle 35 reads
    ''' cell 7.
    ''' </summary>
    Public Sub index_un_point(ByVal minphi1 As Single, ByVal maxphi1 As Single, ByVal stepphi1 As Single, ByVal minphi0 As Single, ByVal maxphi0 As Single, ByVal stepphi0 As Single, ByVal minphi2 As Single, ByVal maxphi2 As Single, ByVal stepphi2 As Single)

        Dim Intens_pat_float() As Single = Pattern___Sng1D_from_BinaryFile(lepixcourant)


        For i = 0 To Intens_pat_float.Length - 1


            ' Intensities below 196 are set to zero, so only the brighter pixels add to the zone
            ' sums.
            If Intens_pat_float(i) < 196 Then
                Intens_pat_float(i) = 0
            End If

        Next




        ' x_sommax starts at 0 and the test below is strict, so the first best score wins ties and
        ' an all-zero score leaves the found values unchanged.
        x_ni = -1 : x_nj = -1 : x_nk = -1 : x_sommax = 0
        For i = minphi1 To maxphi1 Step stepphi1
            x_ni = Int(i / stepphi1)

            For j = minphi0 To maxphi0 Step stepphi0
                x_nj = Int(j / stepphi0)

                For k = minphi2 To maxphi2 Step stepphi2
                    x_nk = Int(k / stepphi2)
                    For phase = 0 To nbphase - 1

                        x_nbzone = le_dico(phase)(x_ni, x_nj, x_nk).Count

                        x_lasom = 0
                        For l = 0 To x_nbzone - 1
                            x_zone_sur_deux = le_dico(phase)(x_ni, x_nj, x_nk)(l).W

                            x_XX = CInt(le_dico(phase)(x_ni, x_nj, x_nk)(l).X)
                            x_YY = CInt(le_dico(phase)(x_ni, x_nj, x_nk)(l).Y)

                            For ii = 0 To x_zone_sur_deux - 1
                                ' The zone is the W by W square whose last column and row are X -
                                ' 1 and Y - 1, ending just before the stored point.
                                x_iihhh = x_XX - x_zone_sur_deux + ii

                                For jjj = 0 To x_zone_sur_deux - 1
                                    ' Row-major offset with x_largeur_pat as the row length.
                                    x_lepix = (x_YY - x_zone_sur_deux + jjj) * x_largeur_pat + x_iihhh

                                    x_lasom += Intens_pat_float(x_lepix)

                                Next
                            Next

                        Next

                        If x_lasom > x_sommax Then

                            x_sommax = x_lasom
                            euler1_found = i
                            euler0_found = j
                            euler2_found = k
                            ' The phase is stored one-based.
                            phases_found = phase + 1


                        End If
                    Next

                Next



            Next

        Next
    End Sub


End Class
