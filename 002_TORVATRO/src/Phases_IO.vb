' Builds a crystal-phase record from an XML file and derives its plane families, interplanar
' spacings and structure-factor magnitudes. phase_from_fichier_xml first loads the space-group,
' Wyckoff and element tables. It then reads metadata, lattice parameters and per-atom sites from
' XML tags, fills symmetry data, enumerates hkl families for the crystal system, sorts and colors
' them, and gets each spacing from ComputeDhkl. ComputeDhkl chains DirectLatticeVectors,
' MetricTensor, Inverse3x3 and DotVecMatVec. Scattering factors from an ini table are interpolated
' at sin θ/λ for each family and summed over the Wyckoff-generated positions; any failure inside
' the main Try returns Nothing rather than a partial phase.
Imports System.Math

Partial Module Phases_IO
    ''' <summary>
    ''' Color scheme name passed to get_atom_color for each atom read. Colors are fixed when a phase
    ''' is loaded, so changing this affects only phases read afterwards.
    ''' </summary>
    Public atom_colorbar As String = "JMOL"

    ''' <summary>
    ''' Returns Nothing when the file has no crystallographic_info tag or when any step inside the
    ''' Try throws. maxindex bounds the Miller indices enumerated for plane families; the spacing
    ''' and structure-factor loops then run over whatever families that produced.
    ''' </summary>
    Function phase_from_fichier_xml(ByVal FileName As String, Optional ByVal maxindex As Integer = 3) As Structure_Phase
        ' The whole file is held as one string. Phase-level tags are looked up in it, while
        ' per-atom tags are looked up only inside the extracted atom block.
        Dim aa As String = IO.File.ReadAllText(FileName)
        Dim Read_phase As Structure_Phase
        Dim token As String
        'Travail sur les fichiers ini
        Public_Functions.read_space_groupe()
        ' These tables are reloaded on every call, so each read refreshes the shared space-group,
        ' Wyckoff and element data that the later steps index into.
        Call Phases_IO.read_Wyckoff_ini(mypath & "\INI_FILE_TORVATRO_wyckoff.ini")
        'charge le tableau d'element
        Call Tableau_periodique.read_atome
        'lit seules les phases et non les orientation, mise en donnée ..etc
        If read_xml_balise("crystallographic_info", 0, aa) <> "" Then
            Read_phase = New Structure_Phase
            Read_phase.nom_du_fichier = FileName
            Try
                'caracterisation de la phase
                'nom
                Read_phase.Nom = read_xml_balise("name", 0, aa)
                'commentaire     
                Read_phase.Comment = read_xml_balise("comments", 0, aa)
                'temperature 
                Read_phase.temperature = read_xml_balise("temperature_K", 0, aa)
                'lien
                Read_phase.link = read_xml_balise("COD_link", 0, aa)
                'source
                Read_phase.source = read_xml_balise("source", 0, aa)
                'categorie 1 et 2
                Read_phase.categorie_1 = read_xml_balise("category", 0, aa)
                Read_phase.categorie_2 = read_xml_balise("category_2", 0, aa)
                'caracterisation de la structure
                'liste des atomes
                Read_phase.element_list = read_xml_balise("element_list", 0, aa)
                'formule
                Read_phase.formule = read_xml_balise("formula", 0, aa)
                'groupe despatial
                Read_phase.Spatial_Grp = read_xml_balise("space_groupe", 0, aa)
                'parametres de maille
                Read_phase.latt_a = read_xml_balise("a", 0, aa)
                ' Each tag string is converted to the field's type; for numeric fields, an empty
                ' or non-numeric tag throws and the whole load ends in Nothing.
                Read_phase.Latt_b = read_xml_balise("b", 0, aa)
                Read_phase.latt_c = read_xml_balise("c", 0, aa)
                Read_phase.latt_al = read_xml_balise("alpha", 0, aa)
                Read_phase.latt_be = read_xml_balise("beta", 0, aa)
                Read_phase.latt_ga = read_xml_balise("gamma", 0, aa)
                'Nb d atome
                Read_phase.NbAtome = read_xml_balise("number_of_kind_of_atome", 0, aa)
                ' The element count is taken to be the same as the number of atom kinds listed.
                Read_phase.NbElement = Read_phase.NbAtome

                'dimension des tableaux
                ReDim Read_phase.NomAtome(Read_phase.NbAtome - 1)
                ' Every per-atom array is sized NbAtome and shares the index j_atome; a count of 0
                ' gives empty arrays and skips the atom loop.
                ReDim Read_phase.symbol(Read_phase.NbAtome - 1)
                'the multiplicity of wyckoff position
                ReDim Read_phase.wyckoff_multi(Read_phase.NbAtome - 1)
                ReDim Read_phase.wyckoff_letter(Read_phase.NbAtome - 1)
                ReDim Read_phase.Occupancy(Read_phase.NbAtome - 1)
                ReDim Read_phase.Coord_X(Read_phase.NbAtome - 1)
                ReDim Read_phase.Coord_Y(Read_phase.NbAtome - 1)
                ReDim Read_phase.Coord_Z(Read_phase.NbAtome - 1)
                ReDim Read_phase.atome_couleur(Read_phase.NbAtome - 1)
                ReDim Read_phase.atom_position(Read_phase.NbAtome - 1)

                Dim j_atome As Integer
                'pour chaque atome
                For j_atome = 0 To Read_phase.NbAtome - 1
                    'Element\ From XML file \ symbol
                    token = read_xml_balise("atom", j_atome + 1, aa)
                    ' Searching inside token rather than aa keeps each atom's tags apart from
                    ' those of the other atom blocks.
                    Read_phase.NomAtome(j_atome) = read_xml_balise("atome_name", 0, token)
                    ' The symbol is the name exactly as written, so both the color lookup and the
                    ' scattering-table match below depend on that spelling.
                    Read_phase.symbol(j_atome) = Read_phase.NomAtome(j_atome)
                    Read_phase.wyckoff_multi(j_atome) = read_xml_balise("wyckoff_multi", 0, token)
                    Read_phase.wyckoff_letter(j_atome) = read_xml_balise("wyckoff_letter", 0, token)

                    ' The tag name must match the files exactly as spelled here.
                    Read_phase.Occupancy(j_atome) = read_xml_balise("Ocuppancy", 0, token)
                    ' Each atom gets its own list of explicit positions read from the file.
                    Read_phase.atom_position(j_atome) = New List(Of Structure_Phase.atom_pos)
                    'positions des atomes dans la maille 
                    'Exemple récupération et story des coordonnées des atomes de chaque atome
                    Dim atom_position_in_the_cell_list As String = read_xml_balise("atom_positions_in_the_cell", 0, token)
                    ' Nettoyer et séparer la chaîne
                    atom_position_in_the_cell_list = atom_position_in_the_cell_list.Replace("</X_Y_Z>", "").Replace("<X_Y_Z>", "").Replace(vbTab, "").Replace(" ", "")
                    ' Wrapper tags, tabs and spaces are stripped first, and the rest is split on
                    ' any listed separator. For example, "0,0,0;0.5,0.5,0" gives six tokens and
                    ' two positions. A token count not divisible by three indexes past the array,
                    ' and the load returns Nothing.
                    Dim potisions_readed() As String = atom_position_in_the_cell_list.Split(New Char() {";"c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, StringSplitOptions.RemoveEmptyEntries)
                    Dim itaratePosition As Integer = 0
                    For itaratePosition = 0 To potisions_readed.Length - 1 Step 3
                        ' une_atom_pos is scratch storage on the phase, refilled for each parsed
                        ' triple before it is added to the list.
                        Read_phase.une_atom_pos.X = CSng(potisions_readed(itaratePosition))
                        Read_phase.une_atom_pos.Y = CSng(potisions_readed(itaratePosition + 1))
                        Read_phase.une_atom_pos.Z = CSng(potisions_readed(itaratePosition + 2))

                        Read_phase.atom_position(j_atome).Add(Read_phase.une_atom_pos)
                    Next

                    ' After the parse loop, une_atom_pos holds the last triple read. Any
                    ' multiplicity of at least 1 therefore sets the reference coordinates to that
                    ' triple, and a multiplicity of 0 leaves them at their defaults.
                    For a_wykov_multi As Integer = 0 To Read_phase.wyckoff_multi(j_atome) - 1
                        If a_wykov_multi = 0 Then
                            Read_phase.Coord_X(j_atome) = Read_phase.une_atom_pos.X
                            Read_phase.Coord_Y(j_atome) = Read_phase.une_atom_pos.Y
                            Read_phase.Coord_Z(j_atome) = Read_phase.une_atom_pos.Z
                        End If

                    Next

                    ' The color is computed from the symbol and the current atom_colorbar.
                    Read_phase.atome_couleur(j_atome) = get_atom_color(Read_phase.symbol(j_atome), atom_colorbar)
                Next
                'read other informations
                Dim Structure_properties_from_fichier_material As Structure_properties
                ' Material properties are optional: a Nothing result or any exception leaves those
                ' six fields unset, and loading continues.
                Try
                    Structure_properties_from_fichier_material = New Structure_properties
                    Structure_properties_from_fichier_material = properties_from_fichier_material(FileName)
                    If Structure_properties_from_fichier_material IsNot Nothing Then
                        Read_phase.Elastic_Constants = Structure_properties_from_fichier_material.Cijkl
                        Read_phase.Thermal_Conductivity_W_per_m_per_C = Structure_properties_from_fichier_material.Therm_Con
                        Read_phase.Thermal_Expansion_coefficients_ustrain_per_C = Structure_properties_from_fichier_material.Therm_Exp
                        Read_phase.Mechanical_Loss_Coefficients_tan_delta = Structure_properties_from_fichier_material.Mech_loss
                        Read_phase.Electrical_Resistivity_uohm_cm = Structure_properties_from_fichier_material.Elec_Resi
                        Read_phase.piezo_electric = Structure_properties_from_fichier_material.piez_elec
                    End If
                Catch ex As Exception

                End Try

                ' Called before the family enumeration, which branches on SystemCrist. The single
                ' symmetry entry at index 0 is built from the phase as it stands after these
                ' calls.
                Read_phase.rempli_structure_phase_from_space_groupe(Read_phase.Spatial_Grp)
                Read_phase.calcul_volume_maille()

                ReDim Read_phase.LesMatSyms(0)
                ReDim Read_phase.LesQuatSyms(0)
                Read_phase.LesMatSyms(0) = matrices_de_sym(Read_phase)
                Read_phase.LesQuatSyms(0) = quaternions_de_sym(Read_phase)

                ' Ensemble pour suivre les familles de plans déjà définies
                Dim familles_dans_la_distribution_de_plan_calcule As New HashSet(Of String)
                ' Starts at -1 so the first new family gets index 0; it ends at the family count
                ' minus one.
                Dim index_of_families = -1
                ' Only non-negative indices from 0 to maxindex inclusive are enumerated, and the
                ' other members come from GetPlaneFamily. With maxindex = 3 that is 4³ - 1 = 63
                ' triples. A triclinic family is only a plane and its negation, so there k and l
                ' run from -maxindex as well. A monoclinic (2/m) or trigonal (-3) family does not
                ' hold (h,k,-l) with (h,k,l), so there l runs from -maxindex. With maxindex = 0 no
                ' family is created, the sort gets Nothing and throws, and the load returns Nothing.
                Dim premier_indice As Integer = If(Read_phase.SystemCrist = "Triclinic", -maxindex, 0)
                Dim premier_l As Integer = If(Read_phase.SystemCrist = "Monoclinic" OrElse Read_phase.SystemCrist = "Trigonal", -maxindex, premier_indice)
                For h As Integer = 0 To maxindex
                    For k As Integer = premier_indice To maxindex
                        For l As Integer = premier_l To maxindex
                            ' Ignorer tous les cas où (h, k, l) = (0, 0, 0)
                            If h = 0 AndAlso k = 0 AndAlso l = 0 Then Continue For
                            ' A triclinic triple whose first non-zero index is negative is left to
                            ' its negation, which is enumerated too.
                            If h = 0 AndAlso (k < 0 OrElse k = 0 AndAlso l < 0) Then Continue For
                            ' Equivalent triples must map to one key so the HashSet keeps only the
                            ' first triple of each family. For cubic {100}, if Canonical_Cubic
                            ' gives the permutations one key, (0,0,1) is met first, at h=0, k=0,
                            ' l=1, and represents the family.
                            Dim key As String = ""
                            Select Case Read_phase.SystemCrist
                                Case "Cubic"
                                    key = Canonical_Cubic(h, k, l)
                                Case "Tetragonal"
                                    key = Canonical_Tetragonal(h, k, l)
                                Case "Orthorhombic"
                                    key = Canonical_Orthorhombic(h, k, l)
                                Case "Hexagonal"
                                    key = Canonical_Hexagonal(h, k, l)
                                Case "Trigonal"
                                    ' Members are formatted as "x_y_z", sorted and joined with
                                    ' "|", so the key does not depend on which member started the
                                    ' family.
                                    key = String.Join("|", GetFamily_Trigonal(h, k, l).Select(Function(v) $"{v.X}_{v.Y}_{v.Z}").OrderBy(Function(x) x))
                                Case "Monoclinic"
                                    key = Canonical_Monoclinic(h, k, l)
                                Case "Triclinic"
                                    key = Canonical_Triclinic(h, k, l)
                                Case Else
                                    ' An unrecognised system name makes every enumerated triple a
                                    ' family of its own.
                                    key = $"{h}_{k}_{l}"
                            End Select

                            ' Vérifier si cette famille a déjà été traitée
                            If Not familles_dans_la_distribution_de_plan_calcule.Contains(key) Then
                                ' Marquer cette famille comme traitée
                                familles_dans_la_distribution_de_plan_calcule.Add(key)
                                ' One ReDim Preserve per new family grows plans_integer and
                                ' les_familles_de_plans together, so during enumeration both share
                                ' index_of_families.
                                index_of_families += 1
                                ReDim Preserve Read_phase.plans_integer(index_of_families)
                                Read_phase.plans_integer(index_of_families) = New List(Of Structure_Phase.plan_hkl_i)
                                ReDim Preserve Read_phase.les_familles_de_plans(index_of_families)
                                Read_phase.les_familles_de_plans(index_of_families).les_plans = New List(Of Structure_Phase.plan_hkl_i)

                                ' The first triple met for a key becomes the family's stored h, k,
                                ' l, which the sort and the structure factor use below.
                                Read_phase.les_familles_de_plans(index_of_families).h = h
                                Read_phase.les_familles_de_plans(index_of_families).k = k
                                Read_phase.les_familles_de_plans(index_of_families).l = l
                                ' The family members come from GetPlaneFamily for the crystal
                                ' system, and each member is stored in both lists.
                                Dim plans_as_Vecteurs As List(Of vecteur) = GetPlaneFamily(h, k, l, Read_phase.SystemCrist)
                                Dim _pair_plane_f As New List(Of Structure_Phase.plan_hkl_i)
                                For Each a_plan As vecteur In plans_as_Vecteurs
                                    Dim _new_plan As New Structure_Phase.plan_hkl_i

                                    _new_plan.h = a_plan.X
                                    _new_plan.k = a_plan.Y
                                    _new_plan.l = a_plan.Z
                                    Read_phase.plans_integer(index_of_families).Add(_new_plan)

                                    Read_phase.les_familles_de_plans(index_of_families).les_plans.Add(_new_plan)

                                Next

                            End If
                        Next
                    Next
                Next
                'tri des familles : d'abord par indice maximal, puis par h, k et l
                Array.Sort(Read_phase.les_familles_de_plans, Function(a As phases_test.une_famille_de_plan, b As phases_test.une_famille_de_plan)
                                                                 Dim max_a As Integer = Math.Max(Math.Abs(a.h), Math.Max(Math.Abs(a.k), Math.Abs(a.l)))
                                                                 Dim max_b As Integer = Math.Max(Math.Abs(b.h), Math.Max(Math.Abs(b.k), Math.Abs(b.l)))
                                                                 If max_a <> max_b Then
                                                                     Return max_a.CompareTo(max_b)
                                                                 ElseIf a.h <> b.h Then
                                                                     Return a.h.CompareTo(b.h)
                                                                 ElseIf a.k <> b.k Then
                                                                     Return a.k.CompareTo(b.k)
                                                                 Else
                                                                     Return a.l.CompareTo(b.l)
                                                                 End If
                                                             End Function)
                ' From here on nb_families is the loop bound for colors, spacings and structure
                ' factors.
                Read_phase.nb_families = Read_phase.les_familles_de_plans.Count()
                'Calculate colors when you configure the phases
                For ii As Integer = 0 To Math.Min(24, Read_phase.nb_families) - 1
                    Read_phase.les_familles_de_plans(ii).couleur = labels_clusters_couleurs(ii)
                Next
                Dim nb_colors_to_generate = Read_phase.nb_families - Math.Min(24, Read_phase.nb_families)
                ' Only the overflow is generated. With 30 families, 24 take table colors and
                ' GenerateColors supplies 6, stored at indices 24 to 29.
                Dim ordered_colors() As Color = GenerateColors(nb_colors_to_generate)
                'remaining_couleurs
                For ii As Integer = 0 To nb_colors_to_generate - 1
                    Read_phase.les_familles_de_plans(Math.Min(24, Read_phase.nb_families) + ii).couleur = ordered_colors(ii)
                Next

                Dim plane_selected() As Integer
                Dim d_hkl As Double
                ' dhkl is written once per member plane, so the family keeps the value computed
                ' for its last member.
                For ii As Integer = 0 To Read_phase.nb_families - 1
                    For jj As Integer = 0 To Read_phase.les_familles_de_plans(ii).les_plans.Count - 1
                        ReDim plane_selected(2)
                        plane_selected(0) = Read_phase.les_familles_de_plans(ii).les_plans(jj).h
                        plane_selected(1) = Read_phase.les_familles_de_plans(ii).les_plans(jj).k
                        plane_selected(2) = Read_phase.les_familles_de_plans(ii).les_plans(jj).l
                        ' ComputeDhkl throws when the metric tensor is singular or the quadratic
                        ' form is not positive; the outer Catch then turns the load into Nothing.
                        d_hkl = ComputeDhkl(plane_selected, Read_phase.latt_a, Read_phase.Latt_b, Read_phase.latt_c, Read_phase.latt_al, Read_phase.latt_be, Read_phase.latt_ga)
                        ' donner la distance en angstrom
                        Read_phase.les_familles_de_plans(ii).dhkl = d_hkl * 10
                    Next
                Next

                'pour definir les facteurs de structure ou plutot les facteurs de diffusion qui sont dans le fichier INI_FILE_TORVATRO_atom_scat.ini
                ' -----déclarations-----

                'matrice des facteurs de diffusion
                Dim atom_scatering_factors_atom_scat(101, 17) As Single

                'matrice contentant le  2*sin(teta)/lambda
                Dim sin_teta_over_lambda_atom_scat_line1(17) As Single

                'tableau contenant les symboles des atomes
                Dim atom_id_atom_scat(101) As String
                'numero atomique de atom_id_atom_scat
                Dim numero_atomique_atom_scat(101) As Integer

                'total atom_scat
                Dim ntotal_atom_scatering_factors_atom_scat_from_the_file As Integer

                'lecture du fichier atome_scat.ini
                Dim fich_ini_atom_scat As IO.StreamReader
                Dim linein_atom_scat() As String
                Dim j_atom_scat As Integer 'compteur

                'facteurs de diffusion des atomes de la phase
                Dim atom_scat(50, 17) As Single

                ' The reader is opened before the Try so the Finally can close it on a parse
                ' error; the exception still reaches the outer Catch.
                fich_ini_atom_scat = New IO.StreamReader(mypath & "\INI_FILE_TORVATRO_atom_scat.ini")
                Try
                'premiere ligne : les valeurs de sin(teta)/lambda
                linein_atom_scat = fich_ini_atom_scat.ReadLine().Split(New Char() {","c, ";"c, " "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                ' On the first line, tokens 2 to 18 are the 17 grid values of sin θ/λ. The first
                ' two tokens are skipped, in line with the symbol and atomic-number columns of the
                ' rows that follow.
                sin_teta_over_lambda_atom_scat_line1(0) = CSng(linein_atom_scat(2))
                sin_teta_over_lambda_atom_scat_line1(1) = CSng(linein_atom_scat(3))
                sin_teta_over_lambda_atom_scat_line1(2) = CSng(linein_atom_scat(4))
                sin_teta_over_lambda_atom_scat_line1(3) = CSng(linein_atom_scat(5))
                sin_teta_over_lambda_atom_scat_line1(4) = CSng(linein_atom_scat(6))
                sin_teta_over_lambda_atom_scat_line1(5) = CSng(linein_atom_scat(7))
                sin_teta_over_lambda_atom_scat_line1(6) = CSng(linein_atom_scat(8))
                sin_teta_over_lambda_atom_scat_line1(7) = CSng(linein_atom_scat(9))
                sin_teta_over_lambda_atom_scat_line1(8) = CSng(linein_atom_scat(10))
                sin_teta_over_lambda_atom_scat_line1(9) = CSng(linein_atom_scat(11))
                sin_teta_over_lambda_atom_scat_line1(10) = CSng(linein_atom_scat(12))
                sin_teta_over_lambda_atom_scat_line1(11) = CSng(linein_atom_scat(13))
                sin_teta_over_lambda_atom_scat_line1(12) = CSng(linein_atom_scat(14))
                sin_teta_over_lambda_atom_scat_line1(13) = CSng(linein_atom_scat(15))
                sin_teta_over_lambda_atom_scat_line1(14) = CSng(linein_atom_scat(16))
                sin_teta_over_lambda_atom_scat_line1(15) = CSng(linein_atom_scat(17))
                sin_teta_over_lambda_atom_scat_line1(16) = CSng(linein_atom_scat(18))
                'lignes suivantes : symbole, numero atomique et facteurs de diffusion de chaque atome
                j_atom_scat = 0
                ' Each row gives a symbol, an atomic number and 17 factors at the grid points
                ' above. The arrays hold at most 102 rows; a line with fewer than 19 tokens
                ' throws.
                While Not fich_ini_atom_scat.EndOfStream
                    linein_atom_scat = fich_ini_atom_scat.ReadLine().Split(New Char() {","c, ";"c, " "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                    atom_id_atom_scat(j_atom_scat) = linein_atom_scat(0)
                    numero_atomique_atom_scat(j_atom_scat) = CInt(linein_atom_scat(1))
                    atom_scatering_factors_atom_scat(j_atom_scat, 0) = CSng(linein_atom_scat(2))
                    atom_scatering_factors_atom_scat(j_atom_scat, 1) = CSng(linein_atom_scat(3))
                    atom_scatering_factors_atom_scat(j_atom_scat, 2) = CSng(linein_atom_scat(4))
                    atom_scatering_factors_atom_scat(j_atom_scat, 3) = CSng(linein_atom_scat(5))
                    atom_scatering_factors_atom_scat(j_atom_scat, 4) = CSng(linein_atom_scat(6))
                    atom_scatering_factors_atom_scat(j_atom_scat, 5) = CSng(linein_atom_scat(7))
                    atom_scatering_factors_atom_scat(j_atom_scat, 6) = CSng(linein_atom_scat(8))
                    atom_scatering_factors_atom_scat(j_atom_scat, 7) = CSng(linein_atom_scat(9))
                    atom_scatering_factors_atom_scat(j_atom_scat, 8) = CSng(linein_atom_scat(10))
                    atom_scatering_factors_atom_scat(j_atom_scat, 9) = CSng(linein_atom_scat(11))
                    atom_scatering_factors_atom_scat(j_atom_scat, 10) = CSng(linein_atom_scat(12))
                    atom_scatering_factors_atom_scat(j_atom_scat, 11) = CSng(linein_atom_scat(13))
                    atom_scatering_factors_atom_scat(j_atom_scat, 12) = CSng(linein_atom_scat(14))
                    atom_scatering_factors_atom_scat(j_atom_scat, 13) = CSng(linein_atom_scat(15))
                    atom_scatering_factors_atom_scat(j_atom_scat, 14) = CSng(linein_atom_scat(16))
                    atom_scatering_factors_atom_scat(j_atom_scat, 15) = CSng(linein_atom_scat(17))
                    atom_scatering_factors_atom_scat(j_atom_scat, 16) = CSng(linein_atom_scat(18))
                    j_atom_scat += 1
                End While
                Finally
                    ' Runs whether or not parsing succeeded, so the file handle is released before
                    ' any error propagates.
                    fich_ini_atom_scat.Close()
                End Try

                'nb total d'atomes lues dans le fichier atom_scat.ini
                ntotal_atom_scatering_factors_atom_scat_from_the_file = j_atom_scat

                'facteurs de diffusion de chaque atome de la phase
                Dim index_atome_trouve As Integer
                ' Each phase atom is matched to a table row by exact symbol first, and the first
                ' match wins.
                For i_atome_phase As Integer = 0 To Read_phase.NbAtome - 1
                    index_atome_trouve = -1
                    For i_atome_ini As Integer = 0 To ntotal_atom_scatering_factors_atom_scat_from_the_file - 1
                        If Read_phase.NomAtome(i_atome_phase) = atom_id_atom_scat(i_atome_ini) Then
                            index_atome_trouve = i_atome_ini
                            Exit For
                        End If
                    Next
                    ' An atom missing from the table takes the row of the nearest atomic number.
                    If index_atome_trouve < 0 Then
                        ' The atomic number is taken as the symbol's position in les_atomes plus
                        ' one, so an unknown symbol gives 0. The strict less-than keeps the
                        ' earlier row on a tie: for Z = 43 with rows for 42 and 44 in that order,
                        ' row 42 is kept.
                        Dim z_atome As Integer = Tableau_periodique.les_atomes.FindIndex(Function(a) a.Symbol = Read_phase.NomAtome(i_atome_phase)) + 1
                        index_atome_trouve = 0
                        For i_atome_ini As Integer = 1 To ntotal_atom_scatering_factors_atom_scat_from_the_file - 1
                            If Abs(numero_atomique_atom_scat(i_atome_ini) - z_atome) < Abs(numero_atomique_atom_scat(index_atome_trouve) - z_atome) Then index_atome_trouve = i_atome_ini
                        Next
                    End If
                    ' Each phase atom gets a copy of the 17 factors. atom_scat has 51 rows, so
                    ' more atom kinds run past it and end in Nothing.
                    For k_col As Integer = 0 To 16
                        atom_scat(i_atome_phase, k_col) = atom_scatering_factors_atom_scat(index_atome_trouve, k_col)
                    Next
                Next

                'CALCUL Debye-Scherer
                Dim r As Double
                '*********************************************
                '   Pour tout les atomes de la phase
                '*********************************************
                Dim atome_position_xyz(3) As Single
                ' 4x4 so a symmetry operation can act on the homogeneous vector (x, y, z, 1); the
                ' fourth column can then carry its translation.
                Dim matrix(3, 3) As Single
                ' One array per coordinate, with 199 position slots per atom. The structure-factor
                ' loop reads them through the multiplicity.
                Dim select_wyck(Read_phase.NbAtome - 1, 198) As Object
                Dim select_wyck_yline(Read_phase.NbAtome - 1, 198) As Object
                Dim select_wyck_zline(Read_phase.NbAtome - 1, 198) As Object
                Dim atome_position_xyz_select_wyck As vecteur
                With Read_phase
                    For i_atome As Integer = 0 To .NbAtome - 1
                        'La position de l'atome i_atome dans la maille elementaire
                        atome_position_xyz(0) = .Coord_X(i_atome) - Int(.Coord_X(i_atome))
                        atome_position_xyz(1) = .Coord_Y(i_atome) - Int(.Coord_Y(i_atome))
                        atome_position_xyz(2) = .Coord_Z(i_atome) - Int(.Coord_Z(i_atome))
                        'vecteur unite
                        atome_position_xyz(3) = 1.0#

                        'recherche de la notation de wyckoff
                        Dim wycoff_notation_identified_index As Integer = -1
                        ' Le_Wyck is indexed by space-group number minus one. A site matches when
                        ' multiplicity and letter concatenate to the same text, for example "4" &
                        ' "a" = "4a".
                        For wyckoffcouple As Integer = 0 To Le_Wyck(Read_phase.Spatial_Grp - 1).Nb_Wyck - 1 'pour tous les couples de wycoff possible
                            If .wyckoff_multi(i_atome).ToString() & .wyckoff_letter(i_atome) = (Le_Wyck(Read_phase.Spatial_Grp - 1).Multi(wyckoffcouple)).ToString() & Le_Wyck(Read_phase.Spatial_Grp - 1).letter(wyckoffcouple) Then
                                wycoff_notation_identified_index = wyckoffcouple
                                Exit For
                            End If
                        Next

                        ' An unmatched site only raises a message. Its position slots stay empty
                        ' and loading goes on to the next atom.
                        If wycoff_notation_identified_index < 0 Then
                            MsgBox("Wyckoff notation not found!")
                        Else
                            'write the multiplicity number
                            .wyckoff_multi(i_atome) = Le_Wyck(Read_phase.Spatial_Grp - 1).Multi(wycoff_notation_identified_index)

                            'premiere position : la position de l'atome dans la maille
                            select_wyck(i_atome, 0) = atome_position_xyz(0)
                            ' Slot 0 holds the folded site itself; the symmetry operations
                            ' generate the remaining slots.
                            select_wyck_yline(i_atome, 0) = atome_position_xyz(1)
                            select_wyck_zline(i_atome, 0) = atome_position_xyz(2)

                            'positions suivantes : on applique la matrice de symetrie a la position de l'atome
                            For j_atome_pos As Integer = 1 To Le_Wyck(Read_phase.Spatial_Grp - 1).Multi(wycoff_notation_identified_index) - 1
                                ' Each call to MatrixVECT_Sng applies the operation to the
                                ' homogeneous position, and one component of the result is kept.
                                matrix = Phases_IO.Decortique_sym(Le_Wyck(Read_phase.Spatial_Grp - 1).Equi(wycoff_notation_identified_index).Txt(j_atome_pos))
                                atome_position_xyz_select_wyck.X = MatrixVECT_Sng(matrix, atome_position_xyz)(0)
                                atome_position_xyz_select_wyck.Y = MatrixVECT_Sng(matrix, atome_position_xyz)(1)
                                atome_position_xyz_select_wyck.Z = MatrixVECT_Sng(matrix, atome_position_xyz)(2)
                                ' Generated positions are folded back into the cell the same way
                                ' as the original site.
                                select_wyck(i_atome, j_atome_pos) = atome_position_xyz_select_wyck.X - Int(atome_position_xyz_select_wyck.X)
                                select_wyck_yline(i_atome, j_atome_pos) = atome_position_xyz_select_wyck.Y - Int(atome_position_xyz_select_wyck.Y)
                                select_wyck_zline(i_atome, j_atome_pos) = atome_position_xyz_select_wyck.Z - Int(atome_position_xyz_select_wyck.Z)
                            Next

                        End If
                    Next
                End With

                '   Pour toutes les families de la solution calculée
                Dim i_atome_scat, j_atome_scat As Integer
                Dim i_famille As Integer
                ' For each family, r = 0.5 / dhkl is sin θ/λ by Bragg's law with d in Å; d = 2 Å
                ' gives r = 0.25.
                For i_famille = 0 To Read_phase.nb_families - 1
                    'Pour chaque couple h k l on calcule seulement le facteur de structure Fhkl
                    r = 0.5 / Read_phase.les_familles_de_plans(i_famille).dhkl
                    'interpolation sur les mailles
                    Dim l_atome_scat As Integer = 0
                    Do
                        ' Finds the first grid point at or above r; that index becomes the upper
                        ' end of the interpolation interval.
                        If r <= sin_teta_over_lambda_atom_scat_line1(l_atome_scat) Then
                            i_atome_scat = l_atome_scat
                            Exit Do
                        End If
                        l_atome_scat += 1
                    Loop While l_atome_scat <= 16

                    ' The interval is columns j-1 and j. When r is at or below the first grid
                    ' point, j is forced to 1, so columns 0 and 1 are used and the line is
                    ' extrapolated below the grid.
                    j_atome_scat = i_atome_scat
                    If (i_atome_scat = 0) Then j_atome_scat = 1
                    If (i_atome_scat = 18) Then j_atome_scat = 17
                    'Fhkl=Sum(Fat.e^i(2pi(hu+kv+ls)))
                    Dim F_re As Single = 0 'partie reelle
                    Dim F_im As Single = 0 'partie imaginaire
                    'Pour chaque atome de la maille et pour les positions de wyckoff de chaque atome lui meme
                    Dim Fat_MultipleLines As Single
                    Dim _F_re As Single
                    Dim _F_im As Single
                    'pour chaque atomes
                    For i_atome As Integer = 0 To Read_phase.NbAtome - 1
                        'interpolation du facteur de diffusion de l'atome
                        Fat_MultipleLines = atom_scat(i_atome, j_atome_scat - 1) _
                                            + (atom_scat(i_atome, j_atome_scat) - atom_scat(i_atome, j_atome_scat - 1)) / _
                                            (sin_teta_over_lambda_atom_scat_line1(j_atome_scat) - sin_teta_over_lambda_atom_scat_line1(j_atome_scat - 1)) * _
                                            (r - sin_teta_over_lambda_atom_scat_line1(j_atome_scat - 1))
                        ' Partial sums for one atom over all its Wyckoff positions of cos and sin
                        ' of 2π(hx + ky + lz). For (1,0,0) with positions x = 0 and x = 0.5, the
                        ' cosines give 1 + (-1) = 0, so the reflection cancels.
                        _F_re = 0 'reel
                        _F_im = 0 'imaginaire

                        'pour toutes les positions de l'atome i_atome
                        For atom_xyz As Integer = 0 To Read_phase.wyckoff_multi(i_atome) - 1
                            'f=SOMMME fat_s.e2ipi(h.xs+k.ys+l.zs)
                            _F_re = _F_re + Cos(2.0# * Pi * (Read_phase.les_familles_de_plans(i_famille).h * select_wyck(i_atome, atom_xyz) _
                                                             + Read_phase.les_familles_de_plans(i_famille).k * select_wyck_yline(i_atome, atom_xyz) + Read_phase.les_familles_de_plans(i_famille).l * select_wyck_zline(i_atome, atom_xyz)))
                            'facteur de structure caracteristique du plan diffractant h k l
                            _F_im = _F_im + Sin(2.0# * Pi * (Read_phase.les_familles_de_plans(i_famille).h * select_wyck(i_atome, atom_xyz) _
                                + Read_phase.les_familles_de_plans(i_famille).k * select_wyck_yline(i_atome, atom_xyz) + Read_phase.les_familles_de_plans(i_famille).l * select_wyck_zline(i_atome, atom_xyz)))
                        Next

                        'multiplication par le facteur de diffusion et le taux d'occupation de la position de wyckoff
                        F_re = F_re + Fat_MultipleLines * Read_phase.Occupancy(i_atome) * _F_re
                        ' Each atom's phase sum is weighted by its interpolated scattering factor
                        ' and its occupancy. Below, the stored value is |F|, the square root of
                        ' F_re² + F_im².
                        F_im = F_im + Fat_MultipleLines * Read_phase.Occupancy(i_atome) * _F_im
                    Next
                    'ihkl=fhkl*complexe conjugue de fhkl
                    Dim I_hkl_ As Single = (F_re * F_re + F_im * F_im)
                    'fhkl
                    Read_phase.les_familles_de_plans(i_famille).fact_structure_pour_1VOLT = Math.Sqrt(I_hkl_)
                Next
            Catch ex As Exception
                ' Any exception in the loading chain discards the partly filled record.
                Read_phase = Nothing
            End Try
        Else
            ' A file without crystallographic_info is not read as a phase.
            Read_phase = Nothing
        End If

        Return Read_phase
    End Function

    ''' <summary>
    ''' Builds direct lattice vectors, forms the metric tensor G, inverts it to the reciprocal
    ''' tensor G*, and returns 1/√(hᵀG*h). For a cubic cell, G* = I/a², so (1,1,0) gives 2/a² and d
    ''' = a/√2. The result is in the units of a, b and c.
    ''' </summary>
    Public Function ComputeDhkl(ByVal h() As Integer, a As Double, b As Double, c As Double, alpha As Double, beta As Double, gamma As Double) As Double
        '    ' 1) Obtenir la matrice direct lattice (Ligne->Atome)
        Dim LV As Double(,) = DirectLatticeVectors(a, b, c, alpha, beta, gamma)
        '    ' 2) Calcul du tenseur métrique
        Dim gMat As Double(,) = MetricTensor(LV)
        '    ' 3) Calcul de l’inverse du tenseur => Gstar
        Dim Gstar As Double(,) = Inverse3x3(gMat)
        '    ' 4) Calcul de (h,k,l) · Gstar · (h,k,l)
        Dim dot As Double = DotVecMatVec(h, Gstar)
        ' Sécurité
        If dot <= 0 Then
            ' A non-positive quadratic form has no real square root, so an exception is thrown
            ' instead of returning NaN or infinity.
            Throw New ArgumentException("Resultat numerique non positif pour hkl.")
        End If
        ' Retourner dhkl
        Return 1.0 / Math.Sqrt(dot)
    End Function
    ''' <summary>
    ''' Computes hᵀ·G*·h as a row-vector product followed by a dot product. For cubic G* = I/a² and
    ''' h = (1,1,1), it returns 3/a².
    ''' </summary>
    Function DotVecMatVec(ByVal h() As Integer, ByVal Gstar(,) As Double) As Double
        Dim tmp(2) As Double
        ' D'abord temp = h * Gstar
        For j As Integer = 0 To 2
            tmp(j) = h(0) * Gstar(0, j) + h(1) * Gstar(1, j) + h(2) * Gstar(2, j)
        Next
        ' Puis temp·h
        Return h(0) * tmp(0) + h(1) * tmp(1) + h(2) * tmp(2)
    End Function
    ''' <summary>
    ''' G(i, j) is the dot product of rows i and j of LV. If the rows are the a, b, c vectors, the
    ''' diagonal holds a², b², c² and G(0, 1) holds ab cos γ.
    ''' </summary>
    Function MetricTensor(ByVal LV(,) As Double) As Double(,)
        ' On attend LV de taille 3x3. On calcule (LV * LV^T)
        Dim gMat(2, 2) As Double
        For i As Integer = 0 To 2
            For j As Integer = 0 To 2
                gMat(i, j) = LV(i, 0) * LV(j, 0) + LV(i, 1) * LV(j, 1) + LV(i, 2) * LV(j, 2)

            Next
        Next
        Return gMat
    End Function

    ''' <summary>
    ''' Inverts by adjugate over determinant, with each cofactor taken from the 2x2 minor with signs
    ''' alternating. For diag(4,4,4), det = 64 and each diagonal cofactor is 16, giving
    ''' diag(0.25,0.25,0.25).
    ''' </summary>
    Function Inverse3x3(ByVal M(,) As Double) As Double(,)
        ' On suppose que M est 3×3 : M(0,0), M(0,1), M(0,2), ...
        Dim a As Double = M(0, 0)
        Dim b As Double = M(0, 1)
        Dim c As Double = M(0, 2)
        Dim d As Double = M(1, 0)
        Dim e As Double = M(1, 1)
        Dim f As Double = M(1, 2)
        Dim g As Double = M(2, 0)
        Dim h As Double = M(2, 1)
        Dim i As Double = M(2, 2)

        ' Calcul des mineurs
        Dim A00 As Double = e * i - f * h
        Dim A01 As Double = d * i - f * g
        Dim A02 As Double = d * h - e * g

        Dim A10 As Double = b * i - c * h
        Dim A11 As Double = a * i - c * g
        Dim A12 As Double = a * h - b * g

        Dim A20 As Double = b * f - c * e
        Dim A21 As Double = a * f - c * d
        Dim A22 As Double = a * e - b * d

        ' cofacteurs
        Dim C00 As Double = A00
        Dim C01 As Double = -A01
        Dim C02 As Double = A02
        Dim C10 As Double = -A10
        Dim C11 As Double = A11
        Dim C12 As Double = -A12
        Dim C20 As Double = A20
        Dim C21 As Double = -A21
        Dim C22 As Double = A22

        ' déterminant
        Dim detM As Double = a * C00 + b * C01 + c * C02
        ' The threshold is absolute, so it depends on the scale of the input; a near-singular
        ' matrix throws rather than producing huge entries.
        If Math.Abs(detM) < 1.0E-15 Then
            Throw New ArgumentException("Matrice singulière ou presque singulière (det≈0).")
        End If

        ' matrice adjointe (transposée des cofacteurs)
        Dim AdjT(2, 2) As Double
        AdjT(0, 0) = C00
        AdjT(0, 1) = C10
        AdjT(0, 2) = C20
        AdjT(1, 0) = C01
        AdjT(1, 1) = C11
        AdjT(1, 2) = C21
        AdjT(2, 0) = C02
        AdjT(2, 1) = C12
        AdjT(2, 2) = C22

        ' diviser par la det
        Dim Mi(2, 2) As Double
        For ii As Integer = 0 To 2
            For jj As Integer = 0 To 2
                Mi(ii, jj) = AdjT(ii, jj) / detM
            Next
        Next
        Return Mi
    End Function
    ''' <summary>
    ''' Loads the shared tables and the default phase file into la_phase_courante.
    ''' </summary>
    Public Sub load_default_phases()

        Public_Functions.read_space_groupe()

        Phases_IO.read_Wyckoff_ini(mypath + "\INI_FILE_TORVATRO_wyckoff.ini")
        Tableau_periodique.read_atome()

        ' phase_from_fichier_xml reloads the same tables itself; on any failure la_phase_courante
        ' becomes Nothing.
        la_phase_courante = phase_from_fichier_xml(mypath & "\phases\TORVATRO_Al.xml", 3)

    End Sub
End Module
