' Sets up the import form from the '#' header of an ANG-style text file. It reads the file three
' times: a first pass echoes up to 500 numbered lines into TextBox2; a second pass finds the first
' data line, counts its columns and uses that count to bound and preset the column selectors; a
' third pass with VB file I/O parses the header keywords. The keywords are GRID, NCOLS, NROWS and
' the step sizes, plus per-phase Phase, MaterialName, PointGroupID and LatticeConstants, which
' fill the sym_* arrays and the nine-row DGW_Phases grid. Finally each grid column is copied back
' into LEBSD.les_phases, so the grid must be filled before that last step. Form fields such as
' sline, Engt/Resu, N_file and LimNbLigne carry values between these passes.
Partial Public Class EBSD_Imports
    Inherits System.Windows.Forms.Form

    Sub read_ANG_header(ByVal filefull As String, ByVal filedir As String, ByVal filesansext As String)

        ' This receives the form fields datafilefull_TORVATRO and DirName_TORVATRO, not filefull
        ' and filedir; the first two passes read filefull while the third opens
        ' datafilefull_TORVATRO, so both must name the same file.
        init_control_import(datafilefull_TORVATRO, DirName_TORVATRO, filesansext)

        Dim objReader As New System.IO.StreamReader(filefull)
        Dim valeur, contenu As Integer
        Dim separtab As Integer
        Dim iT As Integer
        Dim Nom_MatPHase() As String
        Dim iaa As Integer

        Dim i As Integer
        Dim ab() As String
        FichierType = 0
        contenu = 0
        valeur = 1
        Dim e As Exception

        ' control import file format Angfile
        Do
            ' At end of file ReadLine returns Nothing and sline.Split throws, so the Catch is what
            ' ends this pass on files shorter than the limits below.
            Try
                sline = objReader.ReadLine()
                ab = sline.Split(New Char() {" "c})
                Application.DoEvents()

                ' Set only after a line was split, so an empty file leaves FichierType at 0 and
                ' the whole parsing block further down is skipped.
                FichierType = 2
                '*****************************************

                If Mid(ab(0), 1, 1) <> "#" And ab.Length > 1 Then
                    ' separtab latches to 1 at the first line that neither starts with '#' nor is
                    ' a single token, and it is never reset, so from then on every line counts
                    ' toward contenu.
                    separtab = 1
                End If

                If separtab = 1 Then
                    ' contenu counts the first data line and every line after it; at 30 the echo
                    ' stops, so TextBox2 shows the header plus 30 data lines, or 500 lines at
                    ' most.
                    contenu = contenu + 1
                End If

                '********** Detect Problems With **********
                If sline.Length > 100 Then
                    ' Truncation only affects the echoed text; later passes reread the file.
                    sline = Mid(sline, 1, 100)
                End If

                EditZero = ""

                ' Pads the line number to three digits: 7 becomes "007", 42 becomes "042", and 123
                ' stays "123".
                If valeur < 10 Then
                    EditZero = "00"
                End If

                If valeur > 9 And valeur < 100 Then
                    EditZero = "0"
                End If

                TextBox2.Text = TextBox2.Text & EditZero & valeur & " :     " & sline & vbCrLf

                If contenu = 30 Then

                    Exit Do
                End If
            Catch e
                Exit Do
            End Try
            valeur = valeur + 1
        Loop Until valeur > 500

        TextBox1.ReadOnly = True
        TextBox2.ReadOnly = True
        objReader.Close()

        Label17.Text = "Input File: " & datafilefull_TORVATRO
        Label2.Text = "Output File: " & FileDeSortie
        Label2.Visible = True
        Btn_noisered.Visible = True


        If FichierType = 2 Or FichierType = 3 Then
            ' FichierType 3 is not set in this method; the third separator entry is chosen and
            ' then turned into a plain space just below.
            CB_separator.SelectedItem = CB_separator.Items(2)
        End If

        separator = CB_separator.SelectedItem

        If CB_separator.SelectedItem = CB_separator.Items(2) Then separator = Chr(32)

        '************************************************************************
        Dim Laue_Number() As Integer
        Dim LaueNb As Integer
        Dim TriclinicFLAG As String
        Dim MyID As Integer

        If FichierType = 2 Then

            ' Starts at 0 and is raised to 1 further down once more than one phase has been
            ' counted.
            NUD_phase_start.Value = 0
            objReader = New System.IO.StreamReader(filefull)
            valeur = 1

            ' Detect the first line in empty or comment
            Do

                ' Second pass: the first line whose first space-separated token is not exactly "#"
                ' and that has more than one token marks the data start, and its 1-based index
                ' goes to LimNbLigne (61 after 60 header lines). If the file ends first, the
                ' method returns without showing the panels below.
                sline = objReader.ReadLine()
                If sline Is Nothing Then
                    objReader.Close()
                    Exit Sub
                End If
                ab = sline.Split(New Char() {" "c})
                If ab(0) <> "#" And ab.Length > 1 Then
                    LimNbLigne = valeur
                    Exit Do
                End If
                valeur = valeur + 1
            Loop Until valeur > 10000000

            ' This reads the line after the first data line, so the column count comes from the
            ' second data row, after trimming and the RemplTab/Rempl rewrite (line passed in Engt,
            ' result read back from Resu).
            sline = objReader.ReadLine()

            sline = Trim(sline)
            RemplTab(sline)

            Engt = sline
            Rempl()
            sline = Resu

            sline = Trim(sline)

            ab = sline.Split(New Char() {" "c})

            ' Split without RemoveEmptyEntries, so the count includes any empty pieces left
            ' between consecutive spaces.
            nbcol = ab.Length
            objReader.Close()

            ' Maxima are set before the values because a NumericUpDown throws when Value exceeds
            ' Maximum; the presets below assume at least eight columns.
            NUDPhase.Maximum = nbcol
            NUDEuler1.Maximum = nbcol
            NUDEuler2.Maximum = nbcol
            NUDEuler3.Maximum = nbcol
            NUDMAD.Maximum = nbcol
            NUDBC.Maximum = nbcol
            NUDBS.Maximum = nbcol

            ' Assignement of values to the column numbers
            NUDPhase.Value = 8
            NUDEuler1.Value = 1
            NUDEuler2.Value = 2
            NUDEuler3.Value = 3
            NUDMAD.Value = 7
            NUDBC.Value = 6
            ' The last column is preset for NUDBS, whatever nbcol turned out to be.
            NUDBS.Value = nbcol

            ' Choice of angles
            RdBtonRadian.Checked = True
            ' End Angle ********************

            N_file = 44

            Try
                ' A failed open only shows a message; execution goes on to read from file number
                ' 44.
                FileOpen(N_file, datafilefull_TORVATRO, OpenMode.Input, OpenAccess.Read)
            Catch ex2 As Exception
                MsgBox("Error" & ex2.ToString, , "Error")
            End Try

            ' l counts phases found so far and sizes every per-phase array as l entries;
            ' Phasenumber keeps the first "Phase n" number seen, and phaseFLAG records that Phase
            ' lines are present.
            Dim l As Integer = 0
            Dim phaseFLAG As Boolean = False
            Dim SWitchflagSpace As Boolean = True
            Dim Phasenumber As Integer = 0

            ' Third pass, limited to the header plus the first data line. Splitting on spaces and
            ' tabs with empty entries removed makes ab(0) the "#", ab(1) the keyword and ab(2) its
            ' first value.
            For i = 1 To LimNbLigne

                sline = LineInput(N_file)
                Engt = sline
                Rempl()
                sline = Resu

                ab = sline.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)

                ' The '#' test uses Engt, the raw line before Rempl, and LimNbLigne is reset to
                ' the index where the loop stopped.
                If Mid(Engt, 1, 1) <> "#" And ab.Length > 1 Then
                    LimNbLigne = i

                    Exit For

                End If

                sline = Trim(sline)

                ' Skips lines such as a bare "#" that have no keyword to read.
                If Len(sline) > 1 Then
                    '**********************************
                    ' Detect Grid

                    If ab(1) = "GRID:" Then
                        ' SqrGrid or RectGrid clears hexaflag; any other GRID value, such as a
                        ' hexagonal grid, sets it.
                        If InStr(ab(2), "SqrGrid") > 0 Or InStr(ab(2), "RectGrid") > 0 Then
                            hexaflag = False
                        Else
                            hexaflag = True
                        End If
                    End If

                    ' odd
                    If ab(1) = "NCOLS_ODD:" Then TBoxNbX.Text = ab(2)

                    If TBoxNbX.Text = "0" Then
                        ' NCOLS_ODD always wins; NCOLS_EVEN is used only while the box still reads
                        ' "0".
                        If ab(1) = "NCOLS_EVEN:" Then TBoxNbX.Text = CInt(ab(2))
                    End If

                    If ab(1) = "NROWS:" Then TBoxNbY.Text = ab(2)
                    If ab(1) = "XSTEP:" Then TBoxStepX.Text = ab(2)
                    If ab(1) = "YSTEP:" Then TBoxStepY.Text = ab(2)

                    '**********************************
                    If ab(1) = "Phase" AndAlso IsNumeric(ab(2)) Then

                        ' For a file listing Phase 2 then Phase 1, Phasenumber stays 2,
                        ' TBoxNbPhase ends at the larger number 2, and l reaches 2.
                        If Phasenumber = 0 Then
                            Phasenumber = ab(2)
                        End If

                        l = l + 1
                        phaseFLAG = True

                        If TBoxNbPhase.Text = "" Then
                            TBoxNbPhase.Text = ab(2)
                        Else
                            TBoxNbPhase.Text = Math.Max(CInt(ab(2)), CInt(TBoxNbPhase.Text)).ToString
                        End If

                        ReDim Preserve sym_a(l - 1)
                        ReDim Preserve sym_b(l - 1)
                        ReDim Preserve sym_c(l - 1)
                        ReDim Preserve sym_alpha(l - 1)
                        ReDim Preserve sym_beta(l - 1)
                        ReDim Preserve sym_gamma(l - 1)
                        ' Nine rows: a, b, c, alpha, beta, gamma, group number, material name and
                        ' the modify button, in that order below.
                        DGW_Phases.RowCount = 9

                    End If

                    If l > 1 Then NUD_phase_start.Value = 1

                    If ab(1) = "MaterialName" Then
                        ' Without Phase lines, each MaterialName line opens a new phase instead.
                        If Not (phaseFLAG) Then

                            l = l + 1
                            TBoxNbPhase.Text = l

                            ReDim Preserve sym_a(l - 1)
                            ReDim Preserve sym_b(l - 1)
                            ReDim Preserve sym_c(l - 1)
                            ReDim Preserve sym_alpha(l - 1)
                            ReDim Preserve sym_beta(l - 1)
                            ReDim Preserve sym_gamma(l - 1)

                            DGW_Phases.RowCount = 9
                        End If

                        ReDim Preserve Nom_MatPHase(l - 1)

                        ' Tokens after the keyword are rejoined with single spaces, so "#
                        ' MaterialName   Nickel  alloy" gives "Nickel alloy".
                        For i4 = 2 To ab.Count - 1
                            Nom_MatPHase(l - 1) = Nom_MatPHase(l - 1) & ab(i4) & " "
                        Next
                        Nom_MatPHase(l - 1) = Nom_MatPHase(l - 1).Trim

                    End If

                    If ab(1) = "PointGroupID" Then

                        ' This allocates Laue_Number with l entries so that index l-1 exists for
                        ' the current phase.
                        ReDim Laue_Number(l - 1)

                        Laue_Number(l - 1) = ab(2)

                        Try
                            LaueNb = Laue_Number(l - 1)

                            ' A number outside 1..230, or a value that fails conversion (handled
                            ' in the Catch), is replaced by a representative number for the
                            ' crystal system detectsym reports from the current phase's lattice
                            ' parameters. Those parameters are filled only if LatticeConstants
                            ' came earlier.
                            If LaueNb <= 0 Or LaueNb > 230 Then

                                TriclinicFLAG = detectsym(sym_a(l - 1), sym_b(l - 1), sym_c(l - 1), sym_alpha(l - 1), sym_beta(l - 1), sym_gamma(l - 1))

                                ' Triclinic maps to 1, Monoclinic to 2, Orthorhombic to 16,
                                ' Tetragonal to 89, "TRIGONAL" to 149, Hexagonal to 191 and Cubic
                                ' to 222; any other string leaves LaueNb unchanged.
                                Select Case TriclinicFLAG
                                    Case "Triclinic"
                                        LaueNb = 1
                                    Case "Monoclinic"
                                        ' entre 2 et 15
                                        LaueNb = 2
                                    Case "Orthorhombic"
                                        ' entre 16 et 88
                                        LaueNb = 16
                                    Case "Tetragonal"
                                        LaueNb = 89
                                    Case "TRIGONAL"
                                        LaueNb = 149
                                    Case "Hexagonal"
                                        LaueNb = 191
                                    Case "Cubic"
                                        LaueNb = 222
                                End Select

                            End If

                        Catch ex As Exception
                            TriclinicFLAG = detectsym(sym_a(l - 1), sym_b(l - 1), sym_c(l - 1), sym_alpha(l - 1), sym_beta(l - 1), sym_gamma(l - 1))

                            Select Case TriclinicFLAG

                                Case "Triclinic"
                                    LaueNb = 1
                                Case "Monoclinic"
                                    ' entre 2 et 15
                                    LaueNb = 2
                                Case "Orthorhombic"
                                    ' entre 16 et 88
                                    LaueNb = 16
                                Case "Tetragonal"
                                    LaueNb = 89
                                Case "TRIGONAL"
                                    LaueNb = 149
                                Case "Hexagonal"
                                    LaueNb = 191
                                Case "Cubic"
                                    LaueNb = 222
                            End Select

                        End Try
                    End If

                    If ab(1) = "LatticeConstants" Then

                        ilen = ab.Length
                        Dim b() As String = New String(ilen) {}
                        Dim j As Integer = 0

                        ' With no Phase or MaterialName line before it (l = 0), or once this mode
                        ' is on, every LatticeConstants line opens a new phase. flagANGspec is a
                        ' form field and is not cleared in this method.
                        If l = 0 Or flagANGspec = True Then

                            l = l + 1
                            flagANGspec = True

                            If TBoxNbPhase.Text = "" Then
                                TBoxNbPhase.Text = ab(2)
                            Else
                                TBoxNbPhase.Text = Math.Max(CInt(ab(2)), CInt(TBoxNbPhase.Text)).ToString
                            End If

                            ReDim Preserve sym_a(l - 1)
                            ReDim Preserve sym_b(l - 1)
                            ReDim Preserve sym_c(l - 1)
                            ReDim Preserve sym_alpha(l - 1)
                            ReDim Preserve sym_beta(l - 1)
                            ReDim Preserve sym_gamma(l - 1)

                            DGW_Phases.RowCount = 9

                        End If

                        Try
                            ' Non-empty tokens are packed from b(1), so b(1) is "#", b(2) the
                            ' keyword and b(3) to b(8) the six values. "# LatticeConstants 3.524
                            ' 3.524 3.524 90.000 90.000 90.000" gives a = 3.524 and gamma =
                            ' 90.000.
                            For i4 = 0 To ilen - 1
                                If ab(i4) <> "" Then
                                    j = j + 1
                                    b(j) = ab(i4)
                                End If
                            Next

                            sym_a(l - 1) = b(3)
                            sym_b(l - 1) = b(4)
                            sym_c(l - 1) = b(5)
                            sym_alpha(l - 1) = b(6)
                            sym_beta(l - 1) = b(7)
                            sym_gamma(l - 1) = b(8)

                        Catch ex As Exception
                            ' Fewer than six values overrun b; the phase count is zeroed and the
                            ' jump to L100 only closes the file, skipping the grid fill.
                            MsgBox("Error NbPhase", , "Error")
                            NbPhase = 0
                            GoTo L100
                        End Try

                    End If

                End If

            Next

            '***************************************************
            If TBoxNbX.Text = "" Then
                ' Read the second line of the file
                sline = LineInput(N_file)
                ' Fallback when no NCOLS header set the column count: the fourth token of the line
                ' after the first data line is used as the step for both X and Y.
                sline = Trim(sline)
                RemplTab(sline)

                Engt = sline
                Rempl()
                sline = Resu

                sline = Trim(sline)

                ab = sline.Split(New Char() {" "c})

                TBoxStepX.Text = ab(3).ToString()
                TBoxStepY.Text = ab(3).ToString()

                ' Read the last line of the file
                Do While Not EOF(N_file)
                    ' Reads through to the last line of the file to get the largest coordinates.
                    sline = LineInput(N_file)
                Loop

                sline = Trim(sline)
                RemplTab(sline)

                Engt = sline
                Rempl()
                sline = Resu

                sline = Trim(sline)

                ab = sline.Split(New Char() {" "c})

                ' The count is the last coordinate divided by the step, rounded, plus one: a last
                ' value of 99.5 with step 0.5 gives 199 + 1 = 200.
                TBoxNbX.Text = CInt(ab(3) / CSng(TBoxStepX.Text)) + 1
                TBoxNbY.Text = CInt(ab(4) / CSng(TBoxStepX.Text)) + 1

            End If

            ' The grid and LEBSD use the number of phases counted, not the largest phase number
            ' held in TBoxNbPhase.
            NbPhase = l
            TBoxNbPhase.Text = NbPhase.ToString

            DGW_Phases.ColumnCount = l

            ' Template cell that is cloned per column, so each column gets its own button cell.
            Dim Bckbtn As New DataGridViewButtonCell
            Bckbtn.FlatStyle = FlatStyle.Flat
            Bckbtn.Style.ForeColor = Color.GhostWhite
            Bckbtn.Style.BackColor = Color.DodgerBlue

            ' Swap the two first line
            If Phasenumber > 1 Then
                ' When the first Phase header is numbered above 1, grid columns are filled in
                ' reverse: with two phases, phase index 0 goes to column 1 and index 1 to column
                ' 0.
                SWitchflagSpace = True
            Else
                SWitchflagSpace = False
            End If

            For iD = 0 To NbPhase - 1

                ' Swap values according to Phase numbers
                If SWitchflagSpace Then
                    ' Exchange les valeurs si Phase ans le file != 1
                    MyID = (NbPhase - 1) - iD
                Else
                    MyID = iD
                End If

                Try
                    ' The crystal system is recomputed from the stored lattice, and row 6 receives
                    ' this representative number, not the PointGroupID read from the file. iaa
                    ' keeps its previous value for an unrecognised string.
                    TriclinicFLAG = detectsym(sym_a(iD), sym_b(iD), sym_c(iD), sym_alpha(iD), sym_beta(iD), sym_gamma(iD))


                    Select Case TriclinicFLAG

                        Case "Triclinic"
                            iaa = 1
                        Case "Monoclinic"
                            ' entre 2 et 15
                            iaa = 2
                        Case "Orthorhombic"
                            ' entre 16 et 88
                            iaa = 16
                        Case "Tetragonal"
                            iaa = 89
                        Case "TRIGONAL"
                            iaa = 149
                        Case "Hexagonal"
                            iaa = 191
                        Case "Cubic"
                            iaa = 222
                    End Select


                    ' Str puts a leading space before positive numbers, so the first header reads
                    ' "# 1".
                    DGW_Phases.Columns(iD).HeaderText = "#" & Str(iD + 1)
                    DGW_Phases.Columns(MyID).Width = 70

                    DGW_Phases.Rows(0).Cells(MyID).Value = sym_a(iD)
                    DGW_Phases.Rows(1).Cells(MyID).Value = sym_b(iD)
                    DGW_Phases.Rows(2).Cells(MyID).Value = sym_c(iD)
                    DGW_Phases.Rows(3).Cells(MyID).Value = sym_alpha(iD)
                    DGW_Phases.Rows(4).Cells(MyID).Value = sym_beta(iD)
                    DGW_Phases.Rows(5).Cells(MyID).Value = sym_gamma(iD)
                    DGW_Phases.Rows(6).Cells(MyID).Value = iaa
                    DGW_Phases.Rows(7).Cells(MyID).Value = Nom_MatPHase(iD)

                    ' The indexer takes column then row, so this places a fresh button in row 8 of
                    ' the column.
                    DGW_Phases(MyID, 8) = Bckbtn.Clone

                    DGW_Phases.Rows(8).Cells(MyID).Value = "modify..."

                Catch ex As Exception
                    ' Any exception here, for example from Nom_MatPHase when no MaterialName line
                    ' was read, zeroes the phase count and jumps to closing the file.
                    MsgBox("Error NbPhase", , "Error")
                    NbPhase = 0
                    GoTo L100

                End Try
            Next

            ' Any failure in the two grid checks is ignored.
            Try
                'DGW_phases control
                CtrlPhase()
                CtrlTable()
            Catch ex As Exception
            End Try

            ' The header length is one less than the index of the first data line, e.g. 61 gives
            ' 60.
            TextBoxNbLineHeader.Text = LimNbLigne - 1

L100:
            ' Reached by both the normal path and the two error jumps, so file 44 is always closed
            ' on leaving this block.
            FileClose(N_file)

        End If

        '**********************************************************************
        lbl_columns_selection.Text = "Columns Selection"
        lbl_columns_selection.ForeColor = Color.GhostWhite

        ' These panels are shown even when the parsing block was skipped.
        Panel6.Visible = True
        Panel17.Visible = True
        TextBox1.Visible = True
        Labelphaseinfo.Visible = True
        DGW_Phases.Visible = True

        If TBoxNbPhase.Text = "" Then DGW_Phases.Visible = False

        ' The three error counters are not set in this method; the button is enabled only when all
        ' are zero.
        If ErrCol = 0 And ErrVal = 0 And ErrPhase = 0 Then
            Btn_noisered.Enabled = True
        Else
            Btn_noisered.Enabled = False
        End If

        With LEBSD
            ' Declaration attribut phase
            .Nbphase = NbPhase

            ' With NbPhase at 0 this makes an empty array and the loop below does nothing.
            ReDim .les_phases(NbPhase - 1)
            For i = 0 To NbPhase - 1

                .les_phases(i) = New Structure_Phase

                ' Build phase columns
                .les_phases(i).latt_a = DGW_Phases.Rows(0).Cells(i).Value   'a
                .les_phases(i).Latt_b = DGW_Phases.Rows(1).Cells(i).Value   'b
                .les_phases(i).latt_c = DGW_Phases.Rows(2).Cells(i).Value   'c
                .les_phases(i).latt_al = DGW_Phases.Rows(3).Cells(i).Value  'Alpha
                .les_phases(i).latt_be = DGW_Phases.Rows(4).Cells(i).Value  'Beta
                .les_phases(i).latt_ga = DGW_Phases.Rows(5).Cells(i).Value  'Gamma
                .les_phases(i).Spatial_Grp = DGW_Phases.Rows(6).Cells(i).Value 'spat grp
                ' The Laue group is derived from the number stored in grid row 6, through the
                ' phase structure's own conversion.
                iT = .les_phases(i).LaueNum_from_SpcGrp(.les_phases(i).Spatial_Grp)
                .les_phases(i).Laue_Grp = iT 'Laue grp


                ' Phases 0 to 6 get red, blue, yellow, green, orange, cyan and magenta; phase 7
                ' and beyond all share DodgerBlue.
                Select Case i
                    Case "0"
                        .les_phases(i).couleur = System.Drawing.Color.Red  '' Element 1 ' Red
                    Case "1"
                        .les_phases(i).couleur = System.Drawing.Color.Blue  '' Element 2 ' Blue
                    Case "2"
                        .les_phases(i).couleur = System.Drawing.Color.Yellow  '' Element 3 ' Yellow
                    Case "3"
                        .les_phases(i).couleur = System.Drawing.Color.Green  '' Element 4 ' Green
                    Case "4"
                        .les_phases(i).couleur = System.Drawing.Color.Orange  '' Element 5 ' Orange
                    Case "5"
                        .les_phases(i).couleur = System.Drawing.Color.Cyan  '' Element 6 ' Cyan
                    Case "6"
                        .les_phases(i).couleur = System.Drawing.Color.Magenta  '' Element 7 ' Magenta
                    Case Else
                        .les_phases(i).couleur = System.Drawing.Color.DodgerBlue  '' Element 8 to + ' Dodger Blue
                End Select


                ' Names are fixed to 30 characters: "Iron" is padded with 26 spaces, while a name
                ' longer than 30 keeps only its first 30.
                Dim XderTitre As String = DGW_Phases.Rows(7).Cells(i).Value.ToString
                If XderTitre.Length > 30 Then
                    XderTitre = XderTitre.Substring(0, 30)
                Else
                    For i1 = XderTitre.Length To 29
                        XderTitre = XderTitre & " "
                    Next
                End If
                .les_phases(i).Nom = XderTitre  'Titre ANG theo ANG header

                'Bulletin version ANG ou 6 -> Flagposatom = 1 or 6
                .flagposatom = 0

                Dim NbAtome As Integer = 1

                If .flagposatom = 1 Then
                    ' control if WIP enters from Bulletin ANG file
                    .les_phases(i).NbAtome = NbAtome
                    ReDim .les_phases(i).symbol(NbAtome - 1)
                    ReDim .les_phases(i).NomAtome(NbAtome - 1)
                    ReDim .les_phases(i).wyckoff_multi(NbAtome - 1)
                    ReDim .les_phases(i).wyckoff_letter(NbAtome - 1)
                    ReDim .les_phases(i).Coord_X(NbAtome - 1)
                    ReDim .les_phases(i).Coord_Y(NbAtome - 1)
                    ReDim .les_phases(i).Coord_Z(NbAtome - 1)
                    ReDim .les_phases(i).Occupancy(NbAtome - 1)
                    ReDim .les_phases(i).atome_couleur(NbAtome - 1)

                    For i2 = 0 To NbAtome - 1

                        .les_phases(i).symbol(i2) = "Cu"

                        Dim XderAtom As String = "Cu de ta mere"
                        If XderAtom.Length > 10 Then
                            XderAtom = XderAtom.Substring(0, 9)
                        Else
                            For i1 = XderAtom.Length To 9
                                XderAtom = XderTitre & " "
                            Next
                        End If
                        .les_phases(i).NomAtome(i2) = XderAtom

                        ' Every atom slot gets the same fixed placeholder site data.
                        .les_phases(i).wyckoff_multi(i2) = 18
                        .les_phases(i).wyckoff_letter(i2) = "f"
                        .les_phases(i).Coord_X(i2) = 4
                        .les_phases(i).Coord_Y(i2) = 4
                        .les_phases(i).Coord_Z(i2) = 4
                        .les_phases(i).Occupancy(i2) = 0.5

                        ' This white default is always replaced by the Select below, which colours
                        ' atom 0 yellow through atom 6 green and any later atom DodgerBlue.
                        .les_phases(i).atome_couleur(i2) = System.Drawing.Color.FromArgb(255, 255, 255, 255)

                        Select Case i2  ' numero des atomes dans un atomique site for unit cell
                            Case "0"
                                .les_phases(i).atome_couleur(i2) = System.Drawing.Color.Yellow
                            Case "1"
                                .les_phases(i).atome_couleur(i2) = System.Drawing.Color.Cyan
                            Case "2"
                                .les_phases(i).atome_couleur(i2) = System.Drawing.Color.Magenta
                            Case "3"
                                .les_phases(i).atome_couleur(i2) = System.Drawing.Color.Orange
                            Case "4"
                                .les_phases(i).atome_couleur(i2) = System.Drawing.Color.Red
                            Case "5"
                                .les_phases(i).atome_couleur(i2) = System.Drawing.Color.Blue
                            Case "6"
                                .les_phases(i).atome_couleur(i2) = System.Drawing.Color.Green
                            Case Else
                                .les_phases(i).atome_couleur(i2) = System.Drawing.Color.DodgerBlue
                        End Select
                    Next
                End If
            Next
        End With

    End Sub


End Class
