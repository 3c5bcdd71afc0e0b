' Builds the phase tree of the phases_test form and reacts to selections in it.
' rempli_tree_view_phases keeps the phases whose categories are ticked and which contain every
' required element. It groups them under class nodes chosen by CB_sortby, hangs detail and atom
' nodes under each phase, updates the count label and removes classes left empty. Selecting a
' phase node maps its label back to a phase through get_phase_from_list, which must rebuild the
' label exactly as the tree wrote it, then colours the atoms, fills the labels and plots the cell
' in 3D. draw_ok gates the selection handler and is cleared while atom nodes are ticked.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports PureHDF
Imports PureHDF.Filters
Imports PureHDF.VOL.Native

Partial Public Class phases_test
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds TreeView_Phases from listphase in one pass. It clears the tree and adds one root
    ''' per class of the chosen sort order. Each kept phase gets a labelled node under its class,
    ''' and classes with no phase are removed at the end. The label format written here is the one
    ''' get_phase_from_list expects, so both must change together.
    ''' </summary>
    Private Sub rempli_tree_view_phases(listphase As List(Of Structure_Phase))

        ' Each category flag mirrors its checkbox; a phase is kept if any one of its category
        ' words matches a ticked flag.
        Dim bool_hybrides As Boolean = False
        Dim bool_Steels As Boolean = False
        Dim bool_oxides As Boolean = False
        Dim bool_metals As Boolean = False
        Dim bool_minerals As Boolean = False
        Dim bool_rares As Boolean = False
        Dim bool_nuclear As Boolean = False
        Dim bool_biomed As Boolean = False
        If CB_CAT_hybrides.Checked Then bool_hybrides = True
        If CB_CAT_Steel.Checked Then bool_Steels = True
        If CB_CAT_oxides.Checked Then bool_oxides = True
        If CB_CAT_metals.Checked Then bool_metals = True
        If CB_CAT_mineral.Checked Then bool_minerals = True
        If CB_CAT_rares.Checked Then bool_rares = True
        If CB_CAT_Nuclear.Checked Then bool_nuclear = True
        If CB_CAT_biomed.Checked Then bool_biomed = True

        ' root is the class node, newnode the phase node under it, and node the "Atoms" child of
        ' the phase node.
        Dim root, newnode, node As TreeNode

        ' font2 and font3 share the same style but are separate objects, so the detail lines and
        ' the atom lines can be restyled independently.
        Dim font1 As New Font("Segoe UI", 9, FontStyle.Bold)
        Dim font2 As New Font("Segoe UI", 8, FontStyle.Bold)
        Dim font3 As New Font("Segoe UI", 8, FontStyle.Bold)
        Dim font6 As New Font("Segoe UI", 8, FontStyle.Regular)

        ' begin the tree view update process
        Me.TreeView_Phases.Nodes.Clear()
        '  get the counter
        Dim countclass As Integer = -1
        ' n_noeud holds the index, inside its class root, of the phase node just added; it is read
        ' right after the Add so the details go under that node.
        Dim n_noeud As Integer


        ' Per-class counters start at -1, so the first phase of class p raises elementCount(p) to
        ' 0, matching the index of its node under root p. The 1001 slots cover the largest class
        ' list, the 230 space groups.
        Dim elementCount(1000) As Integer
        For i = 0 To 1000
            elementCount(i) = -1
        Next
        ' Class labels in display order; a phase is placed by matching its property text exactly
        ' against one of these strings.
        Dim list_classement As New List(Of String)

        Select Case CB_sortby.SelectedItem

            Case "Symmetries"
                list_classement.Add("Cubic")
                list_classement.Add("Hexagonal")
                list_classement.Add("Trigonal")
                list_classement.Add("Tetragonal")
                list_classement.Add("Orthorhombic")
                list_classement.Add("Monoclinic")
                list_classement.Add("Triclinic")

            Case "Elements"
                list_classement.Add("Ac")
                list_classement.Add("Ag")
                list_classement.Add("Al")
                list_classement.Add("Am")
                list_classement.Add("Ar")
                list_classement.Add("As")
                list_classement.Add("At")
                list_classement.Add("Au")
                list_classement.Add("B")
                list_classement.Add("Ba")
                list_classement.Add("Be")
                list_classement.Add("Bi")
                list_classement.Add("Bk")
                list_classement.Add("Br")
                list_classement.Add("C")
                list_classement.Add("Ca")
                list_classement.Add("Cd")
                list_classement.Add("Ce")
                list_classement.Add("Cf")
                list_classement.Add("Cl")
                list_classement.Add("Cm")
                list_classement.Add("Co")
                list_classement.Add("Cr")
                list_classement.Add("Cs")
                list_classement.Add("Cu")
                list_classement.Add("Dy")
                list_classement.Add("Er")
                list_classement.Add("Es")
                list_classement.Add("Eu")
                list_classement.Add("F")
                list_classement.Add("Fe")
                list_classement.Add("Fm")
                list_classement.Add("Fr")
                list_classement.Add("Ga")
                list_classement.Add("Gd")
                list_classement.Add("Ge")
                list_classement.Add("H")
                list_classement.Add("He")
                list_classement.Add("Hf")
                list_classement.Add("Hg")
                list_classement.Add("Ho")
                list_classement.Add("I")
                list_classement.Add("In")
                list_classement.Add("Ir")
                list_classement.Add("K")
                list_classement.Add("Kb")
                list_classement.Add("Kr")
                list_classement.Add("La")
                list_classement.Add("Li")
                list_classement.Add("Lu")
                list_classement.Add("Md")
                list_classement.Add("Mg")
                list_classement.Add("Mn")
                list_classement.Add("Mo")
                list_classement.Add("N")
                list_classement.Add("Na")
                list_classement.Add("Nb")
                list_classement.Add("Nd")
                list_classement.Add("Ne")
                list_classement.Add("Ni")
                list_classement.Add("No")
                list_classement.Add("Np")
                list_classement.Add("O")
                list_classement.Add("Os")
                list_classement.Add("P")
                list_classement.Add("P")
                list_classement.Add("Pa")
                list_classement.Add("Pb")
                list_classement.Add("Pd")
                list_classement.Add("Pm")
                list_classement.Add("Po")
                list_classement.Add("Pr")
                list_classement.Add("Pt")
                list_classement.Add("Pu")
                list_classement.Add("Ra")
                list_classement.Add("Rb")
                list_classement.Add("Re")
                list_classement.Add("Rh")
                list_classement.Add("Rn")
                list_classement.Add("Ru")
                list_classement.Add("S")
                list_classement.Add("Sb")
                list_classement.Add("Sc")
                list_classement.Add("Se")
                list_classement.Add("Si")
                list_classement.Add("Sm")
                list_classement.Add("Sn")
                list_classement.Add("Sr")
                list_classement.Add("Ta")
                list_classement.Add("Tb")
                list_classement.Add("Tc")
                list_classement.Add("Te")
                list_classement.Add("Th")
                list_classement.Add("Ti")
                list_classement.Add("Tl")
                list_classement.Add("Tm")
                list_classement.Add("U")
                list_classement.Add("V")
                list_classement.Add("W")
                list_classement.Add("Xe")
                list_classement.Add("Y")
                list_classement.Add("Yb")
                list_classement.Add("Zn")
                list_classement.Add("Zr")

            ' Space groups are the strings "1" to "230" and are compared as text with Spatial_Grp,
            ' so a value such as "012" or " 12" finds no class.
            Case "Space Groups"
                For i = 1 To 230
                    list_classement.Add(i.ToString)
                Next

            Case "Motif"
                list_classement.Add("P")
                list_classement.Add("C")
                list_classement.Add("F")
                list_classement.Add("I")
                list_classement.Add("A")
                list_classement.Add("R")

            Case "Point Group 1"
                list_classement.Add("1")
                list_classement.Add("2")
                list_classement.Add("222")
                list_classement.Add("4")
                list_classement.Add("422")
                list_classement.Add("3")
                list_classement.Add("32")
                list_classement.Add("6")
                list_classement.Add("622")
                list_classement.Add("23")
                list_classement.Add("432")

            Case "Point Group 2"
                list_classement.Add("1")
                list_classement.Add("-1")
                list_classement.Add("2")
                list_classement.Add("m")
                list_classement.Add("2/m")
                list_classement.Add("222")
                list_classement.Add("mm2")
                list_classement.Add("mmm")
                list_classement.Add("4")
                list_classement.Add("-4")
                list_classement.Add("4/m")
                list_classement.Add("422")
                list_classement.Add("4mm")
                list_classement.Add("-42m")
                list_classement.Add("4/mmm")
                list_classement.Add("3")
                list_classement.Add("-3")
                list_classement.Add("32")
                list_classement.Add("3m")
                list_classement.Add("-3m")
                list_classement.Add("6")
                list_classement.Add("-6")
                list_classement.Add("6/m")
                list_classement.Add("622")
                list_classement.Add("6mm")
                list_classement.Add("-6m2")
                list_classement.Add("6/mmm")
                list_classement.Add("23")
                list_classement.Add("m3")
                list_classement.Add("432")
                list_classement.Add("-43m")
                list_classement.Add("m3m")

        End Select

        ' Roots are added in list order, so root index p equals list index p; the class lookup and
        ' the final cleanup both rely on this.
        For compte_classement = 0 To list_classement.Count - 1
            Me.TreeView_Phases.Nodes.Add(list_classement(compte_classement))

        Next

        ' parcours de tous les noeuds
        Dim nb_phases As Integer = 0
        ' Every phase is checked against the category filter, then the element filter, then the
        ' class lookup; failing any step skips it.
        For Each phase_crystal As Structure_Phase In listphase

            ' Starts false, so a phase whose categories match no ticked box, or which has none at
            ' all, is never shown.
            Dim b_init_add_phase_in_list As Boolean = False

            ' The category text may hold several words joined by any of these separators; for
            ' example "oxides; minerals" yields two tokens tested one by one.
            Dim sep() As String = phase_crystal.categorie_1.Split({";"c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
            ' boucle sur les categorie de la phase mettre dans ce if requete
            For index = 0 To sep.Length - 1
                ' The tokens must match in lower case exactly; unknown words fall into Case Else
                ' and add nothing.
                Select Case sep(index)
                    Case "hydrides"
                        If bool_hybrides = True Then
                            b_init_add_phase_in_list = True
                        End If
                    Case "metals"
                        If bool_metals = True Then b_init_add_phase_in_list = True
                    Case "minerals"
                        If bool_minerals = True Then b_init_add_phase_in_list = True
                    Case "oxides"
                        If bool_oxides = True Then b_init_add_phase_in_list = True
                    Case "steels"
                        If bool_Steels = True Then b_init_add_phase_in_list = True
                    Case "rare"
                        If bool_rares = True Then b_init_add_phase_in_list = True
                    Case "nuclear"
                        If bool_nuclear = True Then b_init_add_phase_in_list = True
                    Case "biomedical"
                        If bool_biomed = True Then b_init_add_phase_in_list = True
                    Case Else
                End Select
            Next


            If b_init_add_phase_in_list = True Then
                ' Element tokens of the phase, searched exactly with Array.IndexOf against the
                ' chosen symbols; "Fe" does not match "fe".
                Dim sep2() As String = phase_crystal.element_list.Split({";"c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)

                ' il faut checker dans la liste des éléments si on a des composés qui ont entre un et 3 elements identique au choix
                Dim b_atom1_ok As Boolean = False
                Dim b_atom2_ok As Boolean = False
                Dim b_atom3_ok As Boolean = False
                ' Each combination of ticked element filters demands that every ticked symbol
                ' appear in the element list. For example, with filters 1 and 3 ticked as "Fe" and
                ' "C", the list "Fe,C,Cr" passes and "Fe,Cr" is skipped. With no box ticked no
                ' branch runs and the phase is kept.
                If CB_filtre_atom1.Checked = True And CB_filtre_atom2.Checked = False And CB_filtre_atom3.Checked = False Then
                    If Array.IndexOf(sep2, CB_atom_1.SelectedItem.ToString) >= 0 Then b_atom1_ok = True
                    If b_atom1_ok = False Then
                        Continue For
                    End If
                ElseIf CB_filtre_atom1.Checked = False And CB_filtre_atom2.Checked = True And CB_filtre_atom3.Checked = False Then
                    If Array.IndexOf(sep2, CB_atom_2.SelectedItem.ToString) >= 0 Then b_atom2_ok = True
                    If b_atom2_ok = False Then
                        Continue For
                    End If
                ElseIf CB_filtre_atom1.Checked = False And CB_filtre_atom2.Checked = False And CB_filtre_atom3.Checked = True Then
                    If Array.IndexOf(sep2, CB_atom_3.SelectedItem.ToString) >= 0 Then b_atom3_ok = True
                    If b_atom3_ok = False Then
                        Continue For
                    End If
                ElseIf CB_filtre_atom1.Checked = True And CB_filtre_atom2.Checked = True And CB_filtre_atom3.Checked = False Then
                    If Array.IndexOf(sep2, CB_atom_1.SelectedItem.ToString) >= 0 Then b_atom1_ok = True
                    If Array.IndexOf(sep2, CB_atom_2.SelectedItem.ToString) >= 0 Then b_atom2_ok = True
                    If b_atom1_ok = False Or b_atom2_ok = False Then
                        Continue For
                    End If
                ElseIf CB_filtre_atom1.Checked = True And CB_filtre_atom2.Checked = False And CB_filtre_atom3.Checked = True Then
                    If Array.IndexOf(sep2, CB_atom_1.SelectedItem.ToString) >= 0 Then b_atom1_ok = True
                    If Array.IndexOf(sep2, CB_atom_3.SelectedItem.ToString) >= 0 Then b_atom3_ok = True
                    If b_atom1_ok = False Or b_atom3_ok = False Then
                        Continue For
                    End If
                ElseIf CB_filtre_atom1.Checked = False And CB_filtre_atom2.Checked = True And CB_filtre_atom3.Checked = True Then
                    If Array.IndexOf(sep2, CB_atom_2.SelectedItem.ToString) >= 0 Then b_atom2_ok = True
                    If Array.IndexOf(sep2, CB_atom_3.SelectedItem.ToString) >= 0 Then b_atom3_ok = True
                    If b_atom2_ok = False Or b_atom3_ok = False Then
                        Continue For
                    End If
                ElseIf CB_filtre_atom1.Checked = True And CB_filtre_atom2.Checked = True And CB_filtre_atom3.Checked = True Then
                    If Array.IndexOf(sep2, CB_atom_1.SelectedItem.ToString) >= 0 Then b_atom1_ok = True
                    If Array.IndexOf(sep2, CB_atom_2.SelectedItem.ToString) >= 0 Then b_atom2_ok = True
                    If Array.IndexOf(sep2, CB_atom_3.SelectedItem.ToString) >= 0 Then b_atom3_ok = True
                    If b_atom1_ok = False Or b_atom2_ok = False Or b_atom3_ok = False Then
                        Continue For
                    End If
                End If

                ' Counted before the class lookup and taken back if no class matches, so the final
                ' total counts only phases placed in the tree.
                nb_phases = nb_phases + 1
                ' requete faire la recherche
                countclass += 1
                ' 1000 serves as a no-class marker; it stays only if no class string matched the
                ' phase's value for the chosen sort.
                Dim n_classe As Integer = 1000
                ' Each branch raises the counter of the matched class, so n_noeud becomes the
                ' position the new phase node will take under that root.
                Select Case CB_sortby.SelectedItem
                    Case "Symmetries"
                        For p = 0 To list_classement.Count - 1
                            If phase_crystal.SystemCrist = list_classement(p) Then
                                n_classe = p
                                elementCount(p) += 1
                                n_noeud = elementCount(p)
                                Exit For
                            End If
                        Next
                    Case "Elements"
                        Dim seps() As String
                        ' Only the first token of the element list decides the class; a phase
                        ' listed as "Fe,C" goes under "Fe" only, never under "C".
                        seps = phase_crystal.element_list.Split({","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
                        For p = 0 To list_classement.Count - 1
                            If seps(0) = list_classement(p) Then 'trier par element 1 
                                n_classe = p
                                elementCount(p) += 1
                                n_noeud = elementCount(p)
                                Exit For
                            End If
                        Next
                    Case "Space Groups"
                        For p = 0 To list_classement.Count - 1
                            If phase_crystal.Spatial_Grp = list_classement(p) Then
                                n_classe = p
                                elementCount(p) += 1
                                n_noeud = elementCount(p)
                                Exit For
                            End If
                        Next
                    Case "Motif"
                        For p = 0 To list_classement.Count - 1
                            If phase_crystal.Motif = list_classement(p) Then
                                n_classe = p
                                elementCount(p) += 1
                                n_noeud = elementCount(p)
                                Exit For
                            End If
                        Next
                    Case "Point Group 1"
                        For p = 0 To list_classement.Count - 1
                            If phase_crystal.Groupe_Ponc1 = list_classement(p) Then
                                n_classe = p
                                elementCount(p) += 1
                                n_noeud = elementCount(p)
                                Exit For
                            End If
                        Next
                    Case "Point Group 2"
                        For p = 0 To list_classement.Count - 1
                            If phase_crystal.Groupe_Ponc2 = list_classement(p) Then
                                n_classe = p
                                elementCount(p) += 1
                                n_noeud = elementCount(p)
                                Exit For
                            End If
                        Next
                    Case Else
                End Select

                ' A phase with no matching class is dropped from the tree and from the count.
                If n_classe = 1000 Then
                    nb_phases = nb_phases - 1
                    Continue For
                End If
                ' Valid because root index equals list index, as set up when the roots were added.
                root = Me.TreeView_Phases.Nodes(n_classe)

                ' Greek letter words in the name are replaced by the values held in _alpha, _beta,
                ' _gamma, _epsil and _tau before display.
                phase_crystal.Nom = phase_crystal.Nom.Replace("Alpha", _alpha)
                phase_crystal.Nom = phase_crystal.Nom.Replace("Beta", _beta)
                phase_crystal.Nom = phase_crystal.Nom.Replace("Gamma", _gamma)
                phase_crystal.Nom = phase_crystal.Nom.Replace("Epsilon", _epsil)
                phase_crystal.Nom = phase_crystal.Nom.Replace("Tau", _tau)

                ' Upper-cases the first character and keeps the rest as is; for example "delta
                ' phase" becomes "Delta phase".
                phase_crystal.Nom = phase_crystal.Nom.Substring(0, 1).ToUpper() + phase_crystal.Nom.Substring(1, phase_crystal.Nom.Length - 1)


                Dim mystr As String

                ' The label is "formula | name" or "name | formula" by the checkbox;
                ' get_phase_from_list rebuilds the same string with the same checkbox to find the
                ' phase again.
                If CB_formule_first.Checked = True Then
                    mystr = phase_crystal.formule + " | " + phase_crystal.Nom
                Else
                    mystr = phase_crystal.Nom + " | " + phase_crystal.formule

                End If

                ' The new label is the last child of root, and its index equals n_noeud, which is
                ' how root.Nodes(n_noeud) picks up this phase node just after.
                root.Nodes.Add(mystr)

                ' Recolours every phase node of the class each time one is added, so earlier ones
                ' are repainted too.
                For Each label In root.Nodes
                    label.ForeColor = Color.GreenYellow
                Next
                ' add a ChildNode to the Level Node

                newnode = root.Nodes(n_noeud)

                ' The phase node's first child must begin with "Formule"; the selection handler
                ' tests that prefix to tell a phase node from other nodes.
                newnode.Nodes.Add("Formule: " + phase_crystal.formule.ToString)
                newnode.Nodes.Add("Elements: " + phase_crystal.element_list.ToString)

                ' Angles carry a degree sign; the lengths are shown as stored.
                newnode.Nodes.Add("Lattice Parameters: " + phase_crystal.latt_a.ToString + " - " + phase_crystal.Latt_b.ToString + " - " + phase_crystal.latt_c.ToString + " - " + phase_crystal.latt_al.ToString + "° - " + phase_crystal.latt_be.ToString + "° - " + phase_crystal.latt_ga.ToString + "°")
                ' The "e" format writes the volume in scientific notation.
                newnode.Nodes.Add("Volume [nm" + _3_sup + "]: " + Format(phase_crystal.volume_maille, "e").ToString)

                newnode.Nodes.Add("Space Groupe: " + phase_crystal.Spatial_Grp.ToString)

                newnode.Nodes.Add("Temperature [K]: " + phase_crystal.temperature.ToString)
                newnode.Nodes.Add("Source: " + phase_crystal.source.ToString)
                newnode.Nodes.Add("Comments: " + phase_crystal.Comment.ToString)
                newnode.Nodes.Add("Motif: " + phase_crystal.Motif.ToString + " - Point Group1: " + phase_crystal.Groupe_Ponc1.ToString + " - Point Group2: " + phase_crystal.Groupe_Ponc2.ToString)

                ' Styling is applied before "Atoms" is added, so only the nine detail lines get
                ' font2 and the GhostWhite colour from this loop.
                newnode.NodeFont = font1
                newnode.NodeFont = font1
                For Each label In newnode.Nodes
                    label.NodeFont = font2
                    label.ForeColor = Color.GhostWhite
                Next
                ' Added after the nine detail lines at indices 0 to 8, so "Atoms" sits at index 9;
                ' adding a detail line before it would shift that index.
                newnode.Nodes.Add("Atoms")

                node = newnode.Nodes(9)
                node.ForeColor = Color.GhostWhite
                Dim atom_cpt As Integer = -1
                ' One child per atom site, showing symbol, Wyckoff multiplicity and letter, and
                ' occupancy, with one grandchild per listed position.
                For i = 0 To phase_crystal.NbAtome - 1
                    atom_cpt += 1
                    node.Nodes.Add(phase_crystal.symbol(i).ToString + " - Wyckoff: " + phase_crystal.wyckoff_multi(i).ToString + phase_crystal.wyckoff_letter(i).ToString + " - Occupancy: " + phase_crystal.Occupancy(i).ToString)
                    node.NodeFont = font3
                    ' atom_cpt runs in step with i, so it indexes the site node just added under
                    ' "Atoms".
                    Dim mynode As TreeNode = node.Nodes(atom_cpt)
                    ' Each position of site i becomes its own X | Y | Z line; a site with no
                    ' positions gets no children.
                    For k = 0 To phase_crystal.atom_position(i).Count - 1
                        mynode.Nodes.Add("X | Y | Z:     " + phase_crystal.atom_position(i)(k).X.ToString + "   |   " + phase_crystal.atom_position(i)(k).Y.ToString + "   |   " + phase_crystal.atom_position(i)(k).Z.ToString)
                    Next
                    mynode.NodeFont = font6
                    mynode.ForeColor = Color.GhostWhite
                    ' Sets font6 and GhostWhite on each position line of the site.
                    For Each k In mynode.Nodes
                        k.NodeFont = font6
                        k.ForeColor = Color.GhostWhite
                    Next
                    mynode.NodeFont = font6
                    mynode.ForeColor = Color.GhostWhite
                    For Each k In mynode.Nodes
                        k.NodeFont = font6
                        k.ForeColor = Color.GhostWhite
                    Next
                Next

            End If

        Next


        ' The three cases set the label to "No phase found", singular "Phase" or plural "Phases"
        ' by the final count.
        If nb_phases = 0 Then
            Me.Label_phase_list.Text = "List: No phase found"
        End If

        If nb_phases = 1 Then
            Me.Label_phase_list.Text = "List: " + nb_phases.ToString + " Phase"
        End If

        If nb_phases > 1 Then
            Me.Label_phase_list.Text = "List: " + nb_phases.ToString + " Phases"
        End If

        ' remove identical

        Dim Bool_identic(1000) As Boolean
        ' Each root with no child is recorded by its index, then removed in a second loop, so the
        ' Nodes collection is not changed while it is being enumerated.
        Dim Table_des_Identic(1000) As TreeNode
        Dim compteur As Integer = -1
        ' compteur walks the roots in the order they were added, and nothing has been removed yet,
        ' so it stays aligned with list_classement.
        For Each phs In Me.TreeView_Phases.Nodes
            compteur += 1
            ' A root with no FirstNode received no phase.
            If phs.text = list_classement(compteur) And phs.FirstNode Is Nothing Then
                Bool_identic(compteur) = True
                Table_des_Identic(compteur) = phs
            End If
        Next
        'bypass nodes
        For cpt_ident = 0 To 1000
            ' Only the marked slots are removed; each holds a node reference, so removing earlier
            ' roots does not affect which node is removed later.
            If Bool_identic(cpt_ident) = True Then
                Me.TreeView_Phases.Nodes.Remove(Table_des_Identic(cpt_ident))
            End If
        Next

    End Sub


    ''' <summary>
    ''' Handles a selection in the phase tree. A "Download" node starts a process, and a phase node
    ''' loads that phase and draws its cell. Nothing happens while draw_ok is False.
    ''' </summary>
    Private Sub TreeView_Phases_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView_Phases.AfterSelect
        If draw_ok = True Then
            ' A node whose text contains "Download" starts the process named by that text after
            ' its first 10 characters.
            If e.Node.Text.IndexOf("Download") > -1 Then
                ' download updated database
                Process.Start(e.Node.Text.Substring(10))

            End If
            ' Sets all 16 atom button flags in btn_atom_CS to True before a phase may be loaded.
            For cpt_btn = 0 To 15
                btn_atom_CS(cpt_btn) = True
            Next
            ' Class nodes, detail lines, atom lines and leaves have no "Formule" first child or no
            ' child at all; the exceptions thrown on FirstNode or Substring for them are caught
            ' and ignored, so such selections do nothing.
            Try
                ' Only a phase node's first child starts with "Formule", since the detail lines
                ' were added first when the tree was built.
                If e.Node.FirstNode.Text.Substring(0, 7) = "Formule" Then
                    ' draw unit cell
                    laphase_common = get_phase_from_list(e.Node.Text)
                    ' Each atom gets its colour from get_atom_color for its symbol and
                    ' atom_colorbar before the labels are filled and the cell is drawn.
                    For i = 0 To laphase_common.NbAtome - 1
                        laphase_common.atome_couleur(i) = get_atom_color(laphase_common.symbol(i), atom_colorbar)
                    Next
                    rempli_label_phase(laphase_common)

                    ' draw_ok is False while every atom node is ticked, so code that checks
                    ' draw_ok, as this handler does, skips its work during the bulk change. It is
                    ' set True again before plotting.
                    draw_ok = False
                    For Each atoms In Me.TreeView_phase_atoms.Nodes
                        atoms.Checked = True
                    Next
                    draw_ok = True
                    ' Plots the cell of the selected phase in 3D, after its atom colours are set.
                    Trace_une_maille_en_3D.plot_maille_3D(laphase_common)

                    ' The hexagonal conversion panel is shown only for hexagonal phases.
                    If laphase_common.SystemCrist = "Hexagonal" Then
                        Panel_Hexa_Conv.Visible = True
                    Else
                        Panel_Hexa_Conv.Visible = False
                    End If
                    ' hexa_conv is set to "X_in_A" on each load, after the cell has been plotted.
                    laphase_common.hexa_conv = "X_in_A"


                End If
            Catch ex As Exception

            End Try

        End If
    End Sub


    ''' <summary>
    ''' Finds the phase in fulllist_phases whose rebuilt label equals the node text, using the same
    ''' format and checkbox as the tree. It returns Nothing if no phase matches.
    ''' </summary>
    Private Function get_phase_from_list(phasename As String) As Structure_Phase
        Dim return_phase As Structure_Phase = Nothing

        ' The loop does not stop at a match, so when labels repeat the last matching phase in the
        ' list is the one returned.
        For Each phase1 As Structure_Phase In fulllist_phases
            If CB_formule_first.Checked = True Then
                If phase1.formule + " | " + phase1.Nom = phasename Then return_phase = phase1
            Else
                If phase1.Nom + " | " + phase1.formule = phasename Then return_phase = phase1
            End If
        Next
        ' Returns Nothing when no label matched; the caller then reads NbAtome from it, and the
        ' exception this raises is caught by its Try block.
        Return return_phase
    End Function


End Class
