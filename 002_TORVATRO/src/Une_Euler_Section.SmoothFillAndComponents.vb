' Paints an Euler-space section onto Le_graphics in two layers. Trace_Fill_smooth fills a colour
' map of the F_de_G grid, upsampled fourfold and passed eight times through mcf.smooth2D, and
' Trace_Composantes overlays texture components. Trace_Composantes loads the symmetry table into
' LesMatSyms and turns each checked component into Euler triplets: one orientation, an
' integer-stepped range, or a Miller fibre swept around its axis. Trace_Composante_Euler applies
' each symmetry row, keeps the equivalents lying in the section chosen by Type_Coupe, adds edge
' and sample-symmetry copies and draws them. LesMatSyms must be loaded first, because it also
' sizes that method's buffers.
Imports System.Drawing.Drawing2D
Partial Public Class Une_Euler_Section

    ''' <summary>
    ''' Builds the value grid from F_de_G and enlarges it fourfold by nearest-neighbour copying. It
    ''' then passes the grid eight times through mcf.smooth2D and paints one small rectangle per
    ''' enlarged cell, coloured by jetcolorbar between the first and last entries of Levels.
    ''' </summary>
    Private Sub Trace_Fill_smooth()
        Dim lespoints(3) As Point
        Dim i, j As Integer
        Dim x1, y1 As Single
        Dim couleur As Color
        Dim Pinceaufond As System.Drawing.Brush = New System.Drawing.SolidBrush(couleur)
        Dim lescouleurs(3) As Color
        Dim nbphi1, nbphi2 As Integer
        ' Assigning the quotient to Integer rounds it; for Ang1_Limit = 90 and Pas_Ang1 = 5 there
        ' are 18 steps, and so 19 grid nodes along that axis.
        nbphi1 = (Ang1_Limit / Pas_Ang1)
        nbphi2 = (Ang2_Limit / Pas_Ang2)
        Dim RectPdrFfond As Rectangle
        ' VB array bounds are inclusive, so the array holds nbphi1+1 by nbphi2+1 nodes, matching
        ' the fill loops below.
        Dim triplet(nbphi1, nbphi2) As Single
        Dim interpolation_factor As Integer = 4
        ' Enlarged grid of nbphi1*4+1 by nbphi2*4+1 cells; these are the same dimensions passed to
        ' every smooth2D call.
        Dim triplets_interp(nbphi1 * interpolation_factor, nbphi2 * interpolation_factor) As Single
        For i = 1 To nbphi1 + 1
            For j = 1 To nbphi2 + 1
                ' F_de_G is indexed from 1 while triplet is indexed from 0, hence the shift by
                ' one.
                triplet(i - 1, j - 1) = F_de_G(i, j)
            Next j
        Next i
        ' Nearest-neighbour copy: cell i takes node (i+2)\4, so cells 0–1 take node 0, cells 2–5
        ' take node 1, cells 6–9 take node 2, and so on along each axis.
        For i = 0 To nbphi1 * interpolation_factor - interpolation_factor
            For j = 0 To nbphi2 * interpolation_factor - interpolation_factor
                triplets_interp(i, j) = triplet((i + interpolation_factor \ 2) \ interpolation_factor, (j + interpolation_factor \ 2) \ interpolation_factor)
            Next j
        Next i

        ' Eight successive calls, each fed the previous result with unchanged dimensions; the
        ' array must stay nbphi1*4+1 by nbphi2*4+1 for these sizes to match.
        triplets_interp = mcf.smooth2D(triplets_interp, nbphi1 * interpolation_factor + 1, nbphi2 * interpolation_factor + 1)
        triplets_interp = mcf.smooth2D(triplets_interp, nbphi1 * interpolation_factor + 1, nbphi2 * interpolation_factor + 1)
        triplets_interp = mcf.smooth2D(triplets_interp, nbphi1 * interpolation_factor + 1, nbphi2 * interpolation_factor + 1)
        triplets_interp = mcf.smooth2D(triplets_interp, nbphi1 * interpolation_factor + 1, nbphi2 * interpolation_factor + 1)
        triplets_interp = mcf.smooth2D(triplets_interp, nbphi1 * interpolation_factor + 1, nbphi2 * interpolation_factor + 1)
        triplets_interp = mcf.smooth2D(triplets_interp, nbphi1 * interpolation_factor + 1, nbphi2 * interpolation_factor + 1)
        triplets_interp = mcf.smooth2D(triplets_interp, nbphi1 * interpolation_factor + 1, nbphi2 * interpolation_factor + 1)
        triplets_interp = mcf.smooth2D(triplets_interp, nbphi1 * interpolation_factor + 1, nbphi2 * interpolation_factor + 1)

        ' Only nbphi1*4 by nbphi2*4 cells are painted; the final row and column of the array are
        ' never drawn.
        For i = 0 To nbphi1 * interpolation_factor - 1
            For j = 0 To nbphi2 * interpolation_factor - 1
                ' Each cell covers a quarter of an angular step: with Pas_Ang1 = 5 and rayon = 4,
                ' cell i starts at xm + 5*i and is 5 wide.
                x1 = xm + i * rayon * Pas_Ang1 / interpolation_factor : y1 = ym + j * rayon * Pas_Ang2 / interpolation_factor
                ' Rectangle holds Integer fields, so the Single position and size are rounded on
                ' assignment.
                RectPdrFfond.X = x1 : RectPdrFfond.Y = y1 : RectPdrFfond.Width = Pas_Ang1 * rayon / interpolation_factor : RectPdrFfond.Height = Pas_Ang2 * rayon / interpolation_factor
                ' The colour scale spans Levels(0) to Levels(Nb_Niveaux - 1), so Levels must hold
                ' at least Nb_Niveaux entries.
                couleur = jetcolorbar(Levels(0), Levels(Nb_Niveaux - 1), triplets_interp(i, j))
                ' A new brush per cell, released by Using before the next cell is painted.
                Using pinceaucell As New SolidBrush(couleur)
                    Le_graphics.FillRectangle(pinceaucell, RectPdrFfond)
                End Using
            Next j
        Next i

    End Sub
    ''' <summary>
    ''' Draws every checked component. Each one is expanded into Euler triplets in one of three
    ''' ways, and each triplet goes to Trace_Composante_Euler. That method reuses the font, the
    ''' measured text sizes and the brush built here once per component.
    ''' </summary>
    Private Sub Trace_Composantes()
        Dim i As Single
        Dim LesAngleseuler(2, 2) As Single
        Dim pointa As Rectangle
        ' With no components, nothing is loaded or drawn, and LesMatSyms keeps whatever it held
        ' before.
        If Les_Composantes.Count >= 1 Then
            ' LesMatSyms is read by Trace_Composante_Euler, so it is loaded before any component
            ' is drawn.
            LesMatSyms = SymMatLoad(La_Phase.SystemCrist)
            Dim fscomp As Font = New Font(Composantes_FontName, Composantes_Taille, FontStyle.Regular)
            For Each cp As Texture_Component In Les_Composantes
                If cp.Checked Then
                    ' Measured once per component and reused for every symmetric copy, to centre
                    ' the symbol and to offset the name.
                    Dim symbol_size As SizeF = Le_graphics.MeasureString(cp.Symbole, fscomp)
                    Dim name_size As SizeF = Le_graphics.MeasureString(cp.Nom, fscomp)
                    Dim pinceaucomp As SolidBrush = New SolidBrush(cp.Couleur)
                    If cp.Fibre Then
                        Dim pas As Single
                        ' pas is never below 3; with Composantes_Taille = 20 it is 5.
                        pas = Math.Max((Composantes_Taille) / 4, 3)
                        If cp.Miller_Fibre Then
                            pointa.Width = pas : pointa.Height = pointa.Width
                            Dim Mat_Rot0(2, 2), Mat_Rot(2, 2), MatTempo(2, 2) As Single
                            Dim uc, vc, wc As Single
                            Dim uvw_C As vecteur
                            Dim d, k, l, uhk As Single
                            Dim ur, vr, wr, uhkr As Single
                            Dim angle_eulerM As TripletEuler
                            Dim fith, fih, fihi As Single
                            Dim ii, jj As Integer
                            uc = cp.uvw(0) 'point de depart de la fibre
                            vc = cp.uvw(1)
                            wc = cp.uvw(2)
                            'conversion en repère cristallin si miller_hexa
                            If La_Phase.hexa_conv = "X_in_A" Then
                                uvw_C = calculnormal(uc, vc, wc, La_Phase, 0)
                            Else
                                If La_Phase.hexa_conv = "Y_in_A" Then
                                    uvw_C = calculnormal(uc, vc, wc, La_Phase, 1)
                                Else
                                    uvw_C = calculnormal(uc, vc, wc, La_Phase, 0)
                                End If
                            End If
                            uc = uvw_C.X : vc = uvw_C.Y : wc = uvw_C.Z

                            d = cp.hkl(0) : k = cp.hkl(1) : l = cp.hkl(2)  'axe de rotation de la fibre
                            ' Normalises hkl to unit length; an all-zero hkl gives NaN components
                            ' here.
                            uhk = Math.Sqrt(k * k + d * d + l * l)
                            k = k / uhk : d = d / uhk : l = l / uhk
                            ' uhkr is the acos of the dot product as written (uc with k, vc with
                            ' d, wc with l), converted to degrees; Math.Acos returns NaN if that
                            ' product falls outside -1..1.
                            uhkr = Math.Acos((uc * k + vc * d + wc * l)) / Math.PI * 180
                            ' Cross product of the converted uvw and the normalised hkl, in the
                            ' same component order as the dot product above; it becomes the axis
                            ' given to Mat_Axe_Angle for Mat_Rot0.
                            ur = wc * d - vc * l : vr = uc * l - wc * k : wr = vc * k - uc * d
                            uhk = Math.Sqrt(ur * ur + vr * vr + wr * wr)
                            ' When the two vectors are parallel, the cross product is zero and is
                            ' left as it is rather than divided by zero.
                            If uhk <> 0 Then
                                ur = ur / uhk : vr = vr / uhk : wr = wr / uhk
                            End If
                            ' Mat_Rot0 is built once from that axis and angle and enters the
                            ' product at every step of the sweep below.
                            Mat_Rot0 = Mat_Axe_Angle(ur, vr, wr, uhkr)
                            ' calcul des subdivisions des composantes obtenues en faisant tourner autour de l'axe de la fibre. 
                            Dim imax As Single = (360 / cp.pas_omega) - 1
                            ' Sweep around the converted uvw: with pas_omega = 10, imax = 35, and
                            ' the angles 0, 10, …, 350 are drawn, leaving out 360, which repeats
                            ' 0. pas_omega must be positive.
                            For i = 0 To imax
                                uhk = i * cp.pas_omega
                                Mat_Rot = Mat_Axe_Angle(uc, vc, wc, uhk)
                                For ii = 0 To 2
                                    For jj = 0 To 2
                                        ' Row of Mat_Rot times column of Mat_Rot0, that is
                                        ' MatTempo = Mat_Rot · Mat_Rot0; swapping the factors
                                        ' would give a different orientation.
                                        MatTempo(ii, jj) = Mat_Rot(ii, 0) * Mat_Rot0(0, jj) + Mat_Rot(ii, 1) * Mat_Rot0(1, jj) + Mat_Rot(ii, 2) * Mat_Rot0(2, jj)
                                    Next jj
                                Next ii
                                angle_eulerM = MatToEul_local(MatTempo)
                                ' Dividing by rad gives the values that Trace_Composante_Euler
                                ' multiplies by rad again on entry.
                                fith = angle_eulerM.fi1 / rad : fih = angle_eulerM.fi / rad : fihi = angle_eulerM.fi2 / rad
                                Trace_Composante_Euler(fith, fih, fihi, cp, fscomp, symbol_size, name_size, pinceaucomp)
                            Next i
                        Else ' fin cas fibre axe miller
                            Dim inc_min As Integer
                            Dim inc_min_i, inc_min_j, inc_min_k As Single
                            Dim i1, j1, k1 As Single
                            Dim inci, incj, inck As Single
                            Dim j, k As Single
                            ' Each offset starts at -1 so that its first increment in the loops
                            ' yields 0.
                            inc_min = 1 : inc_min_i = -1 : inc_min_j = -1 : inc_min_k = -1
                            i1 = Int(cp.min(0)) : inci = Int(cp.max(0))
                            j1 = Int(cp.min(1)) : incj = Int(cp.max(1))
                            k1 = Int(cp.min(2)) : inck = Int(cp.max(2))
                            ' All three Type_Coupe branches here run the same nested loops; the
                            ' section itself is applied later in Trace_Composante_Euler.
                            Select Case Type_Coupe
                                Case 0
                                    ' Steps over the integer parts of min..max but keeps the
                                    ' fraction of min: min = 10.5 and max = 12.7 loop 10 to 12 and
                                    ' yield 10.5, 11.5 and 12.5. If max is below min, nothing is
                                    ' drawn for this component.
                                    For i = Int(cp.min(0)) To Int(cp.max(0)) Step inc_min
                                        inc_min_i = inc_min_i + inc_min
                                        ' When both limits share an integer part, the loop runs
                                        ' once and the offset stays 0, giving exactly cp.min(0).
                                        If Int(cp.min(0)) = Int(cp.max(0)) Then
                                            inc_min_i = 0
                                        End If
                                        i1 = cp.min(0) + inc_min_i
                                        ' Reset for each outer value, so every j pass restarts
                                        ' from cp.min(1).
                                        inc_min_j = -1
                                        For j = Int(cp.min(1)) To Int(cp.max(1)) Step inc_min
                                            inc_min_j = inc_min_j + inc_min
                                            If Int(cp.min(1)) = Int(cp.max(1)) Then
                                                inc_min_j = 0
                                            End If
                                            j1 = cp.min(1) + inc_min_j
                                            ' Reset for each j value, so every k pass restarts
                                            ' from cp.min(2).
                                            inc_min_k = -1
                                            For k = Int(cp.min(2)) To Int(cp.max(2)) Step inc_min
                                                inc_min_k = inc_min_k + inc_min
                                                If Int(cp.min(2)) = Int(cp.max(2)) Then
                                                    inc_min_k = 0
                                                End If
                                                k1 = cp.min(2) + inc_min_k
                                                ' Every (i1, j1, k1) combination in the box is
                                                ' drawn; ranges of 3, 4 and 5 integer values give 60
                                                ' calls.
                                                Trace_Composante_Euler(i1, j1, k1, cp, fscomp, symbol_size, name_size, pinceaucomp)
                                            Next k
                                        Next j
                                    Next i
                                Case 1
                                    ' Same expansion as Type_Coupe 0.
                                    For i = Int(cp.min(0)) To Int(cp.max(0)) Step inc_min
                                        inc_min_i = inc_min_i + inc_min
                                        If Int(cp.min(0)) = Int(cp.max(0)) Then
                                            inc_min_i = 0
                                        End If
                                        i1 = cp.min(0) + inc_min_i
                                        inc_min_j = -1
                                        For j = Int(cp.min(1)) To Int(cp.max(1)) Step inc_min
                                            inc_min_j = inc_min_j + inc_min
                                            If Int(cp.min(1)) = Int(cp.max(1)) Then
                                                inc_min_j = 0
                                            End If
                                            j1 = cp.min(1) + inc_min_j
                                            inc_min_k = -1
                                            For k = Int(cp.min(2)) To Int(cp.max(2)) Step inc_min
                                                inc_min_k = inc_min_k + inc_min
                                                If Int(cp.min(2)) = Int(cp.max(2)) Then
                                                    inc_min_k = 0
                                                End If
                                                k1 = cp.min(2) + inc_min_k
                                                Trace_Composante_Euler(i1, j1, k1, cp, fscomp, symbol_size, name_size, pinceaucomp)
                                            Next k
                                        Next j
                                    Next i
                                Case 2
                                    ' Same expansion as Type_Coupe 0.
                                    For i = Int(cp.min(0)) To Int(cp.max(0)) Step inc_min
                                        inc_min_i = inc_min_i + inc_min
                                        If Int(cp.min(0)) = Int(cp.max(0)) Then
                                            inc_min_i = 0
                                        End If
                                        i1 = cp.min(0) + inc_min_i
                                        inc_min_j = -1
                                        For j = Int(cp.min(1)) To Int(cp.max(1)) Step inc_min
                                            inc_min_j = inc_min_j + inc_min
                                            If Int(cp.min(1)) = Int(cp.max(1)) Then
                                                inc_min_j = 0
                                            End If
                                            j1 = cp.min(1) + inc_min_j
                                            inc_min_k = -1
                                            For k = Int(cp.min(2)) To Int(cp.max(2)) Step inc_min
                                                inc_min_k = inc_min_k + inc_min
                                                If Int(cp.min(2)) = Int(cp.max(2)) Then
                                                    inc_min_k = 0
                                                End If
                                                k1 = cp.min(2) + inc_min_k
                                                Trace_Composante_Euler(i1, j1, k1, cp, fscomp, symbol_size, name_size, pinceaucomp)
                                            Next k
                                        Next j
                                    Next i
                            End Select
                        End If
                    Else
                        Dim LesAngleseuler2(2, 2), LSeulS2(2, 2), LSeulSI(2, 2) As Single
                        Dim phi1, Phi, phi2 As Single
                        ' A component that is not a fibre is a single Euler triplet held in
                        ' cp.Euler, in the order phi1, Phi, phi2.
                        phi1 = cp.Euler(0) : Phi = cp.Euler(1) : phi2 = cp.Euler(2)
                        Trace_Composante_Euler(phi1, Phi, phi2, cp, fscomp, symbol_size, name_size, pinceaucomp)
                    End If
                    ' Released per component once all its triplets are drawn, since
                    ' Trace_Composante_Euler only borrows the brush.
                    pinceaucomp.Dispose()
                End If
            Next
            ' The font is shared by every component and released after the loop.
            fscomp.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Takes one Euler triplet, multiplied by rad on entry, and builds its matrix with EULER. It
    ''' applies each row of LesMatSyms, converts back with MatToEul_local and keeps the equivalents
    ''' lying in the current section. Type_Coupe decides which angle is held at Val_Ang0 within
    ''' ±Pas_Ang0/2 and which two angles become the plot axes. Kept points get edge duplicates and
    ''' sample-symmetry copies, then a symbol, name, dot or spread disc as the Affiche_Composantes
    ''' flags select.
    ''' </summary>
    Private Sub Trace_Composante_Euler(ByRef p1 As Single, ByRef p0 As Single, ByRef p2 As Single, ByRef Composante As Texture_Component, ByRef FScomp As Drawing.Font,
                                       ByRef SymbolSize As SizeF, ByRef NameSize As SizeF, ByRef brushcomp As Drawing.SolidBrush)
        Dim AngleseulerH(2, 2) As Single
        Dim LSeulSH(2, 2) As Single
        Dim phi1, phi, phi2 As Single
        Dim Nb_Syms As Integer
        Dim i As Integer
        ' 20 slots per symmetry row; a row adds at most seven entries (one point, three edge
        ' copies, three sample copies), so the buffers are never overrun.
        Dim Posx() As Single = New Single(LesMatSyms.Rows.Count * 20 - 1) {}
        Dim Posy() As Single = New Single(LesMatSyms.Rows.Count * 20 - 1) {}
        Dim angim() As Single = New Single(LesMatSyms.Rows.Count * 20 - 1) {}
        Dim pointa As Drawing.RectangleF
        Dim xi, yi As Single

        Select Case Type_Coupe

            Case 0
                AngleseulerH = EULER(p1 * rad, p0 * rad, p2 * rad)
                ' Nb_Syms is the index of the last stored point, with -1 meaning none; the draw
                ' loop runs from 0 to Nb_Syms.
                Nb_Syms = -1
                For i = 0 To LesMatSyms.Rows.Count - 1
                    ' MULTMATtable combines the orientation matrix with row i of LesMatSyms,
                    ' giving one equivalent orientation per row.
                    LSeulSH = MULTMATtable(AngleseulerH, LesMatSyms, i)
                    Dim angle_euler As TripletEuler
                    angle_euler = MatToEul_local(LSeulSH)
                    phi1 = angle_euler.fi1 / rad
                    Phi = angle_euler.fi / rad
                    phi2 = angle_euler.fi2 / rad
                    ' Type 0 section: phi1 and phi2 are bounded by Ang1_Limit and Ang2_Limit, and
                    ' Phi is the held angle.
                    If phi2 <= Ang2_Limit AndAlso phi1 <= Ang1_Limit Then
                        ' Phi is rounded to two decimals before the tolerance test: with Val_Ang0
                        ' = 45 and Pas_Ang0 = 5, Phi = 47.3 is kept (2.3 ≤ 2.5) and 47.6 is
                        ' dropped.
                        If Math.Abs(Math.Round(Phi, 2) - Val_Ang0) <= (Pas_Ang0 / 2) Then
                            Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = phi1 : Posy(Nb_Syms) = Phi : angim(Nb_Syms) = phi2

                            ' In the 360 by 90 frame, a point on a zero edge is repeated on the
                            ' opposite edge: phi2 ≈ 0 also at phi2 + 90, phi1 ≈ 0 also at phi1 +
                            ' 360, and a zero corner also at the far corner.
                            If Ang1_Limit = 360 And Ang2_Limit = 90 Then
                                If Math.Abs(phi2) <= 0.001 Then Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = phi1 : Posy(Nb_Syms) = Phi : angim(Nb_Syms) = phi2 + Ang2_Limit
                                If Math.Abs(phi1) <= 0.001 Then Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = phi1 + Ang1_Limit : Posy(Nb_Syms) = Phi : angim(Nb_Syms) = phi2
                                If Math.Abs(phi2) <= 0.001 And Math.Abs(phi1) <= 0.001 Then Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = phi1 + Ang1_Limit : Posy(Nb_Syms) = Phi : angim(Nb_Syms) = phi2 + Ang2_Limit
                            End If
                            If Composante.Component_Sample_Symmetry = "Monoclinic / Z" Then
                                ' Monoclinic / Z adds the copy shifted by 180 in phi1: phi1 = 250
                                ' gives 70.
                                Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = (180 + phi1) Mod 360 : Posy(Nb_Syms) = Phi : angim(Nb_Syms) = phi2
                            End If
                            ' cas symétrie parallélèpipedique droit ZXZ 
                            If Composante.Component_Sample_Symmetry = "Orthorhombic" Then
                                ' Orthorhombic adds three copies: phi1 = 30 and phi2 = 20 give
                                ' (330, 70), (150, 70) and (210, 20); phi1 = 0 maps to 0 rather
                                ' than 360 through Mod.
                                Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = (360 - phi1) Mod 360 : Posy(Nb_Syms) = Phi : angim(Nb_Syms) = (90 - phi2) Mod 360
                                Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = (180 - phi1) Mod 360 : Posy(Nb_Syms) = Phi : angim(Nb_Syms) = (90 - phi2) Mod 360
                                Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = (180 + phi1) Mod 360 : Posy(Nb_Syms) = Phi : angim(Nb_Syms) = phi2
                            End If
                        End If
                    End If
                Next i
                For i = 0 To Nb_Syms
                    ' Type 0 plots phi1 across and phi2 (angim) down, scaled by rayon from the
                    ' origin xm, ym.
                    xi = xm + Posx(i) * rayon : yi = ym + angim(i) * rayon
                    ' The symbol is centred on the point; the name is placed so that its
                    ' bottom-right corner sits on the point.
                    If Affiche_Composantes_Symbol Then Le_graphics.DrawString(Composante.Symbole, FScomp, brushcomp, xi - SymbolSize.Width / 2, yi - SymbolSize.Height / 2)
                    If Affiche_Composantes_Nom Then Le_graphics.DrawString(Composante.Nom, FScomp, brushcomp, xi - NameSize.Width, yi - NameSize.Height)
                    If Affiche_Composantes_Points Then
                        ' Dot of diameter Composantes_Taille centred on the point, with its corner
                        ' truncated by Int.
                        pointa.X = Int(xi - Composantes_Taille / 2) : pointa.Y = Int(yi - Composantes_Taille / 2) : pointa.Width = Composantes_Taille : pointa.Height = Composantes_Taille
                        Le_graphics.FillEllipse(brushcomp, pointa)
                    End If
                    If Affiche_Composantes_Spread Then
                        pointa.X = Int(xi - Composantes_Taille / 2) : pointa.Y = Int(yi - Composantes_Taille / 2) : pointa.Width = Composantes_Taille : pointa.Height = Composantes_Taille
                        Le_graphics.FillEllipse(brushcomp, pointa)
                        ' Spread disc of radius Spread*rayon/250, drawn over the dot in the
                        ' component colour at alpha 64: Spread = 100 and rayon = 5 give a radius
                        ' of 2 and a width of 4.
                        pointa.X = Int(xi - Composante.Spread * rayon / 250) : pointa.Y = Int(yi - Composante.Spread * rayon / 250) : pointa.Height = Composante.Spread * 2 * rayon / 250 : pointa.Width = Composante.Spread * 2 * rayon / 250
                        Using pinceauspread As New SolidBrush(Color.FromArgb(64, brushcomp.Color.R, brushcomp.Color.G, brushcomp.Color.B))
                            Le_graphics.FillEllipse(pinceauspread, pointa)
                        End Using
                    End If
                Next i

            Case 1
                ' The type 1 section holds phi1, and converts with 180/π instead of dividing by
                ' rad.
                AngleseulerH = EULER(p1 * rad, p0 * rad, p2 * rad)
                Nb_Syms = -1
                For i = 0 To LesMatSyms.Rows.Count - 1
                    LSeulSH = MULTMATtable(AngleseulerH, LesMatSyms, i)
                    Dim angle_euler As TripletEuler
                    angle_euler = MatToEul_local(LSeulSH)
                    phi1 = angle_euler.fi1 * 180 / Math.PI
                    Phi = angle_euler.fi * 180 / Math.PI
                    phi2 = angle_euler.fi2 * 180 / Math.PI
                    ' Here Phi is bounded by Ang2_Limit and phi2 by Ang1_Limit.
                    If Phi <= Ang2_Limit AndAlso phi2 <= Ang1_Limit Then
                        ' phi1 is the held angle, tested with the same two-decimal rounding and
                        ' ±Pas_Ang0/2 tolerance as type 0.
                        If Math.Abs(Math.Round(phi1, 2) - Val_Ang0) <= (Pas_Ang0 / 2) Then
                            Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = phi1 : Posy(Nb_Syms) = Phi : angim(Nb_Syms) = phi2
                            ' Edge copies apply only to the 90 by 90 frame: phi2 ≈ 0 repeats at
                            ' phi2 + 90 across, Phi ≈ 0 repeats at Phi + 90 down, and a point with
                            ' both at zero repeats at the far corner.
                            If Ang1_Limit = 90 And Ang2_Limit = 90 Then
                                If Math.Abs(phi2) <= 0.001 Then Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = phi1 : Posy(Nb_Syms) = Phi : angim(Nb_Syms) = phi2 + Ang1_Limit
                                If Math.Abs(Phi) <= 0.001 Then Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = phi1 : Posy(Nb_Syms) = Phi + Ang2_Limit : angim(Nb_Syms) = phi2
                                If Math.Abs(phi2) <= 0.001 And Math.Abs(Phi) <= 0.001 Then Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = phi1 : Posy(Nb_Syms) = Phi + Ang2_Limit : angim(Nb_Syms) = phi2 + Ang1_Limit
                            End If
                            ' cas symétrie parallélèpipedique droit ZXZ 
                            If Composante.Component_Sample_Symmetry = "Orthorhombic" Then
                                Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = (360 - phi1) Mod 360 : Posy(Nb_Syms) = Phi : angim(Nb_Syms) = (90 - phi2) Mod 360
                                Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = (180 - phi1) Mod 360 : Posy(Nb_Syms) = Phi : angim(Nb_Syms) = (90 - phi2) Mod 360
                                Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = (180 + phi1) Mod 360 : Posy(Nb_Syms) = Phi : angim(Nb_Syms) = phi2
                            End If
                        End If
                    End If
                Next i
                For i = 0 To Nb_Syms
                    ' Type 1 plots phi2 (angim) across and Phi down; Posx is stored but plays no
                    ' part in the position here.
                    xi = xm + angim(i) * rayon : yi = ym + Posy(i) * rayon
                    If Affiche_Composantes_Symbol Then Le_graphics.DrawString(Composante.Symbole, FScomp, brushcomp, xi - SymbolSize.Width / 2, yi - SymbolSize.Height / 2)
                    If Affiche_Composantes_Nom Then Le_graphics.DrawString(Composante.Nom, FScomp, brushcomp, xi - NameSize.Width, yi - NameSize.Height)
                    If Affiche_Composantes_Points Then
                        pointa.X = Int(xi - Composantes_Taille / 2) : pointa.Y = Int(yi - Composantes_Taille / 2) : pointa.Width = Composantes_Taille : pointa.Height = Composantes_Taille
                        Le_graphics.FillEllipse(brushcomp, pointa)
                    End If
                    If Affiche_Composantes_Spread Then
                        pointa.X = Int(xi - Composantes_Taille / 2) : pointa.Y = Int(yi - Composantes_Taille / 2) : pointa.Width = Composantes_Taille : pointa.Height = Composantes_Taille
                        Le_graphics.FillEllipse(brushcomp, pointa)
                        pointa.X = Int(xi - Composante.Spread * rayon / 250) : pointa.Y = Int(yi - Composante.Spread * rayon / 250) : pointa.Height = Composante.Spread * 2 * rayon / 250 : pointa.Width = Composante.Spread * 2 * rayon / 250
                        Using pinceauspread As New SolidBrush(Color.FromArgb(64, brushcomp.Color.R, brushcomp.Color.G, brushcomp.Color.B))
                            Le_graphics.FillEllipse(pinceauspread, pointa)
                        End Using
                    End If
                Next i

            Case 2
                ' The type 2 section holds phi2, while Phi and phi1 are bounded by Ang2_Limit and
                ' Ang1_Limit.
                AngleseulerH = EULER(p1 * rad, p0 * rad, p2 * rad)
                Nb_Syms = -1
                For i = 0 To LesMatSyms.Rows.Count - 1
                    LSeulSH = MULTMATtable(AngleseulerH, LesMatSyms, i)
                    Dim angle_euler As TripletEuler
                    angle_euler = MatToEul_local(LSeulSH)
                    phi1 = angle_euler.fi1 * 180 / Math.PI
                    Phi = angle_euler.fi * 180 / Math.PI
                    phi2 = angle_euler.fi2 * 180 / Math.PI
                    If Phi <= Ang2_Limit AndAlso phi1 <= Ang1_Limit Then
                        ' phi2 is the held angle, rounded to two decimals and compared with
                        ' Val_Ang0 within ±Pas_Ang0/2.
                        If Math.Abs(Math.Round(phi2, 2) - Val_Ang0) <= (Pas_Ang0 / 2) Then
                            Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = phi1 : Posy(Nb_Syms) = Phi : angim(Nb_Syms) = phi2
                            ' In the 360 by 90 frame, phi1 ≈ 0 repeats at phi1 + 360, Phi ≈ 0
                            ' repeats at Phi + 90, and a point with both at zero repeats at the
                            ' far corner.
                            If Ang1_Limit = 360 And Ang2_Limit = 90 Then
                                If Math.Abs(phi1) <= 0.001 Then Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = phi1 + Ang1_Limit : Posy(Nb_Syms) = Phi : angim(Nb_Syms) = phi2
                                If Math.Abs(Phi) <= 0.001 Then Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = phi1 : Posy(Nb_Syms) = Phi + Ang2_Limit : angim(Nb_Syms) = phi2
                                If Math.Abs(phi1) <= 0.001 And Math.Abs(Phi) <= 0.001 Then Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = phi1 + Ang1_Limit : Posy(Nb_Syms) = Phi + Ang2_Limit : angim(Nb_Syms) = phi2
                            End If
                            ' Monoclinic / X mirrors to (360 - phi1, 90 - Phi) and Monoclinic / Y
                            ' to (180 - phi1, 90 - Phi), without Mod: phi1 = 40 and Phi = 30 give
                            ' (320, 60) or (140, 60).
                            If Composante.Component_Sample_Symmetry = "Monoclinic / X" Then
                                Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = 360 - phi1 : Posy(Nb_Syms) = 90 - Phi : angim(Nb_Syms) = phi2
                            End If
                            If Composante.Component_Sample_Symmetry = "Monoclinic / Y" Then
                                Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = 180 - phi1 : Posy(Nb_Syms) = 90 - Phi : angim(Nb_Syms) = phi2
                            End If
                            If Composante.Component_Sample_Symmetry = "Monoclinic / Z" Then
                                Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = (180 + phi1) Mod 360 : Posy(Nb_Syms) = Phi : angim(Nb_Syms) = phi2
                            End If
                            ' cas symétrie parallélèpipedique droit ZXZ 
                            If Composante.Component_Sample_Symmetry = "Orthorhombic" Then
                                Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = (360 - phi1) Mod 360 : Posy(Nb_Syms) = Phi : angim(Nb_Syms) = (90 - phi2) Mod 360
                                Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = (180 - phi1) Mod 360 : Posy(Nb_Syms) = Phi : angim(Nb_Syms) = (90 - phi2) Mod 360
                                Nb_Syms = Nb_Syms + 1 : Posx(Nb_Syms) = (180 + phi1) Mod 360 : Posy(Nb_Syms) = Phi : angim(Nb_Syms) = phi2
                            End If
                        End If
                    End If
                Next i
                For i = 0 To Nb_Syms
                    ' Type 2 plots phi1 across and Phi down; angim is stored but plays no part in
                    ' the position here.
                    xi = xm + Posx(i) * rayon : yi = ym + Posy(i) * rayon
                    If Affiche_Composantes_Symbol Then Le_graphics.DrawString(Composante.Symbole, FScomp, brushcomp, xi - SymbolSize.Width / 2, yi - SymbolSize.Height / 2)
                    If Affiche_Composantes_Nom Then Le_graphics.DrawString(Composante.Nom, FScomp, brushcomp, xi - NameSize.Width, yi - NameSize.Height)
                    If Affiche_Composantes_Points Then
                        pointa.X = Int(xi - Composantes_Taille / 2) : pointa.Y = Int(yi - Composantes_Taille / 2) : pointa.Width = Composantes_Taille : pointa.Height = Composantes_Taille
                        Le_graphics.FillEllipse(brushcomp, pointa)
                    End If
                    If Affiche_Composantes_Spread Then
                        pointa.X = Int(xi - Composantes_Taille / 2) : pointa.Y = Int(yi - Composantes_Taille / 2) : pointa.Width = Composantes_Taille : pointa.Height = Composantes_Taille
                        Le_graphics.FillEllipse(brushcomp, pointa)
                        pointa.X = Int(xi - Composante.Spread * rayon / 250) : pointa.Y = Int(yi - Composante.Spread * rayon / 250) : pointa.Height = Composante.Spread * 2 * rayon / 250 : pointa.Width = Composante.Spread * 2 * rayon / 250
                        ' The translucent brush is created and released for each point drawn.
                        Using pinceauspread As New SolidBrush(Color.FromArgb(64, brushcomp.Color.R, brushcomp.Color.G, brushcomp.Color.B))
                            Le_graphics.FillEllipse(pinceauspread, pointa)
                        End Using
                    End If
                Next i
        End Select
    End Sub
End Class
