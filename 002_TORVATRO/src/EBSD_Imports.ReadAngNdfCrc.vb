' Turns three kinds of EBSD map file into the form's shared EBSD object LEBSD, which each reader
' fills and returns. The text reader skips a header, pulls the user-chosen columns of each pixel
' line into the shared DataTable tablePixels, and then copies those strings into the object's
' per-pixel 2-D arrays. The second reader fills that table with zeros only. The binary reader
' reads fixed-size records straight into local arrays. All three take grid size, header values and
' phases from shared fields, form controls and the DGW_Phases grid, report progress through
' debut_PGB, active_PGB and fin_PGB, and map flat pixel n to column n mod NbPixX and row n \
' NbPixX.
Option Explicit On
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.SqlServer
Imports Accord.Imaging


Imports Accord.Math
Imports Accord.Math.Geometry
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports System.Windows.Forms.DataVisualization


Partial Public Class EBSD_Imports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parses the text pixel list and returns LEBSD filled with the map. It returns Nothing when a
    ''' blank line comes before nbpix lines are read. When a line has the wrong column count it
    ''' stops reading and keeps the pixels read so far.
    ''' </summary>
    Public Function read_ANG_file_to_EBSD(ByVal filefull As String) As EBSD
        Dim Strings_tbl_col0 As String, Strings_tbl_col1 As String, Strings_tbl_col2 As String
        Dim Strings_tbl_col3 As String, Strings_tbl_col4 As String, Strings_tbl_col5 As String, Strings_tbl_col6 As String

        ' Runs before anything else, because the code below reads the shared fields LimNbLigne,
        ' nbpix, nbcol, separator and hexaflag, which must hold this file's values once it
        ' returns.
        init_read_files(filefull)
        Strings_tbl_col0 = ""
        Strings_tbl_col1 = ""
        Strings_tbl_col2 = ""
        Strings_tbl_col3 = ""
        Strings_tbl_col4 = ""
        Strings_tbl_col5 = ""
        Strings_tbl_col6 = ""
        Dim FS As New System.IO.StreamReader(filefull)
        Try
        ' Skips the LimNbLigne header lines, so the next ReadLine returns the first pixel line.
        For N = 1 To LimNbLigne
            sline = FS.ReadLine
        Next
        ' Clears columns and rows so a previous import leaves nothing behind; all seven columns
        ' hold strings and are read back by name further down.
        tablePixels.Columns.Clear()
        tablePixels.Clear()
        tablePixels.Columns.Add("PHASES")
        tablePixels.Columns.Add("PHI1")
        tablePixels.Columns.Add("PHI")
        tablePixels.Columns.Add("PHI2")
        tablePixels.Columns.Add("MAD")
        tablePixels.Columns.Add("BC")
        tablePixels.Columns.Add("BS")
        ' On a hexagonal grid every second row holds one pixel fewer, so the file has NbY \ 2
        ' fewer lines than NbX*NbY; for example, 3 by 4 gives 12 - 2 = 10 lines.
        If hexaflag = True Then
            '  retirer ligne impaires vides toutes les n*2 lignes
            nbpix = CInt(TBoxNbX.Text) * CInt(TBoxNbY.Text) - (CInt(TBoxNbY.Text) \ 2)
        End If
        debut_PGB("Importing Data", 0, 0)

        For n = 0 To nbpix - 1

            active_PGB(n, nbpix, 0, 0)
            ' A pair of hexagonal rows spans NbPixX*2-1 lines, so at the start of each new pair
            ' the previous pixel is added once more to pad the short row to full width. With
            ' NbPixX = 3 the pad goes in at n = 5, which gives 3 and 3 entries for the first two
            ' rows.
            If hexaflag = True Then
                If (n Mod (NbPixX * 2 - 1)) = 0 And n > 0 Then
                    tablePixels.Rows.Add(Strings_tbl_col0, Strings_tbl_col1, Strings_tbl_col2, Strings_tbl_col3,
                  Strings_tbl_col4, Strings_tbl_col5, Strings_tbl_col6)
                End If
            End If
            'ligne du fichier
            sline = FS.ReadLine
            ' A blank line means the file ends before the expected count. Either answer to the
            ' dialog leaves the function returning Nothing, and the Finally block closes the
            ' reader.
            sline = Trim(sline)
            If sline = "" Then
                Dim dr As DialogResult
                dr = (New MessageBox("It seems that the number of rows does not corresponds to the number indicated in the header.", False, False, "echec").ShowDialog)
                If dr = Windows.Forms.DialogResult.Yes Then

                    Exit Function

                Else
                    Exit Function
                End If
            End If

            ' Decimal commas become points before the split. The chosen separator then becomes a
            ' tab, and empty entries are dropped, so repeated separators count as one.
            If sline.IndexOf(",") > 0 Then
                sline = sline.Replace(",", ".")
            End If
            sline = sline.Replace(separator, vbTab)
            Dim file_Words As String() = sline.Split(New Char() {vbTab}, StringSplitOptions.RemoveEmptyEntries)

            ilen = file_Words.Length
            'verifie le nombre de colonnes
            If ilen <> nbcol Then
                ' A line whose field count differs from nbcol ends the loop. The reported number
                ' adds the header lines so it matches the line in the file. Rows already added are
                ' still copied below.
                msg = "On line " & n + 1 + LimNbLigne & " : Columns can not be detected, please check the separator"
                MsgBox(msg, , title)
                Exit For
            End If
            ' Every column defaults to "0", so a quantity whose selector is left at 0 is stored as
            ' zero.
            Strings_tbl_col0 = "0" : Strings_tbl_col1 = "0" : Strings_tbl_col2 = "0" : Strings_tbl_col3 = "0"
            Strings_tbl_col4 = "0" : Strings_tbl_col5 = "0" : Strings_tbl_col6 = "0"

            ' Selector values are 1-based column positions in the line, hence the -1.
            If NUDPhase.Value <> 0 Then Strings_tbl_col0 = file_Words(NUDPhase.Value - 1)
            If NUDEuler1.Value <> 0 Then Strings_tbl_col1 = file_Words(NUDEuler1.Value - 1)
            If NUDEuler2.Value <> 0 Then Strings_tbl_col2 = file_Words(NUDEuler2.Value - 1)
            If NUDEuler3.Value <> 0 Then Strings_tbl_col3 = file_Words(NUDEuler3.Value - 1)
            If NUDMAD.Value <> 0 Then Strings_tbl_col4 = file_Words(NUDMAD.Value - 1)
            If NUDBC.Value <> 0 Then Strings_tbl_col5 = file_Words(NUDBC.Value - 1)
            If NUDBS.Value <> 0 Then Strings_tbl_col6 = file_Words(NUDBS.Value - 1)
            ' Angles given in degrees are turned into radians through Single, so 90 becomes about
            ' 1.5708; the phase and quality columns are kept as read.
            If RdBtonDegre.Checked Then
                Dim Temp_double As Double
                Temp_double = CSng(Strings_tbl_col1) * Math.PI / 180 : Strings_tbl_col1 = Temp_double.ToString()
                Temp_double = CSng(Strings_tbl_col2) * Math.PI / 180 : Strings_tbl_col2 = Temp_double.ToString()
                Temp_double = CSng(Strings_tbl_col3) * Math.PI / 180 : Strings_tbl_col3 = Temp_double.ToString()
            End If
            tablePixels.Rows.Add(Strings_tbl_col0, Strings_tbl_col1, Strings_tbl_col2, Strings_tbl_col3,
                                 Strings_tbl_col4, Strings_tbl_col5, Strings_tbl_col6)
        Next n
        fin_PGB()

        debut_PGB("writing TORVATRO file", 0, 0)
        ' With an even row count the last short row ends the file with no pair after it, so its
        ' pad is added here. 3 by 4 then reaches 10 + 1 + 1 = 12 rows, one per cell. With an odd
        ' count, 3 by 3 gives 8 lines plus the pad at n = 5, which is 9.
        If hexaflag And NbPixY Mod 2 = 0 Then tablePixels.Rows.Add(Strings_tbl_col0, Strings_tbl_col1, Strings_tbl_col2, Strings_tbl_col3,
                                                                  Strings_tbl_col4, Strings_tbl_col5, Strings_tbl_col6)


        ' Removes the output file FileDeSortie; FileInfo.Delete does nothing when the file does
        ' not exist.
        Dim Fichier_Sortie = New System.IO.FileInfo(FileDeSortie)
        Fichier_Sortie.Delete()

        LEBSD.manufacturer = "EDAX"
        LEBSD.sourcesoftware = "ang"
        ' The previous phase array is kept so that phase colours carry over into the new import.
        Dim anciennes_phases As Structure_Phase() = LEBSD.les_phases

        ' Header values come from the form's shared le_ fields, not from this method's reading.
        With LEBSD
            .Project_label = IO.Path.GetFileName(filefull)
            .NbpixX = NbPixX
            .NbpixY = NbPixY
            .stepX = StepX
            .stepY = StepY
            .Nbphase = NbPhase
            .DataRotation_EUL1 = le_DataRotation_EUL1
            .DataRotation_EUL2 = le_DataRotation_EUL2
            .DataRotation_EUL3 = le_DataRotation_EUL3
            .Magnification = le_Magnification
            .Coverage = le_Coverage
            .Device = le_Device
            .Tension = le_Tension
            .TiltAngle = le_TiltAngle
            .TiltAxis = le_TiltAxis
            .DetectorOrientationE1 = le_DetectorOrientationE1
            .DetectorOrientationE2 = le_DetectorOrientationE2
            .DetectorOrientationE3 = le_DetectorOrientationE3
            .WorkingDistance = le_WorkingDistance
            .InsertionDistance = le_InsertionDistance
            ' One Structure_Phase per phase column of DGW_Phases. Grid rows 0 to 5 give the three
            ' lattice lengths and three angles, row 6 gives the space group and row 7 gives the
            ' name. With NbPhase = 0 the array is empty and the loop does not run.
            ReDim .les_phases(NbPhase - 1)


            For n1 = 0 To NbPhase - 1
                .les_phases(n1) = New Structure_Phase
                .les_phases(n1).latt_a = DGW_Phases.Rows(0).Cells(n1).Value
                .les_phases(n1).Latt_b = DGW_Phases.Rows(1).Cells(n1).Value
                .les_phases(n1).latt_c = DGW_Phases.Rows(2).Cells(n1).Value
                .les_phases(n1).latt_al = DGW_Phases.Rows(3).Cells(n1).Value
                .les_phases(n1).latt_be = DGW_Phases.Rows(4).Cells(n1).Value
                .les_phases(n1).latt_ga = DGW_Phases.Rows(5).Cells(n1).Value
                .les_phases(n1).Spatial_Grp = DGW_Phases.Rows(6).Cells(n1).Value
                Dim temp_string As String
                ' This default name is used when the name cell is empty.
                temp_string = "phase " & (n1 + 1).ToString
                If Not DGW_Phases.Rows(7).Cells(n1).Value Is Nothing Then
                    temp_string = DGW_Phases.Rows(7).Cells(n1).Value.ToString
                End If
                ' Names longer than 30 characters keep their first 30. Names of 30 or fewer are
                ' padded with spaces to 30, so "Ferrite" becomes 7 letters plus 23 spaces.
                If temp_string.Length > 30 Then
                    temp_string = temp_string.Substring(0, 30)
                Else
                    For kk = temp_string.Length To 29

                        temp_string = temp_string & " "
                    Next
                End If
                .les_phases(n1).Nom = temp_string
                Try
                    ' Takes the colour at the same index from the previous import. When there was
                    ' no earlier array, or it had fewer phases, the exception is swallowed and the
                    ' phase keeps the colour New Structure_Phase gave it.
                    .les_phases(n1).couleur = anciennes_phases(n1).couleur
                Catch ex As Exception

                End Try

            Next

            ' Arrays are indexed (column, row) and sized from NbPixX and NbPixY, which drops any
            ' earlier map.
            ReDim .Phase(NbPixX - 1, NbPixY - 1), .Phi1(NbPixX - 1, NbPixY - 1), .Phi0(NbPixX - 1, NbPixY - 1), .Phi2(NbPixX - 1, NbPixY - 1), .MAD(NbPixX - 1, NbPixY - 1), .BC(NbPixX - 1, NbPixY - 1), .BS(NbPixX - 1, NbPixY - 1)


            ' nbpix is now the full grid size. endL caps the copy at the rows actually present, so
            ' cells past a short table stay 0.
            nbpix = (CDbl(TBoxNbX.Text) * CDbl(TBoxNbY.Text))

            Dim endL As Integer = Math.Min(nbpix, tablePixels.Rows.Count) - 1
            Dim NY As Integer, NX As Integer

            For n = 0 To endL
                ' Flat index to grid: with NbPixX = 5, n = 12 gives NY = 2 and NX = 2.
                NY = Int(n / NbPixX)
                NX = Int(n Mod (NbPixX))
                ' When the phase-start selector is 0, the file numbers phases from 0, so 1 is
                ' added; a file value of 2 becomes 3 and -1 becomes 0. Otherwise the value is
                ' kept, and only negative values become 0.
                If NUD_phase_start.Value = 0 Then
                    .Phase(NX, NY) = tablePixels.Rows(n).Item("PHASES") + 1
                Else
                    .Phase(NX, NY) = tablePixels.Rows(n).Item("PHASES")
                End If

                If .Phase(NX, NY) < 0 Then .Phase(NX, NY) = 0
            Next

            For n = 0 To endL

                NY = Int(n / NbPixX)
                NX = Int(n Mod (NbPixX))

                ' Table strings are converted to the array element type on assignment, since this
                ' code relies on implicit conversion.
                .Phi1(NX, NY) = tablePixels.Rows(n).Item("PHI1")
                .Phi0(NX, NY) = tablePixels.Rows(n).Item("PHI")
                .Phi2(NX, NY) = tablePixels.Rows(n).Item("PHI2")
                .MAD(NX, NY) = tablePixels.Rows(n).Item("MAD")
                .BC(NX, NY) = tablePixels.Rows(n).Item("BC")
                .BS(NX, NY) = tablePixels.Rows(n).Item("BS")
            Next
        End With

        Dim Tintegre(,) As Integer
        ReDim Tintegre(NbPixX - 1, NbPixY - 1)
        For i = 0 To NbPixX - 1
            For k = 0 To NbPixY - 1
                Tintegre(i, k) = 1
            Next
        Next

        FS.Close()



        StatusLabel.Text = "File written successfully"
        Return LEBSD
        Finally
            FS.Close()
        End Try
    End Function
    ''' <summary>
    ''' Fills LEBSD with header values, phases and grid arrays for this file type. Every pixel
    ''' quantity ends up 0, because the table holds only "0" strings and Phase is left as ReDim sets
    ''' it.
    ''' </summary>
    Public Function read_NDF_file_to_EBSD(ByVal filefull As String) As EBSD
        Dim Strings_tbl_col0 As String, Strings_tbl_col1 As String, Strings_tbl_col2 As String
        Dim Strings_tbl_col3 As String, Strings_tbl_col4 As String, Strings_tbl_col5 As String, Strings_tbl_col6 As String

        ' Called first, since nbpix sizes Temp_Strings and the table below.
        init_read_files(filefull)
        Strings_tbl_col0 = ""
        Strings_tbl_col1 = ""
        Strings_tbl_col2 = ""
        Strings_tbl_col3 = ""
        Strings_tbl_col4 = ""
        Strings_tbl_col5 = ""
        Strings_tbl_col6 = ""
        Dim FS As New System.IO.StreamReader(filefull)
        Dim Temp_Strings() As String
        ReDim Temp_Strings(nbpix - 1)
        tablePixels.Columns.Clear()
        tablePixels.Clear()
        tablePixels.Columns.Add("PHASES")
        tablePixels.Columns.Add("PHI1")
        tablePixels.Columns.Add("PHI")
        tablePixels.Columns.Add("PHI2")
        tablePixels.Columns.Add("MAD")
        tablePixels.Columns.Add("BC")
        tablePixels.Columns.Add("BS")
        ' Each of the nbpix rows gets "0" in all seven columns.
        Strings_tbl_col0 = "0" : Strings_tbl_col1 = "0" : Strings_tbl_col2 = "0" : Strings_tbl_col3 = "0"
        Strings_tbl_col4 = "0" : Strings_tbl_col5 = "0" : Strings_tbl_col6 = "0"
        For n = 0 To nbpix - 1
            tablePixels.Rows.Add(Strings_tbl_col0, Strings_tbl_col1, Strings_tbl_col2, Strings_tbl_col3,
                         Strings_tbl_col4, Strings_tbl_col5, Strings_tbl_col6)
        Next
        LEBSD.manufacturer = "NORDIF"
        LEBSD.sourcesoftware = "NORDIF"
        ' Keeps the previous phases so their colours can be copied by index.
        Dim anciennes_phases As Structure_Phase() = LEBSD.les_phases

        With LEBSD
            .NbpixX = NbPixX
            .NbpixY = NbPixY
            .stepX = StepX
            .stepY = StepY
            .Nbphase = NbPhase
            .DataRotation_EUL1 = le_DataRotation_EUL1
            .DataRotation_EUL2 = le_DataRotation_EUL2
            .DataRotation_EUL3 = le_DataRotation_EUL3
            .Magnification = le_Magnification
            .Coverage = le_Coverage
            .Device = le_Device
            .Tension = le_Tension
            .TiltAngle = le_TiltAngle
            .TiltAxis = le_TiltAxis
            .DetectorOrientationE1 = le_DetectorOrientationE1
            .DetectorOrientationE2 = le_DetectorOrientationE2
            .DetectorOrientationE3 = le_DetectorOrientationE3
            .WorkingDistance = le_WorkingDistance
            .InsertionDistance = le_InsertionDistance
            ReDim .les_phases(NbPhase - 1)


            ' Uses the same phase-grid row layout, default name and 30-character name rule as the
            ' text reader.
            For n1 = 0 To NbPhase - 1
                .les_phases(n1) = New Structure_Phase
                .les_phases(n1).latt_a = DGW_Phases.Rows(0).Cells(n1).Value
                .les_phases(n1).Latt_b = DGW_Phases.Rows(1).Cells(n1).Value
                .les_phases(n1).latt_c = DGW_Phases.Rows(2).Cells(n1).Value
                .les_phases(n1).latt_al = DGW_Phases.Rows(3).Cells(n1).Value
                .les_phases(n1).latt_be = DGW_Phases.Rows(4).Cells(n1).Value
                .les_phases(n1).latt_ga = DGW_Phases.Rows(5).Cells(n1).Value
                .les_phases(n1).Spatial_Grp = DGW_Phases.Rows(6).Cells(n1).Value
                Dim temp_string As String
                temp_string = "phase " & (n1 + 1).ToString
                If Not DGW_Phases.Rows(7).Cells(n1).Value Is Nothing Then
                    temp_string = DGW_Phases.Rows(7).Cells(n1).Value.ToString
                End If
                If temp_string.Length > 30 Then
                    temp_string = temp_string.Substring(0, 30)
                Else
                    For kk = temp_string.Length To 29
                        temp_string = temp_string & " "
                    Next
                End If
                .les_phases(n1).Nom = temp_string
                Try
                    ' As in the text reader, a missing or shorter previous array raises an
                    ' exception that is swallowed, and the phase keeps its new default colour.
                    .les_phases(n1).couleur = anciennes_phases(n1).couleur
                Catch ex As Exception

                End Try
            Next

            ReDim .Phase(NbPixX - 1, NbPixY - 1), .Phi1(NbPixX - 1, NbPixY - 1), .Phi0(NbPixX - 1, NbPixY - 1), .Phi2(NbPixX - 1, NbPixY - 1), .MAD(NbPixX - 1, NbPixY - 1), .BC(NbPixX - 1, NbPixY - 1), .BS(NbPixX - 1, NbPixY - 1)
            ' The full grid size from the text boxes is capped by the table's row count, so the
            ' copy never reads past the last row.
            nbpix = (CDbl(TBoxNbX.Text) * CDbl(TBoxNbY.Text))
            Dim endL As Integer = Math.Min(nbpix, tablePixels.Rows.Count) - 1
            Dim NY As Integer, NX As Integer


            For n = 0 To endL
                ' Same flat-to-grid mapping as above: row n \ NbPixX, column n mod NbPixX.
                NY = Int(n / NbPixX)
                NX = Int(n Mod (NbPixX))
                .Phi1(NX, NY) = tablePixels.Rows(n).Item("PHI1")
                .Phi0(NX, NY) = tablePixels.Rows(n).Item("PHI")
                .Phi2(NX, NY) = tablePixels.Rows(n).Item("PHI2")
                .MAD(NX, NY) = tablePixels.Rows(n).Item("MAD")
                .BC(NX, NY) = tablePixels.Rows(n).Item("BC")
                .BS(NX, NY) = tablePixels.Rows(n).Item("BS")
            Next
        End With
        Dim Tintegre(,) As Integer
        ReDim Tintegre(NbPixX - 1, NbPixY - 1)
        For i = 0 To NbPixX - 1
            For k = 0 To NbPixY - 1
                Tintegre(i, k) = 1
            Next
        Next


        FS.Close()


        StatusLabel.Text = "File written successfully"
        Return LEBSD

    End Function
    ''' <summary>
    ''' Reads pixels from the binary crc file that sits beside the cpr file. NbPixX, NbPixY,
    ''' CPR_NB_fields, CPR_NB_EDX and datafilefull_TORVATRO must already be set on entry, because
    ''' init_read_files runs only after the binary read.
    ''' </summary>
    Public Function read_CRC_file_to_EBSD(ByVal filefull As String) As EBSD
        ' Scratch variables whose types fix how many bytes each FileGet consumes: Byte reads 1
        ' byte and Single reads 4.
        Dim Reelcpr_ID As Byte, cpr_Spacing As Single
        Dim CR As Byte, LF As Byte, ErrFlag As Single, Recover As Byte
        N_file = FreeFile()

        Dim Phase(,) As Single
        Dim Phi1(,) As Single
        Dim PHI(,) As Single
        Dim phi2(,) As Single
        Dim MAD(,) As Single, BC(,) As Single, bs(,) As Single
        Dim Tintegre(,) As Integer
        Dim Pixel(,,) As Single

        ' Swaps the last three characters of the path for "crc", so "map.cpr" becomes "map.crc".
        datafilefull_TORVATRO = datafilefull_TORVATRO.Substring(0, datafilefull_TORVATRO.Length - 3) & "crc"
        Try


            ' Opens the file for binary, read-only, shared access. On failure a message is shown
            ' and the function returns Nothing before any array is built.
            FileOpen(N_file, datafilefull_TORVATRO, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

        Catch ex As Exception
            Dim dr As DialogResult

            dr = (New MessageBox("TORVATRO didn't find the crc file, it has to be in the same directory than the cpr", False, False, "echec").ShowDialog)
            Exit Function
        End Try

        ' Local arrays are indexed (column, row) and are copied into LEBSD only after the whole
        ' file is read.
        ReDim Tintegre(NbPixX - 1, NbPixY - 1)
        ReDim Pixel(CPR_NB_fields, NbPixX - 1, NbPixY - 1)
        ReDim Phase(NbPixX - 1, NbPixY - 1)
        ReDim Phi1(NbPixX - 1, NbPixY - 1)
        ReDim PHI(NbPixX - 1, NbPixY - 1)
        ReDim phi2(NbPixX - 1, NbPixY - 1)
        ReDim MAD(NbPixX - 1, NbPixY - 1)
        ReDim BC(NbPixX - 1, NbPixY - 1)
        ReDim bs(NbPixX - 1, NbPixY - 1)
        ' on fait une boucle sur tout le fichier, etant donn epar ligne l'operation est rapide.
        ' Mise a jour de la Progress Bar
        debut_PGB("Reading Data", 0, 0)
        Dim N_Col As Integer, n_ligne As Integer, indexpix As Integer
        ' Records are read row by row with columns inside, so the file is taken as row-major; the
        ' progress bar moves once per row.
        For n_ligne = 0 To NbPixY - 1
            active_PGB(n_ligne, NbPixY - 1, 0, 0)
            For N_Col = 0 To NbPixX - 1
                ' The field count minus the EDX fields picks the record layout. The string cases
                ' are converted to numbers when they are compared with this Integer.
                indexpix = CPR_NB_fields - CPR_NB_EDX
                Select Case indexpix
                    ' Layout for 9: a Byte phase, three Single Euler angles, a Single kept as MAD,
                    ' and two Bytes kept as BC and BS. Then two Bytes and one Single are read and
                    ' dropped. That is 25 bytes, after which each EDX field skips 4 more.
                    Case "9"
                        FileGet(N_file, Reelcpr_ID)
                        FileGet(N_file, Phi1(N_Col, n_ligne))
                        FileGet(N_file, PHI(N_Col, n_ligne))
                        FileGet(N_file, phi2(N_Col, n_ligne))
                        FileGet(N_file, cpr_Spacing)
                        FileGet(N_file, CR)
                        FileGet(N_file, LF)
                        FileGet(N_file, Recover)
                        FileGet(N_file, Recover)
                        FileGet(N_file, ErrFlag)
                        Phase(N_Col, n_ligne) = Reelcpr_ID
                        MAD(N_Col, n_ligne) = cpr_Spacing
                        BC(N_Col, n_ligne) = CR
                        bs(N_Col, n_ligne) = LF

                        For i = 0 To CPR_NB_EDX - 1
                            FileGet(N_file, ErrFlag)
                        Next
                    ' With 12 nothing is read, so the position never moves and every pixel stays
                    ' 0. Any value not listed behaves the same way.
                    Case "12"

                    Case "21"
                        ' Same leading 23 bytes as the 9 layout, then twelve Singles are dropped
                        ' instead of one. That is 69 bytes per pixel plus 4 per EDX field.
                        FileGet(N_file, Reelcpr_ID)
                        FileGet(N_file, Phi1(N_Col, n_ligne))
                        FileGet(N_file, PHI(N_Col, n_ligne))
                        FileGet(N_file, phi2(N_Col, n_ligne))
                        FileGet(N_file, cpr_Spacing)
                        FileGet(N_file, CR)
                        FileGet(N_file, LF)
                        FileGet(N_file, Recover)
                        FileGet(N_file, Recover)
                        FileGet(N_file, ErrFlag)
                        FileGet(N_file, ErrFlag)
                        FileGet(N_file, ErrFlag)
                        FileGet(N_file, ErrFlag)
                        FileGet(N_file, ErrFlag)
                        FileGet(N_file, ErrFlag)
                        FileGet(N_file, ErrFlag)
                        FileGet(N_file, ErrFlag)
                        FileGet(N_file, ErrFlag)
                        FileGet(N_file, ErrFlag)
                        FileGet(N_file, ErrFlag)
                        FileGet(N_file, ErrFlag)
                        Phase(N_Col, n_ligne) = Reelcpr_ID
                        MAD(N_Col, n_ligne) = cpr_Spacing
                        BC(N_Col, n_ligne) = CR
                        bs(N_Col, n_ligne) = LF
                        For i = 0 To CPR_NB_EDX - 1
                            FileGet(N_file, ErrFlag)
                        Next
                End Select

            Next
        Next
        fin_PGB()
        ' The file is closed before init_read_files runs, so the NbPhase, step and header fields
        ' used from here on come after the binary read.
        FileClose(N_file)
        init_read_files(filefull)
        LEBSD.manufacturer = "Oxford Instrument"
        LEBSD.sourcesoftware = "Channel5"
        ' Keeps the previous phases so their colours carry over.
        Dim anciennes_phases As Structure_Phase() = LEBSD.les_phases

        With LEBSD
            .NbpixX = NbPixX
            .NbpixY = NbPixY
            .stepX = StepX
            .stepY = StepY
            .Nbphase = NbPhase
            .DataRotation_EUL1 = le_DataRotation_EUL1
            .DataRotation_EUL2 = le_DataRotation_EUL2
            .DataRotation_EUL3 = le_DataRotation_EUL3
            .Magnification = le_Magnification
            .Coverage = le_Coverage
            .Device = le_Device
            .Tension = le_Tension
            .TiltAngle = le_TiltAngle
            .TiltAxis = le_TiltAxis
            .DetectorOrientationE1 = le_DetectorOrientationE1
            .DetectorOrientationE2 = le_DetectorOrientationE2
            .DetectorOrientationE3 = le_DetectorOrientationE3
            .WorkingDistance = le_WorkingDistance
            .InsertionDistance = le_InsertionDistance
            ReDim .les_phases(NbPhase - 1)


            ' Same phase-grid layout and name padding as the text reader.
            For n1 = 0 To NbPhase - 1
                .les_phases(n1) = New Structure_Phase
                .les_phases(n1).latt_a = DGW_Phases.Rows(0).Cells(n1).Value
                .les_phases(n1).Latt_b = DGW_Phases.Rows(1).Cells(n1).Value
                .les_phases(n1).latt_c = DGW_Phases.Rows(2).Cells(n1).Value
                .les_phases(n1).latt_al = DGW_Phases.Rows(3).Cells(n1).Value
                .les_phases(n1).latt_be = DGW_Phases.Rows(4).Cells(n1).Value
                .les_phases(n1).latt_ga = DGW_Phases.Rows(5).Cells(n1).Value
                .les_phases(n1).Spatial_Grp = DGW_Phases.Rows(6).Cells(n1).Value
                Dim temp_string As String
                temp_string = "phase " & (n1 + 1).ToString
                If Not DGW_Phases.Rows(7).Cells(n1).Value Is Nothing Then
                    temp_string = DGW_Phases.Rows(7).Cells(n1).Value.ToString
                End If
                If temp_string.Length > 30 Then
                    temp_string = temp_string.Substring(0, 30)
                Else
                    For kk = temp_string.Length To 29
                        temp_string = temp_string & " "
                    Next
                End If
                .les_phases(n1).Nom = temp_string
                Try
                    .les_phases(n1).couleur = anciennes_phases(n1).couleur
                Catch ex As Exception

                End Try
            Next

            ReDim .Phase(NbPixX - 1, NbPixY - 1), .Phi1(NbPixX - 1, NbPixY - 1), .Phi0(NbPixX - 1, NbPixY - 1), .Phi2(NbPixX - 1, NbPixY - 1), .MAD(NbPixX - 1, NbPixY - 1), .BC(NbPixX - 1, NbPixY - 1), .BS(NbPixX - 1, NbPixY - 1)
            nbpix = (CDbl(TBoxNbX.Text) * CDbl(TBoxNbY.Text))
            Dim NY As Integer, NX As Integer

            ' nbpix is recomputed from the text boxes, and each flat index maps to column n mod
            ' NbPixX and row n \ NbPixX to copy the local arrays in.
            For n = 0 To nbpix - 1
                NY = Int(n / NbPixX)
                NX = Int(n Mod (NbPixX))

                .Phase(NX, NY) = Phase(NX, NY)
                .Phi1(NX, NY) = Phi1(NX, NY)
                .Phi0(NX, NY) = PHI(NX, NY)
                .Phi2(NX, NY) = phi2(NX, NY)
                .MAD(NX, NY) = MAD(NX, NY)
                .BC(NX, NY) = BC(NX, NY)
                .BS(NX, NY) = bs(NX, NY)
            Next
        End With
        ReDim Tintegre(NbPixX - 1, NbPixY - 1)
        For i = 0 To NbPixX - 1
            For k = 0 To NbPixY - 1
                Tintegre(i, k) = 1
            Next
        Next

        StatusLabel.Text = "File written successfully"

        Return LEBSD

    End Function


End Class
