' Prepares, runs and collects a profile fit done by an external executable kept in mypath.
' writectlprofile turns the form's settings, the calibration and the per-phase peak table into a
' plain-text Options.ctl in mypath. readprogressPRF launches the executable from that same folder
' and polls progress.tmp and profile.bin while it runs. When the fit ends it copies the fitted
' values from scans_fit.dat into lo_PROF.les_scans and exports one HDF5 pole-figure dataset per
' phase, using Complete_EXPF_avec_PROF for the header. PROF_Rempli_Infos separately writes a text
' summary of lo_PROF and its marked scan into TBShowInfos.
Imports System.IO

Partial Public Class PROFILES
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes Options.ctl one value group per line, in a fixed order: mode, data file, output
    ''' folder, calibration, limits, method code, background, zone of interest, phases with their
    ''' peaks, then iteration settings.
    ''' </summary>
    Private Sub writectlprofile()

        Dim action As Integer
        Dim strwriter As StreamWriter

        Dim IndexDebZone, IndexFinZone As Integer
        Dim nb_planes() As Integer
        Dim phase_start() As Integer
        Dim nbphases As Integer

        Dim mysymmetrie, myscanname As String
        Dim j As Integer

        Dim myfile, myfile1, noprofctl As String

        Dim myexception As Exception

        Try

            ' Any failure while deleting the old file is stored in myexception and ignored, so the
            ' new StreamWriter below still tries to create the file.
            noprofctl = mypath & "\Options.ctl"
            If IO.File.Exists(noprofctl) Then
                Dim myfileinfo As New System.IO.FileInfo(noprofctl)
                myfileinfo.Delete()
            End If

        Catch ex As Exception
            myexception = ex
        End Try


        strwriter = New StreamWriter(mypath & "\Options.ctl")
        Try

        strwriter.WriteLine("5               ! 0 >= ODF, 1 >= PF, 2 >= IPF, 3 >= Components, 5 >= Profile")
        strwriter.WriteLine(DirName_TORVATRO & "\" & FileSansExt & ".jjf")
        strwriter.WriteLine(DirName_TORVATRO & "\")

        strwriter.WriteLine("0               ! calibration 0 >= oui, 1 >= non")
        'jonction avec les coefficients de calibration

        With lo_PROF
            strwriter.WriteLine(.Degre_Calibration.ToString & "          !Degre_Calibration")
            ' Always writes exactly 13 coefficients, indices 0 to 12, on one line separated by two
            ' spaces, whatever Degre_Calibration holds.
            strwriter.WriteLine(.Coef_Calibration(0).ToString & "  " & .Coef_Calibration(1).ToString & "  " & .Coef_Calibration(2).ToString & "  " & .Coef_Calibration(3).ToString & "  " & _
                             .Coef_Calibration(4).ToString & "  " & .Coef_Calibration(5).ToString & "  " & .Coef_Calibration(6).ToString & "  " & .Coef_Calibration(7).ToString & "  " & .Coef_Calibration(8).ToString & "  " & _
                             .Coef_Calibration(9).ToString & "  " & .Coef_Calibration(10).ToString & "  " & .Coef_Calibration(11).ToString & "  " & .Coef_Calibration(12).ToString)
        End With

        strwriter.WriteLine(NUD_MinVal.Value.ToString & ",  " & NUD_MaxVal.Value.ToString)
        strwriter.WriteLine(FileSansExt)
        strwriter.WriteLine(NUD_peakminval.Value.ToString)

        strwriter.WriteLine("! lines for profile fitting")
        ' Maps the method label to a numeric code; a label not listed here leaves action at 0.
        Select Case CB_minimethod.SelectedItem.ToString
            Case Is = "Dichotomy"
                action = 1
            Case Is = "Levenberg-Marquardt"
                action = 5
            Case Is = "Simplex - Wrp low"
                action = 6
            Case Is = "Simplex - 2 Stages"
                action = 7
            Case Is = "Simplex - Wrp"
                action = 8
        End Select
        ' Adds an offset to the method code unless the initial guess is kept, e.g.
        ' Levenberg-Marquardt (5) with RB_UsePrevGuess checked gives 25, and with RB_Use_Mean
        ' checked gives 105.
        If RB_KeepInitGuess.Checked = False Then
            If RB_UsePrevGuess.Checked = True Then
                action = action + 20
            ElseIf RB_Use_Mean.Checked = True Then
                action = action + 100
            End If
        End If

        strwriter.WriteLine(action.ToString)
        strwriter.WriteLine("0, 100")

        ' With no background interval the writer is closed and the method returns, leaving a
        ' control file that stops after the "0, 100" line.
        If NUD_interval_bgd.Value = 0 Then
            MsgBox("The background has to be entered.")
            strwriter.Close()
            Exit Sub
        End If

        strwriter.WriteLine(NUD_degree.Value.ToString & ", " & NUD_interval_bgd.Value.ToString)
        j = 0
        'detect "interval to slice for background
        For i = 0 To NUD_interval_bgd.Value - 1
            For j = 0 To lo_PROF.Nb_Donnees_lu - 1
                If borne_inf_bdf(CInt(i)) < lo_PROF.Deux_theta(j) Then
                    Exit For
                End If
            Next
            IndexDebZone = j
            For j = 0 To lo_PROF.Nb_Donnees_lu - 1
                If borne_sup_bdf(CInt(i)) < lo_PROF.Deux_theta(j) Then
                    Exit For
                End If
            Next
            IndexFinZone = j
            strwriter.WriteLine(IndexDebZone.ToString & ", " & IndexFinZone.ToString)
        Next

        j = 0
        ' Same search for the zone of interest, giving one start/end index pair from
        ' NUD_Interest_min and NUD_Interest_max.
        For j = 0 To lo_PROF.Nb_Donnees_lu - 1
            If CSng(NUD_Interest_min.Value) < lo_PROF.Deux_theta(j) Then
                Exit For
            End If
        Next
        IndexDebZone = j
        For j = 0 To lo_PROF.Nb_Donnees_lu - 1
            If CSng(NUD_Interest_max.Value) < lo_PROF.Deux_theta(j) Then
                Exit For
            End If
        Next
        IndexFinZone = j
        strwriter.WriteLine(IndexDebZone.ToString & ", " & IndexFinZone.ToString)

        ' Room for ten phases, indices 0 to 9; picPhase holds 1-based phase numbers, so peaks with
        ' picPhase = 1 are counted in nb_planes(0).
        ReDim nb_planes(9), phase_start(9)

        For i = 0 To NUD_nbphase_prof.Value - 1
            For k = 0 To NUD_prof_nbpeak.Value - 1
                If picPhase(CInt(k)) = i + 1 Then
                    nb_planes(CInt(i)) += 1
                    phase_start(CInt(i)) = picPhase(CInt(k))
                End If
            Next
        Next

        ' Only phases owning at least one peak are counted and written below, so an empty phase is
        ' skipped entirely.
        nbphases = 0
        For i = 0 To NUD_nbphase_prof.Value - 1
            If nb_planes(CInt(i)) > 0 Then
                nbphases += 1
            End If
        Next
        strwriter.WriteLine(nbphases.ToString)

        ' For each phase that has peaks, action is reused as the 0-based phase index into the
        ' lattice, SF and delta arrays.
        For i = 0 To 9
            If nb_planes(i) > 0 Then
                action = i
                mysymmetrie = detectsym(sya(action), syb(action), syc(action), syal(action), sybe(action), syga(action))
                ' The symmetry found from the six lattice parameters is written as a code from 7
                ' (Cubic) down to 1 (Triclinic); a name outside this list writes no code line.
                Select Case mysymmetrie
                    Case Is = "Cubic"
                        strwriter.WriteLine("7")
                    Case Is = "Hexagonal"
                        strwriter.WriteLine("6")
                    Case Is = "Tetragonal"
                        strwriter.WriteLine("5")
                    Case Is = "Orthorhombic"
                        strwriter.WriteLine("3")
                    Case Is = "Monoclinic"
                        strwriter.WriteLine("2")
                    Case Is = "Triclinic"
                        strwriter.WriteLine("1")
                End Select
                ' Each lattice parameter is written as "value, delta", in the order a, b, c,
                ' alpha, beta, gamma, then SF.
                strwriter.WriteLine(sya(action).ToString & ", " & deltaa(action).ToString)
                strwriter.WriteLine(syb(action).ToString & ", " & deltab(action).ToString)
                strwriter.WriteLine(syc(action).ToString & ", " & deltac(action).ToString)


                strwriter.WriteLine(syal(action).ToString & ", " & deltaal(action).ToString)
                strwriter.WriteLine(sybe(action).ToString & ", " & deltabe(action).ToString)
                strwriter.WriteLine(syga(action).ToString & ", " & deltaga(action).ToString)

                strwriter.WriteLine(SF(action).ToString & ", " & deltaSF(action).ToString)

                strwriter.WriteLine(nb_planes(i).ToString & "      !number of planes")

                ' Peaks are written in picPhase order for this phase, three lines each: h, k, l;
                ' FWHM and its delta; intensity and its delta.
                For k = 0 To NUD_prof_nbpeak.Value - 1
                    If picPhase(CInt(k)) = action + 1 Then
                        strwriter.WriteLine(Xh(CInt(k)).ToString & ", " & Xk(CInt(k)).ToString & ", " & Xl(CInt(k)).ToString)
                        strwriter.WriteLine(FWHM(CInt(k)).ToString & ", " & delta_FWHM(CInt(k)).ToString)
                        strwriter.WriteLine(picintens(CInt(k)).ToString & ", " & delta_picintens(CInt(k)).ToString)
                    End If
                Next
            End If
        Next

        ' Iteration settings are fixed here, overwriting whatever the shared PROF_ fields held
        ' before they are written.
        PROF_Nb_Calls = 5000
        PROF_Nb_Loops = 5
        PROF_Nb_Big_Loops = 5
        PROF_Precision = 0.00001
        strwriter.WriteLine(PROF_Nb_Calls.ToString & ", " & PROF_Nb_Loops.ToString & ", " & PROF_Nb_Big_Loops.ToString & "      !number of calls, loops big loops")
        strwriter.WriteLine(PROF_Precision.ToString & "      !precision")
        strwriter.Close()
        strwriter.Dispose()
        Finally
            strwriter.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Launches the fitting executable, tracks its progress, then imports its results and exports
    ''' pole figures; the form's calculation panel stays disabled from the launch until every exit
    ''' path below re-enables it.
    ''' </summary>
    Private Sub readprogressPRF()

        Dim resultat As String
        Dim progress_tmp As String
        Dim remplafi, messagewarn As String

        If checkspecialchar(datafilefull_TORVATRO) = False Then Exit Sub

        ' Refuses to start while a process with the executable's name is already running, so two
        ' fits never write to the same mypath files at once.
        If CheckIfRunning(prof_Nom_Fit_exe) = True Then
            Dim rep As DialogResult
            rep = New MessageBox("Another calculation is running, please wait for its end before launch another one." & vbNewLine & "We also recommand to don't have the sets of date in the same folder", False, False, "echec").ShowDialog
            If rep = Windows.Forms.DialogResult.Yes Or rep = Windows.Forms.DialogResult.No Then
            End If
            Exit Sub
        End If


        ' Removing the old progress file and killing leftover processes keeps an earlier run's
        ' files and processes out of this run's polling.
        Dim file_tmp As New System.IO.FileInfo(mypath & "\PROGRESS.TMP")
        file_tmp.Delete()
        Dim tabprocess As Process() = Process.GetProcessesByName(prof_Nom_Fit_exe)
        Dim p As Process
        For Each p In tabprocess
            p.Kill()
        Next

        debut_PGB("Fitting in progress", 0, 0)

        Panel_Prof_calmet.Enabled = False

        Threading.Thread.Sleep(1000)

        Dim strdirnamewd As String
        strdirnamewd = DirName_TORVATRO

        ' The working directory is switched to mypath only for the launch, so the executable
        ' starts in its own folder; afterwards it is set back to the data folder.
        IO.Directory.SetCurrentDirectory(mypath)
        Shell(mypath & "\" & prof_Nom_Fit_exe, AppWinStyle.MinimizedFocus, False, -1)
        IO.Directory.SetCurrentDirectory(DirName_TORVATRO)

        Threading.Thread.Sleep(2000)

        ' Polling loop: each pass reads the first line of progress.tmp as the current value,
        ' refreshes the progress bar when it has changed, and redraws the graph from profile.bin.
        While True

            progress_tmp = resultat
            resultat = "0"

            If System.IO.File.Exists(mypath & "\progress.tmp") Then
                ' Opened read-only with ReadWrite sharing so the file can be read while the
                ' executable still has it open for writing.
                Dim str1 As New System.IO.FileStream(mypath & "\progress.tmp", IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite)
                Dim reader As New System.IO.StreamReader(str1)
                System.Windows.Forms.Application.DoEvents()

                resultat = reader.ReadLine
                If resultat <= 100 And progress_tmp <> resultat Then active_PGB(resultat, 100, 0, 0)

                reader.Close()
                str1.Close()
            Else
                MsgBox("Calculation failed")
                fin_PGB()
                Panel_Prof_calmet.Enabled = True
                Exit Sub
            End If

            Try

                ' profile.bin layout: a Single for the range count, a Single for the point count,
                ' then that many X values, that many Y values, and range-count WRP values, e.g. a
                ' range of 3 with 4 points gives 2 + 4 + 4 + 3 = 13 Singles.
                If System.IO.File.Exists(mypath & "\profile.bin") Then
                    Using streamdiff As New System.IO.FileStream(mypath & "\profile.bin", IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite)
                    Dim reader As New BinaryReader(streamdiff)
                    Dim myindex As Single
                    BIN_range = reader.ReadSingle
                    PRF_Profile = BIN_range
                    BIN_nbval = reader.ReadSingle
                    ReDim lo_PROF.BIN_X(BIN_nbval - 1)
                    ReDim lo_PROF.BIN_Y(BIN_nbval - 1)
                    ReDim BIN_WRP(BIN_range - 1)
                    For myindex = 0 To BIN_nbval - 1
                        lo_PROF.BIN_X(myindex) = reader.ReadSingle
                    Next
                    For myindex = 0 To BIN_nbval - 1
                        lo_PROF.BIN_Y(myindex) = reader.ReadSingle
                    Next
                    For myindex = 0 To BIN_range - 1
                        BIN_WRP(myindex) = reader.ReadSingle
                    Next
                    reader.Close()
                    streamdiff.Close()
                    End Using

                    PROF_actualisegraph(BIN_range)
                    Threading.Thread.Sleep(200)

                End If

            Catch ex As Exception

            End Try

            ' Values above 100 mean the fit has finished and lead to the transfer; the listed
            ' negative codes end the loop with a message, and values of 0 or more keep polling.
            If Val(resultat) < 101 Then
                Select Case Val(resultat)
                    Case Is = -1000
                        messagewarn = "The fitting procedure failed, the data file could not be found."
                        Exit While
                    Case Is = -2000
                        messagewarn = "The fitting procedure failed, a wrong data type in the file."
                        Exit While
                    Case Is = -3000
                        messagewarn = "The fitting procedure failed, the number of phases is too large."
                        Exit While
                    Case Is = -4000
                        messagewarn = "The fitting procedure failed, the number of scans is too large."
                        Exit While
                    Case Is = -5000
                        messagewarn = "The fitting procedure failed, the number of data points per range is too large."
                        Exit While
                    Case Is >= 0
                        Continue While
                End Select
            Else
                GoTo Transfert
            End If

        End While

        Dim rep2 As DialogResult
        rep2 = New MessageBox(messagewarn, False, False, "echec").ShowDialog
        If rep2 = Windows.Forms.DialogResult.Yes Or rep2 = Windows.Forms.DialogResult.No Then
        End If
        fin_PGB()
        Panel_Prof_calmet.Enabled = True

        Exit Sub

Transfert:
        debut_PGB("Transferring the results", 0, 0)
        Threading.Thread.Sleep(2000)

        ' The result name drops everything from the first ".prof" on, so both "sample.prof" and
        ' "sample" give "sample_fit.prof.torvatro" in the data folder.
        If InStr(FileSansExt, ".prof") > 0 Then
            FileCopy(mypath & "\scans_fit.dat", DirName_TORVATRO & "\" & Mid(FileSansExt, 1, InStr(FileSansExt, ".prof") - 1) & "_fit.prof.torvatro")
        Else
            FileCopy(mypath & "\scans_fit.dat", DirName_TORVATRO & "\" & FileSansExt & "_fit.prof.torvatro")
        End If

        Dim LO_Profile As New PROF
        Dim num As Integer
        Dim Index_temp As Integer
        num = FreeFile()
        Index_temp = -1

        ' scans_fit.dat is read through a free file number into a separate PROF, whose scans are
        ' matched to lo_PROF.les_scans by position, so both must list the scans in the same order.
        FileOpen(num, mypath & "\scans_fit.dat", OpenMode.Binary)

        LO_Profile.read_bin_File(num)

        FileClose(num)

        For Each mescans In lo_PROF.les_scans
            Index_temp = Index_temp + 1
            ' Arrays are cloned so the scans in lo_PROF do not share array instances with the
            ' temporary LO_Profile.
            mescans.Fit_fact_form = LO_Profile.les_scans(Index_temp).Fit_fact_form.Clone
            mescans.Fit_FWHM = LO_Profile.les_scans(Index_temp).Fit_FWHM.Clone
            mescans.Fit_intens = LO_Profile.les_scans(Index_temp).Fit_intens.Clone
            mescans.Fit_param_a = LO_Profile.les_scans(Index_temp).Fit_param_a.Clone
            mescans.Fit_param_b = LO_Profile.les_scans(Index_temp).Fit_param_b.Clone
            mescans.Fit_param_c = LO_Profile.les_scans(Index_temp).Fit_param_c.Clone
            mescans.Fit_param_alpha = LO_Profile.les_scans(Index_temp).Fit_param_alpha.Clone
            mescans.Fit_param_beta = LO_Profile.les_scans(Index_temp).Fit_param_beta.Clone
            mescans.Fit_param_gamma = LO_Profile.les_scans(Index_temp).Fit_param_gamma.Clone
            mescans.Fit_Wrp = LO_Profile.les_scans(Index_temp).Fit_Wrp
            mescans.Fit_Wrp_bas = LO_Profile.les_scans(Index_temp).Fit_Wrp_bas
            mescans.Fit_Wrp_BdF = LO_Profile.les_scans(Index_temp).Fit_Wrp_BdF
            mescans.Fit_Wrp_bas_BdF = LO_Profile.les_scans(Index_temp).Fit_Wrp_bas_BdF
            mescans.Prof_Fit_OK = True
            ' misération écrite à la date du 18/03/2020
            ' sinon il faudrait appeler l'appel à la lecture de tous les scans déjà lus par la lecture du .prof.torvatro
        Next

        ' For these scan types the fitted values are kept, but no pole-figure files are read or
        ' exported.
        If lo_PROF.type_scan = 101 Or lo_PROF.type_scan = 201 Then
            fin_PGB()
            Panel_Prof_calmet.Enabled = True
            Exit Sub
        End If

        Dim premierscan As Scan
        premierscan = lo_PROF.les_scans(0)

        Dim TabPhase As Integer
        Dim nomdufichier() As String

        ' Each phase's CRM files are named by phase and 1-based plane number, e.g. phase 2 with 3
        ' planes reads scans_2_1.crm, scans_2_2.crm and scans_2_3.crm, taking the counts from the
        ' first scan.
        For TabPhase = 1 To premierscan.Fit_nb_phase
            ReDim nomdufichier(premierscan.Fit_nb_planParPhase(TabPhase - 1) - 1)
            For butoir2 = 0 To premierscan.Fit_nb_planParPhase(TabPhase - 1) - 1
                nomdufichier(butoir2) = mypath & "\scans_" & TabPhase.ToString & "_" & (butoir2 + 1).ToString & ".crm"
            Next
            Dim LO_CRM As New SELBEVEL_File
            LO_CRM.Read_CRM(nomdufichier)

            Dim fichiertravail As EXPF
            fichiertravail = LO_CRM.Convert_CRM_to_EXPF
            ' The converted dataset is given header data and its phase from lo_PROF before it is
            ' saved.
            Complete_EXPF_avec_PROF(fichiertravail, lo_PROF, TabPhase)
            Save_un_dataset_h5(fichiertravail, True)
        Next

        premierscan = Nothing

        fin_PGB()
        Panel_Prof_calmet.Enabled = True

    End Sub

    ''' <summary>
    ''' Copies the header fields of the profile data into the pole-figure dataset and gives every
    ''' pole figure in List_PF the phase found at Indice_Phase in les_Phases.
    ''' </summary>
    Private Sub Complete_EXPF_avec_PROF(ByRef lo_EXPF As EXPF, ByRef lo_Profile As PROF, ByRef Indice_Phase As Integer)

        With lo_EXPF
            .Sample = lo_Profile.Echantillon
            .User = lo_Profile.User
            .Comment = lo_Profile.Commentaires
            .Datte = lo_Profile.Datte
            .Heure = lo_Profile.Heure
            .Origine_Data = " Experimental Pole Figures from Profile Integration."
            .Type_Gonio = lo_Profile.type_gonio
            .Type_Optics = lo_Profile.type_optics
            .Type_Detector = lo_Profile.type_detector
            .la_phase = lo_Profile.les_Phases(Indice_Phase)
            ' Each pole figure gets the same phase value that was just set on the dataset.
            For Each mepf In .List_PF
                mepf.la_phase = .la_phase
            Next
        End With

    End Sub

    Private Sub PROF_Lecture_All_Fit_Param()

    End Sub

    ''' <summary>
    ''' Builds the info text in one string and assigns it once; it returns early when no profile is
    ''' loaded.
    ''' </summary>
    Private Sub PROF_Rempli_Infos()

        Dim La_Phase As Structure_Phase
        Dim co As Integer

        If lo_PROF Is Nothing Then Exit Sub

        Dim meinfo As String = ""

        With lo_PROF
            meinfo = meinfo & "Header: " & vbNewLine
            meinfo = meinfo & "Origine: " & .Origine_Data & vbNewLine
            meinfo = meinfo & "User: " & .User & vbNewLine
            meinfo = meinfo & "Sample: " & .Echantillon & vbNewLine
            meinfo = meinfo & "Comments: " & .Commentaires & vbNewLine
            meinfo = meinfo & "Header: " & .Entete & vbNewLine
            meinfo = meinfo & "Scans: " & .Nb_Scans & vbNewLine

            ' Zone lines are added only when there is more than one zone.
            If .NB_Zones > 1 Then
                meinfo = meinfo & "Number of Zones: " & .NB_Zones & vbNewLine
                For co = 1 To .NB_Zones
                    meinfo = meinfo & "Zone: " & co.ToString & " from " & .NB_Zones & " to " & vbNewLine
                Next
            End If

        End With

        Dim scansinfo As Scan

        ' le_scan_marque is 1-based, so the marked scan is read at le_scan_marque - 1, e.g. scan 1
        ' is les_scans(0).
        scansinfo = lo_PROF.les_scans(lo_PROF.le_scan_marque - 1)

        With scansinfo
            meinfo = meinfo & "Actual Scan: " & lo_PROF.le_scan_marque & vbNewLine
            meinfo = meinfo & "Belongs to zone: " & .Zone_Index & vbNewLine
            meinfo = meinfo & "Time Stamp: " & .TimeStamp & vbNewLine
            meinfo = meinfo & "Number of phases: " & .Nb_Phases & vbNewLine
            meinfo = meinfo & "Number of data: " & .Nb_Donnees_lu & vbNewLine
            meinfo = meinfo & "Theta: " & .Theta_Lu & vbNewLine
            meinfo = meinfo & "2Theta start: " & .Deux_theta_Ini & vbNewLine
            meinfo = meinfo & "2Theta end: " & .Deux_theta_Fin & vbNewLine
            meinfo = meinfo & "X pos.: " & .X_gonio & vbNewLine
            meinfo = meinfo & "Y pos.: " & .Y_gonio & vbNewLine
            meinfo = meinfo & "Z pos.: " & .Z_gonio & vbNewLine
        End With

        TBShowInfos.Text = meinfo

    End Sub

End Class
