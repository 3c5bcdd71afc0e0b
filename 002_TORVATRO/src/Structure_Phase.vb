''' <summary>
''' Holds one crystalline phase, with its identity and bibliography strings, lattice parameters,
''' space-group data, atom sites kept as parallel arrays, and lists of hkl planes, together with the
''' code that saves, loads, derives and fills them. Write and Read store the name, comment,
''' space-group number and six lattice parameters through a VB file number. Write_Atomes and
''' Read_Atomes wrap those two and append the atom arrays when flag_pos_atom is 1, so both sides
''' must keep exactly the same field order. Spatial_Grp drives most of the rest: the Laue and system
''' lookups map its 1 to 230 number to classes, rempli_structure_phase_from_space_groupe copies
''' symmetry data from the shared les_spaces_groupes table, and Rempli_Plan_Phase builds the plan
''' list from SystemCrist and ModeReseau. Set_Phase_to_default_Cubic and
''' rempli_structure_phase_from_space_groupe call each other once when the group number is below 1,
''' ending on group 225.
''' </summary>
Public Class Structure_Phase
    ' ici il y a les propriétés générales d'une phase cristalline
    Public Nom As String
    Public Comment As String
    Public link As String
    Public categorie_1 As String
    Public categorie_2 As String
    Public element_list As String
    Public formule As String
    Public database As String
    Public database_code As String
    Public reference_journal As String
    Public reference_volume As Integer
    Public reference_first_page As Integer
    Public reference_last_page As Integer
    Public reference_year As Integer
    Public space_group_HM As String
    Public laue_group As String
    Public laue_group_symbol As String
    Public family_number As Single
    Public is_best_in_family As Boolean
    Public pressure As Single
    Public comments As String


    Public NbElement As Integer
    Public nom_du_fichier As String
    Public source As String
    Public temperature As String
    ' prametre de maille
    Public Spatial_Grp As Integer
    Public latt_a As Single
    Public Latt_b As Single
    Public latt_c As Single
    Public latt_al As Single
    Public latt_be As Single
    Public latt_ga As Single
    ' groupe d'espace  avec un Laue Group
    Public SystemCrist As String
    ''' <summary>
    ''' Lattice centring letter. For cubic phases, Rempli_Plan_Phase fills plans only when this is
    ''' "P", "I" or "F".
    ''' </summary>
    Public ModeReseau As String
    ''' <summary>
    ''' Laue class number from 1 to 11, as returned by LaueNum_from_SpcGrp.
    ''' </summary>
    Public Laue_Grp As Integer
    ' position atomique
    Public NbAtome As Integer
    Public Motif As String
    Public El_Sym_X As String
    Public El_Sym_Y As String
    Public El_Sym_Z As String
    Public Groupe_Ponc1 As String
    Public Groupe_Ponc2 As String
    ' pour la description graphique
    Public couleur As Color
    Public flag_ODF As Boolean
    Public eul_max_phi1 As Single
    Public eul_max_phi0 As Single
    Public eul_max_phi2 As Single
    Public maxdeso As Single
    Public SYM As String
    Public hexa_conv As String ' donne un sens a l'axe c en hexa

    ' Les matrices sym et quaternions pour le groupe de symétrie ponctuel
    Public LesMatSyms() As DataTable
    Public LesQuatSyms() As DataTable

    ' position atomique
    ' structure position atomique

    Structure atom_pos
        Dim X As Single
        Dim Y As Single
        Dim Z As Single
    End Structure
    Public une_atom_pos As atom_pos
    Public atom_position() As List(Of atom_pos)
    ''' <summary>
    ''' A value of 1 means the atom arrays are filled and follow the header in the file. Any other
    ''' value makes the file carry only this flag after the header.
    ''' </summary>
    Public flag_pos_atom As Integer


    Public symbol() As String
    Public NomAtome() As String  ' nom du Symbol du tableau peri
    Public wyckoff_multi() As Integer
    Public wyckoff_letter() As String
    Public Occupancy() As Single
    Public Coord_X() As Single
    Public Coord_Y() As Single
    Public Coord_Z() As Single
    Public atome_couleur() As Color
    ' fin pos

    Public volume_maille As Single
    Public famille() As plan_famille
    Public Nb_Famille As Integer
    ''' <summary>
    ''' Only the first Nb_Plans entries are read by Phase_infos_ToolTip and DeepClone.
    ''' Rempli_Plan_Phase resizes this array to exactly that count.
    ''' </summary>
    Public plans() As plan_hkl
    Public Nb_Plans As Integer

    Public triplet_plans() As triplet_plan
    Public nb_triplet_plan As Integer
    ' seuil
    Public seuil_dhkl As Single
    Public seuil_fact_struct As Single
    Public max_indices_reflecteurs As Integer


    ' nouveau
    Public nb_families As Integer
    Public plans_integer() As List(Of plan_hkl_i)
    Public plans_selectionne() As List(Of Boolean)

    Structure plan_hkl_i
        Dim h As Single
        Dim k As Single
        Dim l As Single
    End Structure

    Public les_familles_de_plans() As phases_test.une_famille_de_plan 'utilisé pour sauvegarder l'état à la sortie
    ' nouveau

    ' constantes material
    Public Elastic_Constants(,) As Single
    Public Mechanical_Loss_Coefficients_tan_delta(,) As Single
    Public Thermal_Expansion_coefficients_ustrain_per_C(,) As Single
    Public Thermal_Conductivity_W_per_m_per_C(,) As Single
    Public Electrical_Resistivity_uohm_cm(,) As Single
    Public piezo_electric(,) As Single
    ' constantes material


    Public Sub New()

    End Sub

    ''' <summary>
    ''' Writes the header record that Read takes back: a length-prefixed name, a length-prefixed
    ''' comment, the space-group Integer and six Single lattice parameters. Read uses each stored
    ''' length to decide how many characters to read, so every string must be preceded by its
    ''' length. A Nothing name or comment is replaced by an empty string on the object itself, so
    ''' after writing, those fields are non-null.
    ''' </summary>
    Public Sub Write(ByVal numfich As Integer)

        ' Ecriture dans le fichier de la structure descriptive TORVATRO =
        ' nom et commentaire de la phase plus groupe d'espace et dimensions  dela maille en Angstrôms

        Dim lgr As Integer


        ' Replacing Nothing before reading Length avoids a NullReferenceException, and the file
        ' then records a zero length.
        If Nom Is Nothing Then Nom = ""
        lgr = Nom.Length
        FilePut(numfich, lgr)   ' sauve la longueur du Nom
        FilePut(numfich, Nom) '    puis le Nom de la phase, dont la longueur vient d'etre stocké

        If Comment Is Nothing Then Comment = ""
        lgr = Comment.Length 'puis sauve la longueur du Commentaire
        FilePut(numfich, lgr)
        FilePut(numfich, Comment)

        ' The seven numeric fields follow in a fixed order that Read mirrors exactly. Changing the
        ' order or a field type breaks reading of every existing file.
        FilePut(numfich, Spatial_Grp)
        FilePut(numfich, latt_a)
        FilePut(numfich, Latt_b)
        FilePut(numfich, latt_c)
        FilePut(numfich, latt_al)
        FilePut(numfich, latt_be)
        FilePut(numfich, latt_ga)

    End Sub

    ''' <summary>
    ''' Reads the header written by Write. The first Integer is the name length. A value below 0 or
    ''' above 5000 is treated as an older layout: the phase is set to group 225 with unit lengths
    ''' and right angles, five more Integers are consumed, and the method returns without touching
    ''' Nom or Comment. Otherwise the name and comment are rebuilt one Char at a time, and the
    ''' comment length is checked against the bytes left in the file first.
    ''' </summary>
    Public Sub Read(ByVal numfich As Integer)
        Dim carlu As Char
        Dim lgr As Integer
        Dim Iigr As Integer
        FileGet(numfich, lgr)
        ' For example, a name length of 12 passes and 12 characters are read, while a length of
        ' 70000 or -3 takes this fallback branch.
        If lgr < 0 Or lgr > 5000 Then
            Dim myWarning As MessageBox = New MessageBox("This file is obsolete, the current phase is set to cubic by default.", False, False, "succes")
            myWarning.ShowDialog()
            Spatial_Grp = 225
            latt_a = 1
            Latt_b = 1
            latt_c = 1
            latt_al = 90
            latt_be = 90
            latt_ga = 90
            ' Five further Integer reads advance the file position by 20 bytes before returning.
            ' Read_Atomes then continues reading its flag from that new position.
            For i = 1 To 5
                ' permet de nettoyer le tampon
                FileGet(numfich, lgr)
            Next

            Exit Sub
        End If
        Nom = ""
        ' The loop runs lgr times, so a stored length of 0 gives an empty name.
        For Iigr = 0 To lgr - 1 'recupere le nom
            FileGet(numfich, carlu)
            Nom += carlu
        Next

        FileGet(numfich, lgr) ' recupere le commentaire
        ' The comment must fit in the remaining bytes at one byte per character. Otherwise
        ' InvalidDataException is thrown before any character is read.
        verifie_longueur(numfich, lgr, 1)
        Comment = ""
        For Iigr = 0 To lgr - 1 'recupere la phase
            FileGet(numfich, carlu)
            Comment += carlu
        Next

        ' Same order and types as Write.
        FileGet(numfich, Spatial_Grp)
        FileGet(numfich, latt_a)
        FileGet(numfich, Latt_b)
        FileGet(numfich, latt_c)
        FileGet(numfich, latt_al)
        FileGet(numfich, latt_be)
        FileGet(numfich, latt_ga)

    End Sub

    ''' <summary>
    ''' Writes the header through Write, then flag_pos_atom, then, only when the flag is 1, NbAtome
    ''' and the atom arrays. The arrays are written one field at a time for all atoms (every symbol,
    ''' then every name, and so on), not atom by atom. Each string is preceded by its Integer
    ''' length, and colours are stored as four Bytes. All nine arrays must hold at least NbAtome
    ''' entries, and the three string arrays must contain no Nothing entry, because Length is read
    ''' from them directly.
    ''' </summary>
    Public Sub Write_Atomes(ByVal numfich As Integer)
        '' Ecriture dans le fichier du tableau de positions atomiques
        Dim lgr As Integer
        Dim i As Integer

        Write(numfich) 'écrit le nom, commentaire, groupe d'espace et paramètres de maille.

        ' Read_Atomes reads this flag right after the header to decide whether any atom data
        ' follows.
        FilePut(numfich, flag_pos_atom)

        If flag_pos_atom = 1 Then
            FilePut(numfich, NbAtome)

            ' The field-major order used from here on is exactly what Read_Atomes expects. Adding
            ' a new atom field means adding a loop in the same place on both sides.
            For i = 0 To NbAtome - 1
                lgr = symbol(i).Length
                FilePut(numfich, lgr)
                FilePut(numfich, symbol(i))
            Next


            For i = 0 To NbAtome - 1
                lgr = NomAtome(i).Length
                FilePut(numfich, lgr)
                FilePut(numfich, NomAtome(i))
            Next

            For i = 0 To NbAtome - 1

                FilePut(numfich, wyckoff_multi(i))
            Next

            For i = 0 To NbAtome - 1
                lgr = wyckoff_letter(i).Length
                FilePut(numfich, lgr)
                FilePut(numfich, wyckoff_letter(i))
            Next

            For i = 0 To NbAtome - 1
                FilePut(numfich, Occupancy(i))
            Next

            For i = 0 To NbAtome - 1
                FilePut(numfich, Coord_X(i))
            Next

            For i = 0 To NbAtome - 1
                FilePut(numfich, Coord_Y(i))
            Next

            For i = 0 To NbAtome - 1
                FilePut(numfich, Coord_Z(i))
            Next

            ' The components are written separately in A, R, G, B order, and Read_Atomes rebuilds
            ' each colour with Color.FromArgb in that same order.
            For i = 0 To NbAtome - 1
                FilePut(numfich, atome_couleur(i).A)
                FilePut(numfich, atome_couleur(i).R)
                FilePut(numfich, atome_couleur(i).G)
                FilePut(numfich, atome_couleur(i).B)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Mirror of Write_Atomes. It reads the header, then the flag, and when the flag is 1 it reads
    ''' the atom count and reallocates all nine arrays to NbAtome entries before filling them in the
    ''' same field-major order. ReDim discards any previous atom data. Each string length is
    ''' validated against the remaining file size before its characters are read, so a damaged count
    ''' raises InvalidDataException instead of a huge allocation or a long loop.
    ''' </summary>
    Public Sub Read_Atomes(ByVal numfich As Integer)
        ' Lecture dans le fichier du tableau de positions atomiques
        Dim lgr As Integer
        Dim Iigr As Integer
        Dim carlu As Char
        Dim i As Integer
        Dim A, r, G, B As Byte
        Read(numfich)
        FileGet(numfich, flag_pos_atom)
        If flag_pos_atom = 1 Then
            FileGet(numfich, NbAtome)
            ' chaque atome occupe au moins 36 octets dans le fichier
            verifie_longueur(numfich, NbAtome, 36)
            ' With NbAtome = 0 these become empty arrays, and every loop below is skipped.
            ReDim symbol(NbAtome - 1)
            ReDim NomAtome(NbAtome - 1)
            ReDim wyckoff_multi(NbAtome - 1)
            ReDim wyckoff_letter(NbAtome - 1)
            ReDim Occupancy(NbAtome - 1)
            ReDim Coord_X(NbAtome - 1)
            ReDim Coord_Y(NbAtome - 1)
            ReDim Coord_Z(NbAtome - 1)
            ReDim atome_couleur(NbAtome - 1)

            For i = 0 To NbAtome - 1
                FileGet(numfich, lgr)
                verifie_longueur(numfich, lgr, 1)
                symbol(i) = ""
                For Iigr = 1 To lgr
                    FileGet(numfich, carlu)
                    symbol(i) += carlu
                Next
            Next

            For i = 0 To NbAtome - 1
                FileGet(numfich, lgr)
                verifie_longueur(numfich, lgr, 1)
                NomAtome(i) = ""
                For Iigr = 1 To lgr
                    FileGet(numfich, carlu)
                    NomAtome(i) += carlu
                Next
            Next

            For i = 0 To NbAtome - 1
                FileGet(numfich, wyckoff_multi(i))
            Next

            For i = 0 To NbAtome - 1
                FileGet(numfich, lgr)
                verifie_longueur(numfich, lgr, 1)
                wyckoff_letter(i) = ""
                For Iigr = 1 To lgr
                    FileGet(numfich, carlu)
                    wyckoff_letter(i) += carlu
                Next
            Next

            For i = 0 To NbAtome - 1
                FileGet(numfich, Occupancy(i))
            Next

            For i = 0 To NbAtome - 1
                FileGet(numfich, Coord_X(i))
            Next

            For i = 0 To NbAtome - 1
                FileGet(numfich, Coord_Y(i))
            Next

            For i = 0 To NbAtome - 1
                FileGet(numfich, Coord_Z(i))
            Next

            For i = 0 To NbAtome - 1
                FileGet(numfich, A)
                FileGet(numfich, r)
                FileGet(numfich, G)
                FileGet(numfich, B)
                ' Rebuilds the colour from the four bytes, in the same order Write_Atomes stored
                ' them.
                atome_couleur(i) = Color.FromArgb(A, r, G, B)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Throws InvalidDataException when a count read from the file is negative or would need more
    ''' bytes than remain. Seek gives the 1-based position of the next byte, so LOF - Seek + 1 bytes
    ''' are still unread. For example, with LOF 100 and Seek 95, six bytes remain, so a count of 7
    ''' at one byte each fails. The product is computed as a Long, so a large count times the byte
    ''' size cannot overflow Integer before the comparison. OrElse skips the size test once the
    ''' count is negative.
    ''' </summary>
    Private Sub verifie_longueur(ByVal numfich As Integer, ByVal nombre As Integer, ByVal octets_par_element As Integer)
        ' le nombre d'éléments annoncé doit tenir dans ce qui reste du fichier
        If nombre < 0 OrElse CLng(nombre) * octets_par_element > LOF(numfich) - Seek(numfich) + 1 Then
            Throw New System.IO.InvalidDataException("Corrupted phase file.")
        End If
    End Sub

    ''' <summary>
    ''' Maps a space-group number to the name of its Laue class using fixed number ranges. Numbers
    ''' outside 1 to 230 give an empty string. For example, 194 falls in 177 to 194 and gives
    ''' "Hexagonal 6/mmm", and 148 gives "Trigonal -3". These strings are among the keys accepted by
    ''' space_group_from_Laue.
    ''' </summary>
    Public Function Laue_from_SpcGrp(ByVal Num_Space_Group As Integer) As String
        Dim Retour_Laue_Gr As String

        Retour_Laue_Gr = ""
        Select Case Num_Space_Group
            Case 1 To 2
                Retour_Laue_Gr = "Triclinic -1"
            Case 3 To 15
                Retour_Laue_Gr = "Monoclinic 2/m"
            Case 16 To 74
                Retour_Laue_Gr = "Orthorhombic mmm"
            Case 75 To 88
                Retour_Laue_Gr = "Tetragonal 4/m"
            Case 89 To 142
                Retour_Laue_Gr = "Tetragonal 4/mmm"
            Case 143 To 148
                Retour_Laue_Gr = "Trigonal -3"
            Case 149 To 167
                Retour_Laue_Gr = "Trigonal -3m"
            Case 168 To 176
                Retour_Laue_Gr = "Hexagonal 6/m"
            Case 177 To 194
                Retour_Laue_Gr = "Hexagonal 6/mmm"
            Case 195 To 206
                Retour_Laue_Gr = "Cubic m3"
            Case 207 To 230
                Retour_Laue_Gr = "Cubic m3m"
        End Select

        Return Retour_Laue_Gr

    End Function

    ''' <summary>
    ''' Uses the same ranges, merged per crystal system, so both 75 to 88 and 89 to 142 give
    ''' "Tetragonal". The returned names are the exact SystemCrist spellings that Rempli_Plan_Phase
    ''' selects on. Numbers outside 1 to 230 give an empty string.
    ''' </summary>
    Public Function System_from_SpcGrp(ByVal Num_Space_Group As Integer) As String
        Dim Retour_Laue_Gr As String

        Retour_Laue_Gr = ""
        Select Case Num_Space_Group
            Case 1 To 2
                Retour_Laue_Gr = "Triclinic"
            Case 3 To 15
                Retour_Laue_Gr = "Monoclinic"
            Case 16 To 74
                Retour_Laue_Gr = "Orthorhombic"
            Case 75 To 142
                Retour_Laue_Gr = "Tetragonal"
            Case 143 To 167
                Retour_Laue_Gr = "Trigonal"
            Case 168 To 194
                Retour_Laue_Gr = "Hexagonal"
            Case 195 To 230
                Retour_Laue_Gr = "Cubic"
        End Select

        Return Retour_Laue_Gr

    End Function

    ''' <summary>
    ''' Numeric form of Laue_from_SpcGrp, numbering the eleven classes 1 to 11 in the same order. A
    ''' result of 0 means the number lies outside 1 to 230. For example, 225 gives 11 and 200 gives
    ''' 10.
    ''' </summary>
    Public Function LaueNum_from_SpcGrp(ByVal Num_Space_Group As Integer) As Integer
        Dim Retour_Laue_Gr As Integer

        Retour_Laue_Gr = 0
        Select Case Num_Space_Group
            Case 1 To 2
                Retour_Laue_Gr = 1 '"Triclinic -1"
            Case 3 To 15
                Retour_Laue_Gr = 2 '"Monoclinic 2/m"
            Case 16 To 74
                Retour_Laue_Gr = 3 '"Orthorhombic mmm"
            Case 75 To 88
                Retour_Laue_Gr = 4 '"Tetragonal 4/m"
            Case 89 To 142
                Retour_Laue_Gr = 5 '"Tetragonal 4/mmm"
            Case 143 To 148
                Retour_Laue_Gr = 6 '"Trigonal -3"
            Case 149 To 167
                Retour_Laue_Gr = 7 '"Trigonal -3m"
            Case 168 To 176
                Retour_Laue_Gr = 8 '"Hexagonal 6/m"
            Case 177 To 194
                Retour_Laue_Gr = 9 '"Hexagonal 6/mmm"
            Case 195 To 206
                Retour_Laue_Gr = 10 '"Cubic m3"
            Case 207 To 230
                Retour_Laue_Gr = 11 '"Cubic m3m"
        End Select

        Return Retour_Laue_Gr

    End Function

    ''' <summary>
    ''' Builds a multi-line text: the phase name, a header line, then one line for each of the first
    ''' Nb_Plans plans whose Largeur_bande is below 180, so a value of 180 or more hides that plan.
    ''' The indices are concatenated with no separator, so h=1, k=1, l=1 prints "(111)". The value
    ''' uses the "##.00" format, so 38.5 prints as "38.50" and 0.5 prints as ".50".
    ''' </summary>
    Public Function Phase_infos_ToolTip() As String

        Dim dif As String = Nom & vbCrLf & "(hkl) 2Theta" & vbCrLf
        Dim i As Integer
        For i = 0 To Nb_Plans - 1
            If plans(i).Largeur_bande < 180 Then
                dif &= "(" & plans(i).h.ToString & plans(i).k.ToString & plans(i).l.ToString & ")"
                dif &= "  " & plans(i).Largeur_bande.ToString("##.00") & vbCrLf
            End If
        Next

        Return dif

    End Function

    ''' <summary>
    ''' Converts a Laue class into the highest space-group number of that class. The input may be
    ''' the class name, a system name in one of three capitalisations, or the class number as text.
    ''' LaueNum_from_SpcGrp of the result gives the class back: "8" sets 176, and
    ''' LaueNum_from_SpcGrp(176) is 8. A bare system name picks the higher-symmetry class of that
    ''' system, so "Tetragonal" gives 142. Matching is exact, and any string not listed leaves
    ''' Spatial_Grp unchanged.
    ''' </summary>
    Public Sub space_group_from_Laue(laue As String)
        ' permet la compatibilité avec Torvatro-X
        ' traite les cas des anciennes sauvegardes
        ' en effet, le groupe d'espace était défini par sa classe de Laue
        Select Case laue
            Case "cubic", "Cubic", "CUBIC", "11", "Cubic m3m"
                Me.Spatial_Grp = 230
            Case "Cubic m3", "10"
                Me.Spatial_Grp = 206
            Case "hexagonal", "Hexagonal", "HEXAGONAL", "9", "Hexagonal 6/mmm"
                Me.Spatial_Grp = 194
            Case "Hexagonal 6/m", "8"
                Me.Spatial_Grp = 176
            Case "trigonal", "Trigonal", "TRIGONAL", "7", "Trigonal -3m"
                Me.Spatial_Grp = 167
            Case "Trigonal -3", "6"
                Me.Spatial_Grp = 148
            Case "tetragonal", "Tetragonal", "TETRAGONAL", "5", "Tetragonal 4/mmm"
                Me.Spatial_Grp = 142
            Case "Tetragonal 4/m", "4"
                Me.Spatial_Grp = 88
            Case "orthorhombic", "Orthorhombic", "ORTHORHOMBIC", "3", "Orthorhombic mmm"
                Me.Spatial_Grp = 74
            Case "monoclinic", "Monoclinic", "MONOCLINIC", "2", "Monoclinic 2/m"
                Me.Spatial_Grp = 15
            Case "triclinic", "Triclinic", "TRICLINIC", "1", "Triclinic -1"
                Me.Spatial_Grp = 2
        End Select

    End Sub

    ''' <summary>
    ''' Calls read_space_groupe, then copies the centring, motif, El_Sym, point-group, ODF flag,
    ''' Euler-limit, maxdeso and SYM fields for the given group from the shared les_spaces_groupes
    ''' table, and sets Laue_Grp from the number. The table is indexed from 0, so group n is entry n
    ''' - 1, and n must lie between 1 and the table size. A number below 1 first resets the phase to
    ''' the default cubic one and then continues with 225.
    ''' </summary>
    Public Sub rempli_structure_phase_from_space_groupe(num_sp_gr As Integer)

        If num_sp_gr < 1 Then
            ' Set_Phase_to_default_Cubic itself calls this method with 225. That nested call fills
            ' the fields once, and this outer call then fills them again from entry 224.
            Set_Phase_to_default_Cubic()
            num_sp_gr = 225 ' il n'y pas d'espace groupe différent de 0 et l'on a pas appelé set_phase_to_default
        End If

        read_space_groupe()

        With (les_spaces_groupes(num_sp_gr - 1))
            Me.SystemCrist = .Reseau
            ' Both ModeReseau and Motif take the table's Motif value, replacing whatever was set
            ' before, including the "F" set by Set_Phase_to_default_Cubic.
            Me.ModeReseau = .Motif
            Me.Motif = .Motif

            Me.El_Sym_X = .El_Sym_X
            Me.El_Sym_Y = .El_Sym_Y
            Me.El_Sym_Z = .El_Sym_Z
            Me.Groupe_Ponc1 = .Groupe_Ponc1
            Me.Groupe_Ponc2 = .Groupe_Ponc2

            Me.flag_ODF = .flag_ODF
            Me.eul_max_phi1 = .eul_max_phi1
            Me.eul_max_phi0 = .eul_max_phi0
            Me.eul_max_phi2 = .eul_max_phi2
            Me.maxdeso = .maxdeso
            Me.SYM = .SYM

            ' Derived from the number rather than from the table. For example, 225 gives 11.
            Me.Laue_Grp = LaueNum_from_SpcGrp(num_sp_gr)
        End With
    End Sub

    ''' <summary>
    ''' Computes the cell volume as a·b·c·√(1 − cos²α − cos²β − cos²γ + 2·cosα·cosβ·cosγ) from the
    ''' six lattice parameters, after converting the angles from degrees to radians. The result is
    ''' stored in volume_maille, not returned, so callers must read that field afterwards.
    ''' </summary>
    Public Sub calcul_volume_maille()

        ' à partir des paramètres de maille, on calcule e volume
        Dim a As Single
        Dim b As Single
        Dim c As Single
        Dim Alpha As Single
        Dim Beta As Single
        Dim Gamma As Single
        Dim as0 As Single
        Dim bs0 As Single
        Dim cs0 As Single
        Dim t As Single

        a = latt_a
        b = Latt_b
        c = latt_c
        ' Math.Cos and Math.Sin expect radians, and the lattice angles are stored in degrees, e.g.
        ' 90 becomes π/2.
        Alpha = latt_al * Math.PI / 180
        Beta = latt_be * Math.PI / 180
        Gamma = latt_ga * Math.PI / 180

        Dim temps As Single
        volume_maille = 0

        as0 = Math.Acos((Math.Cos(Gamma) * Math.Cos(Beta) - Math.Cos(Alpha)) / Math.Sin(Gamma) / Math.Sin(Beta))
        bs0 = Math.Acos((Math.Cos(Alpha) * Math.Cos(Gamma) - Math.Cos(Beta)) / Math.Sin(Alpha) / Math.Sin(Gamma))
        cs0 = Math.Acos((Math.Cos(Beta) * Math.Cos(Alpha) - Math.Cos(Gamma)) / Math.Sin(Beta) / Math.Sin(Alpha))

        t = 1 / a / Math.Sin(Beta) / Math.Sin(cs0)
        t = 1 / b / Math.Sin(Gamma) / Math.Sin(as0)
        t = 1 / c / Math.Sin(Alpha) / Math.Sin(bs0)

        ' For right angles every cosine is 0, so this term is 1. The default cubic cell with a =
        ' 0.405 then gives 0.405³ ≈ 0.0664.
        temps = (1 - Math.Cos(Alpha) * Math.Cos(Alpha) - Math.Cos(Beta) * Math.Cos(Beta) - Math.Cos(Gamma) * Math.Cos(Gamma) + 2 * Math.Cos(Alpha) * Math.Cos(Beta) * Math.Cos(Gamma))

        ' Values below 0.000001, including negative ones from angles that cannot form a cell, fall
        ' back to a·b·c, so Math.Sqrt never receives a negative value.
        If temps < 0.000001 Then
            volume_maille = a * b * c
        Else
            volume_maille = a * b * c * Math.Sqrt(temps)
        End If

    End Sub

    ''' <summary>
    ''' Returns a new Structure_Phase carrying the name, lattice, symmetry, display and ODF fields,
    ''' plus the first Nb_Plans planes with their h, k, l, Largeur_bande and d_hkl. Fields not
    ''' assigned here, such as Comment, the reference fields, the atom arrays and the families, keep
    ''' their default values in the copy.
    ''' </summary>
    Public Function DeepClone() As Structure_Phase
        ' définition de la fonction DeepClone :
        ' Cette fonction permet de dupliquer une structure Phase donnée,
        ' en recopiant les valeurs des variables élémentaires de chacun de ses champs.
        ' Cette fonction s'appelle de la façon suivante.
        ' cas d'une copie de l'élement 3 de my_Phase vers une phase Phase01
        ' Dim Phase01 As New Structure_Phase
        ' Phase01 = my_Phase(3).DeepClone()

        Dim retour As New Structure_Phase
        With retour
            .Nom = Me.Nom

            .latt_a = Me.latt_a
            .Latt_b = Me.Latt_b
            .latt_c = Me.latt_c
            .latt_al = Me.latt_al
            .latt_be = Me.latt_be
            .latt_ga = Me.latt_ga

            .Spatial_Grp = Me.Spatial_Grp
            .SystemCrist = Me.SystemCrist
            .ModeReseau = Me.ModeReseau
            .Laue_Grp = Me.Laue_Grp

            .flag_pos_atom = Me.flag_pos_atom
            .NbAtome = Me.NbAtome ' permet un premier test int le nb D'atomesest un entier
            .Motif = Me.Motif

            .El_Sym_X = Me.El_Sym_X
            .El_Sym_Y = Me.El_Sym_Y
            .El_Sym_Z = Me.El_Sym_Z
            .Groupe_Ponc1 = Me.Groupe_Ponc1
            .Groupe_Ponc2 = Me.Groupe_Ponc2

            .couleur = Me.couleur
            .flag_ODF = Me.flag_ODF
            .eul_max_phi1 = Me.eul_max_phi1
            .eul_max_phi0 = Me.eul_max_phi0
            .eul_max_phi2 = Me.eul_max_phi2
            .maxdeso = Me.maxdeso
            .SYM = Me.SYM
            .hexa_conv = Me.hexa_conv

            If .NbAtome > 0 Then
                For i As Integer = 0 To .NbAtome - 1

                Next
            End If

            .Nb_Plans = Me.Nb_Plans
            If Me.Nb_Plans > 0 Then
                ' The copy gets its own newly dimensioned array of exactly Nb_Plans entries,
                ' filled field by field, so it does not share the source's array.
                ReDim .plans(.Nb_Plans - 1)
                For i As Integer = 0 To .Nb_Plans - 1
                    .plans(i).h = Me.plans(i).h
                    .plans(i).k = Me.plans(i).k
                    .plans(i).l = Me.plans(i).l
                    .plans(i).Largeur_bande = Me.plans(i).Largeur_bande
                    .plans(i).d_hkl = Me.plans(i).d_hkl
                Next
            End If

        End With


        Return retour

    End Function

    ''' <summary>
    ''' Resets the phase to a face-centred cubic cell: space group 225, a = b = c = 0.405 and right
    ''' angles. The SystemCrist, ModeReseau and Motif values set here are then overwritten from the
    ''' space-group table by rempli_structure_phase_from_space_groupe. Atoms, plans and Comment are
    ''' left as they were.
    ''' </summary>
    Public Sub Set_Phase_to_default_Cubic()
        latt_a = 0.405
        Latt_b = 0.405
        latt_c = 0.405
        latt_al = 90
        latt_be = 90
        latt_ga = 90
        Spatial_Grp = 225
        Nom = "Aluminum default"
        ModeReseau = "F"
        Motif = "F"

        SystemCrist = System_from_SpcGrp(Spatial_Grp)
        rempli_structure_phase_from_space_groupe(Spatial_Grp)

    End Sub

    Public Sub Rempli_Plan_Phase()
        ' lecture des plan hkl à 1 degré de symétrie
        Select Case SystemCrist
            Case "Cubic"
                ' The primitive list runs in non-decreasing h²+k²+l²: 1, 2, 3, 4, 5, 6, 8, 9, 9,
                ' 10 and onwards, ending with (422) at 24. The value 7 is absent because no
                ' integer triple gives it.
                If ModeReseau = "P" Then
                    Nb_Plans = 24
                    ReDim plans(Nb_Plans - 1)
                    plans(0).h = 1
                    plans(0).k = 0
                    plans(0).l = 0

                    plans(1).h = 1
                    plans(1).k = 1
                    plans(1).l = 0

                    plans(2).h = 1
                    plans(2).k = 1
                    plans(2).l = 1

                    plans(3).h = 2
                    plans(3).k = 0
                    plans(3).l = 0

                    plans(4).h = 2
                    plans(4).k = 1
                    plans(4).l = 0

                    plans(5).h = 2
                    plans(5).k = 1
                    plans(5).l = 1

                    plans(6).h = 2
                    plans(6).k = 2
                    plans(6).l = 0

                    plans(7).h = 2
                    plans(7).k = 2
                    plans(7).l = 1

                    plans(8).h = 3
                    plans(8).k = 0
                    plans(8).l = 0

                    plans(9).h = 3
                    plans(9).k = 1
                    plans(9).l = 0

                    plans(10).h = 3
                    plans(10).k = 1
                    plans(10).l = 1

                    plans(11).h = 2
                    plans(11).k = 2
                    plans(11).l = 2

                    plans(12).h = 3
                    plans(12).k = 2
                    plans(12).l = 0

                    plans(13).h = 3
                    plans(13).k = 2
                    plans(13).l = 1

                    plans(14).h = 4
                    plans(14).k = 0
                    plans(14).l = 0

                    plans(15).h = 4
                    plans(15).k = 1
                    plans(15).l = 0

                    plans(16).h = 3
                    plans(16).k = 2
                    plans(16).l = 2

                    plans(17).h = 4
                    plans(17).k = 1
                    plans(17).l = 1

                    plans(18).h = 3
                    plans(18).k = 3
                    plans(18).l = 0

                    plans(19).h = 3
                    plans(19).k = 3
                    plans(19).l = 1

                    plans(20).h = 4
                    plans(20).k = 2
                    plans(20).l = 0

                    plans(21).h = 4
                    plans(21).k = 2
                    plans(21).l = 1

                    plans(22).h = 3
                    plans(22).k = 3
                    plans(22).l = 2

                    plans(23).h = 4
                    plans(23).k = 2
                    plans(23).l = 2
                End If

                ' The body-centred list keeps only planes with h+k+l even, e.g. (110) and (200),
                ' but not (100) or (111).
                If ModeReseau = "I" Then
                    Nb_Plans = 13
                    ReDim plans(Nb_Plans - 1)
                    plans(0).h = 1
                    plans(0).k = 1
                    plans(0).l = 0

                    plans(1).h = 2
                    plans(1).k = 0
                    plans(1).l = 0

                    plans(2).h = 2
                    plans(2).k = 1
                    plans(2).l = 1

                    plans(3).h = 2
                    plans(3).k = 2
                    plans(3).l = 0

                    plans(4).h = 3
                    plans(4).k = 1
                    plans(4).l = 0

                    plans(5).h = 2
                    plans(5).k = 2
                    plans(5).l = 2

                    plans(6).h = 3
                    plans(6).k = 2
                    plans(6).l = 1

                    plans(7).h = 4
                    plans(7).k = 0
                    plans(7).l = 0

                    plans(8).h = 4
                    plans(8).k = 1
                    plans(8).l = 1

                    plans(9).h = 3
                    plans(9).k = 3
                    plans(9).l = 0

                    plans(10).h = 4
                    plans(10).k = 2
                    plans(10).l = 0

                    plans(11).h = 3
                    plans(11).k = 3
                    plans(11).l = 2

                    plans(12).h = 4
                    plans(12).k = 2
                    plans(12).l = 2

                End If

                ' The face-centred list keeps planes whose indices are all odd or all even,
                ' counting 0 as even. This gives (111), (200), (220) and (311), but excludes (110)
                ' and (210).
                If ModeReseau = "F" Then
                    Nb_Plans = 9
                    ReDim plans(Nb_Plans - 1)
                    plans(0).h = 1
                    plans(0).k = 1
                    plans(0).l = 1

                    plans(1).h = 2
                    plans(1).k = 0
                    plans(1).l = 0

                    plans(2).h = 2
                    plans(2).k = 2
                    plans(2).l = 0

                    plans(3).h = 3
                    plans(3).k = 1
                    plans(3).l = 1

                    plans(4).h = 2
                    plans(4).k = 2
                    plans(4).l = 2

                    plans(5).h = 4
                    plans(5).k = 0
                    plans(5).l = 0

                    plans(6).h = 3
                    plans(6).k = 3
                    plans(6).l = 1

                    plans(7).h = 4
                    plans(7).k = 2
                    plans(7).l = 0

                    plans(8).h = 4
                    plans(8).k = 2
                    plans(8).l = 2

                End If
            ' Hexagonal entries use three indices; (002) and (004) are the basal planes.
            Case "Hexagonal"
                Nb_Plans = 11
                ReDim plans(Nb_Plans - 1)
                plans(0).h = 1
                plans(0).k = 0
                plans(0).l = 0

                plans(1).h = 0
                plans(1).k = 0
                plans(1).l = 2

                plans(2).h = 1
                plans(2).k = 0
                plans(2).l = 1

                plans(3).h = 1
                plans(3).k = 0
                plans(3).l = 2

                plans(4).h = 1
                plans(4).k = 1
                plans(4).l = 0

                plans(5).h = 1
                plans(5).k = 0
                plans(5).l = 3

                plans(6).h = 2
                plans(6).k = 0
                plans(6).l = 0

                plans(7).h = 1
                plans(7).k = 1
                plans(7).l = 2

                plans(8).h = 2
                plans(8).k = 0
                plans(8).l = 1

                plans(9).h = 0
                plans(9).k = 0
                plans(9).l = 4

                plans(10).h = 2
                plans(10).k = 0
                plans(10).l = 2

            ' Trigonal uses the first nine entries of the hexagonal list, in the same order.
            Case "Trigonal"
                Nb_Plans = 9
                ReDim plans(Nb_Plans - 1)
                plans(0).h = 1
                plans(0).k = 0
                plans(0).l = 0

                plans(1).h = 0
                plans(1).k = 0
                plans(1).l = 2

                plans(2).h = 1
                plans(2).k = 0
                plans(2).l = 1

                plans(3).h = 1
                plans(3).k = 0
                plans(3).l = 2

                plans(4).h = 1
                plans(4).k = 1
                plans(4).l = 0

                plans(5).h = 1
                plans(5).k = 0
                plans(5).l = 3

                plans(6).h = 2
                plans(6).k = 0
                plans(6).l = 0

                plans(7).h = 1
                plans(7).k = 1
                plans(7).l = 2

                plans(8).h = 2
                plans(8).k = 0
                plans(8).l = 1

            ' Same thirteen entries as the body-centred cubic list.
            Case "Tetragonal"
                Nb_Plans = 13
                ReDim plans(Nb_Plans - 1)
                plans(0).h = 1
                plans(0).k = 1
                plans(0).l = 0

                plans(1).h = 2
                plans(1).k = 0
                plans(1).l = 0

                plans(2).h = 2
                plans(2).k = 1
                plans(2).l = 1

                plans(3).h = 2
                plans(3).k = 2
                plans(3).l = 0

                plans(4).h = 3
                plans(4).k = 1
                plans(4).l = 0

                plans(5).h = 2
                plans(5).k = 2
                plans(5).l = 2

                plans(6).h = 3
                plans(6).k = 2
                plans(6).l = 1

                plans(7).h = 4
                plans(7).k = 0
                plans(7).l = 0

                plans(8).h = 4
                plans(8).k = 1
                plans(8).l = 1

                plans(9).h = 3
                plans(9).k = 3
                plans(9).l = 0

                plans(10).h = 4
                plans(10).k = 2
                plans(10).l = 0

                plans(11).h = 3
                plans(11).k = 3
                plans(11).l = 2

                plans(12).h = 4
                plans(12).k = 2
                plans(12).l = 2


            ' Same thirteen entries as the tetragonal list.
            Case "Orthorhombic"
                Nb_Plans = 13
                ReDim plans(Nb_Plans - 1)
                plans(0).h = 1
                plans(0).k = 1
                plans(0).l = 0

                plans(1).h = 2
                plans(1).k = 0
                plans(1).l = 0

                plans(2).h = 2
                plans(2).k = 1
                plans(2).l = 1

                plans(3).h = 2
                plans(3).k = 2
                plans(3).l = 0

                plans(4).h = 3
                plans(4).k = 1
                plans(4).l = 0

                plans(5).h = 2
                plans(5).k = 2
                plans(5).l = 2

                plans(6).h = 3
                plans(6).k = 2
                plans(6).l = 1

                plans(7).h = 4
                plans(7).k = 0
                plans(7).l = 0

                plans(8).h = 4
                plans(8).k = 1
                plans(8).l = 1

                plans(9).h = 3
                plans(9).k = 3
                plans(9).l = 0

                plans(10).h = 4
                plans(10).k = 2
                plans(10).l = 0

                plans(11).h = 3
                plans(11).k = 3
                plans(11).l = 2

                plans(12).h = 4
                plans(12).k = 2
                plans(12).l = 2

            ' Monoclinic and triclinic share this nine-entry list, which starts with the three
            ' axial planes (100), (010) and (001).
            Case "Monoclinic"
                Nb_Plans = 9
                ReDim plans(Nb_Plans - 1)
                plans(0).h = 1
                plans(0).k = 0
                plans(0).l = 0

                plans(1).h = 0
                plans(1).k = 1
                plans(1).l = 0

                plans(2).h = 0
                plans(2).k = 0
                plans(2).l = 1

                plans(3).h = 1
                plans(3).k = 1
                plans(3).l = 0

                plans(4).h = 1
                plans(4).k = 0
                plans(4).l = 1

                plans(5).h = 0
                plans(5).k = 1
                plans(5).l = 1

                plans(6).h = 0
                plans(6).k = 2
                plans(6).l = 0

                plans(7).h = 0
                plans(7).k = 0
                plans(7).l = 2

                plans(8).h = 2
                plans(8).k = 1
                plans(8).l = 0

            Case "Triclinic"
                Nb_Plans = 9
                ReDim plans(Nb_Plans - 1)
                plans(0).h = 1
                plans(0).k = 0
                plans(0).l = 0

                plans(1).h = 0
                plans(1).k = 1
                plans(1).l = 0

                plans(2).h = 0
                plans(2).k = 0
                plans(2).l = 1

                plans(3).h = 1
                plans(3).k = 1
                plans(3).l = 0

                plans(4).h = 1
                plans(4).k = 0
                plans(4).l = 1

                plans(5).h = 0
                plans(5).k = 1
                plans(5).l = 1

                plans(6).h = 0
                plans(6).k = 2
                plans(6).l = 0

                plans(7).h = 0
                plans(7).k = 0
                plans(7).l = 2

                plans(8).h = 2
                plans(8).k = 1
                plans(8).l = 0

            ' Here plans and Nb_Plans are left unchanged. This case also catches an empty
            ' SystemCrist, which System_from_SpcGrp returns for numbers outside 1 to 230.
            Case Else
                MsgBox("No crystal symmetry detected.")

        End Select

    End Sub

End Class
