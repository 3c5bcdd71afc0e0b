' Builds the list of reflector families for the current phase, shows it as a checked tree, and
' recomputes the chart when controls change; it also holds the matrix helpers for orientations and
' crystal symmetry. Choosing a phase calls actualise_la_phase, which loads the lattice into
' controls and globals and makes that phase the only entry of les_phases. It then calls
' actualise_phase_famille to regenerate and filter the families, then read_donnees, update_value
' and calculation. The shared flag active_interface is False while the tree is rebuilt, so the
' control handlers skip recomputing meanwhile. SymMatLoad accepts every crystal-system name
' detectsym returns; its rows use the nine-item layout MULTMATtable reads.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math

Partial Public Class ECCI_Diffraction_Condition
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------------------------------------

    Private Sub actualise_phase_famille()

        ' Every phase takes the same three limits from the controls, so one set of thresholds
        ' filters all phases; the two thresholds are tested below to decide which families stay
        ' checked.
        For ip As Integer = 0 To NbPhases - 1
            les_phases(ip).seuil_dhkl = NUD_dhkl_limit.Value
            les_phases(ip).seuil_fact_struct = NUD_fact_struct_limit.Value
            les_phases(ip).max_indices_reflecteurs = NUD_max_indices.Value
        Next ip

        Generation_Familles_newHEXA(4, True)          'creation des familles
        TreeView_reflectors.Nodes.Clear()
        ' While this is False, the axis and angle handlers in this file do nothing, so nothing is
        ' computed from a half-built list; it becomes True only after every phase has been
        ' processed.
        active_interface = False

        For ip As Integer = 0 To NbPhases - 1
            For fi As Integer = 0 To les_phases(ip).famille.Length - 1
                ' Node text shows absolute indices, so (-1 0 0) and (1 0 0) read the same; nodes
                ' are appended in family order, phase after phase.
                TreeView_reflectors.Nodes.Add("( " & Abs(les_phases(ip).famille(fi).h).ToString & " " & _
                                                     Abs(les_phases(ip).famille(fi).k).ToString & " " & _
                                                     Abs(les_phases(ip).famille(fi).l).ToString & " ) - Struct Fact : " & _
                                                     les_phases(ip).famille(fi).Struct_Fact.ToString("#0.000") & " - d_hkl : " & _
                                                     les_phases(ip).famille(fi).d_hkl.ToString("#0.000"))
                ' Every family starts checked, and either threshold can uncheck it. The tree node
                ' and fam_selected are always changed together. Example: with a d_hkl limit of
                ' 1.0, a family with d_hkl 0.8 is unchecked whatever its structure factor.
                TreeView_reflectors.Nodes(TreeView_reflectors.Nodes.Count - 1).Checked = True
                les_phases(ip).famille(fi).fam_selected = True

                If les_phases(ip).famille(fi).Struct_Fact < les_phases(ip).seuil_fact_struct Then
                    TreeView_reflectors.Nodes(TreeView_reflectors.Nodes.Count - 1).Checked = False
                    les_phases(ip).famille(fi).fam_selected = False
                End If

                If les_phases(ip).famille(fi).d_hkl < les_phases(ip).seuil_dhkl Then
                    TreeView_reflectors.Nodes(TreeView_reflectors.Nodes.Count - 1).Checked = False
                    les_phases(ip).famille(fi).fam_selected = False
                End If
            Next fi
            '--------------------------------------------------------------------------------------------
            'Regroupement des familles de reflecteurs (100) et (-100)
            '--------------------------------------------------------------------------------------------
            Dim max_temp As Single
            Dim vectnn, vectmm As VecteurIndexation

            For n As Integer = 0 To les_phases(ip).famille.Length - 1
                ' Each triple is divided by its largest absolute index, so multiples of one
                ' direction scale to the same vector: (2 0 0) and (1 0 0) both become (1 0 0).
                ' Whichever of the two comes later in the array is therefore unchecked, along with
                ' opposite pairs such as (1 0 0) and (-1 0 0).
                max_temp = Math.Max(System.Math.Abs(les_phases(ip).famille(n).h), System.Math.Abs(les_phases(ip).famille(n).k))
                max_temp = Math.Max(System.Math.Abs(les_phases(ip).famille(n).l), max_temp)
                vectnn.x = les_phases(ip).famille(n).h / max_temp
                vectnn.y = les_phases(ip).famille(n).k / max_temp
                vectnn.z = les_phases(ip).famille(n).l / max_temp
                For m = n + 1 To les_phases(ip).famille.Length - 1
                    max_temp = Math.Max(System.Math.Abs(les_phases(ip).famille(m).h), System.Math.Abs(les_phases(ip).famille(m).k))
                    max_temp = Math.Max(System.Math.Abs(les_phases(ip).famille(m).l), max_temp)
                    vectmm.x = les_phases(ip).famille(m).h / max_temp
                    vectmm.y = les_phases(ip).famille(m).k / max_temp
                    vectmm.z = les_phases(ip).famille(m).l / max_temp
                    Dim prod_scalaire = System.Math.Abs(Prod_Scal_Norm(vectnn, vectmm))
                    ' The lengths and directions of the scaled vectors are compared. The earlier
                    ' family keeps its selection, and any later parallel one whose scaled norm
                    ' matches within 0.00001 is unchecked. For example, (1 0 0) and (-1 0 0).
                    If (Math.Abs(Norm_vect(vectnn) - Norm_vect(vectmm)) < 0.00001) AndAlso (Math.Abs(prod_scalaire - 1) < 0.00001) Then
                        ' Only the later family of a matching pair is unchecked. A family already
                        ' unchecked by a threshold still unchecks its later matches, so a whole
                        ' group can end with no family checked.
                        TreeView_reflectors.Nodes(m).Checked = False
                        les_phases(ip).famille(m).fam_selected = False
                    End If
                Next m
            Next n
        Next ip
        'Nous avons calcule les famille de reflecteurs, nous en avons afficher une partie, celle dont le facteur de structure 
        'est le plus significatif
        active_interface = True
        TreeView_reflectors.ExpandAll()
    End Sub

    ''' <summary>
    ''' Replaces any earlier phase list with the single current phase. The steps run in order:
    ''' controls, globals, phase list, families, then the band calculation.
    ''' </summary>
    Private Sub actualise_la_phase()
        '====================================================================================
        ' ACTUALISE LA PHASE COURANTE ET LES FAMILLES RECIPROQUES POUR L'AFFICHAGE DES BANDES
        '====================================================================================
        lbl_phase_name.Text = la_phase_courante.Nom
        lbl_sym.Text = la_phase_courante.SystemCrist
        read_space_groupe()
        ' The Wyckoff data is read again from a fixed file name under mypath each time a phase is
        ' chosen.
        Phases_IO.read_Wyckoff_ini(mypath & "\INI_FILE_TORVATRO_wyckoff.ini")
        Tableau_periodique.read_atome()
        ' Setting a NumericUpDown Value outside its Minimum to Maximum range throws
        ' ArgumentOutOfRangeException. That happens before the Try below, so such an error is not
        ' caught there.
        NUD_aa.Value = la_phase_courante.latt_a
        NUD_bb.Value = la_phase_courante.Latt_b
        NUD_cc.Value = la_phase_courante.latt_c
        NUD_al.Value = la_phase_courante.latt_al
        NUD_be.Value = la_phase_courante.latt_be
        NUD_ga.Value = la_phase_courante.latt_ga

        ' asy through gammasy are filled from the controls rather than from the phase, so the
        ' globals hold the same values the controls show.
        asy = NUD_aa.Value
        bsy = NUD_bb.Value
        csy = NUD_cc.Value
        alphasy = NUD_al.Value
        betasy = NUD_be.Value
        gammasy = NUD_ga.Value
        ' les_phases is rebuilt to hold exactly one entry, so the phase loops in
        ' actualise_phase_famille run only once.
        NbPhases = 1
        ReDim les_phases(NbPhases - 1)
        les_phases(0) = New Structure_Phase
        les_phases(0) = la_phase_courante
        ' Spatial_Grp is counted from 1, so space group 1 reads les_spaces_groupes(0).
        les_phases(0).Motif = les_spaces_groupes(la_phase_courante.Spatial_Grp - 1).Motif
        ' A Motif of "P" disables the max-indices control, and any other Motif enables it. Its
        ' value is still copied into each phase by actualise_phase_famille.
        If (les_phases(0).Motif <> "P") Then
            NUD_max_indices.Enabled = True
        Else
            NUD_max_indices.Enabled = False
        End If
        If (les_phases(0).Motif <> "P") Then
            NUD_max_indices.Enabled = True
        Else
            NUD_max_indices.Enabled = False
        End If
        '--------------------------------------------------------------------------------------------------       
        actualise_phase_famille()
        actualise_phase_famille()
        ' actualise_phase_famille sets active_interface True when it returns normally, so this
        ' block runs whenever the rebuild completes.
        If active_interface Then
            'Calcul de la figure de bandes et affichage sur la matrice de chart
            Try
                read_donnees()
                ' The calculation runs only while lbl_sym is drawn in GreenYellow, but
                ' read_donnees runs either way.
                If lbl_sym.ForeColor = Color.GreenYellow Then
                    update_value()
                    calculation()
                End If
            Catch ex As Exception
                ' Errors from these three steps are shown to the user in a message box and do not
                ' reach the caller.
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it runs only where it is attached with AddHandler or
    ''' called directly.
    ''' </summary>
    Private Sub CmB_Phases_lues_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        actualise_la_phase()
    End Sub
    '-----------------------------------------
    Private Sub Chart1_GetToolTipText(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.ToolTipEventArgs) Handles Chart1.GetToolTipText
        'To retrieve the tooltip text.
        Dim texte As String()
        ' Splitting on both CR and LF with RemoveEmptyEntries drops the empty piece a CRLF pair
        ' would leave, so the text lines land at indices 0 to 3.
        texte = e.Text.Split(vbNewLine.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
        If texte.Length >= 2 Then
            lbl_ROT.Text = Math.Round(CSng(texte(0)), 2).ToString + "°"
            lbl_TILT.Text = Math.Round(CSng(texte(1)), 2).ToString + "°"
            lbl_g.Text = texte(2)
            lbl_braggg.Text = Math.Round(CSng(texte(3)), 2).ToString + "°"
        End If
    End Sub

    ''' <summary>
    ''' A change in any of the four controls re-applies all four bounds, so the axes always match
    ''' every control together.
    ''' </summary>
    Private Sub NUD_Xmin_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_Xmin.ValueChanged,
                                                                                                          NUD_Xmax.ValueChanged,
                                                                                                          NUD_Ymax.ValueChanged,
                                                                                                          NUD_Ymin.ValueChanged
        If active_interface Then
            Chart1.ChartAreas(0).AxisX.Minimum = NUD_Xmin.Value
            Chart1.ChartAreas(0).AxisX.Maximum = NUD_Xmax.Value

            Chart1.ChartAreas(0).AxisY.Minimum = NUD_Ymin.Value
            Chart1.ChartAreas(0).AxisY.Maximum = NUD_Ymax.Value
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is not attached to NUD_aa. It runs for the Euler angles, the
    ''' initial tilt and rotation, and the tension. It repeats the recompute of actualise_la_phase,
    ''' but here exceptions are discarded without a message.
    ''' </summary>
    Private Sub NUD_aa_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_tilt_ini.ValueChanged,
                                                                                                        NUD_rot_ini.ValueChanged,
                                                                                                        NUD_phi1.ValueChanged,
                                                                                                        NUD_phi0.ValueChanged,
                                                                                                        NUD_phi2.ValueChanged,
                                                                                                        NUD_tension.ValueChanged
        If active_interface Then
            'Calcul de la figure de bandes et affichage sur la matrice de chart
            Try
                read_donnees()
                If lbl_sym.ForeColor = Color.GreenYellow Then
                    update_value()
                    calculation()
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns radians: 180 gives PI and 90 gives PI/2. The product is computed in Double and then
    ''' narrowed to Single.
    ''' </summary>
    Public Function deg2rad(ByVal hAngle As Single) As Single
        deg2rad = hAngle * PI / 180.0
    End Function

    Public Function rad2deg(ByVal hAngle As Single) As Single
        rad2deg = hAngle * 180 / PI
    End Function

    ''' <summary>
    ''' Reads the nine items of row nn as a 3×3 matrix S with S(i,k) = Item(i + 3k), so items 0 to 2
    ''' form its first column. It returns S·A as a Single(2,2), and nn must be a valid row index.
    ''' Example: row (0,1,0,0,0,1,1,0,0) returns A's rows in the order 2, 0, 1.
    ''' </summary>
    Function MULTMATtable(ByVal A(,) As Single, ByVal MAT As DataTable, ByVal nn As Integer) As Array
        'matrise A(3,3), MAT(3,3) resultante de la table
        Dim resultat(2, 2) As Single
        resultat(0, 0) = MAT.Rows(nn).Item(0) * A(0, 0) + MAT.Rows(nn).Item(3) * A(1, 0) + MAT.Rows(nn).Item(6) * A(2, 0)
        resultat(0, 1) = MAT.Rows(nn).Item(0) * A(0, 1) + MAT.Rows(nn).Item(3) * A(1, 1) + MAT.Rows(nn).Item(6) * A(2, 1)
        resultat(0, 2) = MAT.Rows(nn).Item(0) * A(0, 2) + MAT.Rows(nn).Item(3) * A(1, 2) + MAT.Rows(nn).Item(6) * A(2, 2)
        resultat(1, 0) = MAT.Rows(nn).Item(1) * A(0, 0) + MAT.Rows(nn).Item(4) * A(1, 0) + MAT.Rows(nn).Item(7) * A(2, 0)
        resultat(1, 1) = MAT.Rows(nn).Item(1) * A(0, 1) + MAT.Rows(nn).Item(4) * A(1, 1) + MAT.Rows(nn).Item(7) * A(2, 1)
        resultat(1, 2) = MAT.Rows(nn).Item(1) * A(0, 2) + MAT.Rows(nn).Item(4) * A(1, 2) + MAT.Rows(nn).Item(7) * A(2, 2)
        resultat(2, 0) = MAT.Rows(nn).Item(2) * A(0, 0) + MAT.Rows(nn).Item(5) * A(1, 0) + MAT.Rows(nn).Item(8) * A(2, 0)
        resultat(2, 1) = MAT.Rows(nn).Item(2) * A(0, 1) + MAT.Rows(nn).Item(5) * A(1, 1) + MAT.Rows(nn).Item(8) * A(2, 1)
        resultat(2, 2) = MAT.Rows(nn).Item(2) * A(0, 2) + MAT.Rows(nn).Item(5) * A(1, 2) + MAT.Rows(nn).Item(8) * A(2, 2)
        MULTMATtable = resultat
    End Function

    ''' <summary>
    ''' Angles are in radians, and the entries follow the Bunge (Z-X-Z) orientation matrix. With FI
    ''' = 0 it reduces to a turn in the first two axes by FI1 + FI2, with Gij(0,0) = cos(FI1+FI2)
    ''' and Gij(0,1) = sin(FI1+FI2). All three angles at zero give the identity.
    ''' </summary>
    Function EULER(ByVal FI1 As Single, ByVal FI As Single, ByVal FI2 As Single) As Array
        Dim Gij(2, 2) As Single
        Dim CFI, SFI, CFI1, SFI1, CFI2, SFI2 As Single
        CFI = Cos(FI)
        SFI = Sin(FI)
        CFI1 = Cos(FI1)
        SFI1 = Sin(FI1)
        CFI2 = Cos(FI2)
        SFI2 = Sin(FI2)
        Gij(0, 0) = CFI1 * CFI2 - SFI1 * SFI2 * CFI
        Gij(0, 1) = SFI1 * CFI2 + CFI1 * SFI2 * CFI
        Gij(0, 2) = SFI2 * SFI
        Gij(1, 0) = -CFI1 * SFI2 - SFI1 * CFI2 * CFI
        Gij(1, 1) = -SFI1 * SFI2 + CFI1 * CFI2 * CFI
        Gij(1, 2) = CFI2 * SFI
        Gij(2, 0) = SFI1 * SFI
        Gij(2, 1) = -CFI1 * SFI
        Gij(2, 2) = CFI
        EULER = Gij
    End Function

    ''' <summary>
    ''' Columns are named "0" to "8" and typed Single, and each row is one matrix in the layout
    ''' MULTMATtable reads. The first row of every case is the identity. A name that matches no
    ''' case, such as "unknown", returns the columns with no rows.
    ''' </summary>
    Function SymMatLoad(ByRef QuelleSym As String) As DataTable
        Dim SymTab As New DataTable("Sym")
        Dim cc1 As Single
        ' cc1 = √3/2, about 0.866, the sine of 60°, so rows built from ±0.5 and ±cc1 are 60° or
        ' 120° turns.
        cc1 = Math.Sqrt(3) / 2.0
        For IndCol As Integer = 0 To 8
            SymTab.Columns.Add(IndCol, GetType(Single))
        Next
        SymTab.Clear()
        Select Case QuelleSym
            Case "CUBIC"
                ' The 24 rows are the identity, three half turns about the axes, eight three-fold
                ' turns that cycle the axes, and twelve more four-fold and two-fold turns.
                SymTab.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                SymTab.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)
                SymTab.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
                SymTab.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1)
                SymTab.Rows.Add(0, 1, 0, 0, 0, 1, 1, 0, 0)
                SymTab.Rows.Add(0, -1, 0, 0, 0, 1, -1, 0, 0)
                SymTab.Rows.Add(0, -1, 0, 0, 0, -1, 1, 0, 0)
                SymTab.Rows.Add(0, 1, 0, 0, 0, -1, -1, 0, 0)
                SymTab.Rows.Add(0, 0, 1, 1, 0, 0, 0, 1, 0)
                SymTab.Rows.Add(0, 0, -1, 1, 0, 0, 0, -1, 0)
                SymTab.Rows.Add(0, 0, -1, -1, 0, 0, 0, 1, 0)
                SymTab.Rows.Add(0, 0, 1, -1, 0, 0, 0, -1, 0)
                SymTab.Rows.Add(0, 0, -1, 0, -1, 0, -1, 0, 0)
                SymTab.Rows.Add(0, 0, 1, 0, -1, 0, 1, 0, 0)
                SymTab.Rows.Add(0, 0, 1, 0, 1, 0, -1, 0, 0)
                SymTab.Rows.Add(0, 0, -1, 0, 1, 0, 1, 0, 0)
                SymTab.Rows.Add(-1, 0, 0, 0, 0, -1, 0, -1, 0)
                SymTab.Rows.Add(1, 0, 0, 0, 0, -1, 0, 1, 0)
                SymTab.Rows.Add(1, 0, 0, 0, 0, 1, 0, -1, 0)
                SymTab.Rows.Add(-1, 0, 0, 0, 0, 1, 0, 1, 0)
                SymTab.Rows.Add(0, -1, 0, -1, 0, 0, 0, 0, -1)
                SymTab.Rows.Add(0, 1, 0, -1, 0, 0, 0, 0, 1)
                SymTab.Rows.Add(0, 1, 0, 1, 0, 0, 0, 0, -1)
                SymTab.Rows.Add(0, -1, 0, 1, 0, 0, 0, 0, 1) ' 24 sym
            Case "CUBICm3"
                SymTab.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                SymTab.Rows.Add(0, 0, 1, 1, 0, 0, 0, 1, 0)
                SymTab.Rows.Add(0, 1, 0, 0, 0, 1, 1, 0, 0)
                SymTab.Rows.Add(0, -1, 0, 0, 0, 1, -1, 0, 0)
                SymTab.Rows.Add(0, -1, 0, 0, 0, -1, 1, 0, 0)
                SymTab.Rows.Add(0, 1, 0, 0, 0, -1, -1, 0, 0)
                SymTab.Rows.Add(0, 0, -1, 1, 0, 0, 0, -1, 0)
                SymTab.Rows.Add(0, 0, -1, -1, 0, 0, 0, 1, 0)
                SymTab.Rows.Add(0, 0, 1, -1, 0, 0, 0, -1, 0)
                SymTab.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)
                SymTab.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
                SymTab.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1) 'cubic chiral 12 sym
            Case "HEXAGONAL"
                SymTab.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1) '1
                ' In MULTMATtable's layout this row is [[0.5, -cc1, 0], [cc1, 0.5, 0], [0, 0, 1]],
                ' a 60° turn about the third axis. The rows marked i end in -1, so they reverse
                ' the third axis as well.
                SymTab.Rows.Add(0.5, cc1, 0, -cc1, 0.5, 0, 0, 0, 1) '6
                SymTab.Rows.Add(-0.5, cc1, 0, -cc1, -0.5, 0, 0, 0, 1) '2
                SymTab.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1) '3
                SymTab.Rows.Add(-0.5, -cc1, 0, cc1, -0.5, 0, 0, 0, 1) '4
                SymTab.Rows.Add(0.5, -cc1, 0, cc1, 0.5, 0, 0, 0, 1) '5
                SymTab.Rows.Add(-0.5, cc1, 0, cc1, 0.5, 0, 0, 0, -1) '7i
                SymTab.Rows.Add(0.5, cc1, 0, cc1, -0.5, 0, 0, 0, -1) '8i
                SymTab.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1) '9i
                SymTab.Rows.Add(0.5, -cc1, 0, -cc1, -0.5, 0, 0, 0, -1) '10i
                SymTab.Rows.Add(-0.5, -cc1, 0, -cc1, 0.5, 0, 0, 0, -1) '11i
                SymTab.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)  '12i    
            Case "Trigonal6m"
                SymTab.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                SymTab.Rows.Add(-0.5, cc1, 0, -cc1, -0.5, 0, 0, 0, 1)
                SymTab.Rows.Add(-0.5, -cc1, 0, cc1, -0.5, 0, 0, 0, 1)
                SymTab.Rows.Add(0.5, cc1, 0, -cc1, 0.5, 0, 0, 0, 1)
                SymTab.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
                SymTab.Rows.Add(0.5, -cc1, 0, cc1, 0.5, 0, 0, 0, 1)
            Case "Trigonal3m"
                SymTab.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                SymTab.Rows.Add(-0.5, cc1, 0, -cc1, -0.5, 0, 0, 0, 1)
                SymTab.Rows.Add(-0.5, -cc1, 0, cc1, -0.5, 0, 0, 0, 1)
                SymTab.Rows.Add(-0.5, -cc1, 0, -cc1, 0.5, 0, 0, 0, -1)
                SymTab.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1)
                SymTab.Rows.Add(-0.5, cc1, 0, cc1, 0.5, 0, 0, 0, -1)
            Case "Trigonal3"
                SymTab.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                SymTab.Rows.Add(-0.5, cc1, 0, -cc1, -0.5, 0, 0, 0, 1)
                SymTab.Rows.Add(-0.5, -cc1, 0, cc1, -0.5, 0, 0, 0, 1)

            Case "TETRAGONAL"
                SymTab.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                SymTab.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)
                SymTab.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1)
                SymTab.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
                ' Read in MULTMATtable's layout, this is [[0, -1, 0], [1, 0, 0], [0, 0, 1]], a
                ' quarter turn about the third axis; row 310 swaps the first two axes and reverses
                ' the third, a half turn about a diagonal.
                SymTab.Rows.Add(0, 1, 0, -1, 0, 0, 0, 0, 1)
                SymTab.Rows.Add(0, -1, 0, 1, 0, 0, 0, 0, 1)
                SymTab.Rows.Add(0, 1, 0, 1, 0, 0, 0, 0, -1)
                SymTab.Rows.Add(0, -1, 0, -1, 0, 0, 0, 0, -1)   ' 8 symetries
            Case "Quadratique4m"
                SymTab.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                SymTab.Rows.Add(0, -1, 0, 1, 0, 0, 0, 0, 1)
                SymTab.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1)
                SymTab.Rows.Add(0, 1, 0, -1, 0, 0, 0, 0, 1) ' 4 symetries

            Case "ORTHORHOMBIC"
                SymTab.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                SymTab.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)
                SymTab.Rows.Add(1, 0, 0, 0, -1, 0, 0, 0, -1)
                SymTab.Rows.Add(-1, 0, 0, 0, -1, 0, 0, 0, 1) ' 4 sym
            Case "MONOCLINIC"
                SymTab.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
                ' diag(-1, 1, -1) is a half turn about the second axis.
                SymTab.Rows.Add(-1, 0, 0, 0, 1, 0, 0, 0, -1)
            Case "TRICLINIC"
                SymTab.Rows.Add(1, 0, 0, 0, 1, 0, 0, 0, 1)
        End Select
        SymMatLoad = SymTab

    End Function

    ''' <summary>
    ''' Tests are exact Single comparisons, so lattice values must match exactly. Order matters: the
    ''' all-90° cases are taken first, so MONOCLINIC is reached only with beta other than 90.
    ''' For example, a, b and c all different with beta = 100 gives MONOCLINIC. Anything unmatched
    ''' returns "unknown".
    ''' </summary>
    Function detectsym(ByRef a As Single, ByRef b As Single, ByRef c As Single, ByRef alpha As Single, ByRef beta As Single, ByRef gamma As Single) As String
        detectsym = "unknown"
        If (a = b And a = c) AndAlso (alpha = 90 And beta = 90 And gamma = 90) Then
            detectsym = "CUBIC"
        ElseIf (a = b And a <> c And b <> c) AndAlso (alpha = 90 And beta = 90 And gamma = 120) Then
            detectsym = "HEXAGONAL"
        ElseIf (a = b And a <> c) AndAlso (alpha = 90 And beta = 90 And gamma = 90) Then
            detectsym = "TETRAGONAL"
        ElseIf (a <> b And a <> c And b <> c) AndAlso (alpha = 90 And beta = 90 And gamma = 90) Then
            detectsym = "ORTHORHOMBIC"
        ElseIf (a <> b And a <> c And b <> c) AndAlso (alpha = 90 And beta <> 90 And gamma = 90) Then
            detectsym = "MONOCLINIC" 'I assume c parallel to screw axis       
        ElseIf (a <> b And a <> c And b <> c) AndAlso (alpha <> beta And beta <> gamma And gamma <> alpha) AndAlso (alpha <> 90 And beta <> 90) Then
            detectsym = "TRICLINIC"
        End If
    End Function

    Private Sub btn_simul_pattern_Click(sender As Object, e As EventArgs) Handles btn_simul_pattern.Click
        ' Tra_kikuchi runs directly, without the active_interface or lbl_sym checks the other
        ' handlers use.
        Tra_kikuchi()
    End Sub

End Class
