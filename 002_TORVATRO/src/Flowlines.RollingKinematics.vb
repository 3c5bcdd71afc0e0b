' Computes roll-pass kinematics and loads from the roll, speed, thickness and material inputs,
' then builds velocity and velocity-gradient profiles along flow lines through the roll gap.
' calculparamgros does the work: it shows results in labels, binds one chart series per
' through-thickness node to six charts, and passes the gradient tensors at a chosen entry position
' to write_vel_file. It only computes when every input flag is set. The speed text handlers
' validate their input, set those flags and the speed ratio, then call calculparamgros and
' autoriserolling in that order. flagwrite_roll and flagwrite_roll_add are cleared at the end of
' every calculparamgros call, so a file is written only on the first run after they are set.
Partial Public Class Flowlines
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole computation or does nothing, depending on the eleven input flags; the roll
    ''' radius, speeds, thicknesses, friction, width, sigma0 and N_expo fields must already hold
    ''' valid values when those flags are true.
    ''' </summary>
    Private Sub calculparamgros()

        'Calcul paramètre cinématique rouleau
        If flagrollradius And flagspeedup And flagspeedlow And flagentry And flagexit And flagreduction And flagspeedratio And flagfrot And flagtolelargeur And flagsigma0 And flagrollN_expo Then
            ' Rejects the case where the exit-minus-entry difference exceeds the roll radius, e.g.
            ' R=100, entry 10, exit 8 gives 98/100 and passes; clearing both write flags before
            ' exiting keeps a later call from writing a file for this input.
            If ((rollrayon + (ExitThick - EntryThick)) / rollrayon) < 0 Then
                MsgBox("The entry thickness can not be greater than the roll radius !", MsgBoxStyle.Exclamation, "Rolling SELBEVEL")
                flagwrite_roll = False
                flagwrite_roll_add = False
                Exit Sub
            End If
            'compute geometrical and kinetical parameters of roll passing
            Dim angleinit As Single
            ' Bite angle from the gap geometry: R=100, entry 10, exit 8 gives acos(0.99) ≈ 0.1415
            ' rad, and the projected contact length below is 100·sin(0.1415) ≈ 14.1 mm.
            angleinit = Math.Acos((rollrayon + ExitThick / 2 - EntryThick / 2) / rollrayon)
            Dim d As Single
            Dim do_horizon As Single 'position of the specimen on the table
            ' The control value is a percentage, so 50 becomes 0.5 and the start point sits half a
            ' contact length before the gap.
            do_horizon = nud_x_start.Value / 100
            dielongueur = rollrayon * Math.Sin(angleinit)
            d = dielongueur * do_horizon 'position of the specimen in the roll gap
            ' Converts rpm to a surface speed: radius 100 mm at 60 rpm gives 100·60·2π/60 ≈ 628.3
            ' mm/s.
            velup = rollrayon * Speedupper * 2 * Math.PI / 60 '(mm/s)
            velow = rollrayon * speedlower * 2 * Math.PI / 60 '(mm/s)
            ' Slip factor grows with the reduction, e.g. reduction 20 gives 1.05.
            glissement = 1 + reduction / 400
            VExT = velup * glissement '(mm/s)
            VExB = velow * glissement '(mm/s)
            ' Entry speeds come from the exit speeds times exit/entry thickness, so speed times
            ' thickness is the same at entry and exit.
            VEnT = velup * glissement * ExitThick / EntryThick '(mm/s)
            VEnB = velow * glissement * ExitThick / EntryThick '(mm/s)
            ' Dividing the length by the sum of four speeds and multiplying by 4 divides it by
            ' their mean: speeds 660, 660, 528, 528 and length 1000 give 1000·4/2376 ≈ 1.68 s.
            Tempsessai = Tole_length / (VExT + VExB + VEnT + VEnB) * 4
            Dim d1 As Single
            'initialisation
            d1 = 2 * sigma0 / Math.Sqrt(3)
            ' arhs is computed once from the rigid radius and reused in both passes below, even
            ' after the radius is flattened.
            arhs = Math.Sqrt(rollrayon / ExitThick)
            angleattaque = Math.Acos(1 + (ExitThick - EntryThick) / 2 / rollrayon)
            thetan = (1 / arhs) * Math.Tan(1 / mfrot / arhs * Math.PI / 8 * Math.Log(ExitThick / EntryThick) + (1 / 2) * Math.Atan(arhs * angleattaque))
            hn = ExitThick + 2 * rollrayon * (1 - Math.Cos(thetan))
            ' Force per unit width with the rigid radius; it feeds the flattened radius on the
            ' next line.
            ForceLam = d1 * rollrayon * ((Math.PI / 2 / arhs * Math.Atan(arhs * angleattaque)) - (((Math.PI * angleattaque) / 4)) + mfrot * (((1 / 2) * Math.Log(EntryThick / ExitThick)) - (Math.Log(hn / EntryThick))))

            ' The flattened radius grows with force over thickness drop; the division assumes
            ' entry is thicker than exit, since equal thicknesses divide by zero.
            rayondef = rollrayon * (1 + 16 * (1 - Math.Pow(nuroll, 2)) / Math.PI / Eroll * ForceLam / (EntryThick - ExitThick))

            ' One refinement pass: the bite angle, neutral angle, neutral thickness and force are
            ' recomputed with the flattened radius, then the radius is updated once more from the
            ' new force, with no further iteration.
            angleattaque = Math.Acos(1 + (ExitThick - EntryThick) / 2 / rayondef)
            thetan = (1 / arhs) * Math.Tan(1 / mfrot / arhs * Math.PI / 8 * Math.Log(ExitThick / EntryThick) + (1 / 2) * Math.Atan(arhs * angleattaque))
            hn = ExitThick + 2 * rayondef * (1 - Math.Cos(thetan))

            ForceLam = d1 * rayondef * ((Math.PI / 2 / arhs * Math.Atan(arhs * angleattaque)) - (((Math.PI * angleattaque) / 4)) + mfrot * (((1 / 2) * Math.Log(EntryThick / ExitThick)) - (Math.Log(hn / EntryThick))))

            rayondef = rollrayon * (1 + 16 * (1 - Math.Pow(nuroll, 2)) / Math.PI / Eroll * ForceLam / (EntryThick - ExitThick))

            CoupleLam = 2 * rollrayon * rayondef * mfrot * d1 * ((angleattaque / 2) - thetan)
            ' Neutral point position measured along the contact length from the gap entry side.
            xneutre = dielongueur - rayondef * Math.Sin(thetan)

            ' Force and torque were per unit width until here; this scaling must precede the power
            ' calculation and the labels.
            ForceLam = ForceLam * largeurbande '(N)
            CoupleLam = CoupleLam * largeurbande / 1000 '(kN.mm)
            ' kN.mm equals N.m, so torque times the angular speed velup / rollrayon gives watts.
            ' That angular speed uses rollrayon, the radius velup was built from.
            puissanceLam = CoupleLam * velup / rollrayon
            'Affiche les valeurs obtenues dans l'onglet Parametre du rouleau
            lbl_Glissement.Text = Math.Round(glissement, 3)
            lbl_BEnV.Text = Math.Round(VEnB, 1)
            lbl_BExV.Text = Math.Round(VExB, 1)
            lbl_TEnV.Text = Math.Round(VEnT, 1)
            lbl_TExV.Text = Math.Round(VExT, 1)
            ' Test time is shown only when a strip length has been accepted.
            If flagtolelentgh = True Then
                lbl_temps.Text = Math.Round(Tempsessai, 2)
            End If

            lbl_angleattaque.Text = Math.Round(angleattaque * 180 / Math.PI, 1)
            lbl_xn.Text = Math.Round(xneutre, 1)
            lbl_hn.Text = Math.Round(hn, 2)
            lbl_rayondef.Text = Math.Round(rayondef, 2)
            ' Force is in N, so dividing by 1000 shows kN.
            lbl_ForceLam.Text = Math.Round(ForceLam / 1000, 1)
            lbl_CoupleLam.Text = Math.Round(CoupleLam, 1)
            lbl_PuissanceLam.Text = Math.Round(puissanceLam, 1)
            lbl_dielong.Text = Math.Round(dielongueur, 2)
            lbl_died.Text = Math.Round(dielongueur, 2) & " mm"
            lbl_velup.Text = Math.Round(velup, 2) & " mm/s"
            lbl_vellow.Text = Math.Round(velow, 2) & " mm/s"
            ' Same rpm-to-rad/s conversion used for velup and velow, without the radius.
            lbl_speedup.Text = Math.Round(Speedupper * 2 * Math.PI / 60, 2) & " rad/s"
            lbl_speedlow.Text = Math.Round(speedlower * 2 * Math.PI / 60, 2) & " rad/s"
            lbl_diam.Text = Math.Round(rolldiam, 2) & " mm"

            'compute velocity vector 
            '*******************************************************************************************************************************
            Dim X As Single
            Dim CST As Single
            Dim b As Single
            Dim a As Single
            Dim c As Single
            Dim n As Single
            Dim t As Single
            Dim [to] As Single
            Dim f As Single
            Dim g As Single

            f = 0
            ' f is fixed at 0 and g is the flow-line exponent from the N_expo input.
            g = N_expo
            X = ExitThick / EntryThick
            b = (velup + velow) / 2
            c = b * f
            ' With f = 0, c is 0 and 2(b + c) equals velup + velow, so n is 0 and the speed
            ' profile across the thickness is linear.
            n = (velup + velow - 2 * (b + c)) / (2 * (ExitThick / 2) ^ 2)
            ' Linear gradient across the exit thickness: velup 628, velow 600 and exit thickness 2
            ' give t = 14, so CT = +1 returns 628 and CT = −1 returns 600.
            t = (velup - velow) / 2 / (ExitThick / 2)
            [to] = b + c
            Dim P As Integer
            P = CInt(NUD_nbincrem.Value)
            ' Adds increments for the stretch before the gap: 100 increments with a 50% start
            ' position give P = 150.
            P = CInt(P * (1 + do_horizon))
            Dim Q As Integer = 0

            'déclaration des variables d'affichage des composantes du tenseur gradient de la vitesse
            Dim L11(P - 1) As Single
            Dim L13(P - 1) As Single
            Dim L_11_31(P - 1) As Single
            Dim L33_11(P - 1) As Single
            Dim L31(P - 1) As Single
            Dim L33(P - 1) As Single
            Dim Lzz(P - 1) As Single
            Dim Yref_Flow_Line(P - 1) As Single
            Dim Pref_Flow_Line(P - 1) As Single
            Dim Vx(P - 1) As Single
            Dim Vz(P - 1) As Single
            ' These three arrays are filled only at the mid-plane node and feed the equivalent
            ' strain-rate sum.
            Dim Dxx(P - 1) As Object
            Dim Dzx(P - 1) As Object
            Dim Dxz(P - 1) As Object

            Dim xtemp As Single
            Dim LXXT As Single
            Dim CT As Single
            ' Reset once before the node loop; only the mid-plane node adds to it.
            LXXT = 0


            'noeuds : position dans l'épaisseur
            For noeuds = -4 To 4 Step 1
                ' Q numbers the chart series from 1 to 9 for the nine nodes, so each chart needs
                ' at least nine series here, plus one for the entry point below.
                Q = Q + 1
                ' Nine nodes from −ExitThick/2 to +ExitThick/2 in steps of ExitThick/8, e.g. exit
                ' thickness 8 gives −4, −3, … 4 mm.
                CT = ExitThick / 2 * noeuds / 4

                ' Speed along this node's flow line, built from the through-thickness profile at
                ' height CT.
                xtemp = n * CT * (CT) + t * CT + [to]
                ' The arrays are resized afresh for each node, so each chart series gets only that
                ' node's values.
                ReDim L11(P - 1)
                ReDim L13(P - 1)
                ReDim L_11_31(P - 1)
                ReDim L33_11(P - 1)
                ReDim L31(P - 1)
                ReDim L33(P - 1)
                ReDim Lzz(P - 1)

                ReDim Yref_Flow_Line(P - 1)
                ReDim Pref_Flow_Line(P - 1)
                ReDim Vx(P - 1)
                ReDim Vz(P - 1)
                EQVM = 0
                ' Scale factor applied to every gradient component below; it is the same for all
                ' nodes.
                a = dielongueur / b / P * X

                'IncN = numéro de l'increment
                For IncN = 0 To P - 1 Step 1
                    ' x runs from −d up to one step short of the contact length: with d = 7,
                    ' length 14 and P = 150, x goes from −7 to about 6.86 mm.
                    Pref_Flow_Line(IncN) = (IncN) * (dielongueur + d) / P - (d)
                    Yref_Flow_Line(IncN) = CT / X * (1 + (X + (1 - X) * (Pref_Flow_Line(IncN) - dielongueur) ^ 2 / dielongueur ^ 2) ^ (-g)) ^ (-1 / g)
                    ' L33 is 1 at x = 0 and X at x = dielongueur, e.g. X = 0.8 at mid-length gives
                    ' 0.8 + 0.2·0.25 = 0.85.
                    L33(IncN) = X + (1 - X) * (Pref_Flow_Line(IncN) - dielongueur) ^ 2 / dielongueur ^ 2
                    L31(IncN) = 1 + 1 / (L33(IncN) ^ g)
                    L11(IncN) = L31(IncN) ^ (1 / g)
                    ' CST depends only on X and g, so it is the same on every increment.
                    CST = (((X ^ -g) + 1) ^ (1 / g))

                    ' L13 is plotted as Lxx; it carries the factor (x − dielongueur) and so is
                    ' zero at x = dielongueur.
                    L13(IncN) = 2 * L11(IncN) * (X - 1) * (Pref_Flow_Line(IncN) - dielongueur) * (3 * n * (CT ^ 2) + 2 * t * CT + [to]) / (dielongueur ^ 2 * L31(IncN) * CST * L33(IncN) ^ (g + 1))

                    L33_11(IncN) = X * (L11(IncN) ^ 2) * (2 * n * CT + t) / CST
                    L_11_31(IncN) = 4 * CT * (X - 1) ^ 2 * (dielongueur - Pref_Flow_Line(IncN)) ^ 2 * xtemp / (dielongueur ^ 4 * X * L31(IncN) ^ 2 * CST) * ((g - 1) / L33(IncN) ^ (2 * g + 2) + L33(IncN) ^ (-g - 1) * dielongueur ^ 2 * L31(IncN) / (2 * (1 - X) * (dielongueur - Pref_Flow_Line(IncN)) ^ 2) - CT * (2 * n * CT + t) / (xtemp * L33(IncN) ^ (2 * g + 2)) - L31(IncN) * (g + 1) / L33(IncN) ^ (g + 2))

                    L13(IncN) = L13(IncN) * a
                    L33_11(IncN) = L33_11(IncN) * a
                    L_11_31(IncN) = L_11_31(IncN) * a

                    ' At the mid-plane only, the symmetric part is formed and the equivalent
                    ' strain rate sqrt(2/3·(2Dxx² + Dxz² + Dzx²)) is summed over all increments.
                    If noeuds = 0 Then
                        Dxx(IncN) = 0.5 * (L13(IncN) + L13(IncN))
                        Dxz(IncN) = 0.5 * (L33_11(IncN) + L_11_31(IncN))
                        Dzx(IncN) = 0.5 * (L_11_31(IncN) + L33_11(IncN))
                        LXXT = LXXT + Math.Sqrt(2 / 3 * (2 * Dxx(IncN) * Dxx(IncN) + Dxz(IncN) * Dxz(IncN) + Dzx(IncN) * Dzx(IncN)))
                    End If

                    Lzz(IncN) = 0
                    ' Horizontal speed along the flow line; Lzz is zero, so the (1 + Lzz) factor
                    ' in Vz is 1.
                    Vx(IncN) = L11(IncN) * xtemp / CST
                    Vz(IncN) = 2 * CST * b * (1 + Lzz(IncN)) * Yref_Flow_Line(IncN) * L11(IncN) * (1 - X) * (Pref_Flow_Line(IncN) - dielongueur) / L33(IncN) ^ g / dielongueur ^ 2 / L33(IncN) / L31(IncN)

                Next

                If noeuds = 0 Then
                    lbl_LXX.Text = Math.Round(LXXT, 3)
                End If

                ' DataBindXY replaces the series points, so a recalculation overwrites the
                ' previous curves instead of adding to them.
                Chart1.Series(Q - 1).Points.DataBindXY(Pref_Flow_Line, L13)
                Chart1.ChartAreas(0).AxisX.Title = "x (mm)"
                Chart1.Titles(0).Text = "Lxx (1/s)"
                Chart2.Series(Q - 1).Points.DataBindXY(Pref_Flow_Line, L_11_31)
                Chart2.ChartAreas(0).AxisX.Title = "x (mm)"
                Chart2.Titles(0).Text = "Lzx (1/s)"
                Chart3.Series(Q - 1).Points.DataBindXY(Pref_Flow_Line, L33_11)
                Chart3.ChartAreas(0).AxisX.Title = "x (mm)"
                Chart3.Titles(0).Text = "Lxz (1/s)"
                Chart4.Series(Q - 1).Points.DataBindXY(Pref_Flow_Line, Yref_Flow_Line)
                Chart4.ChartAreas(0).AxisX.Title = "x (mm)"
                Chart4.Titles(0).Text = "Flow lines"
                Chart5.Series(Q - 1).Points.DataBindXY(Pref_Flow_Line, Vx)
                Chart5.ChartAreas(0).AxisX.Title = "x (mm)"
                Chart5.Titles(0).Text = "Vx (mm/s)"
                Chart6.Series(Q - 1).Points.DataBindXY(Pref_Flow_Line, Vz)
                Chart6.ChartAreas(0).AxisX.Title = "x (mm)"
                Chart6.Titles(0).Text = "Vz (mm/s)"
            Next


            ' Ten series, indices 0 to 9: the nine nodes and the entry-point line.
            For I = 0 To 9 Step 1
                Chart1.Series(I).ToolTip = "#VALX" & vbCrLf & "#VALY"
                Chart2.Series(I).ToolTip = "#VALX" & vbCrLf & "#VALY"
                Chart3.Series(I).ToolTip = "#VALX" & vbCrLf & "#VALY"
                Chart4.Series(I).ToolTip = "#VALX" & vbCrLf & "#VALY"
                Chart5.Series(I).ToolTip = "#VALX" & vbCrLf & "#VALY"
                Chart6.Series(I).ToolTip = "#VALX" & vbCrLf & "#VALY"
                Chart6.Series(I).ToolTip = "#VALX" & vbCrLf & "#VALY"
            Next

            Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "0.0"
            Chart2.ChartAreas(0).AxisX.LabelStyle.Format = "0.0"
            Chart3.ChartAreas(0).AxisX.LabelStyle.Format = "0.0"
            Chart4.ChartAreas(0).AxisX.LabelStyle.Format = "0.0"
            Chart5.ChartAreas(0).AxisX.LabelStyle.Format = "0.0"
            Chart6.ChartAreas(0).AxisX.LabelStyle.Format = "0.0"

            'calcul pour la position du point d'entrée
            'Déclaration et initialisation avant calcul
            Q = Q + 1
            ' The entry position is a percentage of half the exit thickness: 50% with exit
            ' thickness 8 gives CT = 2 mm above the mid-plane.
            CT = ExitThick / 2 * NUD_entrypos.Value / 100
            xtemp = n * CT * (CT) + t * CT + [to]
            EQVM = 0
            ReDim L11(P - 1)
            ReDim L13(P - 1)
            ReDim L_11_31(P - 1)
            ReDim L33_11(P - 1)
            ReDim L31(P - 1)
            ReDim L33(P - 1)
            ReDim Lzz(P - 1)

            ReDim Yref_Flow_Line(P - 1)
            ReDim Pref_Flow_Line(P - 1)
            ReDim Vx(P - 1)
            ReDim Vz(P - 1)

            'On calcule ici les tenseurs gradient de la vitesse pour chaque increment.
            'Ces tenseurs sont exportés dans le fichier de sortie

            a = dielongueur / b / P * X

            ' One 3×3 tensor per increment for the entry-point flow line, in increment order,
            ' passed to the output file writer.
            Dim velocity_gradient As New List(Of Single(,))
            Dim Epaisseur As New List(Of Single)

            For IncN = 0 To P - 1 Step 1
                Pref_Flow_Line(IncN) = (IncN) * (dielongueur + d) / P - (d)
                Yref_Flow_Line(IncN) = CT / X * (1 + (X + (1 - X) * (Pref_Flow_Line(IncN) - dielongueur) ^ 2 / dielongueur ^ 2) ^ (-g)) ^ (-1 / g)
                L33(IncN) = X + (1 - X) * (Pref_Flow_Line(IncN) - dielongueur) ^ 2 / dielongueur ^ 2
                L31(IncN) = 1 / (L33(IncN) ^ g) + 1
                L11(IncN) = L31(IncN) ^ (1 / g)

                CST = ((X ^ -g + 1) ^ (1 / g))

                L13(IncN) = 2 * L11(IncN) * (X - 1) * (Pref_Flow_Line(IncN) - dielongueur) * (3 * n * (CT ^ 2) + 2 * t * CT + [to]) / (dielongueur ^ 2 * L31(IncN) * CST * L33(IncN) ^ (g + 1))
                L33_11(IncN) = X * (L11(IncN) ^ 2) * (2 * n * CT + t) / CST
                L_11_31(IncN) = 4 * CT * (X - 1) ^ 2 * (dielongueur - Pref_Flow_Line(IncN)) ^ 2 * xtemp / (dielongueur ^ 4 * X * L31(IncN) ^ 2 * CST) * ((g - 1) / L33(IncN) ^ (2 * g + 2) + L33(IncN) ^ (-g - 1) * dielongueur ^ 2 * L31(IncN) / (2 * (1 - X) * (dielongueur - Pref_Flow_Line(IncN)) ^ 2) - CT * (2 * n * CT + t) / (xtemp * L33(IncN) ^ (2 * g + 2)) - L31(IncN) * (g + 1) / L33(IncN) ^ (g + 2))
                L13(IncN) = L13(IncN) * a
                L33_11(IncN) = L33_11(IncN) * a
                L_11_31(IncN) = L_11_31(IncN) * a

                ' Rows are x, y, z with the y row and column zero and Lzz set to −Lxx, so every
                ' tensor has zero trace.
                velocity_gradient.Add(New Single(,) {{L13(IncN), 0, L33_11(IncN)}, {0, 0, 0}, {L_11_31(IncN), 0, -L13(IncN)}})

                ' One entry per tensor, always 1, so the two lists stay the same length.
                Epaisseur.Add(1)
                Lzz(IncN) = 0
                Vx(IncN) = L11(IncN) * xtemp / CST
                Vz(IncN) = 2 * CST * b * (1 + Lzz(IncN)) * Yref_Flow_Line(IncN) * L11(IncN) * (1 - X) * (Pref_Flow_Line(IncN) - dielongueur) / L33(IncN) ^ g / dielongueur ^ 2 / L33(IncN) / L31(IncN)

            Next

            Chart1.Series(Q - 1).Points.DataBindXY(Pref_Flow_Line, L13)
            Chart2.Series(Q - 1).Points.DataBindXY(Pref_Flow_Line, L_11_31)
            Chart3.Series(Q - 1).Points.DataBindXY(Pref_Flow_Line, L33_11)
            Chart4.Series(Q - 1).Points.DataBindXY(Pref_Flow_Line, Yref_Flow_Line)
            Chart5.Series(Q - 1).Points.DataBindXY(Pref_Flow_Line, Vx)
            Chart6.Series(Q - 1).Points.DataBindXY(Pref_Flow_Line, Vz)
            ' Circle markers on the entry-point series stay invisible because their colour is
            ' transparent.
            Chart1.Series(Q - 1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            Chart2.Series(Q - 1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            Chart3.Series(Q - 1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            Chart4.Series(Q - 1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            Chart5.Series(Q - 1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            Chart6.Series(Q - 1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            Chart1.Series(Q - 1).MarkerColor = Color.Transparent
            Chart2.Series(Q - 1).MarkerColor = Color.Transparent
            Chart3.Series(Q - 1).MarkerColor = Color.Transparent
            Chart4.Series(Q - 1).MarkerColor = Color.Transparent
            Chart5.Series(Q - 1).MarkerColor = Color.Transparent
            Chart6.Series(Q - 1).MarkerColor = Color.Transparent

            'Ecriture du fichier pour rolling
            Dim angle As Single
            ' The rotation angle and axis come straight from the controls and are passed unchanged
            ' to the writer along with the "Rolling" tag and the opposite-sign checkbox.
            Dim axe_x As Single
            Dim axe_y As Single
            Dim axe_z As Single

            'Ici on ajoute les possibilités de rotation
            angle = NUD_Rot_Angle_roll.Value
            axe_x = NUD_Rot_Axe_X_roll.Value
            axe_y = NUD_Rot_Axe_Y_roll.Value
            axe_z = NUD_Rot_Axe_Z_roll.Value

            ' Writes only when a caller set flagwrite_roll just before this call;
            ' flagwrite_roll_add is passed through to the writer.
            If flagwrite_roll = True Then
                write_vel_file(velocity_gradient,
                           Epaisseur,
                           flagwrite_roll_add,
                           angle, axe_x, axe_y, axe_z, "Rolling", CB_opposite_roll.Checked)
            End If

        End If

        ' Both write flags are cleared on every call, including when inputs were incomplete, so
        ' later recalculations from text changes never rewrite the file.
        flagwrite_roll = False
        flagwrite_roll_add = False


    End Sub

    ''' <summary>
    ''' flagtot is true only when the title, both speeds and the speed ratio are all valid.
    ''' </summary>
    Private Sub autoriserolling()
        'Tester pour la permission de calcul rolling
        If flagtitle And flagspeedup And flagspeedlow And flagspeedratio Then
            flagtot = True
        Else : flagtot = False
        End If

    End Sub

    ''' <summary>
    ''' Cancelling the dialog leaves the working folder and output path unchanged; otherwise the
    ''' output name is joined to the chosen folder with a backslash.
    ''' </summary>
    Private Sub Browse_Click(sender As Object, e As EventArgs)
        If FolderBrowserDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If
        workingdir = FolderBrowserDialog1.SelectedPath
        outfull = FolderBrowserDialog1.SelectedPath() & "\" & outputfile
        TB_file.Text = outfull
    End Sub

    ''' <summary>
    ''' Each text change revalidates the upper speed, recomputes the roll parameters and then
    ''' refreshes flagtot.
    ''' </summary>
    Private Sub TB_Speed_Upper_TextChanged(sender As Object, e As EventArgs) Handles TB_Speed_Upper.TextChanged
        If IsNumeric(TB_Speed_Upper.Text) Then
            ' On non-numeric text Speedupper keeps its last value but the flag goes false, so
            ' calculparamgros does nothing.
            Speedupper = TB_Speed_Upper.Text
            ' The image shows green when the speed is within [minspeed, maxspeed], red otherwise.
            If Speedupper >= minspeed And Speedupper <= maxspeed Then
                PB_SpeedUpper.Image = My.Resources.VERT
                flagspeedup = True
                If flagspeedlow Then
                    ' Ratio is updated only if the lower speed is also valid; Single division by
                    ' zero gives infinity instead of an error, and the next check replaces that
                    ' with 0.
                    speedratio = Speedupper / speedlower
                    If speedlower = 0 Then
                        speedratio = 0
                    End If
                    TB_speedratio.Text = speedratio.ToString
                End If
            Else
                PB_SpeedUpper.Image = My.Resources.ROUGE
                flagspeedup = False
            End If
        Else
            PB_SpeedUpper.Image = My.Resources.ROUGE
            flagspeedup = False
        End If
        ' Runs on every keystroke, so intermediate values typed into the box are computed and
        ' charted too.
        calculparamgros()
        autoriserolling()
    End Sub

    ''' <summary>
    ''' Mirror of the upper-speed handler for the lower roll, with the same range check, ratio
    ''' update and recalculation order.
    ''' </summary>
    Private Sub TB_Speed_Lower_TextChanged(sender As Object, e As EventArgs) Handles TB_Speed_Lower.TextChanged
        If IsNumeric(TB_Speed_Lower.Text) Then
            ' Implicit conversion of the text to the numeric field; reached only after IsNumeric
            ' accepts the text.
            speedlower = TB_Speed_Lower.Text
            If speedlower >= minspeed And speedlower <= maxspeed Then
                PB_SpeedLower.Image = My.Resources.VERT
                flagspeedlow = True
                If flagspeedup Then
                    speedratio = Speedupper / speedlower
                    If speedlower = 0 Then
                        speedratio = 0
                    End If
                    TB_speedratio.Text = speedratio.ToString
                End If
            Else
                PB_SpeedLower.Image = My.Resources.ROUGE
                flagspeedlow = False
            End If
        Else
            PB_SpeedLower.Image = My.Resources.ROUGE
            flagspeedlow = False
        End If
        ' Recalculates even when the value was rejected; the false flag makes calculparamgros skip
        ' its body.
        calculparamgros()
        autoriserolling()
    End Sub
End Class
