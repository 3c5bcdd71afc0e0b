' Builds a profile from two clicks on the detector image. The first click stores a start point and
' clears the instantgraph chart. The second click picks an end point and walks a path from the
' start: a straight line, a circle around the first point, or a path of constant Gamma or constant
' 2Theta. At each step it samples the quantity chosen by Color_Channel from the current image.
' Click state (nbclick, ix1, iy1, ix2, iy2) and the display-to-image ratios divideByW and
' divideByH are class fields, so successive calls share them and must arrive in click order. Each
' sample is marked on the figure, added to the chart and the table, and fed into min, max, mean
' and standard deviation, which are drawn as reference lines.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Drawing.Imaging
Imports System.Data.SqlClient
Imports System.Management
Imports VB = Microsoft.VisualBasic
Imports System.Globalization.CultureInfo
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO.Ports
Imports System.IO
Imports System.Array
Imports System.IO.Path
Imports System.Speech.Synthesis


Partial Public Class Detect2D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' xx and yy are the click position in display (PictureBox) coordinates. num_fig selects which
    ''' control in FlowLayoutPanel1 receives the drawn path markers.
    ''' </summary>
    Private Sub Transfert_to_instantgraph_Detector_Plot(xx As Single, yy As Single, num_fig As Integer)

        Dim int As Single
        Dim red As Single
        Dim green As Single
        Dim tmp_Gamma As Single
        Dim tmp_2Theta As Single
        Dim tmp_Azimuth As Single
        Dim tmp_inclination As Single
        Dim pt_Gamma As Single
        Dim pt_2Theta As Single
        Dim Line_profile_value As Single
        Dim n_pts_line As Integer
        Dim Position As Integer
        Dim ix As Single
        Dim iy As Single
        Dim i As Integer

        Dim lbl_font As Font
        Dim Text_font As Font

        Dim Graph_type As String

        Dim x11 As Single
        Dim x12 As Single
        Dim y11 As Single
        Dim y12 As Single
        Dim t As statis

        Dim hkl As String

        Dim chi_start As Single
        Dim chi_end As Single

        Dim phi_start As Single
        Dim phi_end As Single

        Dim Int_max As Single

        Dim Int_min As Single

        Dim i_sum As Single

        ' The draw mode is matched below by exact item text. If no item is selected, Graph_type is
        ' Nothing, which matches none of the mode names, so only the RB_Online and RB_OnCircle
        ' settings shape the path.
        Graph_type = instantgraph.CB_drawmode.SelectedItem

        ' Sentinels that the first sample replaces. Any real value above -1000 becomes the maximum
        ' and any value below 100000 becomes the minimum.
        Int_max = -1000

        Int_min = 100000

        i_sum = 0.0

        chi_start = -1000
        chi_end = 100000

        phi_start = -1000
        phi_end = 100000

        Dim tab_x(0 To 2, 0 To 2) As Single
        Dim tab_y(0 To 2, 0 To 2) As Single

        Dim rotation_angle As Single
        Dim last_val As Single
        Dim last_x As Single
        Dim last_y As Single
        Dim last_z As Single
        Dim last_len As Single

        hkl = ""
        Dim point(), point_i As Integer
        ' The 2-point font draws the small per-step markers, and Text_font draws the 1, 2 and 3
        ' labels. Both are disposed in the Finally block, which also runs on every Exit Sub inside
        ' the Try.
        lbl_font = New Font(Lo_X_2D.Ecriture_FontName, 2, FontStyle.Regular)
        Text_font = New Font(Lo_X_2D.Ecriture_FontName, Lo_X_2D.Ecriture_FontSize, FontStyle.Regular)
        Try

        Dim Clic_pos_image As New PointF
        Clic_pos_image.X = xx
        Clic_pos_image.Y = yy

        'normalement on recupere la position de la souris dans la figure
        'mais il faut reponderer en x et y pour avoir un vrai ratio en pixel dans l'image

        divideByW = Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin / PictureBox1.Width
        ' The ratios convert display coordinates to binned image pixels. For example, 2048 binned
        ' pixels shown in a 512-wide box gives divideByW = 4, so display x 100 is image x 400. The
        ' loop multiplies by these ratios, and the projected points are divided by them.
        divideByH = Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y_bin / PictureBox1.Height
        divideBy = Math.Max(divideByW, divideByH)

        With instantgraph

            ' The click counter cycles 1, 2, 0. The second click sets it back to 0, also when it
            ' returns early. If it is still 2, the next click only wraps the counter to 0 and
            ' exits.
            nbclick = nbclick + 1
            If nbclick > 2 Then nbclick = 0
            Select Case nbclick
                Case 0
                    Exit Sub

                Case 1

                    ' All draw modes store the first click unchanged. The nested branches below
                    ' assign the same values for every mode.
                    ix1 = xx
                    iy1 = yy

                    If Graph_type = "Free Line" Then
                        ix1 = xx
                        iy1 = yy
                    Else
                        If Graph_type = "Horizontal Line" Then
                            ix1 = xx
                            iy1 = yy
                        Else
                            If Graph_type = "Vertical Line" Then
                                ix1 = xx
                                iy1 = yy
                            Else
                                If Graph_type = "Constant 2Theta" Then
                                    ix1 = xx
                                    iy1 = yy
                                Else
                                    If Graph_type = "Constant Gamma" OrElse Graph_type = "Free Circle" Then

                                        ix1 = xx
                                        iy1 = yy

                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' Clearing the series on the first click makes the profile series added here
                    ' Series(0), which the second click fills. Series 1 to 3 are added later for
                    ' the statistics lines.
                    .Chart1.Series.Clear()

                    .Chart1.Legends.Clear()
                    .Chart1.Series.Add(CStr(0))

                Case 2
                    If Graph_type = "Free Line" Then

                        ' A free line rounds its end point to whole display pixels, while the
                        ' other modes keep the fractional click position.
                        ix2 = CInt(xx)
                        iy2 = CInt(yy)

                    Else
                        ' Horizontal and vertical lines snap one coordinate of the end point to
                        ' the first click, so the path stays parallel to an image axis.
                        If Graph_type = "Horizontal Line" Then
                            ix2 = xx
                            iy2 = iy1
                        Else
                            If Graph_type = "Vertical Line" Then
                                ix2 = ix1
                                iy2 = yy
                            Else
                                If Graph_type = "Constant 2Theta" Then
                                    ix2 = xx
                                    iy2 = yy
                                Else
                                    If Graph_type = "Constant Gamma" OrElse Graph_type = "Free Circle" Then
                                        ix2 = xx
                                        iy2 = yy
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' Refresh repaints the figure control before anything is drawn, which erases
                    ' markers from an earlier profile. The markers are then painted directly
                    ' through CreateGraphics, so a later repaint of the control removes them.
                    Dim g As Graphics = FlowLayoutPanel1.Controls.Item(num_fig).CreateGraphics
                    FlowLayoutPanel1.Controls.Item(num_fig).Refresh()
                    Dim dx As Single
                    Dim dy As Single
                    Dim dz As Single

                    ' dx, dy and dz are all 1, so every division and multiplication by them below
                    ' leaves coordinates unchanged.
                    dx = 1
                    dy = 1
                    dz = 1
                    dx = 1
                    Dim center As Single() = New Single(2) {}
                    ' These are the rounded horizontal and vertical extents of the clicked segment
                    ' in display pixels. They set the sample count and the slope of the line walk.
                    Dim dx_int As Integer = Math.Abs(ix2 - ix1) / dx / dy
                    Dim dy_int As Integer = Math.Abs(iy2 - iy1) / dx / dz
                    ' In line mode there is one sample per display pixel along the longer axis.
                    ' For example, clicks at (10,50) and (40,40) give dx_int 30 and dy_int 10, so
                    ' 30 samples. Circle mode always takes 360.
                    If instantgraph.RB_Online.Checked Then
                        n_pts_line = Math.Max(dx_int, dy_int)
                    End If


                    If instantgraph.RB_OnCircle.Checked Then
                        n_pts_line = 360
                    End If

                    ' Position records which way the end point lies from the start. 1 is right and
                    ' up (y decreasing), 2 right and down, 3 left and down, 4 left and up. Later
                    ' tests override earlier ones, so a coincident pair ends as 5, and circle mode
                    ' forces 6 whatever the direction.
                    If ix2 >= ix1 And iy2 <= iy1 Then
                        Position = 1
                    End If
                    If ix2 >= ix1 And iy2 >= iy1 Then
                        Position = 2
                    End If
                    If ix2 <= ix1 And iy2 >= iy1 Then
                        Position = 3
                    End If
                    If ix2 <= ix1 And iy2 <= iy1 Then
                        Position = 4
                    End If
                    If ix2 = ix1 And iy2 = iy1 Then
                        Position = 5
                    End If
                    If instantgraph.RB_OnCircle.Checked Then
                        Position = 6
                    End If

                    ' These arrays are sized for the generic path. The constant-Gamma and
                    ' constant-2Theta branches may ReDim them, which discards their contents,
                    ' before the loop writes to them.
                    Dim tmp_int(0 To n_pts_line - 1) As Single
                    Dim tmp_x(0 To n_pts_line - 1) As Single

                    Dim x1, y1 As Single
                    Dim point_chart As Integer
                    Dim textSize As New SizeF
                    ' The size of "o" in the marker font is used to centre every marker, including
                    ' the digit labels drawn with the larger font.
                    textSize = g.MeasureString("o", lbl_font)

                    point_chart = 0


                    ' Rows are preallocated for every step and trimmed to the number actually
                    ' recorded after the loop.
                    .DataGridView1.RowCount = n_pts_line
                    .DataGridView1.ColumnCount = 3


                    Dim x_g As Single
                    Dim id1 As Long
                    Dim id2 As Long

                    Dim x_Gamma As Single
                    Dim y_Gamma As Single
                    Dim z_Gamma As Single
                    Dim x_2T As Single
                    Dim y_2T As Single
                    Dim z_2T As Single

                    Dim id_x As Integer
                    Dim id_y As Integer
                    Dim XX_val As Single
                    Dim step_line As Single
                    Dim L_det As Single
                    Dim slope As Single
                    Dim Yc As Single
                    ' The sample-to-detector distance in binned pixels is the length scale of the
                    ' angle-to-pixel projection below.
                    L_det = Lo_X_2D.le_Detecteur.Sample_Distance_px_bin
                    step_line = 1
                    If Graph_type = "Constant Gamma" Then


                        ' Each click is converted to a linear binned-image index, x + y * width.
                        ' For example, with width 1024 and ratios of 2, display (10,20) becomes
                        ' (20,40) and index 20 + 40 * 1024 = 40980.
                        id_x = CInt(ix1 * divideByW)
                        id_y = CInt(iy1 * divideByH)
                        id1 = id_x + id_y * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin
                        id_x = CInt(ix2 * divideByW)
                        id_y = CInt(iy2 * divideByH)
                        id2 = id_x + id_y * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin

                        ' This path keeps the first click's Gamma and takes 2Theta from the second
                        ' click. It is used to find where that Gamma meets the second click's
                        ' 2Theta ring.
                        tmp_Gamma = Lo_X_2D.Le_Cliche_Courant.Controle_Gamma(id1)
                        x_g = Lo_X_2D.Le_Cliche_Courant.Controle_Gamma(id2)

                        tmp_2Theta = Lo_X_2D.Le_Cliche_Courant.Tab_2T(id1)

                        Dim tmp_2Theta2 As Single

                        tmp_2Theta2 = Lo_X_2D.Le_Cliche_Courant.Tab_2T(id2)

                        ' The projection turns a (Gamma, 2Theta) pair into detector coordinates
                        ' relative to the beam centre. rad converts degrees to radians, and
                        ' Gonio_Deux_Theta is the detector's goniometer angle.
                        x_Gamma = Cos(tmp_Gamma * rad)
                        y_Gamma = Sin(tmp_Gamma * rad)
                        z_Gamma = Tan(tmp_2Theta2 * rad)

                        x_2T = Cos(Lo_X_2D.Le_Cliche_Courant.Gonio_Deux_Theta * rad)
                        y_2T = Sin(Lo_X_2D.Le_Cliche_Courant.Gonio_Deux_Theta * rad)

                        XX_val = L_det * (x_2T * z_Gamma * y_Gamma - y_2T) / (x_2T + y_2T * z_Gamma * y_Gamma)
                        Dim YY_val As Single = (-L_det * x_2T + XX_val * y_2T) * z_Gamma * x_Gamma


                        ' XX_val and YY_val are rounded, shifted by the beam centre converted from
                        ' mm to pixels, then divided by the ratios to give display coordinates.
                        ' For example, XX_val 100 with a centre at 500 pixels and divideByW 4
                        ' gives display x 150.
                        id_x = (CInt(XX_val) + Lo_X_2D.le_Detecteur.X_centre_mm_bin / Lo_X_2D.le_Detecteur.Pixel_Size_X_mm_bin) / divideByW
                        id_y = (CInt(YY_val) + Lo_X_2D.le_Detecteur.Y_centre_mm_bin / Lo_X_2D.le_Detecteur.Pixel_Size_Y_mm_bin) / divideByH


                        ' The walk is reshaped only when the projected point lands inside these
                        ' bounds. Otherwise the sizes chosen from the clicks stay in effect.
                        If id_x > 0 AndAlso id_y > 0 AndAlso id_x < Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin AndAlso id_y < Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y_bin Then
                            ' The constant-Gamma path in circle mode follows the straight line
                            ' from the first click to the projected point, using this slope and
                            ' intercept. If the projected x equals ix1, the Single division yields
                            ' an infinite or undefined slope, and the count below becomes 0, so
                            ' nothing is sampled.
                            slope = (id_y - iy1) / (id_x - ix1)
                            Yc = iy1 - slope * ix1

                            If ix1 < id_x Then
                                step_line = 1
                            Else

                                step_line = -1
                            End If

                            ' One sample per display pixel of horizontal distance, with step_line
                            ' giving the direction in x.
                            n_pts_line = Math.Abs(id_x - ix1)
                            ReDim tmp_x(0 To n_pts_line - 1)
                            ReDim tmp_int(0 To n_pts_line - 1)
                            .DataGridView1.RowCount = n_pts_line
                        End If


                    End If

                    ' This path keeps the first click's 2Theta and sweeps Gamma from the first
                    ' click's value toward the second's. The bounds test uses the point at the
                    ' second click's Gamma.
                    If Graph_type = "Constant 2Theta" Then


                        id_x = CInt(ix1 * divideByW)
                        id_y = CInt(iy1 * divideByH)
                        id1 = id_x + id_y * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin
                        id_x = CInt(ix2 * divideByW)
                        id_y = CInt(iy2 * divideByH)
                        id2 = id_x + id_y * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin

                        tmp_Gamma = Lo_X_2D.Le_Cliche_Courant.Controle_Gamma(id1)
                        x_g = Lo_X_2D.Le_Cliche_Courant.Controle_Gamma(id2)
                        tmp_2Theta = Lo_X_2D.Le_Cliche_Courant.Tab_2T(id1)
                        Dim tmp_2theta2 As Single

                        tmp_2theta2 = Lo_X_2D.Le_Cliche_Courant.Tab_2T(id2)

                        x_Gamma = Cos(x_g * rad)

                        y_Gamma = Sin(x_g * rad)
                        z_Gamma = Tan(tmp_2Theta * rad)

                        x_2T = Cos(Lo_X_2D.Le_Cliche_Courant.Gonio_Deux_Theta * rad)
                        y_2T = Sin(Lo_X_2D.Le_Cliche_Courant.Gonio_Deux_Theta * rad)
                        XX_val = L_det * (x_2T * z_Gamma * y_Gamma - y_2T) / (x_2T + y_2T * z_Gamma * y_Gamma)
                        Dim YY_val As Single = (-L_det * x_2T + XX_val * y_2T) * z_Gamma * x_Gamma


                        id_x = (CInt(XX_val) + Lo_X_2D.le_Detecteur.X_centre_mm_bin / Lo_X_2D.le_Detecteur.Pixel_Size_X_mm_bin) / divideByW
                        id_y = (CInt(YY_val) + Lo_X_2D.le_Detecteur.Y_centre_mm_bin / Lo_X_2D.le_Detecteur.Pixel_Size_Y_mm_bin) / divideByH


                        If id_x > 0 AndAlso id_y > 0 AndAlso id_x < Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin AndAlso id_y < Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y_bin Then

                            ' Gamma advances 0.2 degree per step, so the count is five times the
                            ' Gamma span. For example, 10 to 30 degrees gives 100 steps covering
                            ' 10.0 to 29.8.
                            If tmp_Gamma > x_g Then
                                step_line = -0.2
                            Else
                                step_line = 0.2
                            End If
                            n_pts_line = 5 * Math.Abs(x_g - tmp_Gamma)
                            ReDim tmp_x(0 To n_pts_line - 1)
                            ReDim tmp_int(0 To n_pts_line - 1)

                            .DataGridView1.RowCount = n_pts_line

                        End If
                    End If

                    For limit1 As Integer = 0 To n_pts_line - 1
                        tmp_x(limit1) = limit1

                        ' Cases 1 to 4 walk the line one pixel at a time on the longer axis. The
                        ' shorter axis advances by the fraction dy_int/dx_int or dx_int/dy_int.
                        ' Case 6 handles all path types when circle mode is set. Position 5 has no
                        ' case and keeps the previous x1 and y1.
                        Select Case Position
                            Case 1
                                ' For example, with Position 1, start (10,50) and extents 30 by
                                ' 10, step k lands at x = 10 + k and y = 50 - k/3, so step 29 is
                                ' at (39, 40.33).
                                If dx_int >= dy_int Then
                                    x1 = (ix1 / dx) + dy * limit1
                                    y1 = iy1 / dx - dz * dy_int / dx_int * limit1
                                Else
                                    x1 = ix1 / dx + dy * dx_int / dy_int * limit1
                                    y1 = iy1 / dx - dz * limit1
                                End If

                            Case 2
                                If dx_int >= dy_int Then
                                    x1 = (ix1 / dx) + dy * limit1
                                    y1 = iy1 / dx + dz * dy_int / dx_int * limit1
                                Else
                                    x1 = ix1 / dx + dy * dx_int / dy_int * limit1
                                    y1 = iy1 / dx + dz * limit1
                                End If

                            Case 3
                                If dx_int >= dy_int Then
                                    x1 = (ix1 / dx) - dy * limit1
                                    y1 = iy1 / dx + dz * dy_int / dx_int * limit1
                                Else
                                    x1 = ix1 / dx - dy * dx_int / dy_int * limit1
                                    y1 = iy1 / dx + dz * limit1
                                End If
                            Case 4
                                If dx_int >= dy_int Then
                                    x1 = (ix1 / dx) - dy * limit1
                                    y1 = iy1 / dx - dz * dy_int / dx_int * limit1
                                Else
                                    x1 = ix1 / dx - dy * dx_int / dy_int * limit1
                                    y1 = iy1 / dx - dz * limit1
                                End If
                            Case 6
                                If Graph_type = "Constant 2Theta" Then

                                    ' Each step moves Gamma by step_line while 2Theta stays at the
                                    ' first click's value. The pair is projected back to a display
                                    ' position with the same formula used for the end point.
                                    x_Gamma = Cos((tmp_Gamma + limit1 * step_line) * rad)
                                    y_Gamma = Sin((tmp_Gamma + limit1 * step_line) * rad)
                                    z_Gamma = Tan(tmp_2Theta * rad)


                                    XX_val = L_det * (x_2T * z_Gamma * y_Gamma - y_2T) / (x_2T + y_2T * z_Gamma * y_Gamma)
                                    Dim YY_val As Single = (-L_det * x_2T + XX_val * y_2T) * z_Gamma * x_Gamma

                                    id_x = (CInt(XX_val) + Lo_X_2D.le_Detecteur.X_centre_mm_bin / Lo_X_2D.le_Detecteur.Pixel_Size_X_mm_bin) / divideByW
                                    id_y = (CInt(YY_val) + Lo_X_2D.le_Detecteur.Y_centre_mm_bin / Lo_X_2D.le_Detecteur.Pixel_Size_Y_mm_bin) / divideByH

                                    ' If the point at this Gamma falls outside the image, the
                                    ' step is skipped.
                                    If id_x > 0 AndAlso id_y > 0 AndAlso id_x < Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin AndAlso id_y < Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y_bin Then
                                        x1 = id_x
                                        y1 = id_y
                                    Else
                                        Continue For
                                    End If
                                End If


                                If Graph_type = "Constant Gamma" Then

                                    ' x advances one display pixel per step from the first click,
                                    ' and y follows the line through the projected point.
                                    x1 = ix1 / dx + step_line * limit1
                                    y1 = slope * x1 + Yc / dx
                                    ' Steps past the second click are sent to (0, 0). That
                                    ' position fails the x2 > 0 test below, so the step is
                                    ' skipped.
                                    If step_line < 0 Then
                                        If x1 < ix2 Then
                                            x1 = 0
                                            y1 = 0
                                        End If
                                    Else
                                        If x1 > ix2 Then
                                            x1 = 0
                                            y1 = 0
                                        End If
                                    End If
                                End If
                                If Graph_type = "Free Circle" Then
                                    Dim xx_c0, yy_c0 As Single

                                    xx_c0 = ix1
                                    yy_c0 = iy1

                                    ' The circle is centred on the first click, and its radius is
                                    ' the distance to the second click. For example, clicks
                                    ' (100,100) and (130,140) give radius 50. With 360 points,
                                    ' step 90 is at angle pi/2, which places it at (100,150).
                                    Dim Radius As Single = Math.Sqrt(((ix2 - ix1) ^ 2 + (iy2 - iy1) ^ 2)) / dx
                                    x1 = (Radius * Math.Cos(2.0 * Math.PI / n_pts_line * limit1)) + xx_c0 / dx
                                    y1 = (Radius * Math.Sin(2.0 * Math.PI / n_pts_line * limit1)) + yy_c0 / dx
                                End If


                        End Select
                        ' The path is tagged with "1" at its start and with "2" and "3" at about
                        ' one and two thirds along. With 360 points these fall on steps 0, 120 and
                        ' 239, since CInt(359/3) = 120 and CInt(718/3) = 239. All other steps get
                        ' a small "o".
                        If limit1 = 0 Then
                            g.DrawString("1", Text_font, Brushes.OrangeRed, New Point(x1 * dx - textSize.Width / 2, y1 * dx - textSize.Height / 2))
                        Else
                            If limit1 = CInt((n_pts_line - 1) / 3) Then
                                g.DrawString("2", Text_font, Brushes.OrangeRed, New Point(x1 * dx - textSize.Width / 2, y1 * dx - textSize.Height / 2))
                            Else
                                If limit1 = CInt((n_pts_line - 1) * 2 / 3) Then
                                    g.DrawString("3", Text_font, Brushes.OrangeRed, New Point(x1 * dx - textSize.Width / 2, y1 * dx - textSize.Height / 2))
                                Else
                                    g.DrawString("o", lbl_font, Brushes.GhostWhite, New Point(x1 * dx - textSize.Width / 2, y1 * dx - textSize.Height / 2))
                                End If
                            End If
                        End If



                        ' The legend is cleared on every step. PixelPointWidth is a custom chart
                        ' property set as a string.
                        .Chart1.Legends.Clear()
                        .Chart1.Series(0).Item("PixelPointWidth") = "20"

                        ' Display coordinates are scaled back to binned image pixels. Steps
                        ' outside the image, including those placed at (0,0), are skipped before
                        ' any sample is read.
                        x2 = x1 * divideByW
                        y2 = y1 * divideByH
                        If x2 > 0 AndAlso x2 < Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin AndAlso y2 > 0 AndAlso y2 < Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_Y_bin Then
                            ' point_i is an Integer, so the Single index x2 + y2 * width is
                            ' rounded when assigned. It then addresses the same linear layout used
                            ' for id1 and id2.
                            point_i = x2 + y2 * Lo_X_2D.Le_Cliche_Courant.Nb_Pixel_X_bin
                            ' Color_Channel selects what the profile shows. 1 is intensity, 2 is
                            ' 2Theta, 3 is Gamma, 4 is azimuth and 5 is inclination, all read at
                            ' the same pixel. The 2Theta and Gamma columns of the table are read
                            ' separately below.
                            Select Case Lo_X_2D.Color_Channel

                                Case 1
                                    int = Lo_X_2D.Le_Cliche_Courant.Intensite(point_i)
                                Case 2
                                    int = Lo_X_2D.Le_Cliche_Courant.Tab_2T(point_i)
                                Case 3
                                    int = Lo_X_2D.Le_Cliche_Courant.Controle_Gamma(point_i)
                                Case 4
                                    int = Lo_X_2D.Le_Cliche_Courant.Controle_Azi(point_i)
                                Case 5
                                    int = Lo_X_2D.Le_Cliche_Courant.Controle_Decli(point_i)
                            End Select
                            pt_Gamma = Lo_X_2D.Le_Cliche_Courant.Controle_Gamma(point_i)
                            pt_2Theta = Lo_X_2D.Le_Cliche_Courant.Tab_2T(point_i)
                        Else
                            Continue For
                        End If


                        ' A sample of -0.9 or less takes the Else branch and is charted as a black
                        ' zero point without a table row.
                        If tmp_Azimuth > -0.9 And tmp_inclination > -0.9 And int > -0.9 Then
                            Dim len1, len2, len3, len_tot As Single

                            len1 = Cos(tmp_inclination * rad)
                            len2 = Sin(tmp_inclination * rad)
                            len3 = Cos(tmp_Azimuth * rad)

                            len_tot = Math.Sqrt(len1 * len1 + len2 * len2 + len3 * len3)
                            If last_len = 0 Then last_len = 1
                            If chi_start < tmp_Azimuth Then chi_start = tmp_Azimuth
                            If phi_start < tmp_inclination Then phi_start = tmp_inclination
                            If chi_end > tmp_Azimuth Then chi_end = tmp_Azimuth
                            If phi_end > tmp_inclination Then phi_end = tmp_inclination
                            ' The empty Then branch leaves a step unrecorded. The Else branch
                            ' writes the sample as chart point, table row and tmp_int entry, all
                            ' at index point_chart - 1, so the three stay aligned.
                            If (ACos((len1 * last_x + len2 * last_y + len3 * last_z) / len_tot / last_len) / rad < rotation_angle And Round(last_val, 2) = Round(int, 2)) Then
                            Else
                                point_chart = point_chart + 1
                                Line_profile_value = int
                                tmp_int(point_chart - 1) = int
                                Dim pt_col As System.Drawing.Color = Color.GhostWhite

                                ' The rounded angles and value of the recorded sample are kept for
                                ' the comparison on the next step.
                                Dim class_inclination As Single = Math.Round(tmp_inclination, 0)
                                Dim class_azimuth As Single = Math.Round(tmp_Azimuth, 0)
                                last_val = Math.Round(int, 2)
                                last_x = Cos(class_inclination * rad)
                                last_y = Sin(class_inclination * rad)
                                last_z = Cos(class_azimuth * rad)
                                last_len = Math.Sqrt(last_x * last_x + last_y * last_y + last_z * last_z)
                                ' The table row holds the pixel's 2Theta and Gamma to one decimal
                                ' and the chosen channel value to two.
                                .DataGridView1.Rows(point_chart - 1).Cells(0).Value = Math.Round(pt_2Theta, 1)
                                .DataGridView1.Rows(point_chart - 1).Cells(1).Value = Math.Round(pt_Gamma, 1)
                                .DataGridView1.Rows(point_chart - 1).Cells(2).Value = Math.Round(Line_profile_value, 2)

                                .Chart1.Series(0).Points.AddY(Line_profile_value)
                                .Chart1.Series(0).Points.ElementAt(.Chart1.Series(0).Points.Count - 1).Color = pt_col
                            End If
                        Else
                            ' A zero placeholder keeps the chart and tmp_int counting this step,
                            ' so the statistics include it as 0.
                            Line_profile_value = 0
                            point_chart = point_chart + 1
                            tmp_int(point_chart - 1) = 0
                            .Chart1.Series(0).Points.AddY(Line_profile_value)
                            .Chart1.Series(0).Points.ElementAt(.Chart1.Series(0).Points.Count - 1).Color = Color.Black
                        End If

                        If point_chart = 0 Then Exit Sub


                        ' Max, min and sum track the raw sample, including values that were
                        ' charted as zero.
                        If Int_max < int Then Int_max = int

                        If Int_min > int Then Int_min = int
                        i_sum = i_sum + int
                    Next limit1
                    ' The Graphics object is released once all markers are drawn.
                    g.Dispose()


                    .DataGridView1.Columns(0).HeaderText = "2Theta"
                    .DataGridView1.Columns(1).HeaderText = "Gamma"

                    ' The third column header follows the same Color_Channel codes used when
                    ' sampling.
                    Select Case Lo_X_2D.Color_Channel
                        Case 1
                            .DataGridView1.Columns(2).HeaderText = "Int."
                        Case 2
                            .DataGridView1.Columns(2).HeaderText = "2Theta"

                        Case 3
                            .DataGridView1.Columns(2).HeaderText = "Gamma"

                        Case 4
                            .DataGridView1.Columns(2).HeaderText = "Azimuth"

                        Case 5
                            .DataGridView1.Columns(2).HeaderText = "Inclination"

                    End Select


                    ' This is reached with point_chart 0 when no step was sampled.
                    If point_chart = 0 Then nbclick = 0 : Exit Sub

                    ' The table keeps point_chart rows, and the statistics use the same count
                    ' (calcecartype takes the last index, point_chart - 1).
                    .DataGridView1.RowCount = point_chart

                    ' calcecartype receives the last used index, so the statistics cover exactly
                    ' the point_chart recorded entries of tmp_int. Entries beyond that index are
                    ' ignored.
                    t = calcecartype(tmp_int, point_chart - 1)

                    .Chart1.ChartAreas(0).AxisX.Title = "Points"

                    Select Case Lo_X_2D.Color_Channel

                        Case 1
                            .Chart1.ChartAreas(0).AxisY.Title = "Intensity"
                        Case 2
                            .Chart1.ChartAreas(0).AxisY.Title = "2Theta"
                        Case 3
                            .Chart1.ChartAreas(0).AxisY.Title = "Gamma"
                        Case 4
                            .Chart1.ChartAreas(0).AxisY.Title = "Azimuth"
                        Case 5
                            .Chart1.ChartAreas(0).AxisY.Title = "Inclination"
                    End Select


                    ' The x axis counts recorded points, not pixels or degrees.
                    .Chart1.ChartAreas(0).AxisX.Maximum = point_chart
                    .Chart1.ChartAreas(0).AxisX.Minimum = 0

                    ' The y axis gets 10% headroom above the largest sample. For example, a
                    ' maximum of 250 gives an axis top of 275. A maximum of 0.01 or less falls
                    ' back to 1.
                    If Int_max > 0.01 Then
                        .Chart1.ChartAreas(0).AxisY.Maximum = Math.Round(Int_max * 1.1, 2)
                    Else
                        .Chart1.ChartAreas(0).AxisY.Maximum = 1
                    End If
                    .Chart1.ChartAreas(0).AxisY.Minimum = 0
                    Dim pt_average As Single
                    pt_average = i_sum / n_pts_line
                    ' Max and min come from the running raw values, while the deviation and
                    ' average come from the statistics over the recorded points.
                    .lbl_Max.Text = "Maximum Value = " & Math.Round(Int_max, 2).ToString
                    .lbl_min.Text = "Minimum Value = " & Math.Round(Int_min, 2).ToString
                    .lbl_total.Text = "Standard Deviation = " & Math.Round(t.Ecartype, 2).ToString
                    .lbl_average.Text = "Average Value = " & Math.Round(t.Moyenne, 2).ToString
                    .Lbl_hkl_section.Text = "File : " & Lo_X_2D.Le_Cliche_Courant.Nom_Fichier
                    ' About 15 divisions are shown on each axis. For example, 301 points gives an
                    ' x interval of 20, and a maximum of 300 gives a y interval of 20.
                    .Chart1.ChartAreas(0).AxisX.Interval = Math.Round((point_chart - 1) / 15, 0)
                    .Chart1.ChartAreas(0).AxisY.Interval = Math.Round(Math.Max(Int_max, 0) / 15, 2)


                    .lbl_Max.Visible = True
                    .lbl_min.Visible = True
                    .lbl_total.Visible = True
                    .lbl_average.Visible = True


                    Dim c1 As Color = Color.FromArgb(255, Math.Min(Public_Functions.jetcolorbar(red, green, Int_min).R + 30, 255),
                                                         Math.Min(Public_Functions.jetcolorbar(red, green, Int_min).G + 30, 255),
                                                         Math.Min(Public_Functions.jetcolorbar(red, green, Int_min).B + 30, 255))
                    c1 = Color.GhostWhite
                    .lbl_min.ForeColor = c1
                    .lbl_Max.ForeColor = c1

                    .lbl_total.ForeColor = Color.GhostWhite
                    .lbl_average.ForeColor = Color.GreenYellow

                    ' Series 1 to 3 are horizontal lines spanning the whole x range, at mean minus
                    ' deviation, mean plus deviation, and the mean. The mean line is drawn thicker
                    ' and in a different colour.
                    .Chart1.Series.Add(CStr(1))
                    .Chart1.Series.Add(CStr(2))
                    .Chart1.Series.Add(CStr(3))
                    .Chart1.Series(1).Points.AddXY(0, t.Moyenne - t.Ecartype)
                    .Chart1.Series(1).Points.AddXY(point_chart, t.Moyenne - t.Ecartype)
                    .Chart1.Series(2).Points.AddXY(0, t.Moyenne + t.Ecartype)
                    .Chart1.Series(2).Points.AddXY(point_chart, t.Moyenne + t.Ecartype)
                    .Chart1.Series(3).Points.AddXY(0, t.Moyenne)
                    .Chart1.Series(3).Points.AddXY(point_chart, t.Moyenne)
                    .Chart1.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    .Chart1.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    .Chart1.Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    .Chart1.Series(1).Color = Color.GhostWhite
                    .Chart1.Series(2).Color = Color.GhostWhite
                    .Chart1.Series(3).Color = Color.GreenYellow
                    .Chart1.Series(1).BorderWidth = 2
                    .Chart1.Series(2).BorderWidth = 2
                    .Chart1.Series(3).BorderWidth = 4
                    ' Resetting the counter and the start point here means the next call begins a
                    ' new profile with a first click.
                    nbclick = 0
                    ix1 = 0
                    iy1 = 0

                    ' The profile itself is shown as separate circular markers rather than a
                    ' connected line.
                    .Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Point
                    .Chart1.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                    .Chart1.Series(0).MarkerBorderColor = Color.Black
                    .Chart1.Series(0).MarkerSize = 7
                    .DataGridView1.Columns(0).Width = 50
                    .DataGridView1.Columns(1).Width = 50
                    .DataGridView1.Columns(2).Width = 50

                    instantgraph.Focus()
            End Select

            ' This styling runs after both the first and the second click. The first click
            ' therefore also shows the cleared chart and the table.
            .Chart1.Series(0).SmartLabelStyle.CalloutLineColor = System.Drawing.Color.FromArgb(255, 239, 236, 202)

            .Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = System.Drawing.Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = System.Drawing.Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisX.MajorTickMark.LineColor = System.Drawing.Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisY.MajorTickMark.LineColor = System.Drawing.Color.FromArgb(255, 239, 236, 202)

            .Chart1.ChartAreas(0).AxisX.TitleForeColor = System.Drawing.Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisY.TitleForeColor = System.Drawing.Color.FromArgb(255, 239, 236, 202)

            .Chart1.ChartAreas(0).AxisX.LineColor = System.Drawing.Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisY.LineColor = System.Drawing.Color.FromArgb(255, 239, 236, 202)
            .Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(255, 239, 236, 202)

            .DataGridView1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


            .DataGridView1.Visible = True
            .Chart1.Visible = True


        End With

        Finally
            lbl_font.Dispose()
            Text_font.Dispose()
        End Try
    End Sub
End Class
