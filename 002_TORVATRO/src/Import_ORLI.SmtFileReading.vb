' Reads an SMT text file of per-point orientation data into the shared import arrays, then hands
' those arrays to LORLI together with the lattice parameters and Laue class chosen on the form.
' Both readers skip LimNbLigne header lines and then parse up to nbpix rows, splitting each on
' separator and taking fields from the column numbers set in the NUD controls, where 0 means the
' column is absent. readSMT keeps every row it reads. readSMT2 keeps only rows whose phaseloc
' entry equals the selected phase and packs them to the front of the arrays. nbpix, LimNbLigne,
' separator and, for readSMT2, phaseloc must be set before either reader is called.
Imports System.IO
Partial Public Class import_ORLI
    Inherits System.Windows.Forms.Form

    'informations sur la phase

    Public Sub readSMT(ByVal nomfich As String)
        Dim i, k, j As Integer
        Dim laline As String

        ' The form is disabled and shows a wait cursor during the read; the Finally block restores
        ' both even when parsing throws, for example when CSng meets text or a column number
        ' exceeds the row's field count.
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ' Create an instance of StreamReader to read from a file.
        Dim sr As New StreamReader(nomfich)
        Try

        ' Skips the header lines so the next ReadLine returns the first data row; the skipped text
        ' is discarded.
        For k = 1 To LimNbLigne
            sline = sr.ReadLine()
        Next k

        i = NUD_SelPhase.Value - 1


        'lecture des informations de la phase
        ph_sym_a = TB_a.Text
        ph_sym_b = TB_b.Text
        ph_sym_c = TB_c.Text
        ph_sym_alpha = TB_al.Text
        ph_sym_beta = TB_be.Text
        ph_sym_gamma = TB_ga.Text

        ' The lattice values come from the form's text boxes, not from the file, and detectsym
        ' derives lasym from these six values.
        lasym = detectsym(ph_sym_a, ph_sym_b, ph_sym_c, ph_sym_alpha, ph_sym_beta, ph_sym_gamma)


        NbPhase = 1


        ' Each array is sized to the expected row count nbpix; slots that are never written keep
        ' their default of 0.
        ReDim phi1(nbpix - 1)
        ReDim phi0(nbpix - 1)
        ReDim phi2(nbpix - 1)
        ReDim volfrac(nbpix - 1)
        ReDim C1(nbpix - 1)
        ReDim C2(nbpix - 1)
        ReDim C3(nbpix - 1)
        ReDim C4(nbpix - 1)
        ReDim C5(nbpix - 1)
        j = 0
        For k = 0 To nbpix - 1
            sline = sr.ReadLine()
            ' In VB, comparing Nothing with "" gives True, so both end of file and an empty line
            ' land here; the jump to ZSMT skips the NaN warning but still publishes everything
            ' read so far.
            If sline = "" Then GoTo ZSMT
            sline = Trim(sline)
            ' A line of only blanks is treated as a row-count mismatch. Either answer to the
            ' dialog leads to the same path: reading stops, and the values already read are kept.
            If sline = "" Then
                'probleme
                Dim mabox As New MessageBox("It seems that the number of rows does not corresponds to the number indicated in the header", False, False, "echec")
                Dim reponse As DialogResult = mabox.ShowDialog()
                If reponse = DialogResult.Yes Then

                ElseIf reponse = DialogResult.No Then

                End If

                FileClose(55)

                Exit For
            End If
            ' Drops one trailing separator so that Split does not produce an extra empty last
            ' field.
            If Mid(sline, sline.Length, 1) = separator Then
                sline = Mid(sline, 1, sline.Length - 1)
            End If

            ' For blank-separated rows, the line passes through Rempl via the shared Engt and Resu
            ' fields before splitting, and the result in Resu replaces the line.
            If separator = " " Then
                Engt = sline
                Rempl()
                sline = Resu
            End If

            Dim subbuff As String() = sline.Split(separator)

            ilen = subbuff.Length

            ' After the loop, nbcol holds the field count of the last parsed row.
            nbcol = ilen

            ' The NUD column numbers are 1-based, so a value n reads subbuff(n - 1). With the
            ' degree option, 90 becomes 90 * 3.1416 / 180 = 1.5708 radians.
            If RdBtonDegre.Checked = True Then

                If NUDEuler1.Value <> 0 Then
                    phi1(k) = (CSng(subbuff(NUDEuler1.Value - 1)) * 3.1416) / (180)
                Else
                    phi1(k) = 0
                End If

                If NUDEuler2.Value <> 0 Then
                    phi0(k) = (CSng(subbuff(NUDEuler2.Value - 1)) * 3.1416) / (180)
                Else
                    phi0(k) = 0
                End If

                If NUDEuler3.Value <> 0 Then
                    phi2(k) = (CSng(subbuff(NUDEuler3.Value - 1)) * 3.1416) / (180)
                Else
                    phi2(k) = 0
                End If
            Else
                If NUDEuler1.Value <> 0 Then
                    phi1(k) = CSng(subbuff(NUDEuler1.Value - 1))
                Else
                    phi1(k) = 0
                End If

                If NUDEuler2.Value <> 0 Then
                    phi0(k) = CSng(subbuff(NUDEuler2.Value - 1))
                Else
                    phi0(k) = 0
                End If

                If NUDEuler3.Value <> 0 Then
                    phi2(k) = CSng(subbuff(NUDEuler3.Value - 1))
                Else
                    phi2(k) = 0
                End If
            End If

            ' Without a weight column every point gets a volfrac of 1, whereas the C1 to C5
            ' columns default to 0.
            If NUDMAD.Value <> 0 Then
                volfrac(k) = CSng(subbuff(NUDMAD.Value - 1))
            Else
                volfrac(k) = 1
            End If

            If NUDC1.Value <> 0 Then
                C1(k) = CSng(subbuff(NUDC1.Value - 1))
            Else
                C1(k) = 0
            End If

            If NUDC2.Value <> 0 Then
                C2(k) = CSng(subbuff(NUDC2.Value - 1))
            Else
                C2(k) = 0
            End If

            If NUDC3.Value <> 0 Then
                C3(k) = CSng(subbuff(NUDC3.Value - 1))
            Else
                C3(k) = 0
            End If

            If NUDC4.Value <> 0 Then
                C4(k) = CSng(subbuff(NUDC4.Value - 1))
            Else
                C4(k) = 0
            End If

            If NUDC5.Value <> 0 Then
                C5(k) = CSng(subbuff(NUDC5.Value - 1))
            Else
                C5(k) = 0
            End If

            'procedure qui permet de se rapprocher de la loi aleatoire
            If phi1(k) < 0 Then
                ' Only one 2 * 3.1416 is added, so -30 degrees (-0.5236 rad) becomes 5.7596, but
                ' an angle below -2 * 3.1416 stays negative.
                phi1(k) = phi1(k) + 2 * 3.1416
            End If

            If phi0(k) < 0 Then
                phi0(k) = phi0(k) + 2 * 3.1416
            End If

            If phi2(k) < 0 Then
                phi2(k) = phi2(k) + 2 * 3.1416
            End If


            ' phi1 and phi2 are folded into the range below 2 pi and phi0 into the range below pi,
            ' so a phi0 of 4.0 rad becomes 4.0 - 3.14159 = 0.858; an angle still negative after
            ' the shift keeps its sign under Mod.
            phi1(k) = phi1(k) Mod (2 * Math.PI)
            phi0(k) = phi0(k) Mod (Math.PI)
            phi2(k) = phi2(k) Mod (2 * Math.PI)

            'checking that one point without NAN values
            If Single.IsNaN(phi1(k)) = True Then
                ' Each NaN field is counted once in j and set to 0, so a NaN weight becomes 0
                ' rather than the default of 1.
                j = j + 1
                phi1(k) = 0.0F
            End If

            If Single.IsNaN(phi0(k)) = True Then
                j = j + 1
                phi0(k) = 0.0F
            End If
            If Single.IsNaN(phi2(k)) = True Then
                j = j + 1
                phi2(k) = 0.0F
            End If

            If Single.IsNaN(volfrac(k)) = True Then
                j = j + 1
                volfrac(k) = 0.0F
            End If
            If Single.IsNaN(C1(k)) = True Then
                j = j + 1
                C1(k) = 0.0F
            End If
            If Single.IsNaN(C2(k)) = True Then
                j = j + 1
                C2(k) = 0.0F
            End If
            If Single.IsNaN(C3(k)) = True Then
                j = j + 1
                C3(k) = 0.0F
            End If
            If Single.IsNaN(C4(k)) = True Then
                j = j + 1
                C4(k) = 0.0F
            End If
            If Single.IsNaN(C5(k)) = True Then
                j = j + 1
                C5(k) = 0.0F
            End If

        Next k
        'fin de le boucle de lecture du fichier

        'si j est supperieur à 0 cela signifie que au moins un NAN a été détecté et a été remplacé par zero
        If j > 0 Then
            ' This is reached only when the loop finishes or stops at a blank row, and the
            ' dialog's answer changes nothing.
            Dim mabox As New MessageBox("# WARNING #: " + j.ToString + " NaN values have been detected in your file and replaced by 0", False, False, "info")
            Dim reponse As DialogResult = mabox.ShowDialog()
            If reponse = DialogResult.Yes Then

            ElseIf reponse = DialogResult.No Then

            End If

        End If
ZSMT:
        ' nbpoint is set to nbpix even when the file ended early, so LORLI receives full-length
        ' arrays with zeros in the unread rows.
        nbpoint = nbpix

        sr.Close()

        ' LORLI's phase gets a fixed name and comment, followed by the lattice values taken from
        ' the form.
        LORLI.laphase.Nom = "phase_orli"
        LORLI.laphase.Comment = "imported from smt file"
        LORLI.nbpoint_orli = nbpoint

        LORLI.laphase.latt_a = ph_sym_a
        LORLI.laphase.Latt_b = ph_sym_b
        LORLI.laphase.latt_c = ph_sym_c
        LORLI.laphase.latt_al = ph_sym_alpha
        LORLI.laphase.latt_be = ph_sym_beta
        LORLI.laphase.latt_ga = ph_sym_gamma


        ' A Laue class must be selected, because ToString on an empty selection throws; the
        ' Finally block still re-enables the form.
        laline = ComboBox_laue.SelectedItem.ToString
        LORLI.laphase.space_group_from_Laue(laline)

        ' The arrays are handed over by reference, so LORLI and this form share them until a later
        ' read's ReDim allocates new ones.
        LORLI.phi1 = phi1
        LORLI.phi0 = phi0
        LORLI.phi2 = phi2
        LORLI.volfrac = volfrac
        LORLI.C1 = C1
        LORLI.C2 = C2
        LORLI.C3 = C3
        LORLI.C4 = C4
        LORLI.C5 = C5

        Finally
            ' This runs after the earlier Close as well, and closing an already closed
            ' StreamReader has no further effect.
            sr.Close()
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Parses rows the same way as readSMT but stores only those whose phaseloc value matches
    ''' NUD_SelPhase, so the arrays passed to LORLI hold just the selected phase.
    ''' </summary>
    Public Sub readSMT2(ByVal nomfich As String)
        Dim i, k, j As Integer
        Dim laline As String

        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ' Create an instance of StreamReader to read from a file.
        Dim sr As New StreamReader(nomfich)
        Try

        For k = 1 To LimNbLigne
            sline = sr.ReadLine()
        Next k

        i = NUD_SelPhase.Value - 1


        'lecture des informations de la phase
        ph_sym_a = TB_a.Text
        ph_sym_b = TB_b.Text
        ph_sym_c = TB_c.Text
        ph_sym_alpha = TB_al.Text
        ph_sym_beta = TB_be.Text
        ph_sym_gamma = TB_ga.Text

        lasym = detectsym(ph_sym_a, ph_sym_b, ph_sym_c, ph_sym_alpha, ph_sym_beta, ph_sym_gamma)


        NbPhase = 1


        ReDim phi1(nbpix - 1)
        ReDim phi0(nbpix - 1)
        ReDim phi2(nbpix - 1)
        ReDim volfrac(nbpix - 1)
        ReDim C1(nbpix - 1)
        ReDim C2(nbpix - 1)
        ReDim C3(nbpix - 1)
        ReDim C4(nbpix - 1)
        ReDim C5(nbpix - 1)
        j = 0
        ' nbpoint counts the rows kept so far and also serves as the write position, so kept rows
        ' are packed from index 0 with no gaps.
        nbpoint = 0
        For k = 0 To nbpix - 1
            sline = sr.ReadLine()
            ' As in readSMT, end of file also takes this jump, and the arrays are still trimmed to
            ' the number of rows kept.
            If sline = "" Then GoTo ZSMT2
            sline = Trim(sline)
            ' A blank row stops reading just as in readSMT, and the rows kept before it are
            ' published.
            If sline = "" Then
                'probleme
                Dim mabox As New MessageBox("It seems that the number of rows does not corresponds to the number indicated in the header", False, False, "echec")
                Dim reponse As DialogResult = mabox.ShowDialog()
                If reponse = DialogResult.Yes Then

                ElseIf reponse = DialogResult.No Then

                End If

                FileClose(55)

                Exit For
            End If
            If Mid(sline, sline.Length, 1) = separator Then
                sline = Mid(sline, 1, sline.Length - 1)
            End If

            If separator = " " Then
                Engt = sline
                Rempl()
                sline = Resu
            End If

            Dim subbuff As String() = sline.Split(separator)

            ilen = subbuff.Length

            nbcol = ilen

            ' phaseloc is indexed by file row k, so it needs nbpix entries; rows of other phases
            ' are split but nothing is stored for them. For example, phaseloc {1, 2, 1, 1, 2} with
            ' phase 1 selected stores rows 0, 2 and 3 at indices 0, 1 and 2, and nbpoint ends at
            ' 3.
            If phaseloc(k) = CSng(NUD_SelPhase.Value) Then
                nbpoint = nbpoint + 1
                If RdBtonDegre.Checked = True Then

                    If NUDEuler1.Value <> 0 Then
                        phi1(nbpoint - 1) = (CSng(subbuff(NUDEuler1.Value - 1)) * 3.1416) / (180)
                    Else
                        phi1(nbpoint - 1) = 0
                    End If

                    If NUDEuler2.Value <> 0 Then
                        phi0(nbpoint - 1) = (CSng(subbuff(NUDEuler2.Value - 1)) * 3.1416) / (180)
                    Else
                        phi0(nbpoint - 1) = 0
                    End If

                    If NUDEuler3.Value <> 0 Then
                        phi2(nbpoint - 1) = (CSng(subbuff(NUDEuler3.Value - 1)) * 3.1416) / (180)
                    Else
                        phi2(nbpoint - 1) = 0
                    End If
                Else
                    If NUDEuler1.Value <> 0 Then
                        phi1(nbpoint - 1) = CSng(subbuff(NUDEuler1.Value - 1))
                    Else
                        phi1(nbpoint - 1) = 0
                    End If

                    If NUDEuler2.Value <> 0 Then
                        phi0(nbpoint - 1) = CSng(subbuff(NUDEuler2.Value - 1))
                    Else
                        phi0(nbpoint - 1) = 0
                    End If

                    If NUDEuler3.Value <> 0 Then
                        phi2(nbpoint - 1) = CSng(subbuff(NUDEuler3.Value - 1))
                    Else
                        phi2(nbpoint - 1) = 0
                    End If
                End If

                If NUDMAD.Value <> 0 Then
                    volfrac(nbpoint - 1) = CSng(subbuff(NUDMAD.Value - 1))
                Else
                    volfrac(nbpoint - 1) = 1
                End If

                If NUDC1.Value <> 0 Then
                    C1(nbpoint - 1) = CSng(subbuff(NUDC1.Value - 1))
                Else
                    C1(nbpoint - 1) = 0
                End If

                If NUDC2.Value <> 0 Then
                    C2(nbpoint - 1) = CSng(subbuff(NUDC2.Value - 1))
                Else
                    C2(nbpoint - 1) = 0
                End If

                If NUDC3.Value <> 0 Then
                    C3(nbpoint - 1) = CSng(subbuff(NUDC3.Value - 1))
                Else
                    C3(nbpoint - 1) = 0
                End If

                If NUDC4.Value <> 0 Then
                    C4(nbpoint - 1) = CSng(subbuff(NUDC4.Value - 1))
                Else
                    C4(nbpoint - 1) = 0
                End If

                If NUDC5.Value <> 0 Then
                    C5(nbpoint - 1) = CSng(subbuff(NUDC5.Value - 1))
                Else
                    C5(nbpoint - 1) = 0
                End If

                'procedure qui permet de se rapprocher de la loi aleatoire
                If phi1(nbpoint - 1) < 0 Then
                    phi1(nbpoint - 1) = phi1(nbpoint - 1) + 2 * 3.1416
                End If

                If phi0(nbpoint - 1) < 0 Then
                    phi0(nbpoint - 1) = phi0(nbpoint - 1) + 2 * 3.1416
                End If

                If phi2(nbpoint - 1) < 0 Then
                    phi2(nbpoint - 1) = phi2(nbpoint - 1) + 2 * 3.1416
                End If

                phi1(nbpoint - 1) = phi1(nbpoint - 1) Mod (2 * Math.PI)
                ' The wrapping matches readSMT: phi1 and phi2 are folded into 2 pi and phi0 into
                ' pi.
                phi0(nbpoint - 1) = phi0(nbpoint - 1) Mod (Math.PI)
                phi2(nbpoint - 1) = phi2(nbpoint - 1) Mod (2 * Math.PI)

                'checking that one point without NAN values
                If Single.IsNaN(phi1(nbpoint - 1)) = True Then
                    ' Only kept rows are checked, so NaN values in rows of other phases are
                    ' neither counted nor reported.
                    j = j + 1
                    phi1(nbpoint - 1) = 0.0F
                End If

                If Single.IsNaN(phi0(nbpoint - 1)) = True Then
                    j = j + 1
                    phi0(nbpoint - 1) = 0.0F
                End If
                If Single.IsNaN(phi2(nbpoint - 1)) = True Then
                    j = j + 1
                    phi2(nbpoint - 1) = 0.0F
                End If

                If Single.IsNaN(volfrac(nbpoint - 1)) = True Then
                    j = j + 1
                    volfrac(nbpoint - 1) = 0.0F
                End If
                If Single.IsNaN(C1(nbpoint - 1)) = True Then
                    j = j + 1
                    C1(nbpoint - 1) = 0.0F
                End If
                If Single.IsNaN(C2(nbpoint - 1)) = True Then
                    j = j + 1
                    C2(nbpoint - 1) = 0.0F
                End If
                If Single.IsNaN(C3(nbpoint - 1)) = True Then
                    j = j + 1
                    C3(nbpoint - 1) = 0.0F
                End If
                If Single.IsNaN(C4(nbpoint - 1)) = True Then
                    j = j + 1
                    C4(nbpoint - 1) = 0.0F
                End If
                If Single.IsNaN(C5(nbpoint - 1)) = True Then
                    j = j + 1
                    C5(nbpoint - 1) = 0.0F
                End If
            End If

        Next k
        'fin de le boucle de lecture du fichier

        'si j est supperieur à 0 cela signifie que au moins un NAN a été détecté et a été remplacé par zero
        If j > 0 Then
            Dim mabox As New MessageBox("# WARNING #: " + j.ToString + " NaN values have been detected in your file and replaced by 0", False, False, "info")
            Dim reponse As DialogResult = mabox.ShowDialog()
            If reponse = DialogResult.Yes Then

            ElseIf reponse = DialogResult.No Then

            End If

        End If
ZSMT2:

        ' Trims each array to the kept count; when no row matches, nbpoint is 0, the upper bound
        ' is -1, and each array becomes empty.
        ReDim Preserve phi1(nbpoint - 1)
        ReDim Preserve phi0(nbpoint - 1)
        ReDim Preserve phi2(nbpoint - 1)
        ReDim Preserve volfrac(nbpoint - 1)
        ReDim Preserve C1(nbpoint - 1)
        ReDim Preserve C2(nbpoint - 1)
        ReDim Preserve C3(nbpoint - 1)
        ReDim Preserve C4(nbpoint - 1)
        ReDim Preserve C5(nbpoint - 1)

        sr.Close()

        LORLI.laphase.Nom = "phase_orli"
        LORLI.laphase.Comment = "imported from smt file"
        ' LORLI receives the number of kept rows, which matches the trimmed array lengths.
        LORLI.nbpoint_orli = nbpoint

        LORLI.laphase.latt_a = ph_sym_a
        LORLI.laphase.Latt_b = ph_sym_b
        LORLI.laphase.latt_c = ph_sym_c
        LORLI.laphase.latt_al = ph_sym_alpha
        LORLI.laphase.latt_be = ph_sym_beta
        LORLI.laphase.latt_ga = ph_sym_gamma


        ' As in readSMT, a Laue class must be selected, or this line throws before the arrays
        ' reach LORLI.
        laline = ComboBox_laue.SelectedItem.ToString
        LORLI.laphase.space_group_from_Laue(laline)

        LORLI.phi1 = phi1
        LORLI.phi0 = phi0
        LORLI.phi2 = phi2
        LORLI.volfrac = volfrac
        LORLI.C1 = C1
        LORLI.C2 = C2
        LORLI.C3 = C3
        LORLI.C4 = C4
        LORLI.C5 = C5

        Finally
            ' Restores the cursor and the form on every exit path, including the GoTo and any
            ' exception.
            sr.Close()
            Me.Cursor = Cursors.Default
            Me.Enabled = True
        End Try
    End Sub
End Class
