' Builds the WPF 3D scene of a crystal phase inside a Windows Forms form. sequenceplot reads the
' lattice parameters from text boxes and recreates the model groups. It then calls init_tole, titi
' and Trace_Atomes to fill in the reference slab, the cell and the atoms, and adds the planes and
' directions the user chose. Whole families of planes or directions come from
' genere_plan_equivalent, which applies each symmetry matrix of the current phase to the indices
' and drops duplicates. Sizes scale from X_tole, so init_tole must run before the cell and axes
' are sized, and the finished Viewport3D is handed to a hosted WPF control.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Threading.Thread
Imports NationalInstruments.DAQmx
Imports System.Speech.Synthesis
Imports System.Math

Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Imports Accord.Math
Imports Accord.Math.Geometry
Imports System.Drawing.Drawing2D
Partial Public Class Phases_Definition
    Inherits System.Windows.Forms.Form

    Private Sub sequenceplot()
        Try
            Dim i As Integer


            ' Fresh groups and visuals are made on every call, so geometry from an earlier call is
            ' not carried into the new scene.
            cube = New Model3DGroup
            tole = New Model3DGroup
            myModelVisual3D = New ModelVisual3D
            myModelVisual3D_tole = New ModelVisual3D
            axeX = New Model3DGroup
            axeY = New Model3DGroup
            axeZ = New Model3DGroup
            myModelVisual3D_axeX = New ModelVisual3D
            myModelVisual3D_axeY = New ModelVisual3D
            myModelVisual3D_axeZ = New ModelVisual3D

            paxeX = New Model3DGroup
            paxeY = New Model3DGroup
            paxeZ = New Model3DGroup
            myModelVisual3D_paxeX = New ModelVisual3D
            myModelVisual3D_paxeY = New ModelVisual3D
            myModelVisual3D_paxeZ = New ModelVisual3D

            atomes = New Model3DGroup
            myModelVisual3D_atomes = New ModelVisual3D


            arrete1 = New Model3DGroup
            myModelVisual3D_arrete1 = New ModelVisual3D
            myViewport3D = New Viewport3D

            ' CSng throws on text that is not a number, and the Catch below then abandons the
            ' whole rebuild.
            ph_sym_a = CSng(TB_a.Text)
            ph_sym_b = CSng(TB_b.Text)
            ph_sym_c = CSng(TB_c.Text)
            ph_sym_alpha = CSng(TB_al.Text)
            ph_sym_beta = CSng(TB_be.Text)
            ph_sym_gamma = CSng(TB_ga.Text)
            lacouleur = Color.FromArgb(255, 0, 0, 0)

            LesMatSyms(0) = matrices_de_sym(la_phase_courante)


            ' init_tole sets X_tole, Y_tole and Z_tole to 15, 0.1 and 15, and the axis sizes below
            ' and titi read them, so it has to come first.
            init_tole()
            ' The axes start at the slab corner (-7.5, -0.05, -7.5). X and Z run 16.5 units (1.1 ×
            ' 15), while Y runs only 3.75 (0.25 × 15).
            axeX = cylindre("X", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
            axeY = cylindre("Y", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 0.25, 0.1, 0.1, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
            axeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)
            ' Short 1.5-unit pieces (0.1 × 15) sit at the far end of each axis; the X one starts
            ' at -7.5 + 16.5 = 9. They pass 0.25 and 0 where the shafts pass 0.1 and 0.1.
            paxeX = cylindre("X", -X_tole / 2 + X_tole * 1.1, -Y_tole / 2, -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
            paxeY = cylindre("Y", -X_tole / 2, -Y_tole / 2 + (X_tole * 0.25), -Z_tole / 2, X_tole * 0.1, 0.25, 0, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
            paxeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2 + X_tole * 1.1, X_tole * 0.1, 0.25, 0, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)

            titi()
            If CB_ShowAtoms.Checked Then
                Relit_Param()
                Trace_Atomes()
            End If
            If CB_show_plan.Checked Then
                If CB_plan_full_family.Checked Then
                    ' The family holds each distinct image of (h,k,l) under the phase's symmetry
                    ' matrices, returned as an Array and cast back to vecteur().
                    Dim Lesplans = DirectCast(genere_plan_equivalent(CInt(NUD_plan_h.Value), CInt(NUD_plan_k.Value), CInt(NUD_plan_l.Value), ph_sym_a, ph_sym_b, ph_sym_c), vecteur())
                    Dim couleur(Lesplans.Length - 1) As System.Drawing.Color

                    For i = 0 To Lesplans.Length - 1
                        ' nb_plan_cryst is set back to zero after each build and in the Catch, so
                        ' here it stays equal to i + 1 and the arrays grow by one slot per plane.
                        Me.nb_plan_cryst += 1
                        ReDim Preserve Me.plan_cryst(i)
                        ReDim Preserve Me.ModelVisual3D_plan_cryst(i)
                        plan_cryst(i) = New Model3DGroup
                        ModelVisual3D_plan_cryst(i) = New ModelVisual3D
                        If CB_plane_family_colored.Checked Then
                            ' Each member takes a color from its index within 0..Length-1, so
                            ' members of the family can be told apart.
                            couleur(i) = jetcolorbarJET(0, Lesplans.Length - 1, i)
                            trace_un_plan_cryst(Lesplans(i).X, Lesplans(i).Y, Lesplans(i).Z, couleur(i), CSng(NUD_planes_transparency.Value))
                        Else
                            trace_un_plan_cryst(Lesplans(i).X, Lesplans(i).Y, Lesplans(i).Z, btn_color_planes.BackColor, CSng(NUD_planes_transparency.Value))

                        End If
                    Next
                Else
                    ' A single plane takes the next slot after any planes already counted.
                    Me.nb_plan_cryst += 1
                    ReDim Preserve Me.plan_cryst(Me.nb_plan_cryst - 1)
                    ReDim Preserve Me.ModelVisual3D_plan_cryst(Me.nb_plan_cryst - 1)
                    plan_cryst(Me.nb_plan_cryst - 1) = New Model3DGroup
                    ModelVisual3D_plan_cryst(Me.nb_plan_cryst - 1) = New ModelVisual3D
                    trace_un_plan_cryst(NUD_plan_h.Value, NUD_plan_k.Value, NUD_plan_l.Value, btn_color_planes.BackColor, CSng(NUD_planes_transparency.Value))
                End If
            End If


            If CB_show_Direction.Checked Then
                If CB_dir_full_family.Checked Then
                    ' Directions reuse the same symmetry expansion, with (u,v,w) in place of
                    ' (h,k,l).
                    Dim LesDirs = DirectCast(genere_plan_equivalent(CInt(NUD_dir_u.Value), CInt(NUD_dir_v.Value), CInt(NUD_dir_w.Value), ph_sym_a, ph_sym_b, ph_sym_c), vecteur())
                    Dim couleur(LesDirs.Length - 1) As System.Drawing.Color

                    For i = 0 To LesDirs.Length - 1
                        ' Each direction owns two groups, dir_cryst and pdir_cryst, and both
                        ' arrays grow in step with the counter.
                        Me.nb_dir_cryst += 1
                        ReDim Preserve Me.dir_cryst(i)
                        ReDim Preserve Me.ModelVisual3D_dir_cryst(i)
                        ReDim Preserve Me.pdir_cryst(i)
                        ReDim Preserve Me.ModelVisual3D_pdir_cryst(i)
                        dir_cryst(i) = New Model3DGroup
                        ModelVisual3D_dir_cryst(i) = New ModelVisual3D
                        pdir_cryst(i) = New Model3DGroup
                        ModelVisual3D_pdir_cryst(i) = New ModelVisual3D
                        If CB_dir_family_colored.Checked Then
                            couleur(i) = jetcolorbarJET(0, LesDirs.Length - 1, i)
                            trace_une_dir_cryst(LesDirs(i).X, LesDirs(i).Y, LesDirs(i).Z, couleur(i), CSng(NUD_dir_length.Value), CSng(NUD_dir_shift_X.Value), CSng(NUD_dir_shift_Y.Value), CSng(NUD_dir_shift_Z.Value))
                        Else
                            trace_une_dir_cryst(LesDirs(i).X, LesDirs(i).Y, LesDirs(i).Z, btn_color_directions.BackColor, CSng(NUD_dir_length.Value), CSng(NUD_dir_shift_X.Value), CSng(NUD_dir_shift_Y.Value), CSng(NUD_dir_shift_Z.Value))
                        End If
                    Next
                Else
                    Me.nb_dir_cryst += 1
                    ReDim Preserve Me.dir_cryst(Me.nb_dir_cryst - 1)
                    ReDim Preserve Me.ModelVisual3D_dir_cryst(Me.nb_dir_cryst - 1)
                    ReDim Preserve Me.pdir_cryst(Me.nb_dir_cryst - 1)
                    ReDim Preserve Me.ModelVisual3D_pdir_cryst(Me.nb_dir_cryst - 1)
                    dir_cryst(Me.nb_dir_cryst - 1) = New Model3DGroup
                    ModelVisual3D_dir_cryst(Me.nb_dir_cryst - 1) = New ModelVisual3D
                    pdir_cryst(Me.nb_dir_cryst - 1) = New Model3DGroup
                    ModelVisual3D_pdir_cryst(Me.nb_dir_cryst - 1) = New ModelVisual3D
                    trace_une_dir_cryst(NUD_dir_u.Value, NUD_dir_v.Value, NUD_dir_w.Value, btn_color_directions.BackColor, CSng(NUD_dir_length.Value), CSng(NUD_dir_shift_X.Value), CSng(NUD_dir_shift_Y.Value), CSng(NUD_dir_shift_Z.Value))
                End If
            End If

            init_camera_light()

            ' The atoms and the cell are added before directions and planes.
            myModelVisual3D_atomes.Content = atomes
            myViewport3D.Children.Add(myModelVisual3D_atomes)

            myModelVisual3D.Content = cube
            myViewport3D.Children.Add(myModelVisual3D)

            ' Only the first nb_dir_cryst entries are shown; zeroing the counter afterwards makes
            ' the next build refill the arrays from index 0.
            If CB_show_Direction.Checked Then
                For ii = 0 To nb_dir_cryst - 1
                    ModelVisual3D_dir_cryst(ii).Content = dir_cryst(ii)
                    myViewport3D.Children.Add(ModelVisual3D_dir_cryst(ii))
                    ModelVisual3D_pdir_cryst(ii).Content = pdir_cryst(ii)
                    myViewport3D.Children.Add(ModelVisual3D_pdir_cryst(ii))

                Next
                nb_dir_cryst = 0
            End If

            ' Planes carry a transparency and are added last. WPF draws children in order, and a
            ' transparent surface only blends with what was drawn before it.
            If CB_show_plan.Checked Then
                For i = 0 To nb_plan_cryst - 1
                    ModelVisual3D_plan_cryst(i).Content = plan_cryst(i)
                    myViewport3D.Children.Add(ModelVisual3D_plan_cryst(i))
                Next

                nb_plan_cryst = 0
            End If

            ' Handing the viewport to the hosted control replaces the scene shown before.
            UserControl11.Content = myViewport3D


        Catch ex As Exception
            ' The counters are cleared on failure too, so a broken build does not shift the
            ' indices of the next one.
            nb_dir_cryst = 0
            nb_plan_cryst = 0
            If Enable_DGW Then System.Windows.Forms.MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Returns the distinct vectors obtained by applying each symmetry matrix of la_phase_courante
    ''' to (hh,kk,ll), in matrix order, with later duplicates dropped.
    ''' </summary>
    Function genere_plan_equivalent(hh As Integer, kk As Integer, ll As Integer, AA As Single, BB As Single, CC As Single) As Array
        Dim Nbmats, i As Integer
        Dim u(2), OOnew(2) As Single
        ' The symmetry table is rebuilt here from the current phase, so the expansion does not
        ' depend on a table left over from an earlier call.
        ReDim la_phase_courante.LesMatSyms(0)
        la_phase_courante.LesMatSyms(0) = matrices_de_sym(la_phase_courante)
        Nbmats = la_phase_courante.LesMatSyms(0).Rows.Count
        u(0) = hh
        u(1) = kk
        u(2) = ll

        Dim tempVECequivalents(Nbmats - 1) As vecteur
        For i = 0 To Nbmats - 1
            ' MULTVECtable gives the product of matrix row i of the table with u as a
            ' three-element Single array.
            OOnew = DirectCast(MULTVECtable(u, la_phase_courante.LesMatSyms(0), i), Single())
            tempVECequivalents(i).X = OOnew(0)
            tempVECequivalents(i).Y = OOnew(1)
            tempVECequivalents(i).Z = OOnew(2)
        Next
        ' Marks later copies of an earlier vector. For images (1,0,0), (0,1,0), (1,0,0), (-1,0,0),
        ' index 2 is masked and three vectors remain.
        Dim maskequivalent(Nbmats - 1) As Integer
        For i = 0 To Nbmats - 1
            If maskequivalent(i) = 0 Then
                For j = i + 1 To Nbmats - 1
                    ' The comparison is exact Single equality, so images must match bit for bit to
                    ' count as the same.
                    If tempVECequivalents(i).X = tempVECequivalents(j).X And tempVECequivalents(i).Y = tempVECequivalents(j).Y And tempVECequivalents(i).Z = tempVECequivalents(j).Z Then
                        maskequivalent(j) = 1
                    End If
                Next
            End If
        Next
        Dim VECequivalentsmasked(Nbmats - 1) As vecteur
        Dim i2 As Integer = -1
        For i = 0 To Nbmats - 1
            If maskequivalent(i) = 0 Then
                i2 += 1
                VECequivalentsmasked(i2).X = tempVECequivalents(i).X
                VECequivalentsmasked(i2).Y = tempVECequivalents(i).Y
                VECequivalentsmasked(i2).Z = tempVECequivalents(i).Z
            End If
        Next
        ' Unmasked vectors are packed to the front, and the array is trimmed to their count. An
        ' empty table gives i2 = -1 and an empty array.
        Nbmats = i2 + 1

        ReDim Preserve VECequivalentsmasked(Nbmats - 1)
        Return VECequivalentsmasked

    End Function

    ''' <summary>
    ''' Sizes the drawn cell from X_tole and draws it in lacouleur. A system name outside these
    ''' cases draws no cell.
    ''' </summary>
    Sub titi()
        Dim max_param, a, b, c As Single
        Select Case la_phase_courante.SystemCrist
            Case "Hexagonal"
                If CB_Maille_Multiple.Checked Then
                    ' The multiple-cell hexagonal view fixes a at 3.75 and keeps the c/a ratio; a
                    ' = 3.21 and c = 5.21 give c ≈ 6.09.
                    a = X_tole / 4
                    c = ph_sym_c / ph_sym_a * (a)
                    init_hexa(a, c, lacouleur)
                Else
                    ' The largest parameter maps to 15 / 1.5 = 10, and the others keep their
                    ' ratios; a, b, c = 3, 4, 5 give 6, 8, 10.
                    max_param = Math.Max(ph_sym_a, ph_sym_b)
                    max_param = Math.Max(max_param, ph_sym_c)
                    a = (X_tole / max_param) * ph_sym_a / 1.5
                    b = (X_tole / max_param) * ph_sym_b / 1.5
                    c = (X_tole / max_param) * ph_sym_c / 1.5
                    init_tric(a, b, c, lacouleur)
                End If
            Case "Cubic", "Tetragonal", "Orthorhombic", "Trigonal", "Monoclinic", "Triclinic"
                max_param = Math.Max(ph_sym_a, ph_sym_b)
                max_param = Math.Max(max_param, ph_sym_c)
                a = (X_tole / max_param) * ph_sym_a / 1.5
                b = (X_tole / max_param) * ph_sym_b / 1.5
                c = (X_tole / max_param) * ph_sym_c / 1.5
                init_tric(a, b, c, lacouleur)

        End Select

    End Sub





    ''' <summary>
    ''' Builds a thin grey box, 15 × 0.1 × 15, centred on the origin, with alpha 128 so the cell
    ''' stays visible through it.
    ''' </summary>
    Sub init_tole()
        Dim a, b, c, d, e, f, g, h As Point3D
        Dim couleurtole As Color = Nothing

        Dim decale_x As Integer = 0
        couleurtole = Color.FromArgb(128, 155, 155, 155)
        X_tole = 15
        Y_tole = 0.1
        Z_tole = 15

        ' Corners a–d lie on the lower face (y = -0.05) and e–h on the upper face (y = +0.05).
        ' decale_x shifts both faces along Y and is 0 here.
        a = New Point3D((-X_tole / 2), (-Y_tole / 2) + decale_x, (-Z_tole / 2))
        b = New Point3D((X_tole / 2), (-Y_tole / 2) + decale_x, (-Z_tole / 2))
        c = New Point3D((X_tole / 2), (-Y_tole / 2) + decale_x, (Z_tole / 2))
        d = New Point3D((-X_tole / 2), (-Y_tole / 2) + decale_x, (Z_tole / 2))

        e = New Point3D((-X_tole / 2), (Y_tole / 2) + decale_x, (-Z_tole / 2))
        f = New Point3D((X_tole / 2), (Y_tole / 2) + decale_x, (-Z_tole / 2))
        g = New Point3D((X_tole / 2), (Y_tole / 2) + decale_x, (Z_tole / 2))
        h = New Point3D((-X_tole / 2), (Y_tole / 2) + decale_x, (Z_tole / 2))


        ' Each of the six faces is split into two triangles, giving 12 in all. The vertex order
        ' sets which side of each triangle faces out.
        tole.Children.Add(CreateTriangleModel(d, c, g, couleurtole))
        tole.Children.Add(CreateTriangleModel(d, g, h, couleurtole))

        tole.Children.Add(CreateTriangleModel(c, b, f, couleurtole))
        tole.Children.Add(CreateTriangleModel(c, f, g, couleurtole))


        tole.Children.Add(CreateTriangleModel(b, a, e, couleurtole))
        tole.Children.Add(CreateTriangleModel(b, e, f, couleurtole))


        tole.Children.Add(CreateTriangleModel(a, d, h, couleurtole))
        tole.Children.Add(CreateTriangleModel(a, h, e, couleurtole))


        tole.Children.Add(CreateTriangleModel(h, g, f, couleurtole))
        tole.Children.Add(CreateTriangleModel(h, f, e, couleurtole))

        tole.Children.Add(CreateTriangleModel(c, d, a, couleurtole))
        tole.Children.Add(CreateTriangleModel(c, a, b, couleurtole))

        ' The rotation about Z starts at 0° and is kept in fields. Changing
        ' myAxisAngleRotation3d.Angle later turns the slab without rebuilding it.
        myRotateTransform3D = New RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0

        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        tole.Transform = myRotateTransform3D
    End Sub

    Sub trace_plan(hh As Integer, kk As Integer, ll As Integer, transp As Integer)

    End Sub
    ''' <summary>
    ''' Picks the same hexagonal or general branch as titi, so the atoms match the cell that was
    ''' drawn; an unlisted system draws no atoms.
    ''' </summary>
    Sub Trace_Atomes()
        Select Case la_phase_courante.SystemCrist
            Case "Hexagonal"
                If CB_Maille_Multiple.Checked Then
                    trace_atomes_Hexa()
                Else
                    trace_atomes_Tric()
                End If
            Case "Cubic", "Tetragonal", "Orthorhombic", "Trigonal", "Monoclinic", "Triclinic"
                trace_atomes_Tric()
        End Select


    End Sub


End Class
