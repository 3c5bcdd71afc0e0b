' Drives the coefficient summary window. On load, a large negative odd Lmax leads to a reduced
' view with no chart. Otherwise the routine computes per-degree mean coefficient magnitudes and a
' texture index from the shared lo_CLMN record, then fills the labels, the tree view and the
' chart. The tree builder reads Texture_Index, so the load routine must set it first. Buttons open
' other plotting windows, and the rotation button turns the entered axis-angle or Euler values
' into a rotation computed through Lo_xipf_trace, which can then be saved. Lbl_Rotation_Done keeps
' a text history of rotations that is reset to its prefix on each load.
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class ODF_CLMN
    Inherits System.Windows.Forms.Form

    Private Sub ODF_CLMN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Labelx(), Navg(), notNav() As Single
        Dim LEGENDFONT As Font
        Dim min_x, max_x, min_Y, max_Y As Single
        Me.Label1.Text = FileSansExt
        ' An lmaxi below -1000 marks coefficients as unavailable, and the label below reports a
        ' *.GRD import. The coefficient-based controls are disabled, the chart is hidden and the
        ' routine exits before any coefficient array is read.
        If lo_CLMN.lmaxi < -1000 Then
            Me.TEX_Btn_Plot_PF.Enabled = False
            TEX_Btn_Plot_IPF.Enabled = False
            TEX_Btn_Plot_Compo.Enabled = False
            Panel8.Enabled = False
            Chart_ODF.Visible = False
            ' The same below -1000 sentinel on Fdeg_Max and Fdeg_Min means not computed and is
            ' shown as nc, here and again in the full path.
            If lo_CLMN.Fdeg_Max < -1000 Then
                Lbl_Fdeg_Max.Text = "Maximum Intensity: nc"
            Else
                Lbl_Fdeg_Max.Text = "Maximum Intensity: " & Math.Round(lo_CLMN.Fdeg_Max, 2).ToString
            End If
            If lo_CLMN.Fdeg_Min < -1000 Then
                Lbl_Fdeg_Min.Text = "Minimum Intensity: nc"
            Else
                Lbl_Fdeg_Min.Text = "Minimum Intensity: " & Math.Round(lo_CLMN.Fdeg_Min, 2).ToString
            End If
            Lbl_Som_Neg.Text = ""
            lbl_Texture_Index.Text = "Data imported from *.GRD file."
            Lbl_Isotropic_Part.Text = ""
            Lbl_Lmaxp.Text = ""
            Lbl_Lmaxpp.Text = ""
            Lbl_Lmaxi.Text = ""
            Lbl__CLMN_Phase.Text = ("Phase: " & Math.Round(lo_CLMN.la_phase.latt_a, 3).ToString & " - " & Math.Round(lo_CLMN.la_phase.Latt_b, 3).ToString & " - " & Math.Round(lo_CLMN.la_phase.latt_c, 3).ToString & " | " & Math.Round(lo_CLMN.la_phase.latt_al, 3).ToString & " - " & Math.Round(lo_CLMN.la_phase.latt_be, 3).ToString & " - " & Math.Round(lo_CLMN.la_phase.latt_ga, 3).ToString)
            Exit Sub
        End If
        TEX_Btn_Plot_PF.Enabled = True
        TEX_Btn_Plot_IPF.Enabled = True
        TEX_Btn_Plot_Compo.Enabled = True
        Panel8.Enabled = True
        With lo_CLMN
            ' Labelx gets one slot per plotted degree, 2 up to lmaxpp, so it has lmaxpp - 1
            ' entries.
            ReDim Labelx(0 To .lmaxpp - 2)
            ReDim Navg(0 To 45)
            ReDim notNav(0 To 45)
            Dim Navg_Temp(), notNav_Temp() As Single
            Dim Compteur As Integer = 0
            Dim Compteur_R As Integer = 0
            Dim Compteur_I As Integer = 0
            ' CLMN_R and CLMN_I are read as consecutive blocks of 46 x 46 = 2116 values per index
            ' l, and Compteur keeps running across blocks. Navg(l) and notNav(l) become the mean
            ' absolute value of the entries above 1e-4, so zero slots do not dilute the mean.
            ' Example: a block holding 0.3, -0.1 and zeros gives (0.3 + 0.1) / 2 = 0.2.
            For l = 0 To 45
                Compteur_R = 0
                Compteur_I = 0
                For m = 0 To 45
                    For n = 0 To 45
                        If Math.Abs(.CLMN_R(Compteur)) > 0.0001 Then
                            Navg(l) = Navg(l) + Math.Abs(.CLMN_R(Compteur))
                            Compteur_R += 1
                        End If
                        If Math.Abs(.CLMN_I(Compteur)) > 0.0001 Then
                            notNav(l) = notNav(l) + Math.Abs(.CLMN_I(Compteur))
                            Compteur_I += 1
                        End If
                        Compteur += 1
                    Next n
                Next m
                ' A block with no entry above the threshold gets -1, which lies below the Y axis
                ' minimum of 0 set for the chart.
                If Compteur_R > 0 Then
                    Navg(l) = Navg(l) / Compteur_R
                Else
                    Navg(l) = -1
                End If
                If Compteur_I > 0 Then
                    notNav(l) = notNav(l) / Compteur_I
                Else
                    notNav(l) = -1
                End If
            Next l

            'Calcul de l'index de texture de l'échantillon
            Dim q_i_cube As Double
            Dim Delta_l As Integer
            q_i_cube = 1
            Dim Somme_l, Var_p As Double
            Dim Q_pp(,,) As Single
            Dim Q_pn(,,) As Single
            ' The third dimension spans 47 blocks, l = 0..46. Delta_l fills n fastest, then m,
            ' then l, matching the flat block layout read above.
            ReDim Q_pp(0 To 45, 0 To 45, 0 To 46)
            ReDim Q_pn(0 To 45, 0 To 45, 0 To 46)
            Delta_l = -1
            For l = 0 To 46
                For m = 0 To 45
                    For n = 0 To 45
                        Delta_l += 1
                        Q_pp(n, m, l) = .CLMN_R(Delta_l)
                        Q_pn(n, m, l) = .CLMN_I(Delta_l)
                    Next n
                Next m
            Next l

            ' Texture index = 1 + sum over l of Somme_l / (2L + 1) with L = l + 1. Somme_l adds
            ' squared real and imaginary parts of Q(l, n, p) for n = 0..l and p = 0..l+1,
            ' weighting p = 0 once and p > 0 twice. For l = 0 the terms are n = 0 with p = 0 and
            ' 1, divided by 3. Here the first array index is l, the second n and the third p.
            For l = 0 To 45
                Somme_l = 0.0#
                For p = 0 To l + 1
                    If p = 0 Then
                        Var_p = 1
                    Else
                        Var_p = 2
                    End If
                    For n = 0 To l
                        Somme_l = Somme_l + Var_p * ((Q_pp(l, n, p) * Q_pp(l, n, p)) + (Q_pn(l, n, p) * Q_pn(l, n, p)))
                    Next n
                Next p
                q_i_cube = q_i_cube + (Somme_l / ((2 * (l + 1)) + 1))
            Next l
            ' Must be stored before rempli_tree_view_CLMN runs, since the tree displays this
            ' value.
            .Texture_Index = CSng(q_i_cube)


            ' Only indexes 0..lmaxpp-2 of the means are kept, and Navg(i) is paired with Labelx(i)
            ' = i + 2. For example, lmaxpp = 22 keeps 21 points plotted at l = 2..22.
            ReDim Preserve Navg(0 To .lmaxpp - 2)
            ReDim Preserve notNav(0 To .lmaxpp - 2)
            For i = 0 To .lmaxpp - 2
                Labelx(i) = i + 2
            Next i
            ReDim notNav_Temp(0 To .Nb_Iteration - 1)
            ReDim Navg_Temp(0 To .Nb_Iteration - 1)
            For i = 0 To .Nb_Iteration - 1
                notNav_Temp(i) = i + 1
                Navg_Temp(i) = .Sum_Neg_Values(i)
            Next i

            Call rempli_tree_view_CLMN(lo_CLMN.la_phase)

            If lo_CLMN.Fdeg_Max < -1000 Then
                Lbl_Fdeg_Max.Text = "Maximum Intensity: nc"
            Else
                Lbl_Fdeg_Max.Text = "Maximum Intensity: " & Math.Round(lo_CLMN.Fdeg_Max, 2).ToString
            End If
            If lo_CLMN.Fdeg_Min < -1000 Then
                Lbl_Fdeg_Min.Text = "Minimum Intensity: nc"
            Else
                Lbl_Fdeg_Min.Text = "Minimum Intensity: " & Math.Round(lo_CLMN.Fdeg_Min, 2).ToString
            End If

            ' Sum_Neg_Values is indexed at Nb_Iteration - 1, which is -1 when no iteration is
            ' recorded. An out-of-range or missing entry raises an exception, and the label falls
            ' back to N/A.
            Try
                Lbl_Som_Neg.Text = "Sum of negative values: " & Math.Round(.Sum_Neg_Values(.Nb_Iteration - 1), 2).ToString
            Catch ex As Exception
                Lbl_Som_Neg.Text = "Sum of negative values: N/A"
            End Try

            lbl_Texture_Index.Text = "Texture Index: " & Math.Round(.Texture_Index, 3).ToString
            Lbl_Isotropic_Part.Text = "Isotropic Part: " & Math.Round(.Isotropic_Part, 2).ToString
            Lbl_Lmaxp.Text = "Lmax even: " & Math.Round(.Lmaxp, 2).ToString
            Lbl_Lmaxpp.Text = "Lmax even positivity: " & Math.Round(.lmaxpp, 2).ToString
            Lbl_Lmaxi.Text = "Lmax odd: " & Math.Round(.lmaxi, 2).ToString
            Lbl__CLMN_Phase.Text = ("Phase: " & Math.Round(.la_phase.latt_a, 3).ToString & " - " & Math.Round(.la_phase.Latt_b, 3).ToString & " - " & Math.Round(.la_phase.latt_c, 3).ToString & " | " & Math.Round(.la_phase.latt_al, 3).ToString & " - " & Math.Round(.la_phase.latt_be, 3).ToString & " - " & Math.Round(.la_phase.latt_ga, 3).ToString)
            ' Resets the history to its 10-character prefix. rotate_CLMN_Axis compares the label
            ' length with 12 to decide whether a separator is needed.
            Lbl_Rotation_Done.Text = "Rotation: "
            Lbl_Rotation_Done.Visible = False
        End With


        Chart_ODF.Visible = True
        Chart_ODF.Series.Clear()
        Chart_ODF.Legends.Clear()
        Chart_ODF.Series.Add(0)
        Chart_ODF.Series.Add(1)

        Chart_ODF.ChartAreas(0).AxisY.Title = "Mean Clmn(l)"
        Chart_ODF.ChartAreas(0).AxisX.Title = "l"

        Chart_ODF.Series(0).Color = Color.OrangeRed
        Chart_ODF.Series(0).ChartType = SeriesChartType.Point
        Chart_ODF.Series(0).MarkerSize = 8
        Chart_ODF.Series(0).MarkerStyle = MarkerStyle.Circle

        Chart_ODF.Series(1).Color = Color.Honeydew
        Chart_ODF.Series(1).ChartType = SeriesChartType.Point
        Chart_ODF.Series(1).MarkerSize = 8
        Chart_ODF.Series(1).MarkerStyle = MarkerStyle.Circle

        ' The Y range comes from the real-part means only, and the imaginary series shares that
        ' axis without affecting its scale.
        max_x = Maxifromarray1D(Labelx)
        min_x = Minifromarray1D(Labelx)
        max_Y = Maxifromarray1D(Navg)
        min_Y = Minifromarray1D(Navg)

        ' A flat data set would give a zero-width axis. Y is replaced by 0..1 and X is widened by
        ' 1 so the chart gets valid limits.
        If Math.Abs(max_Y - min_Y) < 0.000001 Then
            min_Y = 0
            max_Y = 1
        End If
        If max_x = min_x Then
            max_x = min_x + 1
        End If

        If max_Y = min_Y Then
            max_Y = min_Y + 1
        End If

        Chart_ODF.ChartAreas(0).AxisX.Maximum = Math.Round(max_x, 2)
        Chart_ODF.ChartAreas(0).AxisX.Minimum = Math.Round(min_x, 2)
        ' The top gets a 10% margin above the largest real mean, and the bottom is pinned at 0.
        Chart_ODF.ChartAreas(0).AxisY.Maximum = Math.Round(max_Y * 1.1, 2)
        Chart_ODF.ChartAreas(0).AxisY.Minimum = Math.Round(0, 2)

        Chart_ODF.Series(0).Points.DataBindXY(Labelx, Navg)
        Chart_ODF.Series(1).Points.DataBindXY(Labelx, notNav)

        Chart_ODF.Series(0).Name = "Real"
        Chart_ODF.Series(1).Name = "Imaginary"

        ' Ticks fall every 2 degrees, and the X minimum set earlier is overridden to start at 0.
        Chart_ODF.ChartAreas(0).AxisX.Interval = Math.Round(2, 0)
        Chart_ODF.ChartAreas(0).AxisX.Minimum = Math.Round(0, 0)
        Chart_ODF.ChartAreas(0).AxisY.LabelStyle.Format = "{0:0.00}"

        Chart_ODF.Legends.Clear()
        Chart_ODF.Legends.Add(0)
        LEGENDFONT = New Font("arial", 12)
        Chart_ODF.Legends(0).Font = LEGENDFONT
        Chart_ODF.Legends(0).BackColor = Color.FromArgb(255, 38, 46, 54)
        Chart_ODF.Legends(0).ForeColor = Color.DodgerBlue
        Chart_ODF.Legends(0).TitleForeColor = Color.DodgerBlue
        Chart_ODF.Legends(0).Docking = Docking.Bottom
        Chart_ODF.Legends(0).BackColor = Color.FromArgb(255, 43, 51, 59)


        Chart_ODF.Visible = True

        ' Uses the same argument order as the rotation button: axis-angle mode, angle 0, axis (0,
        ' 0, 1). The preview therefore starts with no rotation.
        Rotation_drawPF(PictureBox_Rotation, True, 0, 0, 0, 1, 10, 1, 3, 5)

    End Sub

    ''' <summary>
    ''' Rebuilds the tree from scratch with three roots in a fixed order, Phase, Origine and ODF,
    ''' which the Nodes(0..2) lookups below rely on. Phase data comes from the argument and
    ''' everything else from lo_CLMN.
    ''' </summary>
    Private Sub rempli_tree_view_CLMN(ByVal laphase As Structure_Phase)
        Dim newrouge, newgreen As Font

        newrouge = New Font("Segoe UI Semibold", 9, FontStyle.Bold)
        newgreen = New Font("Segoe UI Semibold", 8, FontStyle.Bold)

        TreeView_CLMN.Nodes.Clear()
        TreeView_CLMN.Nodes.Add("Phase")
        TreeView_CLMN.Nodes.Add("Origine")
        TreeView_CLMN.Nodes.Add("ODF")


        With TreeView_CLMN.Nodes(0)

            ' Greek-letter words in the name are swapped for the symbols held in _alpha, _beta,
            ' _gamma and _epsil, then the first character is upper-cased. A one-character name
            ' still works because Substring(1, 0) yields an empty string.
            If laphase.Nom <> "" Then

                laphase.Nom = laphase.Nom.Replace("Alpha", _alpha)
                laphase.Nom = laphase.Nom.Replace("Beta", _beta)
                laphase.Nom = laphase.Nom.Replace("Gamma", _gamma)
                laphase.Nom = laphase.Nom.Replace("Epsilon", _epsil)
                laphase.Nom = laphase.Nom.Substring(0, 1).ToUpper & laphase.Nom.Substring(1, laphase.Nom.Length - 1)

                .Nodes.Add("Name: " & laphase.Nom)
            Else

                .Nodes.Add("Name: No Name")

            End If
            .Nodes.Add("Crystal System: " & laphase.SystemCrist)
            .Nodes.Add("Lattice: " & laphase.latt_a.ToString & " " & laphase.Latt_b.ToString & " " & laphase.latt_c.ToString & "   " & laphase.latt_al.ToString & "° " & laphase.latt_be.ToString & "° " & laphase.latt_ga.ToString & "°")
            .Nodes.Add("Space Group: " & laphase.Spatial_Grp)
            For Each TN In .Nodes
                TN.ForeColor = Color.GreenYellow
            Next
        End With
        With TreeView_CLMN.Nodes(1)

            .Nodes.Add("Origine: " & lo_CLMN.Origine)
            For Each TN In .Nodes
                TN.ForeColor = Color.GreenYellow
            Next
        End With

        With TreeView_CLMN.Nodes(2)
            .Nodes.Add("Lmax even: " & lo_CLMN.lmaxpp.ToString)
            .Nodes.Add("Lmax  odd: " & lo_CLMN.lmaxi.ToString)
            .Nodes.Add("Texture index: " & lo_CLMN.Texture_Index.ToString("##0.00"))
            .Nodes.Add("ODF max: " & lo_CLMN.Fdeg_Max.ToString("##0.00"))
            .Nodes.Add("ODF min: " & lo_CLMN.Fdeg_Min.ToString("##0.00"))
            ' The five nodes added just above take indexes 0..4, so the pole-figure count node is
            ' Nodes(5). Each pole figure i becomes its child i, with three statistics children
            ' drawn in GhostWhite.
            If lo_CLMN.Nb_Fig_Exp > 0 Then
                .Nodes.Add("Number of Pole figures: " & lo_CLMN.Nb_Fig_Exp.ToString)
                With .Nodes(5)
                    For i = 0 To lo_CLMN.Nb_Fig_Exp - 1
                        .Nodes.Add("Pole Figure : (" & lo_CLMN.hkl(i) & ")")
                        With .Nodes(i)
                            .Nodes.Add("Exp. Max & Min: " & lo_CLMN.Exp_Max(i).ToString("##0.00") & " " & lo_CLMN.Exp_Min(i).ToString("##0.00"))
                            .Nodes.Add("Rec. Max & Min: " & lo_CLMN.Rec_Max(i).ToString("##0.00") & " " & lo_CLMN.Rec_Min(i).ToString("##0.00"))
                            .Nodes.Add("Error Rp0 & Rp1: " & lo_CLMN.Rp(i).ToString("##0.00") & " " & lo_CLMN.RP1(i).ToString("##0.00"))


                            For Each TN In .Nodes
                                TN.ForeColor = Color.GhostWhite
                            Next
                        End With
                    Next
                End With


            End If
            ' Only the direct children of ODF are recoloured here. Pole-figure entries keep the
            ' default colour and their statistics stay GhostWhite.
            For Each TN In .Nodes
                TN.ForeColor = Color.GreenYellow
            Next

        End With

        Me.TreeView_CLMN.ExpandAll()

    End Sub


    Private Sub TEX_Btn_Plot_Compo_Click(sender As Object, e As EventArgs) Handles TEX_Btn_Plot_Compo.Click
        Components_XIPF.Show()
    End Sub

    Private Sub TEX_Btn_Plot_PF_Click(sender As Object, e As EventArgs) Handles TEX_Btn_Plot_PF.Click
        Pole_Figures.Show()
    End Sub
    Private Sub TEX_Btn_Plot_SECT_Click(sender As Object, e As EventArgs) Handles TEX_Btn_Plot_SECT.Click
        Euler_Sections.Show()
    End Sub
    Private Sub TEX_Btn_Plot_IPF_Click(sender As Object, e As EventArgs) Handles TEX_Btn_Plot_IPF.Click
        IPF.Show()

    End Sub

    Private Sub BTN_CLMN_Rot_Click(sender As Object, e As EventArgs) Handles BTN_CLMN_Rot.Click
        Dim Axe_X, Axe_Y, Axe_Z As Single
        ' The preview is drawn from the raw box values before any rotation is computed.
        Rotation_drawPF(PictureBox_Rotation, Rb_Axis_Angle.Checked, NUD_CLMN_Rot_Angle.Value, NUD_CLMN_Rot_Axe_X.Value, NUD_CLMN_Rot_Axe_Y.Value, NUD_CLMN_Rot_Axe_Z.Value, 10, 1, 3, 5)
        If Rb_Axis_Angle.Checked Then
            Call rotate_CLMN_Axis(NUD_CLMN_Rot_Angle.Value, NUD_CLMN_Rot_Axe_X.Value, NUD_CLMN_Rot_Axe_Y.Value, NUD_CLMN_Rot_Axe_Z.Value)
        Else
            ' In Euler mode the three boxes hold angles and are remapped: first = 180 - third box,
            ' second unchanged, third = 180 - first box. Boxes (30, 45, 60) give
            ' rotate_CLMN_Euler(120, 45, 150).
            Axe_X = 180 - NUD_CLMN_Rot_Axe_Z.Value
            Axe_Y = NUD_CLMN_Rot_Axe_Y.Value
            Axe_Z = 180 - NUD_CLMN_Rot_Axe_X.Value
            Call rotate_CLMN_Euler(Axe_X, Axe_Y, Axe_Z)
        End If

    End Sub


    ''' <summary>
    ''' Converts an axis-angle rotation, with the angle in degrees, into three Euler angles in
    ''' degrees. It hands them to Lo_xipf_trace.Calcul_CLMN_ROT_VB after loading that object with
    ''' the current coefficients, phase and sample symmetry.
    ''' </summary>
    Public Sub rotate_CLMN_Axis(angle As Single, Axe_X As Single, Axe_Y As Single, Axe_Z As Single)

        Dim psi, fi, fi1, fi2 As Single
        Dim rota_gen(,), rota_pass(,), rota_final(,) As Single
        ReDim rota_gen(2, 2)
        ReDim rota_pass(2, 2)
        ReDim rota_final(2, 2)


        ' Guards against no coefficients being loaded yet, and nothing is changed when it trips.
        If lo_CLMN.lmaxpp < 1 Then
            MsgBox("First make a plot")
            Exit Sub
        End If

        Lo_xipf_trace.l_ODF = lo_CLMN
        Lo_xipf_trace.Lo_Sample.la_Phase = lo_CLMN.la_phase
        Lo_xipf_trace.Lo_Sample.Sample_Symmetry = lo_CLMN.Sample_Symetry

        ' Checked before normalisation, where a zero-length axis would divide by zero. The history
        ' label is only updated after both guards pass.
        If Axe_X = 0 And Axe_Y = 0 And Axe_Z = 0 Then
            MsgBox("Check the rotation axis please", , "Warning")
            Exit Sub
        End If


        ' A length over 12 means an earlier rotation already follows the 10-character prefix, so
        ' this one is chained with " + ". Example: "Rotation: 30° / (0 0 1) + 45° / (1 0 0)".
        If Me.Lbl_Rotation_Done.Text.Length > 12 Then
            Me.Lbl_Rotation_Done.Text = Me.Lbl_Rotation_Done.Text & " + " & angle.ToString & "° / (" & Axe_X.ToString & " " & Axe_Y.ToString & " " & Axe_Z.ToString & ")"
        Else
            Me.Lbl_Rotation_Done.Text = Me.Lbl_Rotation_Done.Text & angle.ToString & "° / (" & Axe_X.ToString & " " & Axe_Y.ToString & " " & Axe_Z.ToString & ")"
        End If


        Dim augAxe As Single
        ' Scales the axis to unit length, so (1, 1, 0) becomes about (0.7071, 0.7071, 0).
        augAxe = Math.Sqrt(Axe_X * Axe_X + Axe_Y * Axe_Y + Axe_Z * Axe_Z)
        Axe_X = Axe_X / augAxe
        Axe_Y = Axe_Y / augAxe
        Axe_Z = Axe_Z / augAxe

        Dim Euler_Angles As TripletEuler

        ' A near-zero angle skips the matrix path and uses zero Euler angles. Otherwise the angle
        ' goes to radians, ROTW builds a matrix from the unit axis, matriceGTrans transforms it
        ' and MatToEul extracts the angles, which are converted back to degrees.
        If Math.Abs(angle) > 0.000001 Then
            angle = (angle * pi) / 180
            rota_pass = ROTW(Axe_X, Axe_Y, Axe_Z, angle)
            rota_final = matriceGTrans(rota_pass)
            Euler_Angles = MatToEul(rota_final)
            psi = (Euler_Angles.fi1 * 180) / pi
            fi = (Euler_Angles.fi * 180) / pi
            fi2 = (Euler_Angles.fi2 * 180) / pi
        Else
            psi = 0
            fi = 0
            fi2 = 0
        End If

        fi1 = psi

        Lo_xipf_trace.Calcul_CLMN_ROT_VB(mypath, DirName_TORVATRO, fi1, fi, fi2)


        Me.Lbl_Rotation_Done.Visible = True
        'Des fois on fait des choses fantaisistes, donc protection a la sauvegarde si necessaire
        'force a la sauvegarde si case a cocher
        If CB_New_TORVATRO_File.Checked = True Then
            ' The dataset saved is the one held by Lo_xipf_trace.l_ODF after the rotation
            ' computation.
            Call Save_un_dataset_h5(Lo_xipf_trace.l_ODF, True)
        End If


    End Sub

End Class
