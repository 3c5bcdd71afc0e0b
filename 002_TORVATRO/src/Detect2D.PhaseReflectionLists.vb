' Builds and displays the crystal-phase data held in Five_Phases for the Detect2D form.
' Rempli_Plan_Phase fills one phase's list of (h,k,l) planes from its crystal system and lattice
' mode, then passes that phase and the wavelength Lo_X_2D.Lambda to Calcul_dtheta.
' Rempli_2Theta_Phase reruns only that calculation for every active phase. Rempli_Label_Phase
' copies the first NUD_nbphase phases into Lo_X_2D.Les_Phases and shows their lattice parameters
' in up to five label panels. Check_All_NUD passes every row of the ten-row hkl and gamma/phase
' input grid to the checking helpers.
Option Explicit On
Imports Accord
Imports Accord.Video.FFMPEG
Imports Accord.Math
Imports Accord.Imaging.Filters
Imports Accord.Imaging
Imports Accord.Statistics.Models.Regression
Imports Accord.Statistics
Imports Accord.Statistics.Models.Regression.Fitting
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports lumenera.api

Partial Public Class Detect2D
    Inherits System.Windows.Forms.Form

    '----------------- Variables relatives a la Tache -----------------------------

    Private Sub Check_All_NUD()
        ' Covers rows 0 to 9: each row's h, k and l controls go together through checkhkl, while
        ' the gamInf, gamSup and Ph controls below go one at a time through checkNUD.
        checkhkl(NUD_h_0, NUD_k_0, NUD_l_0)
        checkhkl(NUD_h_1, NUD_k_1, NUD_l_1)
        checkhkl(NUD_h_2, NUD_k_2, NUD_l_2)
        checkhkl(NUD_h_3, NUD_k_3, NUD_l_3)
        checkhkl(NUD_h_4, NUD_k_4, NUD_l_4)
        checkhkl(NUD_h_5, NUD_k_5, NUD_l_5)
        checkhkl(NUD_h_6, NUD_k_6, NUD_l_6)
        checkhkl(NUD_h_7, NUD_k_7, NUD_l_7)
        checkhkl(NUD_h_8, NUD_k_8, NUD_l_8)
        checkhkl(NUD_h_9, NUD_k_9, NUD_l_9)

        checkNUD(NUD_gamInf_0)
        checkNUD(NUD_gamInf_1)
        checkNUD(NUD_gamInf_2)
        checkNUD(NUD_gamInf_3)
        checkNUD(NUD_gamInf_4)
        checkNUD(NUD_gamInf_5)
        checkNUD(NUD_gamInf_6)
        checkNUD(NUD_gamInf_7)
        checkNUD(NUD_gamInf_8)
        checkNUD(NUD_gamInf_9)

        checkNUD(NUD_gamSup_0)
        checkNUD(NUD_gamSup_1)
        checkNUD(NUD_gamSup_2)
        checkNUD(NUD_gamSup_3)
        checkNUD(NUD_gamSup_4)
        checkNUD(NUD_gamSup_5)
        checkNUD(NUD_gamSup_6)
        checkNUD(NUD_gamSup_7)
        checkNUD(NUD_gamSup_8)
        checkNUD(NUD_gamSup_9)

        checkNUD(NUD_Ph_0)
        checkNUD(NUD_Ph_1)
        checkNUD(NUD_Ph_2)
        checkNUD(NUD_Ph_3)
        checkNUD(NUD_Ph_4)
        checkNUD(NUD_Ph_5)
        checkNUD(NUD_Ph_6)
        checkNUD(NUD_Ph_7)
        checkNUD(NUD_Ph_8)
        checkNUD(NUD_Ph_9)

    End Sub

    Private Sub Rempli_Plan_Phase(ByVal i_ph As Integer)

        With Five_Phases(i_ph)
            Select Case .SystemCrist
                Case "Cubic"
                    ' Primitive cubic list: every triple with h ≥ k ≥ l ≥ 0 other than 000, up to
                    ' h²+k²+l² = 24, in ascending order of that sum. Sums 7, 15 and 23 have no
                    ' entry because no three squares add up to them. Triples with equal sums, such
                    ' as 221 and 300 (both 9), are both kept.
                    If .ModeReseau = "P" Then
                        .Nb_Plans = 24
                        ' ReDim without Preserve throws away the previous plan array, so values
                        ' written to it by an earlier call are not kept.
                        ReDim .plans(.Nb_Plans - 1)

                        .plans(0).h = 1
                        .plans(0).k = 0
                        .plans(0).l = 0

                        .plans(1).h = 1
                        .plans(1).k = 1
                        .plans(1).l = 0

                        .plans(2).h = 1
                        .plans(2).k = 1
                        .plans(2).l = 1

                        .plans(3).h = 2
                        .plans(3).k = 0
                        .plans(3).l = 0

                        .plans(4).h = 2
                        .plans(4).k = 1
                        .plans(4).l = 0

                        .plans(5).h = 2
                        .plans(5).k = 1
                        .plans(5).l = 1

                        .plans(6).h = 2
                        .plans(6).k = 2
                        .plans(6).l = 0

                        .plans(7).h = 2
                        .plans(7).k = 2
                        .plans(7).l = 1

                        .plans(8).h = 3
                        .plans(8).k = 0
                        .plans(8).l = 0

                        .plans(9).h = 3
                        .plans(9).k = 1
                        .plans(9).l = 0

                        .plans(10).h = 3
                        .plans(10).k = 1
                        .plans(10).l = 1

                        .plans(11).h = 2
                        .plans(11).k = 2
                        .plans(11).l = 2

                        .plans(12).h = 3
                        .plans(12).k = 2
                        .plans(12).l = 0

                        .plans(13).h = 3
                        .plans(13).k = 2
                        .plans(13).l = 1

                        .plans(14).h = 4
                        .plans(14).k = 0
                        .plans(14).l = 0

                        .plans(15).h = 4
                        .plans(15).k = 1
                        .plans(15).l = 0

                        .plans(16).h = 3
                        .plans(16).k = 2
                        .plans(16).l = 2

                        .plans(17).h = 4
                        .plans(17).k = 1
                        .plans(17).l = 1

                        .plans(18).h = 3
                        .plans(18).k = 3
                        .plans(18).l = 0

                        .plans(19).h = 3
                        .plans(19).k = 3
                        .plans(19).l = 1

                        .plans(20).h = 4
                        .plans(20).k = 2
                        .plans(20).l = 0

                        .plans(21).h = 4
                        .plans(21).k = 2
                        .plans(21).l = 1

                        .plans(22).h = 3
                        .plans(22).k = 3
                        .plans(22).l = 2

                        .plans(23).h = 4
                        .plans(23).k = 2
                        .plans(23).l = 2

                    End If
                    ' Body-centred list: exactly the primitive entries whose h+k+l is even. So 211
                    ' (sum 4) stays, while 210 (sum 3) and 111 (sum 3) are dropped, giving 13 of
                    ' the 24 entries.
                    If .ModeReseau = "I" Then

                        .Nb_Plans = 13
                        ReDim .plans(.Nb_Plans - 1)

                        .plans(0).h = 1
                        .plans(0).k = 1
                        .plans(0).l = 0

                        .plans(1).h = 2
                        .plans(1).k = 0
                        .plans(1).l = 0

                        .plans(2).h = 2
                        .plans(2).k = 1
                        .plans(2).l = 1

                        .plans(3).h = 2
                        .plans(3).k = 2
                        .plans(3).l = 0

                        .plans(4).h = 3
                        .plans(4).k = 1
                        .plans(4).l = 0

                        .plans(5).h = 2
                        .plans(5).k = 2
                        .plans(5).l = 2

                        .plans(6).h = 3
                        .plans(6).k = 2
                        .plans(6).l = 1

                        .plans(7).h = 4
                        .plans(7).k = 0
                        .plans(7).l = 0

                        .plans(8).h = 4
                        .plans(8).k = 1
                        .plans(8).l = 1

                        .plans(9).h = 3
                        .plans(9).k = 3
                        .plans(9).l = 0

                        .plans(10).h = 4
                        .plans(10).k = 2
                        .plans(10).l = 0

                        .plans(11).h = 3
                        .plans(11).k = 3
                        .plans(11).l = 2

                        .plans(12).h = 4
                        .plans(12).k = 2
                        .plans(12).l = 2

                    End If

                    ' Face-centred cubic keeps only planes whose indices are all odd or all even:
                    ' 111 (3), 200 (4), 220 (8), 311 (11), 222 (12), 400 (16), 331 (19), 420 (20),
                    ' 422 (24).
                    If .ModeReseau = "F" Then

                        ' Kept in the same ascending h²+k²+l² order as the primitive table, so
                        ' index 0 is the 111 plane for this mode.
                        .Nb_Plans = 9
                        ReDim .plans(.Nb_Plans - 1)

                        .plans(0).h = 1
                        .plans(0).k = 1
                        .plans(0).l = 1

                        .plans(1).h = 2
                        .plans(1).k = 0
                        .plans(1).l = 0

                        .plans(2).h = 2
                        .plans(2).k = 2
                        .plans(2).l = 0

                        .plans(3).h = 3
                        .plans(3).k = 1
                        .plans(3).l = 1

                        .plans(4).h = 2
                        .plans(4).k = 2
                        .plans(4).l = 2

                        .plans(5).h = 4
                        .plans(5).k = 0
                        .plans(5).l = 0

                        .plans(6).h = 3
                        .plans(6).k = 3
                        .plans(6).l = 1

                        .plans(7).h = 4
                        .plans(7).k = 2
                        .plans(7).l = 0

                        .plans(8).h = 4
                        .plans(8).k = 2
                        .plans(8).l = 2

                    End If
                ' Hexagonal uses one fixed nine-plane list whatever ModeReseau holds. Indices are
                ' stored as three values (h,k,l), and 002 is listed while 001 is not.
                Case "Hexagonal"

                    .Nb_Plans = 9
                    ReDim .plans(.Nb_Plans - 1)

                    .plans(0).h = 1
                    .plans(0).k = 0
                    .plans(0).l = 0

                    .plans(1).h = 0
                    .plans(1).k = 0
                    .plans(1).l = 2

                    .plans(2).h = 1
                    .plans(2).k = 0
                    .plans(2).l = 1

                    .plans(3).h = 1
                    .plans(3).k = 0
                    .plans(3).l = 2

                    .plans(4).h = 1
                    .plans(4).k = 1
                    .plans(4).l = 0

                    .plans(5).h = 1
                    .plans(5).k = 0
                    .plans(5).l = 3

                    .plans(6).h = 2
                    .plans(6).k = 0
                    .plans(6).l = 0

                    .plans(7).h = 1
                    .plans(7).k = 1
                    .plans(7).l = 2

                    .plans(8).h = 2
                    .plans(8).k = 0
                    .plans(8).l = 1

            End Select
        End With

        '-------------- Calcul des distances d_theta ---------------------
        Calcul_dtheta(Five_Phases(i_ph), Lo_X_2D.Lambda)

    End Sub

    ''' <summary>
    ''' Reruns Calcul_dtheta on each phase from 0 to Lo_X_2D.Nb_Phases - 1 with the current
    ''' Lo_X_2D.Lambda, leaving every plane list as it is. The argument only seeds i_ph, which the
    ''' loop overwrites, so every call covers all phases. With Nb_Phases at 0 the loop body does not
    ''' run.
    ''' </summary>
    Private Sub Rempli_2Theta_Phase(ByVal i_ph As Integer)

        Dim d_theta_pourcent(100) As Single ' pour calcul du diffractogramme
        Dim ier_titre, ier_theta(100), ier_hkl(100) As Integer


        For i_ph = 0 To (Lo_X_2D.Nb_Phases - 1)


            Calcul_dtheta(Five_Phases(i_ph), Lo_X_2D.Lambda)

        Next i_ph

    End Sub

    ''' <summary>
    ''' Rebuilds Lo_X_2D.Les_Phases from the first NUD_nbphase entries of Five_Phases, then fills
    ''' the label panels through a cascade of nested Ifs testing that the count is not 1, 2, 3 or 4.
    ''' A count of 3 skips the phase 5 and 4 blocks, then fills phase 3, phase 2 and phase 1 in that
    ''' order. Any count outside 1 to 4, including 0, reaches the phase 5 block and shows all five
    ''' panels, even though with 0 no phase is added to Les_Phases.
    ''' </summary>
    Private Sub Rempli_Label_Phase()


        ' Any exception ends the method silently. Panels hidden below stay hidden, and Les_Phases
        ' keeps whatever had been added before the failure.
        Try
            Lo_X_2D.Les_Phases.Clear()
            ' The same control value, not Nb_Phases, drives the label cascade below.
            Lo_X_2D.Nb_Phases = NUD_nbphase.Value
            For ip = 0 To Lo_X_2D.Nb_Phases - 1

                Lo_X_2D.Les_Phases.Add(Five_Phases(ip))

            Next

            '--------------------------------
            ' 1 seule phase choix

            '###############################
            Flow_2D_phase_1.Visible = False
            ' With panel 1 hidden just before, all five panels start hidden, because the cascade
            ' only shows panels and never hides them. Lowering the count from 4 to 2 therefore
            ' leaves panels 3 and 4 hidden.
            Flow_2D_phase_2.Visible = False
            Flow_2D_phase_3.Visible = False
            Flow_2D_phase_4.Visible = False
            Flow_2D_phase_5.Visible = False


            If NUD_nbphase.Value <> 1 Then
                '#################################
                'ATTENTION A L'ORDRE DES AJOUTS POUR QUE CA AFFICHE BIEN
                ' ATTENTION NE PAS MELANGER
                '------- 2 phases 
                If NUD_nbphase.Value <> 2 Then

                    ' 3 phases
                    If NUD_nbphase.Value <> 3 Then

                        ' 4 phases
                        If NUD_nbphase.Value <> 4 Then
                            ' 5 phases


                            '-------------------------
                            Dim str_ph_5 As Structure_Phase = Five_Phases(4)

                            Lbl_Sym_5.Text = str_ph_5.SystemCrist

                            '--- lattp - 5
                            Lbl_a_5.Text = str_ph_5.latt_a.ToString("#.000")
                            ' '#.000' gives three decimals and drops a zero integer part, so
                            ' 5.4309 shows as 5.431 and 0.5 as .500. The angle labels use '#.00',
                            ' so 90 shows as 90.00.
                            Lbl_b_5.Text = str_ph_5.Latt_b.ToString("#.000")
                            Lbl_c_5.Text = str_ph_5.latt_c.ToString("#.000")
                            Lbl_al_5.Text = str_ph_5.latt_al.ToString("#.00")
                            Lbl_be_5.Text = str_ph_5.latt_be.ToString("#.00")
                            Lbl_ga_5.Text = str_ph_5.latt_ga.ToString("#.00")

                            ' Clears only the local variable, after all six labels are written;
                            ' Five_Phases(4) is read here, never changed.
                            str_ph_5 = Nothing

                            Flow_2D_phase_5.Visible = True


                        End If
                        '-------  phase 4

4:

                        ' Reached for any count other than 1, 2 and 3, both directly and after the
                        ' phase 5 block, so panel 4 is filled whenever panel 5 is.
                        Dim str_ph_4 As Structure_Phase = Five_Phases(3)

                        Lbl_Sym_4.Text = str_ph_4.SystemCrist

                        Lbl_a_4.Text = str_ph_4.latt_a.ToString("#.000")
                        Lbl_b_4.Text = str_ph_4.Latt_b.ToString("#.000")
                        Lbl_c_4.Text = str_ph_4.latt_c.ToString("#.000")
                        Lbl_al_4.Text = str_ph_4.latt_al.ToString("#.00")
                        Lbl_be_4.Text = str_ph_4.latt_be.ToString("#.00")
                        Lbl_ga_4.Text = str_ph_4.latt_ga.ToString("#.00")

                        str_ph_4 = Nothing

                        Flow_2D_phase_4.Visible = True

                    End If

                    '-------  phase 3

3:

                    ' Reached for any count other than 1 and 2, after the phase 4 block when that
                    ' one ran.
                    Dim str_ph_3 As Structure_Phase = Five_Phases(2)

                    Lbl_Sym_3.Text = str_ph_3.SystemCrist

                    Lbl_a_3.Text = str_ph_3.latt_a.ToString("#.000")
                    Lbl_b_3.Text = str_ph_3.Latt_b.ToString("#.000")
                    Lbl_c_3.Text = str_ph_3.latt_c.ToString("#.000")
                    Lbl_al_3.Text = str_ph_3.latt_al.ToString("#.00")
                    Lbl_be_3.Text = str_ph_3.latt_be.ToString("#.00")
                    Lbl_ga_3.Text = str_ph_3.latt_ga.ToString("#.00")

                    str_ph_3 = Nothing

                    Flow_2D_phase_3.Visible = True

                End If

                '-------  phase 2

2:

                ' Reached for any count other than 1, so panel 2 is filled whenever any higher
                ' panel is.
                Dim str_ph_2 As Structure_Phase = Five_Phases(1)

                Lbl_Sym_2.Text = str_ph_2.SystemCrist

                Lbl_a_2.Text = str_ph_2.latt_a.ToString("#.000")
                Lbl_b_2.Text = str_ph_2.Latt_b.ToString("#.000")
                Lbl_c_2.Text = str_ph_2.latt_c.ToString("#.000")
                Lbl_al_2.Text = str_ph_2.latt_al.ToString("#.00")
                Lbl_be_2.Text = str_ph_2.latt_be.ToString("#.00")
                Lbl_ga_2.Text = str_ph_2.latt_ga.ToString("#.00")

                str_ph_2 = Nothing

                Flow_2D_phase_2.Visible = True


            End If
            '-----------------------------------------------
            ' 1 phase
            '-------  phase 1

1:

            ' Runs for every count, so panel 1 is filled and shown last unless an exception was
            ' caught earlier.
            Dim str_ph_1 As Structure_Phase = Five_Phases(0)

            Lbl_Sym_1.Text = str_ph_1.SystemCrist

            Lbl_a_1.Text = str_ph_1.latt_a.ToString("#.000")
            Lbl_b_1.Text = str_ph_1.Latt_b.ToString("#.000")
            Lbl_c_1.Text = str_ph_1.latt_c.ToString("#.000")
            Lbl_al_1.Text = str_ph_1.latt_al.ToString("#.00")
            Lbl_be_1.Text = str_ph_1.latt_be.ToString("#.00")
            Lbl_ga_1.Text = str_ph_1.latt_ga.ToString("#.00")

            str_ph_1 = Nothing

            Flow_2D_phase_1.Visible = True

        Catch ex As Exception
            Exit Sub
        End Try


    End Sub




End Class
