' Loads orientation data into the import form from two input layouts. readGEOMheader previews the
' first 50 lines of a DAMASK geom file and counts its grain entries. It reads their Euler angles,
' volume fraction and phase into the shared arrays. It then sets the form controls (space
' separator, 5 columns, 3 header lines, unit cell 1,1,1,90,90,90) that readTXT later reads back.
' readTXT reads a delimited text file through those controls, keeps rows of the picked phase (or
' every row when the phase column is 0), converts and wraps the angles, replaces NaN with 0, trims
' the arrays and hands them to LORLI; vireespace collapses runs of spaces.
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Threading

Partial Public Class import_ORLI
    Inherits System.Windows.Forms.Form


    Private Sub readGEOMheader()

        ' Cleared first so a value from an earlier file does not survive; only the catch at the
        ' end sets it again.
        iscorrupted = False

        Try
            Dim reader As New StreamReader(DataFileFull)

            Dim ii As Integer = 1

            ' Preview loop: the Exit Do at ii = 50 always fires before the Until ii > 500 test
            ' can, so at most 50 lines are shown. With fewer lines, ReadLine returns Nothing, the
            ' Split throws and the catch below handles it. Numbers are padded to three digits,
            ' e.g. ii = 7 gives "007 :" and ii = 42 gives "042 :".
            Do
                sline = reader.ReadLine
                words = sline.Split(New Char() {" "c})
                Application.DoEvents()
                ' Only the shown text is cut to 100 characters; words was split from the full line
                ' before the cut.
                If sline.Length > 100 Then sline = Mid(sline, 1, 100)

                EditZero = ""

                If ii < 10 Then EditZero = "00"
                If ii > 9 And ii < 100 Then EditZero = "0"

                TextBox2.Text = TextBox2.Text & EditZero & CStr(ii) & " :     " & sline & vbCrLf

                If ii = 50 Then Exit Do
                ii = ii + 1
            Loop Until ii > 500
            TextBox2.ReadOnly = True
            reader.Close()
            Label21.Text = FileDeSortie
            Label21.Visible = True
            Label3.Visible = True
            btn_run.Visible = True

            ' Item 2 is selected, so the second override below applies and separator ends up as a
            ' single space, the value readTXT splits on.
            ComboBox1.SelectedItem = ComboBox1.Items(2)

            separator = ComboBox1.SelectedItem
            If ComboBox1.SelectedItem Is ComboBox1.Items(1) Then separator = vbTab
            If ComboBox1.SelectedItem Is ComboBox1.Items(2) Then separator = " "


            ' Geom data is described as 5 columns, with Euler angles in columns 1 to 3 and volume
            ' fraction in column 5. The NUD maxima keep the column pickers within that range, and
            ' readTXT rejects any row whose field count differs from nbcol.
            nbcol = 5
            NUDPhase.Maximum = nbcol
            NUDEuler1.Maximum = nbcol
            NUDEuler2.Maximum = nbcol
            NUDEuler3.Maximum = nbcol
            NUDMAD.Maximum = nbcol
            NUDEuler1.Value = 1
            NUDEuler2.Value = 2
            NUDEuler3.Value = 3
            NUDMAD.Value = 5
            ' Degrees are set here, so both reading loops below take the degree-to-radian path
            ' when run from this method.
            RdBtonDegre.Checked = True
            Dim indicepixel As Integer
            N_file = 44
            ' Open, count, reopen loop. A failed first open retries at once through Continue Do. A
            ' failed second open starts the loop over, so the counting pass repeats until the
            ' reopen succeeds.
            Do
                Try
                    FileOpen(N_file, DataFileFull, OpenMode.Input, OpenAccess.Read)   'first reading, find out number of rows
                Catch ex As Exception
                    Continue Do
                End Try

                ' The first three lines are header; readTXT later skips the same count through
                ' TextBoxNbLineHeader.
                sline = LineInput(N_file)
                sline = LineInput(N_file)
                sline = LineInput(N_file)
                nbpix = 0
                ' Each grain takes two lines, a tag line and a data line. Counting stops when a
                ' tag line is exactly <microstructure>, so nbpix is the number of pairs before it;
                ' e.g. 3 header lines, 4 pairs, then <microstructure> gives nbpix = 4.
                For indicepixel = 0 To 10000000
                    sline = LineInput(N_file)     '<grain>
                    If sline = "<microstructure>" Then Exit For
                    sline = LineInput(N_file)   '<geometry>
                    nbpix += 1
                Next
                FileClose(N_file)

                ' Sized now so the second pass can index 0 to nbpix - 1; nbpix = 0 gives a bound
                ' of -1, i.e. empty arrays. C1 to C5 are sized but never filled here, so they keep
                ' default zeros.
                ReDim phaseloc(nbpix - 1)
                ReDim phi1(nbpix - 1)
                ReDim phi0(nbpix - 1)
                ReDim phi2(nbpix - 1)
                ReDim volfrac(nbpix - 1)
                ReDim C1(nbpix - 1)
                ReDim C2(nbpix - 1)
                ReDim C3(nbpix - 1)
                ReDim C4(nbpix - 1)
                ReDim C5(nbpix - 1)


                N_file = 44

                Try
                    ' Reopening puts channel 44 back at the start for the reading pass; Exit Do is
                    ' the only way out of the loop.
                    FileOpen(N_file, DataFileFull, OpenMode.Input, OpenAccess.Read)
                    Exit Do
                Catch ex As Exception

                End Try
            Loop

            sline = LineInput(N_file)
            sline = LineInput(N_file)
            sline = LineInput(N_file)

            ' Data lines are split on spaces with empty entries dropped, so the fixed indices
            ' count tokens: 2, 4 and 6 are read as the three Euler angles and 10 as volume
            ' fraction.
            For indicepixel = 0 To nbpix - 1
                sline = LineInput(N_file)     '<grain>
                sline = LineInput(N_file)   '<geometry>
                words = sline.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

                If RdBtonDegre.Checked Then
                    ' Degrees become radians by multiplying by pi/180; the Else branch stores the
                    ' values as read.
                    phi1(indicepixel) = CDbl(words(2)) * Math.PI / 180
                    phi0(indicepixel) = CDbl(words(4)) * Math.PI / 180
                    phi2(indicepixel) = CDbl(words(6)) * Math.PI / 180
                Else
                    phi1(indicepixel) = CSng(words(2))
                    phi0(indicepixel) = CSng(words(4))
                    phi2(indicepixel) = CSng(words(6))
                End If
                volfrac(indicepixel) = CSng(words(10))

            Next

            ' Consumes the <microstructure> line that ended the count, so the next loop starts on
            ' the first pair of that section.
            sline = LineInput(N_file)

            ' The second section has one pair per grain in the same order; token 2 of its data
            ' line, split on spaces or tabs, is stored as that grain's phase.
            For indicepixel = 0 To nbpix - 1
                sline = LineInput(N_file)
                sline = LineInput(N_file)
                words = sline.Split(New Char() {" "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                phaseloc(indicepixel) = CSng(words(2))
            Next

            ' The largest phase number bounds the phase picker; with one phase the label leaves
            ' out the phase count.
            NUD_SelPhase.Maximum = Maxifromarray1D(phaseloc)
            If NUD_SelPhase.Maximum = 1 Then
                lbl_geom_files.Text = nbpix.ToString & " orientations"
            Else
                lbl_geom_files.Text = nbpix.ToString & " orientations - " & NUD_SelPhase.Maximum.ToString & " phases"

            End If

            lbl_geom_files.Visible = True
            TB_jtex_notes.Text = "DAMASK Data *.geom files, " & nbpix.ToString & " points"
            TB_jtex_notes.Text = "DAMASK Data *.geom files, " & nbpix.ToString & " points"
            ' readTXT reads LimNbLigne back from this text box, so the header count set here
            ' carries over.
            TextBoxNbLineHeader.Text = CStr(3)
            LimNbLigne = CInt(TextBoxNbLineHeader.Text)


            ' One phase is assumed and the sym arrays get a single entry; the defaults below give
            ' a cell of edge 1 with all angles at 90 degrees.
            NbPhase = 1
            ComboBox_laue.SelectedItem = ComboBox_laue.Items(0)


            ReDim sym_a(NbPhase - 1)
            ReDim sym_b(NbPhase - 1)
            ReDim sym_c(NbPhase - 1)
            ReDim sym_alpha(NbPhase - 1)
            ReDim sym_beta(NbPhase - 1)
            ReDim sym_gamma(NbPhase - 1)

            TB_a.Text = CStr(1)
            TB_b.Text = CStr(1)
            TB_c.Text = CStr(1)
            TB_al.Text = CStr(90)
            TB_be.Text = CStr(90)
            TB_ga.Text = CStr(90)

            Call CtrlPhase()

            ' Moves the caret to the end of the preview text.
            TextBox2.Select(TextBox2.Text.Length, 0)
            FileClose(N_file)
        Catch ex As Exception

            ' Every exception in the body ends here, including a short file, a missing token or a
            ' non-numeric value.
            MsgBox("The geom file is corrupted, check it or rename it into *.txt to use the import data interface", MsgBoxStyle.Information, "JTEX")

            iscorrupted = True
            FileClose(N_file)
        End Try
    End Sub
    ''' <summary>
    ''' Drops each space that is followed by another space, so a run of spaces keeps only its last
    ''' one: "a   b" returns "a b". A single trailing space is kept, because Mid past the end
    ''' returns an empty string. The argument itself is not changed.
    ''' </summary>
    Function vireespace(ByRef letext As String) As String
        Dim i As Integer
        Dim NouveauTexte, leChar As String
        NouveauTexte = ""
        For i = 1 To Len(letext)
            leChar = Mid(letext, i, 1)
            If leChar <> " " Or Mid(letext, i + 1, 1) <> " " Then
                NouveauTexte = NouveauTexte & Mid(letext, i, 1)
            End If
        Next
        Return NouveauTexte
    End Function
    ''' <summary>
    ''' Reads the header count, separator, nbcol, column pickers, phase picker, unit cell text boxes
    ''' and Laue choice from the form, so those must be set before the call. The form stays disabled
    ''' with a wait cursor until the end.
    ''' </summary>
    Private Sub readTXT()
        Me.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        LimNbLigne = CInt(TextBoxNbLineHeader.Text)
        nbpix = LimNbLigne
        ' First pass counts every line, blank ones included, so nbpix is an upper bound on points;
        ' e.g. 1003 lines with 3 header lines gives 1000. Unused slots are trimmed by the ReDim
        ' Preserve at the end.
        Dim reader_pre As New StreamReader(DataFileFull)
        nbpix = 0
        Do While reader_pre.EndOfStream <> True
            sline = reader_pre.ReadLine
            nbpix += 1
        Loop
        reader_pre.Close()
        nbpix = nbpix - LimNbLigne

        Dim reader As New StreamReader(DataFileFull)

        Dim i As Integer
        For i = 1 To LimNbLigne
            sline = reader.ReadLine
        Next
        Dim ilphase As Integer
        ' The picker is 1-based and ilphase 0-based; the phase test below compares with ilphase +
        ' 1, i.e. the picker value itself.
        ilphase = NUD_SelPhase.Value - 1

        ph_sym_a = CDbl(TB_a.Text)
        ph_sym_b = CDbl(TB_b.Text)
        ph_sym_c = CDbl(TB_c.Text)
        ph_sym_alpha = CDbl(TB_al.Text)
        ph_sym_beta = CDbl(TB_be.Text)
        ph_sym_gamma = CDbl(TB_ga.Text)
        ' These six values are also copied into LORLI.laphase at the end.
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

        Dim ilen, nbNaN, ipt As Integer
        nbNaN = 0
        ipt = 0

        ' i counts file lines after the header, ipt counts stored points; they differ when lines
        ' are blank, rows are filtered out by phase, or reading stops early.
        For i = 0 To nbpix - 1
            sline = reader.ReadLine
            If sline <> "" Then
                sline = Trim(sline)
                If sline <> "" Then
                    ' Trailing separators are removed one at a time so they do not yield empty
                    ' extra fields; e.g. "1;2;3;4;5;;" with ";" becomes "1;2;3;4;5". Trim has
                    ' already removed trailing spaces, so this matters for other separators such
                    ' as tab.
                    Do While sline.Substring(sline.Length - 1) = separator
                        sline = sline.Substring(0, sline.Length - 1)
                    Loop
                    ' For space-separated files the line is passed through Rempl via the shared
                    ' Engt and Resu fields before splitting.
                    If separator = " " Then
                        Engt = sline : Rempl()
                        sline = Resu
                    End If

                    Dim words() As String = sline.Split(Separator)
                    ' Every data row must split into exactly nbcol fields. At the first mismatch a
                    ' message is shown and reading stops; the input file is left as it is.
                    ' Points kept so far are still trimmed and handed on below.
                    ilen = words.Length : If ilen <> nbcol Then
                        Dim msg As String
                        msg = "On line " & i + 1 + LimNbLigne & " : Columns can not be detected, please check the separator"
                        Dim scrollbar, TimeOut As Boolean
                        scrollbar = False : TimeOut = False
                        Dim mymessage As New MessageBox(msg, scrollbar, TimeOut, "echec")
                        Dim new_result As DialogResult = mymessage.ShowDialog()
                        If new_result = Windows.Forms.DialogResult.Yes Then

                        ElseIf new_result = Windows.Forms.DialogResult.No Then

                        Else

                        End If
                        FileClose(55)
                        Exit For
                    End If

                    ' A phase column of 0 means no filter and the Else branch keeps every row;
                    ' otherwise a row is kept only when its phase field, read as an integer,
                    ' equals the picker value.
                    If NUDPhase.Value >= 1 Then

                        If CInt(words(NUDPhase.Value - 1)) = ilphase + 1 Then
                            ipt += 1
                            If RdBtonDegre.Checked Then
                                ' A picker value of 0 means the column is absent: angles and C1 to
                                ' C5 become 0 and volume fraction becomes 1. Otherwise the 1-based
                                ' picker minus one is the field index. Degrees are parsed as
                                ' Single, then scaled by pi/180.
                                If NUDEuler1.Value <> 0 Then phi1(ipt - 1) = CDbl(CSng(words(NUDEuler1.Value - 1)) * Math.PI / 180)
                                If NUDEuler1.Value = 0 Then phi1(ipt - 1) = 0
                                If NUDEuler2.Value <> 0 Then phi0(ipt - 1) = CDbl(CSng(words(NUDEuler2.Value - 1)) * Math.PI / 180)
                                If NUDEuler2.Value = 0 Then phi0(ipt - 1) = 0
                                If NUDEuler3.Value <> 0 Then phi2(ipt - 1) = CDbl(CSng(words(NUDEuler3.Value - 1)) * Math.PI / 180)
                                If NUDEuler3.Value = 0 Then phi2(ipt - 1) = 0
                            Else
                                If NUDEuler1.Value <> 0 Then phi1(ipt - 1) = CSng(words(NUDEuler1.Value - 1))
                                If NUDEuler1.Value = 0 Then phi1(ipt - 1) = 0
                                If NUDEuler2.Value <> 0 Then phi0(ipt - 1) = CSng(words(NUDEuler2.Value - 1))
                                If NUDEuler2.Value = 0 Then phi0(ipt - 1) = 0
                                If NUDEuler3.Value <> 0 Then phi2(ipt - 1) = CSng(words(NUDEuler3.Value - 1))
                                If NUDEuler3.Value = 0 Then phi2(ipt - 1) = 0
                            End If
                            If NUDMAD.Value <> 0 Then volfrac(ipt - 1) = CSng(words(NUDMAD.Value - 1))
                            If NUDMAD.Value = 0 Then volfrac(ipt - 1) = 1

                            If NUDC1.Value <> 0 Then C1(ipt - 1) = CSng(words(NUDC1.Value - 1))
                            If NUDC1.Value = 0 Then C1(ipt - 1) = 0
                            If NUDC2.Value <> 0 Then C2(ipt - 1) = CSng(words(NUDC2.Value - 1))
                            If NUDC2.Value = 0 Then C2(ipt - 1) = 0
                            If NUDC3.Value <> 0 Then C3(ipt - 1) = CSng(words(NUDC3.Value - 1))
                            If NUDC3.Value = 0 Then C3(ipt - 1) = 0
                            If NUDC4.Value <> 0 Then C4(ipt - 1) = CSng(words(NUDC4.Value - 1))
                            If NUDC4.Value = 0 Then C4(ipt - 1) = 0
                            If NUDC5.Value <> 0 Then C5(ipt - 1) = CSng(words(NUDC5.Value - 1))
                            If NUDC5.Value = 0 Then C5(ipt - 1) = 0

                            ' A negative angle gets 2 pi added once, then phi1 and phi2 are
                            ' reduced modulo 2 pi and phi0 modulo pi. Example: phi0 = -10 degrees
                            ' becomes 350 after the shift and 170 after the modulo; phi1 = 400
                            ' degrees becomes 40.
                            If phi1(ipt - 1) < 0 Then phi1(ipt - 1) = phi1(ipt - 1) + 2 * Math.PI
                            If phi0(ipt - 1) < 0 Then phi0(ipt - 1) = phi0(ipt - 1) + 2 * Math.PI
                            If phi2(ipt - 1) < 0 Then phi2(ipt - 1) = phi2(ipt - 1) + 2 * Math.PI
                            phi1(ipt - 1) = phi1(ipt - 1) Mod (2 * Math.PI)
                            phi0(ipt - 1) = phi0(ipt - 1) Mod (Math.PI)
                            phi2(ipt - 1) = phi2(ipt - 1) Mod (2 * Math.PI)
                        End If
                    Else
                        ' Same conversion, defaults and wrapping as the filtered branch above,
                        ' applied to every row.
                        ipt += 1
                        If RdBtonDegre.Checked Then
                            If NUDEuler1.Value <> 0 Then phi1(ipt - 1) = CDbl(CSng(words(NUDEuler1.Value - 1)) * Math.PI / 180)
                            If NUDEuler1.Value = 0 Then phi1(ipt - 1) = 0
                            If NUDEuler2.Value <> 0 Then phi0(ipt - 1) = CDbl(CSng(words(NUDEuler2.Value - 1)) * Math.PI / 180)
                            If NUDEuler2.Value = 0 Then phi0(ipt - 1) = 0
                            If NUDEuler3.Value <> 0 Then phi2(ipt - 1) = CDbl(CSng(words(NUDEuler3.Value - 1)) * Math.PI / 180)
                            If NUDEuler3.Value = 0 Then phi2(ipt - 1) = 0
                        Else
                            If NUDEuler1.Value <> 0 Then phi1(ipt - 1) = CSng(words(NUDEuler1.Value - 1))
                            If NUDEuler1.Value = 0 Then phi1(ipt - 1) = 0
                            If NUDEuler2.Value <> 0 Then phi0(ipt - 1) = CSng(words(NUDEuler2.Value - 1))
                            If NUDEuler2.Value = 0 Then phi0(ipt - 1) = 0
                            If NUDEuler3.Value <> 0 Then phi2(ipt - 1) = CSng(words(NUDEuler3.Value - 1))
                            If NUDEuler3.Value = 0 Then phi2(ipt - 1) = 0
                        End If
                        If NUDMAD.Value <> 0 Then volfrac(ipt - 1) = CSng(words(NUDMAD.Value - 1))
                        If NUDMAD.Value = 0 Then volfrac(ipt - 1) = 1

                        If NUDC1.Value <> 0 Then C1(ipt - 1) = CSng(words(NUDC1.Value - 1))
                        If NUDC1.Value = 0 Then C1(ipt - 1) = 0
                        If NUDC2.Value <> 0 Then C2(ipt - 1) = CSng(words(NUDC2.Value - 1))
                        If NUDC2.Value = 0 Then C2(ipt - 1) = 0
                        If NUDC3.Value <> 0 Then C3(ipt - 1) = CSng(words(NUDC3.Value - 1))
                        If NUDC3.Value = 0 Then C3(ipt - 1) = 0
                        If NUDC4.Value <> 0 Then C4(ipt - 1) = CSng(words(NUDC4.Value - 1))
                        If NUDC4.Value = 0 Then C4(ipt - 1) = 0
                        If NUDC5.Value <> 0 Then C5(ipt - 1) = CSng(words(NUDC5.Value - 1))
                        If NUDC5.Value = 0 Then C5(ipt - 1) = 0

                        If phi1(ipt - 1) < 0 Then phi1(ipt - 1) = phi1(ipt - 1) + 2 * Math.PI
                        If phi0(ipt - 1) < 0 Then phi0(ipt - 1) = phi0(ipt - 1) + 2 * Math.PI
                        If phi2(ipt - 1) < 0 Then phi2(ipt - 1) = phi2(ipt - 1) + 2 * Math.PI
                        phi1(ipt - 1) = phi1(ipt - 1) Mod (2 * Math.PI)
                        phi0(ipt - 1) = phi0(ipt - 1) Mod (Math.PI)
                        phi2(ipt - 1) = phi2(ipt - 1) Mod (2 * Math.PI)

                    End If

                    ' Checks only the last stored point; ipt > 0 avoids index -1 before any row is
                    ' kept. When the current row was filtered out, this rechecks a point already
                    ' cleaned, so nothing is counted twice. NaN passes through the wrapping
                    ' unchanged, so it is caught here; each one adds 1 to nbNaN and becomes 0,
                    ' volume fraction included.
                    If ipt > 0 Then
                        If Single.IsNaN(phi1(ipt - 1)) Then nbNaN = nbNaN + 1 : phi1(ipt - 1) = 0
                        If Single.IsNaN(phi0(ipt - 1)) Then nbNaN = nbNaN + 1 : phi0(ipt - 1) = 0
                        If Single.IsNaN(phi2(ipt - 1)) Then nbNaN = nbNaN + 1 : phi2(ipt - 1) = 0
                        If Single.IsNaN(volfrac(ipt - 1)) Then nbNaN = nbNaN + 1 : volfrac(ipt - 1) = 0
                        If Single.IsNaN(C1(ipt - 1)) Then nbNaN = nbNaN + 1 : C1(ipt - 1) = 0
                        If Single.IsNaN(C2(ipt - 1)) Then nbNaN = nbNaN + 1 : C2(ipt - 1) = 0
                        If Single.IsNaN(C3(ipt - 1)) Then nbNaN = nbNaN + 1 : C3(ipt - 1) = 0
                        If Single.IsNaN(C4(ipt - 1)) Then nbNaN = nbNaN + 1 : C4(ipt - 1) = 0
                        If Single.IsNaN(C5(ipt - 1)) Then nbNaN = nbNaN + 1 : C5(ipt - 1) = 0
                    End If

                End If

            End If
        Next
        ' Shown once for the whole file with the total count.
        If nbNaN > 0 Then
            Dim msg As String
            msg = "# WARNING #: " & nbNaN.ToString & " NaN values have been detected in your file and replaced by 0"
            Dim scrollbar, TimeOut As Boolean
            scrollbar = False : TimeOut = False
            Dim mymessage As New MessageBox(msg, scrollbar, TimeOut, "info")
            Dim new_result As DialogResult = mymessage.ShowDialog()
            If new_result = Windows.Forms.DialogResult.Yes Then

            ElseIf new_result = Windows.Forms.DialogResult.No Then

            Else

            End If

        End If

        ' Shrinks each array to the ipt stored points, keeping their values; with ipt = 0 every
        ' array becomes empty.
        ReDim Preserve phi1(ipt - 1)
        ReDim Preserve phi0(ipt - 1)
        ReDim Preserve phi2(ipt - 1)
        ReDim Preserve volfrac(ipt - 1)
        ReDim Preserve C1(ipt - 1)
        ReDim Preserve C2(ipt - 1)
        ReDim Preserve C3(ipt - 1)
        ReDim Preserve C4(ipt - 1)
        ReDim Preserve C5(ipt - 1)

        ' nbpoint and LORLI.nbpoint_orli both hold the stored count, equal to the array lengths.
        nbpoint = ipt
        reader.Close()

        LORLI.laphase.Nom = "phase_orli"
        LORLI.laphase.Comment = "imported from txt file"
        LORLI.nbpoint_orli = nbpoint
        LORLI.laphase.latt_a = ph_sym_a
        LORLI.laphase.Latt_b = ph_sym_b
        LORLI.laphase.latt_c = ph_sym_c
        LORLI.laphase.latt_al = ph_sym_alpha
        LORLI.laphase.latt_be = ph_sym_beta
        LORLI.laphase.latt_ga = ph_sym_gamma
        Dim asym As String
        ' The Laue class chosen in ComboBox_laue is passed as text to space_group_from_Laue.
        asym = ComboBox_laue.SelectedItem.ToString
        LORLI.laphase.space_group_from_Laue(asym)


        ' Arrays are reference types, so LORLI and this form share the same arrays after these
        ' assignments; a later ReDim on the form's side replaces only the form's reference.
        LORLI.phi1 = phi1
        LORLI.phi0 = phi0
        LORLI.phi2 = phi2
        LORLI.volfrac = volfrac
        LORLI.C1 = C1
        LORLI.C2 = C2
        LORLI.C3 = C3
        LORLI.C4 = C4
        LORLI.C5 = C5

        ' Restores the cursor and enabled state changed at the top of the method.
        Me.Cursor = Cursors.Default
        Me.Enabled = True


    End Sub


End Class
