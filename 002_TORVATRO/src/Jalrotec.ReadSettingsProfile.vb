' Loads a saved settings profile from a text file into the form's controls and into the
' Lo_PF_Param_Screen structure. read_profile reads the file strictly line by line, in a fixed
' order. Header lines are read into a scratch variable and skipped, and each value line is either
' split on spaces in place or passed to a read_* helper. Because nothing locates fields by name,
' every later value depends on the exact line count before it. Once all values are in, the two
' level panels are refreshed from the loaded minimum and maximum levels.
Partial Public Class Jalrotec
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each field is found only by its position in the file, so one line added or removed in the
    ''' file shifts every later field. A value line with too few tokens makes the indexing throw.
    ''' Once the file runs out, ReadLine returns Nothing, so the next Split on it fails.
    ''' </summary>
    Private Sub read_profile(ByVal lefichier As String)
        Dim a As String = ""
        Using myStream As New IO.StreamReader(lefichier)

        a = myStream.ReadLine
        ' Mid is 1-based, so Mid(a, 2) drops only the first character, for example "#myprofile"
        ' becomes "myprofile".
        lbl_param_file.Text = Mid(a, 2)

        a = myStream.ReadLine 'Boite du materiau
        a = myStream.ReadLine 'a,b,c
        a = myStream.ReadLine 'intitulés a b c
        a = myStream.ReadLine 'valeurs de a b c
        ' This Split has no RemoveEmptyEntries, so the three values must be separated by exactly
        ' one space. With "4.05  4.05 4.05", b(1) would be "" and the third value would land in
        ' TB_c from b(3)'s position, which is never read.
        Dim b() As String = a.Split(New [Char]() {" "c})
        TB_a.Text = b(0)
        TB_b.Text = b(1)
        TB_c.Text = b(2)
        ' The line after the lengths holds the three angles in the same single-space format.
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c})
        TB_al.Text = b(0)
        TB_be.Text = b(1)
        TB_ga.Text = b(2)

        read_CB(CB_Images_file, myStream.ReadLine)
        read_CB(CB_PDF_file, myStream.ReadLine)
        read_CB(CB_TXT_file, myStream.ReadLine)
        ' This test runs before the ODF and Lankford lines are read. It therefore sees the state
        ' CB_lankford had before this profile was loaded, because that box's own line comes two
        ' reads later.
        If CB_lankford.Checked Then CB_ODF_discr_file.Checked = True
        read_CB(CB_ODF_discr_file, myStream.ReadLine)
        read_CB(CB_lankford, myStream.ReadLine)

        ' Three header lines come before the pole-figure settings.
        a = myStream.ReadLine
        a = myStream.ReadLine
        a = myStream.ReadLine
        read_NUD(NUD_Isotropic_Part, myStream.ReadLine)
        read_NUD(NUD_rang1a, myStream.ReadLine)
        read_NUD(NUD_rang1b, myStream.ReadLine)
        read_NUD(NUD_rang2, myStream.ReadLine)
        read_NUD(NUD_MaxDecli, myStream.ReadLine)
        read_combobox(CB_SampleSym, myStream.ReadLine)
        a = myStream.ReadLine
        a = myStream.ReadLine
        a = myStream.ReadLine
        a = myStream.ReadLine
        read_NUD(NUDNbPole, myStream.ReadLine)
        ' The grid is sized before the loop so that Cells(i) exists for every column. Each pole
        ' line gives three space-separated values, one per row; for example "1 1 0" fills column i
        ' top to bottom with "1", "1", "0". If the count is 0, no lines are read here.
        DataGridView_PoleFig.RowCount = 3
        DataGridView_PoleFig.ColumnCount = NUDNbPole.Value
        For i As Integer = 0 To NUDNbPole.Value - 1
            a = myStream.ReadLine
            ' RemoveEmptyEntries lets pole lines use any number of spaces between values, unlike
            ' the lattice lines above.
            b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
            DataGridView_PoleFig.Rows(0).Cells(i).Value = b(0)
            DataGridView_PoleFig.Rows(1).Cells(i).Value = b(1)
            DataGridView_PoleFig.Rows(2).Cells(i).Value = b(2)
            DataGridView_PoleFig.Columns(i).HeaderText = "# " & (i + 1).ToString
            DataGridView_PoleFig.Columns(i).Width = 30
            DataGridView_PoleFig.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        read_CB(CB_Filled, myStream.ReadLine)
        read_CB(CB_Isolines, myStream.ReadLine)
        read_CB(CB_circle, myStream.ReadLine)
        read_Colorbar(colorbar_PF_jalrotec_fill, btn_colorbar_PoleFig, myStream.ReadLine)
        read_NUD(NUD_minlevel, myStream.ReadLine)
        read_NUD(NUD_maxlevel, myStream.ReadLine)
        read_combobox(CB_evol_Textures, myStream.ReadLine)
        read_NUD(NUD_Increment, myStream.ReadLine)
        read_CB(CB_Own_Intensity, myStream.ReadLine)
        read_NUD(NUD_nblevel, myStream.ReadLine)
        read_NUD(NUD_LineThick, myStream.ReadLine)
        read_Colorbar(colorbar_PF_jalrotec_isoline, btn_colorbar_PoleFig_Levels, myStream.ReadLine)

        ' One line carries all twelve pole-figure level values. A line with fewer than twelve
        ' tokens throws before any later field is read.
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        TextBox1.Text = b(0)
        TextBox2.Text = b(1)
        TextBox3.Text = b(2)
        TextBox4.Text = b(3)
        TextBox5.Text = b(4)
        TextBox6.Text = b(5)
        TextBox7.Text = b(6)
        TextBox8.Text = b(7)
        TextBox9.Text = b(8)
        TextBox10.Text = b(9)
        TextBox11.Text = b(10)
        TextBox12.Text = b(11)

        ' Twelve lines follow, one per level button, each holding alpha, red, green and blue as
        ' integers. For example "255 0 0 255" gives opaque blue. Each string is converted to
        ' Integer, and a value outside 0 to 255 makes FromArgb throw.
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        Button1.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        Button2.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        Button3.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        Button4.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        Button5.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        Button6.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        Button7.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        Button8.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        Button9.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        Button10.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        Button11.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        Button12.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))

        read_TB(TB_lbl_X, myStream.ReadLine)
        read_TB(TB_lbl_Y, myStream.ReadLine)
        read_CB(CB_north, myStream.ReadLine)
        read_CB(CB_west, myStream.ReadLine)
        read_NUD(NUD_Font_Size, myStream.ReadLine)
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        ' Stereographic is set first as the default. Only a first token of exactly "Equal_Area"
        ' switches to equal area; any other word leaves stereographic.
        RBtn_Stereo.Checked = True
        If b(0) = "Equal_Area" Then RBtn_Equal_Area.Checked = True
        read_NUD(NUD_azi, myStream.ReadLine)
        read_NUD(NUD_inc, myStream.ReadLine)
        read_CB(CB_Show_Wulf, myStream.ReadLine)
        read_NUD(NUD_taille_wulf, myStream.ReadLine)
        read_TB(TB_Wulfrot, myStream.ReadLine)
        read_TB(TB_Wulfax1, myStream.ReadLine)
        read_TB(TB_Wulfax2, myStream.ReadLine)
        read_TB(TB_Wulfax3, myStream.ReadLine)
        read_CB(CB_ShowCompo, myStream.ReadLine)
        read_CB(CB_ShowCompo_Only, myStream.ReadLine)
        read_NUD(NUD_compsize, myStream.ReadLine)
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        ' Points is the default. "Names" selects letters and "Symbols" selects symbols, and any
        ' other token keeps points.
        RB_Points.Checked = True
        If b(0) = "Names" Then
            RB_letter.Checked = True
        ElseIf b(0) = "Symbols" Then
            RB_symbol.Checked = True
        End If

        ' Three header lines come before the block of screen plotting parameters.
        a = myStream.ReadLine
        a = myStream.ReadLine
        a = myStream.ReadLine

        ' This block reads the screen copy of the plotting settings into the Lo_PF_Param_Screen
        ' fields rather than into controls.
        With Lo_PF_Param_Screen
            read_Boolean(.Plot_Fill, myStream.ReadLine)
            read_Boolean(.Plot_Contour, myStream.ReadLine)
            read_Boolean(.Plot_Points, myStream.ReadLine)

            a = myStream.ReadLine
            b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
            ' Only the first token of this line is kept as the colour bar's name.
            colorbar_PF_jalrotec_Screen.name = b(0)
            read_Single(.Intens_Min, myStream.ReadLine)
            read_Single(.Intens_Max, myStream.ReadLine)
            ' CB_evol_Textures receives a line here as well as in the earlier section, so this
            ' later call is the last one applied to it.
            read_combobox(CB_evol_Textures, myStream.ReadLine)
            Dim increment As Single
            ' The increment is read into a local, which consumes its line so the fields after it
            ' stay aligned.
            read_Single(increment, myStream.ReadLine)
            read_Boolean(.Affiche_hkl, myStream.ReadLine)
            read_Integer(.Nb_Niveaux, myStream.ReadLine)
            read_Integer(.Epaisseur_traits, myStream.ReadLine)
            read_Colorbar_Screen(colorbar_PF_jalrotec_Screen, myStream.ReadLine)
        End With

        With Lo_PF_Param_Screen
            ' Both arrays are sized from Nb_Niveaux, but the loops below always fill indices 0 to
            ' 11, so each array holds at least twelve entries.
            ReDim .Levels(Math.Max(.Nb_Niveaux, 12) - 1)
            ReDim .Couleurs(Math.Max(.Nb_Niveaux, 12) - 1)
            ' The levels line must hold at least twelve tokens. Each token is converted to the
            ' element type of Levels.
            a = myStream.ReadLine
            b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
            For i1 = 0 To 11
                .Levels(i1) = b(i1)
            Next
            ' Twelve colour lines follow in the same alpha, red, green, blue format as the button
            ' colours.
            For i2 = 0 To 11
                a = myStream.ReadLine
                b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
                .Couleurs(i2) = Color.FromArgb(b(0), b(1), b(2), b(3))
            Next
            ' Only the first token of a label line is kept, so a saved label "RD axis" would load
            ' as "RD".
            .Label_Axe_X = myStream.ReadLine.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries)(0)
            .Label_Axe_Y = myStream.ReadLine.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries)(0)
            read_Boolean(.Label_Ax_X_North, myStream.ReadLine)
            read_Boolean(.Label_Axe_Y_West, myStream.ReadLine)
            read_Integer(.Ecriture_FontSize, myStream.ReadLine)
            a = myStream.ReadLine
            b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
            .Affiche_Stereo = True
            ' Affiche_Stereo ends up True unless the first token is exactly "Equal_Area".
            If b(0) = "Equal_Area" Then .Affiche_Stereo = False
            read_Boolean(.Affiche_Wulf, myStream.ReadLine)
            read_Single(.Wulf_Trait, myStream.ReadLine)
            read_Single(.Wulf_Pas, myStream.ReadLine)
            read_Single(.Wulf_Rot, myStream.ReadLine)
            read_Single(.Wulf_axe.X, myStream.ReadLine)
            read_Single(.Wulf_axe.Y, myStream.ReadLine)
            read_Single(.Wulf_axe.Z, myStream.ReadLine)
            read_Boolean(.Plot_Composantes, myStream.ReadLine)
            ' This line sits where the earlier section reads CB_ShowCompo_Only. It is consumed
            ' here without being stored.
            a = myStream.ReadLine
            read_Single(.Composantes_Taille, myStream.ReadLine)
            a = myStream.ReadLine
            b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
            ' The points flag is always set. A "Names" or "Symbols" token adds its own flag
            ' without clearing the points flag.
            .Affiche_Composantes_Points = True
            If b(0) = "Names" Then
                .Affiche_Composantes_Nom = True
            ElseIf b(0) = "Symbols" Then
                .Affiche_Composantes_Symbol = True
            End If
        End With

        ' Figures EUL
        a = myStream.ReadLine
        ' Together with the line before it, this skips the three header lines of the Euler-figure
        ' section.
        a = myStream.ReadLine
        a = myStream.ReadLine
        read_NUD(NUD_ODFangstep, myStream.ReadLine)
        read_combobox(ComboBoxType_Sections, myStream.ReadLine)
        ' The first token gives how many section names follow. For example "3" sizes listesections
        ' to indices 0 to 2 and reads three lines. "0" gives an empty array and reads none.
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        Dim listesections(CInt(b(0)) - 1) As String
        For i = 0 To listesections.Length - 1
            a = myStream.ReadLine
            b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
            listesections(i) = b(0)
        Next
        read_NUD(NUD_odfmaxphi1, myStream.ReadLine)
        read_NUD(NUD_odfmaxphi0, myStream.ReadLine)
        read_NUD(NUD_odfmaxphi2, myStream.ReadLine)
        ' The step and the three maximum angles are loaded before fais_liste_sections is called.
        ' Its list items are then compared by text with the saved names. Matching items are
        ' ticked, and saved names with no matching item are ignored.
        fais_liste_sections()
        For i = 0 To ListView_ODF_Sections.Items.Count - 1
            For ii = 0 To listesections.Length - 1
                If ListView_ODF_Sections.Items(i).Text = listesections(ii) Then
                    ListView_ODF_Sections.Items(i).Checked = True
                End If
            Next
        Next
        'afficher ODF
        read_CB(CB_Filled_EUL, myStream.ReadLine)
        read_CB(CB_Isolines_EUL, myStream.ReadLine)
        read_CB(CB_circle_EUL, myStream.ReadLine)
        ' From here on, the Euler-figure display settings repeat the pole-figure layout read
        ' earlier.
        read_Colorbar(colorbar_EUL_jalrotec_fill, btn_colorbar_ODF, myStream.ReadLine)
        read_NUD(NUD_minlevel_EUL, myStream.ReadLine)
        read_NUD(NUD_maxlevel_EUL, myStream.ReadLine)
        read_combobox(CB_evol_ODF, myStream.ReadLine)
        read_NUD(NUD_Increment_EUL, myStream.ReadLine)
        read_NUD(NUD_nblevel_EUL, myStream.ReadLine)
        read_NUD(NUD_LineThick_EUL, myStream.ReadLine)
        read_Colorbar(colorbar_EUL_jalrotec_isoline, btn_colorbar_ODF_Levels, myStream.ReadLine)

        ' The twelve Euler-figure level values are on a single line, in the same format as the
        ' pole-figure levels.
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        TB_1.Text = b(0)
        TB_2.Text = b(1)
        TB_3.Text = b(2)
        TB_4.Text = b(3)
        TB_5.Text = b(4)
        TB_6.Text = b(5)
        TB_7.Text = b(6)
        TB_8.Text = b(7)
        TB_9.Text = b(8)
        TB_10.Text = b(9)
        TB_11.Text = b(10)
        TB_12.Text = b(11)

        ' Twelve alpha, red, green, blue lines follow, one for each Euler-figure level button.
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        btn_1.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        btn_2.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        btn_3.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        btn_4.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        btn_5.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        btn_6.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        btn_7.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        btn_8.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        btn_9.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        btn_10.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        btn_11.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        btn_12.BackColor = Color.FromArgb(b(0), b(1), b(2), b(3))

        read_CB(CB_ShowCompo_EUL, myStream.ReadLine)
        read_CB(CB_ShowCompo_Only_EUL, myStream.ReadLine)
        read_NUD(NUD_compsize_EUL, myStream.ReadLine)
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        ' This uses the same Names/Symbols/points rule as the pole-figure components.
        RB_Points_EUL.Checked = True
        If b(0) = "Names" Then
            RB_letter_EUL.Checked = True
        ElseIf b(0) = "Symbols" Then
            RB_symbol_EUL.Checked = True
        End If
        read_NUD(NUD_fontsize_EUL, myStream.ReadLine)
        read_CB(CB_Fond_Domain, myStream.ReadLine)
        ' CB_ShowCompo_Only_EUL is given a second line here, after the one read a few lines above,
        ' so this value is the last one applied.
        read_CB(CB_ShowCompo_Only_EUL, myStream.ReadLine)
        ' This line names the orientation-sampling method, and the branch that matches reads
        ' exactly two more lines. If no keyword matches, no extra lines are consumed.
        a = myStream.ReadLine
        ' InStr is 1-based and returns 0 when the text is absent. The test accepts the keyword
        ' starting at column 1 or 2: "Rand_Number" gives 1 and " Rand_Number" gives 2, but with
        ' two leading spaces it gives 3 and is rejected.
        If InStr(a, "Rand_Number") > 0 AndAlso InStr(a, "Rand_Number") < 3 Then
            RB_random.Checked = True
            read_NUD(NUD_random, myStream.ReadLine)
            read_NUD(NUD_Regul, myStream.ReadLine)
        End If
        If InStr(a, "Fixed_Number") > 0 AndAlso InStr(a, "Fixed_Number") < 3 Then
            RB_nbor.Checked = True
            read_NUD(NUD_NbOr, myStream.ReadLine)
            read_NUD(NUD_Regul, myStream.ReadLine)
        End If
        If InStr(a, "Regular_Grid") > 0 AndAlso InStr(a, "Regular_Grid") < 3 Then
            RB_Regul.Checked = True
            read_NUD(NUD_NbOr, myStream.ReadLine)
            read_NUD(NUD_Regul, myStream.ReadLine)
        End If
        If InStr(a, "Rand_Angle") > 0 AndAlso InStr(a, "Rand_Angle") < 3 Then
            RB_AngRes.Checked = True
            read_NUD(NUD_NbOr, myStream.ReadLine)
            read_NUD(NUD_AngRes, myStream.ReadLine)
        End If
        If InStr(a, "Const_Weigth") > 0 AndAlso InStr(a, "Const_Weigth") < 3 Then
            RB_PoidsCst.Checked = True
            read_NUD(NUD_PC_nbor, myStream.ReadLine)
            read_NUD(NUD_PoidsCst, myStream.ReadLine)
        End If

        ' Three header lines are skipped. The fourth line gives the model: Taylor is the default,
        ' and only a first token of "VPSC" selects VPSC.
        a = myStream.ReadLine
        a = myStream.ReadLine
        a = myStream.ReadLine
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        RB_Taylor.Checked = True
        If b(0) = "VPSC" Then RB_VPSC.Checked = True
        a = myStream.ReadLine
        b = a.Split(New [Char]() {" "c}, StringSplitOptions.RemoveEmptyEntries) ' Using character array.
        ' Only the first token of the line goes into TB_SRS.
        TB_SRS.Text = b(0)




        ' The level panels are refreshed only after every value has been loaded, each taking the
        ' loaded maximum first and the minimum second.
        actualise_Panel_levels_eul(NUD_maxlevel_EUL.Value, NUD_minlevel_EUL.Value)
        actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)

        ' End Using also disposes the reader, so the file is released even if an exception is
        ' thrown earlier in the method.
        myStream.Close()
        End Using
    End Sub

End Class
