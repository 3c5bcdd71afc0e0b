' Provides window handling, phase-list management and a full map-indexing loop for the indexation
' form. Drag and resize handlers move the form through the shared fields leX, leY and newpoint,
' which MouseDown sets before MouseMove reads them. The phase grid DGW_Indexation_Phases and the
' les_phases array are kept in step row for row, with NbPhases as their common count.
' actualise_phase_famille rebuilds the reflector families and their tree from the grid thresholds.
' poubelle reads each pattern from the data file, corrects and thresholds it, Radon-transforms it,
' finds bands, indexes it against every phase, keeps the best-scoring phase per pixel and draws
' the map.
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D

Imports Accord.Math
Imports Flee.PublicTypes


Partial Public Class Indexation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scales lImage by the larger of its width and height ratios to the box, so the whole image
    ''' fits with its aspect kept. For example, 800x600 into a 400x400 box gives ratioX 2 and ratioY
    ''' 1.5, so ratio is 2 and the bitmap is 400x300. The result is kept in the shared imgShowcc
    ''' field and shown in picBox.
    ''' </summary>
    Public Sub AutosizeImageCCfromImage(ByVal lImage As Image, ByRef picBox As PictureBox, Optional ByVal pSizeMode As PictureBoxSizeMode = PictureBoxSizeMode.CenterImage)
        Dim cc As Bitmap
        Dim ratio As Double
        Try
            ' The box is cleared first, so a zero-sized box or any caught exception leaves it
            ' empty.
            picBox.Image = Nothing
            cc = Nothing
            ' cc is the caller's image itself, not a copy; an image that is not a Bitmap fails
            ' this conversion and the catch leaves the box empty.
            cc = lImage
            If picBox.Width = 0 Or picBox.Height = 0 Then GoTo exitpoint
            'check aspect ratio
            Dim ratioX As Double
            ' ratioY first holds the width ratio, which is moved into ratioX before ratioY is
            ' reused for the height ratio.
            Dim ratioY As Double = cc.Width / picBox.Width
            ratioX = ratioY
            ratioY = cc.Height / picBox.Height

            If ratioX > ratioY Then 'use ratio x with impose width
                ratio = ratioX
            ElseIf ratioX < ratioY Then 'use ratio y  with impose height
                ratio = ratioY
            End If
            ' When both ratios are equal, either one gives the same result; the width ratio is
            ' taken.
            If ratioX = ratioY Then 'use ratio x with impose width
                ratio = ratioX
            End If

            ' ratio must be positive before it is used as a divisor; if it stays 0, nothing is
            ' drawn.
            If IsNumeric(ratio) And ratio > 0 Then

                imgShowcc = New Bitmap(CInt(cc.Width / ratio), CInt(cc.Height / ratio))
                imgShowcc.SetResolution(cc.HorizontalResolution, cc.VerticalResolution)
                Dim graphic As Graphics = Graphics.FromImage(imgShowcc)
                ' Nearest-neighbour sampling copies source pixels without blending them while
                ' scaling.
                graphic.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
                graphic.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
                ' The destination rectangle uses the same divided sizes as the new bitmap, so the
                ' scaled image fills it exactly.
                graphic.DrawImage(cc, New Rectangle(0, 0, cc.Width / ratio, cc.Height / ratio), 0, 0, cc.Width, cc.Height, GraphicsUnit.Pixel)
                ' Only the Graphics object is released; the bitmap stays referenced by imgShowcc
                ' and by the picture box.
                graphic.Dispose()
                picBox.Image = imgShowcc
            End If
        Catch ex As Exception

        End Try
        ' Both the normal path and the zero-size exit reach the same end with no further work.
        GoTo FinishWell
exitpoint:

        GoTo FinishWell
FinishWell:
    End Sub

    Private Sub test_indextation_Click(sender As Object, e As EventArgs) Handles test_indextation.Click
        test_indexation2()

    End Sub
    ''' <summary>
    ''' Stores the cursor's offset from the form's top-left corner, so a drag keeps the grabbed
    ''' point under the cursor.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        'deplacement window
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub
    ''' <summary>
    ''' While the left button is held, the form is placed at the cursor minus the offset recorded in
    ''' MouseDown. For example, a grab at offset (30, 10) with the cursor at (500, 300) puts the
    ''' form at (470, 290).
    ''' </summary>
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then

            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub

    ''' <summary>
    ''' The section list reference is dropped before the form is closed and disposed.
    ''' </summary>
    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        lo_ODF_Sections = Nothing
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Toggles between two states using the leresize flag. On the first press, the form fills the
    ''' working area of the primary screen, which excludes the taskbar. On the next press, it
    ''' shrinks by 100 pixels and moves 40 pixels right and down, but only if its height is within
    ''' 80 pixels of the current screen's full height. A window the user has resized by hand is
    ''' therefore left alone, while the flag is reset in both cases.
    ''' </summary>
    Private Sub Btn_Small_maxi_Click(sender As Object, e As EventArgs)
        Dim Screen_Width As Integer
        Dim Screen_Height As Integer
        If leresize = False Then
            Screen_Width = Screen.PrimaryScreen.WorkingArea.Width
            Screen_Height = Screen.PrimaryScreen.WorkingArea.Height

            Me.Location = New Point(0, 0)
            Me.Height = Screen_Height
            Me.Width = Screen_Width
            leresize = True
        Else
            ' Compares against the full bounds of the screen holding the form, not its working
            ' area.
            Screen_Height = Screen.FromControl(Me).Bounds.Size.Height
            Screen_Width = Screen.FromControl(Me).Bounds.Size.Width

            If Math.Abs(Me.Height - Screen_Height) < 80 Then
                Me.Height -= 100
                Me.Width -= 100
                Me.Location = New Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If
            leresize = False
        End If
    End Sub

    Private Sub Btn_Run_Click(sender As Object, e As EventArgs) Handles Btn_Run.Click
        btnrun()
    End Sub
    Private Sub Btn_Test_DLL_Click(sender As Object, e As EventArgs) Handles Btn_Test_DLL.Click
        btntestdll()
    End Sub
    Private Sub Btn_Radon_Inv_Click(sender As Object, e As EventArgs) Handles Btn_Radon_Inv.Click
        Btn_Radon_Invclick()
    End Sub
    ''' <summary>
    ''' Any of the six map range or step spinners redraws the calibration grid; errors while values
    ''' are still being typed are ignored.
    ''' </summary>
    Private Sub NUD_Xmap_stp_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Xmap_stp.ValueChanged, NUD_Ymap_stp.ValueChanged, NUD_Xmap_max.ValueChanged, NUD_Ymap_max.ValueChanged, NUD_Xmap_min.ValueChanged, NUD_Ymap_min.ValueChanged
        Try
            draw_grille_calibration_map()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sets the size from the form's origin to the cursor, so the bottom-right corner follows the
    ''' mouse; MouseUp applies the final position again.
    ''' </summary>
    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            Me.Size = New System.Drawing.Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub

    Private Sub btn_resize_MouseUp(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            Me.Size = New System.Drawing.Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub

    ''' <summary>
    ''' Shows the progress panel and the wait cursor. letext must be at least eight characters long,
    ''' because its first eight characters are compared with "Plotting". Plotting tasks hide the
    ''' bar. Other tasks reset the foreground bar to 10x6 at x = -5 and the second bar to zero
    ''' width, ready to be grown during the run.
    ''' </summary>
    Public Sub debut_PGB_indexation(ByVal letext As String)
        '####################################################################################
        lbl_pgbar.Text = " "
        Cursor = Cursors.WaitCursor
        lbl_info.Text = letext + ", please wait..."
        Panel_progressbar.Visible = True

        ' Lets the panel and cursor repaint before the long work that follows blocks the UI
        ' thread.
        System.Windows.Forms.Application.DoEvents()

        If letext.Substring(0, 8) = "Plotting" Then
            PanBgPGB.Visible = False
            lbl_pgbar.Visible = False
        Else
            PanBgPGB.Visible = True
            lbl_pgbar.Visible = True
            PanFgPGB.Width = PanBgPGB.Width / 40.0F
            PanFgPGB.Width = 10
            PanFgPGB.Height = 6
            PanFgPGB.Location = New Point(-5, 2)

            PnPG2.Height = 4
            PnPG2.Width = 0
            PnPG2.Visible = True
            PnPG2.Location = New Point(2, 3)
        End If
    End Sub

    ''' <summary>
    ''' Copies columns 2 to 4 of grid row i into phase i, so rows and phases must match in count and
    ''' order. It then regenerates the families and rebuilds the tree, with one root per phase and
    ''' one child per family.
    ''' </summary>
    Private Sub actualise_phase_famille()
        For i = 0 To NbPhases - 1
            les_phases(i).seuil_dhkl = DGW_Indexation_Phases.Rows(i).Cells(2).Value
            les_phases(i).seuil_fact_struct = DGW_Indexation_Phases.Rows(i).Cells(3).Value
            les_phases(i).max_indices_reflecteurs = DGW_Indexation_Phases.Rows(i).Cells(4).Value
        Next
        ' Families are regenerated only after the thresholds are copied, so they are built from
        ' the new values.
        Generation_Familles_newHEXA(4, True)
        TreeView_reflectors.Nodes.Clear()
        For i = 0 To NbPhases - 1
            TreeView_reflectors.Nodes.Add(les_phases(i).Nom)
            Dim test As System.Windows.Forms.TreeNode = TreeView_reflectors.Nodes(i)
            For ij = 0 To les_phases(i).famille.Length - 1
                ' The label joins the absolute indices without separators, so (-1 1 0) and (1 1 0)
                ' both read "(110)".
                test.Nodes.Add("(" + Math.Abs(les_phases(i).famille(ij).h).ToString + Math.Abs(les_phases(i).famille(ij).k).ToString + Math.Abs(les_phases(i).famille(ij).l).ToString + ") - " + "Struct Fact : " + les_phases(i).famille(ij).Struct_Fact.ToString + " - d_hkl : " + les_phases(i).famille(ij).d_hkl.ToString)
                ' Each family starts selected, and the two tests below deselect it. For example,
                ' with seuil_dhkl 0.9, a family with d_hkl 0.8 is unchecked.
                test.Nodes(test.Nodes.Count - 1).Checked = True
                les_phases(i).famille(ij).fam_selected = True
                If les_phases(i).famille(ij).Struct_Fact < les_phases(i).seuil_fact_struct Then
                    test.Nodes(test.Nodes.Count - 1).Checked = False
                    les_phases(i).famille(ij).fam_selected = False
                End If
                If les_phases(i).famille(ij).d_hkl < les_phases(i).seuil_dhkl Then
                    test.Nodes(test.Nodes.Count - 1).Checked = False
                    les_phases(i).famille(ij).fam_selected = False
                End If
            Next
            'suppression plans équivalents
            For ij = 0 To les_phases(i).famille.Length - 1
                ' Each family is divided by its largest absolute index, so (2 2 0) becomes (1 1
                ' 0). Any later family whose scaled vector has the same norm within 1e-5 as this
                ' one is deselected. (1 1 0) and (2 2 0) both give sqrt 2, so the later one is
                ' unchecked.
                Dim vect1 As VecteurIndexation
                Dim cc1 As Single
                cc1 = Math.Max(Math.Abs(les_phases(i).famille(ij).h), Math.Abs(les_phases(i).famille(ij).k))
                cc1 = Math.Max(Math.Abs(les_phases(i).famille(ij).l), cc1)
                vect1.x = les_phases(i).famille(ij).h / cc1
                vect1.y = les_phases(i).famille(ij).k / cc1
                vect1.z = les_phases(i).famille(ij).l / cc1
                For ik = ij + 1 To les_phases(i).famille.Length - 1
                    Dim vect2 As VecteurIndexation
                    Dim cc2 As Single
                    cc2 = Math.Max(Math.Abs(les_phases(i).famille(ik).h), Math.Abs(les_phases(i).famille(ik).k))
                    cc2 = Math.Max(Math.Abs(les_phases(i).famille(ik).l), cc2)
                    vect2.x = les_phases(i).famille(ik).h / cc2
                    vect2.y = les_phases(i).famille(ik).k / cc2
                    vect2.z = les_phases(i).famille(ik).l / cc2
                    Dim test2 As Single = Math.Abs(Prod_Scal_Norm(vect1, vect2))
                    If Math.Abs(Norm_vect(vect1) - Norm_vect(vect2)) < 0.00001 Then
                        ' Node ik matches family ik because the child nodes were added in family
                        ' order above.
                        test.Nodes(ik).Checked = False
                        les_phases(i).famille(ik).fam_selected = False
                    End If
                Next
            Next
        Next
        TreeView_reflectors.ExpandAll()
    End Sub

    ''' <summary>
    ''' Shows the phase dialog modally on a new default-cubic phase. Whatever la_phase_courante
    ''' holds afterwards fills a new grid row with default thresholds (d_hkl 0.9, structure factor
    ''' 0.05, max index 4) and a "Custom..." button. The phase is then appended to les_phases, and
    ''' the families are rebuilt.
    ''' </summary>
    Private Sub btn_add_phase_Click(sender As Object, e As EventArgs) Handles btn_add_phase.Click
        la_phase_courante = New Structure_Phase
        la_phase_courante.Set_Phase_to_default_Cubic()
        phases_test.ShowDialog()

        DGW_Indexation_Phases.ColumnCount = 6
        DGW_Indexation_Phases.RowCount += 1
        ' lerow is the new row count, so the new row's index is lerow - 1.
        Dim lerow As Integer = DGW_Indexation_Phases.RowCount
        For i = 0 To DGW_Indexation_Phases.RowCount - 1
            DGW_Indexation_Phases.Rows(i).HeaderCell.Value = "#" + (i + 1).ToString
        Next

        DGW_Indexation_Phases.Columns(1).Width = 80
        DGW_Indexation_Phases.Columns(2).Width = 25
        DGW_Indexation_Phases.Rows(lerow - 1).Cells(0).Value = la_phase_courante.Nom
        DGW_Indexation_Phases.Rows(lerow - 1).Cells(1).Value = la_phase_courante.Spatial_Grp
        DGW_Indexation_Phases.Rows(lerow - 1).Cells(2).Value = 0.9
        DGW_Indexation_Phases.Rows(lerow - 1).Cells(3).Value = 0.05
        DGW_Indexation_Phases.Rows(lerow - 1).Cells(4).Value = 4

        Dim ButtonCell1 As New DataGridViewButtonCell
        ButtonCell1.FlatStyle = FlatStyle.Flat
        ButtonCell1.Style.ForeColor = Color.GhostWhite
        ButtonCell1.Style.BackColor = Color.DodgerBlue
        ' A clone is assigned so each row owns its own button cell rather than sharing the
        ' template.
        DGW_Indexation_Phases.Rows(lerow - 1).Cells(5) = ButtonCell1.Clone
        DGW_Indexation_Phases.Rows(lerow - 1).Cells(5).Value = "Custom..."

        NbPhases += 1
        ' Grows the array by one and keeps the existing phases, matching the new grid row.
        ReDim Preserve les_phases(NbPhases - 1)
        les_phases(NbPhases - 1) = la_phase_courante
        ' Spatial_Grp is 1-based while les_spaces_groupes is 0-based; for example, group 225 reads
        ' entry 224.
        les_phases(NbPhases - 1).Motif = les_spaces_groupes(la_phase_courante.Spatial_Grp - 1).Motif

        ' Thresholds are read back from the cells just written, so the phase and its row hold the
        ' same values.
        les_phases(NbPhases - 1).seuil_dhkl = DGW_Indexation_Phases.Rows(lerow - 1).Cells(2).Value
        les_phases(NbPhases - 1).seuil_fact_struct = DGW_Indexation_Phases.Rows(lerow - 1).Cells(3).Value
        les_phases(NbPhases - 1).max_indices_reflecteurs = DGW_Indexation_Phases.Rows(lerow - 1).Cells(4).Value

        actualise_phase_famille()
    End Sub

    ''' <summary>
    ''' Removes only the last row and the last phase, whichever row is selected. With a single
    ''' phase, the count drops to 0 and the array becomes empty (upper bound -1). The reflector tree
    ''' is not rebuilt here.
    ''' </summary>
    Private Sub btn_remove_phase_Click(sender As Object, e As EventArgs) Handles btn_remove_phase.Click
        If NbPhases > 0 Then
            DGW_Indexation_Phases.RowCount -= 1
            NbPhases -= 1
            ReDim Preserve les_phases(NbPhases - 1)
        End If
    End Sub

    ''' <summary>
    ''' Re-syncs NbPhases and the array length with the grid row count, then copies the two
    ''' thresholds. The max-index column is not re-read here, and the families are not regenerated.
    ''' </summary>
    Private Sub btn_validate_phases_Click(sender As Object, e As EventArgs) Handles btn_validate_phases.Click
        NbPhases = DGW_Indexation_Phases.RowCount
        ReDim Preserve les_phases(NbPhases - 1)

        For i = 0 To NbPhases - 1
            les_phases(i).seuil_dhkl = DGW_Indexation_Phases.Rows(i).Cells(2).Value
            les_phases(i).seuil_fact_struct = DGW_Indexation_Phases.Rows(i).Cells(3).Value
        Next

        PB_CHECK_PHASES.Visible = True
        lbl_CHECK_PHASES.ForeColor = Color.GreenYellow
    End Sub

    ''' <summary>
    ''' Indexes every pixel in the X/Y range taken from the spinners. Settings are first copied from
    ''' the controls into shared fields, then families, plane triplets and Radon tables are prepared
    ''' once. For each pixel, the pattern is read, corrected, thresholded and Radon-transformed.
    ''' Bands are found and matched against each phase, and the best phase is written into
    ''' Les_resultats and drawn on the map.
    ''' </summary>
    Private Sub poubelle()

        Radon_Step_rho = nud_step_rho.Value
        Radon_Step_theta = nud_step_theta.Value
        param_scan.Acquisition_settings_DD = NUD_DD.Value
        param_scan.Acquisition_settings_PC_X = NUD_PC_X.Value
        param_scan.Acquisition_settings_PC_Y = NUD_PC_Y.Value
        Largeur = param_scan.Acquisition_settings_Resolution_X
        Hauteur = param_scan.Acquisition_settings_Resolution_Y

        Le_PC_X = NUD_PC_X.Value
        Le_PC_Y = NUD_PC_Y.Value
        Le_DD = NUD_DD.Value

        Nb_Bandes = NUD_Nb_bande.Value
        '################################################################
        'définitions des plans par phases + cocentration de seuils
        For L = 0 To NbPhases - 1
            les_phases(L).seuil_dhkl = DGW_Indexation_Phases.Rows(L).Cells(2).Value
            les_phases(L).seuil_fact_struct = DGW_Indexation_Phases.Rows(L).Cells(3).Value
        Next
        Generation_Familles_newHEXA(3, False)
        construit_triplets_plans()
        Pre_Radon()
        Dim Fich As Integer
        Dim Num_Pos As Integer
        Dim Nb_clic_kiku As Integer
        ' The data file is opened for binary reading in shared mode and is closed after the last
        ' row.
        Fich = FreeFile()
        FileOpen(Fich, datafilefull, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        '                                   view de debut
        debut_PGB_indexation("Indexation")
        '                                   début mesure temps de calcul
        Dim sw As New Stopwatch
        sw.Start()
        'determination du point origine des scans
        Dim Xmin As Single
        Dim Ymin As Single
        ' Ymin is half the map height in step units divided by 1000, so dy below is measured from
        ' the map's vertical centre.
        Xmin = (param_scan.area_NbpixX / 2) * param_scan.area_step_size / 1000
        Ymin = (param_scan.area_NbpixY / 2) * param_scan.area_step_size / 1000
        Dim dx As Single
        Dim dy As Single


        ' Starting values are kept because Le_PC_Y and Le_DD are rewritten for every pixel from
        ' these bases.
        Dim initial_PC_X As Single = Le_PC_X
        Dim initial_PC_Y As Single = Le_PC_Y
        Dim initial_DD As Single = Le_DD

        For j = NUD_Y_min.Value To NUD_Y_max.Value - 1
            ' Progress is the current row offset out of the total number of rows in the range.
            active_PGB_indexation((j - NUD_Y_min.Value), (NUD_Y_max.Value - NUD_Y_min.Value))
            For i = NUD_X_min.Value To NUD_X_max.Value - 1
                ' Row-major position in the file. With area_NbpixX 100, i 5 and j 2, this gives
                ' 205, and le_i = 205 Mod 100 = 5, le_j = Int(2.05) = 2.
                Num_Pos = j * param_scan.area_NbpixX + i
                Dim le_num As Integer = i + (j * param_scan.area_NbpixX)
                Dim le_i As Integer = le_num Mod (param_scan.area_NbpixX)
                Dim le_j As Integer = Int(le_num / param_scan.area_NbpixX)
                '                                   lecture de la position du kikuchi
                kiku_brut = lecture_dun_kikuchi(Fich, Num_Pos)
                '                                   suppression du bruit de fond
                kiku_corr_sav = correction_fond(kiku_brut)
                '                                   seuillage
                kiku_corr = seuillage_kiku(kiku_corr_sav)
                '                                   affichage résultats KC + KCF
                If cb_show_all_results.Checked Then trace_image_1D(kiku_corr_sav, Largeur, Hauteur, PB_kiku_corr, "V")
                '                                   affichage
                '########################################################################
                '##################################################################################
                '##################################################################################
                '##################################################################################LE KC_tab
                '##################################################################################
                '##################################################################################
                '##################################################################################
                'calcul radon tale quelle
                '##################################################################################
                '##################################################################################
                '##################################################################################

                '#####################################################
                'transformation radon sans masquage + filtrage bandes
                '#####################################################

                'transformation KC en tableau 1D float pour le radon
                '##########################################################################################
                Dim tab_kiku_corr_rad(Largeur * Hauteur - 1) As Single
                ' These buffers are sized to the pattern (Largeur x Hauteur), while those below
                ' are sized to the Radon space (NB_Theta x Nb_Rho).
                Dim tab_kiku_corr_mask_rad(Largeur * Hauteur - 1) As Integer
                For jj = 0 To Largeur * Hauteur - 1
                    tab_kiku_corr_rad(jj) = kiku_corr(jj)
                Next
                '##########################################################################################

                Hough_trans_2D = New Double(NB_Theta - 1, Nb_Rho - 1) {}
                Hough_trans_filtre_2D = New Double(NB_Theta - 1, Nb_Rho - 1) {}

                Dim tab_kiku_corr_rad_filtre(NB_Theta * Nb_Rho - 1) As Single
                Dim tab_kiku_corr_rad_filtre_mask(NB_Theta * Nb_Rho - 1) As Integer
                Hough_trans_filtre_1D = New Double(NB_Theta * Nb_Rho - 1) {}

                '##########################################################################################
                '##################################################################################
                '##################################################################################
                '##################################################################################LE KC_tab_rad
                '##################################################################################
                '##################################################################################
                '##################################################################################

                '##############################################################################
                ' calcul radon
                '##############################################################################
                Hough_trans_1D = New Double((NB_Theta * Nb_Rho) - 1) {}
                ' The arrays are passed by their first element, so Hough_trans_1D must already be
                ' NB_Theta * Nb_Rho long, as allocated just above.
                Call Radon_Transform(Largeur, Hauteur, NB_Theta, Nb_Rho, kiku_corr(0), Hough_trans_1D(0))

                '##########################################################################################
                '##################################################################################
                '##################################################################################
                '##################################################################################LE HOUGH
                '##################################################################################
                '##################################################################################
                '##################################################################################
                '#############################################################################
                '  1D to 2D
                '#############################################################################
                Dim cpt As Integer = -1
                ' The 1D result is theta-major: cpt = n * Nb_Rho + m. For example, with Nb_Rho
                ' 180, n 1 and m 0 read index 180. The filtered copies start equal to the raw
                ' transform.
                For n = 0 To NB_Theta - 1
                    For m = 0 To Nb_Rho - 1
                        cpt += 1
                        Hough_trans_2D(n, m) = Hough_trans_1D(cpt)
                        Hough_trans_filtre_2D(n, m) = Hough_trans_1D(cpt)
                        Hough_trans_filtre_1D(cpt) = Hough_trans_1D(cpt)
                    Next
                Next
                '#############################################################################
                ' affichage image radon
                '#############################################################################
                If cb_show_all_results.Checked Then trace_image_1D(Hough_trans_1D, NB_Theta, Nb_Rho, PB_Hough, "H")

                '#############################################################################
                '   affichage radon corrigé
                '#############################################################################
                If cb_show_all_results.Checked Then trace_image_1D(Hough_trans_filtre_1D, NB_Theta, Nb_Rho, PB_Hough_Filtre, "H")

                '                                   calcul des coordonnées sample
                '                                   varie sur la base du pas des map
                '#################################################################################################################################
                '                                           GESTION du PC selon position sur map
                '                                               mise à jour coordonnées map sample
                dx = i * param_scan.area_step_size / 1000
                ' dy is measured from the map's vertical centre. For example, NbpixY 100 and step
                ' size 500 give Ymin 25, so row 0 has dy -25.
                dy = j * param_scan.area_step_size / 1000 - Ymin
                '###################################################
                '                                               déplacement dx dy
                '###################################################
                ' -> conséquence movement de PC -> X
                Le_PC_X = initial_PC_X
                ' A row offset moves the pattern centre and detector distance along the tilted
                ' sample, while PC_X stays fixed. With a tilt of 70, cos 20° ≈ 0.94 and sin 20° ≈
                ' 0.34, so dy 1 adds about 0.94 to PC_Y and 0.34 to DD.
                Le_PC_Y = initial_PC_Y + Math.Cos((90 - param_scan.Microscope_Tilt_angle) * Math.PI / 180) * (dy)
                Le_DD = initial_DD + Math.Sin((90 - param_scan.Microscope_Tilt_angle) * Math.PI / 180) * (dy)

                'ABS : Le_PC_X correspond à la position physique de la sonde sur
                'axe X, Le_PC_Y correspond à la position de la sonde sur l'output screen
                'Le_PC_X eastimated from the acquisition settings (and Calibration process) while
                'Le_PC_Y earlier estimated.


                'démarer à la première image
                'enlever les bandes parasites par seuillage
                'enlever les bandes parasites en les recherchant directement dans l'image radon
                '##################################################################################
                '##################################################################################
                '##################################################################################
                '##################################################################################LE HOUGH_BANDES
                '##################################################################################
                '##################################################################################
                '##################################################################################
                'construction des triplets pour chaque bande et indexation des plans
                '####################################################################
                '####################################################################
                'RECHERCHE DES BANDES
                '####################################################################
                '####################################################################
                findbands_Radon(NUD_Nb_bande.Value)
                'résultats nombre des bandes trouvées + angles thetas + affichage les bandes (persos citer rho theta)
                If cb_show_all_results.Checked Then
                    ' The found bands are drawn on the corrected-pattern box.
                    trace_bandes_trouvees(NUD_Nb_bande.Value, PB_kiku_corr)
                End If

                '                              en 2D théta versus rho
                construit_triplets_bandes(NUD_Nb_bande.Value)

                '######################################################################################
                '     IndexationTriplets bande
                '######################################################################################
                Dim la_phase_indexee_b(NbPhases - 1) As Single
                ' Vazy_Indexation writes each phase's result into Les_resultats at (le_i, le_j),
                ' so each phase's values are copied out before the next phase overwrites them.
                Dim le_phi1_indexee_b(NbPhases - 1) As Single
                Dim le_phi0_indexee_b(NbPhases - 1) As Single
                Dim le_phi2_indexee_b(NbPhases - 1) As Single
                Dim le_BC_b(NbPhases - 1) As Single
                Dim le_BS_b(NbPhases - 1) As Single
                Dim le_MAD_b(NbPhases - 1) As Single

                For k = 0 To NbPhases - 1

                    ' The angle and theta thresholds are converted from degrees to radians.
                    Vazy_Indexation(k, NUD_Ang_Seuil.Value * Math.PI / 180, i, j, NUD_Seuil_Rho.Value, NUD_Seuil_Theta.Value * Math.PI / 180, NUD_Nb_Bande_Lim.Value)

                    la_phase_indexee_b(k) = Les_resultats.phase(le_i, le_j)
                    le_phi1_indexee_b(k) = Les_resultats.Phi1(le_i, le_j)
                    le_phi0_indexee_b(k) = Les_resultats.Phi0(le_i, le_j)
                    le_phi2_indexee_b(k) = Les_resultats.Phi2(le_i, le_j)
                    le_BC_b(k) = Les_resultats.BC(le_i, le_j)
                    le_BS_b(k) = Les_resultats.BS(le_i, le_j)
                    le_MAD_b(k) = Les_resultats.MAD(le_i, le_j)
                Next

                ' Keeps the phase with the highest BS/MAD among those with phase > 0, and ties go
                ' to the later phase because of <=. For example, 0.6/0.3 = 2 loses to 0.5/0.2 =
                ' 2.5. If no phase qualifies, the cell keeps whatever the last phase wrote.
                Dim signaln As Single = -1000
                For k = 0 To NbPhases - 1
                    If signaln <= le_BS_b(k) / le_MAD_b(k) And la_phase_indexee_b(k) > 0 Then
                        signaln = le_BS_b(k) / le_MAD_b(k)
                        Les_resultats.phase(le_i, le_j) = la_phase_indexee_b(k)
                        Les_resultats.Phi1(le_i, le_j) = le_phi1_indexee_b(k)
                        Les_resultats.Phi0(le_i, le_j) = le_phi0_indexee_b(k)
                        Les_resultats.Phi2(le_i, le_j) = le_phi2_indexee_b(k)
                        Les_resultats.BC(le_i, le_j) = le_BC_b(k)
                        Les_resultats.BS(le_i, le_j) = le_BS_b(k)
                        Les_resultats.MAD(le_i, le_j) = le_MAD_b(k)
                    End If

                Next
                'appliquer résultats BANDES avant plan et esperer ne pas avoir changé assez de chose pr reprendre les memes !!!!!!!!!!!!

                If cb_show_all_results.Checked Then
                    ' phase is 1-based, so phase - 1 is the index passed for drawing the Kikuchi
                    ' overlay.
                    If Les_resultats.phase(i, j) > 0 Then
                        Trace_Kikuchi_graphics(PB_kiku_corr.CreateGraphics,
                                           Les_resultats.phase(i, j) - 1,
                                           Les_resultats.Phi1(i, j),
                                           Les_resultats.Phi0(i, j),
                                           Les_resultats.Phi2(i, j),
                                           PB_kiku_corr)
                    End If
                End If
                'affichage des cartos (à mettre en module + resultat indexation en type comme la phase extraite)
                '                                   avec graph
                '#####################################################
                '            affichage carte résultats cad Les_resultats
                '#####################################################
                Trace_Carto(le_i, le_j, _
                            Les_resultats.phase(i, j), _
                            Les_resultats.Phi1(i, j), _
                            Les_resultats.Phi0(i, j), _
                            Les_resultats.Phi2(i, j), _
                            Les_resultats)
            Next

            ' After each row, shows the elapsed seconds and 500 divided by that time.
            Label_temps.Text = sw.Elapsed.TotalSeconds & " secondes - " & Math.Round(500 / sw.Elapsed.TotalSeconds, 2).ToString

        Next

        sw.Stop()
        Label_temps.Text = sw.Elapsed.TotalSeconds & " secondes - " & Math.Round(500 / sw.Elapsed.TotalSeconds, 2).ToString

        ' The progress panel is closed before the data file is released.
        Call fin_PGB_indexation()

        FileClose(Fich)
    End Sub

End Class
