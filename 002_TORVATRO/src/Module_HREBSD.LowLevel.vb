' Loads a binary DIC measurement result file into the form's per-pixel maps, and writes a text
' header for a background correction setup. The reader first checks, in order, two fixed text
' signatures, a minimum version, a file ID tied to the currently open map file, and the map width
' and height. Only after all of these pass does it read a fixed sequence of 2D Single arrays, each
' sized to the current map, recomputing every map's min and max and clearing its unit. The file
' has no field tags, so the reads must follow the writer's layout exactly. One optional block of
' six maps is present only for two initial-guess method tags. The writer emits its header lines
' and then hands the same stream to the shared filtering and mask writer.
Partial Public Class HR_EBSD
    Inherits Form


    'IGNC___________________________________________________________________________

    'FMCC / FTCC_____________________________________________________________________



    Private Sub HR_EBSD___Read_DICM(fullpath As String, ByRef err As Boolean)
        ' err starts True, so every early exit reports failure to the caller, as does an exception
        ' passed on from the Catch; only the normal end sets it to False.
        err = True

        Dim matrix_Pass(2, 2) As Single

        Dim tchar As Char

        Dim ff As Integer

        ' FreeFile gives an unused file number; in binary mode each FileGet reads at the current
        ' position and advances past what it read, so the order of reads below is the file layout.
        ff = FreeFile()
        FileOpen(ff, fullpath, OpenMode.Binary)
        Try

        Dim tstring As String
        tstring = ""
        ' The six characters are read one at a time and compared with the first signature; on a
        ' mismatch the text found is shown, the file is closed and the method returns with err
        ' still True.
        For i = 0 To 5
            FileGet(ff, tchar)
            tstring = tstring + tchar
        Next
        If tstring <> "HREBSD" Then
            MsgBox___Fail_OK("DICM FILE: This is not a result file." & vbCrLf & "Header [#1] is """ & tstring & """ instead of ""HREBSD"".")
            FileClose(ff)
            Exit Sub
        End If

        tstring = ""
        ' The second signature is 16 characters and is checked the same way, so a file from
        ' another HREBSD writer with a different tag is refused.
        For i = 0 To 15
            FileGet(ff, tchar)
            tstring = tstring + tchar
        Next
        If tstring <> "DIC_MEASURE_FILE" Then
            MsgBox___Fail_OK("DICM FILE: This is not a result file." & vbCrLf & "Header [#1] is """ & tstring & """ instead of ""DIC_MEASURE_FILE"".")
            FileClose(ff)
            Exit Sub
        End If

        Dim tiny_real As Single
        Dim tiny_idx_1, tiny_idx_2 As Integer

        ' The version is read as an Integer; files older than HREBSD_Version_OldestSupp are
        ' refused, while any newer or equal version is accepted with no upper limit.
        FileGet(ff, tiny_idx_1)
        If tiny_idx_1 < HREBSD_Version_OldestSupp Then
            MsgBox___Fail_OK("DICM FILE: obsolete." & vbCrLf & "Version """ & tiny_idx_1.ToString & """ is no longer supported.")
            FileClose(ff)
            Exit Sub
        End If

        FileGet(ff, tiny_real)
        ' The ID is a Single and is accepted if it equals lo_EBSD.lecodefichier or is exactly 0,
        ' so a file storing 0 passes for any open file; for example, a stored 0 with an expected
        ' 12345 is still accepted.
        If tiny_real <> lo_EBSD.lecodefichier And tiny_real <> 0 Then
            MsgBox___Fail_OK("DICM FILE: not associated with the opened *" & Ext_KIKU & " file." & vbCrLf & "Read ID: """ & tiny_real.ToString & """ / Expected: """ & lo_EBSD.lecodefichier.ToString & """.")
            FileClose(ff)
            Exit Sub
        End If

        ' Width is read before height, and both must equal the current map; this guarantees that
        ' the ReDims below match the arrays stored in the file.
        FileGet(ff, tiny_idx_1)
        FileGet(ff, tiny_idx_2)
        If tiny_idx_1 <> Me.Map_NbpixX Or tiny_idx_2 <> Me.Map_NbpixY Then
            MsgBox___Fail_OK("DICM FILE: wrong map size.")
            FileClose(ff)
            Exit Sub
        End If

        Dim NbpixX As Integer = Me.Map_NbpixX
        Dim NbpixY As Integer = Me.Map_NbpixY

        ' Each block follows the same pattern: ReDim to the current map size so FileGet reads
        ' exactly NbpixX × NbpixY Singles, then refresh min and max from the new data and clear
        ' the unit. For a 100 × 80 map that is 8000 values per block, and inserting or reordering
        ' a block shifts every later read.
        ReDim Map__ICGN_SR____H11.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map__ICGN_SR____H11.lesdonneesdelamap)
        MinMax_from_Sng2D(Map__ICGN_SR____H11.lesdonneesdelamap, Map__ICGN_SR____H11.leMinDelaMap, Map__ICGN_SR____H11.leMaxDelaMap)
        Map__ICGN_SR____H11.unite = ""

        ReDim Map__ICGN_SR____H12.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map__ICGN_SR____H12.lesdonneesdelamap)
        MinMax_from_Sng2D(Map__ICGN_SR____H12.lesdonneesdelamap, Map__ICGN_SR____H12.leMinDelaMap, Map__ICGN_SR____H12.leMaxDelaMap)
        Map__ICGN_SR____H12.unite = ""

        ReDim Map__ICGN_SR____H13.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map__ICGN_SR____H13.lesdonneesdelamap)
        MinMax_from_Sng2D(Map__ICGN_SR____H13.lesdonneesdelamap, Map__ICGN_SR____H13.leMinDelaMap, Map__ICGN_SR____H13.leMaxDelaMap)
        Map__ICGN_SR____H13.unite = ""

        ReDim Map__ICGN_SR____H21.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map__ICGN_SR____H21.lesdonneesdelamap)
        MinMax_from_Sng2D(Map__ICGN_SR____H21.lesdonneesdelamap, Map__ICGN_SR____H21.leMinDelaMap, Map__ICGN_SR____H21.leMaxDelaMap)
        Map__ICGN_SR____H21.unite = ""

        ReDim Map__ICGN_SR____H22.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map__ICGN_SR____H22.lesdonneesdelamap)
        MinMax_from_Sng2D(Map__ICGN_SR____H22.lesdonneesdelamap, Map__ICGN_SR____H22.leMinDelaMap, Map__ICGN_SR____H22.leMaxDelaMap)
        Map__ICGN_SR____H22.unite = ""

        ReDim Map__ICGN_SR____H23.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map__ICGN_SR____H23.lesdonneesdelamap)
        MinMax_from_Sng2D(Map__ICGN_SR____H23.lesdonneesdelamap, Map__ICGN_SR____H23.leMinDelaMap, Map__ICGN_SR____H23.leMaxDelaMap)
        Map__ICGN_SR____H23.unite = ""

        ReDim Map__ICGN_SR____H31.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map__ICGN_SR____H31.lesdonneesdelamap)
        MinMax_from_Sng2D(Map__ICGN_SR____H31.lesdonneesdelamap, Map__ICGN_SR____H31.leMinDelaMap, Map__ICGN_SR____H31.leMaxDelaMap)
        Map__ICGN_SR____H31.unite = ""

        ReDim Map__ICGN_SR____H32.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map__ICGN_SR____H32.lesdonneesdelamap)
        MinMax_from_Sng2D(Map__ICGN_SR____H32.lesdonneesdelamap, Map__ICGN_SR____H32.leMinDelaMap, Map__ICGN_SR____H32.leMaxDelaMap)
        Map__ICGN_SR____H32.unite = ""

        ' The iteration count is stored as Single like every other map, so it is read into the
        ' same kind of array.
        ReDim Map__ICGN_SR_NbIter.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map__ICGN_SR_NbIter.lesdonneesdelamap)
        MinMax_from_Sng2D(Map__ICGN_SR_NbIter.lesdonneesdelamap, Map__ICGN_SR_NbIter.leMinDelaMap, Map__ICGN_SR_NbIter.leMaxDelaMap)
        Map__ICGN_SR_NbIter.unite = ""

        ReDim Map__ICGN_SR_RsdAvg.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map__ICGN_SR_RsdAvg.lesdonneesdelamap)
        MinMax_from_Sng2D(Map__ICGN_SR_RsdAvg.lesdonneesdelamap, Map__ICGN_SR_RsdAvg.leMinDelaMap, Map__ICGN_SR_RsdAvg.leMaxDelaMap)
        Map__ICGN_SR_RsdAvg.unite = ""

        ReDim Map__ICGN_SR_RsdDev.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map__ICGN_SR_RsdDev.lesdonneesdelamap)
        MinMax_from_Sng2D(Map__ICGN_SR_RsdDev.lesdonneesdelamap, Map__ICGN_SR_RsdDev.leMinDelaMap, Map__ICGN_SR_RsdDev.leMaxDelaMap)
        Map__ICGN_SR_RsdDev.unite = ""

        ' A second group of eight coefficient maps plus two residual maps follows the first group,
        ' in the same H11 to H32 order, so the two groups can be edited in parallel.
        ReDim Map__ICGN_IG____H11.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map__ICGN_IG____H11.lesdonneesdelamap)
        MinMax_from_Sng2D(Map__ICGN_IG____H11.lesdonneesdelamap, Map__ICGN_IG____H11.leMinDelaMap, Map__ICGN_IG____H11.leMaxDelaMap)
        Map__ICGN_IG____H11.unite = ""

        ReDim Map__ICGN_IG____H12.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map__ICGN_IG____H12.lesdonneesdelamap)
        MinMax_from_Sng2D(Map__ICGN_IG____H12.lesdonneesdelamap, Map__ICGN_IG____H12.leMinDelaMap, Map__ICGN_IG____H12.leMaxDelaMap)
        Map__ICGN_IG____H12.unite = ""

        ReDim Map__ICGN_IG____H13.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map__ICGN_IG____H13.lesdonneesdelamap)
        MinMax_from_Sng2D(Map__ICGN_IG____H13.lesdonneesdelamap, Map__ICGN_IG____H13.leMinDelaMap, Map__ICGN_IG____H13.leMaxDelaMap)
        Map__ICGN_IG____H13.unite = ""

        ReDim Map__ICGN_IG____H21.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map__ICGN_IG____H21.lesdonneesdelamap)
        MinMax_from_Sng2D(Map__ICGN_IG____H21.lesdonneesdelamap, Map__ICGN_IG____H21.leMinDelaMap, Map__ICGN_IG____H21.leMaxDelaMap)
        Map__ICGN_IG____H21.unite = ""

        ReDim Map__ICGN_IG____H22.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map__ICGN_IG____H22.lesdonneesdelamap)
        MinMax_from_Sng2D(Map__ICGN_IG____H22.lesdonneesdelamap, Map__ICGN_IG____H22.leMinDelaMap, Map__ICGN_IG____H22.leMaxDelaMap)
        Map__ICGN_IG____H22.unite = ""

        ReDim Map__ICGN_IG____H23.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map__ICGN_IG____H23.lesdonneesdelamap)
        MinMax_from_Sng2D(Map__ICGN_IG____H23.lesdonneesdelamap, Map__ICGN_IG____H23.leMinDelaMap, Map__ICGN_IG____H23.leMaxDelaMap)
        Map__ICGN_IG____H23.unite = ""

        ReDim Map__ICGN_IG____H31.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map__ICGN_IG____H31.lesdonneesdelamap)
        MinMax_from_Sng2D(Map__ICGN_IG____H31.lesdonneesdelamap, Map__ICGN_IG____H31.leMinDelaMap, Map__ICGN_IG____H31.leMaxDelaMap)
        Map__ICGN_IG____H31.unite = ""

        ReDim Map__ICGN_IG____H32.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map__ICGN_IG____H32.lesdonneesdelamap)
        MinMax_from_Sng2D(Map__ICGN_IG____H32.lesdonneesdelamap, Map__ICGN_IG____H32.leMinDelaMap, Map__ICGN_IG____H32.leMaxDelaMap)
        Map__ICGN_IG____H32.unite = ""

        ReDim Map__ICGN_IG_RsdAvg.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map__ICGN_IG_RsdAvg.lesdonneesdelamap)
        MinMax_from_Sng2D(Map__ICGN_IG_RsdAvg.lesdonneesdelamap, Map__ICGN_IG_RsdAvg.leMinDelaMap, Map__ICGN_IG_RsdAvg.leMaxDelaMap)
        Map__ICGN_IG_RsdAvg.unite = ""

        ReDim Map__ICGN_IG_RsdDev.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map__ICGN_IG_RsdDev.lesdonneesdelamap)
        MinMax_from_Sng2D(Map__ICGN_IG_RsdDev.lesdonneesdelamap, Map__ICGN_IG_RsdDev.leMinDelaMap, Map__ICGN_IG_RsdDev.leMaxDelaMap)
        Map__ICGN_IG_RsdDev.unite = ""

        '-------------------------------   matrix in DICM is written TAB_Adv_MatPass_CS1_to_CSd_from_DICM 
        FileGet(ff, TAB_Adv_MatPass_CS1_to_CSd_from_DICM)

        ' These six rotation maps come right after the matrix: three in CSd, then three in CS1,
        ' each in the order W32, W13, W21.
        ReDim Map___W32_IG____CSd.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map___W32_IG____CSd.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___W32_IG____CSd.lesdonneesdelamap, Map___W32_IG____CSd.leMinDelaMap, Map___W32_IG____CSd.leMaxDelaMap)
        Map___W32_IG____CSd.unite = ""

        ReDim Map___W13_IG____CSd.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map___W13_IG____CSd.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___W13_IG____CSd.lesdonneesdelamap, Map___W13_IG____CSd.leMinDelaMap, Map___W13_IG____CSd.leMaxDelaMap)
        Map___W13_IG____CSd.unite = ""

        ReDim Map___W21_IG____CSd.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map___W21_IG____CSd.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___W21_IG____CSd.lesdonneesdelamap, Map___W21_IG____CSd.leMinDelaMap, Map___W21_IG____CSd.leMaxDelaMap)
        Map___W21_IG____CSd.unite = ""

        ReDim Map___W32_IG____CS1.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map___W32_IG____CS1.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___W32_IG____CS1.lesdonneesdelamap, Map___W32_IG____CS1.leMinDelaMap, Map___W32_IG____CS1.leMaxDelaMap)
        Map___W32_IG____CS1.unite = ""

        ReDim Map___W13_IG____CS1.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map___W13_IG____CS1.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___W13_IG____CS1.lesdonneesdelamap, Map___W13_IG____CS1.leMinDelaMap, Map___W13_IG____CS1.leMaxDelaMap)
        Map___W13_IG____CS1.unite = ""

        ReDim Map___W21_IG____CS1.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
        FileGet(ff, Map___W21_IG____CS1.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___W21_IG____CS1.lesdonneesdelamap, Map___W21_IG____CS1.leMinDelaMap, Map___W21_IG____CS1.leMaxDelaMap)
        Map___W21_IG____CS1.unite = ""

        '-------------------------------
        TAB_Adv_IGMethod_from_DICM = ""
        ' The method tag is exactly ten characters read one by one; its value decides whether the
        ' optional block below is present in the file.
        For i = 0 To 9
            FileGet(ff, tchar)
            TAB_Adv_IGMethod_from_DICM = TAB_Adv_IGMethod_from_DICM + tchar
        Next

        ' Only "FFT_FMT_CC" and "FFTCC_ONLY" are followed by the six extra maps, and both read the
        ' same ones; any other tag reads nothing more, and those six maps keep whatever they held
        ' before.
        Select Case TAB_Adv_IGMethod_from_DICM
            Case "FFT_FMT_CC", "FFTCC_ONLY"

                ' The FM maps are read as peak height, rotation and scale, and the FT maps as peak
                ' height, Y shift and then X shift, with Y before X.
                ReDim Map__IGCC_FM__PeakH.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
                FileGet(ff, Map__IGCC_FM__PeakH.lesdonneesdelamap)
                MinMax_from_Sng2D(Map__IGCC_FM__PeakH.lesdonneesdelamap, Map__IGCC_FM__PeakH.leMinDelaMap, Map__IGCC_FM__PeakH.leMaxDelaMap)
                Map__IGCC_FM__PeakH.unite = ""

                ReDim Map__IGCC_FM__RotZd.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
                FileGet(ff, Map__IGCC_FM__RotZd.lesdonneesdelamap)
                MinMax_from_Sng2D(Map__IGCC_FM__RotZd.lesdonneesdelamap, Map__IGCC_FM__RotZd.leMinDelaMap, Map__IGCC_FM__RotZd.leMaxDelaMap)
                Map__IGCC_FM__RotZd.unite = ""

                ReDim Map__IGCC_FM__Scale.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
                FileGet(ff, Map__IGCC_FM__Scale.lesdonneesdelamap)
                MinMax_from_Sng2D(Map__IGCC_FM__Scale.lesdonneesdelamap, Map__IGCC_FM__Scale.leMinDelaMap, Map__IGCC_FM__Scale.leMaxDelaMap)
                Map__IGCC_FM__Scale.unite = ""

                ReDim Map__IGCC_FT__PeakH.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
                FileGet(ff, Map__IGCC_FT__PeakH.lesdonneesdelamap)
                MinMax_from_Sng2D(Map__IGCC_FT__PeakH.lesdonneesdelamap, Map__IGCC_FT__PeakH.leMinDelaMap, Map__IGCC_FT__PeakH.leMaxDelaMap)
                Map__IGCC_FT__PeakH.unite = ""

                ReDim Map__IGCC_FT__ShftY.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
                FileGet(ff, Map__IGCC_FT__ShftY.lesdonneesdelamap)
                MinMax_from_Sng2D(Map__IGCC_FT__ShftY.lesdonneesdelamap, Map__IGCC_FT__ShftY.leMinDelaMap, Map__IGCC_FT__ShftY.leMaxDelaMap)
                Map__IGCC_FT__ShftY.unite = ""

                ReDim Map__IGCC_FT__ShftX.lesdonneesdelamap(NbpixX - 1, NbpixY - 1)
                FileGet(ff, Map__IGCC_FT__ShftX.lesdonneesdelamap)
                MinMax_from_Sng2D(Map__IGCC_FT__ShftX.lesdonneesdelamap, Map__IGCC_FT__ShftX.leMinDelaMap, Map__IGCC_FT__ShftX.leMaxDelaMap)
                Map__IGCC_FT__ShftX.unite = ""

        End Select

        Catch
            ' Any exception while reading, such as a file shorter than the layout expects,
            ' releases the file number and is rethrown; err stays True.
            FileClose(ff)
            Throw
        End Try

        ' The file is closed on the normal path as well, and only then is success reported.
        FileClose(ff)
        err = False

    End Sub

    ''' <summary>
    ''' Writes the background correction file as text lines: the same HREBSD signature, a
    ''' 16-character BACKGROUND_CORR_ tag, the version, the folder path, and then the filtering and
    ''' mask settings.
    ''' </summary>
    Private Sub HR_EBSD___Write_BKGDCORR(fullpath As String)
        ' Using disposes the writer even if one of the writes throws, so the file is not left
        ' open.
        Using header As New IO.StreamWriter(fullpath)
        header.WriteLine("HREBSD")
        header.WriteLine("BACKGROUND_CORR_")
        ' "F0" formats the version with no decimals; for example, a version of 3 is written as
        ' "3".
        header.WriteLine(HREBSD_Version.ToString("F0"))

        header.WriteLine(Path_Folder_BkgdCorr)

        ' The same writer is passed on, so the filtering and mask settings are appended to this
        ' file after the folder line.
        HR_EBSD___Write_CTRL___Pattern_Filtering_and_Mask(header)

        header.Close()
        End Using
    End Sub

End Class
