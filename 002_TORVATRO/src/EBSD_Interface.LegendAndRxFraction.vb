' Draws the map legend and scale bar, classifies grains as recrystallized (RX) or not (URX), and
' saves all maps to a .resu.torvatro file; it also holds small handlers on the EBSD form. Legende
' draws a scale bar, a statistics line and a color bar into a new bitmap, which is then shown in
' PB_legende. The two RX buttons read per-grain pixel lists from PixInGrain2.Bin and mark each
' grain RX or URX, either from avdesoaver and avdesoaverMAX against two thresholds or from the
' mean GND. They then update the fraction labels, can write RX and URX subset files, and replace
' map_DRX in listmap before redrawing it. Map size comes from lo_EBSD, and the grain arrays are
' form-level state.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading.Thread
Imports Accord.MachineLearning.DecisionTrees
Imports Accord.Math.Differentiation
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    Sub Legende(ByVal lamap As MAP, ByVal type As Integer, ByVal lim As Drawing.Bitmap)

        ' The bitmap is created outside the Try so that the last line can assign it even when
        ' drawing fails; a failure anywhere leaves a partly drawn legend on screen.
        Dim legendeimg As New Drawing.Bitmap(PB_legende.Width, PB_legende.Height)
        Try

            Dim Width = PB_legende.Width
            Dim Height = PB_legende.Height


            PB_legende.Location = New Point(Panel_Maps.Location.X + Panel43.Location.X, Panel_Maps.Location.Y + Panel43.Location.Y + Panel43.Height + 3)
            ' Only this second placement takes effect: the legend sits 3 pixels below Panel_Maps,
            ' aligned with its left edge.
            PB_legende.Location = New Point(Panel_Maps.Location.X, Panel_Maps.Location.Y + Panel_Maps.Height + 3)
            Dim grafimage As Drawing.Graphics = Drawing.Graphics.FromImage(legendeimg)
            PB_legende.Refresh()
            Dim x As Integer = 8
            Dim y As Integer = 8
            Application.DoEvents()
            Dim Width2 As Integer
            ' Width2 is the smaller of the displayed map width and Panel43's width, so the scale
            ' bar is sized to the visible part.
            If PictureBox1.BackgroundImage.Width > Panel43.Width Then
                Width2 = Panel43.Width
            Else
                Width2 = PictureBox1.BackgroundImage.Width
            End If
            ' lalarg is the physical length per bitmap pixel: the number of points across times
            ' the step size, divided by the bitmap width. For example, 400 points at 0.5 µm shown
            ' in a 200-pixel bitmap gives 1 µm per pixel.
            Dim lalarg As Single = lo_EBSD.NbpixX * lo_EBSD.stepX / PictureBox1.BackgroundImage.Width
            ' Starts from a fifth of the visible width, then snaps to one leading digit: below 1
            ' it is kept, 1–9 goes to a whole number, 10–99 to tens, 100–999 to hundreds, and
            ' anything larger is fixed at 1000. For example, 80 pixels at 0.37 µm gives 29.6, then
            ' CInt(2.96) = 3, so 30 µm.
            Dim ditance1 As Single = CInt(Width2 / 5) * lalarg
            If ditance1 < 1 Then
                ditance1 = ditance1
            ElseIf ditance1 < 10 Then
                ditance1 = CInt(ditance1 / 1) * 1
            ElseIf ditance1 < 100 Then
                ditance1 = CInt(ditance1 / 10) * 10
            ElseIf ditance1 < 1000 Then
                ditance1 = CInt(ditance1 / 100) * 100
            Else
                ditance1 = 1000
            End If

            ' rapport converts the rounded length back to pixels: 30 / 0.37 ≈ 81 pixels, the width
            ' of the bar drawn below.
            Dim rapport As Single = ditance1 / lalarg

            Dim brush As New SolidBrush(Color.GhostWhite)
            Dim pen As New Pen(Color.GhostWhite, 12) ' Create a new pen.
            Dim fontFamily As String = "Arial"
            Dim emSize As Integer = 10
            Dim font As New Font(fontFamily, emSize, FontStyle.Bold)
            Dim font2 As New Font(fontFamily, 9, FontStyle.Bold)
            Dim myBrush As New SolidBrush(Color.GhostWhite)
            Dim drawFont As New Font("Arial", 16, FontStyle.Bold)
            grafimage.FillRectangle(brush, New Rectangle(x, y - 2, CInt(rapport), 6))

            ditance1 = ditance1
            ' The value is already on the grid, so this second pass leaves it as it is.
            If ditance1 < 1 Then
                ditance1 = ditance1
            ElseIf ditance1 < 10 Then
                ditance1 = CInt(ditance1 / 1) * 1
            ElseIf ditance1 < 100 Then
                ditance1 = CInt(ditance1 / 10) * 10
            ElseIf ditance1 < 1000 Then
                ditance1 = CInt(ditance1 / 100) * 100
            Else
                ditance1 = 1000
            End If

            ' Lengths that round to 0 at one decimal (below 0.05) are printed with three decimals
            ' so the label does not read 0µm.
            If Math.Round(ditance1, 1) > 0 Then
                grafimage.DrawString(" " & Math.Round(ditance1, 1).ToString & "µm", font, myBrush, New Point(CInt(x + rapport), y - 7))
            Else
                grafimage.DrawString(" " & Math.Round(ditance1, 3).ToString & "µm", font, myBrush, New Point(CInt(x + rapport), y - 7))
            End If
            Dim brush2 As New SolidBrush(Color.FromArgb(64, 248, 248, 255))

            grafimage.MeasureString(" " & Math.Round(ditance1, 3).ToString & "µm__", font)
            ' And binds tighter than Or, so the block runs when a color bar type is set, or when a
            ' legend type other than "ipf" is set; both operands are always evaluated.
            If lamap.colorbartype <> "" Or lamap.legendetype <> "" And lamap.legendetype <> "ipf" Then
                Dim leMin = lamap.leMin
                Dim leMax = lamap.leMax
                Dim result = average2D_nonindex(lamap.lesdonneesdelamap, lo_EBSD.Phase)
                Dim str_MOY_ECART As String
                Dim entropy = entropy_from_map(lamap, True)
                ' The statistics line is left blank for a constant map (zero standard deviation)
                ' and for the phase map.
                If result.ecartype = 0 Or lamap.titre = "Phases" Then
                    str_MOY_ECART = ""
                Else
                    str_MOY_ECART = _mu & ": " & Single_to_string(result.moy, lamap) & "   " & _sigma & ": " & Single_to_string(result.ecartype, lamap) & "   Min: " & Single_to_string(lamap.leMinABS, lamap) & "   Max: " & Single_to_string(lamap.leMaxABS, lamap) & "   Med: " & Single_to_string(result.mediane, lamap) & "   Mod: " & Single_to_string(result.mode, lamap) & "   Skew: " & Single_to_string(result.skewness, lamap) & "   Kurt: " & Single_to_string(result.kurtosis, lamap) & "   Entropy: " & (Math.Round(entropy, 2).ToString)
                End If
                grafimage.DrawString(" " & str_MOY_ECART, font2, myBrush, New Point(0, y + 12))
                Dim taille1 As SizeF = grafimage.MeasureString(lamap.leMin.ToString("0.00e0"), font)

                grafimage.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                ' The color bar spans 85% of the legend width and starts at 7.5%, which leaves
                ' equal margins; it sits at y = 75, below the scale bar and the statistics text.
                Dim [long] As Single = CSng(PB_legende.Width * 0.85)
                Dim tx As Integer = CInt(PB_legende.Width * 0.075)
                Dim largeurligne As Integer = 75
                trace_une_colorbar(grafimage, New Rectangle(tx, largeurligne, CInt([long]), 6), lamap, False, 10, Color.GhostWhite, 1, 4, 2, 30, CB_add_distribution.Checked, RB_distrib_histo.Checked)
            End If
            ' These disposals run only when drawing succeeds; after an exception the graphics and
            ' drawing objects are left to the garbage collector.
            grafimage.Dispose()
            brush.Dispose()
            pen.Dispose()
            font.Dispose()
            font2.Dispose()
            myBrush.Dispose()
            drawFont.Dispose()
            brush2.Dispose()

        Catch ex As Exception

        End Try
        PB_legende.Image = legendeimg
    End Sub

    Private Sub IPF_NUDPhase_ValueChanged(sender As Object, e As EventArgs) Handles IPF_NUDPhase.ValueChanged

        ' The spin box is 1-based and phases are stored from index 0, so value 1 selects
        ' les_phases(0). A failed lookup is swallowed, which leaves the old name in the label
        ' while TreeView_ipf_selected_phase has already changed.
        TreeView_ipf_selected_phase = IPF_NUDPhase.Value - 1
        Try
            lbl_phasename_IPF.Text = lo_EBSD.les_phases(IPF_NUDPhase.Value - 1).Nom
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Each of these label clicks passes its panel and the matching stored size to
    ''' repli_Petit_Panel.
    ''' </summary>
    Private Sub label_EBSD_GND_plot_opt_Click(sender As Object, e As EventArgs) Handles label_EBSD_GND_plot_opt.Click
        repli_Petit_Panel(Panel_EBSD_GND_plot_opt, Panel_EBSD_GND_plot_opt_Taille)
    End Sub

    Private Sub label_EBSD_GND_3D_Click(sender As Object, e As EventArgs) Handles label_EBSD_GND_3D.Click
        repli_Petit_Panel(Panel_EBSD_GND_3D, Panel_EBSD_GND_3D_Taille)
    End Sub

    Private Sub label_EBSD_GND_Calparam_Click(sender As Object, e As EventArgs) Handles label_EBSD_GND_Calparam.Click
        repli_Petit_Panel(Panel_EBSD_GND_Calparam, Panel_EBSD_GND_Calparam_Taille)
    End Sub

    Private Sub label_EBSD_GND_Disclin_Click(sender As Object, e As EventArgs) Handles label_EBSD_GND_Disclin.Click
        repli_Petit_Panel(Panel_EBSD_GND_Disclin, Panel_EBSD_GND_Disclin_Taille)

    End Sub

    Private Sub btn_RX_fraction_Click(sender As Object, e As EventArgs) Handles btn_RX_fraction.Click
        ' calcul_internal runs with CB_Average checked and CB_Grav unchecked; afterwards Grav ends
        ' checked and Average unchecked, whatever they held before.
        CB_Grav.Checked = False
        CB_Average.Checked = True
        calcul_internal()
        CB_Grav.Checked = True
        CB_Average.Checked = False
        Dim prc_grain As New Single
        Dim prc_surface As New Single
        Dim prc_grain_RX As New Single
        Dim prc_surface_RX As New Single
        Dim surface_tot As New Single
        ' Pixels that belong to no grain keep the default Color and hold 0 in both masks, so they
        ' go into neither split file.
        Dim colormap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As System.Drawing.Color
        Dim map_rx(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Integer
        Dim map_rx_non(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Integer
        ' PixInGrain2.Bin holds one record per grain, in grain order: a start Integer, a pixel
        ' count, then that many linear pixel indices. Records are read one after another, so each
        ' iteration must read its full record for the next grain to line up.
        FileOpen(44, mypath & "\PixInGrain2.Bin", OpenMode.Binary)

        For i As Int32 = 1 To nbgrain

            surface_tot = surface_tot + surface(i)
            Dim debut As Integer
            Dim nb_pix_current_grain As Integer
            FileGet(44, debut)
            FileGet(44, nb_pix_current_grain)
            Dim list_pix_current_grain_1D(nb_pix_current_grain - 1) As Integer
            FileGet(44, list_pix_current_grain_1D)
            ' A grain is RX (blue) only when avdesoaver is below the threshold and avdesoaverMAX
            ' does not exceed the maximum; every other grain is URX (red).
            If avdesoaver(i) < NUD_DRX_disor_threshold.Value And avdesoaverMAX(i) <= NUD_DRX_disor_maximum.Value Then
                prc_surface_RX = prc_surface_RX + surface(i)
                prc_grain_RX = prc_grain_RX + 1
                For iaux = 0 To nb_pix_current_grain - 1
                    Dim ps As Integer = list_pix_current_grain_1D(iaux)
                    Dim i_pix, j_pix As Integer

                    ' Converts the linear index to column and row: with NbpixX = 200, ps = 450
                    ' gives i_pix = 50 and j_pix = Int(2.25) = 2.
                    i_pix = Int(ps Mod lo_EBSD.NbpixX)
                    j_pix = Int(ps / lo_EBSD.NbpixX)
                    map_rx(i_pix, j_pix) = 1
                    colormap(i_pix, j_pix) = Color.FromArgb(255, 0, 0, 255)
                Next
            Else
                For iaux = 0 To nb_pix_current_grain - 1
                    Dim ps As Integer = list_pix_current_grain_1D(iaux)
                    Dim i_pix, j_pix As Integer

                    i_pix = Int(ps Mod lo_EBSD.NbpixX)
                    j_pix = Int(ps / lo_EBSD.NbpixX)
                    map_rx_non(i_pix, j_pix) = 1
                    colormap(i_pix, j_pix) = Color.FromArgb(255, 255, 0, 0)
                Next
            End If


        Next
        ' Fractions are percentages of the grain count and of the summed grain surface. With no
        ' grains, both Single divisions give NaN rather than an error.
        prc_grain = prc_grain_RX / nbgrain * 100
        prc_surface = prc_surface_RX / surface_tot * 100
        ' Scales the RX surface share by indexrate and counts the rest as URX plus non-indexed.
        ' For example, indexrate 90 and 40% RX surface give 100 − 36 = 64%.
        Dim prc_surface_urx_with_nonindex As Single = 100 - indexrate * prc_surface / 100
        lbl_rx_fraction_grain.Text = "RX Grain Number Fraction: " & Math.Round(prc_grain, 2).ToString & " %"
        lbl_rx_fraction_surface.Text = "RX Surface Fraction: " & Math.Round(prc_surface, 2).ToString & " %"
        lbl_rx_fraction_surface_nonindex.Text = "URX Surface Fraction + non indexed: " & Math.Round(prc_surface_urx_with_nonindex, 2).ToString & " %"

        If CB_RX_generate_split_torvatro_files.Checked = True Then
            Dim NewFileFullPathName As String
            NewFileFullPathName = DirName_TORVATRO & "\" & FileSansExt & "_RX.ebsd.torvatro"

            ' Each subset file covers the whole map extent; the mask passed in decides which
            ' pixels go to the RX file and which to the URX file.
            Distrib.write_torvatro_subset(map_rx, 0, lo_EBSD.NbpixX, 0, lo_EBSD.NbpixY, NewFileFullPathName, lo_EBSD.KIKU_flag, False, True, "")

            NewFileFullPathName = DirName_TORVATRO & "\" & FileSansExt & "_URX.ebsd.torvatro"
            Distrib.write_torvatro_subset(map_rx_non, 0, lo_EBSD.NbpixX, 0, lo_EBSD.NbpixY, NewFileFullPathName, lo_EBSD.KIKU_flag, False, True, "")
            Dim s1 = FileSansExt & "_RX.ebsd.torvatro"
            Dim s2 = FileSansExt & "_URX.ebsd.torvatro"

            ' instantiate the type of class that you created to display messageboxes

            ' later on in your code display the messagebox
            Dim mb As MessageBox = New MessageBox("The files: " & vbCrLf & "- " & s1 & vbCrLf & "- " & s2 & vbCrLf & " have been created in your working directory.",
                                                          False, False, "succes")
            ' this is how we determine the result of the messagebox
            Dim result As DialogResult = mb.ShowDialog()
            If result = vbYes Then
            ElseIf result = vbNo Then
            End If
        End If
        ' Strings.Left keeps at most the first 8 characters of the data file name, or the whole
        ' name if it is shorter.
        Dim full_save = DirName_TORVATRO & "\Recrystallized_map_" & Strings.Left(FileSansExt, 8) & ".png"

        ' Removing the previous map_DRX before creating the new one keeps repeated runs from
        ' stacking several recrystallized maps in listmap.
        listmap.Remove(map_DRX)
        map_DRX = New MAP
        map_DRX.faitunemapcolor(colormap, lo_EBSD.ifois, full_save, True, Color.FromArgb(255, 0, 0, 0), True, 0, 0)

        map_DRX.titre = "Recrystallized map (bleu = RX, Red = URX)"
        listmap.Add(map_DRX)
        ' The list view is rebuilt after the map is added so that the new entry appears; then the
        ' new map is made current and drawn.
        CreateMyListView()
        currentmap = map_DRX
        redraw(currentmap)
        ' File 44 stays open until this point, through the map creation and the redraw.
        FileClose(44)
    End Sub

    Private Sub btn_RX_fraction_GND_Click(sender As Object, e As EventArgs) Handles btn_RX_fraction_GND.Click
        ' Without a GND norm map, the method only shows the steps needed to produce one and then
        ' exits, whatever button is pressed.
        If map_gndnor Is Nothing Then
            ' instantiate the type of class that you created to display messageboxes

            ' later on in your code display the messagebox
            Dim mb As MessageBox = New MessageBox("1 - Calculate the GND (Tab G.N.D)" & vbCrLf &
                                                  "2 - Plot the GND norm distribution < per grain > to set the threshold (tab Statistic -> ditribution button)",
                                                          False, False, "info")
            ' this is how we determine the result of the messagebox
            Dim result As DialogResult = mb.ShowDialog()
            If result = vbYes Then
            ElseIf result = vbNo Then

                Exit Sub
            End If
            Exit Sub

        End If
        ' When grains have not yet been detected (GrSize is Nothing), detection runs with
        ' NUD_Exclude forced to 0 and the progress counters set to 5 steps; both are restored
        ' afterwards.
        If GrSize Is Nothing Then
            Dim ldc As New Grain_Detection

            Dim afterchange As Integer = CInt(NUD_Exclude.Value)
            NUD_Exclude.Value = 0
            N_Step_G = 5
            I_Step_G = 0
            ldc.detectgr(False, True, False, True)
            N_Step_G = 0
            I_Step_G = 0
            NUD_Exclude.Value = afterchange
        End If
        Dim moy_GND_per_grain(nbgrain) As Single
        ' The array dimensioned above is replaced by the returned one; the loop reads it by grain
        ' number from 1 to nbgrain.
        moy_GND_per_grain = average_per_grain_2D_nbgrain(map_gndnor.lesdonneesdelamap)
        Dim prc_grain As New Single
        Dim prc_surface As New Single
        Dim prc_grain_RX As New Single
        Dim prc_surface_RX As New Single
        Dim surface_tot As New Single
        Dim colormap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As System.Drawing.Color
        Dim map_rx(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Integer
        Dim map_rx_non(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Integer
        ' Uses the same PixInGrain2.Bin record layout and reading order as btn_RX_fraction_Click.
        FileOpen(44, mypath & "\PixInGrain2.Bin", OpenMode.Binary)
        ' If anything in the loop fails, including TB_DRX_GND text that CSng cannot convert, file
        ' 44 is closed and the exception passes on to the caller.
        Try
        For i As Int32 = 1 To nbgrain

            surface_tot = surface_tot + surface(i)
            Dim debut As Integer
            Dim nb_pix_current_grain As Integer
            FileGet(44, debut)
            FileGet(44, nb_pix_current_grain)
            Dim list_pix_current_grain_1D(nb_pix_current_grain - 1) As Integer
            FileGet(44, list_pix_current_grain_1D)
            ' The threshold text is converted for every grain. A grain is RX only when its mean
            ' GND is strictly below the threshold, so a grain exactly at the threshold is URX.
            If moy_GND_per_grain(i) < CSng(TB_DRX_GND.Text) Then
                prc_surface_RX = prc_surface_RX + surface(i)
                prc_grain_RX = prc_grain_RX + 1
                For iaux = 0 To nb_pix_current_grain - 1
                    Dim ps As Integer = list_pix_current_grain_1D(iaux)
                    Dim i_pix, j_pix As Integer

                    i_pix = Int(ps Mod lo_EBSD.NbpixX)
                    j_pix = Int(ps / lo_EBSD.NbpixX)
                    map_rx(i_pix, j_pix) = 1
                    colormap(i_pix, j_pix) = Color.FromArgb(255, 0, 0, 255)
                Next
            Else
                For iaux = 0 To nb_pix_current_grain - 1
                    Dim ps As Integer = list_pix_current_grain_1D(iaux)
                    Dim i_pix, j_pix As Integer

                    i_pix = Int(ps Mod lo_EBSD.NbpixX)
                    j_pix = Int(ps / lo_EBSD.NbpixX)
                    map_rx_non(i_pix, j_pix) = 1
                    colormap(i_pix, j_pix) = Color.FromArgb(255, 255, 0, 0)
                Next
            End If


        Next
        Catch ex As Exception
            FileClose(44)
            Throw
        End Try
        ' Uses the same percentage and non-indexed arithmetic as the misorientation-based button.
        prc_grain = prc_grain_RX / nbgrain * 100
        prc_surface = prc_surface_RX / surface_tot * 100
        Dim prc_surface_urx_with_nonindex As Single = 100 - indexrate * prc_surface / 100
        lbl_rx_fraction_grain.Text = "RX Grain Number Fraction: " & Math.Round(prc_grain, 2).ToString & " %"
        lbl_rx_fraction_surface.Text = "RX Surface Fraction: " & Math.Round(prc_surface, 2).ToString & " %"
        lbl_rx_fraction_surface_nonindex.Text = "URX Surface Fraction + non indexed: " & Math.Round(prc_surface_urx_with_nonindex, 2).ToString & " %"

        If CB_RX_generate_split_torvatro_files.Checked = True Then
            Dim NewFileFullPathName As String
            NewFileFullPathName = DirName_TORVATRO & "\" & FileSansExt & "_RX.ebsd.torvatro"

            Distrib.write_torvatro_subset(map_rx, 0, lo_EBSD.NbpixX, 0, lo_EBSD.NbpixY, NewFileFullPathName, lo_EBSD.KIKU_flag, False, True, "")

            NewFileFullPathName = DirName_TORVATRO & "\" & FileSansExt & "_URX.ebsd.torvatro"
            Distrib.write_torvatro_subset(map_rx_non, 0, lo_EBSD.NbpixX, 0, lo_EBSD.NbpixY, NewFileFullPathName, lo_EBSD.KIKU_flag, False, True, "")
            Dim s1 = FileSansExt & "_RX.ebsd.torvatro"
            Dim s2 = FileSansExt & "_URX.ebsd.torvatro"

            ' instantiate the type of class that you created to display messageboxes

            ' later on in your code display the messagebox
            Dim mb As MessageBox = New MessageBox("The files: " & vbCrLf & "- " & s1 & vbCrLf & "- " & s2 & vbCrLf & " have been created in your working directory.",
                                                          False, False, "succes")
            ' this is how we determine the result of the messagebox
            Dim result As DialogResult = mb.ShowDialog()
            If result = vbYes Then
            ElseIf result = vbNo Then
            End If
        End If
        Dim full_save = DirName_TORVATRO & "\Recrystallized_map_" & Strings.Left(FileSansExt, 8) & ".png"
        listmap.Remove(map_DRX)
        map_DRX = New MAP
        map_DRX.faitunemapcolor(colormap, lo_EBSD.ifois, full_save, True, Color.FromArgb(255, 0, 0, 0), True, 0, 0)

        map_DRX.titre = "Recrystallized map (bleu = RX, Red = URX)"
        listmap.Add(map_DRX)
        CreateMyListView()
        currentmap = map_DRX
        redraw(currentmap)
        FileClose(44)
    End Sub


    Private Sub RB_IPF_x_CheckedChanged(sender As Object, e As EventArgs) Handles RB_IPF_x.CheckedChanged
        ' Sets the direction to the unit x vector (1, 0, 0); CheckedChanged also fires when this
        ' button is unchecked, and that sets the same values.
        NUD_IPF_1.Value = 1
        NUD_IPF_2.Value = 0
        NUD_IPF_3.Value = 0
    End Sub

    Private Sub RB_IPF_y_CheckedChanged(sender As Object, e As EventArgs) Handles RB_IPF_y.CheckedChanged
        ' Sets the direction to the unit y vector (0, 1, 0).
        NUD_IPF_1.Value = 0
        NUD_IPF_2.Value = 1
        NUD_IPF_3.Value = 0
    End Sub

    Private Sub RB_IPF_z_CheckedChanged(sender As Object, e As EventArgs) Handles RB_IPF_z.CheckedChanged
        ' Sets the direction to the unit z vector (0, 0, 1).
        NUD_IPF_1.Value = 0
        NUD_IPF_2.Value = 0
        NUD_IPF_3.Value = 1
    End Sub

    Private Sub btn_legende_color_Click(sender As Object, e As EventArgs) Handles btn_legende_color.Click
        ' Cancelling the dialog leaves the button unchanged; the chosen color is kept only as the
        ' button's BackColor.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then btn_legende_color.BackColor = ColorDialog1.Color
    End Sub

    Private Sub btn_color_unitcell_faces_Click(sender As Object, e As EventArgs) Handles btn_color_unitcell_faces.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then btn_color_unitcell_faces.BackColor = ColorDialog1.Color
    End Sub

    Private Sub btn_save_maps_Click(sender As Object, e As EventArgs) Handles btn_save_maps.Click

        ' Substring(0, Length) is the whole name, so the default is the data file name with
        ' .resu.torvatro appended.
        Dim nomdefichier = FileSansExt.Substring(0, FileSansExt.Length) & ".resu.torvatro"
        ' The dialog opens in the working directory with the default name built above.
        SaveFileDialog_resu_ebsd.Filter = "TORVATRO files (*.resu.torvatro)|*.resu.torvatro"
        SaveFileDialog_resu_ebsd.FileName = nomdefichier
        SaveFileDialog_resu_ebsd.InitialDirectory = DirName_TORVATRO
        Dim ExportOK As Boolean = True
        Dim Message As String = ""
        Dim Title As String = "No Title"
        ' Cancelling the dialog writes nothing.
        If (SaveFileDialog_resu_ebsd.ShowDialog() = DialogResult.OK) Then
            Dim de = System.IO.Path.GetDirectoryName(SaveFileDialog_resu_ebsd.FileName)
            Dim FileNameFullPath = System.IO.Path.GetFullPath(SaveFileDialog_resu_ebsd.FileName)
            Dim extension = Mid(FileNameFullPath, Len(FileNameFullPath) - 2, 4)

            Dim ext = IO.Path.GetFileNameWithoutExtension(SaveFileDialog_resu_ebsd.FileName)
            nomdefichier = FileNameFullPath
            ' Closing number 55 first frees it in case an earlier use left it open, because
            ' FileOpen on a number already in use raises an error.
            FileClose(55)
            FileOpen(55, nomdefichier, OpenMode.Binary)
            debut_PGB("Writing *.resu.torvatro File", 0, 0)
            ' The order and types of these writes define the .resu.torvatro layout. A reader must
            ' consume the same fields, in the same order and with the same types. FilePutObject
            ' stores a type descriptor with each value.
            FilePutObject(55, "ATEXFILE")
            FilePutObject(55, "CODE_TORVATRO_DEB RESU")
            Dim lecode As Single
            lecode = lo_EBSD.lecodefichier
            FilePutObject(55, lecode)
            FilePutObject(55, lo_EBSD.NbpixX)
            FilePutObject(55, lo_EBSD.NbpixY)
            FilePutObject(55, lo_EBSD.stepX)
            FilePutObject(55, lo_EBSD.stepY)
            FilePutObject(55, lo_EBSD.Nbphase)
            FilePutObject(55, listmap.Count)
            Dim compteur As System.Int32 = 0
            For Each lamap In listmap

                ' Null members are replaced with empty strings or one-element arrays so that every
                ' written field has a value; these replacements stay on the maps in listmap after
                ' saving.
                If lamap.colorbartype Is Nothing Then lamap.colorbartype = ""
                If lamap.pathmap Is Nothing Then lamap.pathmap = ""
                If lamap.nommap Is Nothing Then lamap.nommap = ""
                If lamap.unite Is Nothing Then lamap.unite = ""
                If lamap.titre Is Nothing Then lamap.titre = ""
                If lamap.legendetype Is Nothing Then lamap.legendetype = ""
                If lamap.lesdonneesdelamap Is Nothing Then ReDim lamap.lesdonneesdelamap(0, 0)
                If lamap.lesdonneesdelamap2 Is Nothing Then ReDim lamap.lesdonneesdelamap2(0, 0)
                If lamap.lescouleurdelamap Is Nothing Then ReDim lamap.lescouleurdelamap(0, 0)
                If lamap.scale_couleurs Is Nothing Then ReDim lamap.scale_couleurs(0)
                If lamap.scale_intervals Is Nothing Then ReDim lamap.scale_intervals(0)
                If lamap.IPFcolorcode Is Nothing Then ReDim lamap.IPFcolorcode(0)
                compteur = compteur + 1

                ' Progress is reported as the zero-based map index out of Count − 1.
                active_PGB(compteur - 1, listmap.Count - 1, 0, 0)
                With lamap

                    ' Each map record starts with the "<MAP>" marker and the map's 1-based
                    ' position in listmap.
                    FilePutObject(55, "<MAP>")
                    FilePutObject(55, compteur)
                    FilePutObject(55, .leMin)
                    FilePutObject(55, .leMax)
                    FilePutObject(55, .lamoy)
                    Dim str1 As String
                    ' The image is stored as a string. Its length is written first with
                    ' FilePutObject, then the characters with FilePut, which adds no length of its
                    ' own in Binary mode, so a reader needs the count before it.
                    str1 = ImageToString(.limage)
                    Dim Length = str1.Length
                    FilePutObject(55, Length)
                    FilePut(55, str1)
                    FilePutObject(55, .colorbartype)
                    FilePutObject(55, .pathmap)
                    FilePutObject(55, .nommap)
                    FilePutObject(55, .unite)
                    FilePutObject(55, .titre)
                    FilePutObject(55, .legendetype)
                    FilePutObject(55, .nbcolorbound)

                    FilePutObject(55, .IPFcolorcode)
                    ' DATA
                    FilePutObject(55, .leMinDelaMap)
                    FilePutObject(55, .leMaxDelaMap)
                    FilePutObject(55, .lamoyDelaMap)
                    FilePutObject(55, .lesdonneesdelamap)
                    ' Colors are written as a count followed by the A, R, G and B bytes of each
                    ' entry, one channel per write.
                    FilePutObject(55, .scale_couleurs.Length)
                    For k = 0 To .scale_couleurs.Length - 1
                        FilePutObject(55, .scale_couleurs(k).A)
                        FilePutObject(55, .scale_couleurs(k).R)
                        FilePutObject(55, .scale_couleurs(k).G)
                        FilePutObject(55, .scale_couleurs(k).B)
                    Next
                    FilePutObject(55, .scale_intervals)
                End With
            Next
            ' The file is closed before the progress bar is ended; when the dialog is cancelled,
            ' neither call runs.
            FileClose(55)
            fin_PGB()
        End If
    End Sub

End Class
