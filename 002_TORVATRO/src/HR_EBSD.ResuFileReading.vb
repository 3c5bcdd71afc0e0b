' Loads a binary result file into the form's strain, rotation and stress maps, but only after
' checking that the file belongs to the scan and map that are open. HR_EBSD___Read_RESU first
' checks two text headers, a version, a scan ID and the map size, and rejects the file with a
' message box before any map changes. It then walks a fixed sequence of per-pixel Single blocks,
' each sized from Map_NbpixX and Map_NbpixY. Some blocks are stored into map objects, which also
' get their min, max and unit, and the others are read only to move past them. A three-character
' marker, read early, decides at the end whether a final CSc section is loaded, and the caller
' learns of success only through the ByRef err flag.
Partial Public Class HR_EBSD
    Inherits Form

    ''' <summary>
    ''' Reads a result file by position only: each read starts where the previous one stopped, so
    ''' one read added, removed or reordered shifts every later value. err is True on every exit
    ''' except the end of a full read.
    ''' </summary>
    Private Sub HR_EBSD___Read_RESU(fullpath As String, ByRef err As Boolean)
        ' err is set before anything else, so that leaving through a Return or an exception hands
        ' the caller a failure flag. Only the assignment after the Try clears it.
        err = True
        ' Holds one character per FileGet. The header and marker loops append it to StrRead.
        Dim val_c1 As Char
        Dim StrRead As String

        ' FreeFile gives the next unused file number, and each early Return closes it before
        ' leaving.
        Dim Id As Integer = FreeFile()
        ' FileOpen is outside the Try, so if it throws, the Finally does not run and the exception
        ' leaves the method with err True. In Binary mode each FileGet reads at the current
        ' position, with Integer and Single values taking 4 bytes each.
        FileOpen(Id, fullpath, OpenMode.Binary)
        ' Everything from the headers to the last section sits in this Try, so once the file is
        ' open it is closed on every path, including a FileGet that throws.
        Try

        ' StrRead is emptied before each header, so each comparison sees only the characters read
        ' for that header.
        StrRead = ""
        ' The header is read one character at a time and compared case-sensitively.
        For p = 0 To 5
            ' p runs 0 to 5, giving six characters, the length of "HREBSD".
            FileGet(Id, val_c1)
            StrRead = StrRead & val_c1
        Next
        ' Every check up to the map size returns before any map is changed, so a rejected file
        ' leaves the current maps as they were and err True.
        If StrRead <> "HREBSD" Then
            ' The message quotes the characters actually read, so the user sees how the file
            ' really starts.
            MsgBox___Fail_OK("RESU FILE: This is not a result file." & vbCrLf &
                             "Header [#1] is """ & StrRead & """ instead of ""HREBSD""." _
                            )
            FileClose(Id)
            Return
        End If
        '-----------------------------------------------------------
        StrRead = ""
        ' p runs 0 to 15, giving sixteen characters, the length of "RESULTS_FILE____" with its
        ' four trailing underscores.
        For p = 0 To 15
            FileGet(Id, val_c1)
            StrRead = StrRead & val_c1
        Next
        ' The headers are checked one after the other, so a file whose first header fails never
        ' has its second one read.
        If StrRead <> "RESULTS_FILE____" Then
            MsgBox___Fail_OK("RESU FILE: This is not a result file." & vbCrLf &
                             "Header [#1] is """ & StrRead & """ instead of ""RESULTS_FILE____""." _
                            )
            FileClose(Id)
            Return
        End If
        '----------------------------------------------
        Dim v_version_read As Integer
        ' The version is an Integer. Besides the lower-bound check it is compared again later, and
        ' the exact value 20210200 selects the older layout of the elasticity block.
        FileGet(Id, v_version_read)
        ' Only a lower bound is checked here.
        If v_version_read < HREBSD_Version_OldestSupp Then
            MsgBox___Fail_OK("RESU FILE: obsolete." & vbCrLf &
                             "Version """ & v_version_read.ToString & """ is no longer supported.")
            FileClose(Id)
            Return
        End If
        '----------------------------------------------
        Dim v_ID_read As Single
        ' The ID is stored as a Single and comes directly after the version.
        FileGet(Id, v_ID_read)
        ' An ID of 0 is accepted for any scan; any other value must equal the open scan's code.
        ' Both sides are compared as Single.
        If (v_ID_read <> lo_EBSD.lecodefichier) And (v_ID_read <> 0) Then
            ' Both the read ID and the expected code are shown, so the user can tell which scan
            ' the file was written for.
            MsgBox___Fail_OK("RESU FILE: not associated with the opened *" & Ext_KIKU & " file." & vbCrLf &
                             "Read ID: """ & v_ID_read.ToString & """ / Expected: """ & lo_EBSD.lecodefichier.ToString & """.")
            FileClose(Id)
            Return
        End If
        '----------------------------------------------
        Dim v_NbPixX_read As Integer
        Dim v_NbPixY_read As Integer
        ' X comes before Y in the file, and both are Integers.
        FileGet(Id, v_NbPixX_read)
        FileGet(Id, v_NbPixY_read)
        ' The size must equal the open map exactly, because every block length below comes from
        ' Map_NbpixX and Map_NbpixY, not from the file.
        If (v_NbPixX_read <> Map_NbpixX) Or (v_NbPixY_read <> Map_NbpixY) Then
            ' Each count is compared on its own axis. Example: a file written for a 200 x 150 map
            ' is rejected when the open map is 150 x 200.
            MsgBox___Fail_OK("RESU FILE: wrong map size.")
            FileClose(Id)
            Return
        End If
        '---------------------------------------------------
        FileGet(Id, TAB_Adv_MatPass_CS1_to_CSd_from_RESU)

        ' A 6 x 6 matrix, so each FileGet into it takes 36 Singles, or 144 bytes. Its contents are
        ' not used after the read.
        Dim tab_p(5, 5) As Single

        ' The number of phase entries, present only when the version is not 20210200.
        Dim v_nb_pha As Integer
        ' Only a landing place for values that are read to advance the position and then ignored.
        Dim v_used_pha As Integer

        ' Three Integers skipped; only the file position matters here.
        FileGet(Id, v_used_pha)
        FileGet(Id, v_used_pha)
        FileGet(Id, v_used_pha)

        ' C11, C12, C13. C22, C23, C33

        If v_version_read = 20210200 Then
            ' The older layout has exactly one 6 x 6 matrix and no count in front of it. Every
            ' other version passing the lower bound goes to the Else branch, including versions
            ' newer than this code.
            FileGet(Id, tab_p)
        Else
            ' The newer layout has a count, then one Integer and one 6 x 6 matrix per phase.
            ' Example: a count of 2 moves past 4 + 2 × (4 + 144) = 300 bytes, and a count of 0 or
            ' less runs no iteration.
            FileGet(Id, v_nb_pha)
            For i = 1 To v_nb_pha
                FileGet(Id, v_used_pha)
                ' Each pass overwrites tab_p, so only the last phase's matrix remains, and nothing
                ' after this point reads it.
                FileGet(Id, tab_p)
            Next
        End If

        ' These three characters decide at the end whether a CSc section follows, so StrRead must
        ' not be reused before that test.
        StrRead = ""
        ' p runs 0 to 2 for a three-character marker, which is tested against "CS1" and "CSC" once
        ' the CS2 section is loaded.
        For p = 0 To 2
            FileGet(Id, val_c1)
            StrRead = StrRead & val_c1
        Next


        ' A 3 x 3 matrix of nine Singles. It is read only to advance and is not used later.
        Dim tamat3x3(2, 2) As Single

        FileGet(Id, tamat3x3)

        ' Holds one per-pixel block of Map_NbpixX * Map_NbpixY Singles. For example, a 200 x 150
        ' map gives 30,000 values, or 120,000 bytes, and each FileGet into this array moves past
        ' exactly one block.
        Dim Tab_pammm(Map_NbpixX * Map_NbpixY - 1) As Single

        ' These nine blocks are read only to move past them; each read overwrites the last and the
        ' values are never used.
        For i = 1 To 9
            ' Example: for a 200 x 150 map these nine reads advance 9 × 120,000 = 1,080,000 bytes.
            FileGet(Id, Tab_pammm)
        Next

        '-----------------------------------------------------
        '-----------------------------------------------------
        '-----------------------------------------------------
        '   CSd
        '-----------------------------------------------------
        Map___E11_______CSd.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        ' The CSd maps come in the order E11, E12, E13, W21, E22, E23, W13, W32, E33. This is a 3
        ' x 3 grid read row by row, with strains on and above the diagonal and rotations below it.
        ' Each map first gets a fresh array, so its earlier data is dropped even if this read then
        ' throws.
        FileGet(Id, Map___E11_______CSd.lesdonneesdelamap)
        ' MinMax_from_Sng2D receives the newly read array together with the map's min and max
        ' fields, so they follow each new load.
        MinMax_from_Sng2D(Map___E11_______CSd.lesdonneesdelamap, Map___E11_______CSd.leMinDelaMap, Map___E11_______CSd.leMaxDelaMap)
        ' Strain and rotation maps alike get an empty unite here. Only the stress maps get a unit.
        Map___E11_______CSd.unite = ""
        Map___E12_______CSd.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___E12_______CSd.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E12_______CSd.lesdonneesdelamap, Map___E12_______CSd.leMinDelaMap, Map___E12_______CSd.leMaxDelaMap)
        Map___E12_______CSd.unite = ""
        Map___E13_______CSd.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___E13_______CSd.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E13_______CSd.lesdonneesdelamap, Map___E13_______CSd.leMinDelaMap, Map___E13_______CSd.leMaxDelaMap)
        Map___E13_______CSd.unite = ""
        Map___W21_______CSd.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        ' The fourth block goes to a rotation map. The file carries no names, so a block's
        ' position alone decides which map it fills.
        FileGet(Id, Map___W21_______CSd.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___W21_______CSd.lesdonneesdelamap, Map___W21_______CSd.leMinDelaMap, Map___W21_______CSd.leMaxDelaMap)
        Map___W21_______CSd.unite = ""
        Map___E22_______CSd.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___E22_______CSd.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E22_______CSd.lesdonneesdelamap, Map___E22_______CSd.leMinDelaMap, Map___E22_______CSd.leMaxDelaMap)
        Map___E22_______CSd.unite = ""
        Map___E23_______CSd.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___E23_______CSd.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E23_______CSd.lesdonneesdelamap, Map___E23_______CSd.leMinDelaMap, Map___E23_______CSd.leMaxDelaMap)
        Map___E23_______CSd.unite = ""
        Map___W13_______CSd.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___W13_______CSd.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___W13_______CSd.lesdonneesdelamap, Map___W13_______CSd.leMinDelaMap, Map___W13_______CSd.leMaxDelaMap)
        Map___W13_______CSd.unite = ""
        Map___W32_______CSd.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___W32_______CSd.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___W32_______CSd.lesdonneesdelamap, Map___W32_______CSd.leMinDelaMap, Map___W32_______CSd.leMaxDelaMap)
        Map___W32_______CSd.unite = ""
        Map___E33_______CSd.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___E33_______CSd.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E33_______CSd.lesdonneesdelamap, Map___E33_______CSd.leMinDelaMap, Map___E33_______CSd.leMaxDelaMap)
        Map___E33_______CSd.unite = ""
        ' Nine more blocks between the CSd and CS1 sections are skipped.
        For i = 1 To 9
            ' Example: for a 200 x 150 map the CS1 section starts 27 blocks, or 3,240,000 bytes,
            ' after the first per-pixel block.
            FileGet(Id, Tab_pammm)
        Next
        '-----------------------------------------------------
        '   CS1
        '-----------------------------------------------------
        Map___E11_______CS1.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        ' CS1 repeats the nine-map order of CSd and then adds the stresses.
        FileGet(Id, Map___E11_______CS1.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E11_______CS1.lesdonneesdelamap, Map___E11_______CS1.leMinDelaMap, Map___E11_______CS1.leMaxDelaMap)
        Map___E11_______CS1.unite = ""
        Map___E12_______CS1.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___E12_______CS1.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E12_______CS1.lesdonneesdelamap, Map___E12_______CS1.leMinDelaMap, Map___E12_______CS1.leMaxDelaMap)
        Map___E12_______CS1.unite = ""
        Map___E13_______CS1.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___E13_______CS1.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E13_______CS1.lesdonneesdelamap, Map___E13_______CS1.leMinDelaMap, Map___E13_______CS1.leMaxDelaMap)
        Map___E13_______CS1.unite = ""
        Map___W21_______CS1.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___W21_______CS1.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___W21_______CS1.lesdonneesdelamap, Map___W21_______CS1.leMinDelaMap, Map___W21_______CS1.leMaxDelaMap)
        Map___W21_______CS1.unite = ""
        Map___E22_______CS1.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___E22_______CS1.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E22_______CS1.lesdonneesdelamap, Map___E22_______CS1.leMinDelaMap, Map___E22_______CS1.leMaxDelaMap)
        Map___E22_______CS1.unite = ""
        Map___E23_______CS1.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___E23_______CS1.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E23_______CS1.lesdonneesdelamap, Map___E23_______CS1.leMinDelaMap, Map___E23_______CS1.leMaxDelaMap)
        Map___E23_______CS1.unite = ""
        Map___W13_______CS1.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___W13_______CS1.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___W13_______CS1.lesdonneesdelamap, Map___W13_______CS1.leMinDelaMap, Map___W13_______CS1.leMaxDelaMap)
        Map___W13_______CS1.unite = ""
        Map___W32_______CS1.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___W32_______CS1.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___W32_______CS1.lesdonneesdelamap, Map___W32_______CS1.leMinDelaMap, Map___W32_______CS1.leMaxDelaMap)
        Map___W32_______CS1.unite = ""
        Map___E33_______CS1.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___E33_______CS1.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E33_______CS1.lesdonneesdelamap, Map___E33_______CS1.leMinDelaMap, Map___E33_______CS1.leMaxDelaMap)
        Map___E33_______CS1.unite = ""
        ' CS1 and CS2 carry six stress maps in GPa after their nine strain and rotation maps, 15
        ' blocks per frame.
        Map___S11_______CS1.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        ' The stresses come as S11, S12, S13, S22, S23, S33, the six upper-triangle components row
        ' by row.
        FileGet(Id, Map___S11_______CS1.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___S11_______CS1.lesdonneesdelamap, Map___S11_______CS1.leMinDelaMap, Map___S11_______CS1.leMaxDelaMap)
        ' "GPa" is only a label string. The values are stored as read, with no conversion.
        Map___S11_______CS1.unite = "GPa"
        Map___S12_______CS1.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___S12_______CS1.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___S12_______CS1.lesdonneesdelamap, Map___S12_______CS1.leMinDelaMap, Map___S12_______CS1.leMaxDelaMap)
        Map___S12_______CS1.unite = "GPa"
        Map___S13_______CS1.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___S13_______CS1.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___S13_______CS1.lesdonneesdelamap, Map___S13_______CS1.leMinDelaMap, Map___S13_______CS1.leMaxDelaMap)
        Map___S13_______CS1.unite = "GPa"
        Map___S22_______CS1.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___S22_______CS1.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___S22_______CS1.lesdonneesdelamap, Map___S22_______CS1.leMinDelaMap, Map___S22_______CS1.leMaxDelaMap)
        Map___S22_______CS1.unite = "GPa"
        Map___S23_______CS1.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___S23_______CS1.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___S23_______CS1.lesdonneesdelamap, Map___S23_______CS1.leMinDelaMap, Map___S23_______CS1.leMaxDelaMap)
        Map___S23_______CS1.unite = "GPa"
        Map___S33_______CS1.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___S33_______CS1.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___S33_______CS1.lesdonneesdelamap, Map___S33_______CS1.leMinDelaMap, Map___S33_______CS1.leMaxDelaMap)
        Map___S33_______CS1.unite = "GPa"
        '-----------------------------------------------------
        '   CS2
        '-----------------------------------------------------
        Map___E11_______CS2.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        ' CS2 repeats the CS1 layout exactly: 15 blocks in the same order with the same units.
        FileGet(Id, Map___E11_______CS2.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E11_______CS2.lesdonneesdelamap, Map___E11_______CS2.leMinDelaMap, Map___E11_______CS2.leMaxDelaMap)
        Map___E11_______CS2.unite = ""
        Map___E12_______CS2.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___E12_______CS2.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E12_______CS2.lesdonneesdelamap, Map___E12_______CS2.leMinDelaMap, Map___E12_______CS2.leMaxDelaMap)
        Map___E12_______CS2.unite = ""
        Map___E13_______CS2.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___E13_______CS2.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E13_______CS2.lesdonneesdelamap, Map___E13_______CS2.leMinDelaMap, Map___E13_______CS2.leMaxDelaMap)
        Map___E13_______CS2.unite = ""
        Map___W21_______CS2.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___W21_______CS2.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___W21_______CS2.lesdonneesdelamap, Map___W21_______CS2.leMinDelaMap, Map___W21_______CS2.leMaxDelaMap)
        Map___W21_______CS2.unite = ""
        Map___E22_______CS2.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___E22_______CS2.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E22_______CS2.lesdonneesdelamap, Map___E22_______CS2.leMinDelaMap, Map___E22_______CS2.leMaxDelaMap)
        Map___E22_______CS2.unite = ""
        Map___E23_______CS2.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___E23_______CS2.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E23_______CS2.lesdonneesdelamap, Map___E23_______CS2.leMinDelaMap, Map___E23_______CS2.leMaxDelaMap)
        Map___E23_______CS2.unite = ""
        Map___W13_______CS2.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___W13_______CS2.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___W13_______CS2.lesdonneesdelamap, Map___W13_______CS2.leMinDelaMap, Map___W13_______CS2.leMaxDelaMap)
        Map___W13_______CS2.unite = ""
        Map___W32_______CS2.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___W32_______CS2.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___W32_______CS2.lesdonneesdelamap, Map___W32_______CS2.leMinDelaMap, Map___W32_______CS2.leMaxDelaMap)
        Map___W32_______CS2.unite = ""
        Map___E33_______CS2.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___E33_______CS2.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E33_______CS2.lesdonneesdelamap, Map___E33_______CS2.leMinDelaMap, Map___E33_______CS2.leMaxDelaMap)
        Map___E33_______CS2.unite = ""
        Map___S11_______CS2.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___S11_______CS2.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___S11_______CS2.lesdonneesdelamap, Map___S11_______CS2.leMinDelaMap, Map___S11_______CS2.leMaxDelaMap)
        Map___S11_______CS2.unite = "GPa"
        Map___S12_______CS2.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___S12_______CS2.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___S12_______CS2.lesdonneesdelamap, Map___S12_______CS2.leMinDelaMap, Map___S12_______CS2.leMaxDelaMap)
        Map___S12_______CS2.unite = "GPa"
        Map___S13_______CS2.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___S13_______CS2.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___S13_______CS2.lesdonneesdelamap, Map___S13_______CS2.leMinDelaMap, Map___S13_______CS2.leMaxDelaMap)
        Map___S13_______CS2.unite = "GPa"
        Map___S22_______CS2.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___S22_______CS2.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___S22_______CS2.lesdonneesdelamap, Map___S22_______CS2.leMinDelaMap, Map___S22_______CS2.leMaxDelaMap)
        Map___S22_______CS2.unite = "GPa"
        Map___S23_______CS2.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___S23_______CS2.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___S23_______CS2.lesdonneesdelamap, Map___S23_______CS2.leMinDelaMap, Map___S23_______CS2.leMaxDelaMap)
        Map___S23_______CS2.unite = "GPa"
        Map___S33_______CS2.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___S33_______CS2.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___S33_______CS2.lesdonneesdelamap, Map___S33_______CS2.leMinDelaMap, Map___S33_______CS2.leMaxDelaMap)
        Map___S33_______CS2.unite = "GPa"
        '-----------------------------------------------------
        '   CSc (or not)
        '-----------------------------------------------------
        If StrRead = "CS1" Then
            ' For the marker "CS1", these nine reads only move the position. The CSc maps are left
            ' untouched and keep whatever they held before.
            For i = 1 To 9
                FileGet(Id, Tab_pammm)
            Next

            ' The jump goes to a label inside the Try, so the Finally still closes the file and
            ' err is then cleared.
            GoTo finfinfin
        End If
        ' Any marker other than "CS1" or "CSC" also ends the read and still reports success. The
        ' test is case-sensitive.
        If StrRead <> "CSC" Then GoTo finfinfin

        ' Reached only with the marker "CSC"; fifteen maps follow in the same order as CS1 and
        ' CS2.
        Map___E11_______CSc.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        ' With the CSC section the whole read covers 57 + 15 = 72 per-pixel blocks. Example: for a
        ' 200 x 150 map that is 8,640,000 bytes of map data.
        FileGet(Id, Map___E11_______CSc.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E11_______CSc.lesdonneesdelamap, Map___E11_______CSc.leMinDelaMap, Map___E11_______CSc.leMaxDelaMap)
        Map___E11_______CSc.unite = ""
        Map___E12_______CSc.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___E12_______CSc.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E12_______CSc.lesdonneesdelamap, Map___E12_______CSc.leMinDelaMap, Map___E12_______CSc.leMaxDelaMap)
        Map___E12_______CSc.unite = ""
        Map___E13_______CSc.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___E13_______CSc.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E13_______CSc.lesdonneesdelamap, Map___E13_______CSc.leMinDelaMap, Map___E13_______CSc.leMaxDelaMap)
        Map___E13_______CSc.unite = ""
        Map___W21_______CSc.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___W21_______CSc.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___W21_______CSc.lesdonneesdelamap, Map___W21_______CSc.leMinDelaMap, Map___W21_______CSc.leMaxDelaMap)
        Map___W21_______CSc.unite = ""
        Map___E22_______CSc.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___E22_______CSc.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E22_______CSc.lesdonneesdelamap, Map___E22_______CSc.leMinDelaMap, Map___E22_______CSc.leMaxDelaMap)
        Map___E22_______CSc.unite = ""
        Map___E23_______CSc.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___E23_______CSc.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E23_______CSc.lesdonneesdelamap, Map___E23_______CSc.leMinDelaMap, Map___E23_______CSc.leMaxDelaMap)
        Map___E23_______CSc.unite = ""
        Map___W13_______CSc.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___W13_______CSc.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___W13_______CSc.lesdonneesdelamap, Map___W13_______CSc.leMinDelaMap, Map___W13_______CSc.leMaxDelaMap)
        Map___W13_______CSc.unite = ""
        Map___W32_______CSc.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___W32_______CSc.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___W32_______CSc.lesdonneesdelamap, Map___W32_______CSc.leMinDelaMap, Map___W32_______CSc.leMaxDelaMap)
        Map___W32_______CSc.unite = ""
        Map___E33_______CSc.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___E33_______CSc.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___E33_______CSc.lesdonneesdelamap, Map___E33_______CSc.leMinDelaMap, Map___E33_______CSc.leMaxDelaMap)
        Map___E33_______CSc.unite = ""
        Map___S11_______CSc.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___S11_______CSc.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___S11_______CSc.lesdonneesdelamap, Map___S11_______CSc.leMinDelaMap, Map___S11_______CSc.leMaxDelaMap)
        Map___S11_______CSc.unite = "GPa"
        Map___S12_______CSc.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___S12_______CSc.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___S12_______CSc.lesdonneesdelamap, Map___S12_______CSc.leMinDelaMap, Map___S12_______CSc.leMaxDelaMap)
        Map___S12_______CSc.unite = "GPa"
        Map___S13_______CSc.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___S13_______CSc.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___S13_______CSc.lesdonneesdelamap, Map___S13_______CSc.leMinDelaMap, Map___S13_______CSc.leMaxDelaMap)
        Map___S13_______CSc.unite = "GPa"
        Map___S22_______CSc.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___S22_______CSc.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___S22_______CSc.lesdonneesdelamap, Map___S22_______CSc.leMinDelaMap, Map___S22_______CSc.leMaxDelaMap)
        Map___S22_______CSc.unite = "GPa"
        Map___S23_______CSc.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___S23_______CSc.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___S23_______CSc.lesdonneesdelamap, Map___S23_______CSc.leMinDelaMap, Map___S23_______CSc.leMaxDelaMap)
        Map___S23_______CSc.unite = "GPa"
        Map___S33_______CSc.lesdonneesdelamap = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        FileGet(Id, Map___S33_______CSc.lesdonneesdelamap)
        MinMax_from_Sng2D(Map___S33_______CSc.lesdonneesdelamap, Map___S33_______CSc.leMinDelaMap, Map___S33_______CSc.leMaxDelaMap)
        Map___S33_______CSc.unite = "GPa"

' The common end of the CS1, CSC and unknown-marker paths. The CSC path reaches it by falling
' through after its last map.
finfinfin:
        Finally
            ' If any FileGet throws, this still runs, but the exception leaves the method, so err
            ' stays True. Any maps already replaced by that point keep their new data.
            FileClose(Id)
        End Try

        ' Reached only after every required section was read; any early Return leaves err True.
        err = False
    End Sub

End Class
