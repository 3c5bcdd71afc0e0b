' Saves and loads a profile as one sequential binary stream on a VB file number opened by the
' caller, so field order is the file format. The writers emit start markers, instrument types,
' fixed-width text placeholders, wavelengths, phases, goniometer geometry, the scans, an optional
' file-index block, an optional strain block, then the sum and fit objects and end markers.
' read_bin_File reads that same order and checks the markers, while read_bin has no marker reads
' and starts directly at type_scan. Any field added to or moved in a writer must be mirrored in
' both readers. After loading, the khi and phi arrays are rebuilt from the scans.
Partial Public Class PROF


    ''' <summary>
    ''' Reads a profile body with no start or end markers, so the file position must already be on
    ''' the type_scan field; the caller keeps ownership of the open file.
    ''' </summary>
    Public Sub read_bin(Num_Fichier As Integer)
        Dim k As Integer

        FileGet(Num_Fichier, type_scan)
        FileGet(Num_Fichier, type_gonio)
        FileGet(Num_Fichier, type_optics)
        FileGet(Num_Fichier, type_detector)

        FileGet(Num_Fichier, Num_Manip)

        ' The counts 90, 10, 10 and 240 match the 'x' placeholder runs in the writers, so a file
        ' saved by Write_bin fills these arrays with 'x'.
        For k = 0 To 89
            FileGet(Num_Fichier, Commentaires(k))
        Next k

        For k = 0 To 9
            FileGet(Num_Fichier, Datte(k))
        Next k

        For k = 0 To 9
            FileGet(Num_Fichier, Heure(k))
        Next k

        For k = 0 To 239
            FileGet(Num_Fichier, Echantillon(k))
        Next k

        ' Exactly four tube entries are read while the writers emit tube.Length entries, so tube
        ' must hold four elements on both sides to keep later fields aligned.
        For k = 0 To 3
            FileGet(Num_Fichier, tube(k))
        Next k
        FileGet(Num_Fichier, Long_Onde_Moy)
        FileGet(Num_Fichier, Long_Onde_Ka1)
        FileGet(Num_Fichier, Long_Onde_Ka2)

        FileGet(Num_Fichier, Long_Onde_Kb)

        FileGet(Num_Fichier, Ratio_Long_Onde)
        ' The beta ratio is not stored in the file and is reset to 0.3 on every load.
        Ratio_Long_Onde_Beta = 0.3

        ' How many unit characters are read comes from the current size of Unite_Long_Onde, so it
        ' must match what was written, which is four once a writer has reset a longer array.
        For k = 0 To Unite_Long_Onde.Length - 1
            FileGet(Num_Fichier, Unite_Long_Onde(k))
        Next k
        Dim ch As String = ""
        For k = 0 To Unite_Long_Onde.Length - 1
            ch = ch + Unite_Long_Onde(k)
        Next
        Dim toto As Integer = InStr(ch, "A")
        Dim titi As Integer = InStr(ch, "nm")
        Dim NbPhases As Integer
        FileGet(Num_Fichier, NbPhases)
        ' Loaded phases are appended to les_Phases and earlier entries are kept.
        For k = 0 To NbPhases - 1
            Dim la_Phase As New Structure_Phase
            la_Phase.Read_Atomes(Num_Fichier)
            les_Phases.Add(la_Phase)
        Next k

        FileGet(Num_Fichier, Rayon_gonio)
        FileGet(Num_Fichier, X_gonio)
        FileGet(Num_Fichier, Y_gonio)
        FileGet(Num_Fichier, Z_gonio)

        FileGet(Num_Fichier, Osc_X_gonio)
        FileGet(Num_Fichier, Osc_Y_gonio)
        FileGet(Num_Fichier, Osc_Z_gonio)

        FileGet(Num_Fichier, Nb_Scans)
        Dim i As Integer = 0
        ' Progress is reported every tenth scan; for example, 25 scans trigger calls at 10 and 20,
        ' and at multiples of 100 both tests call active_PGB.
        For k = 0 To Nb_Scans - 1
            i = i + 1
            If i Mod 10 = 0 Then
                active_PGB(i, Nb_Scans, 0, 0)
            End If
            If i Mod 100 = 0 Then
                active_PGB(i, Nb_Scans, 0, 0)
            End If
            ' Numero_du_scan holds the 1-based number of the scan about to be read, so it is 1 for
            ' the first scan.
            Numero_du_scan = i
            Dim le_scan As New Scan
            le_scan.read_bin(Num_Fichier)
            les_scans.Add(le_scan)
        Next k

        ' The per-scan index and name arrays are present only for type 1011 and are sized to
        ' Nb_Scans, so 5 scans give indices 0 to 4.
        If type_scan = 1011 Then
            ReDim Fich_MES_Index(Nb_Scans - 1)
            FileGet(Num_Fichier, Fich_MES_Index)
            ReDim Fich_MES_Nom(Nb_Scans - 1)
            FileGetObject(Num_Fichier, Fich_MES_Nom)
        End If

        FileGet(Num_Fichier, Avec_Strain)
        If Avec_Strain = 1 Then
            Les_Strains.Read_bin(Num_Fichier)
            ' A profile with strain data is switched to type 101, except that type 1011 keeps its
            ' value.
            If type_scan <> 1011 Then
                type_scan = 101
            End If
        End If
        La_Somme.read_bin(Num_Fichier)
        Le_Fit.read_bin(Num_Fichier)

        ' Indexing les_scans from 0 lines these arrays up with the scans just read only if the
        ' list was empty before loading; with zero scans, ReDim to -1 gives empty arrays.
        ReDim khi(Nb_Scans - 1)
        ReDim phi(Nb_Scans - 1)
        For k = 0 To Nb_Scans - 1
            khi(k) = les_scans(k).Khi
            phi(k) = les_scans(k).Phi
        Next k
    End Sub

    ''' <summary>
    ''' Reads a complete profile file, checking the 8-, 22- and 3-character start markers one
    ''' character at a time. A mismatch only shows a message box, and reading continues.
    ''' </summary>
    Public Sub read_bin_File(Num_Fichier As Integer)
        Dim k As Integer
        Dim tamp_char As Char
        Dim hh As String = ""
        For k = 0 To 7
            FileGet(Num_Fichier, tamp_char)
            hh = hh + tamp_char
        Next
        If hh <> "ATEXFILE" Then MsgBox("It is not an TORVATRO file, wrong header code")

        hh = ""
        For k = 0 To 21
            FileGet(Num_Fichier, tamp_char)
            hh = hh + tamp_char
        Next
        If hh <> "CODE_TORVATRO_DEB PROF" Then MsgBox("It is not a PROFILE file")

        hh = ""
        For k = 0 To 2
            FileGet(Num_Fichier, tamp_char)
            hh = hh + tamp_char
        Next
        If hh <> "ATX" Then MsgBox("It is not an TORVATRO file")
        FileGet(Num_Fichier, type_scan)
        FileGet(Num_Fichier, type_gonio)
        FileGet(Num_Fichier, type_optics)
        FileGet(Num_Fichier, type_detector)

        FileGet(Num_Fichier, Num_Manip)

        For k = 0 To 89
            FileGet(Num_Fichier, Commentaires(k))
        Next k

        For k = 0 To 9
            FileGet(Num_Fichier, Datte(k))
        Next k

        For k = 0 To 9
            FileGet(Num_Fichier, Heure(k))
        Next k

        For k = 0 To 239
            FileGet(Num_Fichier, Echantillon(k))
        Next k

        For k = 0 To 3
            FileGet(Num_Fichier, tube(k))
        Next k
        FileGet(Num_Fichier, Long_Onde_Moy)
        FileGet(Num_Fichier, Long_Onde_Ka1)
        FileGet(Num_Fichier, Long_Onde_Ka2)

        FileGet(Num_Fichier, Long_Onde_Kb)

        FileGet(Num_Fichier, Ratio_Long_Onde)
        Ratio_Long_Onde_Beta = 0.3

        For k = 0 To Unite_Long_Onde.Length - 1
            FileGet(Num_Fichier, Unite_Long_Onde(k))
        Next k
        Dim ch As String = ""
        For k = 0 To Unite_Long_Onde.Length - 1
            ch = ch + Unite_Long_Onde(k)
        Next
        Dim toto As Integer = InStr(ch, "A")
        Dim titi As Integer = InStr(ch, "nm")

        Dim NbPhases As Integer
        FileGet(Num_Fichier, NbPhases)
        For k = 0 To NbPhases - 1
            Dim la_Phase As New Structure_Phase
            la_Phase.Read_Atomes(Num_Fichier)
            les_Phases.Add(la_Phase)
        Next k

        FileGet(Num_Fichier, Rayon_gonio)
        FileGet(Num_Fichier, X_gonio)
        FileGet(Num_Fichier, Y_gonio)
        FileGet(Num_Fichier, Z_gonio)

        FileGet(Num_Fichier, Osc_X_gonio)
        FileGet(Num_Fichier, Osc_Y_gonio)
        FileGet(Num_Fichier, Osc_Z_gonio)

        FileGet(Num_Fichier, Nb_Scans)
        Dim i As Integer = 0
        For k = 0 To Nb_Scans - 1
            i = i + 1
            If i Mod 10 = 0 Then
                active_PGB(i, Nb_Scans, 0, 0)
            End If
            If i Mod 100 = 0 Then
                active_PGB(i, Nb_Scans, 0, 0)
            End If
            Numero_du_scan = i
            Dim le_scan As New Scan
            le_scan.read_bin(Num_Fichier)
            les_scans.Add(le_scan)
        Next k

        If type_scan = 1011 Then
            ReDim Fich_MES_Index(Nb_Scans - 1)
            FileGet(Num_Fichier, Fich_MES_Index)
            ReDim Fich_MES_Nom(Nb_Scans - 1)
            FileGetObject(Num_Fichier, Fich_MES_Nom)
        End If

        FileGet(Num_Fichier, Avec_Strain)
        If Avec_Strain = 1 Then
            Les_Strains.Read_bin(Num_Fichier)
            ' Unlike read_bin, the strain flag sets type_scan to 101 here even when it was 1011.
            type_scan = 101
        End If
        La_Somme.read_bin(Num_Fichier)
        Le_Fit.read_bin(Num_Fichier)

        ' The 22- and 18-character end markers follow the fit data and are checked the same way as
        ' the start markers.
        hh = ""
        For k = 0 To 21
            FileGet(Num_Fichier, tamp_char)
            hh = hh + tamp_char
        Next
        If hh <> "CODE_TORVATRO_FIN PROF" Then MsgBox("Not a PROFILE file, wrong endding code.")

        hh = ""
        For k = 0 To 17
            FileGet(Num_Fichier, tamp_char)
            hh = hh + tamp_char
        Next
        If hh <> "ENDOFFILE_ATEXFILE" Then MsgBox("Not an TORVATRO file, wrong endding code.")

        ReDim khi(Nb_Scans - 1)
        ReDim phi(Nb_Scans - 1)
        For k = 0 To Nb_Scans - 1
            khi(k) = les_scans(k).Khi
            phi(k) = les_scans(k).Phi
        Next k
    End Sub

    ''' <summary>
    ''' Writes a full profile in the order read_bin_File expects, from the start markers to the end
    ''' markers.
    ''' </summary>
    Public Sub Write_bin(Num_Fichier As Integer)
        Dim k As Integer
        Dim i As Integer = 0
        Dim pro As String = "ATEXFILE"
        FilePut(Num_Fichier, pro)
        pro = "CODE_TORVATRO_DEB PROF"
        FilePut(Num_Fichier, pro)
        pro = "ATX"
        FilePut(Num_Fichier, pro)
        FilePut(Num_Fichier, type_scan)
        FilePut(Num_Fichier, type_gonio)
        FilePut(Num_Fichier, type_optics)
        ' For goniometer type 101, PULSETEC_Data_Set takes the slot that the readers load into
        ' type_detector.
        If type_gonio = 101 Then
            FilePut(Num_Fichier, PULSETEC_Data_Set)
        Else
            FilePut(Num_Fichier, type_detector)
        End If
        FilePut(Num_Fichier, Num_Manip)
        ' The comment, date, time and sample text are not saved; runs of 90, 10, 10 and 240 'x'
        ' characters keep the fixed field layout that the readers count through.
        Dim StripChar As Char = "x"
        For k = 0 To 89
            FilePut(Num_Fichier, StripChar)
        Next k

        For k = 0 To 9
            FilePut(Num_Fichier, StripChar)
        Next k

        For k = 0 To 9
            FilePut(Num_Fichier, StripChar)
        Next k

        For k = 0 To 239
            FilePut(Num_Fichier, StripChar)
        Next k

        For k = 0 To tube.Length - 1
            FilePut(Num_Fichier, tube(k))
        Next k

        FilePut(Num_Fichier, Long_Onde_Moy)
        FilePut(Num_Fichier, Long_Onde_Ka1)
        FilePut(Num_Fichier, Long_Onde_Ka2)

        FilePut(Num_Fichier, Long_Onde_Kb)

        FilePut(Num_Fichier, Ratio_Long_Onde)

        ' A unit array longer than four elements is replaced in memory by "A" plus three spaces
        ' before being written, so the readers always see four characters in that case.
        If Unite_Long_Onde.Length > 4 Then
            ReDim Unite_Long_Onde(3)
            Unite_Long_Onde(0) = "A"
            Unite_Long_Onde(1) = " "
            Unite_Long_Onde(2) = " "
            Unite_Long_Onde(3) = " "
            For k = 0 To Unite_Long_Onde.Length - 1
                FilePut(Num_Fichier, Unite_Long_Onde(k))
            Next k
        Else
            For k = 0 To Unite_Long_Onde.Length - 1
                FilePut(Num_Fichier, Unite_Long_Onde(k))
            Next k
        End If

        ' The phase list comes from the first scan, so les_scans must contain at least one scan;
        ' the count is stored in the class field NbPhases.
        NbPhases = les_scans(0).Phases.Count
        FilePut(Num_Fichier, NbPhases)
        For k = 0 To NbPhases - 1
            les_scans(0).Phases(k).Write_Atomes(Num_Fichier)
        Next k

        FilePut(Num_Fichier, Rayon_gonio)
        FilePut(Num_Fichier, X_gonio)
        FilePut(Num_Fichier, Y_gonio)
        FilePut(Num_Fichier, Z_gonio)

        FilePut(Num_Fichier, Osc_X_gonio)
        FilePut(Num_Fichier, Osc_Y_gonio)
        FilePut(Num_Fichier, Osc_Z_gonio)

        i = 0
        ' Readers loop Nb_Scans times, so this value must equal the number of entries in
        ' les_scans.
        FilePut(Num_Fichier, Nb_Scans)
        For Each le_scan As Scan In les_scans
            i = i + 1
            ' Progress is reported every 100 scans written.
            If i Mod 100 = 0 Then
                active_PGB(i, Nb_Scans, 0, 0)
            End If
            le_scan.write_bin(Num_Fichier)
        Next
        ' This block is written only for type 1011, matching the condition in both readers.
        If type_scan = 1011 Then
            FilePut(Num_Fichier, Fich_MES_Index)
            FilePutObject(Num_Fichier, Fich_MES_Nom)
        End If

        FilePut(Num_Fichier, Avec_Strain)
        If Avec_Strain = 1 Then
            Les_Strains.Write_bin(Num_Fichier)
        End If
        La_Somme.write_bin(Num_Fichier)
        Le_Fit.write_bin(Num_Fichier)

        pro = "CODE_TORVATRO_FIN PROF"
        FilePut(Num_Fichier, pro)
        pro = "ENDOFFILE_ATEXFILE"
        FilePut(Num_Fichier, pro)
    End Sub
    ''' <summary>
    ''' Writes a profile file holding only the scan at zero-based index le_scan, with the same
    ''' header as Write_bin except that type_detector is always written.
    ''' </summary>
    Public Sub write_bin_un_scan(Num_Fichier As Integer, le_scan As Integer)
        Dim k As Integer
        Dim pro As String = "ATEXFILE"
        FilePut(Num_Fichier, pro)
        pro = "CODE_TORVATRO_DEB PROF"
        FilePut(Num_Fichier, pro)
        pro = "ATX"
        FilePut(Num_Fichier, pro)
        FilePut(Num_Fichier, type_scan)
        FilePut(Num_Fichier, type_gonio)
        FilePut(Num_Fichier, type_optics)
        FilePut(Num_Fichier, type_detector)
        FilePut(Num_Fichier, Num_Manip)
        Dim StripChar As Char = "x"
        For k = 0 To 89
            FilePut(Num_Fichier, StripChar)
        Next k

        For k = 0 To 9
            FilePut(Num_Fichier, StripChar)
        Next k

        For k = 0 To 9
            FilePut(Num_Fichier, StripChar)
        Next k

        For k = 0 To 239
            FilePut(Num_Fichier, StripChar)
        Next k

        For k = 0 To tube.Length - 1
            FilePut(Num_Fichier, tube(k))
        Next k

        FilePut(Num_Fichier, Long_Onde_Moy)
        FilePut(Num_Fichier, Long_Onde_Ka1)
        FilePut(Num_Fichier, Long_Onde_Ka2)

        FilePut(Num_Fichier, Long_Onde_Kb)

        FilePut(Num_Fichier, Ratio_Long_Onde)

        If Unite_Long_Onde.Length > 4 Then
            ReDim Unite_Long_Onde(3)
            Unite_Long_Onde(0) = "A"
            Unite_Long_Onde(1) = " "
            Unite_Long_Onde(2) = " "
            Unite_Long_Onde(3) = " "
            For k = 0 To Unite_Long_Onde.Length - 1
                FilePut(Num_Fichier, Unite_Long_Onde(k))
            Next k
        Else
            For k = 0 To Unite_Long_Onde.Length - 1
                FilePut(Num_Fichier, Unite_Long_Onde(k))
            Next k
        End If

        ' The count written comes from the field Nb_Phases, while the phases written come from the
        ' chosen scan, so the two must agree for a reader to stay aligned.
        FilePut(Num_Fichier, Nb_Phases)
        For Each lee_phase As Structure_Phase In les_scans(le_scan).Phases
            lee_phase.Write_Atomes(Num_Fichier)
        Next

        FilePut(Num_Fichier, Rayon_gonio)
        FilePut(Num_Fichier, X_gonio)
        FilePut(Num_Fichier, Y_gonio)
        FilePut(Num_Fichier, Z_gonio)

        FilePut(Num_Fichier, Osc_X_gonio)
        FilePut(Num_Fichier, Osc_Y_gonio)
        FilePut(Num_Fichier, Osc_Z_gonio)

        ' The scan count is fixed at 1 because only one scan follows.
        Dim y As Integer = 1
        FilePut(Num_Fichier, y)

        ' The chosen scan is followed directly by the sum and fit, with no file-index block or
        ' strain flag in between.
        les_scans(le_scan).write_bin(Num_Fichier)
        La_Somme.write_bin(Num_Fichier)
        Le_Fit.write_bin(Num_Fichier)

        pro = "CODE_TORVATRO_FIN PROF"
        FilePut(Num_Fichier, pro)
        pro = "ENDOFFILE_ATEXFILE"
        FilePut(Num_Fichier, pro)
    End Sub
End Class
