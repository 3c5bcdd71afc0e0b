' Simulates a normalised powder diffraction profile for the current phase and draws it on
' Chart_prof, with plane markers and optional labels or callouts. It also refreshes the phase
' summary labels after a phase is loaded, and expands each atom's Wyckoff site into its equivalent
' fractional positions. The checkbox, style radio buttons and load button each end by calling
' Update_Plans and then Calcul_Profile. The load button first shows the phase dialog and then
' calls actualise_phase. These methods share the form-level la_phase_courante, fit_2theta,
' fit_FWHM, fit_fact_form and the Atom_Coord arrays.
Imports System.Math
Imports NationalInstruments.DAQmx
Imports Accord.Math
Imports System.IO.Ports
Imports System.IO.Compression

Partial Public Class Phase_Plan_Param
    Inherits System.Windows.Forms.Form

#Region "Phase plan ok"


#Region "position atomiques"
#End Region

#Region "Le position du curseur"
#End Region

    'Le 10 03 22
    Private Sub Calcul_Profile()
        ' Removing every series first lets the Add calls further down recreate "Simu", "Marque"
        ' and "labels" from scratch on each recalculation.
        Chart_prof.Series.Clear()
        Dim z_pow, tth1, apport, somme_fwhm, Max_spectre As Single
        Dim la_premiere_composante As Single

        ' The grid index x runs from 0 to 3399 and maps to 2θ = x/20 + 5. That gives 0.05° steps
        ' from 5° (x=0) to 174.95° (x=3399).
        Const Tth_min_seuil As Integer = 0
        Const Tth_max_seuil As Integer = 3400

        ' Each array holds 3401 slots, but only indices 0 to 3399 are filled by the loops below.
        Dim Spectre(Tth_max_seuil) As Object
        Dim Xaxisval(Tth_max_seuil) As Object
        Dim Tth(Tth_max_seuil) As Single

        For x = Tth_min_seuil To (Tth_max_seuil - 1)
            Tth(x) = x / 20 + 5
            Xaxisval(x) = Tth(x)
        Next

        ' The peak shape exponent and the base width are read from the controls here. This
        ' overrides any value a caller stored in fit_fact_form before the call.
        fit_fact_form = NUD_Form_Fact.Value '31 03 22
        For p = 0 To la_phase_courante.Nb_Famille - 1

            fit_FWHM(p) = NUD_FWHM.Value '02 04 22

            apport = la_phase_courante.famille(p).Struct_Fact
            ' A family whose fit_2theta is zero or negative adds nothing to the profile. The
            ' labelling code below sets -1 when the Bragg angle does not exist.
            If fit_2theta(p) > 0 Then
                For x = Tth_min_seuil To Tth_max_seuil - 1

                    tth1 = Tth(x) * rad

                    ' The width grows with angle as FWHM + V·tanθ + U·tan²θ, where θ is half of
                    ' the 2θ point. For example, with FWHM=0.1, V=0, U=0.2 and 2θ=90°, tanθ=1, so
                    ' the width is 0.3°.
                    somme_fwhm = (fit_FWHM(p) + NUD_Cagliotti_V.Value * Tan(tth1 / 2) + NUD_Cagliotti_U.Value * (Tan(tth1 / 2)) ^ 2)

                    ' The offset is measured in widths. With a peak at 38.4°, a width of 0.3 and a
                    ' grid point at 39.0°, z = 0.6/0.3 = 2.
                    z_pow = (Tth(x) - fit_2theta(p)) / somme_fwhm

                    ' The structure factor is scaled by the angular factor (1+cos²2θ)/(sin²θ·cosθ)
                    ' and by the Pearson-VII-like shape (1+z²)^(-form). With z=2 and form 2.1 the
                    ' shape factor is about 0.034. The Tth=0 branch cannot be reached on this grid
                    ' because the grid starts at 5°.
                    If Tth(x) = 0 Then la_premiere_composante = 0 Else la_premiere_composante = apport * (1 + (Cos(tth1) ^ 2)) / Sin(tth1 / 2) / Sin(tth1 / 2) / Cos(tth1 / 2) * (1 + z_pow * z_pow) ^ (-fit_fact_form)

                    Spectre(x) += la_premiere_composante

                Next
            End If
        Next
        ' The highest summed intensity over the grid becomes the divisor, so after the next loop
        ' the strongest peak sits at exactly 1.
        Max_spectre = Spectre.AsParallel.Max ' On retourne la valeur du pique le plus haut 10 03 22

        'Normalisation  du Profile de diffraction de la phase courante
        For x = Tth_min_seuil To Tth_max_seuil - 1

            Spectre(x) = Spectre(x) / Max_spectre
        Next

        'ON efface d'abord les chart de profile simulé ce qui equivaut à "rafraichir" le profile  avant de l'afficher
        Try
            Chart_prof.Series("Simu").Points.RemoveAt(1)
            Chart_prof.Series("Simu").Points.RemoveAt(0)
        Catch ex As Exception
        End Try

        'On remplie les legende des courbe et les fonds des chart de profile 


        Try
            ' The neon series is added before "Simu" so that its wide translucent line is drawn
            ' underneath the thin white one, giving a glow effect. It exists only for styles 1 and
            ' 2.
            If RB_style1.Checked Or RB_Style2.Checked Then Chart_prof.Series.Add("Simu_neon")
            Chart_prof.Series.Add("Simu")
            Chart_prof.Series.Add("Marque")

        Catch ex As Exception
        Finally
        End Try

        Chart_prof.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
        Chart_prof.ChartAreas(0).CursorY.IsUserSelectionEnabled = True
        ' The tooltip shows the intensity in scientific notation and 2θ with three decimals.
        Chart_prof.Series("Simu").ToolTip = "#VALY{0.0000E0} | #VALX{0.000}"
        Chart_prof.ChartAreas(0).AxisX.Minimum = 0
        Chart_prof.ChartAreas(0).AxisX.Maximum = 180
        Chart_prof.ChartAreas(0).AxisX.Interval = 10
        'On reduit le nombre de chiffres affichés en abscisse
        Chart_prof.ChartAreas(0).AxisX.LabelStyle.Format = "#.00"
        Chart_prof.ChartAreas(0).AxisX.Title = "2q"
        Chart_prof.ChartAreas(0).AxisY.Minimum = 0
        Chart_prof.ChartAreas(0).AxisY.Maximum = 1.1
        Chart_prof.ChartAreas(0).AxisY.Interval = 0.1
        Chart_prof.ChartAreas(0).AxisY.Title = "Intensity"
        Chart_prof.ChartAreas(0).CursorY.IsUserSelectionEnabled = True
        Chart_prof.Series("Simu").Color = Color.GhostWhite
        Chart_prof.Series("Simu").ChartType = DataVisualization.Charting.SeriesChartType.FastLine
        Chart_prof.Series("Simu").BorderWidth = 2
        If RB_style1.Checked Or RB_Style2.Checked Then
            ' Alpha 32 keeps the 8-pixel halo faint, so the 2-pixel white line stays readable on
            ' top of it.
            Chart_prof.Series("Simu_neon").Color = Color.FromArgb(32, btn_color_planes.BackColor)
            Chart_prof.Series("Simu_neon").ChartType = DataVisualization.Charting.SeriesChartType.Line
            Chart_prof.Series("Simu_neon").BorderWidth = 8
        End If
        ' Values are capped at 1 so that nothing rises above the normalised peak height. This
        ' keeps the curve inside the fixed 0 to 1.1 Y axis.
        For p = 0 To Spectre.Count - 1
            Spectre(p) = Math.Min(1, Spectre(p))
        Next
        Chart_prof.Series("Simu").Points.DataBindXY(Xaxisval, Spectre)

        If RB_style1.Checked Or RB_Style2.Checked Then
            Chart_prof.Series("Simu_neon").Points.DataBindXY(Xaxisval, Spectre)

        End If
        'traces les points rouges montrant la position des plans reticulaires de la phase
        Chart_prof.Series("Marque").ChartType = DataVisualization.Charting.SeriesChartType.FastLine
        Chart_prof.Series("Marque").Color = Color.OrangeRed
        ' Marqueur_X and Marqueur_Y are bound as they stand. This method neither builds nor
        ' updates them, so they must already hold the plane positions.
        Chart_prof.Series("Marque").Points.DataBindXY(Marqueur_X, Marqueur_Y)
        Chart_prof.Series("Marque").BorderWidth = 2
        Chart_prof.ChartAreas(0).CursorY.IsUserSelectionEnabled = True


        ' positionY is declared outside the plane loop. When a plane finds no matching grid point,
        ' it keeps the height found for the previous plane.
        Dim positionY As Single
        Chart_prof.Annotations.Clear()

        If CB_show_label.Checked Then
            Try
                Chart_prof.Series.Add("labels")

            Catch ex As Exception
            Finally
            End Try
            Chart_prof.Series("labels").ChartType = DataVisualization.Charting.SeriesChartType.Point
            Chart_prof.Series("labels").MarkerSize = 0 'la taille ds point
            For p = 0 To DataGridView_Planes.Rows.Count - 1
                Dim Demi_Delta_theta As Single
                ' Bragg's law gives sinθ = λ/(2d), here scaled by 10. For example, a value of 0.5
                ' gives 2θ = 2·asin(0.5) = 60°. A value above 1 means the plane cannot diffract at
                ' this wavelength.
                Demi_Delta_theta = (10 * Lambda / 2 / la_phase_courante.famille(p).d_hkl)

                If Demi_Delta_theta <= 1 Then
                    fit_2theta(p) = (Asin(Demi_Delta_theta) * 2) * 180 / Math.PI
                Else
                    fit_2theta(p) = -1 '2*asin impossible demi_delta_theta>1
                End If
                Try
                    Dim index As Integer = -1

                    ' The scan takes the first grid point within 0.05° of the peak. With the 0.05°
                    ' grid, a peak at 38.42° matches 38.40° (x=668) before 38.45°. A peak of -1
                    ' matches nothing, so index stays -1.
                    For i As Integer = 0 To Chart_prof.Series("Simu").Points.Count - 1
                        If Math.Abs(Chart_prof.Series("Simu").Points(i).XValue - fit_2theta(p)) < 0.05 Then
                            positionY = CType(Chart_prof.Series("Simu").Points(i).YValues(0), Single)
                            index = i
                            Exit For
                        End If
                    Next

                    ' Styles 1 and 3 place an invisible point (marker size 0) at the peak top. The
                    ' point carries the plane's text from the grid's first column, and smart
                    ' labels move it up and right to avoid overlaps.
                    If RB_style1.Checked Or RB_Style3.Checked Then
                        Chart_prof.Series("labels").IsValueShownAsLabel = True

                        Dim indexPoint As Integer = Chart_prof.Series("labels").Points.AddXY(fit_2theta(p), positionY)
                        Chart_prof.Series("labels").Points(indexPoint).Label = DataGridView_Planes.Rows(p).Cells(0).Value.ToString

                        Chart_prof.Series("labels").LabelForeColor = btn_color_planes.BackColor
                        Chart_prof.Series("labels").Font = New Font("Arial", 10, FontStyle.Bold)
                        Chart_prof.Series("labels").SmartLabelStyle.IsMarkerOverlappingAllowed = False
                        Chart_prof.Series("labels").SmartLabelStyle.MovingDirection = DataVisualization.Charting.LabelAlignmentStyles.TopRight
                        Chart_prof.Series("labels").SmartLabelStyle.CalloutLineColor = btn_color_planes.BackColor
                        Chart_prof.Series("labels").LabelBackColor = Color.FromArgb(128, 38, 46, 54)
                    End If


                    ' Style 2 uses a movable callout instead. When index is -1, the anchor lookup
                    ' throws, the Catch swallows it, and that plane gets no callout.
                    If RB_Style2.Checked Then
                        Mets_Une_Annotation(DataGridView_Planes.Rows(p).Cells(0).Value.ToString, fit_2theta(p), positionY, index, btn_color_planes.BackColor, 10, Chart_prof)
                    End If

                Catch ex As Exception

                End Try

            Next
        End If

    End Sub
    ''' <summary>
    ''' The label style panel is usable only while labels are shown. Either way, the planes and
    ''' profile are rebuilt so the chart matches the new setting.
    ''' </summary>
    Private Sub CB_show_label_CheckedChanged(sender As Object, e As EventArgs) Handles CB_show_label.CheckedChanged
        If CB_show_label.Checked Then
            Panel_label_style.Enabled = True
        Else
            Panel_label_style.Enabled = False
        End If

        ' Any error from rebuilding the planes or the profile is shown to the user rather than
        ' stopping the event.
        Try
            Update_Plans()
            fit_fact_form = 2.1
            Calcul_Profile()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' A single handler serves all three style buttons. Each change triggers a full recalculation,
    ''' because the label series and annotations are rebuilt only inside Calcul_Profile.
    ''' </summary>
    Private Sub RB_style1_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Style2.CheckedChanged, RB_style1.CheckedChanged, RB_Style3.CheckedChanged
        Try
            Update_Plans()
            fit_fact_form = 2.1
            Calcul_Profile()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    '''<summary> met a jour a partir de la "la_phase_courante"</summary>
    Private Sub actualise_phase()
        ' The order matters: the phase structure is filled from its space group, then the Wyckoff
        ' and atom tables are read, and only then are the symmetry matrices built from the filled
        ' phase.
        read_space_groupe()
        'on rempli la phase courante
        la_phase_courante.rempli_structure_phase_from_space_groupe(la_phase_courante.Spatial_Grp)
        Phases_IO.read_Wyckoff_ini(mypath & "\" & "INI_FILE_TORVATRO_wyckoff.ini")
        Tableau_periodique.read_atome() ' remplie : nom_de_famille()
        ' Only one symmetry table is kept, and it is stored in slot 0.
        ReDim la_phase_courante.LesMatSyms(0)
        la_phase_courante.LesMatSyms(0) = matrices_de_sym(la_phase_courante) ' cree table lesmatsyms
        Dim lenbelemnts As Integer = la_phase_courante.LesMatSyms(0).Rows.Count

        Dim g As Space_groupe
        ' Spatial_Grp is a 1-based space group number, so subtracting 1 gives the array index.
        ' Group 1 maps to element 0.
        g = les_spaces_groupes(la_phase_courante.Spatial_Grp - 1)
        la_phase_courante.SystemCrist = g.Reseau
        la_phase_courante.Groupe_Ponc1 = g.Groupe_Ponc1
        la_phase_courante.Groupe_Ponc2 = g.Groupe_Ponc2
        la_phase_courante.Motif = les_spaces_groupes(la_phase_courante.Spatial_Grp - 1).Motif
        lbl_phase_a.Text = la_phase_courante.latt_a.ToString
        lbl_phase_b.Text = la_phase_courante.Latt_b.ToString
        lbl_phase_c.Text = la_phase_courante.latt_c.ToString
        lbl_phase_al.Text = la_phase_courante.latt_al.ToString
        lbl_phase_be.Text = la_phase_courante.latt_be.ToString
        lbl_phase_ga.Text = la_phase_courante.latt_ga.ToString
        lbl_phase_spg.Text = la_phase_courante.Spatial_Grp.ToString
        lbl_phase_name.Text = la_phase_courante.Nom.ToString.Replace("_", " ")
        lbl_system.Text = la_phase_courante.SystemCrist
        lbl_temperature.Text = la_phase_courante.temperature
        ' An empty source string is shown as "No source" so the label is never blank.
        If la_phase_courante.source = "" Then lbl_source.Text = "No source" Else lbl_source.Text = la_phase_courante.source
        lbl_motif.Text = la_phase_courante.Motif
        lbl_GR_ponc1.Text = la_phase_courante.Groupe_Ponc1
        lbl_GR_ponc2.Text = la_phase_courante.Groupe_Ponc2

    End Sub
    Private Sub btn_load_phase_Click(sender As Object, e As EventArgs) Handles btn_load_phase.Click

        ' ShowDialog blocks until the dialog closes. Only after that does actualise_phase read
        ' whatever phase the dialog left in la_phase_courante.
        phases_test.ShowDialog()
        actualise_phase()
        Try
            Update_Plans()
            fit_fact_form = 2.1
            Calcul_Profile()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub Mets_Une_Annotation(ByVal letext As String, ByVal leX As Single, ByVal leY As Single, ByVal leNumPoint As Integer, ByVal lacouleur As Color, ByVal lafonttaille As Integer, ByVal lechart As DataVisualization.Charting.Chart)
        Dim ll_arrow As New DataVisualization.Charting.CalloutAnnotation()

        ' The callout is tied to the "Simu" point at leNumPoint. AnchorX and AnchorY also pin it
        ' to the exact peak coordinates.
        ll_arrow.AnchorDataPoint = lechart.Series("Simu").Points(leNumPoint)
        ll_arrow.AnchorX = leX
        ll_arrow.AnchorY = leY
        ll_arrow.Text = letext
        ' An alpha of 16 gives the callout box only a faint tint of the plane colour.
        ll_arrow.BackColor = Color.FromArgb(16, lacouleur.R, lacouleur.G, lacouleur.B)
        ll_arrow.ClipToChartArea = "Default"
        ll_arrow.LineWidth = 1
        ll_arrow.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
        ll_arrow.LineColor = lacouleur
        ll_arrow.TextStyle = DataVisualization.Charting.TextStyle.Default
        ll_arrow.Font = New Font("Arial", lafonttaille, FontStyle.Bold)
        ll_arrow.ForeColor = lacouleur
        ' Users can drag the callout and its anchor and can select it. These changes stay only
        ' until the next recalculation clears the annotations.
        ll_arrow.AllowMoving = True
        ll_arrow.AllowAnchorMoving = True
        ll_arrow.AllowSelecting = True
        lechart.Annotations.Add(ll_arrow)

    End Sub
    'ajout le 21 04 22 pour afficher les plans graphiquement 12 05 22 mis dans Cette form des phases daptées
    Private Sub Genere_Positions_Atomiques()
        Dim lephase As Structure_Phase = la_phase_courante
        Dim VAt1(0 To 3) As Single 'code precedent
        Dim pp, i As Integer
        Dim wyck_pos As Integer
        Dim V1 As vecteur
        Dim mat(0 To 3, 0 To 3) As Single 'code precedent
        ' Each atom gets up to 199 equivalent positions. Slot 0 holds the base position and slots
        ' 1 to multiplicity-1 hold its symmetry images.
        ReDim Atom_Coord_X(lephase.NbAtome - 1, 0 To 198)
        ReDim Atom_Coord_Y(lephase.NbAtome - 1, 0 To 198)
        ReDim Atom_Coord_Z(lephase.NbAtome - 1, 0 To 198)
        'initialise avec les position de wyckoff
        For i = 0 To (lephase.NbAtome) - 1

            'calcul des positions atomiques a partir de la donnée de base
            'avec les operations de symétries
            'on retombe ds l intervalle 0 à 1
            VAt1(0) = lephase.Coord_X(i) - Int(lephase.Coord_X(i))
            ' Int rounds down, so negative coordinates also land in [0,1). For example, -0.25 -
            ' Int(-0.25) = -0.25 + 1 = 0.75.
            VAt1(1) = lephase.Coord_Y(i) - Int(lephase.Coord_Y(i))
            VAt1(2) = lephase.Coord_Z(i) - Int(lephase.Coord_Z(i))

            ' The fourth component is 1 so that the 4×4 symmetry matrix applies its translation
            ' column as well as its rotation.
            VAt1(3) = 1#

            wyck_pos = -1
            ' The site is found by comparing multiplicity and letter joined as text, for example
            ' "4" & "a" = "4a", against each Wyckoff entry of the phase's space group.
            For ij = 0 To Le_Wyck(lephase.Spatial_Grp - 1).Nb_Wyck - 1
                If (lephase.wyckoff_multi(i).ToString & lephase.wyckoff_letter(i)) = (Le_Wyck(lephase.Spatial_Grp - 1).Multi(ij).ToString & Le_Wyck(lephase.Spatial_Grp - 1).letter(ij)) Then
                    wyck_pos = ij
                    Exit For
                End If
            Next

            ' An unknown site stops the whole generation. Atoms after this one keep their freshly
            ' ReDim'd zero coordinates.
            If wyck_pos < 0 Then
                MsgBox("Wyckoff notation not found!")
                Exit Sub
            End If

            ' The multiplicity from the Wyckoff table replaces the stored one, so the loop bound
            ' below and the phase agree.
            lephase.wyckoff_multi(i) = Le_Wyck(lephase.Spatial_Grp - 1).Multi(wyck_pos)

            'pour la matrice de Wyckoff
            Atom_Coord_X(i, 0) = VAt1(0)
            Atom_Coord_Y(i, 0) = VAt1(1)
            Atom_Coord_Z(i, 0) = VAt1(2)

            For pp = 1 To Le_Wyck(lephase.Spatial_Grp - 1).Multi(wyck_pos) - 1
                ' Each equivalent position's text is parsed into a 4×4 matrix. For example, a
                ' matrix that negates x and y turns (0.25, 0.1, 0.3) into (-0.25, -0.1, 0.3),
                ' which wraps to (0.75, 0.9, 0.3).
                mat = Phases_IO.Decortique_sym(Le_Wyck(lephase.Spatial_Grp - 1).Equi(wyck_pos).Txt(pp))

                ' The matrix-vector product is computed once for each component.
                V1.X = MatrixVECT_Sng(mat, VAt1)(0)
                V1.Y = MatrixVECT_Sng(mat, VAt1)(1)
                V1.Z = MatrixVECT_Sng(mat, VAt1)(2)
                'on retombe ds l intervalle 0 à 1
                Atom_Coord_X(i, pp) = V1.X - Int(V1.X)
                Atom_Coord_Y(i, pp) = V1.Y - Int(V1.Y)
                Atom_Coord_Z(i, pp) = V1.Z - Int(V1.Z)

            Next

        Next


        ' This only drops the local reference. The coordinate arrays filled above remain on the
        ' form.
        lephase = Nothing

    End Sub

#End Region


End Class
