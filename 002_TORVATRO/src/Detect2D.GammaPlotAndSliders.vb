' Extracts an intensity profile from the current 2D pattern along a line or circle the user picks
' with two clicks, then shows it in the instantgraph chart and grid with its min, max, mean and
' standard deviation. The click state (nbclick, ix1, iy1, ix2, iy2) is kept in fields between
' calls, so the profile method must be called once for the start point and once for the end point.
' Other routines copy the wavelength, detector and goniometer settings of every pattern into the
' X2_D_Param form, compute a sample standard deviation for the profile, and drag the lower
' intensity slider handle, turning its position into a value.
Imports Accord.Statistics.Models.Regression.Fitting
Imports Lumenera.Core.API
Imports NationalInstruments.DAQmx
Imports Accord.Statistics.Testing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Imports Accord.Imaging.Filters
Imports System.IO
Imports Accord.Imaging
Imports Accord.Math
Imports System.Speech
Imports System.Management

Partial Public Class Detect2D
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Called once per click on figure num_fig with picture-box coordinates (xx, yy). The first
    ''' click stores the start point and clears the chart. The second click fixes the end point
    ''' according to the draw mode, samples the image along the path, marks the samples on the
    ''' figure, and fills the chart, the grid and the statistics labels. It then resets the click
    ''' state.
    ''' </summary>
    Private Sub Transfert_to_instantgraph_Gamma_Plot(xx As Single, yy As Single, num_fig As Integer)
        Dim str_Type_Mode As String = instantgraph.CB_drawmode.SelectedItem
        ' REINITIALISATION DE L'ENTREE. 
        ' Reinitialisation flottante. 
        Dim w, x, y, Int_min, Int_max, a1, b1 As Single
        ' Initialisation de la valeur flottante de référence du min et du max.
        Int_max = -1000.0
        ' Start values chosen so the first sample replaces both, provided intensities lie between
        ' -1000 and 100000.
        Int_min = 100000.0
        Dim total As Single = 0
        Dim Le_point_pointe As PointF
        Dim c02theta, c0gamma As Single
        Dim nb_points_gg As Integer
        Dim ref_2theta, ref_gamma As Single
        Dim vgamma As Single
        Dim rente As Integer
        Dim coul_min, coul_max As Single


        '*************************************CALCUL D'UN PROFIL D'INTENSITE

        Dim ecriture_fontNormal As New Font(Lo_X_2D.Ecriture_FontName, 2, FontStyle.Regular)
        Dim ecriture_font2 As New Font(Lo_X_2D.Ecriture_FontName, Lo_X_2D.Ecriture_FontSize, FontStyle.Regular)

        Le_point_pointe.X = xx
        Le_point_pointe.Y = yy
        ' Ratios that turn picture-box coordinates into image pixel indices; e.g. 1000 columns
        ' shown in a 500-pixel-wide box gives divideByW = 2.
        divideByW = Lo_X_2D.Le_Cliche_Courant.nb_2th / PictureBox1.Width
        divideByH = Lo_X_2D.Le_Cliche_Courant.nb_gam / PictureBox1.Height
        divideBy = System.Math.Max(divideByW, divideByH)
        ' TRACED'UN PROFILE SELECTIONE
        With (instantgraph)
            ' nbclick cycles 0→1→2, and wraps to 0 past 2; case 2 also resets it to 0 itself, so
            ' the next click starts a new profile.
            nbclick += 1
            If nbclick > 2 Then
                nbclick = 0
            End If
            Select Case nbclick
                Case 1
                    ' Point de départ
                    ix1 = xx
                    iy1 = yy

                    ' Every mode takes the start point as clicked; only the end point depends on
                    ' the mode.
                    If str_Type_Mode = "Free Line" Then
                        ix1 = xx
                        iy1 = yy
                    ElseIf str_Type_Mode = "Horizontal Line" Then
                        ix1 = xx
                        iy1 = yy
                    ElseIf str_Type_Mode = "Vertical Line" Then
                        ix1 = xx
                        iy1 = yy
                    ElseIf str_Type_Mode = "Constant 2Theta" Then
                        ix1 = xx
                        iy1 = yy
                    ElseIf str_Type_Mode = "Constant Gamma" Then
                        ix1 = xx
                        iy1 = yy
                    ElseIf str_Type_Mode = "Free Circle" Then
                        ix1 = xx
                        iy1 = yy
                    End If

                    ' A fresh series 0 is created here; the second click adds its samples to it.
                    .Chart1.Series.Clear()
                    .Chart1.Legends.Clear()

                    .Chart1.Series.Add(0)
                    ecriture_fontNormal.Dispose()
                    ecriture_font2.Dispose()

                Case 2

                    ' Point d'arrivée
                    If str_Type_Mode = "Free Line" Then
                        ix2 = xx
                        iy2 = yy
                    ElseIf str_Type_Mode = "Horizontal Line" Then
                        ix2 = xx
                        iy2 = iy1
                    ElseIf str_Type_Mode = "Vertical Line" Then
                        ix2 = ix1
                        iy2 = yy
                    ElseIf str_Type_Mode = "Constant 2Theta" Then
                        ix2 = ix1
                        iy2 = yy
                    ElseIf str_Type_Mode = "Constant Gamma" Then
                        ix2 = xx
                        iy2 = iy1
                    ElseIf str_Type_Mode = "Free Circle" Then
                        ix2 = xx
                        iy2 = yy
                    End If

                    Dim gr_gg As System.Drawing.Graphics
                    ' Draws straight onto the figure control; the Refresh below repaints it first,
                    ' so earlier markers are erased and the new ones last until the next repaint.
                    gr_gg = FlowLayoutPanel1.Controls(num_fig).CreateGraphics
                    Dim u_gg As Single
                    Dim v_gg As Single
                    Dim w_gg As Single
                    FlowLayoutPanel1.Controls(num_fig).Refresh()

                    'detemination du nombre de point (pas de maillage)
                    w_gg = 1
                    u_gg = 1
                    v_gg = 1
                    Dim rr As Integer
                    Dim intens_draw As Single

                    w_gg = 1.0

                    u_gg = 1.0
                    v_gg = 1.0
                    Dim nb_pts_x, nb_pts_y As Integer
                    ' Step counts along each axis, rounded to Integer. E.g. start (10,50), end
                    ' (40,30) gives nb_pts_x = 30 and nb_pts_y = 20.
                    nb_pts_x = Math.Abs(ix2 - ix1) / w_gg / u_gg
                    nb_pts_y = Math.Abs(iy2 - iy1) / w_gg / v_gg

                    ' On a line the sample count is the longer span (30 in the example); on a
                    ' circle it is fixed at 360, one sample per degree; with neither radio button
                    ' checked it stays 0 and the loop does nothing.
                    If instantgraph.RB_Online.Checked = True Then
                        nb_points_gg = System.Math.Max(nb_pts_x, nb_pts_y)
                    End If

                    If instantgraph.RB_OnCircle.Checked = True Then
                        nb_points_gg = 360
                    End If

                    ' Picks the direction case from the end point's position relative to the
                    ' start. Later tests overwrite earlier ones, so a horizontal line (iy2 = iy1)
                    ' going right ends as 2. Identical points give 5, which has no branch below,
                    ' so x and y keep their previous values. Circle mode overrides all of these
                    ' with 6.
                    rente = 0
                    If (ix2 >= ix1 And iy2 <= iy1) Then
                        rente = 1
                    End If
                    If (ix2 >= ix1 And iy2 >= iy1) Then
                        rente = 2
                    End If
                    If (ix2 <= ix1 And iy2 >= iy1) Then
                        rente = 3
                    End If
                    If (ix2 <= ix1 And iy2 <= iy1) Then
                        rente = 4
                    End If
                    If (ix2 = ix1 And iy2 = iy1) Then
                        rente = 5
                    End If
                    If instantgraph.RB_OnCircle.Checked = True Then
                        rente = 6
                    End If

                    Dim size_fpe As SizeF
                    ' Sized for the largest possible count; tabx receives one value per sample and
                    ' feeds the statistics.
                    Dim tabx(nb_points_gg - 1), taby(nb_points_gg - 1) As Single
                    Dim valeur_value As Single

                    size_fpe = New SizeF
                    ' The size of "o" in the small font is used to centre every marker, the
                    ' numbered ones included, on its sample point.
                    size_fpe = gr_gg.MeasureString("o", ecriture_fontNormal)
                    Dim compteur_type_if_good As Integer = 0
                    ' The grid is sized for every sample first and trimmed to the number actually
                    ' written once the loop ends.
                    .DataGridView1.RowCount = nb_points_gg
                    .DataGridView1.ColumnCount = 3

                    For l = 0 To nb_points_gg - 1
                        taby(l) = l

                        ' The longer axis advances one unit per step and the shorter one by the
                        ' ratio of the spans. In the example (case 1, start (10,50)): x = 10 + l,
                        ' y = 50 - 20/30·l, so l = 29 gives (39, ≈30.7).
                        Select Case rente
                            Case 1
                                'Point de départ bas gauche

                                If nb_pts_x >= nb_pts_y Then 'c plus large que haut : on fait evoluer x par unité de pas
                                    x = ix1 / w_gg + u_gg * l
                                    y = iy1 / w_gg - v_gg * nb_pts_y / nb_pts_x * l
                                Else 'c plus haut que large : on fait evoluer y par unité de pas
                                    x = ix1 / w_gg + u_gg * nb_pts_x / nb_pts_y * l
                                    y = iy1 / w_gg - v_gg * l
                                End If

                            Case 2

                                If nb_pts_x >= nb_pts_y Then 'c plus large que haut : on fait evoluer x par unité de pas
                                    x = ix1 / w_gg + u_gg * l
                                    y = iy1 / w_gg + v_gg * nb_pts_y / nb_pts_x * l
                                Else 'c plus haut que large : on fait evoluer y par unité de pas
                                    x = ix1 / w_gg + u_gg * nb_pts_x / nb_pts_y * l
                                    y = iy1 / w_gg + v_gg * l
                                End If
                            Case 3
                                If nb_pts_x >= nb_pts_y Then ' c'est plus large que haut
                                    x = ix1 / w_gg - u_gg * l
                                    y = iy1 / w_gg + v_gg * nb_pts_y / nb_pts_x * l
                                Else
                                    x = ix1 / w_gg - u_gg * nb_pts_x / nb_pts_y * l
                                    y = iy1 / w_gg + v_gg * l
                                End If

                            Case 4 '  'Point de départ haut droit
                                If nb_pts_x >= nb_pts_y Then 'c plus large que haut : on fait evoluer x par unité de pas
                                    x = ix1 / w_gg - u_gg * l
                                    y = iy1 / w_gg - v_gg * nb_pts_y / nb_pts_x * l
                                Else 'c plus haut que large : on fait evoluer y par unité de pas
                                    x = ix1 / w_gg - u_gg * nb_pts_x / nb_pts_y * l
                                    y = iy1 / w_gg - v_gg * l
                                End If
                            Case 6
                                If str_Type_Mode = "Free Circle" Then
                                    Dim rhox As Single = ix1
                                    Dim rhoy As Single = iy1
                                    ' Circle centred on the first click, with a radius equal to
                                    ' the distance to the second click; the 360 samples are spaced
                                    ' 2π/360 apart in angle. Other modes with the circle button
                                    ' checked leave x and y unchanged.
                                    Dim r_circle As Single = System.Math.Sqrt((ix2 - ix1) ^ 2 + (iy2 - iy1) ^ 2) / w_gg
                                    x = r_circle * System.Math.Cos(2 * System.Math.PI / nb_points_gg * l) + rhox / w_gg
                                    y = r_circle * System.Math.Sin(2 * System.Math.PI / nb_points_gg * l) + rhoy / w_gg
                                End If
                        End Select


                        'drawing each points 
                        If l = 0 Then 'debut
                            'drawing each points of the profile with ref 1 2 3 .... n

                            gr_gg.DrawString("1", ecriture_font2, Brushes.OrangeRed, New Point(x * w_gg - size_fpe.Width / 2, y * w_gg - size_fpe.Height / 2))
                        ElseIf l = CInt((nb_points_gg - 1) / 3) Then
                            gr_gg.DrawString("2", ecriture_font2, Brushes.OrangeRed, New Point(x * w_gg - size_fpe.Width / 2, y * w_gg - size_fpe.Height / 2))
                        ElseIf l = CInt((nb_points_gg - 1) * 2 / 3) Then
                            gr_gg.DrawString("3", ecriture_font2, Brushes.OrangeRed, New Point(x * w_gg - size_fpe.Width / 2, y * w_gg - size_fpe.Height / 2))
                        Else

                            gr_gg.DrawString("o", ecriture_fontNormal, Brushes.GhostWhite, New Point(x * w_gg - size_fpe.Width / 2, y * w_gg - size_fpe.Height / 2))

                        End If
                        .Chart1.Legends.Clear()

                        .Chart1.Series(0)("PixelPointWidth") = "20"

                        ' Converts the sample point to image pixel coordinates.
                        x2 = x * divideByW
                        y2 = y * divideByH

                        ' Only points strictly inside the image are read; row 0 and column 0 also
                        ' count as outside. The flat index is row-major: rr = x2 + y2·nb_2th.
                        If ((x2 > 0) AndAlso (x2 < (Lo_X_2D.Le_Cliche_Courant.nb_2th)) AndAlso (y2 > 0) AndAlso (y2 < (Lo_X_2D.Le_Cliche_Courant.nb_gam))) Then
                            rr = x2 + (y2) * (Lo_X_2D.Le_Cliche_Courant.nb_2th)
                            c02theta = (Lo_X_2D.Le_Cliche_Courant.thet_gam(rr))
                            ' Grid coordinates come linearly from the pixel position: c0gamma from
                            ' the row via Gamma_Inf and Gamma_Step, vgamma from the column via
                            ' Dtheta_Inf and Dtheta_Step. The value read from thet_gam is what
                            ' gets plotted as intensity.
                            c0gamma = (Lo_X_2D.Les_Parametres.Gamma_Inf + y2 * Lo_X_2D.Les_Parametres.Gamma_Step)
                            vgamma = (Lo_X_2D.Les_Parametres.Dtheta_Inf + x2 * Lo_X_2D.Les_Parametres.Dtheta_Step)
                        Else
                            ' -1 marks a sample outside the image; the test below against -0.9
                            ' separates it from real values.
                            c02theta = -1.0
                        End If

                        If ((c02theta > -0.9)) Then
                            ' In-image samples fill a grid row and add a GhostWhite chart point.
                            ' Outside samples add a black zero point and a zero in tabx but no
                            ' grid row. Both branches advance the counter, so chart points stay
                            ' aligned with sample positions.
                            compteur_type_if_good += 1
                            ' on est dans le detecteur
                            intens_draw = c02theta
                            valeur_value = intens_draw
                            ' valeur d'intensité du pixel
                            Dim plageIntensiteBrush = Drawing.Color.GhostWhite

                            valeur_value = c02theta

                            w = valeur_value
                            tabx(compteur_type_if_good - 1) = valeur_value

                            a1 = (System.Math.Round(ref_2theta, 0))
                            b1 = (System.Math.Round(ref_gamma, 0))
                            Dim c1 As Single
                            c1 = System.Math.Round(valeur_value, 2)

                            Dim vx, vy, vz, normv As Single
                            vx = System.Math.Cos((a1) * rad)
                            vy = System.Math.Sin((a1) * rad)
                            vz = System.Math.Cos((b1) * rad)
                            normv = System.Math.Sqrt(vx * vx + vy * vy + vz * vz)

                            ' Columns hold vgamma, c0gamma and the intensity, and are headed
                            ' "2Theta", "Gamma" and "Int." after the loop.
                            .DataGridView1.Rows(compteur_type_if_good - 1).Cells(0).Value = System.Math.Round(vgamma, 1)
                            .DataGridView1.Rows(compteur_type_if_good - 1).Cells(1).Value = System.Math.Round(c0gamma, 1)
                            .DataGridView1.Rows(compteur_type_if_good - 1).Cells(2).Value = System.Math.Round(w, 2)

                            .Chart1.Series(0).Points.AddY(w)
                            .Chart1.Series(0).Points().ElementAt(.Chart1.Series(0).Points.Count - 1).Color = plageIntensiteBrush

                        Else
                            w = 0.0
                            compteur_type_if_good += 1
                            tabx(compteur_type_if_good - 1) = 0
                            .Chart1.Series(0).Points.AddY(w)
                            .Chart1.Series(0).Points().ElementAt(.Chart1.Series(0).Points.Count - 1).Color = Color.Black

                        End If

                        If compteur_type_if_good = 0 Then
                            Exit Sub
                        End If

                        ' Min, max and total use c02theta directly, so an outside sample
                        ' contributes its -1 here.
                        If Int_max < c02theta Then
                            Int_max = c02theta
                        End If
                        If Int_min > c02theta Then
                            Int_min = c02theta
                        End If

                        total += c02theta

                    Next l
                    gr_gg.Dispose()
                    ecriture_fontNormal.Dispose()
                    ecriture_font2.Dispose()
                    .DataGridView1.Columns(0).HeaderText = "2Theta"
                    .DataGridView1.Columns(1).HeaderText = "Gamma"
                    .DataGridView1.Columns(2).HeaderText = "Int."

                    If compteur_type_if_good = 0 Then
                        Exit Sub
                    End If

                    'displaying numerical_values of the profile within the maingrid
                    .DataGridView1.RowCount = compteur_type_if_good
                    'displaying points within the chart


                    Dim mygs As statis

                    ' Passes the index of the last sample, not the count, as calcecartype expects.
                    mygs = calcecartype(tabx, compteur_type_if_good - 1)
                    .Chart1.ChartAreas(0).AxisX.Title = "Points"
                    .Chart1.ChartAreas(0).AxisY.Title = "Intensity"
                    .Chart1.ChartAreas(0).AxisX.Maximum = compteur_type_if_good
                    .Chart1.ChartAreas(0).AxisX.Minimum = 0
                    ' The Y axis gets 10% headroom above the maximum, or a fixed top of 1.0 when
                    ' the maximum is 0.01 or less.
                    If Int_max > 0.01 Then
                        .Chart1.ChartAreas(0).AxisY.Maximum = Math.Round(Int_max * 1.1, 2)
                    Else
                        .Chart1.ChartAreas(0).AxisY.Maximum = 1.0
                    End If
                    .Chart1.ChartAreas(0).AxisY.Minimum = 0

                    Dim Int_moy As Single = total / nb_points_gg

                    ' The mean and deviation shown come from calcecartype over tabx, where outside
                    ' samples count as 0; the min and max come from the raw values.
                    .lbl_Max.Text = "Maximum Value = " + Math.Round(Int_max, 2).ToString
                    .lbl_min.Text = "Minimum Value = " + Math.Round(Int_min, 2).ToString
                    .lbl_total.Text = "Standard Deviation = " + Math.Round(mygs.Ecartype, 2).ToString
                    .lbl_average.Text = "Average Value = " + Math.Round(mygs.Moyenne, 2).ToString
                    .Lbl_hkl_section.Text = "File : " + Lo_X_2D.Le_Cliche_Courant.Nom_Fichier

                    ' About 15 divisions per axis; e.g. 30 samples give an X interval of
                    ' round(29/15) = 2.
                    .Chart1.ChartAreas(0).AxisX.Interval = Math.Round((compteur_type_if_good - 1) / 15, 0)
                    .Chart1.ChartAreas(0).AxisY.Interval = Math.Round(Math.Max(Int_max, 0) / 15, 2)

                    .lbl_Max.Visible = True
                    .lbl_min.Visible = True
                    .lbl_total.Visible = True
                    .lbl_average.Visible = True
                    Dim col_grid As Color
                    col_grid = Color.FromArgb(255, Math.Min(jetcolorbar(coul_min, coul_max, Int_min).R + 30, 255), Math.Min(jetcolorbar(coul_min, coul_max, Int_min).G + 30, 255), Math.Min(jetcolorbar(coul_min, coul_max, Int_min).B + 30, 255))
                    col_grid = Color.GhostWhite


                    .lbl_min.ForeColor = col_grid
                    .lbl_Max.ForeColor = col_grid
                    .lbl_total.ForeColor = Color.GhostWhite
                    .lbl_average.ForeColor = Color.GreenYellow


                    ' Series 1, 2 and 3 are flat lines across the whole profile at mean − σ, mean
                    ' + σ and the mean.
                    .Chart1.Series.Add(1)
                    .Chart1.Series.Add(2)
                    .Chart1.Series.Add(3)

                    .Chart1.Series(1).Points.AddXY(0.0, mygs.Moyenne - mygs.Ecartype)
                    .Chart1.Series(1).Points.AddXY(compteur_type_if_good, mygs.Moyenne - mygs.Ecartype)
                    .Chart1.Series(2).Points.AddXY(0.0, mygs.Moyenne + mygs.Ecartype)
                    .Chart1.Series(2).Points.AddXY(compteur_type_if_good, mygs.Moyenne + mygs.Ecartype)
                    .Chart1.Series(3).Points.AddXY(0.0, mygs.Moyenne)
                    .Chart1.Series(3).Points.AddXY(compteur_type_if_good, mygs.Moyenne)


                    .Chart1.Series(1).ChartType = SeriesChartType.Line
                    .Chart1.Series(2).ChartType = SeriesChartType.Line
                    .Chart1.Series(3).ChartType = SeriesChartType.Line
                    .Chart1.Series(1).Color = Color.GhostWhite
                    .Chart1.Series(2).Color = Color.GhostWhite
                    .Chart1.Series(3).Color = Color.GreenYellow
                    .Chart1.Series(1).BorderWidth = 2
                    .Chart1.Series(2).BorderWidth = 2
                    .Chart1.Series(3).BorderWidth = 4

                    ' Clears the click state so the next click starts a new profile.
                    nbclick = 0
                    ix1 = 0 : iy1 = 0

                    .Chart1.Series(0).ChartType = SeriesChartType.Point
                    .Chart1.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                    .Chart1.Series(0).MarkerBorderColor = Color.Black
                    .Chart1.Series(0).MarkerSize = 7



                    .DataGridView1.Columns(0).Width = 50
                    .DataGridView1.Columns(1).Width = 50
                    .DataGridView1.Columns(2).Width = 50


                    instantgraph.Focus()
                Case 0
                    ' The fonts are created on every call, so each branch disposes of them before
                    ' leaving.
                    ecriture_fontNormal.Dispose()
                    ecriture_font2.Dispose()
                    Exit Sub
            End Select
            ' Axis and label colours, applied after the first and the second click; the 0 branch
            ' exits before reaching them.
            .Chart1.Series(0).SmartLabelStyle.CalloutLineColor = Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisX.TitleForeColor = Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisY.TitleForeColor = Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisX.LineColor = Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisY.LineColor = Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.FromArgb(255, 239, 236, 202)
            .DataGridView1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .DataGridView1.Visible = True
            .Chart1.Visible = True
        End With
    End Sub

    ''' <summary>
    ''' Fills the X2_D_Param form from Lo_X_2D: wavelength, current goniometer angles and detector
    ''' geometry, then one grid row per pattern with its file name and four goniometer angles.
    ''' </summary>
    Private Sub Transfert_to_Parameter()

        'transfert variables lambda diametre, distance
        With (Lo_X_2D)
            ' Only the wavelength is clamped to the control's Minimum..Maximum;
            ' NumericUpDown.Value rejects values outside that range, so the other fields must
            ' already lie within their controls' ranges.
            X2_D_Param.NUD_Param_Lambda.Value = Math.Min(Math.Max(.Lambda, X2_D_Param.NUD_Param_Lambda.Minimum), X2_D_Param.NUD_Param_Lambda.Maximum)
            X2_D_Param.NUD_Gonio_2Theta.Value = .Le_Cliche_Courant.Gonio_Deux_Theta
            X2_D_Param.NUD_Gonio_Theta.Value = .Le_Cliche_Courant.Gonio_Theta
            X2_D_Param.NUD_Detecteur_NBpixX.Value = (.le_Detecteur.NbpixX_CCD)
            X2_D_Param.NUD_Detecteur_NbpixY.Value = (.le_Detecteur.NbpixY_CCD)
            X2_D_Param.NUD_Detecteur_Centre_X.Value = (.le_Detecteur.X_centre_CCD)
            X2_D_Param.NUD_Detecteur_Centre_Y.Value = (.le_Detecteur.Y_centre_CCD)
            X2_D_Param.NUD_Detecteur_Distance.Value = (.le_Detecteur.Sample_Distance_mm)
            X2_D_Param.NUD_Detecteur_PixSize_X.Value = (.le_Detecteur.pixel_size_X_mm)
            X2_D_Param.NUD_Detecteur_PixSize_Y.Value = (.le_Detecteur.pixel_size_Y_mm)
            X2_D_Param.CB_Gonio_Complement_Khi.Checked = .Complement_Khi
        End With

        With (X2_D_Param.DataGridView1)

            .ColumnCount = 6
            .Columns(0).HeaderText = "#"
            .Columns(1).HeaderText = "File"
            .Columns(2).HeaderText = "2Theta"
            .Columns(3).HeaderText = "Theta"
            .Columns(4).HeaderText = "Khi"
            .Columns(5).HeaderText = "Phi"
            .Columns(0).Width = 35
            .Columns(1).Width = 150
            .Columns(2).Width = 50
            .Columns(3).Width = 50
            .Columns(4).Width = 50
            .Columns(5).Width = 50

            ' Rows are sized from NB_Cliches but filled by enumerating Les_Cliches, so the
            ' collection must not hold more entries than NB_Cliches.
            .RowCount = Lo_X_2D.NB_Cliches
            X2_D_Param.lbl_Param_Nb_Cliches.Text = "Nb. Of Patterns: " + Lo_X_2D.NB_Cliches.ToString

            Dim v As Integer = -1
            For Each i In Lo_X_2D.Les_Cliches
                v += 1
                ' Column 0 shows a 1-based pattern number.
                .Rows(v).Cells(0).Value = v + 1
                .Rows(v).Cells(1).Value = i.Nom_Fichier
                .Rows(v).Cells(2).Value = i.Gonio_Deux_Theta
                .Rows(v).Cells(3).Value = i.Gonio_Theta
                .Rows(v).Cells(4).Value = i.Gonio_Khi
                .Rows(v).Cells(5).Value = i.Gonio_Phi
            Next

            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Visible = True
        End With


    End Sub

    ''' <summary>
    ''' Returns mean, variance and standard deviation of tab(0..arraysize); arraysize is the last
    ''' index, inclusive. The mean divides by arraysize + 1 values and the variance by arraysize,
    ''' i.e. n − 1. E.g. {2, 4, 6} with arraysize 2: mean 4, squared deviations 4 + 0 + 4 = 8,
    ''' variance 8/2 = 4, deviation 2. With a single value the variance is 0/0 and comes out NaN.
    ''' </summary>
    Private Function calcecartype(tab As Single(), arraysize As Integer) As statis

        Dim sum As Single = 0
        Dim moyenne, variance, ecartype As Single

        moyenne = 0
        variance = 0
        ecartype = 0

        For i = 0 To arraysize
            sum += tab(i)
        Next


        moyenne = sum / (arraysize + 1)

        For i = 0 To arraysize
            variance += ((tab(i) - moyenne) ^ 2)
        Next
        variance /= arraysize

        ecartype = System.Math.Sqrt(variance)

        ' The result is returned by assigning to the function name's statis fields.
        calcecartype.Moyenne = moyenne
        calcecartype.Variance = variance
        calcecartype.Ecartype = ecartype
    End Function


    ''' <summary>
    ''' Pressing the lower handle starts a drag; MouseMove acts only while Slider_min_move is set,
    ''' and MouseUp clears it.
    ''' </summary>
    Private Sub Btn_Slider_min_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Btn_Slider_min.MouseDown
        Slider_min_move = True
    End Sub

    ''' <summary>
    ''' Moves the lower handle by the mouse's Y offset within the handle. It is clamped between the
    ''' bottom of the upper handle and the bottom of the Btn_Slider track, then its position is
    ''' mapped to a value. The distance from the handle's bottom edge to the track's bottom, as a
    ''' fraction of the track height, scales Intens_min..Intens_max. E.g. track Top 100, Height 200,
    ''' handle bottom at 250: (300 − 250)/200 = 0.25, so with 0..1000 the value is 250.
    ''' </summary>
    Private Sub Btn_Slider_min_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Btn_Slider_min.MouseMove
        If Slider_min_move = True Then
            Btn_Slider_min.Top += e.Y
            Btn_Slider_min.Top = Math.Max(Btn_Slider_min.Top, Btn_Slider_max.Top + Btn_Slider_max.Height)
            Btn_Slider_min.Top = Math.Min(Btn_Slider_min.Top, Btn_Slider.Height + Btn_Slider.Top - Btn_Slider_min.Height)
            NUD_Interest_min.Value = Intens_min + ((Intens_max - Intens_min) * (Btn_Slider.Height + Btn_Slider.Top - (Btn_Slider_min.Top + Btn_Slider_min.Height)) / Btn_Slider.Height)
            Update_Slider()
        End If
    End Sub

    Private Sub Btn_Slider_min_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Btn_Slider_min.MouseUp
        Slider_min_move = False
    End Sub

    ''' <summary>
    ''' Raises Slider_max_move, the counterpart of Slider_min_move for the upper handle; its MouseUp
    ''' below clears it.
    ''' </summary>
    Private Sub Btn_Slider_max_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Btn_Slider_max.MouseDown
        Slider_max_move = True
    End Sub

    Private Sub Btn_Slider_max_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Btn_Slider_max.MouseUp
        Slider_max_move = False
    End Sub

End Class
