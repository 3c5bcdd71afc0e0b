' Partial form class that lists each phase's reflector families in a tree, filters and colours
' them, indexes a rectangle of map pixels and saves the indexed dataset. actualise_la_phase
' reduces the phase list to the current phase. actualise_phase_famille then copies thresholds from
' the phase grid, regenerates families and rebuilds the tree. In actualise_treeview_reflectors, a
' family is checked only if it passes both thresholds and is not a duplicate direction. The check
' state is mirrored in fam_selected, and checked nodes get palette colours. btn_index_la_map_Click
' indexes pixel by pixel, stores Euler angles in lo_EBSD, paints each pixel through Trace_Carto
' and saves the dataset.
Partial Public Class Dico_Indexation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' For each phase i, column i of grid rows 3, 4 and 5 gives the d_hkl threshold, the
    ''' structure-factor threshold and the maximum reflector index. These are stored before families
    ''' are regenerated and before the tree compares against them.
    ''' </summary>
    Private Sub actualise_phase_famille()
        Dim i As Integer
        For i = 0 To NbPhases - 1
            les_phases(i).seuil_dhkl = DGW_Indexation_Phases.Rows(3).Cells(i).Value
            les_phases(i).seuil_fact_struct = DGW_Indexation_Phases.Rows(4).Cells(i).Value
            les_phases(i).max_indices_reflecteurs = DGW_Indexation_Phases.Rows(5).Cells(i).Value
        Next

        ' Families must exist before the tree is rebuilt, because actualise_treeview_reflectors
        ' walks les_phases(i).famille.
        Generation_Familles_newHEXA(4, True)
        actualise_treeview_reflectors()

    End Sub

    ''' <summary>
    ''' Builds one root per phase in les_phases order, so root i is phase i. Under it goes one child
    ''' per family in famille order, so child j is family j. Later loops here and in
    ''' actualise_color_treeview index nodes by family index and rely on this.
    ''' </summary>
    Private Sub actualise_treeview_reflectors()
        Dim i, j As Integer
        Dim un_node As TreeNode
        Dim vec1, vec2 As VecteurIndexation
        Dim index As Integer


        TreeView_reflectors.Nodes.Clear()
        colorbar_bouton = Get_Colorbars_Structure(300, 100, "TORVATRO_COLORS_3", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        With colorbar_bouton
            Dim ma_colorbar_couleurs() As Color
            Dim ma_colorbar_stops() As Single
            ma_colorbar_couleurs = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
            ma_colorbar_stops = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
            For i = 0 To NbPhases - 1
                Dim string_lattpar As String
                string_lattpar = les_phases(i).latt_a.ToString & " - " & les_phases(i).Latt_b.ToString & " - " & les_phases(i).latt_c.ToString & " - " & les_phases(i).latt_al.ToString & " - " & les_phases(i).latt_be.ToString & " - " & les_phases(i).latt_ga.ToString
                TreeView_reflectors.Nodes.Add(les_phases(i).Nom)

                un_node = TreeView_reflectors.Nodes(i)
                index = 0
                For j = 0 To les_phases(i).famille.Length - 1
                    ' Labels use absolute h, k and l, so (-1 1 0) is shown as ( 1 1 0 ). Values
                    ' use "#0.000", so 0.5 prints as 0.500.
                    un_node.Nodes.Add("( " & Math.Abs(les_phases(i).famille(j).h).ToString & " " & Math.Abs(les_phases(i).famille(j).k).ToString & " " & Math.Abs(les_phases(i).famille(j).l).ToString & " ) - Struct Fact : " & les_phases(i).famille(j).Struct_Fact.ToString("#0.000") & " - d_hkl : " & les_phases(i).famille(j).d_hkl.ToString("#0.000"))


                    Map_colorbar(0, 1, les_phases(i).famille(j).Struct_Fact, ma_colorbar_couleurs, ma_colorbar_stops, colorbar_bouton.progression_type)

                    ' Every family starts checked and selected and is then unchecked if either
                    ' threshold fails. For example, Struct_Fact 0.2 against a threshold of 0.3
                    ' unchecks it. The node's Checked and fam_selected are always changed
                    ' together.
                    un_node.Nodes(un_node.Nodes.Count - 1).Checked = True
                    les_phases(i).famille(j).fam_selected = True

                    If les_phases(i).famille(j).Struct_Fact < les_phases(i).seuil_fact_struct Then
                        un_node.Nodes(un_node.Nodes.Count - 1).Checked = False
                        les_phases(i).famille(j).fam_selected = False
                    End If

                    If les_phases(i).famille(j).d_hkl < les_phases(i).seuil_dhkl Then
                        un_node.Nodes(un_node.Nodes.Count - 1).Checked = False
                        les_phases(i).famille(j).fam_selected = False
                    End If
                Next
                'desactivation des familles dont le angles entre deux plans sont identiques
                For j = 0 To les_phases(i).famille.Length - 1
                    ' normeMax is the largest absolute Miller index, so dividing by it scales the
                    ' vector's largest component to magnitude 1. For example, (2 2 0) becomes
                    ' (1,1,0) and (0 0 3) becomes (0,0,1).
                    Dim normeMax As Single
                    normeMax = Math.Max(Math.Abs(les_phases(i).famille(j).h), Math.Abs(les_phases(i).famille(j).k))
                    normeMax = Math.Max(Math.Abs(les_phases(i).famille(j).l), normeMax)
                    vec1.x = les_phases(i).famille(j).h / normeMax
                    vec1.y = les_phases(i).famille(j).k / normeMax
                    vec1.z = les_phases(i).famille(j).l / normeMax
                    For k = j + 1 To les_phases(i).famille.Length - 1
                        normeMax = Math.Max(Math.Abs(les_phases(i).famille(k).h), Math.Abs(les_phases(i).famille(k).k))
                        normeMax = Math.Max(Math.Abs(les_phases(i).famille(k).l), normeMax)
                        vec2.x = les_phases(i).famille(k).h / normeMax
                        vec2.y = les_phases(i).famille(k).k / normeMax
                        vec2.z = les_phases(i).famille(k).l / normeMax

                        ' Abs makes the sign of the product irrelevant, so the test below accepts
                        ' a result of -1 as well as 1.
                        Dim theangle As Single = Math.Abs(Prod_Scal_Norm(vec1, vec2))
                        ' A later family is unchecked when its scaled vector is parallel to an
                        ' earlier one's and has the same length (difference under 1e-5). For
                        ' example, (2 0 0) and (1 0 0) both give (1,0,0); (1 1 0) and (1 0 1) have
                        ' the same length, about 1.414, but are not parallel, so both stay.
                        ' Only unchecking happens here, so the first family of each parallel
                        ' group keeps its earlier state.
                        If Math.Abs(theangle - 1) < 0.001 And Math.Abs(Norm_vect(vec1) - Norm_vect(vec2)) < 0.00001 Then
                            ' Node k is family k because children were added in family order
                            ' above.
                            un_node.Nodes(k).Checked = False
                            les_phases(i).famille(k).fam_selected = False
                        End If
                    Next k
                Next
                ' index counts the checked children met so far in this phase, and was reset to 0
                ' before the family loop. The n-th checked child takes
                ' labels_clusters_couleurs(n-1), and unchecked children take GhostWhite. For
                ' example, checked, unchecked, checked gives palette entries 0, GhostWhite, 1. The
                ' palette needs at least as many entries as there are checked children.
                Dim couleur_label As Color
                For j = 0 To les_phases(i).famille.Length - 1
                    If un_node.Nodes(j).Checked Then
                        index += 1
                        couleur_label = ModulepublicDeclarations.labels_clusters_couleurs(index - 1)
                    Else
                        couleur_label = Color.GhostWhite
                    End If
                    un_node.Nodes(j).ForeColor = couleur_label
                Next
            Next
        End With
        TreeView_reflectors.ExpandAll()
    End Sub

    ''' <summary>
    ''' Recolours existing children from their current check states, using the same numbering rule
    ''' as the tree builder, without rebuilding or re-filtering. Each root must already have one
    ''' child per family, as actualise_treeview_reflectors leaves it.
    ''' </summary>
    Private Sub actualise_color_treeview()
        Dim i, j As Integer
        Dim un_node As TreeNode

        Dim index As Integer


        colorbar_bouton = Get_Colorbars_Structure(300, 100, "TORVATRO_COLORS_3", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        With colorbar_bouton
            Dim ma_colorbar_couleurs() As Color
            Dim ma_colorbar_stops() As Single
            ma_colorbar_couleurs = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
            ma_colorbar_stops = Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals

            For i = 0 To NbPhases - 1

                un_node = TreeView_reflectors.Nodes(i)

                index = 0
                For j = 0 To les_phases(i).famille.Length - 1

                    Dim couleur_label As Color
                    If un_node.Nodes(j).Checked Then
                        index += 1
                        couleur_label = ModulepublicDeclarations.labels_clusters_couleurs(index - 1)
                    Else
                        couleur_label = Color.GhostWhite
                    End If
                    un_node.Nodes(j).ForeColor = couleur_label

                Next


            Next
        End With

    End Sub

    Private Sub btn_index_point_Click(sender As Object, e As EventArgs) Handles btn_index_point.Click

        index_un_point_avec_show_results()

    End Sub

    ''' <summary>
    ''' Indexes every pixel of the selected rectangle. The first angle ranges over 0–360 and the
    ''' other two over 0–90, all three with the step from nud_step_phi.
    ''' </summary>
    Private Sub btn_index_la_map_Click(sender As Object, e As EventArgs) Handles btn_index_la_map.Click
        Dim i_up, i_down, step_i As Single
        Dim j_up, j_down, step_j As Single
        Dim k_up, k_down, step_k As Single

        i_up = 0 : i_down = 360 : step_i = nud_step_phi.Value
        j_up = 0 : j_down = 90 : step_j = nud_step_phi.Value
        k_up = 0 : k_down = 90 : step_k = nud_step_phi.Value
        Dim nb_pix_x, nb_pix_y As Integer
        ' The pixel counts include both bounds. For example, X_min 10 and X_max 59 give 50
        ' columns.
        nb_pix_x = NUD_X_max.Value - NUD_X_min.Value + 1
        nb_pix_y = NUD_Y_max.Value - NUD_Y_min.Value + 1

        Dim tt As New Stopwatch
        tt.Start()
        debut_PGB("Indeaxtion full map", 0, 0)
        For i = NUD_X_min.Value To NUD_X_max.Value - 1

            ' The progress value is the number of pixels in the columns already done. For example,
            ' with X_min 10, column 12 and 51 rows it is 2*51 = 102, out of nb_pix_x*nb_pix_y - 1.
            active_PGB((i - NUD_X_min.Value) * nb_pix_y, nb_pix_x * nb_pix_y - 1, 0, 0)

            For j = NUD_Y_min.Value To NUD_Y_max.Value - 1
                ' Row-major linear pixel index. For example, i=3, j=2 and NbpixX=100 give 203. It
                ' is set before index_un_point, which receives no pixel coordinates.
                lepixcourant = i + j * lo_EBSD.NbpixX
                index_un_point(i_up, i_down, step_i, j_up, j_down, step_j, k_up, k_down, step_k)
                ' The found Euler angles are in degrees and are stored in lo_EBSD in radians.
                lo_EBSD.Phi1(i, j) = euler1_found * Math.PI / 180
                lo_EBSD.Phi0(i, j) = euler0_found * Math.PI / 180
                lo_EBSD.Phi2(i, j) = euler2_found * Math.PI / 180

                ' Phase 1 is passed, so every pixel is coloured with the first phase's crystal
                ' system.
                Trace_Carto(i, j, 1, euler1_found * Math.PI / 180, euler0_found * Math.PI / 180, euler2_found * Math.PI / 180)


            Next j

        Next i
        fin_PGB()
        tt.Stop()
        ' The rate divides (X_max-X_min)*(Y_max-Y_min) by elapsed seconds. For example, 100*100
        ' pixels in 20 s gives 500.
        lbl_time_fullmap.Text = tt.Elapsed.TotalSeconds & " secondes - " & Math.Round((NUD_X_max.Value - NUD_X_min.Value) * (NUD_Y_max.Value - NUD_Y_min.Value) / tt.Elapsed.TotalSeconds, 2).ToString

        Dim un_name As String = DirName_TORVATRO & "\" & FileSansExt & "_INDEXED.ebsd.torvatro"
        Dim mask(,) As Integer
        ReDim mask(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                mask(i, j) = 1
            Next
        Next
        ' UserName is set on lo_EBSD before the dataset is handed to the HDF5 save.
        lo_EBSD.UserName = ModulepublicDeclarations.NomUTILISATEUR & " " & ModulepublicDeclarations.NomUTILISATEUR2
        TORVATRO_HDF5.Save_un_dataset_h5(lo_EBSD, True)

    End Sub

    ''' <summary>
    ''' Paints one map pixel as a square on PB_Map2, coloured through faislIPF using the orientation
    ''' and the crystal system of the 1-based phase laphase. Phase 1 uses les_phases(0). A laphase
    ''' of 0 or less gives alpha 0, so nothing visible is drawn.
    ''' </summary>
    Private Sub Trace_Carto(ByVal Index_X As Integer, ByVal Index_Y As Integer, ByVal laphase As Single, ByVal fi1 As Single, ByVal fi0 As Single, ByVal fi2 As Single)

        Using grphix As Graphics = PB_Map2.CreateGraphics
        With grphix
            Dim test As RectangleF
            Dim couleur As Color
            Dim EulerAfficher As TripletEuler
            Dim MAT As DataTable
            EulerAfficher.fi1 = fi1
            EulerAfficher.fi = fi0
            EulerAfficher.fi2 = fi2

            If laphase > 0 Then
                MAT = SymMatLoad_general(les_phases(Int(laphase - 1)).SystemCrist)
                couleur = faislIPF(EulerAfficher, les_phases(laphase - 1).SystemCrist, MAT)
                ' Alpha 128 draws the colour half-transparent over whatever is already on the
                ' picture box.
                couleur = Color.FromArgb(128, couleur.R, couleur.G, couleur.B)
            Else
                couleur = Color.Black
                couleur = Color.FromArgb(0, couleur.R, couleur.G, couleur.B)
            End If

            With test
                ' The side is the control width divided by the map width in pixels, and height
                ' equals width, so cells are square. For example, width 500 and NbpixX 250 give
                ' side 2, and pixel (10,4) lands at (20,8).
                .Width = PB_Map2.Width / lo_EBSD.NbpixX
                .Height = .Width
                .X = .Width * Index_X
                .Y = .Width * Index_Y
            End With
            Using brosse As New SolidBrush(couleur)
                .FillRectangle(brosse, test)
            End Using
        End With
        End Using
    End Sub
    ''' <summary>
    ''' Loads space groups, Wyckoff positions and atoms, then copies the current phase's lattice
    ''' parameters into the asy…gammasy globals. It then replaces the phase list with that single
    ''' phase.
    ''' </summary>
    Private Sub actualise_la_phase()

        'on charge les res diffraction pour la phase courante ainsi que le motif associe
        read_space_groupe()
        Phases_IO.read_Wyckoff_ini(mypath & "\INI_FILE_TORVATRO_wyckoff.ini")
        Tableau_periodique.read_atome()

        asy = la_phase_courante.latt_a
        bsy = la_phase_courante.Latt_b
        csy = la_phase_courante.latt_c
        alphasy = la_phase_courante.latt_al
        betasy = la_phase_courante.latt_be
        gammasy = la_phase_courante.latt_ga

        ' Any earlier phases are dropped, so NbPhases is 1 for the family and tree rebuild below.
        NbPhases = 1
        ReDim les_phases(NbPhases - 1)
        les_phases(0) = New Structure_Phase
        les_phases(0) = la_phase_courante

        ' Spatial_Grp is 1-based, so group 225 reads les_spaces_groupes(224).
        les_phases(0).Motif = les_spaces_groupes(la_phase_courante.Spatial_Grp - 1).Motif

        actualise_phase_famille()

        ' read_donnees runs only while active_interface is True, and any exception it raises is
        ' caught and ignored.
        Select Case active_interface
            Case True
                Try
                    read_donnees()
                Catch ex As Exception

                End Try
        End Select

    End Sub


    Private Sub CmB_Phases_lues_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Any of these controls re-reads the inputs and redraws the Kikuchi pattern, but only while
    ''' active_interface is True. An exception from either call is caught and ignored.
    ''' </summary>
    Private Sub NUD_aa_ValueChanged(sender As Object, e As EventArgs) Handles _
        NUD_tension.ValueChanged, NUD_band_transparency.ValueChanged, NUD_tilt_ini.ValueChanged, NUD_rot_ini.ValueChanged,
        NUD_phi0.ValueChanged, NUD_phi1.ValueChanged, NUD_phi2.ValueChanged

        Select Case active_interface
            Case True
                Try
                    read_donnees()
                    Tra_kikuchi()
                Catch ex As Exception

                End Try
        End Select

    End Sub

    ''' <summary>
    ''' For example, 90 gives about 1.5708.
    ''' </summary>
    Function deg2rad(hAngle As Single) As Single
        'Converts degrees to radians
        Return hAngle * Math.PI / 180
    End Function

    Function rad2deg(hAngle As Single) As Single
        'Converts radians to degrees
        Return hAngle * 180 / Math.PI
    End Function

    ''' <summary>
    ''' Row nn of MAT holds nine values stored column by column, so items 0, 3 and 6 form the first
    ''' row of the operator S. Each result element NEWPO(r,c) is the sum over m of
    ''' Item(r+3m)*A(m,c), which is S·A. The return is a new 3×3 Single array, and A is not
    ''' modified.
    ''' </summary>
    Public Function MULTMATtable(ByVal A As Single(,), ByVal MAT As DataTable, ByVal nn As Integer) As Array
        ' multiplie une matrice par le contenu de la dataTable MAT

        Dim NEWPO(2, 2) As Single
        NEWPO(0, 0) = MAT.Rows(nn).Item(0) * A(0, 0) + MAT.Rows(nn).Item(3) * A(1, 0) + MAT.Rows(nn).Item(6) * A(2, 0)
        NEWPO(0, 1) = MAT.Rows(nn).Item(0) * A(0, 1) + MAT.Rows(nn).Item(3) * A(1, 1) + MAT.Rows(nn).Item(6) * A(2, 1)
        NEWPO(0, 2) = MAT.Rows(nn).Item(0) * A(0, 2) + MAT.Rows(nn).Item(3) * A(1, 2) + MAT.Rows(nn).Item(6) * A(2, 2)

        NEWPO(1, 0) = MAT.Rows(nn).Item(1) * A(0, 0) + MAT.Rows(nn).Item(4) * A(1, 0) + MAT.Rows(nn).Item(7) * A(2, 0)
        NEWPO(1, 1) = MAT.Rows(nn).Item(1) * A(0, 1) + MAT.Rows(nn).Item(4) * A(1, 1) + MAT.Rows(nn).Item(7) * A(2, 1)
        NEWPO(1, 2) = MAT.Rows(nn).Item(1) * A(0, 2) + MAT.Rows(nn).Item(4) * A(1, 2) + MAT.Rows(nn).Item(7) * A(2, 2)

        NEWPO(2, 0) = MAT.Rows(nn).Item(2) * A(0, 0) + MAT.Rows(nn).Item(5) * A(1, 0) + MAT.Rows(nn).Item(8) * A(2, 0)
        NEWPO(2, 1) = MAT.Rows(nn).Item(2) * A(0, 1) + MAT.Rows(nn).Item(5) * A(1, 1) + MAT.Rows(nn).Item(8) * A(2, 1)
        NEWPO(2, 2) = MAT.Rows(nn).Item(2) * A(0, 2) + MAT.Rows(nn).Item(5) * A(1, 2) + MAT.Rows(nn).Item(8) * A(2, 2)

        Return NEWPO

    End Function
    ''' <summary>
    ''' Builds the Bunge Z-X-Z orientation matrix from angles in radians. For example, all angles 0
    ''' give the identity, and FI1=π/2 with the others 0 gives g(0,1)=1 and g(1,0)=-1.
    ''' </summary>
    Function EULER(ByVal FI1 As Single, ByVal FI As Single, ByVal FI2 As Single) As Array
        Dim g(2, 2) As Single
        Dim c1, s1, c, s, c2, s2 As Single
        c = Math.Cos(FI)
        s = Math.Sin(FI)
        c1 = Math.Cos(FI1)
        s1 = Math.Sin(FI1)
        c2 = Math.Cos(FI2)
        s2 = Math.Sin(FI2)

        g(0, 0) = c1 * c2 - s1 * s2 * c
        g(0, 1) = s1 * c2 + c1 * s2 * c
        g(0, 2) = s2 * s
        g(1, 0) = -c1 * s2 - s1 * c2 * c
        g(1, 1) = -s1 * s2 + c1 * c2 * c
        g(1, 2) = c2 * s
        g(2, 0) = s1 * s
        g(2, 1) = -c1 * s
        g(2, 2) = c
        Return g
    End Function

End Class
