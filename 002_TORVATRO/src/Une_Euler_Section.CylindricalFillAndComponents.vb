' Paints a polar view of one section of a three-angle orientation space onto Le_graphics: the node
' values of F_de_G as coloured dots or as a smoothed fill, the cubic boundary curves, and the
' texture components with their symmetry images. Every drawing routine uses the same mapping. An
' angle running from 0 to Ang2_Limit becomes a radius scaled so that Ang2_Limit reaches rayon, and
' the other in-plane angle becomes a polar angle placed at (xm − r·cos, ym − r·sin), so zero
' points left of the centre. rad converts degrees to radians, as its uses show. Type_Coupe 1 fixes
' fi1 at Val_Ang0 and uses fi2 as the polar angle, 2 fixes fi2 and uses fi1, and 0 draws nothing
' in the section-dependent routines. Cyl_Trace_Composantes loads LesMatSyms before calling
' Cyl_Trace_Composante_Euler, which sizes its buffers and loops from that table.
Imports System.Collections.Generic
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Accord.Video
Imports NationalInstruments.DAQmx
Imports PureHDF
Imports PureHDF.Filters
Imports System.Linq
Imports Accord.MachineLearning
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Une_Euler_Section

    ''' <summary>
    ''' Draws orange-red boundary curves, only for cubic phases and only when Pas_Ang0 is not
    ''' negative; each curve's radius is acos(c/√(1+c²)), where c is the cosine or the sine of fi2.
    ''' </summary>
    Private Sub Cyl_Trace_Domaine_Fond()

        Dim Ang1, Ang2, Ang1r, Ang2r, Valeur_Pas, Valeur_Pas_Rad, disang1, disang2 As Single

        If Me.La_Phase.SystemCrist = "Cubic" Then

            Dim Pinceau_pointille As New Pen(Color.Black, 1) With {.DashStyle = Drawing2D.DashStyle.Dash}
            Dim Rectangle_VB6 As Rectangle

            If Me.Pas_Ang0 >= 0 Then
                Select Case Type_Coupe
                    Case 0

                    Case 1
                        Rectangle_VB6.X = xm
                        Rectangle_VB6.Y = ym
                        ' Only X and Y are used in this case, as the centre of the curves; Width
                        ' and Height are never read.
                        Rectangle_VB6.Width = rayon * Ang1_Limit
                        Rectangle_VB6.Height = rayon * Ang2_Limit
                        Dim LongAngleTriangle2, LongAngleTriangle1, dist1, dist2, Longr1, Longr2 As Single
                        Dim DValeur_Angle2 As Single = 0.01
                        Dim pasB2 As Single = DValeur_Angle2

                        Dim maxB2, minB2 As Single
                        maxB2 = Ang1_Limit * rad
                        minB2 = 0
                        ' Walks the polar angle B2 in radians from 0 to just under Ang1_Limit in
                        ' steps of 0.01, drawing each curve as short chords from B2 to B2 + 0.01.
                        For B2 As Single = minB2 To maxB2 - DValeur_Angle2 Step pasB2
                            LongAngleTriangle1 = Math.Cos(B2)
                            LongAngleTriangle2 = Math.Cos(Math.PI / 2 - B2)
                            ' dist1 follows acos(cos B2/√(1+cos²B2)); dist2 is the same with sin
                            ' B2, since cos(π/2 − B2) = sin B2. At B2 = 0, dist1 = acos(1/√2) =
                            ' 45° and dist2 = acos(0) = 90°.
                            dist1 = Math.Acos(LongAngleTriangle1 / Math.Sqrt(1 + LongAngleTriangle1 * LongAngleTriangle1))
                            dist2 = Math.Acos(LongAngleTriangle2 / Math.Sqrt(1 + LongAngleTriangle2 * LongAngleTriangle2))

                            disang1 = Math.Cos(B2 + DValeur_Angle2)
                            disang2 = Math.Cos(Math.PI / 2 - (B2 + DValeur_Angle2))
                            Dim d1 As Single = Math.Acos(disang1 / Math.Sqrt(1 + disang1 * disang1))
                            Dim d2 As Single = Math.Acos(disang2 / Math.Sqrt(1 + disang2 * disang2))
                            ' A chord is drawn only when both its ends lie within Ang2_Limit, so
                            ' curve parts beyond the plot radius are dropped rather than clipped.
                            If dist1 <= Ang2_Limit * rad AndAlso d1 <= Ang2_Limit * rad Then
                                ' Dividing by rad turns the radian distance back into degrees, and
                                ' the result is scaled so Ang2_Limit maps to rayon: with
                                ' Ang2_Limit = 90 and rayon = 200, 45° gives 100 pixels.
                                Longr1 = (rayon * dist1 / Ang2_Limit / rad)
                                Longr2 = (rayon * d1 / Ang2_Limit / rad)
                                Le_graphics.DrawLine(Pens.OrangeRed,
                                                 New Point(Rectangle_VB6.X - Longr1 * Math.Cos(B2), Rectangle_VB6.Y - Longr1 * Math.Sin(B2)),
                                                 New Point(Rectangle_VB6.X - Longr2 * Math.Cos(B2 + DValeur_Angle2), Rectangle_VB6.Y - Longr2 * Math.Sin(B2 + DValeur_Angle2)))
                            End If

                            ' The sine branch uses the same chord rule and the same scale.
                            If dist2 <= Ang2_Limit * rad AndAlso d2 <= Ang2_Limit * rad Then
                                Longr1 = (rayon * dist2 / Ang2_Limit / rad)
                                Longr2 = (rayon * d2 / Ang2_Limit / rad)
                                Le_graphics.DrawLine(Pens.OrangeRed,
                                                 New Point(Rectangle_VB6.X - Longr1 * Math.Cos(B2), Rectangle_VB6.Y - Longr1 * Math.Sin(B2)),
                                                 New Point(Rectangle_VB6.X - Longr2 * Math.Cos(B2 + DValeur_Angle2), Rectangle_VB6.Y - Longr2 * Math.Sin(B2 + DValeur_Angle2)))

                            End If
                        Next B2


                    Case 2
                        ' Any exception here is caught and discarded, so this case may draw both
                        ' arcs, only the first, or nothing.
                        Try
                            Rectangle_VB6.X = xm
                            Rectangle_VB6.Y = ym
                            Rectangle_VB6.Width = rayon * Ang1_Limit
                            Rectangle_VB6.Height = rayon * Ang2_Limit
                            Ang1r = Ang1_Limit / rad
                            Ang2r = Ang2_Limit / rad
                            Dim longAngleTriangle1, longAngleTriangle2, dist1, dist2, Longr1, Longr2 As Single

                            ' In this section fi2 is fixed at Val_Ang0, so each boundary curve has
                            ' one constant radius and is drawn as a circular arc.
                            Valeur_Pas_Rad = Val_Ang0 * rad
                            disang1 = Math.Cos(Valeur_Pas_Rad)
                            disang2 = Math.Cos(Math.PI / 2 - Valeur_Pas_Rad)
                            dist1 = Math.Acos(disang1 / Math.Sqrt(1 + disang1 * disang1))
                            dist2 = Math.Acos(disang2 / Math.Sqrt(1 + disang2 * disang2))
                            Longr1 = (rayon * dist1) / rad / Ang2_Limit
                            ' The bounding square is centred on (xm, ym) with half-side Longr1; it
                            ' overwrites the X, Y, Width and Height set at the top of the case.
                            Rectangle_VB6.X = xm - Longr1
                            Rectangle_VB6.Y = ym - Longr1
                            Rectangle_VB6.Width = 2 * Longr1
                            Rectangle_VB6.Height = 2 * Longr1
                            ' GDI+ measures arc angles clockwise from +x with y pointing down. A
                            ' start of 180° and a sweep of Ang1_Limit therefore covers (xm − r·cos
                            ' θ, ym − r·sin θ) for θ from 0 to Ang1_Limit, which is the polar
                            ' mapping used everywhere else.
                            Le_graphics.DrawArc(Pens.OrangeRed, Rectangle_VB6, 180, Ang1_Limit)
                            Longr2 = (rayon * dist2) / rad / Ang2_Limit
                            Rectangle_VB6.X = xm - Longr2
                            Rectangle_VB6.Y = ym - Longr2
                            Rectangle_VB6.Width = 2 * Longr2
                            Rectangle_VB6.Height = 2 * Longr2
                            Le_graphics.DrawArc(Pens.OrangeRed, Rectangle_VB6, 180, Ang1_Limit)
                        Catch ex As Exception

                        End Try


                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Paints a smooth colour map of F_de_G: the node grid is refined bilinearly eight times in
    ''' each direction, then pie slices are filled ring by ring.
    ''' </summary>
    Private Sub Cyl_Trace_Fill()

        Dim RectangleIntervalles(3) As Point
        Dim Lightcolor As Color
        Dim ILight As UInt32
        Dim B1, B2 As Integer
        Dim i1_1, i1_2, i2_1, i2_2 As Integer
        Dim Icol As UInt32

        Dim Graduated_circle As Rectangle
        Dim BrushLight As New SolidBrush(Lightcolor)

        Dim Couleurs(3) As Color
        Dim Valeurs(3) As Single
        Dim LongrCourante As Single
        Dim resolution_O1, resolution_Fi, resolution_O2 As Integer
        resolution_O1 = 8
        resolution_Fi = 8
        resolution_O2 = 8
        ' Node counts per direction, both ends included: Ang1_Limit = 90 with Pas_Ang1 = 5 gives
        ' B1 = 19.
        B1 = Ang1_Limit / Pas_Ang1 + 1
        B2 = Ang2_Limit / Pas_Ang2 + 1
        Dim maxX1, maxY1 As Single
        maxX1 = resolution_O1
        maxY1 = resolution_Fi
        ' The fine grid covers the B1 − 1 by B2 − 1 cells with 8 sub-steps each; for B1 = 19 that
        ' is 144 columns, indices 0 to 143.
        Dim Fine_Fi(B1 * resolution_O1 - resolution_O1 - 1, B2 * resolution_Fi - resolution_Fi - 1) As Single
        Dim nivfond1, nivfond2 As Integer
        Dim OffsetfinX, OffsetfinY, offsetfondX1, offsetfondX2, offsetfondY1, offsetfondY2 As Single
        Dim Pas_Angle As Single
        Dim Graduated_circleR As Rectangle
        Dim i1, i2 As Integer
        For i1_1 = 0 To B1 * resolution_O1 - resolution_O1 - 1
            ' nivfond1 and nivfond2 are the 1-based lower corner node of the cell that holds the
            ' fine index. For index 143, nivfond1 = 18 and the loop reads node 19 = B1, so F_de_G
            ' must hold nodes 1 to B1 by 1 to B2.
            nivfond1 = Int(i1_1 / resolution_O1) + 1
            OffsetfinX = i1_1 Mod resolution_O1
            For i2_1 = 0 To B2 * resolution_Fi - resolution_Fi - 1
                nivfond2 = Int(i2_1 / resolution_Fi) + 1
                OffsetfinY = i2_1 Mod resolution_Fi
                ' Bilinear interpolation f00 + (f10 − f00)·x + (f01 − f00)·y + (f00 + f11 − f10 −
                ' f01)·x·y, where x and y are the sub-step fractions 0, 1/8 … 7/8. A fraction of 1
                ' is never reached, so each cell starts exactly at its own corner value.
                offsetfondX1 = Me.F_de_G(nivfond1 + 1, nivfond2) - Me.F_de_G(nivfond1, nivfond2)
                offsetfondY1 = Me.F_de_G(nivfond1, nivfond2 + 1) - Me.F_de_G(nivfond1, nivfond2)
                offsetfondX2 = Me.F_de_G(nivfond1, nivfond2) + Me.F_de_G(nivfond1 + 1, nivfond2 + 1) - Me.F_de_G(nivfond1 + 1, nivfond2) - Me.F_de_G(nivfond1, nivfond2 + 1)
                Fine_Fi(i1_1, i2_1) = Me.F_de_G(nivfond1, nivfond2) + offsetfondX1 * OffsetfinX / maxX1 + offsetfondY1 * OffsetfinY / maxY1 + offsetfondX2 * OffsetfinX * OffsetfinY / maxX1 / maxY1
            Next i2_1
        Next i1_1
        Pas_Angle = Pas_Ang1
        ' The colour table and its interval bounds come from two calls with identical arguments.
        Couleurs = Get_Colorbars_Structure(300, 100, colorbar_ODF.name, colorbar_ODF.Reverse, colorbar_ODF.custom_color1, colorbar_ODF.custom_color2, colorbar_ODF.mono_color, colorbar_ODF.progression_type).couleurs
        Valeurs = Get_Colorbars_Structure(300, 100, colorbar_ODF.name, colorbar_ODF.Reverse, colorbar_ODF.custom_color1, colorbar_ODF.custom_color2, colorbar_ODF.mono_color, colorbar_ODF.progression_type).intervals

        ' Rings go from the outermost fine radius inward, and each one fills whole pies from the
        ' centre, so the next smaller disc overwrites its inner part. The band between two radii
        ' keeps the colour of the larger index. Running the loop upward would leave only the
        ' outermost ring visible.
        For i2_2 = B2 * resolution_Fi - resolution_Fi - 1 To 0 Step -1
            ' Radius of fine ring i2_2: with Pas_Ang2 = 5, Ang2_Limit = 90 and rayon = 180, index
            ' 8 (one coarse step) gives 180·8·5/90/8 = 10 pixels.
            LongrCourante = rayon * i2_2 * Pas_Ang2 / Ang2_Limit / resolution_Fi
            Graduated_circleR.X = xm - LongrCourante
            Graduated_circleR.Y = ym - LongrCourante
            ' Index 0 has zero radius; the minimum of 1 keeps the rectangle from being empty.
            Graduated_circleR.Width = Math.Max(2 * LongrCourante, 1)
            Graduated_circleR.Height = Math.Max(2 * LongrCourante, 1)
            For i1_2 = 0 To B1 * resolution_O1 - resolution_O1 - 1
                ' Values are mapped on the scale from Levels(0) to the last level,
                ' Levels(Nb_Niveaux − 1).
                BrushLight.Color = Map_colorbar(Levels(0), Levels(Nb_Niveaux - 1), Fine_Fi(i1_2, i2_2) _
                                                , Couleurs, Valeurs, colorbar_ODF.progression_type)
                ' Each fine column is a pie sweeping Pas_Ang1/8 degrees, starting at 180° plus its
                ' offset, so the (B1 − 1)·8 pies together span (B1 − 1)·Pas_Ang1 degrees from the
                ' left-pointing zero.
                Le_graphics.FillPie(BrushLight, Graduated_circleR, Pas_Angle * i1_2 / resolution_O1 + 180, Pas_Angle / resolution_O1)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Draws every checked texture component. A fibre given by a crystal direction and a sample
    ''' axis becomes a ring of orientations, a fibre given as Euler ranges becomes a grid of
    ''' orientations in whole-degree steps, and any other component is a single orientation; each
    ''' orientation is passed to Cyl_Trace_Composante_Euler.
    ''' </summary>
    Private Sub Cyl_Trace_Composantes()
        Dim MatC(2, 2), BoatC(2, 2) As Single
        Dim UserBrush As SolidBrush = Nothing
        Dim Composante As Texture_Component
        Dim r1 As Rectangle
        Dim CompX, CompY, CompZ As Single
        Dim Euler_courant As TripletEuler
        Dim TFiC1, TFiC, TFiC2, TFiBoatC(,) As Single
        Dim OmC As Single
        Dim FScomp As Font
        Dim NameSizeF, SymboleSizeF As SizeF
        If Les_Composantes.Count >= 1 Then
            If Me.Pas_Ang0 >= 0 Then
                ' Loads the crystal symmetry matrices for the phase's system;
                ' Cyl_Trace_Composante_Euler reads this table for every orientation it draws.
                LesMatSyms = SymMatLoad(La_Phase.SystemCrist)
                FScomp = New Font(Composantes_FontName, Composantes_Taille, FontStyle.Regular)
                For Each Composante In Les_Composantes
                    If Composante.Checked Then

                        SymboleSizeF = Le_graphics.MeasureString(Composante.Symbole, FScomp)
                        NameSizeF = Le_graphics.MeasureString(Composante.Nom, FScomp)
                        ' One brush per component: the previous component's brush is disposed
                        ' before it is replaced, and the last one is disposed after the loop.
                        If UserBrush IsNot Nothing Then UserBrush.Dispose()
                        UserBrush = New SolidBrush(Composante.Couleur)
                        If Composante.Fibre Then
                            ' Here OmC sizes r1; the same variable is reused below as the ring's
                            ' loop counter.
                            OmC = Math.Max(Composantes_Taille / 4, 3)
                            If Composante.Miller_Fibre Then
                                r1.Width = OmC
                                r1.Height = r1.Width
                                Dim hkl1, hkl2, hkl3, axe1, axe2, axe3, anorm, M1, M2, M3, M1Mc(,), M2Mc(,), M3Mc(,) As Single
                                Dim hkln1, hkln2, hkln3 As Single
                                ReDim MatC(2, 2), M1Mc(2, 2), M2Mc(2, 2), M3Mc(2, 2)
                                hkl1 = Composante.uvw(0)
                                hkl2 = Composante.uvw(1)
                                hkl3 = Composante.uvw(2)
                                Dim VecteurCristalCourant As vecteur
                                ' hexa_conv selects the last argument passed to calculnormal (0
                                ' for "X_in_A", 1 otherwise) when uvw is turned into the crystal
                                ' vector h.
                                If La_Phase.hexa_conv = "X_in_A" Then
                                    VecteurCristalCourant = calculnormal(hkl1, hkl2, hkl3, la_phase_courante, 0)
                                Else
                                    VecteurCristalCourant = calculnormal(hkl1, hkl2, hkl3, la_phase_courante, 1)
                                End If
                                hkl1 = VecteurCristalCourant.X
                                hkl2 = VecteurCristalCourant.Y
                                hkl3 = VecteurCristalCourant.Z

                                axe1 = Composante.hkl(0)
                                axe2 = Composante.hkl(1)
                                axe3 = Composante.hkl(2)
                                ' Normalises the sample axis; an all-zero hkl makes anorm 0 and
                                ' the components NaN.
                                anorm = Math.Sqrt(axe2 * axe2 + axe1 * axe1 + axe3 * axe3)
                                axe2 = axe2 / anorm
                                axe1 = axe1 / anorm
                                axe3 = axe3 / anorm
                                Dim ANGLEFIN As Single
                                ' ANGLEFIN is the acos of the dot product of h with the axis taken
                                ' in the order (axe2, axe1, axe3), converted to degrees.
                                ANGLEFIN = Math.Acos(hkl1 * axe2 + hkl2 * axe1 + hkl3 * axe3) / Math.PI * 180
                                ' M = (axe2, axe1, axe3) × h; when the two vectors are parallel, M
                                ' is zero and is left unnormalised.
                                M1 = hkl3 * axe1 - hkl2 * axe3
                                M2 = hkl1 * axe3 - hkl3 * axe2
                                M3 = hkl2 * axe2 - hkl1 * axe1
                                anorm = Math.Sqrt(M1 * M1 + M2 * M2 + M3 * M3)
                                If anorm <> 0 Then
                                    M1 = M1 / anorm : M2 = M2 / anorm : M3 = M3 / anorm
                                End If
                                ' MatC rotates by ANGLEFIN degrees about M; each ring step below
                                ' premultiplies it by a rotation about h.
                                MatC = Mat_Axe_Angle(M1, M2, M3, ANGLEFIN)
                                Dim nbchir As Single
                                ' Step count around the fibre: pas_omega = 5 gives nbchir = 71, so
                                ' angles 0, 5 … 355 are drawn and 360, which equals 0, is skipped.
                                nbchir = 360 / Composante.pas_omega - 1
                                For OmC = 0 To nbchir
                                    TFiC1 = OmC * Composante.pas_omega
                                    BoatC = Mat_Axe_Angle(hkl1, hkl2, hkl3, TFiC1) 'appliquer a differents tour de matrice apres
                                    Dim cpt1, cpt2 As Integer
                                    For cpt1 = 0 To 2
                                        For cpt2 = 0 To 2
                                            ' M1Mc = BoatC × MatC, a plain 3×3 matrix product.
                                            M1Mc(cpt1, cpt2) = BoatC(cpt1, 0) * MatC(0, cpt2) + BoatC(cpt1, 1) * MatC(1, cpt2) + BoatC(cpt1, 2) * MatC(2, cpt2)
                                        Next
                                    Next
                                    Euler_courant = MatToEul_local(M1Mc)
                                    ' MatToEul_local yields radians; dividing by rad gives the
                                    ' degrees that Cyl_Trace_Composante_Euler expects.
                                    TFiC1 = Euler_courant.fi1 / rad
                                    TFiC = Euler_courant.fi / rad
                                    TFiC2 = Euler_courant.fi2 / rad
                                    Cyl_Trace_Composante_Euler(TFiC1, TFiC, TFiC2, Composante, FScomp, SymboleSizeF, NameSizeF, UserBrush)
                                Next
                                ' The Miller fibre is complete here, so the Euler-range branch
                                ' below is skipped for this component.
                                Continue For
                            End If
                            Dim matcompt1(,), matTot(,), ABmat(,), Hrot, angC, Hpsi As Single
                            Dim nbcompt1, nbkhi, nbtot, nbphi2 As Single
                            Dim nothingC As Single
                            Dim Compt1, Compt2, Compt3 As Integer
                            ReDim matcompt1(2, 2), ABmat(2, 2), matTot(2, 2)
                            ' Euler-range fibre: each angle runs from min to max in steps of
                            ' nbcompt1 = 1 degree, and the counters start at −1 so the first pass
                            ' adds 0.
                            nbcompt1 = 1
                            nbkhi = -1
                            nbtot = -1
                            nbphi2 = -1
                            CompX = Int(Composante.min(0))
                            Hrot = nbcompt1 + nothingC + (Int(Composante.max(0)) - CompX)
                            CompY = Int(Composante.min(1))
                            angC = nbcompt1 + nothingC + (Int(Composante.max(1)) - CompY)
                            CompZ = Int(Composante.min(2))
                            Hpsi = nbcompt1 + nothingC + (Int(Composante.max(2)) - CompZ)

                            With Composante
                                Select Case Type_Coupe
                                    Case 0
                                        ' Without a section type, the brush and font are released
                                        ' and the whole routine returns, so no later component is
                                        ' drawn either.
                                        UserBrush.Dispose()
                                        FScomp.Dispose()
                                        Exit Sub
                                    Case 1
                                        ' Loop bounds are the truncated limits, but each drawn
                                        ' angle keeps the fractional part of min: min = 10.4 and
                                        ' max = 12.7 give iterations 10, 11 and 12 and angles
                                        ' 10.4, 11.4 and 12.4.
                                        For TFiC1 = Int(Composante.min(0)) To Int(Composante.max(0)) Step nbcompt1
                                            nbkhi = nbkhi + nbcompt1
                                            ' When min and max truncate to the same degree, the
                                            ' offset is held at 0, giving a single angle equal to
                                            ' min.
                                            If Int(Composante.min(0)) = Int(Composante.max(0)) Then nbkhi = 0
                                            CompX = Composante.min(0) + nbkhi
                                            ' nbtot restarts for every value of the first angle
                                            ' and nbphi2 for every value of the second, so each
                                            ' inner range begins again at its own min.
                                            nbtot = -1
                                            For TFiC = Int(Composante.min(1)) To Int(Composante.max(1)) Step nbcompt1
                                                nbtot = nbtot + nbcompt1
                                                If Int(Composante.min(1)) = Int(Composante.max(1)) Then nbtot = 0
                                                CompY = Composante.min(1) + nbtot
                                                nbphi2 = -1
                                                For TFiC2 = Int(Composante.min(2)) To Int(Composante.max(2)) Step nbcompt1
                                                    nbphi2 = nbphi2 + nbcompt1
                                                    If Int(Composante.min(2)) = Int(Composante.max(2)) Then nbphi2 = 0
                                                    CompZ = Composante.min(2) + nbphi2
                                                    Cyl_Trace_Composante_Euler(CompX, CompY, CompZ, Composante, FScomp, SymboleSizeF, NameSizeF, UserBrush)
                                                Next
                                            Next
                                        Next
                                    Case 2
                                        ' Same triple loop as the case above; the section
                                        ' filtering happens inside Cyl_Trace_Composante_Euler.
                                        For TFiC1 = Int(Composante.min(0)) To Int(Composante.max(0)) Step nbcompt1
                                            nbkhi = nbkhi + nbcompt1
                                            If Int(Composante.min(0)) = Int(Composante.max(0)) Then nbkhi = 0
                                            CompX = Composante.min(0) + nbkhi
                                            nbtot = -1
                                            For TFiC = Int(Composante.min(1)) To Int(Composante.max(1)) Step nbcompt1
                                                nbtot = nbtot + nbcompt1
                                                If Int(Composante.min(1)) = Int(Composante.max(1)) Then nbtot = 0
                                                CompY = Composante.min(1) + nbtot
                                                nbphi2 = -1
                                                For TFiC2 = Int(Composante.min(2)) To Int(Composante.max(2)) Step nbcompt1
                                                    nbphi2 = nbphi2 + nbcompt1
                                                    If Int(Composante.min(2)) = Int(Composante.max(2)) Then nbphi2 = 0
                                                    CompZ = Composante.min(2) + nbphi2
                                                    Cyl_Trace_Composante_Euler(CompX, CompY, CompZ, Composante, FScomp, SymboleSizeF, NameSizeF, UserBrush)

                                                Next
                                            Next
                                        Next
                                End Select
                            End With
                        Else
                            ' A non-fibre component is a single orientation given directly in
                            ' degrees.
                            CompX = Composante.Euler(0)
                            CompY = Composante.Euler(1)
                            CompZ = Composante.Euler(2)
                            Cyl_Trace_Composante_Euler(CompX, CompY, CompZ, Composante, FScomp, SymboleSizeF, NameSizeF, UserBrush)
                        End If
                    End If
                Next
                If UserBrush IsNot Nothing Then UserBrush.Dispose()
                FScomp.Dispose()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Plots one orientation (p1, p0, p2 in degrees) and those of its crystal-symmetry images that
    ''' fall in the current section, as a symbol, name, dot and/or spread disc according to the
    ''' Affiche_Composantes_ flags.
    ''' </summary>
    Private Sub Cyl_Trace_Composante_Euler(ByRef p1 As Single, ByRef p0 As Single, ByRef p2 As Single, ByRef Composante As Texture_Component,
                                           ByRef FScomp As Font, ByRef SymbolSize As SizeF, ByRef NameSize As SizeF, ByRef brushcomp As SolidBrush)
        Dim TC(2, 2), TCsym(2, 2) As Single
        Dim fi1v, fiv, fi2v As Single
        Dim Nbpointssym As Integer
        ' Twenty slots per symmetry matrix; one matrix adds at most 4 points in case 1 and 7 in
        ' case 2, so the buffers cannot overflow.
        Dim TFiCT1(LesMatSyms.Rows.Count * 20 - 1), TFiCT(LesMatSyms.Rows.Count * 20 - 1), TFiCT2(LesMatSyms.Rows.Count * 20 - 1) As Single
        Dim Xecran, Yecran As Single
        Dim Ra As RectangleF
        Select Case Type_Coupe
            Case 0
            Case 1
                TC = EULER(p1 * rad, p0 * rad, p2 * rad)
                Dim Cpt, Cpt3 As Integer
                Nbpointssym = -1
                For Cpt = 0 To LesMatSyms.Rows.Count - 1
                    ' Applies symmetry matrix Cpt to TC and converts the result back to Euler
                    ' angles in degrees.
                    TCsym = MULTMATtable(TC, LesMatSyms, Cpt)
                    Dim Euler_courant1 As TripletEuler = MatToEul_local(TCsym)
                    fi1v = (Euler_courant1.fi1 * 180 / Math.PI)
                    fiv = (Euler_courant1.fi * 180 / Math.PI)
                    fi2v = (Euler_courant1.fi2 * 180 / Math.PI)
                    ' Section test for Type_Coupe 1: fi below Ang2_Limit, fi2 below Ang1_Limit,
                    ' and fi1, rounded to 0.01, within half a section thickness of Val_Ang0.
                    ' Val_Ang0 = 45 with Pas_Ang0 = 5 accepts 42.5 to 47.5.
                    If fiv < Ang2_Limit AndAlso fi2v < Ang1_Limit AndAlso Math.Abs(Math.Round(fi1v, 2) - Val_Ang0) <= Pas_Ang0 / 2 Then
                        Nbpointssym += 1
                        TFiCT1(Nbpointssym) = fi1v
                        TFiCT(Nbpointssym) = fiv
                        TFiCT2(Nbpointssym) = fi2v
                        ' A point on an edge (fi2 or fi within 0.001°) is also drawn at the
                        ' opposite edge value (+Ang1_Limit or +Ang2_Limit), and a point on both
                        ' edges also gets the combined copy, up to four points per image.
                        If Math.Abs(fi2v) <= 0.001 Then
                            Nbpointssym += 1
                            TFiCT1(Nbpointssym) = fi1v
                            TFiCT(Nbpointssym) = fiv
                            TFiCT2(Nbpointssym) = fi2v + Ang1_Limit
                        End If
                        If Math.Abs(fiv) <= 0.001 Then
                            Nbpointssym += 1
                            TFiCT1(Nbpointssym) = fi1v
                            TFiCT(Nbpointssym) = fiv + Ang2_Limit
                            TFiCT2(Nbpointssym) = fi2v
                        End If
                        If Math.Abs(fi2v) <= 0.001 And Math.Abs(fiv) <= 0.001 Then
                            Nbpointssym += 1
                            TFiCT1(Nbpointssym) = fi1v
                            TFiCT(Nbpointssym) = fiv + Ang2_Limit
                            TFiCT2(Nbpointssym) = fi2v + Ang1_Limit
                        End If
                    End If
                Next
                For Cpt = 0 To Nbpointssym
                    ' Radius fi·rayon/Ang2_Limit along polar angle fi2: with rayon = 200,
                    ' Ang2_Limit = 90, fi = 45 and fi2 = 0, the point lies 100 pixels left of (xm,
                    ' ym).
                    Xecran = xm - TFiCT(Cpt) * rayon / Ang2_Limit * Math.Cos(TFiCT2(Cpt) * rad)
                    Yecran = ym - TFiCT(Cpt) * rayon / Ang2_Limit * Math.Sin(TFiCT2(Cpt) * rad)
                    If Me.Affiche_Composantes_Symbol Then
                        Le_graphics.DrawString(Composante.Symbole, FScomp, brushcomp, Xecran - (SymbolSize.Width / 2), Yecran - (SymbolSize.Height / 2))
                    End If
                    If Me.Affiche_Composantes_Nom Then
                        ' The name is placed with its bottom-right corner on the point, while the
                        ' symbol is centred on it.
                        Le_graphics.DrawString(Composante.Nom, FScomp, brushcomp, Xecran - (NameSize.Width), Yecran - NameSize.Height)
                    End If
                    If Me.Affiche_Composantes_Points Then
                        Ra.X = Int(Xecran - Composantes_Taille / 2)
                        Ra.Y = Int(Yecran - Composantes_Taille / 2)
                        Ra.Width = Composantes_Taille
                        Ra.Height = Composantes_Taille
                        Le_graphics.FillEllipse(brushcomp, Ra)
                    End If
                    If Me.Affiche_Composantes_Spread Then
                        Ra.X = Int(Xecran - Composantes_Taille / 2)
                        Ra.Y = Int(Yecran - Composantes_Taille / 2)
                        Ra.Width = Composantes_Taille
                        Ra.Height = Composantes_Taille
                        Le_graphics.FillEllipse(brushcomp, Ra)
                        ' The spread disc has radius Spread·rayon/250 pixels (Spread = 10 with
                        ' rayon = 250 gives 10) and is painted with alpha 64 over the opaque dot.
                        Ra.X = Int(Xecran - Composante.Spread * rayon / 250)
                        Ra.Y = Int(Yecran - Composante.Spread * rayon / 250)
                        Ra.Height = Composante.Spread * 2 * rayon / 250
                        Ra.Width = Composante.Spread * 2 * rayon / 250
                        Using spreadBrush As New SolidBrush(Color.FromArgb(64, brushcomp.Color.R, brushcomp.Color.G, brushcomp.Color.B))
                            Le_graphics.FillEllipse(spreadBrush, Ra)
                        End Using
                    End If
                Next
            Case 2
                TC = EULER(p1 * rad, p0 * rad, p2 * rad)
                Dim coeff As Single
                Nbpointssym = -1
                Dim Cpt, Cpt3 As Integer
                For Cpt = 0 To LesMatSyms.Rows.Count - 1
                    TCsym = MULTMATtable(TC, LesMatSyms, Cpt)

                    Dim Euler_courant1 As TripletEuler = MatToEul_local(TCsym)
                    fi1v = (Euler_courant1.fi1 * 180 / Math.PI)
                    fiv = (Euler_courant1.fi * 180 / Math.PI)
                    fi2v = (Euler_courant1.fi2 * 180 / Math.PI)

                    ' The section test for Type_Coupe 2 mirrors case 1 with the roles swapped: fi1
                    ' is bounded by Ang1_Limit and fi2 is matched to Val_Ang0.
                    If (fiv < Ang2_Limit) AndAlso fi1v < Ang1_Limit AndAlso Math.Abs(Math.Round(fi2v, 2) - Val_Ang0) <= Pas_Ang0 / 2 Then
                        Nbpointssym += 1
                        TFiCT1(Nbpointssym) = fi1v
                        TFiCT(Nbpointssym) = fiv
                        TFiCT2(Nbpointssym) = fi2v
                        If Math.Abs(fi1v) <= 0.001 Then
                            Nbpointssym += 1
                            TFiCT1(Nbpointssym) = fi1v + Ang1_Limit
                            TFiCT(Nbpointssym) = fiv
                            TFiCT2(Nbpointssym) = fi2v
                        End If
                        If Math.Abs(fiv) <= 0.001 Then
                            Nbpointssym += 1
                            TFiCT1(Nbpointssym) = fi1v
                            TFiCT(Nbpointssym) = fiv + Ang2_Limit
                            TFiCT2(Nbpointssym) = fi2v
                        End If
                        If Math.Abs(fi1v) <= 0.001 And Math.Abs(fiv) <= 0.001 Then
                            Nbpointssym += 1
                            TFiCT1(Nbpointssym) = fi1v + Ang1_Limit
                            TFiCT(Nbpointssym) = fiv + Ang2_Limit
                            TFiCT2(Nbpointssym) = fi2v
                        End If
                        ' Sample-symmetry images are appended as computed, without the limit or
                        ' section test: one extra point for each monoclinic choice and three for
                        ' Orthorhombic, so at most 7 points per matrix with the edge copies.
                        Select Case Composante.Component_Sample_Symmetry
                            Case "Monoclinic / X"
                                Nbpointssym += 1
                                TFiCT1(Nbpointssym) = 360 - fi1v
                                TFiCT(Nbpointssym) = 90 - fiv
                                TFiCT2(Nbpointssym) = fi2v
                            Case "Monoclinic / Y"
                                Nbpointssym += 1
                                TFiCT1(Nbpointssym) = 180 - fi1v
                                TFiCT(Nbpointssym) = 90 - fiv
                                TFiCT2(Nbpointssym) = fi2v
                            Case "Monoclinic / Z"
                                Nbpointssym += 1
                                TFiCT1(Nbpointssym) = 180 + fi1v
                                TFiCT(Nbpointssym) = fiv
                                TFiCT2(Nbpointssym) = fi2v
                            Case "Orthorhombic"
                                Nbpointssym += 1
                                TFiCT1(Nbpointssym) = 180 + fi1v
                                TFiCT(Nbpointssym) = fiv
                                TFiCT2(Nbpointssym) = fi2v
                                Nbpointssym += 1
                                TFiCT1(Nbpointssym) = 180 - fi1v
                                TFiCT(Nbpointssym) = 90 - fiv
                                TFiCT2(Nbpointssym) = fi2v
                                Nbpointssym += 1
                                TFiCT1(Nbpointssym) = 360 - fi1v
                                TFiCT(Nbpointssym) = 90 - fiv
                                TFiCT2(Nbpointssym) = fi2v
                        End Select
                    End If

                Next
                For Cpt = 0 To Nbpointssym
                    ' Here fi1 is the polar angle; the radius rule is the same as in case 1.
                    Xecran = xm - TFiCT(Cpt) * rayon / Ang2_Limit * Math.Cos(TFiCT1(Cpt) * rad)
                    Yecran = ym - TFiCT(Cpt) * rayon / Ang2_Limit * Math.Sin(TFiCT1(Cpt) * rad)
                    If Affiche_Composantes_Symbol Then
                        Le_graphics.DrawString(Composante.Symbole, FScomp, brushcomp, Xecran - (SymbolSize.Width / 2), Yecran - (SymbolSize.Height / 2))
                    End If
                    If Affiche_Composantes_Nom Then
                        Le_graphics.DrawString(Composante.Nom, FScomp, brushcomp, Xecran - (NameSize.Width), Yecran - NameSize.Height)
                    End If
                    If Affiche_Composantes_Points Then
                        Ra.X = Int(Xecran - Composantes_Taille / 2)
                        Ra.Y = Int(Yecran - Composantes_Taille / 2)
                        Ra.Width = Composantes_Taille
                        Ra.Height = Composantes_Taille
                        Le_graphics.FillEllipse(brushcomp, Ra)
                    End If
                    If Affiche_Composantes_Spread Then
                        Ra.X = Int(Xecran - Composantes_Taille / 2)
                        Ra.Y = Int(Yecran - Composantes_Taille / 2)
                        Ra.Width = Composantes_Taille
                        Ra.Height = Composantes_Taille
                        Le_graphics.FillEllipse(brushcomp, Ra)
                        Ra.X = Int(Xecran - Composante.Spread * rayon / 250)
                        Ra.Y = Int(Yecran - Composante.Spread * rayon / 250)
                        Ra.Height = Composante.Spread * 2 * rayon / 250
                        Ra.Width = Composante.Spread * 2 * rayon / 250
                        Using spreadBrush As New SolidBrush(Color.FromArgb(64, brushcomp.Color.R, brushcomp.Color.G, brushcomp.Color.B))
                            Le_graphics.FillEllipse(spreadBrush, Ra)
                        End Using
                    End If
                Next
        End Select
    End Sub


    ''' <summary>
    ''' Draws each node of F_de_G as a coloured disc at its grid position in the polar plot.
    ''' </summary>
    Private Sub Cyl_Trace_Points()
        Dim Graduated_circle As Rectangle
        Dim Lightcolor As Color
        Dim ILight As UInt32

        Dim Xp, Yp, F As Single
        Dim B1, B2 As Integer
        Dim Couleurs(3) As Color
        Dim Valeurs(3) As Single
        Dim BrushLight As New SolidBrush(Lightcolor)
        Dim cy, cx As Single
        ' The rectangle's size is never below 2 pixels, but the centring below uses the unclamped
        ' Taille_Projection_Directe.
        Graduated_circle.Width = Math.Max(2, Taille_Projection_Directe)
        Graduated_circle.Height = Math.Max(2, Taille_Projection_Directe)
        Couleurs = Get_Colorbars_Structure(300, 100, colorbar_ODF.name, colorbar_ODF.Reverse, colorbar_ODF.custom_color1, colorbar_ODF.custom_color2, colorbar_ODF.mono_color, colorbar_ODF.progression_type).couleurs
        Valeurs = Get_Colorbars_Structure(300, 100, colorbar_ODF.name, colorbar_ODF.Reverse, colorbar_ODF.custom_color1, colorbar_ODF.custom_color2, colorbar_ODF.mono_color, colorbar_ODF.progression_type).intervals
        ' Same node counts as in Cyl_Trace_Fill; F_de_G is read with 1-based indices up to B1 and
        ' B2.
        B1 = Ang1_Limit / Pas_Ang1 + 1
        B2 = Ang2_Limit / Pas_Ang2 + 1

        With Me
            Dim I, i1, i2 As Integer
            For i1 = 1 To B1
                ' Node (i1, i2) sits at polar angle (i1 − 1)·Pas_Ang1 and radius (i2 − 1)·Pas_Ang2
                ' scaled by rayon/Ang2_Limit, so node (1, 1) lands on the centre (xm, ym).
                Xp = (i1 - 1) * Pas_Ang1
                For i2 = 1 To B2
                    Yp = (i2 - 1) * Pas_Ang2
                    F = Me.F_de_G(i1, i2)
                    ' The colour scale here runs from Levels(1) to Levels(Nb_Niveaux − 1).
                    BrushLight.Color = Map_colorbar(Levels(1), Levels(Nb_Niveaux - 1), F _
                                                    , Couleurs, Valeurs, colorbar_ODF.progression_type)
                    cx = xm - rayon * Yp / Ang2_Limit * Math.Cos(Xp * rad)
                    cy = ym - rayon * Yp / Ang2_Limit * Math.Sin(Xp * rad)
                    Graduated_circle.X = Int(cx - Taille_Projection_Directe / 2)
                    Graduated_circle.Y = Int(cy - Taille_Projection_Directe / 2)
                    Me.Le_graphics.FillEllipse(BrushLight, Graduated_circle)
                Next
            Next
        End With
    End Sub


End Class
