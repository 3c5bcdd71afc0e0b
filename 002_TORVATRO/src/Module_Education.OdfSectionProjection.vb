' Builds a small set of discrete crystal orientations and draws each one, with all of its
' symmetry-equivalent positions, as filled discs on sections cut through Euler space.
' Make_odf_section fills the shared orientation arrays of lo_ODF_Sections in radians from the
' form's spin boxes, then calls Prepare_Sections_Direct_Proj to rebuild the list of sections, one
' per step of the angle held constant. Read_Plot_Param_ODF copies the form's plot settings into
' one section, and Quel_Rayon stores that section's origin and pixels-per-degree scale.
' Trace_Projection_Directe relies on that origin and scale to place every disc, and reads its
' symmetry operators from la_phase_courante.
Imports TORVATRO.ModulepublicDeclarations
Imports TORVATRO.Public_Functions
Imports System.Drawing.Drawing2D

Partial Public Class Module_Education
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws each stored orientation on one section. It first refreshes the symmetry matrices of
    ''' the current phase. For every orientation it rebuilds the rotation matrix, applies every
    ''' symmetry operator, and converts the result back to Euler angles in degrees. It then draws a
    ''' disc wherever the equivalent orientation lies on this section, using the origin xm, ym and
    ''' scale rayon set beforehand.
    ''' </summary>
    Private Sub Trace_Projection_Directe(ByRef uneul As Une_Euler_Section)
        Dim cosphi1 As Single
        Dim sinphi1 As Single
        Dim cosphi2 As Single
        Dim sinphi2 As Single
        Dim cosphi As Single
        Dim sinphi As Single
        Dim Rphi1(,) As Single
        Dim Rphi2(,) As Single
        Dim RREF(,) As Single
        Dim RTemp(,) As Single
        Dim Phi1 As Single
        Dim phi As Single
        Dim Phi2 As Single
        Dim Ang1Disp As Single
        Dim i As Integer
        Dim SymOp As Integer
        Dim NumOp As Integer
        Dim xp As Single
        Dim yp As Single
        Dim theta As Single
        Dim Eul As TripletEuler
        Dim posA As Rectangle
        Dim LaCouleur As Color
        Dim uneBrush As SolidBrush
        Dim Theta0 As Single
        Dim Phi0 As Single
        ReDim Rphi1(2, 2)
        ReDim RREF(2, 2)
        ReDim RTemp(2, 2)
        ReDim Rphi2(2, 2)

        ' No orientation arrays yet means Make_odf_section has not run, so nothing is drawn and no
        ' message is shown.
        If lo_ODF_Sections.Euler_Phi Is Nothing Then Exit Sub

        NumOp = lo_ODF_Sections.Euler_Phi.Length
        If NumOp < 1 Then
            MsgBox("No data to display.")
            Exit Sub
        End If

        'changement de representation pour les matrices de cristal sans symétrie translatoire
        la_phase_courante.LesMatSyms(0) = matrices_de_sym(la_phase_courante)


        ' The disc is a square bounding box of Taille_Projection_Directe pixels, so every marker
        ' has the same diameter whatever the scale.
        posA.Width = uneul.Taille_Projection_Directe
        posA.Height = uneul.Taille_Projection_Directe

        ' Colours are indexed by orientation number. Entry 0, the reference orientation, is
        ' green-yellow and entries 1 to 9999 are orange-red, matching the Color_Map that
        ' Make_odf_section fills. Entry 10000 keeps the default colour.
        ReDim uneul.Couleurs(10000)

        uneul.Couleurs(0) = Color.GreenYellow
        For i = 1 To 9999
            uneul.Couleurs(i) = Color.OrangeRed
        Next i

        For i = 0 To NumOp - 1

            Phi1 = lo_ODF_Sections.Euler_Phi1(i)
            phi = lo_ODF_Sections.Euler_Phi(i)
            Phi2 = lo_ODF_Sections.Euler_Phi2(i)
            ' The stored angles are in radians, as Make_odf_section writes them, so they go
            ' straight into the matrix builder.
            RREF = (EULER(Phi1, phi, Phi2))
            LaCouleur = uneul.Couleurs(i)
            uneBrush = New SolidBrush(LaCouleur)

            ' Every row of the symmetry table is one operator, so a phase with 24 operators yields
            ' 24 candidate positions per orientation.
            For SymOp = 0 To la_phase_courante.LesMatSyms(0).Rows.Count() - 1

                RTemp = (MULTMATtable(RREF, la_phase_courante.LesMatSyms(0), SymOp))
                'passage en euler puis en degres
                Eul = MatToEul_local(RTemp)
                ' Converted to degrees because the limits, Val_Ang0 and Pas_Ang0 are all in
                ' degrees.
                Phi1 = Eul.fi1 * 180 / Math.PI
                phi = Eul.fi * 180 / Math.PI
                Phi2 = Eul.fi2 * 180 / Math.PI


                ' Type_Coupe selects which Euler angle the section holds constant. Case 0 holds
                ' phi and plots Phi1 against Phi2, case 1 holds Phi1 and plots Phi2 against phi,
                ' and case 2 holds Phi2 and plots Phi1 against phi.
                Select Case uneul.Type_Coupe

                    Case 0
                        Theta0 = uneul.Val_Ang0
                        ' The rounding to two decimals makes nearly-equal values fall on the
                        ' boundary. With Ang1_Limit = 90, a Phi1 of 89.996 rounds to 90.00 and
                        ' fails the strict test, so it is not drawn.
                        If Math.Round(Phi2, 2) < uneul.Ang2_Limit And Math.Round(Phi1, 2) < uneul.Ang1_Limit Then
                            ' The section accepts orientations within half a step of its constant
                            ' angle. With Theta0 = 15 and Pas_Ang0 = 5, any phi from 12.5 to 17.5
                            ' is drawn on this section.
                            If (Math.Abs(Math.Round(phi, 2) - Theta0) <= (uneul.Pas_Ang0 / 2)) Then
                                xp = uneul.xm + uneul.rayon * Phi1
                                yp = uneul.ym + uneul.rayon * Phi2
                                ' Subtracting half the marker size centres the disc on the
                                ' computed point rather than placing its top-left corner there.
                                posA.X = CType(Int(xp - uneul.Taille_Projection_Directe / 2), Integer)
                                posA.Y = CType(Int(yp - uneul.Taille_Projection_Directe / 2), Integer)
                                uneul.Le_graphics.FillEllipse(uneBrush, posA)

                                ' At phi = 0, Phi1 and Phi2 rotate about the same axis, so only
                                ' their sum fixes the orientation. Every pair (Ang1Disp - theta,
                                ' theta) is the same orientation and is drawn as a line of discs.
                                If (Math.Abs(Theta0) <= 0.001) Then

                                    'coupe à théta = 0 on complete
                                    Ang1Disp = Phi1
                                    ' theta advances by 1 degree. For Phi1 = 40 the points are
                                    ' (40,0), (39,1) and so on, and drawing stops once Phi1 is no
                                    ' longer positive.
                                    For theta = 0 To uneul.Ang2_Limit
                                        Phi1 = Ang1Disp - theta
                                        Phi2 = theta
                                        'est ce que l'on trace la symtrique?
                                        If (Phi1 > 0) Then
                                            xp = uneul.xm + uneul.rayon * Phi1
                                            yp = uneul.ym + uneul.rayon * Phi2
                                            posA.X = CType(Int(xp - uneul.Taille_Projection_Directe / 2), Integer)
                                            posA.Y = CType(Int(yp - uneul.Taille_Projection_Directe / 2), Integer)
                                            uneul.Le_graphics.FillEllipse(uneBrush, posA)
                                        End If
                                    Next


                                    'troisieme symmetrique : theta=0 au del de 360°
                                    Ang1Disp = Phi1 + 360
                                    ' The same line is repeated with Phi1 shifted by 360, starting
                                    ' from the Phi1 left by the previous loop, so that points
                                    ' wrapping past zero reappear. Only points with 0 < Phi1 <=
                                    ' 360 are drawn, and these are not checked against Ang1_Limit.
                                    For theta = 0 To uneul.Ang2_Limit
                                        Phi1 = Ang1Disp - theta
                                        Phi2 = theta
                                        'est ce que l'on trace la symtrique?
                                        If (Math.Abs(Phi1) <= 360) Then
                                            If (Phi1 > 0) Then
                                                xp = uneul.xm + uneul.rayon * Phi1
                                                yp = uneul.ym + uneul.rayon * Phi2
                                                posA.X = CType(Int(xp - uneul.Taille_Projection_Directe / 2), Integer)
                                                posA.Y = CType(Int(yp - uneul.Taille_Projection_Directe / 2), Integer)
                                                uneul.Le_graphics.FillEllipse(uneBrush, posA)
                                            End If
                                        End If
                                    Next
                                End If
                            End If
                        End If
                    ' Constant-Phi1 section: horizontal position comes from Phi2 and vertical from
                    ' phi, with strict limits as in case 0.
                    Case 1
                        Theta0 = uneul.Val_Ang0
                        If Math.Round(phi, 2) < uneul.Ang2_Limit And Math.Round(Phi2, 2) < uneul.Ang1_Limit Then
                            ' Only the main disc depends on the half-step match. The phi near 0
                            ' block below runs whenever the limit test passes.
                            If (Math.Abs(Math.Round(Phi1, 2) - Theta0) <= (uneul.Pas_Ang0 / 2)) Then

                                xp = uneul.xm + uneul.rayon * Phi2
                                yp = uneul.ym + uneul.rayon * phi
                                posA.X = CType(Int(xp - uneul.Taille_Projection_Directe / 2), Integer)
                                posA.Y = CType(Int(yp - uneul.Taille_Projection_Directe / 2), Integer)
                                uneul.Le_graphics.FillEllipse(uneBrush, posA)
                            End If

                            ' At phi near 0 only the combination of Phi1 and Phi2 matters, so the
                            ' point is also drawn at Phi2 - Theta0, wrapped into 0 to 360.
                            ' Example: Phi2 = 10 and Theta0 = 30 give -20, then 340, which is
                            ' drawn only if 340 <= Ang1_Limit.
                            If (Math.Abs(phi) <= 0.001) Then
                                'on elimine la singularite
                                Phi2 = Phi2 - Theta0
                                If (Phi2 < 0) Then Phi2 = Phi2 + 360
                                If (Math.Round(Phi2, 2) <= uneul.Ang1_Limit) Then
                                    xp = uneul.xm + uneul.rayon * Phi2
                                    yp = uneul.ym + uneul.rayon * phi
                                    posA.X = CType(Int(xp - uneul.Taille_Projection_Directe / 2), Integer)
                                    posA.Y = CType(Int(yp - uneul.Taille_Projection_Directe / 2), Integer)
                                    uneul.Le_graphics.FillEllipse(uneBrush, posA)
                                End If
                                phi = 0
                            End If
                        End If

                    ' Constant-Phi2 section: horizontal position from Phi1, vertical from phi, and
                    ' both limit tests include the limit itself, unlike cases 0 and 1.
                    Case 2
                        Theta0 = uneul.Val_Ang0
                        If Math.Round(phi, 2) <= uneul.Ang2_Limit And Math.Round(Phi1, 2) <= uneul.Ang1_Limit Then
                            If (Math.Abs(Math.Round(Phi2, 2) - Theta0) <= (uneul.Pas_Ang0 / 2)) Then

                                xp = uneul.xm + uneul.rayon * Phi1
                                yp = uneul.ym + uneul.rayon * phi
                                posA.X = CType(Int(xp - uneul.Taille_Projection_Directe / 2), Integer)
                                posA.Y = CType(Int(yp - uneul.Taille_Projection_Directe / 2), Integer)
                                uneul.Le_graphics.FillEllipse(uneBrush, posA)

                            End If

                            ' Same degeneracy handling as case 1, here shifting Phi1 by the
                            ' section angle and wrapping negatives by adding 360.
                            If (Math.Abs(phi) <= 0.001) Then
                                'on elimine la singularite
                                Phi1 = Phi1 - Theta0
                                If (Phi1 < 0) Then Phi1 = Phi1 + 360
                                If (Math.Round(Phi1, 2) <= uneul.Ang1_Limit) Then
                                    xp = uneul.xm + uneul.rayon * Phi1
                                    yp = uneul.ym + uneul.rayon * phi
                                    posA.X = CType(Int(xp - uneul.Taille_Projection_Directe / 2), Integer)
                                    posA.Y = CType(Int(yp - uneul.Taille_Projection_Directe / 2), Integer)
                                    uneul.Le_graphics.FillEllipse(uneBrush, posA)
                                End If
                                phi = 0
                            End If
                        End If
                End Select
            Next SymOp
            ' One brush serves all symmetry operators of an orientation and is released before the
            ' next orientation's colour is taken.
            uneBrush.Dispose()
        Next i

    End Sub

    ''' <summary>
    ''' Sets the fonts, plot origin and scale (pixels per degree) of a section from the visible
    ''' drawing area, so that a range of Ang1_Limit by Ang2_Limit degrees fits inside it.
    ''' </summary>
    Private Sub Quel_Rayon(ByRef uneul As Une_Euler_Section)

        With uneul
            .Ecriture_Font = New Font(.Ecriture_FontName, .Ecriture_FontSize, FontStyle.Regular)
            ' Only the size changes here; the symbol font keeps its existing name, so
            ' Ecriture_Symbol_Font must already be set before this call.
            .Ecriture_Symbol_Font = New Font(.Ecriture_Symbol_Font.Name, .Ecriture_FontSize, FontStyle.Regular)
            ' The width and height of a typical axis label such as "90°" set the margins left for
            ' tick labels.
            .Label_Size = .Le_graphics.MeasureString("90°", .Ecriture_Font)
            Dim page As RectangleF = .Le_graphics.VisibleClipBounds()

            ' When a colour bar, max/min values or axes are shown, the origin moves right and down
            ' by one label plus 2 pixels. An extra label height plus 5 pixels is kept free at the
            ' bottom, and the scale is reduced to 98 %.
            If .Affiche_Colorbar = True Or .Affiche_Max_Min = True Or .Affiche_Axes = True Then
                .xm = 2.0! + .Label_Size.Width
                .ym = 2.0! + .Label_Size.Height
                .rayon = CType(Math.Min((page.Width - .xm) / .Ang1_Limit, (page.Height - .ym - .Label_Size.Height - 5.0!) / .Ang2_Limit) * 0.98, Single)
            Else
                ' Without annotations the margin is 1/50 of the page. Example: a 500 by 400 area
                ' with both limits at 90 gives xm = 10, ym = 8 and rayon = min(5.56, 4.44) * 0.95,
                ' about 4.22 pixels per degree.
                .xm = page.Width / 50.0!
                .ym = page.Height / 50.0!
                .rayon = CType(Math.Min(page.Width / .Ang1_Limit, page.Height / .Ang2_Limit) * 0.95, Single)
            End If

        End With

    End Sub

    ''' <summary>
    ''' Copies the form's current plot settings into section number lafig: pens, visibility, cut
    ''' type, angle limits, marker size, font size and the section's constant angle.
    ''' </summary>
    Private Sub Read_Plot_Param_ODF(ByVal lafig As Integer)
        Dim uneul As Une_Euler_Section
        uneul = lo_ODF_Sections.Les_Sections(lafig)
        With uneul
            .Repere_Pen = New Pen(Color.GhostWhite, 1)
            .Contour_Pen = New Pen(Color.Blue, 1)
            .Ecriture_Brush = New SolidBrush(Color.GhostWhite)
            .Affiche_section = ListView_ODF_Sections.Items(lafig).Checked
            .Type_Coupe = ComboBoxType_Sections.SelectedIndex
            ' The two axis limits follow the cut type, using the same axis mapping as
            ' Prepare_Sections_Direct_Proj: Phi1/Phi2 for type 0, Phi2/phi for type 1 and Phi1/phi
            ' for type 2.
            Select Case .Type_Coupe
                Case 0
                    .Ang1_Limit = CType(NUD_odfmaxphi1.Value, Single)
                    .Ang2_Limit = CType(NUD_odfmaxphi2.Value, Single)
                Case 1
                    .Ang1_Limit = CType(NUD_odfmaxphi2.Value, Single)
                    .Ang2_Limit = CType(NUD_odfmaxphi0.Value, Single)
                Case 2
                    .Ang1_Limit = CType(NUD_odfmaxphi1.Value, Single)
                    .Ang2_Limit = CType(NUD_odfmaxphi0.Value, Single)
            End Select

            .Affiche_Grille = CB_ODF_grid.Checked
            .Affiche_Repere = False
            .Affiche_Axes = CB_ODF_Axes.Checked
            .Affiche_Domaine_Fond = CB_Fond_Domain.Checked
            .Plot_Direct = True
            .Taille_Projection_Directe = CType(NUD_directSize.Value, Single)
            .Color_Fill = 1
            ' The section's constant angle is its index times the step, so section 3 with a 5
            ' degree step sits at 15 degrees.
            .Val_Ang0 = CType(lafig * NUD_ODFangstep.Value, Single)
            .Ecriture_FontSize = CType(NUD_Font_Size.Value, Integer)
            .Plot_Composantes = False
        End With
        ' The maxima of all three angles are also kept on the shared object, independently of the
        ' cut type.
        lo_ODF_Sections.Phi1MaxVal = CType(NUD_odfmaxphi1.Value, Single)
        lo_ODF_Sections.Phi0MaxVal = CType(NUD_odfmaxphi0.Value, Single)
        lo_ODF_Sections.Phi2MaxVal = CType(NUD_odfmaxphi2.Value, Single)

    End Sub
    ''' <summary>
    ''' Rebuilds the orientation list from the form. Entry 0 is the reference orientation. When
    ''' requested, further entries are added, either derived from a rotation about a crystal
    ''' direction for each symmetry operator or taken from a second Euler triplet. The sections are
    ''' then regenerated.
    ''' </summary>
    Private Sub Make_odf_section()
        Dim Rphi0(,) As Single
        Dim Rphi1(,) As Single
        Dim Rphi2(,) As Single
        Dim RREF(,) As Single
        Dim RTemp(,) As Single
        Dim RREF2(,) As Single
        Dim VecT As vecteur
        Dim VecD() As Single
        Dim rx As Single
        Dim ry As Single
        Dim rz As Single
        Dim nrm As Single
        Dim phi1 As Single
        Dim Phi As Single
        Dim phi2 As Single
        Dim rot_ang As Single
        Dim NumOp As Single

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim LE_ANG As Single

        Dim SymOp As Single
        Dim VecSommet(,) As Single

        Dim EulDel As TripletEuler

        ' Nothing is built until a space group is set and the ODF data has been initialised.
        If la_phase_courante.Spatial_Grp = 0 Or init_ODF_flag = False Then Exit Sub

        ' Every call restarts from a single-entry list, so orientations from an earlier call never
        ' accumulate.
        ReDim lo_ODF_Sections.Euler_Phi1(0)
        ReDim lo_ODF_Sections.Euler_Phi(0)
        ReDim lo_ODF_Sections.Euler_Phi2(0)

        ReDim lo_ODF_Sections.Poids(0)
        ReDim lo_ODF_Sections.current_Map_Value(0)
        ReDim lo_ODF_Sections.Color_Map(0)

        ' The spin boxes hold degrees, and the stored angles are radians.
        lo_ODF_Sections.Euler_Phi1(0) = CType(NUD_phi1.Value * Math.PI / 180, Single)
        lo_ODF_Sections.Euler_Phi(0) = CType(NUD_phi0.Value * Math.PI / 180, Single)
        lo_ODF_Sections.Euler_Phi2(0) = CType(NUD_phi2.Value * Math.PI / 180, Single)
        lo_ODF_Sections.Poids(0) = 1
        lo_ODF_Sections.current_Map_Value(0) = 1
        lo_ODF_Sections.Color_Map(0) = Color.GreenYellow

        lo_ODF_Sections.l_ODF.la_phase = la_phase_courante
        lo_ODF_Sections.Lo_Sample.Sample_Symmetry = "triclinic"

        'on rajoute les autres orientations en respectant les symmétries cristallines

        If CB_add_second_orientation.Checked Then
            If CB_from_disor.Checked = True Then
                phi1 = CType(NUD_phi1.Value * Math.PI / 180, Single)
                Phi = CType(NUD_phi0.Value * Math.PI / 180, Single)
                phi2 = CType(NUD_phi2.Value * Math.PI / 180, Single)
                rot_ang = NUD_rot_om.Value
                ' A rotation angle within 1e-6 degrees of zero adds nothing, leaving only the
                ' reference orientation.
                If Math.Abs(rot_ang) > 0.000001 Then
                    RREF = (EULERtrans(phi1, Phi, phi2))
                    ReDim Rphi1(2, 2)
                    ReDim RREF2(2, 2)
                    ReDim VecD(2)
                    ReDim RTemp(2, 2)

                    ' One added orientation per symmetry operator. When equivalents are not
                    ' wanted, only operator 0 is used.
                    NumOp = la_phase_courante.LesMatSyms(0).Rows.Count
                    rot_ang = rot_ang * Math.PI / 180

                    If CB_equivalent.Checked = False Then NumOp = 1

                    rx = NUD_rot_u.Value
                    ry = NUD_rot_v.Value
                    rz = NUD_rot_w.Value

                    For SymOp = 0 To NumOp - 1

                        VecD(0) = rx
                        VecD(1) = ry
                        VecD(2) = rz
                        Dim NormRest As Integer = 1
                        ' The choice of radio button selects the mode passed to calculnormal for
                        ' turning the indices u, v, w into a Cartesian direction.
                        If RB_x_in_a.Checked = True Then NormRest = 2
                        VecT = calculnormal(rx, ry, rz, la_phase_courante, NormRest) ' direction due a rot_ind, rot_u,rot_v,rot_w
                        VecD(0) = VecT.X
                        VecD(1) = VecT.Y
                        VecD(2) = VecT.Z
                        ' The axis is made unit length before the symmetry operator and the
                        ' reference matrix are applied to it and it is handed to ROTW.
                        nrm = CType(Math.Sqrt(VecD(0) * VecD(0) + VecD(1) * VecD(1) + VecD(2) * VecD(2)), Single)
                        VecD(0) = VecD(0) / nrm
                        VecD(1) = VecD(1) / nrm
                        VecD(2) = VecD(2) / nrm
                        VecD = MULTVECtable(VecD, la_phase_courante.LesMatSyms(0), SymOp)
                        VecD = MULTMATVEC(RREF, VecD, 2)

                        RTemp = (ROTW(VecD(0), VecD(1), VecD(2), rot_ang))

                        ' Builds RREF2 as RTemp times the transpose of RREF, since the second
                        ' factor is read as RREF(j, k); its Euler angles follow below.
                        For i = 0 To 2
                            For j = 0 To 2
                                RREF2(i, j) = 0
                                For k = 0 To 2
                                    RREF2(i, j) = RREF2(i, j) + RTemp(i, k) * RREF(j, k)
                                Next k
                            Next j
                        Next i
                        'on obtient les angles de cette orientation
                        EulDel = MatToEul(RREF2)

                        ' Entries go in after the reference at index 0, so 24 operators give
                        ' arrays of 25. Math.Round turns the Single loop counter into an integer
                        ' index.
                        ReDim Preserve lo_ODF_Sections.Euler_Phi1(Math.Round(SymOp + 1))
                        ReDim Preserve lo_ODF_Sections.Euler_Phi(Math.Round(SymOp + 1))
                        ReDim Preserve lo_ODF_Sections.Euler_Phi2(Math.Round(SymOp + 1))

                        ReDim Preserve lo_ODF_Sections.Poids(Math.Round(SymOp + 1))
                        ReDim Preserve lo_ODF_Sections.current_Map_Value(Math.Round(SymOp + 1))
                        ReDim Preserve lo_ODF_Sections.Color_Map(Math.Round(SymOp + 1))

                        ' The angles are stored exactly as MatToEul returns them, next to the
                        ' radian reference, and Trace_Projection_Directe reads all entries as
                        ' radians.
                        lo_ODF_Sections.Euler_Phi1(Math.Round(SymOp + 1)) = EulDel.fi1
                        lo_ODF_Sections.Euler_Phi(Math.Round(SymOp + 1)) = EulDel.fi
                        lo_ODF_Sections.Euler_Phi2(Math.Round(SymOp + 1)) = EulDel.fi2
                        lo_ODF_Sections.Poids(Math.Round(SymOp + 1)) = 1
                        lo_ODF_Sections.current_Map_Value(Math.Round(SymOp + 1)) = 1
                        lo_ODF_Sections.Color_Map(Math.Round(SymOp + 1)) = Color.OrangeRed

                        lo_ODF_Sections.l_ODF.la_phase = la_phase_courante
                        lo_ODF_Sections.Lo_Sample.Sample_Symmetry = "triclinic"

                    Next SymOp
                End If


            Else
                ' An explicit second triplet is stored at index 1 and is coloured green-yellow
                ' like the reference.
                ReDim Preserve lo_ODF_Sections.Euler_Phi1(1)
                ReDim Preserve lo_ODF_Sections.Euler_Phi(1)
                ReDim Preserve lo_ODF_Sections.Euler_Phi2(1)

                ReDim Preserve lo_ODF_Sections.Poids(1)
                ReDim Preserve lo_ODF_Sections.current_Map_Value(1)
                ReDim Preserve lo_ODF_Sections.Color_Map(1)

                lo_ODF_Sections.Euler_Phi1(1) = CType(NUD_phi1_2.Value * Math.PI / 180, Single)
                lo_ODF_Sections.Euler_Phi(1) = CType(NUD_phi0_2.Value * Math.PI / 180, Single)
                lo_ODF_Sections.Euler_Phi2(1) = CType(NUD_phi2_2.Value * Math.PI / 180, Single)
                lo_ODF_Sections.Poids(1) = 1
                lo_ODF_Sections.current_Map_Value(1) = 1
                lo_ODF_Sections.Color_Map(1) = Color.GreenYellow

                lo_ODF_Sections.l_ODF.la_phase = la_phase_courante
                lo_ODF_Sections.Lo_Sample.Sample_Symmetry = "triclinic"
            End If

        End If

        ' The section list is rebuilt from scratch and then given the phase, so sections are only
        ' usable after this step.
        Prepare_Sections_Direct_Proj()
        Dim ii As Integer
        For ii = 1 To lo_ODF_Sections.Les_Sections.Count()
            lo_ODF_Sections.Les_Sections(ii - 1).La_Phase = lo_ODF_Sections.l_ODF.la_phase
        Next ii
    End Sub

    ''' <summary>
    ''' Clears the section list and creates one section per step of the constant angle for the
    ''' current cut type. Each section gets the limits and steps of its two plotted axes.
    ''' </summary>
    Public Sub Prepare_Sections_Direct_Proj()
        Dim uneul As Une_Euler_Section
        Dim i As Integer

        lo_ODF_Sections.Les_Sections.Clear()
        Select Case lo_ODF_Sections.Type
            Case 0
                For i = 1 To lo_ODF_Sections.Nb_Phi0
                    uneul = New Une_Euler_Section
                    With uneul
                        .Ang1_Limit = lo_ODF_Sections.Phi1_Limit
                        .Ang2_Limit = lo_ODF_Sections.Phi2_Limit
                        .Pas_Ang1 = lo_ODF_Sections.Pas_Phi1
                        .Pas_Ang2 = lo_ODF_Sections.Pas_Phi2
                        ' The first section sits at 0, and each following one is one step further;
                        ' with a 5 degree step, the fourth section is at 15 degrees.
                        .Val_Ang0 = CType((i - 1) * lo_ODF_Sections.Pas_Phi0, Single)
                        ' Grid node count includes both ends: a 90 degree limit with a 5 degree
                        ' step gives Int(18) + 1 = 19 nodes.
                        .Nb_Ang1 = CType(Int(.Ang1_Limit / .Pas_Ang1) + 1, Integer)
                        .Nb_Ang2 = CType(Int(.Ang2_Limit / .Pas_Ang2) + 1, Integer)
                        .La_Phase = lo_ODF_Sections.l_ODF.la_phase
                    End With
                    lo_ODF_Sections.Les_Sections.Add(uneul)
                Next i
            ' Constant-Phi1 sections plot Phi2 horizontally and phi vertically.
            Case 1
                For i = 1 To lo_ODF_Sections.Nb_Phi1
                    uneul = New Une_Euler_Section
                    With uneul
                        .Ang1_Limit = lo_ODF_Sections.Phi2_Limit
                        .Ang2_Limit = lo_ODF_Sections.Phi0_Limit
                        .Pas_Ang1 = lo_ODF_Sections.Pas_Phi2
                        .Pas_Ang2 = lo_ODF_Sections.Pas_Phi0
                        .Val_Ang0 = CType((i - 1) * lo_ODF_Sections.Pas_Phi1, Single)
                        .Nb_Ang1 = CType(Int(.Ang1_Limit / .Pas_Ang1) + 1, Integer)
                        .Nb_Ang2 = CType(Int(.Ang2_Limit / .Pas_Ang2) + 1, Integer)
                        .La_Phase = lo_ODF_Sections.l_ODF.la_phase
                    End With
                    lo_ODF_Sections.Les_Sections.Add(uneul)
                Next i
            ' Constant-Phi2 sections plot Phi1 horizontally and phi vertically.
            Case 2
                For i = 1 To lo_ODF_Sections.Nb_Phi2
                    uneul = New Une_Euler_Section
                    With uneul
                        .Ang1_Limit = lo_ODF_Sections.Phi1_Limit
                        .Ang2_Limit = lo_ODF_Sections.Phi0_Limit
                        .Pas_Ang1 = lo_ODF_Sections.Pas_Phi1
                        .Pas_Ang2 = lo_ODF_Sections.Pas_Phi0
                        .Val_Ang0 = CType((i - 1) * lo_ODF_Sections.Pas_Phi2, Single)
                        .Nb_Ang1 = CType(Int(.Ang1_Limit / .Pas_Ang1) + 1, Integer)
                        .Nb_Ang2 = CType(Int(.Ang2_Limit / .Pas_Ang2) + 1, Integer)
                        .La_Phase = lo_ODF_Sections.l_ODF.la_phase
                    End With
                    lo_ODF_Sections.Les_Sections.Add(uneul)
                Next i
        End Select
    End Sub

End Class
