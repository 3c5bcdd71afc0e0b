' Runs one texture calculation from start to finish. It opens the log, checks the parameters and
' fills the phase's symmetry data from its space group. It then branches on From_CLM to a chain of
' routines that build, transform or read coefficients and produce the requested output. The shared
' flag Texturex_Succes is set true first and tested after the checking and symmetry steps; a false
' value jumps to Fin_Calcul, which closes the IMP log stream. Most branches also set
' Comment_140_car to record how the coefficients were obtained.
Imports System.Math
Imports Accord.Imaging.Filters
Imports System.IO
Imports Accord.Math
Imports CenterSpace.Free
Imports NationalInstruments.Power
Imports System.Runtime
Imports NationalInstruments

Partial Class Texturex_Fortran


    Public Sub Calcul_Texture()
        Texturex_Succes = True

        'afin de repérer eventuellement des erreurs

        Ouvrir_Fichier_Log()


        ' This returns directly instead of jumping to Fin_Calcul, so after a failed log open, IMP
        ' is neither flushed nor closed.
        If Texturex_Succes = False Then Exit Sub

        Controle_Parametres()

        If Texturex_Succes = False Then GoTo Fin_Calcul


        la_Phase.rempli_structure_phase_from_space_groupe(la_Phase.Spatial_Grp)

        Try
            ' Space-group numbers are 1-based, so group n is at index n - 1. Because Or does not
            ' short-circuit, an empty table still evaluates the index and throws. The Catch then
            ' rereads the table, which gives the same result as the condition being true.
            If les_spaces_groupes.Length < 1 Or les_spaces_groupes(la_Phase.Spatial_Grp - 1).SYM.Length < 1 Then

                Call read_space_groupe()


            End If
        Catch ex As Exception
            Call read_space_groupe()

        End Try


        ' Case 1 works from single orientations, cases 2 and 21 from existing coefficients, and
        ' case 3 from X-ray data. Any value not listed skips straight to Fin_Calcul.
        Select Case From_CLM
            Case 1     'if calculation from single orientations

                Call SYMMETRIES()
                If Texturex_Succes = False Then GoTo Fin_Calcul


                ' Boxing values 0, 1 and 2 all make the same call. Any other value skips
                ' coefficient building but still sets the comment.
                Select Case Boxing
                    Case 0        'calculation of discrete ricth coefficients
                        Call FinalOdf_Coef()

                    Case 1          'Gaussian Boxing
                        Call FinalOdf_Coef()


                    Case 2

                        Call FinalOdf_Coef()

                End Select


                Comment_140_car = " Coef. from single orientations"


            ' This branch uses SYMMETRIES_CLM and, unlike case 21, tests the flag again after
            ' Calcul_Sections.
            Case 2

                Call SYMMETRIES_CLM()

                If Texturex_Succes = False Then GoTo Fin_Calcul

                Call Indice_Texture_Spectre()

                Call Symmetrise_CLMN()
                Select Case Code_FDP_ODF

                    Case 0

                        Call Calcul_Sections()
                        If Texturex_Succes = False Then GoTo Fin_Calcul

                    Case 1
                        Call Calcul_Pole_figure()
                    Case 2
                        Call Calcul_IPF()

                    Case 3
                        Call Calcul_Volume()
                    Case 4
                        Call Discretisation()

                End Select


                Comment_140_car = " Coef. from coef."

            ' This branch adds rotation (5) and convolution (6) to the outputs of case 2.
            Case 21
                Call SYMMETRIES()
                If Texturex_Succes = False Then GoTo Fin_Calcul

                Call Indice_Texture_Spectre()

                Call Symmetrise_CLMN()
                Select Case Code_FDP_ODF

                    Case 0

                        Call Calcul_Sections()
                    Case 1

                        Call Calcul_Pole_figure()
                    Case 2

                        Call Calcul_IPF()


                    Case 3
                        Call Calcul_Volume()
                    Case 4
                        Call Discretisation()

                    Case 5
                        Call rotation()
                        Comment_140_car = "Coef. rotated, Phi1= " + Phi1_Rot_C.ToString + ", Phi= " + Phi_Rot_C.ToString + ", Phi2= " + Phi2_Rot_C.ToString


                    Case 6
                        Call Read_data_from_CLMfiles_JTx_convolution()
                        Call Symmetrise_CLMN_Convolution()
                        Call Convolution()
                        Comment_140_car = "Best rotation, Phi1= " + Phi1_Rot_C.ToString + ", Phi= " + Phi_Rot_C.ToString + ",  Phi2= " + Phi2_Rot_C.ToString
                End Select

            Case 3
                Call Read_data_From_Xray()
                Call SYMMETRIES()
                If Texturex_Succes = False Then GoTo Fin_Calcul

                ' i_phase is fixed to 1 before the X-ray analysis.
                i_phase = 1
                Call Analyse_From_Xray()
                Comment_140_car = "Coef. from Xray, L_Even= " + Lmaxp.ToString + ", L_Odd= " + lmaxi.ToString + " PF_Exp: "
                ' Each experimental pole figure adds its three indices, for example "(1 1 1) (2 0
                ' 0) ".
                For i As Integer = 0 To Nb_Figure_Exp - 1
                    Comment_140_car = Comment_140_car & "(" & hkl_Exp(0, i) & " " & hkl_Exp(1, i) & " " & hkl_Exp(2, i) & ") "
                Next

            Case 4


                Call lecturefdp()
                Call SYMMETRIES()
                If Texturex_Succes = False Then GoTo Fin_Calcul


                i_phase = 1
                Call Analyse_From_Xray()
                Comment_140_car = " Coef. from Xray"
            Case 5
                Call Read_data_from_ATEXfiles()
                Call Misor_Theta()
        End Select


' Reached either by falling through or by GoTo. The log is flushed before it is closed, and only
' when Ecriture_Log is positive.
Fin_Calcul:
        If Ecriture_Log > 0 Then
            IMP.Flush()
            IMP.Close()
        End If

    End Sub

End Class
