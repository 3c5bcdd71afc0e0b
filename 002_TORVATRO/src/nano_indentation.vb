''' <summary>
''' Draws a nanoindentation grid over the EBSD image, records where each indent lands, paints one
''' value per indent as colored dots, and plots the measured curves of one indent in a chart.
''' draw_nanogrid scales the four corner points from microns to screen pixels. It then has
''' DessinerQuadrillage build the grid nodes by intersecting interpolated lines, and writes each
''' node back into lo_NANO as micron and EBSD-pixel coordinates in serpentine order.
''' draw_nano_quantity reads those stored micron positions, so draw_nanogrid must have run first.
''' The remaining public functions are standalone interpolation helpers: barycentric interpolation
''' over the three nearest scattered points, and bilinear interpolation on a rectangular grid.
''' </summary>
Public Module nano_indentation

    ''' <summary>
    ''' Strokes the quadrilateral outline, the corner markers and the grid lines onto g, then
    ''' rewrites lo_NANO's four coordinate arrays from the computed nodes. At the end it disposes g,
    ''' so the caller hands over the Graphics object and must not draw with it again.
    ''' </summary>
    Public Sub draw_nanogrid(ByVal g As Graphics, loNANO As NANO, pos_X As Single, pos_Y As Single, scale As Integer, Optional PGB As Boolean = False, Optional i_step As Integer = 0, Optional n_step As Integer = 0)

        Dim largeurEBSD As Integer = EBSD_Interface.PictureBox1.BackgroundImage.Width
        Dim hauteurEBSD As Integer = EBSD_Interface.PictureBox1.BackgroundImage.Height

        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality

        Dim ratio As Single

        ' Screen pixels per micron: image pixels per EBSD pixel divided by microns per EBSD pixel,
        ' times scale. For example, a 1000-pixel-wide image of 500 EBSD columns at stepX 0.5 with
        ' scale 1 gives 1000/500/0.5 = 4 pixels per micron.
        ratio = CSng(EBSD_Interface.PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX / lo_EBSD.stepX * scale)
        Dim laBrosseRect As SolidBrush = New SolidBrush(Color.FromArgb(96, 173, 255, 47))
        Dim laBrosseRectdraw As SolidBrush = New SolidBrush(Color.FromArgb(255, 255, 0, 0))
        Dim lePenRect As Pen = New Pen(Color.FromArgb(255, 173, 255, 47), 2)
        Dim lePenRectdraw As Pen = New Pen(Color.FromArgb(255, 255, 0, 0), 2)

        ' The line thickness chosen on the form replaces the 2-pixel width, so the outline matches
        ' the grid lines that DessinerQuadrillage draws with the same value.
        Dim val_a As Single = CSng(EBSD_Interface.NUD_nano_line_thick_grid.Value)

        ' The first pen is released before the variable is reassigned, so its GDI handle is not
        ' left for the finalizer to reclaim.
        lePenRect.Dispose()
        lePenRect = New Pen(Color.FromArgb(255, 173, 255, 47), val_a)



        ' Corners are stored in microns and multiplied by ratio to reach screen pixels. The order
        ' BG, BD, HD, HG traces the outline without crossing itself.
        Dim P_BG As PointF = New PointF(loNANO.pt_BG.X * ratio, loNANO.pt_BG.Y * ratio)
        Dim P_BD As PointF = New PointF(loNANO.pt_BD.X * ratio, loNANO.pt_BD.Y * ratio)
        Dim P_HD As PointF = New PointF(loNANO.pt_HD.X * ratio, loNANO.pt_HD.Y * ratio)
        Dim P_HG As PointF = New PointF(loNANO.pt_HG.X * ratio, loNANO.pt_HG.Y * ratio)



        ' These are counts of intervals, one less than the number of points along each direction.
        Dim nbY As Integer = CInt(loNANO.nbPTY - 1) 'nb lignes
        Dim nbX As Integer = CInt(loNANO.nbPTX - 1) 'nb colonnes

        Dim myBrush2 As Brush = System.Drawing.Brushes.LightBlue

        Dim myPen2 As System.Drawing.Pen = System.Drawing.Pens.GreenYellow

        'on peut definir 4 points pour faire un quadrilatere 
        Dim myPoints() As PointF = {P_BG, P_BD, P_HD, P_HG}


        g.DrawPolygon(lePenRect, myPoints)


        ' Each corner gets its own color, so the four corners can be told apart on screen.
        dessine_les_coins(g, P_BG, Color.Yellow)
        dessine_les_coins(g, P_BD, Color.GreenYellow)
        dessine_les_coins(g, P_HD, Color.DodgerBlue)
        dessine_les_coins(g, P_HG, Color.OrangeRed)


        ' nbY is passed as DessinerQuadrillage's X and nbX as its Y. The list that comes back
        ' holds (nbY+1)*(nbX+1) nodes, so nbPTY = 3 and nbPTX = 2 give 6 nodes.
        Dim pixels_positions As List(Of PointF) = DessinerQuadrillage(g, P_BG, P_BD, P_HD, P_HG, nbY, nbX, val_a)

        ' ReDim without Preserve discards the previous coordinates. The loop below fills one entry
        ' per returned node, so the node count has to equal nb_nano for every index to fit.
        ReDim lo_NANO.X_micron(lo_NANO.nb_nano - 1)
        ReDim lo_NANO.Y_micron(lo_NANO.nb_nano - 1)

        ReDim lo_NANO.X_pixel(lo_NANO.nb_nano - 1)
        ReDim lo_NANO.Y_pixel(lo_NANO.nb_nano - 1)

        For i = 0 To pixels_positions.Count - 1
            ' Dividing by ratio undoes the micron-to-screen scaling. With ratio 4, a node at 100
            ' screen pixels becomes 25 µm.
            lo_NANO.X_micron(i) = pixels_positions(i).X / ratio
            lo_NANO.Y_micron(i) = pixels_positions(i).Y / ratio

            ' CInt rounds to the nearest integer, with ties going to the even value. At stepX 0.5,
            ' 25 µm maps to EBSD column 50, and 25.25 µm gives 50.5, which rounds to 50.
            lo_NANO.X_pixel(i) = CInt(lo_NANO.X_micron(i) / lo_EBSD.stepX)
            lo_NANO.Y_pixel(i) = CInt(lo_NANO.Y_micron(i) / lo_EBSD.stepY)

        Next

        laBrosseRect.Dispose()
        laBrosseRectdraw.Dispose()
        lePenRect.Dispose()
        lePenRectdraw.Dispose()

        ' Pending drawing is flushed before the Graphics object is released.
        g.Flush()
        g.Dispose()

        ' And binds tighter than Or, so this reads as (PGB And n_step = i_step) Or n_step = 0.
        ' With the default n_step of 0, fin_PGB runs even when PGB is False.
        If PGB And n_step = i_step Or n_step = 0 Then fin_PGB()

    End Sub

    ''' <summary>
    ''' Paints one filled circle per indent, colored by lo_NANO.quantity_to_plot through the nano
    ''' colorbar with user-chosen limits and transparency. It relies on X_micron and Y_micron having
    ''' been filled by draw_nanogrid, and it disposes g at the end just as draw_nanogrid does.
    ''' </summary>
    Public Sub draw_nano_quantity(ByVal g As Graphics, loNANO As NANO, pos_X As Single, pos_Y As Single, scale As Integer, Optional PGB As Boolean = False, Optional i_step As Integer = 0, Optional n_step As Integer = 0)

        Dim largeurEBSD As Integer = EBSD_Interface.PictureBox1.BackgroundImage.Width
        Dim hauteurEBSD As Integer = EBSD_Interface.PictureBox1.BackgroundImage.Height

        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality

        Dim ratio As Single

        ratio = CSng(EBSD_Interface.PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX / lo_EBSD.stepX * scale)
        Dim laBrosseRect As SolidBrush = New SolidBrush(Color.FromArgb(96, 173, 255, 47))
        Dim laBrosseRectdraw As SolidBrush = New SolidBrush(Color.FromArgb(255, 255, 0, 0))
        Dim lePenRect As Pen = New Pen(Color.FromArgb(255, 173, 255, 47), 2)
        Dim lePenRectdraw As Pen = New Pen(Color.FromArgb(255, 255, 0, 0), 2)

        ' Width equals one EBSD step on screen, capped at 12 pixels. With ratio 4 and stepX 0.5
        ' this gives 2.
        Dim val_a As Single = Math.Min(ratio * lo_EBSD.stepX, 12)

        lePenRect.Dispose()
        lePenRect = New Pen(Color.FromArgb(255, 173, 255, 47), val_a)

        Dim P_BG As PointF = New PointF(loNANO.pt_BG.X * ratio, loNANO.pt_BG.Y * ratio)
        Dim P_BD As PointF = New PointF(loNANO.pt_BD.X * ratio, loNANO.pt_BD.Y * ratio)
        Dim P_HD As PointF = New PointF(loNANO.pt_HD.X * ratio, loNANO.pt_HD.Y * ratio)
        Dim P_HG As PointF = New PointF(loNANO.pt_HG.X * ratio, loNANO.pt_HG.Y * ratio)


        Dim nbY As Integer = CInt(loNANO.nbPTY - 1) 'nb lignes
        Dim nbX As Integer = CInt(loNANO.nbPTX - 1) 'nb colonnes

        Dim myBrush2 As Brush = System.Drawing.Brushes.LightBlue

        Dim myPen2 As System.Drawing.Pen = System.Drawing.Pens.GreenYellow

        'on peut definir 4 points pour faire un quadrilatere 
        Dim myPoints() As PointF = {P_BG, P_BD, P_HD, P_HG}

        ' The same palette is built twice with identical arguments: this call keeps the colors and
        ' the next one keeps the matching interval bounds.
        Dim mycolors = Get_Colorbars_Structure(300, 100, colorbar_nano.name, colorbar_nano.Reverse, colorbar_nano.custom_color1, colorbar_nano.custom_color2, colorbar_nano.mono_color, colorbar_nano.progression_type).couleurs
        Dim intervals = Get_Colorbars_Structure(300, 100, colorbar_nano.name, colorbar_nano.Reverse, colorbar_nano.custom_color1, colorbar_nano.custom_color2, colorbar_nano.mono_color, colorbar_nano.progression_type).intervals

        ' CSng on the text box contents throws InvalidCastException when the text is not a number.
        Dim minval As Single = CSng(EBSD_Interface.TB_nano_minval.Text)
        Dim maxval As Single = CSng(EBSD_Interface.TB_nano_maxval.Text)

        ' The control holds a transparency percentage that is turned into an alpha value. For
        ' example, 30 gives 70/100*255 = 178.5, which CInt rounds to the even value 178; the clamp
        ' keeps out-of-range settings within 0..255.
        Dim trans As Integer = CInt((100 - EBSD_Interface.NUD_nano_Trans.Value) / 100 * 255)
        trans = Math.Max(Math.Min(trans, 255), 0)

        ' When no quantity has been chosen, nothing is painted, but the pens, brushes and g are
        ' still disposed below.
        If lo_NANO.quantity_to_plot IsNot Nothing Then


            ' Indexes run over nb_nano, the same count used to size the arrays in draw_nanogrid,
            ' so the quantity array is read in that same serpentine node order.
            For j = 0 To lo_NANO.nb_nano - 1

                Dim taillepoint As Single
                taillepoint = CSng((EBSD_Interface.NUD_nano_point_size.Value))

                ' Map_colorbar turns the value into a color using minval, maxval and the palette
                ' and intervals built above.
                Dim cur_color As Color = Map_colorbar(minval, maxval, lo_NANO.quantity_to_plot(j), mycolors, intervals, colorbar_nano.progression_type)

                Dim myBrush1 As SolidBrush = New SolidBrush(Color.FromArgb(trans, cur_color))

                ' The rectangle is centered on the indent with radius taillepoint. At 10 µm, ratio
                ' 4 and point size 3, it starts at 37 and is 6 pixels wide.
                g.FillEllipse(myBrush1, lo_NANO.X_micron(j) * ratio - taillepoint, lo_NANO.Y_micron(j) * ratio - taillepoint, 2 * taillepoint, 2 * taillepoint)
                ' A new brush is needed per indent because the color changes, so each one is
                ' disposed straight away.
                myBrush1.Dispose()

            Next
        End If


        laBrosseRect.Dispose()
        laBrosseRectdraw.Dispose()
        lePenRect.Dispose()
        lePenRectdraw.Dispose()

        g.Flush()
        g.Dispose()

        If PGB And n_step = i_step Or n_step = 0 Then fin_PGB()
    End Sub

    ''' <summary>
    ''' Rebuilds the chart for indent lepoint, plotting one recorded channel against another
    ''' according to the two axis combo boxes. Both combos must have a selected item, because
    ''' ToString is called on SelectedItem.
    ''' </summary>
    Public Sub update_chart_nano(lepoint As Integer)
        With EBSD_Interface

            .Chart_Nano_Quantity.Series.Clear()
            .Chart_Nano_Quantity.Series.Add(0)


            ' Both arrays hold one slot per recorded line of this indent. If a combo's text
            ' matches none of the cases, that array keeps its zero values.
            Dim X(lo_NANO.nblignes(lepoint) - 1) As Single
            Dim Y(lo_NANO.nblignes(lepoint) - 1) As Single

            Select Case EBSD_Interface.Combo_nano_Xaxis.SelectedItem.ToString
                Case "Displacement [um]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Displacement(lepoint)(i)
                    Next
                Case "Time [s]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Time(lepoint)(i)
                    Next
                Case "Pos X [um]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Pos_X(lepoint)(i)
                    Next
                Case "Pos Y [um]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Pos_Y(lepoint)(i)
                    Next
                Case "Pos Z [um]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Pos_Z(lepoint)(i)
                    Next
                Case "Rot A [m°]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Rot_A(lepoint)(i)
                    Next
                Case "Rot B [m°]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Rot_B(lepoint)(i)
                    Next
                Case "Piezo X [um]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Piezo_X(lepoint)(i)
                    Next
                Case "Force A [uN]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Force_A(lepoint)(i)
                    Next
                Case "Force B [uN]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Force_B(lepoint)(i)
                    Next
                Case "Gripper [V]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Gripper(lepoint)(i)
                    Next
                Case "Voltage A [V]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Voltage_A(lepoint)(i)
                    Next
                Case "Voltage B [V]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Voltage_B(lepoint)(i)
                    Next
                Case "Temperature [°C]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Temperature(lepoint)(i)
                    Next
                Case "Amplitude force [uN]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Amplitude_force(lepoint)(i)
                    Next
                Case "Amplitude pos [um]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Amplitude_pos(lepoint)(i)
                    Next
                Case "Stiffness [N/m]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Stiffness(lepoint)(i)
                    Next
                Case "Phase shift [°]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Phase_shift(lepoint)(i)
                    Next
                Case "Phase excitation [°]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Phase_excitation(lepoint)(i)
                    Next
                Case "Force A raw [uN]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Force_A_raw(lepoint)(i)
                    Next
                Case "Displacement raw [um]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Displacement_raw(lepoint)(i)
                    Next
                Case "HMax [um]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.HMax(lepoint)(i)
                    Next
                Case "HMax raw [um]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.HMax_raw(lepoint)(i)
                    Next
                Case "Real Force [uN]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Real_Force(lepoint)(i)
                    Next
                Case "Real Stiffness [N/m]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Real_Stiffness(lepoint)(i)
                    Next
                Case "Contact Depth [um]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Contact_Depth(lepoint)(i)
                    Next
                Case "Area [um^2]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Area(lepoint)(i)
                    Next
                Case "Hardness [MPa]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Hardness(lepoint)(i)
                    Next
                Case "Reduced Mod. [MPa]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        X(i) = lo_NANO.Reduced_Mod(lepoint)(i)
                    Next
            End Select


            ' Uses the same channel list as the X axis, so any channel can be plotted against any
            ' other.
            Select Case EBSD_Interface.Combo_nano_Yaxis.SelectedItem.ToString
                Case "Displacement [um]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Displacement(lepoint)(i)
                    Next
                Case "Time [s]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Time(lepoint)(i)
                    Next
                Case "Pos X [um]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Pos_X(lepoint)(i)
                    Next
                Case "Pos Y [um]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Pos_Y(lepoint)(i)
                    Next
                Case "Pos Z [um]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Pos_Z(lepoint)(i)
                    Next
                Case "Rot A [m°]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Rot_A(lepoint)(i)
                    Next
                Case "Rot B [m°]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Rot_B(lepoint)(i)
                    Next
                Case "Piezo X [um]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Piezo_X(lepoint)(i)
                    Next
                Case "Force A [uN]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Force_A(lepoint)(i)
                    Next
                Case "Force B [uN]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Force_B(lepoint)(i)
                    Next
                Case "Gripper [V]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Gripper(lepoint)(i)
                    Next
                Case "Voltage A [V]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Voltage_A(lepoint)(i)
                    Next
                Case "Voltage B [V]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Voltage_B(lepoint)(i)
                    Next
                Case "Temperature [°C]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Temperature(lepoint)(i)
                    Next
                Case "Amplitude force [uN]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Amplitude_force(lepoint)(i)
                    Next
                Case "Amplitude pos [um]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Amplitude_pos(lepoint)(i)
                    Next
                Case "Stiffness [N/m]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Stiffness(lepoint)(i)
                    Next
                Case "Phase shift [°]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Phase_shift(lepoint)(i)
                    Next
                Case "Phase excitation [°]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Phase_excitation(lepoint)(i)
                    Next
                Case "Force A raw [uN]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Force_A_raw(lepoint)(i)
                    Next
                Case "Displacement raw [um]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Displacement_raw(lepoint)(i)
                    Next
                Case "HMax [um]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.HMax(lepoint)(i)
                    Next
                Case "HMax raw [um]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.HMax_raw(lepoint)(i)
                    Next
                Case "Real Force [uN]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Real_Force(lepoint)(i)
                    Next
                Case "Real Stiffness [N/m]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Real_Stiffness(lepoint)(i)
                    Next
                Case "Contact Depth [um]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Contact_Depth(lepoint)(i)
                    Next
                Case "Area [um^2]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Area(lepoint)(i)
                    Next
                Case "Hardness [MPa]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Hardness(lepoint)(i)
                    Next
                Case "Reduced Mod. [MPa]"
                    For i = 0 To lo_NANO.nblignes(lepoint) - 1
                        Y(i) = lo_NANO.Reduced_Mod(lepoint)(i)
                    Next
            End Select


            ' Pairs X(i) with Y(i) by index, so both arrays must have the same length, which the
            ' shared nblignes bound guarantees.
            .Chart_Nano_Quantity.Series(0).Points.DataBindXY(X, Y)

            .Chart_Nano_Quantity.ChartAreas(0).AxisX.Title = EBSD_Interface.Combo_nano_Xaxis.SelectedItem.ToString
            .Chart_Nano_Quantity.ChartAreas(0).AxisY.Title = EBSD_Interface.Combo_nano_Yaxis.SelectedItem.ToString


            .Chart_Nano_Quantity.Series(0).Color = Color.OrangeRed
            .Chart_Nano_Quantity.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Point
            .Chart_Nano_Quantity.Series(0).MarkerSize = 2
            .Chart_Nano_Quantity.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle

            Dim lafont As Font = New Font("arial", 8)

            .Chart_Nano_Quantity.ChartAreas(0).AxisX.TitleFont = lafont
            .Chart_Nano_Quantity.ChartAreas(0).AxisY.TitleFont = lafont

            ' E2 gives scientific notation with two decimals, which keeps labels short across the
            ' very different magnitudes of the channels.
            .Chart_Nano_Quantity.ChartAreas(0).AxisX.LabelStyle.Format = "E2"
            .Chart_Nano_Quantity.ChartAreas(0).AxisY.LabelStyle.Format = "E2"
            .Chart_Nano_Quantity.ChartAreas(0).AxisX.LabelStyle.Font = lafont
            .Chart_Nano_Quantity.ChartAreas(0).AxisY.LabelStyle.Font = lafont
            .Chart_Nano_Quantity.ChartAreas(0).AxisX.LabelStyle.Angle = -90
            ' Mouse drag selection is enabled on both axes, and the cursor snaps to one hundredth
            ' of the current axis range.
            .Chart_Nano_Quantity.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
            .Chart_Nano_Quantity.ChartAreas(0).CursorY.IsUserSelectionEnabled = True
            ' One percent of the span from Minimum to Maximum; for an axis from 0 to 50 the cursor
            ' moves in steps of 0.5.
            .Chart_Nano_Quantity.ChartAreas(0).CursorX.Interval = (.Chart_Nano_Quantity.ChartAreas(0).AxisX.Maximum - .Chart_Nano_Quantity.ChartAreas(0).AxisX.Minimum) / 100
            .Chart_Nano_Quantity.ChartAreas(0).CursorY.Interval = (.Chart_Nano_Quantity.ChartAreas(0).AxisY.Maximum - .Chart_Nano_Quantity.ChartAreas(0).AxisY.Minimum) / 100
            .Chart_Nano_Quantity.Visible = True

        End With

    End Sub

    ''' <summary>
    ''' Draws a crosshair of the given color centered on le_point: a thin line through the center in
    ''' each direction, overlaid by thick arms that leave an 8-pixel gap around the center.
    ''' </summary>
    Public Sub dessine_les_coins(g As Graphics, le_point As PointF, lacouleur As Color)

        Dim delta As Single = 20
        Dim interdist As Single = 8
        Dim x_point As Single = le_point.X
        Dim y_point As Single = le_point.Y
        ' Using disposes both pens even if a DrawLine call throws.
        Using lePen3 As New Pen(lacouleur, 3), lePen1 As New Pen(lacouleur, 1)
            ' Thick arms run from 8 to 20 pixels out on each side, leaving the center visible.
            g.DrawLine(lePen3, New PointF(x_point, y_point - delta), New PointF(x_point, y_point - interdist))
            g.DrawLine(lePen3, New PointF(x_point, y_point + interdist), New PointF(x_point, y_point + delta))

            g.DrawLine(lePen3, New PointF(x_point - delta, y_point), New PointF(x_point - interdist, y_point))
            g.DrawLine(lePen3, New PointF(x_point + interdist, y_point), New PointF(x_point + delta, y_point))

            ' Thin full-length lines span ±20 pixels, so the exact point still shows inside the
            ' gap.
            g.DrawLine(lePen1, New PointF(x_point, y_point - delta), New PointF(x_point, y_point + delta))
            g.DrawLine(lePen1, New PointF(x_point - delta, y_point), New PointF(x_point + delta, y_point))
        End Using


    End Sub

    ''' <summary>
    ''' Draws the grid lines inside the quadrilateral A-B-C-D and returns its nodes. Lines for index
    ''' i join edge A→D to edge B→C; lines for index j join edge A→B to edge D→C. Each node is the
    ''' intersection of line i with line j. X and Y must be at least 1 so that i/X and j/Y stay
    ''' finite.
    ''' </summary>
    Private Function DessinerQuadrillage(g As Graphics, A As PointF, B As PointF, C As PointF, D As PointF, X As Integer, Y As Integer, sizepen As Single) As List(Of PointF)

        Dim myPen As New Pen(Color.GreenYellow, sizepen)
        Dim myPen1 As New Pen(Color.GreenYellow, sizepen)

        ' Déclaration de la matrice pour stocker les coordonnées
        Dim coordinates(X + 1, Y + 1) As PointF
        ' Nodes are collected here in serpentine order after the matrix is complete.
        Dim listpoints As New List(Of PointF)
        ' The palette and intervals are computed here but nothing below reads them.
        Dim mycolors = Get_Colorbars_Structure(300, 100, colorbar_nano.name, colorbar_nano.Reverse, colorbar_nano.custom_color1, colorbar_nano.custom_color2, colorbar_nano.mono_color, colorbar_nano.progression_type).couleurs
        Dim intervals = Get_Colorbars_Structure(300, 100, colorbar_nano.name, colorbar_nano.Reverse, colorbar_nano.custom_color1, colorbar_nano.custom_color2, colorbar_nano.mono_color, colorbar_nano.progression_type).intervals

        ' Calculer les points sur les lignes verticales et enregistrer les coordonnées
        For i As Integer = 0 To X
            ' The exponent from NUD_interp_H bends the spacing. With X = 4 and exponent 2, i = 1
            ' gives 0.0625 and i = 2 gives 0.25, so the lines crowd toward edge A-B; an exponent
            ' of 1 gives even spacing.
            Dim t As Single = CSng(i / X) ^ EBSD_Interface.NUD_interp_H.Value
            ' Both ends sit at the same fraction t along the two opposite edges A→D and B→C, so
            ' the segment spans the whole quadrilateral.
            Dim point_base As PointF = Interpoler(A, D, t)
            Dim point_du_haut As PointF = Interpoler(B, C, t)

            ' Dessiner la ligne verticale
            g.DrawLine(myPen, point_base, point_du_haut)

            ' Enregistrer les points de la ligne du haut et de la ligne du bas
            coordinates(i, 0) = point_base
            ' The two end points are stored as provisional nodes for j = 0 and j = Y; an
            ' intersection found in the inner loop overwrites them.
            coordinates(i, Y) = point_du_haut

            ' Calculer les points pour les lignes horizontales et enregistrer les coordonnées
            For j As Integer = 0 To Y

                ' NUD_interp_V bends the spacing in this direction the same way. The j lines are
                ' redrawn on every pass of the outer loop.
                Dim tj As Single = CSng(j / Y) ^ EBSD_Interface.NUD_interp_V.Value
                ' Ends at fraction tj along edges A→B and D→C.
                Dim pointA_gauche As PointF = Interpoler(A, B, tj)
                Dim pointD_droite As PointF = Interpoler(D, C, tj)

                ' Dessiner la ligne horizontale
                g.DrawLine(myPen, pointA_gauche, pointD_droite)

                ' Trouver l'intersection avec les lignes verticales précédemment tracées
                Dim intersection As PointF? = CalculerIntersection(point_base, point_du_haut, pointA_gauche, pointD_droite)

                ' Enregistrer la coordonnée à la matrice si l'intersection existe
                If intersection.HasValue Then
                    ' Rounding can push the computed crossing just outside a segment's box, in
                    ' which case no value is returned and the fallback below applies.
                    coordinates(i, j) = intersection.Value
                Else
                    ' Only the first and last i lines have a fallback; an interior node with no
                    ' intersection keeps the default PointF (0, 0).
                    If i = 0 Then coordinates(i, j) = pointA_gauche ' Enregistrer le point de gauche de la ligne horizontale
                    If i = X Then coordinates(i, j) = pointD_droite ' Enregistrer le point de droite de la ligne horizontale
                End If


            Next
        Next

        ' Parcourir chaque ligne parcourant X
        For j As Integer = 0 To Y

            ' Parcourir chaque point de la ligne
            If (j Mod 2 = 0) Then
                ' Even rows are read in increasing i and odd rows in decreasing i, giving a
                ' serpentine path. For X = 2 and Y = 1 the order is (0,0), (1,0), (2,0), (2,1),
                ' (1,1), (0,1).
                For i As Integer = 0 To X
                    listpoints.Add(coordinates(i, j))
                Next
            Else
                For i As Integer = X To 0 Step -1
                    listpoints.Add(coordinates(i, j))
                Next
            End If
        Next
        ' myPen1 is created and released without being drawn with.
        myPen.Dispose()
        myPen1.Dispose()
        Return listpoints

    End Function

    ''' <summary>
    ''' Linear interpolation between two points: t = 0 returns p1 and t = 1 returns p2. For example,
    ''' (0,0) to (10,4) at t = 0.25 gives (2.5, 1).
    ''' </summary>
    Private Function Interpoler(p1 As PointF, p2 As PointF, t As Single) As PointF
        Return New PointF(p1.X + (p2.X - p1.X) * t, p1.Y + (p2.Y - p1.Y) * t)
    End Function

    ''' <summary>
    ''' Writes each segment's line in the form a·x + b·y = c and solves the 2×2 system with Cramer's
    ''' rule. It returns Nothing when the lines are almost parallel or when the crossing lies
    ''' outside either segment.
    ''' </summary>
    Private Function CalculerIntersection(p1 As PointF, p2 As PointF, p3 As PointF, p4 As PointF) As PointF?
        Dim a1 As Single = p2.Y - p1.Y
        Dim b1 As Single = p1.X - p2.X
        Dim c1 As Single = a1 * p1.X + b1 * p1.Y

        Dim a2 As Single = p4.Y - p3.Y
        Dim b2 As Single = p3.X - p4.X
        Dim c2 As Single = a2 * p3.X + b2 * p3.Y

        Dim determinant As Single = a1 * b2 - a2 * b1

        ' A determinant below 1e-5 counts as parallel, which avoids dividing by a value near zero.
        If Math.Abs(determinant) < 0.00001 Then
            ' Les lignes sont parallèles ou coïncident
            Return Nothing
        Else
            ' For example, (0,0)-(2,2) against (0,2)-(2,0) gives a1 = 2, b1 = -2, c1 = 0 and a2 =
            ' -2, b2 = -2, c2 = -4. The determinant is -8, so x = -8/-8 = 1 and y = -8/-8 = 1.
            Dim x As Single = (b2 * c1 - b1 * c2) / determinant
            Dim y As Single = (a1 * c2 - a2 * c1) / determinant

            ' Vérifier si le point d'intersection appartient aux segments
            If EstDansSegment(x, y, p1, p2) AndAlso EstDansSegment(x, y, p3, p4) Then
                ' The crossing lies inside both segments' bounding boxes, so it is returned as a
                ' node.
                Return New PointF(x, y)
            Else
                Return Nothing
            End If
        End If
    End Function

    ''' <summary>
    ''' Tests the point against the segment's bounding box with inclusive bounds. Since the point
    ''' already lies on the segment's line, this is enough to place it on the segment.
    ''' </summary>
    Private Function EstDansSegment(x As Single, y As Single, p1 As PointF, p2 As PointF) As Boolean
        Return (x >= Math.Min(p1.X, p2.X) AndAlso x <= Math.Max(p1.X, p2.X) AndAlso
        y >= Math.Min(p1.Y, p2.Y) AndAlso y <= Math.Max(p1.Y, p2.Y))
    End Function

    ''' <summary>
    ''' Samples a regular lattice over [xMin, xMax] × [yMin, yMax] and gets each z from
    ''' InterpolateZForIrregularGrid. It needs xMax &gt; xMin, yMax &gt; yMin and numPoints &gt; 0,
    ''' because a zero step would never advance the For loops.
    ''' </summary>
    Public Function InterpolateIrregularGrid(points As List(Of (Double, Double, Double)), xMin As Double, xMax As Double, yMin As Double, yMax As Double, numPoints As Integer) As List(Of (Double, Double, Double))
        Dim interpolatedPoints As New List(Of (Double, Double, Double))

        ' Calculation of grid step (using points on a regular grid)
        Dim xStep As Double = (xMax - xMin) / numPoints
        ' Each axis is split into numPoints intervals, giving up to numPoints + 1 samples per
        ' axis. Accumulated floating-point error can drop the last sample before the Max bound is
        ' reached.
        Dim yStep As Double = (yMax - yMin) / numPoints

        ' Perform interpolation in x and y directions
        For x = xMin To xMax Step xStep
            ' The inner loop over y runs for each x, so points are appended column by column.
            For y = yMin To yMax Step yStep
                ' Each call sorts all the input points, so the total cost grows with the lattice
                ' size times the number of input points.
                Dim z = InterpolateZForIrregularGrid(x, y, points)
                interpolatedPoints.Add((x, y, z))
            Next
        Next

        Return interpolatedPoints
    End Function

    ''' <summary>
    ''' Picks the three input points nearest to (x, y) by Euclidean distance and evaluates the plane
    ''' through them at (x, y) using barycentric weights. Outside their triangle the weights go
    ''' negative, so the plane is extrapolated. Fewer than three input points throw
    ''' ArgumentException.
    ''' </summary>
    Public Function InterpolateZForIrregularGrid(x As Double, y As Double, points As List(Of (Double, Double, Double))) As Double
        ' Sort points by ascending distance from interpolation point
        'Not very efficient but simple and quick to write, saves me from implementing a special algorithm
        'Calcul the three nearest neighbors
        Dim sortedPoints = points.OrderBy(Function(p) Math.Sqrt(Math.Pow(p.Item1 - x, 2) + Math.Pow(p.Item2 - y, 2))).Take(3).ToList()

        ' Ensure we have at least three points to interpolate
        If sortedPoints.Count < 3 Then
            ' The error message says there are not enough points to interpolate.
            Throw New ArgumentException("Pas assez de points pour effectuer une interpolation.")
        End If

        ' Interpolate the z value of these points using the barycenter method
        Dim x1 = sortedPoints(0).Item1, y1 = sortedPoints(0).Item2, z1 = sortedPoints(0).Item3
        Dim x2 = sortedPoints(1).Item1, y2 = sortedPoints(1).Item2, z2 = sortedPoints(1).Item3
        Dim x3 = sortedPoints(2).Item1, y3 = sortedPoints(2).Item2, z3 = sortedPoints(2).Item3

        ' Twice the signed area of the triangle. Three collinear neighbors make it zero, and the
        ' Double divisions below then yield infinite or NaN weights.
        Dim denominator = (y2 - y3) * (x1 - x3) + (x3 - x2) * (y1 - y3)
        ' For (0,0,0), (1,0,10), (0,1,20) and query (0.25, 0.25): denominator 1, lambda1 = 0.5,
        ' lambda2 = 0.25, lambda3 = 0.25, so z = 2.5 + 5 = 7.5. This matches the plane z = 10x +
        ' 20y.
        Dim lambda1 = ((y2 - y3) * (x - x3) + (x3 - x2) * (y - y3)) / denominator
        Dim lambda2 = ((y3 - y1) * (x - x3) + (x1 - x3) * (y - y3)) / denominator
        ' The three weights always add up to 1, so the third one comes from the other two.
        Dim lambda3 = 1 - lambda1 - lambda2

        ' A weighted sum of the three z values; at a vertex its weight is 1 and the result equals
        ' that vertex's z.
        Return lambda1 * z1 + lambda2 * z2 + lambda3 * z3
    End Function

    ''' <summary>
    ''' Walks every cell of the rectangular grid and samples it with a step equal to the first
    ''' cell's width divided by numPoints; each z comes from InterpolateZ. Wider cells therefore get
    ''' more samples. The step reaches a shared edge from both sides, so edge points can appear
    ''' twice. At least two grid values per axis are needed.
    ''' </summary>
    Public Function BiquinticInterpolate(xGrid As Double(), yGrid As Double(), zGrid As Double(,), numPoints As Integer) As List(Of (Double, Double, Double))
        Dim interpolatedPoints As New List(Of (Double, Double, Double))

        ' Calcul du pas de discrétisation
        Dim stepX As Double = (xGrid(1) - xGrid(0)) / numPoints
        ' A zero first-cell height gives a zero step, which would never advance the inner For
        ' loop.
        Dim stepY As Double = (yGrid(1) - yGrid(0)) / numPoints

        ' Interpolation sur chaque subdivision du quadrillage
        For i = 0 To xGrid.Length - 2
            ' Cell (i, j) spans xGrid(i)..xGrid(i+1) and yGrid(j)..yGrid(j+1), so both loops stop
            ' one short of the last index.
            For j = 0 To yGrid.Length - 2
                Dim x1 As Double = xGrid(i)
                Dim x2 As Double = xGrid(i + 1)
                Dim y1 As Double = yGrid(j)
                Dim y2 As Double = yGrid(j + 1)

                ' Générer les points interpolés sur la subdivision
                For x = x1 To x2 Step stepX
                    ' Sampling starts on the cell's lower corner, so each cell contributes its own
                    ' lower-left node.
                    For y = y1 To y2 Step stepY
                        ' Each call searches the whole grid again to find the cell, even though
                        ' the current cell is already known here.
                        Dim z As Double = InterpolateZ(x, y, xGrid, yGrid, zGrid)
                        interpolatedPoints.Add((x, y, z))
                    Next
                Next
            Next
        Next

        Return interpolatedPoints
    End Function

    ''' <summary>
    ''' Bilinear interpolation of zGrid at (x, y). zGrid is indexed (x index, y index), and both
    ''' grids must be ascending. A point outside either grid makes FindInterval throw.
    ''' </summary>
    Public Function InterpolateZ(x As Double, y As Double, xGrid As Double(), yGrid As Double(), zGrid As Double(,)) As Double
        ' Trouver les indices de l'intervalle dans lequel se trouvent les points (x, y)
        Dim xIndex As Integer = FindInterval(x, xGrid)
        ' The y index is found independently of the x index, on its own axis.
        Dim yIndex As Integer = FindInterval(y, yGrid)

        ' Interpolation bilinéaire
        Dim x1 As Double = xGrid(xIndex)
        ' The corners of the enclosing cell; cells of zero width or height would divide by zero in
        ' the formula below.
        Dim x2 As Double = xGrid(xIndex + 1)
        Dim y1 As Double = yGrid(yIndex)
        Dim y2 As Double = yGrid(yIndex + 1)
        Dim z11 As Double = zGrid(xIndex, yIndex)
        Dim z12 As Double = zGrid(xIndex, yIndex + 1)
        Dim z21 As Double = zGrid(xIndex + 1, yIndex)
        Dim z22 As Double = zGrid(xIndex + 1, yIndex + 1)

        ' Each corner is weighted by the area of the opposite sub-rectangle. For a unit cell with
        ' z11 = 0, z21 = 1, z12 = 2, z22 = 3 at (0.5, 0.5), each weight is 0.25, giving 1.5.
        Return 1 / ((x2 - x1) * (y2 - y1)) * (z11 * (x2 - x) * (y2 - y) + z21 * (x - x1) * (y2 - y) + z12 * (x2 - x) * (y - y1) + z22 * (x - x1) * (y - y1))
    End Function

    ''' <summary>
    ''' Returns the first i with grid(i) ≤ value ≤ grid(i+1). A value exactly on an inner node
    ''' therefore belongs to the lower cell, and the last node maps to the last cell.
    ''' </summary>
    Public Function FindInterval(value As Double, grid As Double()) As Integer
        For i = 0 To grid.Length - 2
            ' Both comparisons are inclusive, so the outer ends of the grid are accepted.
            If value >= grid(i) AndAlso value <= grid(i + 1) Then
                Return i
            End If
        Next
        ' Reached when the value is below the first node or above the last, or when the grid has
        ' fewer than two entries.
        Throw New ArgumentException("Value out of grid range.")
    End Function

End Module
