' Reads an EBSD map from a delimited text file or a CTF file into the form's LEBSD object. Both
' functions follow the same path: after init_read_files, they skip LimNbLigne header lines and
' split each data line by the chosen separator. They store the columns picked by the NUD controls
' as strings in tablePixels, then copy that table into LEBSD's x-by-y arrays, with phase lattice
' data taken from DGW_Phases. State is shared through form fields such as nbpix, NbPixX, NbPixY,
' nbcol, separator and tablePixels. The CTF variant also reports progress, turns decimal commas
' into dots, checks phase numbers against the header and can apply a fixed 180° rotation to every
' orientation.
Imports System.IO

Partial Public Class EBSD_Imports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns Me.LEBSD after a full read. If a data line is empty, it shows a dialog and leaves
    ''' through Exit Function, so LEBSD is not returned.
    ''' </summary>
    Public Function read_TXT_file_to_EBSD(ByVal filefull As String) As EBSD

        init_read_files(filefull)

        Dim p_phase As String = ""
        Dim p_phi1 As String = ""
        Dim p_phit As String = ""
        Dim p_phi2 As String = ""
        Dim p_mad As String = ""
        Dim p_BC As String = ""
        Dim p_BS As String = ""

        Dim file As System.IO.StreamReader
        file = New System.IO.StreamReader(filefull)

        Dim tbmask(,) As Integer
        ' Skips the header so that the first ReadLine in the pixel loop lands on the first data
        ' line.
        For i = 1 To LimNbLigne
            sline = file.ReadLine()
        Next
        ' The table is emptied and its seven columns are rebuilt in a fixed order. Rows.Add below
        ' fills them by position, while later code reads them by name.
        tablePixels.Columns.Clear()
        tablePixels.Clear()

        tablePixels.Columns.Add("PHASES")
        tablePixels.Columns.Add("PHI1")
        tablePixels.Columns.Add("PHI")
        tablePixels.Columns.Add("PHI2")
        tablePixels.Columns.Add("MAD")
        tablePixels.Columns.Add("BC")
        tablePixels.Columns.Add("BS")

        If hexaflag Then
            ' On a hexagonal grid every second row is one pixel shorter, so the file holds NbX*NbY
            ' - NbY\2 lines. Example: 5 x 4 gives 20 - 2 = 18 lines.
            Me.nbpix = CInt(TBoxNbX.Text) * CInt(TBoxNbY.Text) - (CInt(TBoxNbY.Text) \ 2)
        End If

        debut_PGB("Importing Data", 0, 0)

        For i = 0 To nbpix - 1

            If hexaflag Then
                ' After each pair of rows (NbPixX + NbPixX - 1 lines), the previous pixel's
                ' values, still held in the p_ variables, are added once more. This pads the short
                ' row to NbPixX entries. Example: with NbPixX = 5 this happens at i = 9 and i =
                ' 18.
                If i Mod (NbPixX * 2 - 1) = 0 And i > 0 Then
                    tablePixels.Rows.Add(p_phase, p_phi1, p_phit, p_phi2, p_mad, p_BC, p_BS)
                End If
            End If
            sline = file.ReadLine()
            sline = Trim(sline)

            ' An empty line before nbpix lines have been read means the file is shorter than the
            ' header claims.
            If sline = "" Then
                Dim text As String = "It seems that the number of rows does not corresponds to the number indicated in the header."
                Dim msgboxreturn As Windows.Forms.DialogResult

                Dim titlemsg As String = "echec"
                Dim DispError As Boolean = False
                Dim Cancelled As Boolean = False
                Dim New_file As MessageBox = New MessageBox(text, DispError, Cancelled, titlemsg)
                msgboxreturn = New_file.ShowDialog()
                Exit Function
            End If

            ' Removes a trailing separator so that Split does not yield an extra empty field.
            ' Example: "1;2;3;" would split into 4 parts and fail the nbcol check.
            If Mid(sline, sline.Length, 1) = Me.separator Then
                sline = Mid(sline, 1, sline.Length - 1)
            End If
            If Me.separator = " " Then
                Engt = sline
                Rempl()
                sline = Resu
            End If

            ' The line must split into exactly nbcol fields. Otherwise the loop stops and only the
            ' rows read so far are kept.
            Dim str() As String = sline.Split(CChar(Me.separator)) 'tableau permettant de lire une donnée de la ligne
            Me.ilen = str.Length  ' longeur de la ligne
            If ilen <> nbcol Then
                Msg = "On line " & i + 1 + Me.LimNbLigne & " : Columns can not be detected, please check the separator"
                MsgBox(Msg, , title)
                Exit For
            End If

            ' Each field defaults to "0". A NUD value of 0 means the column is absent. Any other
            ' value is a 1-based column number, so NUDEuler1 = 2 reads str(1).
            p_phase = "0"
            p_phi1 = "0"
            p_phit = "0"
            p_phi2 = "0"
            p_mad = "0"
            p_BC = "0"
            p_BS = "0"
            If Me.NUDPhase.Value <> 0 Then
                p_phase = str(Me.NUDPhase.Value - 1)
            End If
            If Me.NUDEuler1.Value <> 0 Then
                p_phi1 = str(Me.NUDEuler1.Value - 1)
            End If
            If Me.NUDEuler2.Value <> 0 Then
                p_phit = str(Me.NUDEuler2.Value - 1)
            End If
            If Me.NUDEuler3.Value <> 0 Then
                p_phi2 = str(Me.NUDEuler3.Value - 1)
            End If
            If Me.NUDMAD.Value <> 0 Then
                p_mad = str(Me.NUDMAD.Value - 1)
            End If
            If Me.NUDBC.Value <> 0 Then
                p_BC = str(Me.NUDBC.Value - 1)
            End If
            If Me.NUDBS.Value <> 0 Then
                p_BS = str(Me.NUDBS.Value - 1)
            End If
            ' Pixels whose phase text is exactly "0" get all their other values zeroed. A phase
            ' written as "0.0" would not match.
            If p_phase = "0" Then
                p_phi1 = "0"
                p_phit = "0"
                p_phi2 = "0"
                p_mad = "0"
                p_BC = "0"
                p_BS = "0"
            End If
            ' Converts degrees to radians through Single and stores the result back as text.
            ' Example: 90 becomes about 1.5708.
            If Me.RdBtonDegre.Checked Then
                Dim tot As Double
                tot = CSng(p_phi1) * Math.PI / 180.0#
                p_phi1 = tot.ToString
                tot = CSng(p_phit) * Math.PI / 180.0#
                p_phit = tot.ToString
                tot = CSng(p_phi2) * Math.PI / 180.0#
                p_phi2 = tot.ToString

            End If
            tablePixels.Rows.Add(p_phase, p_phi1, p_phit, p_phi2, p_mad, p_BC, p_BS)

        Next

        ' In Y-first order the file lists pixels column by column. Output index i takes the source
        ' row rang = x*NbPixY + y, where x = i Mod NbPixX and y = i \ NbPixX. Example: with NbPixX
        ' = 3 and NbPixY = 2, i = 4 gives x = 1, y = 1 and rang = 3.
        If Me.RB_button_Y_first.Checked Then
            Dim ypix As Integer, xpix As Integer
            Dim celltext(nbpix - 1) As String
            Dim rang As Integer
            Me.tablePixelsYfirst.Columns.Clear()
            Me.tablePixelsYfirst.Clear()

            Me.tablePixelsYfirst.Columns.Add("PHASES")
            Me.tablePixelsYfirst.Columns.Add("PHI1")
            Me.tablePixelsYfirst.Columns.Add("PHI")
            Me.tablePixelsYfirst.Columns.Add("PHI2")
            Me.tablePixelsYfirst.Columns.Add("MAD")
            Me.tablePixelsYfirst.Columns.Add("BC")
            Me.tablePixelsYfirst.Columns.Add("BS")

            For i As Integer = 0 To nbpix - 1
                'array du nbpx

                ypix = Int(i / NbPixX)
                xpix = Int(i Mod NbPixX)
                rang = xpix * NbPixY + ypix
                ' Rows.Add() returns the new empty row, and the source row's values are copied
                ' into it.
                Me.tablePixelsYfirst.Rows.Add.ItemArray = tablePixels.Rows(rang).ItemArray
            Next

            ' tablePixels is rebuilt from the reordered copy, so the code below only has to read
            ' tablePixels, whichever order was chosen.
            tablePixels.Columns.Clear()
            tablePixels.Clear()

            tablePixels.Columns.Add("PHASES")
            tablePixels.Columns.Add("PHI1")
            tablePixels.Columns.Add("PHI")
            tablePixels.Columns.Add("PHI2")
            tablePixels.Columns.Add("MAD")
            tablePixels.Columns.Add("BC")
            tablePixels.Columns.Add("BS")

            For i As Integer = 0 To nbpix - 1

                tablePixels.Rows.Add()
                tablePixels.Rows(i).ItemArray = tablePixelsYfirst.Rows(i).ItemArray
            Next


        End If

        ' With an even NbPixY, the padding for the last short row falls at i = nbpix, which the
        ' loop never reaches, so it is added here. Example: 5 x 4 gives 18 lines + 1 padding in
        ' the loop + 1 here = 20.
        If hexaflag And NbPixY Mod 2 = 0 Then
            tablePixels.Rows.Add(p_phase, p_phi1, p_phit, p_phi2, p_mad, p_BC, p_BS)
        End If


        ' FileInfo.Delete does nothing when the file does not exist.
        Dim fichier As New System.IO.FileInfo(FileDeSortie)
        fichier.Delete()

        With LEBSD

            .NbpixX = Me.NbPixX
            .NbpixY = Me.NbPixY
            .stepX = Me.StepX
            .stepY = Me.StepY

            .Nbphase = NbPhase

            .DataRotation_EUL1 = Me.le_DataRotation_EUL1
            .DataRotation_EUL2 = Me.le_DataRotation_EUL2
            .DataRotation_EUL3 = Me.le_DataRotation_EUL3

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

            ' The previous phase array is kept so that each phase can keep its colour by index.
            Dim anciennes_phases As Structure_Phase() = .les_phases
            ReDim .les_phases(NbPhase - 1)
            For k As Integer = 0 To NbPhase - 1
                .les_phases(k) = New Structure_Phase
                ' DGW_Phases holds one column per phase. Rows 0 to 5 hold the lattice lengths and
                ' angles, row 6 the space group and row 7 an optional name.
                .les_phases(k).latt_a = CSng(DGW_Phases.Rows(0).Cells(k).Value)
                .les_phases(k).Latt_b = CSng(DGW_Phases.Rows(1).Cells(k).Value)
                .les_phases(k).latt_c = CSng(DGW_Phases.Rows(2).Cells(k).Value)
                .les_phases(k).latt_al = CSng(DGW_Phases.Rows(3).Cells(k).Value)
                .les_phases(k).latt_be = CSng(DGW_Phases.Rows(4).Cells(k).Value)
                .les_phases(k).latt_ga = CSng(DGW_Phases.Rows(5).Cells(k).Value)
                .les_phases(k).Spatial_Grp = CInt(DGW_Phases.Rows(6).Cells(k).Value)
                Dim phasename As String = "phase " & (k + 1).ToString
                If DGW_Phases.Rows(7).Cells(k).Value IsNot Nothing Then
                    phasename = DGW_Phases.Rows(7).Cells(k).Value.ToString
                End If

                ' Names are padded with spaces to 30 characters. Names longer than 30 are cut to
                ' 30 characters.
                If phasename.Length > 30 Then
                    phasename = phasename.Substring(0, 30)
                Else
                    For t As Integer = phasename.Length To 29
                        phasename = phasename & " "
                    Next
                End If
                .les_phases(k).Nom = phasename
                Try
                    ' The empty Catch covers an old array that is Nothing or shorter than NbPhase;
                    ' the colour is then left unset.
                    .les_phases(k).couleur = anciennes_phases(k).couleur
                Catch ex As Exception
                End Try

            Next
            ' The arrays are indexed (x, y) and sized from NbPixX and NbPixY, not from the row
            ' count of the table.
            ReDim .Phase(NbPixX - 1, NbPixY - 1), .Phi1(NbPixX - 1, NbPixY - 1)
            ReDim .Phi0(NbPixX - 1, NbPixY - 1), .Phi2(NbPixX - 1, NbPixY - 1)
            ReDim .MAD(NbPixX - 1, NbPixY - 1), .BC(NbPixX - 1, NbPixY - 1)
            ReDim .BS(NbPixX - 1, NbPixY - 1)

            ' nbpix is reset to the full NbX*NbY, because the hexagonal padding rows have filled
            ' the table up to that count. Math.Min keeps the loops inside the table if reading
            ' stopped early.
            nbpix = CInt(CDbl(TBoxNbX.Text) * CDbl(TBoxNbY.Text))

            Dim ypix As Integer, xpix As Integer

            For i As Integer = 0 To Math.Min(nbpix, tablePixels.Rows.Count) - 1
                'array du nbpx
                ypix = Int(i / NbPixX)
                xpix = Int(i Mod NbPixX)
                ' Columns added by name alone hold strings, so each value is converted with CSng.
                .Phase(xpix, ypix) = CSng(tablePixels.Rows(i)("PHASES"))
            Next

            For i As Integer = 0 To Math.Min(nbpix, tablePixels.Rows.Count) - 1
                'array du nbpx
                ypix = Int(i / NbPixX)
                xpix = Int(i Mod NbPixX)

                .Phi1(xpix, ypix) = CSng(tablePixels.Rows(i)("PHI1"))
                .Phi0(xpix, ypix) = CSng(tablePixels.Rows(i)("PHI"))
                .Phi2(xpix, ypix) = CSng(tablePixels.Rows(i)("PHI2"))
                .MAD(xpix, ypix) = CSng(tablePixels.Rows(i)("MAD"))
                .BC(xpix, ypix) = CSng(tablePixels.Rows(i)("BC"))
                .BS(xpix, ypix) = CSng(tablePixels.Rows(i)("BS"))
            Next
        End With

        ReDim tbmask(NbPixX - 1, NbPixY - 1)
        For i As Integer = 0 To Me.NbPixX - 1
            For j As Integer = 0 To Me.NbPixY - 1
                tbmask(i, j) = 1
            Next
        Next
        file.Close()

        ' The status message is set only on this path, after a complete read.
        Me.StatusLabel.Text = "File written successfully"
        Return Me.LEBSD
    End Function

    ''' <summary>
    ''' Same flow as the text reader. Differences: it updates the progress bar, replaces commas with
    ''' dots, does not zero phase-0 pixels, labels the result with the file name and a ctf source,
    ''' rejects phase numbers above NbPhase and can rotate every orientation.
    ''' </summary>
    Public Function read_CTF_file_to_EBSD(ByVal filefull As String) As EBSD

        init_read_files(filefull)

        Dim p_phase As String = ""
        Dim p_phi1 As String = ""
        Dim p_phit As String = ""
        Dim p_phi2 As String = ""
        Dim p_mad As String = ""
        Dim p_BC As String = ""
        Dim p_BS As String = ""

        Dim file As System.IO.StreamReader
        file = New System.IO.StreamReader(filefull)

        Dim tbmask(,) As Integer
        For i = 1 To LimNbLigne
            sline = file.ReadLine()
        Next
        tablePixels.Columns.Clear()
        tablePixels.Clear()

        tablePixels.Columns.Add("PHASES")
        tablePixels.Columns.Add("PHI1")
        tablePixels.Columns.Add("PHI")
        tablePixels.Columns.Add("PHI2")
        tablePixels.Columns.Add("MAD")
        tablePixels.Columns.Add("BC")
        tablePixels.Columns.Add("BS")

        If hexaflag Then
            Me.nbpix = CInt(TBoxNbX.Text) * CInt(TBoxNbY.Text) - (CInt(TBoxNbY.Text) \ 2)
        End If

        debut_PGB("Importing Data", 0, 0)

        For i = 0 To nbpix - 1

            ' Advances the progress bar started by debut_PGB; fin_PGB closes it after the loop.
            active_PGB(i, nbpix, 0, 0)
            If hexaflag Then
                If i Mod (NbPixX * 2 - 1) = 0 And i > 0 Then
                    tablePixels.Rows.Add(p_phase, p_phi1, p_phit, p_phi2, p_mad, p_BC, p_BS)
                End If
            End If
            sline = file.ReadLine()
            sline = Trim(sline)

            If sline = "" Then
                Dim text As String = "It seems that the number of rows does not corresponds to the number indicated in the header."
                Dim msgboxreturn As Windows.Forms.DialogResult

                Dim titlemsg As String = "echec"
                Dim DispError As Boolean = False
                Dim Cancelled As Boolean = False
                Dim New_file As MessageBox = New MessageBox(text, DispError, Cancelled, titlemsg)
                msgboxreturn = New_file.ShowDialog()
                Exit Function
            End If

            If Mid(sline, sline.Length, 1) = Me.separator Then
                sline = Mid(sline, 1, sline.Length - 1)
            End If
            If Me.separator = " " Then
                Engt = sline
                Rempl()
                sline = Resu
            End If

            ' Decimal commas are turned into dots before splitting. This means a comma cannot
            ' serve as the separator here. A line whose only comma is its first character is left
            ' unchanged, because the test is IndexOf > 0.
            If sline.IndexOf(",") > 0 Then
                sline = sline.Replace(",", ".")
            End If
            Dim str() As String = sline.Split(CChar(Me.separator)) 'tableau permettant de lire une donnée de la ligne
            Me.ilen = str.Length  ' longeur de la ligne
            If ilen <> nbcol Then
                Msg = "On line " & i + 1 + Me.LimNbLigne & " : Columns can not be detected, please check the separator"
                MsgBox(Msg, , title)
                Exit For
            End If

            p_phase = "0"
            p_phi1 = "0"
            p_phit = "0"
            p_phi2 = "0"
            p_mad = "0"
            p_BC = "0"
            p_BS = "0"
            If Me.NUDPhase.Value <> 0 Then
                p_phase = str(Me.NUDPhase.Value - 1)
            End If
            If Me.NUDEuler1.Value <> 0 Then
                p_phi1 = str(Me.NUDEuler1.Value - 1)
            End If
            If Me.NUDEuler2.Value <> 0 Then
                p_phit = str(Me.NUDEuler2.Value - 1)
            End If
            If Me.NUDEuler3.Value <> 0 Then
                p_phi2 = str(Me.NUDEuler3.Value - 1)
            End If
            If Me.NUDMAD.Value <> 0 Then
                p_mad = str(Me.NUDMAD.Value - 1)
            End If
            If Me.NUDBC.Value <> 0 Then
                p_BC = str(Me.NUDBC.Value - 1)
            End If
            If Me.NUDBS.Value <> 0 Then
                p_BS = str(Me.NUDBS.Value - 1)
            End If

            If Me.RdBtonDegre.Checked Then
                Dim tot As Double
                tot = CSng(p_phi1) * Math.PI / 180.0#
                p_phi1 = tot.ToString
                tot = CSng(p_phit) * Math.PI / 180.0#
                p_phit = tot.ToString
                tot = CSng(p_phi2) * Math.PI / 180.0#
                p_phi2 = tot.ToString

            End If
            tablePixels.Rows.Add(p_phase, p_phi1, p_phit, p_phi2, p_mad, p_BC, p_BS)

        Next
        fin_PGB()



        ' Same final padding rule for even NbPixY as in the text reader.
        If hexaflag And NbPixY Mod 2 = 0 Then
            tablePixels.Rows.Add(p_phase, p_phi1, p_phit, p_phi2, p_mad, p_BC, p_BS)
        End If

        Dim fichier As New System.IO.FileInfo(FileDeSortie)
        fichier.Delete()
        Me.LEBSD.manufacturer = "Oxford Instruments"
        Me.LEBSD.sourcesoftware = "ctf"
        With LEBSD
            ' Only the file name is kept, without its directory.
            .Project_label = IO.Path.GetFileName(filefull)
            .NbpixX = Me.NbPixX
            .NbpixY = Me.NbPixY
            .stepX = Me.StepX
            .stepY = Me.StepY

            .Nbphase = NbPhase

            .DataRotation_EUL1 = Me.le_DataRotation_EUL1
            .DataRotation_EUL2 = Me.le_DataRotation_EUL2
            .DataRotation_EUL3 = Me.le_DataRotation_EUL3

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

            Dim anciennes_phases As Structure_Phase() = .les_phases
            ReDim .les_phases(NbPhase - 1)
            For k As Integer = 0 To NbPhase - 1
                .les_phases(k) = New Structure_Phase
                .les_phases(k).latt_a = CSng(DGW_Phases.Rows(0).Cells(k).Value)
                .les_phases(k).Latt_b = CSng(DGW_Phases.Rows(1).Cells(k).Value)
                .les_phases(k).latt_c = CSng(DGW_Phases.Rows(2).Cells(k).Value)
                .les_phases(k).latt_al = CSng(DGW_Phases.Rows(3).Cells(k).Value)
                .les_phases(k).latt_be = CSng(DGW_Phases.Rows(4).Cells(k).Value)
                .les_phases(k).latt_ga = CSng(DGW_Phases.Rows(5).Cells(k).Value)
                .les_phases(k).Spatial_Grp = CInt(DGW_Phases.Rows(6).Cells(k).Value)
                Dim phasename As String = "phase " & (k + 1).ToString
                If DGW_Phases.Rows(7).Cells(k).Value IsNot Nothing Then
                    phasename = DGW_Phases.Rows(7).Cells(k).Value.ToString
                End If
                ' The same 30-character pad-or-cut rule for phase names as in the text reader.
                If phasename.Length > 30 Then
                    phasename = phasename.Substring(0, 30)
                Else
                    For t As Integer = phasename.Length To 29
                        phasename = phasename & " "
                    Next
                End If
                .les_phases(k).Nom = phasename
                Try
                    .les_phases(k).couleur = anciennes_phases(k).couleur
                Catch ex As Exception
                End Try
            Next
            ReDim .Phase(NbPixX - 1, NbPixY - 1), .Phi1(NbPixX - 1, NbPixY - 1)
            ReDim .Phi0(NbPixX - 1, NbPixY - 1), .Phi2(NbPixX - 1, NbPixY - 1)
            ReDim .MAD(NbPixX - 1, NbPixY - 1), .BC(NbPixX - 1, NbPixY - 1)
            ReDim .BS(NbPixX - 1, NbPixY - 1)

            nbpix = CInt(CDbl(TBoxNbX.Text) * CDbl(TBoxNbY.Text))

            Dim ypix As Integer, xpix As Integer

            For i As Integer = 0 To Math.Min(nbpix, tablePixels.Rows.Count) - 1
                'array du nbpx
                ypix = Int(i / NbPixX)
                xpix = Int(i Mod NbPixX)
                .Phase(xpix, ypix) = CSng(tablePixels.Rows(i)("PHASES"))
                ' Phase 0 passes this check; any number above NbPhase stops the import before the
                ' orientations are copied. Example: with NbPhase = 2, a pixel labelled 3 stops it.
                If .Phase(xpix, ypix) > NbPhase Then
                    Dim text As String = "At least one point is labelled as phase " & .Phase(xpix, ypix).ToString & ", which is not defined in the header of your ctf file." & vbCrLf & "How should I read this file ?"
                    Dim msgboxreturn As Windows.Forms.DialogResult

                    Dim titlemsg As String = "echec"
                    Dim DispError As Boolean = False
                    Dim Cancelled As Boolean = False
                    Dim New_file As MessageBox = New MessageBox(text, DispError, Cancelled, titlemsg)
                    msgboxreturn = New_file.ShowDialog()
                    Exit Function
                End If
            Next

            For i As Integer = 0 To Math.Min(nbpix, tablePixels.Rows.Count) - 1
                'array du nbpx
                ypix = Int(i / NbPixX)
                xpix = Int(i Mod NbPixX)
                .Phi1(xpix, ypix) = CSng(tablePixels.Rows(i)("PHI1"))
                .Phi0(xpix, ypix) = CSng(tablePixels.Rows(i)("PHI"))
                .Phi2(xpix, ypix) = CSng(tablePixels.Rows(i)("PHI2"))
                .MAD(xpix, ypix) = CSng(tablePixels.Rows(i)("MAD"))
                .BC(xpix, ypix) = CSng(tablePixels.Rows(i)("BC"))
                .BS(xpix, ypix) = CSng(tablePixels.Rows(i)("BS"))
            Next

            ' Rotates every pixel's orientation by a fixed 180° about the x axis. The axis is
            ' normalised first; for (1, 0, 0) this leaves it unchanged.
            If CB_default_rot.Checked = True Then
                Dim angl, ex, ey, ez As Single
                Dim mat1(2, 2), mat2(2, 2), mat3(2, 2) As Single
                angl = 180.0#
                ex = 1.0#
                ey = 0.0#
                ez = 0.0#
                Dim nn As Single
                nn = Math.Sqrt(ex * ex + ey * ey + ez * ez)
                ex = ex / nn
                ey = ey / nn
                ez = ez / nn
                ' Skips the matrix work when the angle is effectively zero.
                If Math.Abs(angl) > 0.000001 Then
                    Dim teta As Single
                    Dim element As ModulepublicDeclarations.TripletEuler

                    teta = angl * Math.PI / 180.0#
                    mat1 = ROTW(ex, ey, ez, teta)
                    Dim i, j, k As Integer
                    For i = 0 To .NbpixX - 1
                        For j = 0 To .NbpixY - 1
                            ' Every pixel is rotated, including phase-0 ones. Their Euler angles
                            ' are passed to EULER in whatever unit the Phi arrays hold.
                            mat3 = EULER(.Phi1(i, j), .Phi0(i, j), .Phi2(i, j))
                            For x As Integer = 0 To 2
                                For y As Integer = 0 To 2
                                    mat2(x, y) = 0.0#
                                    For z As Integer = 0 To 2
                                        ' Computes mat2 = mat1 · mat3ᵀ, because mat3 is indexed
                                        ' (y, z) rather than (z, y).
                                        mat2(x, y) = mat2(x, y) + mat1(x, z) * mat3(y, z)
                                    Next z
                                Next y
                            Next x
                            ' MatToEul turns the product back into three Euler angles, which
                            ' overwrite the pixel's values in place.
                            element = MatToEul(mat2)
                            .Phi1(i, j) = element.fi1
                            .Phi0(i, j) = element.fi
                            .Phi2(i, j) = element.fi2
                        Next j
                    Next i
                End If
            End If

        End With

        ReDim tbmask(NbPixX - 1, NbPixY - 1)
        For i As Integer = 0 To Me.NbPixX - 1
            For j As Integer = 0 To Me.NbPixY - 1
                tbmask(i, j) = 1
            Next
        Next
        ' The reader is closed only on this full-success path.
        file.Close()

        Me.StatusLabel.Text = "File written successfully"
        Return Me.LEBSD
    End Function
End Class
