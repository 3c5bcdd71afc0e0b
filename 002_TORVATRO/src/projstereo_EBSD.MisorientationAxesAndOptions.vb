' Draws on a side panel the two misorientation axes of the EBSD map pixel under the cursor, each
' reduced by crystal symmetry into the stereographic triangle of its phase, and provides check
' boxes that start grain detection. traceaxemisor keeps the last pixel in savlepixx2 and
' savlepixy2, so it redraws only when the pixel changes. Each axis is normalised and passed
' through the phase's symmetry matrices until an equivalent falls in the plotted region. That
' equivalent becomes a stereographic radius and azimuth, which are scaled into the panel frame.
' With CB_Show_AllP ticked, the same projection first runs for sampled pixels of the cursor's
' grain, found through igrain. The check box handlers run Grain_Detection only while GrSize is
' Nothing, and one mouse-down handler shared by four controls stores the cursor offset from the
' form corner in leX and leY.
Partial Public Class projstereo_EBSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws on lepanel the misorientation axes of pixel (lepx, lepy), phase lp, in the
    ''' stereographic triangle of its crystal system. The two axes are passed as (levecXD, levecYD,
    ''' levecZD) and (levecXB, levecYB, levecZB). With CB_Show_AllP ticked, the axes of the pixels
    ''' of the same grain are plotted first as small gray dots.
    ''' </summary>
    Public Sub traceaxemisor(ByVal lepanel As System.Windows.Forms.Panel, ByVal lp As Integer,
                               ByVal lepx As Integer, ByVal lepy As Integer,
                               ByVal levecXD As Single, ByVal levecYD As Single, ByVal levecZD As Single,
                               ByVal levecXB As Single, ByVal levecYB As Single, ByVal levecZB As Single)

        ' levecXC and levecYC hold the projected panel position of the axis being drawn. They are
        ' declared once per call and start at 0, which the drawing tests below treat as "no
        ' position".
        Dim levecXC, levecYC, lit As Single

        ' Redraws only when the cursor moves to another pixel. Both fields start at 0, so a first
        ' call for pixel (0, 0) draws nothing.
        If savlepixx2 <> lepx Or savlepixy2 <> lepy Then

            ' The new pixel is stored before any drawing, so a later call for the same pixel
            ' returns at once, even if this call draws nothing because lp is 0.
            savlepixx2 = lepx
            savlepixy2 = lepy
            Dim Police As String = "Arial"
            Dim fontSize As Integer = 12
            ' aFont, at 10 pt, is the font of every axis label drawn below. It is disposed with
            ' the other GDI objects at the end of the redraw.
            Dim aFont As System.Drawing.Font = New System.Drawing.Font(Police, 10, System.Drawing.FontStyle.Regular)


            ' Drawing goes through CreateGraphics and is not kept. Refreshing first erases the
            ' points of the previous pixel, and any later repaint of the panel erases these ones
            ' too.
            lepanel.Refresh()
            ' PictureBox1 is repainted together with the panel, so both are refreshed on each
            ' pixel change before the new points go on the panel.
            PictureBox1.Refresh()


            ' The frame values are Integers, so each "/" result is rounded when stored. With an
            ' odd radius such as 201, halfRadius = 100.5 rounds to 100.
            Dim radius As Integer
            Dim halfRadius As Integer
            Dim offset As Integer
            Dim centerY As Integer
            Dim centerX As Integer
            Dim left As Integer
            Dim top As Integer
            Dim bottom As Integer


            ' This one Graphics object is used by every draw call of this redraw and is disposed
            ' near the end of the same If block.
            Dim gpanel As System.Drawing.Graphics = lepanel.CreateGraphics()
            ' The 10 px margin is kept above and below the triangle frame and on the right of it.
            offset = 10
            ' Triangle frame derived from the panel size. With a 400 × 220 panel: radius = 200,
            ' halfRadius = 100, left = 290, centerX = 190, centerY = 110, top = 10, bottom = 210.
            radius = lepanel.Height - 2 * offset
            halfRadius = radius / 2
            left = lepanel.Width - halfRadius - offset
            centerY = lepanel.Height / 2
            centerX = left - halfRadius
            top = centerY - halfRadius
            bottom = top + radius


            'Petit rectangle vertex
            Dim RectanglePointsPanel As New System.Drawing.Rectangle
            ' The rectangle starts as the radius-sized frame square, but each dot rewrites X, Y,
            ' Width and Height before it is drawn, so only those rewritten values ever reach the
            ' panel.
            RectanglePointsPanel.X = centerX
            RectanglePointsPanel.Y = top
            RectanglePointsPanel.Width = radius
            RectanglePointsPanel.Height = radius
            Dim Font1 As New System.Drawing.Font(Police, fontSize, System.Drawing.FontStyle.Regular)
            Dim mybrush As New System.Drawing.SolidBrush(Color.GhostWhite)
            Dim mybrush2 As New System.Drawing.SolidBrush(Color.Black)

            ' lp is used 1-based, since lp − 1 indexes LesSyms and LesMatSyms. A value of 0 leaves
            ' only the refreshed, empty panel.
            If lp <> 0 Then

                ' These are the working axis components. Each axis overwrites them from its source
                ' before normalisation, and the cursor labels print the normalised values left
                ' here.
                Dim levecX As Single = 0
                Dim levecY As Single = 0
                Dim levecZ As Single = 1

                ' These are dot sizes in pixels: sizeP = 10 for the cursor-axis circles, size = 3
                ' for the gray grain dots, and ssize = 7 for the filled dot drawn when FF is 2.
                Dim sizeP As Integer = 10
                Dim size As Integer = 3
                Dim ssize As Integer = 7
                Dim matDataO(,) As Single = New Single(2, 2) {}
                Dim matDataS(,) As Single = New Single(2, 2) {}
                Dim matDataR(,) As Single = New Single(2, 2) {}
                Dim matDataF(,) As Single = New Single(2, 2) {}

                ' ProperCase makes the Select Case tests below independent of how the symmetry
                ' name is stored. For example, "CUBIC" and "cubic" both become "Cubic".
                Dim lasym As String = StrConv(lo_EBSD.LesSyms(lp - 1), VbStrConv.ProperCase)

                ' The grain scan runs only with the box ticked. Either way the code continues at
                ' FinGrain, where the cursor axes are drawn.
                If CB_Show_AllP.Checked Then
                    ' Pixels on the map border are excluded, so no grain pixels are plotted for
                    ' them; the cursor axes below are still drawn.
                    If lepx > 0 And lepx < lo_EBSD.NbpixX - 1 And lepy > 0 And lepy < lo_EBSD.NbpixY - 1 Then
                        ' igrain is indexed by (column, row). Every pixel whose grain number
                        ' equals ig is treated as part of the cursor's grain.
                        Dim ig = igrain(lepx, lepy)
                        ' A grain number of 0 plots nothing.
                        If ig <> 0 Then
                            ' pt counts the matching pixels visited so far and is compared with
                            ' the grain size after each one.
                            Dim pt As Integer = 0
                            ' The step is the square root of NUD_oneover, applied to both columns
                            ' and rows. A value of 4 visits every 2nd column and row, about one
                            ' pixel in four. The value must stay above zero.
                            For i As Double = 0 To lo_EBSD.NbpixX - 1 Step Math.Sqrt(NUD_oneover.Value)
                                ' The inner loop walks the rows of one column before moving on, so
                                ' the map is scanned column by column, and j restarts at 0 for
                                ' each column.
                                For j As Double = 0 To lo_EBSD.NbpixY - 1 Step Math.Sqrt(NUD_oneover.Value)
                                    ' Pixels of other grains are skipped without being counted.
                                    ' Only pixels of grain ig add to pt and are projected.
                                    If igrain(i, j) = ig Then
                                        pt = pt + 1
                                        ' Row-major index: pixel (i, j) is at j × NbpixX + i. With
                                        ' NbpixX = 300, pixel (5, 2) is at 605. A non-integer step
                                        ' gives a Double that is rounded when stored in the
                                        ' Integer.
                                        Dim ind As Integer = j * CInt(lo_EBSD.NbpixX) + i
                                        ' k picks which of the pixel's two stored axes is
                                        ' projected: column 0 or column 1 of AxeDeso1, AxeDeso2
                                        ' and AxeDeso3.
                                        Dim k = 0
                                        ' Each pixel carries two misorientation axes, k = 0 and 1,
                                        ' both drawn as gray dots.
                                        Do
                                            ' Axes whose ttheta exceeds this threshold are not
                                            ' plotted. The same threshold gates the cursor axes
                                            ' further down, so both places must change together.
                                            If lo_EBSD.ttheta(ind, k) <= 17.278759594743864 Then
                                                ' The three coordinate arrays give x, y and z of
                                                ' axis k for pixel ind. They are converted to Single
                                                ' before normalisation.
                                                Select Case k
                                                    Case 0
                                                        levecX = CSng(lo_EBSD.AxeDeso1(ind, 0))
                                                        levecY = CSng(lo_EBSD.AxeDeso2(ind, 0))
                                                        levecZ = CSng(lo_EBSD.AxeDeso3(ind, 0))
                                                    Case 1
                                                        levecX = CSng(lo_EBSD.AxeDeso1(ind, 1))
                                                        levecY = CSng(lo_EBSD.AxeDeso2(ind, 1))
                                                        levecZ = CSng(lo_EBSD.AxeDeso3(ind, 1))
                                                End Select

                                                ' A zero-length axis cannot be normalised and is
                                                ' skipped.
                                                Dim nleM As Single = Math.Sqrt(levecX * levecX + levecY * levecY + levecZ * levecZ)
                                                ' After dividing by nleM the axis has length 1. For
                                                ' example, (3, 0, 4) becomes (0.6, 0, 0.8). The
                                                ' stereographic formulas below need a unit vector.
                                                If nleM <> 0 Then
                                                    levecX /= nleM
                                                    levecY /= nleM
                                                    levecZ /= nleM
                                                    ' Each row of LesMatSyms holds a 3×3 symmetry matrix
                                                    ' in row order, columns 0 to 8. The first equivalent
                                                    ' of the unit axis that falls in the plotted
                                                    ' triangle is kept, and the loop exits there.
                                                    For isym = 0 To lo_EBSD.LesMatSyms(lp - 1).Rows.Count - 1
                                                        ' r11, r21 and r31 are the product of symmetry
                                                        ' matrix isym with the unit axis, in x, y, z order.
                                                        ' Row-major columns 0–2, 3–5 and 6–8 give the three
                                                        ' rows of the matrix.
                                                        Dim r11 As Single = CSng(lo_EBSD.LesMatSyms(lp - 1).Rows(isym)(0)) * levecX + CSng(lo_EBSD.LesMatSyms(lp - 1).Rows(isym)(1)) * levecY + CSng(lo_EBSD.LesMatSyms(lp - 1).Rows(isym)(2)) * levecZ
                                                        Dim r21 As Single = CSng(lo_EBSD.LesMatSyms(lp - 1).Rows(isym)(3)) * levecX + CSng(lo_EBSD.LesMatSyms(lp - 1).Rows(isym)(4)) * levecY + CSng(lo_EBSD.LesMatSyms(lp - 1).Rows(isym)(5)) * levecZ
                                                        Dim r31 As Single = CSng(lo_EBSD.LesMatSyms(lp - 1).Rows(isym)(6)) * levecX + CSng(lo_EBSD.LesMatSyms(lp - 1).Rows(isym)(7)) * levecY + CSng(lo_EBSD.LesMatSyms(lp - 1).Rows(isym)(8)) * levecZ

                                                        ' Each crystal system has its own folding rule and
                                                        ' panel layout. Cases that end in an unconditional
                                                        ' Exit For use only the first symmetry matrix.
                                                        Select Case lasym
                                                            Case "Cubic"
                                                                If r11 < 0 Then r11 = -r11
                                                                If r21 < 0 Then r21 = -r21
                                                                If r31 < 0 Then r31 = -r31

                                                                ' Absolute values plus the test z ≥ x ≥ y keep only
                                                                ' the cubic standard triangle. Equivalents outside
                                                                ' it fall through to the next matrix.
                                                                If r31 >= r11 And r11 >= r21 Then
                                                                    ' norm is the length of the axis's xy projection. It
                                                                    ' is 0 only when the axis points straight along z.
                                                                    Dim norm As Single = Math.Sqrt(r11 * r11 + r21 * r21)
                                                                    Dim theta As Single
                                                                    Dim R As Single
                                                                    Dim alpha As Single
                                                                    ' With no xy component the axis projects to the
                                                                    ' centre of the stereogram, so R and alpha are set
                                                                    ' directly. This avoids dividing r31 and r11 by a
                                                                    ' zero norm.
                                                                    If norm = 0 Then
                                                                        theta = Math.PI / 2
                                                                        R = 0
                                                                        alpha = 0
                                                                    Else
                                                                        ' Inside the cubic triangle r31 is non-negative, so
                                                                        ' theta lies between 0 and 90°, and R ranges from 0
                                                                        ' at [001] to 1 at the equator.
                                                                        theta = CSng(Math.Atan(r31 / norm))
                                                                        ' Stereographic radius: theta is the elevation of
                                                                        ' the axis above the xy plane and R = tan(45° −
                                                                        ' theta/2). R is 0 for [001] and 1 on the equator.
                                                                        ' For the normalised [101], theta = 45° and R =
                                                                        ' tan(22.5°) ≈ 0.414.
                                                                        R = CSng(Math.Tan(Math.PI / 4 - theta / 2))
                                                                        ' alpha is the azimuth of the axis from x, taken
                                                                        ' from the xy projection. For r11 = r21 it is 45°,
                                                                        ' and for r21 = 0 it is 0°.
                                                                        alpha = CSng(Math.Acos(r11 / norm))
                                                                    End If

                                                                    ' Cubic points are scaled by twice the radius. With
                                                                    ' radius 200 the [101] axis lands 0.414 × 400 ≈ 166
                                                                    ' px right of centerX. The [001] axis sits at
                                                                    ' (centerX, centerY + halfRadius/2).
                                                                    levecXC = CSng(centerX + R * Math.Cos(alpha) * radius * 2)
                                                                    levecYC = CSng(centerY + halfRadius / 2 - R * Math.Sin(alpha) * radius * 2)
                                                                    Exit For
                                                                End If

                                                            ' Hexagonal axes are folded by taking absolute
                                                            ' values and then folding alpha itself. The Exit For
                                                            ' at the end is unconditional, so only the first
                                                            ' symmetry matrix is applied.
                                                            Case "Hexagonal"
                                                                If r11 < 0 Then r11 = -r11
                                                                If r21 < 0 Then r21 = -r21
                                                                If r31 < 0 Then r31 = -r31

                                                                ' The same radius and azimuth calculation as the
                                                                ' cubic branch, but with no triangle test before it.
                                                                Dim norm As Single = Math.Sqrt(r11 * r11 + r21 * r21)
                                                                Dim theta As Single
                                                                Dim R As Single
                                                                Dim alpha As Single
                                                                If norm = 0 Then
                                                                    theta = Math.PI / 2
                                                                    R = 0
                                                                    alpha = 0
                                                                Else
                                                                    theta = CSng(Math.Atan(r31 / norm))
                                                                    R = CSng(Math.Tan(Math.PI / 4 - theta / 2))
                                                                    alpha = CSng(Math.Acos(r11 / norm))
                                                                End If

                                                                ' Folds alpha into 0–30°. Values from 30 to 60° are
                                                                ' mirrored to 60° − alpha, so 50° becomes 10°.
                                                                ' Values from 60 to 90° are shifted down by 60°, so
                                                                ' 80° becomes 20°. Nothing above 90° reaches here
                                                                ' because r11 was made non-negative.
                                                                If alpha <= Math.PI / 3 And alpha > Math.PI / 6 Then alpha = Math.PI / 3 - alpha
                                                                If alpha <= Math.PI / 2 And alpha > Math.PI / 3 Then alpha = alpha - Math.PI / 3

                                                                ' Hexagonal points use single scale, with the pole
                                                                ' at (centerX, top + radius/2). For R = 0.5 and
                                                                ' alpha = 30°, x = centerX + 0.433 × radius.
                                                                levecXC = CSng(centerX + R * Math.Cos(alpha) * radius)
                                                                levecYC = CSng(top + radius / 2 - R * Math.Sin(alpha) * radius)
                                                                Exit For

                                                            Case "Tetragonal"
                                                                ' Rlim is computed from halfRadius before theta is
                                                                ' reused for the axis elevation. It only shifts the
                                                                ' vertical position of the tetragonal points.
                                                                Dim theta As Single = CSng(Math.Atan(1 / Math.Sqrt(1 + halfRadius * halfRadius)))
                                                                ' Since halfRadius is a pixel count, theta here is
                                                                ' tiny. With halfRadius = 100, theta ≈ 0.0100 rad
                                                                ' and Rlim ≈ 0.990 × radius, which is about 198 px
                                                                ' for radius 200.
                                                                Dim Rlim As Single = CSng(Math.Tan(Math.PI / 4 - theta / 2) * radius)
                                                                If r11 < 0 Then r11 = -r11
                                                                If r21 < 0 Then r21 = -r21
                                                                If r31 < 0 Then r31 = -r31

                                                                ' The test r11 ≥ r21 limits alpha to 0–45°.
                                                                ' Otherwise the next symmetry equivalent is tried.
                                                                If r11 >= r21 Then
                                                                    Dim norm As Single = Math.Sqrt(r11 * r11 + r21 * r21)
                                                                    Dim R As Single
                                                                    Dim alpha As Single
                                                                    If norm = 0 Then
                                                                        theta = Math.PI / 2
                                                                        R = 0
                                                                        alpha = 0
                                                                    Else
                                                                        theta = CSng(Math.Atan(r31 / norm))
                                                                        R = CSng(Math.Tan(Math.PI / 4 - theta / 2))
                                                                        alpha = CSng(Math.Acos(r11 / norm))
                                                                    End If

                                                                    levecXC = CSng(centerX + R * Math.Cos(alpha) * radius)
                                                                    ' With radius 200, bottom 210 and Rlim ≈ 198, Rlim ×
                                                                    ' sin 45° ≈ 140. The [001] pole then lands at y ≈
                                                                    ' 210 + 140 − 200 = 150, and points rise from there
                                                                    ' as R·sin(alpha) grows.
                                                                    levecYC = CSng(bottom + Rlim * Math.Sin(Math.PI / 4) - R * Math.Sin(alpha) * radius - radius)
                                                                    Exit For
                                                                End If

                                                            Case "Orthorhombic"
                                                                ' With all three components folded positive, the
                                                                ' first matrix always gives a point in the 0–90°
                                                                ' quadrant, so only that one is used.
                                                                If r11 < 0 Then r11 = -r11
                                                                If r21 < 0 Then r21 = -r21
                                                                If r31 < 0 Then r31 = -r31

                                                                Dim norm As Single = Math.Sqrt(r11 * r11 + r21 * r21)
                                                                Dim theta As Single
                                                                Dim R As Single
                                                                Dim alpha As Single
                                                                If norm = 0 Then
                                                                    theta = Math.PI / 2
                                                                    R = 0
                                                                    alpha = 0
                                                                Else
                                                                    theta = CSng(Math.Atan(r31 / norm))
                                                                    R = CSng(Math.Tan(Math.PI / 4 - theta / 2))
                                                                    alpha = CSng(Math.Acos(r11 / norm))
                                                                End If

                                                                levecXC = CSng(centerX + R * Math.Cos(alpha) * radius)
                                                                ' The quadrant hangs from y = top + radius, the
                                                                ' frame bottom. For R = 1 and alpha = 90°, y = top −
                                                                ' 200 + 200 = top with radius 200.
                                                                levecYC = CSng(top - R * Math.Sin(alpha) * radius + radius)
                                                                Exit For

                                                            Case "Monoclinic"
                                                                ' Only z is folded. The test r21 ≥ 0 keeps the upper
                                                                ' half, alpha 0–180°, drawn at half scale around
                                                                ' centerX + radius/2.
                                                                If r31 < 0 Then r31 = -r31

                                                                ' A negative r21 sends the loop on to the next
                                                                ' symmetry matrix. An equivalent with r21 ≥ 0 is
                                                                ' kept, and its r11 may stay negative, so alpha can
                                                                ' reach 180°.
                                                                If r21 >= 0 Then
                                                                    Dim norm As Single = Math.Sqrt(r11 * r11 + r21 * r21)
                                                                    Dim theta As Single
                                                                    Dim R As Single
                                                                    Dim alpha As Single
                                                                    If norm = 0 Then
                                                                        theta = Math.PI / 2
                                                                        R = 0
                                                                        alpha = 0
                                                                    Else
                                                                        theta = CSng(Math.Atan(r31 / norm))
                                                                        R = CSng(Math.Tan(Math.PI / 4 - theta / 2))
                                                                        alpha = CSng(Math.Acos(r11 / norm))
                                                                    End If

                                                                    ' For R = 1 and alpha = 180°, x = centerX − radius/2
                                                                    ' + radius/2 = centerX, the left end of the
                                                                    ' half-disc. For alpha = 0, x = centerX + radius.
                                                                    levecXC = CSng(centerX + R * Math.Cos(alpha) * radius / 2 + radius / 2)
                                                                    levecYC = CSng(top - R * Math.Sin(alpha) * radius / 2 + radius / 2)
                                                                    Exit For
                                                                End If

                                                            Case "Triclinic"
                                                                ' Nothing is folded, and the first matrix is always
                                                                ' used.
                                                                Dim norm As Single = Math.Sqrt(r11 * r11 + r21 * r21)
                                                                Dim theta As Single
                                                                Dim R As Single
                                                                Dim alpha As Single
                                                                If norm = 0 Then
                                                                    theta = Math.PI / 2
                                                                    R = 0
                                                                    alpha = 0
                                                                Else
                                                                    theta = CSng(Math.Atan(r31 / norm))
                                                                    R = CSng(Math.Tan(Math.PI / 4 - theta / 2))
                                                                    alpha = CSng(Math.Acos(r11 / norm))
                                                                End If

                                                                ' The triclinic layout matches the monoclinic one:
                                                                ' half scale around (centerX + radius/2, top +
                                                                ' radius/2).
                                                                levecXC = CSng(centerX + R * Math.Cos(alpha) * radius / 2 + radius / 2)
                                                                levecYC = CSng(top - R * Math.Sin(alpha) * radius / 2 + radius / 2)
                                                                Exit For

                                                            ' An unrecognised crystal system leaves the position
                                                            ' at (0, 0), which the test below treats as nothing
                                                            ' to draw.
                                                            Case Else
                                                                ' The position is reset for every matrix of an
                                                                ' unknown system, so the loop ends with (0, 0) and
                                                                ' the test below draws nothing for this axis.
                                                                levecXC = 0
                                                                levecYC = 0
                                                        End Select
                                                    Next
                                                    ' (0, 0) is the marker for "no position", so an axis
                                                    ' projected exactly onto the panel origin would also
                                                    ' be skipped.
                                                    If levecXC <> 0 Or levecYC <> 0 Then
                                                        ' Grain pixels are always plotted in gray, whichever
                                                        ' of their two axes is drawn.
                                                        Dim colorvec As Color = Color.Gray
                                                        Dim brush As New System.Drawing.SolidBrush(colorvec)
                                                        If Not IsNumeric(levecXC) Or Single.IsInfinity(levecXC) Or Single.IsNaN(levecXC) Then
                                                            lit = lit
                                                        End If
                                                        ' Int floors the corner so the 3 px dot is centred
                                                        ' on the projected point.
                                                        RectanglePointsPanel.X = Int(levecXC - size / 2)
                                                        RectanglePointsPanel.Y = Int(levecYC - size / 2)
                                                        RectanglePointsPanel.Width = size
                                                        RectanglePointsPanel.Height = size
                                                        ' Each grain dot is a filled 3 px circle. Dots
                                                        ' accumulate on the panel until the next Refresh at
                                                        ' the start of a later redraw.
                                                        gpanel.FillEllipse(brush, RectanglePointsPanel)
                                                        brush.Dispose()
                                                    Else
                                                        ' When the first axis of a pixel gets no position,
                                                        ' its second axis is not tried.
                                                        Exit Do
                                                    End If
                                                End If
                                            Else
                                                ' Likewise, when the first axis is over the
                                                ' threshold, the second axis of that pixel is
                                                ' skipped.
                                                Exit Do
                                            End If
                                            ' The loop runs at most twice per pixel, for k = 0 and
                                            ' k = 1.
                                            k = k + 1
                                        Loop Until k > 1


                                        ' NbPixInGrain is indexed by the same grain number that
                                        ' igrain returns.
                                        Dim lg As Integer = NbPixInGrain(ig)
                                        ' pt counts every visited pixel of the grain, whether or
                                        ' not an axis was drawn, so the scan stops once all
                                        ' NbPixInGrain(ig) pixels have been seen. With a step
                                        ' above 1 only part of the grain is visited, pt normally
                                        ' stays below lg and the whole map is scanned.
                                        If pt = lg Then GoTo FinGrain
                                    End If
                                Next
                            Next

                        End If
                    End If
                End If
' Reached after the grain scan, on its early exit, or directly when the option is off. The cursor
' axes are drawn in every case.
FinGrain:

                ' FF 0 draws the first passed axis (levecXD…) in GreenYellow and FF 1 draws the
                ' second (levecXB…) in Fuchsia. Axes are tried in order. Exit Do stops at the
                ' first one that is over the threshold or gets no position, so the second axis is
                ' drawn only if the first one was.
                Dim FF = 0
                ' FF counts the cursor axes in the same way k counts the axes of each grain pixel
                ' above.
                Do
                    ' This uses the same row-major index as the grain scan. With NbpixX = 300,
                    ' cursor pixel (5, 2) gives indch = 605.
                    Dim indch As Integer = lepy * CInt(lo_EBSD.NbpixX) + lepx
                    ' angle is in radians. The label shows it in degrees to one decimal, so 0.1
                    ' becomes 5.7°.
                    Dim angle As Single = lo_EBSD.ttheta(indch, FF)
                    ' This is the same threshold test as in the grain scan. Only the angle stored
                    ' for the cursor pixel decides whether the passed-in axis is drawn.
                    If lo_EBSD.ttheta(indch, FF) <= 17.278759594743864 Then
                        ' FF selects the source of the axis. For 0 and 1 the caller's two vectors
                        ' are used, and the stored axis arrays are not read again.
                        Select Case FF
                            Case 0
                                levecX = levecXD
                                levecY = levecYD
                                levecZ = levecZD
                            Case 1
                                levecX = levecXB
                                levecY = levecYB
                                levecZ = levecZB
                            ' For FF = 2 the axis is read from column 0 at the pixel whose column
                            ' and row are Xg(ig) / stepX and Yg(ig) / stepY, floored. For example,
                            ' Xg = 12.5 and stepX = 0.5 give column 25.
                            Case 2
                                If Me.CB_Show_Grav.Checked Then
                                    If lepx > 0 And lepx < lo_EBSD.NbpixX - 1 And lepy > 0 And lepy < lo_EBSD.NbpixY - 1 Then
                                        Dim ig = igrain(lepx, lepy)
                                        If ig <> 0 Then
                                            Dim xcmg As Integer = Int(Xg(ig) / lo_EBSD.stepX)
                                            Dim ycmg As Integer = Int(Yg(ig) / lo_EBSD.stepY)
                                            ' cmg uses the same row-major layout as ind and indch.
                                            Dim cmg As Integer = ycmg * lo_EBSD.NbpixX + xcmg
                                            levecX = CSng(lo_EBSD.AxeDeso1(cmg, 0))
                                            levecY = CSng(lo_EBSD.AxeDeso2(cmg, 0))
                                            levecZ = CSng(lo_EBSD.AxeDeso3(cmg, 0))
                                        Else
                                            ' A zero vector makes nleM 0 below, so nothing is
                                            ' projected or drawn for this value of FF.
                                            levecX = CSng(0)
                                            levecY = CSng(0)
                                            levecZ = CSng(0)
                                        End If
                                    Else
                                        levecX = CSng(0)
                                        levecY = CSng(0)
                                        levecZ = CSng(0)
                                    End If
                                Else
                                    levecX = CSng(0)
                                    levecY = CSng(0)
                                    levecZ = CSng(0)
                                End If
                        End Select

                        ' The length is taken after the source is chosen, so a zero axis from any
                        ' case is caught by the next test.
                        Dim nleM As Single = Math.Sqrt(levecX * levecX + levecY * levecY + levecZ * levecZ)
                        If nleM <> 0 Then
                            levecX /= nleM
                            levecY /= nleM
                            levecZ /= nleM
                            ' Same symmetry reduction as in the grain block above. Keep the two in
                            ' step.
                            For isym = 0 To lo_EBSD.LesMatSyms(lp - 1).Rows.Count - 1
                                Dim r11 As Single = CSng(lo_EBSD.LesMatSyms(lp - 1).Rows(isym)(0)) * levecX + CSng(lo_EBSD.LesMatSyms(lp - 1).Rows(isym)(1)) * levecY + CSng(lo_EBSD.LesMatSyms(lp - 1).Rows(isym)(2)) * levecZ
                                Dim r21 As Single = CSng(lo_EBSD.LesMatSyms(lp - 1).Rows(isym)(3)) * levecX + CSng(lo_EBSD.LesMatSyms(lp - 1).Rows(isym)(4)) * levecY + CSng(lo_EBSD.LesMatSyms(lp - 1).Rows(isym)(5)) * levecZ
                                Dim r31 As Single = CSng(lo_EBSD.LesMatSyms(lp - 1).Rows(isym)(6)) * levecX + CSng(lo_EBSD.LesMatSyms(lp - 1).Rows(isym)(7)) * levecY + CSng(lo_EBSD.LesMatSyms(lp - 1).Rows(isym)(8)) * levecZ

                                Select Case lasym
                                    Case "Cubic", "CUBIC"
                                        If r11 < 0 Then r11 = -r11
                                        If r21 < 0 Then r21 = -r21
                                        If r31 < 0 Then r31 = -r31

                                        ' This mirrors the cubic triangle test of the grain block,
                                        ' including the doubled scale below.
                                        If r31 >= r11 And r11 >= r21 Then
                                            Dim norm As Single = Math.Sqrt(r11 * r11 + r21 * r21)
                                            Dim theta As Single
                                            Dim R As Single
                                            Dim alpha As Single
                                            If norm = 0 Then
                                                theta = Math.PI / 2
                                                R = 0
                                                alpha = 0
                                            Else
                                                theta = CSng(Math.Atan(r31 / norm))
                                                R = CSng(Math.Tan(Math.PI / 4 - theta / 2))
                                                alpha = CSng(Math.Acos(r11 / norm))
                                            End If

                                            ' With the 400 × 220 example frame, R = 0.414 at alpha
                                            ' = 0 puts the point at about centerX + 166.
                                            levecXC = CSng(centerX + R * Math.Cos(alpha) * radius * 2)
                                            levecYC = CSng(centerY + halfRadius / 2 - R * Math.Sin(alpha) * radius * 2)
                                            Exit For
                                        End If

                                    Case "Hexagonal"
                                        If r11 < 0 Then r11 = -r11
                                        If r21 < 0 Then r21 = -r21
                                        If r31 < 0 Then r31 = -r31

                                        Dim norm As Single = Math.Sqrt(r11 * r11 + r21 * r21)
                                        Dim theta As Single
                                        Dim R As Single
                                        Dim alpha As Single
                                        If norm = 0 Then
                                            theta = Math.PI / 2
                                            R = 0
                                            alpha = 0
                                        Else
                                            theta = CSng(Math.Atan(r31 / norm))
                                            R = CSng(Math.Tan(Math.PI / 4 - theta / 2))
                                            alpha = CSng(Math.Acos(r11 / norm))
                                        End If

                                        ' This is the same alpha folding as in the grain block:
                                        ' 50° becomes 10° and 80° becomes 20°.
                                        If alpha <= Math.PI / 3 And alpha > Math.PI / 6 Then alpha = Math.PI / 3 - alpha
                                        If alpha <= Math.PI / 2 And alpha > Math.PI / 3 Then alpha = alpha - Math.PI / 3

                                        levecXC = CSng(centerX + R * Math.Cos(alpha) * radius)
                                        levecYC = CSng(top + radius / 2 - R * Math.Sin(alpha) * radius)
                                        Exit For

                                    Case "Tetragonal"
                                        ' Rlim depends only on the panel size, so it has the same
                                        ' value for every symmetry matrix and every axis of this
                                        ' redraw.
                                        Dim theta As Single = CSng(Math.Atan(1 / Math.Sqrt(1 + halfRadius * halfRadius)))
                                        Dim Rlim As Single = CSng(Math.Tan(Math.PI / 4 - theta / 2) * radius)
                                        If r11 < 0 Then r11 = -r11
                                        If r21 < 0 Then r21 = -r21
                                        If r31 < 0 Then r31 = -r31

                                        If r11 >= r21 Then
                                            Dim norm As Single = Math.Sqrt(r11 * r11 + r21 * r21)
                                            Dim R As Single
                                            Dim alpha As Single
                                            If norm = 0 Then
                                                theta = Math.PI / 2
                                                R = 0
                                                alpha = 0
                                            Else
                                                theta = CSng(Math.Atan(r31 / norm))
                                                R = CSng(Math.Tan(Math.PI / 4 - theta / 2))
                                                alpha = CSng(Math.Acos(r11 / norm))
                                            End If

                                            levecXC = CSng(centerX + R * Math.Cos(alpha) * radius)
                                            ' This is the same tetragonal vertical formula as in
                                            ' the grain block. Changing one without the other
                                            ' would separate the gray dots from the cursor
                                            ' circles.
                                            levecYC = CSng(bottom + Rlim * Math.Sin(Math.PI / 4) - R * Math.Sin(alpha) * radius - radius)
                                            Exit For
                                        End If

                                    Case "Orthorhombic"
                                        If r11 < 0 Then r11 = -r11
                                        If r21 < 0 Then r21 = -r21
                                        If r31 < 0 Then r31 = -r31

                                        Dim norm As Single = Math.Sqrt(r11 * r11 + r21 * r21)
                                        Dim theta As Single
                                        Dim R As Single
                                        Dim alpha As Single
                                        If norm = 0 Then
                                            theta = Math.PI / 2
                                            R = 0
                                            alpha = 0
                                        Else
                                            theta = CSng(Math.Atan(r31 / norm))
                                            R = CSng(Math.Tan(Math.PI / 4 - theta / 2))
                                            alpha = CSng(Math.Acos(r11 / norm))
                                        End If

                                        ' Orthorhombic cursor axes share the grain dots' quadrant
                                        ' frame, so both sets line up.
                                        levecXC = CSng(centerX + R * Math.Cos(alpha) * radius)
                                        levecYC = CSng(top - R * Math.Sin(alpha) * radius + radius)
                                        Exit For

                                    Case "Monoclinic"
                                        If r31 < 0 Then r31 = -r31

                                        ' The monoclinic upper-half test is applied here exactly
                                        ' as for grain pixels.
                                        If r21 >= 0 Then
                                            Dim norm As Single = Math.Sqrt(r11 * r11 + r21 * r21)
                                            Dim theta As Single
                                            Dim R As Single
                                            Dim alpha As Single
                                            If norm = 0 Then
                                                theta = Math.PI / 2
                                                R = 0
                                                alpha = 0
                                            Else
                                                theta = CSng(Math.Atan(r31 / norm))
                                                R = CSng(Math.Tan(Math.PI / 4 - theta / 2))
                                                alpha = CSng(Math.Acos(r11 / norm))
                                            End If

                                            levecXC = CSng(centerX + R * Math.Cos(alpha) * radius / 2 + radius / 2)
                                            levecYC = CSng(top - R * Math.Sin(alpha) * radius / 2 + radius / 2)
                                            Exit For
                                        End If

                                    Case "Triclinic"
                                        Dim norm As Single = Math.Sqrt(r11 * r11 + r21 * r21)
                                        Dim theta As Single
                                        Dim R As Single
                                        Dim alpha As Single
                                        If norm = 0 Then
                                            theta = Math.PI / 2
                                            R = 0
                                            alpha = 0
                                        Else
                                            theta = CSng(Math.Atan(r31 / norm))
                                            R = CSng(Math.Tan(Math.PI / 4 - theta / 2))
                                            alpha = CSng(Math.Acos(r11 / norm))
                                        End If

                                        ' Triclinic points use the first matrix and the half-scale
                                        ' disc, as in the grain block.
                                        levecXC = CSng(centerX + R * Math.Cos(alpha) * radius / 2 + radius / 2)
                                        levecYC = CSng(top - R * Math.Sin(alpha) * radius / 2 + radius / 2)
                                        Exit For

                                    Case Else
                                        levecXC = 0
                                        levecYC = 0
                                End Select
                            Next
                            ' Only a nonzero position is drawn. Otherwise the Exit Do below also
                            ' skips the second cursor axis.
                            If levecXC <> 0 Or levecYC <> 0 Then
                                Dim colorvec As Color = Color.GreenYellow
                                Dim brush As New System.Drawing.SolidBrush(colorvec)
                                If Not IsNumeric(levecXC) Or Single.IsInfinity(levecXC) Or Single.IsNaN(levecXC) Then
                                    lit = lit
                                End If
                                ' Each value of FF has its own colour and marker, so the two axes
                                ' can be told apart on the panel.
                                Select Case FF
                                    Case 0
                                        ' Int floors the corner so the 10 px circle is centred on
                                        ' the point. For example, levecXC = 166.4 gives X = 161.
                                        RectanglePointsPanel.X = CInt(Int(levecXC - sizeP / 2))
                                        RectanglePointsPanel.Y = CInt(Int(levecYC - sizeP / 2))
                                        RectanglePointsPanel.Width = sizeP
                                        RectanglePointsPanel.Height = sizeP
                                        ' The cursor axis is drawn as an outline circle, not a
                                        ' filled one, so gray grain dots at the same spot stay
                                        ' visible inside it.
                                        gpanel.DrawEllipse(Pens.GreenYellow, RectanglePointsPanel)
                                        ' Points with X below radius/2 get the label to their
                                        ' right. Others have it drawn 100 px further left.
                                        If levecXC < radius / 2 Then
                                            ' The label gives the normalised axis as passed in,
                                            ' not its symmetry-reduced equivalent, with each
                                            ' component rounded to one decimal.
                                            gpanel.DrawString(Math.Round(angle * 180 / Math.PI, 1).ToString + "° | " + Math.Round(levecX, 1).ToString + " ; " + Math.Round(levecY, 1).ToString + " ; " + Math.Round(levecZ, 1).ToString,
                                                             aFont, Brushes.GreenYellow, New Point(RectanglePointsPanel.X + RectanglePointsPanel.Width, RectanglePointsPanel.Y + RectanglePointsPanel.Height))
                                        Else
                                            ' The label starts 100 px left of the circle's right
                                            ' edge. With X = 250 and sizeP = 10 it starts at x =
                                            ' 160.
                                            gpanel.DrawString(Math.Round(angle * 180 / Math.PI, 1).ToString + "° | " + Math.Round(levecX, 1).ToString + " ; " + Math.Round(levecY, 1).ToString + " ; " + Math.Round(levecZ, 1).ToString,
                                                             aFont, Brushes.GreenYellow, New Point(RectanglePointsPanel.X + RectanglePointsPanel.Width - 100, RectanglePointsPanel.Y + RectanglePointsPanel.Height))
                                        End If

                                    ' The second axis follows the same layout and label rules as
                                    ' the first, in Fuchsia.
                                    Case 1
                                        RectanglePointsPanel.X = CInt(Int(levecXC - sizeP / 2))
                                        RectanglePointsPanel.Y = CInt(Int(levecYC - sizeP / 2))
                                        RectanglePointsPanel.Width = sizeP
                                        RectanglePointsPanel.Height = sizeP
                                        gpanel.DrawEllipse(Pens.Fuchsia, RectanglePointsPanel)
                                        If levecXC < radius / 2 Then
                                            ' The label shows the angle read for FF = 1 and the
                                            ' components of the second passed-in axis.
                                            gpanel.DrawString(Math.Round(angle * 180 / Math.PI, 1).ToString + "° | " + Math.Round(levecX, 1).ToString + " ; " + Math.Round(levecY, 1).ToString + " ; " + Math.Round(levecZ, 1).ToString,
                                                             aFont, Brushes.Fuchsia, New Point(RectanglePointsPanel.X + RectanglePointsPanel.Width, RectanglePointsPanel.Y + RectanglePointsPanel.Height))
                                        Else
                                            gpanel.DrawString(Math.Round(angle * 180 / Math.PI, 1).ToString + "° | " + Math.Round(levecX, 1).ToString + " ; " + Math.Round(levecY, 1).ToString + " ; " + Math.Round(levecZ, 1).ToString,
                                                             aFont, Brushes.Fuchsia, New Point(RectanglePointsPanel.X + RectanglePointsPanel.Width - 100, RectanglePointsPanel.Y + RectanglePointsPanel.Height))
                                        End If

                                    Case 2
                                        ' Abs turns a negative floored corner positive, in the
                                        ' same way as in the IPF point drawing.
                                        RectanglePointsPanel.X = Math.Abs(Int(levecXC - ssize / 2))
                                        RectanglePointsPanel.Y = Math.Abs(Int(levecYC - ssize / 2))
                                        RectanglePointsPanel.Width = ssize
                                        RectanglePointsPanel.Height = ssize
                                        ' FF = 2 gets a filled DodgerBlue dot with no label.
                                        gpanel.FillEllipse(Brushes.DodgerBlue, RectanglePointsPanel)
                                End Select
                                brush.Dispose()
                            Else
                                ' When no position is found, the loop stops here and the next axis
                                ' is not tried.
                                Exit Do
                            End If
                        End If
                    Else
                        ' An axis over the threshold ends the loop, so no later axis is drawn
                        ' either.
                        Exit Do
                    End If

                    ' The Loop Until test stops once FF passes 1.
                    FF = FF + 1
                Loop Until FF > 1

            End If
            ' These disposals sit inside the pixel-change block because the objects are created
            ' only there. An early return for an unchanged pixel has nothing to release.
            gpanel.Dispose()
            aFont.Dispose()
            Font1.Dispose()
            mybrush.Dispose()
            mybrush2.Dispose()
        End If


    End Sub
    ''' <summary>
    ''' GrSize being Nothing means grains are not known yet, so detection runs once. N_Step_G and
    ''' I_Step_G are set for the run and both reset to 0 after it. Unticking does nothing.
    ''' </summary>
    Private Sub CB_Show_Grav_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Show_Grav.CheckedChanged
        If GrSize Is Nothing And CB_Show_Grav.Checked Then
            ' A new detector is created for each trigger and is local to this handler.
            Dim G As New Grain_Detection
            N_Step_G = 5
            I_Step_G = 0
            ' All three handlers pass the same four arguments. Grain data therefore comes out the
            ' same whichever box starts the detection.
            G.detectgr(False, True, False, True)
            N_Step_G = 0
            ' Both step counters go back to 0 after detection, as they were before the run.
            I_Step_G = 0
        End If
    End Sub
    ''' <summary>
    ''' Same detection trigger as for CB_Show_Grav.
    ''' </summary>
    Private Sub CB_Show_Aver_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Show_Aver.CheckedChanged
        If GrSize Is Nothing And CB_Show_Aver.Checked Then
            ' Detection runs only while GrSize is Nothing. Once it is set, ticking this box or
            ' either of the other two does not run detection again.
            Dim G As New Grain_Detection
            N_Step_G = 5
            I_Step_G = 0
            G.detectgr(False, True, False, True)
            N_Step_G = 0
            I_Step_G = 0
        End If
    End Sub
    ''' <summary>
    ''' Same detection trigger as for CB_Show_Grav. This one is needed before the grain scan can
    ''' find grain numbers.
    ''' </summary>
    Private Sub CB_Show_AllP_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Show_AllP.CheckedChanged
        If GrSize Is Nothing And CB_Show_AllP.Checked Then
            ' Ticking CB_Show_AllP does not redraw. The grain dots appear at the next call of
            ' traceaxemisor for a different pixel.
            Dim G As New Grain_Detection
            N_Step_G = 5
            I_Step_G = 0
            G.detectgr(False, True, False, True)
            N_Step_G = 0
            I_Step_G = 0
        End If
    End Sub
    ''' <summary>
    ''' Records the cursor offset from the form's top-left corner in screen coordinates. Four
    ''' controls share this handler.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel1.MouseDown, Label4.MouseDown, Panel2.MouseDown, PictureBox14.MouseDown
        ' MousePosition and Me.Location are both screen coordinates, so the difference is the
        ' cursor position relative to the form. For example, a cursor at (500, 300) with the form
        ' at (420, 250) gives leX = 80 and leY = 50.
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub
End Class
