' Runs a parameter fit on every scan in les_scans. Traitement_ATX packs the first scan's fit
' parameters and their step sizes into a three-dimensional para array, indexed (phase, slot, 0 =
' value / 1 = step). It then walks every scan, chooses a starting array from the scan's method
' code, runs the chosen minimiser and writes the result back into the scan. Last, it averages the
' per-plane Fonct_Dtheta values into DTheta_FDP. Most Lissage routines follow the same pattern:
' Mise_En_Ordre with selector 1 or 2, then BCPOL or a random search scored by Sub_Wrp, then
' Mise_En_Ordre with selector 4. They locate the current scan through le_scan_marque, which
' Traitement_ATX must set before calling them, and they read its Fit_precision, which WRP_Funk
' overwrites.
Option Strict Off
Option Explicit On
Partial Public Class PROF

    ''' <summary>
    ''' Computes |x| and restores the sign at the end, so ErfReal(-x) = -ErfReal(x). At x = 0, t = 1
    ''' and the polynomial sums to 0.999999999, giving about 1e-9. As x grows, Math.Exp(-x*x)
    ''' vanishes and the result tends to ±1.
    ''' </summary>
    Private Function ErfReal(ByVal x As Double) As Double
        Dim p As Double
        Dim erreur As Double
        Dim t As Double
        Dim signe As Integer

        p = 0.3275911
        ' IIf returns Object, which Option Strict Off converts to Integer here; x = 0 takes the
        ' positive sign.
        signe = IIf(x < 0, -1, 1)
        x = Math.Abs(x)
        t = 1 / (1 + p * x)
        erreur = 1 - ((((1.061405429 * t - 1.453152027) * t + 1.421413741) * t - 0.284496736) * t + 0.254829592) * t * Math.Exp(-x * x)
        ErfReal = signe * erreur
    End Function

    Public Sub Traitement_ATX()

        'utlisation pour faire le traitement des enregistrements ATX
        Dim a, c As Integer
        Dim t As Integer
        Dim dim_param1 As Integer
        Dim dim_param2 As Integer
        Dim quelle_methode As Integer
        dim_param1 = 4
        dim_param2 = 10
        ' para is indexed (phase 0..4, slot, 0 = value / 1 = step). Slots 0-6 hold a, b, c, alpha,
        ' beta, gamma and the form factor. Plane c uses slot 7+3c for FWHM and 8+3c for intensity,
        ' so the 38 slots hold planes 0..10. Third index 2 is not written here.
        Dim para(dim_param1, 7 + (3 * dim_param2), 2) As Single
        Dim Lissage_tmp(dim_param1, 7 + (3 * dim_param2), 2) As Single
        Dim moy_Larg(dim_param1, dim_param2) As Single
        Dim Dim_Param As Integer, k As Integer
        Dim nb_para_tot As Integer
        Dim nbr_iterations_lu As Integer
        Dim nbr_appels As Integer, n As Integer
        Dim nb_param(dim_param1) As Integer
        ' Maps Code_Phase 1..7 to 6, 4, 3, 2, 2, 2, 1 extra parameters, so every Code_Phase must
        ' lie in 1..7.
        Dim nb_para1(6) As Integer
        Dim lg_onde As Single
        nb_para1(0) = 6
        nb_para1(1) = 4
        nb_para1(2) = 3
        nb_para1(3) = 2
        nb_para1(4) = 2
        nb_para1(5) = 2
        nb_para1(6) = 1
        Dim s As Scan
        ' Only the first scan seeds para, and nb_para_tot computed from it is reused for every
        ' scan.
        s = les_scans(0)
        c = 3

        ' ReDim clears nb_param to five zeros, so nb_param.Sum counts only the phases filled
        ' below.
        ReDim nb_param(4)
        ' ROI indices are 1-based, as the loops use debut-1 to fin-1. They must satisfy 0 <= debut
        ' <= fin <= Nb_Donnees_lu. Bad indices or more than four phases abort the whole treatment
        ' before any scan is changed.
        If (s.ROI_Indice_debut < 0 Or s.ROI_Indice_debut > s.Nb_Donnees_lu Or s.ROI_Indice_debut > s.ROI_Indice_fin) _
             Or (s.ROI_Indice_fin < 0 Or s.ROI_Indice_fin > s.Nb_Donnees_lu) _
             Or s.Fit_nb_phase > dim_param1 Then
            Exit Sub
        End If
        For a = 0 To s.Fit_nb_phase - 1 Step 1
            nb_param(a) = nb_para1(s.Code_Phase(a) - 1)
            para(a, 0, 0) = s.Fit_param_a(a) : para(a, 0, 1) = s.fit_delta_param_a(a)
            para(a, 1, 0) = s.Fit_param_b(a) : para(a, 1, 1) = s.fit_delta_param_b(a)
            para(a, 2, 0) = s.Fit_param_c(a) : para(a, 2, 1) = s.fit_delta_param_c(a)
            para(a, 3, 0) = s.Fit_param_alpha(a) : para(a, 3, 1) = s.fit_delta_param_alpha(a)
            para(a, 4, 0) = s.Fit_param_beta(a) : para(a, 4, 1) = s.fit_delta_param_beta(a)
            para(a, 5, 0) = s.Fit_param_gamma(a) : para(a, 5, 1) = s.fit_delta_param_gamma(a)
            para(a, 6, 0) = s.Fit_fact_form(a) : para(a, 6, 1) = s.fit_delta_fact_form(a)

            For c = 0 To s.Fit_nb_planParPhase(a) - 1 Step 1
                para(a, c * 3 + 7, 0) = s.Fit_FWHM(a, c) : para(a, c * 3 + 7, 1) = s.fit_delta_FWHM(a, c)
                para(a, c * 3 + 8, 0) = s.Fit_intens(a, c) : para(a, c * 3 + 8, 1) = s.fit_delta_intens(a, c)
            Next c

        Next a
        t = 0

        For a = 0 To s.Fit_nb_phase - 1 Step 1
            For c = 1 To s.Fit_nb_planParPhase(a) Step 1
                t = t + 1
            Next c
        Next a
        ' Each plane adds two unknowns, each phase one, plus its nb_param count. Example: one
        ' phase with Code_Phase 1 and three planes gives 2*3 + 1 + 6 = 13.
        nb_para_tot = 2 * t + s.Fit_nb_phase + nb_param.Sum
        For a = 0 To dim_param1 - 1 Step 1
            For c = 0 To 6 + (3 * dim_param2) Step 1
                ' Divides every step by 100, unused zero slots included. Slots 3-5 are then
                ' multiplied by rad, so a step of 5 ends as 0.05*rad.
                para(a, c, 1) = para(a, c, 1) / 100
            Next c
        Next a
        For a = 0 To dim_param1 - 1 Step 1
            For c = 3 To 5 Step 1

                para(a, c, 1) = para(a, c, 1) * rad
            Next c
        Next a
        quelle_methode = s.laMethode
        ' Above 100, para goes to Calcul_Parametres_Couronne. Otherwise Lissage_tmp receives a
        ' Clone, whose Single values are copied, so fitting it leaves para unchanged.
        If quelle_methode > 100 Then
            Calcul_Parametres_Couronne(quelle_methode, s.Fit_Nb_Calls, s.Fit_Big_Loops, para)

        Else
            Lissage_tmp = para.Clone

        End If
        lg_onde = s.Long_Onde_Moy
        ' Drops only the local reference. Scan 0's Long_Onde_Moy was saved in lg_onde first and is
        ' used for every scan below.
        s = Nothing

        Dim ie, k_modif As Integer
        For Each sc In les_scans
            With sc
                ' k_modif counts scans from 1, while le_scan_marque holds the zero-based index
                ' that the Lissage routines read.
                k_modif = k_modif + 1
                active_PGB(k_modif, Nb_Scans, 0, 0)
                le_scan_marque = k_modif - 1
                quelle_methode = sc.laMethode


                ' Reallocated per scan, so only ROI entries are filled and the rest stay zero.
                ReDim X_Intens_Net(sc.Nb_Donnees_lu - 1)

                ' Sums squared raw intensities, not background-subtracted ones, and is reset for
                ' each scan.
                Som_Intens_carre = 0
                For Dim_Param = sc.ROI_Indice_debut - 1 To sc.ROI_Indice_fin - 1
                    X_Intens_Net(Dim_Param) = sc.X_intensTOUT(Dim_Param) - sc.BkGd_intens(Dim_Param)
                    Som_Intens_carre += sc.X_intensTOUT(Dim_Param) * sc.X_intensTOUT(Dim_Param)
                Next Dim_Param

                ' Chooses the start vector. Above 100, the scan's own values are used, with steps
                ' not scaled by 100 or rad. From 21 to 100, Lissage_tmp is kept from the previous
                ' scan, so with method 28 each scan starts from the prior scan's fit. At 20 or
                ' below, it is reset to a copy of para.
                If quelle_methode > 20 Then
                    If quelle_methode > 100 Then
                        For Dim_Param = 0 To sc.Fit_nb_phase - 1
                            Lissage_tmp(Dim_Param, 0, 0) = sc.Fit_param_a(Dim_Param) : Lissage_tmp(Dim_Param, 0, 1) = sc.fit_delta_param_a(Dim_Param)
                            Lissage_tmp(Dim_Param, 1, 0) = sc.Fit_param_b(Dim_Param) : Lissage_tmp(Dim_Param, 1, 1) = sc.fit_delta_param_b(Dim_Param)
                            Lissage_tmp(Dim_Param, 2, 0) = sc.Fit_param_c(Dim_Param) : Lissage_tmp(Dim_Param, 2, 1) = sc.fit_delta_param_c(Dim_Param)
                            Lissage_tmp(Dim_Param, 3, 0) = sc.Fit_param_alpha(Dim_Param) : Lissage_tmp(Dim_Param, 3, 1) = sc.fit_delta_param_alpha(Dim_Param)
                            Lissage_tmp(Dim_Param, 4, 0) = sc.Fit_param_beta(Dim_Param) : Lissage_tmp(Dim_Param, 4, 1) = sc.fit_delta_param_beta(Dim_Param)
                            Lissage_tmp(Dim_Param, 5, 0) = sc.Fit_param_gamma(Dim_Param) : Lissage_tmp(Dim_Param, 5, 1) = sc.fit_delta_param_gamma(Dim_Param)
                            Lissage_tmp(Dim_Param, 6, 0) = sc.Fit_fact_form(Dim_Param) : Lissage_tmp(Dim_Param, 6, 1) = sc.fit_delta_fact_form(Dim_Param)
                            For k = 0 To sc.Fit_nb_planParPhase(Dim_Param) - 1
                                Lissage_tmp(Dim_Param, k * 3 + 7, 0) = sc.Fit_FWHM(Dim_Param, k) : Lissage_tmp(Dim_Param, k * 3 + 7, 1) = sc.fit_delta_FWHM(Dim_Param, k)
                                Lissage_tmp(Dim_Param, k * 3 + 8, 0) = sc.Fit_intens(Dim_Param, k) : Lissage_tmp(Dim_Param, k * 3 + 8, 1) = sc.fit_delta_intens(Dim_Param, k)
                            Next
                        Next Dim_Param
                    End If
                Else
                    Lissage_tmp = para.Clone
                End If
                nbr_appels = sc.Fit_Nb_Calls
                n = sc.Fit_Big_Loops
                nbr_iterations_lu = sc.Fit_Loops

            End With
            ' Only 8, 28 and 108 run a minimiser. Any other code, listed or not, leaves
            ' Lissage_tmp as chosen above, so the write-back stores the start values.
            Select Case quelle_methode
                Case -1

                Case 0
                    ' Exit Sub leaves the remaining scans untouched and skips the DTheta_FDP
                    ' averaging.
                    Console.Write("La routine de minimisation num.0 n'est pas prete.")
                    Exit Sub
                Case 3
                    Console.Write("La routine de minimisation num.3 n'est pas prete.")
                    Exit Sub

                Case 8, 28, 108
                    ' Lissage_tmp is passed ByRef, so the fitted values come back here. nbr_appels
                    ' (Fit_Nb_Calls) becomes Nb_Iteration and n (Fit_Big_Loops) becomes Nb_Appel.
                    Lissage8(nb_para_tot, nbr_appels, n, Lissage_tmp)

                Case 1, 2, 4, 5, 6, 7, 9, 10, 11, 12, 13, 14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24, 25, 26, 27, 105, 106, 107

            End Select
            With sc
                ' Unpacks Lissage_tmp with the same slot layout used for packing.
                For Dim_Param = 0 To .Fit_nb_phase - 1
                    .Fit_param_a(Dim_Param) = Lissage_tmp(Dim_Param, 0, 0) : .fit_delta_param_a(Dim_Param) = Lissage_tmp(Dim_Param, 0, 1)
                    .Fit_param_b(Dim_Param) = Lissage_tmp(Dim_Param, 1, 0) : .fit_delta_param_b(Dim_Param) = Lissage_tmp(Dim_Param, 1, 1)
                    .Fit_param_c(Dim_Param) = Lissage_tmp(Dim_Param, 2, 0) : .fit_delta_param_c(Dim_Param) = Lissage_tmp(Dim_Param, 2, 1)
                    .Fit_param_alpha(Dim_Param) = Lissage_tmp(Dim_Param, 3, 0) : .fit_delta_param_alpha(Dim_Param) = Lissage_tmp(Dim_Param, 3, 1)
                    .Fit_param_beta(Dim_Param) = Lissage_tmp(Dim_Param, 4, 0) : .fit_delta_param_beta(Dim_Param) = Lissage_tmp(Dim_Param, 4, 1)
                    .Fit_param_gamma(Dim_Param) = Lissage_tmp(Dim_Param, 5, 0) : .fit_delta_param_gamma(Dim_Param) = Lissage_tmp(Dim_Param, 5, 1)
                    .Fit_fact_form(Dim_Param) = Lissage_tmp(Dim_Param, 6, 0) : .fit_delta_fact_form(Dim_Param) = Lissage_tmp(Dim_Param, 6, 1)
                    For k = 0 To .Fit_nb_planParPhase(Dim_Param) - 1
                        .Fit_FWHM(Dim_Param, k) = Lissage_tmp(Dim_Param, k * 3 + 7, 0) : .fit_delta_FWHM(Dim_Param, k) = Lissage_tmp(Dim_Param, k * 3 + 7, 1)
                        .Fit_intens(Dim_Param, k) = Lissage_tmp(Dim_Param, k * 3 + 8, 0) : .fit_delta_intens(Dim_Param, k) = Lissage_tmp(Dim_Param, k * 3 + 8, 1)
                    Next
                Next Dim_Param
            End With


            With sc
                For ie = 0 To .Fit_nb_phase - 1

                    For k = 0 To .Fit_nb_planParPhase(ie) - 1
                        ' Only scans 1..499 contribute to the sum, which matches the divisor used
                        ' after the loop.
                        If k_modif < 500 Then
                            DTheta_FDP(ie, k) = Fonct_Dtheta(lg_onde, .Fit_param_a(ie), .Fit_param_b(ie), .Fit_param_c(ie), _
                                     .Fit_param_alpha(ie), .Fit_param_beta(ie), .Fit_param_gamma(ie), _
                                     .Code_Phase(ie), .Fit_hkl(ie, k, 0), .Fit_hkl(ie, k, 1), .Fit_hkl(ie, k, 3))
                            ' moy_Larg starts at zero and accumulates across scans. It is sized
                            ' for four phases and up to eleven planes.
                            moy_Larg(ie, k) = moy_Larg(ie, k) + DTheta_FDP(ie, k)
                        End If
                    Next
                Next ie

            End With



        Next sc
        ' Uses scan 0's phase and plane counts. Three scans divide by 3; with 600 scans only the
        ' first 499 were summed, so the divisor is 499.
        For n = 0 To les_scans.Item(0).Fit_nb_phase - 1
            For k = 0 To les_scans.Item(0).Fit_nb_planParPhase(n) - 1

                DTheta_FDP(n, k) = moy_Larg(n, k) / Math.Min(k_modif, 499)

            Next
        Next n

    End Sub

    Private Sub Aire_Sous_Pic(ByRef Quelle_Routine As Integer)


    End Sub
    Private Sub Calcul_Parametres_Couronne(ByRef Quelle_Routine As Integer, ByRef Nb_Decoupage_Lu As Integer, ByRef Nb_Iteration_Lu As Integer, ByRef para As Single(,,))

    End Sub

    ''' <summary>
    ''' Random search. Each round draws Nb_Tir perturbed vectors around para_b and keeps the one
    ''' with the lowest Sub_Wrp error. Step sizes are halved whenever a round fails to improve, for
    ''' at most Nb_Tour passes.
    ''' </summary>
    Private Sub Lissage1(ByRef Nb_Para As Integer, ByRef Nb_Tir As Integer, ByRef Nb_Iteration As Integer, ByRef Nb_Tour As Integer, ByRef para As Single(,,))


        Dim i As Integer, j As Integer
        Dim k As Integer, l As Single, q As Integer
        Dim err As Integer
        Dim Dim_vecteur As Integer

        Dim dim_max As Integer
        Dim err_best_base As Single
        Dim err_best_haut As Single
        Dim para_best_haut() As Single
        Dim para_ref_b(), para_ref_h(), para_ref_dp(), para_ref_tmp() As Single
        Dim para_b(), para_h(), para_tmp(), delta_para_b(), delta_para_h(), delta_para_tmp() As Single

        dim_max = 40
        ReDim para_ref_b(dim_max), para_ref_h(dim_max), para_ref_dp(dim_max), para_ref_tmp(dim_max)
        ReDim para_b(Nb_Para - 1), para_tmp(Nb_Para - 1), para_best_haut(Nb_Para - 1), delta_para_b(Nb_Para - 1), delta_para_h(Nb_Para - 1), delta_para_tmp(Nb_Para - 1), para_h(Nb_Para - 1)
        Dim_Vecteur = 3
        q = 1
        ' Selector 1 is used before the search; selector 4 is used at Sortie, after para_tmp holds
        ' the best vector.
        Call Mise_En_Ordre(q, Nb_Para, para, para_tmp, para_b, delta_para_b, delta_para_h, delta_para_tmp, para_ref_b, para_ref_h, para_ref_dp, para_ref_tmp, err)

        k = 0
        Do
            ' Reset at the start of each pass, so the first round of every pass is adopted
            ' unconditionally.
            err_best_base = 1.0E+20
            k = k + 1
            For i = 1 To Nb_Iteration
                err_best_haut = 1.0E+20
                For j = 1 To Nb_Tir
                    For q = 0 To Nb_Para - 1
                        ' Rnd lies in [0, 1), so each factor lies in (1 - d/2, 1 + d/2). Example:
                        ' base 2.0, step 0.1, draw 0.8 gives 2*(1 + 0.3*0.1) = 2.06. A zero base
                        ' value never moves.
                        para_tmp(q) = para_b(q) * (1 + (Rnd(Dim_Vecteur) - 0.5) * delta_para_tmp(q))
                    Next q
                    Sub_Wrp(Nb_Para, para_tmp, l)
                    If l < err_best_haut Then
                        err_best_haut = l
                        ' Clone makes a new array each time, so para_b, which refers to the
                        ' earlier array, is not overwritten by later trials.
                        para_best_haut = para_tmp.Clone
                    End If

                Next j

                If i = 1 Then
                    err_best_base = err_best_haut
                    para_b = para_best_haut
                Else

                    If err_best_haut < err_best_base Then
                        err_best_base = err_best_haut
                        para_b = para_best_haut
                    Else


                        ' On a stalled round, stop once the error is below 0.001. Otherwise halve
                        ' all steps and start a new pass, unless Nb_Tour passes are already used.
                        If err_best_base < 0.001 Then
                            GoTo Sortie
                        End If

                        For q = 0 To Nb_Para - 1
                            delta_para_tmp(q) = delta_para_tmp(q) / 2
                        Next q
                        If k >= Nb_Tour Then
                            GoTo Sortie
                        End If

                        GoTo On_TOURNE
                    End If
                End If
            Next i
            ' Reached only when every round of the pass improved, which ends the search.
            Exit Do


On_TOURNE:


        Loop

Sortie:
        para_tmp = para_b
        ' Stores the final error in the step half of slot 10 of phase 1.
        para(1, 10, 1) = err_best_base
        q = 4
        Call Mise_En_Ordre(q, Nb_Para, para, para_tmp, para_b, delta_para_b, delta_para_h, delta_para_tmp, para_ref_b, para_ref_h, para_ref_dp, para_ref_tmp, err)


    End Sub

    Private Sub Lissage6(ByRef Nb_Para As Integer, ByRef Nb_Iteration As Integer, ByRef Nb_Appel As Integer, ByRef para As Single(,,))
        '*****************************************************************************************************************
        '*       Cette procedure fait un lissage par la methode classique de descente de pente (via la reflexion 		*
        '*    geometrique de Spendley). Modifie le 03/11/99														        *
        '*****************************************************************************************************************

        Dim v As Integer, i As Integer, j As Integer, k As Integer
        Dim dim_max As Integer
        Dim para_tmp2(Nb_Para + 1, Nb_Para) As Single
        Dim para_tmp_ref(Nb_Para) As Single
        Dim err, err_best, err_bas As Single
        Dim err_ordre As Integer
        Dim para_ref_b(), para_ref_h(), para_ref_dp(), para_ref_tmp() As Single
        Dim para_b(), delta_para_b(), delta_para_h(), delta_para_tmp() As Single
        Dim q As Integer
        Dim Pre_Wrp_b As System.Single

        ' A precision above 0.5 is replaced by 1e-5: 0.8 becomes 1e-5, while 0.5 is kept.
        Pre_Wrp_b = les_scans.Item(le_scan_marque).Fit_precision
        If Pre_Wrp_b > 0.5 Then
            Pre_Wrp_b = Math.Pow(10, -5)
        End If
        dim_max = 40
        j = Nb_Iteration
        ReDim para_ref_b(dim_max), para_ref_h(dim_max), para_ref_dp(dim_max), para_ref_tmp(dim_max)
        ReDim para_b(Nb_Para), delta_para_b(Nb_Para), delta_para_h(Nb_Para), delta_para_tmp(Nb_Para)

        k = 0

        q = 1
        Call Mise_En_Ordre(q, Nb_Para, para, para_tmp_ref, para_b, delta_para_b, delta_para_h, delta_para_tmp, para_ref_b, para_ref_h, para_ref_dp, para_ref_tmp, err_ordre)
        ' j is passed ByRef, and v saves its value after the first call.
        Call BCPOL(Nb_Para, para_b, k, delta_para_b, delta_para_h, Pre_Wrp_b, j, para_tmp_ref, err_bas)
        v = j
        ' Restarts BCPOL Nb_Appel-1 times; with Nb_Appel = 1 only the first call runs.
        For i = 1 To Nb_Appel - 1

            j = v
            v = Nb_Iteration
            q = 2
            Call Mise_En_Ordre(q, Nb_Para, para, para_tmp_ref, para_b, delta_para_b, delta_para_h, delta_para_tmp, para_ref_b, para_ref_h, para_ref_dp, para_ref_tmp, err_ordre)
            Call BCPOL(Nb_Para, para_b, k, delta_para_b, delta_para_h, Pre_Wrp_b, v, para_tmp_ref, err)

            If err < err_bas Then
                err_bas = err
            Else
                ' Arrays are reference types, so para_tmp_ref now shares para_b's array rather
                ' than copying it.
                para_tmp_ref = para_b
            End If

        Next i

        ' Fit_Wrp is recomputed on the final vector, while Fit_Wrp_bas keeps the lowest BCPOL
        ' error.
        Call Sub_Wrp(Nb_Para, para_tmp_ref, err_best)
        les_scans.Item(le_scan_marque).Fit_Wrp = err_best
        les_scans.Item(le_scan_marque).Fit_Wrp_bas = err_bas

        q = 4
        Call Mise_En_Ordre(q, Nb_Para, para, para_tmp_ref, para_b, delta_para_b, delta_para_h, delta_para_tmp, para_ref_b, para_ref_h, para_ref_dp, para_ref_tmp, err_ordre)

    End Sub

    Private Sub Lissage7(ByRef Nb_Para As Integer, ByRef Nb_Iteration As Integer, ByRef para As Single(,,))
        '*****************************************************************************************************************
        '*       Cette procedure fait un lissage par la methode classique de descente de pente (via la reflexion 		*
        '*    geometrique de Spendley). Modifie le 03/11/99														        *
        '*****************************************************************************************************************

        Dim j As Integer, k As Integer
        Dim dim_max As Integer
        Dim para_tmp2(Nb_Para + 1, Nb_Para) As Single
        Dim para_tmp_ref(Nb_Para) As Single
        Dim err, err_best, err_bas As Single
        Dim err_ordre As Integer
        Dim para_ref_b(), para_ref_h(), para_ref_dp(), para_ref_tmp() As Single
        Dim para_b(), delta_para_b(), delta_para_h(), delta_para_tmp() As Single
        Dim q As Integer
        Dim Pre_Wrp_b As System.Single

        Pre_Wrp_b = les_scans.Item(le_scan_marque).Fit_precision
        If Pre_Wrp_b > 0.5 Then
            Pre_Wrp_b = Math.Pow(10, -5)
        End If
        dim_max = 40
        j = Nb_Iteration
        k = Nb_Iteration
        Dim lissage_tmp(4, 7 + 3 * 10, 2) As Single
        ' Keeps an unscaled copy so that para can be restored before the second pass.
        lissage_tmp = para.Clone
        Dim b As Integer
        Dim a As Integer

        b = 0
        Dim qq As Integer
        ' Divides steps by 1000 for every phase over slots 0..Nb_Para. The next loop divides phase
        ' 0 again, so a phase-0 step of 0.05 becomes 5e-8 while other phases get 5e-5.
        For a = 0 To para.GetLength(0) - 1
            For qq = 0 To para_tmp2.GetLength(1) - 1
                para(a, qq, 1) = para(a, qq, 1) / 1000
            Next
        Next
        For qq = 0 To para_tmp2.GetLength(1) - 1
            para(0, qq, 1) = para(0, qq, 1) / 1000
        Next
        ReDim para_ref_b(dim_max), para_ref_h(dim_max), para_ref_dp(dim_max), para_ref_tmp(dim_max)
        ReDim para_b(Nb_Para), delta_para_b(Nb_Para), delta_para_h(Nb_Para), delta_para_tmp(Nb_Para)


        q = 1
        Call Mise_En_Ordre(q, Nb_Para, para, para_tmp_ref, para_b, delta_para_b, delta_para_h, delta_para_tmp, para_ref_b, para_ref_h, para_ref_dp, para_ref_tmp, err_ordre)
        Call BCPOL(Nb_Para, para_b, b, delta_para_b, delta_para_h, Pre_Wrp_b, Nb_Iteration, para_tmp_ref, err)

        For qq = 0 To para.GetLength(1) - 1
            para(0, qq, 0) = para(0, qq, 0)
            para(0, qq, 1) = para(0, qq, 1)
        Next
        ' Restores para from the copy, then scales only phase 0 by 1000. The second pass therefore
        ' uses coarser steps than the first.
        para = lissage_tmp.Clone
        For qq = 0 To para.GetLength(1) - 1
            para(0, qq, 1) = para(0, qq, 1) / 1000
        Next
        q = 1
        Call Mise_En_Ordre(q, Nb_Para, para, para_tmp_ref, para_b, delta_para_b, delta_para_h, delta_para_tmp, para_ref_b, para_ref_h, para_ref_dp, para_ref_tmp, err_ordre)
        Call BCPOL(Nb_Para, para_b, b, delta_para_b, delta_para_h, Pre_Wrp_b, j, para_tmp_ref, err_best)

        q = 2
        Call Mise_En_Ordre(q, Nb_Para, para, para_tmp_ref, para_b, delta_para_b, delta_para_h, delta_para_tmp, para_ref_b, para_ref_h, para_ref_dp, para_ref_tmp, err_ordre)
        Call BCPOL(Nb_Para, para_b, b, delta_para_b, delta_para_h, Pre_Wrp_b, k, para_tmp_ref, err_bas)

        ' Keeps whichever of the two later BCPOL errors is lower.
        If err_bas < err_best Then
            err_best = err_bas
        Else
            para_tmp_ref = para_b
        End If

        Call Sub_Wrp(Nb_Para, para_tmp_ref, err)

        les_scans.Item(le_scan_marque).Fit_Wrp = err
        les_scans.Item(le_scan_marque).Fit_Wrp_bas = err_best

        q = 4

        Call Mise_En_Ordre(q, Nb_Para, para, para_tmp_ref, para_b, delta_para_b, delta_para_h, delta_para_tmp, para_ref_b, para_ref_h, para_ref_dp, para_ref_tmp, err_ordre)


    End Sub
    ''' <summary>
    ''' Same restart scheme as Lissage6. The differences are that a rejected restart copies para_b
    ''' with Clone, and the final score comes from Sub_Wrp_bas_SL. Fit_Wrp receives the best BCPOL
    ''' error and Fit_Wrp_bas the Sub_Wrp_bas_SL value.
    ''' </summary>
    Private Sub Lissage8(ByRef Nb_Para As Integer, ByRef Nb_Iteration As Integer, ByRef Nb_Appel As Integer, ByRef para As Single(,,))
        'Modified on 5 novembre 2009
        '*****************************************************************************************************************
        '*       Cette procedure fait un lissage par la methode classique de descente de pente (via la reflexion 		*
        '*    geometrique de Spendley). Modifie le 03/11/99														        *
        '*****************************************************************************************************************

        Dim v As Integer, i As Integer, j As Integer, k As Integer, Dim_Vecteur As Integer
        Dim dim_max As Integer = 40
        Dim para_tmp2(Nb_Para, Nb_Para - 1) As Single
        Dim para_tmp_ref(Nb_Para - 1) As Single
        Dim err, err_best, err_bas As Single
        Dim err_ordre As Integer
        Dim para_ref_b(dim_max), para_ref_h(dim_max), para_ref_dp(dim_max), para_ref_tmp(dim_max) As Single
        Dim para_b(Nb_Para - 1), delta_para_b(Nb_Para - 1), delta_para_h(Nb_Para - 1), delta_para_tmp(Nb_Para - 1) As Single
        Dim q As Integer
        Dim Pre_Wrp_b As System.Single
        Dim somme_d_intens As Single, som_d_intens_carre As Single

        Pre_Wrp_b = les_scans.Item(le_scan_marque).Fit_precision
        If Pre_Wrp_b > 0.5 Then
            Pre_Wrp_b = Math.Pow(10, -5)
        End If
        j = Nb_Iteration
        With les_scans.Item(le_scan_marque)
            somme_d_intens = 0#
            For i = .ROI_Indice_debut - 1 To .ROI_Indice_fin - 1
                somme_d_intens += .X_intensTOUT(i)
            Next
            som_d_intens_carre = 0
            For i = .ROI_Indice_debut - 1 To .ROI_Indice_fin - 1
                som_d_intens_carre += .X_intensTOUT(i) * .X_intensTOUT(i)
            Next
            k = 0
            q = 1
            Call Mise_En_Ordre(q, Nb_Para, para, para_tmp_ref, para_b, delta_para_b, delta_para_h, delta_para_tmp, para_ref_b, para_ref_h, para_ref_dp, para_ref_tmp, err_ordre)

            Call BCPOL(Nb_Para, para_b, k, delta_para_b, delta_para_h, Pre_Wrp_b, j, para_tmp_ref, err_best)
            v = j
            For i = 1 To Nb_Appel - 1

                j = v
                v = Nb_Iteration
                q = 2

                Call Mise_En_Ordre(q, Nb_Para, para, para_tmp_ref, para_b, delta_para_b, delta_para_h, delta_para_tmp, para_ref_b, para_ref_h, para_ref_dp, para_ref_tmp, err_ordre)
                Call BCPOL(Nb_Para, para_b, k, delta_para_b, delta_para_h, Pre_Wrp_b, v, para_tmp_ref, err_bas)

                If err_bas < err_best Then
                    err_best = err_bas

                Else
                    ' Clone gives an independent copy, so later changes to para_b do not reach
                    ' para_tmp_ref.
                    para_tmp_ref = para_b.Clone
                End If

            Next i
            Call Sub_Wrp_bas_SL(Nb_Para, para_tmp_ref, err)

            .Fit_Wrp = err_best
            .Fit_Wrp_bas = err

            q = 4

            Call Mise_En_Ordre(q, Nb_Para, para, para_tmp_ref, para_b, delta_para_b, delta_para_h, delta_para_tmp, para_ref_b, para_ref_h, para_ref_dp, para_ref_tmp, err_ordre)
        End With

    End Sub

    ''' <summary>
    ''' For each plane, sums raw intensities between two indices read from the plane's intensity
    ''' slot and stores the sum in the step half of slot j*3+9.
    ''' </summary>
    Private Sub Lissage10(ByRef Nb_Para As Integer, ByRef Nb_Iteration As Integer, ByRef Nb_Appel As Integer, ByRef para As Single(,,))
        Dim i, j, k As Integer
        Dim im As Single
        With les_scans.Item(le_scan_marque)

            For i = 0 To .Fit_nb_phase - 1
                For j = 0 To .Fit_nb_planParPhase(i) - 1
                    im = 0.0#

                    ' The Single bounds are converted to Integer by rounding. A value of 120 with
                    ' a step of 1.5 sums X_intensTOUT(120) through X_intensTOUT(150).
                    For k = para(i, j * 3 + 8, 0) To para(i, j * 3 + 8, 1) * 100
                        im += .X_intensTOUT(k)

                    Next k

                    para(i, j * 3 + 9, 1) = im

                Next j
            Next i
        End With
    End Sub

    ''' <summary>
    ''' Overwrites the current scan's Fit_precision with 1e-5 before scoring. Later Lissage calls on
    ''' that scan read this value instead of the scan's own setting.
    ''' </summary>
    Private Sub WRP_Funk(ByRef Nb_Para As Integer, ByRef xx() As Single, ByRef wrp As Single)
        les_scans.Item(le_scan_marque).Fit_precision = Math.Pow(10, -5)
        Call Sub_Wrp(Nb_Para, xx, wrp)
    End Sub

End Class
