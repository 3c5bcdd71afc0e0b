' Draws, on the graphic_wulf surface, one marker for each integer direction [hkl] with components
' up to maxindice, placed in the IPF area of the phase chosen in PROJ_NUDPhase, with optional
' three-digit labels for a fixed set of low-index directions. The drawing area is a square fitted
' to the canvas height and pushed against its right edge. Each phase's symmetry table in lo_EBSD
' is first copied into plain arrays. Each normalised direction then goes through
' projection_IPF_couleur_NEW, which returns polar coordinates (rho, theta). A point-group-specific
' formula turns those into pixels before the marker and label are drawn.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Imaging
Imports TORVATRO.DesoAxesProj

Partial Public Class DesoAxesProj
    Inherits Form

    ''' <summary>
    ''' largeur and hauteur give the canvas size in pixels, and scala_save scales the margin and the
    ''' font. maxindice bounds every Miller index. Nothing is returned; all output goes to
    ''' graphic_wulf. If PROJ_NUDPhase is 0, only the layout below is computed and nothing is drawn.
    ''' </summary>
    Public Sub trace_main_axes_IPF(ByVal largeur As Single, ByVal hauteur As Single, ByVal maxindice As Single,
                                   ByVal scala_save As Single)
        Dim fontfam As String = "Arial"
        ' Font size is the control value times scala_save / 3, rounded by CInt. For example, a
        ' control value of 12 with scala_save 3 gives 12, and with scala_save 1 gives 4.
        Dim Font_size As Integer = CInt(NUD_font_size.Value * scala_save / 3)

        Dim pen As Pen
        Dim fontMini As New Font(fontfam, 10, FontStyle.Regular)
        Dim PixFont As Font
        Dim rayong As Integer
        Dim cotedudessin As Integer
        Dim dec As Integer
        Dim ecartlegende As Single
        ' The phase number is 1-based, so every lookup below uses donphase - 1; the value 0 means
        ' no phase is selected.
        Dim donphase As Integer = PROJ_NUDPhase.Value
        Dim lescouleurs As Color(,) = currentmap.lescouleurdelamap
        Dim X1 As Integer
        Dim X2 As Integer
        Dim Y1 As Integer
        Dim Y2 As Integer
        Dim xcentre As Integer
        Dim ycentre As Integer

        ' The margin is 10 px per unit of scala_save. Example: hauteur 500, scala_save 1 gives dec
        ' 10, a 480 px square side (cotedudessin) and a half-side (rayong) of 240.
        dec = 10 * scala_save
        cotedudessin = CInt(hauteur - (2 * dec))
        rayong = CInt(cotedudessin / 2)
        ecartlegende = hauteur / 2

        ' Centring the square at largeur - rayong - dec puts its right edge one margin from the
        ' right border. With largeur 800 and the numbers above, xcentre is 550, X1 is 310, Y1 is
        ' 10 and Y2 is 490.
        Dim lagrande As Single = largeur - rayong - dec
        xcentre = CInt(lagrande)
        ycentre = CInt(hauteur / 2)

        X1 = xcentre - rayong
        Y1 = ycentre - rayong
        Y2 = Y1 + cotedudessin

        Dim rect_image As New Rectangle
        rect_image.X = X1
        rect_image.Y = Y1
        rect_image.Width = cotedudessin
        rect_image.Height = cotedudessin

        PixFont = New Font(fontfam, Font_size, FontStyle.Regular)
        Dim brush As New SolidBrush(Color.GhostWhite)
        Dim brushfonte As New SolidBrush(Color.Black)

        ' Everything from here on needs a selected phase, because the lattice, point group and
        ' symmetry table are all read from lo_EBSD.les_phases(donphase - 1).
        If donphase <> 0 Then
            Dim X1Old As Integer
            Dim Y1Old As Integer
            Dim defaultpointsize As Integer = CInt(NUD_pointsize.Value)
            Dim rect_pointold As Rectangle


            Dim u As Single = 0
            Dim v As Single = 0
            Dim w As Single = 1

            Dim pointsize As Single
            Dim a, b, c As Single
            Dim alpha, beta, gamma, mh, kh, lh As Single
            Dim u_eulerd As Single
            Dim v_eulerd As Single
            Dim w_eulerd As Single
            Dim latt_a, latt_b, latt_c As Single
            Dim SG As Integer
            Dim a_deso As Single
            Dim b_deso As Single
            Dim c_deso As Single
            Dim alph_deso As Single
            Dim bet_deso As Single
            Dim gam_deso As Single
            Dim a_param As Single
            Dim b_param As Single
            Dim c_param As Single
            Dim alph_param As Single
            Dim bet_param As Single
            Dim gam_param As Single
            Dim compt As Integer
            Dim lecontinu_U(,) As Double
            Dim lecontinu_V(,) As Double
            Dim lecontinu_W(,) As Double
            Dim lecontinu_MatAsym00(,) As Double
            Dim lecontinu_MatSym01(,) As Double
            Dim lecontinu_MatSym02(,) As Double
            Dim lecontinu_MatSym11(,) As Double
            Dim lecontinu_MatSym12(,) As Double
            Dim lecontinu_MatSym22(,) As Double
            Dim lecontinu_u1(,) As Double
            Dim lecontinu_u4(,) As Double
            Dim lecontinu_u7(,) As Double
            Dim lecontinu_uh(,) As Double
            Dim lecontinu_vh(,) As Double
            Dim lecontinu_wh(,) As Double
            Dim lecontinu_rhoso As Double
            Dim lecontinu_rhoas As Double
            Dim lecontinu_MatASymh0 As Double
            Dim lecontinu_MatASyml0 As Double
            Dim le_petit_MatASym00() As Double
            Dim le_petit_MatASym01() As Double
            Dim le_petit_MatASym02() As Double
            Dim le_petit_MatASym11() As Double
            Dim le_petit_MatASym12() As Double
            Dim le_petit_MatASym22() As Double
            Dim le_petit_U() As Double
            Dim le_petit_V() As Double
            Dim le_petit_W() As Double
            Dim le_petit_rhoso() As Double
            Dim le_petit_rhoas() As Double
            Dim le_petit_MatASymh0() As Double
            Dim le_petit_MatASyml0() As Double
            Dim DensProjneg As Single
            Dim DensProjpos As Single
            Dim psi As Single
            Dim phi As Single
            Dim distancenord As Single
            Dim Shiftup As Single
            Dim Shiftdown As Single
            Dim nb_frame_per_mesure As Integer
            Dim tableauH(,,) As Integer
            Dim arrayh As Integer()
            Dim arrayk As Integer()
            Dim arrayl As Integer()
            Dim poshklout As Integer
            Dim rayon As Single
            Dim polar_angle As Single
            Dim z_angle As Single
            Dim x_angle As Single
            Dim identificateur As String
            Dim X_wulfneg As Single
            Dim Y_wulfneg As Single
            Dim X_wulfpos As Single
            Dim Y_wulfpos As Single
            Dim t As Integer
            Dim grad As Single
            Dim lesaffichageBin As Boolean = True
            Dim taillepoint As Single
            Dim couleurcourbe As Integer
            Dim laphase As Integer
            Dim ajoutradius_point As Single
            Dim ajoutrotation_point As Single
            Dim ajout_proje As Single
            Dim ajout_vu_deja_proj As Single
            Dim rayon_projete As Single
            Dim theta_projete_rad As Single
            Dim angle_distort As Single
            Dim rayon_distordu As Single

            taillepoint = 3
            couleurcourbe = 2
            ' Lattice lengths are copied as stored; the three angles are converted from degrees to
            ' radians.
            a_deso = lo_EBSD.les_phases(donphase - 1).latt_a
            b_deso = lo_EBSD.les_phases(donphase - 1).Latt_b
            c_deso = lo_EBSD.les_phases(donphase - 1).latt_c
            alph_deso = lo_EBSD.les_phases(donphase - 1).latt_al * Math.PI / 180
            bet_deso = lo_EBSD.les_phases(donphase - 1).latt_be * Math.PI / 180
            gam_deso = lo_EBSD.les_phases(donphase - 1).latt_ga * Math.PI / 180
            Dim Groupedeso As String = lo_EBSD.LesSyms(donphase - 1)
            Dim LesPointclicjkl(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Single
            Dim poindexbestinfile(lo_EBSD.nbpix - 1) As Single
            ' Each per-phase column has 49 slots (indices 0 to 48), so each phase's LesMatSyms
            ' table may hold at most 49 rows.
            ReDim lecontinu_U(48, lo_EBSD.Nbphase - 1)
            ReDim lecontinu_V(48, lo_EBSD.Nbphase - 1)
            ReDim lecontinu_W(48, lo_EBSD.Nbphase - 1)
            ReDim lecontinu_MatAsym00(48, lo_EBSD.Nbphase - 1)
            ReDim lecontinu_MatSym01(48, lo_EBSD.Nbphase - 1)
            ReDim lecontinu_MatSym02(48, lo_EBSD.Nbphase - 1)
            ReDim lecontinu_MatSym11(48, lo_EBSD.Nbphase - 1)
            ReDim lecontinu_MatSym12(48, lo_EBSD.Nbphase - 1)
            ReDim lecontinu_MatSym22(48, lo_EBSD.Nbphase - 1)

            ' Every phase is copied, not just the selected one. In each table row, columns 0-2 go
            ' to U, V and W, and columns 3-8 go to the six matrix arrays.
            For j = 0 To lo_EBSD.Nbphase - 1
                For i = 0 To lo_EBSD.LesMatSyms(j).Rows.Count - 1
                    ' DataRow.Item returns Object, so each assignment relies on an implicit
                    ' numeric conversion to Double.
                    lecontinu_U(i, j) = lo_EBSD.LesMatSyms(j).Rows(i).Item(0)
                    lecontinu_V(i, j) = lo_EBSD.LesMatSyms(j).Rows(i).Item(1)
                    lecontinu_W(i, j) = lo_EBSD.LesMatSyms(j).Rows(i).Item(2)
                    lecontinu_MatAsym00(i, j) = lo_EBSD.LesMatSyms(j).Rows(i).Item(3)
                    lecontinu_MatSym01(i, j) = lo_EBSD.LesMatSyms(j).Rows(i).Item(4)
                    lecontinu_MatSym02(i, j) = lo_EBSD.LesMatSyms(j).Rows(i).Item(5)
                    lecontinu_MatSym11(i, j) = lo_EBSD.LesMatSyms(j).Rows(i).Item(6)
                    lecontinu_MatSym12(i, j) = lo_EBSD.LesMatSyms(j).Rows(i).Item(7)
                    lecontinu_MatSym22(i, j) = lo_EBSD.LesMatSyms(j).Rows(i).Item(8)
                Next
            Next

            ' These per-phase buffers have 25 slots (indices 0 to 24). The copy inside the main
            ' loop fills one slot per table row, so the selected phase's table must not exceed 25
            ' rows.
            ReDim le_petit_U(24)
            ReDim le_petit_V(24)
            ReDim le_petit_W(24)
            ReDim le_petit_MatASym00(24)
            ReDim le_petit_MatASym01(24)
            ReDim le_petit_MatASym02(24)
            ReDim le_petit_MatASym11(24)
            ReDim le_petit_MatASym12(24)
            ReDim le_petit_MatASym22(24)
            ' Offsets and shifts start at zero. Only the hexagonal and cubic cases below set the
            ' offsets again, so other cases use these zeros.
            ajoutradius_point = 0
            ajoutrotation_point = 0
            DensProjpos = 0
            DensProjneg = 0
            Shiftup = 0
            Shiftdown = 0
            distancenord = 0
            nb_frame_per_mesure = 0

            Dim i_h, i_k, i_l As Integer
            ' (2 * maxindice + 1)^3 counts every triple in the cube, for example 125 when
            ' maxindice is 2. ReDim takes an upper bound, so each array gets one extra slot before
            ' the trim below.
            Dim compmax As Integer = (((2 * maxindice + 1) ^ 3))
            ReDim arrayh(compmax)
            ReDim arrayk(compmax)
            ReDim arrayl(compmax)
            ' Starting at -1 lets the pre-increment give index 0 to the first triple. After the
            ' loops, poshklout is the last used index, not the count.
            poshklout = -1
            ' h varies slowest and l fastest, so the list runs from (-m,-m,-m) to (m,m,m), where m
            ' is maxindice. For maxindice 1 it starts (-1,-1,-1), (-1,-1,0), (-1,-1,1).
            For h = -maxindice To maxindice
                For k = -maxindice To maxindice
                    For l = -maxindice To maxindice
                        ' Continue For skips only (0,0,0), so along that axis every triple from
                        ' (0,0,-maxindice) to (0,0,maxindice) except the zero one is listed.
                        If h = 0 And k = 0 And l = 0 Then Continue For
                        poshklout += +1
                        arrayh(poshklout) = h
                        arrayk(poshklout) = k
                        arrayl(poshklout) = l
                    Next
                Next
            Next
            ' Trims each array to poshklout + 1 entries. For maxindice 5 that is 1330: 1331 minus
            ' the zero triple.
            ReDim Preserve arrayh(poshklout)
            ReDim Preserve arrayk(poshklout)
            ReDim Preserve arrayl(poshklout)

            ' One pass per listed direction, so the work grows with the cube of maxindice.
            For i = 0 To poshklout
                i_h = Int(i Mod lo_EBSD.NbpixX)
                i_k = Int(i / lo_EBSD.NbpixX)
                u = arrayh(i)
                v = arrayk(i)
                w = arrayl(i)
                ' The zero triple was removed, so norm is never 0 here. The guard still keeps the
                ' division from running on a zero vector.
                Dim norm As Single = Math.Sqrt(u * u + v * v + w * w)
                If norm <> 0 Then
                    u /= norm
                    v /= norm
                    w /= norm

                    ' The selected phase's symmetry rows are copied again on every direction. The
                    ' buffers end up with the same content each pass and are then handed to the
                    ' projection.
                    For j = 0 To lo_EBSD.LesMatSyms(PROJ_NUDPhase.Value - 1).Rows.Count - 1
                        le_petit_U(j) = lecontinu_U(j, PROJ_NUDPhase.Value - 1)
                        le_petit_V(j) = lecontinu_V(j, PROJ_NUDPhase.Value - 1)
                        le_petit_W(j) = lecontinu_W(j, PROJ_NUDPhase.Value - 1)
                        le_petit_MatASym00(j) = lecontinu_MatAsym00(j, PROJ_NUDPhase.Value - 1)
                        le_petit_MatASym01(j) = lecontinu_MatSym01(j, PROJ_NUDPhase.Value - 1)
                        le_petit_MatASym02(j) = lecontinu_MatSym02(j, PROJ_NUDPhase.Value - 1)
                        le_petit_MatASym11(j) = lecontinu_MatSym11(j, PROJ_NUDPhase.Value - 1)
                        le_petit_MatASym12(j) = lecontinu_MatSym12(j, PROJ_NUDPhase.Value - 1)
                        le_petit_MatASym22(j) = lecontinu_MatSym22(j, PROJ_NUDPhase.Value - 1)
                    Next

                    ' The call gets the unit vector, the phase record, the nine symmetry arrays
                    ' and the number of valid rows in them. Its theta is used below as an angle in
                    ' radians, and its rho as a fraction of the drawing scale.
                    Dim coldir_deso As IPF_couleur_rhotheta = projection_IPF_couleur_NEW(
                        u, v, w,
                        lo_EBSD.les_phases(PROJ_NUDPhase.Value - 1),
                        le_petit_U,
                        le_petit_V,
                        le_petit_W,
                        le_petit_MatASym00,
                        le_petit_MatASym01,
                        le_petit_MatASym02,
                        le_petit_MatASym11,
                        le_petit_MatASym12,
                        le_petit_MatASym22,
                        lo_EBSD.LesMatSyms(PROJ_NUDPhase.Value - 1).Rows.Count)

                    theta_projete_rad = coldir_deso.theta
                    rayon_projete = coldir_deso.rho
                    ' The value depends only on the pixel half-side. With rayong 240 it is
                    ' atan(1/240.002), about 0.00417 rad, so it stays tiny for any realistic
                    ' canvas.
                    angle_distort = Math.Atan(1 / Math.Sqrt(1 + rayong * rayong))
                    ' tan(pi/4 - small/2) is just under 1, so the result is slightly less than the
                    ' square side. Example: rayong 240 and side 480 give tan(0.78331), about
                    ' 0.9959, times 480, which is about 478 px.
                    rayon_distordu = Math.Tan((Math.PI / 4) - (angle_distort / 2)) * cotedudessin

                    ' Each point-group symbol selects a different origin and scale for the
                    ' polar-to-pixel mapping. A symbol matching no Case leaves both coordinates at
                    ' their initial 0, so the check below then skips every direction.
                    Select Case (lo_EBSD.les_phases(PROJ_NUDPhase.Value - 1).Groupe_Ponc2)
                        Case "1", "m"
                            ' This mapping is centred on the square, with half the side as the
                            ' unit, so rho 1 reaches the square's edge. Y subtracts because screen
                            ' y grows downward. Example: X1 310, side 480, rho 0.5 and theta 0
                            ' give X = 310 + 120 + 240 = 670.
                            X_wulfneg = CSng(X1 + rayon_projete * Math.Cos(theta_projete_rad) * cotedudessin / 2 +
                                             cotedudessin / 2)
                            Y_wulfneg = CSng(Y1 - rayon_projete * Math.Sin(theta_projete_rad) * cotedudessin / 2 +
                                             cotedudessin / 2)

                        ' The centred half-side mapping is the same as the previous case.
                        Case "-1", "2", "2/m"
                            X_wulfneg = CSng(X1 + rayon_projete * Math.Cos(theta_projete_rad) * cotedudessin / 2 +
                                             cotedudessin / 2)
                            Y_wulfneg = CSng(Y1 - rayon_projete * Math.Sin(theta_projete_rad) * cotedudessin / 2 +
                                             cotedudessin / 2)

                        Case "222", "mm2", "mmm"
                            ' The origin here is the bottom-left corner (X1, Y1 + side), and the
                            ' unit is the full side, so rho 1 at theta 0 lands on the right edge.
                            X_wulfneg = CSng(X1 + rayon_projete * Math.Cos(theta_projete_rad) * cotedudessin)
                            Y_wulfneg = CSng(Y1 - rayon_projete * Math.Sin(theta_projete_rad) * cotedudessin +
                                             cotedudessin)

                        Case "4", "-4", "4/m"
                            ' The bottom-left origin and full-side unit are the same as the
                            ' previous case.
                            X_wulfneg = CSng(X1 + rayon_projete * Math.Cos(theta_projete_rad) * cotedudessin)
                            Y_wulfneg = CSng(Y1 - rayon_projete * Math.Sin(theta_projete_rad) * cotedudessin +
                                             cotedudessin)

                        Case "422", "4mm", "-42m", "4/mmm"
                            X_wulfneg = CSng(X1 + rayon_projete * Math.Cos(theta_projete_rad) * cotedudessin)
                            ' Y2 - side equals Y1, so the origin row is Y1 + rayon_distordu * sin
                            ' 45°. With the example numbers that is 10 + 478 * 0.7071, about 348.
                            ' Points then rise from that row by rho * side.
                            Y_wulfneg = CSng(Y2 + rayon_distordu * Math.Sin(Math.PI / 4) -
                                             rayon_projete * Math.Sin(theta_projete_rad) * cotedudessin - cotedudessin)

                        Case "3", "-6"
                            X_wulfneg = CSng(X1 + rayon_projete * Math.Cos(theta_projete_rad) * cotedudessin / 2 +
                                             cotedudessin / 2)
                            Y_wulfneg = CSng(Y1 - rayon_projete * Math.Sin(theta_projete_rad) * cotedudessin / 2 +
                                             cotedudessin / 2)

                        Case "-3", "6", "6/m"
                            X_wulfneg = CSng(X1 + rayon_projete * Math.Cos(theta_projete_rad) * cotedudessin)
                            ' This is the same layout as the 4-fold case, but the origin row uses
                            ' sin 60° (about 0.866) instead of sin 45°, which puts it lower in the
                            ' square.
                            Y_wulfneg = CSng(Y2 + rayon_distordu * Math.Sin(Math.PI / 3) -
                                             rayon_projete * Math.Sin(theta_projete_rad) * cotedudessin - cotedudessin)

                        Case "32", "3m", "-6m2"
                            X_wulfneg = CSng(X1 + rayon_projete * Math.Cos(theta_projete_rad) * cotedudessin)
                            ' The sin 60° origin row is the same as the previous case.
                            Y_wulfneg = CSng(Y2 + rayon_distordu * Math.Sin(Math.PI / 3) -
                                             rayon_projete * Math.Sin(theta_projete_rad) * cotedudessin - cotedudessin)

                        Case "-3m", "622", "6mm", "6/mmm"
                            ajoutradius_point = 0
                            ' The origin sits at mid-height plus one fifth of the side. With side
                            ' 480 that is Y1 + 240 + 96. X has no extra offset.
                            ajoutrotation_point = cotedudessin / 5
                            X_wulfneg = CSng(X1 + rayon_projete * Math.Cos(theta_projete_rad) * cotedudessin +
                                             ajoutradius_point)
                            Y_wulfneg = CSng(Y1 + cotedudessin / 2 -
                                             rayon_projete * Math.Sin(theta_projete_rad) * cotedudessin + ajoutrotation_point)

                        Case "23", "m3"
                            ' Both offsets are one twelfth of the side (40 px for side 480), which
                            ' moves the origin right and down.
                            ajoutradius_point = cotedudessin / (2 * 6)
                            ajoutrotation_point = cotedudessin / (2 * 6)
                            'le projeté est plus grand que la taille max permise pour la projection
                            ajout_vu_deja_proj = 0.8
                            ' rho is reassigned from the projection result on every pass, so this
                            ' 0.8 factor applies once per direction and does not accumulate. The
                            ' unit for this group is twice the side.
                            rayon_projete *= ajout_vu_deja_proj
                            X_wulfneg = CSng(X1 + rayon_projete * Math.Cos(theta_projete_rad) * cotedudessin * 2 +
                                             ajoutradius_point)
                            ' rayong / 2 is about a quarter of the side, so the origin row is
                            ' roughly three quarters down the square, plus the twelfth-side
                            ' offset.
                            Y_wulfneg = CSng(ycentre + (rayong / 2 -
                                             rayon_projete * Math.Sin(theta_projete_rad) * cotedudessin * 2) + ajoutrotation_point)

                        Case "432", "-43m", "m3m"
                            ' The origin and the double-side unit are the same as in the previous
                            ' case, but rho is used at full size.
                            ajout_vu_deja_proj = 1
                            ajoutradius_point = cotedudessin / (2 * 6)
                            ajoutrotation_point = cotedudessin / (2 * 6)
                            X_wulfneg = CSng(X1 + rayon_projete * Math.Cos(theta_projete_rad) * cotedudessin * 2 +
                                             ajoutradius_point)
                            Y_wulfneg = CSng(ycentre + rayong / 2 -
                                             rayon_projete * Math.Sin(theta_projete_rad) * cotedudessin * 2 + ajoutrotation_point)
                    End Select

                    ' A point at exactly (0, 0) is treated as "not placed" and skips all drawing.
                    ' This covers unmatched point groups, which never assign the coordinates.
                    If (X_wulfneg = 0 And Y_wulfneg = 0) Then
                    Else
                        If Not (IsNumeric(X_wulfneg)) Or Single.IsInfinity(X_wulfneg) Or Single.IsNaN(
                            X_wulfneg) Then
                            a_deso = a_deso
                        End If

                        ' The marker box is centred on the projected point, then floored, with any
                        ' negative coordinate mirrored by Abs. Example: X 150.6 with point size 6
                        ' gives Int(147.6) = 147.
                        rect_pointold.X = CInt(Math.Abs(Int(X_wulfneg - NUD_point_size.Value / 2)))
                        rect_pointold.Y = CInt(Math.Abs(Int(Y_wulfneg - NUD_point_size.Value / 2)))
                        rect_pointold.Width = NUD_point_size.Value
                        rect_pointold.Height = NUD_point_size.Value

                        Dim PixFontbold As Font
                        Dim pointbrush_prov As SolidBrush
                        Dim pointbrush As SolidBrush
                        ' When saving, the label and point colours come from the two colour
                        ' buttons and the outline is GhostWhite. Otherwise, point and label are
                        ' GhostWhite with a dark slate outline.
                        If flagsave = True Then
                            PixFontbold = New Font(Me.Font.FontFamily, Font_size, FontStyle.Bold)
                            Dim PixFontbold_love As New Font(Me.Font.FontFamily, Font_size, FontStyle.Regular)
                            PixFontbold_love.Dispose()
                            pointbrush_prov = New SolidBrush(btn_color_label.BackColor)
                            pointbrush = New SolidBrush(btn_color_point.BackColor)
                            pen = New Pen(Color.GhostWhite, 1.0F)
                        Else
                            PixFontbold = New Font(Me.Font.FontFamily, Font_size, FontStyle.Bold)
                            Dim PixFontbold_love As New Font(Me.Font.FontFamily, Font_size, FontStyle.Regular)
                            PixFontbold_love.Dispose()
                            pointbrush_prov = New SolidBrush(Color.GhostWhite)
                            pointbrush = New SolidBrush(Color.GhostWhite)
                            pen = New Pen(Color.FromArgb(255, 38, 46, 54), 1.0F)
                        End If
                        ' The fill comes first so that the outline is drawn over it and stays
                        ' visible.
                        graphic_wulf.FillEllipse(pointbrush, rect_pointold)
                        graphic_wulf.DrawEllipse(pen, rect_pointold)
                        ' The width and height of the sample text "555" set the spacing for every
                        ' three-digit label, whatever its digits.
                        Dim taillerot As SizeF = graphic_wulf.MeasureString("555",
                                                       PixFontbold)
                        ' Only the triples tested below get a label, and all of them have
                        ' non-negative indices. The text joins the digits with no separator, so
                        ' (1,1,5) shows as "115".
                        If CB_show_label.Checked = True Then
                            ' For h = k < l, the label goes to the left of the marker: one label
                            ' width plus half a point to the left, and a third of a line up.
                            If (arrayh(i) = 1 And arrayk(i) = 1 And arrayl(i) = 5) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width - rect_pointold.Width / 2,
                                          rect_pointold.Y - taillerot.Height / 3))
                            If (arrayh(i) = 1 And arrayk(i) = 1 And arrayl(i) = 4) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width - rect_pointold.Width / 2,
                                          rect_pointold.Y - taillerot.Height / 3))
                            If (arrayh(i) = 1 And arrayk(i) = 1 And arrayl(i) = 3) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width - rect_pointold.Width / 2,
                                          rect_pointold.Y - taillerot.Height / 3))
                            If (arrayh(i) = 2 And arrayk(i) = 2 And arrayl(i) = 5) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width - rect_pointold.Width / 2,
                                          rect_pointold.Y - taillerot.Height / 3))
                            If (arrayh(i) = 1 And arrayk(i) = 1 And arrayl(i) = 2) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width - rect_pointold.Width / 2,
                                          rect_pointold.Y - taillerot.Height / 3))
                            If (arrayh(i) = 3 And arrayk(i) = 3 And arrayl(i) = 5) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width - rect_pointold.Width / 2,
                                          rect_pointold.Y - taillerot.Height / 3))
                            If (arrayh(i) = 2 And arrayk(i) = 2 And arrayl(i) = 3) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width - rect_pointold.Width / 2,
                                          rect_pointold.Y - taillerot.Height / 3))
                            If (arrayh(i) = 3 And arrayk(i) = 3 And arrayl(i) = 4) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width - rect_pointold.Width / 2,
                                          rect_pointold.Y - taillerot.Height / 3))
                            ' 445 is placed the same way but two thirds of a line up.
                            If (arrayh(i) = 4 And arrayk(i) = 4 And arrayl(i) = 5) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width - rect_pointold.Width / 2,
                                          rect_pointold.Y - 2 * taillerot.Height / 3))

                            ' For h < k = l, the label starts one and a half point widths to the
                            ' right of the marker's left edge, a third of a line up.
                            If (arrayh(i) = 1 And arrayk(i) = 5 And arrayl(i) = 5) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X + 1.5 * rect_pointold.Width,
                                          rect_pointold.Y - taillerot.Height / 3))
                            If (arrayh(i) = 1 And arrayk(i) = 4 And arrayl(i) = 4) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X + 1.5 * rect_pointold.Width,
                                          rect_pointold.Y - taillerot.Height / 3))
                            If (arrayh(i) = 1 And arrayk(i) = 3 And arrayl(i) = 3) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X + 1.5 * rect_pointold.Width,
                                          rect_pointold.Y - taillerot.Height / 3))
                            If (arrayh(i) = 2 And arrayk(i) = 5 And arrayl(i) = 5) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X + 1.5 * rect_pointold.Width,
                                          rect_pointold.Y - taillerot.Height / 3))
                            If (arrayh(i) = 1 And arrayk(i) = 2 And arrayl(i) = 2) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X + 1.5 * rect_pointold.Width,
                                          rect_pointold.Y - taillerot.Height / 3))
                            If (arrayh(i) = 3 And arrayk(i) = 5 And arrayl(i) = 5) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X + 1.5 * rect_pointold.Width,
                                          rect_pointold.Y - taillerot.Height / 3))
                            If (arrayh(i) = 2 And arrayk(i) = 3 And arrayl(i) = 3) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X + 1.5 * rect_pointold.Width,
                                          rect_pointold.Y - taillerot.Height / 3))
                            If (arrayh(i) = 3 And arrayk(i) = 4 And arrayl(i) = 4) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X + 1.5 * rect_pointold.Width,
                                          rect_pointold.Y - taillerot.Height / 3))
                            ' 455 is on the right like the others in this group, but raised two
                            ' thirds of a line.
                            If (arrayh(i) = 4 And arrayk(i) = 5 And arrayl(i) = 5) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X + 1.5 * rect_pointold.Width,
                                          rect_pointold.Y - 2 * taillerot.Height / 3))

                            ' For h = 0, the label goes below the marker, one and a half point
                            ' heights down from its top. 015 shifts a full label width left; most
                            ' others shift half a width.
                            If (arrayh(i) = 0 And arrayk(i) = 1 And arrayl(i) = 5) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width,
                                          rect_pointold.Y + 1.5 * rect_pointold.Height))
                            If (arrayh(i) = 0 And arrayk(i) = 1 And arrayl(i) = 4) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width / 2,
                                          rect_pointold.Y + 1.5 * rect_pointold.Height))
                            If (arrayh(i) = 0 And arrayk(i) = 1 And arrayl(i) = 3) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width / 2,
                                          rect_pointold.Y + 1.5 * rect_pointold.Height))
                            If (arrayh(i) = 0 And arrayk(i) = 2 And arrayl(i) = 5) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width / 2,
                                          rect_pointold.Y + 1.5 * rect_pointold.Height))
                            If (arrayh(i) = 0 And arrayk(i) = 1 And arrayl(i) = 2) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width / 2,
                                          rect_pointold.Y + 1.5 * rect_pointold.Height))
                            ' 035 shifts three quarters of a label width left instead of half.
                            If (arrayh(i) = 0 And arrayk(i) = 3 And arrayl(i) = 5) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - 1.5 * taillerot.Width / 2,
                                          rect_pointold.Y + 1.5 * rect_pointold.Height))
                            If (arrayh(i) = 0 And arrayk(i) = 2 And arrayl(i) = 3) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width / 2,
                                          rect_pointold.Y + 1.5 * rect_pointold.Height))
                            If (arrayh(i) = 0 And arrayk(i) = 3 And arrayl(i) = 4) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width / 2,
                                          rect_pointold.Y + 1.5 * rect_pointold.Height))
                            ' 045 starts at the marker's own left edge, with no horizontal shift.
                            If (arrayh(i) = 0 And arrayk(i) = 4 And arrayl(i) = 5) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X, rect_pointold.Y + 1.5 * rect_pointold.Height))
                            ' For three distinct non-zero indices, most labels go above the
                            ' marker, one full line up and half a label width to the left.
                            If (arrayh(i) = 1 And arrayk(i) = 2 And arrayl(i) = 3) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width / 2,
                                          rect_pointold.Y - taillerot.Height))
                            If (arrayh(i) = 1 And arrayk(i) = 2 And arrayl(i) = 4) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width / 2,
                                          rect_pointold.Y - taillerot.Height))
                            If (arrayh(i) = 1 And arrayk(i) = 2 And arrayl(i) = 5) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width / 2,
                                          rect_pointold.Y - taillerot.Height))
                            ' 134 is an exception that sits to the right at the marker's top, like
                            ' the h < k = l group.
                            If (arrayh(i) = 1 And arrayk(i) = 3 And arrayl(i) = 4) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X + 1.5 * rect_pointold.Width, rect_pointold.Y))
                            ' 135 and 145 are exceptions that sit below, starting at the marker's
                            ' left edge.
                            If (arrayh(i) = 1 And arrayk(i) = 3 And arrayl(i) = 5) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X, rect_pointold.Y + 1.5 * rect_pointold.Height))
                            If (arrayh(i) = 1 And arrayk(i) = 4 And arrayl(i) = 5) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X, rect_pointold.Y + 1.5 * rect_pointold.Height))
                            If (arrayh(i) = 2 And arrayk(i) = 3 And arrayl(i) = 4) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width / 2,
                                          rect_pointold.Y - taillerot.Height))
                            If (arrayh(i) = 2 And arrayk(i) = 3 And arrayl(i) = 5) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width / 2,
                                          rect_pointold.Y - taillerot.Height))
                            If (arrayh(i) = 2 And arrayk(i) = 4 And arrayl(i) = 5) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width / 2,
                                          rect_pointold.Y - taillerot.Height))
                            If (arrayh(i) = 3 And arrayk(i) = 4 And arrayl(i) = 5) Then _
                            graphic_wulf.DrawString((arrayh(i)).ToString + (arrayk(i)).ToString + (arrayl(i)).ToString,
                                PixFontbold, pointbrush_prov,
                                New PointF(rect_pointold.X - taillerot.Width / 2,
                                          rect_pointold.Y - taillerot.Height))
                        End If
                        ' The font, both brushes and the pen are created anew for each drawn
                        ' direction, so they are disposed here before the next pass.
                        PixFontbold.Dispose()
                        pointbrush_prov.Dispose()
                        pointbrush.Dispose()
                        pen.Dispose()
                    End If
                End If
            Next
        End If
    End Sub

End Class
