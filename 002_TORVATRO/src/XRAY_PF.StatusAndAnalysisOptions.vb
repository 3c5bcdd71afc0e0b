' Handles pole-figure interaction on the form: a temporary rubber-band preview while the mouse
' moves, the status strip, reading analysis and correction settings from controls into the shared
' lo_XIPF object, syncing colour-level ranges, and rendering a high-resolution bitmap for print.
' Most methods read or write lo_XIPF.Les_figure_pole, whose first NBpolefigure entries are the
' measured figures; Read_Analyse_Param_PF appends "REC" entries after them. Read_Analyse_Param_PF
' must set each figure's PF_Type before Correction_Fdp runs and before the redraw. The correction
' event handlers all send the current controls to Read_Corr_Param_PF, either for the selected
' figure or for every figure.
Imports Accord.Imaging
Imports Accord.MachineLearning
Imports Accord.Math


Partial Public Class XRAY_PF
    Inherits System.Windows.Forms.Form

#Region "Module Vars"

#End Region

#Region "Calcul Fdp"


    ''' <summary>
    ''' Draws a preview over figure num_fig from the start point ix1/iy1 to the mouse. The start
    ''' point is set elsewhere. num_fig indexes both the panel control and Les_figure_pole directly,
    ''' with no offset of one as in Remplit_StatusStrip.
    ''' </summary>
    Private Sub transfert_to_instantgraph_mouse_move(xx As Single, yy As Single, num_fig As Integer)

        Dim lepaint As Graphics = Nothing
        Dim le_rayon, le_centrex, le_centrey As Single

        Dim taille As New Rectangle
        Try
            ' Nothing is drawn until a start point with positive coordinates exists. The mouse
            ' position is kept in ix2/iy2 for whoever uses it next.
            If (ix1 > 0) And (iy1 > 0) Then
                ix2 = xx
                iy2 = yy

                lepaint = FlowPanel_XIPF.Controls(num_fig).CreateGraphics()
                ' Refresh repaints the control at once, which wipes the previous preview, so only
                ' the newest line or circle stays on screen.
                FlowPanel_XIPF.Controls(num_fig).Refresh()

                Dim truc As String
                truc = instantgraph.CB_drawmode.SelectedItem
                With lo_XIPF.Les_figure_pole(num_fig)
                    le_centrex = .xm
                    le_centrey = .ym
                    le_rayon = .rayon
                End With

                If instantgraph.RB_Online.Checked Then

                    Select Case truc
                        Case "Free Line"
                            lepaint.DrawLine(Pens.GhostWhite, ix1, iy1, ix2, iy2)          'trace d'une ligne temp
                        Case "Horizontal Line"
                            lepaint.DrawLine(Pens.GhostWhite, ix1, iy1, ix2, iy1)          'trace d'une ligne temp
                        Case "Vertical Line"
                            lepaint.DrawLine(Pens.GhostWhite, ix1, iy1, ix1, iy2)          'trace d'une ligne temp
                        Case "Crossing PF. Centre"
                            ' The line ends at the mirror image of the mouse through the figure
                            ' centre, 2*centre - mouse. With centre (100,100) and mouse (130,90),
                            ' it runs from (130,90) to (70,110).
                            lepaint.DrawLine(Pens.GhostWhite, ix2, iy2, ix2 + 2 * (le_centrex - ix2), iy2 + 2 * (le_centrey - iy2))          'trace d'une ligne temp
                        Case "From PF. Centre"
                            lepaint.DrawLine(Pens.GhostWhite, le_centrex, le_centrey, ix2, iy2)          'trace d'une ligne temp

                    End Select

                End If
                If instantgraph.RB_OnCircle.Checked Then

                    Select Case truc
                        Case "Free Circle", "Centre on PF Centre"
                            ' trace oriente par la souris
                            lepaint.DrawLine(Pens.GhostWhite, ix1, iy1, ix2, iy2)          'trace d'une ligne temp
                            ' The radius is the distance from the start point to the mouse, so the
                            ' circle stays centred on the start point. Start (100,100) and mouse
                            ' (103,104) give distance 5, Width 10, X 95, Y 95.
                            taille.Width = 2 * Math.Sqrt((ix2 - ix1) ^ 2 + (iy2 - iy1) ^ 2)
                            taille.Height = taille.Width
                            taille.X = ix1 - taille.Width / 2
                            taille.Y = iy1 - taille.Width / 2
                    End Select

                    ' This sits outside the Select. For any other draw mode, taille keeps its
                    ' default size of zero at (0,0).
                    lepaint.DrawEllipse(Pens.GhostWhite, taille)
                End If
            End If


        Catch excep As Exception
        Finally
            ' The Graphics from CreateGraphics is disposed here, so it is released even when
            ' drawing throws. The empty Catch swallows that error.
            If lepaint IsNot Nothing Then lepaint.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Num_Fig is one-based here, so entry Num_Fig - 1 of Les_figure_pole is shown.
    ''' </summary>
    Private Sub Remplit_StatusStrip(Num_Fig As Integer, LePoint As PointF)
        ' remplit la strip avec les valeurs de la figure

        Dim posix1, Posiy1, valeur1 As Single
        Try
            With lo_XIPF.Les_figure_pole(Num_Fig - 1)

                ' Joins hkl slots 0, 1 and 3 with no separators, so 1,1,1 shows as "(111)".
                ' Read_Analyse_Param_PF fills these same slots from the grid.
                ToolStripStatusFileName.Text = " | Pole Figure: (" + .hkl(0).ToString + .hkl(1).ToString + .hkl(3).ToString + ")"
                ToolStripStatusNbPix.Text = " | Type: " + .PF_Type
                ToolStripStatusNbPhase.Text = " | Symm.: " + lo_XIPF.Lo_Sample.la_Phase.SystemCrist
                ToolStripStatusStepX.Text = " | Intens Min: " + .Intens_Min.ToString("0.###")
                ToolStripStatusMapSize.Text = " | Intens Max.: " + .Intens_Max.ToString("0.###")

                ' The three values read after this call are the Phi, Khi and figure value at
                ' LePoint.
                lo_XIPF.Les_figure_pole(Num_Fig - 1).Get_Status_Info(LePoint.X, LePoint.Y, posix1, Posiy1, valeur1)
                ' A point counts as undefined ("Ind") only when all three values are negative. If
                ' only some are negative, the numbers are shown as they are.
                If posix1 < 0 And Posiy1 < 0 And valeur1 < 0 Then
                    ToolStripStatusPhase.Text = " | Phi= Ind" + ",  Khi= Ind"
                    ToolStriplocalvaluecurrentmap.Text = " | Current PF Value:  Ind"

                Else
                    ' Angles keep up to two decimals, so 45.5 shows as "45.5 °".
                    ToolStripStatusPhase.Text = " | Phi= " + posix1.ToString("0.## °") + ",  Khi= " + Posiy1.ToString("0.## °")

                    ToolStriplocalvaluecurrentmap.Text = " | Current PF Value:  " + valeur1.ToString("0.###")

                End If
            End With
        Catch
            ' Any failure clears only the two labels that depend on the point. The figure labels
            ' keep the text set before the error.
            ToolStripStatusPhase.Text = ""
            ToolStriplocalvaluecurrentmap.Text = ""


        End Try


    End Sub

    ''' <summary>
    ''' Also blanks labels that Remplit_StatusStrip never sets, such as the MAD, BC, BS,
    ''' mouse-position and Euler fields.
    ''' </summary>
    Public Sub Vide_StatusStrip()
        ToolStripStatusFileName.Text = ""
        ToolStripStatusNbPix.Text = ""
        ToolStripStatusNbPhase.Text = ""
        ToolStripStatusStepX.Text = ""
        ToolStripStatusMapSize.Text = ""
        ToolStripStatusPhase.Text = ""
        ToolStripStatusMAD.Text = ""
        ToolStripStatusBC.Text = ""
        ToolStripStatusBS.Text = ""
        ToolStripStatusMousePos.Text = ""
        ToolStripStatusEuler.Text = ""
        Statuslabel.Text = ""
        ToolStriplocalvaluecurrentmap.Text = ""
    End Sub
    ''' <summary>
    ''' Copies the ODF settings from the form into l_ODF and gives each measured figure its type.
    ''' Then it runs the correction, redraws, and appends one "REC" figure for each fully filled
    ''' column of the hkl grid.
    ''' </summary>
    Private Sub Read_Analyse_Param_PF()
        Dim i As Integer

        With lo_XIPF.l_ODF

            ' Keeps the second order at least as large as the first by raising its control. Values
            ' 22 and 16 become 22 and 22 before both are read.
            If NUD_rang1a.Value > NUD_rang1b.Value Then
                NUD_rang1b.Value = NUD_rang1a.Value
            End If

            .Isotropic_Part = NUD_Isotropic_Part.Value

            .Lmaxp = NUD_rang1a.Value
            .lmaxpp = NUD_rang1b.Value
            .lmaxi = NUD_rang2.Value

            ' If neither button is checked, hexa_conv keeps its earlier value.
            If RB_apx.Checked Then .la_phase.hexa_conv = "X_in_A"
            If RB_apy.Checked Then .la_phase.hexa_conv = "Y_in_A"

        End With

        ' ListView item i is taken to describe Les_figure_pole(i) for the first NBpolefigure
        ' entries.
        For i = 0 To lo_XIPF.NBpolefigure - 1

            If ListView_xray_exp.Items(i).Checked Then
                ' Checked figures with more than one hkl become "MXP" and keep their weights.
                ' Checked figures with a single hkl become "EXP". Unchecked figures become "ENO".
                If lo_XIPF.Les_figure_pole(i).hkl_multi_Nb > 1 Then
                    lo_XIPF.Les_figure_pole(i).PF_Type = "MXP"
                Else
                    lo_XIPF.Les_figure_pole(i).PF_Type = "EXP"
                    If ChKB_FDP_Weigth.Checked Then
                        ' With the weighting box checked, the first weight is set to -101;
                        ' otherwise it is set to 1.
                        lo_XIPF.Les_figure_pole(i).hkl_poids(0) = -101
                    Else
                        lo_XIPF.Les_figure_pole(i).hkl_poids(0) = 1
                    End If

                End If
            Else
                lo_XIPF.Les_figure_pole(i).PF_Type = "ENO"
            End If

        Next

        ' Correction parameters are read for index 0 only, and then the correction runs on the
        ' types just assigned.
        Read_Corr_Param_PF(0)
        lo_XIPF.Correction_Fdp()

        ' The zoom is reset to 1 so the redraw shows the corrected figures at full view.
        Xray_Zoom_Factor = 1
        redraw_xipf_exp()

        ' lecture des poles figures recalculees

        For i = 0 To DataGridView_PoleFig.Rows(0).Cells.Count - 1
            ' A grid column is skipped when any of its three rows is empty. Only complete columns
            ' become figures.
            If DataGridView_PoleFig.Rows(0).Cells(i).Value Is Nothing Or DataGridView_PoleFig.Rows(1).Cells(i).Value Is Nothing Or DataGridView_PoleFig.Rows(2).Cells(i).Value Is Nothing Then
            Else
                Dim la_pole_figure As Pole_Figure
                la_pole_figure = New Pole_Figure
                ' Each new figure goes at the end of Les_figure_pole, after the measured ones. The
                ' grid rows fill hkl slots 0, 1 and 3, and the maximum tilt comes from
                ' NUD_MaxDecli.
                la_pole_figure.PF_Type = "REC"
                la_pole_figure.hkl(0) = DataGridView_PoleFig.Rows(0).Cells(i).Value
                la_pole_figure.hkl(1) = DataGridView_PoleFig.Rows(1).Cells(i).Value
                la_pole_figure.hkl(3) = DataGridView_PoleFig.Rows(2).Cells(i).Value
                la_pole_figure.Max_Khi = NUD_MaxDecli.Value
                lo_XIPF.Les_figure_pole.Add(la_pole_figure)
            End If
        Next

    End Sub

    ''' <summary>
    ''' First resets every figure to no_cor, then checks the options in a fixed order: thin film,
    ''' wire, tube, square sample, circular sample, background file. A checked option sets its
    ''' correction on all figures and unchecks all the others. So when several are checked, the
    ''' first one in that order wins and the later blocks see unchecked boxes.
    ''' </summary>
    Private Sub Read_Corr_Advanced_Param()

        For Each une_FDP In lo_XIPF.Les_figure_pole
            une_FDP.Advanced_Corrections = corr.no_cor
        Next

        If CB_Xray_Cor_Thin_Film.Checked Then
            For Each une_FDP In lo_XIPF.Les_figure_pole
                une_FDP.Advanced_Corrections = corr.thin_film
            Next
            ' Only the thin-film correction reads the absorption coefficient and thickness.
            lo_XIPF.Lo_Sample.Coef_Abs = NUD_Xray_Cor_Abs_Coeff.Value

            lo_XIPF.Lo_Sample.Thickness = NUD_Xray_Cor_epaisseur.Value

            If CB_Xray_Cor_Wire.Checked Or CB_Xray_Cor_Tube.Checked Or CB_Xray_Cor_Sample_Shape.Checked Or CB_Xray_Cor_Sample_Circulaire.Checked Or CB_Xray_Cor_BkGd_from_file.Checked Then
                CB_Xray_Cor_Wire.Checked = False
                CB_Xray_Cor_Tube.Checked = False
                CB_Xray_Cor_Sample_Shape.Checked = False
                CB_Xray_Cor_Sample_Circulaire.Checked = False
                CB_Xray_Cor_BkGd_from_file.Checked = False
            End If


        End If

        If CB_Xray_Cor_Wire.Checked Then
            For Each une_FDP In lo_XIPF.Les_figure_pole
                une_FDP.Advanced_Corrections = corr.wire
            Next
            If CB_Xray_Cor_Thin_Film.Checked Or CB_Xray_Cor_Tube.Checked Or CB_Xray_Cor_Sample_Shape.Checked Or CB_Xray_Cor_Sample_Circulaire.Checked Or CB_Xray_Cor_BkGd_from_file.Checked Then
                CB_Xray_Cor_Thin_Film.Checked = False
                CB_Xray_Cor_Tube.Checked = False
                CB_Xray_Cor_Sample_Shape.Checked = False
                CB_Xray_Cor_Sample_Circulaire.Checked = False
                CB_Xray_Cor_BkGd_from_file.Checked = False
            End If


        End If

        If CB_Xray_Cor_Tube.Checked Then
            For Each une_FDP In lo_XIPF.Les_figure_pole
                une_FDP.Advanced_Corrections = corr.Tilt_and_Defoc
            Next

            If CB_Xray_Cor_Thin_Film.Checked Or CB_Xray_Cor_Wire.Checked Or CB_Xray_Cor_Sample_Shape.Checked Or CB_Xray_Cor_Sample_Circulaire.Checked Or CB_Xray_Cor_BkGd_from_file.Checked Then
                CB_Xray_Cor_Thin_Film.Checked = False
                CB_Xray_Cor_Wire.Checked = False
                CB_Xray_Cor_Sample_Shape.Checked = False
                CB_Xray_Cor_Sample_Circulaire.Checked = False
                CB_Xray_Cor_BkGd_from_file.Checked = False
            End If

        End If

        If CB_Xray_Cor_Sample_Shape.Checked Then
            For Each une_FDP In lo_XIPF.Les_figure_pole
                une_FDP.Advanced_Corrections = corr.Square_Sample
            Next

            ' The square sample writes Height and Width. The circular sample below stores its
            ' radius in Width.
            lo_XIPF.Lo_Sample.Height = NUD_XRay_Cor_Sample_Heigth.Value
            lo_XIPF.Lo_Sample.Width = NUD_XRay_Cor_Sample_Width.Value

            If CB_Xray_Cor_Thin_Film.Checked Or CB_Xray_Cor_Wire.Checked Or CB_Xray_Cor_Tube.Checked Or CB_Xray_Cor_Sample_Circulaire.Checked Or CB_Xray_Cor_BkGd_from_file.Checked Then
                CB_Xray_Cor_Thin_Film.Checked = False
                CB_Xray_Cor_Wire.Checked = False
                CB_Xray_Cor_Tube.Checked = False
                CB_Xray_Cor_Sample_Circulaire.Checked = False
                CB_Xray_Cor_BkGd_from_file.Checked = False
            End If


        End If

        If CB_Xray_Cor_Sample_Circulaire.Checked Then
            For Each une_FDP In lo_XIPF.Les_figure_pole
                une_FDP.Advanced_Corrections = corr.Circular_Sample
            Next

            lo_XIPF.Lo_Sample.Width = NUD_Xray_Cor_Sample_Radius.Value
            If CB_Xray_Cor_Thin_Film.Checked Or CB_Xray_Cor_Wire.Checked Or CB_Xray_Cor_Tube.Checked Or CB_Xray_Cor_Sample_Shape.Checked Or CB_Xray_Cor_BkGd_from_file.Checked Then
                CB_Xray_Cor_Thin_Film.Checked = False
                CB_Xray_Cor_Wire.Checked = False
                CB_Xray_Cor_Tube.Checked = False
                CB_Xray_Cor_Sample_Shape.Checked = False
                CB_Xray_Cor_BkGd_from_file.Checked = False
            End If

        End If

        ' No sample dimensions are read for the background-file correction.
        If CB_Xray_Cor_BkGd_from_file.Checked Then
            For Each une_FDP In lo_XIPF.Les_figure_pole
                une_FDP.Advanced_Corrections = corr.Defocussing_fichier_Background
            Next


            If CB_Xray_Cor_Thin_Film.Checked Or CB_Xray_Cor_Wire.Checked Or CB_Xray_Cor_Tube.Checked Or CB_Xray_Cor_Sample_Shape.Checked Or CB_Xray_Cor_Sample_Circulaire.Checked Then
                CB_Xray_Cor_Thin_Film.Checked = False
                CB_Xray_Cor_Wire.Checked = False
                CB_Xray_Cor_Tube.Checked = False
                CB_Xray_Cor_Sample_Shape.Checked = False
                CB_Xray_Cor_Sample_Circulaire.Checked = False
            End If


        End If
    End Sub

    Private Sub set_Analyse_Param_PF()

    End Sub

#End Region

#Region "Auxilliaires"
    ''' <summary>
    ''' Reads tab(0) through tab(arraysize) inclusive, so tab needs arraysize + 1 elements. The sum
    ''' for the mean is divided by arraysize + 1, and the squared deviations by arraysize. An
    ''' arraysize of zero gives a non-finite Single result, not an
    ''' exception.
    ''' </summary>
    Private Function calcecartype(tab() As Single, arraysize As Integer) As statis
        Dim i As Integer
        Dim moy As Single = 0
        Dim var As Single = 0
        Dim ect As Single = 0
        For i = 0 To arraysize
            moy = moy + tab(i)
        Next
        moy = moy / (arraysize + 1)
        For i = 0 To arraysize
            var = var + (tab(i) - moy) ^ 2
        Next
        ' For tab {1,2,3} with arraysize 2: the mean is 6/3 = 2, the variance is (1+0+1)/2 = 1,
        ' and the deviation is 1.
        var = var / arraysize
        ect = Math.Sqrt(var)
        With calcecartype
            .Moyenne = moy
            .Variance = var
            .Ecartype = ect
        End With

    End Function

#End Region

#Region "set of functions to handle pole figures levels"
    ''' <summary>
    ''' Sets the level controls from the intensity range of the figures, but only when the matching
    ''' "same level" boxes are checked. Measured, corrected, unchecked and mixed figures share
    ''' NUD_minlevel/NUD_maxlevel. Recalculated figures use the separate _recal controls.
    ''' </summary>
    Private Sub actualiselevel_Xray()
        Dim fdp_max, fdp_min, molev As Single
        Dim lafdp As Pole_Figure

        If CB_All_Same_Level.Checked Then
            If CB_Normalise.Checked Then
                ' -1 and 10000 are starting values for the running max and min. If no figure has a
                ' matching type, they stay as they are and go on to the clamps below.
                fdp_max = -1
                fdp_min = 10000

                For Each lafdp In lo_XIPF.Les_figure_pole
                    If lafdp.PF_Type = "EXP" OrElse lafdp.PF_Type = "COR" OrElse lafdp.PF_Type = "ENO" OrElse lafdp.PF_Type = "MXP" Then
                        ' Each figure is normalised before its Norme is used, and its range is
                        ' divided by Norme. Intensities 0.5 to 8 with Norme 2 give 0.25 to 4.
                        lafdp.Normalise_FDP()
                        fdp_max = Math.Max(lafdp.Intens_Max / lafdp.Norme, fdp_max)
                        fdp_min = Math.Min(lafdp.Intens_Min / lafdp.Norme, fdp_min)
                    End If
                Next

                ' The minimum is raised to the control's Minimum if it falls below it, and the
                ' maximum is lowered to the control's Maximum if it rises above it.
                molev = Math.Max(fdp_min, NUD_minlevel.Minimum)
                NUD_minlevel.Value = molev
                molev = Math.Min(fdp_max, NUD_maxlevel.Maximum)
                NUD_maxlevel.Value = molev
            Else
                fdp_max = -1
                fdp_min = 10000
                For Each lafdp In lo_XIPF.Les_figure_pole
                    If lafdp.PF_Type = "EXP" OrElse lafdp.PF_Type = "COR" OrElse lafdp.PF_Type = "ENO" OrElse lafdp.PF_Type = "MXP" Then
                        fdp_max = Math.Max(lafdp.Intens_Max, fdp_max)
                        fdp_min = Math.Min(lafdp.Intens_Min, fdp_min)
                    End If
                Next
                molev = Math.Max(fdp_min, NUD_minlevel.Minimum)
                NUD_minlevel.Value = molev
                molev = Math.Min(fdp_max, NUD_maxlevel.Maximum)
                NUD_maxlevel.Value = molev
            End If
        End If

        If CB_All_Same_Level_Rec.Checked Then
            fdp_max = -1
            fdp_min = 10000
            For Each lafdp In lo_XIPF.Les_figure_pole
                ' The _recal controls are updated inside the loop, after each "REC" figure, so
                ' they end up holding the range over all "REC" figures.
                If lafdp.PF_Type = "REC" Then
                    fdp_max = Math.Max(lafdp.Intens_Max, fdp_max)
                    fdp_min = Math.Min(lafdp.Intens_Min, fdp_min)
                    molev = Math.Max(fdp_min, NUD_minlevel_recal.Minimum)
                    NUD_minlevel_recal.Value = molev
                    molev = Math.Min(fdp_max, NUD_maxlevel_recal.Maximum)
                    NUD_maxlevel_recal.Value = molev
                End If
            Next

        End If
    End Sub

    ''' <summary>
    ''' Renders PF into a new bitmap of la_taille_FdP_Print size with line widths and sizes
    ''' multiplied by facteur_trait. It temporarily changes the fill offset, the colour-bar name
    ''' and, where needed, the contour colours, and restores them after plot_Graphics. The caller
    ''' receives the bitmap.
    ''' </summary>
    Private Function Plot_PF_Papier(PF As Pole_Figure, Fond_blanc As Boolean) As Image
        Dim facteur_trait As Single = 5
        ' The screen colour bar's name is kept so it can be restored after the print render.
        Dim save_colorbar As String = colorbar_PoleFig.name
        Me.Cursor = Cursors.WaitCursor

        debut_PGB("Pole Figures plotting in progress", 0, 0)

        ' prepare bitmap to draw in
        Dim LeBitmap As New Bitmap(la_taille_FdP_Print.Width, la_taille_FdP_Print.Height, Imaging.PixelFormat.Format32bppArgb)

        With PF

            ' prepare pole figure coutours
            ' get the rules if pf only contour or fill/ contour , useful 
            Dim save_FillContour_rule As Boolean = .Plot_Fill_Contour Or (.Plot_Fill And .Plot_Contour)

            ' save colors array if fill or contour is on
            Dim save_coutours_color(.Nb_Niveaux - 1) As Color
            ' The contour colours are copied only when fill and contour are drawn together. The
            ' copy is written back into Couleurs after plot_Graphics.
            If save_FillContour_rule Then
                For i = 0 To .Nb_Niveaux - 1
                    save_coutours_color(i) = .Couleurs(i)
                Next
            End If


            ' From here the figure draws into the bitmap. Le_graphics still points to it after the
            ' function returns.
            .Le_graphics = Graphics.FromImage(LeBitmap)

            ' paint the back only when for output bitmap
            If Fond_blanc Then
                .Le_graphics.FillRectangle(Brushes.White, New Rectangle(0, 0, LeBitmap.Width, LeBitmap.Height))
            End If

            .Le_graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            .Le_graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
            .Le_graphics.CompositingQuality = Drawing2D.CompositingQuality.HighQuality

            .Repere_Pen.Color = System.Drawing.Color.Black
            .Ecriture_Brush = Brushes.Black
            .Wulf_Brush = Brushes.Black

            ' The fill offset is raised by 10 for this render only and lowered by 10 again after
            ' plot_Graphics.
            .Color_Fill = .Color_Fill + 10


            ' modify the colors in order to have high contrast
            ' do this for the bitmap only
            If colorbar_PoleFig.name = "TORVATRO" Then colorbar_PoleFig.name = "TORVATRO_PRINT"
            If colorbar_PoleFig.name = "TORVATRO_EXT" Then colorbar_PoleFig.name = "TORVATRO_EXT_PRINT"

            ' Font size and line width are multiplied by 5, so font 8 becomes 40 and a line width
            ' of 1 becomes 5. The Wulf size works out to 4 times its control, so 2 becomes 8.
            .Ecriture_FontSize = CInt(NUD_Font_Size.Value * facteur_trait)
            .Epaisseur_traits = NUD_LineThick.Value * facteur_trait

            ' The direct-projection marker size is fixed at 25, whatever the controls say.
            .Taille_Projection_Directe = 5 * facteur_trait

            .Composantes_Taille = NUD_compsize.Value * facteur_trait

            .Contour_Pen.Width = .Epaisseur_traits
            .Repere_Pen.Width = .Epaisseur_traits

            .Wulf_Trait = NUD_taille_wulf.Value * 4 * facteur_trait / 5

            .plot_Graphics()

            .Color_Fill = .Color_Fill - 10
            ' restore the original drawing colorbar
            If colorbar_PoleFig.name = "TORVATRO_PRINT" Then colorbar_PoleFig.name = save_colorbar
            If colorbar_PoleFig.name = "TORVATRO_EXT_PRINT" Then colorbar_PoleFig.name = save_colorbar

            ' restore the contour array if necessary
            If save_FillContour_rule Then
                For i = 0 To .Nb_Niveaux - 1
                    .Couleurs(i) = save_coutours_color(i)
                Next
            End If
        End With
        Me.Cursor = Cursors.Default
        fin_PGB()

        Plot_PF_Papier = LeBitmap

    End Function


#End Region

#Region "manage pole figure selection"

    ''' <summary>
    ''' Loads the selected figure's correction settings into the controls, draws its background with
    ''' trace_BdF, and shows its intensity range with three decimals.
    ''' </summary>
    Private Sub CmB_Pole_figure_selection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmB_Pole_figure_selection.SelectedIndexChanged
        Dim lindex = CmB_Pole_figure_selection.SelectedIndex
        Set_Corr_Param_PF(lindex)
        trace_BdF(lindex)
        Lbl_Max_Min_FDP.Text = " Max = " & lo_XIPF.Les_figure_pole(lindex).Intens_Max.ToString("0.###") & ", Min = " & lo_XIPF.Les_figure_pole(lindex).Intens_Min.ToString("0.###")


    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both the radio button being cleared and the one being set, so
    ''' Read_Corr_Param_PF can run twice for one switch. With apply-to-all checked, the settings go
    ''' to every figure in the combo box; otherwise only to the selected one.
    ''' </summary>
    Private Sub RB_One_Value_Circle_CheckedChanged(sender As Object, e As EventArgs) Handles RB_One_Value_Circle.CheckedChanged
        Dim i As Integer
        Dim lindex = CmB_Pole_figure_selection.SelectedIndex
        If CB_Xray_Cor_Apply_toAll.Checked Then
            For i = 0 To CmB_Pole_figure_selection.Items.Count - 1
                Read_Corr_Param_PF(i)
            Next
        Else
            Read_Corr_Param_PF(lindex)
        End If

        ' Typed background entry is available only in the RB_Enter_Value mode, and its handler
        ' turns it back on.
        NUD_BdF_Lu.Enabled = False

    End Sub

    Private Sub RB_One_Value_Figure_CheckedChanged(sender As Object, e As EventArgs) Handles RB_One_Value_Figure.CheckedChanged
        Dim lindex = CmB_Pole_figure_selection.SelectedIndex
        Dim i As Integer
        If CB_Xray_Cor_Apply_toAll.Checked Then
            For i = 0 To CmB_Pole_figure_selection.Items.Count - 1
                Read_Corr_Param_PF(i)
            Next
        Else
            Read_Corr_Param_PF(lindex)
        End If

        NUD_BdF_Lu.Enabled = False
    End Sub

    Private Sub RB_Mini_Figure_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Mini_Figure.CheckedChanged
        Dim i As Integer
        Dim lindex = CmB_Pole_figure_selection.SelectedIndex
        If CB_Xray_Cor_Apply_toAll.Checked Then
            For i = 0 To CmB_Pole_figure_selection.Items.Count - 1
                Read_Corr_Param_PF(i)
            Next
        Else
            Read_Corr_Param_PF(lindex)
        End If

        NUD_BdF_Lu.Enabled = False
    End Sub

    ''' <summary>
    ''' This handler sends the settings only to the selected figure, whatever
    ''' CB_Xray_Cor_Apply_toAll says.
    ''' </summary>
    Private Sub RB_Enter_Value_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Enter_Value.CheckedChanged
        If RB_Enter_Value.Checked Then
            NUD_BdF_Lu.Enabled = True
        Else
            NUD_BdF_Lu.Enabled = False
        End If
        Dim lindex = CmB_Pole_figure_selection.SelectedIndex

        Read_Corr_Param_PF(lindex)

    End Sub

    ''' <summary>
    ''' Runs on each value change and again when the control loses focus, so the value entered
    ''' reaches the figures either way.
    ''' </summary>
    Private Sub NUD_BdF_Lu_Validated(sender As Object, e As EventArgs) Handles NUD_BdF_Lu.ValueChanged, NUD_BdF_Lu.Validated
        Dim lindex = CmB_Pole_figure_selection.SelectedIndex
        Dim i As Integer
        If CB_Xray_Cor_Apply_toAll.Checked Then
            For i = 0 To CmB_Pole_figure_selection.Items.Count - 1
                Read_Corr_Param_PF(i)
            Next
        Else
            Read_Corr_Param_PF(lindex)
        End If
    End Sub


    Private Sub RB_Defocussing_none_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Defocussing_none.CheckedChanged
        NUD_Cor_Fentes.Enabled = False
        NUD_Cor_Collimateur.Enabled = False
        Dim lindex = CmB_Pole_figure_selection.SelectedIndex
        Dim i As Integer
        If CB_Xray_Cor_Apply_toAll.Checked Then
            For i = 0 To CmB_Pole_figure_selection.Items.Count - 1
                Read_Corr_Param_PF(i)
            Next
        Else
            Read_Corr_Param_PF(lindex)
        End If

    End Sub

    ''' <summary>
    ''' The slit and collimator inputs are enabled only for the analytical defocussing mode. The
    ''' none and imported handlers disable them.
    ''' </summary>
    Private Sub RB_Defocussing_Analytical_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Defocussing_Analytical.CheckedChanged
        If RB_Defocussing_Analytical.Checked Then
            NUD_Cor_Fentes.Enabled = True
            NUD_Cor_Collimateur.Enabled = True
        Else
            NUD_Cor_Fentes.Enabled = False
            NUD_Cor_Collimateur.Enabled = False
        End If
        Dim lindex = CmB_Pole_figure_selection.SelectedIndex
        Dim i As Integer
        If CB_Xray_Cor_Apply_toAll.Checked Then
            For i = 0 To CmB_Pole_figure_selection.Items.Count - 1
                Read_Corr_Param_PF(i)
            Next
        Else
            Read_Corr_Param_PF(lindex)
        End If
    End Sub

    Private Sub RB_Defocussing_Imported_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Defocussing_Imported.CheckedChanged
        NUD_Cor_Fentes.Enabled = False
        NUD_Cor_Collimateur.Enabled = False
        Dim lindex = CmB_Pole_figure_selection.SelectedIndex
        Dim i As Integer
        If CB_Xray_Cor_Apply_toAll.Checked Then
            For i = 0 To CmB_Pole_figure_selection.Items.Count - 1
                Read_Corr_Param_PF(i)
            Next
        Else
            Read_Corr_Param_PF(lindex)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the background value: every edit of the slit width goes straight to the
    ''' figures.
    ''' </summary>
    Private Sub NUD_Cor_Fentes_Validated(sender As Object, e As EventArgs) Handles NUD_Cor_Fentes.ValueChanged, NUD_Cor_Fentes.Validated
        Dim lindex = CmB_Pole_figure_selection.SelectedIndex
        Dim i As Integer
        If CB_Xray_Cor_Apply_toAll.Checked Then
            For i = 0 To CmB_Pole_figure_selection.Items.Count - 1
                Read_Corr_Param_PF(i)
            Next
        Else
            Read_Corr_Param_PF(lindex)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the collimator value.
    ''' </summary>
    Private Sub NUD_Cor_Collimateur_Validated(sender As Object, e As EventArgs) Handles NUD_Cor_Collimateur.ValueChanged, NUD_Cor_Collimateur.Validated
        Dim lindex = CmB_Pole_figure_selection.SelectedIndex
        Dim i As Integer
        If CB_Xray_Cor_Apply_toAll.Checked Then
            For i = 0 To CmB_Pole_figure_selection.Items.Count - 1
                Read_Corr_Param_PF(i)
            Next
        Else
            Read_Corr_Param_PF(lindex)
        End If
    End Sub

#End Region
#Region "managing toolstrip buttons"


    Private Sub ToolStripBtn_Redraw_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_Redraw.Click
        Call redraw_xipf_exp()
    End Sub

    ''' <summary>
    ''' One handler for five save buttons and menu items. Without a computed ODF it only shows a
    ''' message. Otherwise the sample's phase is copied into the ODF before saving, so the saved
    ''' dataset carries that phase.
    ''' </summary>
    Private Sub ToolStripButton_save_Click(sender As Object, e As EventArgs) Handles ToolStripButton_save.Click, ToolStripMenuItem_Save_ODF.Click, Btn_Save_CLMN_1.Click, Btn_Save_CLMN_2.Click, Btn_Save_CLMN_3.Click
        Dim m_thismsgbox As MessageBox
        Dim message As String
        Dim reponse As DialogResult


        If lo_XIPF.l_ODF Is Nothing Then
            message = "Calculate the ODF prior to save it."
            ' This MessageBox is built with arguments and shown as a dialog. Its Yes and No
            ' branches do nothing.
            m_thismsgbox = New MessageBox(message, False, False, "info")
            reponse = m_thismsgbox.ShowDialog
            If reponse = DialogResult.Yes Then
            ElseIf reponse = DialogResult.No Then
            End If
        Else
            lo_XIPF.l_ODF.la_phase = lo_XIPF.Lo_Sample.la_Phase
            Save_un_dataset_h5(lo_XIPF.l_ODF, True)
            ' After a save, the toolbar save button's background is set to this fixed colour.
            Me.ToolStripButton_save.BackColor = Color.FromArgb(255, 38, 46, 54)
        End If
    End Sub


#End Region

End Class
