' Shared map state drives the chart setup and the mouse handling on the map picture box.
' Init_Graphique styles a chart for the dark form. The mouse handlers turn the cursor position
' into a grid cell and a physical position, show them in the status bar, and draw the overlays for
' the magnifier, the distance and angle measure, the instant-plot line or circle, and free-shape
' polygon editing. The anchor point x1/y1, the vertex list, the index of the vertex being moved
' and the current pixel indexes are class fields set and read across these handlers. Overlays are
' drawn with CreateGraphics after a Refresh, so each one lasts only until the next repaint, and
' each move redraws them from scratch.
Imports PureHDF

Partial Public Class Raman_Form
    Inherits System.Windows.Forms.Form

    '***********************************************************************
    '   Initialisation du graphique
    '***********************************************************************
    Public Sub Init_Graphique(the_chart As DataVisualization.Charting.Chart, Optional clear_series As Boolean = False)
        ' Only the series are cleared. The title is added only once, and the settings below change
        ' only the first one.
        If clear_series = True Then
            the_chart.Series.Clear()
        End If
        ' The background image is drawn centred at its own size, without tiling or stretching.
        the_chart.ChartAreas.Item(0).BackImageAlignment = DataVisualization.Charting.ChartImageAlignmentStyle.Center
        the_chart.ChartAreas.Item(0).BackImageWrapMode = DataVisualization.Charting.ChartImageWrapMode.Unscaled
        the_chart.BackColor = Color.Transparent
        ' Titles.Add(0) creates a title named "0", the name FindByName looks for, so repeated
        ' calls do not stack extra titles.
        If the_chart.Titles.FindByName("0") Is Nothing Then the_chart.Titles.Add(0)
        the_chart.Titles(0).Visible = False
        the_chart.Titles(0).Font = Font_Titres
        the_chart.Titles(0).ForeColor = Color.GhostWhite
        the_chart.Titles(0).Text = "Curve: "
        With the_chart.ChartAreas(0)
            .AxisX.TitleFont = Font_Labels
            .AxisY.TitleFont = Font_Labels
            .AxisX.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
            .AxisX.LabelStyle.Font = Font_Labels
            .AxisY.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
            .AxisY.LabelStyle.Font = Font_Labels
            ' RoundAxisValues rounds the X axis minimum and maximum to round numbers.
            .AxisX.RoundAxisValues()
            ' Lets the user drag-select a range on both axes with the chart cursors.
            .CursorX.IsUserSelectionEnabled = True
            .CursorY.IsUserSelectionEnabled = True
        End With
    End Sub

    Private Sub PcB_Btmp_MouseEnter(sender As System.Object, e As System.EventArgs) Handles PcB_Btmp.MouseEnter

    End Sub

    Private Sub NuD_Scale_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NuD_Scale.ValueChanged

    End Sub

    Private Sub PcB_Btmp_MouseLeave(sender As System.Object, e As System.EventArgs) Handles PcB_Btmp.MouseLeave
        Try
            ' Max()+1 of each array is larger than every stored coordinate, so the hovered point
            ' falls outside the map. If either array is empty or Nothing, Max throws, the empty
            ' Catch swallows it, and btmp_clicked keeps its value.
            hovered_btmp_point = {lo_RAMA.X_ram.Max() + 1, lo_RAMA.Y_ram.Max() + 1}
            If btmp_clicked = True Then
                btmp_clicked = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PcB_Btmp_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PcB_Btmp.MouseMove
        ' Any exception, for example an index outside the map data at the lookup below, silently
        ' ends this move. Every overlay after that point is skipped until the next event.
        Try
            Dim old_scale As Integer
            ' A map with a single point has no grid to track, so nothing happens.
            If lo_RAMA.Nbpix > 1 Then


                ' Handle radius for polygon vertices: half a cell's on-screen width, but at least
                ' 5 px. For example, a 500 px box with 20 columns gives 12.5 px, and with 200
                ' columns gives 5 px.
                Dim r As Single = Math.Max(5, ((PcB_Btmp.Width / lo_RAMA.NbpixX) / 2)) ' to get a point size ~5 on screen
                Dim pt_size As Single = PcB_Btmp.Width / lo_RAMA.NbpixX 'to get the real size of a point on screen
                ' Gets the column (X) and row (Y) of the grid cell under the cursor from the box
                ' size, the grid counts, the steps and the mouse position.
                Dim pixel_num_mouse As Point = trouve_le_num_pixel_dans_image(PcB_Btmp.Width, PcB_Btmp.Height, lo_RAMA.NbpixX, lo_RAMA.NbpixY, lo_RAMA.stepX, lo_RAMA.stepY, e.X, e.Y)
                NumPixXlocMouse = pixel_num_mouse.X
                NumPixYlocMouse = pixel_num_mouse.Y
                ' Index to physical coordinate: index * step + minimum. For example, column 3 with
                ' step 0.5 and minimum 10 gives 11.5.
                Dim pos_x_mouse = NumPixXlocMouse * lo_RAMA.stepX + lo_RAMA.leminX
                Dim pos_y_mouse = NumPixYlocMouse * lo_RAMA.stepY + lo_RAMA.leminY
                ToolStripStatusLabel_Position.Text = "Current point: X=" & pos_x_mouse.ToString & " Y=" & pos_y_mouse.ToString & " | "
                ' Row-major linear index, the same formula used for the current profile on click.
                ' Column 4 and row 2 on a 10-column grid give point 24.
                ToolStripStatusLabel_Pixel.Text = "Point number: " & (NumPixXlocMouse + NumPixYlocMouse * lo_RAMA.NbpixX).ToString
                ' The displayed map array can be larger than the grid. The ratio is computed from
                ' the columns and also applied to rows. For example, 200 / 50 = 4, so cell (3,2)
                ' reads element (12,8). Assigning to an Integer rounds a fractional ratio.
                old_scale = currentmap_raman.lesdonneesdelamap.GetLength(0) / lo_RAMA.NbpixX
                ToolStripStatusLabel_currentmapvalue.Text = "Current map Value = " & currentmap_raman.lesdonneesdelamap(NumPixXlocMouse * old_scale, NumPixYlocMouse * old_scale).ToString

                'Draw image around point intensity
                If ToolStripGlasses.Checked Then
                    Dim mypicgrossissement As Single
                    mypicgrossissement = 4
                    ' The small bitmap is a quarter of the zoom box's size in each direction. A
                    ' 200x160 box gives 50x40.
                    Dim wsizeinit As Integer = pic_zoom.Width / mypicgrossissement ' taille en pixel de l'image grossie
                    Dim hsizeinit As Integer = pic_zoom.Height / mypicgrossissement ' taille en pixel de l'image grossie
                    Dim VHSISmallSizeW As Integer = wsizeinit / 2
                    Dim VHSISmallSizeH As Integer = hsizeinit / 2
                    Dim VHTSmallimage As New Bitmap(wsizeinit, hsizeinit, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
                    Dim VHTsmallGraphics As Graphics = Graphics.FromImage(VHTSmallimage)
                    ' The fill colour shows wherever the source rectangle extends past the edges
                    ' of the map image.
                    VHTsmallGraphics.Clear(Color.FromArgb(255, 38, 46, 54))
                    VHTsmallGraphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    ' Copies the region centred on the cursor at the same size; the source and
                    ' destination rectangles are equal.
                    VHTsmallGraphics.DrawImage(PcB_Btmp.Image, New Rectangle(0, 0, wsizeinit, hsizeinit),
                             New Rectangle(e.X - VHSISmallSizeW, e.Y - VHSISmallSizeH, wsizeinit, hsizeinit), GraphicsUnit.Pixel)
                    ' The new image is assigned before the old one is disposed, so the box never
                    ' holds a disposed image and earlier bitmaps do not pile up.
                    Dim old_zoom_image As Image = pic_zoom.BackgroundImage
                    pic_zoom.BackgroundImage = VHTSmallimage
                    If old_zoom_image IsNot Nothing Then old_zoom_image.Dispose()
                    ' The four short ticks around the centre form a crosshair with an open middle.
                    ' They are drawn into the bitmap after assignment and become visible at the
                    ' Refresh below.
                    VHTsmallGraphics.DrawLine(Pens.GreenYellow, VHSISmallSizeW + 1, VHSISmallSizeH - 4, VHSISmallSizeW + 1, VHSISmallSizeH - 1)
                    VHTsmallGraphics.DrawLine(Pens.GreenYellow, VHSISmallSizeW + 1, VHSISmallSizeH + 6, VHSISmallSizeW + 1, VHSISmallSizeH + 3)
                    VHTsmallGraphics.DrawLine(Pens.GreenYellow, VHSISmallSizeW - 4, VHSISmallSizeH + 1, VHSISmallSizeW - 1, VHSISmallSizeH + 1)
                    VHTsmallGraphics.DrawLine(Pens.GreenYellow, VHSISmallSizeW + 6, VHSISmallSizeH + 1, VHSISmallSizeW + 3, VHSISmallSizeH + 1)
                    VHTsmallGraphics.Dispose()
                    Dim abscPos As Integer
                    Dim ordPos As Integer
                    ' Places the zoom box 25 px right of the cursor, or to its left when it would
                    ' not fit. With a 600 px map and a 200 px box, e.X = 350 goes right and e.X =
                    ' 450 goes left. The vertical placement follows the same rule.
                    If e.X < PcB_Btmp.Width - pic_zoom.Width Then
                        abscPos = e.X + PcB_Btmp.Location.X + 25
                    Else
                        abscPos = e.X + PcB_Btmp.Location.X - pic_zoom.Width - 25
                    End If

                    If e.Y < PcB_Btmp.Height - pic_zoom.Height Then
                        ordPos = e.Y + PcB_Btmp.Location.Y + 25
                    Else
                        ordPos = e.Y + PcB_Btmp.Location.Y - pic_zoom.Height - 25
                    End If

                    pic_zoom.Location = New Point(abscPos, ordPos)
                    pic_zoom.Refresh()
                End If

                'DRAW MEASURE
                If ToolStripMeasure.Checked And x1 > 0 And y1 > 0 Then
                    x2 = e.Location.X
                    y2 = e.Location.Y

                    ' Below 5 px of movement in both directions, the old overlay is only erased.
                    ' Exit Sub also skips the instant-plot and polygon drawing for this move.
                    If Math.Abs(x2 - x1) < 5 And Math.Abs(y2 - y1) < 5 Then
                        PcB_Btmp.Refresh()
                        Exit Sub
                    End If
                    Dim rayon As Single
                    ' Screen pixels per physical unit: on-screen cell width divided by step. With
                    ' 500 px, 50 columns and step 2, that is 5 px per unit, so a 100 px drag
                    ' measures 20.
                    pt_size = (PcB_Btmp.Width / lo_RAMA.NbpixX / lo_RAMA.stepX) 'to get the real size of a point on screen
                    LongueurMesure = Math.Sqrt(((x2 - x1) ^ 2) + ((y2 - y1) ^ 2)) / pt_size
                    ' The larger of |dx| and |dy| is used as the side of the arc's bounding
                    ' square, so the arc radius is half of it.
                    rayon = Math.Max(Math.Abs(x2 - x1), Math.Abs(y1 - y2))

                    Dim Rectangle_pour_arc As Rectangle
                    Rectangle_pour_arc.Width = rayon
                    Rectangle_pour_arc.Height = rayon
                    Rectangle_pour_arc.X = x1 - rayon / 2
                    Rectangle_pour_arc.Y = y1 - rayon / 2
                    Dim AngleEnDegre As Single
                    ' Angle from horizontal, from 0 to 90, using absolute values. The next two
                    ' lines pin the vertical and horizontal cases. The case where both are zero
                    ' never gets here, because of the 5 px check.
                    AngleEnDegre = Math.Atan(Math.Abs(y1 - y2) / Math.Abs(x2 - x1)) * 180 / Math.PI


                    If x2 = x1 Then AngleEnDegre = 90
                    If y2 = y1 Then AngleEnDegre = 0
                    Dim TransparentBrush As New SolidBrush(Color.FromArgb(100, 0, 0, 0))
                    ' Repainting first erases the previous move's overlay before drawing directly
                    ' on the control.
                    PcB_Btmp.Refresh()
                    Panel43.Refresh()
                    Dim g As Graphics = PcB_Btmp.CreateGraphics
                    Dim pen_measure = New Pen(Color.GhostWhite, 1)
                    Dim textfont = New Font("Arial", 12, FontStyle.Bold)
                    Dim textcolor = New SolidBrush(Color.GhostWhite)
                    g.DrawLine(pen_measure, x1, y1, x2, y2)
                    Dim diag As Single = Math.Sqrt(((x2 - x1) ^ 2) + ((y2 - y1) ^ 2))
                    Dim pts_width As Single = 10
                    Dim anglediagrad As Single = AngleEnDegre * Math.PI / 180
                    Dim textsize As SizeF = g.MeasureString(" Length = " & Math.Round(LongueurMesure, 3).ToString, textfont)
                    ' Screen Y grows downward, so this branch covers the up-right drag. The
                    ' negative sweep swings the arc upward from the positive X axis to the line.
                    ' The label is rotated along the line, ending at the far point above it.
                    If x2 >= x1 And y2 <= y1 Then
                        g.DrawPie(pen_measure, Rectangle_pour_arc, 0, -AngleEnDegre)
                        g.TranslateTransform(x1, y1)
                        g.RotateTransform(-AngleEnDegre)
                        g.DrawString(" Length = " & Math.Round(LongueurMesure, 3).ToString, textfont, textcolor, New Point(diag - textsize.Width, -textsize.Height))
                        g.ResetTransform()
                        g.DrawString(" Angle = " & Math.Round(AngleEnDegre, 2).ToString & "°", textfont, textcolor, New Point(x1 + 10, y1 + 8))
                        Dim Xp1 As Single
                        Dim Yp1 As Single
                        Dim xP2 As Single
                        Dim yp2 As Single
                        ' An end tick of 2 * pts_width = 20 px runs along (sin θ, cos θ),
                        ' perpendicular to the line direction (cos θ, -sin θ).
                        Xp1 = x1 - Math.Sin(anglediagrad) * pts_width
                        Yp1 = y1 - Math.Cos(anglediagrad) * pts_width
                        xP2 = x1 + Math.Sin(anglediagrad) * pts_width
                        yp2 = y1 + Math.Cos(anglediagrad) * pts_width
                        g.DrawLine(pen_measure, Xp1, Yp1, xP2, yp2)
                        Xp1 = x2 - Math.Sin(anglediagrad) * pts_width
                        Yp1 = y2 - Math.Cos(anglediagrad) * pts_width
                        xP2 = x2 + Math.Sin(anglediagrad) * pts_width
                        yp2 = y2 + Math.Cos(anglediagrad) * pts_width
                        g.DrawLine(pen_measure, Xp1, Yp1, xP2, yp2)
                    ElseIf x2 <= x1 And y2 >= y1 Then
                        g.DrawPie(pen_measure, Rectangle_pour_arc, 180, -AngleEnDegre)
                        g.TranslateTransform(x1, y1)
                        g.RotateTransform(-AngleEnDegre)
                        g.DrawString(" Length = " & Math.Round(LongueurMesure, 3).ToString, textfont, textcolor, New Point(-diag, 0))
                        g.ResetTransform()
                        g.DrawString(" Angle = " & Math.Round(AngleEnDegre, 2).ToString & "°", textfont, textcolor, New Point(x1 - rayon / 2, y1 - 20))
                        Dim Xp1 As Single
                        Dim Yp1 As Single
                        Dim xP2 As Single
                        Dim yp2 As Single
                        Xp1 = x1 - Math.Sin(anglediagrad) * pts_width
                        Yp1 = y1 - Math.Cos(anglediagrad) * pts_width
                        xP2 = x1 + Math.Sin(anglediagrad) * pts_width
                        yp2 = y1 + Math.Cos(anglediagrad) * pts_width
                        g.DrawLine(pen_measure, Xp1, Yp1, xP2, yp2)
                        Xp1 = x2 - Math.Sin(anglediagrad) * pts_width
                        Yp1 = y2 - Math.Cos(anglediagrad) * pts_width
                        xP2 = x2 + Math.Sin(anglediagrad) * pts_width
                        yp2 = y2 + Math.Cos(anglediagrad) * pts_width
                        g.DrawLine(pen_measure, Xp1, Yp1, xP2, yp2)
                    ElseIf x2 >= x1 And y2 >= y1 Then
                        g.DrawPie(pen_measure, Rectangle_pour_arc, 0, AngleEnDegre)
                        g.TranslateTransform(x1, y1)
                        g.RotateTransform(AngleEnDegre)
                        g.DrawString(" Length = " & Math.Round(LongueurMesure, 3).ToString, textfont, textcolor, New Point(diag - textsize.Width, 0))
                        g.ResetTransform()
                        g.DrawString(" Angle = " & Math.Round(AngleEnDegre, 2).ToString & "°", textfont, textcolor, New Point(x1 + 10, y1 - 20))
                        Dim Xp1 As Single
                        Dim Yp1 As Single
                        Dim xP2 As Single
                        Dim yp2 As Single
                        Xp1 = x1 - Math.Sin(Math.PI - anglediagrad) * pts_width
                        Yp1 = y1 - Math.Cos(Math.PI - anglediagrad) * pts_width
                        xP2 = x1 + Math.Sin(Math.PI - anglediagrad) * pts_width
                        yp2 = y1 + Math.Cos(Math.PI - anglediagrad) * pts_width
                        g.DrawLine(pen_measure, Xp1, Yp1, xP2, yp2)
                        Xp1 = x2 - Math.Sin(Math.PI - anglediagrad) * pts_width
                        Yp1 = y2 - Math.Cos(Math.PI - anglediagrad) * pts_width
                        xP2 = x2 + Math.Sin(Math.PI - anglediagrad) * pts_width
                        yp2 = y2 + Math.Cos(Math.PI - anglediagrad) * pts_width
                        g.DrawLine(pen_measure, Xp1, Yp1, xP2, yp2)
                    ElseIf x2 <= x1 And y2 <= y1 Then
                        g.DrawPie(pen_measure, Rectangle_pour_arc, 180, AngleEnDegre)
                        g.TranslateTransform(x1, y1)
                        g.RotateTransform(AngleEnDegre)
                        g.DrawString(" Length = " & Math.Round(LongueurMesure, 3).ToString, textfont, textcolor, New Point(-diag, -textsize.Height))
                        g.ResetTransform()
                        g.DrawString(" Angle = " & Math.Round(AngleEnDegre, 2).ToString & "°", textfont, textcolor, New Point(x1 - rayon / 2, y1 + 8))
                        Dim Xp1 As Single
                        Dim Yp1 As Single
                        Dim xP2 As Single
                        Dim yp2 As Single
                        Xp1 = x1 - Math.Sin(Math.PI - anglediagrad) * pts_width
                        Yp1 = y1 - Math.Cos(Math.PI - anglediagrad) * pts_width
                        xP2 = x1 + Math.Sin(Math.PI - anglediagrad) * pts_width
                        yp2 = y1 + Math.Cos(Math.PI - anglediagrad) * pts_width
                        g.DrawLine(pen_measure, Xp1, Yp1, xP2, yp2)
                        Xp1 = x2 - Math.Sin(Math.PI - anglediagrad) * pts_width
                        Yp1 = y2 - Math.Cos(Math.PI - anglediagrad) * pts_width
                        xP2 = x2 + Math.Sin(Math.PI - anglediagrad) * pts_width
                        yp2 = y2 + Math.Cos(Math.PI - anglediagrad) * pts_width
                        g.DrawLine(pen_measure, Xp1, Yp1, xP2, yp2)
                    End If
                    ' The graphics, pen, font and brushes are created on every move, so they are
                    ' all disposed here.
                    g.Dispose()
                    pen_measure.Dispose()
                    textfont.Dispose()
                    textcolor.Dispose()
                    TransparentBrush.Dispose()
                End If
                ' Draws only when igraph is set and an anchor exists, and either integration is
                ' off or neither horizontal nor vertical integration is selected.
                If (igraph = True And x1 > 0 And y1 > 0 And Raman_Instant_Plot.RB_Integr_Hori.Checked = False And Raman_Instant_Plot.RB_Integr_vert.Checked = False) Or (igraph = True And x1 > 0 And y1 > 0 And Raman_Instant_Plot.CB_Integration.Checked = False) Then
                    x2 = e.Location.X
                    y2 = e.Location.Y
                    Dim g As Graphics = PcB_Btmp.CreateGraphics
                    PcB_Btmp.Refresh()
                    Panel43.Refresh()
                    If Raman_Instant_Plot.RBtnLine.Checked Then
                        If Raman_Instant_Plot.CB_Integration.Checked = True And Raman_Instant_Plot.RB_Integr_Larg.Checked Then
                            ' The band width in grid points is scaled to screen pixels. With 3
                            ' points, 50 columns and a 500 px box, the pen is 30 px wide and half
                            ' transparent.
                            pen_instantplot.Width = Raman_Instant_Plot.NUD_Integr_width.Value / lo_RAMA.NbpixX * PcB_Btmp.Width
                            pen_instantplot.Color = (Color.FromArgb(128, 38, 46, 54))
                        Else
                            pen_instantplot.Width = 3
                            pen_instantplot.Color = (Color.FromArgb(255, 38, 46, 54))
                        End If
                        g.DrawLine(pen_instantplot, x1, y1, x2, y2)

                    End If

                    If Raman_Instant_Plot.RBtnCircle.Checked Then
                        g.DrawLine(pen_instantplot, x1, y1, x2, y1)
                        Dim Rectangle_pour_arc As Rectangle
                        Rectangle_pour_arc.X = x1
                        ' The circle has diameter |x2 - x1| and is centred vertically on y1. Its
                        ' bounding box starts at x1, so the anchor lies on its left edge rather
                        ' than at its centre.
                        Rectangle_pour_arc.Y = y1 - (Math.Abs(x2 - x1) / 2)
                        Rectangle_pour_arc.Width = Math.Abs(x2 - x1)
                        Rectangle_pour_arc.Height = Math.Abs(x2 - x1)
                        g.DrawEllipse(pen_instantplot, Rectangle_pour_arc)

                    End If
                    g.Dispose()

                End If

                If CB_multiplot.Checked And RB_free_shape.Checked Then
                    Dim g As Graphics
                    g = PcB_Btmp.CreateGraphics

                    ' Highlights any vertex whose square of half-side r contains
                    ' LocalMousePosition. When a vertex is being moved, the Refresh below erases
                    ' this highlight.
                    For i = 0 To nbpointcustomarea - 1
                        If LocalMousePosition.X > listpointcustomarea(i).X - r And LocalMousePosition.X < listpointcustomarea(i).X + r And LocalMousePosition.Y > listpointcustomarea(i).Y - r And LocalMousePosition.Y < listpointcustomarea(i).Y + r Then
                            g.FillPie(Brushes.GreenYellow, listpointcustomarea(i).X - r, listpointcustomarea(i).Y - r, r * 2, r * 2, 0, 360)
                        End If
                    Next

                    ' A negative lenumpointbouge means no vertex is being moved.
                    If lenumpointbouge >= 0 Then
                        ' Inverse of the coordinate formula above, truncated with Int. Position
                        ' 11.5 with minimum 10 and step 0.5 gives column 3.
                        NumPixXlocMouse = Int((pos_x_mouse - lo_RAMA.leminX) / lo_RAMA.stepX)
                        NumPixYlocMouse = Int((pos_y_mouse - lo_RAMA.leminY) / lo_RAMA.stepY)
                        PcB_Btmp.Refresh()
                        Panel43.Refresh()
                        listpointcustomarea(lenumpointbouge) = LocalMousePosition
                        ' A polygon needs at least two points. The semi-transparent fill and
                        ' outline go first, so the white handles stay on top.
                        If nbpointcustomarea > 1 Then
                            Using polyBrush As New SolidBrush(Color.FromArgb(96, 30, 144, 255)), polyPen As New Pen(Brushes.DodgerBlue, 2)
                                g.FillPolygon(polyBrush, listpointcustomarea)
                                g.DrawPolygon(polyPen, listpointcustomarea)
                            End Using
                            For i = 0 To nbpointcustomarea - 1
                                g.FillPie(Brushes.GhostWhite, listpointcustomarea(i).X - r, listpointcustomarea(i).Y - r, r * 2, r * 2, 0, 360)
                            Next
                        ElseIf nbpointcustomarea = 1 Then
                            g.FillPie(Brushes.GhostWhite, listpointcustomarea(0).X - r, listpointcustomarea(0).Y - r, r * 2, r * 2, 0, 360)
                        End If

                    End If
                    g.Dispose()
                End If
            End If

        Catch ex As IndexOutOfRangeException
            'if nothing to do do not disturb
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Only the left button selects a point. Other buttons leave the current profile unchanged.
    ''' </summary>
    Private Sub PcB_Btmp_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PcB_Btmp.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim pixel_num_mouse As Point = trouve_le_num_pixel_dans_image(PcB_Btmp.Width, PcB_Btmp.Height, lo_RAMA.NbpixX, lo_RAMA.NbpixY, lo_RAMA.stepX, lo_RAMA.stepY, e.X, e.Y)
            NumPixXlocMouse = pixel_num_mouse.X
            NumPixYlocMouse = pixel_num_mouse.Y
            Dim pos_x_mouse = CSng(NumPixXlocMouse) * lo_RAMA.stepX + lo_RAMA.leminX
            Dim pos_y_mouse = CSng(NumPixYlocMouse) * lo_RAMA.stepY + lo_RAMA.leminY

            btmp_clicked = True
            ' Stores the clicked cell as a row-major index, for example column 4 and row 2 on a
            ' 10-column grid give 24. Draw_Curves then redraws Chart1 from that state.
            lo_RAMA.indice_profile_courant = NumPixXlocMouse + NumPixYlocMouse * lo_RAMA.NbpixX
            Point_map_profile = New PointF(NumPixXlocMouse, NumPixYlocMouse)
            Call Draw_Curves(Chart1)
        End If
    End Sub

End Class
