' Event handlers of the profile form for peak fitting: they show as many peak parameter rows as
' the chosen peak count, redraw the profile graph when a peak range or intensity changes, and run
' a fit on the current profile. PRF_Profile is the 1-based number of the shown profile, so the
' scan used here is always lo_PROF.les_scans(PRF_Profile - 1). Gauss and Lorentz fits run in
' process through lo_PROF. Pseudo-Voigt fits take another path: the scan is written to scans.dat
' in mypath, an external program is started, its progress is polled through progress.tmp, and the
' result is read back from scans_fit.dat. After a fit, the parameter controls are refreshed and
' the fitted curve is drawn. Apply to all copies the marked scan's fit parameters to the other
' scans.
Imports System.IO

Partial Class PROFILES
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the first N peak rows (Pan_0 to Pan_N-1) on this form and on PROF_Param_Fit, where N
    ''' is the peak count. It then resizes the splitter, resets the peak button colours and redraws
    ''' the graph.
    ''' </summary>
    Private Sub NUD_prof_nbpeak_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUD_prof_nbpeak.ValueChanged

        ' Any exception ends the handler with no message, leaving the rows and colours in whatever
        ' state they had reached.
        Try
            nbfigu = NUD_prof_nbpeak.Value
            ' All ten rows on both forms are shown first, so the fall-through chain below only has
            ' to hide the unused tail.
            Pan_0.Visible = True
            Pan_1.Visible = True
            Pan_2.Visible = True
            Pan_3.Visible = True
            Pan_4.Visible = True
            Pan_5.Visible = True
            Pan_6.Visible = True
            Pan_7.Visible = True
            Pan_8.Visible = True
            Pan_9.Visible = True
            PROF_Param_Fit.Pan_0.Visible = True
            PROF_Param_Fit.Pan_1.Visible = True
            PROF_Param_Fit.Pan_2.Visible = True
            PROF_Param_Fit.Pan_3.Visible = True
            PROF_Param_Fit.Pan_4.Visible = True
            PROF_Param_Fit.Pan_5.Visible = True
            PROF_Param_Fit.Pan_6.Visible = True
            PROF_Param_Fit.Pan_7.Visible = True
            PROF_Param_Fit.Pan_8.Visible = True
            PROF_Param_Fit.Pan_9.Visible = True
            ' Jumps into the hide chain at the label equal to the count and falls through every
            ' later label. For example, a value of 3 lands on label 3 and hides Pan_3 to Pan_9,
            ' leaving Pan_0 to Pan_2 visible. A value of 10 lands straight on the splitter line
            ' and hides nothing.
            Select Case NUD_prof_nbpeak.Value
                Case 1
                    GoTo 1
                Case 2
                    GoTo 2
                Case 3
                    GoTo 3
                Case 4
                    GoTo 4
                Case 5
                    GoTo 5
                Case 6
                    GoTo 6
                Case 7
                    GoTo 7
                Case 8
                    GoTo 8
                Case 9
                    GoTo 9
                Case 10
                    GoTo 10
            End Select
            ' These two lines are reached only when the value is outside 1 to 10, such as 0. In
            ' that case every row, including Pan_0, ends up hidden.
            Pan_0.Visible = False
            PROF_Param_Fit.Pan_0.Visible = False
1:          Pan_1.Visible = False
            PROF_Param_Fit.Pan_1.Visible = False
2:          Pan_2.Visible = False
            PROF_Param_Fit.Pan_2.Visible = False
3:          Pan_3.Visible = False
            PROF_Param_Fit.Pan_3.Visible = False
4:          Pan_4.Visible = False
            PROF_Param_Fit.Pan_4.Visible = False
5:          Pan_5.Visible = False
            PROF_Param_Fit.Pan_5.Visible = False
6:          Pan_6.Visible = False
            PROF_Param_Fit.Pan_6.Visible = False
7:          Pan_7.Visible = False
            PROF_Param_Fit.Pan_7.Visible = False
8:          Pan_8.Visible = False
            PROF_Param_Fit.Pan_8.Visible = False
9:          Pan_9.Visible = False
            ' The next line is the target of Case 10. It places the splitter at Height - 290,
            ' minus 30 for each peak above 8, with a floor of 10. With Height 600 and 10 peaks
            ' that gives 600 - 290 - 60 = 250. With 8 or fewer peaks it gives Height - 290, for
            ' example 310.
            PROF_Param_Fit.Pan_9.Visible = False
10:         SplitContainer1.SplitterDistance = Math.Max(10, SplitContainer1.Height - 290 - Math.Max(0, (nbfigu - 8) * 30))

            ' Each peak button gets a fixed opaque colour, rebuilt with alpha 255 from the named
            ' colour. This is redone on every count change.
            btn_prof_1.BackColor = Color.FromArgb(255, Color.GreenYellow.R, Color.GreenYellow.G, Color.GreenYellow.B)
            btn_prof_2.BackColor = Color.FromArgb(255, Color.OrangeRed.R, Color.OrangeRed.G, Color.OrangeRed.B)
            btn_prof_3.BackColor = Color.FromArgb(255, Color.DodgerBlue.R, Color.DodgerBlue.G, Color.DodgerBlue.B)
            btn_prof_4.BackColor = Color.FromArgb(255, Color.GhostWhite.R, Color.GhostWhite.G, Color.GhostWhite.B)
            btn_prof_5.BackColor = Color.FromArgb(255, Color.MediumOrchid.R, Color.MediumOrchid.G, Color.MediumOrchid.B)
            btn_prof_6.BackColor = Color.FromArgb(255, Color.DarkTurquoise.R, Color.DarkTurquoise.G, Color.DarkTurquoise.B)
            btn_prof_7.BackColor = Color.FromArgb(255, Color.Honeydew.R, Color.Honeydew.G, Color.Honeydew.B)
            btn_prof_8.BackColor = Color.FromArgb(255, Color.SpringGreen.R, Color.SpringGreen.G, Color.SpringGreen.B)
            btn_prof_9.BackColor = Color.FromArgb(255, Color.Bisque.R, Color.Bisque.G, Color.Bisque.B)
            btn_prof_10.BackColor = Color.FromArgb(255, Color.Aqua.R, Color.Aqua.G, Color.Aqua.B)

            ' Readdroites runs before the redraw, so the graph is drawn after it has done its
            ' work.
            Readdroites()
            PROF_actualisegraph(PRF_Profile)


        Catch ex As Exception
        End Try

    End Sub
    Private Sub btn_find_peaks_Click(sender As Object, e As EventArgs) Handles btn_find_peaks.Click
        ' The wait cursor covers the whole peak search done by Trouve_2theta.
        Me.Cursor = Cursors.WaitCursor
        Trouve_2theta()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Draws the curve for the parameters currently in the controls, without fitting. It only runs
    ''' when RB_fittinf is checked.
    ''' </summary>
    Private Sub btn_prof_fit_preview_Click(sender As Object, e As EventArgs) Handles btn_prof_fit_preview.Click
        If RB_fittinf.Checked Then
            PROF_actualisegraph(PRF_Profile)
            PROF_Lecture_Fit_Param()
            ' Calcul_Spectre computes the curve from the parameters just read, using the selected
            ' function code. The zero-based scan index is PRF_Profile - 1.
            lo_PROF.Calcul_Spectre(PRF_Profile - 1, prof_Code_Fonction)
            ' Prof_Fit_OK is set as for a real fit, and the R labels are shown before drawfitjjf
            ' draws the curve.
            Prof_Fit_OK = True
            lbl_WRP.Visible = True
            lbl_WRP_2.Visible = True
            drawfitjjf()

        End If


    End Sub
    ''' <summary>
    ''' Fits the current profile with the selected function. Code 4 (Gauss) and code 3 (Lorentz) use
    ''' lo_PROF directly. Any other code is treated as pseudo-Voigt and run by the external program
    ''' named in prof_Nom_Fit_exe.
    ''' </summary>
    Private Sub Btn_prof_fit_Click(sender As Object, e As EventArgs) Handles btn_prof_fit.Click
        Dim xd As Integer
        Dim AA As String
        Dim bb As String
        Dim handle As Integer
        Dim bbb1 As PROF
        Dim ioo As Integer
        Dim tt As Char
        Dim ss As String
        Dim ss2 As String
        Dim nn As Double
        Dim nn2 As Double

        ' Nothing happens unless RB_fittinf is checked; the method then simply reaches
        ' fit_nosuccess.
        If RB_fittinf.Checked Then
            ' The parameters are read from the controls before the fit path is chosen.
            PROF_Lecture_Fit_Param()

            If prof_Code_Fonction = 4 Then 'gauss
                ' The Gauss path cannot handle the Ka1+Ka2 option. A Yes answer clears the option
                ' and the fit goes on; No or Cancel jumps to fit_nosuccess with nothing fitted.
                ' Any other result leaves the option checked and the fit continues.
                If CB_Prof_K_alpha_2.Checked = True Then
                    Dim NO_ASSEZ As New MessageBox("The Ka1+Ka2 option is not ready for Gauss function approximation, set back to Ka?", False, False, "info")
                    Dim re As DialogResult
                    re = NO_ASSEZ.ShowDialog()
                    If re = System.Windows.Forms.DialogResult.Yes Then
                        CB_Prof_K_alpha_2.Checked = False
                    ElseIf re = System.Windows.Forms.DialogResult.No Then
                        GoTo fit_nosuccess
                    ElseIf re = System.Windows.Forms.DialogResult.Cancel Then
                        GoTo fit_nosuccess
                    End If
                End If

                ' Same rule for the Kbeta option: Yes clears it, while No or Cancel abandons the
                ' fit.
                If CB_Prof_K_beta.Checked = True Then
                    Dim NO_ASSEZ As New MessageBox("The Kbeta option is not ready for Gauss function approximation, set back to Ka?", False, False, "info")
                    Dim re As DialogResult
                    re = NO_ASSEZ.ShowDialog()
                    If re = System.Windows.Forms.DialogResult.Yes Then
                        CB_Prof_K_beta.Checked = False
                    ElseIf re = System.Windows.Forms.DialogResult.No Then
                        GoTo fit_nosuccess
                    ElseIf re = System.Windows.Forms.DialogResult.Cancel Then
                        GoTo fit_nosuccess
                    End If
                End If
                lbl_WRP.Visible = True
                lbl_WRP_2.Visible = True
                Panel76.Visible = True
                ' The fit works on the zero-based scan PRF_Profile - 1.
                lo_PROF.Fit_W_Gauss(PRF_Profile - 1)
                ' The fitted values are written to the controls and then read back before
                ' Calcul_Spectre runs. This way, the drawn curve is computed from the values the
                ' controls now show.
                PROF_Ecriture_Fit_Param()
                PROF_actualisegraph(PRF_Profile)
                PROF_Lecture_Fit_Param()
                lo_PROF.Calcul_Spectre(PRF_Profile - 1, prof_Code_Fonction)
                Prof_Fit_OK = True
                drawfitjjf()

            ElseIf prof_Code_Fonction = 3 Then 'lorenz
                ' The Lorentz path handles the Ka1+Ka2 and Kbeta options with the same Yes, No and
                ' Cancel rules as the Gauss path.
                If CB_Prof_K_alpha_2.Checked = True Then
                    Dim NO_ASSEZ As New MessageBox("The Ka1+Ka2 option is not ready for Lorenz function approximation, set back to Ka?", False, False, "info")
                    Dim re As DialogResult
                    re = NO_ASSEZ.ShowDialog()
                    If re = System.Windows.Forms.DialogResult.Yes Then
                        CB_Prof_K_alpha_2.Checked = False
                    ElseIf re = System.Windows.Forms.DialogResult.No Then
                        GoTo fit_nosuccess
                    ElseIf re = System.Windows.Forms.DialogResult.Cancel Then
                        GoTo fit_nosuccess
                    End If
                End If

                If CB_Prof_K_beta.Checked = True Then

                    Dim NO_ASSEZ As New MessageBox("The Kbeta option is not ready for Lorenz function approximation, set back to Ka?", False, False, "info")
                    Dim re As DialogResult
                    re = NO_ASSEZ.ShowDialog()
                    If re = System.Windows.Forms.DialogResult.Yes Then
                        CB_Prof_K_beta.Checked = False
                    ElseIf re = System.Windows.Forms.DialogResult.No Then
                        GoTo fit_nosuccess
                    ElseIf re = System.Windows.Forms.DialogResult.Cancel Then
                        GoTo fit_nosuccess
                    End If
                End If
                lbl_WRP.Visible = True
                lbl_WRP_2.Visible = True
                Panel76.Visible = True
                ' After Fit_Lorentz, the same write, redraw, read and compute sequence follows as
                ' in the Gauss path.
                lo_PROF.Fit_Lorentz(PRF_Profile - 1)
                PROF_Ecriture_Fit_Param()
                PROF_actualisegraph(PRF_Profile)
                PROF_Lecture_Fit_Param()
                lo_PROF.Calcul_Spectre(PRF_Profile - 1, prof_Code_Fonction)
                Prof_Fit_OK = True
                drawfitjjf()

            Else 'pseudo voigt

                ' Every other function code is forced to 1, and the function combo is reset to its
                ' first entry to match.
                prof_Code_Fonction = 1
                CB_Math_Func_prof.SelectedItem = CB_Math_Func_prof.Items(0)
                ' scans.dat is deleted and recreated on every fit, under the fixed file number 55.
                ' It must be closed before the external program is started.
                deletefichier(mypath + "\scans.dat")
                FileOpen(55, mypath + "\scans.dat", OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)
                PROF_Lecture_Param_Fit()

                ' When Strip_K_alpha2 is 2, it is set to 1. The Ka2 wavelength and ratio are saved
                ' in nn and nn2, and the Kbeta values are put in their place, so the scan written
                ' to the file carries the Kbeta line in the Ka2 fields.
                If lo_PROF.les_scans(PRF_Profile - 1).Strip_K_alpha2 = 2 Then
                    lo_PROF.les_scans(PRF_Profile - 1).Strip_K_alpha2 = 1

                    nn = lo_PROF.les_scans(PRF_Profile - 1).Long_Onde_Ka2
                    nn2 = lo_PROF.les_scans(PRF_Profile - 1).Ratio_Long_Onde

                    lo_PROF.les_scans(PRF_Profile - 1).Long_Onde_Ka2 = lo_PROF.les_scans(PRF_Profile - 1).Long_Onde_Kb
                    lo_PROF.les_scans(PRF_Profile - 1).Ratio_Long_Onde = lo_PROF.les_scans(PRF_Profile - 1).Ratio_Long_Onde_Beta

                End If
                If lo_PROF.NB_Zones > 1 Then
                    lo_PROF.write_bin_un_scan(55, PRF_Profile - 1)
                Else
                    lo_PROF.write_bin_un_scan(55, PRF_Profile - 1)
                End If
                FileClose(55)

                ' Puts the saved Ka2 wavelength and ratio back into the in-memory scan once the
                ' file has been written.
                If CB_Prof_K_beta.Checked Then
                    lo_PROF.les_scans(PRF_Profile - 1).Long_Onde_Ka2 = nn
                    lo_PROF.les_scans(PRF_Profile - 1).Ratio_Long_Onde = nn2
                End If

                ' flagfit and the hidden scale controls mark that a fit is in progress. The early
                ' exits restore the scale controls before leaving.
                debut_PGB("Fitting in progress", 0, 0)

                Me.Cursor = Cursors.WaitCursor
                flagfit = True
                lbl_WRP.Visible = True
                lbl_WRP_2.Visible = True

                Lbl_Scale_WRP.Visible = False
                NUD_scale_WRP.Visible = False

                ' If the fit program is already running, no new run is started. The dialog,
                ' cursor, scale controls and progress bar are restored. Yes and No fall through to
                ' the end of the method, and any other answer exits, so nothing more happens in
                ' either case.
                If CheckIfRunning(prof_Nom_Fit_exe) Then
                    Dim DEJA_ROULE As New MessageBox("Another calculation is running, please wait for its end before launch another one." + vbCrLf + "We also recommand to don't have the sets of date in the same folder", False, False, "echec")
                    Dim re As DialogResult
                    re = DEJA_ROULE.ShowDialog()
                    Me.Cursor = Cursors.Default
                    Lbl_Scale_WRP.Visible = True
                    NUD_scale_WRP.Visible = True
                    fin_PGB()
                    If re = System.Windows.Forms.DialogResult.Yes Then
                        'nothing to do
                    ElseIf re = System.Windows.Forms.DialogResult.No Then
                        'nothing to do
                    Else
                        Exit Sub
                    End If
                Else

                    Dim fi As IO.FileInfo
                    Dim procMain() As Process
                    Dim proceMain As Process

                    ' The old progress file is removed so that a value left over from an earlier
                    ' run is not read as this run's progress.
                    fi = New IO.FileInfo(mypath + "\PROGRESS.TMP")
                    fi.Delete()

                    ' Kills any process that has the fit program's name before a new one is
                    ' launched.
                    procMain = Process.GetProcessesByName(prof_Nom_Fit_exe)
                    For Each proceMain In procMain
                        proceMain.Kill()
                    Next

                    Statuslabel.Text = "Please wait ..."
                    Statuslabel.Visible = True

                    debut_PGB("Calculating", 0, 0)

                    Panel_Prof_calmet.Enabled = False
                    System.Threading.Thread.Sleep(500)

                    Dim DirName_TORVATRO_CUR As String = DirName_TORVATRO

                    ' The current directory is switched to mypath so the program runs there, then
                    ' it is set to DirName_TORVATRO.
                    Directory.SetCurrentDirectory(mypath)

                    ' With Wait set to True and a 1000 ms timeout, Shell returns after at most one
                    ' second. The program keeps running, and the polling loop below tracks it.
                    Microsoft.VisualBasic.Shell(mypath + "\" + prof_Nom_Fit_exe, AppWinStyle.MinimizedFocus, True, 1000)
                    Directory.SetCurrentDirectory(DirName_TORVATRO)
                    System.Threading.Thread.Sleep(500)

                    ' xd counts polls in a row in which progress.tmp was not found. It is reset to
                    ' 0 after each successful read.
                    xd = 0
T1:
                    xd += 1
                    ' AA is reset to "0" on every poll, so a poll that finds no file counts as
                    ' progress 0.
                    AA = "0"
                    If (IO.File.Exists(mypath + "\progress.tmp")) Then
                        ' The file is opened with FileShare.ReadWrite so it can be read while the
                        ' fit program still has it open for writing.
                        Dim fichier_progress As IO.FileStream = New IO.FileStream(mypath + "\progress.tmp", IO.FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                        Dim Lecteur_fichier_progress As IO.StreamReader = New IO.StreamReader(fichier_progress)

                        ' DoEvents keeps the form responsive between the half-second sleeps.
                        Application.DoEvents()
                        bb = AA
                        AA = Lecteur_fichier_progress.ReadLine()
                        ' A negative first line is an error code from the fit program. It is shown
                        ' to the user, the panel and progress bar are restored, and the method
                        ' exits.
                        If Val(AA) < 0 Then
                            Lecteur_fichier_progress.Close()
                            fichier_progress.Close()
                            MsgBox("The fitting fails, error code : " & AA)
                            Me.Cursor = Cursors.Default
                            Panel_Prof_calmet.Enabled = True
                            fin_PGB()
                            Exit Sub
                        End If
                        ' bb was set from AA while AA was still "0". The bar is therefore updated
                        ' whenever the line is not "0" and is at most 100.
                        If AA <= 100 And bb <> AA Then
                            active_PGB(CInt(AA), 100, 0, 0)
                        End If

                        Lecteur_fichier_progress.Close()
                        fichier_progress.Close()
                        xd = 0
                    End If
                    ' The loop polls every 500 ms while the value is below 101. It gives up after
                    ' 30 polls in a row with no file, about 15 seconds. As long as the file keeps
                    ' being found, there is no limit on the wait.
                    If Val(AA) < 101 And xd < 30 Then
                        System.Threading.Thread.Sleep(500)
                        GoTo T1
                    End If
                    System.Threading.Thread.Sleep(500)
                    ' Exactly 101 means the fit finished. A value above 101, or the missing-file
                    ' limit, is reported as a failed fit.
                    If Val(AA) > 101 Or xd >= 30 Then

                        MsgBox("The fitting fails")

                        Me.Cursor = Cursors.Default
                        Panel_Prof_calmet.Enabled = True
                        fin_PGB()
                        Exit Sub
                    End If

                    bbb1 = New PROF
                    ' FreeFile supplies an unused file number for the result file, separate from
                    ' the fixed number 55 used for scans.dat.
                    handle = FreeFile()
                    FileOpen(handle, mypath + "\scans_fit.dat", OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)
                    ss = ""

                    ' The result file starts with a header that must be consumed in this order: 8
                    ' characters, then 22, then 3. Only after these does read_bin start at the
                    ' scan data.
                    For ioo = 0 To 7
                        FileGet(handle, tt)
                        ss = ss + tt
                    Next
                    ss = ""

                    For ioo = 0 To 21

                        FileGet(handle, tt)
                        ' Of the 22 header characters read here, only the last four (ioo 18 to 21)
                        ' are collected into ss.
                        If ioo > 17 Then
                            ss = ss + tt
                        End If
                    Next

                    ss2 = ""

                    For ioo = 0 To 2

                        FileGet(handle, tt)
                        ss2 = ss2 + tt
                    Next

                    ' read_bin loads the fitted scan into a fresh PROF. The current data in
                    ' lo_PROF is only changed by the copy that follows.
                    bbb1.read_bin(handle)
                    FileClose(handle)

                    ' The first scan in the result file is copied into the current profile's scan.
                    ' The zone-aware copy is used when there is more than one zone.
                    If lo_PROF.NB_Zones > 1 Then

                        bbb1.les_scans(0).Copy_Fit_Parameters_Zones(lo_PROF.les_scans(PRF_Profile - 1))
                    Else
                        bbb1.les_scans(0).Copy_Fit_Parameters(lo_PROF.les_scans(PRF_Profile - 1))
                    End If

                    ' With Kbeta checked, the saved Ka2 wavelength and ratio are restored in both
                    ' the result and the current scan, undoing the swap made before writing
                    ' scans.dat.
                    If CB_Prof_K_beta.Checked = True Then
                        bbb1.les_scans(0).Long_Onde_Ka2 = nn
                        bbb1.les_scans(0).Ratio_Long_Onde = nn2
                        lo_PROF.les_scans(PRF_Profile - 1).Long_Onde_Ka2 = nn
                        lo_PROF.les_scans(PRF_Profile - 1).Ratio_Long_Onde = nn2
                    End If

                    fin_PGB()
                    Panel_Prof_calmet.Enabled = True

                    If lo_PROF IsNot Nothing Then
                        ' le_scan_marque is 1-based like PRF_Profile. Apply to all uses it to find
                        ' the source scan.
                        lo_PROF.le_scan_marque = PRF_Profile
                    End If

                    ' The fitted values are written to the controls before PROF_Calcul_Draw draws
                    ' the fit.
                    PROF_Ecriture_Fit_Param()
                    PROF_Calcul_Draw()
                    Lbl_Scale_WRP.Visible = True
                    NUD_scale_WRP.Visible = True
                    ' Both labels show four decimals. The first uses Fit_Wrp_bas and Fit_Wrp, and
                    ' the second uses their background variants, Fit_Wrp_bas_BdF and Fit_Wrp_BdF.
                    lbl_WRP.Text = "(without Bkg) Rwp = " + lo_PROF.les_scans(PRF_Profile - 1).Fit_Wrp_bas.ToString("#0.0000") + "  /  Rp = " + lo_PROF.les_scans(PRF_Profile - 1).Fit_Wrp.ToString("#0.0000")
                    lbl_WRP_2.Text = "(with Bkg)     Rwp = " + lo_PROF.les_scans(PRF_Profile - 1).Fit_Wrp_bas_BdF.ToString("#0.0000") + "  /  Rp = " + lo_PROF.les_scans(PRF_Profile - 1).Fit_Wrp_BdF.ToString("#0.0000")

                    Me.Cursor = Cursors.Default

                End If

            End If

        End If
' Target of the No and Cancel answers in the Gauss and Lorentz option dialogs; the method just
' ends here.
fit_nosuccess:

    End Sub
    ''' <summary>
    ''' Copies the fit parameters of the marked scan (le_scan_marque) to every other scan, or only
    ''' to the scans in the same zone when there are several zones. The copy also goes to La_Somme
    ''' and Le_Fit.
    ''' </summary>
    Private Sub Btn_PROF_Apply_To_All_Click(sender As Object, e As EventArgs) Handles Btn_PROF_Apply_To_All.Click
        Dim texte_message As String
        Dim leScan As Scan
        Dim iictr As Integer
        Dim leScan2 As Scan

        If lo_PROF.NB_Zones > 1 Then
            texte_message = "The parameters will be spreaded To all scans in the zone."
        Else
            texte_message = "The parameters will be spreaded To all scans."
        End If

        Dim GO_ZONE As New MessageBox(texte_message, True, True, "info")
        Dim re As DialogResult
        re = GO_ZONE.ShowDialog()
        ' Yes continues, and No or Cancel exits. Any other dialog result also continues with the
        ' copy.
        If re = System.Windows.Forms.DialogResult.Yes Then

        ElseIf re = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        ElseIf re = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        If lo_PROF.NB_Zones > 1 Then
            ' The controls are read first, so the copy spreads the values currently on screen.
            PROF_Lecture_Fit_Param()

            leScan = New Scan
            leScan = lo_PROF.les_scans(lo_PROF.le_scan_marque - 1)
            iictr = 0
            For Each leScan2 In lo_PROF.les_scans
                iictr += 1
                ' iictr is 1-based like le_scan_marque, which keeps the source scan from being
                ' copied onto itself. For example, with le_scan_marque 3 and zones 1, 1, 2, 2, 2,
                ' only the fourth and fifth scans receive the parameters.
                If iictr <> lo_PROF.le_scan_marque And leScan2.Zone_Index = leScan.Zone_Index Then

                    leScan.Copy_Fit_Parameters(leScan2)
                End If
            Next
            ' La_Somme and Le_Fit are always updated as well, whichever zone they belong to.
            leScan.Copy_Fit_Parameters(lo_PROF.La_Somme)
            leScan.Copy_Fit_Parameters(lo_PROF.Le_Fit)

        Else
            PROF_Lecture_Fit_Param()

            leScan = New Scan
            leScan = lo_PROF.les_scans(lo_PROF.le_scan_marque - 1)
            iictr = 0
            For Each leScan2 In lo_PROF.les_scans
                iictr += 1
                ' With a single zone, every scan except the marked one receives the parameters.
                If iictr <> lo_PROF.le_scan_marque Then

                    leScan.Copy_Fit_Parameters(leScan2)
                End If
            Next
            ' La_Somme and Le_Fit receive the same parameters as the other scans.
            leScan.Copy_Fit_Parameters(lo_PROF.La_Somme)
            leScan.Copy_Fit_Parameters(lo_PROF.Le_Fit)

        End If

    End Sub
    ''' <summary>
    ''' Changing the start or end of a peak range redraws the graph. For peak 0, errors during the
    ''' redraw are caught and ignored.
    ''' </summary>
    Private Sub NUD_pic_sta_0_ValueChanged(sender As Object, e As EventArgs) Handles NUD_pic_sta_0.ValueChanged
        Try
            PROF_actualisegraph(PRF_Profile)
        Catch
        End Try
    End Sub
    Private Sub NUD_pic_end_0_ValueChanged(sender As Object, e As EventArgs) Handles NUD_pic_end_0.ValueChanged
        Try
            PROF_actualisegraph(PRF_Profile)
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' The start and end controls of peaks 1 to 9 redraw the graph with no error handling, so an
    ''' exception reaches the caller.
    ''' </summary>
    Private Sub NUD_pic_sta_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_pic_sta_1.ValueChanged
        PROF_actualisegraph(PRF_Profile)
    End Sub
    Private Sub NUD_pic_end_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_pic_end_1.ValueChanged
        PROF_actualisegraph(PRF_Profile)
    End Sub
    Private Sub NUD_pic_end_9_ValueChanged(sender As Object, e As EventArgs) Handles NUD_pic_end_9.ValueChanged
        PROF_actualisegraph(PRF_Profile)
    End Sub
    Private Sub NUD_pic_sta_9_ValueChanged(sender As Object, e As EventArgs) Handles NUD_pic_sta_9.ValueChanged
        PROF_actualisegraph(PRF_Profile)
    End Sub
    Private Sub NUD_pic_sta_8_ValueChanged(sender As Object, e As EventArgs) Handles NUD_pic_sta_8.ValueChanged
        PROF_actualisegraph(PRF_Profile)
    End Sub
    Private Sub NUD_pic_end_8_ValueChanged(sender As Object, e As EventArgs) Handles NUD_pic_end_8.ValueChanged
        PROF_actualisegraph(PRF_Profile)
    End Sub
    Private Sub NUD_pic_end_7_ValueChanged(sender As Object, e As EventArgs) Handles NUD_pic_end_7.ValueChanged
        PROF_actualisegraph(PRF_Profile)
    End Sub
    Private Sub NUD_pic_sta_7_ValueChanged(sender As Object, e As EventArgs) Handles NUD_pic_sta_7.ValueChanged
        PROF_actualisegraph(PRF_Profile)
    End Sub
    Private Sub NUD_pic_sta_6_ValueChanged(sender As Object, e As EventArgs) Handles NUD_pic_sta_6.ValueChanged
        PROF_actualisegraph(PRF_Profile)
    End Sub
    Private Sub NUD_pic_end_6_ValueChanged(sender As Object, e As EventArgs) Handles NUD_pic_end_6.ValueChanged
        PROF_actualisegraph(PRF_Profile)
    End Sub
    Private Sub NUD_pic_end_5_ValueChanged(sender As Object, e As EventArgs) Handles NUD_pic_end_5.ValueChanged
        PROF_actualisegraph(PRF_Profile)
    End Sub
    Private Sub NUD_pic_sta_5_ValueChanged(sender As Object, e As EventArgs) Handles NUD_pic_sta_5.ValueChanged
        PROF_actualisegraph(PRF_Profile)
    End Sub
    Private Sub NUD_pic_sta_4_ValueChanged(sender As Object, e As EventArgs) Handles NUD_pic_sta_4.ValueChanged
        PROF_actualisegraph(PRF_Profile)
    End Sub
    Private Sub NUD_pic_end_4_ValueChanged(sender As Object, e As EventArgs) Handles NUD_pic_end_4.ValueChanged
        PROF_actualisegraph(PRF_Profile)
    End Sub
    Private Sub NUD_pic_sta_3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_pic_sta_3.ValueChanged
        PROF_actualisegraph(PRF_Profile)
    End Sub
    Private Sub NUD_pic_sta_2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_pic_sta_2.ValueChanged
        PROF_actualisegraph(PRF_Profile)
    End Sub
    Private Sub NUD_pic_end_2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_pic_end_2.ValueChanged
        PROF_actualisegraph(PRF_Profile)
    End Sub
    Private Sub NUD_pic_end_3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_pic_end_3.ValueChanged
        PROF_actualisegraph(PRF_Profile)
    End Sub
    ''' <summary>
    ''' Each handler serves the h, k and l controls of one peak row and passes all three to
    ''' checkhkl, whichever one changed.
    ''' </summary>
    Private Sub NUD_h_0_ValueChanged(sender As Object, e As EventArgs) Handles NUD_h_0.ValueChanged, NUD_k_0.ValueChanged, NUD_l_0.ValueChanged
        checkhkl(NUD_h_0, NUD_k_0, NUD_l_0)
    End Sub
    Private Sub NUD_h_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_h_1.ValueChanged, NUD_k_1.ValueChanged, NUD_l_1.ValueChanged
        checkhkl(NUD_h_1, NUD_k_1, NUD_l_1)
    End Sub
    Private Sub NUD_h_2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_h_2.ValueChanged, NUD_k_2.ValueChanged, NUD_l_2.ValueChanged
        checkhkl(NUD_h_2, NUD_k_2, NUD_l_2)
    End Sub
    Private Sub NUD_h_3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_h_3.ValueChanged, NUD_k_3.ValueChanged, NUD_l_3.ValueChanged
        checkhkl(NUD_h_3, NUD_k_3, NUD_l_3)
    End Sub
    Private Sub NUD_h_4_ValueChanged(sender As Object, e As EventArgs) Handles NUD_h_4.ValueChanged, NUD_k_4.ValueChanged, NUD_l_4.ValueChanged
        checkhkl(NUD_h_4, NUD_k_4, NUD_l_4)
    End Sub
    Private Sub NUD_h_5_ValueChanged(sender As Object, e As EventArgs) Handles NUD_h_5.ValueChanged, NUD_k_5.ValueChanged, NUD_l_5.ValueChanged
        checkhkl(NUD_h_5, NUD_k_5, NUD_l_5)
    End Sub
    Private Sub NUD_h_6_ValueChanged(sender As Object, e As EventArgs) Handles NUD_h_6.ValueChanged, NUD_k_6.ValueChanged, NUD_l_6.ValueChanged
        checkhkl(NUD_h_6, NUD_k_6, NUD_l_6)
    End Sub
    Private Sub NUD_h_7_ValueChanged(sender As Object, e As EventArgs) Handles NUD_h_7.ValueChanged, NUD_k_7.ValueChanged, NUD_l_7.ValueChanged
        checkhkl(NUD_h_7, NUD_k_7, NUD_l_7)
    End Sub
    Private Sub NUD_h_8_ValueChanged(sender As Object, e As EventArgs) Handles NUD_h_8.ValueChanged, NUD_k_8.ValueChanged, NUD_l_8.ValueChanged
        checkhkl(NUD_h_8, NUD_k_8, NUD_l_8)
    End Sub
    Private Sub NUD_h_9_ValueChanged(sender As Object, e As EventArgs) Handles NUD_h_9.ValueChanged, NUD_k_9.ValueChanged, NUD_l_9.ValueChanged
        checkhkl(NUD_h_9, NUD_k_9, NUD_l_9)
    End Sub
    ''' <summary>
    ''' Each intensity change is checked by checkNUD before the graph is redrawn.
    ''' </summary>
    Private Sub NUD_intens_0_ValueChanged(sender As Object, e As EventArgs) Handles NUD_intens_0.ValueChanged
        checkNUD(NUD_intens_0)
        PROF_actualisegraph(PRF_Profile)
    End Sub
    Private Sub NUD_intens_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_intens_1.ValueChanged
        checkNUD(NUD_intens_1)
        PROF_actualisegraph(PRF_Profile)
    End Sub
    Private Sub NUD_intens_2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_intens_2.ValueChanged
        checkNUD(NUD_intens_2)
        PROF_actualisegraph(PRF_Profile)
    End Sub
    Private Sub NUD_intens_3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_intens_3.ValueChanged
        checkNUD(NUD_intens_3)
        PROF_actualisegraph(PRF_Profile)
    End Sub
    Private Sub NUD_intens_4_ValueChanged(sender As Object, e As EventArgs) Handles NUD_intens_4.ValueChanged
        checkNUD(NUD_intens_4)
        PROF_actualisegraph(PRF_Profile)
    End Sub
    Private Sub NUD_intens_5_ValueChanged(sender As Object, e As EventArgs) Handles NUD_intens_5.ValueChanged
        checkNUD(NUD_intens_5)
        PROF_actualisegraph(PRF_Profile)
    End Sub

End Class
