' Builds the WPF 3D scene for the Miller indices teaching view and hosts it in the form's 3D
' control. plot_maille_3D is the single entry point: on each call it discards every model group
' and visual and starts a new Viewport3D. It then fills the groups through helper routines, chosen
' by the form's check boxes, for axes, atoms, one lattice plane and one or more lattice
' directions. For hexagonal phases it can add two rotated copies of the cell. The module-level
' fields carry the geometry between plot_maille_3D and those helpers, so the helpers only see the
' groups created by the current call.
Imports System.Windows.Media.Media3D
Imports System.Windows.Media
Imports System.Windows.Controls

Partial Public Module EDUCATION_Miller_indices_3D

    Dim myRotateTransform3D_2 As RotateTransform3D
    Dim myAxisAngleRotation3d_2 As AxisAngleRotation3D

    Dim PlanmeshGeometry3D_sample As New MeshGeometry3D()
    Dim PlanmeshGeometry3D_0 As New MeshGeometry3D()
    Dim PlanSectionGeometryModel3D_0 As New GeometryModel3D()
    Dim myViewport3D As New Viewport3D
    Dim triangleMesh As New MeshGeometry3D()
    Dim myGeometryModel As GeometryModel3D
    Dim myDirectionalLight As DirectionalLight
    Dim myPCamera As PerspectiveCamera
    Dim cube As New Model3DGroup()
    Dim cube_2 As New Model3DGroup()
    Dim tole As New Model3DGroup()
    Dim axeX As New Model3DGroup
    Dim axeY As New Model3DGroup
    Dim axeZ As New Model3DGroup
    Dim paxeX As New Model3DGroup
    Dim paxeY As New Model3DGroup
    Dim paxeZ As New Model3DGroup
    Dim atomes As New Model3DGroup
    Dim atomes2 As New Model3DGroup
    ''' <summary>
    ''' Model groups for directions, their companion pdir groups and planes, grown one slot at a
    ''' time with ReDim Preserve; each index pairs with the same index in the ModelVisual3D arrays
    ''' below.
    ''' </summary>
    Dim dir_cryst() As Model3DGroup
    Dim pdir_cryst() As Model3DGroup
    Dim plan_cryst() As Model3DGroup

    Dim myModelVisual3D As New ModelVisual3D
    Dim myModelVisual3D_2 As New ModelVisual3D
    Dim myModelVisual3D_tole As New ModelVisual3D
    Dim myModelVisual3D_axeX As New ModelVisual3D
    Dim myModelVisual3D_axeY As New ModelVisual3D
    Dim myModelVisual3D_axeZ As New ModelVisual3D
    Dim myModelVisual3D_paxeX As New ModelVisual3D
    Dim myModelVisual3D_paxeY As New ModelVisual3D
    Dim myModelVisual3D_paxeZ As New ModelVisual3D
    Dim myModelVisual3D_atomes As New ModelVisual3D
    Dim myModelVisual3D_atomes2 As New ModelVisual3D
    Dim myModelVisual3D_arrete1 As New ModelVisual3D
    Dim myModelVisual3D_arrete2 As New ModelVisual3D
    Dim ModelVisual3D_dir_cryst() As ModelVisual3D
    Dim ModelVisual3D_pdir_cryst() As ModelVisual3D
    Dim ModelVisual3D_plan_cryst() As ModelVisual3D

    Dim PP(11) As Point3D

    Dim material As DiffuseMaterial
    Dim lacouleur As System.Windows.Media.Color
    Dim Y_tole As Single
    Dim Z_tole As Single
    ''' <summary>
    ''' Number of direction slots filled in the current plot; plot_maille_3D sets it back to 0 once
    ''' those slots are in the viewport.
    ''' </summary>
    Dim nb_dir_cryst As Integer
    Dim fi1, fi0, fi2 As Single
    ''' <summary>
    ''' Resets every group and visual so nothing drawn earlier survives, then rebuilds the scene for
    ''' laphase from the current form settings. Steps that add visuals run after all geometry is
    ''' built, and the finished viewport replaces the control's content at the end.
    ''' </summary>
    Sub plot_maille_3D(ByVal laphase As Structure_Phase)
        cube = New Model3DGroup()
        cube_2 = New Model3DGroup()
        tole = New Model3DGroup()
        axeX = New Model3DGroup
        axeY = New Model3DGroup
        axeZ = New Model3DGroup
        paxeX = New Model3DGroup
        paxeY = New Model3DGroup
        paxeZ = New Model3DGroup
        atomes = New Model3DGroup
        atomes2 = New Model3DGroup
        myModelVisual3D = New ModelVisual3D
        myModelVisual3D_2 = New ModelVisual3D
        myModelVisual3D_tole = New ModelVisual3D
        myModelVisual3D_axeX = New ModelVisual3D
        myModelVisual3D_axeY = New ModelVisual3D
        myModelVisual3D_axeZ = New ModelVisual3D
        myModelVisual3D_paxeX = New ModelVisual3D
        myModelVisual3D_paxeY = New ModelVisual3D
        myModelVisual3D_paxeZ = New ModelVisual3D
        myModelVisual3D_atomes = New ModelVisual3D
        myModelVisual3D_atomes2 = New ModelVisual3D
        myModelVisual3D_arrete1 = New ModelVisual3D
        myViewport3D = New Viewport3D

        ' Stores the symmetry matrices for laphase in slot 0 of the current phase's matrix list,
        ' before any drawing helper runs.
        la_phase_courante.LesMatSyms(0) = matrices_de_sym(laphase)

        ' Runs before the axis cylinders, whose origins and lengths below are all computed from
        ' X_tole, Y_tole and Z_tole.
        init_tole()
        ' All three shafts start at the corner (-X_tole/2, -Y_tole/2, -Z_tole/2); X and Z are
        ' X_tole*1.1 long, Y only X_tole*0.25, and every length is scaled by X_tole, even for Y
        ' and Z.
        axeX = cylindre("X", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
        axeY = cylindre("Y", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 0.25, 0.1, 0.1, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
        axeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2, X_tole * 1.1, 0.1, 0.1, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)

        ' Each short piece starts where its shaft ends: with X_tole = 10, axeX runs from x = -5
        ' over 11 units to x = 6, and paxeX starts at x = 6 with length 1. They pass 0.25 and 0.0
        ' where the shafts pass 0.1 and 0.1.
        paxeX = cylindre("X", -X_tole / 2 + X_tole * 1.1, -Y_tole / 2, -Z_tole / 2, X_tole * 0.1, 0.25, 0.0, 15, 255, Colors.GreenYellow.R, Colors.GreenYellow.G, Colors.GreenYellow.B)
        paxeY = cylindre("Y", -X_tole / 2, -Y_tole / 2 + X_tole * 0.25, -Z_tole / 2, X_tole * 0.1, 0.25, 0.0, 15, 255, Colors.DodgerBlue.R, Colors.DodgerBlue.G, Colors.DodgerBlue.B)
        paxeZ = cylindre("Z", -X_tole / 2, -Y_tole / 2, -Z_tole / 2 + X_tole * 1.1, X_tole * 0.1, 0.25, 0.0, 15, 255, Colors.Red.R, Colors.Red.G, Colors.Red.B)

        Call titi(laphase)


        ' Relit_Param runs before trace_atomes_Tric, and only when atoms are shown; otherwise
        ' atomes stays the empty group created above.
        If EDUCATION_Miller_indices.CB_ShowAtoms.Checked = True Then
            Relit_Param(laphase)
            trace_atomes_Tric(laphase)
        End If

        If EDUCATION_Miller_indices.CB_show_plan.Checked = True Then

            ' Only one plane is drawn per call, so the count is forced to 1 and the plane arrays
            ' hold exactly one slot.
            nb_plan_cryst = 0
            nb_plan_cryst += 1
            ReDim Preserve plan_cryst(nb_plan_cryst - 1)
            ReDim Preserve ModelVisual3D_plan_cryst(nb_plan_cryst - 1)
            plan_cryst(nb_plan_cryst - 1) = New Model3DGroup()
            ModelVisual3D_plan_cryst(nb_plan_cryst - 1) = New ModelVisual3D()

            ' The hexagonal branch gets two extra lengths: xx = X_tole/4 and yy = xx * c/a. With
            ' X_tole = 8 and c/a = 1.633, xx = 2 and yy = 3.266. The branch tests
            ' la_phase_courante, not laphase.
            Select Case la_phase_courante.SystemCrist
                Case "Hexagonal"
                    Dim xx As Single = X_tole / 4
                    Dim yy As Single = la_phase_courante.latt_c / la_phase_courante.latt_a * xx
                    trace_un_plan_cryst_hexa_new(xx, yy, CSng(EDUCATION_Miller_indices.NUD_plan_h.Value), CSng(EDUCATION_Miller_indices.NUD_plan_k.Value), CSng(EDUCATION_Miller_indices.NUD_plan_l.Value), EDUCATION_Miller_indices.btn_color_planes.BackColor, EDUCATION_Miller_indices.NUD_planes_transparency.Value)
                Case Else
                    trace_un_plan_cryst_new(CSng(EDUCATION_Miller_indices.NUD_plan_h.Value), CSng(EDUCATION_Miller_indices.NUD_plan_k.Value), CSng(EDUCATION_Miller_indices.NUD_plan_l.Value), EDUCATION_Miller_indices.btn_color_planes.BackColor, EDUCATION_Miller_indices.NUD_planes_transparency.Value)
            End Select
        End If

        If EDUCATION_Miller_indices.CB_show_Direction.Checked = True Then
            If EDUCATION_Miller_indices.CB_dir_full_family.Checked = True Then
                ' Builds the whole family from the u, v, w spinners, rounded with CInt, and draws
                ' one direction per returned vector.
                Dim ListeDirections() As vecteur = Phases_Definition.genere_plan_equivalent(CInt(EDUCATION_Miller_indices.NUD_dir_u.Value), CInt(EDUCATION_Miller_indices.NUD_dir_v.Value), CInt(EDUCATION_Miller_indices.NUD_dir_w.Value), 0, 0, 0)
                Dim ColorsCurve(ListeDirections.Length - 1) As System.Drawing.Color
                ' Arrays are grown to index iii, so slot iii holds family member iii. nb_dir_cryst
                ' is incremented alongside and later bounds the loop that adds them to the
                ' viewport.
                For iii = 0 To ListeDirections.Length - 1
                    nb_dir_cryst += 1
                    ReDim Preserve dir_cryst(iii)
                    ReDim Preserve ModelVisual3D_dir_cryst(iii)
                    ReDim Preserve pdir_cryst(iii)
                    ReDim Preserve ModelVisual3D_pdir_cryst(iii)
                    dir_cryst(iii) = New Model3DGroup()
                    ModelVisual3D_dir_cryst(iii) = New ModelVisual3D()
                    pdir_cryst(iii) = New Model3DGroup()
                    ModelVisual3D_pdir_cryst(iii) = New ModelVisual3D()
                    ' Coloured mode spreads the family across the jet scale from index 0 to
                    ' Length-1, so each member gets its own colour; otherwise all members share
                    ' the button colour.
                    If EDUCATION_Miller_indices.CB_dir_family_colored.Checked = True Then
                        ColorsCurve(iii) = jetcolorbarJET(0, ListeDirections.Length - 1, iii)
                        Call trace_une_dir_cryst(ListeDirections(iii).X, ListeDirections(iii).Y, ListeDirections(iii).Z, ColorsCurve(iii), EDUCATION_Miller_indices.NUD_dir_length.Value, EDUCATION_Miller_indices.NUD_dir_shift_X.Value, EDUCATION_Miller_indices.NUD_dir_shift_Y.Value, EDUCATION_Miller_indices.NUD_dir_shift_Z.Value)
                    Else
                        Call trace_une_dir_cryst(ListeDirections(iii).X, ListeDirections(iii).Y, ListeDirections(iii).Z, EDUCATION_Miller_indices.btn_color_directions.BackColor, EDUCATION_Miller_indices.NUD_dir_length.Value, EDUCATION_Miller_indices.NUD_dir_shift_X.Value, EDUCATION_Miller_indices.NUD_dir_shift_Y.Value, EDUCATION_Miller_indices.NUD_dir_shift_Z.Value)
                    End If
                Next
            Else
                ' Single-direction mode appends one slot after any existing ones and draws the
                ' spinner values, converted with CSng rather than rounded.
                nb_dir_cryst += 1
                ReDim Preserve dir_cryst(nb_dir_cryst - 1)
                ReDim Preserve ModelVisual3D_dir_cryst(nb_dir_cryst - 1)
                ReDim Preserve pdir_cryst(nb_dir_cryst - 1)
                ReDim Preserve ModelVisual3D_pdir_cryst(nb_dir_cryst - 1)
                dir_cryst(nb_dir_cryst - 1) = New Model3DGroup()
                ModelVisual3D_dir_cryst(nb_dir_cryst - 1) = New ModelVisual3D()
                pdir_cryst(nb_dir_cryst - 1) = New Model3DGroup()
                ModelVisual3D_pdir_cryst(nb_dir_cryst - 1) = New ModelVisual3D()
                Call trace_une_dir_cryst(CSng(EDUCATION_Miller_indices.NUD_dir_u.Value), CSng(EDUCATION_Miller_indices.NUD_dir_v.Value), CSng(EDUCATION_Miller_indices.NUD_dir_w.Value), EDUCATION_Miller_indices.btn_color_directions.BackColor, EDUCATION_Miller_indices.NUD_dir_length.Value, EDUCATION_Miller_indices.NUD_dir_shift_X.Value, EDUCATION_Miller_indices.NUD_dir_shift_Y.Value, EDUCATION_Miller_indices.NUD_dir_shift_Z.Value)
            End If
        End If

        ' Camera and light are set up only after all geometry for this call is built.
        Call init_camera_light()

        ' For a hexagonal phase with the multiple-cell box ticked, two extra copies of the atoms
        ' and of the cell edges are shown around the z axis.
        If laphase.SystemCrist = "Hexagonal" And EDUCATION_Miller_indices.CB_Maille_Multiple.Checked = True Then
            Dim TranslationVector As Vector3D = get_trans_vector(laphase, 120)

            Dim myTranslateTransform3D As New TranslateTransform3D(TranslationVector)

            ' Clone gives a modifiable deep copy, so setting its Transform leaves the original
            ' atomes group, added to the viewport later, untransformed.
            Dim atomes_clone As Model3DGroup = atomes.Clone()

            ' Create the instance transform.
            myRotateTransform3D = New RotateTransform3D()

            ' 2. Create the rotation axis and point.
            myAxisAngleRotation3d = New AxisAngleRotation3D()

            ' A 120 degree turn about z through the origin, the default centre of
            ' RotateTransform3D.
            myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
            myAxisAngleRotation3d.Angle = 120

            ' 3. Add the rotation transform.
            myRotateTransform3D.Rotation = myAxisAngleRotation3d


            ' Transform3DGroup applies its children in order: the copy is first moved by
            ' TranslationVector t, then rotated, so a point p ends at R120(p + t).
            Dim myTransform3DGroup As New Transform3DGroup()
            myTransform3DGroup.Children.Add(myTranslateTransform3D)
            myTransform3DGroup.Children.Add(myRotateTransform3D)
            atomes_clone.Transform = myTransform3DGroup
            ' Add the model with the rotate transform to the viewport.
            Dim myModelVisual3D_atomes_clone As New System.Windows.Media.Media3D.ModelVisual3D
            myModelVisual3D_atomes_clone.Content = atomes_clone
            myViewport3D.Children.Add(myModelVisual3D_atomes_clone)


            Dim atomes_clone2 As Model3DGroup = atomes.Clone()

            ' Create the instance transform.
            myRotateTransform3D = New RotateTransform3D()

            ' 2. Create the rotation axis and point.
            myAxisAngleRotation3d = New AxisAngleRotation3D()

            myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
            myAxisAngleRotation3d.Angle = 120

            ' 3. Add the rotation transform.
            myRotateTransform3D.Rotation = myAxisAngleRotation3d


            ' The translate-then-rotate pair is applied twice, so p ends at R120(R120(p + t) + t)
            ' = R240(p) + R240(t) + R120(t): the second copy is the first one stepped once more.
            Dim myTransform3DGroup2 As New Transform3DGroup()
            myTransform3DGroup2.Children.Add(myTranslateTransform3D)
            myTransform3DGroup2.Children.Add(myRotateTransform3D)
            myTransform3DGroup2.Children.Add(myTranslateTransform3D)
            myTransform3DGroup2.Children.Add(myRotateTransform3D)
            atomes_clone2.Transform = myTransform3DGroup2
            ' Add the model with the rotate transform to the viewport.
            Dim myModelVisual3D_atomes_clone2 As New System.Windows.Media.Media3D.ModelVisual3D
            myModelVisual3D_atomes_clone2.Content = atomes_clone2
            myViewport3D.Children.Add(myModelVisual3D_atomes_clone2)


            ' The cell edges in cube receive the same single and double steps as the atoms, so the
            ' copied edges line up with the copied atoms.
            Dim cube_clone As Model3DGroup = cube.Clone()

            ' Create the instance transform.
            myRotateTransform3D = New RotateTransform3D()

            ' 2. Create the rotation axis and point.
            myAxisAngleRotation3d = New AxisAngleRotation3D()

            myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
            myAxisAngleRotation3d.Angle = 120

            ' 3. Add the rotation transform.
            myRotateTransform3D.Rotation = myAxisAngleRotation3d


            Dim myTransform3DGroup_cube As New Transform3DGroup()
            myTransform3DGroup_cube.Children.Add(myTranslateTransform3D)
            myTransform3DGroup_cube.Children.Add(myRotateTransform3D)
            cube_clone.Transform = myTransform3DGroup_cube
            ' Add the model with the rotate transform to the viewport.
            Dim myModelVisual3D_cube_clone As New System.Windows.Media.Media3D.ModelVisual3D
            myModelVisual3D_cube_clone.Content = cube_clone
            myViewport3D.Children.Add(myModelVisual3D_cube_clone)


            Dim cube_clone2 As Model3DGroup = cube.Clone()

            ' Create the instance transform.
            myRotateTransform3D = New RotateTransform3D()

            ' 2. Create the rotation axis and point.
            myAxisAngleRotation3d = New AxisAngleRotation3D()

            myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
            myAxisAngleRotation3d.Angle = 120

            ' 3. Add the rotation transform.
            myRotateTransform3D.Rotation = myAxisAngleRotation3d


            Dim myTransform3DGroup_cube2 As New Transform3DGroup()
            myTransform3DGroup_cube2.Children.Add(myTranslateTransform3D)
            myTransform3DGroup_cube2.Children.Add(myRotateTransform3D)
            myTransform3DGroup_cube2.Children.Add(myTranslateTransform3D)
            myTransform3DGroup_cube2.Children.Add(myRotateTransform3D)
            cube_clone2.Transform = myTransform3DGroup_cube2
            ' Add the model with the rotate transform to the viewport.
            Dim myModelVisual3D_cube_clone2 As New System.Windows.Media.Media3D.ModelVisual3D
            myModelVisual3D_cube_clone2.Content = cube_clone2
            myViewport3D.Children.Add(myModelVisual3D_cube_clone2)

        End If

        ' Each direction's main group and its pdir group go into the viewport as a pair. The
        ' counter is reset only in this branch, so with directions hidden it keeps its value into
        ' the next call.
        If EDUCATION_Miller_indices.CB_show_Direction.Checked = True Then
            For i = 0 To nb_dir_cryst - 1
                ModelVisual3D_dir_cryst(i).Content = dir_cryst(i)
                myViewport3D.Children.Add(ModelVisual3D_dir_cryst(i))

                ModelVisual3D_pdir_cryst(i).Content = pdir_cryst(i)
                myViewport3D.Children.Add(ModelVisual3D_pdir_cryst(i))
            Next
            nb_dir_cryst = 0
        End If

        ' Adds the single plane slot and clears the count for the next plot.
        If EDUCATION_Miller_indices.CB_show_plan.Checked = True Then
            For i = 0 To nb_plan_cryst - 1
                ModelVisual3D_plan_cryst(i).Content = plan_cryst(i)
                myViewport3D.Children.Add(ModelVisual3D_plan_cryst(i))
            Next
            nb_plan_cryst = 0
        End If
        ' The untransformed cell and atoms are added last, after any copies, directions and
        ' planes.
        myModelVisual3D.Content = cube

        myViewport3D.Children.Add(myModelVisual3D)

        myModelVisual3D_atomes.Content = atomes
        myViewport3D.Children.Add(myModelVisual3D_atomes)

        ' Hosting the new viewport replaces the previous scene in the control.
        EDUCATION_Miller_indices.UserControl11.Content = myViewport3D
    End Sub
End Module
