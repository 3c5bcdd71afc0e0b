Imports System.IO
Imports System.Windows.Media.Media3D
Partial Public Class Phases_Definition
    Inherits System.Windows.Forms.Form

    Private Sub Save_to_Phase(ByVal FileName As String)
        Dim result As DialogResult ' yes = new phase
        Dim result2 As DialogResult ' yes = overwrite
        Dim la_phase_test As New Structure_Phase
        Dim wyck_matrix(3, 3) As Single
        Dim Vect_coord(3) As Single
        Dim New_coord_vect As Point3D
        Dim lecture As StreamReader
        Dim ecriture As StreamWriter
        Dim texte_tot As String
        Dim ind_wyck, ind_wyck_max, ind_atom, ind_atom_max, ind_equiv, ind_equiv_max As Integer


        lecture = New StreamReader(FileName)
        texte_tot = lecture.ReadToEnd
        lecture.Close()

        la_phase_courante.Nom = TB_phasename.Text

        'if the phase_name exist then do you like overwrite ?
        If Array.IndexOf(texte_tot.Split(New Char() {CChar(vbCr), CChar(vbLf)}), la_phase_courante.Nom) >= 0 Then

            ' Only a whole line equal to the name counts, not the name inside another phase's
            ' name or comment.
            Dim mbx As New MessageBox("The current phase already exists in the phase data file." & vbNewLine &
                                              "The current phase will be over written.", True, True, "succes")
            result2 = mbx.ShowDialog

            If result2 = DialogResult.Yes Then

                Relit_Param() ' ------------------------------------------------------------------------

                'then replace in the string of text :

                ' - enlève tout ce qui est écrit dans le fichier et repart à zéro pour le créer de A à Z
                ' (normalement dans ce fichier on ajoute uniquement quand on a le droit. On enlèvera donc 
                ' normalement jamais une phase qui existait déjà mais on en rajoutera certaines si elles n'existaient pas)

                texte_tot = ""
                ' The file is rebuilt entirely from structure_phases_lues. The text read above is
                ' dropped, so only phases held in that array are written.
                For i As Integer = 0 To structure_phases_lues.Length - 1
                    ' Only an exact name match is replaced by the current phase. Every other entry
                    ' is written back as read.
                    If structure_phases_lues(i).Nom = la_phase_courante.Nom Then

                        ' A blank or single-space comment becomes the name, so the comment line is
                        ' never empty.
                        If la_phase_courante.Comment = "" Or la_phase_courante.Comment = " " Then
                            la_phase_courante.Comment = la_phase_courante.Nom
                        End If

                        structure_phases_lues(i) = la_phase_courante
                    End If

                    With structure_phases_lues(i)

                        ' ------------ écriture du fichier texte avec les infos de la phase que l'on veut enregistrer

                        texte_tot = texte_tot & .Nom & vbNewLine
                        texte_tot = texte_tot & .Comment & vbNewLine

                        ' Spatial_Grp is 1-based and les_spaces_groupes is 0-based. For example,
                        ' group 230 is read from index 229.
                        texte_tot = texte_tot & .Spatial_Grp.ToString & "," &
                                                les_spaces_groupes(.Spatial_Grp - 1).Reseau & "," &
                                                les_spaces_groupes(.Spatial_Grp - 1).Motif & "," &
                                                les_spaces_groupes(.Spatial_Grp - 1).Groupe_Ponc1 & "," &
                                                les_spaces_groupes(.Spatial_Grp - 1).Groupe_Ponc2 & vbNewLine

                        texte_tot = texte_tot & .latt_a.ToString & "," & .Latt_b.ToString & "," & .latt_c.ToString() & vbNewLine
                        texte_tot = texte_tot & .latt_al.ToString & "," & .latt_be.ToString & "," & .latt_ga.ToString() & vbNewLine
                        texte_tot = texte_tot & .NbAtome.ToString() & vbNewLine

                        For iat As Integer = 0 To .NbAtome - 1
                            ' Multiplicity and letter are joined with no separator, so 4 and "a"
                            ' give "4a". Decortique_Wyckoff_letter splits this back.
                            texte_tot = texte_tot & .symbol(iat) & "," & .wyckoff_multi(iat).ToString & .wyckoff_letter(iat) & "," & .Occupancy(iat) & vbNewLine

                            ' équivalent wyckoff positions:
                            Vect_coord(0) = .Coord_X(iat)
                            Vect_coord(1) = .Coord_Y(iat)
                            Vect_coord(2) = .Coord_Z(iat)
                            ' Homogeneous fourth component set to 1, so the translation column of
                            ' the 4x4 matrix is applied.
                            Vect_coord(3) = 1.0

                            texte_tot = texte_tot & .Coord_X(iat) & "," & .Coord_Y(iat) & "," & .Coord_Z(iat) & vbNewLine

                            'd'abord recherchercher l'indice du wyckoff letter ind_wyck
                            For ind_wyck = 0 To Le_Wyck(.Spatial_Grp - 1).Nb_Wyck - 1
                                If Le_Wyck(.Spatial_Grp - 1).letter(ind_wyck) = .wyckoff_letter(iat) Then
                                    Exit For
                                End If
                            Next

                            ' Starts at 1 because the atom's own coordinates, written above, are
                            ' position 0. Only the remaining multi - 1 images are computed, giving
                            ' multi coordinate lines per atom.
                            For ind_equiv = 1 To .wyckoff_multi(iat) - 1

                                wyck_matrix = Phases_IO.Decortique_sym(Le_Wyck(.Spatial_Grp - 1).Equi(ind_wyck).Txt(ind_equiv))
                                New_coord_vect = Produit_Matrice_Vecteur(wyck_matrix, Vect_coord)

                                texte_tot = texte_tot & New_coord_vect.X & "," & New_coord_vect.Y & "," & New_coord_vect.Z & vbNewLine
                            Next ind_equiv
                        Next iat
                    End With
                    ' Every phase is followed by a line of 80 asterisks. The last one has no
                    ' newline here, but WriteLine adds one.
                    If i < structure_phases_lues.Length - 1 Then
                        texte_tot = texte_tot & "********************************************************************************" & vbNewLine
                    Else
                        texte_tot = texte_tot & "********************************************************************************"
                    End If

                Next i

            ElseIf result2 = DialogResult.No Then
                ' No and Cancel leave the file untouched and show no success message.
                Exit Sub
            ElseIf result2 = DialogResult.Cancel Then
                Exit Sub
            End If


        Else

            ' la phase n'existe pas alors on rajoute """à la fin du fichier !!!"""

            '- Rajoute tel quel et le fichier nouveau est simplement ce qui était écrit avant plus le nouveau

            'relit le formulaire en tout cas
            Relit_Param() ' ------------------------------------------------------------------------

            With la_phase_courante

                If .Comment = "" Then .Comment = .Nom

                texte_tot = texte_tot & .Nom & vbNewLine
                texte_tot = texte_tot & .Comment & vbNewLine
                ' In this branch the space group line holds only the number. The rewrite branch
                ' also appends lattice, motif and both point groups.
                texte_tot = texte_tot & .Spatial_Grp.ToString & vbNewLine
                texte_tot = texte_tot & .latt_a.ToString & "," & .Latt_b.ToString & "," & .latt_c.ToString() & vbNewLine
                texte_tot = texte_tot & .latt_al.ToString & "," & .latt_be.ToString & "," & .latt_ga.ToString() & vbNewLine
                texte_tot = texte_tot & .NbAtome.ToString() & vbNewLine

                For iat As Integer = 0 To .NbAtome - 1
                    texte_tot = texte_tot & .symbol(iat) & "," & .wyckoff_multi(iat).ToString & .wyckoff_letter(iat) & "," & la_phase_courante.Occupancy(iat) & vbNewLine
                    ' Unlike the rewrite branch, all multi positions come from Atom_Coord_*(atom,
                    ' index), index 0 included.
                    For i As Integer = 0 To .wyckoff_multi(iat) - 1
                        texte_tot = texte_tot & Atom_Coord_X(iat, i) & "," & Atom_Coord_Y(iat, i) & "," & Atom_Coord_Z(iat, i) & vbNewLine
                    Next i
                Next iat

                ' Appended after the file's last line. The file ended with the newline from
                ' WriteLine, so the new phase starts on its own line.
                texte_tot = texte_tot & "********************************************************************************"
            End With

        End If
        ' The whole file is read into memory above and overwritten here in one write. The file
        ' must already exist.
        ecriture = New StreamWriter(FileName)
        ecriture.WriteLine(texte_tot)
        ecriture.Close()

        ' Shown after both appending and overwriting.
        Dim mbx2 As New MessageBox("The current phase has been successfully added to the phase data file.", False, False, "succes")
        result = mbx2.ShowDialog

        If result = DialogResult.Yes Then

        ElseIf result = DialogResult.No Then


        End If

    End Sub
    Private Sub read_Wyckoff(ByVal FileName As String)
        'ouverture du fichier contenant les positions de wyckoff
        Dim lecture As StreamReader

        Dim text() As String
        Dim nb_wyck As Integer

        lecture = New StreamReader(FileName)
        lecture.ReadLine()
        lecture.ReadLine()
        lecture.ReadLine()

        For isg As Integer = 0 To 229

            text = lecture.ReadLine.Split((";" & vbTab).ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
            If CInt(text(0)) <> isg + 1 Then
                MsgBox("Space Group does not corresponds!")

            End If
            If text.GetLength(0) > 2 Then
                Le_Wyck(isg).comment = text(2)
            End If

            nb_wyck = CInt(text(1))
            Le_Wyck(isg).Nb_Wyck = nb_wyck

            ReDim Le_Wyck(isg).Multi(0 To nb_wyck - 1)
            ReDim Le_Wyck(isg).letter(0 To nb_wyck - 1)
            ReDim Le_Wyck(isg).Position_string(0 To nb_wyck - 1)
            ReDim Le_Wyck(isg).Position(0 To nb_wyck - 1)
            ReDim Le_Wyck(isg).Sym(0 To nb_wyck - 1)
            ReDim Le_Wyck(isg).Equi(0 To nb_wyck - 1)
            For iW As Integer = 0 To nb_wyck - 1
                text = lecture.ReadLine.Split((";" & vbTab).ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
                Le_Wyck(isg).Multi(iW) = CInt(text(0))
                Le_Wyck(isg).letter(iW) = text(1)
                Le_Wyck(isg).Sym(iW) = text(2)

                ReDim Le_Wyck(isg).Equi(iW).Txt(0 To Le_Wyck(isg).Multi(iW) - 1)
                ReDim Le_Wyck(isg).Equi(iW).X(0 To Le_Wyck(isg).Multi(iW) - 1)
                ReDim Le_Wyck(isg).Equi(iW).Y(0 To Le_Wyck(isg).Multi(iW) - 1)
                ReDim Le_Wyck(isg).Equi(iW).Z(0 To Le_Wyck(isg).Multi(iW) - 1)
                For iEq As Integer = 0 To Le_Wyck(isg).Multi(iW) - 1
                    Le_Wyck(isg).Equi(iW).Txt(iEq) = text(3 + iEq)
                Next iEq
            Next iW
            lecture.ReadLine()
        Next isg

        For isg As Integer = 0 To 229
            For iW As Integer = 0 To Le_Wyck(isg).Nb_Wyck - 1
                For iEq As Integer = 0 To Le_Wyck(isg).Multi(iW) - 1
                    Phases_IO.Decortique_sym(Le_Wyck(isg).Equi(iW).Txt(iEq))
                Next iEq
            Next iW
        Next isg

        lecture.Close()
    End Sub
    ''' <summary>
    ''' Returns "" for any number outside 1 to 230.
    ''' </summary>
    Private Function Sym_from_SpcGrp(ByVal Num_Space_Group As Integer) As String
        Sym_from_SpcGrp = ""
        Select Case Num_Space_Group
            Case 1 To 2
                Sym_from_SpcGrp = "Triclinic"
            Case 3 To 15
                Sym_from_SpcGrp = "Monoclinic"
            Case 16 To 74
                Sym_from_SpcGrp = "Orthorhombic"
            Case 75 To 142
                Sym_from_SpcGrp = "Tetragonal"
            Case 143 To 167
                Sym_from_SpcGrp = "Trigonal"
            Case 168 To 194
                Sym_from_SpcGrp = "Hexagonal"
            Case 195 To 230
                Sym_from_SpcGrp = "Cubic"
        End Select

        'triclinic: 1 to 2
        'monoclinic: 3 to 15 (the use of H or C for the last position can be useful)
        'orthorhombic: 16 to 74
        'tetragonal: 75 to 142
        'trigonal: 143 to 167
        'hexagonal: 168 to 194
        'cubic: 195 to 230
        ' Les "supergroups" ne peuvent pas être définis avec cette écriture, il faudra définir la symétrie autrement.

    End Function
    ''' <summary>
    ''' The last character is the letter and everything before it is the multiplicity. For example,
    ''' "4a" gives "4","a", and "192l" gives "192","l". Any length other than 2 to 4 shows a message
    ''' and returns both elements as Nothing.
    ''' </summary>
    Private Function Decortique_Wyckoff_letter(ByVal text As String) As String()
        '   le wyckoff letter peut être complexe, car avec ajout d'un point!
        Dim Wyck_L(1) As String

        'Wyck_L(0) = multiplicity et Wyck_L(1) = letter and .5 etc...
        Decortique_Wyckoff_letter = Wyck_L

        Select Case text.Length
            Case 2
                Wyck_L(0) = Mid(text, 1, 1)
                Wyck_L(1) = Mid(text, 2, 1)
            Case 3
                Wyck_L(0) = Mid(text, 1, 1) & Mid(text, 2, 1)
                Wyck_L(1) = Mid(text, 3, 1)
            Case 4
                Wyck_L(0) = Mid(text, 1, 1) & Mid(text, 2, 1) & Mid(text, 3, 1)
                Wyck_L(1) = Mid(text, 4, 1)
            Case Else
                MsgBox("Error in Wyckoff spelling!")
        End Select


    End Function

End Class
