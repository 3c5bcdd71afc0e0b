' Lays out and draws the Euler-angle ODF sections of the form, both on screen and as
' high-resolution images for export. The screen path starts in Trace_Figure. It calls
' Read_Plot_Param_ODF once per section to copy the current control values into each section
' object, sizes one tile per displayed section inside FlowLayoutPanel1, and has each section paint
' into a fresh bitmap through its Le_graphics. Trace_Figure_Papier reuses the same section
' objects: it temporarily enlarges pens, fonts and symbols, swaps the palette and contour colours,
' draws into a larger bitmap, then puts the colours and palette name back.
' ComboBoxType_Sections_SelectedIndexChanged sets the section type that Read_Plot_Param_ODF later
' uses to choose which maximum-angle controls bound each section.
Imports TORVATRO.Euler_Sections.Generate_Euler_Sections
Imports TORVATRO.Plane_Section
Imports NationalInstruments.DAQmx
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D
Imports PureHDF
Imports NationalInstruments
Imports Accord.Math
Partial Public Class Euler_Sections
    Inherits Form

    ''' <summary>
    ''' Redraws the tiles of FlowLayoutPanel1, where control i shows section i and the last control
    ''' is kept for the reference frame. Any exception after the parameter read is caught and only
    ''' closes the progress bar.
    ''' </summary>
    Private Sub Trace_Figure()
        Try
            ' Leaves without drawing when initialisation fails, when there are no sections, or
            ' while flag_energy_map is False.
            Dim rep As Boolean = Init_Euler_Section
            If rep = False Then Exit Sub
            If lo_ODF_Sections Is Nothing Then Exit Sub
            If lo_ODF_Sections.Les_Sections.Count < 1 Then Exit Sub
            If flag_energy_map = False Then Exit Sub
            Dim affiche_repere As Boolean = False
            Dim decomp As Integer
            ' decomp is the number of tiles per row. The rolling preset fixes it to 4; otherwise
            ' it starts from the panel's width-to-height ratio and may be replaced by the search
            ' below.
            If CB_predefined.SelectedItem = "Rolling 5° (phi1 up to 90°)" Then
                decomp = 4
            Else
                decomp = Math.Round(FlowLayoutPanel1.Width / FlowLayoutPanel1.Height)
            End If

            Dim nb_affiche As Integer = 0
            ' This first size is provisional; width_figure and sz are recomputed once the display
            ' ratio and column count are known.
            Dim width_figure As Integer = Int((FlowLayoutPanel1.Width - 30) / lo_ODF_Sections.Les_Sections.Count * ODF_Zoom_Factor)
            Dim sz As Size = New Size(width_figure, width_figure * 0.8 - 30)

            ' Large starting gap so that the first column count tried in the search below is
            ' accepted.
            Dim delta As Single = 200000000
            I_Step_G += 1
            debut_PGB("ODF sections plotting in progress", I_Step_G, N_Step_G)
            Try
                ' Refreshes each section from the controls before sizing, so nb_affiche counts the
                ' sections currently checked in ListView_ODF_Sections.
                For k = 0 To lo_ODF_Sections.Les_Sections.Count - 1
                    Read_Plot_Param_ODF(k)
                    If lo_ODF_Sections.Les_Sections(k).Affiche_section Then nb_affiche += 1
                Next
                If CB_Top_Bottom.Checked Then
                    FlowLayoutPanel1.FlowDirection = FlowDirection.TopDown
                Else
                    FlowLayoutPanel1.FlowDirection = FlowDirection.LeftToRight
                End If
            Catch ex As Exception
                ' A failure while reading the parameters is reported as a need to recalculate the
                ' ODF, and the plot stops after the progress bar is closed.
                Dim Derrunmessage6 As Windows.Forms.DialogResult
                Dim Derrunmessage7 As New MessageBox("You need to recalculate the ODF prior to plot it.", False, False, "info")
                Derrunmessage6 = Derrunmessage7.ShowDialog()
                If Derrunmessage6 = Windows.Forms.DialogResult.Yes Then
                ElseIf Derrunmessage6 = Windows.Forms.DialogResult.No Then
                End If
                fin_PGB()
                Exit Sub
            End Try
            ' Cette partie est là afin que lorsqu'on a sélectionné 2 ou plusieurs figures , on cherche la combinaison qui les affiche de manière optimale
            Dim ratio As Single = 1
            ' ratio is tile height over width, taken from section 0, whose limits
            ' Read_Plot_Param_ODF fills from the same controls as every other section. Cylindrical
            ' sections up to 90° give a square tile, up to 180° a half-height tile, and beyond
            ' that a square again, each shrunk a little when a colorbar is shown. Flat sections
            ' use Ang2_Limit / Ang1_Limit, so 90/90 gives 1.
            If CB_Cylindrical_Sections.Checked Then

                Dim ang As Single = lo_ODF_Sections.Les_Sections(0).Ang1_Limit

                If ang <= 90 Then
                    ratio = 1
                    If lo_ODF_Sections.Les_Sections(0).Affiche_Colorbar Then ratio = 0.85
                ElseIf ang <= 180 Then
                    ratio = 0.5
                    If lo_ODF_Sections.Les_Sections(0).Affiche_Colorbar Then ratio = 0.45
                Else
                    ratio = 1
                    If lo_ODF_Sections.Les_Sections(0).Affiche_Colorbar Then ratio = 0.9
                End If
            Else
                ratio = lo_ODF_Sections.Les_Sections(0).Ang2_Limit / lo_ODF_Sections.Les_Sections(0).Ang1_Limit
            End If

            ' Scans column counts from nb_affiche down to 1, comparing the panel area with the
            ' area of nb_affiche tiles of that width. A k is kept when the absolute gap is below
            ' delta, and delta then takes the signed gap. Example: a 1030×500 panel, zoom 1, ratio
            ' 1 and 3 tiles. k=3 gives width 333 and a gap of 515000−332667=182333, which is
            ' accepted. k=2 (gap 235000) and k=1 are not accepted, so decomp=3.
            For k = nb_affiche To 1 Step -1

                width_figure = Int((FlowLayoutPanel1.Width - 30) / k * ODF_Zoom_Factor)
                sz = New Size(width_figure, width_figure * ratio)
                If Math.Abs(FlowLayoutPanel1.Width * FlowLayoutPanel1.Height - sz.Width * sz.Height * nb_affiche) < delta Then
                    delta = FlowLayoutPanel1.Width * FlowLayoutPanel1.Height - sz.Width * sz.Height * nb_affiche
                    decomp = k
                End If
            Next

            width_figure = Int((FlowLayoutPanel1.Width - 30) / decomp * ODF_Zoom_Factor)

            sz = New Size(width_figure, width_figure * ratio)
            ' At zoom 1 the unzoomed tile size is stored in la_Size_initiale. Other zoom values
            ' scale that stored size, so a zoomed plot depends on an earlier unzoomed plot having
            ' set it.
            If Math.Abs(ODF_Zoom_Factor - 1) < 0.01 Then
                la_Size_initiale = sz
                ' Shrinks the width one pixel at a time until Int(nb_affiche / decomp) + 1 rows
                ' fit in the panel height. With 3 tiles, decomp 3, ratio 1 and a 500-pixel panel,
                ' this tests 2 rows: width 333 gives 666 > 500, and the loop stops at width 250.
                While la_Size_initiale.Height * (Int(nb_affiche / decomp) + 1) > FlowLayoutPanel1.Height
                    width_figure -= 1
                    la_Size_initiale = New Size(width_figure, width_figure * ratio)

                End While
                sz = la_Size_initiale


            Else
                sz.Height = la_Size_initiale.Height * ODF_Zoom_Factor
                sz.Width = la_Size_initiale.Width * ODF_Zoom_Factor
            End If
            ' The rolling preset ignores the search and the height fitting above, and forces 4
            ' columns at the plain width-derived size.
            If CB_predefined.SelectedItem = "Rolling 5° (phi1 up to 90°)" Then
                decomp = 4
                width_figure = Int((FlowLayoutPanel1.Width - 30) / decomp * ODF_Zoom_Factor)
                sz = New Size(width_figure, width_figure * ratio)
            End If

            ' Tiles are only hidden, not removed, so their indices stay aligned with the section
            ' indices used below.
            For Each control As Control In FlowLayoutPanel1.Controls ' clears Flow layout Panel before loadding the images
                control.Visible = False
            Next

            For i = 0 To lo_ODF_Sections.Les_Sections.Count - 1
                If lo_ODF_Sections.Les_Sections(i).Affiche_section Then
                    active_PGB(i, lo_ODF_Sections.Les_Sections.Count - 1, I_Step_G, N_Step_G)
                    affiche_repere = lo_ODF_Sections.Les_Sections(i).Affiche_Repere
                    ' Relies on panel control i belonging to section i.
                    FlowLayoutPanel1.Controls(i).Visible = True
                    FlowLayoutPanel1.Controls(i).Size = sz
                    Dim bmp1 As New Bitmap(FlowLayoutPanel1.Controls(i).Width * 1, FlowLayoutPanel1.Controls(i).Height * 1, Drawing.Imaging.PixelFormat.Format32bppArgb)
                    ' The section's previous Graphics is disposed before a new one is bound to the
                    ' fresh bitmap. Plot_section draws through Le_graphics, so Le_graphics must be
                    ' set before that call.
                    If lo_ODF_Sections.Les_Sections(i).Le_graphics IsNot Nothing Then lo_ODF_Sections.Les_Sections(i).Le_graphics.Dispose()
                    lo_ODF_Sections.Les_Sections(i).Le_graphics = Graphics.FromImage(bmp1)
                    ' Pre-fills the bitmap with the tile's back colour, so areas the section does
                    ' not paint match the tile instead of staying transparent.
                    Using fond_brush As New SolidBrush(FlowLayoutPanel1.Controls(i).BackColor)
                        lo_ODF_Sections.Les_Sections(i).Le_graphics.FillRectangle(fond_brush, lo_ODF_Sections.Les_Sections(i).Le_graphics.VisibleClipBounds)
                    End Using
                    lo_ODF_Sections.Les_Sections(i).Plot_section(CB_Cylindrical_Sections.Checked)
                    AutosizeImagePF(bmp1, FlowLayoutPanel1.Controls(i), PictureBoxSizeMode.Normal)
                End If
            Next


            ' affiche_repere holds the value of the last displayed section, and each section
            ' receives it from the same toolbar button. The frame goes into the panel's last
            ' control and is drawn through section 0 without its texture.
            If affiche_repere Then
                nb_affiche = FlowLayoutPanel1.Controls.Count - 1
                FlowLayoutPanel1.Controls(nb_affiche).Visible = True
                FlowLayoutPanel1.Controls(nb_affiche).Size = sz

                Dim bmp2 As New Bitmap(FlowLayoutPanel1.Controls(nb_affiche).Width * 1, FlowLayoutPanel1.Controls(nb_affiche).Height * 1, Drawing.Imaging.PixelFormat.Format32bppArgb)
                If lo_ODF_Sections.Les_Sections(0).Le_graphics IsNot Nothing Then lo_ODF_Sections.Les_Sections(0).Le_graphics.Dispose()
                lo_ODF_Sections.Les_Sections(0).Le_graphics = Graphics.FromImage(bmp2) ' on utilise la premiere coupe pour tracer uniquement le repere sans la texture
                lo_ODF_Sections.Les_Sections(0).Plot_Reference(CB_Cylindrical_Sections.Checked)
                AutosizeImagePF(bmp2, FlowLayoutPanel1.Controls(nb_affiche), PictureBoxSizeMode.Normal)
                Dim une_sec_nove As Une_Euler_Section
                une_sec_nove = New Une_Euler_Section
                lo_ODF_Sections.Les_Sections(0).Clone(une_sec_nove)
            End If

            ' The progress bar closes here only on the last step of the sequence, or when no step
            ' count was set.
            If N_Step_G = I_Step_G Or N_Step_G = 0 Then fin_PGB()
        Catch ex As Exception
            fin_PGB()
        End Try
    End Sub
    ''' <summary>
    ''' Renders one section into a new bitmap for export, or only its reference frame when
    ''' La_Section_Marque equals 1220. The bitmap size scales with the angle limits and
    ''' le_facteur_Euler_Print, and pen, font and symbol sizes are tripled through facteur.
    ''' </summary>
    Private Function Trace_Figure_Papier(ODF_sec As Une_Euler_Section, ByRef Fond_Blanc As Boolean) As Image
        Dim facteur As Single = 3
        ' Saves the palette name so it can be restored after the temporary print palette swap.
        Dim voir As String = colorbar_ODF.name
        Dim width_figure As Size = New Size

        ' Cylindrical sections up to 90° or beyond 180° get a square with a side of
        ' 1.5×Ang2_Limit. Cylindrical sections up to 180° and flat sections use Ang1_Limit by
        ' Ang2_Limit. With 90° limits and a print factor of 10, flat gives 900×900 and cylindrical
        ' 1350×1350.
        If CB_Cylindrical_Sections.Checked Then

            Select Case ODF_sec.Ang1_Limit
                Case <= 90
                    width_figure.Width = ODF_sec.Ang2_Limit * 1.5 * le_facteur_Euler_Print
                    width_figure.Height = ODF_sec.Ang2_Limit * 1.5 * le_facteur_Euler_Print
                Case <= 180
                    width_figure.Width = ODF_sec.Ang1_Limit * le_facteur_Euler_Print
                    width_figure.Height = ODF_sec.Ang2_Limit * le_facteur_Euler_Print
                Case Else
                    width_figure.Width = ODF_sec.Ang2_Limit * 1.5 * le_facteur_Euler_Print
                    width_figure.Height = ODF_sec.Ang2_Limit * 1.5 * le_facteur_Euler_Print
            End Select
        Else

            width_figure.Width = ODF_sec.Ang1_Limit * le_facteur_Euler_Print
            width_figure.Height = ODF_sec.Ang2_Limit * le_facteur_Euler_Print

        End If
        Dim bmp2 As New Bitmap(width_figure.Width, width_figure.Height, Drawing.Imaging.PixelFormat.Format32bppArgb)

        If La_Section_Marque = 1220 Then
            With ODF_sec
                ' In filled-with-isolines mode, the level colours are replaced by a grey ramp
                ' between the min and max level controls. couleurs_backup keeps the original
                ' colours so they can be put back after drawing.
                Dim trace_avanc As Boolean = .Plot_Fill_Contour Or (.Plot_Fill And .Plot_Contour)
                Dim couleurs_backup(.Nb_Niveaux - 1) As Color
                .Ecriture_FontSize = Convert.ToSingle(NUD_Font_Size.Value) * facteur
                ' The enlarged pens, brush and sizes are not reset in this method;
                ' Read_Plot_Param_ODF replaces them with screen values on the next Trace_Figure.
                .Repere_Pen = New Pen(Color.Black, Convert.ToSingle(NUD_LineThick.Value) * facteur)
                .Epaisseur_traits = Convert.ToSingle(NUD_LineThick.Value) * facteur
                .Contour_Pen.Width = Convert.ToSingle(NUD_LineThick.Value) * facteur
                .Taille_Projection_Directe = Convert.ToSingle(NUD_directSize.Value) * facteur
                .Composantes_Taille = Convert.ToSingle(NUD_compsize.Value) * facteur
                .Ecriture_Brush = New SolidBrush(Color.Black)
                If trace_avanc Then
                    For i = 0 To .Nb_Niveaux - 1  ' cela sert à conserver les anciennes couleurs avant appel de la routine graycolorbar_Contour
                        couleurs_backup(i) = .Couleurs(i)
                    Next
                    For i = 0 To .Nb_Niveaux - 1
                        .Couleurs(i) = graycolorbar_Contour(Convert.ToSingle(NUD_minlevel.Value), Convert.ToSingle(NUD_maxlevel.Value), .Levels(i))
                    Next
                End If
                .Le_graphics = Graphics.FromImage(bmp2)
                ' Without Fond_Blanc, the background keeps the new bitmap's transparent pixels.
                If Fond_Blanc Then .Le_graphics.FillRectangle(Brushes.White, New Rectangle(0, 0, bmp2.Width, bmp2.Height))
                .Le_graphics.SmoothingMode = SmoothingMode.HighQuality
                .Le_graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
                .Le_graphics.CompositingQuality = CompositingQuality.HighQuality
                ' Color_Fill is raised by 10 only for this drawing and lowered right after it.
                .Color_Fill += 10
                ' Only the two TORVATRO palettes have print variants. Any other palette name is left
                ' as it is.
                If colorbar_ODF.name = "TORVATRO" Then colorbar_ODF.name = "TORVATRO_PRINT"
                If colorbar_ODF.name = "TORVATRO_EXT" Then colorbar_ODF.name = "TORVATRO_EXT_PRINT"

                .Plot_Reference(CB_Cylindrical_Sections.Checked)
                .Color_Fill -= 10
                ' Restores the palette name only if it was swapped; a name other than the two
                ' TORVATRO palettes is left untouched by both the swap and the restore.
                If colorbar_ODF.name = "TORVATRO_PRINT" Then colorbar_ODF.name = voir
                If colorbar_ODF.name = "TORVATRO_EXT_PRINT" Then colorbar_ODF.name = voir
                If trace_avanc Then
                    For i = 0 To .Nb_Niveaux - 1
                        .Couleurs(i) = couleurs_backup(i)
                    Next
                End If
            End With
        Else

            ' Same preparation as the branch above, but this branch draws the full section with
            ' Plot_section.
            With ODF_sec


                Dim trace_avanc As Boolean = .Plot_Fill_Contour Or (.Plot_Fill And .Plot_Contour)
                Dim couleurs_backup(.Nb_Niveaux - 1) As Color
                .Ecriture_FontSize = Convert.ToSingle(NUD_Font_Size.Value) * facteur
                .Repere_Pen = New Pen(Color.Black, Convert.ToSingle(NUD_LineThick.Value) * facteur)

                .Epaisseur_traits = Convert.ToSingle(NUD_LineThick.Value) * facteur
                .Contour_Pen.Width = Convert.ToSingle(NUD_LineThick.Value) * facteur
                .Taille_Projection_Directe = Convert.ToSingle(NUD_directSize.Value) * facteur
                .Composantes_Taille = Convert.ToSingle(NUD_compsize.Value) * facteur


                .Ecriture_Brush = New SolidBrush(Color.Black)
                If trace_avanc Then
                    For i = 0 To .Nb_Niveaux - 1  ' cela sert à conserver les anciennes couleurs avant appel de la routine graycolorbar_Contour
                        couleurs_backup(i) = .Couleurs(i)

                    Next
                    For i = 0 To .Nb_Niveaux - 1
                        .Couleurs(i) = graycolorbar_Contour(Convert.ToSingle(NUD_minlevel.Value), Convert.ToSingle(NUD_maxlevel.Value), .Levels(i))
                    Next
                End If

                .Color_Fill += 10
                If colorbar_ODF.name = "TORVATRO" Then colorbar_ODF.name = "TORVATRO_PRINT"
                If colorbar_ODF.name = "TORVATRO_EXT" Then colorbar_ODF.name = "TORVATRO_EXT_PRINT"
                .Le_graphics = Graphics.FromImage(bmp2)
                If Fond_Blanc Then .Le_graphics.FillRectangle(Brushes.White, New Rectangle(0, 0, bmp2.Width, bmp2.Height))
                .Le_graphics.SmoothingMode = SmoothingMode.HighQuality
                .Le_graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
                .Le_graphics.CompositingQuality = CompositingQuality.HighQuality
                .Plot_section(CB_Cylindrical_Sections.Checked)

                .Color_Fill -= 10
                If colorbar_ODF.name = "TORVATRO_PRINT" Then colorbar_ODF.name = voir
                If colorbar_ODF.name = "TORVATRO_EXT_PRINT" Then colorbar_ODF.name = voir
                If trace_avanc Then
                    For i = 0 To .Nb_Niveaux - 1
                        .Couleurs(i) = couleurs_backup(i)
                    Next
                End If

            End With
        End If

        Return bmp2
    End Function

    ''' <summary>
    ''' Copies the current control values into section lafig and replaces its pens and brush with
    ''' fresh screen-sized ones on each call. Trace_Figure calls it for every section before sizing,
    ''' so it also undoes the enlarged settings left by Trace_Figure_Papier.
    ''' </summary>
    Private Sub Read_Plot_Param_ODF(lafig As Integer)
        With lo_ODF_Sections.Les_Sections(lafig)
            ' Read all the plotting parameter from the generic user interface
            .grad_seuil_plot = Convert.ToSingle(NUD_grad_seuil.Value)
            .grad_arrow_length = Convert.ToSingle(NUD_grad_arrows_length.Value)
            .grad_arrow_cap = Convert.ToSingle(NUD_grad_arrows_size.Value)
            .grad_arrow_thick = Convert.ToSingle(NUD_grad_thickness.Value)
            .grad_colorby = ComboBox_grad_Colorby.SelectedItem.ToString
            .grad_plot_gradient = CB_show_gradient.Checked
            .grad_velo_field = CB_velocity_field.Checked

            .Repere_Pen = New Pen(Color.GhostWhite, 1)
            .Contour_Pen = New Pen(Color.Blue, 1)
            .Ecriture_Brush = New SolidBrush(Color.GhostWhite)
            ' The ListView items are indexed in the same order as the sections.
            .Affiche_section = ListView_ODF_Sections.Items(lafig).Checked
            .Type_Coupe = lo_ODF_Sections.Type
            ' Select Case le type de coupe pour initialiser les angles.
            Select Case .Type_Coupe
                Case 0
                    .Ang1_Limit = Convert.ToSingle(NUD_odfmaxphi1.Value)
                    .Ang2_Limit = Convert.ToSingle(NUD_odfmaxphi2.Value)
                Case 1
                    .Ang1_Limit = Convert.ToSingle(NUD_odfmaxphi2.Value)
                    .Ang2_Limit = Convert.ToSingle(NUD_odfmaxphi0.Value)
                Case 2
                    .Ang1_Limit = Convert.ToSingle(NUD_odfmaxphi1.Value)
                    .Ang2_Limit = Convert.ToSingle(NUD_odfmaxphi0.Value)
            End Select


            .Affiche_Grille = ToolStripBtn_Grid.Checked
            If ToolStripBtn_RefSys.Checked Then
                .Label_Axe_X = "X"
                .Label_Axe_Y = "Y"
                .Affiche_Repere = True
            Else
                .Affiche_Repere = False

            End If
            .Affiche_Colorbar = ToolStripBtn_colorbar.Checked
            .Affiche_Axes = ToolStripBtn_axes.Checked
            .Affiche_Max_Min = ToolStrip_MinMax.Checked
            .Affiche_Domaine_Fond = CB_Fond_Domain.Checked
            .Plot_Contour = CB_Isolines.Checked
            .Plot_Fill = CB_Filled.Checked
            .Plot_Fill_Contour = CB_Filled.Checked And CB_Isolines.Checked
            If CB_circle.Checked Then
                .Taille_Projection_Directe = Convert.ToSingle(NUD_directSize.Value)
                .Plot_Points = True
            Else
                .Plot_Points = False
            End If
            ' In direct projection, the section's constant angle is its index times Pas_Ang0, so
            ' section 3 with a 5° step gets 15. The colour channel is also copied to
            ' Lo_xipf_trace.
            If RB_DirProj.Checked Then
                .Plot_Direct = True
                lo_ODF_Sections.DirProj_Stepsize = Convert.ToInt32(NUD_DirtProj_StepSize.Value)
                .Taille_Projection_Directe = Convert.ToSingle(NUD_directSize.Value)
                .Color_Channel = CB_colorchannel.SelectedItem.ToString
                Lo_xipf_trace.Color_Channel = CB_colorchannel.SelectedItem.ToString
                .Color_Fill = 1
                .Val_Ang0 = lafig * .Pas_Ang0
            Else
                .Plot_Direct = False
                .Color_Fill = 1
            End If
            ' Levels and Couleurs are resized to the chosen level count before they are filled.
            Dim nb_level As Integer = Convert.ToInt32(NUD_nblevel.Value)
            ReDim .Levels(nb_level - 1)
            ReDim .Couleurs(nb_level - 1)
            .Nb_Niveaux = nb_level
            If CB_evol_ODF.SelectedItem Is Nothing Then CB_evol_ODF.SelectedItem = CB_evol_ODF.Items(0)
            ' The nested tests fall through: for a count of N, the tests for 1 to N−1 pass and the
            ' test for N fails. Levels N−1 down to 0 are therefore filled from TextBoxN…TextBox1
            ' and ButtonN…Button1. With 3 levels, indices 2, 1 and 0 are set. Matching controls
            ' exist for up to 12 levels.
            If NUD_nblevel.Value <> 1 Then
                If NUD_nblevel.Value <> 2 Then
                    If NUD_nblevel.Value <> 3 Then
                        If NUD_nblevel.Value <> 4 Then
                            If NUD_nblevel.Value <> 5 Then
                                If NUD_nblevel.Value <> 6 Then
                                    If NUD_nblevel.Value <> 7 Then
                                        If NUD_nblevel.Value <> 8 Then
                                            If NUD_nblevel.Value <> 9 Then
                                                If NUD_nblevel.Value <> 10 Then
                                                    If NUD_nblevel.Value <> 11 Then
                                                        .Levels(11) = TextBox12.Text
                                                        .Couleurs(11) = Button12.BackColor
                                                    End If
                                                    .Levels(10) = TextBox11.Text
                                                    .Couleurs(10) = Button11.BackColor
                                                End If
                                                .Levels(9) = TextBox10.Text
                                                .Couleurs(9) = Button10.BackColor
                                            End If
                                            .Levels(8) = TextBox9.Text
                                            .Couleurs(8) = Button9.BackColor
                                        End If
                                        .Levels(7) = TextBox8.Text
                                        .Couleurs(7) = Button8.BackColor
                                    End If
                                    .Levels(6) = TextBox7.Text
                                    .Couleurs(6) = Button7.BackColor
                                End If
                                .Levels(5) = TextBox6.Text
                                .Couleurs(5) = Button6.BackColor
                            End If
                            .Levels(4) = TextBox5.Text
                            .Couleurs(4) = Button5.BackColor
                        End If
                        .Levels(3) = TextBox4.Text
                        .Couleurs(3) = Button4.BackColor
                    End If
                    .Levels(2) = TextBox3.Text
                    .Couleurs(2) = Button3.BackColor
                End If
                .Levels(1) = TextBox2.Text
                .Couleurs(1) = Button2.BackColor
            End If
            .Levels(0) = TextBox1.Text
            .Couleurs(0) = Button1.BackColor
            ' Line widths and font size are reset to the screen values here.
            .Epaisseur_traits = Convert.ToSingle(NUD_LineThick.Value)
            .Contour_Pen.Width = Convert.ToSingle(NUD_LineThick.Value)
            .Repere_Pen.Width = Convert.ToSingle(NUD_LineThick.Value)
            .Ecriture_FontSize = Convert.ToInt32(NUD_Font_Size.Value)
            If ToolStrip_Compo.Checked Then
                .Plot_Composantes = True
                .Composantes_Taille = Convert.ToSingle(NUD_compsize.Value)
                .Affiche_Composantes_Nom = False
                .Affiche_Composantes_Symbol = False
                .Affiche_Composantes_Points = False
                ' One component style is chosen: symbols, points alone, or names with points when
                ' neither radio button is checked.
                If RB_symbol.Checked Then
                    .Affiche_Composantes_Symbol = True
                Else
                    If RB_Points.Checked Then
                        .Affiche_Composantes_Points = True
                    Else
                        .Affiche_Composantes_Nom = True
                        .Affiche_Composantes_Points = True
                    End If

                End If
                ' Shows only the components by switching off contour, fill and point drawing.
                If CB_ShowCompo_Only.Checked Then
                    .Plot_Contour = False
                    .Plot_Fill = False
                    .Plot_Fill_Contour = False
                    .Plot_Points = False
                End If
                If lo_Components IsNot Nothing Then
                    ' The list is cleared first so that repeated calls do not accumulate duplicate
                    ' components.
                    .Les_Composantes.Clear()
                    For Each composante As Texture_Component In lo_Components
                        .Les_Composantes.Add(composante)
                    Next
                End If
            Else
                .Plot_Composantes = False
            End If
        End With
        ' The maximum-angle values are also stored on the section collection itself.
        lo_ODF_Sections.Phi1MaxVal = Convert.ToSingle(NUD_odfmaxphi1.Value)
        lo_ODF_Sections.Phi0MaxVal = Convert.ToSingle(NUD_odfmaxphi0.Value)
        lo_ODF_Sections.Phi2MaxVal = Convert.ToSingle(NUD_odfmaxphi2.Value)
    End Sub
    ''' <summary>
    ''' Applies the chosen section type. All three angle steps take the same NUD_ODFangstep value,
    ''' and the maximum-angle control that Read_Plot_Param_ODF does not read for that type is
    ''' disabled. An item outside the three names still updates the steps but leaves Type and the
    ''' controls as they were.
    ''' </summary>
    Private Sub ComboBoxType_Sections_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxType_Sections.SelectedIndexChanged
        If lo_ODF_Sections Is Nothing Then Exit Sub
        lo_ODF_Sections.Pas_Phi1 = Convert.ToSingle(NUD_ODFangstep.Value)
        lo_ODF_Sections.Pas_Phi0 = Convert.ToSingle(NUD_ODFangstep.Value)
        lo_ODF_Sections.Pas_Phi2 = Convert.ToSingle(NUD_ODFangstep.Value)

        Select Case CStr(ComboBoxType_Sections.SelectedItem)
            Case "Phi"
                lo_ODF_Sections.Type = 0
                NUD_odfmaxphi1.Enabled = True
                NUD_odfmaxphi0.Enabled = False
                NUD_odfmaxphi2.Enabled = True

            Case "Phi1"
                lo_ODF_Sections.Type = 1
                NUD_odfmaxphi1.Enabled = False
                NUD_odfmaxphi0.Enabled = True
                NUD_odfmaxphi2.Enabled = True
            Case "Phi2"
                lo_ODF_Sections.Type = 2
                NUD_odfmaxphi1.Enabled = True
                NUD_odfmaxphi0.Enabled = True
                NUD_odfmaxphi2.Enabled = False
        End Select

        CtrlGrid_ODF()

    End Sub


End Class
