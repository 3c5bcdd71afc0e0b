Option Strict Off
Option Explicit On

Partial Friend Class Texturex_Fortran

    ''' <summary>
    ''' Tables of the irregular (measured point by point) pole figure i_fig, as CALCSP_XRAY_GR makes
    ''' them for the cells of the standard grid: for each point J, cos/sin of the azimuth orders
    ''' (TCOS, TSIN), their integrals over the point's azimuth step (PCOS, PSIN), and P(l,n) at the
    ''' point's declination (PLNK_irreg) with half its integral times sin(chi) over the point's
    ''' declination step (PPLNK_irreg). Points are read from Azimuth_Rec, Decli_Rec, Pas_Azimuth_Rec
    ''' and Pas_Decli_Rec (radians).
    ''' </summary>
    Private Sub CALCSP_Xray(ByRef i_fig As Integer)

        Dim N, J, L, M, JPM3, JP5, JPNUMB, IP, K, nbpts As Integer
        Dim XKo, AZS, BORPHI, BORECHI, CHI, BMIN, BMAX As Double
        Dim CKNP, SENS, FAYOLE, ANG_PHI, A_Cos, A_Sin, JP_Bmin, JM_Bmin As Double
        Dim SPLU2L, SMIN2L, SPL1, SMIN1 As Double
        Dim ZLPP5(4) As Double
        Dim ZLPP3(CInt(Lmaxm / 2 + 1)) As Double

        nbpts = Nb_data_Rec(i_fig)
        ' The point tables take the azimuth-cell row index, so they must hold every point.
        If TCOS Is Nothing OrElse UBound(TCOS, 1) < nbpts Then
            ReDim TCOS(Math.Max(Nb_Case, nbpts), Lmaxm + 1), TSIN(Math.Max(Nb_Case, nbpts), Lmaxm + 1),
                PCOS(Math.Max(Nb_Case, nbpts), Lmaxm + 1), PSIN(Math.Max(Nb_Case, nbpts), Lmaxm + 1)
        End If
        ReDim PLNK_irreg(CInt(Lmaxm / 2), Lmaxm + 1, nbpts), PPLNK_irreg(CInt(Lmaxm / 2), Lmaxm + 1, nbpts)

        For J = 1 To nbpts
            AZS = Azimuth_Rec(J, i_fig)
            BORPHI = AZS - Pas_Azimuth_Rec(J, i_fig) / 2.0
            BORECHI = AZS + Pas_Azimuth_Rec(J, i_fig) / 2.0
            For N = 1 To Lmaxp + 1
                XKo = N - 1
                TCOS(J, N) = Math.Cos(XKo * AZS)
                TSIN(J, N) = Math.Sin(XKo * AZS)
                If N = 1 Then
                    PCOS(J, N) = Pas_Azimuth_Rec(J, i_fig)
                    PSIN(J, N) = 0.0
                Else
                    PCOS(J, N) = (Math.Sin(XKo * BORECHI) - Math.Sin(XKo * BORPHI)) / XKo
                    PSIN(J, N) = (Math.Cos(XKo * BORPHI) - Math.Cos(XKo * BORECHI)) / XKo
                End If
            Next N
        Next J

        ' Same series as CALCSP_XRAY_GR, in degrees, with the point's declination step as the ring.
        For N = 2 To Lmaxp Step 2
            JPNUMB = N / 2
            CKNP = Math.Sqrt(4 * N + 2)
            IP = -1
            For L = 0 To N
                IP = -IP
                If IP > 0 Then
                    SENS = (-1) ^ (L / 2)
                Else
                    SENS = (-1) ^ ((L - 1) / 2)
                End If
                For JPM3 = 0 To N Step 2
                    JP5 = JPM3 / 2 + 1
                    FAYOLE = 1.0
                    If JPM3 = 0 Then FAYOLE = 0.5
                    ZLPP3(JP5) = SENS * FAYOLE * CKNP * X_Qlmn(N, L, JPM3) * X_Qlmn(N, 0, JPM3)
                Next JPM3
                For J = 1 To nbpts
                    CHI = Decli_Rec(J, i_fig) * deg
                    BMIN = Math.Max(0.0, CHI - Pas_Decli_Rec(J, i_fig) * deg / 2.0)
                    BMAX = CHI + Pas_Decli_Rec(J, i_fig) * deg / 2.0
                    SPLU2L = 0.0 : SMIN2L = 0.0
                    SPL1 = 0.0 : SMIN1 = 0.0
                    For JPM3 = If(IP > 0, 0, 2) To N Step 2
                        JP5 = JPM3 / 2 + 1
                        ANG_PHI = (CHI * JPM3 Mod 360.0) * rad
                        JP_Bmin = JPM3 + 1
                        JM_Bmin = JPM3 - 1
                        If IP > 0 Then
                            A_Cos = ZLPP3(JP5) * Math.Cos(ANG_PHI)
                            If A_Cos >= 0 Then SPLU2L += A_Cos Else SMIN2L += A_Cos
                            ZLPP5(1) = -ZLPP3(JP5) * Math.Cos((JP_Bmin * BMAX Mod 360.0) * rad) / JP_Bmin
                            ZLPP5(2) = ZLPP3(JP5) * Math.Cos((JM_Bmin * BMAX Mod 360.0) * rad) / JM_Bmin
                            ZLPP5(3) = ZLPP3(JP5) * Math.Cos((JP_Bmin * BMIN Mod 360.0) * rad) / JP_Bmin
                            ZLPP5(4) = -ZLPP3(JP5) * Math.Cos((JM_Bmin * BMIN Mod 360.0) * rad) / JM_Bmin
                        Else
                            A_Sin = ZLPP3(JP5) * Math.Sin(ANG_PHI)
                            If A_Sin >= 0 Then SPLU2L += A_Sin Else SMIN2L += A_Sin
                            ZLPP5(1) = ZLPP3(JP5) * Math.Sin((JM_Bmin * BMAX Mod 360.0) * rad) / JM_Bmin
                            ZLPP5(2) = -ZLPP3(JP5) * Math.Sin((JP_Bmin * BMAX Mod 360.0) * rad) / JP_Bmin
                            ZLPP5(3) = -ZLPP3(JP5) * Math.Sin((JM_Bmin * BMIN Mod 360.0) * rad) / JM_Bmin
                            ZLPP5(4) = ZLPP3(JP5) * Math.Sin((JP_Bmin * BMIN Mod 360.0) * rad) / JP_Bmin
                        End If
                        For K = 1 To 4
                            If ZLPP5(K) >= 0 Then SPL1 += ZLPP5(K) Else SMIN1 += ZLPP5(K)
                        Next K
                    Next JPM3
                    PLNK_irreg(JPNUMB, L + 1, J) = SPLU2L + SMIN2L
                    PPLNK_irreg(JPNUMB, L + 1, J) = 0.5 * (SPL1 + SMIN1)
                Next J
            Next L
        Next N

    End Sub

End Class
