' Reads and displays Lankford coefficients against angle (0 to 90°). They come either all at once
' from a finished result file or one point at a time while a run progresses. read_lankford parses
' texout.dat into the shared arrays LANK_ALPHA and LANK_LANK, then fills the chart, the grid and
' the normal/planar R labels in one pass. For live display, init_interface_lankford must run first
' to build an empty chart and a grid with one row per angle. Each update_interface_lankford call
' then stores one point, rescales the axis, colours every angle by its value and calls
' init_eprouvette_lankford to redraw the rotated specimen outlines.
Option Explicit On
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Windows.Forms.DataVisualization.Charting

Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Linq
Imports System.Windows.Forms

Partial Public Class VPSC_Interface
    Inherits System.Windows.Forms.Form

#Region "affichage lankford"

    ''' <summary>
    ''' Rebuilds LANK_ALPHA and LANK_LANK from the file, growing them one entry per angle block.
    ''' retval holds the last filled index, so it stays -1 when no block is found.
    ''' </summary>
    Private Sub read_lankford()
        Dim reader As New StreamReader(mypath & "\vpsc\texout.dat")
        Dim continuer As Boolean = True
        Dim continuer2 As Boolean = True
        ' The first line of the file is read and discarded before parsing starts.
        Dim ligne As String = reader.ReadLine()
        Dim canaldata() As String
        Dim retval As Integer = -1

        Try
        While continuer

            ligne = reader.ReadLine()
            ' In VB a Nothing string also equals "", so both the end of the file and the first
            ' blank line stop the parse.
            If ligne = "" Then
                Exit While
            End If

            canaldata = ligne.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

            ' Older block layout: a line starting with "alfa" carries the angle in its third
            ' token, and the block ends at a line starting with "fbar".
            If canaldata(0) = "alfa" Then
                retval = retval + 1
                ReDim Preserve LANK_ALPHA(retval)
                ReDim Preserve LANK_LANK(retval)

                LANK_ALPHA(retval) = CSng(canaldata(2))
                continuer2 = True
                ' Every line between the header and "fbar" overwrites the value with its seventh
                ' token, so the last such line in the block is the value kept.
                While continuer2
                    ligne = reader.ReadLine()
                    canaldata = ligne.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    If canaldata(0) = "fbar" Then
                        continuer2 = False
                    Else
                        LANK_LANK(retval) = CSng(canaldata(6))
                    End If

                End While
            End If

            ' Newer block layout with colon-suffixed keywords: the angle is the second token and
            ' the block ends at "fbar:". This branch also grows LANK_couleur to match.
            If canaldata(0) = "alpha:" Then
                retval = retval + 1
                ReDim Preserve LANK_ALPHA(retval)
                ReDim Preserve LANK_LANK(retval)
                ReDim Preserve LANK_couleur(retval)

                LANK_ALPHA(retval) = CSng(canaldata(1))
                continuer2 = True
                While continuer2
                    ligne = reader.ReadLine()
                    canaldata = ligne.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    If canaldata(0) = "fbar:" Then
                        continuer2 = False
                    Else
                        LANK_LANK(retval) = CSng(canaldata(6))
                    End If

                End While
            End If

        End While
        Finally
            ' The reader is closed even when a malformed line throws. The exception still
            ' propagates, so none of the display below runs.
            reader.Close()
        End Try

        Dim fontel_page As Font = New Font("arial", 8)

        Me.Chart_Lankford.Series.Clear()
        Me.Chart_Lankford.Series.Add(0)
        Me.Chart_Lankford.Series(0).Points.DataBindXY(LANK_ALPHA, LANK_LANK)
        Me.Chart_Lankford.Series(0).Color = Color.GreenYellow
        Me.Chart_Lankford.Series(0).ChartType = SeriesChartType.Point
        Me.Chart_Lankford.Series(0).MarkerStyle = MarkerStyle.Circle
        Me.Chart_Lankford.Series(0).MarkerColor = Color.GreenYellow

        Me.Chart_Lankford.ChartAreas(0).AxisX.Minimum = 0
        Me.Chart_Lankford.ChartAreas(0).AxisX.Maximum = 90
        Me.Chart_Lankford.ChartAreas(0).AxisX.Interval = 5
        Me.Chart_Lankford.ChartAreas(0).AxisY.Minimum = 0
        ' The Y axis tops out 10% above the largest value, rounded to two decimals, with ten
        ' intervals. For example, a maximum of 2.0 gives Maximum 2.2 and Interval 0.22.
        Me.Chart_Lankford.ChartAreas(0).AxisY.Maximum = Math.Round(1.1 * Maxifromarray1D(LANK_LANK), 2)
        Me.Chart_Lankford.ChartAreas(0).AxisY.Interval = Math.Round(1.1 * Maxifromarray1D(LANK_LANK) / 10, 2)
        Me.Chart_Lankford.ChartAreas(0).AxisY.Title = "Lankford"
        Me.Chart_Lankford.ChartAreas(0).AxisX.Title = "Angle (°)"
        Me.Chart_Lankford.ChartAreas(0).AxisX.TitleFont = fontel_page
        Me.Chart_Lankford.ChartAreas(0).AxisY.TitleFont = fontel_page
        Me.Chart_Lankford.Visible = True

        ' One grid row per parsed angle: retval is a zero-based index, so the row count is retval
        ' + 1.
        Me.DataGridView_Lankford.RowCount = retval + 1
        Me.DataGridView_Lankford.ColumnCount = 2
        Me.DataGridView_Lankford.Columns(0).HeaderText = "Angles (°)"
        Me.DataGridView_Lankford.Columns(0).Width = 175
        Me.DataGridView_Lankford.Columns(1).HeaderText = "Lankford"
        Me.DataGridView_Lankford.Columns(1).Width = 175

        Dim i As Integer
        Dim taille As Integer
        taille = retval

        For i = 0 To taille
            Me.DataGridView_Lankford.Rows(i).Cells(0).Value = LANK_ALPHA(i)
            Me.DataGridView_Lankford.Rows(i).Cells(1).Value = LANK_LANK(i)
        Next
        Me.DataGridView_Lankford.Columns(0).HeaderCell.Style.BackColor = Color.DodgerBlue
        Me.DataGridView_Lankford.Columns(1).HeaderCell.Style.BackColor = Color.DodgerBlue

        'computation of normal and planar anisotropy
        Dim lank_0 As Single
        Dim lank_45 As Single
        Dim lank_90 As Single
        Dim R_normal As Single
        Dim R_planar As Single
        ' Standard anisotropy averages: R_normal = (r0 + 2·r45 + r90)/4 and R_planar = (r0 − 2·r45
        ' + r90)/2. The first, middle and last entries are taken as 0°, 45° and 90°.
        If retval >= 0 Then
            lank_0 = LANK_LANK(0)
            ' The middle entry is 45° only for evenly spaced angles. With 19 entries at 5° steps,
            ' retval is 18 and Int(18/2) = 9, the 45° point.
            lank_45 = LANK_LANK(Int(retval / 2))
            lank_90 = LANK_LANK(retval)
            R_normal = (lank_0 + 2 * lank_45 + lank_90) / 4
            R_planar = (lank_0 - 2 * lank_45 + lank_90) / 2
            Me.lbl_Normal_R_value.Text = R_normal.ToString
            Me.lbl_Planar_R_value.Text = R_planar.ToString
        Else
            Me.lbl_Normal_R_value.Text = " - "
            Me.lbl_Planar_R_value.Text = " - "
        End If
        Me.lbl_Normal_R.Text = "Normal R-value:"
        Me.lbl_Planar_R.Text = "Planar R-value:"
        Me.lbl_Normal_R.ForeColor = Color.DodgerBlue
        Me.lbl_Normal_R_value.ForeColor = Color.GreenYellow
        Me.lbl_Planar_R.ForeColor = Color.DodgerBlue
        Me.lbl_Planar_R_value.ForeColor = Color.GreenYellow
        Me.lbl_Normal_R_value.Visible = True
        Me.lbl_Planar_R_value.Visible = True
        Me.lbl_Normal_R.Visible = True
        Me.lbl_Planar_R.Visible = True

        Me.DataGridView_Lankford.Visible = True

        Me.Panel_simu_evol.Visible = False
        Me.Panel_Lankford_results.Visible = True
        ' The results panel is shown at a fixed position; the simulation evolution panel is hidden
        ' in its place.
        Me.Panel_Lankford_results.Location = New System.Drawing.Point(614, 30)

    End Sub

    ''' <summary>
    ''' Draws nbstep specimen outlines fanned from 0° to 90°, each in its own colour from lacouleur,
    ''' plus a thick marker line at the angle alpha. The result replaces the picture box image.
    ''' lacouleur needs at least nbstep entries.
    ''' </summary>
    Public Sub init_eprouvette_lankford(ByVal alpha As Integer, ByVal lankval As Integer, ByVal lacouleur() As Color)
        Dim Longueur As Single
        Dim Ecarty As Single

        ' All dimensions scale from one tenth of the picture height. For a height of 200: Ecarty =
        ' 20, hole diameter 10, ep_y1 = 5, gauge length 100, and the box width becomes 220.
        Ecarty = PB_lankford_eprouvette.Height / 10
        Longueur = Ecarty
        Dim diametretrou As Single = Ecarty / 2
        Dim longueur_eprouvette As Single = 5 * Ecarty
        PB_lankford_eprouvette.Width = PB_lankford_eprouvette.Height + Ecarty
        Dim ep_y1 As Single = (Ecarty - diametretrou) / 2

        ' Total outline height is 7.5·Ecarty, i.e. 150 for a height of 200. It is used below to
        ' centre the outline vertically.
        Dim ep_ytot As Single = 2 * Longueur + longueur_eprouvette + 2 * ep_y1

        Dim myBitmap As New Bitmap(PB_lankford_eprouvette.Width, PB_lankford_eprouvette.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim ep_graph As Graphics = Graphics.FromImage(myBitmap)
        Dim taillelignegraduation As Single = 3
        Dim epaisseurligne = 1.5
        Dim FGrad As New Pen(Color.FromArgb(48, Color.GhostWhite), epaisseurligne) 'transparent color fgrad

        Dim myPen_Fleche As New Pen(Color.GreenYellow, taillelignegraduation)

        Dim myFont As New Font("Arial", 12, FontStyle.Regular)
        Dim myBrush As Brush = New SolidBrush(Color.GreenYellow)
        Dim textPosition As New PointF(Ecarty / 2, (Longueur + longueur_eprouvette + ep_y1) / 2)
        Dim P1 As New PointF(0, 0)
        Dim P2 As New PointF(Ecarty, 0)
        Dim P3 As New PointF(0, Longueur)
        Dim P4 As New PointF(Ecarty, Longueur)

        Dim P5 As New PointF(0, Ecarty + ep_y1 + longueur_eprouvette + ep_y1)
        Dim P6 As New PointF(Ecarty, Ecarty + ep_y1 + longueur_eprouvette + ep_y1)
        Dim P7 As New PointF(0, Ecarty + ep_y1 + longueur_eprouvette + ep_y1 + Longueur)
        Dim P8 As New PointF(Ecarty, Ecarty + ep_y1 + longueur_eprouvette + ep_y1 + Longueur)

        'trous
        Dim P9 As New PointF(P3.X + ep_y1, P3.Y + ep_y1)
        Dim P10 As New PointF(P9.X + diametretrou, P3.Y + ep_y1)
        Dim P11 As New PointF(P9.X, P9.Y + longueur_eprouvette)
        Dim P12 As New PointF(P10.X, P10.Y + longueur_eprouvette)


        Dim rectangleepar As RectangleF
        ' Angles are spread evenly: with nbstep = 19 the step is 90/18 = 5°, matching the 0–90°
        ' axis of the chart.
        Dim pas_alpha As Single = 90 / (nbstep - 1)
        For y = 0 To nbstep - 1
            Dim alpha_courant As Single = y * pas_alpha
            Dim translation1 = 2 * Ecarty
            ' Pivot point: x = 2·Ecarty and y = (Height − ep_ytot)/2 + ep_ytot. For a height of
            ' 200 that is (40, 175). The 180° extra rotation makes the outline, drawn downward in
            ' local coordinates, point upward from there.
            Dim translation2 = (PB_lankford_eprouvette.Height - ep_ytot) / 2 + ep_ytot
            ep_graph.TranslateTransform(translation1, translation2)
            ep_graph.RotateTransform(180 + alpha_courant)
            FGrad.Color = lacouleur(y)
            ep_graph.DrawLine(FGrad, P1, P2)
            ep_graph.DrawLine(FGrad, P1, P3)
            ep_graph.DrawLine(FGrad, P2, P4)
            ep_graph.DrawLine(FGrad, P5, P7)
            ep_graph.DrawLine(FGrad, P7, P8)
            ep_graph.DrawLine(FGrad, P6, P8)
            ep_graph.DrawLine(FGrad, P9, P11)
            ep_graph.DrawLine(FGrad, P10, P12)

            ' Four quarter arcs of radius ep_y1 round the corners where the gauge section meets
            ' the two heads. Each arc's start angle picks the quadrant matching its corner.
            rectangleepar.X = P3.X - ep_y1
            rectangleepar.Y = P3.Y
            rectangleepar.Width = 2 * ep_y1
            rectangleepar.Height = rectangleepar.Width
            ep_graph.DrawArc(FGrad, rectangleepar, 270, 90)

            rectangleepar.X = P10.X
            rectangleepar.Y = P4.Y
            rectangleepar.Width = 2 * ep_y1
            rectangleepar.Height = rectangleepar.Width
            ep_graph.DrawArc(FGrad, rectangleepar, 180, 90)

            rectangleepar.X = P5.X - ep_y1
            rectangleepar.Y = P5.Y - 2 * ep_y1
            rectangleepar.Width = 2 * ep_y1
            rectangleepar.Height = rectangleepar.Width
            ep_graph.DrawArc(FGrad, rectangleepar, 0, 90)

            rectangleepar.X = P12.X
            rectangleepar.Y = P12.Y - ep_y1
            rectangleepar.Width = 2 * ep_y1
            rectangleepar.Height = rectangleepar.Width
            ep_graph.DrawArc(FGrad, rectangleepar, 90, 90)
            ' The transform is reset each pass so rotations do not accumulate from one outline to
            ' the next.
            ep_graph.ResetTransform()
        Next


        Dim translation5 = 2 * Ecarty
        Dim translation6 = (PB_lankford_eprouvette.Height - ep_ytot) / 2 + ep_ytot
        ep_graph.TranslateTransform(translation5, translation6)
        ' The marker uses the same pivot as the outlines, so it lines up with the outline of the
        ' matching angle. It runs along the centre of the gauge length.
        ep_graph.RotateTransform(180 + alpha)
        Dim point1 As PointF
        Dim point2 As PointF
        ' Point takes integer coordinates, so the marker ends are rounded to whole pixels before
        ' converting back to PointF.
        point1 = New Point(P3.X + Ecarty / 2, P3.Y)
        point2 = New Point(P3.X + Ecarty / 2, P3.Y + longueur_eprouvette)
        ep_graph.DrawLine(myPen_Fleche, point1, point2)




        ep_graph.Dispose()
        FGrad.Dispose()
        myPen_Fleche.Dispose()
        myFont.Dispose()
        myBrush.Dispose()
        ' The new bitmap is assigned before the old one is disposed, so the picture box never
        ' shows a disposed image.
        Dim ancienneImage As Image = PB_lankford_eprouvette.Image
        PB_lankford_eprouvette.Image = myBitmap
        If ancienneImage IsNot Nothing Then ancienneImage.Dispose()


    End Sub

    ''' <summary>
    ''' Prepares the live view: a styled empty series, and a grid with nbalpha blank rows for
    ''' update_interface_lankford to fill. The R labels show " - " until the last angle arrives. The
    ''' Y maximum is left for the updates to set.
    ''' </summary>
    Public Sub init_interface_lankford(ByVal nbalpha As Integer)
        Dim fontel_page As Font = New Font("arial", 8)

        Me.Chart_Lankford.Series.Clear()
        Me.Chart_Lankford.Series.Add(0)

        Me.Chart_Lankford.Series(0).Color = Color.GreenYellow
        Me.Chart_Lankford.Series(0).ChartType = SeriesChartType.Point
        Me.Chart_Lankford.Series(0).MarkerStyle = MarkerStyle.Circle
        Me.Chart_Lankford.Series(0).MarkerColor = Color.GreenYellow

        Me.Chart_Lankford.ChartAreas(0).AxisX.Minimum = 0
        Me.Chart_Lankford.ChartAreas(0).AxisX.Maximum = 90
        Me.Chart_Lankford.ChartAreas(0).AxisX.Interval = 5
        Me.Chart_Lankford.ChartAreas(0).AxisY.Minimum = 0
        Me.Chart_Lankford.ChartAreas(0).AxisY.Title = "Lankford"
        Me.Chart_Lankford.ChartAreas(0).AxisX.Title = "Angle (°)"
        Me.Chart_Lankford.ChartAreas(0).AxisX.TitleFont = fontel_page
        Me.Chart_Lankford.ChartAreas(0).AxisY.TitleFont = fontel_page
        Me.Chart_Lankford.Visible = True

        ' Setting RowCount to 0 first drops every old row, so all nbalpha rows start empty.
        Me.DataGridView_Lankford.RowCount = 0
        Me.DataGridView_Lankford.RowCount = nbalpha
        Me.DataGridView_Lankford.ColumnCount = 2
        Me.DataGridView_Lankford.Columns(0).HeaderText = "Angles (°)"
        ' Each of the two columns takes half the grid width less 10 pixels.
        Me.DataGridView_Lankford.Columns(0).Width = (Me.DataGridView_Lankford.Width / Me.DataGridView_Lankford.ColumnCount) - 10
        Me.DataGridView_Lankford.Columns(1).HeaderText = "Lankford"
        Me.DataGridView_Lankford.Columns(1).Width = (Me.DataGridView_Lankford.Width / Me.DataGridView_Lankford.ColumnCount) - 10

        Me.DataGridView_Lankford.Columns(0).HeaderCell.Style.BackColor = Color.DodgerBlue
        Me.DataGridView_Lankford.Columns(1).HeaderCell.Style.BackColor = Color.DodgerBlue

        Me.lbl_Normal_R.Text = "Normal R-value:"
        Me.lbl_Planar_R.Text = "Planar R-value:"
        Me.lbl_Normal_R.ForeColor = Color.DodgerBlue
        Me.lbl_Normal_R_value.ForeColor = Color.GreenYellow
        Me.lbl_Planar_R.ForeColor = Color.DodgerBlue
        Me.lbl_Planar_R_value.ForeColor = Color.GreenYellow
        Me.lbl_Normal_R_value.Visible = True
        Me.lbl_Planar_R_value.Visible = True
        Me.lbl_Normal_R.Visible = True
        Me.lbl_Planar_R.Visible = True
        Me.lbl_Normal_R_value.Text = " - "
        Me.lbl_Planar_R_value.Text = " - "

        Me.Panel_texture_evol.Visible = False
        Me.Panel_Lankford_results.Visible = True
        Me.Panel_Yieldstress_results.Visible = False
        ' The Lankford panel fills its container; the texture and yield stress panels are hidden.
        Me.Panel_Lankford_results.Dock = DockStyle.Fill

    End Sub

    ''' <summary>
    ''' Records one computed point and refreshes the chart, grid, colours and specimen drawing.
    ''' alpha is the one-based angle index. LANK_ALPHA, LANK_LANK and LANK_couleur must already hold
    ''' nbstep entries, because they are written by index without resizing.
    ''' </summary>
    Public Sub update_interface_lankford(ByVal alpha As Integer, ByVal iter As Integer, ByVal le_alpha As Single, ByVal le_lank As Single)

        Dim i As Integer
        Dim maxdiv As Single
        Dim mindiv As Single
        ' Converted to a zero-based index. Everything below, including save_alpha, uses the
        ' zero-based value.
        alpha = alpha - 1
        LANK_ALPHA(alpha) = le_alpha
        LANK_LANK(alpha) = le_lank
        ' The whole arrays are rebound, so angles not yet computed still plot at their current
        ' stored values.
        Me.Chart_Lankford.Series(0).Points.DataBindXY(LANK_ALPHA, LANK_LANK)

        ' Points up to and including the current one are scanned. On the first call only the
        ' current point is scanned.
        For i = 0 To alpha
            If maxdiv < LANK_LANK(i) Then
                maxdiv = LANK_LANK(i)
            End If
        Next
        ' 9999 is a sentinel for "no minimum yet". maxdiv starts at the Single default of 0, so
        ' negative values never raise it.
        mindiv = 9999
        For i = 0 To alpha
            If mindiv > LANK_LANK(i) Then
                mindiv = LANK_LANK(i)
            End If
        Next

        ' The axis is rescaled only once a scanned point with a positive value exists. Otherwise
        ' the previous Maximum is kept.
        If mindiv < 1000 And maxdiv > 0 Then
            Me.Chart_Lankford.ChartAreas(0).AxisY.Minimum = 0
            Me.Chart_Lankford.ChartAreas(0).AxisY.Maximum = Math.Round(maxdiv * 1.1, 2)
        End If
        ' The interval is always one tenth of the current axis range, whether or not the range was
        ' changed above.
        Me.Chart_Lankford.ChartAreas(0).AxisY.Interval = Math.Round((Me.Chart_Lankford.ChartAreas(0).AxisY.Maximum - Me.Chart_Lankford.ChartAreas(0).AxisY.Minimum) / 10, 2)
        Me.DataGridView_Lankford.Rows(alpha).Cells(0).Value = LANK_ALPHA(alpha)
        Me.DataGridView_Lankford.Rows(alpha).Cells(1).Value = LANK_LANK(alpha)

        'computation of normal and planar anisotropy
        If (alpha + 1) = nbstep Then
            Dim lank_0 As Single
            Dim lank_45 As Single
            Dim lank_90 As Single
            Dim R_normal As Single
            Dim R_planar As Single
            lank_0 = LANK_LANK(0)
            lank_45 = LANK_LANK(Int((nbstep - 1) / 2))
            lank_90 = LANK_LANK(nbstep - 1)
            R_normal = (lank_0 + 2 * lank_45 + lank_90) / 4
            R_planar = (lank_0 - 2 * lank_45 + lank_90) / 2


            Me.lbl_Normal_R_value.Text = Math.Round(R_normal, 2).ToString
            Me.lbl_Planar_R_value.Text = Math.Round(R_planar, 2).ToString

        End If

        Dim allcol As une_colorbar
        ' The first call reads the colour bar settings from the Colorbars form. The next two calls
        ' use those settings to fetch the colour table and its interval bounds.
        allcol = Get_Colorbars_Structure(300, 100, "MATLABJET", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        Dim couleurs() As Color = Get_Colorbars_Structure(300, 100, allcol.name, allcol.Reverse, allcol.custom_color1, allcol.custom_color2, allcol.mono_color, allcol.progression_type).couleurs
        Dim intervalles() As Single = Get_Colorbars_Structure(300, 100, allcol.name, allcol.Reverse, allcol.custom_color1, allcol.custom_color2, allcol.mono_color, allcol.progression_type).intervals

        ' Equal bounds would give the colour map a zero-width range. Moving the lower bound to 0
        ' makes a single point of 1.5 map over 0 to 1.5.
        If mindiv = maxdiv Then
            mindiv = 0
        End If

        ' Every angle is recoloured, including ones not yet computed, because the range may have
        ' changed with the new point.
        For i = 0 To nbstep - 1
            LANK_couleur(i) = Map_colorbar(mindiv, maxdiv, LANK_LANK(i), couleurs, intervalles, allcol.progression_type)
        Next
        ' The marker is drawn at the current angle. LANK_ALPHA is Single and the parameter is
        ' Integer, so the angle is rounded to whole degrees.
        init_eprouvette_lankford(LANK_ALPHA(alpha), LANK_LANK(alpha), LANK_couleur)

        save_alpha = alpha
        ' Pending window messages are processed here so the chart, grid and image repaint before
        ' control returns to the caller.
        Application.DoEvents()
    End Sub
#End Region

End Class
