' Draws markers for low-index crystal directions onto an inverse pole figure on the form's
' graphic_wulf surface, with optional text labels. The method enumerates every integer triplet up
' to a chosen index and normalises it. It passes each one, with the selected phase's symmetry
' matrices, to projection_IPF_couleur_NEW, which returns polar coordinates rho and theta. A
' formula chosen by point group turns those coordinates into pixels inside a square graph placed
' against the right edge of the drawing area. Form controls supply the phase number, font size,
' point size, colours and label switch, so they must be set before the call.
Partial Public Class WBV_IPF
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' largeur and hauteur are the drawing area's size in pixels, and maxindice bounds each
    ''' component of the triplets, so (2*maxindice+1)^3 - 1 directions are projected; with maxindice
    ''' = 5 that is 1330. Nothing is drawn when the phase selector reads 0.
    ''' </summary>
    Public Sub trace_main_axes_IPF(ByVal largeur As Single, ByVal hauteur As Single, maxindice As Single)
        'fonction pour tracer les cristaux dans la wulf...
        Dim fonttaille, dec_y, dec_x, indice, dim_graph, bordure, bordure_gauche, graph_bottom, D_circle, centre_y As Integer
        Dim nochar As String
        nochar = "Arial"
        fonttaille = NUD_font_size.Value
        Dim fonttaille2 As New Font(nochar, 10, FontStyle.Regular)
        Dim phi, lambda, mu As Single, posx, posy As Single, indice_phase As Integer, rect As Rectangle
        Dim lescouleur As Color(,)
        Dim ligne, colonne As Integer
        indice_phase = PROJ_NUDPhase.Value
        lescouleur = currentmap.lescouleurdelamap
        ' Geometry worked for largeur = 600 and hauteur = 420: dim_graph = 400, D_circle = 200,
        ' bordure_gauche = 390, centre_y = 210, dec_x = 190, dec_y = 10 and graph_bottom = 410.
        ' The 400-pixel square therefore spans x 190..590 and y 10..410, leaving a 10-pixel margin
        ' at the right, top and bottom.
        bordure = 10
        dim_graph = hauteur - 2 * bordure
        D_circle = dim_graph / 2
        bordure_gauche = largeur - D_circle - bordure
        centre_y = hauteur / 2
        dec_x = bordure_gauche - D_circle
        dec_y = centre_y - D_circle
        graph_bottom = dec_y + dim_graph

        ' rect first holds the whole graph square; each marker overwrites it below.
        rect.X = dec_x
        rect.Y = dec_y
        rect.Width = dim_graph
        rect.Height = dim_graph
        ' These objects are created before the phase test, so the Dispose calls at the end of the
        ' method run on every path.
        Dim chosenfont As New Font(nochar, fonttaille, FontStyle.Regular)
        Dim brushGhostWhite As New SolidBrush(Color.GhostWhite)
        Dim brushBlack As New SolidBrush(Color.Black)
        ' Phase numbers from PROJ_NUDPhase are 1-based, hence indice_phase - 1 in every phase
        ' lookup; 0 means no phase and goes straight to disposal.
        If indice_phase <> 0 Then

            lambda = 0 'Valeur de lambda, mu, nu dans ce cadre pour indicer les directions
            mu = 0
            phi = 1
            Dim dimpoint As Integer
            dimpoint = NUD_pointsize.Value
            Dim laxe_cristallo As Single, lbxe_cristallo, lexe_cristallo As Single, angl1, angl2, angl3 As Single, typi As Integer
            Dim vector1(2, 2), vector2(2, 2), R1(2, 2), R2(2, 2) As Single
            laxe_cristallo = lo_EBSD.les_phases(indice_phase - 1).latt_a
            lbxe_cristallo = lo_EBSD.les_phases(indice_phase - 1).Latt_b
            lexe_cristallo = lo_EBSD.les_phases(indice_phase - 1).latt_c
            ' The lattice angles are stored in degrees and converted to radians here.
            angl1 = lo_EBSD.les_phases(indice_phase - 1).latt_al * Math.PI / 180
            angl2 = lo_EBSD.les_phases(indice_phase - 1).latt_be * Math.PI / 180
            angl3 = lo_EBSD.les_phases(indice_phase - 1).latt_ga * Math.PI / 180
            typi = lo_EBSD.LesSyms(indice_phase - 1)
            Dim resmap(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Single, resultat(lo_EBSD.nbpix - 1) As Single 'Une matrice de normales ramenées dans la pole figure d'orientation
            Dim angle_rotation, rho, theta, s12c As Single
            'Declarations pour les directions...
            Dim sym11(48, lo_EBSD.Nbphase - 1) As Double, sym12(48, lo_EBSD.Nbphase - 1) As Double, sym13(48, lo_EBSD.Nbphase - 1) As Double,
                sym21(48, lo_EBSD.Nbphase - 1) As Double, sym22(48, lo_EBSD.Nbphase - 1) As Double, sym23(48, lo_EBSD.Nbphase - 1) As Double,
                sym31(48, lo_EBSD.Nbphase - 1) As Double, sym32(48, lo_EBSD.Nbphase - 1) As Double, sym33(48, lo_EBSD.Nbphase - 1) As Double
            ' Unpacks every phase's symmetry table. Each row d holds one 3x3 matrix in row-major
            ' order, with columns 0..8 going to sym11, sym12, sym13, sym21 … sym33. The arrays
            ' have 49 slots per phase, so a table with more than 49 rows would overrun the index.
            For nphase = 0 To lo_EBSD.Nbphase - 1
                For d = 0 To lo_EBSD.LesMatSyms(nphase).Rows.Count - 1
                    sym11(d, nphase) = lo_EBSD.LesMatSyms(nphase).Rows(d)(0)
                    sym12(d, nphase) = lo_EBSD.LesMatSyms(nphase).Rows(d)(1)
                    sym13(d, nphase) = lo_EBSD.LesMatSyms(nphase).Rows(d)(2)
                    sym21(d, nphase) = lo_EBSD.LesMatSyms(nphase).Rows(d)(3)
                    sym22(d, nphase) = lo_EBSD.LesMatSyms(nphase).Rows(d)(4)
                    sym23(d, nphase) = lo_EBSD.LesMatSyms(nphase).Rows(d)(5)
                    sym31(d, nphase) = lo_EBSD.LesMatSyms(nphase).Rows(d)(6)
                    sym32(d, nphase) = lo_EBSD.LesMatSyms(nphase).Rows(d)(7)
                    sym33(d, nphase) = lo_EBSD.LesMatSyms(nphase).Rows(d)(8)
                Next
            Next
            ' S11..S33 hold the selected phase's matrices in the flat form that
            ' projection_IPF_couleur_NEW takes. They have 25 slots, so the selected phase may have
            ' at most 25 symmetry rows.
            Dim S11(24), S12(24), S13(24), S21(24), S22(24), S23(24), S31(24), S32(24), S33(24) As Double
            ' distordin and tmp_alpha are pixel offsets used by some point-group cases below; each
            ' case that reads them sets them first.
            Dim distordin, tmp_alpha As Single
            Dim hh, gg, ff As Single
            distordin = 0
            tmp_alpha = 0
            ' The arrays are sized for every triplet in the cube [-maxindice, maxindice]^3. The
            ' loop drops the origin and ReDim Preserve trims the surplus afterwards, so cc ends as
            ' the last filled index.
            Dim tabh((2 * maxindice + 1) ^ 3), tabg((2 * maxindice + 1) ^ 3),
                tabf((2 * maxindice + 1) ^ 3), cc As Integer
            cc = -1

            ' The outer variable gg goes into tabh, ff into tabg and hh into tabf, so the first
            ' stored component changes slowest. For maxindice = 1 the first entries are
            ' (-1,-1,-1), (-1,-1,0) and (-1,-1,1). The zero vector is skipped because it has no
            ' direction.
            For gg = -maxindice To maxindice
                For ff = -maxindice To maxindice
                    For hh = -maxindice To maxindice
                        If gg = 0 And ff = 0 And hh = 0 Then Continue For
                        cc = cc + 1
                        tabh(cc) = gg
                        tabg(cc) = ff
                        tabf(cc) = hh
                    Next
                Next
            Next
            ' Preserve keeps the filled entries and sets the bounds to 0..cc, so the loop below
            ' visits exactly the generated directions.
            ReDim Preserve tabh(cc), tabg(cc), tabf(cc)

            ' Every generated triplet, negatives included, is projected and drawn; only the label
            ' list further down limits which ones get text.
            For indice = 0 To cc
                colonne = Int(indice Mod lo_EBSD.NbpixX)
                ligne = Int(indice / lo_EBSD.NbpixX)
                lambda = tabh(indice)
                mu = tabg(indice)
                phi = tabf(indice)
                Dim norlm As Single
                ' Scales the triplet to a unit vector; for example, (1,1,2) has norm sqrt(6) ≈
                ' 2.449 and becomes (0.408, 0.408, 0.816). The zero test could only fail for the
                ' excluded origin.
                norlm = Math.Sqrt(lambda * lambda + mu * mu + phi * phi)
                If norlm <> 0 Then
                    lambda = lambda / norlm
                    mu = mu / norlm
                    phi = phi / norlm
                    ' The selected phase's matrices are recopied into S11..S33 for every
                    ' direction, reading the phase index from PROJ_NUDPhase each time.
                    For d = 0 To lo_EBSD.LesMatSyms(PROJ_NUDPhase.Value - 1).Rows.Count - 1
                        S11(d) = sym11(d, PROJ_NUDPhase.Value - 1)
                        S12(d) = sym12(d, PROJ_NUDPhase.Value - 1)
                        S13(d) = sym13(d, PROJ_NUDPhase.Value - 1)
                        S21(d) = sym21(d, PROJ_NUDPhase.Value - 1)
                        S22(d) = sym22(d, PROJ_NUDPhase.Value - 1)
                        S23(d) = sym23(d, PROJ_NUDPhase.Value - 1)
                        S31(d) = sym31(d, PROJ_NUDPhase.Value - 1)
                        S32(d) = sym32(d, PROJ_NUDPhase.Value - 1)
                        S33(d) = sym33(d, PROJ_NUDPhase.Value - 1)
                    Next
                    Dim val1, val2, val3 As Single, struct As Structure_Phase
                    val1 = lambda
                    val2 = mu
                    val3 = phi
                    struct = lo_EBSD.les_phases(PROJ_NUDPhase.Value - 1)
                    ' vari tells the projection how many leading S entries hold matrices.
                    Dim vari As Integer = lo_EBSD.LesMatSyms(PROJ_NUDPhase.Value - 1).Rows.Count

                    ' theta from the result is used as an angle in radians with Cos and Sin below,
                    ' and the cases below scale rho by the graph size.
                    Dim h2 As IPF_couleur_rhotheta = projection_IPF_couleur_NEW(val1, val2, val3, struct, S11, S12, S13, S21, S22, S23, S31, S32, S33, vari)
                    theta = h2.theta
                    rho = h2.rho

                    ' angle_rotation and llon depend only on D_circle and dim_graph. For D_circle
                    ' = 200, angle_rotation = atan(1/sqrt(40001)) ≈ 0.0050 rad, and llon =
                    ' tan(pi/4 - 0.0025) * 400 ≈ 0.995 * 400 ≈ 398 pixels. Some cases below use
                    ' llon to lift the plot's origin.
                    angle_rotation = Math.Atan(1 / Math.Sqrt(1 + D_circle * D_circle))
                    Dim llon As Single = Math.Tan(Math.PI / 4 - angle_rotation / 2) * dim_graph
                    ' Maps (rho, theta) to pixels according to the point group string; the example
                    ' figures assume dec_x = 190, dec_y = 10 and dim_graph = 400. A string not
                    ' listed here matches no case, so posx and posy stay at 0 and the zero test
                    ' below skips every marker.
                    Select Case lo_EBSD.les_phases(PROJ_NUDPhase.Value - 1).Groupe_Ponc2
                        Case "1", "m"
                            ' Full-circle layout: the origin is the square's centre (390, 210),
                            ' and rho = 1 reaches 200 pixels away. Screen y grows downward, hence
                            ' the minus before the sine term.
                            posx = dec_x + (rho) * Math.Cos(theta) * dim_graph / 2 + dim_graph / 2
                            posy = dec_y - (rho) * Math.Sin(theta) * dim_graph / 2 + dim_graph / 2
                        Case "-1", "2", "2/m"
                            posx = dec_x + (rho) * Math.Cos(theta) * dim_graph / 2 + dim_graph / 2
                            posy = dec_y - (rho) * Math.Sin(theta) * dim_graph / 2 + dim_graph / 2
                        Case "222", "mm2", "mmm"
                            ' Quarter layout: the origin is the square's bottom-left corner (190,
                            ' 410), and rho = 1 spans the whole 400-pixel side.
                            posx = dec_x + (rho) * Math.Cos(theta) * dim_graph
                            posy = dec_y - (rho) * Math.Sin(theta) * dim_graph + dim_graph
                        Case "4", "-4", "4/m"
                            posx = dec_x + (rho) * Math.Cos(theta) * dim_graph
                            posy = dec_y - (rho) * Math.Sin(theta) * dim_graph + dim_graph
                        Case "422", "4mm", "-42m", "4/mmm"
                            posx = dec_x + (rho) * Math.Cos(theta) * dim_graph
                            ' The origin x is the left edge. Since graph_bottom - dim_graph equals
                            ' dec_y, the origin y is dec_y + llon * sin(45°), about 10 + 398 *
                            ' 0.707 ≈ 291 in the example.
                            posy = graph_bottom + llon * Math.Sin(Math.PI / 4) - (rho) * Math.Sin(theta) * dim_graph - dim_graph

                        Case "3", "-6"
                            ' Uses the same centred full-circle mapping as "1" and "m".
                            posx = dec_x + (rho) * Math.Cos(theta) * dim_graph / 2 + dim_graph / 2
                            posy = dec_y - (rho) * Math.Sin(theta) * dim_graph / 2 + dim_graph / 2
                        Case "-3", "6", "6/m"
                            posx = dec_x + (rho) * Math.Cos(theta) * dim_graph
                            ' Like the 4/mmm case, but lifted by llon * sin(60°), which puts the
                            ' origin y at about 10 + 398 * 0.866 ≈ 355 in the example.
                            posy = graph_bottom + llon * Math.Sin(2 * Math.PI / 6) - (rho) * Math.Sin(theta) * dim_graph - dim_graph
                        Case "32", "3m", "-6m2"
                            posx = dec_x + (rho) * Math.Cos(theta) * dim_graph
                            posy = graph_bottom + llon * Math.Sin(2 * Math.PI / 6) - (rho) * Math.Sin(theta) * dim_graph - dim_graph
                        Case "-3m", "622", "6mm", "6/mmm"
                            ' The origin y is fixed at dec_y + dim_graph/2 + dim_graph/5 = 10 +
                            ' 200 + 80 = 290 in the example, with no horizontal shift because
                            ' distordin is 0.
                            distordin = 0
                            tmp_alpha = dim_graph / 5
                            posx = dec_x + (rho) * Math.Cos(theta) * dim_graph + distordin
                            posy = dec_y + dim_graph / 2 - (rho) * Math.Sin(theta) * dim_graph + tmp_alpha
                        Case "23", "m3"
                            ' Cubic layouts double the scale to 2 * dim_graph per unit of rho.
                            ' They shift the origin dim_graph/12 (about 33 pixels) right of dec_x
                            ' and below centre_y + D_circle/2, giving about (223, 343) in the
                            ' example. Here rho is first shrunk by 0.8, so rho = 0.5 lands 0.4 *
                            ' 800 = 320 pixels along theta.
                            distordin = dim_graph / 12
                            tmp_alpha = dim_graph / 12
                            s12c = 0.8
                            rho = rho * s12c
                            posx = dec_x + rho * Math.Cos(theta) * dim_graph * 2 + distordin
                            posy = centre_y + (D_circle / 2 - rho * Math.Sin(theta) * dim_graph * 2) + tmp_alpha
                        Case "432", "-43m", "m3m"
                            distordin = dim_graph / 12
                            tmp_alpha = dim_graph / 12
                            ' Uses the same origin and doubled scale as "23" and "m3", but with
                            ' rho unshrunk.
                            s12c = 1
                            posx = dec_x + (rho) * Math.Cos(theta) * dim_graph * 2 + distordin
                            posy = centre_y + D_circle / 2 - rho * Math.Sin(theta) * dim_graph * 2 + tmp_alpha
                    End Select



                    ' A point exactly at (0,0) is how an unmatched point group shows up, so it is
                    ' not drawn.
                    If Not (posx = 0 And posy = 0) Then
                        If IsNumeric(posx) = False Or Single.IsInfinity(posx) Or Single.IsNaN(posx) Then
                            laxe_cristallo = laxe_cristallo
                        End If

                        ' Centres the marker square on (posx, posy). Int floors, and Math.Abs
                        ' turns a slightly negative corner into its positive mirror; for example,
                        ' posx = 3 with a point size of 8 gives Int(-1) = -1, so X = 1.
                        rect.X = Math.Abs(Int(posx - (NUD_point_size.Value / 2)))
                        rect.Y = Math.Abs(Int(posy - (NUD_point_size.Value / 2)))
                        rect.Width = NUD_point_size.Value
                        rect.Height = NUD_point_size.Value
                        ' Fonts, brushes and the pen are created per marker and disposed at the
                        ' end of the same iteration.
                        Dim myFont As Font, myFontRegular As Font, labelbrush As SolidBrush, pointbrush As SolidBrush, pen_edge As Pen
                        ' When flagsave is True, the point and label colours come from the
                        ' BackColor of btn_color_point and btn_color_label, with a GhostWhite
                        ' outline. Otherwise markers and labels are GhostWhite with a dark outline
                        ' of (38, 46, 54).
                        If flagsave = True Then
                            myFont = New Font(Me.Font.FontFamily, fonttaille, FontStyle.Bold)
                            myFontRegular = New Font(Me.Font.FontFamily, fonttaille, FontStyle.Regular)
                            labelbrush = New SolidBrush(btn_color_label.BackColor)
                            pointbrush = New SolidBrush(btn_color_point.BackColor)
                            pen_edge = New Pen(Color.GhostWhite, 1)
                        Else
                            myFont = New Font(Me.Font.FontFamily, fonttaille, FontStyle.Bold)
                            myFontRegular = New Font(Me.Font.FontFamily, fonttaille, FontStyle.Regular)
                            labelbrush = New SolidBrush(Color.GhostWhite)
                            pointbrush = New SolidBrush(Color.GhostWhite)
                            pen_edge = New Pen(Color.FromArgb(255, 38, 46, 54), 1)
                        End If
                        ' Filling before outlining keeps the 1-pixel edge visible on top of the
                        ' fill.
                        graphic_wulf.FillEllipse(pointbrush, rect)
                        graphic_wulf.DrawEllipse(pen_edge, rect)

                        Dim fontsizeXX As SizeF

                        ' The size of "555" in the bold font gives one fixed three-digit offset
                        ' for every label, whatever its actual digits.
                        fontsizeXX = graphic_wulf.MeasureString("555", myFont)
                        ' Only the triplets tested below get a label, and only when maxindice is
                        ' large enough to generate them. Every tested component is 0 or positive,
                        ' so labels never carry a minus sign. The text is the tabh, tabg and tabf
                        ' values run together, e.g. "115".
                        If CB_show_label.Checked = True Then
                            ' Triplets whose first two components match (115, 114, 113, 225, 112,
                            ' 335, 223, 334 and 445) are labelled to the left. The text ends half
                            ' a marker width before the marker and is raised by a third of the
                            ' text height.
                            If tabh(indice) = 1 And tabg(indice) = 1 And tabf(indice) = 5 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width - rect.Width / 2, rect.Y - fontsizeXX.Height / 3))
                            End If
                            If tabh(indice) = 1 And tabg(indice) = 1 And tabf(indice) = 4 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width - rect.Width / 2, rect.Y - fontsizeXX.Height / 3))
                            End If
                            If tabh(indice) = 1 And tabg(indice) = 1 And tabf(indice) = 3 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width - rect.Width / 2, rect.Y - fontsizeXX.Height / 3))
                            End If
                            If tabh(indice) = 2 And tabg(indice) = 2 And tabf(indice) = 5 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width - rect.Width / 2, rect.Y - fontsizeXX.Height / 3))
                            End If
                            If tabh(indice) = 1 And tabg(indice) = 1 And tabf(indice) = 2 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width - rect.Width / 2, rect.Y - fontsizeXX.Height / 3))
                            End If
                            If tabh(indice) = 3 And tabg(indice) = 3 And tabf(indice) = 5 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width - rect.Width / 2, rect.Y - fontsizeXX.Height / 3))
                            End If
                            If tabh(indice) = 2 And tabg(indice) = 2 And tabf(indice) = 3 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width - rect.Width / 2, rect.Y - fontsizeXX.Height / 3))
                            End If
                            If tabh(indice) = 3 And tabg(indice) = 3 And tabf(indice) = 4 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width - rect.Width / 2, rect.Y - fontsizeXX.Height / 3))
                            End If
                            ' 445 is raised by two thirds of the text height instead of one third.
                            If tabh(indice) = 4 And tabg(indice) = 4 And tabf(indice) = 5 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width - rect.Width / 2, rect.Y - 2 * fontsizeXX.Height / 3))
                            End If
                            ' Triplets whose last two components match (155 through 455) are
                            ' labelled to the right, starting half a marker width past the
                            ' marker's right edge; 455 is raised twice as far as the others.
                            If tabh(indice) = 1 And tabg(indice) = 5 And tabf(indice) = 5 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X + 1.5 * rect.Width, rect.Y - fontsizeXX.Height / 3))
                            End If
                            If tabh(indice) = 1 And tabg(indice) = 4 And tabf(indice) = 4 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X + 1.5 * rect.Width, rect.Y - fontsizeXX.Height / 3))
                            End If
                            If tabh(indice) = 1 And tabg(indice) = 3 And tabf(indice) = 3 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X + 1.5 * rect.Width, rect.Y - fontsizeXX.Height / 3))
                            End If
                            If tabh(indice) = 2 And tabg(indice) = 5 And tabf(indice) = 5 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X + 1.5 * rect.Width, rect.Y - fontsizeXX.Height / 3))
                            End If
                            If tabh(indice) = 1 And tabg(indice) = 2 And tabf(indice) = 2 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X + 1.5 * rect.Width, rect.Y - fontsizeXX.Height / 3))
                            End If
                            If tabh(indice) = 3 And tabg(indice) = 5 And tabf(indice) = 5 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X + 1.5 * rect.Width, rect.Y - fontsizeXX.Height / 3))
                            End If
                            If tabh(indice) = 2 And tabg(indice) = 3 And tabf(indice) = 3 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X + 1.5 * rect.Width, rect.Y - fontsizeXX.Height / 3))
                            End If
                            If tabh(indice) = 3 And tabg(indice) = 4 And tabf(indice) = 4 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X + 1.5 * rect.Width, rect.Y - fontsizeXX.Height / 3))
                            End If
                            If tabh(indice) = 4 And tabg(indice) = 5 And tabf(indice) = 5 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X + 1.5 * rect.Width, rect.Y - 2 * fontsizeXX.Height / 3))
                            End If
                            ' Triplets with a zero first component are labelled below the marker,
                            ' starting half a marker height under its bottom edge. The shift to
                            ' the left is a full label width for 015, three quarters for 035, none
                            ' for 045 and half for the rest.
                            If tabh(indice) = 0 And tabg(indice) = 1 And tabf(indice) = 5 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width, rect.Y + 1.5 * rect.Height))
                            End If
                            If tabh(indice) = 0 And tabg(indice) = 1 And tabf(indice) = 4 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width / 2, rect.Y + 1.5 * rect.Height))
                            End If
                            If tabh(indice) = 0 And tabg(indice) = 1 And tabf(indice) = 3 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width / 2, rect.Y + 1.5 * rect.Height))
                            End If
                            If tabh(indice) = 0 And tabg(indice) = 2 And tabf(indice) = 5 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width / 2, rect.Y + 1.5 * rect.Height))
                            End If
                            If tabh(indice) = 0 And tabg(indice) = 1 And tabf(indice) = 2 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width / 2, rect.Y + 1.5 * rect.Height))
                            End If
                            If tabh(indice) = 0 And tabg(indice) = 3 And tabf(indice) = 5 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - 1.5 * fontsizeXX.Width / 2, rect.Y + 1.5 * rect.Height))
                            End If
                            If tabh(indice) = 0 And tabg(indice) = 2 And tabf(indice) = 3 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width / 2, rect.Y + 1.5 * rect.Height))
                            End If
                            If tabh(indice) = 0 And tabg(indice) = 3 And tabf(indice) = 4 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width / 2, rect.Y + 1.5 * rect.Height))
                            End If
                            If tabh(indice) = 0 And tabg(indice) = 4 And tabf(indice) = 5 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X, rect.Y + 1.5 * rect.Height))
                            End If
                            ' Triplets with three distinct components are labelled above, shifted
                            ' left by half the label width and raised by one full text height. The
                            ' exceptions are 134, placed to the right level with the marker's top,
                            ' and 135 and 145, placed below and aligned on the marker's left edge.
                            If tabh(indice) = 1 And tabg(indice) = 2 And tabf(indice) = 3 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width / 2, rect.Y - fontsizeXX.Height))
                            End If
                            If tabh(indice) = 1 And tabg(indice) = 2 And tabf(indice) = 4 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width / 2, rect.Y - fontsizeXX.Height))
                            End If
                            If tabh(indice) = 1 And tabg(indice) = 2 And tabf(indice) = 5 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width / 2, rect.Y - fontsizeXX.Height))
                            End If
                            If tabh(indice) = 1 And tabg(indice) = 3 And tabf(indice) = 4 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X + 1.5 * rect.Width, rect.Y))
                            End If
                            If tabh(indice) = 1 And tabg(indice) = 3 And tabf(indice) = 5 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X, rect.Y + 1.5 * rect.Height))
                            End If
                            If tabh(indice) = 1 And tabg(indice) = 4 And tabf(indice) = 5 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X, rect.Y + 1.5 * rect.Height))
                            End If
                            If tabh(indice) = 2 And tabg(indice) = 3 And tabf(indice) = 4 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width / 2, rect.Y - fontsizeXX.Height))
                            End If
                            If tabh(indice) = 2 And tabg(indice) = 3 And tabf(indice) = 5 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width / 2, rect.Y - fontsizeXX.Height))
                            End If
                            If tabh(indice) = 2 And tabg(indice) = 4 And tabf(indice) = 5 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width / 2, rect.Y - fontsizeXX.Height))
                            End If
                            If tabh(indice) = 3 And tabg(indice) = 4 And tabf(indice) = 5 Then
                                graphic_wulf.DrawString(tabh(indice).ToString + tabg(indice).ToString + tabf(indice).ToString, myFont, labelbrush, New PointF(rect.X - fontsizeXX.Width / 2, rect.Y - fontsizeXX.Height))
                            End If

                        End If
                        ' Releases this marker's fonts, brushes and pen before the next direction;
                        ' graphic_wulf itself stays open.
                        myFont.Dispose()
                        myFontRegular.Dispose()
                        labelbrush.Dispose()
                        pointbrush.Dispose()
                        pen_edge.Dispose()
                    End If
                End If
            Next

        End If
        ' The method-wide fonts and brushes are released on every path, including when no phase is
        ' selected.
        chosenfont.Dispose()
        brushGhostWhite.Dispose()
        brushBlack.Dispose()
        fonttaille2.Dispose()
    End Sub

End Class
