' Saves the grain-detection and grain-interaction analysis settings to a tab-delimited text file,
' and loads them back. The writer emits two header lines, a version line and an ID line, then one
' setting per line followed by a tab and a quoted label. The reader reads the lines in the same
' fixed order, so adding or reordering a setting needs the same change in both methods. Before any
' setting is loaded, the reader checks the headers, the minimum version and the ID against
' KIKU_CodeID. It writes straight into the shared ANAL_ fields and reports failure through err.
Partial Public Class HR_EBSD
    Inherits Form

#Region "Saving stuff"


    Private Sub HR_EBSD___Write_ANAL(fullpath As String)
        Dim LINE_KIKU As String = ""

        ' The StreamWriter constructor creates the file or overwrites an existing one at this
        ' path.
        Dim WriteStream As New System.IO.StreamWriter(fullpath)

        'Write the version of the programm
        WriteStream.WriteLine("HREBSD")

        'HEADER
        WriteStream.WriteLine("ANALYSIS_INFOS__")

        'DATA
        WriteStream.WriteLine($"{HREBSD_Version.ToString("F0")}")
        ' "R" writes the ID in round-trip form so the reader can test it for exact equality.
        WriteStream.WriteLine($"{KIKU_CodeID.ToString("R")}" & vbTab & "'Code fichier")

        'GRAIN DETECT
        WriteStream.WriteLine($"{ANAL_GrDet___TolAngle.ToString}" & vbTab & "'EBSD_Interface: NUD Grain Tolerance Angle")
        WriteStream.WriteLine($"{ANAL_GrDet___NghbrDet.ToString}" & vbTab & "'EBSD_Interface: CB Neighbors Detection")
        WriteStream.WriteLine($"{ANAL_GrDet___NghbrPix.ToString}" & vbTab & "'EBSD_Interface: CBox Neighbor Pixels")
        WriteStream.WriteLine($"{ANAL_GrDet___ExcluPix.ToString}" & vbTab & "'EBSD_Interface: NUD Exclude Grain of ... pixels")
        WriteStream.WriteLine($"{ANAL_GrDet___BandCont.ToString}" & vbTab & "'EBSD_Interface: CB From Band Contrast")

        'GRAIN INTERA
        WriteStream.WriteLine($"{ANAL_GrInt___From_Ref.ToString}" & vbTab & "'EBSD_Interface: Grain Tolerance Angle")

        ' The label sits between two tabs, so the reader finds the selected item's text as field
        ' 2, after the index (field 0) and the label (field 1).
        WriteStream.WriteLine($"{ANAL_GrInt___RefMethI.ToString}" & vbTab & "'CBox Reference (SelectedItem) -> " & vbTab & ANAL_GrInt___RefMethS)


        WriteStream.WriteLine($"{ANAL_GrInt___From_GOS.ToString}" & vbTab & "'EBSD_Interface: CB From Average (GOS)")
        WriteStream.WriteLine($"{ANAL_GrInt___From_Gsd.ToString}" & vbTab & "'EBSD_Interface: CB GOS/d")
        WriteStream.WriteLine($"{ANAL_GrInt___From_Ori.ToString}" & vbTab & "'EBSD_Interface: CB From Custom Orientations")

        ' The three Euler angles share one line as fields 0, 1 and 2, ahead of the label.
        LINE_KIKU = $"{ANAL_GrInt___Ori_Eul1.ToString}" & vbTab & $"{ANAL_GrInt___Ori_Eul2.ToString}" & vbTab & $"{ANAL_GrInt___Ori_Eul3.ToString}"
        WriteStream.WriteLine($"{LINE_KIKU.ToString}" & vbTab & "'EBSD_Interface: NUD Phi1, Phi, Phi2")

        WriteStream.Close()
    End Sub
    ''' <summary>
    ''' err stays True unless every line below parses, so callers must check it before trusting the
    ''' ANAL_ fields.
    ''' </summary>
    Private Sub HR_EBSD___Read_ANAL(fullpath As String, ByRef err As Boolean)
        Dim lineSplit As String()
        err = True

        'Read the configuration and store it as local variable
        Dim FileU As Integer = FreeFile()

        Dim ReadStream As New System.IO.StreamReader(fullpath)
        Try
            ' Splitting on tabs with empty entries removed leaves the value as field 0 and ignores
            ' the label. A missing line (ReadLine returns Nothing) or a blank line throws, and the
            ' Catch handles it.
            lineSplit = ReadStream.ReadLine.Split({ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            If lineSplit(0) <> "HREBSD" Then
                MsgBox___Fail_OK($"ANALYSIS FILE: The header [#1] is not ""HREBSD"".")
                ReadStream.Close()

                Exit Sub
            End If


            lineSplit = ReadStream.ReadLine.Split({ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            If lineSplit(0) <> "ANALYSIS_INFOS__" Then
                MsgBox___Fail_OK($"ANALYSIS FILE: The header [#2] is not ""ANALYSIS_INFOS__"".")
                ReadStream.Close()

                Exit Sub
            End If

            lineSplit = ReadStream.ReadLine.Split({ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ' Files whose version number is below the oldest supported version are rejected before
            ' any setting is read.
            If CSng(lineSplit(0)) < HREBSD_Version_OldestSupp Then
                MsgBox___Fail_OK($"ANALYSIS FILE: This version (""{lineSplit(0)}"") is no longer supported.")
                ReadStream.Close()

                Exit Sub
            End If

            'This part needs a file based on pattern number ID: ID must be the same
            lineSplit = ReadStream.ReadLine.Split({ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ' A stored ID of 0 passes for any data. For example, 0 is accepted, but 12345 is
            ' rejected when KIKU_CodeID is 678.
            If CSng(lineSplit(0)) <> KIKU_CodeID And CDbl(lineSplit(0)) <> 0 Then
                MsgBox___Fail_OK($"ANALYSIS FILE: Not associated to the opened data. Read file ID: ""{lineSplit(0)}"" / Exepected: ""{KIKU_CodeID.ToString}"".")
                ReadStream.Close()

                Exit Sub
            End If

            ' Fields are assigned as they are parsed, so a failure part-way leaves the earlier
            ' ANAL_ values already overwritten while err stays True.
            lineSplit = ReadStream.ReadLine.Split({ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ANAL_GrDet___TolAngle = CSng(lineSplit(0))

            lineSplit = ReadStream.ReadLine.Split({ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ANAL_GrDet___NghbrDet = CInt(lineSplit(0))

            lineSplit = ReadStream.ReadLine.Split({ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ANAL_GrDet___NghbrPix = CInt(lineSplit(0))

            lineSplit = ReadStream.ReadLine.Split({ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ANAL_GrDet___ExcluPix = CInt(lineSplit(0))

            lineSplit = ReadStream.ReadLine.Split({ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ANAL_GrDet___BandCont = CInt(lineSplit(0))

            lineSplit = ReadStream.ReadLine.Split({ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ANAL_GrInt___From_Ref = CInt(lineSplit(0))

            lineSplit = ReadStream.ReadLine.Split({ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ANAL_GrInt___RefMethI = CInt(lineSplit(0))
            ' Field 2 is the selected item text written after the label.
            ANAL_GrInt___RefMethS = CStr(lineSplit(2))

            lineSplit = ReadStream.ReadLine.Split({ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ANAL_GrInt___From_GOS = CInt(lineSplit(0))

            lineSplit = ReadStream.ReadLine.Split({ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ANAL_GrInt___From_Gsd = CInt(lineSplit(0))

            lineSplit = ReadStream.ReadLine.Split({ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ANAL_GrInt___From_Ori = CInt(lineSplit(0))

            lineSplit = ReadStream.ReadLine.Split({ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
            ANAL_GrInt___Ori_Eul1 = CSng(lineSplit(0))
            ANAL_GrInt___Ori_Eul2 = CSng(lineSplit(1))
            ANAL_GrInt___Ori_Eul3 = CSng(lineSplit(2))

            ReadStream.Close()

            ' Reached only after all settings have been read.
            err = False
        Catch ex As Exception
            ' Conversion errors and short files both end here, and the user is shown one generic
            ' message.
            err = True
            FileClose(FileU)
            ReadStream.Close()

            MsgBox___Fail_OK($"ANALYSIS FILE: an error occured while reading.")

            Exit Sub
        End Try

    End Sub
#End Region

End Class
