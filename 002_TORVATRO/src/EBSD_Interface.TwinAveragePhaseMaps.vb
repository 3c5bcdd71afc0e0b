' Extends the EBSD main form with several features: grain-averaged orientations for twin-grouped
' grains, phase editing and the phase map, a superimposed background image, and a few buttons and
' option toggles. faitlamoyenneTWIN reads each grain's pixel list from a binary file in mypath. It
' then fills GrEulTWINS with one averaged Euler triple per grain, using the shared lo_EBSD
' orientation and phase arrays. Phase edits, from either the phase tree dialog or the replace
' button, write into lo_EBSD. The replace button then rebuilds map_PH the same way the phase map
' button does: remove it from listmap, build it, add it back, make it current and redraw.
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Owned by this form: the previous image is disposed before a new one replaces it, which also
    ''' releases the file that Image.FromFile keeps open.
    ''' </summary>
    Public img_bkg_superimposed As Image
    ''' <summary>
    ''' Display pixels per EBSD column, set when a custom-area phase change converts pixel indices
    ''' to picture coordinates.
    ''' </summary>
    Dim ratio As Single

    ''' <summary>
    ''' Averages orientations per grain by folding every pixel onto the symmetry variant nearest one
    ''' reference quaternion, summing and renormalising. The file is read sequentially, so its
    ''' record order must match the grain numbering 1 to nbgrainTwins.
    ''' </summary>
    Public Sub faitlamoyenneTWIN()

        ' Closing handle 44 first ensures the open below starts reading at the beginning of the
        ' file, even if an earlier run left it open.
        FileClose(44)
        FileOpen(44, mypath + "\PixInGrainTwins.Bin", OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)
        ' Indices run from 0 to nbgrainTwins and the loop fills from 1, so element 0 stays at its
        ' default.
        ReDim GrEulTWINS(nbgrainTwins)

        Dim nx As Integer
        Dim ny As Integer
        Dim NumPixInGrainI As Integer
        Dim NumPixInGrain As Integer

        debut_PGB("Calculating Average Grain Orientations", 0, 0)
        For g = 1 To nbgrainTwins
            active_PGB(g, nbgrainTwins, 0, 0)
            ' Each grain record starts with two integers, and only the second one, the pixel
            ' count, is used here.
            FileGet(44, NumPixInGrainI, -1)
            FileGet(44, NumPixInGrain, -1)
            Dim loquat As Weldetec
            Dim nxtest As Integer
            Dim nytest As Integer
            ' The array has NumPixInGrain + 1 elements, and FileGet fills all of them from the
            ' current file position, so the record layout must match that size.
            Dim PixInGrainII(NumPixInGrain) As Integer
            FileGet(44, PixInGrainII)

            Dim npix As Integer
            npix = 0
            ' Picks the reference orientation as the first pixel in scan order, starting at pixel
            ' 0 of the map, whose three Euler angles are not all zero. nx and ny are computed
            ' before npix advances, so the loop test checks the pixel just converted.
            Do
                ' Linear pixel index to column and row. For example, with NbpixX = 100, index 250
                ' gives nx = 50 and ny = 2, because Int floors 2.5.
                nx = Int(npix Mod lo_EBSD.NbpixX)
                ny = Int(npix / lo_EBSD.NbpixX)
                loquat = EulToQuat(lo_EBSD.Phi1(nx, ny), lo_EBSD.Phi0(nx, ny), lo_EBSD.Phi2(nx, ny))
                npix = npix + 1
            Loop While lo_EBSD.Phi1(nx, ny) = 0 And lo_EBSD.Phi0(nx, ny) = 0 And lo_EBSD.Phi2(nx, ny) = 0
            Dim Quatgros As Weldetec
            Quatgros.q1 = 0
            Quatgros.q2 = 0
            Quatgros.q3 = 0
            Quatgros.q4 = 0
            Dim Cand As Weldetec
            Dim quatkeep As Weldetec
            Dim loquat2 As Weldetec
            Dim seqphase As DataTable
            ' Entries 0 to NumPixInGrain - 1 are added to the sum.
            For frk = 0 To NumPixInGrain - 1
                nxtest = Int(PixInGrainII(frk) Mod lo_EBSD.NbpixX)
                nytest = Int(PixInGrainII(frk) / lo_EBSD.NbpixX)
                ' Pixels whose grain is flagged 1 in Flag_Gr_Twin are left out of the sum.
                If Flag_Gr_Twin(igrain(nxtest, nytest)) <> 1 Then
                    nx = Int(PixInGrainII(frk) Mod lo_EBSD.NbpixX)
                    ny = Int(PixInGrainII(frk) / lo_EBSD.NbpixX)
                    loquat2 = EulToQuat(lo_EBSD.Phi1(nx, ny), lo_EBSD.Phi0(nx, ny), lo_EBSD.Phi2(nx, ny))
                    ' Phase 0 pixels are skipped, which also keeps the phase - 1 index into
                    ' LesQuatSyms from going negative.
                    If lo_EBSD.Phase(nx, ny) <> 0 Then

                        seqphase = lo_EBSD.LesQuatSyms(CInt(lo_EBSD.Phase(nx, ny) - 1))

                        Dim nligne As Integer = seqphase.Rows.Count
                        Dim Angles(nligne - 1) As Single
                        Dim angle As Single
                        Dim maxangle As Single = -1000000.0
                        ' For each symmetry quaternion C of the phase, the dot product of
                        ' (reference × C) with the pixel quaternion equals the dot product of the
                        ' reference with (pixel × C⁻¹). The largest absolute value therefore marks
                        ' the symmetric equivalent of the pixel closest to the reference.
                        For fg = 0 To nligne - 1
                            Cand.q1 = seqphase.Rows.Item(fg).Item(0)
                            Cand.q2 = seqphase.Rows.Item(fg).Item(1)
                            Cand.q3 = seqphase.Rows.Item(fg).Item(2)
                            Cand.q4 = seqphase.Rows.Item(fg).Item(3)
                            Dim quatproduit As Weldetec = Prod_Quat(loquat, Cand)

                            angle = quatproduit.q1 * loquat2.q1 + quatproduit.q2 * loquat2.q2 + quatproduit.q3 * loquat2.q3 + quatproduit.q4 * loquat2.q4
                            Angles(fg) = Math.Abs(angle)
                            ' With >=, a tie goes to the later row. Cand is inverted only after
                            ' its product has been used, and the next row overwrites it anyway.
                            If Math.Abs(angle) >= maxangle Then
                                maxangle = Math.Abs(angle)
                                Cand = Inv_Quat(Cand)
                                ' A negative dot product means the chosen equivalent lies in the
                                ' opposite hemisphere. Negating it keeps all summed quaternions on
                                ' the reference's side, so q and -q do not cancel in the sum.
                                If angle < 0 Then
                                    Cand.q1 = -Cand.q1
                                    Cand.q2 = -Cand.q2
                                    Cand.q3 = -Cand.q3
                                    Cand.q4 = -Cand.q4
                                    quatkeep = Prod_Quat(loquat2, Cand)
                                Else
                                    quatkeep = Prod_Quat(loquat2, Cand)
                                End If
                            End If
                        Next
                        ' quatkeep is added even if no row was checked for this pixel, such as an
                        ' empty symmetry table, so it would then carry the previous pixel's value.
                        Quatgros.q1 = Quatgros.q1 + quatkeep.q1
                        Quatgros.q2 = Quatgros.q2 + quatkeep.q2
                        Quatgros.q3 = Quatgros.q3 + quatkeep.q3
                        Quatgros.q4 = Quatgros.q4 + quatkeep.q4
                    End If
                End If
            Next
            ' A one-pixel grain takes its pixel's Euler angles directly, with no averaging, as does
            ' a grain with nothing summed (all its pixels twins or phase 0).
            If NumPixInGrain = 1 OrElse (Quatgros.q1 = 0 And Quatgros.q2 = 0 And Quatgros.q3 = 0 And Quatgros.q4 = 0) Then
                nx = Int(PixInGrainII(0) Mod lo_EBSD.NbpixX)
                ny = Int(PixInGrainII(0) / lo_EBSD.NbpixX)
                GrEulTWINS(g).fi1 = lo_EBSD.Phi1(nx, ny)
                GrEulTWINS(g).fi = lo_EBSD.Phi0(nx, ny)
                GrEulTWINS(g).fi2 = lo_EBSD.Phi2(nx, ny)
            Else
                Dim norm As Single
                ' Renormalises the summed quaternion back to unit length. For example, a sum of
                ' (2, 0, 0, 0) has norm 2 and becomes (1, 0, 0, 0).
                norm = Math.Sqrt(Quatgros.q1 * Quatgros.q1 + Quatgros.q2 * Quatgros.q2 + Quatgros.q3 * Quatgros.q3 + Quatgros.q4 * Quatgros.q4)
                Quatgros.q1 = Quatgros.q1 / norm
                Quatgros.q2 = Quatgros.q2 / norm
                Quatgros.q3 = Quatgros.q3 / norm
                Quatgros.q4 = Quatgros.q4 / norm
                GrEulTWINS(g) = QuatToEul(Quatgros)

            End If
        Next
        fin_PGB()
        FileClose(44)
    End Sub

    Private Sub btn_show_unindexed_Click(sender As Object, e As EventArgs) Handles btn_show_unindexed.Click
        ' The chosen colour is stored in Couleur_non_indexed and also shown on the button itself
        ' as feedback.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            btn_show_unindexed.BackColor = ColorDialog1.Color
            Couleur_non_indexed = ColorDialog1.Color
        End If
    End Sub

    Private Sub btn_map_calculator_Click(sender As Object, e As EventArgs) Handles btn_map_calculator.Click
        Map_Calculator.Show()
    End Sub

    Private Sub TreeView_phase_list_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView_phase_list.NodeMouseClick
        ' Nodes whose text begins with "Nb. Phases" and has more than 10 characters are headers,
        ' not phases, so clicks on them do nothing.
        If e.Node.Text.Length > 10 AndAlso e.Node.Text.Substring(0, 10) = "Nb. Phases" Then
            'do nothing
        Else
            ' Phase numbers are 1-based while les_phases is 0-based. The dialog edits
            ' la_phase_courante, which is then written back at the same index.
            numero_phase_courante = e.Node.Index + 1
            la_phase_courante = lo_EBSD.les_phases(e.Node.Index)
            phases_test.ShowDialog()
            lo_EBSD.les_phases(numero_phase_courante - 1) = la_phase_courante
            lo_EBSD.les_phases(e.Node.Index).latt_a = lo_EBSD.les_phases(e.Node.Index).latt_a
            lo_EBSD.les_phases(e.Node.Index).Latt_b = lo_EBSD.les_phases(e.Node.Index).Latt_b
            lo_EBSD.les_phases(e.Node.Index).latt_c = lo_EBSD.les_phases(e.Node.Index).latt_c
            lo_EBSD.les_phases(e.Node.Index).latt_al = lo_EBSD.les_phases(e.Node.Index).latt_al
            lo_EBSD.les_phases(e.Node.Index).latt_be = lo_EBSD.les_phases(e.Node.Index).latt_be
            lo_EBSD.les_phases(e.Node.Index).latt_ga = lo_EBSD.les_phases(e.Node.Index).latt_ga

            Dim lespacegroupe As Space_groupe
            ' Spatial_Grp is 1-based into les_spaces_groupes, and the group's symmetry and
            ' Euler-range fields are copied onto the edited phase.
            lespacegroupe = les_spaces_groupes(la_phase_courante.Spatial_Grp - 1)

            lo_EBSD.les_phases(numero_phase_courante - 1).Motif = lespacegroupe.Motif
            lo_EBSD.les_phases(numero_phase_courante - 1).El_Sym_X = lespacegroupe.El_Sym_X
            lo_EBSD.les_phases(numero_phase_courante - 1).El_Sym_Y = lespacegroupe.El_Sym_Y
            lo_EBSD.les_phases(numero_phase_courante - 1).El_Sym_Z = lespacegroupe.El_Sym_Z
            lo_EBSD.les_phases(numero_phase_courante - 1).Groupe_Ponc1 = lespacegroupe.Groupe_Ponc1
            lo_EBSD.les_phases(numero_phase_courante - 1).Groupe_Ponc2 = lespacegroupe.Groupe_Ponc2
            lo_EBSD.les_phases(numero_phase_courante - 1).SystemCrist = lespacegroupe.Reseau
            lo_EBSD.les_phases(numero_phase_courante - 1).flag_ODF = lespacegroupe.flag_ODF
            lo_EBSD.les_phases(numero_phase_courante - 1).eul_max_phi1 = lespacegroupe.eul_max_phi1
            lo_EBSD.les_phases(numero_phase_courante - 1).eul_max_phi0 = lespacegroupe.eul_max_phi0
            lo_EBSD.les_phases(numero_phase_courante - 1).eul_max_phi2 = lespacegroupe.eul_max_phi2
            lo_EBSD.les_phases(numero_phase_courante - 1).maxdeso = lespacegroupe.maxdeso
            lo_EBSD.les_phases(numero_phase_courante - 1).SYM = lespacegroupe.SYM

            ' Phase nodes sit under the first root node, in the same order as les_phases, so the
            ' node colour follows the phase colour.
            TreeView_phase_list.Nodes.Item(0).Nodes.Item(numero_phase_courante - 1).ForeColor = lo_EBSD.les_phases(numero_phase_courante - 1).couleur

        End If
    End Sub

    Private Sub btn_phase_map_Click(sender As Object, e As EventArgs) Handles btn_phase_map.Click
        ' The old map_PH is removed before being replaced, so listmap never holds two phase maps.
        listmap.Remove(map_PH)
        map_PH = New MAP
        ' Up to the first 8 characters of FileSansExt are used in the file name.
        map_PH.faitunemap_phase(lo_EBSD.Phase, "phasemap", Color.White, lo_EBSD.PhaseMin, lo_EBSD.PhaseMax, lo_EBSD.ifois, DirName_TORVATRO + "\PHASES    " + FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png", True, 0, 0)
        affectemap(map_PH)
        listmap.Add(map_PH)
        map_PH.titre = "Phases"
        CreateMyListView()
        currentmap = map_PH
        redraw(currentmap)

    End Sub

    Private Sub add_bkg_image(limage As Image)
        ' The picture box is resized to the image before superimp runs.
        AutosizeImage_EBSDmap(limage, PictureBox1, PictureBoxSizeMode.AutoSize)
        superimp()
    End Sub

    Private Sub btn_add_carto_Click(sender As Object, e As EventArgs) Handles btn_add_carto.Click

        Dim NbDirName As Integer
        OpenFileDialogADDMAP.Filter = "*.bmp, *.jpg, *.png, *.tif, *.tiff|*.bmp;*.jpg;*.png;*.tif;*.tiff"
        If OpenFileDialogADDMAP.ShowDialog() = DialogResult.OK Then
            ' The four parallel arrays grow by one entry for each loaded image. When none has been
            ' loaded yet, they start with one element.
            If DirNameADDMAP Is Nothing Then
                NbDirName = 1
            Else
                NbDirName = DirNameADDMAP.Length + 1
            End If
            ReDim Preserve DirNameADDMAP(NbDirName - 1)
            ReDim Preserve datafilefullADDMAP(NbDirName - 1)
            ReDim Preserve FileExtensionADDMAP(NbDirName - 1)
            ReDim Preserve FileSansExtADDMAP(NbDirName - 1)
            DirNameADDMAP(NbDirName - 1) = System.IO.Path.GetDirectoryName(OpenFileDialogADDMAP.FileName)
            datafilefullADDMAP(NbDirName - 1) = System.IO.Path.GetFullPath(OpenFileDialogADDMAP.FileName)
            ' The extension is stored without its leading dot.
            FileExtensionADDMAP(NbDirName - 1) = Mid(System.IO.Path.GetExtension(datafilefullADDMAP(NbDirName - 1)), 2)
            FileSansExtADDMAP(NbDirName - 1) = System.IO.Path.GetFileNameWithoutExtension(OpenFileDialogADDMAP.FileName)
            If img_bkg_superimposed IsNot Nothing Then img_bkg_superimposed.Dispose()
            img_bkg_superimposed = Image.FromFile(datafilefullADDMAP(NbDirName - 1))
            AutosizeImage_EBSDmap_BKG(img_bkg_superimposed, PB_bkg_image, PictureBoxSizeMode.CenterImage)
            CB_add_bkg_image.Enabled = True
            CB_add_bkg_image.Checked = True
            PB_bkg_image.BorderStyle = BorderStyle.None
            If CB_add_bkg_image.Checked Then
                add_bkg_image(img_bkg_superimposed)
            End If

        End If
    End Sub

    Private Sub ToolStripComboBox_EBSD_TextChanged(sender As Object, e As EventArgs) Handles ToolStripComboBox_EBSD.TextChanged
        Try
            ' Checks the distribution box only when the first item is selected. The exception
            ' handler swallows failures, such as Items(0) on an empty list.
            If ToolStripComboBox_EBSD.SelectedItem = ToolStripComboBox_EBSD.Items(0) Then
                CB_add_distribution.Checked = True
            Else
                CB_add_distribution.Checked = False
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub Rb_Axis_Angle_ebsd_CheckedChanged(sender As Object, e As EventArgs) Handles Rb_Axis_Angle_ebsd.CheckedChanged
        ' Axis-angle mode uses axis components from -1000 to 1000 with three decimals and defaults
        ' the axis to (0, 0, 1). Euler mode uses -360 to 360 degrees with two decimals.
        If Rb_Axis_Angle_ebsd.Checked Then
            Lbl_X_Phi1_ebsd.Text = "Sample Rot. Axis X:"
            Lbl_Y_Phi0_ebsd.Text = "Sample Rot. Axis Y:"
            Lbl_Z_Phi2_ebsd.Text = "Sample Rot. Axis Z:"
            Lbl_Rot_Axis_Angle_ebsd.Enabled = True
            NUD_CLMN_Rot_Angle_ebsd.Enabled = True

            NUD_CLMN_Rot_Axe_X_ebsd.Increment = 1
            ' Value is set before the limits. This does not throw because 0 and 1 lie inside both
            ' the old and the new ranges.
            NUD_CLMN_Rot_Axe_X_ebsd.Value = 0
            NUD_CLMN_Rot_Axe_X_ebsd.Minimum = -1000
            NUD_CLMN_Rot_Axe_X_ebsd.Maximum = 1000
            NUD_CLMN_Rot_Axe_X_ebsd.DecimalPlaces = 3
            NUD_CLMN_Rot_Axe_Y_ebsd.Increment = 1
            NUD_CLMN_Rot_Axe_Y_ebsd.Value = 0
            NUD_CLMN_Rot_Axe_Y_ebsd.Minimum = -1000
            NUD_CLMN_Rot_Axe_Y_ebsd.Maximum = 1000
            NUD_CLMN_Rot_Axe_Y_ebsd.DecimalPlaces = 3
            NUD_CLMN_Rot_Axe_Z_ebsd.Increment = 1
            NUD_CLMN_Rot_Axe_Z_ebsd.Value = 1
            NUD_CLMN_Rot_Axe_Z_ebsd.Minimum = -1000
            NUD_CLMN_Rot_Axe_Z_ebsd.Maximum = 1000
            NUD_CLMN_Rot_Axe_Z_ebsd.DecimalPlaces = 3

            Rb_Axis_Angle_ebsd.ForeColor = Color.GreenYellow
        Else
            Lbl_X_Phi1_ebsd.Text = "Euler Phi1:"
            Lbl_Y_Phi0_ebsd.Text = "Euler Phi:"
            Lbl_Z_Phi2_ebsd.Text = "Euler Phi2:"
            Lbl_Rot_Axis_Angle_ebsd.Enabled = False
            NUD_CLMN_Rot_Angle_ebsd.Enabled = False

            NUD_CLMN_Rot_Axe_X_ebsd.Increment = 1
            NUD_CLMN_Rot_Axe_X_ebsd.Value = 0
            NUD_CLMN_Rot_Axe_X_ebsd.Minimum = -360
            NUD_CLMN_Rot_Axe_X_ebsd.Maximum = 360
            NUD_CLMN_Rot_Axe_X_ebsd.DecimalPlaces = 2
            NUD_CLMN_Rot_Axe_Y_ebsd.Increment = 1
            NUD_CLMN_Rot_Axe_Y_ebsd.Value = 0
            NUD_CLMN_Rot_Axe_Y_ebsd.Minimum = -360
            NUD_CLMN_Rot_Axe_Y_ebsd.Maximum = 360
            NUD_CLMN_Rot_Axe_Y_ebsd.DecimalPlaces = 2
            NUD_CLMN_Rot_Axe_Z_ebsd.Increment = 1
            NUD_CLMN_Rot_Axe_Z_ebsd.Value = 0
            NUD_CLMN_Rot_Axe_Z_ebsd.Minimum = -360
            NUD_CLMN_Rot_Axe_Z_ebsd.Maximum = 360
            NUD_CLMN_Rot_Axe_Z_ebsd.DecimalPlaces = 2

            Rb_Axis_Angle_ebsd.ForeColor = Color.DodgerBlue

        End If

    End Sub

    Private Sub btn_distrib_Click(sender As Object, e As EventArgs) Handles btn_distrib.Click
        Distrib.Show()
    End Sub

    Private Sub btn_mcf2_Click(sender As Object, e As EventArgs) Handles btn_mcf2.Click
        ' Grain detection runs only when no grain sizes exist yet, so later clicks reuse the
        ' earlier result. The step counters are reset afterwards so they do not affect later
        ' progress display.
        If (GrSize Is Nothing) Then
            Dim ldg As New Grain_Detection
            N_Step_G = 5		'% nombre de pas 
            I_Step_G = 0		'pas courant initialise a 0
            ldg.detectgr(False, True, False, True)
            N_Step_G = 0		'% nombre de pas 
            I_Step_G = 0
        End If

        mcf.Show()
    End Sub

    Private Sub btn_ref_bfg09_Click(sender As Object, e As EventArgs) Handles btn_ref_bfg09.Click
        ' Process.Start with a web address hands it to the system's default handler.
        System.Diagnostics.Process.Start("http://www.texture-lab.example/papers/BFG09.pdf")
    End Sub

    Private Sub btn_changephase_Click(sender As Object, e As EventArgs) Handles btn_changephase.Click
        debut_PGB("Changing Phases", 0, 0)
        If CB_custom_change_phases.Checked Then
            ' The ratio maps EBSD pixel indices to display coordinates for the polygon test. For
            ' example, a 800-pixel-wide image over 200 columns gives ratio 4, so pixel (10, 5) is
            ' tested at (40, 20).
            ratio = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
            Dim icolone As Integer, ilni As Integer
            Dim listpixtransf(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Integer
            For icolone = 0 To lo_EBSD.NbpixX - 1
                active_PGB(icolone, lo_EBSD.NbpixX - 1, 0, 0)
                For ilni = 0 To lo_EBSD.NbpixY - 1
                    Dim ptest As New PointF(icolone * ratio, ilni * ratio)
                    ' Only pixels for which intpoly returns more than zero against the drawn area
                    ' are changed.
                    If intpoly(nbpointcustomarea, ptest, listpointcustomarea) > 0 Then
                        ' A pixel changes only if its phase equals the "from" value exactly, and
                        ' it is set to the "to" value.
                        If lo_EBSD.Phase(icolone, ilni) = NUD_everyini.Value Then
                            lo_EBSD.Phase(icolone, ilni) = NUD_everyto.Value
                        End If
                    End If
                Next
            Next
        Else
            Dim icolone As Integer, ilni As Integer
            ' Without a custom area, every pixel of the map holding the "from" phase is replaced.
            For ilni = 0 To lo_EBSD.NbpixY - 1
                active_PGB(ilni, lo_EBSD.NbpixY - 1, 0, 0)
                For icolone = 0 To lo_EBSD.NbpixX - 1
                    If lo_EBSD.Phase(icolone, ilni) = NUD_everyini.Value Then
                        lo_EBSD.Phase(icolone, ilni) = NUD_everyto.Value
                    End If
                Next
            Next
        End If
        fin_PGB()
        ' The drawn area is cleared after each change, so a later custom change needs a new
        ' polygon.
        ReDim listpointcustomarea(0)
        nbpointcustomarea = 0
        lenumpointbouge = -1
        PictureBox1.Refresh()
        Panel43.Refresh()
        ' Rebuilds the phase map from the edited phase array in the same sequence as the phase map
        ' button, so the display shows the new phases.
        listmap.Remove(map_PH)
        map_PH = New MAP
        map_PH.faitunemap_phase(lo_EBSD.Phase, "phasemap", Color.White, lo_EBSD.PhaseMin, lo_EBSD.PhaseMax, lo_EBSD.ifois, DirName_TORVATRO + "\PHASES    " + FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png", True, 0, 0)
        affectemap(map_PH)
        map_PH.titre = "Phases"
        listmap.Add(map_PH)
        CreateMyListView()
        currentmap = map_PH
        redraw(currentmap)
        Dim lareponse As DialogResult
        ' This MessageBox is constructed with its own arguments and returns a DialogResult, and no
        ' branch acts on the answer.
        lareponse = New MessageBox("The phase has been changed", False, False, "succes").ShowDialog()
        If lareponse = DialogResult.Yes Then
        ElseIf lareponse = DialogResult.No Then
        Else
            Exit Sub
        End If
    End Sub
End Class
