' Fits a sum of peaks, one per plane of each phase, to the net intensity of the scan selected by
' Le_Scan_Marque. Mise_En_Ordre converts between the per-phase table para and a flat parameter
' vector. In mode 1 or 2 it builds the starting guess, the step fractions and the bounds. In mode
' 3 or 4 it spreads a fitted vector yy back into per-plane arrays or into para. Sub_Wrp_bas,
' Sub_Wrp_bas_SL and Sub_Wrp read the same flat layout to compute a residual index over the region
' of interest, and BCPOL runs two simplex searches through WRP_Funk and keeps the better result.
' All of them depend on the order Mise_En_Ordre uses: structural entries chosen by Code_Phase,
' then slot 6, then two entries per plane.
Imports System
Imports System.Math
Partial Public Class PROF





    ''' <summary>
    ''' Code selects the job: 1 builds XGuess, Delta, XLB and XUP from para; 2 does the same but
    ''' takes the guesses from yy; 3 fills X0, f, I0 and Phi0 from yy; 4 writes yy back into column
    ''' 0 of para. Per phase, the vector holds para slots 0,1,2,4 for code 2, slots 0,1,2 for code
    ''' 3, slots 0,2 for codes 5 and 6, and slot 0 for code 7. Slot 6 follows, then slots 3i+8 and
    ''' 3i+7 for each plane i. For example, one code-3 phase with two planes uses indices 0–7: slots
    ''' 0,1,2,6,8,7,11,10.
    ''' </summary>
    Private Sub Mise_En_Ordre(ByRef Code As Integer, ByRef Nb_Para As Integer, ByRef _
                            para(,,) As Single, ByRef yy() As Single, _
                            ByRef XGuess() As Single, ByRef XLB() As Single, _
                            ByRef XUP() As Single, ByRef Delta() As Single, _
                            ByRef Phi0() As Single, ByRef f() As Single, _
                            ByRef X0() As Single, ByRef I0() As Single, ByRef c_plan As Integer)
        '    '-----------------------------------------------------------------
        '    'Cette procedure a pour but de Valuer aux differents parametres du strip
        '    'leurs valeur de DEPAPT.INI

        Dim Ind1, Ind2, Ind_para As Integer
        Dim Ind_Scan As Integer
        Dim Ind_Centre_Peak, Ind_Pixel As Single

        Dim Nu0, Ni_Iso, Facteur_Asym, Nu, Delta_Shift_Con As Single
        Dim x_cons As Single
        Dim Phi_0 As Single
        Dim Delta_Theta_Moy As Single
        Dim Long_Onde_Conv As Single
        Dim Marge_larg_Pic As Single


        ' Read each Min/Max expression below to see which interval a limit sets. For example,
        ' every structural lower bound is clamped into [0.001, 3.9] and every structural upper
        ' bound into [0.003, 4], whatever the entry.
        Const Pmin_Sig As Single = 0.001
        Const Pmax_Sig As Single = 3.9

        Const Pmax_Gam As Single = 4


        Const Pmin_Facteur_Asym As Single = 0.003

        Const Pmax_Facteur_Asym As Single = 0.71

        Const Pmin_Int As Single = 49
        Const Pmin_Phi_0 As Single = 50

        Const Pmax_Int As Single = 0.72
        Const Pmax_Phi_0 As Single = 0.01


        Const Pmin_x_cons As Single = 4.99
        Const Pmax_x_cons As Single = 5
        Const Pmin_a2theta As Single = 0.02
        Const Pmin_la_Demi_Largeur_Pic As Single = 2

        Dim Scan_A_Traiter As Scan
        '----------------------------------------------------------------------------
        Long_Onde_Conv = Long_Onde_Moy / 10

        ' The marked scan supplies the phase count, phase codes, plane counts, hkl values and
        ' intensity data for all four modes.
        Scan_A_Traiter = Les_Scans(Le_Scan_Marque)

        Select Case Code
            Case 1
                ' Ind2 is the running index into the flat vectors. Every mode advances it in the
                ' same order, so an index written in mode 1 or 2 means the same parameter when
                ' read in mode 3 or 4.
                Ind2 = 0
                For Ind_Scan = 0 To Scan_A_Traiter.Fit_nb_phase - 1

                    Select Case Scan_A_Traiter.Code_Phase(Ind_Scan)
                        ' In mode 1, a phase coded 1 or 4 stops the whole routine, so entries
                        ' already written for earlier phases stay and later phases are not filled.
                        Case 1
                            'Il y a un probleme il ne peut pas y avoir une seul phase dans '

                            'cette case.
                            Exit Sub
                        Case 4
                            'Il y a un probleme il ne peut pas y avoir une seul phase dans '

                            'cette case.
                            Exit Sub
                        Case 2
                            ' Column 0 of para is the value and column 1 is a fractional step. For
                            ' a guess of 2 with Delta 0.1, the bounds are 1.8 and 2.2. For a guess
                            ' of 5, the bounds 4.5 and 5.5 are clamped to 3.9 and 4.
                            XGuess(Ind2) = para(Ind_Scan, 0, 0)
                            Delta(Ind2) = para(Ind_Scan, 0, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1

                            XGuess(Ind2) = para(Ind_Scan, 1, 0)
                            Delta(Ind2) = para(Ind_Scan, 1, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1

                            XGuess(Ind2) = para(Ind_Scan, 2, 0)
                            Delta(Ind2) = para(Ind_Scan, 2, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1

                            XGuess(Ind2) = para(Ind_Scan, 4, 0)
                            Delta(Ind2) = para(Ind_Scan, 4, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1

                            ' These locals feed the Fonct_Dtheta calls for this phase's planes.
                            ' They are not reset between phases, so a value this code does not set
                            ' (Nu is set only for code 2) keeps the previous phase's value or the
                            ' default 0.
                            Ni_Iso = para(Ind_Scan, 0, 0)
                            Nu0 = para(Ind_Scan, 1, 0)
                            Facteur_Asym = para(Ind_Scan, 2, 0)
                            Nu = para(Ind_Scan, 4, 0)
                        Case 3

                            XGuess(Ind2) = para(Ind_Scan, 0, 0)
                            Delta(Ind2) = para(Ind_Scan, 0, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1

                            XGuess(Ind2) = para(Ind_Scan, 1, 0)
                            Delta(Ind2) = para(Ind_Scan, 1, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1

                            XGuess(Ind2) = para(Ind_Scan, 2, 0)
                            Delta(Ind2) = para(Ind_Scan, 2, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1

                            Ni_Iso = para(Ind_Scan, 0, 0)
                            Nu0 = para(Ind_Scan, 1, 0)
                            Facteur_Asym = para(Ind_Scan, 2, 0)

                        Case 5

                            XGuess(Ind2) = para(Ind_Scan, 0, 0)
                            Delta(Ind2) = para(Ind_Scan, 0, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1


                            XGuess(Ind2) = para(Ind_Scan, 2, 0)
                            Delta(Ind2) = para(Ind_Scan, 2, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1

                            Ni_Iso = para(Ind_Scan, 0, 0)
                            Facteur_Asym = para(Ind_Scan, 2, 0)
                        Case 6

                            XGuess(Ind2) = para(Ind_Scan, 0, 0)
                            Delta(Ind2) = para(Ind_Scan, 0, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1


                            XGuess(Ind2) = para(Ind_Scan, 2, 0)
                            Delta(Ind2) = para(Ind_Scan, 2, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1

                            Ni_Iso = para(Ind_Scan, 0, 0)
                            Facteur_Asym = para(Ind_Scan, 2, 0)

                        Case 7
                            XGuess(Ind2) = para(Ind_Scan, 0, 0)
                            Delta(Ind2) = para(Ind_Scan, 0, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1

                            Ni_Iso = para(Ind_Scan, 0, 0)

                    End Select

                    ' Slot 6 is present for every phase code that reaches here. Its lower bound is
                    ' clamped into [0.71, 49] and its upper bound into [0.72, 50]; for example, a
                    ' guess of 1.5 with Delta 0.2 gives 1.2 and 1.8.
                    XGuess(Ind2) = para(Ind_Scan, 6, 0)
                    Delta(Ind2) = para(Ind_Scan, 6, 1)
                    XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmax_Facteur_Asym), Pmin_Int)
                    XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmin_Phi_0), Pmax_Int)
                    Ind2 = Ind2 + 1

                    ' Each plane adds two entries: slot 3i+8 first, then slot 3i+7. Mode 3 reads
                    ' them back as I0 and Phi0, and the residual routines read them as amplitude
                    ' and width.
                    For Ind_para = 0 To Scan_A_Traiter.Fit_nb_planParPhase(Ind_Scan) - 1

                        ' A negative value in slot 3i+8 asks for a starting value estimated from
                        ' the data, centred on the expected peak position. The encoded magnitude
                        ' sets the window half-width.
                        If para(Ind_Scan, Ind_para * 3 + 8, 0) < 0 Then
                            If para(Ind_Scan, Ind_para * 3 + 8, 0) < -999 Then
                                ' Values below -999 select the peak-maximum estimate, with the
                                ' half-width in thousands. For example, -5000 gives Marge_larg_Pic
                                ' 5, so 11 samples from centre-5 to centre+5 are scanned.
                                Marge_larg_Pic = Int(Abs(para(Ind_Scan, Ind_para * 3 + 8, 0)) / 1000)
                                ' The expected 2θ of this plane is computed from the current phase
                                ' values and hkl columns 0, 2 and 3. Delta_Shift_Con and x_cons
                                ' are never assigned in this routine, so they are passed as 0.
                                Delta_Theta_Moy = Fonct_Dtheta(Long_Onde_Conv, Ni_Iso, Nu0, Facteur_Asym, Delta_Shift_Con, Nu, _
                                                        x_cons, Scan_A_Traiter.Code_Phase(Ind_Scan), _
                                                        Scan_A_Traiter.Fit_hkl(Ind_Scan, Ind_para, 0), _
                                                        Scan_A_Traiter.Fit_hkl(Ind_Scan, Ind_para, 2), _
                                                        Scan_A_Traiter.Fit_hkl(Ind_Scan, Ind_para, 3))

                                If Scan_A_Traiter.Pas_Regulier = True Then
                                    ' With a regular step, the index comes from the offset from
                                    ' the first angle, plus 5, truncated. For example, with 2θ 30,
                                    ' a start of 20 and a step of 0.05, the result is Int(200 + 5)
                                    ' = 205.
                                    Ind_Centre_Peak = Int((Delta_Theta_Moy - Scan_A_Traiter.Deux_theta_Ini) / Scan_A_Traiter.Pas2theta + 5)
                                Else
                                    ' With an irregular step, this walks up from index 1 to the
                                    ' first angle that is not below the target, then steps back
                                    ' one. The target must not exceed the last angle in
                                    ' Deux_theta.
                                    Ind1 = 1
                                    Do While Delta_Theta_Moy > Scan_A_Traiter.Deux_theta(Ind1)
                                        Ind1 = Ind1 + 1
                                    Loop
                                    Ind_Centre_Peak = Ind1 - 1
                                End If

                                ' Starting from 0, the maximum can never be negative: if every net
                                ' count in the window is below zero, the estimate stays 0.
                                XGuess(Ind2) = 0

                                For Ind_Pixel = Ind_Centre_Peak - Marge_larg_Pic To Ind_Centre_Peak + Marge_larg_Pic
                                    ' The net intensity at each sample is the measured count minus
                                    ' the stored background at that sample.
                                    XGuess(Ind2) = Max(XGuess(Ind2), (Scan_A_Traiter.X_intensTOUT(Ind_Pixel) - Scan_A_Traiter.BkGd_intens(Ind_Pixel)))
                                Next Ind_Pixel

                            Else
                                ' Values from -999 to just below 0 select a mean estimate, with
                                ' the window width taken directly from the magnitude. For example,
                                ' -8 gives 8, so samples from centre-4 to centre+4 are summed.
                                Marge_larg_Pic = Int(Abs(para(Ind_Scan, Ind_para * 3 + 8, 0)))
                                Delta_Theta_Moy = Fonct_Dtheta(Long_Onde_Conv, Ni_Iso, Nu0, Facteur_Asym, Delta_Shift_Con, Nu, _
                                                        x_cons, Scan_A_Traiter.Code_Phase(Ind_Scan), _
                                                        Scan_A_Traiter.Fit_hkl(Ind_Scan, Ind_para, 0), _
                                                        Scan_A_Traiter.Fit_hkl(Ind_Scan, Ind_para, 2), _
                                                        Scan_A_Traiter.Fit_hkl(Ind_Scan, Ind_para, 3))

                                If Scan_A_Traiter.Pas_Regulier = True Then
                                    Ind_Centre_Peak = Int((Delta_Theta_Moy - Scan_A_Traiter.Deux_theta_Ini) / Scan_A_Traiter.Pas2theta + 5)
                                Else
                                    Ind1 = 1
                                    Do While Delta_Theta_Moy > Scan_A_Traiter.Deux_theta(Ind1)
                                        Ind1 = Ind1 + 1
                                    Loop
                                    Ind_Centre_Peak = Ind1 - 1
                                End If

                                XGuess(Ind2) = 0

                                '---------------------
                                For Ind_Pixel = Ind_Centre_Peak - Marge_larg_Pic / 2 To Ind_Centre_Peak + Marge_larg_Pic / 2
                                    XGuess(Ind2) = XGuess(Ind2) + (Scan_A_Traiter.X_intensTOUT(Ind_Pixel) - Scan_A_Traiter.BkGd_intens(Ind_Pixel))
                                Next Ind_Pixel

                                ' Dividing by Marge_larg_Pic + 1 turns the sum into a mean over
                                ' the window. In the -8 example, 9 samples are summed and the
                                ' total is divided by 9.
                                XGuess(Ind2) = XGuess(Ind2) / (Marge_larg_Pic + 1)
                            End If
                        Else
                            ' A value of zero or more is used as the starting guess unchanged.
                            XGuess(Ind2) = para(Ind_Scan, Ind_para * 3 + 8, 0)
                        End If

                        Delta(Ind2) = para(Ind_Scan, Ind_para * 3 + 8, 1)
                        ' This lower bound is floored at Pmin_la_Demi_Largeur_Pic (2) and the
                        ' upper bound at twice that (4). For example, a guess of 100 with Delta
                        ' 0.5 gives 50 and 150, and a guess of 3 with Delta 0.5 gives 2 and 4.5.
                        XLB(Ind2) = Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_la_Demi_Largeur_Pic)
                        XUP(Ind2) = Max(XGuess(Ind2) * (1 + Delta(Ind2)), Pmin_la_Demi_Largeur_Pic * 2)
                        Ind2 = Ind2 + 1

                        XGuess(Ind2) = para(Ind_Scan, Ind_para * 3 + 7, 0)
                        Delta(Ind2) = para(Ind_Scan, Ind_para * 3 + 7, 1)
                        ' This lower bound is clamped into [0.01, 4.99] and the upper bound into
                        ' [0.02, 5]. For example, a guess of 1 with Delta 0.3 gives 0.7 and 1.3.
                        XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmax_Phi_0), Pmin_x_cons)
                        XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_x_cons), Pmin_a2theta)
                        Ind2 = Ind2 + 1

                    Next

                Next Ind_Scan
            Case 2

                ' Mode 2 restarts from a previous result. yy must already follow the layout mode 1
                ' would produce for the same phases, because the guess at each index is read from
                ' the same index of yy. Deltas still come from column 1 of para.
                Ind2 = 0

                For Ind_Scan = 0 To Scan_A_Traiter.Fit_nb_phase - 1

                    Select Case Scan_A_Traiter.Code_Phase(Ind_Scan)
                        Case 2
                            ' The bound formulas match mode 1 entry for entry, so only the guess
                            ' values differ between the two modes.
                            XGuess(Ind2) = yy(Ind2)
                            Ni_Iso = XGuess(Ind2)
                            Delta(Ind2) = para(Ind_Scan, 0, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1

                            XGuess(Ind2) = yy(Ind2)
                            Nu0 = XGuess(Ind2)
                            Delta(Ind2) = para(Ind_Scan, 1, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1

                            XGuess(Ind2) = yy(Ind2)
                            Facteur_Asym = XGuess(Ind2)
                            Delta(Ind2) = para(Ind_Scan, 2, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1

                            XGuess(Ind2) = yy(Ind2)
                            Nu = XGuess(Ind2)
                            Delta(Ind2) = para(Ind_Scan, 4, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1
                        Case 3
                            XGuess(Ind2) = yy(Ind2)
                            Ni_Iso = XGuess(Ind2)
                            Delta(Ind2) = para(Ind_Scan, 0, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1

                            XGuess(Ind2) = yy(Ind2)
                            Nu0 = XGuess(Ind2)
                            Delta(Ind2) = para(Ind_Scan, 1, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1

                            XGuess(Ind2) = yy(Ind2)
                            Facteur_Asym = XGuess(Ind2)
                            Delta(Ind2) = para(Ind_Scan, 2, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1
                        Case 5
                            XGuess(Ind2) = yy(Ind2)
                            Ni_Iso = XGuess(Ind2)
                            Delta(Ind2) = para(Ind_Scan, 0, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1

                            XGuess(Ind2) = yy(Ind2)
                            Facteur_Asym = XGuess(Ind2)
                            Delta(Ind2) = para(Ind_Scan, 2, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1
                        Case 6
                            XGuess(Ind2) = yy(Ind2)
                            Ni_Iso = XGuess(Ind2)
                            Delta(Ind2) = para(Ind_Scan, 0, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1

                            XGuess(Ind2) = yy(Ind2)
                            Facteur_Asym = XGuess(Ind2)
                            Delta(Ind2) = para(Ind_Scan, 2, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1
                        Case 7
                            XGuess(Ind2) = yy(Ind2)
                            Ni_Iso = XGuess(Ind2)
                            Delta(Ind2) = para(Ind_Scan, 0, 1)
                            XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_Sig), Pmax_Sig)
                            XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_Gam), Pmin_Facteur_Asym)
                            Ind2 = Ind2 + 1
                        ' Unlike mode 1, a code-1 phase does not stop this mode: it adds no
                        ' structural entries. A code-4 phase matches no case and likewise adds
                        ' none.
                        Case 1

                    End Select

                    ' Slot 6 and the per-plane entries below are read from yy in the same order
                    ' mode 1 writes them.
                    XGuess(Ind2) = yy(Ind2)
                    Delta(Ind2) = para(Ind_Scan, 6, 1)
                    XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmax_Facteur_Asym), Pmin_Int)
                    XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmin_Phi_0), Pmax_Int)
                    Ind2 = Ind2 + 1

                    For Ind_para = 0 To Scan_A_Traiter.Fit_nb_planParPhase(Ind_Scan) - 1

                        XGuess(Ind2) = yy(Ind2)
                        Delta(Ind2) = para(Ind_Scan, Ind_para * 3 + 8, 1)
                        XLB(Ind2) = Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmin_la_Demi_Largeur_Pic)
                        XUP(Ind2) = Max(XGuess(Ind2) * (1 + Delta(Ind2)), Pmin_la_Demi_Largeur_Pic * 2)
                        Ind2 = Ind2 + 1

                        XGuess(Ind2) = yy(Ind2)
                        Delta(Ind2) = para(Ind_Scan, Ind_para * 3 + 7, 1)
                        XLB(Ind2) = Min(Max(XGuess(Ind2) * (1 - Delta(Ind2)), Pmax_Phi_0), Pmin_x_cons)
                        XUP(Ind2) = Max(Min(XGuess(Ind2) * (1 + Delta(Ind2)), Pmax_x_cons), Pmin_a2theta)
                        Ind2 = Ind2 + 1

                    Next

                Next Ind_Scan

            Case 3
                ' Mode 3 returns the total plane count in c_plan. Because it is incremented before
                ' use, the per-plane arrays are filled from index 1. For example, two phases with
                ' 3 and 2 planes fill indices 1–5 and return 5.
                c_plan = 0
                Ind2 = 0
                For Ind_Scan = 0 To Scan_A_Traiter.Fit_nb_phase - 1

                    Select Case Scan_A_Traiter.Code_Phase(Ind_Scan)
                        Case 2
                            ' Only the structural values are read here, to position the peaks.
                            ' Unlike modes 1 and 2, nothing is written to the bound arrays.
                            Ni_Iso = yy(Ind2)
                            Ind2 = Ind2 + 1
                            Nu0 = yy(Ind2)
                            Ind2 = Ind2 + 1
                            Facteur_Asym = yy(Ind2)
                            Ind2 = Ind2 + 1
                            Nu = yy(Ind2)
                            Ind2 = Ind2 + 1

                        Case 3
                            Ni_Iso = yy(Ind2)
                            Ind2 = Ind2 + 1
                            Nu0 = yy(Ind2)
                            Ind2 = Ind2 + 1
                            Facteur_Asym = yy(Ind2)
                            Ind2 = Ind2 + 1

                        Case 5
                            Ni_Iso = yy(Ind2)
                            Ind2 = Ind2 + 1
                            Facteur_Asym = yy(Ind2)
                            Ind2 = Ind2 + 1
                        Case 6
                            Ni_Iso = yy(Ind2)
                            Ind2 = Ind2 + 1
                            Facteur_Asym = yy(Ind2)
                            Ind2 = Ind2 + 1
                        Case 7
                            Ni_Iso = yy(Ind2)
                            Ind2 = Ind2 + 1
                        Case 1
                    End Select

                    ' The phase's slot-6 value is copied into f for every plane of that phase, so
                    ' planes of one phase share it.
                    Phi_0 = yy(Ind2)
                    Ind2 = Ind2 + 1

                    For Ind_para = 0 To Scan_A_Traiter.Fit_nb_planParPhase(Ind_Scan) - 1
                        c_plan = c_plan + 1
                        ' X0 holds the peak position recomputed from the fitted structural values,
                        ' using the same argument order as mode 1.
                        X0(c_plan) = Fonct_Dtheta(Long_Onde_Conv, Ni_Iso, Nu0, Facteur_Asym, Delta_Shift_Con, Nu, _
                                x_cons, Scan_A_Traiter.Code_Phase(Ind_Scan), _
                                Scan_A_Traiter.Fit_hkl(Ind_Scan, Ind_para, 0), _
                                Scan_A_Traiter.Fit_hkl(Ind_Scan, Ind_para, 2), _
                                Scan_A_Traiter.Fit_hkl(Ind_Scan, Ind_para, 3))

                        f(c_plan) = Phi_0

                        ' The first per-plane entry (slot 3i+8) goes to I0 and the second (slot
                        ' 3i+7) to Phi0.
                        I0(c_plan) = yy(Ind2)
                        Ind2 = Ind2 + 1

                        Phi0(c_plan) = yy(Ind2)
                        Ind2 = Ind2 + 1

                    Next Ind_para
                Next Ind_Scan


            Case 4
                ' Mode 4 writes yy into column 0 of para with the same layout, so a later mode-1
                ' call starts from the fitted values. Column 1 (the Deltas) is left untouched.
                Ind2 = 0
                For Ind_Scan = 0 To Scan_A_Traiter.Fit_nb_phase - 1

                    Select Case Scan_A_Traiter.Code_Phase(Ind_Scan)
                        Case 2
                            para(Ind_Scan, 0, 0) = yy(Ind2)
                            Ind2 = Ind2 + 1
                            para(Ind_Scan, 1, 0) = yy(Ind2)
                            Ind2 = Ind2 + 1
                            para(Ind_Scan, 2, 0) = yy(Ind2)
                            Ind2 = Ind2 + 1
                            para(Ind_Scan, 4, 0) = yy(Ind2)
                            Ind2 = Ind2 + 1

                        Case 3
                            para(Ind_Scan, 0, 0) = yy(Ind2)
                            Ind2 = Ind2 + 1
                            para(Ind_Scan, 1, 0) = yy(Ind2)
                            Ind2 = Ind2 + 1
                            para(Ind_Scan, 2, 0) = yy(Ind2)
                            Ind2 = Ind2 + 1

                        Case 5
                            para(Ind_Scan, 0, 0) = yy(Ind2)
                            Ind2 = Ind2 + 1
                            para(Ind_Scan, 2, 0) = yy(Ind2)
                            Ind2 = Ind2 + 1
                        Case 6
                            para(Ind_Scan, 0, 0) = yy(Ind2)
                            Ind2 = Ind2 + 1
                            para(Ind_Scan, 2, 0) = yy(Ind2)
                            Ind2 = Ind2 + 1
                        Case 7
                            para(Ind_Scan, 0, 0) = yy(Ind2)
                            Ind2 = Ind2 + 1
                        Case 1
                    End Select

                    para(Ind_Scan, 6, 0) = yy(Ind2)
                    Ind2 = Ind2 + 1

                    For Ind_para = 0 To Scan_A_Traiter.Fit_nb_planParPhase(Ind_Scan) - 1
                        ' The reversed slot order (8 before 7) matches the order in which mode 1
                        ' packed them.
                        para(Ind_Scan, Ind_para * 3 + 8, 0) = yy(Ind2)
                        Ind2 = Ind2 + 1
                        para(Ind_Scan, Ind_para * 3 + 7, 0) = yy(Ind2)
                        Ind2 = Ind2 + 1
                    Next Ind_para
                Next Ind_Scan

        End Select
        '---------------------------------------------------------------------------------
        Scan_A_Traiter = Nothing
    End Sub
    ''' <summary>
    ''' Computes a weighted residual index of the summed peak model against the net intensity, over
    ''' the region of interest. Wrp_bas = sqrt(Σ(net−calc)²/net ÷ Σnet), taken only over samples
    ''' with 1 &lt; net &lt; 10, and 99 if that sum of net is below 1.
    ''' </summary>
    Private Sub Sub_Wrp_bas(ByRef N As Integer, ByRef XX() As Single, _
                      ByRef Wrp_bas As Single)
        '--------------------------------------------------------------------------
        Dim Ni_Iso, Facteur_Asym, Nu0, Nu, Delta_Shift_Con As Single
        Dim x_cons, Amplitude As Single
        Dim Intens_Calc As Single
        Dim Delta_Intens As Single
        Dim Phi_0 As Single
        Dim Long_Onde_Conv As Single
        Const Seuil_Saturation As Single = 10

        Dim Ind1, Ind3_Cons, Ind2_Var, Ind2, Ind3 As Integer
        Dim Delta As Single
        Dim Numerateur As Single

        Dim taille_Tab As Integer
        ' The work arrays have Fit_peak_deb.Length + 1 elements and are used from index 1, so the
        ' total plane count must not exceed Fit_peak_deb.Length.
        taille_Tab = les_scans(le_scan_marque).Fit_peak_deb.Length

        Dim theta_Dezine(taille_Tab), Param_Shift_Ka1(taille_Tab), Largeur(taille_Tab), Ampli(taille_Tab) As Single


        Dim Scan_A_Traiter As Scan
        '----------------------------------------------------------------------------


        Scan_A_Traiter = Les_Scans(Le_Scan_Marque)
        Long_Onde_Conv = Scan_A_Traiter.Long_Onde_Moy / 10

        Ind2_Var = 0
        Ind3_Cons = 0
        For Ind2 = 0 To Scan_A_Traiter.Fit_nb_phase - 1
            ' Codes 1, 2 and 4 return before Wrp_bas is assigned, so the caller's value is left as
            ' it was. Only codes 3, 5, 6 and 7 are read from XX, in the same order as
            ' Mise_En_Ordre.
            Select Case Scan_A_Traiter.Code_Phase(Ind2)
                Case 1
                    Exit Sub
                Case 2
                    Exit Sub
                Case 4
                    Exit Sub
                Case 3

                    Ni_Iso = XX(Ind3_Cons)
                    Ind3_Cons = Ind3_Cons + 1
                    Nu0 = XX(Ind3_Cons)
                    Ind3_Cons = Ind3_Cons + 1
                    Facteur_Asym = XX(Ind3_Cons)
                    Ind3_Cons = Ind3_Cons + 1
                Case 5
                    Ni_Iso = XX(Ind3_Cons)
                    Ind3_Cons = Ind3_Cons + 1
                    Facteur_Asym = XX(Ind3_Cons)
                    Ind3_Cons = Ind3_Cons + 1
                Case 6
                    Ni_Iso = XX(Ind3_Cons)
                    Ind3_Cons = Ind3_Cons + 1
                    Facteur_Asym = XX(Ind3_Cons)
                    Ind3_Cons = Ind3_Cons + 1
                Case 7
                    Ni_Iso = XX(Ind3_Cons)
                    Ind3_Cons = Ind3_Cons + 1
            End Select

            ' Slot 6 of each phase becomes the exponent of every peak in that phase.
            Phi_0 = XX(Ind3_Cons)
            Ind3_Cons = Ind3_Cons + 1

            'Pour une phase il y a n planTC.
            For Ind1 = 0 To Scan_A_Traiter.Fit_nb_planParPhase(Ind2) - 1
                Ind2_Var = Ind2_Var + 1

                ' Here the hkl columns are 0, 1 and 3, and Nu is passed before Delta_Shift_Con.
                ' Nu0 keeps its default 0 for codes 5, 6 and 7 unless an earlier phase set it.
                theta_Dezine(Ind2_Var) = Fonct_Dtheta(Long_Onde_Conv, Ni_Iso, Nu0, Facteur_Asym, Nu, Delta_Shift_Con, _
                             x_cons, Scan_A_Traiter.Code_Phase(Ind2), _
                             Scan_A_Traiter.Fit_hkl(Ind2, Ind1, 0), _
                             Scan_A_Traiter.Fit_hkl(Ind2, Ind1, 1), _
                             Scan_A_Traiter.Fit_hkl(Ind2, Ind1, 3))

                Param_Shift_Ka1(Ind2_Var) = Phi_0
                ' Per plane, XX holds the amplitude first and the width second.
                Amplitude = XX(Ind3_Cons)
                Ampli(Ind2_Var) = Amplitude
                Ind3_Cons = Ind3_Cons + 1
                Largeur(Ind2_Var) = XX(Ind3_Cons)
                Ind3_Cons = Ind3_Cons + 1
            Next Ind1

        Next Ind2

        Delta_Intens = 0
        Wrp_bas = 0
        Numerateur = 0
        ' This loop subtracts one from ROI_Indice_debut and ROI_Indice_fin, as Sub_Wrp_bas_SL
        ' and Sub_Wrp both do.
        For Ind1 = Scan_A_Traiter.ROI_Indice_debut - 1 To Scan_A_Traiter.ROI_Indice_fin - 1
            Intens_Calc = 0

            For Ind3 = 1 To Ind2_Var
                ' Each peak contributes A·(1 + ((2θ − x0)/w)²)^(−m), with m taken from the phase's
                ' slot 6. A width of 0 would make Delta infinite.
                Delta = (Scan_A_Traiter.Deux_theta(Ind1) - theta_Dezine(Ind3)) / Largeur(Ind3)
                Intens_Calc = Intens_Calc + Ampli(Ind3) * _
                    (1 + Delta * Delta) ^ (-Param_Shift_Ka1(Ind3))

            Next
            Delta_Intens = Scan_A_Traiter.X_intensTOUT(Ind1) - Scan_A_Traiter.BkGd_intens(Ind1)
            Delta = Delta_Intens - Intens_Calc
            ' Only samples whose net intensity is strictly between 1 and Seuil_Saturation (10)
            ' count, and each squared residual is divided by its own net value.
            If Delta_Intens > 1 And Delta_Intens < Seuil_Saturation Then
                Numerateur = Numerateur + Delta_Intens
                Wrp_bas = Wrp_bas + Delta * Delta / Delta_Intens
            End If
        Next Ind1

        ' A near-empty selection yields the fixed value 99 instead of dividing by a tiny or zero
        ' sum.
        If Numerateur < 1 Then
            Wrp_bas = 99
        Else
            ' For example, net values 4 and 5 with model values 3 and 5 give 1²/4 + 0 = 0.25 over
            ' 9. The square root of 0.25/9 is about 0.167.
            Wrp_bas = Math.Sqrt(Wrp_bas / Numerateur)
        End If

        Scan_A_Traiter = Nothing
    End Sub
    ''' <summary>
    ''' Uses the same model and layout as Sub_Wrp_bas, but weights each sample by 1/raw count. The
    ''' result is sqrt(Σ resid²/X ÷ Σ net²/X).
    ''' </summary>
    Private Sub Sub_Wrp_bas_SL(ByRef Nb_Para As Integer, ByRef XX() As Single, _
                        ByRef Wrp_bas As Single)
        '------------------------------------------------------------------------
        'On calucule wrp bas sur le strip leger c'est a dire pas de ponderation par le bkgd et pas de truc lambda

        Dim Nu0, Ni_Iso, Facteur_Asym, Nu, Delta_Shift_Con As Single
        Dim x_cons, Amplitude As Single
        Dim Intens_Calc As Single
        Dim Delta_Intens As Single
        Dim Long_Onde_Conv As Single
        Dim Numerateur As Single

        Dim Ind1, Ind3_Cons, Ind2_Var, Ind2, Ind3 As Integer
        Dim Phi_0, Delta As Single

        Dim taille_Tab As Integer
        taille_Tab = les_scans(le_scan_marque).Fit_peak_deb.Length

        Dim theta_Dezine(taille_Tab), Param_Shift_Ka1(taille_Tab), Largeur(taille_Tab), Amplitude_Ka1(taille_Tab) As Single


        Dim Scan_A_Traiter As Scan
        '----------------------------------------------------------------------------


        Scan_A_Traiter = Les_Scans(Le_Scan_Marque)
        Long_Onde_Conv = Scan_A_Traiter.Long_Onde_Moy / 10

        Ind2_Var = 0
        Ind3_Cons = 0
        For Ind2 = 0 To Scan_A_Traiter.Fit_nb_phase - 1
            Select Case Scan_A_Traiter.Code_Phase(Ind2)
                Case 1
                    Exit Sub
                Case 2
                    Exit Sub
                Case 4
                    Exit Sub
                Case 3

                    Ni_Iso = XX(Ind3_Cons)
                    Ind3_Cons = Ind3_Cons + 1
                    Nu0 = XX(Ind3_Cons)
                    Ind3_Cons = Ind3_Cons + 1
                    Facteur_Asym = XX(Ind3_Cons)
                    Ind3_Cons = Ind3_Cons + 1
                Case 5
                    Ni_Iso = XX(Ind3_Cons)
                    Ind3_Cons = Ind3_Cons + 1
                    Facteur_Asym = XX(Ind3_Cons)
                    Ind3_Cons = Ind3_Cons + 1
                Case 6
                    Ni_Iso = XX(Ind3_Cons)
                    Ind3_Cons = Ind3_Cons + 1
                    Facteur_Asym = XX(Ind3_Cons)
                    Ind3_Cons = Ind3_Cons + 1
                Case 7
                    Ni_Iso = XX(Ind3_Cons)
                    Ind3_Cons = Ind3_Cons + 1
            End Select

            Phi_0 = XX(Ind3_Cons)
            Ind3_Cons = Ind3_Cons + 1

            'Pour une phase il y a n planTC.
            For Ind1 = 0 To Scan_A_Traiter.Fit_nb_planParPhase(Ind2) - 1
                Ind2_Var = Ind2_Var + 1

                theta_Dezine(Ind2_Var) = Fonct_Dtheta(Long_Onde_Conv, Ni_Iso, Nu0, Facteur_Asym, Nu, Delta_Shift_Con, _
                             x_cons, Scan_A_Traiter.Code_Phase(Ind2), _
                             Scan_A_Traiter.Fit_hkl(Ind2, Ind1, 0), _
                             Scan_A_Traiter.Fit_hkl(Ind2, Ind1, 1), _
                             Scan_A_Traiter.Fit_hkl(Ind2, Ind1, 3))

                Param_Shift_Ka1(Ind2_Var) = Phi_0
                Amplitude = XX(Ind3_Cons)
                Amplitude_Ka1(Ind2_Var) = Amplitude
                Ind3_Cons = Ind3_Cons + 1
                Largeur(Ind2_Var) = XX(Ind3_Cons)
                Ind3_Cons = Ind3_Cons + 1
            Next Ind1

        Next Ind2

        Delta_Intens = 0
        Wrp_bas = 0
        Numerateur = 0
        For Ind1 = Scan_A_Traiter.ROI_Indice_debut - 1 To Scan_A_Traiter.ROI_Indice_fin - 1
            Intens_Calc = 0

            For Ind3 = 1 To Ind2_Var
                Delta = (Scan_A_Traiter.Deux_theta(Ind1) - theta_Dezine(Ind3)) / Largeur(Ind3)
                Intens_Calc = Intens_Calc + Amplitude_Ka1(Ind3) * _
                    (1 + Delta * Delta) ^ (-Param_Shift_Ka1(Ind3))

            Next
            ' Delta_Intens is the residual here and Delta is the net intensity, the reverse of
            ' their roles in Sub_Wrp_bas.
            Delta_Intens = Scan_A_Traiter.X_intensTOUT(Ind1) - Scan_A_Traiter.BkGd_intens(Ind1) - Intens_Calc
            Delta = Scan_A_Traiter.X_intensTOUT(Ind1) - Scan_A_Traiter.BkGd_intens(Ind1)
            ' A sample counts only where the data exceed the model by more than 1; samples where
            ' the model is at or above the data are skipped. For example, X=100, background 20 and
            ' model 50 give a residual of 30, adding 900/100 = 9 above and 6400/100 = 64 below, so
            ' the index for that sample alone is 0.375.
            If Delta_Intens > 1 Then
                Numerateur = Numerateur + Delta * Delta / Scan_A_Traiter.X_intensTOUT(Ind1)
                Wrp_bas = Wrp_bas + Delta_Intens * Delta_Intens / Scan_A_Traiter.X_intensTOUT(Ind1)
            End If
        Next Ind1

        ' As in Sub_Wrp_bas, 99 is returned when the weighted sum is below 1.
        If Numerateur < 1 Then
            Wrp_bas = 99
        Else
            Wrp_bas = Math.Sqrt(Wrp_bas / Numerateur)
        End If

        Scan_A_Traiter = Nothing
    End Sub
    ''' <summary>
    ''' Computes the residual index sqrt(Σ(X_Intens_Net − calc)² / Som_Intens_carre) over the region
    ''' of interest. Strip_K_alpha2 selects either a single peak per plane (0) or a pair of peaks
    ''' per plane (1); with any other value, Wrp is not assigned.
    ''' </summary>
    Private Sub Sub_Wrp(ByRef N As Integer, ByRef XX() As Single, _
                    ByRef Wrp As Single)
        '-------------------------------------------------------------------
        Dim Intens_Calc As Single
        Dim Delta_Intens As Single
        Dim Ind1 As Integer

        Dim Ind2, Ind3, Ind2_Cons As Integer
        Dim Phi_0, Delta As Single
        Dim Delta_Theta_Ka2 As Single

        Dim Scan_A_Traiter As Scan

        ' The work arrays are fixed at 41 elements and are used from index 1, so no more than 40
        ' planes in total can be modelled.
        Const Taille_Tab As Integer = 40
        Dim theta_Dezine(Taille_Tab), Param_Shift_Ka1(Taille_Tab), Param_Shift_Ka2(Taille_Tab) As Single
        Dim Largeur(Taille_Tab), Amplitude_Ka1(Taille_Tab) As Single


        Dim Ni_Iso As Single
        Dim Facteur_Asym As Single
        Dim Nu0 As Single
        Dim Nu As Single
        Dim Delta_Shift_Con As Single
        Dim x_cons As Single
        Dim Amplitude As Single
        Dim Long_Onde_Conv As Single
        '----------------------------------------------------------------------------


        Scan_A_Traiter = Les_Scans(Le_Scan_Marque)

        ' In this branch, positions use the scan's mean wavelength divided by 10.
        If Scan_A_Traiter.Strip_K_alpha2 = 0 Then
            Long_Onde_Conv = Scan_A_Traiter.Long_Onde_Moy / 10
            Ind2 = 0
            Ind2_Cons = 0

            For Ind1 = 0 To Scan_A_Traiter.Fit_nb_phase - 1
                Select Case Scan_A_Traiter.Code_Phase(Ind1)
                    Case 1
                        Exit Sub
                    Case 2
                        Exit Sub
                    Case 4
                        Exit Sub
                    Case 3

                        Ni_Iso = XX(Ind2_Cons)
                        Ind2_Cons = Ind2_Cons + 1
                        Nu0 = XX(Ind2_Cons)
                        Ind2_Cons = Ind2_Cons + 1
                        Facteur_Asym = XX(Ind2_Cons)
                        Ind2_Cons = Ind2_Cons + 1
                    Case 5
                        Ni_Iso = XX(Ind2_Cons)
                        Ind2_Cons = Ind2_Cons + 1
                        Facteur_Asym = XX(Ind2_Cons)
                        Ind2_Cons = Ind2_Cons + 1
                    Case 6
                        Ni_Iso = XX(Ind2_Cons)
                        Ind2_Cons = Ind2_Cons + 1
                        Facteur_Asym = XX(Ind2_Cons)
                        Ind2_Cons = Ind2_Cons + 1
                    Case 7
                        Ni_Iso = XX(Ind2_Cons)
                        Ind2_Cons = Ind2_Cons + 1
                End Select

                Phi_0 = XX(Ind2_Cons)
                Ind2_Cons = Ind2_Cons + 1


                'Pour une phase il y a n planTC.
                For Ind3 = 0 To Scan_A_Traiter.Fit_nb_planParPhase(Ind1) - 1
                    Ind2 = Ind2 + 1

                    theta_Dezine(Ind2) = Fonct_Dtheta(Long_Onde_Conv, Ni_Iso, Nu0, Facteur_Asym, Nu, Delta_Shift_Con, _
                                      x_cons, Scan_A_Traiter.Code_Phase(Ind1), _
                                      Scan_A_Traiter.Fit_hkl(Ind1, Ind3, 0), _
                                      Scan_A_Traiter.Fit_hkl(Ind1, Ind3, 1), _
                                      Scan_A_Traiter.Fit_hkl(Ind1, Ind3, 3))

                    ' The exponent is stored already negated, so the loop below raises to
                    ' Param_Shift_Ka1 directly, where Sub_Wrp_bas negates at use.
                    Param_Shift_Ka1(Ind2) = -Phi_0

                    Amplitude = XX(Ind2_Cons)
                    Amplitude_Ka1(Ind2) = Amplitude
                    Ind2_Cons = Ind2_Cons + 1
                    Largeur(Ind2) = XX(Ind2_Cons)
                    Ind2_Cons = Ind2_Cons + 1

                Next Ind3

            Next Ind1

            '----------------------------------------------------------------


            Delta_Intens = 0
            For Ind1 = Scan_A_Traiter.ROI_Indice_debut - 1 To Scan_A_Traiter.ROI_Indice_fin - 1
                Intens_Calc = 0

                For Ind3 = 1 To Ind2
                    Delta = (Scan_A_Traiter.Deux_theta(Ind1) - theta_Dezine(Ind3)) / Largeur(Ind3)
                    Intens_Calc = Intens_Calc + Amplitude_Ka1(Ind3) * _
                        (1 + Delta * Delta) ^ Param_Shift_Ka1(Ind3)

                Next
                ' The residual is taken against the class-level X_Intens_Net, not recomputed from
                ' X_intensTOUT minus background as in the other two routines.
                Delta = (X_Intens_Net(Ind1) - Intens_Calc)

                Delta_Intens = Delta_Intens + Delta * Delta

            Next Ind1

            ' Som_Intens_carre must already hold a positive sum before this call, because the
            ' total squared residual is divided by it.
            Wrp = Math.Sqrt(Delta_Intens / Som_Intens_carre)

        End If


        If Scan_A_Traiter.Strip_K_alpha2 = 1 Then


            Dim Long_Onde_Conv_Ka1 As Single
            ' The two wavelengths come from class-level Long_Onde_Ka1 and Long_Onde_Ka2, each
            ' divided by 10 like the mean wavelength.
            Long_Onde_Conv_Ka1 = CSng(Long_Onde_Ka1) / 10

            Dim Long_Onde_Conv_Ka2 As Single
            Long_Onde_Conv_Ka2 = CSng(Long_Onde_Ka2) / 10


            Ind2 = 0
            Ind2_Cons = 0
            For Ind1 = 0 To Scan_A_Traiter.Fit_nb_phase - 1
                Select Case Scan_A_Traiter.Code_Phase(Ind1)
                    Case 1
                        Exit Sub
                    Case 2
                        Exit Sub
                    Case 4
                        Exit Sub
                    Case 3

                        Ni_Iso = XX(Ind2_Cons)
                        Ind2_Cons = Ind2_Cons + 1
                        Nu0 = XX(Ind2_Cons)
                        Ind2_Cons = Ind2_Cons + 1
                        Facteur_Asym = XX(Ind2_Cons)
                        Ind2_Cons = Ind2_Cons + 1
                    Case 5
                        Ni_Iso = XX(Ind2_Cons)
                        Ind2_Cons = Ind2_Cons + 1
                        Facteur_Asym = XX(Ind2_Cons)
                        Ind2_Cons = Ind2_Cons + 1
                    Case 6
                        Ni_Iso = XX(Ind2_Cons)
                        Ind2_Cons = Ind2_Cons + 1
                        Facteur_Asym = XX(Ind2_Cons)
                        Ind2_Cons = Ind2_Cons + 1
                    Case 7
                        Ni_Iso = XX(Ind2_Cons)
                        Ind2_Cons = Ind2_Cons + 1
                End Select

                Phi_0 = XX(Ind2_Cons)
                Ind2_Cons = Ind2_Cons + 1


                'Pour une phase il y a n planTC.
                For Ind3 = 0 To Scan_A_Traiter.Fit_nb_planParPhase(Ind1) - 1
                    Ind2 = Ind2 + 1

                    theta_Dezine(Ind2) = Fonct_Dtheta(Long_Onde_Conv_Ka1, Ni_Iso, Nu0, Facteur_Asym, Nu, Delta_Shift_Con, _
                                      x_cons, Scan_A_Traiter.Code_Phase(Ind1), _
                                      Scan_A_Traiter.Fit_hkl(Ind1, Ind3, 0), _
                                      Scan_A_Traiter.Fit_hkl(Ind1, Ind3, 1), _
                                      Scan_A_Traiter.Fit_hkl(Ind1, Ind3, 3))

                    ' Param_Shift_Ka2 holds a position here: the same reflection computed with the
                    ' second wavelength.
                    Param_Shift_Ka2(Ind2) = Fonct_Dtheta(Long_Onde_Conv_Ka2, Ni_Iso, Nu0, Facteur_Asym, Nu, Delta_Shift_Con, _
                                 x_cons, Scan_A_Traiter.Code_Phase(Ind1), _
                                 Scan_A_Traiter.Fit_hkl(Ind1, Ind3, 0), _
                                 Scan_A_Traiter.Fit_hkl(Ind1, Ind3, 1), _
                                 Scan_A_Traiter.Fit_hkl(Ind1, Ind3, 3))


                    Param_Shift_Ka1(Ind2) = -Phi_0

                    Amplitude = XX(Ind2_Cons)
                    Amplitude_Ka1(Ind2) = Amplitude
                    Ind2_Cons = Ind2_Cons + 1
                    Largeur(Ind2) = XX(Ind2_Cons)
                    Ind2_Cons = Ind2_Cons + 1
                Next Ind3

            Next Ind1
            '----------------------------------------------------------------


            Delta_Intens = 0
            For Ind1 = Scan_A_Traiter.ROI_Indice_debut - 1 To Scan_A_Traiter.ROI_Indice_fin - 1
                Intens_Calc = 0

                For Ind3 = 1 To Ind2
                    Delta = (Scan_A_Traiter.Deux_theta(Ind1) - theta_Dezine(Ind3)) / Largeur(Ind3)
                    Delta_Theta_Ka2 = (Scan_A_Traiter.Deux_theta(Ind1) - Param_Shift_Ka2(Ind3)) / Largeur(Ind3)

                    ' The second peak of each pair shares the first peak's width and exponent, and
                    ' its amplitude is scaled by Ratio_Long_Onde. For example, with a ratio of
                    ' 0.5, an amplitude of 100 gives a second peak of height 50.
                    Intens_Calc = Intens_Calc + Amplitude_Ka1(Ind3) * _
                        (1 + Delta * Delta) ^ Param_Shift_Ka1(Ind3) + _
                        Amplitude_Ka1(Ind3) * CSng(Ratio_Long_Onde) * _
                        (1 + Delta_Theta_Ka2 * Delta_Theta_Ka2) ^ Param_Shift_Ka1(Ind3)
                Next
                Delta = (X_Intens_Net(Ind1) - Intens_Calc)

                Delta_Intens = Delta_Intens + Delta * Delta

            Next Ind1

            Wrp = Math.Sqrt(Delta_Intens / Som_Intens_carre)

        End If

        '------------------------------------------'

        Scan_A_Traiter = Nothing

    End Sub

    ''' <summary>
    ''' Runs two simplex searches from XGuess: one with each starting vertex moved to a lower bound,
    ''' one with each moved to an upper bound. It returns the end point and value of whichever run
    ''' ends lower. Within this routine, XLB and XUP only place the starting vertices.
    ''' </summary>
    Private Sub BCPOL(ByRef Nb_Para As Integer, ByRef _
            XGuess() As Single, ByRef IBTYPE As Integer, ByRef _
            XLB() As Single, ByRef XUP() As Single, ByRef ftol As Single, _
            ByRef Nb_Iteration As Integer, ByRef yy() As Single, ByRef Wrp_Bas As Single)
        '------------------------------------------------------------------------

        Dim P1(Nb_Para - 1), p2(Nb_Para - 1), Wrp_Bas1, Wrp_Bas2 As Single
        ' p has Nb_Para + 1 rows (vertices) of Nb_Para coordinates, and f holds one WRP_Funk value
        ' per vertex.
        Dim p(Nb_Para, Nb_Para - 1), f(Nb_Para), pmoy(Nb_Para) As Single
        Dim mp, np, ITIER As Integer


        'np = la dimension du vecteur problème
        'mp = np + 1 

        mp = Nb_Para + 1
        ' mp is the vertex count and np is the dimension. ITIER is set to Nb_Para but only passed
        ' on to Amoeba.
        np = Nb_Para
        ITIER = Nb_Para
        '------------------------------------------------------------------


        For I = 0 To Nb_Para - 1
            p(0, I) = XGuess(I)
        Next I
        ' Vertex 0 is the starting guess itself, scored before the other vertices.
        Call WRP_Funk(Nb_Para, XGuess, f(0))

        For J = 1 To Nb_Para

            For I = 0 To Nb_Para - 1
                p(J, I) = XGuess(I)
            Next I
            ' Vertex J differs from the guess only in coordinate J−1, which is set to its lower
            ' bound. For example, with guess (1, 2) and XLB (0.5, 1.5), the vertices are (1, 2),
            ' (0.5, 2) and (1, 1.5).
            p(J, J - 1) = XLB(J - 1)


            For I = 0 To Nb_Para - 1
                ' Each vertex row is copied into the one-dimensional pmoy because WRP_Funk takes a
                ' vector, not a row of p.
                pmoy(I) = p(J, I)
            Next I
            Call WRP_Funk(Nb_Para, pmoy, f(J))
        Next J


        ' The same ftol and Nb_Iteration variables are passed to both searches.
        Call Amoeba(p, f, mp, ITIER, np, ftol, Nb_Iteration)
        'The point at which the local minimum was obtained is de facto
        '            stored
        '            in the first row of p().

        For I = 0 To Nb_Para - 1
            P1(I) = p(0, I)
        Next I
        ' Wrp_Bas1 is the value at row 0 after the first search, per the note above.
        Wrp_Bas1 = f(0)


        '----------------------------------------------------------------------------------

        For I = 0 To Nb_Para - 1
            ' p and f are rebuilt from scratch for the second search, so the second run does not
            ' depend on where the first ended.
            p(0, I) = XGuess(I)
        Next I
        Call WRP_Funk(Nb_Para, XGuess, f(0))
        For J = 1 To Nb_Para

            For I = 0 To Nb_Para - 1
                p(J, I) = XGuess(I)
            Next I
            ' Vertex J now takes the upper bound in coordinate J−1. With XUP (1.5, 3) in the
            ' example above, the vertices are (1, 2), (1.5, 2) and (1, 3).
            p(J, J - 1) = XUP(J - 1)

            For I = 0 To Nb_Para - 1
                pmoy(I) = p(J, I)
            Next I
            Call WRP_Funk(Nb_Para, pmoy, f(J))
        Next J

        Call Amoeba(p, f, mp, ITIER, np, ftol, Nb_Iteration)
        'The point at which the local minimum was obtained is de facto
        '            stored
        '            in the first row of p().

        For I = 0 To Nb_Para - 1
            p2(I) = p(0, I)
        Next I
        Wrp_Bas2 = f(0)

        '*************************************************************************
        If Wrp_Bas1 < Wrp_Bas2 Then
            ' The comparison is strict, so when both runs end with the same value, the upper-bound
            ' run's point is returned.
            yy = P1
            Wrp_Bas = Wrp_Bas1
        Else
            yy = p2
            Wrp_Bas = Wrp_Bas2
        End If

    End Sub

End Class
