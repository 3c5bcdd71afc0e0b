' Loads a saved fitting-parameter file into the profile window and also handles the window's own
' frame: dragging, minimising, the maximise toggle, manual resizing, picking a profile by clicking
' around the polar plot, and a scale cap for one plot mode. The file is read line by line in a
' fixed order. Values go into local per-phase arrays, then into the fit arrays of lo_PROF.La_Somme
' and into flat per-peak arrays, and from there into NumericUpDown controls on this form and on
' PROF_Param_Fit. Background and interest bounds are stored in the file as point indices and
' turned into angles through lo_PROF.La_Somme.Deux_theta, so that array must already be filled.
' The drag handlers share leX, leY and newpoint, so MouseDown must run before MouseMove; the
' maximise button keeps its state in leresize.
Option Explicit On
Partial Public Class PROFILES
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each ReadLine consumes exactly one line, so adding or removing a read shifts every later
    ''' field. Header lines are read and discarded.
    ''' </summary>
    Private Sub PROF_ReadFitParam()
        Dim FileReader As System.IO.StreamReader
        Dim stringReader As String
        Dim iii, jjj, k, kk As Integer
        Dim tab1, tab2, ki, kf As Integer
        Dim kstep As Decimal
        ' Peak count per phase. This array and the (phase, peak) arrays below hold indices 0 to 9.
        Dim Nbpk(9) As Integer
        Dim phase_flag(9) As Integer
        Dim Ih(9, 9), Ik(9, 9), Il(9, 9) As Integer
        Dim IIa(9, 9), IIz(9, 9) As Single
        Dim Intens(9, 9), delta_Intens(9, 9) As Single
        Dim The_bgd_borne_inf As Integer
        Dim The_bgd_borne_sup As Integer
        Dim k_bdf As Integer
        ' Unit-cell values per phase, used as the starting point of the fit.
        Dim paramaind(9) As Single, parambind(9) As Single, paramcind(9) As Single
        Dim paramalphaind(9) As Single, parambetaind(9) As Single, paramgammaind(9) As Single
        Dim the_fact_form(9) As Single

        Dim param_delta_aind(9) As Single, param_delta_bind(9) As Single, param_delta_cind(9) As Single
        Dim param_delta_alphaind(9) As Single, param_delta_betaind(9) As Single, param_delta_gammaind(9) As Single
        Dim delta_fact_form(9) As Single
        ' The reader opens whatever prof_DataFileFull names before the second file line replaces
        ' that path. The reader is not affected by the change.
        FileReader = New System.IO.StreamReader(prof_DataFileFull)
        Try
        Dim The_pic_num As Integer

        ' All ten phases get 0.405 and 90 first, so phases the file does not describe still show
        ' these values in the phase controls at the end.
        For jjj = 0 To 9
            paramaind(jjj) = 0.405
            parambind(jjj) = 0.405
            paramcind(jjj) = 0.405
            paramalphaind(jjj) = 90.0
            parambetaind(jjj) = 90.0
            paramgammaind(jjj) = 90.0
        Next
        ' Flag_Lou stays True for the whole fill and is reset when this method ends, even on an error.
        Flag_Lou = True
        RB_fittinf.Checked = True
        ' The first line is skipped. The second line is a file path, and it becomes the new
        ' prof_DataFileFull.
        stringReader = FileReader.ReadLine
        stringReader = FileReader.ReadLine()
        prof_DataFileFull = stringReader

        stringReader = FileReader.ReadLine() '; Min_Val, max_val (msp)"
        stringReader = FileReader.ReadLine()
        stringReader = FileReader.ReadLine() '; MinimisationType, nfois_per_hkl,nfois_per_intens, nfois_per_a, nfois_per_b, nfois_per_c, nfois_per_alpha,nfois_per_beta, nfois_per_gamma, Tolerances, fit_factor_form"
        stringReader = FileReader.ReadLine()
        ' The seventh line holds "min,max". For example, "0,5000" sets the minimum to 1 because of
        ' the lower clamp.
        stringReader = FileReader.ReadLine()
        words = stringReader.Split(CChar(","))
        ' Setting NumericUpDown.Value outside Minimum..Maximum throws, so these two values are
        ' clamped; most other control assignments below are not clamped.
        NUD_MinVal.Value = Math.Min(Math.Max(1, CInt(words(0))), NUD_MinVal.Maximum)
        NUD_MaxVal.Value = Math.Min(NUD_MaxVal.Maximum, CInt(words(1)))
        'read peaks detection criteria
        stringReader = FileReader.ReadLine() 'big header for peak detection
        stringReader = FileReader.ReadLine()
        words = stringReader.Split(CChar(","))
        NUD_peakminval.Value = CInt(words(0))

        stringReader = FileReader.ReadLine()
        ' This line's first field packs the minimisation method and the starting-guess mode into
        ' one number.
        stringReader = FileReader.ReadLine()
        words = stringReader.Split(CChar(","))
        tab1 = CInt(words(0))
        ' Only one offset is removed. For example, 105 selects mean mode and method 5, and 25
        ' selects previous-guess mode and method 5. A value such as 125 leaves 25, which matches
        ' no Case.
        If (tab1 > 100) Then
            RB_Use_Mean.Checked = True
            tab1 = tab1 - 100

        ElseIf (tab1 > 20) Then
            RB_UsePrevGuess.Checked = True
            tab1 = tab1 - 20
        End If
        ' Codes not listed here leave the combo box selection unchanged.
        Select Case tab1
            Case = 1
                CB_minimethod.SelectedItem = "Dichotomy"
            Case = 5
                CB_minimethod.SelectedItem = "Levenberg-Marquardt"
            Case 6
                CB_minimethod.SelectedItem = "Simplex - Wrp low"
            Case 7
                CB_minimethod.SelectedItem = "Simplex - 2 Stages"
            Case 8
                CB_minimethod.SelectedItem = "Simplex - Wrp"
        End Select
        'read background information

        stringReader = FileReader.ReadLine()
        stringReader = FileReader.ReadLine()
        words = stringReader.Split(CChar(","))
        ' The fields are the background degree and the number of background interval lines that
        ' follow.
        NUD_degree.Value = CInt(words(0))
        NUD_interval_bgd.Value = CInt(words(1))
        CB_bgd.Checked = True
        CB_Sum_BGD.Checked = True
        ' Each line gives "inf,sup" as point indices into Deux_theta; unlike the interest zone
        ' below, no 1 is subtracted. kstep is Decimal so it compares directly with the control's
        ' Decimal Value.
        For kstep = 1 To NUD_interval_bgd.Value
            stringReader = FileReader.ReadLine()
            words = stringReader.Split(CChar(","))


            The_bgd_borne_inf = CInt(words(0))
            The_bgd_borne_sup = CInt(words(1))
            borne_inf_bdf(kstep - 1) = lo_PROF.La_Somme.Deux_theta(The_bgd_borne_inf)
            borne_sup_bdf(kstep - 1) = lo_PROF.La_Somme.Deux_theta(The_bgd_borne_sup)

        Next
        ' The five start and end controls are filled from slots 0 to 4 whatever the interval
        ' count, so slots not read this time show what the field arrays already held.
        NUD_bgd_sta_0.Value = borne_inf_bdf(0)
        NUD_bgd_sta_1.Value = borne_inf_bdf(1)
        NUD_bgd_sta_2.Value = borne_inf_bdf(2)
        NUD_bgd_sta_3.Value = borne_inf_bdf(3)
        NUD_bgd_sta_4.Value = borne_inf_bdf(4)
        NUD_bgd_end_0.Value = borne_sup_bdf(0)
        NUD_bgd_end_1.Value = borne_sup_bdf(1)
        NUD_bgd_end_2.Value = borne_sup_bdf(2)
        NUD_bgd_end_3.Value = borne_sup_bdf(3)
        NUD_bgd_end_4.Value = borne_sup_bdf(4)

        stringReader = FileReader.ReadLine()
        words = stringReader.Split(CChar(","))
        The_bgd_borne_inf = CInt(words(0))
        The_bgd_borne_sup = CInt(words(1))
        ' These indices are 1-based in the file. For example, "10,500" reads Deux_theta(9) and
        ' Deux_theta(499).
        NUD_Interest_min.Value = lo_PROF.La_Somme.Deux_theta(The_bgd_borne_inf - 1)
        NUD_Interest_max.Value = lo_PROF.La_Somme.Deux_theta(The_bgd_borne_sup - 1)
        stringReader = FileReader.ReadLine()
        words = stringReader.Split(CChar(","))
        ' The phase count sets both the loop range and La_Somme.Fit_nb_phase.
        NUD_nbphase_prof.Value = CInt(words(0))
        lo_PROF.La_Somme.Fit_nb_phase = CInt(NUD_nbphase_prof.Value)
        For jjj = 0 To NUD_nbphase_prof.Value - 1

            stringReader = FileReader.ReadLine()
            words = stringReader.Split(CChar(","))

            ' The phase flag is kept only in this local array.
            phase_flag(jjj) = CInt(words(0)) '#;value
            stringReader = FileReader.ReadLine()
            words = stringReader.Split(CChar(","))
            ' Each of the six cell lines reads "value[,delta]". When the delta is missing it
            ' defaults to 0.1.
            paramaind(jjj) = CSng(words(0))
            If words.Length > 1 Then
                param_delta_aind(jjj) = CSng(words(1))
            Else
                param_delta_aind(jjj) = 0.1

            End If
            stringReader = FileReader.ReadLine()
            words = stringReader.Split(CChar(","))
            parambind(jjj) = CSng(words(0))
            If words.Length > 1 Then
                param_delta_bind(jjj) = CSng(words(1))
            Else
                param_delta_bind(jjj) = 0.1

            End If
            stringReader = FileReader.ReadLine()
            words = stringReader.Split(CChar(","))
            paramcind(jjj) = CSng(words(0))
            If words.Length > 1 Then
                param_delta_cind(jjj) = CSng(words(1))
            Else
                param_delta_cind(jjj) = 0.1

            End If
            stringReader = FileReader.ReadLine()
            words = stringReader.Split(CChar(","))
            paramalphaind(jjj) = CSng(words(0))
            If words.Length > 1 Then
                param_delta_alphaind(jjj) = CSng(words(1))
            Else
                param_delta_alphaind(jjj) = 0.1

            End If
            stringReader = FileReader.ReadLine()
            words = stringReader.Split(CChar(","))
            parambetaind(jjj) = CSng(words(0))
            If words.Length > 1 Then
                param_delta_betaind(jjj) = CSng(words(1))
            Else
                param_delta_betaind(jjj) = 0.1

            End If
            stringReader = FileReader.ReadLine()
            words = stringReader.Split(CChar(","))
            paramgammaind(jjj) = CSng(words(0))
            If words.Length > 1 Then
                param_delta_gammaind(jjj) = CSng(words(1))
            Else
                param_delta_gammaind(jjj) = 0.1

            End If
            ' The values and step sizes just read for this phase are copied into the fit model.
            With lo_PROF.La_Somme
                .Fit_param_a(jjj) = paramaind(jjj)
                .Fit_param_b(jjj) = parambind(jjj)
                .Fit_param_c(jjj) = paramcind(jjj)
                .Fit_param_alpha(jjj) = paramalphaind(jjj)
                .Fit_param_beta(jjj) = parambetaind(jjj)
                .Fit_param_gamma(jjj) = paramgammaind(jjj)
                .fit_delta_param_a(jjj) = param_delta_aind(jjj)
                .fit_delta_param_b(jjj) = param_delta_bind(jjj)
                .fit_delta_param_c(jjj) = param_delta_cind(jjj)
                .fit_delta_param_alpha(jjj) = param_delta_alphaind(jjj)
                .fit_delta_param_beta(jjj) = param_delta_betaind(jjj)
                .fit_delta_param_gamma(jjj) = param_delta_gammaind(jjj)
            End With


            stringReader = FileReader.ReadLine()
            words = stringReader.Split(CChar(","))
            the_fact_form(jjj) = CSng(words(0))
            lo_PROF.La_Somme.Fit_fact_form(jjj) = the_fact_form(jjj)
            ' The form-factor delta has no default. When it is missing, La_Somme keeps its earlier
            ' value and the local array stays 0, which the PROF_Param_Fit control then shows.
            If words.Length > 1 Then
                delta_fact_form(jjj) = CSng(words(1))
                lo_PROF.La_Somme.fit_delta_fact_form(jjj) = delta_fact_form(jjj)
            End If

            stringReader = FileReader.ReadLine()
            ' This line is split on a space rather than a comma, so only the text before the first
            ' space is the peak count.
            words = stringReader.Split(CChar(" "))
            Nbpk(jjj) = CSng(words(0))
            ' Each peak takes three lines: "h,k,l", then "FWHM[,delta]", then "intensity[,delta]".
            For kk = 0 To Nbpk(jjj) - 1
                stringReader = FileReader.ReadLine()
                words = stringReader.Split(CChar(","))
                Ih(jjj, kk) = CInt(words(0))
                Ik(jjj, kk) = CInt(words(1))
                Il(jjj, kk) = CInt(words(2))
                stringReader = FileReader.ReadLine()
                words = stringReader.Split(CChar(","))
                IIa(jjj, kk) = CSng(words(0))
                ' A missing FWHM or intensity delta leaves the zero the local array started with.
                If words.Length > 1 Then
                    IIz(jjj, kk) = CSng(words(1))
                End If
                stringReader = FileReader.ReadLine()
                words = stringReader.Split(CChar(","))
                Intens(jjj, kk) = CSng(words(0))
                If words.Length > 1 Then
                    delta_Intens(jjj, kk) = CSng(words(1))
                End If
            Next

        Next

        ' The peaks of all phases are flattened into one list. For example, phase 1 with 2 peaks
        ' and phase 2 with 3 peaks gives k from 0 to 4, picPhase 1,1,2,2,2, and a total of k+1 =
        ' 5.
        k = -1
        For jjj = 0 To NUD_nbphase_prof.Value - 1
            For kk = 0 To Nbpk(jjj) - 1
                k = k + 1
                Xh(k) = Ih(jjj, kk)
                Xk(k) = Ik(jjj, kk)
                Xl(k) = Il(jjj, kk)
                FWHM(k) = IIa(jjj, kk)
                delta_FWHM(k) = IIz(jjj, kk)
                picintens(k) = Intens(jjj, kk)
                delta_picintens(k) = delta_Intens(jjj, kk)
                picPhase(k) = jjj + 1
            Next
        Next
        ' Two lines are skipped. The integration-zone block after them is optional and is read
        ' only when the stream has more data.
        stringReader = FileReader.ReadLine() '100,200,300,4000 ','
        stringReader = FileReader.ReadLine()
        If Not FileReader.EndOfStream Then
            stringReader = FileReader.ReadLine() 'exemple: 4949,4500,5000 ','
            stringReader = FileReader.ReadLine()
            words = stringReader.Split(CChar(","))
            nbfigu = CInt(words(0))
            ' A count that differs from the number of peaks only shows a warning; reading still
            ' goes on with nbfigu lines of "start,end".
            If nbfigu <> k + 1 Then
                MsgBox("Pb during reading the integration zones, must be egal to the number of pics.")
            End If
            For kk = 0 To nbfigu - 1
                stringReader = FileReader.ReadLine()
                words = stringReader.Split(CChar(","))
                thetai(kk) = CSng(words(0))
                thetaf(kk) = CSng(words(1))
            Next
        End If



        ' Reading is done here. The Finally block disposes again, which covers an exception thrown
        ' before this point; a second Dispose on a StreamReader has no further effect.
        FileReader.Close()
        FileReader.Dispose()

        ' Ten peak slots are shown whatever the peak count. Slots beyond k keep what the field
        ' arrays held before.
        NUD_intens_0.Value = CSng(picintens(0))
        NUD_intens_1.Value = CSng(picintens(1))
        NUD_intens_2.Value = CSng(picintens(2))
        NUD_intens_3.Value = CSng(picintens(3))
        NUD_intens_4.Value = CSng(picintens(4))
        NUD_intens_5.Value = CSng(picintens(5))
        NUD_intens_6.Value = CSng(picintens(6))
        NUD_intens_7.Value = CSng(picintens(7))
        NUD_intens_8.Value = CSng(picintens(8))
        NUD_intens_9.Value = CSng(picintens(9))
        NUD_FWHM_0.Value = CSng(FWHM(0))
        NUD_FWHM_1.Value = CSng(FWHM(1))
        NUD_FWHM_2.Value = CSng(FWHM(2))
        NUD_FWHM_3.Value = CSng(FWHM(3))
        NUD_FWHM_4.Value = CSng(FWHM(4))
        NUD_FWHM_5.Value = CSng(FWHM(5))
        NUD_FWHM_6.Value = CSng(FWHM(6))
        NUD_FWHM_7.Value = CSng(FWHM(7))
        NUD_FWHM_8.Value = CSng(FWHM(8))
        NUD_FWHM_9.Value = CSng(FWHM(9))
        NUD_Ph_0.Value = picPhase(0)
        NUD_Ph_1.Value = picPhase(1)
        NUD_Ph_2.Value = picPhase(2)
        NUD_Ph_3.Value = picPhase(3)
        NUD_Ph_4.Value = picPhase(4)
        NUD_Ph_5.Value = picPhase(5)
        NUD_Ph_6.Value = picPhase(6)
        NUD_Ph_7.Value = picPhase(7)
        NUD_Ph_8.Value = picPhase(8)
        NUD_Ph_9.Value = picPhase(9)
        NUD_h_0.Value = CSng(Xh(0))
        NUD_h_1.Value = CSng(Xh(1))
        NUD_h_2.Value = CSng(Xh(2))
        NUD_h_3.Value = CSng(Xh(3))
        NUD_h_4.Value = CSng(Xh(4))
        NUD_h_5.Value = CSng(Xh(5))
        NUD_h_6.Value = CSng(Xh(6))
        NUD_h_7.Value = CSng(Xh(7))
        NUD_h_8.Value = CSng(Xh(8))
        NUD_h_9.Value = CSng(Xh(9))
        NUD_k_0.Value = CSng(Xk(0))
        NUD_k_1.Value = CSng(Xk(1))
        NUD_k_2.Value = CSng(Xk(2))
        NUD_k_3.Value = CSng(Xk(3))
        NUD_k_4.Value = CSng(Xk(4))
        NUD_k_5.Value = CSng(Xk(5))
        NUD_k_6.Value = CSng(Xk(6))
        NUD_k_7.Value = CSng(Xk(7))
        NUD_k_8.Value = CSng(Xk(8))
        NUD_k_9.Value = CSng(Xk(9))
        NUD_l_0.Value = CSng(Xl(0))
        NUD_l_1.Value = CSng(Xl(1))
        NUD_l_2.Value = CSng(Xl(2))
        NUD_l_3.Value = CSng(Xl(3))
        NUD_l_4.Value = CSng(Xl(4))
        NUD_l_5.Value = CSng(Xl(5))
        NUD_l_6.Value = CSng(Xl(6))
        NUD_l_7.Value = CSng(Xl(7))
        NUD_l_8.Value = CSng(Xl(8))
        NUD_l_9.Value = CSng(Xl(9))


        NUD_pic_sta_0.Value = CSng(thetai(0))
        NUD_pic_sta_1.Value = CSng(thetai(1))
        NUD_pic_sta_2.Value = CSng(thetai(2))
        NUD_pic_sta_3.Value = CSng(thetai(3))
        NUD_pic_sta_4.Value = CSng(thetai(4))
        NUD_pic_sta_5.Value = CSng(thetai(5))
        NUD_pic_sta_6.Value = CSng(thetai(6))
        NUD_pic_sta_7.Value = CSng(thetai(7))
        NUD_pic_sta_8.Value = CSng(thetai(8))
        NUD_pic_sta_9.Value = CSng(thetai(9))
        NUD_pic_end_0.Value = CSng(thetaf(0))
        NUD_pic_end_1.Value = CSng(thetaf(1))
        NUD_pic_end_2.Value = CSng(thetaf(2))
        NUD_pic_end_3.Value = CSng(thetaf(3))
        NUD_pic_end_4.Value = CSng(thetaf(4))
        NUD_pic_end_5.Value = CSng(thetaf(5))
        NUD_pic_end_6.Value = CSng(thetaf(6))
        NUD_pic_end_7.Value = CSng(thetaf(7))
        NUD_pic_end_8.Value = CSng(thetaf(8))
        NUD_pic_end_9.Value = CSng(thetaf(9))
        ' k ends as the last flat peak index, so k+1 is the number of peaks read.
        NUD_prof_nbpeak.Value = CInt(k + 1)
        ' Only the first four phases have controls. Phases not read show the 0.405/90 defaults and
        ' a form factor of 0, because the_fact_form has no default.
        NUD_a_1.Value = CDec(paramaind(0))
        NUD_b_1.Value = CDec(parambind(0))
        NUD_c_1.Value = CDec(paramcind(0))
        NUD_alpha_1.Value = CDec(paramalphaind(0))
        NUD_beta_1.Value = CDec(parambetaind(0))
        NUD_gamma_1.Value = CDec(paramgammaind(0))
        NUD_SF_1.Value = CDec(the_fact_form(0))

        NUD_a_2.Value = CDec(paramaind(1))
        NUD_b_2.Value = CDec(parambind(1))
        NUD_c_2.Value = CDec(paramcind(1))
        NUD_alpha_2.Value = CDec(paramalphaind(1))
        NUD_beta_2.Value = CDec(parambetaind(1))
        NUD_gamma_2.Value = CDec(paramgammaind(1))
        NUD_SF_2.Value = CDec(the_fact_form(1))

        NUD_a_3.Value = CDec(paramaind(2))
        NUD_b_3.Value = CDec(parambind(2))
        NUD_c_3.Value = CDec(paramcind(2))
        NUD_alpha_3.Value = CDec(paramalphaind(2))
        NUD_beta_3.Value = CDec(parambetaind(2))
        NUD_gamma_3.Value = CDec(paramgammaind(2))
        NUD_SF_3.Value = CDec(the_fact_form(2))
        NUD_a_4.Value = CDec(paramaind(3))
        NUD_b_4.Value = CDec(parambind(3))
        NUD_c_4.Value = CDec(paramcind(3))
        NUD_alpha_4.Value = CDec(paramalphaind(3))
        NUD_beta_4.Value = CDec(parambetaind(3))
        NUD_gamma_4.Value = CDec(paramgammaind(3))
        NUD_SF_4.Value = CDec(the_fact_form(3))


        ' The step sizes go to the PROF_Param_Fit form, not to this one.
        PROF_Param_Fit.NUD_Da_1.Value = CDec(param_delta_aind(0))
        PROF_Param_Fit.NUD_Db_1.Value = CDec(param_delta_bind(0))
        PROF_Param_Fit.NUD_Dc_1.Value = CDec(param_delta_cind(0))
        PROF_Param_Fit.NUD_Dalpha_1.Value = CDec(param_delta_alphaind(0))
        PROF_Param_Fit.NUD_Dbeta_1.Value = CDec(param_delta_betaind(0))
        PROF_Param_Fit.NUD_Dgamma_1.Value = CDec(param_delta_gammaind(0))
        PROF_Param_Fit.NUD_D_SF_1.Value = CDec(delta_fact_form(0))

        PROF_Param_Fit.NUD_Da_2.Value = CDec(param_delta_aind(1))
        PROF_Param_Fit.NUD_Db_2.Value = CDec(param_delta_bind(1))
        PROF_Param_Fit.NUD_Dc_2.Value = CDec(param_delta_cind(1))
        PROF_Param_Fit.NUD_Dalpha_2.Value = CDec(param_delta_alphaind(1))
        PROF_Param_Fit.NUD_Dbeta_2.Value = CDec(param_delta_betaind(1))
        PROF_Param_Fit.NUD_Dgamma_2.Value = CDec(param_delta_gammaind(1))
        PROF_Param_Fit.NUD_D_SF_2.Value = CDec(delta_fact_form(1))

        PROF_Param_Fit.NUD_Da_3.Value = CDec(param_delta_aind(2))
        PROF_Param_Fit.NUD_Db_3.Value = CDec(param_delta_bind(2))
        PROF_Param_Fit.NUD_Dc_3.Value = CDec(param_delta_cind(2))
        PROF_Param_Fit.NUD_Dalpha_3.Value = CDec(param_delta_alphaind(2))
        PROF_Param_Fit.NUD_Dbeta_3.Value = CDec(param_delta_betaind(2))
        PROF_Param_Fit.NUD_Dgamma_3.Value = CDec(param_delta_gammaind(2))
        PROF_Param_Fit.NUD_D_SF_3.Value = CDec(delta_fact_form(2))

        PROF_Param_Fit.NUD_Da_4.Value = CDec(param_delta_aind(3))
        PROF_Param_Fit.NUD_Db_4.Value = CDec(param_delta_bind(3))
        PROF_Param_Fit.NUD_Dc_4.Value = CDec(param_delta_cind(3))
        PROF_Param_Fit.NUD_Dalpha_4.Value = CDec(param_delta_alphaind(3))
        PROF_Param_Fit.NUD_Dbeta_4.Value = CDec(param_delta_betaind(3))
        PROF_Param_Fit.NUD_Dgamma_4.Value = CDec(param_delta_gammaind(3))
        PROF_Param_Fit.NUD_D_SF_4.Value = CDec(delta_fact_form(3))

        ' The per-peak deltas come from the flat arrays, so slots beyond the peak count show
        ' earlier contents.
        PROF_Param_Fit.NUD_Delta_Intens_0.Value = CDec(delta_picintens(0))
        PROF_Param_Fit.NUD_Delta_FWHM_0.Value = CDec(delta_FWHM(0))

        PROF_Param_Fit.NUD_Delta_Intens_1.Value = CDec(delta_picintens(1))
        PROF_Param_Fit.NUD_Delta_FWHM_1.Value = CDec(delta_FWHM(1))


        PROF_Param_Fit.NUD_Delta_Intens_2.Value = CDec(delta_picintens(2))
        PROF_Param_Fit.NUD_Delta_FWHM_2.Value = CDec(delta_FWHM(2))


        PROF_Param_Fit.NUD_Delta_Intens_3.Value = CDec(delta_picintens(3))
        PROF_Param_Fit.NUD_Delta_FWHM_3.Value = CDec(delta_FWHM(3))


        PROF_Param_Fit.NUD_Delta_Intens_4.Value = CDec(delta_picintens(4))
        PROF_Param_Fit.NUD_Delta_FWHM_4.Value = CDec(delta_FWHM(4))


        PROF_Param_Fit.NUD_Delta_Intens_5.Value = CDec(delta_picintens(5))
        PROF_Param_Fit.NUD_Delta_FWHM_5.Value = CDec(delta_FWHM(5))


        PROF_Param_Fit.NUD_Delta_Intens_6.Value = CDec(delta_picintens(6))
        PROF_Param_Fit.NUD_Delta_FWHM_6.Value = CDec(delta_FWHM(6))


        PROF_Param_Fit.NUD_Delta_Intens_7.Value = CDec(delta_picintens(7))
        PROF_Param_Fit.NUD_Delta_FWHM_7.Value = CDec(delta_FWHM(7))


        PROF_Param_Fit.NUD_Delta_Intens_8.Value = CDec(delta_picintens(8))
        PROF_Param_Fit.NUD_Delta_FWHM_8.Value = CDec(delta_FWHM(8))


        PROF_Param_Fit.NUD_Delta_Intens_9.Value = CDec(delta_picintens(9))
        PROF_Param_Fit.NUD_Delta_FWHM_9.Value = CDec(delta_FWHM(9))
        Finally
            FileReader.Dispose()
            Flag_Lou = False
        End Try
    End Sub


    ''' <summary>
    ''' Stores the cursor's offset from the form's top-left corner in screen coordinates;
    ''' Panel1_MouseMove needs this first.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)

        leX = Control.MousePosition.X - Me.Location.X
        leY = Control.MousePosition.Y - Me.Location.Y

    End Sub


    ''' <summary>
    ''' Keeps the stored offset while the left button is held. For example, form at (100,100) and
    ''' click at (130,110) gives an offset of (30,10); a cursor at (200,150) then places the form at
    ''' (170,140).
    ''' </summary>
    Private Sub Panel1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)

        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            newpoint = Control.MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If


    End Sub


    ''' <summary>
    ''' The form is closed and then disposed, so it cannot be shown again.
    ''' </summary>
    Private Sub Btn_Small_Exit_Click(sender As Object, e As System.EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized

    End Sub

    ''' <summary>
    ''' leresize records whether the last press filled the primary screen's working area, so each
    ''' press alternates between filling and shrinking.
    ''' </summary>
    Private Sub Btn_Small_maxi_Click(sender As Object, e As System.EventArgs)


        If leresize = False Then
            Dim wr = Screen.PrimaryScreen.WorkingArea.Width
            Dim hr = Screen.PrimaryScreen.WorkingArea.Height
            Me.Location = New Point(0, 0)
            Me.Height = hr
            Me.Width = wr
            leresize = True
        Else
            Dim h = Screen.FromControl(Me).Bounds.Size.Height
            Dim w = Screen.FromControl(Me).Bounds.Size.Width
            ' Shrinks only when the height is within 80 px of the full bounds of the form's
            ' screen. For example, a working area 1040 high on a 1080 screen gives a difference of
            ' 40, so the form becomes 940 high and moves 40 px right and down. leresize is reset
            ' either way.
            If Math.Abs(Me.Height - h) < 80 Then
                Me.Height = Me.Height - 100
                Me.Width = Me.Width - 100
                Me.Location = New Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If

            leresize = False
        End If
    End Sub

    ''' <summary>
    ''' Puts the form's bottom-right corner under the cursor. For example, a form at (100,100) with
    ''' the cursor at (900,700) becomes 800 by 600.
    ''' </summary>
    Private Sub btn_resize_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            newpoint = Control.MousePosition
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub
    ''' <summary>
    ''' Turns a click on the polar plot into a profile number, only when type_gonio is 101. The
    ''' angle is measured clockwise from straight up around the centre of the picture.
    ''' </summary>
    Private Sub PictureBox_prof_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox_prof.MouseDown
        Dim angle_cliqued As Single
        Dim Prem_profil_du_scan As Integer
        Dim nb_profil_du_scan As Integer


        If lo_PROF.type_gonio = 101 Then

            If lo_PROF.type_scan = 1011 Then
                ' x is passed first and y is flipped, so 0 is at the top and 90 degrees is to the
                ' right. Negative results are moved into 0 to 2π before conversion to degrees.
                angle_cliqued = Math.Atan2(e.X - PictureBox_prof.Width / 2, -e.Y + PictureBox_prof.Height / 2)
                If angle_cliqued < 0 Then
                    angle_cliqued = angle_cliqued + 2 * Math.PI
                End If
                angle_cliqued = angle_cliqued * (180.0 / Math.PI)


                ' Finds the first scan that shares le_scan_marque's file index, then counts the
                ' run of consecutive scans with that same index.
                Dim pp As Long
                For pp = 0 To lo_PROF.Nb_Scans - 1
                    If lo_PROF.Fich_MES_Index(pp) = lo_PROF.Fich_MES_Index(lo_PROF.le_scan_marque) Then Exit For
                Next pp
                Prem_profil_du_scan = pp
                For pp = Prem_profil_du_scan To lo_PROF.Nb_Scans - 1
                    If lo_PROF.Fich_MES_Index(pp) <> lo_PROF.Fich_MES_Index(lo_PROF.le_scan_marque) Then Exit For
                Next pp
                nb_profil_du_scan = pp - Prem_profil_du_scan

                ' The angle maps onto that run. For example, 90 degrees with a run of 36 starting
                ' at 72 gives 9, so profile 81; the result is clamped between 1 and the end of the
                ' run.
                angle_cliqued = angle_cliqued / 360 * nb_profil_du_scan

                NUD_profil.Value = Math.Min(Math.Max(1, CInt(angle_cliqued) + Prem_profil_du_scan), nb_profil_du_scan + Prem_profil_du_scan)
            Else
                ' Without scan type 1011, the full circle spans all scans. For example, a click
                ' straight below the centre with Nb_Scans 100 gives 180 degrees and profile 50,
                ' clamped to 1..Nb_Scans.
                angle_cliqued = Math.Atan2(e.X - PictureBox_prof.Width / 2, -e.Y + PictureBox_prof.Height / 2)
                If angle_cliqued < 0 Then
                    angle_cliqued = angle_cliqued + 2 * Math.PI
                End If
                angle_cliqued = angle_cliqued * (180.0 / Math.PI)
                angle_cliqued = angle_cliqued / 360 * lo_PROF.Nb_Scans

                NUD_profil.Value = Math.Min(Math.Max(1, CInt(angle_cliqued)), lo_PROF.Nb_Scans)

            End If

        End If


    End Sub


    ''' <summary>
    ''' Runs on both checking and unchecking, and in either case sets the scale control's maximum to
    ''' 1.
    ''' </summary>
    Private Sub RdB_PROF_GammaPlot_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RdB_PROF_GammaPlot.CheckedChanged

        NUD_scale_WRP.Maximum = 1

    End Sub


End Class
