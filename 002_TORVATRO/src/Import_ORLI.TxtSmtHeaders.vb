' Prepares the ORLI import form for a chosen data file. openOK resets the form, maps the file
' extension to a FichierType code and hands control to a header reader for that type. Each reader
' previews up to the first 50 lines in TextBox2 and presets the shared form fields: separator,
' column numbers, header line count and single-phase lattice values. readTXTheader guesses the
' separator through SelectDetectedSeparator and DetectSeparator and leaves the column fields
' flagged, so the run button stays disabled; the two SMT readers fill fixed column layouts
' instead. A reader that fails sets iscorrupted, which makes openOK dispose the form instead of
' showing it.
Partial Public Class import_ORLI
    Inherits System.Windows.Forms.Form


#Region "Open Euler fiTXTle"


    Public Sub openOK()


        ' DirName and FileSansExt must be set before this call; for example, d and sample give
        ' d\sample.orli.torvatro.
        FileDeSortie = DirName + "\" + FileSansExt + ".orli.torvatro"

        ' The preview and every column selector are cleared so values from a previously opened
        ' file cannot carry over; each reader below sets only the fields it needs.
        TextBox2.Clear()
        TextBox2.Visible = True
        TextBoxNbLineHeader.Text = ""
        NUDPhase.Value = 0
        NUDEuler1.Value = 0
        NUDEuler2.Value = 0
        NUDEuler3.Value = 0
        NUDMAD.Value = 0
        NUDC1.Value = 0
        NUDC2.Value = 0
        NUDC3.Value = 0
        NUDC4.Value = 0
        NUDC5.Value = 0
        ComboBox1.SelectedItem = ComboBox1.Items(0)

        ' TablVal indices 0 to 5 are cleared here; readTXTheader later sets TablVal(5) to 1 when
        ' the header line count is missing.
        For index = 0 To 5
            TablVal(index) = 0
        Next

        ' All three error flags start at zero, and the run button is enabled at the end only if
        ' they are still zero after the header reader has run.
        ErrCol = 0
        ErrVal = 0
        ErrPhase = 0

        ' Lower-casing first makes the comparisons case-insensitive, so TXT and Txt also give type
        ' 0.
        FileExtension = StrConv(FileExtension, VbStrConv.Lowercase)
        If FileExtension = "txt" Then FichierType = 0
        If FileExtension = "smt" Or FileExtension = "tex" Then FichierType = 3 'SMT data
        If FileExtension = "geom" Then FichierType = 4

        lbl_geom_files.Visible = False

        ' FichierType only changes for txt, smt, tex and geom, so any other extension keeps the
        ' value it already had when this method runs.
        Select Case FichierType
            Case 0 'TXT file
                'determine the file type from text file
                readTXTheader()
            Case 1, 2, 21  'PF or EBSD fi

            Case 3 'SMT data
                ' SMT and TEX files come in two layouts that are told apart by their third line;
                ' it is read here and the reader closed before either header reader reopens the
                ' file.
                Dim objReader = New IO.StreamReader(DataFileFull)

                sline = objReader.ReadLine()
                sline = objReader.ReadLine()
                sline = objReader.ReadLine()

                objReader.Close()

                ' CType throws when the third line is not a number, so the Catch picks the older
                ' layout; a numeric third line such as 2500 makes the type 5 with 2500 points,
                ' which readSMT2header uses to size its arrays.
                Try
                    IsNumeric(CType(sline, Single))
                    FichierType = 5
                    nbpix = CType(sline, Single)
                    readSMT2header()
                    Exit Select
                Catch ex As Exception
                    readSMTheader()
                End Try


            Case 4 'EOM
                readGEOMheader()

            Case 5 'SMT2

            Case 6 'tif image

            Case 7 'dat fi

            Case Else

        End Select

        ' readTXTheader raises ErrCol and ErrVal while the SMT readers leave them at zero, so
        ' after a TXT file the run button is disabled here.
        If ErrCol = 0 And ErrVal = 0 And ErrPhase = 0 Then
            btn_run.Enabled = True
        Else
            btn_run.Enabled = False
        End If


        ' A reader that hit a read error sets iscorrupted, and the form is then disposed instead
        ' of shown.
        If iscorrupted = False Then
            Show()
        Else
            Dispose()
            Me.Close()
        End If

    End Sub

#End Region

#Region "Separator detection 1"
    ''' <summary>
    ''' Previews a text file, guesses its separator and leaves every column choice to the user: the
    ''' number fields are capped at 1 and marked in orange, and ErrCol and ErrVal are raised so
    ''' openOK disables the run button.
    ''' </summary>
    Private Sub readTXTheader()
        SelectDetectedSeparator(DataFileFull, ComboBox1)

        Dim objReader As New IO.StreamReader(DataFileFull) 'object used to open and read file line by line

        Dim counter = 0
        Dim flag As Integer
        For index = 1 To 500
            Try
                ' At end of file ReadLine returns Nothing, Split then throws, and the Catch ends
                ' the preview, so at most 50 lines are shown despite the bound of 500.
                sline = objReader.ReadLine()
                words = sline.Split(" ")
                System.Windows.Forms.Application.DoEvents()
                If flag = 1 Then counter = counter + 1
                If sline.Length > 100 Then sline = Mid(sline, 1, 100)
                EditZero = ""

                If index < 10 Then EditZero = "00"
                If index > 9 And index < 100 Then EditZero = "0"
                TextBox2.Text = TextBox2.Text + EditZero + index.ToString + " :     " + sline + vbCrLf
                If index = 50 Then Exit For
            Catch ex As Exception
                Exit For
            End Try
        Next

        TextBox2.ReadOnly = True
        objReader.Close()

        Label2.Visible = True
        Label3.Visible = True
        btn_run.Visible = True

        ' The combo holds display text, so items 1 and 2 are turned into a real tab and space; any
        ' other item is used as the separator string itself.
        separator = ComboBox1.SelectedItem
        If ComboBox1.SelectedItem Is ComboBox1.Items(1) Then separator = vbTab
        If ComboBox1.SelectedItem Is ComboBox1.Items(2) Then separator = " "

        ComboBox_laue.SelectedItem = ComboBox_laue.Items(0)

        ' With nbcol at 1, no column field can go above 1 until the column count is known.
        nbcol = 1
        NUDPhase.Maximum = nbcol
        NUDEuler1.Maximum = nbcol
        NUDEuler2.Maximum = nbcol
        NUDEuler3.Maximum = nbcol
        NUDMAD.Maximum = nbcol
        RdBtonDegre.Checked = True
        TextBoxNbLineHeader.Text = ""


        ' The header count was just emptied, so this condition always holds here and TablVal(5) is
        ' set to 1.
        If Not IsNumeric(TextBoxNbLineHeader.Text) Or TextBoxNbLineHeader.Text = vbNullString Then TablVal(5) = 1

        NUDPhase.BackColor = Color.OrangeRed
        NUDEuler1.BackColor = Color.OrangeRed
        NUDEuler2.BackColor = Color.OrangeRed
        NUDEuler3.BackColor = Color.OrangeRed
        NUDMAD.BackColor = Color.OrangeRed
        NUDC1.BackColor = Color.OrangeRed
        NUDC2.BackColor = Color.OrangeRed
        NUDC3.BackColor = Color.OrangeRed
        NUDC4.BackColor = Color.OrangeRed
        NUDC5.BackColor = Color.OrangeRed
        TextBoxNbLineHeader.BackColor = Color.OrangeRed

        TextBox2.Select(TextBox2.Text.Length, 0)
        ErrCol = 1
        ErrVal = 1


    End Sub

    ''' <summary>
    ''' Selects the first combo item whose upper-cased text matches the separator detected from the
    ''' first 100 non-blank lines, where TAB and SPACE items stand for tab and space; if no item
    ''' matches, the current selection stays unchanged.
    ''' </summary>
    Public Sub SelectDetectedSeparator(filePath As String, combo As ComboBox)
        Dim sep As Char = DetectSeparator(filePath, 100)

        For i As Integer = 0 To combo.Items.Count - 1
            Select Case combo.Items(i).ToString.ToUpper
                Case ";"
                    If sep = ";"c Then combo.SelectedIndex = i : Exit Sub
                Case ":"
                    If sep = ":"c Then combo.SelectedIndex = i : Exit Sub
                Case ","
                    If sep = ","c Then combo.SelectedIndex = i : Exit Sub
                Case "|"
                    If sep = "|"c Then combo.SelectedIndex = i : Exit Sub
                Case "/"
                    If sep = "/"c Then combo.SelectedIndex = i : Exit Sub
                Case "TAB"
                    If sep = vbTab Then combo.SelectedIndex = i : Exit Sub
                Case "SPACE"
                    If sep = " "c Then combo.SelectedIndex = i : Exit Sub
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Scores each candidate separator on up to maxLines non-blank lines; defaultSep is returned
    ''' when there are no such lines or when no candidate splits any line.
    ''' </summary>
    Public Function DetectSeparator(filePath As String, Optional maxLines As Integer = 10, Optional defaultSep As Char = ";"c) As Char
        Dim candidates As Char() = {";"c, ","c, vbTab, " "c, "|"c, "/"c, ":"c}
        Dim lines = IO.File.ReadLines(filePath).
                    Where(Function(l) Not String.IsNullOrWhiteSpace(l)).
                    Take(maxLines).
                    ToList()

        If lines.Count = 0 Then Return defaultSep

        Dim best As Char = defaultSep
        Dim bestScore As Integer = 0

        For Each sep In candidates
            ' Only lines that the candidate actually splits count, and the most frequent field
            ' count among them is taken as the consistent one.
            Dim counts As List(Of Integer) = lines.Select(Function(l) l.Split(sep).Length).Where(Function(c) c > 1).ToList
            If counts.Count = 0 Then Continue For
            ' Majorité des occurrences cohérentes
            Dim consistent = counts.GroupBy(Function(c) c).OrderByDescending(Function(g) g.Count).First
            ' The score is the number of lines sharing that field count times the count itself:
            ' with ten lines, semicolons giving 5 fields on 8 lines score 40, while commas giving
            ' 2 fields on all 10 score 20, so the semicolon wins.
            Dim score = consistent.Count * consistent.Key
            ' The strict comparison means a tie keeps the candidate earlier in the list, so a
            ' semicolon beats a comma on equal scores.
            If score > bestScore Then
                bestScore = score
                best = sep
            End If
        Next
        Return best
    End Function
#End Region

#Region "SMT data files"

    Private Sub detect_smt_type()
    End Sub

    ''' <summary>
    ''' Reads the older SMT layout: it previews the file, fixes a space separator with four columns
    ''' (Euler angles in 1 to 3, MAD in 4) and a four-line header, then reads the point count from
    ''' the fourth line.
    ''' </summary>
    Private Sub readSMTheader()    ' lecture du header pour le smt1

        ' This is cleared first so that an earlier failure cannot make openOK dispose the form
        ' after a successful read.
        iscorrupted = 0

        Try 'selection du sepration SMT

            Dim objReader As New IO.StreamReader(DataFileFull) 'object used to open and read file line by line
            'fi headers
            For index = 1 To 500
                ' As in readTXTheader, end of file raises an exception at Split, which ends the
                ' preview.
                Try

                    sline = objReader.ReadLine()
                    words = sline.Split(" ")
                    System.Windows.Forms.Application.DoEvents()
                    If sline.Length > 100 Then sline = Mid(sline, 1, 100)
                    EditZero = ""
                    If index < 10 Then EditZero = "00"
                    If index > 9 And index < 100 Then EditZero = "0"
                    TextBox2.Text = TextBox2.Text + EditZero + index.ToString + " :     " + sline + vbCrLf
                    If index = 50 Then Exit For
                Catch ex As Exception
                    Exit For
                End Try
            Next

            TextBox2.ReadOnly = True
            objReader.Close()

            Label21.Text = FileDeSortie
            Label21.Visible = True
            Label3.Visible = True
            btn_run.Visible = True

            ComboBox1.SelectedItem = ComboBox1.Items(2)
            separator = ComboBox1.SelectedItem

            If ComboBox1.SelectedItem Is ComboBox1.Items(1) Then separator = vbTab
            If ComboBox1.SelectedItem Is ComboBox1.Items(2) Then separator = " "

            nbcol = 4
            NUDPhase.Maximum = nbcol
            NUDEuler1.Maximum = nbcol
            NUDEuler2.Maximum = nbcol
            NUDEuler3.Maximum = nbcol
            NUDMAD.Maximum = nbcol
            NUDEuler1.Value = 1
            NUDEuler2.Value = 2
            NUDEuler3.Value = 3
            NUDMAD.Value = 4

            RdBtonDegre.Checked = True

            ' The file is reopened under VB file number 44 so LineInput can read the header; both
            ' the success path and the Catch call FileClose on that number.
            N_file = 44
            ' This loop ends once FileOpen succeeds. A failure is passed on to the handler below.
            While 1
                Try
                    FileOpen(N_file, DataFileFull, OpenMode.Input, OpenAccess.Read)
                    Exit While
                Catch ex As Exception
                    Throw
                End Try
            End While

            ' The first three lines are skipped; the fourth passes through vireespace, and its
            ' second space-separated word is taken as the number of points.
            For index = 1 To 3
                sline = LineInput(N_file)
            Next
            sline = LineInput(N_file)
            sline = vireespace(sline)
            words = sline.Split(" ")
            nbpix = words(1)
            TB_jtex_notes.Text = "SMT Data, " + nbpix.ToString + " points"
            TextBoxNbLineHeader.text = 4
            LimNbLigne = CInt(TextBoxNbLineHeader.Text)

            ' A single phase is assumed: the lattice arrays are sized for it, and cell edges of 1
            ' and angles of 90 are put in the form before CtrlPhase is called.
            NbPhase = 1

            ComboBox_laue.SelectedItem = ComboBox_laue.Items(0)
            ReDim sym_a(0 To NbPhase - 1)
            ReDim sym_b(0 To NbPhase - 1)
            ReDim sym_c(0 To NbPhase - 1)
            ReDim sym_alpha(0 To NbPhase - 1)
            ReDim sym_beta(0 To NbPhase - 1)
            ReDim sym_gamma(0 To NbPhase - 1)
            TB_a.Text = 1
            TB_b.Text = 1
            TB_c.Text = 1
            TB_al.Text = 90
            TB_be.Text = 90
            TB_ga.Text = 90
            CtrlPhase()

            TextBox2.Select(TextBox2.Text.Length, 0)
            FileClose(N_file)
        Catch ex As Exception
            MsgBox("The SMT file is corrupted, check it or rename it into *.txt to use the import data interface", MsgBoxStyle.Information, "JTEX")
            iscorrupted = 1
            FileClose(N_file)
        End Try

    End Sub


    ''' <summary>
    ''' Reads the newer SMT layout, whose point count openOK has already taken from the third line;
    ''' it previews the file, reads every point's phase and sets seven space-separated columns with
    ''' MAD in column 6 and a three-line header.
    ''' </summary>
    Private Sub readSMT2header()    ' lecture du header pour le smt3
        iscorrupted = 0

        Try 'selection du séparation SMT

            Dim objReader As New IO.StreamReader(DataFileFull) 'object used to open and read file line by line
            'fi headers
            For index = 1 To 500
                sline = objReader.ReadLine()
                ' This preview stops on Nothing directly instead of relying on an exception.
                If sline Is Nothing Then Exit For
                words = sline.Split(" ")
                System.Windows.Forms.Application.DoEvents()
                If sline.Length > 100 Then sline = Mid(sline, 1, 100)
                EditZero = ""
                If index < 10 Then EditZero = "00"
                If index > 9 And index < 100 Then EditZero = "0"
                TextBox2.Text = TextBox2.Text + EditZero + index.ToString + " :     " + sline + vbCrLf
                If index = 50 Then Exit For
            Next

            TextBox2.ReadOnly = True
            objReader.Close()

            ' One slot per point is allocated for the phase, the three angles, the volume fraction
            ' and five extra columns, so nbpix must be set before this runs.
            ReDim phaseloc(0 To nbpix - 1)
            ReDim phi1(0 To nbpix - 1)
            ReDim phi0(0 To nbpix - 1)
            ReDim phi2(0 To nbpix - 1)
            ReDim volfrac(0 To nbpix - 1)
            ReDim C1(0 To nbpix - 1)
            ReDim C2(0 To nbpix - 1)
            ReDim C3(0 To nbpix - 1)
            ReDim C4(0 To nbpix - 1)
            ReDim C5(0 To nbpix - 1)

            ' The file is read again from the top, and the three header lines are skipped so data
            ' rows start at index 0.
            objReader = New IO.StreamReader(DataFileFull)
            sline = objReader.ReadLine() 'Start SMT data 
            sline = objReader.ReadLine() 'inputparameter
            sline = objReader.ReadLine() 'Imagesize

            Try
                For index = 0 To nbpix - 1
                    sline = objReader.ReadLine()
                    ' Runs of spaces are dropped, so the fifth word is the phase. A row with fewer
                    ' than five words, or fewer rows than nbpix, throws and is reported as
                    ' corrupted, while Finally still closes the reader.
                    words = sline.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                    phaseloc(index) = words(4)
                Next
            Finally
                objReader.Close()
            End Try


            ' The phase selector's maximum comes from the phase column through Maxifromarray1D,
            ' and the label adds the phase part only when that maximum is above 1, e.g. 2500
            ' orientations - 3 phases.
            NUD_SelPhase.Maximum = Maxifromarray1D(phaseloc)
            If NUD_SelPhase.Maximum = 1 Then
                lbl_geom_files.Text = nbpix.ToString + " orientations"
            Else
                lbl_geom_files.Text = nbpix.ToString + " orientations" + " - " + NUD_SelPhase.Maximum.ToString + " phases"
            End If
            lbl_geom_files.Visible = True

            Label21.Text = FileDeSortie
            Label21.Visible = True
            Label3.Visible = True
            btn_run.Visible = True

            ComboBox1.SelectedItem = ComboBox1.Items(2)
            separator = ComboBox1.SelectedItem

            If ComboBox1.SelectedItem Is ComboBox1.Items(1) Then separator = vbTab
            If ComboBox1.SelectedItem Is ComboBox1.Items(2) Then separator = " "

            nbcol = 7



            NUDPhase.Maximum = nbcol
            NUDEuler1.Maximum = nbcol
            NUDEuler2.Maximum = nbcol
            NUDEuler3.Maximum = nbcol
            NUDMAD.Maximum = nbcol
            NUDEuler1.Value = 1
            NUDEuler2.Value = 2
            NUDEuler3.Value = 3
            NUDMAD.Value = 6

            RdBtonDegre.Checked = True

            TB_jtex_notes.Text = "SMT Data, " + nbpix.ToString + " points"
            TextBoxNbLineHeader.text = 3
            LimNbLigne = CInt(TextBoxNbLineHeader.Text)

            NbPhase = 1

            ComboBox_laue.SelectedItem = ComboBox_laue.Items(0)
            ReDim sym_a(0 To NbPhase - 1)
            ReDim sym_b(0 To NbPhase - 1)
            ReDim sym_c(0 To NbPhase - 1)
            ReDim sym_alpha(0 To NbPhase - 1)
            ReDim sym_beta(0 To NbPhase - 1)
            ReDim sym_gamma(0 To NbPhase - 1)
            TB_a.Text = 1
            TB_b.Text = 1
            TB_c.Text = 1
            TB_al.Text = 90
            TB_be.Text = 90
            TB_ga.Text = 90
            CtrlPhase()

            TextBox2.Select(TextBox2.Text.Length, 0)
            FileClose(N_file)
        Catch ex As Exception
            MsgBox("The SMT file is corrupted, check it or rename it into *.txt to use the import data interface", MsgBoxStyle.Information, "JTEX")
            iscorrupted = 1
            FileClose(N_file)
        End Try

    End Sub

#End Region


End Class
