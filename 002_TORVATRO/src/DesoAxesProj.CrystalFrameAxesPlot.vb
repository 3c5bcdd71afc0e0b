' Draws the two misorientation axes stored for each sampled row into graphic_IPF, for the phase
' selected in PROJ_NUDPhase. Each axis pair comes from AxeDesoX/Y/Z and is filtered by its angle
' in lttheta. A kept axis is normalised and passed with the phase's symmetry columns to
' Public_Functions.projection_IPF_couleur_NEW. The polar result is then placed with a layout
' chosen by the point-group string Groupe_Ponc2, and the dot colour follows aiguillageaxe and the
' ComboBoxColoringProj choice. After the points, an angle-range legend is always written; for a
' nonzero phase the sector or cubic outline and its direction labels follow, and flagsave switches
' the outline and text colours.
Partial Public Class DesoAxesProj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Plots the two misorientation axis points of each sampled boundary row into graphic_IPF.
    ''' Only points whose angle lies in [leminangle, lemaxangle] are drawn, inclusive at both
    ''' ends. The legend and, when a phase is selected, the standard triangle outline are drawn afterwards. lapicturebox
    ''' supplies only the size.
    ''' </summary>
    Public Sub traceaxefdp(ByRef lapicturebox As Windows.Forms.PictureBox, ByVal leminangle As Single, ByVal lemaxangle As Single, ByVal scalefact As Integer)

        ' leminangle et lemaxangle sont en degrés

        Dim lafont As String = "Arial"
        ' Text size is NUD_font_size times scalefact, so an export at scalefact 2 doubles the
        ' labels together with the margin below. The 10-point font created next is replaced by
        ' this size before any text is drawn.
        Dim Lataillefont As Integer = NUD_font_size.Value * scalefact
        Dim fonttexte As Font
        fonttexte = New Drawing.Font(lafont, 10, FontStyle.Regular)
        Dim shortlife As SolidBrush

        Dim donnedegphase As Integer
        Dim processedphase As Integer
        donnedegphase = PROJ_NUDPhase.Value
        Dim flagcoloraxis As Boolean

        ' Without a colour map the "Current Map" choice cannot be honoured, so flagcoloraxis sends
        ' every map-based colour branch below to ColorDialog1.Color instead.
        If currentmap.lescouleurdelamap Is Nothing Then flagcoloraxis = True

        Lbl_sample_axis.Visible = False

        Dim i As Integer, j As Integer, k As Integer
        Dim n As Integer
        Dim nx As Integer, ny As Integer
        Dim amarge As Integer
        Dim summap As Integer

        summap = 10 * scalefact

        ' The layout is a square of side n = height − 2·summap placed against the right edge.
        ' Worked with a 400 × 300 box and scalefact 1: summap 10, n 280, nx 140, i 250 (centre x),
        ' j 150 (centre y), amarge 110 (left), ny 10 (top), k 290 (bottom).
        n = lapicturebox.Height - (2 * summap)
        nx = (n / 2)
        i = lapicturebox.Width - nx - summap
        j = lapicturebox.Height / 2
        amarge = i - nx
        ny = j - nx
        k = (ny + n)

        Dim rectcercle As Rectangle
        ' rectcercle starts as the bounding square of that layout; the non-cubic outline branches
        ' overwrite its position and size before drawing.
        rectcercle.X = amarge
        rectcercle.Y = ny
        rectcercle.Width = n
        rectcercle.Height = n

        fonttexte = New Drawing.Font(lafont, Lataillefont, FontStyle.Regular)
        Dim shortlife2 As SolidBrush
        Dim shortlife3 As SolidBrush
        ' These two brushes are used only for the legend: black when flagsave is set, GhostWhite
        ' otherwise.
        shortlife3 = New SolidBrush(Color.GhostWhite)
        shortlife2 = New SolidBrush(Color.Black)

        Dim xx As Single
        Dim yy As Single
        Dim rectanglezonefaitdir As Rectangle

        Dim decalx As Single
        Dim decaly As Single
        Dim factcubic As Single

        Dim anglesecteur As Single
        Dim anglesecteurbis As Single
        Dim labelcentre As String
        Dim labelaxe1 As String
        Dim labelaxe2 As String
        Dim groupponc As String

        ' A phase value of 0 skips every point. After the legend the method returns, because the
        ' outline needs a phase's point group.
        If donnedegphase <> 0 Then

            processedphase = donnedegphase

            Dim theaxiscolor As Color
            Dim xx1 As Single, yy1 As Single, zz1 As Single
            Dim xtx As Single
            xx1 = 0
            yy1 = 0
            zz1 = 1

            Dim royalrange As Integer
            royalrange = NUD_pointsize.Value

            Dim lesvectcolor(2, 2) As Single
            Dim lesrowoverride(2, 2) As Single
            Dim Gomega(2, 2) As Single
            Dim lesGomega(2, 2) As Single

            Dim Latt_a_twin As Single
            Dim Latt_b_twin As Single
            Dim Latt_c_twin As Single
            Dim Latt_al_rad As Single
            Dim Latt_be_rad As Single
            Dim Latt_ga_rad As Single

            Latt_a_twin = lo_EBSD.les_phases(processedphase - 1).latt_a
            Latt_b_twin = lo_EBSD.les_phases(processedphase - 1).Latt_b
            Latt_c_twin = lo_EBSD.les_phases(processedphase - 1).latt_c

            Latt_al_rad = (lo_EBSD.les_phases(processedphase - 1).latt_al * Math.PI / 180)
            Latt_be_rad = (lo_EBSD.les_phases(processedphase - 1).latt_be * Math.PI / 180)
            Latt_ga_rad = (lo_EBSD.les_phases(processedphase - 1).latt_ga * Math.PI / 180)
            Dim Lessym_in As String

            Lessym_in = lo_EBSD.LesSyms(processedphase - 1)
            Dim tbvoxel(,) As Single = New Single(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) {}
            Dim tbvoxeltemp(lo_EBSD.nbpix - 1) As Single
            Dim count1 As Integer = -1

            ' Nine 49 × Nbphase tables each hold one of columns 0 to 8 of every phase's LesMatSyms
            ' rows. Row idxsym of phase idxph lands at (idxsym, idxph), so each phase's table may
            ' hold at most 49 rows and must have at least nine columns.
            Dim Phase1(,) As Double = New Double(48, lo_EBSD.Nbphase - 1) {}
            Dim Phase2(,) As Double = New Double(48, lo_EBSD.Nbphase - 1) {}
            Dim Phase3(,) As Double = New Double(48, lo_EBSD.Nbphase - 1) {}
            Dim Phase4(,) As Double = New Double(48, lo_EBSD.Nbphase - 1) {}
            Dim Phase5(,) As Double = New Double(48, lo_EBSD.Nbphase - 1) {}
            Dim Phase6(,) As Double = New Double(48, lo_EBSD.Nbphase - 1) {}
            Dim Phase7(,) As Double = New Double(48, lo_EBSD.Nbphase - 1) {}
            Dim Phase8(,) As Double = New Double(48, lo_EBSD.Nbphase - 1) {}
            Dim Phase9(,) As Double = New Double(48, lo_EBSD.Nbphase - 1) {}

            Dim idxph As Integer
            Dim idxsym As Integer

            For idxph = 0 To lo_EBSD.Nbphase - 1
                For idxsym = 0 To lo_EBSD.LesMatSyms(idxph).Rows.Count - 1
                    Phase1(idxsym, idxph) = lo_EBSD.LesMatSyms(idxph).Rows(idxsym)(0)
                    Phase2(idxsym, idxph) = lo_EBSD.LesMatSyms(idxph).Rows(idxsym)(1)
                    Phase3(idxsym, idxph) = lo_EBSD.LesMatSyms(idxph).Rows(idxsym)(2)
                    Phase4(idxsym, idxph) = lo_EBSD.LesMatSyms(idxph).Rows(idxsym)(3)
                    Phase5(idxsym, idxph) = lo_EBSD.LesMatSyms(idxph).Rows(idxsym)(4)
                    Phase6(idxsym, idxph) = lo_EBSD.LesMatSyms(idxph).Rows(idxsym)(5)
                    Phase7(idxsym, idxph) = lo_EBSD.LesMatSyms(idxph).Rows(idxsym)(6)
                    Phase8(idxsym, idxph) = lo_EBSD.LesMatSyms(idxph).Rows(idxsym)(7)
                    Phase9(idxsym, idxph) = lo_EBSD.LesMatSyms(idxph).Rows(idxsym)(8)
                Next
            Next

            ' These nine 25-entry arrays receive the selected phase's column values for the
            ' projection call. The selected phase's symmetry table must therefore hold no more
            ' than 25 rows.
            Dim lestableauxruleaxe(24) As Double
            Dim lestableauyruleaxe(24) As Double
            Dim lestableauzruleaxe(24) As Double
            Dim lestableaualruleaxe(24) As Double
            Dim lestableauberuleaxe(24) As Double
            Dim lestableaugaruleaxe(24) As Double
            Dim lestableaud1ruleaxe(24) As Double
            Dim lestableaud2ruleaxe(24) As Double
            Dim lestableaud3ruleaxe(24) As Double

            Dim thetaipf1 As Single
            Dim rhoipf1 As Single
            Dim LaDistEq As Single
            Dim longueurdemitriangle As Single
            Dim axisproj As String
            Dim lesHKLLESVECTIPF_ As String

            Dim idx As Double
            Dim initialidx As Integer
            Dim indexx As Integer
            Dim indexy As Integer

            decalx = 0
            decaly = 0

            ' Offsets and the cubic scale are set once here, before the loop, because the outline
            ' drawn after the loop reads decalx, decaly and factcubic even when no point passes
            ' the angle filter. Groups not listed leave all three at 0.
            lesHKLLESVECTIPF_ = lo_EBSD.les_phases(PROJ_NUDPhase.Value - 1).Groupe_Ponc2

            Select Case lesHKLLESVECTIPF_

                Case "-3m", "622", "6mm", "6/mmm"
                    decalx = -n / 20
                    decaly = n / 5

                Case "23", "m3"
                    ' For "23" and "m3" the cubic radius is scaled by 0.8. That value later also
                    ' suppresses the closing edge at the 45° end of the first arc.
                    decalx = n / 12
                    decaly = n / 12
                    factcubic = 0.8

                Case "432", "-43m", "m3m"
                    decalx = n / 12
                    decaly = n / 12
                    factcubic = 1

            End Select

            ' The step is the square root of the subsampling setting, so 4 gives a step of 2.
            ' A non-square value gives a fractional idx, which VB rounds when it is used as an
            ' array index. count1 is idx rounded the same way and is the row read from lttheta
            ' and AxeDeso*, so it matches the row that addresses the colour tables.
            For idx = 0 To lttheta.Length / 2 - 1 Step Math.Sqrt(NUD_oneover.Value)

                indexx = Int(idx Mod lo_EBSD.NbpixX)
                indexy = Int(idx / lo_EBSD.NbpixX)
                count1 = CInt(idx)

                For initialidx = 0 To 1

                    ' Car 2 pts a tracer, trace(0) et trace(1)

                    If (lttheta(count1, initialidx) >= leminangle * Math.PI / 180) And (lttheta(count1, initialidx) <= lemaxangle * Math.PI / 180) Then

                        xx1 = AxeDesoX(count1, initialidx)
                        yy1 = AxeDesoY(count1, initialidx)
                        zz1 = AxeDesoZ(count1, initialidx)

                        ' xtx is the Euclidean length, and dividing by it makes a unit vector; for
                        ' example (0, 3, 4) has length 5 and becomes (0, 0.6, 0.8).
                        xtx = Math.Sqrt((xx1 * xx1) + (yy1 * yy1) + (zz1 * zz1))

                        ' A zero-length axis cannot be normalised. It is skipped; the second
                        ' point of the same row is still examined.
                        If xtx = 0 Then Continue For

                        xx1 = xx1 / xtx
                        yy1 = yy1 / xtx
                        zz1 = zz1 / xtx

                        ' The copy depends only on the selected phase, so every point of one call
                        ' receives the same nine arrays.
                        For idxtableau As Integer = 0 To lo_EBSD.LesMatSyms(PROJ_NUDPhase.Value - 1).Rows.Count - 1

                            lestableauxruleaxe(idxtableau) = Phase1(idxtableau, PROJ_NUDPhase.Value - 1)
                            lestableauyruleaxe(idxtableau) = Phase2(idxtableau, PROJ_NUDPhase.Value - 1)
                            lestableauzruleaxe(idxtableau) = Phase3(idxtableau, PROJ_NUDPhase.Value - 1)
                            lestableaualruleaxe(idxtableau) = Phase4(idxtableau, PROJ_NUDPhase.Value - 1)
                            lestableauberuleaxe(idxtableau) = Phase5(idxtableau, PROJ_NUDPhase.Value - 1)
                            lestableaugaruleaxe(idxtableau) = Phase6(idxtableau, PROJ_NUDPhase.Value - 1)
                            lestableaud1ruleaxe(idxtableau) = Phase7(idxtableau, PROJ_NUDPhase.Value - 1)
                            lestableaud2ruleaxe(idxtableau) = Phase8(idxtableau, PROJ_NUDPhase.Value - 1)
                            lestableaud3ruleaxe(idxtableau) = Phase9(idxtableau, PROJ_NUDPhase.Value - 1)

                        Next
                        ' The call receives the unit axis, the phase record, the nine symmetry
                        ' columns and their row count. Its result supplies an angle theta, used
                        ' with Cos/Sin as radians, and a radius rho that the Select below scales
                        ' to pixels.
                        Dim monipftemp As Public_Functions.IPF_couleur_rhotheta = Public_Functions.projection_IPF_couleur_NEW(xx1, yy1, zz1, lo_EBSD.les_phases((PROJ_NUDPhase.Value - 1)), lestableauxruleaxe, lestableauyruleaxe, lestableauzruleaxe, lestableaualruleaxe, lestableauberuleaxe, lestableaugaruleaxe, lestableaud1ruleaxe, lestableaud2ruleaxe, lestableaud3ruleaxe, lo_EBSD.LesMatSyms(PROJ_NUDPhase.Value - 1).Rows.Count)
                        thetaipf1 = monipftemp.theta
                        rhoipf1 = monipftemp.rho

                        ' LaDistEq and longueurdemitriangle depend only on nx and n, not on the
                        ' point. With nx 140, LaDistEq = atan(1/√19601) ≈ 0.00714 rad and
                        ' longueurdemitriangle ≈ tan(π/4 − 0.00357) × 280 ≈ 278 pixels. That
                        ' length raises the baseline for the 4-fold and 3-fold sector groups.
                        LaDistEq = Math.Atan((1 / Math.Sqrt(1 + (nx * nx))))
                        longueurdemitriangle = (Math.Tan((Math.PI / 4) - (LaDistEq / 2)) * n)

                        ' Full-circle groups use centre (amarge + n/2, ny + n/2) with radius n/2.
                        ' Sector groups put the apex at amarge plus decalx and scale rho by n.
                        ' Cubic groups scale rho by 2n around (amarge + decalx, j + nx/2 +
                        ' decaly). For a group not listed, xx and yy keep the previous point's
                        ' values, or 0 for the first point.
                        axisproj = lo_EBSD.les_phases(PROJ_NUDPhase.Value - 1).Groupe_Ponc2

                        Select Case axisproj

                            Case "1", "m"
                                ' Example in the sample layout: rho 1 and theta 0 give xx = 110 +
                                ' 140 + 140 = 390 and yy = 150, the right edge of the circle.
                                xx = amarge + rhoipf1 * Math.Cos(thetaipf1) * n / 2 + n / 2
                                yy = ny - rhoipf1 * Math.Sin(thetaipf1) * n / 2 + n / 2

                            Case "-1", "2", "2/m"
                                xx = amarge + rhoipf1 * Math.Cos(thetaipf1) * n / 2 + n / 2
                                yy = ny - rhoipf1 * Math.Sin(thetaipf1) * n / 2 + n / 2

                            Case "222", "mm2", "mmm"
                                xx = amarge + rhoipf1 * Math.Cos(thetaipf1) * n
                                yy = ny - rhoipf1 * Math.Sin(thetaipf1) * n + n

                            Case "4", "-4", "4/m"
                                xx = amarge + rhoipf1 * Math.Cos(thetaipf1) * n
                                yy = ny - rhoipf1 * Math.Sin(thetaipf1) * n + n

                            Case "422", "4mm", "-42m", "4/mmm"
                                xx = amarge + rhoipf1 * Math.Cos(thetaipf1) * n
                                ' For rho 0 the 4-fold sector point sits at k +
                                ' longueurdemitriangle·sin 45° − n, which in the sample layout is
                                ' 290 + 196.6 − 280 ≈ 207.
                                yy = k + longueurdemitriangle * Math.Sin(Math.PI / 4) - rhoipf1 * Math.Sin(thetaipf1) * n - n

                            Case "3", "-6"
                                xx = amarge + rhoipf1 * Math.Cos(thetaipf1) * n / 2 + n / 2
                                yy = ny - rhoipf1 * Math.Sin(thetaipf1) * n / 2 + n / 2

                            Case "-3", "6", "6/m"
                                xx = amarge + rhoipf1 * Math.Cos(thetaipf1) * n
                                yy = k + longueurdemitriangle * Math.Sin(Math.PI / 3) - rhoipf1 * Math.Sin(thetaipf1) * n - n

                            Case "32", "3m", "-6m2"
                                xx = amarge + rhoipf1 * Math.Cos(thetaipf1) * n
                                yy = k + longueurdemitriangle * Math.Sin(Math.PI / 3) - rhoipf1 * Math.Sin(thetaipf1) * n - n

                            Case "-3m", "622", "6mm", "6/mmm"
                                decalx = -n / 20
                                decaly = n / 5
                                xx = amarge + rhoipf1 * Math.Cos(thetaipf1) * n + decalx
                                yy = ny + n / 2 - rhoipf1 * Math.Sin(thetaipf1) * n + decaly

                            Case "23", "m3"
                                decalx = n / 12
                                decaly = n / 12
                                factcubic = 0.8
                                ' The 0.8 factor is applied to rho itself, which matches the
                                ' factor used for the "23"/"m3" arc radius.
                                rhoipf1 = rhoipf1 * factcubic
                                xx = amarge + rhoipf1 * Math.Cos(thetaipf1) * n * 2 + decalx
                                yy = j + (nx / 2 - rhoipf1 * Math.Sin(thetaipf1) * n * 2) + decaly

                            Case "432", "-43m", "m3m"
                                decalx = n / 12
                                decaly = n / 12
                                factcubic = 1
                                xx = amarge + rhoipf1 * Math.Cos(thetaipf1) * n * 2 + decalx
                                yy = j + nx / 2 - rhoipf1 * Math.Sin(thetaipf1) * n * 2 + decaly

                        End Select

                        ' A result exactly at (0, 0) ends the inner loop, so the second point of
                        ' that row is neither coloured nor drawn. The outer loop then continues
                        ' with the next sampled row.
                        If xx = 0 And yy = 0 Then Exit For

                        '***********************************************************************
                        ' Détermination de la couleur
                        ' ***********************************************************************

                        Select Case aiguillageaxe

                            ' In these modes, "Current Map" with an existing colour map gives a
                            ' data-driven colour, and any other choice gives ColorDialog1.Color.
                            ' In "boundpar", the dialog colour applies only to flagged points.
                            Case "WBV"

                                If ComboBoxColoringProj.SelectedItem = "Current Map" And (flagcoloraxis = False) Then
                                    theaxiscolor = wbv_dir(idx).col
                                Else
                                    theaxiscolor = ColorDialog1.Color
                                End If

                            Case "boundaries"

                                If ComboBoxColoringProj.SelectedItem = "Current Map" And (flagcoloraxis = False) Then
                                    ' The colour comes from Public_Functions.jetcolorbar, called
                                    ' with the interface's minimum and maximum boundary angles
                                    ' converted to radians and with this point's angle. That angle
                                    ' is read from lo_EBSD.ttheta, not from the lttheta array used
                                    ' by the filter.
                                    theaxiscolor = Public_Functions.jetcolorbar(EBSD_Interface.NUD_MinBoundAngle.Value * Math.PI / 180, EBSD_Interface.NUD_MaxBoundAngle.Value * Math.PI / 180, lo_EBSD.ttheta(idx, initialidx))
                                Else
                                    theaxiscolor = ColorDialog1.Color
                                End If

                            Case "boundpar"

                                ' Point 0 is coloured only when flagboundparD is set for the row,
                                ' and point 1 only when flagboundparG is set. An unflagged point
                                ' gets alpha 0, so its ellipse is filled but invisible. The
                                ' jetcolorbar limits here are NUD_MinAngle_par2 and
                                ' NUD_MaxAngle_par.
                                If initialidx = 0 Then
                                    If ComboBoxColoringProj.SelectedItem = "Current Map" And (flagcoloraxis = False) Then

                                        If flagboundparD(idx) = True Then
                                            theaxiscolor = Public_Functions.jetcolorbar(EBSD_Interface.NUD_MinAngle_par2.Value * Math.PI / 180, EBSD_Interface.NUD_MaxAngle_par.Value * Math.PI / 180, lo_EBSD.ttheta(idx, 0))
                                        Else
                                            theaxiscolor = Color.FromArgb(0, 0, 0, 0)
                                        End If

                                    Else
                                        If flagboundparD(idx) = True Then
                                            theaxiscolor = ColorDialog1.Color
                                        Else
                                            theaxiscolor = Color.FromArgb(0, 0, 0, 0)
                                        End If
                                    End If
                                End If

                                If initialidx = 1 Then
                                    If ComboBoxColoringProj.SelectedItem = "Current Map" And (flagcoloraxis = False) Then

                                        If flagboundparG(idx) = True Then
                                            theaxiscolor = Public_Functions.jetcolorbar(EBSD_Interface.NUD_MinAngle_par2.Value * Math.PI / 180, EBSD_Interface.NUD_MaxAngle_par.Value * Math.PI / 180, lo_EBSD.ttheta(idx, 1))
                                        Else
                                            theaxiscolor = Color.FromArgb(0, 0, 0, 0)
                                        End If

                                    Else
                                        If flagboundparG(idx) = True Then
                                            theaxiscolor = ColorDialog1.Color
                                        Else
                                            theaxiscolor = Color.FromArgb(0, 0, 0, 0)
                                        End If
                                    End If
                                End If

                            Case "boundcustomcolor"

                                ' Both points of a row are classified by ttheta(idx, 0), so in
                                ' this mode they always share a colour. Example: if class 0 spans
                                ' 10 to 20, a value of 15 takes lacouleurbound(0), while exactly
                                ' 20 falls through to any later class that contains it.
                                If ComboBoxColoringProj.SelectedItem = "Current Map" And (flagcoloraxis = False) Then
                                    theaxiscolor = Color.FromArgb(0, 0, 0, 0)
                                    For custonum As Integer = 0 To 5
                                        ' The bounds are open at both ends and the first
                                        ' matching class wins. An angle in no class is left
                                        ' transparent.
                                        If lo_EBSD.ttheta(idx, 0) > colorboundminangle(custonum) And lo_EBSD.ttheta(idx, 0) < colorboundmaxangle(custonum) Then
                                            theaxiscolor = lacouleurbound(custonum)
                                            Exit For
                                        End If
                                    Next
                                Else
                                    theaxiscolor = ColorDialog1.Color
                                End If

                            Case "instantplotPtoP", "instantplotINIP"

                                ' The colour depends only on the row's position, from 0 to the
                                ' last row of lttheta, whatever ComboBoxColoringProj says; with
                                ' 1000 rows, idx 500 lands mid-scale.
                                theaxiscolor = Public_Functions.jetcolorbar(0, lttheta.Length / 2 - 1, idx)

                        End Select

                        Dim iindex As Integer
                        Dim jindex As Integer

                        ' The row number is mapped to a row-major pixel: with NbpixX 200, idx 450
                        ' gives column 450 mod 200 = 50 and row Int(2.25) = 2.
                        iindex = Int(idx Mod lo_EBSD.NbpixX)
                        jindex = Int(idx / lo_EBSD.NbpixX)

                        ' For a mode not handled by the branch above, the colour is set here. It becomes
                        ' the map pixel colour at (idx mod NbpixX, idx / NbpixX) when "Current
                        ' Map" is selected and a colour map exists, and the dialog colour
                        ' otherwise.
                        If aiguillageaxe <> "WBV" And aiguillageaxe <> "boundaries" And aiguillageaxe <> "boundpar" And aiguillageaxe <> "boundcustomcolor" And aiguillageaxe <> "instantplotPtoP" And aiguillageaxe <> "instantplotINIP" Then
                            If (ComboBoxColoringProj.SelectedItem = "Current Map") And (flagcoloraxis = False) Then
                                theaxiscolor = currentmap.lescouleurdelamap(iindex, jindex)
                            Else
                                theaxiscolor = ColorDialog1.Color
                            End If
                        End If

                        ' A new brush is created and disposed for every point, because the colour
                        ' can change from one point to the next.
                        shortlife = New SolidBrush(theaxiscolor)

                        ' The dot is a NUD_pointsize-wide circle centred on (xx, yy). Abs folds a
                        ' box that would start left of or above the image back to a non-negative
                        ' coordinate: xx 3 with point size 10 gives X 2 instead of −2.
                        rectanglezonefaitdir.X = System.Math.Abs(Int(xx - (NUD_pointsize.Value / 2)))
                        rectanglezonefaitdir.Y = System.Math.Abs(Int(yy - (NUD_pointsize.Value / 2)))
                        rectanglezonefaitdir.Width = NUD_pointsize.Value
                        rectanglezonefaitdir.Height = NUD_pointsize.Value

                        graphic_IPF.FillEllipse(shortlife, rectanglezonefaitdir)
                        shortlife.Dispose()
                    End If
                Next
            Next

        End If

        Dim mod1 As Double

        Dim mystring As String
        Dim mystring2 As String

        ' Both limits are rounded to one decimal and printed with the current culture, so 14.96
        ' and 62.5 give "15° - 62.5°".
        mod1 = Math.Round(leminangle, 1)

        mystring = mod1.ToString
        mystring2 = "° - "
        mod1 = Math.Round(lemaxangle, 1)

        ' Code legende axe
        Dim chaine As String

        chaine = mystring + mystring2 + mod1.ToString + "°"

        If flagsave Then
            ' The legend goes at (i − nx, j − nx), the top-left corner of the layout square, which
            ' is (110, 10) in the sample layout.
            graphic_IPF.DrawString(chaine, fonttexte, shortlife2, New Point(i - nx, j - nx))
        Else
            graphic_IPF.DrawString(chaine, fonttexte, shortlife3, New Point(i - nx, j - nx))
        End If

        If donnedegphase = 0 Then Exit Sub

        ' Secteur angulaire et labels du triangle selon le groupe ponctuel
        groupponc = lo_EBSD.les_phases(PROJ_NUDPhase.Value - 1).Groupe_Ponc2

        ' anglesecteur is the sweep of the drawn sector in degrees. anglesecteurbis only selects,
        ' through Int(anglesecteurbis / 180), a square of side n (value 180) or 2n (values below
        ' 180). The labels name the centre direction and the two edge directions.
        Select Case groupponc

            Case "1", "m"
                anglesecteur = 360
                anglesecteurbis = 180
                labelcentre = "001"
                labelaxe1 = "100"
                labelaxe2 = "010"

            Case "-1", "2", "2/m"
                anglesecteur = 180
                anglesecteurbis = 180
                labelcentre = "001"
                labelaxe1 = "100"
                labelaxe2 = "010"

            Case "222", "mm2", "mmm"
                anglesecteur = 90
                anglesecteurbis = 90
                labelcentre = "001"
                labelaxe1 = "100"
                labelaxe2 = "010"

            Case "4", "-4", "4/m"
                anglesecteur = 90
                anglesecteurbis = 90
                labelcentre = "001"
                labelaxe1 = "100"
                labelaxe2 = "010"

            Case "422", "4mm", "-42m", "4/mmm"
                anglesecteur = 45
                anglesecteurbis = 45
                labelcentre = "001"
                labelaxe1 = "100"
                labelaxe2 = "110"

            Case "3", "-6"
                anglesecteur = 180
                anglesecteurbis = 180
                labelcentre = "001"
                labelaxe1 = "100"
                labelaxe2 = "110"

            Case "-3", "6", "6/m"
                anglesecteur = 60
                anglesecteurbis = 60
                labelcentre = "001"
                labelaxe1 = "100"
                labelaxe2 = "110"

            Case "32", "3m", "-6m2"
                anglesecteur = 60
                anglesecteurbis = 60
                labelcentre = "001"
                labelaxe1 = "100"
                labelaxe2 = "110"

            Case "-3m", "622", "6mm", "6/mmm"
                anglesecteur = 30
                anglesecteurbis = 30
                labelcentre = "00.1"
                ' For the hexagonal groups, RB_x_in_a swaps which edge carries "2-1.0" and which
                ' carries "10.0".
                If EBSD_Interface.RB_x_in_a.Checked Then
                    labelaxe1 = "2-1.0"
                    labelaxe2 = "10.0"
                Else
                    labelaxe1 = "10.0"
                    labelaxe2 = "2-1.0"
                End If

            Case "23", "m3"
                anglesecteur = 45
                anglesecteurbis = 45
                labelcentre = "001"
                labelaxe1 = "101"
                labelaxe2 = "111"

            Case "432", "-43m", "m3m"
                anglesecteur = 45
                anglesecteurbis = 45
                labelcentre = "001"
                labelaxe1 = "101"
                labelaxe2 = "111"

        End Select

        ' lespointsarc holds 101 points, one for each slope step from 0 to 1.
        Dim lespointsarc(100) As Point
        Dim penepais As Pen = New Pen(Color.Black, 2)
        Dim penfin As Pen = New Pen(Color.GhostWhite, 1)
        Dim brushlabel As SolidBrush = New SolidBrush(Color.White)

        Dim pente As Single
        Dim angledist As Single
        Dim rayonarc As Single
        Dim anglearc As Single

        ' Dessin du triangle
        If lo_EBSD.les_phases(PROJ_NUDPhase.Value - 1).SystemCrist = "Cubic" Then

            ' pente runs from 0 to 1 in steps of 0.01. At pente 0, angledist is π/4, giving
            ' rayonarc = tan(π/8)·2n·factcubic ≈ 0.414·2n at angle 0. At pente 1, angledist is
            ' atan(1/√2) ≈ 0.615 rad, giving rayonarc ≈ 0.518·2n at anglearc π/4. With n 280 and
            ' factcubic 1, the arc runs from about 232 pixels along the baseline to about 290
            ' pixels at 45°.
            For idxarc As Integer = 0 To 100
                pente = idxarc / 100
                angledist = Math.Atan(1 / Math.Sqrt(1 + pente * pente))
                rayonarc = Math.Tan(Math.PI / 4 - angledist / 2) * n * 2 * factcubic
                anglearc = Math.Acos(1 / Math.Sqrt(1 + pente * pente))
                lespointsarc(idxarc).X = amarge + rayonarc * Math.Cos(anglearc) + decalx
                lespointsarc(idxarc).Y = j - rayonarc * Math.Sin(anglearc) + nx / 2 + decaly
            Next

            ' Thin GhostWhite lines are always drawn, and under flagsave the same geometry is
            ' drawn again on top with the 2-pixel black pen. The edge from the origin to the arc's
            ' 45° end is drawn only when factcubic is 1, which is the "432"/"-43m"/"m3m" case; the
            ' baseline edge is always drawn.
            graphic_IPF.DrawLines(penfin, lespointsarc)
            If factcubic > 0.999999 Then
                graphic_IPF.DrawLine(penfin, New Point(amarge + decalx, j + nx / 2 + decaly), New Point(lespointsarc(100).X, lespointsarc(100).Y))
            End If
            graphic_IPF.DrawLine(penfin, New Point(amarge + decalx, j + nx / 2 + decaly), New Point(lespointsarc(0).X, j + nx / 2 + decaly))

            If flagsave Then
                graphic_IPF.DrawLines(penepais, lespointsarc)
            End If
            If flagsave And factcubic > 0.999999 Then
                graphic_IPF.DrawLine(penepais, New Point(amarge + decalx, j + nx / 2 + decaly), New Point(lespointsarc(100).X, lespointsarc(100).Y))
            End If
            If flagsave Then
                graphic_IPF.DrawLine(penepais, New Point(amarge + decalx, j + nx / 2 + decaly), New Point(lespointsarc(0).X, j + nx / 2 + decaly))
            End If

            ' Under flagsave these labels take btn_color_label.BackColor; otherwise they stay
            ' white. labelaxe2 is offset 10 pixels right of and above the arc's 45° end.
            If flagsave Then
                brushlabel.Color = btn_color_label.BackColor
            End If

            graphic_IPF.DrawString(labelcentre, New Font(Me.Font.FontFamily, Lataillefont, FontStyle.Bold), brushlabel, New PointF(amarge + decalx - 10, j + nx / 2 + decaly + 10))
            graphic_IPF.DrawString(labelaxe1, New Font(Me.Font.FontFamily, Lataillefont, FontStyle.Bold), brushlabel, New PointF(lespointsarc(0).X, j + nx / 2 + decaly + 10))
            graphic_IPF.DrawString(labelaxe2, New Font(Me.Font.FontFamily, Lataillefont, FontStyle.Bold), brushlabel, New PointF(lespointsarc(100).X + 10, lespointsarc(100).Y - 10))

            ' For "23" and "m3" a second arc mirrors the first about 45°: anglearc becomes π/2
            ' minus the first arc's angle. It therefore starts straight above the origin at pente
            ' 0 and meets the first arc's end at pente 1. Its closing edge runs from the origin up
            ' to that first point.
            If lo_EBSD.les_phases(PROJ_NUDPhase.Value - 1).Groupe_Ponc2 = "23" Or lo_EBSD.les_phases(PROJ_NUDPhase.Value - 1).Groupe_Ponc2 = "m3" Then

                For idxarc As Integer = 0 To 100
                    pente = idxarc / 100
                    angledist = Math.Atan(1 / Math.Sqrt(1 + pente * pente))
                    rayonarc = Math.Tan(Math.PI / 4 - angledist / 2) * n * 2 * factcubic
                    anglearc = Math.PI / 2 - Math.Acos(1 / Math.Sqrt(1 + pente * pente))
                    lespointsarc(idxarc).X = amarge + rayonarc * Math.Cos(anglearc) + decalx
                    lespointsarc(idxarc).Y = j - rayonarc * Math.Sin(anglearc) + nx / 2 + decaly
                Next

                graphic_IPF.DrawLines(penfin, lespointsarc)
                graphic_IPF.DrawLine(penfin, New Point(amarge + decalx, j + nx / 2 + decaly), New Point(lespointsarc(0).X, lespointsarc(0).Y))

                If flagsave Then
                    graphic_IPF.DrawLines(penepais, lespointsarc)
                End If
                If flagsave Then
                    graphic_IPF.DrawLine(penepais, New Point(amarge + decalx, j + nx / 2 + decaly), New Point(lespointsarc(0).X, lespointsarc(0).Y))
                End If

                If flagsave Then
                    brushlabel.Color = Color.Black
                End If

                ' The labels are drawn again from the recomputed points. labelaxe1 now sits under
                ' the new arc's first point above the origin, labelaxe2 lands on the shared 45°
                ' point, and under flagsave all three are black.
                graphic_IPF.DrawString(labelcentre, New Font(Me.Font.FontFamily, Lataillefont, FontStyle.Bold), brushlabel, New PointF(amarge + decalx - 10, j + nx / 2 + decaly + 10))
                graphic_IPF.DrawString(labelaxe1, New Font(Me.Font.FontFamily, Lataillefont, FontStyle.Bold), brushlabel, New PointF(lespointsarc(0).X, j + nx / 2 + decaly + 10))
                graphic_IPF.DrawString(labelaxe2, New Font(Me.Font.FontFamily, Lataillefont, FontStyle.Bold), brushlabel, New PointF(lespointsarc(100).X + 10, lespointsarc(100).Y - 10))

            End If

        ElseIf lo_EBSD.les_phases(PROJ_NUDPhase.Value - 1).Groupe_Ponc2 = "3" Or lo_EBSD.les_phases(PROJ_NUDPhase.Value - 1).Groupe_Ponc2 = "-6" Then

            ' For "3" and "-6", anglesecteurbis 180 gives a square of side n at x = amarge +
            ' decalx. Because rayonarc·sin 180° is about zero, the top stays near ny. The wedge
            ' sweeps 120° clockwise from 240° in GDI+ angles and ends on the horizontal to the
            ' right of the centre. This branch writes no labels.
            angledist = Math.Atan(1 / Math.Sqrt(1 + nx * nx))
            rayonarc = Math.Tan(Math.PI / 4 - angledist / 2) * n
            rectcercle.X = amarge - n * (1 - Int(anglesecteurbis / 180)) + decalx
            rectcercle.Y = ny + rayonarc * Math.Sin(anglesecteur * Math.PI / 180) - n * (1 - Int(anglesecteurbis / 180)) + decaly
            rectcercle.Width = n * (2 - Int(anglesecteurbis / 180))
            rectcercle.Height = n * (2 - Int(anglesecteurbis / 180))

            graphic_IPF.DrawPie(penfin, rectcercle, 240, 120)
            If flagsave Then
                graphic_IPF.DrawPie(penepais, rectcercle, 240, 120)
            End If

        Else

            ' With anglesecteurbis below 180, the square is 2n wide, centred at x = amarge +
            ' decalx, the same apex x the points use. The pie starts at 360 − anglesecteur and
            ' sweeps anglesecteur degrees clockwise, ending on the right-pointing horizontal, so
            ' on screen it opens upward from that edge. For "1" and "m", the 360° sweep gives a
            ' full circle.
            angledist = Math.Atan(1 / Math.Sqrt(1 + nx * nx))
            rayonarc = Math.Tan(Math.PI / 4 - angledist / 2) * n
            rectcercle.X = amarge - n * (1 - Int(anglesecteurbis / 180)) + decalx
            rectcercle.Y = ny + rayonarc * Math.Sin(anglesecteur * Math.PI / 180) - n * (1 - Int(anglesecteurbis / 180)) + decaly
            rectcercle.Width = n * (2 - Int(anglesecteurbis / 180))
            rectcercle.Height = n * (2 - Int(anglesecteurbis / 180))

            graphic_IPF.DrawPie(penfin, rectcercle, 360 - anglesecteur, anglesecteur)
            If flagsave Then
                graphic_IPF.DrawPie(penepais, rectcercle, 360 - anglesecteur, anglesecteur)
            End If

            ' For a 2n square, labelaxe2 lands at x = X + W − decallabel = amarge + decalx +
            ' n·cos(anglesecteur), the end of the sector's far edge, and at y = centre −
            ' n·sin(anglesecteur) − 1.5 text heights. Example: at 90° with n 280, x is amarge +
            ' decalx and y is about 280 pixels above the centre.
            Dim hauteurlabel As Single = rectcercle.Width / 2 * Math.Sin(anglesecteur * Math.PI / 180)
            Dim decallabel As Single = n - rectcercle.Width / 2 * Math.Cos(anglesecteur * Math.PI / 180)
            Dim taillelabel As SizeF = graphic_IPF.MeasureString(labelaxe2, New Font(Me.Font.FontFamily, Lataillefont, FontStyle.Bold))

            If flagsave Then
                brushlabel.Color = Color.Black
            End If

            ' labelcentre sits 10 pixels below the sector apex. labelaxe1 sits at the square's
            ' right edge, shifted left by half of taillelabel, which measures labelaxe2 and not
            ' labelaxe1.
            graphic_IPF.DrawString(labelcentre, New Font(Me.Font.FontFamily, Lataillefont, FontStyle.Bold), brushlabel, New PointF(rectcercle.X + rectcercle.Width / 2, rectcercle.Y + rectcercle.Height / 2 + 10))
            graphic_IPF.DrawString(labelaxe1, New Font(Me.Font.FontFamily, Lataillefont, FontStyle.Bold), brushlabel, New PointF(rectcercle.X + rectcercle.Width - taillelabel.Width / 2, rectcercle.Y + rectcercle.Height / 2 + 10))
            graphic_IPF.DrawString(labelaxe2, New Font(Me.Font.FontFamily, Lataillefont, FontStyle.Bold), brushlabel, New PointF(rectcercle.X + rectcercle.Width - decallabel, rectcercle.Y + rectcercle.Height / 2 - hauteurlabel - 1.5 * taillelabel.Height))

        End If

    End Sub

End Class
