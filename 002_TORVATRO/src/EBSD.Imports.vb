' Loads a space-separated MES EBSD map into the import form. read_MES_header previews the start of
' the file, fixes the column layout, reads the step sizes from the header and scans every data row
' to size the grid. It then fills the phase grid with one default cubic phase and copies that grid
' into the phase list of LEBSD. init_read_files later reads grid size, steps, header length and
' phase count back from the text boxes that read_MES_header filled, so the user's edits there take
' effect.
Partial Public Class EBSD_Imports
    Inherits System.Windows.Forms.Form

    Private EditZero As String
    Private FileDeSortie As String
    Private FichierType As String
    Private LimNbLigne As Integer
    Private N_file As Integer
    Private nbpix As Integer
    Private NbPhase As Integer
    Private ErrCol As Integer
    Private ErrVal As Integer
    Private ErrPhase As Integer
    Private nbcol As Integer
    Private mypath As String
    Private sym_a() As Single
    Private sym_b() As Single
    Private sym_c() As Single
    Private sym_alpha() As Single
    Private sym_beta() As Single
    Private sym_gamma() As Single
    Private sline As String
    Private NbPixX As Integer
    Private NbPixY As Integer
    Private StepX As Single
    Private StepY As Single

    Private Sub init_read_files(filefull As String)
        mypath = Application.StartupPath
        Me.Cursor = Cursors.WaitCursor
        Me.Enabled = False
        LimNbLigne = CInt(TextBoxNbLineHeader.Text)

        StatusLabel.Visible = True
        StatusLabel.Text = "Please wait ..."
        Application.DoEvents()

        ' The text boxes are converted implicitly, so a non-numeric entry throws here; for a 100
        ' by 80 map nbpix is 8000.
        nbpix = TBoxNbX.Text * TBoxNbY.Text
        LimNbLigne = CInt(TextBoxNbLineHeader.Text)
        NbPixX = TBoxNbX.Text
        NbPixY = TBoxNbY.Text
        StepX = TBoxStepX.Text
        StepY = TBoxStepY.Text

        ' With hexaflag set, the Y step is taken to equal the X step and the typed Y step is
        ' ignored.
        If hexaflag = True Then StepY = StepX
        NbPhase = TBoxNbPhase.Text
    End Sub
    Public Sub read_MES_header(filefull As String, filedir As String, filesansext As String)

        ' Called with the shared datafilefull_TORVATRO and DirName_TORVATRO values rather than
        ' this method's filefull and filedir.
        init_control_import(datafilefull_TORVATRO, DirName_TORVATRO, filesansext)

        Dim file As New System.IO.StreamReader(filefull)
        Dim sstring() As String
        Dim nb As Integer = 0
        Dim i As Integer
        FichierType = CStr(0)

        FichierType = CStr(4)


        'Ouverture du fichier a lire

        For j As Integer = 1 To 500
            Try
                ' At end of file ReadLine returns Nothing, so Split throws and the Catch ends the
                ' preview loop; at most 500 lines are shown.
                sline = file.ReadLine()
                sstring = sline.Split(CChar(" "))
                Application.DoEvents()

                ' Pads the line number to three digits, e.g. 7 becomes "007" and 42 becomes "042".
                EditZero = ""
                If j < 10 Then EditZero = "00"
                If j > 9 And j < 100 Then EditZero = "0"
                TextBox2.Text = TextBox2.Text & EditZero & j & " :     " & sline & vbCrLf
                If nb = 30 Then Exit For

            Catch ex As Exception
                Exit For
            End Try
        Next

        file.Close()

        Label17.Text = "Input File: " & datafilefull_TORVATRO
        Label2.Text = "Output File: " & FileDeSortie


        'Default separator for *.MES files: space
        CB_separator.SelectedItem = CB_separator.Items(1)

        ' FichierType is set to 4 just above, so this branch always runs; the string is compared
        ' to the number by implicit conversion.
        If FichierType = 4 Then
            nbcol = 11
            NUDPhase.Maximum = nbcol
            NUDEuler1.Maximum = nbcol
            NUDEuler2.Maximum = nbcol
            NUDEuler3.Maximum = nbcol
            NUDMAD.Maximum = nbcol
            NUDBC.Maximum = nbcol
            NUDBS.Maximum = nbcol

            ' Fixed MES layout of 11 columns: phase in column 1, the three Euler angles in 6 to 8,
            ' then MAD, BC and BS in 9 to 11, with angles in degrees.
            NUDPhase.Value = 1
            NUDEuler1.Value = 6
            NUDEuler2.Value = 7
            NUDEuler3.Value = 8
            NUDMAD.Value = 9
            NUDBC.Value = 10
            NUDBS.Value = 11
            RdBtonDegre.Checked = True
            N_file = 44

            Try
                ' A second read of the same file through the legacy file-number API; an open
                ' failure is reported and the method stops before any grid set-up.
                FileOpen(N_file, filefull, OpenMode.Input, OpenAccess.Read)
            Catch ex As Exception
                MsgBox("Error" & ex.ToString, vbOKOnly, "Error")
                Exit Sub
            End Try

            ' The fourth header line carries the X and Y steps as its first two space-separated
            ' tokens; two more lines are then skipped before the data rows.
            sline = LineInput(N_file)
            sline = LineInput(N_file)
            sline = LineInput(N_file)
            sline = LineInput(N_file)

            sstring = sline.Split(CChar(" "))
            TBoxStepX.Text = sstring(0)
            TBoxStepY.Text = sstring(1)
            sline = LineInput(N_file)
            sline = LineInput(N_file)

            ' Each buffer holds 500001 values, so a map with more data rows overflows and is
            ' handled by the Catch below.
            Dim xtmp(500000) As Single
            Dim ytmp(500000) As Single
            i = 0
            ' Any failure while scanning, such as a short or non-numeric row, closes file 44
            ' before the exception is passed on.
            Try
            While Not EOF(N_file)

                i = i + 1
                sline = LineInput(N_file)
                ' The split is on one space, so repeated spaces give empty tokens and shift the
                ' positions of tokens 6 and 7.
                sstring = sline.Split(CChar(" "))
                xtmp(i - 1) = sstring(6)
                ytmp(i - 1) = sstring(7)
            End While
            Catch ex As Exception
                FileClose(N_file)
                Throw
            End Try

            ' Grid size comes from the first and last coordinates, e.g. x running from 0 to 99
            ' gives 100 columns; this assumes whole-number pixel coordinates.
            TBoxNbX.Text = Math.Abs(xtmp(i - 1) - xtmp(0)) + 1
            TBoxNbY.Text = Math.Abs(ytmp(i - 1) - ytmp(0)) + 1


            NbPhase = 1
            TBoxNbPhase.Text = NbPhase.ToString
            ' The header length is 14 lines plus one per phase, so 15 here.
            TextBoxNbLineHeader.Text = 14 + NbPhase
            LimNbLigne = CInt(TextBoxNbLineHeader.Text)

            ReDim sym_a(NbPhase - 1), sym_b(NbPhase - 1), sym_c(NbPhase - 1)
            ReDim sym_alpha(NbPhase - 1), sym_beta(NbPhase - 1), sym_gamma(NbPhase - 1)
            DGW_Phases.RowCount = 9
            DGW_Phases.ColumnCount = NbPhase

            Dim bouton As New System.Windows.Forms.DataGridViewButtonCell
            bouton.FlatStyle = FlatStyle.Flat
            bouton.Style.ForeColor = Color.GhostWhite
            bouton.Style.BackColor = Color.DodgerBlue

            Dim SymbolLattice As String = "Cubic MES"

            sym_a(0) = 1
            sym_b(0) = 1
            sym_c(0) = 1
            sym_alpha(0) = 90
            sym_beta(0) = 90
            sym_gamma(0) = 90
            ' Starting at -1 forces the detection branch below; if detectsym returns a name not
            ' listed, the space group stays -1.
            Dim Space_Grp As Int32 = -1 ' Automatic detection based only on cell parameters

            If Space_Grp <= 0 Or Space_Grp > 230 Then ' Automatic detection based only on cell parameters
                Dim str As String = detectsym(sym_a(0), sym_b(0), sym_c(0), sym_alpha(0), sym_beta(0), sym_gamma(0))
                Select Case str
                    Case "Triclinic" : Space_Grp = 1
                    Case "Monoclinic" : Space_Grp = 2
                    Case "Orthorhombic" : Space_Grp = 16
                    Case "Tetragonal" : Space_Grp = 89
                    Case "TRIGONAL" : Space_Grp = 149
                    Case "Hexagonal" : Space_Grp = 191
                    Case "Cubic" : Space_Grp = 222
                End Select
            End If

            ' Str puts a leading space before a positive number, so the header reads "# 1".
            DGW_Phases.Columns(0).HeaderText = "#" & Str(1)
            DGW_Phases.Columns(0).Width = 70
            ' Rows 0 to 5 hold a, b, c, alpha, beta and gamma, row 6 the space group, row 7 the
            ' lattice name and row 8 a "Custom..." button cell.
            DGW_Phases.Rows(0).Cells(0).Value = sym_a(0)
            DGW_Phases.Rows(1).Cells(0).Value = sym_b(0)
            DGW_Phases.Rows(2).Cells(0).Value = sym_c(0)
            DGW_Phases.Rows(3).Cells(0).Value = sym_alpha(0)
            DGW_Phases.Rows(4).Cells(0).Value = sym_beta(0)
            DGW_Phases.Rows(5).Cells(0).Value = sym_gamma(0)
            DGW_Phases.Rows(6).Cells(0).Value = Space_Grp
            DGW_Phases.Rows(7).Cells(0).Value = SymbolLattice
            ' Each phase column gets its own clone, so the template cell is never placed in the
            ' grid itself.
            DGW_Phases(0, 8) = bouton.Clone()
            DGW_Phases.Rows(8).Cells(0).Value = "Custom..."
            CtrlPhase()

            i = NbPixX * NbPixY
            FileClose(N_file)
        End If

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
        ' The noise-reduction button is enabled only when all three error counters are zero.
        If ErrCol = 0 And ErrVal = 0 And ErrPhase = 0 Then
            Btn_noisered.Enabled = True
        Else
            Btn_noisered.Enabled = False
        End If

        ' Copies the grid into LEBSD column by column, so values in DGW_Phases at this point
        ' become the phase definitions.
        With LEBSD
            .Nbphase = NbPhase
            ReDim .les_phases(NbPhase - 1)
            For i = 0 To NbPhase - 1
                .les_phases(i) = New TORVATRO.Structure_Phase
                .les_phases(i).latt_a = DGW_Phases.Rows(0).Cells(i).Value
                .les_phases(i).Latt_b = DGW_Phases.Rows(1).Cells(i).Value
                .les_phases(i).latt_c = DGW_Phases.Rows(2).Cells(i).Value
                .les_phases(i).latt_al = DGW_Phases.Rows(3).Cells(i).Value
                .les_phases(i).latt_be = DGW_Phases.Rows(4).Cells(i).Value
                .les_phases(i).latt_ga = DGW_Phases.Rows(5).Cells(i).Value
                .les_phases(i).Spatial_Grp = DGW_Phases.Rows(6).Cells(i).Value
                .les_phases(i).Laue_Grp = 0

                ' i is matched against the string cases by implicit conversion; the first seven
                ' phases get fixed colours and any later ones DodgerBlue.
                Select Case i
                    Case "0"
                        .les_phases(i).couleur = System.Drawing.Color.Red
                    Case "1"
                        .les_phases(i).couleur = System.Drawing.Color.Blue
                    Case "2"
                        .les_phases(i).couleur = System.Drawing.Color.Yellow
                    Case "3"
                        .les_phases(i).couleur = System.Drawing.Color.Green
                    Case "4"
                        .les_phases(i).couleur = System.Drawing.Color.Orange
                    Case "5"
                        .les_phases(i).couleur = System.Drawing.Color.Cyan
                    Case "6"
                        .les_phases(i).couleur = System.Drawing.Color.Magenta
                    Case Else
                        .les_phases(i).couleur = Color.DodgerBlue
                End Select

                ' Names are set to a fixed width. Up to 30 characters they are padded to 30, e.g.
                ' "Cubic MES" gets 21 spaces; longer names are cut to 30.
                Dim buf As String = DGW_Phases.Rows(7).Cells(i).Value.ToString
                If buf.Length > 30 Then ' si le nom est trop long on le coupe
                    buf = buf.Substring(0, 30)
                Else
                    For j = buf.Length To 29  ' sinon on le complete en ajoutant des espaces
                        buf = buf & " "
                    Next j
                End If
                .les_phases(i).Nom = buf
                ' Reset on every pass, so no atomic structure is marked as defined after import.
                .flagposatom = 0 ' pas de structure definie

            Next

        End With


    End Sub

End Class
