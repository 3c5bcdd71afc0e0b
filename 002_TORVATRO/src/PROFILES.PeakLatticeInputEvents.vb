' Event handlers for the PROFILES form link its controls to the profile data in lo_PROF, the chart
' and the fitting routines. Value, checkbox and label events mostly check the control, then redraw
' the profile whose number is held in the shared PRF_Profile field, or collapse a side panel.
' Lattice-cell changes are skipped while Saute_NUD is set; otherwise they pass the phase's six
' cell values to Enable_Phase and then reread the fit parameters. The Play button reads the chosen
' method from radio buttons and runs integration, a per-scan Gauss or Lorentz fit, or a binary
' export followed by an external fit. Display handlers are skipped while Prof_Initialisation is
' set.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices


Partial Public Class PROFILES
    Inherits Form

#Region "Event particulier"

    ''' <summary>
    ''' Each intensity box is checked by checkNUD and then the profile numbered by PRF_Profile is
    ''' redrawn. PRF_Profile holds whatever was last stored there, for example by the display
    ''' handlers or by a fitting loop, which leaves it at the scan count (3 after fitting 3 scans).
    ''' </summary>
    Private Sub NUD_intens_6_ValueChanged(sender As Object, e As EventArgs) Handles NUD_intens_6.ValueChanged

        checkNUD(NUD_intens_6)
        PROF_actualisegraph(PRF_Profile)

    End Sub
    Private Sub NUD_intens_7_ValueChanged(sender As Object, e As EventArgs) Handles NUD_intens_7.ValueChanged

        checkNUD(NUD_intens_7)
        PROF_actualisegraph(PRF_Profile)

    End Sub
    Private Sub NUD_intens_8_ValueChanged(sender As Object, e As EventArgs) Handles NUD_intens_8.ValueChanged

        checkNUD(NUD_intens_8)
        PROF_actualisegraph(PRF_Profile)

    End Sub
    Private Sub NUD_intens_9_ValueChanged(sender As Object, e As EventArgs) Handles NUD_intens_9.ValueChanged

        checkNUD(NUD_intens_9)
        PROF_actualisegraph(PRF_Profile)

    End Sub
    ''' <summary>
    ''' The FWHM boxes follow the same pattern as the intensity boxes: check the value, then redraw
    ''' the current profile.
    ''' </summary>
    Private Sub NUD_FWHM_0_ValueChanged(sender As Object, e As EventArgs) Handles NUD_FWHM_0.ValueChanged

        checkNUD(NUD_FWHM_0)
        PROF_actualisegraph(PRF_Profile)

    End Sub
    Private Sub NUD_FWHM_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_FWHM_1.ValueChanged

        checkNUD(NUD_FWHM_1)
        PROF_actualisegraph(PRF_Profile)

    End Sub
    Private Sub NUD_FWHM_2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_FWHM_2.ValueChanged

        checkNUD(NUD_FWHM_2)
        PROF_actualisegraph(PRF_Profile)

    End Sub
    Private Sub NUD_FWHM_3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_FWHM_3.ValueChanged

        checkNUD(NUD_FWHM_3)
        PROF_actualisegraph(PRF_Profile)

    End Sub
    Private Sub NUD_FWHM_4_ValueChanged(sender As Object, e As EventArgs) Handles NUD_FWHM_4.ValueChanged

        checkNUD(NUD_FWHM_4)
        PROF_actualisegraph(PRF_Profile)

    End Sub
    Private Sub NUD_FWHM_5_ValueChanged(sender As Object, e As EventArgs) Handles NUD_FWHM_5.ValueChanged

        checkNUD(NUD_FWHM_5)
        PROF_actualisegraph(PRF_Profile)

    End Sub
    Private Sub NUD_FWHM_6_ValueChanged(sender As Object, e As EventArgs) Handles NUD_FWHM_6.ValueChanged

        checkNUD(NUD_FWHM_6)
        PROF_actualisegraph(PRF_Profile)

    End Sub
    Private Sub NUD_FWHM_7_ValueChanged(sender As Object, e As EventArgs) Handles NUD_FWHM_7.ValueChanged

        checkNUD(NUD_FWHM_7)
        PROF_actualisegraph(PRF_Profile)

    End Sub
    Private Sub NUD_FWHM_8_ValueChanged(sender As Object, e As EventArgs) Handles NUD_FWHM_8.ValueChanged

        checkNUD(NUD_FWHM_8)
        PROF_actualisegraph(PRF_Profile)

    End Sub
    Private Sub NUD_FWHM_9_ValueChanged(sender As Object, e As EventArgs) Handles NUD_FWHM_9.ValueChanged

        checkNUD(NUD_FWHM_9)
        PROF_actualisegraph(PRF_Profile)

    End Sub
    ''' <summary>
    ''' The Ph boxes are only checked by checkNUD; changing them does not redraw the chart.
    ''' </summary>
    Private Sub NUD_Ph_0_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Ph_0.ValueChanged

        checkNUD(NUD_Ph_0)

    End Sub
    Private Sub NUD_Ph_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Ph_1.ValueChanged

        checkNUD(NUD_Ph_1)

    End Sub
    Private Sub NUD_Ph_2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Ph_2.ValueChanged

        checkNUD(NUD_Ph_2)

    End Sub
    Private Sub NUD_Ph_3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Ph_3.ValueChanged

        checkNUD(NUD_Ph_3)

    End Sub
    Private Sub NUD_Ph_4_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Ph_4.ValueChanged

        checkNUD(NUD_Ph_4)

    End Sub
    Private Sub NUD_Ph_5_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Ph_5.ValueChanged

        checkNUD(NUD_Ph_5)

    End Sub
    Private Sub NUD_Ph_6_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Ph_6.ValueChanged

        checkNUD(NUD_Ph_6)

    End Sub
    Private Sub NUD_Ph_7_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Ph_7.ValueChanged

        checkNUD(NUD_Ph_7)

    End Sub
    Private Sub NUD_Ph_8_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Ph_8.ValueChanged

        checkNUD(NUD_Ph_8)

    End Sub
    Private Sub NUD_Ph_9_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Ph_9.ValueChanged

        checkNUD(NUD_Ph_9)

    End Sub
    
#End Region

#Region "Sélection de la couleur des scans"

    ''' <summary>
    ''' Every colour button shares ColorDialog_Prof. On OK the chosen colour is kept in the button's
    ''' own BackColor; Cancel leaves the button as it was. The dialog keeps its last colour, so it
    ''' opens on whichever colour was picked most recently, even if that was for another button.
    ''' </summary>
    Private Sub btn_prof_1_Click(sender As Object, e As EventArgs) Handles btn_prof_1.Click

        If ColorDialog_Prof.ShowDialog() = DialogResult.OK Then btn_prof_1.BackColor = ColorDialog_Prof.Color

    End Sub
    Private Sub btn_prof_9_Click(sender As Object, e As EventArgs) Handles btn_prof_9.Click

        If ColorDialog_Prof.ShowDialog() = DialogResult.OK Then btn_prof_9.BackColor = ColorDialog_Prof.Color

    End Sub
    Private Sub btn_prof_8_Click(sender As Object, e As EventArgs) Handles btn_prof_8.Click

        If ColorDialog_Prof.ShowDialog() = DialogResult.OK Then btn_prof_8.BackColor = ColorDialog_Prof.Color

    End Sub
    Private Sub btn_prof_7_Click(sender As Object, e As EventArgs) Handles btn_prof_7.Click

        If ColorDialog_Prof.ShowDialog() = DialogResult.OK Then btn_prof_7.BackColor = ColorDialog_Prof.Color

    End Sub
    Private Sub btn_prof_6_Click(sender As Object, e As EventArgs) Handles btn_prof_6.Click

        If ColorDialog_Prof.ShowDialog() = DialogResult.OK Then btn_prof_6.BackColor = ColorDialog_Prof.Color

    End Sub
    Private Sub btn_prof_5_Click(sender As Object, e As EventArgs) Handles btn_prof_5.Click

        If ColorDialog_Prof.ShowDialog() = DialogResult.OK Then btn_prof_5.BackColor = ColorDialog_Prof.Color

    End Sub
    Private Sub btn_prof_4_Click(sender As Object, e As EventArgs) Handles btn_prof_4.Click

        If ColorDialog_Prof.ShowDialog() = DialogResult.OK Then btn_prof_4.BackColor = ColorDialog_Prof.Color

    End Sub
    Private Sub btn_prof_3_Click(sender As Object, e As EventArgs) Handles btn_prof_3.Click

        If ColorDialog_Prof.ShowDialog() = DialogResult.OK Then btn_prof_3.BackColor = ColorDialog_Prof.Color

    End Sub
    Private Sub btn_prof_2_Click(sender As Object, e As EventArgs) Handles btn_prof_2.Click

        If ColorDialog_Prof.ShowDialog() = DialogResult.OK Then btn_prof_2.BackColor = ColorDialog_Prof.Color

    End Sub
    Private Sub btn_prof_10_Click(sender As Object, e As EventArgs) Handles btn_prof_10.Click

        If ColorDialog_Prof.ShowDialog() = DialogResult.OK Then btn_prof_10.BackColor = ColorDialog_Prof.Color

    End Sub
    
#End Region

#Region "Changement d'un paramètres de fit"

    ''' <summary>
    ''' Handlers for the cell parameters of phase 1. They return at once while Saute_NUD is set, so
    ''' code that fills these boxes can raise that flag and avoid running Enable_Phase and a
    ''' parameter reread for each box it sets. Otherwise the crystal label text and all six cell
    ''' boxes are passed to Enable_Phase, then PROF_Lecture_Fit_Param reloads the fit parameters
    ''' from the form.
    ''' </summary>
    Private Sub NUD_a_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_a_1.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_1.Text, NUD_a_1, NUD_b_1, NUD_c_1, NUD_alpha_1, NUD_beta_1, NUD_gamma_1)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_b_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_b_1.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_1.Text, NUD_a_1, NUD_b_1, NUD_c_1, NUD_alpha_1, NUD_beta_1, NUD_gamma_1)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_c_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_c_1.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_1.Text, NUD_a_1, NUD_b_1, NUD_c_1, NUD_alpha_1, NUD_beta_1, NUD_gamma_1)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_alpha_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_alpha_1.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_1.Text, NUD_a_1, NUD_b_1, NUD_c_1, NUD_alpha_1, NUD_beta_1, NUD_gamma_1)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_beta_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_beta_1.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_1.Text, NUD_a_1, NUD_b_1, NUD_c_1, NUD_alpha_1, NUD_beta_1, NUD_gamma_1)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_gamma_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_gamma_1.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_1.Text, NUD_a_1, NUD_b_1, NUD_c_1, NUD_alpha_1, NUD_beta_1, NUD_gamma_1)
        PROF_Lecture_Fit_Param()

    End Sub
    ''' <summary>
    ''' Unlike the SF handlers of phases 2 to 4, this one does not call Enable_Phase; it only
    ''' rereads the fit parameters.
    ''' </summary>
    Private Sub NUD_SF_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_SF_1.ValueChanged

        If Saute_NUD Then Exit Sub
        PROF_Lecture_Fit_Param()

    End Sub

    ''' <summary>
    ''' Phase 2 handlers use the same guard and call sequence as phase 1, with Lbl_Crystal_2 and the
    ''' _2 cell boxes. Here the SF box also triggers Enable_Phase.
    ''' </summary>
    Private Sub NUD_a_2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_a_2.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_2.Text, NUD_a_2, NUD_b_2, NUD_c_2, NUD_alpha_2, NUD_beta_2, NUD_gamma_2)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_SF_2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_SF_2.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_2.Text, NUD_a_2, NUD_b_2, NUD_c_2, NUD_alpha_2, NUD_beta_2, NUD_gamma_2)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_gamma_2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_gamma_2.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_2.Text, NUD_a_2, NUD_b_2, NUD_c_2, NUD_alpha_2, NUD_beta_2, NUD_gamma_2)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_beta_2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_beta_2.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_2.Text, NUD_a_2, NUD_b_2, NUD_c_2, NUD_alpha_2, NUD_beta_2, NUD_gamma_2)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_alpha_2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_alpha_2.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_2.Text, NUD_a_2, NUD_b_2, NUD_c_2, NUD_alpha_2, NUD_beta_2, NUD_gamma_2)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_c_2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_c_2.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_2.Text, NUD_a_2, NUD_b_2, NUD_c_2, NUD_alpha_2, NUD_beta_2, NUD_gamma_2)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_b_2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_b_2.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_2.Text, NUD_a_2, NUD_b_2, NUD_c_2, NUD_alpha_2, NUD_beta_2, NUD_gamma_2)
        PROF_Lecture_Fit_Param()

    End Sub

    ''' <summary>
    ''' Phase 3 handlers, with the same Saute_NUD guard and call order, use Lbl_Crystal_3 and the _3
    ''' boxes.
    ''' </summary>
    Private Sub NUD_SF_3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_SF_3.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_3.Text, NUD_a_3, NUD_b_3, NUD_c_3, NUD_alpha_3, NUD_beta_3, NUD_gamma_3)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_gamma_3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_gamma_3.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_3.Text, NUD_a_3, NUD_b_3, NUD_c_3, NUD_alpha_3, NUD_beta_3, NUD_gamma_3)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_beta_3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_beta_3.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_3.Text, NUD_a_3, NUD_b_3, NUD_c_3, NUD_alpha_3, NUD_beta_3, NUD_gamma_3)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_alpha_3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_alpha_3.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_3.Text, NUD_a_3, NUD_b_3, NUD_c_3, NUD_alpha_3, NUD_beta_3, NUD_gamma_3)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_c_3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_c_3.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_3.Text, NUD_a_3, NUD_b_3, NUD_c_3, NUD_alpha_3, NUD_beta_3, NUD_gamma_3)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_b_3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_b_3.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_3.Text, NUD_a_3, NUD_b_3, NUD_c_3, NUD_alpha_3, NUD_beta_3, NUD_gamma_3)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_a_3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_a_3.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_3.Text, NUD_a_3, NUD_b_3, NUD_c_3, NUD_alpha_3, NUD_beta_3, NUD_gamma_3)
        PROF_Lecture_Fit_Param()

    End Sub

    ''' <summary>
    ''' Phase 4 handlers use the same pattern with Lbl_Crystal_4 and the _4 boxes.
    ''' </summary>
    Private Sub NUD_SF_4_ValueChanged(sender As Object, e As EventArgs) Handles NUD_SF_4.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_4.Text, NUD_a_4, NUD_b_4, NUD_c_4, NUD_alpha_4, NUD_beta_4, NUD_gamma_4)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_gamma_4_ValueChanged(sender As Object, e As EventArgs) Handles NUD_gamma_4.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_4.Text, NUD_a_4, NUD_b_4, NUD_c_4, NUD_alpha_4, NUD_beta_4, NUD_gamma_4)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_beta_4_ValueChanged(sender As Object, e As EventArgs) Handles NUD_beta_4.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_4.Text, NUD_a_4, NUD_b_4, NUD_c_4, NUD_alpha_4, NUD_beta_4, NUD_gamma_4)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_alpha_4_ValueChanged(sender As Object, e As EventArgs) Handles NUD_alpha_4.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_4.Text, NUD_a_4, NUD_b_4, NUD_c_4, NUD_alpha_4, NUD_beta_4, NUD_gamma_4)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_c_4_ValueChanged(sender As Object, e As EventArgs) Handles NUD_c_4.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_4.Text, NUD_a_4, NUD_b_4, NUD_c_4, NUD_alpha_4, NUD_beta_4, NUD_gamma_4)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_b_4_ValueChanged(sender As Object, e As EventArgs) Handles NUD_b_4.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_4.Text, NUD_a_4, NUD_b_4, NUD_c_4, NUD_alpha_4, NUD_beta_4, NUD_gamma_4)
        PROF_Lecture_Fit_Param()

    End Sub
    Private Sub NUD_a_4_ValueChanged(sender As Object, e As EventArgs) Handles NUD_a_4.ValueChanged

        If Saute_NUD Then Exit Sub
        Enable_Phase(Lbl_Crystal_4.Text, NUD_a_4, NUD_b_4, NUD_c_4, NUD_alpha_4, NUD_beta_4, NUD_gamma_4)
        PROF_Lecture_Fit_Param()

    End Sub
    

#End Region

#Region "Ouverture de séquence de vidéo"

    ''' <summary>
    ''' The clicked link is marked visited, then the text of LinkLabel_prof1 is handed to
    ''' Process.Start. That call opens the text through the shell as a file, folder or URL.
    ''' </summary>
    Private Sub LinkLabel_prof2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_prof2.LinkClicked

        Me.LinkLabel_prof2.Links(Me.LinkLabel_prof2.Links.IndexOf(e.Link)).Visited = True
        System.Diagnostics.Process.Start(LinkLabel_prof1.Text)

    End Sub

#End Region

#Region "Bouton Play"

    ''' <summary>
    ''' This handler also serves btn_prof_integration. The method number comes from the radio
    ''' buttons: 1 integration, 2 fitting, 3 the third method. If none is checked, meth stays 0 and
    ''' no Case matches, so only Readdroites and the closing fin_PGB run. If several were checked,
    ''' the last test wins.
    ''' </summary>
    Private Sub PB_play_Click(sender As Object, e As EventArgs) Handles PB_play.Click, btn_prof_integration.Click

        Dim meth As Integer
        If RB_Integration.Checked Then meth = 1
        If RB_fittinf.Checked Then meth = 2
        If RB_third.Checked Then meth = 3

        ' Readdroites runs first for every method, before any integration or fit.
        Readdroites()
        Dim result As DialogResult

        Select Case meth

            Case 1

                'Integration
                If RB_Integration_CRM.Checked Then
                    vazycalcul()
                End If
                ' The two integration options are tested separately, so if both are checked both
                ' calculations run in turn.
                If RB_Integration_Regular_Grid.Checked Then
                    vazycalcul_Grille_Reg_Reg()
                End If

            Case 2

                ' prof_Code_Fonction selects the fit: 4 is Gauss, 3 is Lorentz, and any other
                ' value takes the Pearson VII export path. In the dialog, Yes clears the Ka1+Ka2
                ' box and continues, No or Cancel stops. Any other result continues with the box
                ' still checked.
                If prof_Code_Fonction = 4 Then
                    If CB_Prof_K_alpha_2.Checked Then
                        Dim dialog As New MessageBox("The Ka1+Ka2 option is not ready for Gauss function approximation, set back to Ka?", False, False, "info")
                        result = dialog.ShowDialog
                        If result = DialogResult.Yes Then
                            CB_Prof_K_alpha_2.Checked = False
                        ElseIf result = DialogResult.No OrElse result = DialogResult.Cancel Then
                            Exit Sub
                        End If
                    End If
                    ' PRF_Profile counts scans from 1 while the lo_PROF methods take a 0-based
                    ' index. With 3 scans, indices 0, 1 and 2 are fitted and PRF_Profile ends at
                    ' 3. For each scan the background is fitted first, the scan is tagged with
                    ' method code 5001, then the Gauss fit and the computed spectrum follow.
                    debut_PGB("Gauss fitting in progress")
                    PRF_Profile = 0
                    For Each sc As Scan In lo_PROF.les_scans
                        PRF_Profile += 1
                        active_PGB(PRF_Profile, lo_PROF.Nb_Scans)
                        sc.Fit_Bgd()
                        sc.laMethode = 5001
                        lo_PROF.Fit_W_Gauss(PRF_Profile - 1)
                        lo_PROF.Calcul_Spectre((PRF_Profile - 1), prof_Code_Fonction)
                        ' Prof_Fit_OK becomes True only if the loop runs at least once, so it
                        ' stays unchanged when there are no scans.
                        Prof_Fit_OK = True
                    Next
                    ' The progress bar is closed here because the Exit Sub below skips the fin_PGB
                    ' after the Select.
                    fin_PGB()
                    vazycalcul_Fit_Gauss()
                    Exit Sub
                ElseIf prof_Code_Fonction = 3 Then

                    If CB_Prof_K_alpha_2.Checked Then
                        Dim dialog As New MessageBox("The Ka1+Ka2 option is not ready for Lorenz function approximation, set back to Ka?", False, False, "info")
                        result = dialog.ShowDialog
                        If result = DialogResult.Yes Then
                            CB_Prof_K_alpha_2.Checked = False
                        ElseIf result = DialogResult.No OrElse result = DialogResult.Cancel Then
                            Exit Sub
                        End If

                    End If

                    ' This Lorentz loop mirrors the Gauss loop, with method code 6001 and
                    ' Fit_Lorentz, and it also exits before the final fin_PGB.
                    debut_PGB("Lorenz fitting in progress")
                    PRF_Profile = 0
                    For Each sc As Scan In lo_PROF.les_scans
                        PRF_Profile += 1
                        active_PGB(PRF_Profile, lo_PROF.Nb_Scans)
                        sc.Fit_Bgd()
                        sc.laMethode = 6001
                        lo_PROF.Fit_Lorentz(PRF_Profile - 1)
                        lo_PROF.Calcul_Spectre((PRF_Profile - 1), prof_Code_Fonction)
                        Prof_Fit_OK = True
                    Next
                    fin_PGB()
                    vazycalcul_Fit_Lorentz()
                    Exit Sub
                Else

                    debut_PGB("Preparing data.")
                    ' If checkspecialchar rejects the data file path, the progress bar is closed
                    ' and nothing is written or fitted.
                    If checkspecialchar(datafilefull_TORVATRO) = False Then
                        fin_PGB()
                        Exit Sub
                    End If
                    'Le fit AAC
                    deletefichier(mypath & "\scans.dat")

                    ' The old scans.dat is deleted first because Binary mode writes over an
                    ' existing file in place, which would leave stale bytes after a shorter new
                    ' export. File number 55 stays open only until the export below is written.
                    FileOpen(55, mypath & "\scans.dat", OpenMode.Binary)
                    ' The fit settings are read from the form before writing, so the exported
                    ' scans carry the current values.
                    PROF_Lecture_Fit_Param()
                    PROF_Lecture_Param_Fit()

                    Dim lac_Long_Onde_Ka2 As Double
                    Dim lac_Ratio_Long_Onde As Double

                    ' For a K-beta fit, the K-beta wavelength and ratio are copied into the Ka2
                    ' fields of every scan, with Strip_K_alpha2 set to 1, so that Write_bin
                    ' exports them in the Ka2 slots. Scan 0's original Ka2 values are saved first,
                    ' which requires at least one scan.
                    If CB_Prof_K_beta.Checked Then
                        lac_Long_Onde_Ka2 = lo_PROF.les_scans(0).Long_Onde_Ka2
                        lac_Ratio_Long_Onde = lo_PROF.les_scans(0).Ratio_Long_Onde
                        'Enregistrement temporaire
                        For Each sc As Scan In lo_PROF.les_scans
                            sc.Strip_K_alpha2 = 1
                            sc.Long_Onde_Ka2 = sc.Long_Onde_Kb
                            sc.Ratio_Long_Onde = sc.Ratio_Long_Onde_Beta
                        Next
                    End If

                    ' The file is closed right after writing, so it is complete before the
                    ' external fit reads it.
                    lo_PROF.Write_bin(55)
                    FileClose(55)

                    ' The K-beta swap is undone once the export is written. Every scan gets
                    ' Strip_K_alpha2 = 2 and the wavelength and ratio saved from scan 0.
                    If CB_Prof_K_beta.Checked Then
                        'Retour à la situation d'avant :
                        For Each sc As Scan In lo_PROF.les_scans
                            sc.Strip_K_alpha2 = 2
                            sc.Long_Onde_Ka2 = lac_Long_Onde_Ka2
                            sc.Ratio_Long_Onde = lac_Ratio_Long_Onde
                        Next
                    End If
                    fin_PGB()

                    debut_PGB("Pearson VII fitting in progress")
                    Me.Cursor = Cursors.WaitCursor

                    ' flagfit and the WRP labels and scale box are shown only while
                    ' readprogressPRF runs, and all are hidden again after it returns. The wait
                    ' cursor covers the same period.
                    flagfit = True
                    lbl_WRP.Visible = True
                    lbl_WRP_2.Visible = True
                    Lbl_Scale_WRP.Visible = True
                    NUD_scale_WRP.Visible = True

                    readprogressPRF()
                    flagfit = False
                    lbl_WRP.Visible = False
                    lbl_WRP_2.Visible = False
                    Lbl_Scale_WRP.Visible = False
                    NUD_scale_WRP.Visible = False

                    Me.Cursor = Cursors.Default

                End If

            Case 3

                ' avec_retour is set before the message box is shown, and whatever button is
                ' pressed, nothing further happens.
                JTEX_Information.avec_retour = True
                Dim dialog As New MessageBox("This method Is Not yet implemented", False, False, "info")
                result = dialog.ShowDialog
                If result = DialogResult.Yes Then

                ElseIf result = DialogResult.No Then

                Else

                End If

        End Select

        ' The progress bar is closed for integration, the Pearson VII path and method 3, and also
        ' when meth matched no case. The Gauss and Lorentz paths have already closed it and left.
        fin_PGB()


    End Sub
    
#End Region

#Region "Case à cocher"

    ''' <summary>
    ''' While the form is being initialised, display changes are ignored. Otherwise the profile
    ''' number comes from NUD_profil, which is also stored as lo_PROF's marked scan when lo_PROF
    ''' exists. The background is refitted before the chart is redrawn. Convert.ToInt32 rounds a
    ''' decimal to the nearest integer, with halves going to even, so 2.5 becomes 2.
    ''' </summary>
    Private Sub CB_Prof_Show_Annotations_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Prof_Show_Annotations.CheckedChanged

        If Prof_Initialisation Then Exit Sub
        PRF_Profile = Convert.ToInt32(NUD_profil.Value)
        If lo_PROF IsNot Nothing Then lo_PROF.le_scan_marque = Convert.ToInt32(NUD_profil.Value)
        PROF_Fit_Bgd(PRF_Profile)
        PROF_actualisegraph(PRF_Profile)

    End Sub
    ''' <summary>
    ''' The integration-limits checkbox repeats the annotations handler: guard, take the profile
    ''' number, refit the background, redraw.
    ''' </summary>
    Private Sub CB_Prof_Show_Integration_limits_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Prof_Show_Integration_limits.CheckedChanged

        If Prof_Initialisation Then Exit Sub
        PRF_Profile = Convert.ToInt32(NUD_profil.Value)
        If lo_PROF IsNot Nothing Then lo_PROF.le_scan_marque = Convert.ToInt32(NUD_profil.Value)
        PROF_Fit_Bgd(PRF_Profile)
        PROF_actualisegraph(PRF_Profile)

    End Sub
    ''' <summary>
    ''' One handler serves the line, sum, background, scale, chart-type and range controls, as well
    ''' as NUD_profil itself and RB_fittinf. Any of them refreshes the selected profile through the
    ''' same guard, background fit and redraw.
    ''' </summary>
    Private Sub CB_Prof_Show_Lines_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Prof_Show_Lines.CheckedChanged, CB_SUM.CheckedChanged, CB_Sum_BGD.CheckedChanged, CB_autoscale.CheckedChanged, CB_bgd.CheckedChanged, CB_charttype.SelectedIndexChanged, RB_fittinf.CheckedChanged, RB_scale_lin.CheckedChanged, RB_scale_log.CheckedChanged, RB_scale_rac.CheckedChanged, NUD_profil.ValueChanged, NUD_degree.ValueChanged, NUD_interval_bgd.ValueChanged, NUD_linewidth.ValueChanged, NUD_markersize.ValueChanged, NUD_Interest_max.ValueChanged, NUD_Interest_min.ValueChanged, NUD_MaxVal.ValueChanged, NUD_MinVal.ValueChanged, NUD_scale_WRP.ValueChanged

        If Prof_Initialisation Then Exit Sub
        PRF_Profile = Convert.ToInt32(NUD_profil.Value)
        If lo_PROF IsNot Nothing Then lo_PROF.le_scan_marque = Convert.ToInt32(NUD_profil.Value)
        PROF_Fit_Bgd(PRF_Profile)
        PROF_actualisegraph(PRF_Profile)

    End Sub
    
#End Region

#Region "Cliquer sur les labels"

    ''' <summary>
    ''' Each section label passes its panel and that panel's stored size field to repli_Petit_Panel.
    ''' Adding a new collapsible section needs a matching pair.
    ''' </summary>
    Private Sub Label_Prof_Integration_Click(sender As Object, e As EventArgs) Handles Label_Prof_Integration.Click

        repli_Petit_Panel(Panel_Prof_Integration, Panel_Prof_Integration_Taille)

    End Sub
    Private Sub Label_Prof_ROI_Click(sender As Object, e As EventArgs) Handles Label_Prof_ROI.Click

        repli_Petit_Panel(Panel_Prof_ROI, Panel_Prof_ROI_Taille)

    End Sub
    Private Sub Label_Prof_CalMet_Click(sender As Object, e As EventArgs) Handles Label_Prof_CalMet.Click

        repli_Petit_Panel(Panel_Prof_calmet, Panel_Prof_CalMet_TAille)

    End Sub
    Private Sub Label_Prof_Calculation_Options_Click(sender As Object, e As EventArgs) Handles Label_Prof_Calculation_Options.Click

        repli_Petit_Panel(Panel_Prof_calculation_options, Panel_Prof_Calculation_Options_Taille)

    End Sub
    Private Sub Label_Prof_Integration_Options_Click(sender As Object, e As EventArgs) Handles Label_Prof_Integration_Options.Click

        repli_Petit_Panel(Panel_Prof_Integration_options, Panel_Prof_Integration_Options_Taille)

    End Sub
    Private Sub Lbl_PROF_Absorption_Click(sender As Object, e As EventArgs) Handles Lbl_PROF_Absorption.Click

        repli_Petit_Panel(Panel_Prof_Absorption, Panel_Prof_Absorption_Taille)

    End Sub
    Private Sub Lbl_PROF_Lorentz_Click(sender As Object, e As EventArgs) Handles Lbl_PROF_Lorentz.Click

        repli_Petit_Panel(Panel_Prof_Lorentz, Panel_Prof_Lorentz_Taille)

    End Sub
    Private Sub Lbl_PROF_K_alpha_2_Click(sender As Object, e As EventArgs) Handles Lbl_PROF_K_alpha_2.Click

        repli_Petit_Panel(Panel_Prof_K_alpha_2, Panel_Prof_K_alpha_2_Taille)

    End Sub
    Private Sub Lbl_Prof_BKG_Click(sender As Object, e As EventArgs) Handles Lbl_Prof_BKG.Click

        repli_Petit_Panel(Panel_Prof_BKG, Panel_prof_bkg_Taille)

    End Sub
    Private Sub Lbl_PROF_Plot_General_Click(sender As Object, e As EventArgs) Handles Lbl_PROF_Plot_General.Click

        repli_Petit_Panel(Panel_PROF_Plot_General, Panel_Prof_Plot_General_Taille)

    End Sub
    Private Sub Lbl_PROF_Plot_Ligne_Click(sender As Object, e As EventArgs) Handles Lbl_PROF_Plot_Ligne.Click

        repli_Petit_Panel(Panel_PROF_Plot_Ligne, Panel_Prof_Plot_ligne_Taille)

    End Sub
    Private Sub Lbl_PROF_Plot_Scale_Click(sender As Object, e As EventArgs) Handles Lbl_PROF_Plot_Scale.Click

        repli_Petit_Panel(Panel_PROF_Plot_Scale, Panel_Prof_Plot_scale_Taille)

    End Sub
    Private Sub Lbl_PROF_GOF_Click(sender As Object, e As EventArgs) Handles Lbl_PROF_GOF.Click

        repli_Petit_Panel(Panel_GOF, Panel_GOF_Taille)

    End Sub
    Private Sub Lbl_Pulstec_Austenite_Click(sender As Object, e As EventArgs) Handles Lbl_Pulstec_Austenite.Click

        repli_Petit_Panel(Panel_Austenite, Panel_Austenite_Taille)

    End Sub
    Private Sub Lbl_Pulstec_Strain_Click(sender As Object, e As EventArgs) Handles Lbl_Pulstec_Strain.Click

        repli_Petit_Panel(Panel_Strain, Panel_Strain_Taille)

    End Sub
    

#End Region

#Region "Cocher Ka1/Ka2  "

    ''' <summary>
    ''' Ka1+Ka2 and K-beta cannot both be checked. Checking one clears the other, and the cleared
    ''' box's handler does nothing when it is unchecked, so the two handlers do not call each other
    ''' in a loop.
    ''' </summary>
    Private Sub CB_Prof_K_alpha_2_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Prof_K_alpha_2.CheckedChanged

        If CB_Prof_K_alpha_2.Checked Then CB_Prof_K_beta.Checked = False

    End Sub
    Private Sub CB_Prof_K_beta_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Prof_K_beta.CheckedChanged

        If CB_Prof_K_beta.Checked Then CB_Prof_K_alpha_2.Checked = False

    End Sub
    
#End Region

#Region "Cliquer sur le bouton ""Advanced"""

    ''' <summary>
    ''' PROF_drawPF is called before PROF_Param_Fit is shown, so the drawing is done before the
    ''' advanced window appears.
    ''' </summary>
    Private Sub Btn_Prof_advanced_Click(sender As Object, e As EventArgs) Handles Btn_Prof_advanced.Click


        PROF_drawPF()
        PROF_Param_Fit.Show()


    End Sub
    
#End Region

End Class
