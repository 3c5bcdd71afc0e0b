' Saves the form's current settings as a line-oriented text profile, one setting or one row of
' values per line, each followed by a trailing explanatory text. The single method write_profile
' walks the sections General, ODF, Pole Figures, Pole Figures to Screen, Euler Sections and
' Lankford in a fixed order, each introduced by lines starting with "#". Most values are read
' directly from controls, while the screen section comes from the Lo_PF_Param_Screen object, and
' the helpers text_CB and text_Boolean build the lines for check boxes and flags. The only change
' it makes to the form is ticking the discretize box when the Lankford box is checked.
Partial Public Class Jalrotec
    Inherits Form
#Region "File"

    ''' <summary>
    ''' Writes the whole profile to the path lefichier. Position in the file carries meaning: nearly
    ''' every section emits a fixed number of lines, and the variable-length parts (the (hkl) list
    ''' and the Euler section list) are each preceded by a count line, so adding, removing or
    ''' reordering a line shifts everything after it.
    ''' </summary>
    Private Sub write_profile(ByVal lefichier As String)
        ' The StreamWriter is created before the Try, so if the path cannot be opened the
        ' exception reaches the caller with no stream to close; an existing file at that path is
        ' overwritten, not appended to.
        Dim fichier_OUT As New System.IO.StreamWriter(lefichier)
        Dim e As Integer
        Dim str As String
        Dim nb_sections As Integer
        ' There is no Catch: any exception while reading a control, for example a combo box with
        ' no selection whose SelectedItem is Nothing, leaves the file truncated at that point, and
        ' the Finally still closes it before the exception propagates to the caller.
        Try
        fichier_OUT.WriteLine("# TORVATRO - JALROTEC paremetres files 10/2021")
        fichier_OUT.WriteLine("# -----------------------------")
        fichier_OUT.WriteLine("# General")
        fichier_OUT.WriteLine("# -----------------------------")
        ' Lattice parameters are copied exactly as typed, unvalidated, separated by single spaces
        ' on one line.
        fichier_OUT.WriteLine(TB_a.Text + " " + TB_b.Text + " " + TB_c.Text + "      ' a,b,c")
        fichier_OUT.WriteLine(TB_al.Text + " " + TB_be.Text + " " + TB_ga.Text + "      ' alpha,beta,gamma")
        fichier_OUT.WriteLine(text_CB(CB_Images_file, "images (png)"))
        fichier_OUT.WriteLine(text_CB(CB_PDF_file, "pdf document"))
        fichier_OUT.WriteLine(text_CB(CB_TXT_file, "txt document"))
        ' Whenever Lankford is checked the discretize box is ticked on the form itself, before it
        ' is written on the next line, so a saved profile never has Lankford on with discretize
        ' off.
        If CB_lankford.Checked = True Then CB_ODF_discr_file.Checked = True
        fichier_OUT.WriteLine(text_CB(CB_ODF_discr_file, "discretize"))
        fichier_OUT.WriteLine(text_CB(CB_lankford, "Lankford"))
        fichier_OUT.WriteLine("# -----------------------------")

        fichier_OUT.WriteLine("# ODF")
        fichier_OUT.WriteLine("# -----------------------------")

        ' NumericUpDown values are Decimal and ToString uses the current culture, so the decimal
        ' separator in the file follows the machine's regional settings; a value of 0.5 may be
        ' written as 0,5.
        fichier_OUT.WriteLine(NUD_Isotropic_Part.Value.ToString + "         ' isotropic part")
        fichier_OUT.WriteLine(NUD_rang1a.Value.ToString + "         ' Development EVEN initial")
        fichier_OUT.WriteLine(NUD_rang1b.Value.ToString + "         ' Development EVEN positivity")
        fichier_OUT.WriteLine(NUD_rang2.Value.ToString + "         ' Development ODD")
        fichier_OUT.WriteLine(NUD_MaxDecli.Value.ToString + "         ' Maximum Tilt Angle (°)")
        ' The selected item's text is followed by a semicolon before the trailing text; with no
        ' selection SelectedItem is Nothing and ToString throws.
        fichier_OUT.WriteLine(CB_SampleSym.SelectedItem.ToString + ";        ' Sample symmetry:None;Monoclinic / X;Monoclinic / Y;Monoclinic / Z;Orthorhombic;Axisymmetric / Z")
        fichier_OUT.WriteLine(NUD_Rotation_Z.Value.ToString + "         ' Z rotation")

        fichier_OUT.WriteLine("# -----------------------------")
        fichier_OUT.WriteLine("# Pole Figures")
        fichier_OUT.WriteLine("# -----------------------------")
        ' The number written here equals the number of (hkl) lines that follow, since the same
        ' control bounds the loop below.
        fichier_OUT.WriteLine(NUDNbPole.Value.ToString + "         ' number Pole figures")

        ' The Decimal count sets the loop bound, so a count of 3 writes columns 0, 1 and 2, each
        ' as one line built from rows 0, 1 and 2 of that column. The grid must have at least that
        ' many columns with non-empty cells, otherwise the write stops with an exception.
        For e = 0 To NUDNbPole.Value - 1
            fichier_OUT.WriteLine(DataGridView_PoleFig.Rows(0).Cells(e).Value.ToString + "  " + DataGridView_PoleFig.Rows(1).Cells(e).Value.ToString + "  " + DataGridView_PoleFig.Rows(2).Cells(e).Value.ToString + "      '(hkl)")
        Next

        fichier_OUT.WriteLine(text_CB(CB_Filled, "PF filled"))
        fichier_OUT.WriteLine(text_CB(CB_Isolines, "PF isolines"))
        fichier_OUT.WriteLine(text_CB(CB_circle, "PF circles"))
        ' Only the colour bar's name is stored here, not its colours.
        fichier_OUT.WriteLine(colorbar_PF_jalrotec_fill.name + "      ' filled colorbar name")
        fichier_OUT.WriteLine(NUD_minlevel.Value.ToString + "         '  min level value")
        fichier_OUT.WriteLine(NUD_maxlevel.Value.ToString + "         '  max level value")
        fichier_OUT.WriteLine(CB_evol_Textures.SelectedItem.ToString + ";         ' Evolution:Linear,Sqrt(2),Sqrt(3),Fixed")
        fichier_OUT.WriteLine(NUD_Increment.Value.ToString + "         '  level increment value")
        fichier_OUT.WriteLine(text_CB(CB_Own_Intensity, "each PF with different scale"))
        fichier_OUT.WriteLine(NUD_nblevel.Value.ToString + "         ' number of levels (max 12)")
        fichier_OUT.WriteLine(NUD_LineThick.Value.ToString + "         ' isolines thickness")
        fichier_OUT.WriteLine(colorbar_PF_jalrotec_isoline.name + "      ' isolines colorbar name")
        ' The twelve isoline level boxes go on one line, in order, separated by single spaces.
        fichier_OUT.WriteLine(TextBox1.Text + " " + TextBox2.Text + " " + TextBox3.Text + " " + TextBox4.Text + " " + TextBox5.Text + " " + TextBox6.Text + " " + TextBox7.Text + " " + TextBox8.Text + " " + TextBox9.Text + " " + TextBox10.Text + " " + TextBox11.Text + " " + TextBox12.Text + "    'isoline values (12, zero if unused)")
        ' Each of the twelve colour buttons becomes one line of four bytes from 0 to 255 in Alpha,
        ' Red, Green, Blue order; an opaque pure red writes "255 255 0 0".
        fichier_OUT.WriteLine((Button1.BackColor.A).ToString + " " + (Button1.BackColor.R).ToString + " " + (Button1.BackColor.G).ToString + " " + (Button1.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine((Button2.BackColor.A).ToString + " " + (Button2.BackColor.R).ToString + " " + (Button2.BackColor.G).ToString + " " + (Button2.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine((Button3.BackColor.A).ToString + " " + (Button3.BackColor.R).ToString + " " + (Button3.BackColor.G).ToString + " " + (Button3.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine((Button4.BackColor.A).ToString + " " + (Button4.BackColor.R).ToString + " " + (Button4.BackColor.G).ToString + " " + (Button4.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine((Button5.BackColor.A).ToString + " " + (Button5.BackColor.R).ToString + " " + (Button5.BackColor.G).ToString + " " + (Button5.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine((Button6.BackColor.A).ToString + " " + (Button6.BackColor.R).ToString + " " + (Button6.BackColor.G).ToString + " " + (Button6.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine((Button7.BackColor.A).ToString + " " + (Button7.BackColor.R).ToString + " " + (Button7.BackColor.G).ToString + " " + (Button7.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine((Button8.BackColor.A).ToString + " " + (Button8.BackColor.R).ToString + " " + (Button8.BackColor.G).ToString + " " + (Button8.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine((Button9.BackColor.A).ToString + " " + (Button9.BackColor.R).ToString + " " + (Button9.BackColor.G).ToString + " " + (Button9.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine((Button10.BackColor.A).ToString + " " + (Button10.BackColor.R).ToString + " " + (Button10.BackColor.G).ToString + " " + (Button10.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine((Button11.BackColor.A).ToString + " " + (Button11.BackColor.R).ToString + " " + (Button11.BackColor.G).ToString + " " + (Button11.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine((Button12.BackColor.A).ToString + " " + (Button12.BackColor.R).ToString + " " + (Button12.BackColor.G).ToString + " " + (Button12.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine(TB_lbl_X.Text + "         ' axis X label")
        fichier_OUT.WriteLine(TB_lbl_Y.Text + "         ' axis Y label")
        fichier_OUT.WriteLine(text_CB(CB_north, "X label position yes:north, no:south"))
        fichier_OUT.WriteLine(text_CB(CB_west, "Y label position yes:west, no:east"))
        fichier_OUT.WriteLine(NUD_Font_Size.Value.ToString + "         ' axis label font size")
        ' Equal_Area is the default; only the stereographic radio button switches it.
        str = "Equal_Area"
        If (RBtn_Stereo.Checked = True) Then
            str = "Stereographic"
        End If
        fichier_OUT.WriteLine(str + "         ' type of projection : Stereographic,Equal_Area")
        ' This section stores an azimuth and an inclination step, whereas the screen section below
        ' stores a single Wulff net step after the line thickness instead, so the two blocks
        ' differ in line count and order.
        fichier_OUT.WriteLine(NUD_azi.Value.ToString + "         ' Azimuth step (°)")
        fichier_OUT.WriteLine(NUD_inc.Value.ToString + "         ' Inclination step (°)")
        fichier_OUT.WriteLine(text_CB(CB_Show_Wulf, "plot wulf net ?"))
        fichier_OUT.WriteLine(NUD_taille_wulf.Value.ToString + "         ' wulf net line thickness")
        fichier_OUT.WriteLine(TB_Wulfrot.Text + "         ' Wulff Net Rotation Angle (°)")
        fichier_OUT.WriteLine(TB_Wulfax1.Text + "         ' Wulff Net Rotation Axis X component")
        fichier_OUT.WriteLine(TB_Wulfax2.Text + "         ' Wulff Net Rotation Axis Y component")
        fichier_OUT.WriteLine(TB_Wulfax3.Text + "         ' Wulff Net Rotation Axis Z component")
        fichier_OUT.WriteLine(text_CB(CB_ShowCompo, "Plot Components?"))
        fichier_OUT.WriteLine(text_CB(CB_ShowCompo_Only, "Components Only?"))
        fichier_OUT.WriteLine(NUD_compsize.Value.ToString + "         ' Components Size")
        ' Both radio tests run in turn, so Symbols overrides Names if both test true, and Points
        ' remains when neither does.
        str = "Points"
        If (RB_letter.Checked = True) Then
            str = "Names"
        End If
        If (RB_symbol.Checked = True) Then
            str = "Symbols"
        End If
        fichier_OUT.WriteLine(str + "         ' type of components plot : Points,Names,Symbols")

        fichier_OUT.WriteLine("# -----------------------------")
        fichier_OUT.WriteLine("# Pole Figures to Screen")
        fichier_OUT.WriteLine("# -----------------------------")
        ' This section follows the Pole Figures layout but reads from Lo_PF_Param_Screen instead
        ' of from controls.
        With Lo_PF_Param_Screen
            fichier_OUT.WriteLine(text_Boolean(.Plot_Fill, "PF filled"))
            fichier_OUT.WriteLine(text_Boolean(.Plot_Contour, "PF isolines"))
            fichier_OUT.WriteLine(text_Boolean(.Plot_Points, "PF circles"))
            ' The same colorbar_PF_jalrotec_Screen name is written both as the filled colour bar
            ' here and as the isoline colour bar further down.
            fichier_OUT.WriteLine(colorbar_PF_jalrotec_Screen.name + "      ' filled colorbar name")
            fichier_OUT.WriteLine(.Intens_Min.ToString + "         '  min level value")
            fichier_OUT.WriteLine(.Intens_Max.ToString + "         '  max level value")
            ' Evolution, increment and the separate-scale flag are written as the fixed values
            ' Linear, 0.3 and True; the screen object is not consulted for them.
            fichier_OUT.WriteLine("Linear" + ";" + "         ' Evolution:Linear,Sqrt(2),Sqrt(3),Fixed")
            fichier_OUT.WriteLine("0.3" + "         '  level increment value")
            fichier_OUT.WriteLine(text_Boolean(True, "each PF with different scale"))
            fichier_OUT.WriteLine(.Nb_Niveaux.ToString + "         ' number of levels (max 12)")
            fichier_OUT.WriteLine(.Epaisseur_traits.ToString + "         ' isolines thickness")
            fichier_OUT.WriteLine(colorbar_PF_jalrotec_Screen.name + "      ' isolines colorbar name")
            str = ""
            ' Unused levels are padded with zeros so the line keeps twelve entries: with
            ' Nb_Niveaux = 5 the line holds five level values followed by seven zeros. The padding
            ' loop runs zero times once Nb_Niveaux reaches 12.
            For nn As Integer = 0 To .Nb_Niveaux - 1
                str += (.Levels(nn)).ToString + " "
            Next
            For nn As Integer = .Nb_Niveaux To 11
                str += " 0 "
            Next
            str += "    'isoline values (12, zero if unused)"
            fichier_OUT.WriteLine(str)


            ' Same rule for colours: one line per used level, then each remaining slot up to
            ' twelve repeats Couleurs(0), so with Nb_Niveaux = 5 lines six to twelve all carry the
            ' first colour. Couleurs must therefore hold an element 0 whenever padding is needed.
            For n As Integer = 0 To .Nb_Niveaux - 1
                str = (.Couleurs(n).A).ToString + " "
                str += (.Couleurs(n).R).ToString + " "
                str += (.Couleurs(n).G).ToString + " "
                str += (.Couleurs(n).B).ToString + "    'isoline color (Alpha, R, G, B)"
                fichier_OUT.WriteLine(str)
            Next
            For n As Integer = .Nb_Niveaux To 11
                str = (.Couleurs(0).A).ToString + " "
                str += (.Couleurs(0).R).ToString + " "
                str += (.Couleurs(0).G).ToString + " "
                str += (.Couleurs(0).B).ToString + "    'isoline color (Alpha, R, G, B)"
                fichier_OUT.WriteLine(str)
            Next

            fichier_OUT.WriteLine(.Label_Axe_X + "         ' axis X label")
            fichier_OUT.WriteLine(.Label_Axe_Y + "         ' axis Y label")
            fichier_OUT.WriteLine(text_Boolean(.Label_Ax_X_North, "X label position yes:north, no:south"))
            fichier_OUT.WriteLine(text_Boolean(.Label_Axe_Y_West, "Y label position yes:west, no:east"))
            fichier_OUT.WriteLine(.Ecriture_FontSize.ToString + "         ' axis label font size")

            str = "Equal_Area"
            If (.Affiche_Stereo = True) Then
                str = "Stereographic"
            End If
            fichier_OUT.WriteLine(str + "         ' type of projection : Stereographic,Equal_Area")
            fichier_OUT.WriteLine(text_Boolean(.Affiche_Wulf, "plot wulf net ?"))
            fichier_OUT.WriteLine(.Wulf_Trait.ToString + "         ' wulf net line thickness")
            ' This line, absent from the Pole Figures section, holds the single Wulff net step.
            fichier_OUT.WriteLine(.Wulf_Pas.ToString + "         ' wulf Net Step (°)")
            fichier_OUT.WriteLine(.Wulf_Rot.ToString + "         ' Wulff Net Rotation Angle (°)")
            fichier_OUT.WriteLine(.Wulf_axe.X.ToString + "         ' Wulff Net Rotation Axis X component")
            fichier_OUT.WriteLine(.Wulf_axe.Y.ToString + "         ' Wulff Net Rotation Axis Y component")
            fichier_OUT.WriteLine(.Wulf_axe.Z.ToString + "         ' Wulff Net Rotation Axis Z component")
            fichier_OUT.WriteLine(text_Boolean(.Plot_Composantes, "Plot Components?"))
            ' Components Only is always written as False in this section.
            fichier_OUT.WriteLine(text_Boolean(False, "Components Only?"))
            fichier_OUT.WriteLine(.Composantes_Taille.ToString + "         ' Components Size")
            ' Symbols requires both the name flag and the symbol flag; the symbol flag alone still
            ' gives Points, and the name flag alone gives Names.
            str = "Points"
            If (.Affiche_Composantes_Nom = True) Then
                str = "Names"
                If (.Affiche_Composantes_Symbol = True) Then
                    str = "Symbols"
                End If
            End If
            fichier_OUT.WriteLine(str + "         ' type of components plot : Points,Names,Symbols")

        End With
        fichier_OUT.WriteLine("# -----------------------------")
        fichier_OUT.WriteLine("# Euler Sections")
        fichier_OUT.WriteLine("# -----------------------------")

        fichier_OUT.WriteLine(NUD_ODFangstep.Value.ToString + "         ' Boxes size (°)")
        fichier_OUT.WriteLine(ComboBoxType_Sections.SelectedItem.ToString + ";         ' Type of sections:Phi,Phi1,Phi2")
        ' Checked sections are counted in a first pass so the count line can precede them; with
        ' five items where the second and fourth are checked, the file gets "2" and then those two
        ' item texts in list order. With nothing checked it writes "0" and no section lines.
        nb_sections = 0
        For e = 0 To ListView_ODF_Sections.Items.Count - 1
            If (ListView_ODF_Sections.Items(e).Checked = True) Then
                nb_sections += 1
            End If
        Next
        fichier_OUT.WriteLine(nb_sections.ToString + "         ' nb section to be plotted")
        For e = 0 To ListView_ODF_Sections.Items.Count - 1
            If (ListView_ODF_Sections.Items(e).Checked = True) Then
                fichier_OUT.WriteLine(ListView_ODF_Sections.Items(e).Text + "    ' section to be plotted")
            End If
        Next

        ' Upper bounds for the three Euler angles, written in the order phi1, phi, phi2.
        fichier_OUT.WriteLine(NUD_odfmaxphi1.Value.ToString + "         ' max phi1")
        fichier_OUT.WriteLine(NUD_odfmaxphi0.Value.ToString + "         ' max phi")
        fichier_OUT.WriteLine(NUD_odfmaxphi2.Value.ToString + "         ' max phi2")
        fichier_OUT.WriteLine(text_CB(CB_Filled_EUL, "PF filled"))
        fichier_OUT.WriteLine(text_CB(CB_Isolines_EUL, "PF isolines"))
        fichier_OUT.WriteLine(text_CB(CB_circle_EUL, "PF circles"))
        fichier_OUT.WriteLine(colorbar_EUL_jalrotec_fill.name + "      ' filled colorbar name")
        fichier_OUT.WriteLine(NUD_minlevel_EUL.Value.ToString + "         '  min level value")
        fichier_OUT.WriteLine(NUD_maxlevel_EUL.Value.ToString + "         '  max level value")
        fichier_OUT.WriteLine(CB_evol_ODF.SelectedItem.ToString + ";         ' Evolution:Linear,Sqrt(2),Sqrt(3),Fixed")
        fichier_OUT.WriteLine(NUD_Increment_EUL.Value.ToString + "         '  level increment value")
        fichier_OUT.WriteLine(NUD_nblevel_EUL.Value.ToString + "         ' number of levels(max 12)")
        fichier_OUT.WriteLine(NUD_LineThick_EUL.Value.ToString + "         ' isolines thickness")
        fichier_OUT.WriteLine(colorbar_EUL_jalrotec_isoline.name + "      ' isolines colorbar name")
        ' Same twelve-level line and twelve ARGB colour lines as the Pole Figures section, taken
        ' from the Euler-section boxes and buttons.
        fichier_OUT.WriteLine(TB_1.Text + " " + TB_2.Text + " " + TB_3.Text + " " + TB_4.Text + " " + TB_5.Text + " " + TB_6.Text + " " + TB_7.Text + " " + TB_8.Text + " " + TB_9.Text + " " + TB_10.Text + " " + TB_11.Text + " " + TB_12.Text + "    'isoline values (12, zero if unused)")
        fichier_OUT.WriteLine((btn_1.BackColor.A).ToString + " " + (btn_1.BackColor.R).ToString + " " + (btn_1.BackColor.G).ToString + " " + (btn_1.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine((btn_2.BackColor.A).ToString + " " + (btn_2.BackColor.R).ToString + " " + (btn_2.BackColor.G).ToString + " " + (btn_2.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine((btn_3.BackColor.A).ToString + " " + (btn_3.BackColor.R).ToString + " " + (btn_3.BackColor.G).ToString + " " + (btn_3.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine((btn_4.BackColor.A).ToString + " " + (btn_4.BackColor.R).ToString + " " + (btn_4.BackColor.G).ToString + " " + (btn_4.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine((btn_5.BackColor.A).ToString + " " + (btn_5.BackColor.R).ToString + " " + (btn_5.BackColor.G).ToString + " " + (btn_5.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine((btn_6.BackColor.A).ToString + " " + (btn_6.BackColor.R).ToString + " " + (btn_6.BackColor.G).ToString + " " + (btn_6.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine((btn_7.BackColor.A).ToString + " " + (btn_7.BackColor.R).ToString + " " + (btn_7.BackColor.G).ToString + " " + (btn_7.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine((btn_8.BackColor.A).ToString + " " + (btn_8.BackColor.R).ToString + " " + (btn_8.BackColor.G).ToString + " " + (btn_8.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine((btn_9.BackColor.A).ToString + " " + (btn_9.BackColor.R).ToString + " " + (btn_9.BackColor.G).ToString + " " + (btn_9.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine((btn_10.BackColor.A).ToString + " " + (btn_10.BackColor.R).ToString + " " + (btn_10.BackColor.G).ToString + " " + (btn_10.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine((btn_11.BackColor.A).ToString + " " + (btn_11.BackColor.R).ToString + " " + (btn_11.BackColor.G).ToString + " " + (btn_11.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")
        fichier_OUT.WriteLine((btn_12.BackColor.A).ToString + " " + (btn_12.BackColor.R).ToString + " " + (btn_12.BackColor.G).ToString + " " + (btn_12.BackColor.B).ToString + "    'isoline color (Alpha, R, G, B)")

        fichier_OUT.WriteLine(text_CB(CB_ShowCompo_EUL, "Plot Components?"))
        fichier_OUT.WriteLine(text_CB(CB_ShowCompo_Only_EUL, "Components Only?"))
        fichier_OUT.WriteLine(NUD_compsize_EUL.Value.ToString + "         ' Components Size")
        ' As in the Pole Figures section, Symbols overrides Names when both radio tests are true.
        str = "Points"
        If (RB_letter_EUL.Checked = True) Then
            str = "Names"
        End If
        If (RB_symbol_EUL.Checked = True) Then
            str = "Symbols"
        End If
        fichier_OUT.WriteLine(str + "         ' type of components plot : Points,Names,Symbols")
        fichier_OUT.WriteLine(NUD_fontsize_EUL.Value.ToString + "         ' Font Size")
        fichier_OUT.WriteLine(text_CB(CB_Fond_Domain, "Plot Fondamental domains?"))
        fichier_OUT.WriteLine(text_CB(CB_ShowCompo_Only_EUL, "Cylindrical Sections?"))
        ' Each discretization method writes the same three-line shape: method keyword, a count,
        ' then an angle or weight. Rand_Number takes its count from NUD_random, Fixed_Number,
        ' Regular_Grid and Rand_Angle from NUD_NbOr, and Const_Weigth from NUD_PC_nbor. If none of
        ' the five buttons is checked nothing is written here and the Lankford header follows
        ' directly.
        If (RB_random.Checked = True) Then
            fichier_OUT.WriteLine("Rand_Number         ' discretization method : Rand_Number, Fixed_Number, Regular_Grid, Rand_Angle, Const_Weigth")
            fichier_OUT.WriteLine(NUD_random.Value.ToString + "         ' Number of orientation (depending on the method)")
            fichier_OUT.WriteLine(NUD_Regul.Value.ToString + "         ' Disorientation Angle (depending on the method)")
        End If
        If (RB_nbor.Checked = True) Then
            fichier_OUT.WriteLine("Fixed_Number         ' discretization method : Rand_Number, Fixed_Number, Regular_Grid, Rand_Angle, Const_Weigth")
            fichier_OUT.WriteLine(NUD_NbOr.Value.ToString + "         ' Number of orientation (depending on the method)")
            fichier_OUT.WriteLine(NUD_Regul.Value.ToString + "         ' Disorientation Angle (depending on the method)")
        End If
        If (RB_Regul.Checked = True) Then
            fichier_OUT.WriteLine("Regular_Grid         ' discretization method : Rand_Number, Fixed_Number, Regular_Grid, Rand_Angle, Const_Weigth")
            fichier_OUT.WriteLine(NUD_NbOr.Value.ToString + "         ' Number of orientation (depending on the method)")
            fichier_OUT.WriteLine(NUD_Regul.Value.ToString + "         ' Disorientation Angle (depending on the method)")
        End If
        ' Rand_Angle is the only method whose angle comes from NUD_AngRes; the first three share
        ' NUD_Regul, and Const_Weigth writes NUD_PoidsCst in that slot.
        If (RB_AngRes.Checked = True) Then
            fichier_OUT.WriteLine("Rand_Angle         ' discretization method : Rand_Number, Fixed_Number, Regular_Grid, Rand_Angle, Const_Weigth")
            fichier_OUT.WriteLine(NUD_NbOr.Value.ToString + "         ' Number of orientation (depending on the method)")
            fichier_OUT.WriteLine(NUD_AngRes.Value.ToString + "         ' Disorientation Angle (depending on the method)")
        End If
        If (RB_PoidsCst.Checked = True) Then
            fichier_OUT.WriteLine("Const_Weigth         ' discretization method : Rand_Number, Fixed_Number, Regular_Grid, Rand_Angle, Const_Weigth")
            fichier_OUT.WriteLine(NUD_PC_nbor.Value.ToString + "         ' Number of orientation (depending on the method)")
            fichier_OUT.WriteLine(NUD_PoidsCst.Value.ToString + "         ' Disorientation Angle (depending on the method)")
        End If
        fichier_OUT.WriteLine("# -----------------------------")
        fichier_OUT.WriteLine("# Lankford and R0.2")
        fichier_OUT.WriteLine("# -----------------------------")

        ' Any state other than Taylor checked is saved as VPSC.
        If (RB_Taylor.Checked = True) Then
            fichier_OUT.WriteLine("Taylor         ' Taylor,VPSC")
        Else
            fichier_OUT.WriteLine("VPSC         ' Taylor,VPSC")
        End If
        ' The strain rate sensitivity is copied as typed; the range named in the trailing text is
        ' not enforced here.
        fichier_OUT.WriteLine(TB_SRS.Text + "        'strain rate sensitivity m between 0.05 and 0.5")

        Finally
        ' Closing flushes the buffered text to disk and releases the file, even when an exception
        ' was thrown above.
        fichier_OUT.Close()
        End Try
    End Sub


#End Region

End Class
