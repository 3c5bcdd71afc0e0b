' Loads a Pulstec measurement set from a .MES index file. The index is read twice: the first pass
' checks that the header names Pulstec and counts its comment lines, and the second pass reads the
' file count and one row of goniometer values for each data file. Each listed name is matched
' against the .ASTS files in DirName_TORVATRO, and each match is read with ReadPULSETEC_ASTS. The
' PULSETEC_* arrays hold the values for each file, while phi, Fich_MES_Index and Fich_MES_Nom hold
' one entry per scan and are kept at Nb_Scans entries.
Imports System.IO
Imports System.Math
Imports TORVATRO.Public_Functions

Partial Public Class PROF
#Region "lecture_PULSETEC_MES"
    ''' <summary>
    ''' Reads a Pulstec .MES index file and loads every .ASTS file it lists from DirName_TORVATRO. Scans
    ''' of the first file go into this object; scans of each later file are read into a separate
    ''' PROF and appended. Success is set True only after every file has loaded.
    ''' </summary>
    Public Sub ReadPULSETEC_MES(ByVal Nom_Fichier As String, ByRef Success As Boolean)
        Dim fileReader, line, lines, split() As String
        Dim Position As Integer
        fileReader = ""
        Dim Nb_lines As Integer = -1
        Dim Nb_comment_lines As Integer = -1
        Dim Nb_Fich As Integer
        Dim Id_line As Integer
        Dim sr As StreamReader = Nothing
        Try
            Dim Nom_FichierMES As String = Nom_Fichier
            Try
                sr = New StreamReader(Nom_FichierMES)
            Catch ex As Exception
                Dim T As String
                T = ex.ToString + vbCr + "Unable to open the *.MES file: " + Nom_FichierMES
                Dim f2 As New MessageBox(T, False, False, "echec")
                f2.ShowDialog()
                Exit Sub
            End Try
            ' The loop stops at the "#scan_nb" line or at end of file, so fileReader holds only
            ' the header lines, joined without line breaks.
            Do
                'Read the next line
                Nb_lines += 1
                lines = sr.ReadLine
                fileReader = fileReader + lines
                If Mid(lines, 1, 1) = "#" Then Nb_comment_lines += 1
                If sr.EndOfStream Or InStr(lines, "#scan_nb") > 0 Then Exit Do
            Loop

            sr.Close()

            ' The vendor check differs only in the case of the first letter: "Pulstec" or
            ' "pulstec" anywhere in the header passes.
            If InStr(fileReader, "Pulstec") <= 0 And InStr(fileReader, "pulstec") <= 0 Then
                Dim f2 As New MessageBox("This file does not contain data from Pulstec.", False, False, "echec")
                f2.ShowDialog()
                Success = False
                Exit Sub
            End If

            ' The file is reopened and exactly Nb_comment_lines + 1 lines are consumed, which
            ' leaves the reader on the first data row only when every header line up to "#scan_nb"
            ' starts with '#'.
            sr = New StreamReader(Nom_FichierMES)
            For Id_line = 0 To Nb_comment_lines
                lines = sr.ReadLine
                Position = InStr(lines, "#Measurement")
                Position = InStr(lines, "#mesName")
                Position = InStr(lines, "#mesFolder")
                If InStr(lines, "#pulstecNb") > 0 Then
                    ' With separators ; tab : and comma, a line like "#pulstecNb;3" splits into
                    ' {"#pulstecNb", "3"}, which gives Nb_Fich = 3. If the header has no such
                    ' line, Nb_Fich stays 0 and the check below ends the read.
                    split = lines.Split(New Char() {CChar(";"), CChar(vbTab), CChar(":"), CChar(",")}, StringSplitOptions.RemoveEmptyEntries)
                    Nb_Fich = CInt(split(1))
                End If
                Position = InStr(lines, "#scan_nb")
            Next
            If Nb_Fich = 0 Then
                Dim f2 As New MessageBox("The number of Pulstec data files is zero.", False, False, "echec")
                f2.ShowDialog()
                Success = False
                Exit Sub
            End If
            ' Each array has one slot per listed data file, indexed in the order of the data rows
            ' in the .MES.
            ReDim PULSETEC_Theta(0 To Nb_Fich - 1)
            ReDim PULSETEC_Z_pulstec(0 To Nb_Fich - 1)
            ReDim PULSETEC_Xgonio(0 To Nb_Fich - 1)
            ReDim PULSETEC_Ygonio(0 To Nb_Fich - 1)
            ReDim PULSETEC_Zgonio(0 To Nb_Fich - 1)
            ReDim PULSETEC_Phi(0 To Nb_Fich - 1)
            ReDim PULSETEC_Osc_Theta(0 To Nb_Fich - 1)
            ReDim PULSETEC_Osc_Z_pulstec(0 To Nb_Fich - 1)
            ReDim PULSETEC_Osc_Xgonio(0 To Nb_Fich - 1)
            ReDim PULSETEC_Osc_Ygonio(0 To Nb_Fich - 1)
            ReDim PULSETEC_Osc_Zgonio(0 To Nb_Fich - 1)
            ReDim PULSETEC_Osc_Phi(0 To Nb_Fich - 1)
            Dim Fich_PULSETEC(0 To Nb_Fich - 1) As String
            Dim Fich_PULSETEC_nom_long(0 To Nb_Fich - 1) As String
            For Id_line = 0 To Nb_Fich - 1
                lines = sr.ReadLine
                ' Space is added as a separator for the data rows. Field 0 is not used, fields 1
                ' to 12 fill the position and oscillation arrays, and field 13 is the file name
                ' without extension, so a row needs at least 14 fields.
                split = lines.Split(New Char() {CChar(";"), CChar(vbTab), CChar(":"), CChar(","), CChar(" ")}, StringSplitOptions.RemoveEmptyEntries)
                PULSETEC_Theta(Id_line) = CSng(split(1))
                PULSETEC_Z_pulstec(Id_line) = CSng(split(2))
                PULSETEC_Xgonio(Id_line) = CSng(split(3))
                PULSETEC_Ygonio(Id_line) = CSng(split(4))
                PULSETEC_Zgonio(Id_line) = CSng(split(5))
                PULSETEC_Phi(Id_line) = CSng(split(6))
                PULSETEC_Osc_Theta(Id_line) = CSng(split(7))
                PULSETEC_Osc_Z_pulstec(Id_line) = CSng(split(8))
                PULSETEC_Osc_Xgonio(Id_line) = CSng(split(9))
                PULSETEC_Osc_Ygonio(Id_line) = CSng(split(10))
                PULSETEC_Osc_Zgonio(Id_line) = CSng(split(11))
                PULSETEC_Osc_Phi(Id_line) = CSng(split(12))
                Fich_PULSETEC(Id_line) = split(13)
            Next
            sr.Close()

            Dim Fich As String
            ' split is reused to hold every .ASTS name in the folder, in Dir order. For example,
            ' with 2 files a and b, it fills {a, b, ""} and keeps {a, b}. With an empty folder it
            ' keeps none, and the first listed file is reported as not found.
            ReDim split(0 To Nb_Fich)
            Dim NbFichMAX As Integer = 0
            ' Dir with a pattern starts the listing, each later Dir() call returns the next name,
            ' and the listing ends with "".
            Fich = Dir(DirName_TORVATRO + "\" + "*.ASTS", FileAttribute.Normal)
            split(0) = Fich
            Do Until Fich = ""
                NbFichMAX += 1
                Fich = Dir()
                ' The array starts with Nb_Fich + 1 slots and grows by one slot whenever the
                ' folder holds more names than that.
                If NbFichMAX > UBound(split) Then ReDim Preserve split(0 To NbFichMAX)
                split(NbFichMAX) = Fich
            Loop
            NbFichMAX -= 1
            ReDim Preserve split(0 To NbFichMAX)
            Dim Found As Boolean
            For Id_line = 0 To Nb_Fich - 1
                Found = False
                ' Every folder name is compared without stopping at the first match, so if several
                ' names match, the full path of the last one is kept.
                For Id = 0 To NbFichMAX
                    ' The name without its extension must equal the listed name, so "S1" matches
                    ' "S1.ASTS" but not "XS1.ASTS".
                    If Path.GetFileNameWithoutExtension(split(Id)) = Fich_PULSETEC(Id_line) Then
                        Found = True
                        Fich_PULSETEC_nom_long(Id_line) = DirName_TORVATRO + "\" + split(Id)
                    End If
                Next
                If Found = False Then
                    Dim f2 As New MessageBox("The file " + Fich_PULSETEC(Id_line) + " could not be found.", False, False, "echec")
                    f2.ShowDialog()
                    Success = False
                    Exit Sub
                End If
            Next

            Dim Reading_OK As Boolean
            ' The first listed file is read into this object, which fills les_scans, phi and
            ' Nb_Scans before any later file is appended.
            ReadPULSETEC_ASTS(Fich_PULSETEC_nom_long(0), Reading_OK)
            If Reading_OK = False Then
                Dim f2 As New MessageBox("A severe reading error occured." + vbCrLf + "File: " + Fich_PULSETEC_nom_long(0), False, False, "echec")
                f2.ShowDialog()
                Success = False
                Exit Sub
            End If
            ' Every scan of the first file takes row 0 of the index, and Khi is taken from the
            ' Theta column. The fit defaults set further down are applied only to scans from the
            ' later files.
            For Each sc In les_scans
                sc.Phi = CSng(PULSETEC_Phi(0))
                sc.Khi = CSng(PULSETEC_Theta(0))
                sc.X_gonio = CSng(PULSETEC_Xgonio(0))
                sc.Y_gonio = CSng(PULSETEC_Ygonio(0))
                sc.Z_gonio = CSng(PULSETEC_Zgonio(0))
                sc.Osc_X_gonio = CSng(PULSETEC_Osc_Xgonio(0))
                sc.Osc_Y_gonio = CSng(PULSETEC_Osc_Ygonio(0))
                sc.Osc_Z_gonio = CSng(PULSETEC_Osc_Zgonio(0))
            Next

            ' These arrays are resized to the Nb_Scans left by ReadPULSETEC_ASTS, and Preserve
            ' keeps the phi values it stored.
            ReDim Preserve phi(0 To Nb_Scans - 1)
            ReDim Preserve Fich_MES_Index(0 To Nb_Scans - 1)
            ReDim Preserve Fich_MES_Nom(0 To Nb_Scans - 1)

            For Id = 0 To Nb_Scans - 1
                Fich_MES_Index(Id) = 0
                Fich_MES_Nom(Id) = Fich_PULSETEC(0)
            Next

            For Id_line = 1 To Nb_Fich - 1
                ' The call receives the current file index and the last index, Nb_Fich - 1.
                active_PGB(Id_line, Nb_Fich - 1, 0, 0)
                Dim PROF_acq = New PROF
                ' The temporary PROF gets this object's PULSETEC_Data_Set before reading, so that
                ' ReadPULSETEC_ASTS runs with the same setting as for the first file.
                PROF_acq.PULSETEC_Data_Set = PULSETEC_Data_Set
                PROF_acq.ReadPULSETEC_ASTS(Fich_PULSETEC_nom_long(Id_line), Reading_OK)
                If Reading_OK = False Then
                    Dim f2 As New MessageBox("A severe reading error occured." + vbCrLf + "File: " + Fich_PULSETEC_nom_long(Id_line), False, False, "echec")
                    f2.ShowDialog()
                    Success = False
                    Exit Sub
                End If
                For Each sc In PROF_acq.les_scans
                    sc.Phi = CSng(PULSETEC_Phi(Id_line))
                    sc.Khi = CSng(PULSETEC_Theta(Id_line))
                    sc.X_gonio = CSng(PULSETEC_Xgonio(Id_line))
                    sc.Y_gonio = CSng(PULSETEC_Ygonio(Id_line))
                    sc.Z_gonio = CSng(PULSETEC_Zgonio(Id_line))
                    sc.Osc_X_gonio = CSng(PULSETEC_Osc_Xgonio(Id_line))
                    sc.Osc_Y_gonio = CSng(PULSETEC_Osc_Ygonio(Id_line))
                    sc.Osc_Z_gonio = CSng(PULSETEC_Osc_Zgonio(Id_line))
                    sc.mA = mA
                    sc.kV = kV
                    ' Each phase in les_Phases gets one fitted plane per scan, seeded from that
                    ' phase's lattice parameters.
                    sc.Fit_nb_phase = les_Phases.Count
                    For Id = 0 To sc.Fit_nb_phase - 1
                        sc.Code_Phase(Id) = 7
                        sc.fit_delta_param_a(Id) = 0.5
                        sc.fit_delta_param_b(Id) = 0.5
                        sc.fit_delta_param_c(Id) = 0.5
                        sc.fit_delta_param_alpha(Id) = 0.5
                        sc.fit_delta_param_beta(Id) = 0.5
                        sc.fit_delta_param_gamma(Id) = 0.5
                        sc.fit_delta_fact_form(Id) = 0.0001
                        sc.Fit_fact_form(Id) = 2.2
                        sc.Fit_param_a(Id) = les_Phases.Item(Id).latt_a
                        sc.Fit_param_b(Id) = les_Phases.Item(Id).Latt_b
                        sc.Fit_param_c(Id) = les_Phases.Item(Id).latt_c
                        sc.Fit_param_alpha(Id) = les_Phases.Item(Id).latt_al
                        sc.Fit_param_beta(Id) = les_Phases.Item(Id).latt_be
                        sc.Fit_param_gamma(Id) = les_Phases.Item(Id).latt_ga
                        sc.Code_Phase(Id) = sc.detectCode_Phase(les_Phases.Item(Id))
                        sc.Fit_nb_planParPhase(Id) = 1
                        ' The peak window is 1.5 on each side of PULSETEC_2Theta for the phase.
                        ' For example, a value of 156.4 gives a window from 154.9 to 157.9.
                        sc.Fit_peak_deb(Id, 0) = CSng(PULSETEC_2Theta(Id) - 1.5)
                        sc.Fit_peak_fin(Id, 0) = CSng(PULSETEC_2Theta(Id) + 1.5)
                        sc.Fit_hkl(Id, 0, 0) = PULSETEC_hkl(Id, 0)
                        sc.Fit_hkl(Id, 0, 1) = PULSETEC_hkl(Id, 1)
                        sc.Fit_hkl(Id, 0, 3) = PULSETEC_hkl(Id, 2)
                        sc.Fit_FWHM(Id, 0) = 2
                        ' The starting intensity is 80% of the highest point in X_intensTOUT, so a
                        ' maximum of 1000 gives 800.
                        sc.Fit_intens(Id, 0) = CSng(sc.X_intensTOUT.AsParallel.Max * 0.8)
                        sc.fit_delta_FWHM(Id, 0) = 50
                        sc.fit_delta_intens(Id, 0) = 50
                        ' The same phase object from les_Phases is added to every scan.
                        sc.Phases.Add(les_Phases.Item(Id))
                    Next
                    sc = Nothing
                Next
                For Each sc In PROF_acq.les_scans
                    les_scans.Add(sc)
                Next
                ' Nb_Scans grows by the number of scans taken from the temporary PROF. The three
                ' per-scan arrays are then extended with Preserve, so only their new tail has to
                ' be filled.
                Nb_Scans += PROF_acq.les_scans.Count
                ReDim Preserve phi(0 To Nb_Scans - 1)
                ReDim Preserve Fich_MES_Index(0 To Nb_Scans - 1)
                ReDim Preserve Fich_MES_Nom(0 To Nb_Scans - 1)
                Dim Id_scan As Integer = -1
                ' This loop fills the new tail. For example, with 10 scans before and 4 new ones,
                ' Nb_Scans becomes 14, Id runs from 10 to 13 and Id_scan runs from 0 to 3 in
                ' PROF_acq.phi.
                For Id As Integer = Nb_Scans - PROF_acq.les_scans.Count To Nb_Scans - 1
                    Id_scan += 1
                    phi(Id) = PROF_acq.phi(Id_scan)
                    ' Fich_MES_Index stores the .MES row that each scan came from. Scans of the
                    ' first file were set to 0 earlier.
                    Fich_MES_Index(Id) = Id_line
                    Fich_MES_Nom(Id) = Fich_PULSETEC(Id_line)
                Next
            Next
            Success = True
            ' type_scan is set to 1011 only when every file has been read.
            type_scan = 1011

        Catch ex As Exception
            ' The reader is closed only if one was created, because the exception may have been
            ' raised before or after either file opening.
            If sr IsNot Nothing Then sr.Close()
            MsgBox("erreur de lecture")
        End Try
    End Sub

#End Region

End Class
