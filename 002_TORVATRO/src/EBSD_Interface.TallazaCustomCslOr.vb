Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Management
Imports Accord.Video.FFMPEG
Imports Accord.Math
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting
Imports NationalInstruments
Imports System.Math
Imports LiveCharts
Imports LiveCharts.Wpf
Imports LiveCharts.WinForms
Imports HDF5DotNet
Imports PureHDF
Imports PureHDF.Filters
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

#Region "Drawing"


#Region "TALLAZA Layer"

    ''' <summary>
    ''' Selecting Custom in Layer pane
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub RB_TALLAZA_CUSTOM_THICKNESS_CheckedChanged(sender As Object, e As EventArgs) Handles RB_TALLAZA_CUSTOM_THICKNESS.CheckedChanged
        ' The size box can only be edited while the Custom thickness option is selected; any other
        ' choice disables it again.
        If RB_TALLAZA_CUSTOM_THICKNESS.Checked Then
            NUD_sizebound.Enabled = True
        Else
            NUD_sizebound.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' draw the custom graphic layer (grey scalebar values or color boundary values a defined in the left list)
    ''' </summary>
    ''' <param name="g"> the drawing to work on</param>
    ''' <param name="pos_X"> the positioning of the overlay on the image (unit: image initial real pixels)</param>
    ''' <param name="pos_Y"> the positioning of the overlay on the image (unit: image initial real pixels)</param>
    ''' <param name="scale"> the scale of the displayed image (unit: image initial real pixels)</param>
    ''' <remarks></remarks>
    Private Sub draw_TALLAZA_custom(ByVal g As Graphics, ByVal pos_X As Single, ByVal pos_Y As Single, ByVal scale As Integer, Optional ByVal PGB As Boolean = False, Optional ByVal i_step As Integer = 0, Optional ByVal n_step As Integer = 0)

        'Activation du wait cursor
        Me.Cursor = Cursors.WaitCursor

        'Définition des variables
        Dim a As Single  'grid length in pixels.

        Dim longeur As Single 'linethickness

        Dim res As Single

        ' The background image is fitted on its longer side, so cells per pixel come from that
        ' side. For example, a 1200 px wide image over NbpixX = 400 gives res = 3.
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            res = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX 'resolution of the picturebox in addiaed pixels. 
        Else
            res = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY 'resolution of the picturebox in addiaed pixels. 
        End If
        ' a is the side of one map cell on the drawing surface. With res = 3 and scale = 2, a = 6,
        ' and every segment endpoint below is a multiple of 6.
        a = res * scale

        Dim l_triple As Single
        ' The triple point size follows the mean grain size. For example, width 1000 and nbgrain
        ' 100 give 1000 / 10 / 8 = 12.5, which is then multiplied by scale and the size box value.
        l_triple = PictureBox1.BackgroundImage.Width / Math.Sqrt(nbgrain) / 8 * scale * NUD_triple_size.Value

        Dim triple_fill As SolidBrush
        triple_fill = New SolidBrush(Color.FromArgb(96, Color.GreenYellow))
        triple_fill = New SolidBrush(Color.FromArgb(255, Color.Red))

        Dim i As Integer

        Dim color_def1 As Single
        Dim color_def2 As Single


        ' This is only a starting pen. Each enabled range below replaces it with its own colour
        ' and thickness.
        Dim GB As Pen = New Pen(Color.FromArgb(255, Color.Red), Convert.ToSingle(NUD_Size_Bound_Global.Value))

        Dim Triple As Pen = New Pen(Color.FromArgb(255, Color.White), 1)

        Dim min_x As Single
        Dim max_x As Single

        Dim min_y As Single
        Dim max_y As Single

        Dim couleur_default As Color

        ' Slots 0 to 5 of the colour, thickness, minimum and maximum arrays all describe the same
        ' range row of the panel, so the six arrays must stay in the same order.
        Dim couleurs(5) As Color
        couleurs(0) = btn_color1.BackColor
        couleurs(1) = btn_color2.BackColor
        couleurs(2) = btn_color3.BackColor
        couleurs(3) = btn_color4.BackColor
        couleurs(4) = btn_color5.BackColor
        couleurs(5) = btn_color6.BackColor


        Dim epaisseurs(5) As Integer
        epaisseurs(0) = NUD_Th_1.Value
        epaisseurs(1) = NUD_Th_2.Value
        epaisseurs(2) = NUD_Th_3.Value
        epaisseurs(3) = NUD_Th_4.Value
        epaisseurs(4) = NUD_Th_5.Value
        epaisseurs(5) = NUD_Th_6.Value

        Dim bornes_min(5) As Single
        ' The limits are entered in degrees but compared with ttheta in radians. For example, 15
        ' becomes 0.2618.
        bornes_min(0) = NUD_colorboundmin1.Value * PI / 180
        bornes_min(1) = NUD_colorboundmin2.Value * PI / 180
        bornes_min(2) = NUD_colorboundmin3.Value * PI / 180
        bornes_min(3) = NUD_colorboundmin4.Value * PI / 180
        bornes_min(4) = NUD_colorboundmin5.Value * PI / 180
        bornes_min(5) = NUD_colorboundmin6.Value * PI / 180

        Dim bornes_max(5) As Single
        bornes_max(0) = NUD_colorboundmax1.Value * PI / 180
        bornes_max(1) = NUD_colorboundmax2.Value * PI / 180
        bornes_max(2) = NUD_colorboundmax3.Value * PI / 180
        bornes_max(3) = NUD_colorboundmax4.Value * PI / 180
        bornes_max(4) = NUD_colorboundmax5.Value * PI / 180
        bornes_max(5) = NUD_colorboundmax6.Value * PI / 180

        Dim nombre_couches_rouge As Integer = 0

        If CB_colorbound1.Checked Then nombre_couches_rouge += 1
        If CB_colorbound2.Checked Then nombre_couches_rouge += 1
        If CB_colorbound3.Checked Then nombre_couches_rouge += 1
        If CB_colorbound4.Checked Then nombre_couches_rouge += 1
        If CB_colorbound5.Checked Then nombre_couches_rouge += 1
        If CB_colorbound6.Checked Then nombre_couches_rouge += 1

        If PGB Then debut_PGB("Plotting GB Custom Layer", i_step, n_step)

        For i_x = 0 To (lo_EBSD.NbpixX - 1) Step 1 'on parcourt toutes les colonnes dans le sens des x
            For i_y = 0 To (lo_EBSD.NbpixY - 1) Step 1 'puis les lignes dans le sens des y
                ' ttheta is indexed row-major, while Phase takes (x, y). For example, with NbpixX
                ' = 400, cell (5, 2) gives i = 2 * 400 + 5 = 805.
                i = (i_y * lo_EBSD.NbpixX) + i_x

                If PGB Then active_PGB(i, lo_EBSD.nbpix, i_step, n_step)

                ' Every enabled range is tested on its own. A misorientation inside several
                ' overlapping ranges is drawn once per range, and the highest slot ends up on top.
                For param = 0 To 5 Step 1
                    couleur_default = couleurs(param)
                    color_def1 = bornes_min(param)
                    color_def2 = bornes_max(param)
                    longeur = epaisseurs(param)

                    Select Case param
                        Case 0
                            ' A disabled range jumps past its drawing but still reaches the phase
                            ' edge step below, so that step runs for every slot, disabled or not.
                            If Not CB_colorbound1.Checked Then GoTo couche_suivante
                        Case 1
                            If Not CB_colorbound2.Checked Then GoTo couche_suivante
                        Case 2
                            If Not CB_colorbound3.Checked Then GoTo couche_suivante
                        Case 3
                            If Not CB_colorbound4.Checked Then GoTo couche_suivante
                        Case 4
                            If Not CB_colorbound5.Checked Then GoTo couche_suivante
                        Case 5
                            If Not CB_colorbound6.Checked Then GoTo couche_suivante
                    End Select

                    ' The interval is half-open, [min, max). A value equal to one range's maximum
                    ' falls into the range that starts there. Column 0 of ttheta is the edge
                    ' shared with the cell to the right.
                    If lo_EBSD.ttheta(i, 0) >= color_def1 And lo_EBSD.ttheta(i, 0) < color_def2 Then 'we check if the oris bound for a line becomme default is respected

                        GB.Dispose()
                        GB = New Pen(Color.FromArgb(255, couleur_default), longeur)

                        ' The last column has no right neighbour, and skipping it keeps Phase(i_x
                        ' + 1, ...) inside the array.
                        If i_x + 1 < lo_EBSD.NbpixX Then
                            ' A segment is drawn when at least one of the two cells has a non-zero
                            ' phase. It is skipped only when both are zero.
                            If lo_EBSD.Phase(i_x + 1, i_y) <> 0 Or lo_EBSD.Phase(i_x, i_y) <> 0 Then
                                min_x = (i_x + 1) * a
                                min_y = i_y * a
                                max_y = (i_y + 1) * a
                                ' This is a vertical segment on the right edge of the cell, at x =
                                ' (i_x + 1) * a, spanning one cell height.
                                g.DrawLine(GB, min_x, min_y, min_x, max_y)
                            End If
                        End If

                    End If

                    ' Column 1 of ttheta is the edge shared with the cell below. It is drawn as a
                    ' horizontal segment at y = (i_y + 1) * a.
                    If lo_EBSD.ttheta(i, 1) >= color_def1 And lo_EBSD.ttheta(i, 1) < color_def2 Then  'we check if the oris bound for a line becomme default is respected

                        GB.Dispose()
                        GB = New Pen(Color.FromArgb(255, couleur_default), longeur)

                        ' The last row has no lower neighbour, and this check keeps Phase(..., i_y
                        ' + 1) in range.
                        If i_y + 1 < lo_EBSD.NbpixY Then
                            If lo_EBSD.Phase(i_x, i_y + 1) <> 0 Or lo_EBSD.Phase(i_x, i_y) <> 0 Then
                                min_x = i_x * a
                                max_x = (i_x + 1) * a
                                min_y = (i_y + 1) * a
                                g.DrawLine(GB, min_x, min_y, max_x, min_y)
                            End If
                        End If

                    End If

couche_suivante:
                    ' Cells with a positive phase on the outer rows and columns get their outer
                    ' edges outlined in the phase colour. Inner edges are covered only by the
                    ' range boundaries above.
                    If lo_EBSD.Phase(i_x, i_y) > 0 Then
                        Dim couleur_phase As Color
                        couleur_phase = btn_color_phase.BackColor

                        Dim GB_phase = New Pen(Color.FromArgb(255, couleur_phase), Convert.ToSingle(NUD_Th_phase.Value))

                        'Gestion des bords 
                        If i_x = lo_EBSD.NbpixX - 1 Then
                            min_x = (i_x + 1) * a
                            min_y = i_y * a
                            max_y = (i_y + 1) * a
                            g.DrawLine(GB_phase, min_x, min_y, min_x, max_y)
                        End If

                        If i_x = 0 Then
                            min_x = (i_x) * a
                            min_y = i_y * a
                            max_y = (i_y + 1) * a
                            g.DrawLine(GB_phase, min_x, min_y, min_x, max_y)
                        End If

                        If i_y = 0 Then
                            min_x = (i_x) * a
                            max_x = (i_x + 1) * a
                            min_y = i_y * a
                            g.DrawLine(GB_phase, min_x, min_y, max_x, min_y)
                        End If

                        If i_y = lo_EBSD.NbpixY - 1 Then
                            min_x = (i_x) * a
                            max_x = (i_x + 1) * a
                            min_y = (i_y + 1) * a
                            g.DrawLine(GB_phase, min_x, min_y, max_x, min_y)
                        End If

                    End If

                Next

            Next
        Next

        ' The Graphics passed in is disposed here, so the caller must not draw on it again after
        ' this call.
        g.Flush()
        g.Dispose()  'on libère les ressources

        If PGB And n_step = i_step Or n_step = 0 Then fin_PGB()

        'On cache le wait cursor
        Me.Cursor = Cursors.Default  'on lui redonne la forme par defaut
    End Sub

#End Region


#Region "CSL Overlay"

    ''' <summary>
    ''' draw the csl_detected color overlay
    ''' </summary>
    ''' <param name="pos_X"> the positioning of the overlay on the image (unit: image initial real pixels)</param>
    ''' <param name="pos_Y"> the positioning of the overlay on the image (unit: image initial real pixels)</param>
    ''' <param name="scale"> the scale of the displayed image (unit: image initial real pixels)</param>
    ''' <remarks></remarks>
    Public Sub draw_TALLAZA_CSL(ByVal g As Graphics, ByVal pos_X As Single, ByVal pos_Y As Single, ByVal scale As Integer, ByVal csl_col As Array, ByVal CSL_detect_D As Array, ByVal CSL_detect_B As Array)

        'Activation du wait cursor
        Me.Cursor = Cursors.WaitCursor

        'Définition des variables
        Dim a As Single  'grid length in pixels.

        Dim res As Single
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            res = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX 'resolution of the picturebox in addiaed pixels. 
        Else
            res = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY 'resolution of the picturebox in addiaed pixels. 
        End If
        a = res * scale

        Dim l_triple As Single
        l_triple = PictureBox1.BackgroundImage.Width / Math.Sqrt(nbgrain) / 8 * scale * NUD_triple_size.Value

        Dim i As Integer


        'Default colors and sizes from Nud value
        Dim GB As Pen
        ' The default thickness is half a cell, capped at 12. For example, a = 6 gives 3 and a =
        ' 40 gives 12.
        Dim defaut_thick = Math.Min(a / 2, 12) 'max thickness of 12 pixel
        ' A custom thickness from the detection form replaces the default, and the 12 px cap does
        ' not apply to it.
        If CSL_Detection.RB_TALLAZA_CUSTOM_THICKNESS.Checked Then defaut_thick = CSL_Detection.NUD_sizebound.Value
        GB = New Pen(Color.FromArgb(255, Color.Red), defaut_thick)

        Dim min_x As Single
        Dim max_x As Single
        Dim min_y As Single
        Dim max_y As Single

        For i_x = 0 To (lo_EBSD.NbpixX - 1) Step 1 'going along the horizontal first
            For i_y = 0 To (lo_EBSD.NbpixY - 1) Step 1
                ' The detection arrays use the same row-major index as ttheta: i = i_y * NbpixX +
                ' i_x.
                i = (i_y * lo_EBSD.NbpixX) + i_x

                'NOTE: this is not an optimal method to draw lines. We redraw 2 lines per pixel. Best would be to iterate through segments only but this would require more code. In the future
                ' Basically for each pixel, we draw horizontal segments hs(i - 1, i) lines and vertical vs(i-line_size,i) lines where i-1 is the previous pixel and line_size the previous line of pixel
                ' we only draw hs(i - 1, i) if is of different csl index. However, each line is composed of 1 line component and 1 or 2 triple points. 
                ' Hence, when using hs(i-1, i), we need to draw the 3 vs (std::array size 3) arount the vertex. If yes:
                ' tamponhs = hs(i-1,i), if different from previous boundary
                ' tampon hs(i-1-line_size,i-1), if different from previous boundary
                ' We also assume that (i-1) (i) (i-1-line_size) (i-line_size) cannot be of the same CSL index due to dual grain orientations. 

                'Left boundary line
                If CSL_detect_D(i).id > -1 Then
                    ' An id of -1 or below means no detected boundary on that edge. Otherwise the
                    ' id picks the colour in csl_col, so csl_col must hold an entry for every id
                    ' that detection can return. The segment lies on the right edge, x = (i_x + 1)
                    ' * a.
                    GB.Dispose()
                    GB = New Pen(Color.FromArgb(255, csl_col(CSL_detect_D(i).id)), defaut_thick)

                    If i_x + 1 < lo_EBSD.NbpixX Then
                        If lo_EBSD.Phase(i_x + 1, i_y) <> 0 Or lo_EBSD.Phase(i_x, i_y) <> 0 Then
                            min_x = (i_x + 1) * a
                            min_y = i_y * a
                            max_y = (i_y + 1) * a

                            g.DrawLine(GB, min_x, min_y, min_x, max_y)
                        End If
                    End If

                End If

                'Top boundary line
                If CSL_detect_B(i).id > -1 Then
                    ' CSL_detect_B describes the edge shared with the cell below, drawn
                    ' horizontally at y = (i_y + 1) * a.
                    GB.Dispose()
                    GB = New Pen(Color.FromArgb(255, csl_col(CSL_detect_B(i).id)), defaut_thick)

                    If i_y + 1 < lo_EBSD.NbpixY Then
                        If lo_EBSD.Phase(i_x, i_y + 1) <> 0 Or lo_EBSD.Phase(i_x, i_y) <> 0 Then
                            min_x = i_x * a
                            min_y = (i_y + 1) * a
                            max_x = (i_x + 1) * a

                            g.DrawLine(GB, min_x, min_y, max_x, min_y)
                        End If
                    End If


                End If

            Next
        Next

        g.Flush()
        g.Dispose()  'on libère les ressources

        'On cache le wait cursor
        Me.Cursor = Cursors.Default  'on lui redonne la forme par defaut
    End Sub

    ''' <summary>
    ''' Draw orientation relationships layer on 
    ''' </summary>
    ''' <param name="g"></param>
    ''' <param name="pos_X"></param>
    ''' <param name="pos_Y"></param>
    ''' <param name="scale"></param>
    ''' <param name="csl_col"></param>
    ''' <param name="CSL_detect_D"></param>
    ''' <param name="CSL_detect_B"></param>
    Public Sub draw_TALLAZA_OR_nearest(ByVal g As Graphics, ByVal pos_X As Single, ByVal pos_Y As Single, ByVal scale As Integer, ByVal csl_col As Array, ByVal CSL_detect_D As Array, ByVal CSL_detect_B As Array)

        'Activation du wait cursor
        Me.Cursor = Cursors.WaitCursor


        'Définition des variables
        Dim a As Single  'grid length in pixels.

        Dim res As Single
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            res = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX 'resolution of the picturebox in addiaed pixels. 
        Else
            res = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY 'resolution of the picturebox in addiaed pixels. 
        End If
        a = res * scale

        Dim l_triple As Single
        l_triple = PictureBox1.BackgroundImage.Width / Math.Sqrt(nbgrain) / 8 * scale * NUD_triple_size.Value

        Dim i As Integer


        'Default colors and sizes from Nud value
        Dim GB As Pen
        Dim defaut_thick = Math.Min(a / 2, 12) 'max thickness of 12 pixel
        ' The thickness override here comes from the orientation relationship form, not from the
        ' detection form.
        If EBSD_Orientation_Relationship.RB_TALLAZA_CUSTOM_THICKNESS.Checked Then defaut_thick = EBSD_Orientation_Relationship.NUD_sizebound.Value
        GB = New Pen(Color.FromArgb(255, Color.Red), defaut_thick)

        Dim min_x As Single
        Dim max_x As Single
        Dim min_y As Single
        Dim max_y As Single

        For i_x = 0 To (lo_EBSD.NbpixX - 1) Step 1 'going along the horizontal first
            For i_y = 0 To (lo_EBSD.NbpixY - 1) Step 1
                i = (i_y * lo_EBSD.NbpixX) + i_x

                'NOTE: this is not an optimal method to draw lines. We redraw 2 lines per pixel. Best would be to iterate through segments only but this would require more code. In the future
                ' Basically for each pixel, we draw horizontal segments hs(i - 1, i) lines and vertical vs(i-line_size,i) lines where i-1 is the previous pixel and line_size the previous line of pixel
                ' we only draw hs(i - 1, i) if is of different csl index. However, each line is composed of 1 line component and 1 or 2 triple points. 
                ' Hence, when using hs(i-1, i), we need to draw the 3 vs (std::array size 3) arount the vertex. If yes:
                ' tamponhs = hs(i-1,i), if different from previous boundary
                ' tampon hs(i-1-line_size,i-1), if different from previous boundary
                ' We also assume that (i-1) (i) (i-1-line_size) (i-line_size) cannot be of the same CSL index due to dual grain orientations. 

                'Left boundary line
                If CSL_detect_D(i).id > -1 Then
                    ' The id indexes csl_col exactly as in draw_TALLAZA_CSL. Values of -1 or below
                    ' leave the edge undrawn.
                    GB.Dispose()
                    GB = New Pen(Color.FromArgb(255, csl_col(CSL_detect_D(i).id)), defaut_thick)

                    If i_x + 1 < lo_EBSD.NbpixX Then
                        If lo_EBSD.Phase(i_x + 1, i_y) <> 0 Or lo_EBSD.Phase(i_x, i_y) <> 0 Then
                            min_x = (i_x + 1) * a
                            min_y = i_y * a
                            max_y = (i_y + 1) * a

                            g.DrawLine(GB, min_x, min_y, min_x, max_y)
                        End If
                    End If

                End If

                'Top boundary line
                If CSL_detect_B(i).id > -1 Then
                    GB.Dispose()
                    GB = New Pen(Color.FromArgb(255, csl_col(CSL_detect_B(i).id)), defaut_thick)

                    If i_y + 1 < lo_EBSD.NbpixY Then
                        If lo_EBSD.Phase(i_x, i_y + 1) <> 0 Or lo_EBSD.Phase(i_x, i_y) <> 0 Then
                            min_x = i_x * a
                            min_y = (i_y + 1) * a
                            max_x = (i_x + 1) * a

                            g.DrawLine(GB, min_x, min_y, max_x, min_y)
                        End If
                    End If


                End If

            Next
        Next

        g.Flush()
        g.Dispose()  'on libère les ressources

        'On cache le wait cursor
        Me.Cursor = Cursors.Default  'on lui redonne la forme par defaut
    End Sub

    ''' <summary>
    ''' Draw orientation relationships layer on 
    ''' </summary>
    ''' <param name="g"></param>
    ''' <param name="pos_X"></param>
    ''' <param name="pos_Y"></param>
    ''' <param name="scale"></param>
    ''' <param name="deso_D"></param>
    ''' <param name="deso_B"></param>
    ''' <param name="l_OR_D"></param>
    ''' <param name="l_OR_B"></param>
    ''' <param name="l_OR"></param>
    ''' <param name="minbound"></param>
    ''' <param name="maxbound"></param>
    Public Sub draw_TALLAZA_OR(ByVal g As Graphics, ByVal pos_X As Single, ByVal pos_Y As Single, ByVal scale As Integer, ByVal deso_D As Single(), ByVal deso_B As Single(), ByVal l_OR_D As Integer(), ByVal l_OR_B As Integer(), ByVal l_OR As Integer, ByVal minbound As Single, ByVal maxbound As Single)
        'Activation du wait cursor
        Me.Cursor = Cursors.WaitCursor


        'Définition des variables
        Dim a As Single  'grid length in pixels.

        Dim res As Single
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            res = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX 'resolution of the picturebox in addiaed pixels. 
        Else
            res = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY  'résolution de la picture box en pixels additionnels
        End If
        a = res * scale

        Dim l_triple As Single
        l_triple = PictureBox1.BackgroundImage.Width / Math.Sqrt(nbgrain) / 8 * scale * NUD_triple_size.Value

        Dim i As Integer


        'Default colors and sizes from Nud value
        Dim GB As Pen
        Dim defaut_thick = Math.Min(a / 2, 12) 'max thickness of 12 pixel
        If EBSD_Orientation_Relationship.RB_TALLAZA_CUSTOM_THICKNESS.Checked Then defaut_thick = EBSD_Orientation_Relationship.NUD_sizebound.Value
        GB = New Pen(Color.FromArgb(255, Color.Red), defaut_thick)

        Dim min_x As Single
        Dim max_x As Single
        Dim min_y As Single
        Dim max_y As Single

        Dim couleur_default As Color

        ' The colours and the positions come from the same colour bar settings and must have the
        ' same length, because both feed the ColorBlend below.
        Dim colorpal As Color() = Public_Functions.Get_Colorbars_Structure(300, 100, colorbar_OR.name, colorbar_OR.Reverse, colorbar_OR.custom_color1, colorbar_OR.custom_color2, colorbar_OR.mono_color, colorbar_OR.progression_type).couleurs
        Dim colorpos As Single() = Public_Functions.Get_Colorbars_Structure(300, 100, colorbar_OR.name, colorbar_OR.Reverse, colorbar_OR.custom_color1, colorbar_OR.custom_color2, colorbar_OR.mono_color, colorbar_OR.progression_type).intervals


        ' This keeps only the misorientations that are actually drawn, with index 0 for right
        ' edges and 1 for lower edges. Edges that are not drawn stay 0, so the histogram reflects
        ' the drawn boundaries only.
        Dim deso_D_tampon(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1, 1) As Single



        For i_x = 0 To (lo_EBSD.NbpixX - 1) Step 1 'going along the horizontal first
            For i_y = 0 To (lo_EBSD.NbpixY - 1) Step 1
                i = (i_y * lo_EBSD.NbpixX) + i_x

                'NOTE: this is not an optimal method to draw lines. We redraw 2 lines per pixel. Best would be to iterate through segments only but this would require more code. In the future
                ' Basically for each pixel, we draw horizontal segments hs(i - 1, i) lines and vertical vs(i-line_size,i) lines where i-1 is the previous pixel and line_size the previous line of pixel
                ' we only draw hs(i - 1, i) if is of different csl index. However, each line is composed of 1 line component and 1 or 2 triple points. 
                ' Hence, when using hs(i-1, i), we need to draw the 3 vs (std::array size 3) arount the vertex. If yes:
                ' tamponhs = hs(i-1,i), if different from previous boundary
                ' tampon hs(i-1-line_size,i-1), if different from previous boundary
                ' We also assume that (i-1) (i) (i-1-line_size) (i-line_size) cannot be of the same CSL index due to dual grain orientations. 

                'Left boundary line
                If l_OR_D(i) = l_OR Then
                    ' Only edges assigned to the selected relationship l_OR reach this point. The
                    ' same bounds and phase checks as the other layers keep the neighbour index
                    ' inside the map.
                    If i_x + 1 < lo_EBSD.NbpixX Then
                        If lo_EBSD.Phase(i_x + 1, i_y) <> 0 Or lo_EBSD.Phase(i_x, i_y) <> 0 Then

                            ' deso_D is in radians, while minbound and maxbound are in degrees, as
                            ' the scale bar labels show. The value is therefore converted before
                            ' it is mapped onto the palette.
                            couleur_default = Map_colorbar(minbound, maxbound, deso_D(i) * 180 / Pi, colorpal, colorpos, colorbar_TALLAZA.progression_type)
                            GB.Dispose()
                            GB = New Pen(Color.FromArgb(255, couleur_default), defaut_thick)

                            min_x = (i_x + 1) * a
                            min_y = i_y * a
                            max_y = (i_y + 1) * a

                            g.DrawLine(GB, min_x, min_y, min_x, max_y)
                            deso_D_tampon(i_x, i_y, 0) = deso_D(i)
                        End If
                    End If
                End If

                'Top boundary line
                If l_OR_B(i) = l_OR Then
                    If i_y + 1 < lo_EBSD.NbpixY Then
                        If lo_EBSD.Phase(i_x, i_y + 1) <> 0 Or lo_EBSD.Phase(i_x, i_y) <> 0 Then

                            ' deso_B is the misorientation across the lower edge. It is converted
                            ' to degrees in the same way before colour mapping.
                            couleur_default = Map_colorbar(minbound, maxbound, deso_B(i) * 180 / Pi, colorpal, colorpos, colorbar_TALLAZA.progression_type)
                            GB.Dispose()
                            GB = New Pen(Color.FromArgb(255, couleur_default), defaut_thick)

                            min_x = i_x * a
                            max_x = (i_x + 1) * a
                            min_y = (i_y + 1) * a
                            g.DrawLine(GB, min_x, min_y, max_x, min_y)

                            deso_D_tampon(i_x, i_y, 1) = deso_B(i)
                        End If
                    End If
                End If


            Next
        Next

        If EBSD_Orientation_Relationship.CB_TALLAZA_OR_add_scale.Checked Then
            'Draw colorbar information
            Dim scalebar_height As Single = Math.Min(100, PictureBox1.BackgroundImage.Height * scale / 20)
            Dim scalebar_sep As Single = 40
            Dim scalebar_Fill As SolidBrush
            scalebar_Fill = New SolidBrush(Color.FromArgb(96, Color.Black))
            Dim scalebar_Rect As RectangleF

            scalebar_Rect.Height = scalebar_height
            scalebar_Rect.X = 0
            ' The bar is anchored to the bottom edge of the scaled image and spans its full width.
            scalebar_Rect.Y = PictureBox1.BackgroundImage.Height * scale - scalebar_Rect.Height
            scalebar_Rect.Width = PictureBox1.BackgroundImage.Width * scale

            'Label text information
            Dim str = Math.Round(minbound, 1).ToString & "°"
            Dim fontheight = 24
            Dim thisFont As System.Drawing.Font = New System.Drawing.Font("Arial", fontheight, System.Drawing.FontStyle.Bold)
            Dim size = g.MeasureString(str, thisFont)

            'Gradient bar margins
            Dim sepy = scalebar_Rect.Y + scalebar_Rect.Height / 2
            If CB_add_distribution.Checked Then
                ' When a distribution is added, the gradient moves down to three quarters of the
                ' bar height, which leaves the upper part for the histogram.
                sepy = scalebar_Rect.Y + scalebar_Rect.Height / 2 + scalebar_Rect.Height / 4
            End If

            Dim scalebar_label_l As PointF = New PointF(scalebar_sep, sepy)

            g.FillRectangle(scalebar_Fill, scalebar_Rect)

            Dim scalebar_grad_Rect As RectangleF
            scalebar_grad_Rect.Height = scalebar_height / 6
            ' The gradient starts after the left label's measured width plus half a separator, so
            ' the label and the gradient do not overlap.
            scalebar_grad_Rect.X = scalebar_label_l.X + size.Width + scalebar_sep / 2
            scalebar_grad_Rect.Y = sepy - scalebar_grad_Rect.Height / 2
            ' The gradient spans one third of the image width, whatever the label widths are.
            scalebar_grad_Rect.Width = (scalebar_Rect.Width) / 3
            g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

            Dim scalebarblend = New ColorBlend
            ' GDI+ requires ColorBlend positions to start at 0, end at 1, and match the number of
            ' colours. Otherwise setting InterpolationColors throws.
            scalebarblend.Colors = colorpal
            scalebarblend.Positions = colorpos

            ' White and Black only satisfy the constructor. InterpolationColors replaces them with
            ' the palette.
            Using lgb As LinearGradientBrush = New LinearGradientBrush(scalebar_grad_Rect, Color.White, Color.Black, 0.0F)
                lgb.InterpolationColors = scalebarblend
                g.FillRectangle(lgb, scalebar_grad_Rect)
            End Using

            ' The right label sits after the gradient plus half a separator, mirroring the left
            ' label.
            Dim scalebar_label_r As PointF = New PointF(scalebar_label_l.X + size.Width + scalebar_sep / 2 + scalebar_grad_Rect.Width + scalebar_sep / 2, sepy)
            g.DrawString(Math.Round(minbound, 1).ToString & "°", thisFont, Brushes.GhostWhite, scalebar_label_l.X, sepy - size.Height / 2)
            g.DrawString(Math.Round(maxbound, 1).ToString & "°", thisFont, Brushes.GhostWhite, scalebar_label_r.X, sepy - size.Height / 2)

            If CB_add_distribution.Checked Then

                Try

                    Dim red_distrib As Boolean = False
                    If RB_distrib_histo.Checked Then red_distrib = True

                    ' The histogram is scaled so that its tallest bin is 2.5 times the gradient
                    ' height.
                    Dim hlh As Single = 2.5 * scalebar_grad_Rect.Height
                    Dim min_hist_bound = minbound
                    Dim max_hist_bound = maxbound
                    ' Equal bounds leave no range to bin, so the histogram is skipped and only the
                    ' gradient with its labels remains.
                    If min_hist_bound = max_hist_bound Then Exit Try
                    'fonction d'affichage de l'histogramme en légende de droite
                    Dim vecteur_histo_tampon() As Single = histo_legende_allphases_TALLAZA(min_hist_bound, max_hist_bound, deso_D_tampon)
                    Dim max_histo As Single
                    max_histo = Public_Functions.Maxifromarray1D(vecteur_histo_tampon)

                    Dim nb_bin_p = vecteur_histo_tampon.Length
                    Dim newse_p(nb_bin_p - 1) As Single
                    Dim col_tampon As Color
                    ' Bins are spaced over the gradient width divided by (bins - 1). For example,
                    ' a 400 px width with 11 bins gives 40 px per bin.
                    Dim largeur_unite_p As Single = scalebar_grad_Rect.Width / (nb_bin_p - 1)
                    Dim point_initial(0) As RectangleF
                    ' The point array holds a start point, one point per bin, an end point and a
                    ' closing copy of the start, which is bins + 3 entries.
                    Dim points_histo_p((nb_bin_p - 1) + 2 + 1) As PointF
                    Dim shift As Integer = -10
                    Dim GPath As New Drawing2D.GraphicsPath

                    points_histo_p(0).X = scalebar_grad_Rect.X
                    points_histo_p(0).Y = scalebar_grad_Rect.Y + shift + 5
                    points_histo_p(nb_bin_p + 1).X = scalebar_grad_Rect.X + scalebar_grad_Rect.Width
                    points_histo_p(nb_bin_p + 1).Y = scalebar_grad_Rect.Y + shift + 5

                    points_histo_p(nb_bin_p + 2).X = points_histo_p(0).X
                    points_histo_p(nb_bin_p + 2).Y = points_histo_p(0).Y
                    For k = 0 To (vecteur_histo_tampon.Length - 1) 'on parcours les bins pour l'affichage

                        ' Each bin is coloured by its index on the same palette as the gradient,
                        ' so the bar colours line up with the colours underneath.
                        col_tampon = Map_colorbar(0, (nb_bin_p - 1), k, colorpal, colorpos, colorbar_TALLAZA.progression_type)

                        point_initial(0).Width = largeur_unite_p
                        point_initial(0).Height = Abs(hlh * vecteur_histo_tampon(k) / max_histo)
                        ' With an odd number of bins, bars are offset by half a bin width.
                        If nb_bin_p Mod 2 > 0 Then
                            point_initial(0).X = scalebar_grad_Rect.X + (k * largeur_unite_p) + largeur_unite_p / 2
                        Else
                            point_initial(0).X = scalebar_grad_Rect.X + (k * largeur_unite_p)
                        End If

                        ' Bars grow upward from the top of the gradient, and shift lifts them 10
                        ' px clear of it.
                        point_initial(0).Y = scalebar_grad_Rect.Y - point_initial(0).Height + shift
                        points_histo_p(k + 1) = New Point(point_initial(0).X, point_initial(0).Y)


                        ' Filled bars are drawn only when the histogram style is selected.
                        If red_distrib = True Then
                            ' Each bar is moved one width to the left and 5 px down, since shift /
                            ' 2 = -5 is subtracted from Y.
                            point_initial(0).X = point_initial(0).X - point_initial(0).Width
                            point_initial(0).Y = point_initial(0).Y - shift / 2
                            Using bin_fill As New SolidBrush(col_tampon), bin_edge As New Pen(Color.DimGray, 1)
                                g.FillRectangles(bin_fill, point_initial)
                                g.DrawRectangles(bin_edge, point_initial)
                            End Using
                        End If

                    Next

                Catch ex As Exception
                End Try

            End If
            thisFont.Dispose()
            scalebar_Fill.Dispose()
        End If

        ' As in the other layers, g is disposed here, so the caller must not use it afterwards.
        g.Flush()
        g.Dispose()  'on libère les ressources

        'On cache le wait cursor
        Me.Cursor = Cursors.Default  'on lui redonne la forme par defaut
    End Sub
#End Region

#End Region

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RB_normal_thick_custom.CheckedChanged
        If RB_normal_thick_custom.Checked Then
            NUD_arrows_thickness.Enabled = True
        Else
            NUD_arrows_thickness.Enabled = False
        End If
    End Sub

    Private Sub RB_normals_lenght_custom_CheckedChanged(sender As Object, e As EventArgs) Handles RB_normals_lenght_custom.CheckedChanged
        If RB_normals_lenght_custom.Checked Then
            NUD_arrows_size.Enabled = True
        Else
            NUD_arrows_size.Enabled = False
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged_1(sender As Object, e As EventArgs) Handles RB_traces_thick_custom.CheckedChanged
        If RB_traces_thick_custom.Checked Then
            NUD_traces_thickness.Enabled = True
        Else
            NUD_traces_thickness.Enabled = False
        End If
    End Sub

    Private Sub RB_unitcell_thick_custom_CheckedChanged(sender As Object, e As EventArgs) Handles RB_unitcell_thick_custom.CheckedChanged
        If RB_unitcell_thick_custom.Checked Then
            NUD_unitcell_line_thickness.Enabled = True
        Else
            NUD_unitcell_line_thickness.Enabled = False
        End If
    End Sub

    Private Sub RB_triple_size_custom_CheckedChanged(sender As Object, e As EventArgs) Handles RB_triple_size_custom.CheckedChanged
        If RB_triple_size_custom.Checked Then
            NUD_triple_size.Enabled = True
        Else
            NUD_triple_size.Enabled = False
        End If
    End Sub

    Private Sub RB_WBV_lenght_custom_CheckedChanged(sender As Object, e As EventArgs) Handles RB_WBV_lenght_custom.CheckedChanged
        If RB_WBV_lenght_custom.Checked Then
            NUD_WBV_arrows_length.Enabled = True
        Else
            NUD_WBV_arrows_length.Enabled = False
        End If
    End Sub

    Private Sub RadioButton1_CheckedChanged_2(sender As Object, e As EventArgs) Handles RB_WBV_thick_custom.CheckedChanged
        If RB_WBV_thick_custom.Checked Then
            NUD_WBV_thickness.Enabled = True
        Else
            NUD_WBV_thickness.Enabled = False
        End If
    End Sub

    Private Sub RB_axis_thick_custom_CheckedChanged(sender As Object, e As EventArgs) Handles RB_axis_thick_custom.CheckedChanged
        If RB_axis_thick_custom.Checked Then
            NUD_arrows_axes_thick.Enabled = True
        Else
            NUD_arrows_axes_thick.Enabled = False
        End If
    End Sub

    Private Sub RB_axis_lenght_custom_CheckedChanged(sender As Object, e As EventArgs) Handles RB_axis_lenght_custom.CheckedChanged
        If RB_axis_lenght_custom.Checked Then
            NUD_arrows_axes_lenght.Enabled = True
        Else
            NUD_arrows_axes_lenght.Enabled = False
        End If
    End Sub

End Class
