' Prepares the Euler-angle ODF section viewer. InitVal_ODF picks the ODF object and colour-channel
' list from TORVATRO_TYPE, then uses the phase's space group symmetry to choose the section type
' and the Phi1/Phi/Phi2 ranges. It copies those ranges and the angular step into lo_ODF_Sections,
' resets the display controls and colour bars, and calls CtrlGrid_ODF last. CtrlGrid_ODF reads the
' Type, counts, steps and limits that InitVal_ODF has just stored, so it must run after them. It
' builds one section per step along the sectioned angle and lists their angles in the list view.
' An unsupported symmetry or any exception during set-up sets Texturex_Succes to False and closes
' the form.
Imports Accord.Statistics

Partial Public Class Euler_Sections
    Inherits System.Windows.Forms.Form

#Region "   INITIALISATIONS  "

    ''' <summary>
    ''' Runs through set-up in a fixed order: data source, symmetry, grid sizes, display defaults,
    ''' then the section list. Every failure path leaves Texturex_Succes False, so callers can tell
    ''' that the form did not initialise.
    ''' </summary>
    Private Sub InitVal_ODF()
        Try

            Dim i As Integer
            ' Reuses an existing lo_ODF_Sections, so a second call keeps the same container and
            ' only overwrites its settings.
            If lo_ODF_Sections Is Nothing Then
                lo_ODF_Sections = New Euler_Section
            End If

            ' Every source type except GODF starts with a 3° step. GODF takes its step from the
            ' energy grid instead.
            Select Case TORVATRO_TYPE

                Case "CLMN"

                    ' For CLMN the section object uses lo_CLMN itself as its ODF, so later changes
                    ' through l_ODF act on that same instance.
                    lo_ODF_Sections.l_ODF = lo_CLMN

                    lo_ODF_Sections.l_ODF.la_phase = lo_CLMN.la_phase

                    NUD_ODFangstep.Value = 3


                Case "XIPF"

                    ' XIPF shares the ODF already held by lo_XIPF rather than building one.
                    lo_ODF_Sections.l_ODF = lo_XIPF.l_ODF


                    NUD_ODFangstep.Value = 3

                Case "EBSD"

                    ' EBSD keeps whatever l_ODF already holds and only sets its phase from the
                    ' trace sample.
                    lo_ODF_Sections.l_ODF.la_phase = Lo_xipf_trace.Lo_Sample.la_Phase
                    NUD_ODFangstep.Value = 3
                    ' The list is rebuilt from scratch on each call. The first entry, "Current
                    ' Map", is what gets selected here.
                    CB_colorchannel.Items.Clear()
                    CB_colorchannel.Items.Add("Current Map")
                    CB_colorchannel.Items.Add("Phi1")
                    CB_colorchannel.Items.Add("Phi")
                    CB_colorchannel.Items.Add("Phi2")
                    CB_colorchannel.Items.Add("Vol. Fraction")

                    CB_colorchannel.Items.Add("Channel 1")
                    CB_colorchannel.Items.Add("Channel 2")
                    CB_colorchannel.Items.Add("Channel 3")
                    CB_colorchannel.Items.Add("Channel 4")
                    CB_colorchannel.Items.Add("Channel 5")

                    CB_colorchannel.SelectedItem = CB_colorchannel.Items(0)
                Case "E_3D"

                    lo_ODF_Sections.l_ODF.la_phase = Lo_xipf_trace.Lo_Sample.la_Phase
                    NUD_ODFangstep.Value = 3
                    CB_colorchannel.Items.Clear()
                    CB_colorchannel.Items.Add("Current Map")
                    CB_colorchannel.Items.Add("Phi1")
                    CB_colorchannel.Items.Add("Phi")
                    CB_colorchannel.Items.Add("Phi2")
                    CB_colorchannel.Items.Add("Vol. Fraction")

                    CB_colorchannel.Items.Add("Channel 1")
                    CB_colorchannel.Items.Add("Channel 2")
                    CB_colorchannel.Items.Add("Channel 3")
                    CB_colorchannel.Items.Add("Channel 4")
                    CB_colorchannel.Items.Add("Channel 5")

                    CB_colorchannel.SelectedItem = CB_colorchannel.Items(0)
                ' ORLI has no "Current Map" entry, so index 3 is "Vol. Fraction". Later in this
                ' method the selection is set to the first item for every type.
                Case "ORLI"

                    lo_ODF_Sections.l_ODF.la_phase = Lo_xipf_trace.Lo_Sample.la_Phase
                    NUD_ODFangstep.Value = 3
                    CB_colorchannel.Items.Clear()

                    CB_colorchannel.Items.Add("Phi1")
                    CB_colorchannel.Items.Add("Phi")
                    CB_colorchannel.Items.Add("Phi2")
                    CB_colorchannel.Items.Add("Vol. Fraction")
                    CB_colorchannel.Items.Add("Channel 1")
                    CB_colorchannel.Items.Add("Channel 2")
                    CB_colorchannel.Items.Add("Channel 3")
                    CB_colorchannel.Items.Add("Channel 4")
                    CB_colorchannel.Items.Add("Channel 5")


                    CB_colorchannel.SelectedItem = CB_colorchannel.Items(3)


                ' VPSC offers simulation-specific channels in place of the numbered channels.
                ' Index 3 is again "Vol. Fraction".
                Case "VPSC"

                    lo_ODF_Sections.l_ODF.la_phase = Lo_xipf_trace.Lo_Sample.la_Phase
                    NUD_ODFangstep.Value = 3

                    CB_colorchannel.Items.Clear()

                    CB_colorchannel.Items.Add("Phi1")
                    CB_colorchannel.Items.Add("Phi")
                    CB_colorchannel.Items.Add("Phi2")
                    CB_colorchannel.Items.Add("Vol. Fraction")
                    CB_colorchannel.Items.Add("Taylor_Factor")
                    CB_colorchannel.Items.Add("Plastic_Power")
                    CB_colorchannel.Items.Add("Omega_1")
                    CB_colorchannel.Items.Add("Omega_2")
                    CB_colorchannel.Items.Add("Omega_3")

                    CB_colorchannel.SelectedItem = CB_colorchannel.Items(3)

                Case "GODF"

                    ' The step is locked to the energy grid's Phi1 step, so the sections match the
                    ' points already computed there.
                    NUD_ODFangstep.Value = L_Energy.Pas_Phi1
                    NUD_ODFangstep.Enabled = False

            End Select

            Try

                ' Or evaluates both sides. If the table is empty, indexing it throws, and the
                ' Catch reloads the table just as the empty-symmetry case does. Spatial_Grp is
                ' 1-based, hence the -1.
                If les_spaces_groupes.Length < 1 Or les_spaces_groupes(Lo_xipf_trace.Lo_Sample.la_Phase.Spatial_Grp - 1).SYM.Length < 1 Then
                    read_space_groupe()

                End If



            Catch ex As Exception
                read_space_groupe()

            End Try

            ' From here on the symmetry comes from the phase attached to the ODF, not from the
            ' trace sample checked above.
            i = lo_ODF_Sections.l_ODF.la_phase.Spatial_Grp
            lo_ODF_Sections.l_ODF.la_phase.SystemCrist = les_spaces_groupes(i - 1).Reseau
            Try
                Dim sys As String
                sys = lo_ODF_Sections.l_ODF.la_phase.SystemCrist

            Catch ex As Exception

            End Try

            ' SYM holds the rotation group label. Phi2 is limited to 360/n for an n-fold axis (D6
            ' and C6 give 60, D3 and C3 give 120). Phi is 90 for D groups and 180 for C groups.
            ' Cubic O sections along Phi2 (item 2); all others section along Phi1 (item 1).
            Select Case les_spaces_groupes(i - 1).SYM
                Case "O"

                    ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(2)
                    NUD_odfmaxphi1.Value = 360
                    NUD_odfmaxphi0.Value = 90
                    NUD_odfmaxphi2.Value = 90

                ' The T group has no ranges defined, so the form closes without drawing. The
                ' dialog's answer does not change that.
                Case "T"
                    Dim rep As Windows.Forms.DialogResult
                    rep = New MessageBox("This crystal symmetry ""T"" is not yet implemented in TORVATRO ODF calculation.", False, False, "echec").ShowDialog()

                    Select Case rep
                        Case Windows.Forms.DialogResult.Yes


                        Case Windows.Forms.DialogResult.No

                    End Select
                    Texturex_Succes = False
                    Close()
                    Exit Sub

                Case "D6"
                    ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(1)
                    NUD_odfmaxphi1.Value = 360
                    NUD_odfmaxphi0.Value = 90
                    NUD_odfmaxphi2.Value = 60


                Case "C6"
                    ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(1)
                    NUD_odfmaxphi1.Value = 360
                    NUD_odfmaxphi0.Value = 180
                    NUD_odfmaxphi2.Value = 60

                Case "D3"
                    ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(1)
                    NUD_odfmaxphi1.Value = 360
                    NUD_odfmaxphi0.Value = 90
                    NUD_odfmaxphi2.Value = 120

                Case "C3"
                    ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(1)
                    NUD_odfmaxphi1.Value = 360
                    NUD_odfmaxphi0.Value = 180
                    NUD_odfmaxphi2.Value = 120
                Case "D4"
                    ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(1)
                    NUD_odfmaxphi1.Value = 360
                    NUD_odfmaxphi0.Value = 90
                    NUD_odfmaxphi2.Value = 90


                Case "C4"
                    ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(1)
                    NUD_odfmaxphi1.Value = 360
                    NUD_odfmaxphi0.Value = 180
                    NUD_odfmaxphi2.Value = 90

                Case "D2"
                    ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(1)
                    NUD_odfmaxphi1.Value = 360
                    NUD_odfmaxphi0.Value = 90
                    NUD_odfmaxphi2.Value = 180
                Case "C2"
                    ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(1)
                    NUD_odfmaxphi1.Value = 360
                    NUD_odfmaxphi0.Value = 180
                    NUD_odfmaxphi2.Value = 180
                ' With no symmetry the whole Euler space is shown, and direct projection is
                ' switched on.
                Case "C1"
                    RB_DirProj.Checked = True
                    ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(1)
                    NUD_odfmaxphi1.Value = 360
                    NUD_odfmaxphi0.Value = 180
                    NUD_odfmaxphi2.Value = 360

                ' Any label not listed, including an empty one, aborts set-up the same way as T.
                Case Else


                    Dim rep As Windows.Forms.DialogResult
                    rep = New MessageBox("This crystal symmetry is not yet implemented in TORVATRO ODF calculation.", False, False, "echec").ShowDialog()

                    Select Case rep
                        Case Windows.Forms.DialogResult.Yes

                        Case Windows.Forms.DialogResult.No

                    End Select
                    Texturex_Succes = False
                    Close()
                    Exit Sub
            End Select

            ' Makes the limit spinners move in whole grid steps.
            NUD_odfmaxphi1.Increment = NUD_ODFangstep.Value
            NUD_odfmaxphi0.Increment = NUD_ODFangstep.Value
            NUD_odfmaxphi2.Increment = NUD_ODFangstep.Value

            With lo_ODF_Sections

                ' The combo index becomes the section type: 0 sections along Phi, 1 along Phi1, 2
                ' along Phi2. CtrlGrid_ODF switches on this value.
                .Type = ComboBoxType_Sections.SelectedIndex

                .Phi1MaxVal = Convert.ToSingle(NUD_odfmaxphi1.Value)
                .Phi1MinVal = 0
                .Phi1_Limit = Convert.ToSingle(NUD_odfmaxphi1.Value)
                .Pas_Phi1 = Convert.ToSingle(NUD_ODFangstep.Value)

                ' The count includes both ends. With 360 and a 3° step, Int(120)+1 gives 121
                ' points at 0, 3, ..., 360. If the step does not divide the range, the last point
                ' falls short: 90 with a 7° step gives 13 points, ending at 84.
                .Nb_Phi1 = Int(.Phi1MaxVal / .Pas_Phi1) + 1

                .Phi0MaxVal = Convert.ToSingle(NUD_odfmaxphi0.Value)
                .Phi0MinVal = 0
                .Phi0_Limit = Convert.ToSingle(NUD_odfmaxphi0.Value)
                .Pas_Phi0 = Convert.ToSingle(NUD_ODFangstep.Value)
                .Nb_Phi0 = Int(.Phi0MaxVal / .Pas_Phi0) + 1

                .Phi2MaxVal = Convert.ToSingle(NUD_odfmaxphi2.Value)
                .Phi2MinVal = 0
                .Phi2_Limit = Convert.ToSingle(NUD_odfmaxphi2.Value)
                .Pas_Phi2 = Convert.ToSingle(NUD_ODFangstep.Value)
                .Nb_Phi2 = Int(.Phi2MaxVal / .Pas_Phi2) + 1

            End With

            ' Sets the default overlay: axes and reference frame on, grid, min/max marks and
            ' colour bar off.
            ToolStripBtn_Grid.Checked = False
            ToolStripBtn_axes.Checked = True
            ToolStripBtn_RefSys.Checked = True
            ToolStrip_MinMax.Checked = False
            ToolStripBtn_colorbar.Checked = False


            NUD_LineThick.Value = 1
            ' By default there are 12 contour levels between 0.7 and 4. actualiselevel receives
            ' them along with the first evolution mode.
            NUD_nblevel.Value = 12
            NUD_maxlevel.Value = 4
            NUD_minlevel.Value = 0.7

            ComboBox_grad_Colorby.SelectedItem = ComboBox_grad_Colorby.Items(0)

            CB_evol_ODF.SelectedItem = CB_evol_ODF.Items(0)
            actualiselevel(NUD_nblevel.Value, NUD_maxlevel.Value, NUD_minlevel.Value,
                      1, CB_evol_ODF.SelectedItem)

            ' Each colour bar uses the shared colour buttons of the Colorbars form, so the images
            ' reflect that form's current colours. Only the level bar is black and white.
            colorbar_ODF = Get_Colorbars_Structure(300, 100, "TORVATRO_EXT", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor,
                                                      Colorbars.btn_monochrome.BackColor, "linear")
            btn_colorbar_ODF.BackgroundImage = colorbar_ODF.Image_Colorbar_H
            btn_colorbar_ODF.BackgroundImageLayout = ImageLayout.Stretch

            colorbar_ODF_Level = Get_Colorbars_Structure(300, 100, "BLACKANDWHITE", True, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor,
                                                      Colorbars.btn_monochrome.BackColor, "linear")
            btn_colorbar_ODF_Levels.BackgroundImage = colorbar_ODF_Level.Image_Colorbar_H
            btn_colorbar_ODF_Levels.BackgroundImageLayout = ImageLayout.Stretch

            colorbar_ODF_DirectProj = Get_Colorbars_Structure(300, 100, "TORVATRO_EXT", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor,
                                                      Colorbars.btn_monochrome.BackColor, "linear")
            btn_colorbar_ODF_Direct_Proj.BackgroundImage = colorbar_ODF_DirectProj.Image_Colorbar_H
            btn_colorbar_ODF_Direct_Proj.BackgroundImageLayout = ImageLayout.Stretch

            colorbar_ODF_grad = Get_Colorbars_Structure(300, 100, "TORVATRO_EXT", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor,
                                                      Colorbars.btn_monochrome.BackColor, "linear")
            btn_colorbar_gradient.BackgroundImage = colorbar_ODF_grad.Image_Colorbar_H
            btn_colorbar_gradient.BackgroundImageLayout = ImageLayout.Stretch

            ToolStrip_Compo.Checked = False
            CB_ShowCompo_Only.Checked = False
            NUD_compsize.Value = 8
            RB_Points.Checked = True

            If TORVATRO_TYPE = "ORLI" Then

            End If
            ' Recomputed here, so direct projection ends up on only for C1 whatever the earlier
            ' branches did.
            RB_DirProj.Checked = (les_spaces_groupes(i - 1).SYM = "C1")
            NUD_directSize.Value = 4

            ' Selects the first channel for every source type, replacing any selection made above.
            CB_colorchannel.SelectedItem = CB_colorchannel.Items(0)

            ' A step of at least 1 already stored on the trace is reused. Otherwise the step grows
            ' with the EBSD pixel count: 500 pixels give 1, 5,000 give 2, 50,000 give 10, 200,000
            ' give 100.
            If Lo_xipf_trace.DirProj_Stepsize >= 1 Then
                NUD_DirtProj_StepSize.Value = Math.Max(1, Lo_xipf_trace.DirProj_Stepsize)

            Else
                If lo_EBSD IsNot Nothing Then
                    Select Case lo_EBSD.nbpix
                        Case < 1000
                            NUD_DirtProj_StepSize.Value = 1
                        Case 1000 To 9999
                            NUD_DirtProj_StepSize.Value = 2
                        Case 10000 To 100000
                            NUD_DirtProj_StepSize.Value = 10
                        Case > 100000
                            NUD_DirtProj_StepSize.Value = 100
                    End Select
                Else
                    NUD_DirtProj_StepSize.Value = 1
                End If
            End If

            lbl_localval.Text = ""
            CB_Cylindrical_Sections.Checked = False
            CB_Fond_Domain.Checked = False


            ' Must come last, because it reads the Type, counts, steps and limits stored above.
            CtrlGrid_ODF()

        Catch ex As Exception
            MsgBox("Error during initialisation, please contact the TORVATRO team.")
            Texturex_Succes = False
            Dispose()
            Close()
        End Try

    End Sub

    ''' <summary>
    ''' Adds one section to lo_ODF_Sections.Les_Sections per grid step along the sectioned angle and
    ''' copies the current toolbar toggles into each. It then fills the list view with one entry per
    ''' section plus a final "sum" entry.
    ''' </summary>
    Private Sub CtrlGrid_ODF()
        Dim i, nb_sections As Integer


        ' For each type the limits are rotated so that Ang0 is always the sectioned angle. For
        ' type 0 that angle is Phi; for types 1 and 2 it is Phi1 or Phi2, with the next angle in
        ' Ang1 and Phi in Ang2.
        Select Case lo_ODF_Sections.Type
            Case 0

                nb_sections = lo_ODF_Sections.Nb_Phi0
                For i = 1 To nb_sections
                    Dim une_section As New Une_Euler_Section
                    With une_section
                        .Affiche_Axes = ToolStripBtn_axes.Checked
                        .Affiche_Grille = ToolStripBtn_Grid.Checked
                        .Affiche_Colorbar = ToolStripBtn_colorbar.Checked
                        .Affiche_section = True
                        .Affiche_Repere = ToolStripBtn_RefSys.Checked
                        .Type_Coupe = lo_ODF_Sections.Type
                        .Affiche_Max_Min = ToolStrip_MinMax.Checked
                        .Ang0_Limit = lo_ODF_Sections.Phi0_Limit
                        .Ang1_Limit = lo_ODF_Sections.Phi1_Limit
                        .Ang2_Limit = lo_ODF_Sections.Phi2_Limit
                        ' The section angle is (i-1) times the step. For example, the 4th section
                        ' with a 3° step sits at 9°.
                        .Val_Ang0 = (i - 1) * lo_ODF_Sections.Pas_Phi0
                        lo_ODF_Sections.Les_Sections.Add(une_section)

                    End With

                Next
            Case 1

                nb_sections = lo_ODF_Sections.Nb_Phi1
                For i = 1 To nb_sections
                    Dim une_section As New Une_Euler_Section
                    With une_section
                        .Affiche_Axes = ToolStripBtn_axes.Checked
                        .Affiche_Grille = ToolStripBtn_Grid.Checked
                        .Affiche_Colorbar = ToolStripBtn_colorbar.Checked
                        .Affiche_section = True
                        .Affiche_Repere = ToolStripBtn_RefSys.Checked
                        .Type_Coupe = lo_ODF_Sections.Type
                        .Affiche_Max_Min = ToolStrip_MinMax.Checked
                        .Ang0_Limit = lo_ODF_Sections.Phi1_Limit
                        .Ang1_Limit = lo_ODF_Sections.Phi2_Limit
                        .Ang2_Limit = lo_ODF_Sections.Phi0_Limit
                        .Val_Ang0 = (i - 1) * lo_ODF_Sections.Pas_Phi1
                        lo_ODF_Sections.Les_Sections.Add(une_section)
                    End With
                Next
            Case 2

                nb_sections = lo_ODF_Sections.Nb_Phi2
                For i = 1 To nb_sections
                    Dim une_section As New Une_Euler_Section
                    With une_section
                        .Affiche_Axes = ToolStripBtn_axes.Checked
                        .Affiche_Grille = ToolStripBtn_Grid.Checked
                        .Affiche_Colorbar = ToolStripBtn_colorbar.Checked
                        .Affiche_section = True
                        .Affiche_Repere = ToolStripBtn_RefSys.Checked
                        .Type_Coupe = lo_ODF_Sections.Type
                        .Affiche_Max_Min = ToolStrip_MinMax.Checked
                        .Ang0_Limit = lo_ODF_Sections.Phi2_Limit
                        .Ang1_Limit = lo_ODF_Sections.Phi1_Limit
                        .Ang2_Limit = lo_ODF_Sections.Phi0_Limit
                        .Val_Ang0 = (i - 1) * lo_ODF_Sections.Pas_Phi2
                        lo_ODF_Sections.Les_Sections.Add(une_section)
                    End With
                Next
            ' No sections are built for an unknown type. nb_sections stays 0, so the list holds
            ' only "sum".
            Case Else

                MsgBox("Error in the section type")
        End Select

        btn_selectall.Text = "Unselect all"

        With ListView_ODF_Sections
            .Clear()
            .Columns.Add(0)

            For i = 1 To nb_sections
                ' Labels use the spinner step, which equals the Pas value used above, so each
                ' label matches its section's Val_Ang0.
                .Items.Add((NUD_ODFangstep.Value * (i - 1)).ToString("0.#") & "°")
                .Items(i - 1).Checked = False

                ' Pre-checks the angles that fall within 2° above a multiple of 15. With a 3° step
                ' over 0–90 that gives 0, 15, 30, 45, 60, 75 and 90. With a 2° step, 16° and 46°
                ' are also checked.
                If (NUD_ODFangstep.Value * (i - 1)) Mod 15 < 2 Then
                    .Items(i - 1).Checked = True
                End If

            Next

            ' "sum" sits at index nb_sections, after all the angle entries, and starts unchecked.
            .Items.Add("sum")
            .Items(nb_sections).Checked = False
            Using g As System.Drawing.Graphics = .CreateGraphics()
                ' Sizes the single column to the widest label, "360°", plus 20 pixels.
                .Columns(0).Width = 20 + CInt(g.MeasureString("360°", .Font).Width)
            End Using
        End With

    End Sub

#End Region

End Class
