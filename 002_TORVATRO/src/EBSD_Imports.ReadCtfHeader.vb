' Reads the header of a tab-separated .ctf EBSD map file and loads it into the import form. A
' first pass with a StreamReader echoes up to 500 numbered lines into TextBox2. It stops 30 lines
' after the first line whose first space-separated token starts with "Phase" and a tab, or at end
' of file. If at least one line was read, a second pass through legacy file number 44 takes the
' grid size, steps, data rotation and acquisition settings from fixed line positions, then one
' line per phase into the DGW_Phases grid. Only when every phase line parsed are the grid values
' copied into LEBSD.les_phases, so the grid must be filled before that copy.
Imports System.IO.File
Imports System.IO
Imports System.Windows.Forms.Form
Imports System.Math
Imports System.Array
Imports System.IO.StreamReader
Imports Microsoft.VisualBasic
Imports VB = Microsoft.VisualBasic

Partial Public Class EBSD_Imports
    Inherits System.Windows.Forms.Form

    '' diffuse 15.10.2020  NORDIF
    ''


    Sub read_CTF_header(ByVal filefull As String, ByVal filedir As String, ByVal filesansext As String)
        'Lecture Fihier *.ctf Format
        init_control_import(ModulepublicDeclarations.datafilefull_TORVATRO, ModulepublicDeclarations.DirName_TORVATRO, filesansext)
        ' The two passes use separate readers: reader1 only feeds the preview, and the values are
        ' parsed again from the start through file number 44 below.
        Dim reader1 As StreamReader
        Dim i As Integer, k As Integer, j As Integer
        Dim Symetry As Integer
        reader1 = New StreamReader(filefull)
        FichierType = 0
        Dim index As Integer = 0
        Dim element As String()
        Dim SymetriesLues() As Integer
        Dim phasesLues As Boolean = False

        For m = 1 To 500
            Try
                sline = reader1.ReadLine
                element = sline.Split(New Char() {" "})
                Application.DoEvents()
                ' Reached only after ReadLine returned a line and Split succeeded. At end of file
                ' ReadLine gives Nothing, Split throws and the Catch leaves the loop, so an empty
                ' file keeps FichierType at 0 and skips the whole parsing block.
                FichierType = 1
                ' "Phase" plus a tab is six characters, so the first six characters of the token
                ' must match exactly; once found, i stays 1 and index counts that line and every
                ' later one.
                If Mid(element(0), 1, 6) = "Phase" & vbTab Then i = 1
                If i = 1 Then index = index + 1

                ' Long lines are cut to 100 characters for the preview only; the parsing pass
                ' rereads the file.
                If sline.Length > 100 Then
                    sline = Mid(sline, 1, 100)

                End If
                EditZero = ""
                ' Pads the line number to three digits, e.g. m = 7 gives "007", m = 42 gives "042"
                ' and m = 120 gets no padding; three digits cover the 500-line limit.
                If m < 10 Then EditZero = "00"
                If m > 9 And m < 100 Then EditZero = "0"
                TextBox2.Text = TextBox2.Text & EditZero & m & " :     " & sline & vbCrLf

                ' The Phase line counts as 1, so the preview ends 30 lines from it; a file with no
                ' such line is echoed until end of file or 500 lines.
                If index = 30 Then Exit For
            Catch err As Exception

                ' Any read or split error, end of file included, just ends the preview; reader1 is
                ' still closed below because the exception is caught inside the loop.
                Exit For
            End Try
        Next m

        reader1.Close()

        Label17.Text = "Input File: " & ModulepublicDeclarations.datafilefull_TORVATRO

        Label2.Text = "Output File: " & FileDeSortie
        ' Item 1 of CB_separator is selected and the separator is then set to a tab, the same
        ' character used to split every header line below.
        CB_separator.SelectedItem = CB_separator.Items(1)
        separator = CB_separator.SelectedItem
        If CB_separator.SelectedItem = CB_separator.Items(1) Then separator = vbTab

        'Reading ctf Files  ====================
        If FichierType = 1 Then
            ' Column choices are capped at 11, with defaults of phase in column 1, the three Euler
            ' angles in 6 to 8, then MAD, BC and BS in 9 to 11, and angles taken as degrees.
            nbcol = 11
            NUDPhase.Maximum = nbcol
            NUDEuler1.Maximum = nbcol
            NUDEuler2.Maximum = nbcol
            NUDEuler3.Maximum = nbcol
            NUDMAD.Maximum = nbcol
            NUDBC.Maximum = nbcol
            NUDBS.Maximum = nbcol

            NUDPhase.Value = 1
            NUDEuler1.Value = 6
            NUDEuler2.Value = 7
            NUDEuler3.Value = 8
            NUDMAD.Value = 9
            NUDBC.Value = 10
            NUDBS.Value = 11
            RdBtonDegre.Checked = True
            ' File number 44 is a fixed legacy VB file handle; it has to be closed on every exit,
            ' which is why the block below both closes and rethrows in its Catch and closes again
            ' at l1.
            N_file = 44
            Try
                ' On failure a message is shown and the import stops.
                FileOpen(N_file, filefull, OpenMode.Input, OpenAccess.Read)
            Catch ex As Exception
                MsgBox("Error" & ex.ToString, MsgBoxStyle.OkOnly, "Error")
                Exit Sub
            End Try

            Try
            For m = 1 To 4
                sline = LineInput(N_file)
            Next m
            sline = LineInput(N_file)
            ' A value written with a decimal comma, e.g. "0,5", becomes "0.5"; the replacement
            ' only runs when the first comma is not the first character.
            If sline.IndexOf(",") > 0 Then sline = sline.Replace(",", ".")
            element = sline.Split(New Char() {vbTab})
            TBoxNbX.Text = element(1)

            sline = LineInput(N_file)
            If sline.IndexOf(",") > 0 Then sline = sline.Replace(",", ".")
            element = sline.Split(New Char() {vbTab})
            TBoxNbY.Text = element(1)

            sline = LineInput(N_file)
            If sline.IndexOf(",") > 0 Then sline = sline.Replace(",", ".")
            element = sline.Split(New Char() {vbTab})
            TBoxStepX.Text = element(1)

            sline = LineInput(N_file)
            If sline.IndexOf(",") > 0 Then sline = sline.Replace(",", ".")
            element = sline.Split(New Char() {vbTab})
            TBoxStepY.Text = element(1)
            sline = LineInput(N_file)
            If sline.IndexOf(",") > 0 Then sline = sline.Replace(",", ".")
            element = sline.Split(New Char() {vbTab})
            le_DataRotation_EUL1 = element(1)

            sline = LineInput(N_file)
            If sline.IndexOf(",") > 0 Then sline = sline.Replace(",", ".")
            element = sline.Split(New Char() {vbTab})
            le_DataRotation_EUL2 = element(1)

            sline = LineInput(N_file)
            If sline.IndexOf(",") > 0 Then sline = sline.Replace(",", ".")
            element = sline.Split(New Char() {vbTab})
            le_DataRotation_EUL3 = element(1)

            sline = LineInput(N_file)
            If sline.IndexOf(",") > 0 Then sline = sline.Replace(",", ".")
            element = sline.Split(New Char() {vbTab})

            For i = 0 To element.Length - 1
                Select Case element(i)
                    Case "Mag"
                        le_Magnification = element(i + 1)
                    Case "Coverage"
                        le_Coverage = element(i + 1)
                    Case "Device"
                        le_Device = element(i + 1)
                    Case "KV"
                        le_Tension = element(i + 1)
                    Case "TiltAngle"
                        le_TiltAngle = element(i + 1)
                    Case "TiltAxis"
                        le_TiltAxis = element(i + 1)
                    Case "DetectorOrientationE1"
                        le_DetectorOrientationE1 = element(i + 1)
                    Case "DetectorOrientationE2"
                        le_DetectorOrientationE2 = element(i + 1)
                    Case "DetectorOrientationE3"
                        le_DetectorOrientationE3 = element(i + 1)
                    Case "WorkingDistance"
                        le_WorkingDistance = element(i + 1)
                    Case "InsertionDistance"
                        le_InsertionDistance = element(i + 1)
                End Select
            Next i

            ' The next line is read as two fields with Input; the second is taken as the phase
            ' count and shown in TBoxNbPhase after the comma-to-dot change.
            Input(N_file, Info)
            Input(N_file, Donn)
            sline = Donn.ToString
            If sline.IndexOf(",") > 0 Then sline = sline.Replace(",", ".")
            TBoxNbPhase.Text = sline

            ' NbPhase and ErrVal are read as class state here and are not assigned in this method.
            ' When ErrVal is 1 no phase line is read, phasesLues stays False and the method ends
            ' after updating the panels.
            If ErrVal <> 1 Then
                ' The header is 14 lines plus one per phase, e.g. 2 phases give 16, which
                ' LimNbLigne keeps as an integer.
                TextBoxNbLineHeader.Text = 14 + NbPhase
                LimNbLigne = CInt(TextBoxNbLineHeader.Text)


                ' One slot per phase, index 0 to NbPhase - 1, matching the grid columns filled by
                ' the loop below.
                ReDim sym_a(0 To NbPhase - 1)
                ReDim sym_b(0 To NbPhase - 1)
                ReDim sym_c(0 To NbPhase - 1)
                ReDim sym_alpha(0 To NbPhase - 1)
                ReDim sym_beta(0 To NbPhase - 1)
                ReDim sym_gamma(0 To NbPhase - 1)
                ReDim SymetriesLues(0 To NbPhase - 1)

                ' Rows 0 to 5 hold a, b, c, alpha, beta and gamma, row 6 the space-group number,
                ' row 7 the phase name and row 8 a "Custom..." button.
                DGW_Phases.RowCount = 9
                DGW_Phases.ColumnCount = NbPhase

                ' The styled button cell is a template; each column receives a Clone of it rather
                ' than the template itself.
                Dim buttonCell0 As DataGridViewButtonCell = New DataGridViewButtonCell
                buttonCell0.FlatStyle = FlatStyle.Flat
                buttonCell0.Style.ForeColor = Color.GhostWhite
                buttonCell0.Style.BackColor = Color.DodgerBlue

                For k = 0 To NbPhase - 1
                    ' s has no initializer inside the loop, so in VB it keeps the previous phase's
                    ' value when nothing assigns it in this pass, and 0 on the first phase.
                    Dim s As Integer
                    Try
                        ' Field 0 of a phase line is "a;b;c", field 1 "alpha;beta;gamma", field 2
                        ' the name, field 3 the symmetry value and field 4 the space group.
                        sline = LineInput(N_file)
                        If sline.IndexOf(",") > 0 Then sline = sline.Replace(",", ".")
                        Dim ligne() = sline.Split(New Char() {vbTab})
                        Dim le_nom_phase As String = ligne(2)
                        abc = ligne(0)
                        Dim tabABC() = abc.Split(New Char() {";"})
                        abg = ligne(1)
                        Dim tabABG() = abg.Split(New Char() {";"})

                        sym_a(k) = tabABC(0)
                        sym_b(k) = tabABC(1)
                        sym_c(k) = tabABC(2)
                        sym_alpha(k) = tabABG(0)
                        sym_beta(k) = tabABG(1)
                        sym_gamma(k) = tabABG(2)
                        Symetry = ligne(3)
                        SymetriesLues(k) = Symetry

                        Try
                            s = ligne(4)
                            ' A space-group number outside 1 to 230 is replaced by a
                            ' representative number for the crystal system detectsym derives from
                            ' the lattice, e.g. "Cubic" gives 222. The match is case-sensitive,
                            ' with "TRIGONAL" in capitals; any other string leaves s at the
                            ' out-of-range value.
                            If s <= 0 Or s > 230 Then
                                Dim symetrieS As String = detectsym(sym_a(k), sym_b(k), sym_c(k), sym_alpha(k), sym_beta(k), sym_gamma(k))
                                Select Case symetrieS
                                    Case "Triclinic"
                                        s = 1
                                    Case "Monoclinic"
                                        s = 2
                                    Case "Orthorhombic"
                                        s = 16
                                    Case "Tetragonal"
                                        s = 89
                                    Case "TRIGONAL"
                                        s = 149
                                    Case "Hexagonal"
                                        s = 191
                                    Case "Cubic"
                                        s = 222
                                End Select
                            End If
                        Catch err1 As Exception
                            ' A missing or non-numeric field 4 lands here and gets the same
                            ' fallback; if no case matches, s keeps its value from the previous
                            ' phase.
                            Dim symetrieS As String = detectsym(sym_a(k), sym_b(k), sym_c(k), sym_alpha(k), sym_beta(k), sym_gamma(k))
                            Select Case symetrieS
                                Case "Triclinic"
                                    s = 1
                                Case "Monoclinic"
                                    s = 2
                                Case "Orthorhombic"
                                    s = 16
                                Case "Tetragonal"
                                    s = 89
                                Case "TRIGONAL"
                                    s = 149
                                Case "Hexagonal"
                                    s = 191
                                Case "Cubic"
                                    s = 222
                            End Select
                        End Try
                        ' Str puts a leading space before a positive number, so headers read "#
                        ' 1", "# 2" and so on.
                        DGW_Phases.Columns(k).HeaderText = "#" & Str(k + 1)
                        DGW_Phases.Columns(k).Width = 70
                        DGW_Phases.Rows(0).Cells(k).Value = sym_a(k)
                        DGW_Phases.Rows(1).Cells(k).Value = sym_b(k)
                        DGW_Phases.Rows(2).Cells(k).Value = sym_c(k)
                        DGW_Phases.Rows(3).Cells(k).Value = sym_alpha(k)
                        DGW_Phases.Rows(4).Cells(k).Value = sym_beta(k)
                        DGW_Phases.Rows(5).Cells(k).Value = sym_gamma(k)
                        DGW_Phases.Rows(6).Cells(k).Value = s
                        DGW_Phases.Rows(7).Cells(k).Value = le_nom_phase

                        DGW_Phases(k, 8) = buttonCell0.Clone()
                        DGW_Phases.Rows(8).Cells(k).Value = "Custom..."
                    Catch ex As Exception
                        ' A bad phase line stops the loop at once; the jump to l1 skips phasesLues
                        ' = True, so LEBSD is not filled below.
                        MsgBox("Error NbPhase", MsgBoxStyle.OkOnly, "Error")
                        GoTo l1
                    End Try
                Next k
                phasesLues = True

                CtrlPhase()
                ' nbpix is the map's pixel count, e.g. 200 by 150 gives 30000.
                nbpix = NbPixX * NbPixY
            End If
            Catch ex As Exception
                ' Releases file 44 before passing the parsing error up to the caller.
                FileClose(N_file)
                Throw
            End Try
' Every normal path through the header parsing, including a phase error, closes file 44 here.
l1:
            FileClose(N_file)

        End If

        ' The panels are shown whether or not the header parsed; only the phase grid is hidden
        ' when no phase count was read.
        lbl_columns_selection.Text = "Columns Selection"
        lbl_columns_selection.ForeColor = Color.GhostWhite
        Panel6.Visible = True
        Panel17.Visible = True
        TextBox1.Visible = True
        Labelphaseinfo.Visible = True
        DGW_Phases.Visible = True
        If TBoxNbPhase.Text = "" Then
            DGW_Phases.Visible = False
        End If
        ' Noise reduction is enabled only when the column, value and phase error flags are all 0.
        If ErrCol = 0 And ErrVal = 0 And ErrPhase = 0 Then
            Btn_noisered.Enabled = True
        Else
            Btn_noisered.Enabled = False
        End If
        'Transfert des critères Laue group et Xstal System de la Routine EBSD à la routine principale==========
        If Not phasesLues Then Exit Sub
        With Me.LEBSD

            ' This runs only after every phase line was read, and reads the grid cells rather
            ' than the sym arrays, so all NbPhase columns are already filled.
            .Nbphase = Me.NbPhase
            ' les_phases is rebuilt with one new Structure_Phase per grid column, replacing any
            ' phases from an earlier import.
            ReDim .les_phases(0 To NbPhase - 1)
            For i = 0 To NbPhase - 1
                .les_phases(i) = New Structure_Phase
                .les_phases(i).latt_a = DGW_Phases.Rows(0).Cells(i).Value
                .les_phases(i).Latt_b = DGW_Phases.Rows(1).Cells(i).Value
                .les_phases(i).latt_c = DGW_Phases.Rows(2).Cells(i).Value
                .les_phases(i).latt_al = DGW_Phases.Rows(3).Cells(i).Value
                .les_phases(i).latt_be = DGW_Phases.Rows(4).Cells(i).Value
                .les_phases(i).latt_ga = DGW_Phases.Rows(5).Cells(i).Value
                .les_phases(i).Spatial_Grp = DGW_Phases.Rows(6).Cells(i).Value
                ' Each phase gets the Symetry value read from its own phase line.
                .les_phases(i).Laue_Grp = SymetriesLues(i)
                '''couleurs automatique/phase:
                Select Case i
                    ' CInt("0") to CInt("6") are plain integers 0 to 6, so the first seven phases
                    ' get fixed colours and every later one DodgerBlue, e.g. with 9 phases the 8th
                    ' and 9th are both DodgerBlue.
                    Case CInt("0")
                        .les_phases(i).couleur = Color.Red
                    Case CInt("1")
                        .les_phases(i).couleur = Color.Blue
                    Case CInt("2")
                        .les_phases(i).couleur = Color.Yellow
                    Case CInt("3")
                        .les_phases(i).couleur = Color.Green
                    Case CInt("4")
                        .les_phases(i).couleur = Color.Orange
                    Case CInt("5")
                        .les_phases(i).couleur = Color.Cyan
                    Case CInt("6")
                        .les_phases(i).couleur = Color.Magenta
                    Case Else
                        .les_phases(i).couleur = Color.DodgerBlue
                End Select

                ' Names become exactly 30 characters by space padding, e.g. "Iron" gets 26 spaces.
                ' Names longer than 30 characters are cut to their first 30 characters.
                Dim lenom As String = DGW_Phases.Rows(7).Cells(i).Value.ToString
                If lenom.Length > 30 Then
                    lenom = lenom.Substring(0, 30)
                Else
                    For j = lenom.Length To 29
                        lenom += " "
                    Next
                End If
                .les_phases(i).Nom = lenom

                'read atomes position in new files
                .flagposatom = 0
                Dim NbAt As Integer = 1
                If .flagposatom = 1 Then
                    .les_phases(i).NbAtome = NbAt
                    ReDim .les_phases(i).symbol(0 To NbAt - 1)
                    ReDim .les_phases(i).NomAtome(0 To NbAt - 1)
                    ReDim .les_phases(i).wyckoff_multi(0 To NbAt - 1)
                    ReDim .les_phases(i).wyckoff_letter(0 To NbAt - 1)
                    ReDim .les_phases(i).Coord_X(0 To NbAt - 1)
                    ReDim .les_phases(i).Coord_Y(0 To NbAt - 1)
                    ReDim .les_phases(i).Coord_Z(0 To NbAt - 1)
                    ReDim .les_phases(i).Occupancy(0 To NbAt - 1)

                    ReDim .les_phases(i).atome_couleur(0 To NbAt - 1)
                    For j = 0 To NbAt - 1
                        .les_phases(i).symbol(j) = "Cu"
                        Dim lenom2 As String = "Cu de ta mere"
                        If lenom2.Length > 10 Then
                            lenom2 = lenom2.Substring(0, 9)
                        Else
                            For l = lenom2.Length To 9
                                lenom2 = lenom & " "
                            Next
                        End If
                        .les_phases(i).NomAtome(j) = lenom2
                        .les_phases(i).wyckoff_multi(j) = 18
                        .les_phases(i).wyckoff_letter(j) = "f"

                        .les_phases(i).Coord_X(j) = 4
                        .les_phases(i).Coord_Y(j) = 4
                        .les_phases(i).Coord_Z(j) = 4
                        .les_phases(i).Occupancy(j) = 1 / 2
                        .les_phases(i).atome_couleur(j) = System.Drawing.Color.FromArgb(255, 255, 255, 255)
                        'couleurs automatique/atome:
                        Select Case j
                            Case CInt("0")
                                .les_phases(i).atome_couleur(j) = Color.Yellow
                            Case CInt("1")
                                .les_phases(i).atome_couleur(j) = Color.Cyan
                            Case CInt("2")
                                .les_phases(i).atome_couleur(j) = Color.Magenta
                            Case CInt("3")
                                .les_phases(i).atome_couleur(j) = Color.Orange
                            Case CInt("4")
                                .les_phases(i).atome_couleur(j) = Color.Red
                            Case CInt("5")
                                .les_phases(i).atome_couleur(j) = Color.Blue
                            Case CInt("6")
                                .les_phases(i).atome_couleur(j) = Color.Green
                            Case Else
                                .les_phases(i).atome_couleur(j) = Color.DodgerBlue
                        End Select

                    Next
                End If

            Next

        End With

    End Sub


End Class
