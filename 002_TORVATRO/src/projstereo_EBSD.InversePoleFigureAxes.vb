' Draws, on a WinForms panel, the inverse pole figure sector for the point group of the selected
' phase, then plots markers on it for the map pixel under the cursor. The sector geometry (the
' square c, d, f, e with side b, half side a and centre g, h) is set once in the first Select Case
' and reused by every later plot. A single method, traceaxeIPF, rotates the direction (le_h, le_k,
' le_l) by the pixel's Euler angles, projects it with projection_IPF_couleur_NEW and draws a disc
' in the returned colour. Optional passes add grain-pixel, mean-grain and reference orientations
' through draw_une_projection_IPF_local_info, a rotated variant and two disorientation axes, and
' the Miller labels on EBSD_Interface are updated along the way. The shared fields savlepixx3 and
' savlepixy3 hold the last pixel drawn, so a repeated call for the same pixel draws nothing.
Imports TORVATRO.Public_Functions
Imports TORVATRO.ModulepublicDeclarations

Partial Public Class projstereo_EBSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Angles lf1, lf0 and lf2 are in radians, since PI / 3 is added to lf2 and they are passed
    ''' straight to EULER. lp is a 1-based phase index, which is why every lookup uses lp - 1. le_om
    ''' is in degrees and is converted before use. oneover sets how densely the grain pixels are
    ''' sampled, and lamap supplies their colours.
    ''' </summary>
    Public Sub traceaxeIPF(ByVal lf1 As Single, ByVal lf0 As Single, ByVal lf2 As Single, ByVal lp As Integer, ByVal lepx As Integer, ByVal lepy As Integer, ByVal lepanel As Panel, ByVal le_h As Integer, ByVal le_k As Integer, ByVal le_l As Integer, trace_variants As Boolean, ByVal le_u As Integer, ByVal le_v As Integer, ByVal le_w As Integer, ByVal le_om As Single, trace_equivalent As Boolean, ByVal la_stereo As Boolean, trace_REF As Boolean, trace_GRAIN As Boolean, trace_ALLPIX As Boolean, trace_repere As Boolean, oneover As Integer, lamap As MAP)

        ' Skips all work when the cursor is still on the pixel drawn last time. The pair is stored
        ' before any drawing, so a call that returns early still counts as drawn. To force a
        ' redraw of the same pixel, change savlepixx3 or savlepixy3 first.
        If Not (savlepixx3 = lepx And savlepixy3 = lepy) Then


            savlepixx3 = lepx
            savlepixy3 = lepy


            ' Everything below draws through CreateGraphics and is not kept by the panel, so the
            ' refresh must come first to wipe the previous markers. Any later repaint of the panel
            ' erases this drawing.
            lepanel.Refresh()
            Dim a As Single
            Dim b As Single
            Dim c As Single
            Dim d As Single
            Dim e As Single
            Dim f As Single
            Dim g As Single
            Dim h As Single
            Dim i As Single
            Dim g_ipf As Graphics
            Dim rectangleipf As Rectangle
            Dim rectangle_elipse_pixel_ipf As RectangleF
            Dim taillehorizontale As SizeF
            Dim uu, vv, ww, ss As String
            Dim phi, theta, r As Single
            Dim xx, yy As Single
            Dim axex1, axey1, axez1 As Single
            Dim lt, lssi, lrho, ltheta, rhoipf As Single

            g_ipf = lepanel.CreateGraphics

            'ajouts trameur
            Dim tk As Integer
            tk = 96

            Dim lepenlight As New Pen(System.Drawing.Color.FromArgb(tk, Color.GhostWhite.R, Color.GhostWhite.G, Color.GhostWhite.B), 1)

            Dim TXBX As Single
            Dim TXBY As Single

            ' i is a 10-pixel margin. These defaults apply only when no case of the Select below
            ' matches. For example, a 400 x 300 panel gives b = 280, a = 140, g = 400 - 140 - 10 =
            ' 250 and h = 150.
            i = 10
            TXBX = 0
            TXBY = 0
            b = lepanel.Height - 2 * i 'on calcule la dimension du dessin
            a = b / 2
            g = lepanel.Width - a - i
            h = lepanel.Height / 2

            Dim myFont As New Font("Arial", 9, FontStyle.Bold)

            ' Each case sets phi and theta (the angular span of the sector in degrees), the corner
            ' labels uu, vv and ww, and b, a, g and h. The marker mapping in each later Select
            ' Case depends on these values, so the two must be changed together.
            Select Case lo_EBSD.les_phases(lp - 1).Groupe_Ponc2
                ' Triclinic-type groups: a full 360° circle centred in the panel, with diameter
                ' limited by the height.
                Case "1", "m"
                    phi = 360
                    theta = 180
                    uu = "001"
                    vv = "100"
                    ww = "010"
                    b = lepanel.Height - 2 * i 'on calcule la dimension du dessin
                    a = b / 2
                    g = lepanel.Width / 2
                    h = lepanel.Height / 2
                ' A 180° half disc whose size is limited by the width, with its centre moved down
                ' near the bottom margin.
                Case "-1", "2", "2/m"
                    phi = 180
                    theta = 180
                    uu = "001"
                    vv = "100"
                    ww = "010"
                    b = lepanel.Width - 4 * i 'on calcule la dimension du dessin
                    a = b / 2
                    g = lepanel.Width / 2
                    h = lepanel.Height - 2 * i - TXBY
                ' A 90° quarter disc whose square side is limited by the height and pushed into
                ' the lower right corner.
                Case "222", "mm2", "mmm"
                    phi = 90
                    theta = 90
                    uu = "001"
                    vv = "100"
                    ww = "010"
                    'on defini la taille du carre
                    'il est limite par la hauteur
                    b = lepanel.Height - 4 * i
                    a = b / 2
                    g = lepanel.Width - a - 5 * i - TXBX
                    h = lepanel.Height - a - 2 * i - TXBY
                Case "4", "-4", "4/m"
                    phi = 90
                    theta = 90
                    uu = "001"
                    vv = "100"
                    ww = "010"
                    'on defini la taille du carre
                    'il est limite par la hauteur
                    b = lepanel.Height - 4 * i
                    a = b / 2
                    g = lepanel.Width - a - 5 * i - TXBX
                    h = lepanel.Height - a - 2 * i - TXBY
                ' A 45° sector using the full height. Its centre sits 2 * i below the usual
                ' position, so the corner fills the panel.
                Case "422", "4mm", "-42m", "4/mmm"
                    phi = 45
                    theta = 45
                    uu = "001"
                    vv = "100"
                    ww = "110"
                    'C'est le grand coin complet
                    b = lepanel.Height 'et non Height -2* i
                    a = b / 2
                    g = lepanel.Width - a - 5 * i - TXBX
                    h = lepanel.Height - a + 2 * i - TXBY
                ' Trigonal groups without mirrors: a 180° span, but the drawing branch further
                ' down draws a 120° pie for these two groups.
                Case "3", "-6"
                    phi = 180
                    theta = 180
                    uu = "00.1"
                    vv = "10.0"
                    ww = "01.0"
                    b = lepanel.Width - 4 * i 'on calcule la dimension du dessin
                    a = b / 2
                    g = lepanel.Width / 2
                    h = lepanel.Height - 4 * i - TXBY
                ' A 60° sector. Because the corner is large, b is only one margin less than the
                ' height.
                Case "-3", "6", "6/m"
                    phi = 60
                    theta = 60
                    uu = "00.1"
                    vv = "10.0"
                    ww = "1-1.0"
                    b = lepanel.Height - 1 * i
                    'ici on change les dimensions car le coin est plutot grand par rapport a la taille de la figure
                    a = b / 2
                    g = lepanel.Width - a - 5 * i - TXBX
                    h = lepanel.Height - a + i / 2 - TXBY
                Case "32", "3m", "-6m2"
                    phi = 60
                    theta = 60
                    uu = "00.1"
                    vv = "10.0"
                    ww = "1-1.0"
                    b = lepanel.Height - 1 * i
                    'ici on change les dimensions car le coin est plutot grand par rapport a la taille de la figure
                    a = b / 2
                    g = lepanel.Width - a - 5 * i - TXBX
                    h = lepanel.Height - a + i / 2 - TXBY
                ' A 30° sector. Which hexagonal label ends the arc depends on RB_x_in_a on
                ' EBSD_Interface. The same radio button also selects the noneo mode in the variant
                ' pass.
                Case "-3m", "622", "6mm", "6/mmm"

                    phi = 30
                    theta = 30
                    If (EBSD_Interface.RB_x_in_a.Checked = True) Then
                        uu = "00.1"
                        vv = "2-1.0"
                        ww = "10.0"
                    Else
                        uu = "00.1"
                        vv = "10.0"
                        ww = "2-1.0"
                    End If

                    ' le coin est enorme par rapport a la taille de la figure
                    b = lepanel.Width - 6 * i
                    a = b / 2
                    g = lepanel.Width - a - 3 * i - TXBX
                    h = lepanel.Height - 3 * i - TXBY
                ' Cubic groups without the fourfold axis: r = 0.8 shrinks the stereographic radius
                ' of the triangle curves, and ss holds the extra 011 corner of the doubled sector.
                Case "23", "m3"
                    r = 0.8
                    phi = 45
                    theta = 45
                    uu = "001"
                    vv = "101"
                    ww = "111"
                    ss = "011"
                    b = lepanel.Height
                    a = b / 2
                    g = lepanel.Width - a - i - TXBX
                    h = lepanel.Height - a + i - TXBY

                ' Full cubic triangle with r = 1.
                Case "432", "-43m", "m3m"

                    r = 1
                    phi = 45
                    theta = 45
                    uu = "001"
                    vv = "101"
                    ww = "111"
                    ' TXBX uses a from the defaults above, before a is recomputed, and so shifts g
                    ' to the left. For example, with a height of 300, TXBX = 140 / 2 = 70, then b
                    ' = 300 and a = 150.
                    TXBX = a / 2
                    TXBX = a / 2

                    b = lepanel.Height 'ce nest pas - 2*i, car lespace en bas de la fenetre est utilise
                    a = b / 2
                    g = lepanel.Width - a - i - TXBX
                    h = lepanel.Height - a + i - TXBY
            End Select

            ' The cubic boundary curves are sampled at 101 points, indices 0 to 100, matching n in
            ' the loops below.
            Dim triangle(100) As Point

            Dim gh As Pen
            Dim gh2 As Pen

            '-----------------------------------------
            '------dessin de la projection------------
            '-----------------------------------------

            'on dessine dabord le triangle IPF.

            gh = New Pen(Color.Black, 2)
            ' Outlines and labels are drawn in GhostWhite, 2 px wide.
            gh2 = New Pen(Color.GhostWhite, 2)


            ' The square of side b centred on (g, h): c is the left edge, d the right, f the top
            ' and e the bottom. For example, g = 250 and a = 140 give c = 110 and d = 390.
            c = g - a 'anciennement x = 0
            d = c + b
            f = h - a 'anciennement y = 0
            e = f + b

            rectangleipf.X = c
            rectangleipf.Y = f
            rectangleipf.Width = b
            rectangleipf.Height = b

            ' Cubic branch: each point n stands for the direction (1, lt, 1) with lt = n / 100, so
            ' the curve runs from 101 at n = 0 to 111 at n = 100. lssi is the elevation of that
            ' direction, lrho its stereographic radius tan((90° - elevation) / 2) scaled by 2 * b
            ' * r, and ltheta its azimuth.
            If lo_EBSD.les_phases(lp - 1).SystemCrist = "Cubic" Then
                For n = 0 To 100
                    lt = n / 100
                    lssi = Math.Atan(1 / Math.Sqrt(1 + lt * lt))
                    ' Worked values: at lt = 0, lssi = 45°, lrho ≈ 0.414 * 2b * r and ltheta = 0.
                    ' At lt = 1, lssi ≈ 35.26°, lrho ≈ 0.518 * 2b * r and ltheta = 45°.
                    lrho = Math.Tan(PI / 4 - lssi / 2) * b * 2 * r
                    ltheta = Math.Acos(1 / Math.Sqrt(1 + lt * lt))

                    triangle(n).X = c + lrho * Math.Cos(ltheta)
                    ' The pole 001 sits at (c, h + a / 2). y is subtracted because screen y grows
                    ' downward.
                    triangle(n).Y = h - lrho * Math.Sin(ltheta) + a / 2
                Next n
                g_ipf.DrawLines(gh2, triangle)

                ' The straight edge from 001 to 111 is drawn only for r = 1. For 23 and m3 the
                ' sector is closed instead by the second curve below.
                If r > 0.999999 Then 'on trace cette ligne si on trace le cube entier
                    g_ipf.DrawLine(gh2, New Point(c, h + a / 2), New Point(triangle(100).X, triangle(100).Y))
                End If
                ' The horizontal edge from 001 to 101, at the height of the pole.
                g_ipf.DrawLine(gh2, New Point(c, h + a / 2), New Point(triangle(0).X, h + a / 2))

                ' et on rajoute les textes avec la direction
REDO:
                ' Only uu is measured. Its width and height are reused to offset the other labels:
                ' uu left of the pole, vv at the 101 end, and ww above the 111 end.
                taillehorizontale = g_ipf.MeasureString(uu, myFont)
                g_ipf.DrawString(uu, myFont, New SolidBrush(Color.GhostWhite), c - taillehorizontale.Width, h + a / 2)
                g_ipf.DrawString(vv, myFont, New SolidBrush(Color.GhostWhite), triangle(0).X, triangle(0).Y)
                g_ipf.DrawString(ww, myFont, New SolidBrush(Color.GhostWhite), triangle(100).X, triangle(100).Y - taillehorizontale.Height)

                ' Second curve for the 23 and m3 groups.
                If lo_EBSD.les_phases(lp - 1).Groupe_Ponc2 = "23" Or lo_EBSD.les_phases(lp - 1).Groupe_Ponc2 = "m3" Then
                    ' add 111 to the IPF
                    For n = 0 To 100
                        ' Here ltheta is 90° minus the previous azimuth, so each point is the
                        ' direction (lt, 1, 1). The curve runs from 011 at n = 0 to 111 at n =
                        ' 100, mirroring the first curve about the 45° line.
                        lt = n / 100
                        lssi = Math.Atan(1 / Math.Sqrt(1 + lt * lt))
                        lrho = Math.Tan(PI / 4 - lssi / 2) * b * 2 * r
                        ltheta = PI / 2 - Math.Acos(1 / Math.Sqrt(1 + lt * lt))

                        triangle(n).X = c + lrho * Math.Cos(ltheta)
                        triangle(n).Y = h - lrho * Math.Sin(ltheta) + a / 2
                    Next n
                    g_ipf.DrawLines(gh2, triangle)


                    ' Edge from the pole to 011, labelled with ss.
                    g_ipf.DrawLine(gh2, New Point(c, h + a / 2), New Point(triangle(0).X, triangle(0).Y))
                    g_ipf.DrawString(ss, myFont, New SolidBrush(Color.GhostWhite), triangle(0).X - taillehorizontale.Width, triangle(0).Y - taillehorizontale.Height)
                End If

            ElseIf lo_EBSD.les_phases(lp - 1).Groupe_Ponc2 = "3" Or lo_EBSD.les_phases(lp - 1).Groupe_Ponc2 = "-6" Then
                'on dessine larc de cercle
                lssi = Math.Atan(1 / Math.Sqrt(1 + a * a))
                ' a is in pixels, so lssi is nearly zero and lrho ≈ b. For example, a = 140 gives
                ' lssi ≈ 0.007 rad and lrho ≈ 0.993 b.
                lrho = Math.Tan(PI / 4 - lssi / 2) * b
                ' Int(theta / 180) is 1 for theta = 180 and 0 for every smaller theta used here.
                ' For 180 the pie rectangle is the square itself (centre at its middle, radius b /
                ' 2). Otherwise the rectangle doubles to 2b, so the pie is centred on a square
                ' corner with radius b.
                rectangleipf.X = c - b * (1 - Int(theta / 180))
                rectangleipf.Y = f + lrho * Math.Sin((phi * PI / 180)) - b * (1 - Int(theta / 180))
                rectangleipf.Width = b * (2 - Int(theta / 180))
                rectangleipf.Height = b * (2 - Int(theta / 180))

                ' GDI+ pie angles run clockwise from the positive x axis, so starting at 240° and
                ' sweeping 120° gives a wedge from 120° above the right horizontal down to the
                ' right horizontal.
                g_ipf.DrawPie(gh2, rectangleipf, 240, 120)

                taillehorizontale = g_ipf.MeasureString(uu, myFont)
                g_ipf.DrawString(uu, myFont, New SolidBrush(Color.GhostWhite), rectangleipf.X + rectangleipf.Width / 2 - taillehorizontale.Width / 2, rectangleipf.Y + rectangleipf.Height / 2)

                g_ipf.DrawString(vv, myFont, New SolidBrush(Color.GhostWhite), rectangleipf.X + rectangleipf.Width - taillehorizontale.Width / 2, rectangleipf.Y + rectangleipf.Height / 2)

                g_ipf.DrawString(ww, myFont, New SolidBrush(Color.GhostWhite), rectangleipf.X + rectangleipf.Width / 2 + lrho * Math.Cos(theta * PI / 180), rectangleipf.Y + rectangleipf.Height / 2 - taillehorizontale.Height - lrho * Math.Sin(theta * PI / 180))
            Else
                lssi = Math.Atan(1 / Math.Sqrt(1 + a * a))
                lrho = Math.Tan(PI / 4 - lssi / 2) * b
                ' Same rectangle rule as the trigonal branch. For phi = 90 the vertical terms
                ' cancel to about f with height 2b, which puts the centre at the bottom-left
                ' corner (c, e).
                rectangleipf.X = c - b * (1 - Int(theta / 180))
                rectangleipf.Y = f + lrho * Math.Sin((phi * PI / 180)) - b * (1 - Int(theta / 180))
                rectangleipf.Width = b * (2 - Int(theta / 180))
                rectangleipf.Height = b * (2 - Int(theta / 180))

                ' Starting at 360 - phi and sweeping phi opens a wedge of phi degrees
                ' counterclockwise on screen from the right horizontal. For example, phi = 60
                ' starts at 300°, and phi = 360 gives a full disc.
                g_ipf.DrawPie(gh2, rectangleipf, 360 - phi, phi)
                taillehorizontale = g_ipf.MeasureString(uu, myFont)
                g_ipf.DrawString(uu, myFont, New SolidBrush(Color.GhostWhite), rectangleipf.X + rectangleipf.Width / 2 - taillehorizontale.Width / 2, rectangleipf.Y + rectangleipf.Height / 2)
                g_ipf.DrawString(vv, myFont, New SolidBrush(Color.GhostWhite), rectangleipf.X + rectangleipf.Width - taillehorizontale.Width / 2, rectangleipf.Y + rectangleipf.Height / 2)
                ' ww goes at the end of the arc, at angle phi. For phi = 180 or 360 that point
                ' lies on the horizontal axis.
                g_ipf.DrawString(ww, myFont, New SolidBrush(Color.GhostWhite), rectangleipf.X + rectangleipf.Width / 2 + lrho * Math.Cos((phi * PI / 180)), rectangleipf.Y + rectangleipf.Height / 2 - taillehorizontale.Height - lrho * Math.Sin((phi * PI / 180)))
                'ajout pour placer convenablement le 2 012 0
                If (lo_EBSD.les_phases(lp - 1).Groupe_Ponc2 = "-1" Or lo_EBSD.les_phases(lp - 1).Groupe_Ponc2 = "2" Or lo_EBSD.les_phases(lp - 1).Groupe_Ponc2 = "2/m") Then
                    ' For these groups ww is drawn again, centred above the disc, since the
                    ' arc-end position computed above lies on the horizontal axis.
                    g_ipf.DrawString(ww, myFont, New SolidBrush(Color.GhostWhite), rectangleipf.X + rectangleipf.Width / 2 - taillehorizontale.Width / 2, rectangleipf.Y - taillehorizontale.Height)
                End If
                If lo_EBSD.les_phases(lp - 1).Groupe_Ponc2 = "1" Or lo_EBSD.les_phases(lp - 1).Groupe_Ponc2 = "m" Then
                    g_ipf.DrawString(ww, myFont, New SolidBrush(Color.GhostWhite), rectangleipf.X + rectangleipf.Width / 2 - taillehorizontale.Width / 2, rectangleipf.Y - taillehorizontale.Height)
                End If

            End If


            '-------------------------------------------
            '----------------Grains
            '--------------------------------------------


            Dim u(24) As Double
            ' The symmetry arrays have 25 slots (0 to 24), so the symmetry table of the phase must
            ' have at most 25 rows.
            Dim v(24) As Double
            Dim w(24) As Double
            Dim h1(24) As Double
            Dim k1(24) As Double
            Dim l1(24) As Double
            Dim U1(24) As Double
            Dim V1(24) As Double
            Dim W1(24) As Double

            ' Grain markers need the grain arrays. The three passes below also ignore the outer
            ' ring of pixels, because the bounds are strict.
            If GrSize IsNot Nothing Then

                If trace_ALLPIX Then
                    If lepx > 0 And lepx < lo_EBSD.NbpixX - 1 And lepy > 0 And lepy < lo_EBSD.NbpixY - 1 Then


                        Dim loupgrain As Integer
                        Dim g1 As Graphics

                        g1 = lepanel.CreateGraphics

                        ' igrain gives 0 for a pixel outside any grain, and then nothing is drawn.
                        loupgrain = igrain(lepx, lepy)

                        If loupgrain <> 0 Then
                            Dim loupixy As Integer
                            loupixy = 0

                            ' The step is sqrt(oneover) in each direction, so about one pixel in
                            ' oneover is visited. For example, oneover = 4 steps by 2.
                            For ulepx = 0 To lo_EBSD.NbpixX - 1 Step Math.Sqrt(oneover)
                                For ulepy = 0 To lo_EBSD.NbpixY - 1 Step Math.Sqrt(oneover)
                                    'jai automatiquement une projection complete pour chaque grain
                                    If igrain(ulepx, ulepy) = loupgrain Then
                                        loupixy = loupixy + 1
                                        Dim repasson As Integer
                                        Dim lacouleurpix As Color
                                        repasson = 4
                                        lacouleurpix = lamap.lescouleurdelamap(ulepx, ulepy)
                                        ' Each grain pixel is plotted with its own Euler angles
                                        ' and its map colour, with repasson 4 (the grain and
                                        ' reference passes use 8), passing the sector geometry
                                        ' computed above.
                                        draw_une_projection_IPF_local_info(g_ipf, lo_EBSD.Phi1(ulepx, ulepy), lo_EBSD.Phi0(ulepx, ulepy), lo_EBSD.Phi2(ulepx, ulepy), lp, le_h, le_k, le_l, r, c, e, d, f, g, h, b, a, repasson, True, lacouleurpix, False)

                                        ' The scan stops once as many pixels as the grain holds
                                        ' have been found. With oneover above 1 fewer pixels are
                                        ' visited, so this total may not be reached and the scan
                                        ' then runs to the end.
                                        If loupixy = NbPixInGrain(loupgrain) Then
                                            GoTo 100
                                        End If
                                    End If
                                Next
                            Next

100:


                        End If
                        g1.Dispose()

                    End If
                End If


                If trace_GRAIN Then
                    If lepx > 0 And lepx < lo_EBSD.NbpixX - 1 And lepy > 0 And lepy < lo_EBSD.NbpixY - 1 Then

                        Dim loupgrain As Integer
                        loupgrain = igrain(lepx, lepy)

                        If loupgrain <> 0 Then
                            Dim repasson As Integer
                            Dim lacouleurgrain As Color
                            repasson = 8
                            lacouleurgrain = Color.OrangeRed
                            ' The grain's mean orientation from GrEul is drawn in OrangeRed.
                            draw_une_projection_IPF_local_info(g_ipf, GrEul(loupgrain).fi1, GrEul(loupgrain).fi, GrEul(loupgrain).fi2, lp, le_h, le_k, le_l, r, c, e, d, f, g, h, b, a, repasson, True, lacouleurgrain, True)
                        End If
                    End If

                End If

                If trace_REF Then
                    If lepx > 0 And lepx < lo_EBSD.NbpixX - 1 And lepy > 0 And lepy < lo_EBSD.NbpixY - 1 Then

                        Dim loupgrain As Integer
                        Dim xnbpixrefscan As Integer
                        Dim ynbpixrefscan As Integer

                        loupgrain = igrain(lepx, lepy)

                        If loupgrain <> 0 Then

                            ' Converts the grain's stored position in scan units to pixel indices
                            ' by truncation. For example, XG = 12.5 with stepX = 0.5 gives column
                            ' 25. The pixel there supplies the DodgerBlue reference orientation.
                            xnbpixrefscan = Int(XG(loupgrain) / lo_EBSD.stepX)
                            ynbpixrefscan = Int(YG(loupgrain) / lo_EBSD.stepY)

                            Dim repasson As Integer
                            Dim lacouleurref As Color
                            repasson = 8
                            lacouleurref = Color.DodgerBlue
                            draw_une_projection_IPF_local_info(g_ipf, lo_EBSD.Phi1(xnbpixrefscan, ynbpixrefscan), lo_EBSD.Phi0(xnbpixrefscan, ynbpixrefscan), lo_EBSD.Phi2(xnbpixrefscan, ynbpixrefscan), lp, le_h, le_k, le_l, r, c, e, d, f, g, h, b, a, repasson, True, lacouleurref, True)
                        End If
                    End If

                End If
            End If


            Dim ii As Integer

            ' Each row of the symmetry table holds nine numbers, split by column into u, v, w, U1,
            ' V1, W1, h1, k1 and l1. All three projection calls below receive these arrays along
            ' with the row count.
            For ii = 0 To lo_EBSD.LesMatSyms(lp - 1).Rows.Count - 1
                u(ii) = lo_EBSD.LesMatSyms(lp - 1).Rows.Item(ii).Item(0)
                v(ii) = lo_EBSD.LesMatSyms(lp - 1).Rows.Item(ii).Item(1)
                w(ii) = lo_EBSD.LesMatSyms(lp - 1).Rows.Item(ii).Item(2)
                U1(ii) = lo_EBSD.LesMatSyms(lp - 1).Rows.Item(ii).Item(3)
                V1(ii) = lo_EBSD.LesMatSyms(lp - 1).Rows.Item(ii).Item(4)
                W1(ii) = lo_EBSD.LesMatSyms(lp - 1).Rows.Item(ii).Item(5)
                h1(ii) = lo_EBSD.LesMatSyms(lp - 1).Rows.Item(ii).Item(6)
                k1(ii) = lo_EBSD.LesMatSyms(lp - 1).Rows.Item(ii).Item(7)
                l1(ii) = lo_EBSD.LesMatSyms(lp - 1).Rows.Item(ii).Item(8)
            Next ii


            ' For a hexagonal phase viewed with y along a, 60° (in radians) is added to lf2. This
            ' change also reaches the variant pass, which rebuilds its matrix from lf2.
            If EBSD_Interface.RB_y_in_a.Checked And (lo_EBSD.les_phases(lp - 1).SystemCrist = "Hexagonal") Then
                'on traite le cas particulier de la maille hexagonale vue le long dune autre direction
                lf2 = lf2 + PI / 3
            End If

            ' on trace lautre axe



            Dim adxx As Single
            Dim adyx As Single
            Dim adzx As Single

            Dim matrice_travail(2, 2) As Single
            Dim matrice_totale1D(8) As Single
            Dim axex As Single
            Dim axey As Single
            Dim axez As Single
            Dim Norme As Single
            Dim il_est_dans_le_plan_hexag As Boolean
            Dim lemodule As Single

            ' The orientation matrix is adjusted to the user frame and flattened. The entries are
            ' then taken three at a time as rows and multiplied by (le_h, le_k, le_l) to give the
            ' direction (adxx, adyx, adzx).
            matrice_travail = EULER(lf1, lf0, lf2)

            'on calcule la rotation dune matrice 3 par 3
            matrice_totale1D = mat2D_to_mat1D(rotate_repere_frame_user(matrice_travail))
            'on calcule la rotation totale repere sol <-> repere echantillon

            adxx = matrice_totale1D(0) * le_h + matrice_totale1D(1) * le_k + matrice_totale1D(2) * le_l
            adyx = matrice_totale1D(3) * le_h + matrice_totale1D(4) * le_k + matrice_totale1D(5) * le_l
            adzx = matrice_totale1D(6) * le_h + matrice_totale1D(7) * le_k + matrice_totale1D(8) * le_l

            lemodule = Math.Sqrt(adxx * adxx + adyx * adyx + adzx * adzx)
            ' A zero vector, for example h = k = l = 0, cannot be projected. The method then
            ' returns, leaving the sector and any grain markers on screen and the labels
            ' unchanged.
            If lemodule = 0 Then
                adxx = 0
                adyx = 0
                adzx = 0
                g_ipf.Dispose()
                Return
            Else
                adxx = adxx / lemodule
                adyx = adyx / lemodule
                adzx = adzx / lemodule
            End If

            axex = adxx
            axey = adyx
            axez = adzx

            Dim lacouleur As Color
            Dim lerhotheta As IPF_couleur_rhotheta

            ' Returns the IPF colour, an angle and a radius. The angle goes into phi, which from
            ' here on is used in radians by Cos and Sin, no longer as the sector span in degrees.
            lerhotheta = projection_IPF_couleur_NEW(axex, axey, axez, lo_EBSD.les_phases(lp - 1), u, v, w, U1, V1, W1, h1, k1, l1, lo_EBSD.LesMatSyms(lp - 1).Rows.Count)
            lacouleur = lerhotheta.lacouleur
            phi = lerhotheta.theta
            rhoipf = lerhotheta.rho
            lssi = Math.Atan(1 / Math.Sqrt(1 + a * a))
            ' Recomputed with the same a and b as the sector drawing, so that lrho * Sin offsets
            ' below land on the pie centre used there.
            lrho = Math.Tan(PI / 4 - lssi / 2) * b
            il_est_dans_le_plan_hexag = False

            'maintenant on va tracer le point normal sur la projection IPF. Jessaie de recuperer la maille mis en place.
            Select Case lo_EBSD.les_phases(lp - 1).Groupe_Ponc2
                ' Maps (rhoipf, phi) to panel pixels with the same origin and scale as the sector
                ' of each group. The same mapping is repeated for the variant and for the
                ' disorientation axes, so all three copies must be kept in step. Here the circle
                ' centre is (c + b / 2, f + b / 2) with radius b / 2; for example, rhoipf = 1 and
                ' phi = 0 give xx = c + b.
                Case "1", "m"
                    xx = c + rhoipf * Math.Cos(phi) * b / 2 + b / 2
                    yy = f - rhoipf * Math.Sin(phi) * b / 2 + b / 2
                    EBSD_Interface.lbl_local_ipf_miller.Visible = False

                Case "-1", "2", "2/m"
                    xx = c + rhoipf * Math.Cos(phi) * b / 2 + b / 2
                    yy = f - rhoipf * Math.Sin(phi) * b / 2 + b / 2
                    EBSD_Interface.lbl_local_ipf_miller.Visible = False


                Case "222", "mm2", "mmm"
                    ' Origin at the bottom-left corner (c, e), with radius b.
                    xx = c + rhoipf * Math.Cos(phi) * b
                    yy = f - rhoipf * Math.Sin(phi) * b + b
                    EBSD_Interface.lbl_local_ipf_miller.Visible = False


                Case "4", "-4", "4/m"
                    xx = c + rhoipf * Math.Cos(phi) * b
                    yy = f - rhoipf * Math.Sin(phi) * b + b
                    EBSD_Interface.lbl_local_ipf_miller.Visible = False

                Case "422", "4mm", "-42m", "4/mmm"
                    xx = c + rhoipf * Math.Cos(phi) * b
                    ' Since e - b = f, the origin is f + lrho * sin 45°, the same pie centre used
                    ' for the 45° sector.
                    yy = e + lrho * Math.Sin(PI / 4) - rhoipf * Math.Sin(phi) * b - b
                    EBSD_Interface.lbl_local_ipf_miller.Visible = False

                Case "3", "-6"
                    xx = c + rhoipf * Math.Cos(phi) * b / 2 + b / 2
                    yy = f - rhoipf * Math.Sin(phi) * b / 2 + b / 2
                    EBSD_Interface.lbl_local_ipf_miller.Visible = False

                Case "-3", "6", "6/m"
                    xx = c + rhoipf * Math.Cos(phi) * b
                    yy = e + lrho * Math.Sin(2 * PI / 6) - rhoipf * Math.Sin(phi) * b - b
                    EBSD_Interface.lbl_local_ipf_miller.Visible = False

                Case "32", "3m", "-6m2"
                    xx = c + rhoipf * Math.Cos(phi) * b
                    yy = e + lrho * Math.Sin(2 * PI / 6) - rhoipf * Math.Sin(phi) * b - b
                    EBSD_Interface.lbl_local_ipf_miller.Visible = False


                Case "-3m", "622", "6mm", "6/mmm"
                    xx = c + rhoipf * Math.Cos(phi) * b
                    ' Hexagonal high-symmetry groups switch the Miller conversion to the
                    ' four-index form below.
                    yy = f + b / 2 - rhoipf * Math.Sin(phi) * b
                    il_est_dans_le_plan_hexag = True
                    EBSD_Interface.lbl_local_ipf_miller.Visible = True


                Case "23", "m3"
                    r = 0.8
                    ' rhoipf is scaled by the same 0.8 as the triangle curves, so the marker stays
                    ' inside the shrunken sector.
                    rhoipf = rhoipf * r
                    xx = c + rhoipf * Math.Cos(phi) * b * 2
                    yy = h + (a / 2 - rhoipf * Math.Sin(phi) * b * 2)
                    EBSD_Interface.lbl_local_ipf_miller.Visible = True


                Case "432", "-43m", "m3m"
                    r = 1
                    ' The scale 2 * b and origin (c, h + a / 2) match the cubic curve drawing.
                    xx = c + rhoipf * Math.Cos(phi) * b * 2
                    yy = h + a / 2 - rhoipf * Math.Sin(phi) * b * 2
                    EBSD_Interface.lbl_local_ipf_miller.Visible = True


            End Select


            ' calcul de lindice h2k2l2 correspondant
            ' aux coordonnees du vecteur XYZ dans la base constituee par les vecteurs a1, a2et a3
            Dim lesmillers(2) As Integer
            ' The label text is refreshed for every group and only its visibility changes. The
            ' label is coloured with the IPF colour of the direction.
            If Not il_est_dans_le_plan_hexag Then
                lesmillers = Vect_to_Miller_IPF(adxx, adyx, adzx)
            Else
                lesmillers = Vect_to_Miller_IPF_HEX(adxx, adyx, adzx, lo_EBSD.les_phases(lp - 1).latt_a, lo_EBSD.les_phases(lp - 1).latt_c, lo_EBSD.les_phases(lp - 1).latt_ga)
            End If
            Dim ledirection_indice_miller As String
            ledirection_indice_miller = "< " & lesmillers(0).ToString & " ; " & lesmillers(1).ToString & " ; " & lesmillers(2).ToString & " >"

            EBSD_Interface.lbl_local_ipf_miller.Text = ledirection_indice_miller
            EBSD_Interface.lbl_local_ipf_miller.ForeColor = lacouleur

            Dim myBrush As New SolidBrush(lacouleur)

            'on ne dessine pas si ca na pas de sens
next_erreur:
            Dim aekid As Integer
            If (IsNumeric(xx) = False Or Single.IsInfinity(xx) Or Single.IsNaN(xx)) Then
            End If
            aekid = 8

            ' The marker is an 8-pixel disc centred on (xx, yy). Math.Abs folds negative positions
            ' back to positive, so for xx = -2 the left edge is Int(-6) = -6, giving 6.
            rectangle_elipse_pixel_ipf.X = Math.Abs(Int(xx - aekid / 2))
            rectangle_elipse_pixel_ipf.Y = Math.Abs(Int(yy - aekid / 2))
            rectangle_elipse_pixel_ipf.Width = aekid
            rectangle_elipse_pixel_ipf.Height = aekid

            g_ipf.FillEllipse(myBrush, rectangle_elipse_pixel_ipf)
            ' The main direction gets a thin GreenYellow outline, while variants get a thicker
            ' GhostWhite one.
            g_ipf.DrawEllipse(New Pen(Color.GreenYellow, 1.0F), rectangle_elipse_pixel_ipf)

            '----fin---rajout pour le tracer des variantes
GoTo2:
            '*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*
            'tracer variantes axe cristallographique normal
            'en Phi1, Phi, Phi2
            '*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*-*

            If trace_variants Then

                ' Variant pass: the orientation is rotated by le_om about the normal obtained from
                ' (le_u, le_v, le_w), and the rotated direction is plotted.
                Dim matrice_polaire(2) As Single
                Dim matrice_movements(2, 2) As Single
                Dim matrice_resultante(2, 2) As Single
                Dim matrice_travailid(2, 2) As Single

                Dim lo_Rplvariante1D(8) As Single

                Dim lo_Rplvariante As TripletEuler

                ' on determine en premier lieu la variante de transformation

                matrice_travail = rotate_repere_frame_user(EULER(lf1, lf0, lf2))

                ' matrice_travail is rebuilt here from the possibly shifted lf2, including the
                ' user frame.
                le_om = le_om * PI / 180
                'on recupere l'angle de rotation de la variante


                'get the polar axis.
                matrice_polaire(0) = le_u
                matrice_polaire(1) = le_v
                matrice_polaire(2) = le_w

                'on calcule les directions des plans a partir du miller normal
                Dim noneo As Integer
                noneo = 1
                ' noneo is 2 when x is along a, and 1 otherwise.
                If EBSD_Interface.RB_x_in_a.Checked Then noneo = 2

                ' calculnormal turns the indices into a vector using the lattice of the phase, and
                ' that vector replaces the raw indices as the rotation axis.
                Dim lanormale As vecteur = calculnormal(le_u, le_v, le_w, lo_EBSD.les_phases(lp - 1), noneo)


                matrice_polaire(0) = lanormale.X
                matrice_polaire(1) = lanormale.Y
                matrice_polaire(2) = lanormale.Z


                Norme = Math.Sqrt(matrice_polaire(0) * matrice_polaire(0) + matrice_polaire(1) * matrice_polaire(1) + matrice_polaire(2) * matrice_polaire(2))


                matrice_polaire(0) = matrice_polaire(0) / Norme
                matrice_polaire(1) = matrice_polaire(1) / Norme
                matrice_polaire(2) = matrice_polaire(2) / Norme


                matrice_travailid(0, 0) = 1
                matrice_travailid(1, 1) = 1
                matrice_travailid(2, 2) = 1
                matrice_polaire = MULTMATVEC(matrice_travailid, matrice_polaire, 2)

                ' A rotation by le_om radians about the unit axis.
                matrice_movements = ROTW(matrice_polaire(0), matrice_polaire(1), matrice_polaire(2), le_om)

                Dim iteration As Integer ' iteration for variant special
                Dim iteration2 As Integer ' iteration for variant special
                Dim iteration3 As Integer

                ' matrice_resultante(i, j) is the sum over k of matrice_movements(i, k) *
                ' matrice_travail(j, k). This is the rotation times the transpose of the
                ' orientation matrix, so the index order in the inner line matters.
                For iteration = 0 To 2

                    For iteration2 = 0 To 2


                        matrice_resultante(iteration, iteration2) = 0.0


                        For iteration3 = 0 To 2

                            matrice_resultante(iteration, iteration2) = (matrice_resultante(iteration, iteration2) + matrice_movements(iteration, iteration3) * matrice_travail(iteration2, iteration3))


                        Next
                    Next
                Next

                ' The product is turned back into Euler angles and then into a flat matrix, used
                ' row by row like the main pass. The user frame is not applied again at this step.
                lo_Rplvariante = MatToEul(matrice_resultante)

                lo_Rplvariante1D = EULER1D(lo_Rplvariante.fi1, lo_Rplvariante.fi, lo_Rplvariante.fi2)
                adxx = lo_Rplvariante1D(0) * le_h + lo_Rplvariante1D(1) * le_k + lo_Rplvariante1D(2) * le_l
                adyx = lo_Rplvariante1D(3) * le_h + lo_Rplvariante1D(4) * le_k + lo_Rplvariante1D(5) * le_l
                adzx = lo_Rplvariante1D(6) * le_h + lo_Rplvariante1D(7) * le_k + lo_Rplvariante1D(8) * le_l


                lemodule = Math.Sqrt(adxx * adxx + adyx * adyx + adzx * adzx)
                ' Same zero-length rule as the main pass. Returning here also skips the
                ' disorientation axes.
                If lemodule = 0 Then
                    adxx = 0
                    adyx = 0
                    adzx = 0
                    g_ipf.Dispose()
                    Return
                Else
                    adxx = adxx / lemodule
                    adyx = adyx / lemodule
                    adzx = adzx / lemodule
                End If


                '*-*-*-*-*-*-*-*-*-*-*-*-*-
                '*-*--calcul de la direction
                '*-*-*-*-*-*-*-*-*-*-*-*-*-
                'on calcule le vecteur de direction
                'dans le repere de lechantillon

REGOTO:
                'I give it just a vector and IPF. It return the right color, theta and rho

                'on recupere la couleur de lipf
                lerhotheta = projection_IPF_couleur_NEW(adxx, adyx, adzx, lo_EBSD.les_phases(lp - 1), u, v, w, U1, V1, W1, h1, k1, l1, lo_EBSD.LesMatSyms(lp - 1).Rows.Count)
                lacouleur = lerhotheta.lacouleur
                phi = lerhotheta.theta
                rhoipf = lerhotheta.rho

                lssi = Math.Atan(1 / Math.Sqrt(1 + a * a))
                lrho = Math.Tan(PI / 4 - lssi / 2) * b

                il_est_dans_le_plan_hexag = False

                'maintenant on va tracer le point normal sur la projection IPF. Jessaie de recuperer la maille mis en place.
                Select Case lo_EBSD.les_phases(lp - 1).Groupe_Ponc2
                    ' Same mapping as the main direction, so it must match that Select Case and
                    ' the sector geometry.
                    Case "1", "m"
                        xx = c + rhoipf * Math.Cos(phi) * b / 2 + b / 2
                        yy = f - rhoipf * Math.Sin(phi) * b / 2 + b / 2
                        EBSD_Interface.lbl_local_ipf_miller.Visible = False

                    Case "-1", "2", "2/m"
                        xx = c + rhoipf * Math.Cos(phi) * b / 2 + b / 2
                        yy = f - rhoipf * Math.Sin(phi) * b / 2 + b / 2
                        EBSD_Interface.lbl_local_ipf_miller.Visible = False


                    Case "222", "mm2", "mmm"
                        xx = c + rhoipf * Math.Cos(phi) * b
                        yy = f - rhoipf * Math.Sin(phi) * b + b
                        EBSD_Interface.lbl_local_ipf_miller.Visible = False


                    Case "4", "-4", "4/m"
                        xx = c + rhoipf * Math.Cos(phi) * b
                        yy = f - rhoipf * Math.Sin(phi) * b + b
                        EBSD_Interface.lbl_local_ipf_miller.Visible = False

                    Case "422", "4mm", "-42m", "4/mmm"
                        xx = c + rhoipf * Math.Cos(phi) * b
                        yy = e + lrho * Math.Sin(PI / 4) - rhoipf * Math.Sin(phi) * b - b
                        EBSD_Interface.lbl_local_ipf_miller.Visible = False

                    Case "3", "-6"
                        xx = c + rhoipf * Math.Cos(phi) * b / 2 + b / 2
                        yy = f - rhoipf * Math.Sin(phi) * b / 2 + b / 2
                        EBSD_Interface.lbl_local_ipf_miller.Visible = False

                    Case "-3", "6", "6/m"
                        xx = c + rhoipf * Math.Cos(phi) * b
                        yy = e + lrho * Math.Sin(2 * PI / 6) - rhoipf * Math.Sin(phi) * b - b
                        EBSD_Interface.lbl_local_ipf_miller.Visible = False

                    Case "32", "3m", "-6m2"
                        xx = c + rhoipf * Math.Cos(phi) * b
                        yy = e + lrho * Math.Sin(2 * PI / 6) - rhoipf * Math.Sin(phi) * b - b
                        EBSD_Interface.lbl_local_ipf_miller.Visible = False


                    Case "-3m", "622", "6mm", "6/mmm"
                        xx = c + rhoipf * Math.Cos(phi) * b
                        yy = f + b / 2 - rhoipf * Math.Sin(phi) * b
                        il_est_dans_le_plan_hexag = True
                        EBSD_Interface.lbl_local_ipf_miller.Visible = True


                    Case "23", "m3"
                        r = 0.8
                        rhoipf = rhoipf * r
                        xx = c + rhoipf * Math.Cos(phi) * b * 2
                        yy = h + (a / 2 - rhoipf * Math.Sin(phi) * b * 2)
                        EBSD_Interface.lbl_local_ipf_miller.Visible = True


                    Case "432", "-43m", "m3m"
                        r = 1
                        xx = c + rhoipf * Math.Cos(phi) * b * 2
                        yy = h + a / 2 - rhoipf * Math.Sin(phi) * b * 2
                        EBSD_Interface.lbl_local_ipf_miller.Visible = True


                End Select

                '-----fin tri

                myBrush.Dispose()
                ' The brush is replaced with the colour of the variant.
                myBrush = New SolidBrush(lacouleur)

                'on ne dessine pas si ca na pas de sens
next2:
                If (IsNumeric(xx) = False Or Single.IsInfinity(xx) Or Single.IsNaN(xx)) Then
GoTo3:
                End If

                aekid = 8
                rectangle_elipse_pixel_ipf.X = Math.Abs(Int(xx - aekid / 2))
                rectangle_elipse_pixel_ipf.Y = Math.Abs(Int(yy - aekid / 2))
                rectangle_elipse_pixel_ipf.Width = aekid
                rectangle_elipse_pixel_ipf.Height = aekid


                g_ipf.FillEllipse(myBrush, rectangle_elipse_pixel_ipf)
                ' The thicker GhostWhite outline marks this disc as the variant.
                g_ipf.DrawEllipse(New Pen(Color.GhostWhite, 2.0F), rectangle_elipse_pixel_ipf)

            End If ' endoftracevariants

3:

            '----fin---rajout pour le tracer des variantes
            '------

            EBSD_Interface.lbl_local_ipf_miller_axis_G.Visible = False
            ' Both axis labels stay hidden unless cb_disor_axes is checked.
            EBSD_Interface.lbl_local_ipf_miller_axis_B.Visible = False

            If EBSD_Interface.cb_disor_axes.Checked Then

                EBSD_Interface.lbl_local_ipf_miller_axis_G.Visible = True
                EBSD_Interface.lbl_local_ipf_miller_axis_B.Visible = True

                Dim thethisaxis As Single
                ' Pass 0 draws the first disorientation axis in GreenYellow labelled Right, and
                ' pass 1 draws the second in OrangeRed labelled Bottom.
                For mme = 0 To 1
                    Dim indexpointer As Integer
                    ' Flat row-major pixel index. For example, NbpixX = 200 and pixel (5, 3) give
                    ' 3 * 200 + 5 = 605.
                    indexpointer = lepy * lo_EBSD.NbpixX + lepx
                    thethisaxis = lo_EBSD.ttheta(indexpointer, mme)
                    ' An angle above this limit ends the loop. If the first angle is too large
                    ' neither axis is drawn; if only the second is, only the first axis appears.
                    If lo_EBSD.ttheta(indexpointer, mme) > 17.278759594743864 Then
                        Exit For
                    End If
                    ' The previous brush is released before the new one for this axis is assigned.
                    myBrush.Dispose()
                    Select Case mme
                        Case 0
                            axex1 = lo_EBSD.AxeDeso1(indexpointer, 0)
                            axey1 = lo_EBSD.AxeDeso2(indexpointer, 0)
                            axez1 = lo_EBSD.AxeDeso3(indexpointer, 0)
                            myBrush = New SolidBrush(Color.GreenYellow)
                            lacouleur = Color.GreenYellow
                        Case 1
                            axex1 = lo_EBSD.AxeDeso1(indexpointer, 1)
                            axey1 = lo_EBSD.AxeDeso2(indexpointer, 1)
                            axez1 = lo_EBSD.AxeDeso3(indexpointer, 1)
                            myBrush = New SolidBrush(Color.OrangeRed)
                            lacouleur = Color.OrangeRed
                    End Select

                    '*-*-*-*-*-*-*-*-*-*-*-*-*-
                    '*-*-*-calcul de la direction
                    '*-*-*-*-*-*-*-*-*-*-*-*-*-
                    'on calcule le vecteur de direction
                    'dans le repere de lechantillon

                    Norme = Math.Sqrt(axex1 * axex1 + axey1 * axey1 + axez1 * axez1)

                    ' A zero axis is skipped. Otherwise it is normalised and projected like a
                    ' direction, but the marker uses the fixed colour of the axis, not the IPF
                    ' colour.
                    If Norme <> 0 Then

                        axex1 = axex1 / Norme
                        axey1 = axey1 / Norme
                        axez1 = axez1 / Norme

                        lerhotheta = projection_IPF_couleur_NEW(axex1, axey1, axez1, lo_EBSD.les_phases(lp - 1), u, v, w, U1, V1, W1, h1, k1, l1, lo_EBSD.LesMatSyms(lp - 1).Rows.Count)
                        phi = lerhotheta.theta
                        rhoipf = lerhotheta.rho

                        lrho = 0
                        lssi = Math.Atan(1 / Math.Sqrt(1 + a * a))
                        lrho = Math.Tan(PI / 4 - lssi / 2) * b

                        'maintenant on va tracer le point normal sur la projection IPF. Jessaie de recuperer la maille mis en place.
                        Select Case lo_EBSD.les_phases(lp - 1).Groupe_Ponc2
                            ' Same mapping as the main direction, so it must match that Select
                            ' Case and the sector geometry.
                            Case "1", "m"
                                xx = c + rhoipf * Math.Cos(phi) * b / 2 + b / 2
                                yy = f - rhoipf * Math.Sin(phi) * b / 2 + b / 2
                                EBSD_Interface.lbl_local_ipf_miller.Visible = False

                            Case "-1", "2", "2/m"
                                xx = c + rhoipf * Math.Cos(phi) * b / 2 + b / 2
                                yy = f - rhoipf * Math.Sin(phi) * b / 2 + b / 2
                                EBSD_Interface.lbl_local_ipf_miller.Visible = False


                            Case "222", "mm2", "mmm"
                                xx = c + rhoipf * Math.Cos(phi) * b
                                yy = f - rhoipf * Math.Sin(phi) * b + b
                                EBSD_Interface.lbl_local_ipf_miller.Visible = False


                            Case "4", "-4", "4/m"
                                xx = c + rhoipf * Math.Cos(phi) * b
                                yy = f - rhoipf * Math.Sin(phi) * b + b
                                EBSD_Interface.lbl_local_ipf_miller.Visible = False

                            Case "422", "4mm", "-42m", "4/mmm"
                                xx = c + rhoipf * Math.Cos(phi) * b
                                yy = e + lrho * Math.Sin(PI / 4) - rhoipf * Math.Sin(phi) * b - b
                                EBSD_Interface.lbl_local_ipf_miller.Visible = False

                            Case "3", "-6"
                                xx = c + rhoipf * Math.Cos(phi) * b / 2 + b / 2
                                yy = f - rhoipf * Math.Sin(phi) * b / 2 + b / 2
                                EBSD_Interface.lbl_local_ipf_miller.Visible = False

                            Case "-3", "6", "6/m"
                                xx = c + rhoipf * Math.Cos(phi) * b
                                yy = e + lrho * Math.Sin(2 * PI / 6) - rhoipf * Math.Sin(phi) * b - b
                                EBSD_Interface.lbl_local_ipf_miller.Visible = False

                            Case "32", "3m", "-6m2"
                                xx = c + rhoipf * Math.Cos(phi) * b
                                yy = e + lrho * Math.Sin(2 * PI / 6) - rhoipf * Math.Sin(phi) * b - b
                                EBSD_Interface.lbl_local_ipf_miller.Visible = False


                            Case "-3m", "622", "6mm", "6/mmm"
                                xx = c + rhoipf * Math.Cos(phi) * b
                                yy = f + b / 2 - rhoipf * Math.Sin(phi) * b
                                il_est_dans_le_plan_hexag = True
                                EBSD_Interface.lbl_local_ipf_miller.Visible = True


                            Case "23", "m3"
                                r = 0.8
                                rhoipf = rhoipf * r
                                xx = c + rhoipf * Math.Cos(phi) * b * 2
                                yy = h + (a / 2 - rhoipf * Math.Sin(phi) * b * 2)
                                EBSD_Interface.lbl_local_ipf_miller.Visible = True


                            Case "432", "-43m", "m3m"
                                r = 1
                                xx = c + rhoipf * Math.Cos(phi) * b * 2
                                yy = h + a / 2 - rhoipf * Math.Sin(phi) * b * 2
                                EBSD_Interface.lbl_local_ipf_miller.Visible = True


                        End Select

                        '-----fin tri

next4:

                        ' Same 8-pixel disc placement as the main marker, drawn without an
                        ' outline.
                        aekid = 8
                        rectangle_elipse_pixel_ipf.X = Math.Abs(Int(xx - aekid / 2))
                        rectangle_elipse_pixel_ipf.Y = Math.Abs(Int(yy - aekid / 2))
                        rectangle_elipse_pixel_ipf.Width = aekid
                        rectangle_elipse_pixel_ipf.Height = aekid

                        g_ipf.FillEllipse(myBrush, rectangle_elipse_pixel_ipf)


                        ' il_est_dans_le_plan_hexag still holds the value set by the last Select,
                        ' which depends only on the group, so the conversion matches the phase.
                        If Not il_est_dans_le_plan_hexag Then
                            lesmillers = Vect_to_Miller_IPF(axex1, axey1, axez1)
                        Else
                            lesmillers = Vect_to_Miller_IPF_HEX(axex1, axey1, axez1, lo_EBSD.les_phases(lp - 1).latt_a, lo_EBSD.les_phases(lp - 1).latt_c, lo_EBSD.les_phases(lp - 1).latt_ga)
                        End If

                        ' ttheta is in radians and is shown in degrees to one decimal, followed by
                        ' the Miller triplet. For example, 0.5 rad shows as 28.6°.
                        ledirection_indice_miller = Math.Round(thethisaxis * 180 / PI, 1).ToString & "° " & "| < " & lesmillers(0).ToString & " ; " & lesmillers(1).ToString & " ; " & lesmillers(2).ToString & " >"

                        Dim lafontdaxe As Font

                        lafontdaxe = New Font("Arial", 8, FontStyle.Regular)

                        If mme = 0 Then
                            EBSD_Interface.lbl_local_ipf_miller_axis_G.Text = ledirection_indice_miller
                            ' The word is drawn just right of the marker disc so the two axes can
                            ' be told apart.
                            g_ipf.DrawString("Right", lafontdaxe, myBrush, (rectangle_elipse_pixel_ipf.X + aekid), (rectangle_elipse_pixel_ipf.Y))
                        End If
                        If mme = 1 Then
                            EBSD_Interface.lbl_local_ipf_miller_axis_B.Text = ledirection_indice_miller
                            g_ipf.DrawString("Bottom", lafontdaxe, myBrush, (rectangle_elipse_pixel_ipf.X + aekid), (rectangle_elipse_pixel_ipf.Y))
                        End If
                        lafontdaxe.Dispose()

                    End If
                Next

            End If
            ' The brush and the panel Graphics are released on the normal path. The two early
            ' returns release only the Graphics.
            myBrush.Dispose()
            g_ipf.Dispose()

        End If
    End Sub

End Class
