' Reads the ".cpr" header that sits beside the import file and prepares the import form and the
' LEBSD phase data from it. The header lines go into tabcpr and are echoed, numbered, into
' TextBox2. A first pass over the lowercased lines dispatches on section headers and fills
' class-level values: phase count, field ids, grid size and steps, microscope settings, version
' and EDX names. A second pass looks up each "[phaseN]" section and fills the sym_* arrays and
' DGW_Phases. The first pass must run first because NbPhase sizes everything after it. The version
' and field-count checks then decide whether the form is set up, and LEBSD is copied from the
' grid.
Imports classe
Imports System.IO

Partial Public Class EBSD_Imports
    Inherits Form

    ''' <summary>
    ''' Reads the header of a scan into the import form and the phase table, then fills LEBSD when
    ''' the version is 5 and there are 9 or 21 fields. The header path comes from datafilefull_TORVATRO,
    ''' not from filefull.
    ''' </summary>
    Public Sub read_CPR_header(ByVal filefull As String, filedir As String, filesansext As String)
        Dim morceaux() As String

        ' The form setup receives datafilefull_TORVATRO and DirName_TORVATRO instead of the
        ' filefull and filedir parameters, so it follows the same path as the header read below.
        ' Only filesansext is passed through unchanged.
        init_control_import(datafilefull_TORVATRO, DirName_TORVATRO, filesansext)

        Dim monstream As StreamReader


        ' The StreamReader constructor throws when filefull cannot be opened, so a missing data
        ' file ends the method here, after init_control_import has already run.
        monstream = New StreamReader(filefull)
        monstream.Close()

        Dim ligne As Integer = 0
        Dim lignecpr As Integer = 0
        Dim i As Integer
        ' The array has slots 0 to 5000, and the read loop fills at most 1 to 4999. Each section
        ' scan below reads tabcpr(i + ligne) until it meets a line that starts with "[".
        Dim tabcpr(5000) As String
        Dim nomchamp As String
        ' These three arrays exist only for this call. sym_a to sym_gamma are assigned without a
        ' local declaration, so they are state shared with the rest of the class. The Laue group
        ' reaches LEBSD only through sym_Laue.
        Dim sym_Laue() As Integer
        Dim sym_Spatial() As Integer
        Dim sym_name() As String


        Dim streamcpr As StreamReader
        ' The header path is built from the class-level data file name. filefull plays no part in
        ' choosing which header is read.
        Dim monfile As String = datafilefull_TORVATRO

        ' The last three characters become "cpr", so "scan.crc" is read as "scan.cpr". The path
        ' must end in a three-letter extension.
        Mid(monfile, Len(monfile) - 2, 3) = "cpr"

        ' This throws when no ".cpr" file exists next to the data file. Nothing after it runs in
        ' that case.
        streamcpr = New StreamReader(monfile)
        i = 1
        ' Lines are stored from index 1, and index 0 stays empty. At most 4999 lines are kept, and
        ' any lines after that are ignored.
        Do While (Not streamcpr.EndOfStream()) And (i < 5000)

            tabcpr(i) = streamcpr.ReadLine()
            ' Commas followed by a space are turned into dots before any number is extracted from
            ' the line.
            tabcpr(i) = tabcpr(i).Replace(", ", ".")
            ' EditZero is assigned without a local declaration, so it is shared state. It is
            ' cleared on every line so that padding from an earlier line does not carry over.
            EditZero = ""
            ' Line numbers are padded to three digits, so 7 shows as "007" and 42 as "042". From
            ' 100 on there is no padding.
            If (i < 10) Then
                EditZero = "00"
            End If
            If ((i > 9) And (i < 100)) Then
                EditZero = "0"
            End If

            TextBox2.Text = TextBox2.Text + EditZero + CStr(i) + " :     " + tabcpr(i) + vbNewLine
            i = i + 1
        Loop

        ' i is one past the last stored line. For example, a 120-line header leaves i at 121 and
        ' lignecpr at 120. An empty file gives 0, and neither line loop runs, so every value keeps
        ' what it held before this call.
        lignecpr = i - 1
        streamcpr.Close()

        For i = 1 To lignecpr
            ' Lowercasing happens after the text box is filled, so the listing keeps the file's
            ' case. Section and key matching ignores case, so "[Phases]" and "XCells=" still
            ' match.
            tabcpr(i) = StrConv(tabcpr(i), VbStrConv.Lowercase)

        Next


        ' The button cell is styled once here and cloned for each phase column further down, so
        ' every column gets the same look without sharing one cell object.
        Dim btn As New DataGridViewButtonCell
        btn.FlatStyle = FlatStyle.Flat
        btn.Style.ForeColor = Color.GhostWhite
        btn.Style.BackColor = Color.DodgerBlue


        For i = 1 To lignecpr
            ' Each line is compared in full with the section names. A header line that carries
            ' trailing spaces or extra text after "]" matches no Case and its section is skipped.
            Select Case tabcpr(i)
                Case "[phases]"
                    ' ligne is an offset from the header line. Starting at 1 makes each scan begin
                    ' on the first line inside the section.
                    ligne = 1
                    nomchamp = "count="
                    NbPhase = -1
                    ' -1 marks a value not yet found. Scanning stops at the first non-negative
                    ' result or at the next line starting with "[", whichever comes first.
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "[")) And NbPhase < 0
                        NbPhase = Extract_Integer_Texte(tabcpr(i + ligne), nomchamp)

                        ligne = ligne + 1
                    Loop

                    ' Leaving here means the grid, the phase arrays and LEBSD are not touched, but
                    ' TextBox2 already holds the listing. If the file has no "[phases]" line at
                    ' all, NbPhase keeps its earlier value, and that value sizes the arrays below.
                    If NbPhase < 0 Then
                        MsgBox("The number of phases is not correct in the CPR file, try to export your data to *.ctf file format.", MsgBoxStyle.Information, "JTEX")
                        Exit Sub
                    End If

                    TBoxNbPhase.Text = NbPhase

                    ' One column per phase and nine rows: a, b, c, alpha, beta, gamma, space
                    ' group, name, and a button row.
                    DGW_Phases.RowCount = 9
                    ' A phase count of 0 gives a grid with no columns, and the per-phase loop
                    ' below then runs no times.
                    DGW_Phases.ColumnCount = NbPhase

                Case "[fields]"
                    ligne = 1

                    nomchamp = "count="
                    ' The reset to -1 matters at the end. If no line yields a non-negative count,
                    ' CPR_NB_fields stays negative, so it matches neither 9 nor 21 and the
                    ' field-count check takes its Case Else.
                    CPR_NB_fields = -1
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "[")) And CPR_NB_fields < 0
                        CPR_NB_fields = Extract_Integer_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                    Loop


                    ' Each key is searched again from the first line after "[fields]", so the keys
                    ' may appear in any order within the section.
                    ligne = 1
                    nomchamp = "field1="
                    ' Each field id is reset before its scan. An id not found in the section keeps
                    ' a negative value, which other code can use to tell it apart from a real
                    ' column number.
                    CPR_field1 = -1
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "[")) And CPR_field1 < 0
                        CPR_field1 = Extract_Integer_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                    Loop

                    ligne = 1
                    nomchamp = "field2="
                    CPR_field2 = -1
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "[")) And CPR_field2 < 0
                        CPR_field2 = Extract_Integer_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                    Loop

                    ligne = 1
                    nomchamp = "field3="
                    CPR_field3 = -1
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "[")) And CPR_field3 < 0
                        CPR_field3 = Extract_Integer_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                    Loop

                    ligne = 1
                    nomchamp = "field4="
                    CPR_field4 = -1
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "[")) And CPR_field4 < 0
                        CPR_field4 = Extract_Integer_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                    Loop

                    ligne = 1
                    nomchamp = "field5="
                    CPR_field5 = -1
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "[")) And CPR_field5 < 0
                        CPR_field5 = Extract_Integer_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                    Loop

                    ligne = 1
                    nomchamp = "field6="
                    CPR_field6 = -1
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "[")) And CPR_field6 < 0
                        CPR_field6 = Extract_Integer_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                    Loop

                    ligne = 1
                    nomchamp = "field7="
                    CPR_field7 = -1
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "[")) And CPR_field7 < 0
                        CPR_field7 = Extract_Integer_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                    Loop

                    ligne = 1
                    nomchamp = "field8="
                    CPR_field8 = -1
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "[")) And CPR_field8 < 0
                        CPR_field8 = Extract_Integer_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                    Loop

                    ligne = 1
                    nomchamp = "field9="
                    CPR_field9 = -1
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "[")) And CPR_field9 < 0
                        CPR_field9 = Extract_Integer_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                    Loop

                    ' Keys up to field12 are searched whatever count= says, so a header that
                    ' declares nine fields still has field10 to field12 looked up.
                    ligne = 1
                    nomchamp = "field10="
                    CPR_field10 = -1
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "[")) And CPR_field10 < 0
                        CPR_field10 = Extract_Integer_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                    Loop

                    ligne = 1
                    nomchamp = "field11="
                    CPR_field11 = -1
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "[")) And CPR_field11 < 0
                        CPR_field11 = Extract_Integer_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                    Loop

                    ligne = 1
                    nomchamp = "field12="
                    CPR_field12 = -1
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "[")) And CPR_field12 < 0
                        CPR_field12 = Extract_Integer_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                    Loop


                Case "[job]"
                    ligne = 1
                    nomchamp = "noofpoints="
                    ' This point count lasts only until the 9-or-21 field branch runs, where nbpix
                    ' is overwritten with NbPixX * NbPixY.
                    nbpix = -1
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "[")) And nbpix < 0
                        nbpix = Extract_Integer_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                    Loop


                    ligne = 1
                    nomchamp = "xcells="

                    ' Grid and microscope keys accept zero as found (>= 0). The text box is
                    ' rewritten on every line scanned, so it ends with the last value extracted.
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "["))
                        ' No reset to -1 is needed here because the exit test runs after each
                        ' assignment. If no line gives a non-negative value, NbPixX ends with the
                        ' result for the last line of the section.
                        NbPixX = Extract_Integer_Texte(tabcpr(i + ligne), nomchamp)
                        TBoxNbX.Text = NbPixX.ToString
                        ligne = ligne + 1
                        If NbPixX >= 0 Then
                            Exit Do
                        End If
                    Loop

                    ligne = 1
                    nomchamp = "ycells="
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "["))

                        NbPixY = Extract_Integer_Texte(tabcpr(i + ligne), nomchamp)
                        TBoxNbY.Text = NbPixY.ToString
                        ligne = ligne + 1
                        If NbPixY >= 0 Then
                            Exit Do
                        End If
                    Loop

                    ligne = 1
                    nomchamp = "griddistx="
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "["))
                        ' ToString formats the Single with the current culture, so a step of 0.5
                        ' can show as "0,5" on a machine whose decimal separator is a comma.
                        StepX = Extract_Single_Texte(tabcpr(i + ligne), nomchamp)
                        TBoxStepX.Text = StepX.ToString
                        ligne = ligne + 1
                        If StepX >= 0 Then
                            Exit Do
                        End If

                    Loop

                    ligne = 1
                    nomchamp = "griddisty="
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "["))
                        StepY = Extract_Single_Texte(tabcpr(i + ligne), nomchamp)
                        TBoxStepY.Text = StepY.ToString
                        ligne = ligne + 1
                        If StepY >= 0 Then
                            Exit Do
                        End If

                    Loop

                    ligne = 1
                    nomchamp = "coverage="

                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "["))
                        ' Coverage, magnification, voltage and tilt values are only stored in
                        ' class-level fields. None of them is shown on the form in this method.
                        le_Coverage = Extract_Single_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                        If le_Coverage >= 0 Then
                            Exit Do
                        End If
                    Loop

                    ligne = 1
                    nomchamp = "magnification="
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "["))

                        le_Magnification = Extract_Single_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                        If le_Magnification >= 0 Then
                            Exit Do
                        End If
                    Loop


                    ligne = 1
                    nomchamp = "kv="
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "["))
                        le_Tension = Extract_Single_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                        If le_Tension >= 0 Then
                            Exit Do
                        End If
                    Loop

                    ligne = 1
                    nomchamp = "tiltangle="
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "["))
                        le_TiltAngle = Extract_Single_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                        If le_TiltAngle >= 0 Then
                            Exit Do
                        End If
                    Loop


                    ligne = 1
                    nomchamp = "tiltaxis="
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "["))
                        le_TiltAxis = Extract_Single_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                        If le_TiltAxis >= 0 Then
                            Exit Do
                        End If
                    Loop

                    ' Set whenever a [job] section is present.
                    le_Device = 1


                Case "[general]"


                    ligne = 1

                    ' Here nomchamp is a whole line to stop at, not a key whose value is
                    ' extracted.
                    nomchamp = "jobmode=regulargrid"

                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "["))

                        ' The version line must come before "jobmode=regulargrid". The scan stops
                        ' at that exact line, so a version written after it is not read.
                        morceaux = tabcpr(i + ligne).Split("="c)
                        If morceaux(0) = "version" Then
                            ' A line "version=5" gives CPR_version 5, the only value accepted at
                            ' the version check. CPR_version is not reset in this method, so a
                            ' header without a version line keeps the earlier value.
                            CPR_version = CSng(morceaux(1))
                        End If

                        ' The comparison is exact after lowercasing, so the stop line must consist
                        ' of "jobmode=regulargrid" alone.
                        If tabcpr(i + ligne) = nomchamp Then
                            Exit Do
                        End If
                        ligne = ligne + 1
                    Loop

                Case "[acquisition surface]"

                    ligne = 1
                    nomchamp = "euler1="
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "["))

                        ' Only a non-negative result ends the scan. Any negative result, whatever
                        ' its source, keeps the search going, so the value kept is from a later
                        ' line or from the section's last line.
                        le_DataRotation_EUL1 = Extract_Single_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                        If le_DataRotation_EUL1 >= 0 Then
                            Exit Do
                        End If
                    Loop

                    ligne = 1
                    nomchamp = "euler2="
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "["))

                        le_DataRotation_EUL2 = Extract_Single_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                        If le_DataRotation_EUL2 >= 0 Then
                            Exit Do
                        End If
                    Loop


                    ligne = 1
                    nomchamp = "euler3="
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "["))

                        le_DataRotation_EUL3 = Extract_Single_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                        If le_DataRotation_EUL3 >= 0 Then
                            Exit Do
                        End If
                    Loop

                Case "[edx windows]"
                    ligne = 1
                    nomchamp = "count="
                    ' The reset to -1 lets the count loop run until a non-negative count is found
                    ' or the section ends.
                    CPR_NB_EDX = -1
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "[")) And CPR_NB_EDX < 0
                        CPR_NB_EDX = Extract_Integer_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                    Loop


                    ' Names are taken from the lines right after the count line. If the count is
                    ' on the first line of the section, the names start on the second. Only the
                    ' text between the first and second "=" is kept.
                    ReDim EDX_names(CPR_NB_EDX - 1)
                    ' After the count loop, ligne points one past the count line. With "count=3"
                    ' on line i + 1, names come from lines i + 2, i + 3 and i + 4 and go into
                    ' EDX_names(0) to EDX_names(2). A count of 0 gives an empty array, and no line
                    ' is read.
                    For j = 0 To CPR_NB_EDX - 1
                        morceaux = tabcpr(i + ligne + j).Split("="c)
                        EDX_names(j) = morceaux(1)
                    Next


            End Select
        Next


        ' All per-phase arrays are zero-based, so phase k is stored at index k - 1.
        ReDim sym_a(NbPhase - 1)
        ReDim sym_b(NbPhase - 1)
        ReDim sym_c(NbPhase - 1)
        ReDim sym_alpha(NbPhase - 1)
        ReDim sym_beta(NbPhase - 1)
        ReDim sym_gamma(NbPhase - 1)
        ReDim sym_Laue(NbPhase - 1)
        ReDim sym_Spatial(NbPhase - 1)
        ReDim sym_name(NbPhase - 1)


        ' Phases are numbered from 1 in the file and stored from 0, so numphase = 2 reads
        ' "[phase2]" into index 1 of every per-phase array.
        For numphase = 1 To NbPhase
            ' For example "[phase2]" for the second phase. It is lowercase to match the lowercased
            ' lines.
            Dim motcle = "[phase" + numphase.ToString + "]"


            ' Every line is scanned. If the same phase header appears twice, the later section's
            ' values overwrite the earlier ones.
            For i = 1 To lignecpr
                ' The match is exact on the whole lowercased line, so "[phase2] " with a trailing
                ' space is not found. The phase then keeps the ReDim defaults: 0 for numbers and
                ' Nothing for the name.
                If tabcpr(i) = motcle Then
                    ligne = 1
                    nomchamp = "a="

                    ' Lattice values and groups count as found only when above zero. A zero keeps
                    ' the scan going until the next section.
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "["))

                        sym_a(numphase - 1) = Extract_Single_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                        If sym_a(numphase - 1) > 0 Then
                            Exit Do
                        End If
                    Loop

                    ligne = 1
                    nomchamp = "b="
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "["))

                        sym_b(numphase - 1) = Extract_Single_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                        If sym_b(numphase - 1) > 0 Then
                            Exit Do
                        End If
                    Loop

                    ligne = 1
                    nomchamp = "c="
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "["))

                        sym_c(numphase - 1) = Extract_Single_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                        If sym_c(numphase - 1) > 0 Then
                            Exit Do
                        End If
                    Loop


                    ligne = 1
                    nomchamp = "alpha="
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "["))

                        sym_alpha(numphase - 1) = Extract_Single_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                        If sym_alpha(numphase - 1) > 0 Then
                            Exit Do
                        End If
                    Loop


                    ligne = 1
                    nomchamp = "beta="
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "["))

                        sym_beta(numphase - 1) = Extract_Single_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                        If sym_beta(numphase - 1) > 0 Then
                            Exit Do
                        End If
                    Loop


                    ligne = 1
                    nomchamp = "gamma="
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "["))

                        sym_gamma(numphase - 1) = Extract_Single_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                        If sym_gamma(numphase - 1) > 0 Then
                            Exit Do
                        End If
                    Loop


                    ligne = 1
                    nomchamp = "lauegroup="
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "["))
                        ' The Laue group has no grid row, so this array is the only place its
                        ' value is kept until LEBSD is filled.
                        sym_Laue(numphase - 1) = Extract_Integer_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                        If sym_Laue(numphase - 1) > 0 Then
                            Exit Do
                        End If
                    Loop

                    ligne = 1
                    nomchamp = "spacegroup="
                    ' AndAlso stops the test before tabcpr is indexed past the last stored line.
                    ' The other scans in this method stop only on a "[" line.
                    Do While (i + ligne <= lignecpr) AndAlso (Not (Mid(tabcpr(i + ligne), 1, 1) = "["))
                        ' If the section has no spacegroup line, or none above zero, the stored
                        ' value stays at 0 or below. That triggers the fallback after this loop.
                        sym_Spatial(numphase - 1) = Extract_Integer_Texte(tabcpr(i + ligne), nomchamp)
                        ligne = ligne + 1
                        If sym_Spatial(numphase - 1) > 0 Then
                            Exit Do
                        End If
                    Loop

                    ' Only the text between the first and second "=" becomes the name.
                    ligne = 1
                    Do While (Not (Mid(tabcpr(i + ligne), 1, 1) = "["))
                        morceaux = tabcpr(i + ligne).Split("="c)
                        If morceaux(0) = "structurename" Then
                            ' The name comes from a lowercased line, so "Iron" in the file arrives
                            ' as "iron". If no structurename line exists, sym_name keeps its ReDim
                            ' default of Nothing.
                            sym_name(numphase - 1) = morceaux(1)
                            Exit Do
                        End If
                        ligne = ligne + 1

                    Loop

                End If
            Next i


            ' A space group outside 1..230 is replaced by a fixed number chosen from the crystal
            ' system that detectsym reports for the lattice. The match is case-sensitive,
            ' including "TRIGONAL". An unlisted result leaves the value unchanged.
            Try
                ' For example, a phase with no spacegroup line keeps 0. If detectsym then returns
                ' "Hexagonal", the grid shows 191 instead of 0.
                If sym_Spatial(numphase - 1) <= 0 Or sym_Spatial(numphase - 1) > 230 Then


                    ' detectsym gets the six lattice values as read, including zeros for keys that
                    ' were not found. Its result is compared as an exact string.
                    Select Case detectsym(sym_a(numphase - 1), sym_b(numphase - 1), sym_c(numphase - 1), sym_alpha(numphase - 1), sym_beta(numphase - 1), sym_gamma(numphase - 1))
                        Case "Triclinic"
                            sym_Spatial(numphase - 1) = 1
                        Case "Monoclinic"
                            sym_Spatial(numphase - 1) = 2
                        Case "Orthorhombic"
                            sym_Spatial(numphase - 1) = 16
                        Case "Tetragonal"
                            sym_Spatial(numphase - 1) = 89
                        Case "TRIGONAL"
                            sym_Spatial(numphase - 1) = 149
                        Case "Hexagonal"
                            sym_Spatial(numphase - 1) = 191
                        Case "Cubic"
                            sym_Spatial(numphase - 1) = 222
                        Case Else

                    End Select

                End If
            Catch ex As Exception
                ' The same mapping is applied if the range check throws.
                Dim texte = detectsym(sym_a(numphase - 1), sym_b(numphase - 1), sym_c(numphase - 1), sym_alpha(numphase - 1), sym_beta(numphase - 1), sym_gamma(numphase - 1))
                Select Case texte
                    Case "Triclinic"
                        sym_Spatial(numphase - 1) = 1
                    Case "Monoclinic"
                        sym_Spatial(numphase - 1) = 2
                    Case "Orthorhombic"
                        sym_Spatial(numphase - 1) = 16
                    Case "Tetragonal"
                        sym_Spatial(numphase - 1) = 89
                    Case "TRIGONAL"
                        sym_Spatial(numphase - 1) = 149
                    Case "Hexagonal"
                        sym_Spatial(numphase - 1) = 191
                    Case "Cubic"
                        sym_Spatial(numphase - 1) = 222
                    Case Else

                End Select
            End Try

            ' Str puts a leading space before positive numbers, so the header reads "# 1".
            DGW_Phases.Columns(numphase - 1).HeaderText = "#" + Str(numphase - 1 + 1)
            DGW_Phases.Columns(numphase - 1).Width = 70
            ' Rows 0 to 5 take the lattice values and row 6 the space group after the fallback, so
            ' the grid shows the replacement number rather than the file value.
            DGW_Phases.Rows(0).Cells(numphase - 1).Value = sym_a(numphase - 1)
            DGW_Phases.Rows(1).Cells(numphase - 1).Value = sym_b(numphase - 1)
            DGW_Phases.Rows(2).Cells(numphase - 1).Value = sym_c(numphase - 1)
            DGW_Phases.Rows(3).Cells(numphase - 1).Value = sym_alpha(numphase - 1)
            DGW_Phases.Rows(4).Cells(numphase - 1).Value = sym_beta(numphase - 1)
            DGW_Phases.Rows(5).Cells(numphase - 1).Value = sym_gamma(numphase - 1)
            DGW_Phases.Rows(6).Cells(numphase - 1).Value = sym_Spatial(numphase - 1)
            DGW_Phases.Rows(7).Cells(numphase - 1).Value = sym_name(numphase - 1)
            ' Each column gets its own clone of the styled button template built before the
            ' section loop.
            DGW_Phases(numphase - 1, 8) = btn.Clone
            DGW_Phases.Rows(8).Cells(numphase - 1).Value = "Custom..."
        Next numphase


        '************CPR FILE VERSION VERIFICATION*************************
        Const En1 As Integer = 5
        ' Only version 5 goes further. With any other version, every button leaves the method
        ' without showing the columns panel or filling LEBSD, because all remaining work sits in
        ' the Else branch.
        If CPR_version <> En1 Then
            Dim Message As String = "this CPR/CRC version is not supported, export your data to ctf file"

            Dim flgyn1 = False
            Dim flgyn2 = False
            Dim dialogMsgBloque = New MessageBox(Message, flgyn1, flgyn2, "echec")

            Select Case dialogMsgBloque.ShowDialog()
                Case Windows.Forms.DialogResult.Yes
                Case Windows.Forms.DialogResult.No
                Case Else
                    Exit Sub
            End Select
        Else
            ' Only headers declaring 9 or 21 fields are prepared for import.
            Select Case CPR_NB_fields
                Case 9, 21
                    '************end CPR FILE VERSION VERIFICATION*************************

                    TextBoxNbLineHeader.Text = 0
                    LimNbLigne = TextBoxNbLineHeader.Text

                    ' Item 1 of the separator list maps to a tab and item 2 to a space.
                    CB_separator.SelectedItem = CB_separator.Items(1)
                    ' With item 1 selected just above, the first test below holds and separator
                    ' ends as a tab. The value taken from SelectedItem here is overwritten by that
                    ' test.
                    separator = CB_separator.SelectedItem

                    If CB_separator.SelectedItem = CB_separator.Items(1) Then separator = vbTab
                    If CB_separator.SelectedItem = CB_separator.Items(2) Then separator = " "

                    ' The phase selector is set to 1 before CtrlPhase is called, so the first
                    ' phase is selected when that call runs.
                    NUDPhase.Value = 1
                    CtrlPhase()

                    ' The point count from noofpoints is replaced by the grid product, for example
                    ' 200 x 150 gives 30000.
                    nbpix = NbPixX * NbPixY

                    FichierType = 6

                    Label17.Text = "Input File: " + datafilefull_TORVATRO
                    ' FileDeSortie is not set in this method, so the label shows whatever output
                    ' name the class already holds.
                    Label2.Text = "Output File: " + FileDeSortie

                    lbl_columns_selection.Text = "Columns Selection"
                    lbl_columns_selection.ForeColor = Color.GhostWhite
                    Panel6.Visible = True
                    Panel17.Visible = True
                    TextBox1.Visible = True

                    Labelphaseinfo.Visible = True
                    DGW_Phases.Visible = True
                    ' TBoxNbPhase is written only inside the "[phases]" case. A header without
                    ' that section leaves the box as it was, and an empty box hides the grid.
                    If TBoxNbPhase.Text = "" Then
                        DGW_Phases.Visible = False
                    End If

                    ' Noise reduction is enabled only when all three error counters are zero.
                    If ErrCol = 0 And ErrVal = 0 And ErrPhase = 0 Then
                        Btn_noisered.Enabled = True
                    Else
                        Btn_noisered.Enabled = False
                    End If

                    With LEBSD
                        ' The phase count and array size come from NbPhase, which also set the
                        ' grid's column count, so index i always has a matching grid column.
                        .Nbphase = NbPhase

                        ReDim .les_phases(NbPhase - 1)

                        For i = 0 To NbPhase - 1
                            .les_phases(i) = New Structure_Phase
                            ' Lattice values and space group are read back from the grid cells
                            ' rather than the arrays. The Laue group comes from sym_Laue because
                            ' the grid has no row for it.
                            .les_phases(i).latt_a = DGW_Phases.Rows(0).Cells(i).Value
                            .les_phases(i).Latt_b = DGW_Phases.Rows(1).Cells(i).Value
                            .les_phases(i).latt_c = DGW_Phases.Rows(2).Cells(i).Value
                            .les_phases(i).latt_al = DGW_Phases.Rows(3).Cells(i).Value
                            .les_phases(i).latt_be = DGW_Phases.Rows(4).Cells(i).Value
                            .les_phases(i).latt_ga = DGW_Phases.Rows(5).Cells(i).Value

                            ' CInt converts the cell value to an integer, so a space group edited
                            ' in the grid as text still becomes an integer here.
                            .les_phases(i).Spatial_Grp = CInt(DGW_Phases.Rows(6).Cells(i).Value)
                            .les_phases(i).Laue_Grp = CInt(sym_Laue(i))

                            ' Colours follow the phase index, and the eighth phase onward gets
                            ' DodgerBlue.
                            Select Case i
                                ' The case labels are strings, and each is converted for
                                ' comparison with the integer index. For example, i = 2 matches
                                ' "2" and gets Yellow.
                                Case "0"
                                    .les_phases(i).couleur = Color.Red
                                Case "1"
                                    .les_phases(i).couleur = Color.Blue
                                Case "2"
                                    .les_phases(i).couleur = Color.Yellow
                                Case "3"
                                    .les_phases(i).couleur = Color.Green
                                Case "4"
                                    .les_phases(i).couleur = Color.Orange
                                Case "5"
                                    .les_phases(i).couleur = Color.Cyan
                                Case "6"
                                    .les_phases(i).couleur = Color.Magenta
                                Case Else
                                    .les_phases(i).couleur = Color.DodgerBlue
                            End Select


                            ' The name is brought to a fixed width. "Iron" gets 26 spaces to reach
                            ' 30 characters, and a name longer than 30 keeps its first 30.
                            Dim TextPhase As String = DGW_Phases.Rows(7).Cells(i).Value.ToString
                            If TextPhase.Length > 30 Then
                                TextPhase = TextPhase.Substring(0, 30)
                            Else
                                ' A name of exactly 30 characters takes this branch, and the loop
                                ' from 30 to 29 runs no times, so the name is kept as it is.
                                For j = TextPhase.Length To 29
                                    TextPhase = TextPhase + " "
                                Next
                            End If
                            .les_phases(i).Nom = TextPhase

                            ' flagposatom is set on LEBSD itself, not on the phase, and it is set
                            ' to 0 right before the test, so the atom block below is not entered
                            ' from this method.
                            .flagposatom = 0 'pas d'information sur les atomes
                            Dim NbAtome As Integer = 1

                            If .flagposatom = 1 Then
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


                                For j = 0 To NbAtome - 1


                                    .les_phases(i).symbol(j) = "Cu"
                                    Dim TextAtom As String = "Cu de ta mere"
                                    If TextAtom.Length > 10 Then
                                        TextAtom = TextAtom.Substring(0, 9)
                                    Else
                                        For k = TextAtom.Length To 9
                                            TextAtom = TextPhase + " "
                                        Next
                                    End If
                                    .les_phases(i).NomAtome(j) = TextAtom
                                    .les_phases(i).wyckoff_multi(j) = CInt(18)
                                    .les_phases(i).wyckoff_letter(j) = "f"
                                    .les_phases(i).Coord_X(j) = 4
                                    .les_phases(i).Coord_Y(j) = 4
                                    .les_phases(i).Coord_Z(j) = 4
                                    .les_phases(i).Occupancy(j) = 0.5
                                    .les_phases(i).atome_couleur(j) = Color.FromArgb(255, 255, 255, 255)

                                    ' The atom colours use the same string-label matching as the
                                    ' phase colours, but in a different colour order.
                                    Select Case j
                                        Case "0"
                                            .les_phases(i).atome_couleur(j) = Color.Yellow
                                        Case "1"
                                            .les_phases(i).atome_couleur(j) = Color.Cyan
                                        Case "2"
                                            .les_phases(i).atome_couleur(j) = Color.Magenta
                                        Case "3"
                                            .les_phases(i).atome_couleur(j) = Color.Orange
                                        Case "4"
                                            .les_phases(i).atome_couleur(j) = Color.Red
                                        Case "5"
                                            .les_phases(i).atome_couleur(j) = Color.Blue
                                        Case "6"
                                            .les_phases(i).atome_couleur(j) = Color.Green
                                        Case Else
                                            .les_phases(i).atome_couleur(j) = Color.DodgerBlue
                                    End Select
                                Next
                            End If

                        Next
                    End With

                ' Any other field count gets the same message, and LEBSD is left unchanged
                ' whatever button is pressed.
                Case Else
                    ' The text and dialog are the same as for an unsupported version, so the user
                    ' sees the same message whether the version or the field count is refused.
                    Dim Message As String = "this CPR/CRC version is not supported, export your data to ctf file"

                    Dim flgyn1 = False
                    Dim flgyn2 = False
                    Dim dialogMsgBloque = New MessageBox(Message, flgyn1, flgyn2, "echec")

                    Select Case dialogMsgBloque.ShowDialog()
                        Case Windows.Forms.DialogResult.Yes
                        Case Windows.Forms.DialogResult.No
                        Case Else
                            Exit Sub
                    End Select

            End Select
        End If

    End Sub

End Class
