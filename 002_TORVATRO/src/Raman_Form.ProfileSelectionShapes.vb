' Draws transient overlays on the map picture box PcB_Btmp: markers on the pixels holding the
' map's extreme values, and the line, circle or rectangle selection chosen by radio buttons and
' sized by numeric up-down controls. Each shape routine first refreshes PcB_Btmp and Panel43 to
' erase the previous overlay, then paints through a temporary Graphics from CreateGraphics, so
' anything drawn lasts only until the control next repaints. Map-to-screen scaling comes from the
' shared lo_RAMA pixel counts and step sizes. The multiplot checkbox gates every shape control and
' redraws the active shape, and the profile button normalises, optionally fits, then redraws
' Chart1.
Partial Public Class Raman_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scans the whole map once for its minimum and maximum, then scans again and marks up to two
    ''' pixels holding each value. Starting from Single.MinValue and Single.MaxValue means the first
    ''' visited cell sets both extremes.
    ''' </summary>
    Private Sub ToolStrip_btnshowmax_Click(sender As System.Object, e As System.EventArgs) Handles ToolStrip_btnshowmax.Click
        Dim nbpixx = currentmap_raman.lesdonneesdelamap.GetLength(0)
        Dim nbpixy = currentmap_raman.lesdonneesdelamap.GetLength(1)
        Dim maxmap As Single = Single.MinValue
        Dim minymap As Single = Single.MaxValue
        For i = 0 To nbpixx - 1
            For j = 0 To nbpixy - 1
                If maxmap < currentmap_raman.lesdonneesdelamap(i, j) Then
                    maxmap = currentmap_raman.lesdonneesdelamap(i, j)
                End If
                If minymap > currentmap_raman.lesdonneesdelamap(i, j) Then
                    minymap = currentmap_raman.lesdonneesdelamap(i, j)
                End If
            Next
        Next
        ' A map whose cells all hold one value has equal min and max, so nothing is marked; the
        ' handler returns after the dialog whatever button was pressed.
        If maxmap = minymap Then
            Dim boxinfo As New MessageBox("No Maximum/Minimum For this Map", False, False, "info")
            Dim res = boxinfo.ShowDialog()
            If res <> DialogResult.Yes AndAlso res <> DialogResult.No Then
                Exit Sub
            End If
        Else
            Dim couleurmax = New SolidBrush(Color.FromArgb(96, 255, 255, 255))
            Dim color_text_max = New SolidBrush(Color.FromArgb(255, 255, 69, 0))
            Dim RedPen = New Pen(Color.FromArgb(255, 255, 69, 0), 2)
            Dim RedPen2 = New Pen(Color.FromArgb(255, 255, 69, 0), 2)
            Dim couleur_ming = New SolidBrush(Color.FromArgb(96, 255, 255, 255))
            Dim color_text_ming = New SolidBrush(Color.FromArgb(255, 255, 0, 0))
            Dim GreenPen = New Pen(Color.FromArgb(255, 173, 255, 47), 2)
            Dim GreenPen2 = New Pen(Color.FromArgb(255, 173, 255, 47), 2)
            Dim graph As Graphics
            ' CreateGraphics paints on the control's surface, not into its bitmap, so the markers
            ' disappear on the next repaint of PcB_Btmp.
            graph = PcB_Btmp.CreateGraphics
            Try

            Dim diam As Single = 24
            Dim rappoort As Single
            ' Screen pixels per map column, taken from the control width and used for both axes.
            ' Example: width 400 and 100 columns give 4, so cell (10,20) is centred at (40,80) and
            ' its 24-pixel marker spans 28..52 horizontally.
            rappoort = PcB_Btmp.Width / nbpixx

            ' These counters cap each marker kind at two, so a map with many tied extremes only
            ' gets the first two found in column-major scan order.
            Dim itmax = 0
            Dim itming = 0

            For i = 0 To nbpixx - 1
                For j = 0 To nbpixy - 1
                    If itmax < 2 AndAlso currentmap_raman.lesdonneesdelamap(i, j) = maxmap Then
                        itmax += 1
                        ' The maximum marker is a translucent white disc with an orange-red ring
                        ' and a plus sign made of two crossing strokes, each half the diameter
                        ' long.
                        graph.FillEllipse(couleurmax, i * rappoort - diam / 2, j * rappoort - diam / 2, diam, diam)
                        graph.DrawEllipse(RedPen2, i * rappoort - diam / 2, j * rappoort - diam / 2, diam, diam)
                        graph.DrawLine(RedPen, i * rappoort - diam / 4, j * rappoort, i * rappoort + diam / 4, j * rappoort)
                        graph.DrawLine(RedPen, i * rappoort, j * rappoort - diam / 4, i * rappoort, j * rappoort + diam / 4)
                    End If
                    If itming < 2 AndAlso currentmap_raman.lesdonneesdelamap(i, j) = minymap Then
                        itming += 1
                        ' The minimum marker uses the same disc with a green ring but only the
                        ' horizontal stroke, giving a minus sign.
                        graph.FillEllipse(couleur_ming, i * rappoort - diam / 2, j * rappoort - diam / 2, diam, diam)
                        graph.DrawEllipse(GreenPen2, i * rappoort - diam / 2, j * rappoort - diam / 2, diam, diam)
                        graph.DrawLine(GreenPen, i * rappoort - diam / 4, j * rappoort, i * rappoort + diam / 4, j * rappoort)
                    End If
                    ' Leaves as soon as two of each were drawn; Exit Sub inside Try still runs the
                    ' Finally block, so the graphics object, brushes and pens are disposed on this
                    ' path too.
                    If itming = 2 And itmax = 2 Then
                        Exit Sub
                    End If
                Next
            Next
            Finally
                graph.Dispose()
                couleurmax.Dispose() : color_text_max.Dispose() : RedPen.Dispose() : RedPen2.Dispose()
                couleur_ming.Dispose() : color_text_ming.Dispose() : GreenPen.Dispose() : GreenPen2.Dispose()
            End Try
        End If
    End Sub
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)

        ' Shows the Raman_Multigraph form through its default instance.
        Raman_Multigraph.Show()
    End Sub
    Private Sub Btn_Prof_Plot_Option_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Prof_Plot_Option.Click
        ' Normalisation runs before any fit, so the fit works on the normalised profile.
        Normalisation_Profile()
        If ChkB_Show_Fit.Checked Then
            Dim k As Integer
            ' Stops at the first x value above the lower mask bound, so k - 1 is the last index at
            ' or below it. Example: x = {100,200,300} with bound 250 stops at k = 2, giving index
            ' 1. If no value exceeds the bound the loop ends with k = Length, giving the last
            ' index; if the first value already exceeds it, the index is -1.
            For k = 0 To lo_RAMA.x_profile.Length - 1
                If lo_RAMA.x_profile(k) > NuD_Masq_Draw_Inf.Value Then Exit For
            Next
            lo_RAMA.Fit_Indice_Inf = k - 1
            ' Same search for the upper mask bound, reusing k.
            For k = 0 To lo_RAMA.x_profile.Length - 1
                If lo_RAMA.x_profile(k) > NuD_Masq_Draw_Sup.Value Then Exit For
            Next
            lo_RAMA.Fit_Indice_Sup = k - 1

            ' The fit reads the two indices just set; only element 0 of each result array is shown
            ' in the label.
            lo_RAMA.Calcul_Profile_Fit()
            Lbl_Resultats_Fit.Text = " rp: " & lo_RAMA.Fit_Rp(0).ToString & vbCr & " Wave Num: " & lo_RAMA.Fit_Wave_Num(0).ToString & vbCr & " Intens: " & lo_RAMA.Fit_Intens(0).ToString & vbCr & " FWHM: " & lo_RAMA.Fit_FWHM(0).ToString & vbCr & " FF: " & lo_RAMA.Fit_Fact_Form(0).ToString

            Mets_Fit_dans_Nud()
        End If
        ' The chart is redrawn whether or not a fit was requested.
        Draw_Curves(Chart1)
    End Sub

#Region "Different Form option to Crop the map"
    ''' <summary>
    ''' Each shape radio button hides all four option panels and shows its own at the shared spot
    ''' (2,92). CheckedChanged fires when a button is unchecked as well as checked, and the draw
    ''' call here runs in both cases.
    ''' </summary>
    Private Sub RBtnLine_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RBtnLine.CheckedChanged
        Panel_Line.Visible = False
        Panel_Circle.Visible = False
        Panel_Area.Visible = False
        Panel_free_shape.Visible = False
        If RBtnLine.Checked Then
            Panel_Line.Location = New Point(2, 92)
            Panel_Line.Visible = True
        End If
        draw_LINE()
    End Sub
    Private Sub RBtnCircle_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RBtnCircle.CheckedChanged
        Panel_Line.Visible = False
        Panel_Circle.Visible = False
        Panel_Area.Visible = False
        Panel_free_shape.Visible = False
        If RBtnCircle.Checked Then
            Panel_Circle.Location = New Point(2, 92)
            Panel_Circle.Visible = True
        End If
        draw_CIRCLE()
    End Sub
    Private Sub RB_Area_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RB_Area.CheckedChanged
        Panel_Line.Visible = False
        Panel_Circle.Visible = False
        Panel_Area.Visible = False
        Panel_free_shape.Visible = False
        If RB_Area.Checked Then
            Panel_Area.Location = New Point(2, 92)
            Panel_Area.Visible = True
        End If
        draw_AREA()
    End Sub
    Private Sub RB_free_shape_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RB_free_shape.CheckedChanged
        Panel_Line.Visible = False
        Panel_Circle.Visible = False
        Panel_Area.Visible = False
        Panel_free_shape.Visible = False
        If RB_free_shape.Checked Then
            Panel_free_shape.Location = New Point(2, 92)
            Panel_free_shape.Visible = True
        End If
        ' Selecting the free shape discards any custom polygon: the point list shrinks to one
        ' element, the count returns to zero, and the moved-point index goes back to -1, the same
        ' value mouse-up sets. The refreshes wipe existing overlays and nothing new is drawn.
        ReDim listpointcustomarea(0)
        nbpointcustomarea = 0
        lenumpointbouge = -1
        PcB_Btmp.Refresh()
        Panel43.Refresh()
    End Sub
    ''' <summary>
    ''' Toggling multiplot enables or disables every shape control and the multigraph button
    ''' together, then redraws whichever of line, circle or area is checked; the free shape is not
    ''' redrawn here.
    ''' </summary>
    Private Sub CB_multiplot_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CB_multiplot.CheckedChanged
        If CB_multiplot.Checked Then
            CB_multiplot.Text = "Status: ACTIVATED"
            CB_multiplot.ForeColor = Color.GreenYellow
            Panel_Line.Enabled = True
            Panel_Circle.Enabled = True
            Panel_Area.Enabled = True
            Panel_free_shape.Enabled = True
            RBtnLine.Enabled = True
            RBtnCircle.Enabled = True
            RB_Area.Enabled = True
            RB_free_shape.Enabled = True
            btn_multigrph.Enabled = True
        Else
            CB_multiplot.Text = "Status: DEACTIVATED"
            CB_multiplot.ForeColor = Color.OrangeRed
            Panel_Line.Enabled = False
            Panel_Circle.Enabled = False
            Panel_Area.Enabled = False
            Panel_free_shape.Enabled = False
            RBtnLine.Enabled = False
            RBtnCircle.Enabled = False
            RB_Area.Enabled = False
            RB_free_shape.Enabled = False
            btn_multigrph.Enabled = False
        End If
        If RBtnLine.Checked Then draw_LINE()
        If RBtnCircle.Checked Then draw_CIRCLE()
        If RB_Area.Checked Then draw_AREA()
    End Sub

    Private Sub draw_CIRCLE()
        ' Any exception, such as PcB_Btmp having no image, falls into the empty Catch and ends the
        ' routine with nothing drawn.
        Try
            PcB_Btmp.Refresh()
            Panel43.Refresh()

            Dim Rapport_Begin_reso As Single
            Dim xfactor As Single
            Dim yfactor As Single
            ' Screen pixels per map pixel are taken from the image's longer side. Example: a
            ' 400x300 image over a 100-pixel-wide map gives 4.
            If PcB_Btmp.Image.Width > PcB_Btmp.Image.Height Then
                Rapport_Begin_reso = PcB_Btmp.Image.Width / lo_RAMA.NbpixX
            Else
                Rapport_Begin_reso = PcB_Btmp.Image.Height / lo_RAMA.NbpixY
            End If
            xfactor = 1
            yfactor = 1
            ' Non-square map steps stretch the coarser axis by the step ratio, and when Y is
            ' coarser the base scale is forced back to the width. Example: stepX 1, stepY 2 with
            ' base 4 gives xfactor 4 and yfactor 8.
            If lo_RAMA.stepY > lo_RAMA.stepX Then xfactor = 1 : yfactor = lo_RAMA.stepY / lo_RAMA.stepX : Rapport_Begin_reso = PcB_Btmp.Image.Width / lo_RAMA.NbpixX
            If lo_RAMA.stepY < lo_RAMA.stepX Then xfactor = lo_RAMA.stepX / lo_RAMA.stepY : yfactor = 1
            xfactor = Rapport_Begin_reso * xfactor
            yfactor = Rapport_Begin_reso * yfactor


            Dim couleur_inf = New SolidBrush(Color.FromArgb(96, 255, 0, 0))
            Dim couleur_sup = New SolidBrush(Color.FromArgb(96, 173, 255, 47))

            Dim graph As Graphics
            graph = PcB_Btmp.CreateGraphics
            Dim Rectanglelepolygon As New Rectangle

            ' The circle's width and height both come from xfactor so it stays round on screen,
            ' while its centre uses each axis's own factor. Example: radius 5, centre (10,20),
            ' factors 4 and 8 give a 40-pixel square at X 20, Y 140. Rectangle fields are
            ' integers, so the products are rounded.
            Rectanglelepolygon.Width = NUD_Circle_Radius.Value * 2 * xfactor
            Rectanglelepolygon.Height = Rectanglelepolygon.Width
            Rectanglelepolygon.X = NUD_Circle_XC.Value * xfactor - Rectanglelepolygon.Width / 2
            Rectanglelepolygon.Y = NUD_Circle_YC.Value * yfactor - Rectanglelepolygon.Height / 2


            Dim penpie = New Pen(Brushes.DodgerBlue, 3)
            Dim brushpie = New SolidBrush(Color.FromArgb(64, 38, 46, 54))
            ' A 450-degree sweep is more than a full turn, so the pie outline and fill cover the
            ' whole circle.
            graph.DrawPie(penpie, Rectanglelepolygon, 0, 450)
            graph.FillPie(brushpie, Rectanglelepolygon, 0, 450)
            graph.Flush()
            penpie.Dispose() : brushpie.Dispose() : couleur_inf.Dispose() : couleur_sup.Dispose() : graph.Dispose()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub draw_AREA()
        Try
            PcB_Btmp.Refresh()
            Panel43.Refresh()

            Dim Rapport_Begin_reso As Single
            ' Same map-to-screen scaling as draw_CIRCLE: base scale from the longer image side,
            ' then the coarser step axis stretched by the step ratio.
            If PcB_Btmp.Image.Width > PcB_Btmp.Image.Height Then
                Rapport_Begin_reso = PcB_Btmp.Image.Width / lo_RAMA.NbpixX
            Else
                Rapport_Begin_reso = PcB_Btmp.Image.Height / lo_RAMA.NbpixY
            End If
            Dim xfactor As Single = 1
            Dim yfactor As Single = 1
            If lo_RAMA.stepY > lo_RAMA.stepX Then xfactor = 1 : yfactor = lo_RAMA.stepY / lo_RAMA.stepX : Rapport_Begin_reso = PcB_Btmp.Image.Width / lo_RAMA.NbpixX
            If lo_RAMA.stepY < lo_RAMA.stepX Then xfactor = lo_RAMA.stepX / lo_RAMA.stepY : yfactor = 1
            xfactor = Rapport_Begin_reso * xfactor
            yfactor = Rapport_Begin_reso * yfactor


            Dim couleur_inf = New SolidBrush(Color.FromArgb(96, 255, 0, 0))
            Dim couleur_sup = New SolidBrush(Color.FromArgb(96, 173, 255, 47))

            Dim graph As Graphics
            graph = PcB_Btmp.CreateGraphics

            Dim pengauche = New Pen(Brushes.OrangeRed, 3)
            Dim pendroite = New Pen(Brushes.DodgerBlue, 3)
            Dim penhaut = New Pen(Brushes.YellowGreen, 3)
            Dim penbas = New Pen(Brushes.Yellow, 3)
            Dim brushaire = New SolidBrush(Color.FromArgb(64, 38, 46, 54))
            ' Each edge gets its own colour: left orange-red, right blue, top yellow-green, bottom
            ' yellow. The corners are the X1,Y1 and X2,Y2 up-downs scaled to screen.
            graph.DrawLine(pengauche, New Point(NUD_AREA_X1.Value * xfactor, NUD_AREA_Y1.Value * yfactor), New Point(NUD_AREA_X1.Value * xfactor, NUD_AREA_Y2.Value * yfactor))
            graph.DrawLine(pendroite, New Point(NUD_AREA_X2.Value * xfactor, NUD_AREA_Y1.Value * yfactor), New Point(NUD_AREA_X2.Value * xfactor, NUD_AREA_Y2.Value * yfactor))

            graph.DrawLine(penhaut, New Point(NUD_AREA_X1.Value * xfactor, NUD_AREA_Y1.Value * yfactor), New Point(NUD_AREA_X2.Value * xfactor, NUD_AREA_Y1.Value * yfactor))
            graph.DrawLine(penbas, New Point(NUD_AREA_X1.Value * xfactor, NUD_AREA_Y2.Value * yfactor), New Point(NUD_AREA_X2.Value * xfactor, NUD_AREA_Y2.Value * yfactor))

            ' The fill width and height are positive only while X1 < X2 and Y1 < Y2, which the
            ' ValueChanged handlers below maintain.
            graph.FillRectangle(brushaire, New Rectangle(NUD_AREA_X1.Value * xfactor, NUD_AREA_Y1.Value * yfactor, NUD_AREA_X2.Value * xfactor - NUD_AREA_X1.Value * xfactor, NUD_AREA_Y2.Value * yfactor - NUD_AREA_Y1.Value * yfactor))
            ' Reports the share of the map lying outside the rectangle, in map pixels. Example: a
            ' 100x100 map with X 10..60 and Y 20..70 keeps 50*50/10000 = 25%, so 75% is shown as
            ' trimmed.
            lbl_trimedarea.Text = "Trimed Area: " & Math.Round((1 - (NUD_AREA_X2.Value - NUD_AREA_X1.Value) * (NUD_AREA_Y2.Value - NUD_AREA_Y1.Value) / lo_RAMA.NbpixX / lo_RAMA.NbpixY) * 100, 2).ToString + "%"
            graph.Flush()
            pengauche.Dispose() : pendroite.Dispose() : penhaut.Dispose() : penbas.Dispose() : brushaire.Dispose()
            couleur_inf.Dispose() : couleur_sup.Dispose() : graph.Dispose()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The four area handlers keep the bounds ordered by pushing the edited value one unit past its
    ''' partner. Assigning Value raises ValueChanged again, so the corrected value is drawn by the
    ''' re-entered handler as well as by the call below.
    ''' </summary>
    Private Sub NUD_AREA_Y2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_AREA_Y2.ValueChanged
        If NUD_AREA_Y2.Value <= NUD_AREA_Y1.Value Then
            NUD_AREA_Y2.Value = NUD_AREA_Y1.Value + 1
        End If
        draw_AREA()
    End Sub
    Private Sub NUD_AREA_Y1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_AREA_Y1.ValueChanged
        If NUD_AREA_Y1.Value >= NUD_AREA_Y2.Value Then
            NUD_AREA_Y1.Value = NUD_AREA_Y2.Value - 1
        End If
        draw_AREA()
    End Sub
    Private Sub NUD_AREA_X2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_AREA_X2.ValueChanged
        If NUD_AREA_X2.Value <= NUD_AREA_X1.Value Then
            NUD_AREA_X2.Value = NUD_AREA_X1.Value + 1
        End If
        draw_AREA()
    End Sub
    Private Sub NUD_AREA_X1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_AREA_X1.ValueChanged
        If NUD_AREA_X1.Value >= NUD_AREA_X2.Value Then
            NUD_AREA_X1.Value = NUD_AREA_X2.Value - 1
        End If
        draw_AREA()
    End Sub

    Private Sub draw_LINE()
        Try
            PcB_Btmp.Refresh()
            Panel43.Refresh()

            Dim Rapport_Begin_reso As Single
            ' Same map-to-screen scaling as draw_CIRCLE and draw_AREA.
            If PcB_Btmp.Image.Width > PcB_Btmp.Image.Height Then
                Rapport_Begin_reso = PcB_Btmp.Image.Width / lo_RAMA.NbpixX
            Else
                Rapport_Begin_reso = PcB_Btmp.Image.Height / lo_RAMA.NbpixY
            End If
            Dim xfactor As Single = 1
            Dim yfactor As Single = 1
            If lo_RAMA.stepY > lo_RAMA.stepX Then xfactor = 1 : yfactor = lo_RAMA.stepY / lo_RAMA.stepX : Rapport_Begin_reso = PcB_Btmp.Image.Width / lo_RAMA.NbpixX
            If lo_RAMA.stepY < lo_RAMA.stepX Then xfactor = lo_RAMA.stepX / lo_RAMA.stepY : yfactor = 1
            xfactor = Rapport_Begin_reso * xfactor
            yfactor = Rapport_Begin_reso * yfactor
            Dim couleur_inf = New SolidBrush(Color.FromArgb(96, 255, 0, 0))
            Dim couleur_sup = New SolidBrush(Color.FromArgb(96, 173, 255, 47))

            Dim graph As Graphics
            graph = PcB_Btmp.CreateGraphics

            Dim penligne = New Pen(Brushes.DodgerBlue, 3)
            ' Adding half a factor puts each endpoint at the centre of its map cell rather than at
            ' its corner. Example: xfactor 4 and X1 10 place the start at x = 42.
            graph.DrawLine(penligne, New Point(NUD_trim_X1_CC.Value * xfactor + xfactor / 2, NUD_trim_Y1_CC.Value * yfactor + yfactor / 2), New Point(NUD_trim_X2_CC.Value * xfactor + xfactor / 2, NUD_trim_Y2_CC.Value * yfactor + yfactor / 2))
            graph.Flush()
            penligne.Dispose() : couleur_inf.Dispose() : couleur_sup.Dispose() : graph.Dispose()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Every change to a line endpoint redraws the line at once.
    ''' </summary>
    Private Sub NUD_trim_X1_CC_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_trim_X1_CC.ValueChanged
        draw_LINE()
    End Sub
    Private Sub NUD_trim_X2_CC_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_trim_X2_CC.ValueChanged
        draw_LINE()
    End Sub
    Private Sub NUD_trim_Y1_CC_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_trim_Y1_CC.ValueChanged
        draw_LINE()
    End Sub
    Private Sub NUD_trim_Y2_CC_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_trim_Y2_CC.ValueChanged
        draw_LINE()
    End Sub

    Private Sub PcB_Btmp_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PcB_Btmp.MouseUp
        ' The -1 reset on mouse-up only happens while multiplot is active.
        If CB_multiplot.Checked Then
            lenumpointbouge = -1
        End If
    End Sub
    ''' <summary>
    ''' Every change to the circle's centre or radius redraws the circle at once.
    ''' </summary>
    Private Sub NUD_Circle_YC_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_Circle_YC.ValueChanged
        draw_CIRCLE()
    End Sub
    Private Sub NUD_Circle_XC_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_Circle_XC.ValueChanged
        draw_CIRCLE()
    End Sub
    Private Sub NUD_Circle_Radius_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_Circle_Radius.ValueChanged
        draw_CIRCLE()
    End Sub
#End Region

End Class
