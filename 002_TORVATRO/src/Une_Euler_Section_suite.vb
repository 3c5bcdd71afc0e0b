' Draws the checked texture components of Les_Composantes as markers on one section of Euler-angle
' space, painted into Le_graphics. The placement uses the shared origin xm/ym, the scale rayon,
' the section value Val_Ang0 and the limits and steps Ang*_Limit and Pas_Ang*. A fibre component
' is expanded into steps of one between its min and max triplets and snapped to the section grid.
' A single orientation is combined with every pair of rows of the symmetry table from SymMatLoad
' and converted back to Euler triplets. Type_Coupe picks which angle is held near Val_Ang0 and
' which two become x and y. The Affiche_Composantes_* flags choose which markers are drawn at each
' accepted point: a centred symbol, a name, a solid disk and a translucent spread disk.
Imports TORVATRO.ModulepublicDeclarations
Partial Public Class Une_Euler_Section
    ''' <summary>
    ''' Reads all of its inputs from class and module state, so Le_graphics, the geometry fields and
    ''' the display flags must be set before the call. Besides drawing on Le_graphics, the only
    ''' field it assigns is LesMatSyms. The font is created and disposed within the call, and the
    ''' two brushes once per checked component.
    ''' </summary>
    Private Sub Trace_Composantes_old()
        Dim i As Single
        Dim j As Single
        Dim matoo(2, 2) As Single
        ' An empty list returns before the symmetry table is loaded or the font is created, so
        ' nothing needs disposing on that path.
        If Les_Composantes.Count < 1 Then
            Exit Sub
        End If
        ' The table is reloaded from the phase's crystal system on every call, so a change of
        ' La_Phase is picked up on the next redraw. Only the single-orientation branch reads it.
        LesMatSyms = SymMatLoad(La_Phase.SystemCrist)
        ' One font serves every string drawn in the call. Composantes_Taille is both the font size
        ' and the diameter of the solid point disks.
        Dim LeRoi As New Font(Composantes_FontName, Composantes_Taille, FontStyle.Regular)
        Dim x As Single
        Dim y As Single
        Dim taille As Single
        Dim euler1 As Single
        Dim euler2 As Single
        Dim euler3 As Single
        Dim LeTriplet As TripletEuler
        Dim LePoint As New Rectangle
        Dim soustraitfi1 As Single
        Dim soustraitfi As Single
        Dim TailleSym As SizeF
        Dim TailleSymDuNom As SizeF
        Dim brush_composante As SolidBrush
        Dim brush_spread As SolidBrush

        ' Components are drawn in list order, so a later component paints over an earlier one
        ' where their markers overlap.
        For Each LaComposante As Texture_Component In Les_Composantes
            ' Unchecked components are skipped entirely, and no brushes are created for them.
            If LaComposante.Checked Then
                ' The text is measured once per component because the strings and the font do not
                ' change inside the loops. The sizes are reused at every drawn point to centre the
                ' symbol and to offset the name.
                TailleSym = Le_graphics.MeasureString(LaComposante.Symbole, LeRoi)
                TailleSymDuNom = Le_graphics.MeasureString(LaComposante.Nom, LeRoi)
                brush_composante = New SolidBrush(LaComposante.Couleur)
                ' This brush has the component's colour at alpha 64 out of 255, about a quarter
                ' opaque, so the spread disk tints the plot without hiding the solid marker drawn
                ' beneath it.
                brush_spread = New SolidBrush(Color.FromArgb(64, brush_composante.Color.R, brush_composante.Color.G, brush_composante.Color.B))
                ' A fibre component is described by the ranges min..max of its three angles, and
                ' any other component by the single triplet in Euler.
                If LaComposante.Fibre Then
                    taille = Math.Max(Composantes_Taille / 4, 3)
                    Dim MatRot(2, 2) As Single
                    Dim Mat2(2, 2) As Single
                    Dim Mat0(2, 2) As Single
                    Dim i0 As Single
                    Dim i1 As Single
                    Dim i2 As Single
                    ' Boucle cristallographique
                    Dim LaboucleX As Integer = 1
                    ' The offset counters start at -1 so that the first increment inside each loop
                    ' gives 0, which makes the first angle equal to min itself.
                    i0 = -1
                    i1 = -1
                    i2 = -1
                    Dim Prop0fi1 As Single = Int(LaComposante.min(0))
                    Dim Prop0fi2 As Single = Int(LaComposante.max(0))
                    Dim Prop2fi1 As Single = Int(LaComposante.min(1))
                    Dim Prop2fi2 As Single = Int(LaComposante.max(1))
                    Dim Prop1fi1 As Single = Int(LaComposante.min(2))
                    Dim Prop1fi2 As Single = Int(LaComposante.max(2))
                    ' A Type_Coupe value other than 1 or 2 draws nothing for a fibre.
                    Select Case Type_Coupe
                        Case 1  ' Section 1-2 incrément sur phi1
                            ' The loop bounds are truncated with Int, but the angle drawn is min
                            ' plus a whole offset, so the fractional part of min is kept. For
                            ' example, min 10.5 and max 12.7 give three passes with euler1 = 10.5,
                            ' 11.5 and 12.5. If Int(max) is below Int(min), the body never runs
                            ' and nothing is drawn.
                            For k1 As Single = Int(LaComposante.min(0)) To Int(LaComposante.max(0)) Step LaboucleX
                                i0 = i0 + LaboucleX
                                ' When both bounds truncate to the same integer the loop runs
                                ' once, and the offset is forced to 0, which the increment already
                                ' gives on that single pass.
                                If Int(LaComposante.min(0)) = Int(LaComposante.max(0)) Then
                                    i0 = 0
                                End If
                                euler1 = LaComposante.min(0) + i0
                                ' i1 is reset to -1 before each inner loop, so every pass of the
                                ' outer loop walks the second range from its start again; i2 is
                                ' reset the same way below.
                                i1 = -1
                                For k2 As Single = Int(LaComposante.min(1)) To Int(LaComposante.max(1)) Step LaboucleX
                                    i1 = i1 + LaboucleX
                                    If Int(LaComposante.min(1)) = Int(LaComposante.max(1)) Then
                                        i1 = 0
                                    End If
                                    euler2 = LaComposante.min(1) + i1
                                    i2 = -1
                                    For k3 As Single = Int(LaComposante.min(2)) To Int(LaComposante.max(2)) Step LaboucleX
                                        i2 = i2 + LaboucleX
                                        If Int(LaComposante.min(2)) = Int(LaComposante.max(2)) Then
                                            i2 = 0
                                        End If
                                        euler3 = LaComposante.min(2) + i2
                                        ' The section value is read into soustraitfi on every
                                        ' innermost pass, and only the third angle is compared
                                        ' with it.
                                        soustraitfi = Val_Ang0
                                        ' In case 1 the first angle is bounded by Ang0_Limit and
                                        ' the second by Ang2_Limit, both strictly, so a value
                                        ' equal to a limit is not drawn.
                                        If euler2 < Ang2_Limit And euler1 < Ang0_Limit Then
                                            ' Only triplets whose third angle, rounded to two
                                            ' decimals, lies within 0.25 of Val_Ang0 belong to
                                            ' this section. Because the walk moves in whole steps
                                            ' from a fractional min, the test can reject every
                                            ' step: with min 0.5 and Val_Ang0 = 0 the distances
                                            ' are 0.5, 1.5 and so on, so nothing is drawn.
                                            If Math.Abs(Math.Round(CDbl(euler3), 2) - soustraitfi) < 0.25 Then
                                                ' Each angle is snapped to the nearest multiple of
                                                ' its grid step. With Pas_Ang1 = 5 and euler1 = 12:
                                                ' 12/5 + 0.5 = 2.9, Int gives 2, so i = 3 and x
                                                ' lands at xm + 2*5*rayon, the column for 10. The +1
                                                ' here and the (i - 1) below cancel, so i is a
                                                ' 1-based column index.
                                                i = Int(euler1 / Pas_Ang1 + 0.5) + 1
                                                j = Int(euler2 / Pas_Ang2 + 0.5) + 1
                                                ' rayon acts as pixels per degree, so a snapped
                                                ' angle a maps to xm + a*rayon. y grows downward, as
                                                ' GDI+ coordinates do.
                                                x = xm + (i - 1) * rayon * Pas_Ang1
                                                y = ym + (j - 1) * rayon * Pas_Ang2
                                                ' The symbol is centred on the point by subtracting
                                                ' half of its measured width and half of its
                                                ' measured height.
                                                If Affiche_Composantes_Symbol = True Then
                                                    Le_graphics.DrawString(LaComposante.Symbole, LeRoi, brush_composante, x - TailleSym.Width / 2, y - TailleSym.Height / 2)
                                                End If
                                                ' The name is shifted left and up by its whole
                                                ' measured size, so its bottom-right corner touches
                                                ' the point and the text sits above and to the left
                                                ' of the symbol.
                                                If Affiche_Composantes_Nom = True Then
                                                    Le_graphics.DrawString(LaComposante.Nom, LeRoi, brush_composante, x - TailleSymDuNom.Width, y - TailleSymDuNom.Height)
                                                End If
                                                ' LePoint is an integer Rectangle reused for every
                                                ' disk. Its X and Y are truncated with Int, so a
                                                ' disk of diameter Composantes_Taille is centred on
                                                ' the point to within a pixel.
                                                If Affiche_Composantes_Points = True Then
                                                    LePoint.X = Int(x - Composantes_Taille / 2)
                                                    LePoint.Y = Int(y - Composantes_Taille / 2)
                                                    LePoint.Width = Composantes_Taille
                                                    LePoint.Height = Composantes_Taille
                                                    Le_graphics.FillEllipse(brush_composante, LePoint)
                                                End If
                                                ' The spread option draws the solid disk again and
                                                ' then, over it, a translucent disk of radius
                                                ' Spread*rayon/250 around the same centre. With
                                                ' Spread = 5 and rayon = 100 the radius is 2 and the
                                                ' diameter 4 pixels. When Points is also on, the
                                                ' solid disk is painted twice.
                                                If Affiche_Composantes_Spread Then
                                                    LePoint.X = Int(x - Composantes_Taille / 2)
                                                    LePoint.Y = Int(y - Composantes_Taille / 2)
                                                    LePoint.Width = Composantes_Taille
                                                    LePoint.Height = Composantes_Taille
                                                    Le_graphics.FillEllipse(brush_composante, LePoint)
                                                    LePoint.X = Int(x - LaComposante.Spread * rayon / 250)
                                                    LePoint.Y = Int(y - LaComposante.Spread * rayon / 250)
                                                    ' Height and width receive Single values that are
                                                    ' converted to Integer on assignment, so a spread
                                                    ' diameter below half a pixel becomes 0.
                                                    LePoint.Height = LaComposante.Spread * 2 * rayon / 250
                                                    LePoint.Width = LaComposante.Spread * 2 * rayon / 250
                                                    Le_graphics.FillEllipse(brush_spread, LePoint)
                                                End If
                                            End If
                                        End If
                                    Next
                                Next
                            Next
                        Case 2 'section 1-3
                            ' Case 2 repeats the case 1 walk over the three ranges, with the same
                            ' offsets, the same section window and the same snapped placement.
                            For k1 As Single = Int(LaComposante.min(0)) To Int(LaComposante.max(0)) Step LaboucleX
                                i0 = i0 + LaboucleX
                                If Int(LaComposante.min(0)) = Int(LaComposante.max(0)) Then
                                    i0 = 0
                                End If
                                euler1 = LaComposante.min(0) + i0
                                i1 = -1
                                For k2 As Single = Int(LaComposante.min(1)) To Int(LaComposante.max(1)) Step LaboucleX
                                    i1 = i1 + LaboucleX
                                    If Int(LaComposante.min(1)) = Int(LaComposante.max(1)) Then
                                        i1 = 0
                                    End If
                                    euler2 = LaComposante.min(1) + i1
                                    i2 = -1
                                    For k3 As Single = Int(LaComposante.min(2)) To Int(LaComposante.max(2)) Step LaboucleX
                                        i2 = i2 + LaboucleX
                                        If Int(LaComposante.min(2)) = Int(LaComposante.max(2)) Then
                                            i2 = 0
                                        End If
                                        euler3 = LaComposante.min(2) + i2
                                        ' EULER takes radians, so each angle is scaled by pi/180
                                        ' before the call.
                                        MatRot = EULER(euler1 * Math.PI / 180, euler2 * Math.PI / 180, euler3 * Math.PI / 180)
                                        ' This double loop writes the transpose of MatRot into
                                        ' matoo: element (ir, jr) goes to (jr, ir).
                                        For ir As Integer = 0 To 2
                                            For jr As Integer = 0 To 2
                                                matoo(jr, ir) = MatRot(ir, jr)
                                            Next
                                        Next
                                        soustraitfi = Val_Ang0
                                        ' Here the first angle is bounded by Ang1_Limit rather
                                        ' than Ang0_Limit. Everything that follows matches case 1.
                                        If euler2 < Ang2_Limit And euler1 < Ang1_Limit Then
                                            If Math.Abs(Math.Round(CDbl(euler3), 2) - soustraitfi) < 0.25 Then
                                                i = Int(euler1 / Pas_Ang1 + 0.5) + 1
                                                j = Int(euler2 / Pas_Ang2 + 0.5) + 1
                                                x = xm + (i - 1) * rayon * Pas_Ang1
                                                y = ym + (j - 1) * rayon * Pas_Ang2
                                                If Affiche_Composantes_Symbol = True Then
                                                    Le_graphics.DrawString(LaComposante.Symbole, LeRoi, brush_composante, x - TailleSym.Width / 2, y - TailleSym.Height / 2)
                                                End If
                                                If Affiche_Composantes_Nom = True Then
                                                    Le_graphics.DrawString(LaComposante.Nom, LeRoi, brush_composante, x - TailleSymDuNom.Width, y - TailleSymDuNom.Height)
                                                End If
                                                If Affiche_Composantes_Points = True Then
                                                    LePoint.X = Int(x - Composantes_Taille / 2)
                                                    LePoint.Y = Int(y - Composantes_Taille / 2)
                                                    LePoint.Width = Composantes_Taille
                                                    LePoint.Height = Composantes_Taille
                                                    Le_graphics.FillEllipse(brush_composante, LePoint)
                                                End If
                                                If Affiche_Composantes_Spread Then
                                                    LePoint.X = Int(x - Composantes_Taille / 2)
                                                    LePoint.Y = Int(y - Composantes_Taille / 2)
                                                    LePoint.Width = Composantes_Taille
                                                    LePoint.Height = Composantes_Taille
                                                    Le_graphics.FillEllipse(brush_composante, LePoint)
                                                    LePoint.X = Int(x - LaComposante.Spread * rayon / 250)
                                                    LePoint.Y = Int(y - LaComposante.Spread * rayon / 250)
                                                    LePoint.Height = LaComposante.Spread * 2 * rayon / 250
                                                    LePoint.Width = LaComposante.Spread * 2 * rayon / 250
                                                    Le_graphics.FillEllipse(brush_spread, LePoint)
                                                End If
                                            End If
                                        End If
                                    Next
                                Next
                            Next
                    End Select
                Else
                    'traitement de la non fibre
                    '***************************
                    Dim matoe(2, 2) As Single
                    Dim matol(2, 2) As Single
                    Dim Mat0(2, 2) As Single
                    ' The single orientation is read from Euler(0..2) and converted to radians for
                    ' EULER, as in the fibre branch.
                    euler1 = LaComposante.Euler(0)
                    euler2 = LaComposante.Euler(1)
                    euler3 = LaComposante.Euler(2)
                    matoe = EULER(euler1 * Math.PI / 180, euler2 * Math.PI / 180, euler3 * Math.PI / 180)
                    ' Every row of the symmetry table is combined with the orientation matrix, and
                    ' then every row again with the transposed product, so a table of N rows
                    ' yields N*N candidate triplets per component. With 24 rows that is 576
                    ' conversions and range tests. An empty table draws nothing for this
                    ' component.
                    For isym = 0 To LesMatSyms.Rows.Count - 1
                        matol = MULTMATtable(matoe, LesMatSyms, isym)
                        ' The product is transposed into matoo before the second pass, so the
                        ' second MULTMATtable call acts on the transposed matrix rather than on
                        ' matol as returned.
                        For jj As Integer = 0 To 2
                            For ii As Integer = 0 To 2
                                matoo(ii, jj) = matol(jj, ii)
                            Next
                        Next
                        For isym2 = 0 To LesMatSyms.Rows.Count - 1
                            matol = MULTMATtable(matoo, LesMatSyms, isym2)
                            ' MatToEul's angles are turned back to degrees because they are
                            ' compared with the limits and the section value and scaled by rayon
                            ' like the fibre angles. These assignments overwrite euler1..3 for
                            ' every candidate, which is why the in-place shifts and resets to 0
                            ' further down do not carry over to the next candidate.
                            LeTriplet = MatToEul(matol)
                            euler1 = LeTriplet.fi1 * 180 / Math.PI
                            euler2 = LeTriplet.fi * 180 / Math.PI
                            euler3 = LeTriplet.fi2 * 180 / Math.PI

                            ' Boucle cristallographique
                            Select Case Type_Coupe
                                Case 1
                                    ' Case 1 holds the first angle near Val_Ang0 and plots the
                                    ' third angle along x and the second along y.
                                    soustraitfi1 = Val_Ang0
                                    ' Both plotted angles are rounded to two decimals and must be
                                    ' strictly below their limits, so a value equal to Ang1_Limit
                                    ' or Ang2_Limit is rejected here. Such edge positions are
                                    ' reached only through the zero-edge copies below.
                                    If Math.Round(CDbl(euler2), 2) < Ang2_Limit And Math.Round(CDbl(euler3), 2) < Ang1_Limit Then
                                        ' The first angle must lie within half a section step of
                                        ' Val_Ang0. With Pas_Ang0 = 5 and Val_Ang0 = 30, values
                                        ' from 27.5 to 32.5 are kept.
                                        If Math.Abs(Math.Round(CDbl(euler1), 2) - soustraitfi1) <=
                                                Pas_Ang0 / 2 Then
                                            ' Unlike the fibre branch, there is no grid snapping
                                            ' here: the point is placed at its exact angles,
                                            ' scaled by rayon.
                                            x = xm + rayon * euler3
                                            y = ym + rayon * euler2
                                            If Affiche_Composantes_Symbol = True Then
                                                Le_graphics.DrawString(LaComposante.Symbole, LeRoi, brush_composante, x - TailleSym.Width / 2, y - TailleSym.Height / 2)
                                            End If
                                            If Affiche_Composantes_Nom = True Then
                                                Le_graphics.DrawString(LaComposante.Nom, LeRoi, brush_composante, x - TailleSymDuNom.Width, y - TailleSymDuNom.Height)
                                            End If
                                            If Affiche_Composantes_Points = True Then
                                                LePoint.X = Int(x - Composantes_Taille / 2)
                                                LePoint.Y = Int(y - Composantes_Taille / 2)
                                                LePoint.Width = Composantes_Taille
                                                LePoint.Height = Composantes_Taille
                                                Le_graphics.FillEllipse(brush_composante, LePoint)
                                            End If
                                            If Affiche_Composantes_Spread = True Then
                                                LePoint.X = Int(x - Composantes_Taille / 2)
                                                LePoint.Y = Int(y - Composantes_Taille / 2)
                                                LePoint.Width = Composantes_Taille
                                                LePoint.Height = Composantes_Taille
                                                Le_graphics.FillEllipse(brush_composante, LePoint)
                                                LePoint.X = Int(x - LaComposante.Spread * rayon / 250)
                                                LePoint.Y = Int(y - LaComposante.Spread * rayon / 250)
                                                LePoint.Height = LaComposante.Spread * 2 * rayon / 250
                                                LePoint.Width = LaComposante.Spread * 2 * rayon / 250
                                                Le_graphics.FillEllipse(brush_spread, LePoint)
                                            End If
                                            ' On place juste un petit disque

                                            If Math.Abs(euler3) <= 0.001 Then
                                                euler3 = euler3 + Ang1_Limit
                                                x = xm + rayon * euler3
                                                y = ym + rayon * euler2
                                                If Affiche_Composantes_Symbol = True Then
                                                    Le_graphics.DrawString(LaComposante.Symbole, LeRoi, brush_composante, x - TailleSym.Width / 2, y - TailleSym.Height / 2)
                                                End If
                                                If Affiche_Composantes_Nom = True Then
                                                    Le_graphics.DrawString(LaComposante.Nom, LeRoi, brush_composante, x - TailleSymDuNom.Width, y - TailleSymDuNom.Height)
                                                End If
                                                If Affiche_Composantes_Points = True Then
                                                    LePoint.X = Int(x - Composantes_Taille / 2)
                                                    LePoint.Y = Int(y - Composantes_Taille / 2)
                                                    LePoint.Width = Composantes_Taille
                                                    LePoint.Height = Composantes_Taille
                                                    Le_graphics.FillEllipse(brush_composante, LePoint)
                                                End If
                                                If Affiche_Composantes_Spread = True Then
                                                    LePoint.X = Int(x - Composantes_Taille / 2)
                                                    LePoint.Y = Int(y - Composantes_Taille / 2)
                                                    LePoint.Width = Composantes_Taille
                                                    LePoint.Height = Composantes_Taille
                                                    Le_graphics.FillEllipse(brush_composante, LePoint)
                                                    LePoint.X = Int(x - LaComposante.Spread * rayon / 250)
                                                    LePoint.Y = Int(y - LaComposante.Spread * rayon / 250)
                                                    LePoint.Height = LaComposante.Spread * 2 * rayon / 250
                                                    LePoint.Width = LaComposante.Spread * 2 * rayon / 250
                                                    Le_graphics.FillEllipse(brush_spread, LePoint)
                                                End If
                                                euler3 = 0
                                            End If
                                            ' This repeats along y in the same way. If euler3 was
                                            ' just reset, the copy is drawn at x = xm. For a point
                                            ' at the origin the sequence gives the original, then
                                            ' (Ang1_Limit, ~0), then (0, Ang2_Limit), and the
                                            ' block below adds the far corner.
                                            If Math.Abs(euler2) <= 0.001 Then
                                                euler2 = euler2 + Ang2_Limit
                                                x = xm + rayon * euler3
                                                y = ym + rayon * euler2
                                                If Affiche_Composantes_Symbol = True Then
                                                    Le_graphics.DrawString(LaComposante.Symbole, LeRoi, brush_composante, x - TailleSym.Width / 2, y - TailleSym.Height / 2)
                                                End If
                                                If Affiche_Composantes_Nom = True Then
                                                    Le_graphics.DrawString(LaComposante.Nom, LeRoi, brush_composante, x - TailleSymDuNom.Width, y - TailleSymDuNom.Height)
                                                End If
                                                If Affiche_Composantes_Points = True Then
                                                    LePoint.X = Int(x - Composantes_Taille / 2)
                                                    LePoint.Y = Int(y - Composantes_Taille / 2)
                                                    LePoint.Width = Composantes_Taille
                                                    LePoint.Height = Composantes_Taille
                                                    Le_graphics.FillEllipse(brush_composante, LePoint)
                                                End If

                                                If Affiche_Composantes_Spread = True Then
                                                    LePoint.X = Int(x - Composantes_Taille / 2)
                                                    LePoint.Y = Int(y - Composantes_Taille / 2)
                                                    LePoint.Width = Composantes_Taille
                                                    LePoint.Height = Composantes_Taille
                                                    Le_graphics.FillEllipse(brush_composante, LePoint)
                                                    LePoint.X = Int(x - LaComposante.Spread * rayon / 250)
                                                    LePoint.Y = Int(y - LaComposante.Spread * rayon / 250)
                                                    LePoint.Height = LaComposante.Spread * 2 * rayon / 250
                                                    LePoint.Width = LaComposante.Spread * 2 * rayon / 250
                                                    Le_graphics.FillEllipse(brush_spread, LePoint)
                                                End If
                                                euler2 = 0
                                            End If
                                        End If
                                        ' This corner test lies outside the section test above, so
                                        ' it runs for any candidate that passed the range test,
                                        ' whatever its distance from Val_Ang0. When the blocks
                                        ' above ran for a point near the origin, their resets to
                                        ' exactly 0 make this test succeed, and the point is drawn
                                        ' at (Ang1_Limit, Ang2_Limit).
                                        If Math.Abs(euler3) <= 0.001 And Math.Abs(euler2) <= 0.001 Then
                                            euler3 = euler3 + Ang1_Limit
                                            euler2 = euler2 + Ang2_Limit
                                            x = xm + rayon * euler3
                                            y = ym + rayon * euler2
                                            If Affiche_Composantes_Symbol = True Then
                                                Le_graphics.DrawString(LaComposante.Symbole, LeRoi, brush_composante, x - TailleSym.Width / 2, y - TailleSym.Height / 2)
                                            End If
                                            If Affiche_Composantes_Nom = True Then
                                                Le_graphics.DrawString(LaComposante.Nom, LeRoi, brush_composante, x - TailleSymDuNom.Width, y - TailleSymDuNom.Height)
                                            End If
                                            If Affiche_Composantes_Points = True Then
                                                LePoint.X = Int(x - Composantes_Taille / 2)
                                                LePoint.Y = Int(y - Composantes_Taille / 2)
                                                LePoint.Width = Composantes_Taille
                                                LePoint.Height = Composantes_Taille
                                                Le_graphics.FillEllipse(brush_composante, LePoint)
                                            End If
                                            If Affiche_Composantes_Spread = True Then
                                                LePoint.X = Int(x - Composantes_Taille / 2)
                                                LePoint.Y = Int(y - Composantes_Taille / 2)
                                                LePoint.Width = Composantes_Taille
                                                LePoint.Height = Composantes_Taille
                                                Le_graphics.FillEllipse(brush_composante, LePoint)
                                                LePoint.X = Int(x - LaComposante.Spread * rayon / 250)
                                                LePoint.Y = Int(y - LaComposante.Spread * rayon / 250)
                                                LePoint.Height = LaComposante.Spread * 2 * rayon / 250
                                                LePoint.Width = LaComposante.Spread * 2 * rayon / 250
                                                Le_graphics.FillEllipse(brush_spread, LePoint)
                                            End If
                                            ' on place juste un petit disque
                                            euler3 = 0
                                            euler2 = 0
                                        End If

                                    End If
                                ' Case 2 holds the third angle near Val_Ang0 and plots the first
                                ' angle along x and the second along y.
                                Case 2
                                    soustraitfi = Val_Ang0
                                    ' Unlike case 1, both bounds here use <=, so a rounded angle
                                    ' equal to its limit is drawn directly and can also be reached
                                    ' by a zero-edge copy.
                                    If Math.Round(CDbl(euler2), 2) <= Ang2_Limit And Math.Round(CDbl(euler1), 2) <= Ang1_Limit Then
                                        ' The same half-step window as in case 1 is applied, this
                                        ' time to the third angle.
                                        If Math.Abs(Math.Round(CDbl(euler3), 2) - soustraitfi) <=
                                                Pas_Ang0 / 2 Then
                                            x = xm + rayon * euler1
                                            y = ym + rayon * euler2
                                            If Affiche_Composantes_Symbol = True Then
                                                Le_graphics.DrawString(LaComposante.Symbole, LeRoi, brush_composante, x - TailleSym.Width / 2, y - TailleSym.Height / 2)
                                            End If
                                            If Affiche_Composantes_Nom = True Then
                                                Le_graphics.DrawString(LaComposante.Nom, LeRoi, brush_composante, x - TailleSymDuNom.Width, y - TailleSymDuNom.Height)
                                            End If
                                            If Affiche_Composantes_Points = True Then
                                                LePoint.X = Int(x - Composantes_Taille / 2)
                                                LePoint.Y = Int(y - Composantes_Taille / 2)
                                                LePoint.Width = Composantes_Taille
                                                LePoint.Height = Composantes_Taille
                                                Le_graphics.FillEllipse(brush_composante, LePoint)
                                            End If
                                            If Affiche_Composantes_Spread = True Then
                                                LePoint.X = Int(x - Composantes_Taille / 2)
                                                LePoint.Y = Int(y - Composantes_Taille / 2)
                                                LePoint.Width = Composantes_Taille
                                                LePoint.Height = Composantes_Taille
                                                Le_graphics.FillEllipse(brush_composante, LePoint)
                                                LePoint.X = Int(x - LaComposante.Spread * rayon / 250)
                                                LePoint.Y = Int(y - LaComposante.Spread * rayon / 250)
                                                LePoint.Height = LaComposante.Spread * 2 * rayon / 250
                                                LePoint.Width = LaComposante.Spread * 2 * rayon / 250
                                                Le_graphics.FillEllipse(brush_spread, LePoint)
                                            End If
                                            ' On place juste un petit disque

                                            If Math.Abs(euler1) <= 0.001 Then
                                                euler1 = euler1 + Ang1_Limit
                                                x = xm + rayon * euler1
                                                y = ym + rayon * euler2
                                                If Affiche_Composantes_Symbol = True Then
                                                    Le_graphics.DrawString(LaComposante.Symbole, LeRoi, brush_composante, x - TailleSym.Width / 2, y - TailleSym.Height / 2)
                                                End If
                                                If Affiche_Composantes_Nom = True Then
                                                    Le_graphics.DrawString(LaComposante.Nom, LeRoi, brush_composante, x - TailleSymDuNom.Width, y - TailleSymDuNom.Height)
                                                End If
                                                If Affiche_Composantes_Points = True Then
                                                    LePoint.X = Int(x - Composantes_Taille / 2)
                                                    LePoint.Y = Int(y - Composantes_Taille / 2)
                                                    LePoint.Width = Composantes_Taille
                                                    LePoint.Height = Composantes_Taille
                                                    Le_graphics.FillEllipse(brush_composante, LePoint)
                                                End If

                                                If Affiche_Composantes_Spread = True Then
                                                    LePoint.X = Int(x - Composantes_Taille / 2)
                                                    LePoint.Y = Int(y - Composantes_Taille / 2)
                                                    LePoint.Width = Composantes_Taille
                                                    LePoint.Height = Composantes_Taille
                                                    Le_graphics.FillEllipse(brush_composante, LePoint)
                                                    LePoint.X = Int(x - LaComposante.Spread * rayon / 250)
                                                    LePoint.Y = Int(y - LaComposante.Spread * rayon / 250)
                                                    LePoint.Height = LaComposante.Spread * 2 * rayon / 250
                                                    LePoint.Width = LaComposante.Spread * 2 * rayon / 250
                                                    Le_graphics.FillEllipse(brush_spread, LePoint)
                                                End If
                                                euler1 = 0
                                            End If
                                            If Math.Abs(euler2) <= 0.001 Then
                                                euler2 = euler2 + Ang2_Limit
                                                x = xm + rayon * euler1
                                                y = ym + rayon * euler2
                                                If Affiche_Composantes_Symbol = True Then
                                                    Le_graphics.DrawString(LaComposante.Symbole, LeRoi, brush_composante, x - TailleSym.Width / 2, y - TailleSym.Height / 2)
                                                End If
                                                If Affiche_Composantes_Nom = True Then
                                                    Le_graphics.DrawString(LaComposante.Nom, LeRoi, brush_composante, x - TailleSymDuNom.Width, y - TailleSymDuNom.Height)
                                                End If
                                                If Affiche_Composantes_Points = True Then
                                                    LePoint.X = Int(x - Composantes_Taille / 2)
                                                    LePoint.Y = Int(y - Composantes_Taille / 2)
                                                    LePoint.Width = Composantes_Taille
                                                    LePoint.Height = Composantes_Taille
                                                    Le_graphics.FillEllipse(brush_composante, LePoint)
                                                End If
                                                If Affiche_Composantes_Spread = True Then
                                                    LePoint.X = Int(x - Composantes_Taille / 2)
                                                    LePoint.Y = Int(y - Composantes_Taille / 2)
                                                    LePoint.Width = Composantes_Taille
                                                    LePoint.Height = Composantes_Taille
                                                    Le_graphics.FillEllipse(brush_composante, LePoint)
                                                    LePoint.X = Int(x - LaComposante.Spread * rayon / 250)
                                                    LePoint.Y = Int(y - LaComposante.Spread * rayon / 250)
                                                    LePoint.Height = LaComposante.Spread * 2 * rayon / 250
                                                    LePoint.Width = LaComposante.Spread * 2 * rayon / 250
                                                    Le_graphics.FillEllipse(brush_spread, LePoint)
                                                End If
                                                euler2 = 0

                                            End If
                                            ' Unlike case 1, the corner test here sits inside the
                                            ' section test, so a candidate near the origin gets
                                            ' its far-corner copy only when its third angle is
                                            ' within half a step of Val_Ang0.
                                            If Math.Abs(euler1) <= 0.001 And Math.Abs(euler2) <= 0.001 Then
                                                euler1 = euler1 + Ang1_Limit
                                                euler2 = euler2 + Ang2_Limit
                                                x = xm + rayon * euler1
                                                y = ym + rayon * euler2
                                                If Affiche_Composantes_Symbol = True Then
                                                    Le_graphics.DrawString(LaComposante.Symbole, LeRoi, brush_composante, x - TailleSym.Width / 2, y - TailleSym.Height / 2)
                                                End If
                                                If Affiche_Composantes_Nom = True Then
                                                    Le_graphics.DrawString(LaComposante.Nom, LeRoi, brush_composante, x - TailleSymDuNom.Width, y - TailleSymDuNom.Height)
                                                End If
                                                If Affiche_Composantes_Points = True Then
                                                    LePoint.X = Int(x - Composantes_Taille / 2)
                                                    LePoint.Y = Int(y - Composantes_Taille / 2)
                                                    LePoint.Width = Composantes_Taille
                                                    LePoint.Height = Composantes_Taille
                                                    Le_graphics.FillEllipse(brush_composante, LePoint)
                                                End If
                                                If Affiche_Composantes_Spread = True Then
                                                    LePoint.X = Int(x - Composantes_Taille / 2)
                                                    LePoint.Y = Int(y - Composantes_Taille / 2)
                                                    LePoint.Width = Composantes_Taille
                                                    LePoint.Height = Composantes_Taille
                                                    Le_graphics.FillEllipse(brush_composante, LePoint)
                                                    LePoint.X = Int(x - LaComposante.Spread * rayon / 250)
                                                    LePoint.Y = Int(y - LaComposante.Spread * rayon / 250)
                                                    LePoint.Height = LaComposante.Spread * 2 * rayon / 250
                                                    LePoint.Width = LaComposante.Spread * 2 * rayon / 250
                                                    Le_graphics.FillEllipse(brush_spread, LePoint)
                                                End If
                                                ' on place juste un petit disque
                                                euler1 = 0
                                                euler2 = 0
                                            End If
                                        End If
                                    End If

                            End Select


                        Next

                    Next


                End If


                ' Both brushes are disposed once per checked component, after every branch has
                ' finished drawing with them. They are created only inside the Checked test, so
                ' unchecked components need no disposal.
                brush_spread.Dispose()
                brush_composante.Dispose()
            End If
        Next
        ' The font is disposed once, after every component has been drawn.
        LeRoi.Dispose()

    End Sub
End Class
