' Plots, on Chart1, the tilt less each plane's Bragg angle against rotation angle over a full
' turn, for every plane in plan_h, plan_k and plan_l and every symmetry-equivalent variant from
' the first symmetry table. calculation adds one entry per variant to listpole and to the parallel
' lists listcolor, listtaille and listhalo, and one point series per variant. It then recounts the
' checked reflector nodes into nbplan_to_plot for the next run. update_value shows or hides the
' fourth hexagonal index, and the limit controls rebuild the reflector families only while
' active_interface is True.
Imports System.Drawing.Imaging

Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.Math


Partial Public Class ECCI_Diffraction_Condition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' nbplan_to_plot is read as it stands on entry and is recounted only at the end, so plan_h,
    ''' plan_k and plan_l must already hold at least that many entries.
    ''' </summary>
    Private Sub calculation()
        Dim dh, dk, dl, hh, kk, ll, jj, gi, g1, g2 As Single
        Dim c_step_angle As Single = NUD_step_Angle.Value
        Dim i As Integer
        Dim myT As Single
        Dim teta(), telta(), myphi1 As IEnumerable(Of Single)
        Dim ikk As Integer
        Dim myangle As Single
        ' With a 1° step, Int(360) - 1 gives 359 steps, so the angle and tilt arrays hold 359
        ' points per curve.
        Dim nb_steps As Integer = Int((360 / c_step_angle)) - 1

        listpole.Clear()
        listcolor.Clear()
        listtaille.Clear()
        listhalo.Clear()
        Chart1.Series.Clear()

        Dim com As Integer = -1
        Dim ii, jjj As Integer
        For ii = 0 To nbplan_to_plot - 1

            hh = plan_h(ii)
            kk = plan_k(ii)
            ll = plan_l(ii)
            Dim temp_norm As Single = Math.Sqrt((hh * hh + kk * kk + ll * ll))
            hh = hh ' no normalisation because we will normalise later with the symmetric table 
            kk = kk
            ll = ll

            Dim YZYZ(2, 2), YRT(2, 2), yasg(2, 2), phi11 As Single
            phi11 = 0
            Dim phi22 As Single = 0
            Dim phi33, ch1, ch2, ch3 As Single
            phi33 = 0
            ' All three Euler angles are zero here, so YRT depends only on symmetry row jjj of
            ' LesMatSyms(0).
            YZYZ = Public_Functions.EULER(phi11, phi22, phi33)

            Dim sy As Integer = LesMatSyms(0).Rows.Count

            ' Every variant of this plane reuses and overwrites these arrays before they are bound
            ' to its own series.
            ReDim angle(nb_steps - 1)
            ReDim tilt(nb_steps - 1)
            Dim tiltmin As Single = 10 ^ 6
            Dim anglemin As Single = 10 ^ 6
            For jjj = 0 To LesMatSyms(0).Rows.Count - 1
                ' com runs across all planes and all variants, so each series gets a distinct
                ' name.
                com += 1
                'เปลี่ยนทิศระนาบให้ตรงกับสมมาตรและตามแนว X
                YRT = Public_Functions.MULTMATtable(YZYZ, LesMatSyms(0), jjj)
                ' Each component is a column of YRT dotted with the original indices. hh, kk and
                ' ll were saved before this loop, so each variant starts from the input plane even
                ' though plan_h(ii) is overwritten below.
                ch1 = YRT(0, 0) * hh + YRT(1, 0) * kk + YRT(2, 0) * ll
                ch2 = YRT(0, 1) * hh + YRT(1, 1) * kk + YRT(2, 1) * ll
                ch3 = YRT(0, 2) * hh + YRT(1, 2) * kk + YRT(2, 2) * ll

                Dim ch1new, ch2new, ch3new As Single
                ' Components below 0.001 in size are replaced: ch1 always becomes +0.001, while
                ' ch2 and ch3 keep their sign, and an exact zero stays 0 because Sign(0) is 0.
                If (Abs(ch1) < 0.001) Then
                    ch1new = 0.001
                Else
                    ch1new = ch1
                End If
                If (Abs(ch2) < 0.001) Then
                    ch2new = 0.001 * Sign(ch2)
                Else
                    ch2new = ch2
                End If
                If (Abs(ch3) < 0.001) Then
                    ch3new = 0.001 * Sign(ch3)
                Else
                    ch3new = ch3
                End If
                ' After the method returns, plan_h(ii), plan_k(ii) and plan_l(ii) hold the last
                ' symmetry variant, not the input indices.
                plan_h(ii) = ch1new
                plan_k(ii) = ch2new
                plan_l(ii) = ch3new


                Dim temppole As New vecteur
                'preparation pour le tableau
                temppole.X = plan_h(ii)
                temppole.Y = plan_k(ii)
                temppole.Z = plan_l(ii)

                listpole.Add(temppole)

                ' Bragg angle of this plane, subtracted from every tilt below.
                dhkl = asy / Math.Sqrt((plan_h(ii) ^ 2 + plan_k(ii) ^ 2 + plan_l(ii) ^ 2))
                ' This is the relativistically corrected electron wavelength, in nm when tension
                ' is the accelerating voltage in volts.
                lambda = 1.23 / Math.Sqrt(tension + tension * tension * 10 ^ -6)
                ' Math.Asin returns NaN when lambda exceeds 2·dhkl, and that NaN then carries into
                ' every tilt of this variant.
                bragg = Math.Asin(lambda / 2.0 / dhkl) * 180 / PI

                For ikk = 0 To nb_steps - 1

                    ' Angles are centred on zero by subtracting nb_steps/2. With 359 steps of 1°,
                    ' ikk = 0 gives -179.5° and ikk = 358 gives 178.5°.
                    myangle = (ikk - nb_steps / 2) * PI / 180 * c_step_angle

                    angle(ikk) = (myangle) * 180 / PI

                    ' Math.Sin and Math.Cos take radians, so tini, phi1, phi and phi2 must already
                    ' be in radians. Atan keeps the raw tilt within ±90°, so after subtracting
                    ' bragg each value lies in [-90 - bragg, 90 - bragg].
                    tilt(ikk) = -(Math.Atan((-Math.Sin(tini) * plan_k(ii) * Math.Cos(myangle) * Math.Sin(phi2) * Math.Sin(phi1) -
                             Math.Sin(tini) * plan_h(ii) * Math.Cos(myangle) * Math.Sin(phi2) * Math.Cos(phi1) +
                             Math.Sin(tini) * plan_l(ii) * Math.Sin(myangle) * Math.Sin(phi2) * Math.Sin(phi) +
                             Math.Sin(tini) * plan_l(ii) * Math.Cos(myangle) * Math.Cos(phi2) * Math.Sin(phi) +
                             Math.Sin(tini) * plan_k(ii) * Math.Sin(myangle) * Math.Cos(phi2) * Math.Sin(phi1) +
                             Math.Sin(tini) * plan_h(ii) * Math.Sin(myangle) * Math.Cos(phi2) * Math.Cos(phi1) -
                             Math.Sin(tini) * plan_h(ii) * Math.Sin(myangle) * Math.Sin(phi2) * Math.Cos(phi) * Math.Sin(phi1) -
                             Math.Sin(tini) * plan_h(ii) * Math.Cos(myangle) * Math.Cos(phi2) * Math.Cos(phi) * Math.Sin(phi1) +
                             Math.Sin(tini) * plan_k(ii) * Math.Sin(myangle) * Math.Sin(phi2) * Math.Cos(phi) * Math.Cos(phi1) +
                             Math.Sin(tini) * plan_k(ii) * Math.Cos(myangle) * Math.Cos(phi2) * Math.Cos(phi) * Math.Cos(phi1) -
                             Math.Cos(tini) * plan_h(ii) * Math.Sin(phi) * Math.Sin(phi1) +
                             Math.Cos(tini) * plan_k(ii) * Math.Sin(phi) * Math.Cos(phi1) -
                             Math.Cos(tini) * plan_l(ii) * Math.Cos(phi)) /
                    (-Math.Cos(tini) * plan_l(ii) * Math.Sin(myangle) * Math.Sin(phi2) * Math.Sin(phi) -
                     Math.Cos(tini) * plan_l(ii) * Math.Cos(myangle) * Math.Cos(phi2) * Math.Sin(phi) +
                     Math.Cos(tini) * plan_k(ii) * Math.Cos(myangle) * Math.Sin(phi2) * Math.Sin(phi1) -
                     Math.Cos(tini) * plan_k(ii) * Math.Sin(myangle) * Math.Cos(phi2) * Math.Sin(phi1) +
                     Math.Cos(tini) * plan_h(ii) * Math.Cos(myangle) * Math.Sin(phi2) * Math.Cos(phi1) -
                     Math.Cos(tini) * plan_h(ii) * Math.Sin(myangle) * Math.Cos(phi2) * Math.Cos(phi1) -
                     Math.Sin(tini) * plan_l(ii) * Math.Cos(phi) -
                     Math.Cos(tini) * plan_k(ii) * Math.Sin(myangle) * Math.Sin(phi2) * Math.Cos(phi) * Math.Cos(phi1) -
                     Math.Cos(tini) * plan_k(ii) * Math.Cos(myangle) * Math.Cos(phi2) * Math.Cos(phi) * Math.Cos(phi1) +
                     Math.Cos(tini) * plan_h(ii) * Math.Sin(myangle) * Math.Sin(phi2) * Math.Cos(phi) * Math.Sin(phi1) +
                     Math.Cos(tini) * plan_h(ii) * Math.Cos(myangle) * Math.Cos(phi2) * Math.Cos(phi) * Math.Sin(phi1) -
                     Math.Sin(tini) * plan_h(ii) * Math.Sin(phi) * Math.Sin(phi1) +
                     Math.Sin(tini) * plan_k(ii) * Math.Sin(phi) * Math.Cos(phi1))) * 180 / PI) - bragg


                    If (Abs(tilt(ikk)) <= tiltmin) Then
                        tiltmin = Abs(tilt(ikk))
                        myT = angle(ikk)
                    End If
                    If (Abs(angle(ikk)) <= anglemin) Then
                        anglemin = Abs(angle(ikk))
                        myT = tilt(ikk)
                    End If
                Next
                Chart1.Series.Add(com.ToString)
                ' The colour is indexed by ii, so all symmetry variants of one plane share a
                ' colour.
                Chart1.Series(com.ToString).Color = ModulepublicDeclarations.labels_clusters_couleurs(ii)
                listcolor.Add(ModulepublicDeclarations.labels_clusters_couleurs(ii))
                listtaille.Add(8)
                listhalo.Add(False)

                If (LaSym = "HEXAGONAL") Then
                    ' These four rounded indices are shown only in the tooltip. The third is
                    ' forced to -(dh + dk), and CInt rounds halves to the nearest even integer.
                    dh = CInt((Math.Sqrt(3) * plan_h(ii) - plan_k(ii)) / 2)
                    dk = CInt(plan_k(ii))
                    dl = CInt(-dh - dk)
                    gi = CInt(plan_l(ii) * ccsy)

                    dhkl = asy / Math.Sqrt((plan_h(ii) ^ 2 + plan_k(ii) ^ 2 + plan_l(ii) ^ 2))

                    lambda = 1.23 / Math.Sqrt(tension + tension * tension * 10 ^ -6)
                    bragg = Math.Asin(lambda / 2.0 / dhkl) * 180 / PI

                    ' #VALX and #VALY are chart keywords that the chart replaces with the hovered
                    ' point's rotation angle and tilt.
                    Chart1.Series(com.ToString).ToolTip = "#VALX" & Chr(13) & Chr(10) & "#VALY" & Chr(13) & Chr(10) & "(" & dh.ToString & " " & dk.ToString & " " & dl.ToString & " " & gi.ToString & ")" & Chr(13) & Chr(10) & bragg.ToString
                Else
                    Chart1.Series(com.ToString).ToolTip = "#VALX" & Chr(13) & Chr(10) & "#VALY" & Chr(13) & Chr(10) & "(" & CInt(plan_h(ii)).ToString & " " & CInt(plan_k(ii)).ToString & " " & CInt(plan_l(ii)).ToString & ")" & Chr(13) & Chr(10) & bragg.ToString
                End If

                Chart1.Series(com.ToString).ChartType = DataVisualization.Charting.SeriesChartType.FastPoint
                Chart1.Series(com.ToString).MarkerSize = 2

                ' The curve takes angle as X and tilt as Y, one point per rotation step.
                Chart1.Series(com.ToString).Points.DataBindXY(angle, tilt)

            Next

        Next 'ii
        Chart1.ChartAreas(0).AxisX.Interval = 20
        Chart1.ChartAreas(0).AxisX.RoundAxisValues()
        Chart1.ChartAreas(0).AxisY.Interval = 10

        Chart1.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
        Chart1.ChartAreas(0).CursorY.IsUserSelectionEnabled = True
        Chart1.ChartAreas(0).AxisX.ScaleView.Zoomable = True
        Chart1.ChartAreas(0).AxisY.ScaleView.Zoomable = True

        Chart1.ChartAreas(0).CursorX.AutoScroll = True
        Chart1.ChartAreas(0).CursorY.AutoScroll = True
        ' The readouts are reset to "-" because none of them refer to the newly drawn curves.
        lbl_ROT.Text = "-"
        lbl_TILT.Text = "-"
        lbl_g.Text = "-"
        lbl_braggg.Text = "-"
        nbplan_to_plot = 0
        ' The n-th checked node gets palette colour n-1, the same index that gives plane ii its
        ' series colour.
        For Each myitem In TreeView_reflectors.Nodes

            If (myitem.checked) Then
                nbplan_to_plot += 1
                myitem.ForeColor = ModulepublicDeclarations.labels_clusters_couleurs(nbplan_to_plot - 1)
            End If
        Next

    End Sub
    Private Sub update_value()

        If (LaSym = "HEXAGONAL") Then
            lbl_4ind.Visible = True
            lbl_hkil.Visible = True

            ' The hexagonal third index is i = -(h + k). For example, H = 1 and K = 0 show -1.
            lbl_4ind.Text = (-Convert.ToSingle(NUD_H.Value) - Convert.ToSingle(NUD_K.Value)).ToString

            ' Label12 and NUD_L move 20 px right to make room for the extra index, and the Else
            ' branch moves them back.
            Label12.Location = New Point(171, 463)
            NUD_L.Location = New Point(188, 462)
        Else
            lbl_4ind.Visible = False
            lbl_hkil.Visible = False

            Label12.Location = New Point(151, 463)
            NUD_L.Location = New Point(168, 462)
        End If

    End Sub
    Private Sub read_phases2()

    End Sub
    Private Sub NUD_dhkl_limit_ValueChanged(sender As Object, e As EventArgs) Handles NUD_max_indices.ValueChanged, NUD_fact_struct_limit.ValueChanged, NUD_dhkl_limit.ValueChanged
        ' Changes made while active_interface is False do not rebuild the reflector families.
        If (Me.active_interface = True) Then
            actualise_phase_famille()
        End If
    End Sub

End Class
