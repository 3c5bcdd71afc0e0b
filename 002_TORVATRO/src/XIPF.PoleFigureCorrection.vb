' Rebuilds the corrected pole figures from the experimental ones held in Les_figure_pole.
' Correction_Fdp first drops the earlier COR, CNO and REC figures. It then clones each EXP, ENO or
' MXP figure and takes the clone through a fixed order: background subtraction, defocalisation,
' sample-volume or absorption terms, rotation about Z, sample-symmetry averaging, and finally the
' intensity range. Some steps write coefficients back onto the source figure (Coef_Defocalisation,
' Coef_Cor_reg), so the sources are changed as well as read. The clones are appended at the end,
' after optional hkl weights are set from their maxima; the two missing-background exits restore
' the starting list and close the progress bar before leaving.
Imports Accord.IO
Imports Accord.Math
Imports HDF.PInvoke
Imports Accord.Math.Distances
Imports Microsoft.VisualBasic.ApplicationServices


Partial Public Class XIPF
    ''' <summary>
    ''' Works only through shared state: it reads Les_figure_pole, Lo_Sample and each source
    ''' figure's settings, and its result is the set of COR/CNO figures appended to Les_figure_pole.
    ''' Regular grids are handled through intensite_reg(ring, cell) with 1-based indices; irregular
    ''' grids use the 0-based *_crm point arrays. Loops index the clone with the source's Nbe_Cour
    ''' and Nbe_Cases, so both grids must have the same size.
    ''' </summary>
    Public Sub Correction_Fdp()
        Dim h, Ih, Id, IdL, IdPL As Integer
        Dim theta2R, thetaR, aDef, khiLim, khiR, L, s, Acos As Single
        Dim Ech_ep, Ech_mu, B, x, t_ech As Single
        Dim Lactive, ldiff, eta, GAMMA, Surf As Single
        Dim posielG, phG, phiL, phiPL As Single
        Dim PF_copy(,) As Single
        Dim Ints, intm, phi As Single
        ' max_general starts at zero, the default for Single, and is only raised in the weighting
        ' step near the end.
        Dim max_general As Single

        debut_PGB("Pole figure correction in progress", 0, 0)

        ' Snapshot of the list taken before anything is removed. The missing-background exits
        ' restore Les_figure_pole from it, which puts back the COR, CNO and REC figures dropped
        ' below.
        Dim PF_old As New List(Of Pole_Figure)(Les_figure_pole)
        ' Walks backwards so that RemoveAt does not shift the indices still to be visited; a
        ' forward walk would skip the element that follows each removal.
        For h = Les_figure_pole.Count To 1 Step -1
            If Les_figure_pole(h - 1).PF_Type = "COR" Or Les_figure_pole(h - 1).PF_Type = "CNO" Then Les_figure_pole.RemoveAt(h - 1)
        Next
        ' A second pass drops REC figures as well, so after both loops none of the three derived
        ' types is left in the list.
        For h = Les_figure_pole.Count To 1 Step -1
            If Les_figure_pole(h - 1).PF_Type = "REC" Then Les_figure_pole.RemoveAt(h - 1)
        Next


        ' nb_fig sizes PF_cor. With no source figures, PF_cor(-1) makes an empty array, and the
        ' method only removes the old figures and closes the progress bar.
        Dim nb_fig As Integer = 0
        For Each Iti As Pole_Figure In Les_figure_pole
            If Iti.PF_Type = "EXP" Or Iti.PF_Type = "ENO" Or Iti.PF_Type = "MXP" Then nb_fig += 1
        Next

        Dim PF_cor(nb_fig - 1) As Pole_Figure
        ' j is the index of the last filled slot in PF_cor. It stays -1 until the first source
        ' figure is met, which the check before the weighting step relies on.
        Dim j As Integer = -1
        For Each Iti As Pole_Figure In Les_figure_pole
            ' Called for every figure in the list, including skipped ones, with j + 1 as the
            ' number of sources processed so far.
            active_PGB(j + 1, nb_fig, 0, 0)

            If Iti.PF_Type = "EXP" Or Iti.PF_Type = "ENO" Or Iti.PF_Type = "MXP" Then
                j += 1
                PF_cor(j) = New Pole_Figure
                ' All later steps write into the clone. The source Iti is read for raw intensities
                ' and settings, and some steps also store coefficients on it.
                PF_cor(j) = Iti.DeepClone

                ' MXP sources are typed COR as well, so only ENO leads to CNO.
                If Iti.PF_Type = "EXP" Or Iti.PF_Type = "MXP" Then PF_cor(j).PF_Type = "COR"
                If Iti.PF_Type = "ENO" Then PF_cor(j).PF_Type = "CNO"

                ' Background removal touches only regular grids; an irregular figure keeps the
                ' Int_crm values it was cloned with. A Bruit_Fond value outside 0 to 4 leaves the
                ' cloned intensities as they are.
                Select Case Iti.Bruit_Fond
                    Case 0
                        If Iti.Regular_Grid = True Then

                            ' Mode 0 copies the raw intensities unchanged, so the clone starts
                            ' from the source values.
                            For Ih = 1 To Iti.Nbe_Cour
                                For Id = 1 To Iti.Nbe_Cases
                                    PF_cor(j).intensite_reg(Ih, Id) = Iti.intensite_reg(Ih, Id)
                                Next
                            Next
                        End If
                    Case 1
                        If Iti.Regular_Grid = True Then

                            ' Mode 1 subtracts, cell by cell, the mean of the lower and upper
                            ' background; intensity 120 with backgrounds 10 and 30 gives 100.
                            For Ih = 1 To Iti.Nbe_Cour
                                For Id = 1 To Iti.Nbe_Cases
                                    PF_cor(j).intensite_reg(Ih, Id) = Iti.intensite_reg(Ih, Id) - (Iti.bdf_inf_reg(Ih, Id) + Iti.bdf_sup_reg(Ih, Id)) / 2
                                Next
                            Next
                        End If

                    Case 2
                        If Iti.Regular_Grid = True Then
                            Dim tempo As Single = 0
                            ' Mode 2 subtracts one value for the whole figure: the mean over all
                            ' cells of (lower + upper) / 2. For two cells with pairs (10, 30) and
                            ' (20, 40), that is (20 + 30) / 2 = 25.
                            For Ih = 1 To Iti.Nbe_Cour
                                For Id = 1 To Iti.Nbe_Cases
                                    tempo += (Iti.bdf_inf_reg(Ih, Id) + Iti.bdf_sup_reg(Ih, Id)) / 2
                                Next
                            Next
                            tempo = tempo / Iti.Nbe_Cour / Iti.Nbe_Cases

                            For Ih = 1 To Iti.Nbe_Cour
                                For Id = 1 To Iti.Nbe_Cases
                                    PF_cor(j).intensite_reg(Ih, Id) = Iti.intensite_reg(Ih, Id) - tempo
                                Next
                            Next
                        End If

                    Case 3
                        If Iti.Regular_Grid = True Then
                            ' Mode 3 uses the smallest intensity of the figure as background, so
                            ' the lowest cell ends at 0 and no value goes negative; 5000000 is
                            ' only a starting upper bound for the search.
                            Dim tempo As Single = 5000000
                            For Ih = 1 To Iti.Nbe_Cour
                                For Id = 1 To Iti.Nbe_Cases
                                    If Iti.intensite_reg(Ih, Id) < tempo Then tempo = Iti.intensite_reg(Ih, Id)
                                Next
                            Next

                            For Ih = 1 To Iti.Nbe_Cour
                                For Id = 1 To Iti.Nbe_Cases
                                    PF_cor(j).intensite_reg(Ih, Id) = Iti.intensite_reg(Ih, Id) - tempo
                                Next
                            Next
                        End If
                    Case 4                                                                    'lumenera
                        If Iti.Regular_Grid = True Then
                            For Ih = 1 To Iti.Nbe_Cour
                                For Id = 1 To Iti.Nbe_Cases
                                    ' Mode 4 subtracts the constant Bruit_Fond_Lu from every cell.
                                    PF_cor(j).intensite_reg(Ih, Id) = Iti.intensite_reg(Ih, Id) - Iti.Bruit_Fond_Lu
                                Next
                            Next
                        End If
                End Select
                '========================================

                theta2R = Iti.tet2 * Math.PI / 180.0 '2 theta sur chaque point
                ' When tet is half of tet2, theta2R - thetaR equals thetaR. Both absorption terms
                ' below then coincide, and B equals 1.
                thetaR = Iti.tet * Math.PI / 180.0

                ' aDef depends only on the two angles. For tet = tet2 / 2 it is cot θ · sin 2θ -
                ' cos 2θ = 2cos²θ - cos 2θ = 1.
                aDef = 1 / Math.Tan(thetaR) * Math.Sin(theta2R) - Math.Cos(theta2R)
                ' If Fentes_Largeur / Collimateur_Largeur is below aDef, the square root is NaN.
                ' Every khiR > khiLim test is then false and all rings get coefficient 1.
                khiLim = Math.Atan(Math.Sqrt((Iti.Fentes_Largeur / Iti.Collimateur_Largeur) ^ 2 - aDef ^ 2) * Math.Sin(thetaR) / Math.Sin(theta2R / 2) / 2 / Math.Cos(theta2R / 2))

                ' Mode 1 computes ring coefficients here. Modes 2 and 3 reuse coefficients already
                ' stored on the source, and mode 3 also handles irregular grids through the
                ' background channel.
                If Iti.Defocalisation > 0 Then   'defocalisation twice intensity for chi=0 and khi ~ 90°   !!! not right in the corners !!!!
                    If Iti.Defocalisation = 1 Then

                        If Iti.Regular_Grid = True Then
                            ' The array is rebuilt on the source figure with one entry per ring,
                            ' index 0 unused. It stays on the source after the method returns,
                            ' where modes 2 and 3 read it.
                            ReDim Iti.Coef_Defocalisation(Iti.Nbe_Cour)

                            For Ih = 1 To Iti.Nbe_Cour
                                ' Tilt at the centre of ring Ih; with PasKhi = 5, ring 1 is at
                                ' 2.5° and ring 3 at 12.5°.
                                khiR = ((Ih - 1) * Iti.PasKhi + Iti.PasKhi / 2) * Math.PI / 180.0
                                Iti.Coef_Defocalisation(Ih) = 0

                                If khiR > khiLim Then
                                    ' L grows with tan(khi), so s = Fentes_Largeur / L falls as
                                    ' the ring tilts further.
                                    L = Math.Sqrt(aDef ^ 2 + (Math.Sin(theta2R) * Math.Tan(khiR) / Math.Sin(thetaR)) ^ 2) * Iti.Collimateur_Largeur
                                    s = Iti.Fentes_Largeur / L
                                    If s > 1 Or s < -1 Then
                                        MsgBox(" Impossible to determine Acos of = " & s & ", took the default value")
                                        ' s is taken at its bound, so s > 1 gives Acos 0 and a coefficient of 1.
                                        s = Math.Max(-1, Math.Min(1, s))
                                        Acos = (s - 1) / 2 * Math.PI

                                    Else
                                        ' Equals arccos(s) written through Atan, since arccos(s) =
                                        ' π/2 - atan(s / √(1 - s²)).
                                        Acos = Math.Atan(-s / Math.Sqrt(1 - s * s)) + Math.PI / 2

                                    End If
                                    ' The coefficient runs from 0 at s = 0 to 1 at s = 1. For s =
                                    ' 0.5, Acos = π/3 and the value is 1 - 2/3 + 0.5 · 0.866 / π ≈
                                    ' 0.47, so that ring's intensities are divided by 0.47 and
                                    ' roughly double.
                                    Iti.Coef_Defocalisation(Ih) = 1 - 2 * Acos / Math.PI + s / Math.PI * Math.Sqrt(1 - s ^ 2)
                                Else
                                    Iti.Coef_Defocalisation(Ih) = 1
                                End If
                                For Id = 1 To Iti.Nbe_Cases
                                    ' Divides the value already in the clone, so this mode builds
                                    ' on the background subtraction above.
                                    PF_cor(j).intensite_reg(Ih, Id) = PF_cor(j).intensite_reg(Ih, Id) / Iti.Coef_Defocalisation(Ih)
                                Next
                            Next
                        End If

                    End If

                    If Iti.Defocalisation = 2 Then
                        If Iti.Regular_Grid = True Then
                            ' The stored ring coefficients are rescaled so that the largest
                            ' becomes 1; 0.5, 0.8 and 1.6 become 0.3125, 0.5 and 1. The rescaled
                            ' values replace the stored ones on the source, so a second pass
                            ' divides by 1 and leaves them unchanged.
                            If Not Iti.Coef_Defocalisation Is Nothing Then   '200107 now calculated before (can not say what coefficient is which as defocalisation is optimised)
                                Dim tata As Single = 0
                                For Ih = 1 To Iti.Nbe_Cour
                                    If tata < Iti.Coef_Defocalisation(Ih) Then tata = Iti.Coef_Defocalisation(Ih)
                                Next
                                For Ih = 1 To Iti.Nbe_Cour
                                    Iti.Coef_Defocalisation(Ih) = Iti.Coef_Defocalisation(Ih) / tata
                                Next
                                For Ih = 1 To Iti.Nbe_Cour
                                    For Id = 1 To Iti.Nbe_Cases
                                        If Iti.Coef_Defocalisation(Ih) > 0 Then
                                            ' Divides the source's raw intensity, so the
                                            ' background subtraction done above for this figure is
                                            ' not carried into the result. Rings whose coefficient
                                            ' is 0 or less keep the value already in the clone.
                                            PF_cor(j).intensite_reg(Ih, Id) = Iti.intensite_reg(Ih, Id) / Iti.Coef_Defocalisation(Ih)
                                        End If
                                    Next
                                Next

                            ElseIf Not Iti.Coef_Cor_reg Is Nothing Then   '200108 added
                                ' Falls back to the per-cell coefficients: each cell is divided by
                                ' its own value, and the first cell of each ring is recorded on
                                ' the source as that ring's coefficient.
                                ReDim Iti.Coef_Defocalisation(Iti.Nbe_Cour)
                                For Ih = 1 To Iti.Nbe_Cour
                                    For Id = 1 To Iti.Nbe_Cases
                                        If Iti.Coef_Cor_reg(Ih, Id) > 0 Then
                                            PF_cor(j).intensite_reg(Ih, Id) = Iti.intensite_reg(Ih, Id) / Iti.Coef_Cor_reg(Ih, Id)

                                        End If
                                    Next
                                    Iti.Coef_Defocalisation(Ih) = Iti.Coef_Cor_reg(Ih, 1)
                                Next
                            End If
                        End If
                    End If

                    ' For regular grids, mode 3 does exactly what mode 2 does.
                    If Iti.Defocalisation = 3 Then
                        If Iti.Regular_Grid = True Then
                            If Not Iti.Coef_Defocalisation Is Nothing Then   '200107 now calculated before (can not say what coefficient is which as defocalisation is optimised)
                                Dim tata As Single = 0
                                For Ih = 1 To Iti.Nbe_Cour
                                    If tata < Iti.Coef_Defocalisation(Ih) Then tata = Iti.Coef_Defocalisation(Ih)
                                Next
                                For Ih = 1 To Iti.Nbe_Cour
                                    Iti.Coef_Defocalisation(Ih) = Iti.Coef_Defocalisation(Ih) / tata
                                Next

                                For Ih = 1 To Iti.Nbe_Cour
                                    For Id = 1 To Iti.Nbe_Cases
                                        If Iti.Coef_Defocalisation(Ih) > 0 Then
                                            PF_cor(j).intensite_reg(Ih, Id) = Iti.intensite_reg(Ih, Id) / Iti.Coef_Defocalisation(Ih)
                                        End If
                                    Next
                                Next

                            ElseIf Not Iti.Coef_Cor_reg Is Nothing Then   '200108 added
                                ReDim Iti.Coef_Defocalisation(Iti.Nbe_Cour)
                                For Ih = 1 To Iti.Nbe_Cour
                                    For Id = 1 To Iti.Nbe_Cases
                                        If Iti.Coef_Cor_reg(Ih, Id) > 0 Then
                                            PF_cor(j).intensite_reg(Ih, Id) = Iti.intensite_reg(Ih, Id) / Iti.Coef_Cor_reg(Ih, Id)
                                        End If
                                    Next
                                    Iti.Coef_Defocalisation(Ih) = Iti.Coef_Cor_reg(Ih, 1)
                                Next
                            End If
                        Else
                            ' For irregular grids, each point is scaled by the largest background
                            ' over its own. With a maximum of 200, a point with background 50 and
                            ' intensity 30 becomes 120. Points with background 0.0001 or less keep
                            ' their cloned value.
                            If Iti.Canal_BKG = True Then   '200107
                                Dim tata As Single = Iti.BkG_crm.Max

                                For Ih = 0 To Iti.nbpo_crm - 1
                                    If Iti.BkG_crm(Ih) > 0.0001 Then PF_cor(j).Int_crm(Ih) = Iti.Int_crm(Ih) * tata / Iti.BkG_crm(Ih)
                                Next
                            Else
                                Dim info As String = "No background values to estimate the diffracting volume variations."
                                Dim Oui As Boolean = False
                                Dim Non As Boolean = False
                                ' Every answer leaves the method here. The earlier COR, CNO and
                                ' REC figures are put back, no corrected figure is added, and the
                                ' progress bar is closed.
                                Dim msg As New MessageBox(info, Oui, Non, "info")
                                Dim result As DialogResult = msg.ShowDialog()
                                Les_figure_pole.Clear() : Les_figure_pole.AddRange(PF_old)
                                fin_PGB()

                                ' All three branches exit, so the reply given in the box does not
                                ' change the outcome.
                                If result = DialogResult.Yes Then
                                    Exit Sub
                                ElseIf result = DialogResult.No Then
                                    Exit Sub
                                Else
                                    Exit Sub
                                End If
                            End If

                        End If
                    End If

                End If

                ' Divides by a thickness and absorption term t_ech = B · (1 - exp(x / cos khi)),
                ' where x is negative. Symmetric case with tet = 20° and Thickness × Coef_Abs =
                ' 0.1: x = -0.2 / sin 20° ≈ -0.585. So t_ech ≈ 0.44 at khi = 0 and ≈ 0.69 at khi =
                ' 60°, and tilted rings are divided by the larger value.
                If Iti.Advanced_Corrections = 1 Then     '0 = not defined, 1 cylindrical specimen, 2 slab, 3 flat 4 irregular data grid, 5 sphere, 6 user defined irregular data grid
                    Ech_ep = Lo_Sample.Thickness
                    Ech_mu = Lo_Sample.Coef_Abs

                    If Iti.Regular_Grid = True Then
                        ' B is 1 when tet = tet2 / 2, because the tangent in the numerator
                        ' vanishes; it moves away from 1 as the two angles leave that ratio.
                        B = 1 + Math.Tan(theta2R / 2 - thetaR) / Math.Tan(theta2R / 2)

                        x = -Ech_ep * Ech_mu * (1 / Math.Sin(theta2R - thetaR) + 1 / Math.Sin(thetaR))

                        For Ih = 1 To Iti.Nbe_Cour
                            khiR = ((Ih - 1) * Iti.PasKhi + Iti.PasKhi / 2) * Math.PI / 180
                            ' Each ring uses its centre tilt. This loop divides every cell, while
                            ' the irregular branch below skips points whose t_ech is 0.00001 or
                            ' less.
                            t_ech = B * (1 - Math.Exp(x / Math.Cos(khiR)))

                            For Id = 1 To Iti.Nbe_Cases
                                PF_cor(j).intensite_reg(Ih, Id) = PF_cor(j).intensite_reg(Ih, Id) / t_ech
                            Next
                        Next
                    Else
                        B = 1 + Math.Tan(theta2R / 2 - thetaR) / Math.Tan(theta2R / 2)

                        x = -Ech_ep * Ech_mu * (1 / Math.Sin(theta2R - thetaR) + 1 / Math.Sin(thetaR))

                        For Id = 0 To Iti.nbpo_crm - 1
                            ' Irregular points use their own khi from the clone rather than a ring
                            ' centre.
                            khiR = PF_cor(j).khi_crm(Id) * Math.PI / 180
                            t_ech = B * (1 - Math.Exp(x / Math.Cos(khiR)))
                            If t_ech > 0.00001 Then PF_cor(j).Int_crm(Id) = PF_cor(j).Int_crm(Id) / t_ech
                        Next
                    End If
                End If

                ' Integration2 gets j, the index of the current clone. The loops after it read
                ' Iti.Coef_Cor_reg (regular) or Iti.Dyss_crm (irregular), so those values must be
                ' in place once the call returns.
                If Iti.Advanced_Corrections = 2 Then     'with big samples             
                    If Iti.Regular_Grid = True Then     'first estimate dyss
                        Integration2(Iti.Collimateur_Largeur, Lo_Sample.Width, Lo_Sample.Height, j)
                        For Ih = 1 To Iti.Nbe_Cour
                            For Id = 1 To Iti.Nbe_Cases
                                ' Divides the clone's current value with no zero check, so every
                                ' Coef_Cor_reg cell must be nonzero.
                                PF_cor(j).intensite_reg(Ih, Id) = PF_cor(j).intensite_reg(Ih, Id) / Iti.Coef_Cor_reg(Ih, Id)
                            Next
                        Next
                    Else
                        Integration2(Iti.Collimateur_Largeur, Lo_Sample.Width, Lo_Sample.Height, j)     'first estimate dyss
                        For Id = 0 To Iti.nbpo_crm - 1
                            ' Here the raw source intensity is divided. Points whose Dyss_crm is
                            ' 0.00001 or less keep their cloned value.
                            If Iti.Dyss_crm(Id) > 0.00001 Then PF_cor(j).Int_crm(Id) = Iti.Int_crm(Id) / Iti.Dyss_crm(Id)
                        Next
                    End If

                End If

                ' Mode 222 applies only to irregular grids and repeats the background-channel
                ' scaling of defocalisation mode 3; on a regular grid it does nothing.
                If Iti.Advanced_Corrections = 222 Then
                    If Iti.Regular_Grid = False Then
                        If Iti.Canal_BKG = True Then   '200107
                            Dim tata As Single = Iti.BkG_crm.Max

                            For Ih = 0 To Iti.nbpo_crm - 1
                                If Iti.BkG_crm(Ih) > 0.0001 Then PF_cor(j).Int_crm(Ih) = Iti.Int_crm(Ih) * tata / Iti.BkG_crm(Ih)
                            Next
                        Else
                            Dim info As String = "No background values to estimate the diffracting volume variations."
                            Dim Oui As Boolean = False
                            Dim Non As Boolean = False
                            ' Same exit as in defocalisation mode 3: the starting list is restored
                            ' and the progress bar closed before leaving, whatever the reply.
                            Dim msg As New MessageBox(info, Oui, Non, "info")
                            Dim result As DialogResult = msg.ShowDialog()
                            Les_figure_pole.Clear() : Les_figure_pole.AddRange(PF_old)
                            fin_PGB()

                            If result = DialogResult.Yes Then
                                Exit Sub
                            ElseIf result = DialogResult.No Then
                                Exit Sub
                            Else
                                Exit Sub
                            End If
                        End If
                    End If
                End If

                ' Compares the footprint length eta with the sample width Lactive, where eta =
                ' ldiff / sin(tet) / cos(khi). With ldiff = 1, tet = 20° and khi = 60°, eta is
                ' about 5.85.
                If Iti.Advanced_Corrections = 3 Then     ', slab 0.2 to 5 mm thicknes, cylindrical wire 0.2 to 1.5 mm ID 0,8 - 3 mm length

                    Lactive = Lo_Sample.Width

                    If Iti.Regular_Grid = True Then
                        ldiff = Iti.Collimateur_Largeur

                        For Ih = 1 To Iti.Nbe_Cour

                            eta = ldiff / Math.Sin(Iti.tet * Math.PI / 180) / Math.Cos(Iti.khi_reg(Ih, 1) * Math.PI / 180)

                            ' The area formula runs only when ldiff < Lactive < eta. Both terms
                            ' under the root are then negative, so their ratio lies between 0 and
                            ' 1 and Acos is defined. Continuing with Lactive = 3: GAMMA ≈ 0.515
                            ' rad, Surf ≈ 5.04 and the coefficient π · 1 · 5.85 / 4 / 5.04 ≈ 0.91,
                            ' which raises that ring by about 9%.
                            If ldiff < Lactive And eta > Lactive Then
                                GAMMA = Math.Acos(Math.Sqrt((Lactive * Lactive - eta * eta) / (ldiff * ldiff - eta * eta)))
                                Surf = ldiff * eta / 2 * (GAMMA - Math.Atan((eta - ldiff) * Math.Sin(GAMMA * 2) / (eta + ldiff + (eta - ldiff) * Math.Cos(GAMMA * 2))))
                                Surf += (Math.PI / 2 - GAMMA) * Lactive * Lactive / 2

                                ' Computed once per ring from the first cell's khi and stored on
                                ' the source's Coef_Cor_reg, which must already be allocated.
                                Iti.Coef_Cor_reg(Ih, 1) = Math.PI * ldiff * eta / 4 / Surf
                            Else
                                Iti.Coef_Cor_reg(Ih, 1) = 1
                            End If

                            For Id = 1 To Iti.Nbe_Cases

                                ' The ring value is copied across all its cells and then applied
                                ' to the source's raw intensities, so the clone's
                                ' background-subtracted values are replaced.
                                Iti.Coef_Cor_reg(Ih, Id) = Iti.Coef_Cor_reg(Ih, 1)

                                PF_cor(j).intensite_reg(Ih, Id) = Iti.intensite_reg(Ih, Id) / Iti.Coef_Cor_reg(Ih, Id)
                            Next
                        Next
                    Else
                        ldiff = Iti.Collimateur_Largeur

                        For Id = 0 To Iti.nbpo_crm - 1

                            eta = ldiff / Math.Sin(Iti.tet * Math.PI / 180) / Math.Cos(Iti.khi_crm(Id) * Math.PI / 180)

                            If ldiff < Lactive And eta > Lactive Then
                                GAMMA = Math.Acos(Math.Sqrt((Lactive * Lactive - eta * eta) / (ldiff * ldiff - eta * eta)))
                                Surf = ldiff * eta / 2 * (GAMMA - Math.Atan((eta - ldiff) * Math.Sin(GAMMA * 2) / (eta + ldiff + (eta - ldiff) * Math.Cos(GAMMA * 2))))
                                Surf += (Math.PI / 2 - GAMMA) * Lactive * Lactive / 2

                                ' Irregular points use their own khi, and the coefficient is only
                                ' applied here, not stored.
                                t_ech = Math.PI * ldiff * eta / 4 / Surf
                            Else
                                t_ech = 1
                            End If

                            If t_ech > 0.00001 Then
                                PF_cor(j).Int_crm(Id) = Iti.Int_crm(Id) / t_ech
                            End If
                        Next
                    End If
                End If

                '=====================================================
                If Math.Abs(Lo_Sample.Rotation_Z) > 0.0001 Then

                    ' Rotations within 0.0001° of zero are skipped by the test above. On a regular
                    ' grid each cell takes the value found at its own phi minus Rotation_Z, so the
                    ' pattern moves by +Rotation_Z, matching the irregular branch that adds
                    ' Rotation_Z to every phi.
                    If Iti.Regular_Grid = True Then
                        posielG = Iti.PasPhi
                        PF_copy = New Single(Iti.Nbe_Cour, Iti.Nbe_Cases) {}   ' to allow calcultion with reference values in case of continuous rotation

                        For Ih = 1 To Iti.Nbe_Cour

                            For Id = 1 To Iti.Nbe_Cases

                                ' One wrap brings phG into 0..360, which is enough while
                                ' |Rotation_Z| is at most 360.
                                phG = (Id - 1) * posielG - Lo_Sample.Rotation_Z
                                If phG < 0 Then phG += 360
                                If phG > 360 Then phG -= 360

                                ' When Rotation_Z is within 0.1° of a multiple of PasPhi the cells
                                ' line up, and the nearest cell is copied; otherwise two
                                ' neighbouring cells are blended.
                                If Math.Abs(Lo_Sample.Rotation_Z Mod posielG) < 0.1 Or Math.Abs(Lo_Sample.Rotation_Z Mod posielG) > posielG - 0.1 Then

                                    ' Math.Round sends halves to the even integer. The wraps keep
                                    ' IdL in 1..Nbe_Cases; phG = 360 gives Nbe_Cases + 1, which
                                    ' wraps to 1 when Nbe_Cases · PasPhi = 360.
                                    IdL = Math.Round(phG / posielG) + 1
                                    If IdL > Iti.Nbe_Cases Then IdL -= Iti.Nbe_Cases
                                    If IdL < 1 Then IdL += Iti.Nbe_Cases

                                    PF_copy(Ih, Id) = PF_cor(j).intensite_reg(Ih, IdL)

                                Else

                                    ' Linear interpolation between cell IdL below phG and the next
                                    ' cell IdPL, which wraps to 1 at the end. With PasPhi = 5 and
                                    ' Rotation_Z = 12, cell 1 gets phG = 348, so IdL = 70 (345°)
                                    ' and IdPL = 71 (350°), weighted 0.4 and 0.6.
                                    IdL = Int(phG / posielG) + 1
                                    If IdL > Iti.Nbe_Cases Then IdL -= Iti.Nbe_Cases
                                    If IdL < 1 Then IdL += Iti.Nbe_Cases
                                    IdPL = IdL + 1
                                    If IdPL > Iti.Nbe_Cases Then IdPL = 1


                                    phiL = (IdL - 1) * posielG
                                    phiPL = IdL * posielG

                                    PF_copy(Ih, Id) = PF_cor(j).intensite_reg(Ih, IdL) * (phiPL - phG) / (phiPL - phiL) + PF_cor(j).intensite_reg(Ih, IdPL) * (phG - phiL) / (phiPL - phiL)
                                End If
                            Next
                        Next

                        ' Written back only after every cell has been read, so no interpolation
                        ' reads a value already shifted in this pass.
                        For Ih = 1 To Iti.Nbe_Cour
                            For Id = 1 To Iti.Nbe_Cases
                                PF_cor(j).intensite_reg(Ih, Id) = PF_copy(Ih, Id)
                            Next
                        Next

                    Else
                        For Id = 0 To PF_cor(j).nbpo_crm - 1
                            ' Irregular points keep their intensities and only move in phi.
                            PF_cor(j).phi_crm(Id) = (PF_cor(j).phi_crm(Id) + Lo_Sample.Rotation_Z) Mod 360
                        Next
                    End If
                End If

                ' Regular grids average the cells that the symmetry maps onto each other.
                ' Irregular grids append mirrored or rotated copies of every point, divide dkhi
                ' and dphi by the number of entries per original point, update nbpo_crm and pass
                ' the set to reduit_CRM. "None" and "Triclinic" leave the figure as it is.
                Select Case Lo_Sample.Sample_Symmetry
                    Case "None"

                    Case "Triclinic"

                    Case "Monoclinic / X" '200109 case bis.. containes no oblique inside a line
                        If Iti.Regular_Grid = True Then
                            For Ih = 1 To Iti.Nbe_Cour
                                ' Pairs cell Id with cell Nbe_Cases - Id + 1 and gives both their
                                ' mean; with 72 cells, 1 pairs with 72 and 36 with 37.
                                For Id = 1 To CInt(Iti.Nbe_Cases / 2)
                                    Ints = (PF_cor(j).intensite_reg(Ih, Id) + PF_cor(j).intensite_reg(Ih, Iti.Nbe_Cases - Id + 1)) / 2
                                    PF_cor(j).intensite_reg(Ih, Id) = Ints

                                    PF_cor(j).intensite_reg(Ih, Iti.Nbe_Cases - Id + 1) = Ints
                                Next
                            Next

                        Else
                            ' Each point array is grown to twice nbpo_crm, and the existing values
                            ' stay in the lower half.
                            ReDim Preserve PF_cor(j).khi_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).phi_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).Int_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).dkhi_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).dphi_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).Dyss_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).FWHM_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).FormFact_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).WRP_crm(PF_cor(j).nbpo_crm * 2 - 1)

                            For Id = 0 To PF_cor(j).nbpo_crm - 1
                                ' Copies land at Id + Iti.nbpo_crm, which is the start of the new
                                ' half only while the source's count equals the clone's count at
                                ' this point. Each copy gets phi mirrored to 360 - phi, so 30
                                ' becomes 330.
                                PF_cor(j).khi_crm(Id + Iti.nbpo_crm) = PF_cor(j).khi_crm(Id)
                                PF_cor(j).phi_crm(Id + Iti.nbpo_crm) = 360 - PF_cor(j).phi_crm(Id)
                                PF_cor(j).Int_crm(Id + Iti.nbpo_crm) = PF_cor(j).Int_crm(Id)
                                PF_cor(j).dkhi_crm(Id + Iti.nbpo_crm) = PF_cor(j).dkhi_crm(Id)
                                PF_cor(j).dphi_crm(Id + Iti.nbpo_crm) = PF_cor(j).dphi_crm(Id)
                                PF_cor(j).Dyss_crm(Id + Iti.nbpo_crm) = PF_cor(j).Dyss_crm(Id)
                                PF_cor(j).FWHM_crm(Id + Iti.nbpo_crm) = PF_cor(j).FWHM_crm(Id)
                                PF_cor(j).FormFact_crm(Id + Iti.nbpo_crm) = PF_cor(j).FormFact_crm(Id)
                                PF_cor(j).WRP_crm(Id + Iti.nbpo_crm) = PF_cor(j).WRP_crm(Id)
                            Next

                            For Id = 0 To PF_cor(j).nbpo_crm * 2 - 1
                                PF_cor(j).dkhi_crm(Id) /= 2
                                PF_cor(j).dphi_crm(Id) /= 2
                            Next

                            ' The count is doubled only after the loops, which is why they still
                            ' use the old count.
                            PF_cor(j).nbpo_crm = PF_cor(j).nbpo_crm * 2
                            reduit_CRM(PF_cor(j))
                        End If

                    Case "Monoclinic / Y" 'identique sauf plan miroir! Et Id>pas0 pour la trans
                        If Iti.Regular_Grid = True Then
                            For Ih = 1 To Iti.Nbe_Cour
                                ' The Y mirror works within halves. Id 1..N/4 pairs with N/2 - Id
                                ' + 1, then Id from N/2 to 3N/4 pairs with N - Id + N/2. With 72
                                ' cells, 1 pairs with 36 and 18 with 19; then 36 pairs with 72,
                                ' and 54 pairs with itself.
                                For Id = 1 To CInt(Iti.Nbe_Cases / 4)
                                    Ints = (PF_cor(j).intensite_reg(Ih, Id) + PF_cor(j).intensite_reg(Ih, Iti.Nbe_Cases / 2 - Id + 1)) / 2
                                    PF_cor(j).intensite_reg(Ih, Id) = Ints

                                    PF_cor(j).intensite_reg(Ih, Iti.Nbe_Cases / 2 - Id + 1) = Ints
                                Next
                                For Id = CInt(Iti.Nbe_Cases / 2) To CInt(3 * Iti.Nbe_Cases / 4)
                                    Ints = (PF_cor(j).intensite_reg(Ih, Id) + PF_cor(j).intensite_reg(Ih, Iti.Nbe_Cases - Id + Iti.Nbe_Cases / 2)) / 2
                                    PF_cor(j).intensite_reg(Ih, Id) = Ints

                                    PF_cor(j).intensite_reg(Ih, Iti.Nbe_Cases - Id + Iti.Nbe_Cases / 2) = Ints
                                Next
                            Next

                        Else
                            ReDim Preserve PF_cor(j).khi_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).phi_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).Int_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).dkhi_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).dphi_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).Dyss_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).FWHM_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).FormFact_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).WRP_crm(PF_cor(j).nbpo_crm * 2 - 1)

                            For Id = 0 To PF_cor(j).nbpo_crm - 1
                                PF_cor(j).khi_crm(Id + Iti.nbpo_crm) = PF_cor(j).khi_crm(Id)
                                ' The mirror copy sits at 180 - phi and is lifted into range when
                                ' negative, so 250 becomes -70 and then 290.
                                PF_cor(j).phi_crm(Id + Iti.nbpo_crm) = 180 - PF_cor(j).phi_crm(Id)
                                If PF_cor(j).phi_crm(Id + Iti.nbpo_crm) < 0 Then PF_cor(j).phi_crm(Id + Iti.nbpo_crm) += 360
                                PF_cor(j).Int_crm(Id + Iti.nbpo_crm) = PF_cor(j).Int_crm(Id)
                                PF_cor(j).dkhi_crm(Id + Iti.nbpo_crm) = PF_cor(j).dkhi_crm(Id)
                                PF_cor(j).dphi_crm(Id + Iti.nbpo_crm) = PF_cor(j).dphi_crm(Id)
                                PF_cor(j).Dyss_crm(Id + Iti.nbpo_crm) = PF_cor(j).Dyss_crm(Id)
                                PF_cor(j).FWHM_crm(Id + Iti.nbpo_crm) = PF_cor(j).FWHM_crm(Id)
                                PF_cor(j).FormFact_crm(Id + Iti.nbpo_crm) = PF_cor(j).FormFact_crm(Id)
                                PF_cor(j).WRP_crm(Id + Iti.nbpo_crm) = PF_cor(j).WRP_crm(Id)
                            Next

                            For Id = 0 To PF_cor(j).nbpo_crm * 2 - 1
                                PF_cor(j).dkhi_crm(Id) /= 2
                                PF_cor(j).dphi_crm(Id) /= 2
                            Next

                            PF_cor(j).nbpo_crm = PF_cor(j).nbpo_crm * 2
                            reduit_CRM(PF_cor(j))
                        End If


                    Case "Monoclinic / Z" 'identique sauf plan miroir! Et Id>pas0 pour la trans
                        If Iti.Regular_Grid = True Then
                            For Ih = 1 To Iti.Nbe_Cour
                                For Id = 1 To CInt(Iti.Nbe_Cases / 2)
                                    ' Pairs each cell of the first half with the cell half a turn
                                    ' later; with 72 cells, 1 pairs with 37 and 36 with 72.
                                    Ints = (PF_cor(j).intensite_reg(Ih, Id) + PF_cor(j).intensite_reg(Ih, Iti.Nbe_Cases / 2 + Id)) / 2
                                    PF_cor(j).intensite_reg(Ih, Id) = Ints

                                    PF_cor(j).intensite_reg(Ih, Iti.Nbe_Cases / 2 + Id) = Ints
                                Next
                            Next

                        Else
                            ReDim Preserve PF_cor(j).khi_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).phi_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).Int_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).dkhi_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).dphi_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).Dyss_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).FWHM_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).FormFact_crm(PF_cor(j).nbpo_crm * 2 - 1)
                            ReDim Preserve PF_cor(j).WRP_crm(PF_cor(j).nbpo_crm * 2 - 1)

                            For Id = 0 To PF_cor(j).nbpo_crm - 1
                                PF_cor(j).khi_crm(Id + Iti.nbpo_crm) = PF_cor(j).khi_crm(Id)
                                ' The copy sits 180° away, so 300 gives 480 and then 120 after Mod
                                ' 360.
                                phi = 180 + PF_cor(j).phi_crm(Id)
                                If phi < 0 Then phi += 360
                                phi = phi Mod 360
                                PF_cor(j).phi_crm(Id + Iti.nbpo_crm) = phi
                                PF_cor(j).Int_crm(Id + Iti.nbpo_crm) = PF_cor(j).Int_crm(Id)
                                PF_cor(j).dkhi_crm(Id + Iti.nbpo_crm) = PF_cor(j).dkhi_crm(Id)
                                PF_cor(j).dphi_crm(Id + Iti.nbpo_crm) = PF_cor(j).dphi_crm(Id)
                                PF_cor(j).Dyss_crm(Id + Iti.nbpo_crm) = PF_cor(j).Dyss_crm(Id)
                                PF_cor(j).FWHM_crm(Id + Iti.nbpo_crm) = PF_cor(j).FWHM_crm(Id)
                                PF_cor(j).FormFact_crm(Id + Iti.nbpo_crm) = PF_cor(j).FormFact_crm(Id)
                                PF_cor(j).WRP_crm(Id + Iti.nbpo_crm) = PF_cor(j).WRP_crm(Id)
                            Next

                            For Id = 0 To PF_cor(j).nbpo_crm * 2 - 1
                                PF_cor(j).dkhi_crm(Id) /= 2
                                PF_cor(j).dphi_crm(Id) /= 2
                            Next

                            PF_cor(j).nbpo_crm = PF_cor(j).nbpo_crm * 2
                            reduit_CRM(PF_cor(j))
                        End If




                    Case "Orthorhombic"

                        If Iti.Regular_Grid = True Then
                            For Ih = 1 To Iti.Nbe_Cour
                                For Id = 1 To CInt(Iti.Nbe_Cases / 4)
                                    ' Groups four cells per ring: Id, N - Id + 1, N/2 - Id + 1 and
                                    ' Id + N/2. With 72 cells, Id = 1 groups cells 1, 72, 36 and
                                    ' 37, and all four get their mean.
                                    Ints = (PF_cor(j).intensite_reg(Ih, Id) + PF_cor(j).intensite_reg(Ih, Iti.Nbe_Cases - Id + 1) + PF_cor(j).intensite_reg(Ih, Iti.Nbe_Cases / 2 - Id + 1) + PF_cor(j).intensite_reg(Ih, Id + Iti.Nbe_Cases / 2)) / 4

                                    PF_cor(j).intensite_reg(Ih, Id) = Ints

                                    PF_cor(j).intensite_reg(Ih, Iti.Nbe_Cases - Id + 1) = Ints
                                    PF_cor(j).intensite_reg(Ih, Iti.Nbe_Cases / 2 - Id + 1) = Ints
                                    PF_cor(j).intensite_reg(Ih, Id + Iti.Nbe_Cases / 2) = Ints
                                Next
                            Next

                        Else
                            ' Upper bound nbpo_crm · 4 leaves room for the original points plus
                            ' three copies of each.
                            ReDim Preserve PF_cor(j).khi_crm(PF_cor(j).nbpo_crm * 4)
                            ReDim Preserve PF_cor(j).phi_crm(PF_cor(j).nbpo_crm * 4)
                            ReDim Preserve PF_cor(j).Int_crm(PF_cor(j).nbpo_crm * 4)
                            ReDim Preserve PF_cor(j).dkhi_crm(PF_cor(j).nbpo_crm * 4)
                            ReDim Preserve PF_cor(j).dphi_crm(PF_cor(j).nbpo_crm * 4)
                            ReDim Preserve PF_cor(j).Dyss_crm(PF_cor(j).nbpo_crm * 4)
                            ReDim Preserve PF_cor(j).FWHM_crm(PF_cor(j).nbpo_crm * 4)
                            ReDim Preserve PF_cor(j).FormFact_crm(PF_cor(j).nbpo_crm * 4)
                            ReDim Preserve PF_cor(j).WRP_crm(PF_cor(j).nbpo_crm * 4)

                            For Id = 0 To PF_cor(j).nbpo_crm - 1
                                PF_cor(j).khi_crm(Id + Iti.nbpo_crm) = PF_cor(j).khi_crm(Id)
                                ' The three copies take phi at 360 - phi, 180 - phi and 180 + phi,
                                ' each wrapped into 0..360; for phi = 30 that is 330, 150 and 210.
                                phi = 360 - PF_cor(j).phi_crm(Id)
                                If phi < 0 Then phi += 360
                                phi = phi Mod 360
                                PF_cor(j).phi_crm(Id + Iti.nbpo_crm) = phi
                                PF_cor(j).Int_crm(Id + Iti.nbpo_crm) = PF_cor(j).Int_crm(Id)
                                PF_cor(j).dkhi_crm(Id + Iti.nbpo_crm) = PF_cor(j).dkhi_crm(Id)
                                PF_cor(j).dphi_crm(Id + Iti.nbpo_crm) = PF_cor(j).dphi_crm(Id)
                                PF_cor(j).Dyss_crm(Id + Iti.nbpo_crm) = PF_cor(j).Dyss_crm(Id)
                                PF_cor(j).FWHM_crm(Id + Iti.nbpo_crm) = PF_cor(j).FWHM_crm(Id)
                                PF_cor(j).FormFact_crm(Id + Iti.nbpo_crm) = PF_cor(j).FormFact_crm(Id)
                                PF_cor(j).WRP_crm(Id + Iti.nbpo_crm) = PF_cor(j).WRP_crm(Id)

                                PF_cor(j).khi_crm(Id + Iti.nbpo_crm * 2) = PF_cor(j).khi_crm(Id)
                                phi = 180 - PF_cor(j).phi_crm(Id)
                                If phi < 0 Then phi += 360
                                phi = phi Mod 360
                                PF_cor(j).phi_crm(Id + Iti.nbpo_crm * 2) = phi
                                PF_cor(j).Int_crm(Id + Iti.nbpo_crm * 2) = PF_cor(j).Int_crm(Id)
                                PF_cor(j).dkhi_crm(Id + Iti.nbpo_crm * 2) = PF_cor(j).dkhi_crm(Id)
                                PF_cor(j).dphi_crm(Id + Iti.nbpo_crm * 2) = PF_cor(j).dphi_crm(Id)
                                PF_cor(j).Dyss_crm(Id + Iti.nbpo_crm * 2) = PF_cor(j).Dyss_crm(Id)
                                PF_cor(j).FWHM_crm(Id + Iti.nbpo_crm * 2) = PF_cor(j).FWHM_crm(Id)
                                PF_cor(j).FormFact_crm(Id + Iti.nbpo_crm * 2) = PF_cor(j).FormFact_crm(Id)
                                PF_cor(j).WRP_crm(Id + Iti.nbpo_crm * 2) = PF_cor(j).WRP_crm(Id)

                                PF_cor(j).khi_crm(Id + Iti.nbpo_crm * 3) = PF_cor(j).khi_crm(Id)
                                phi = 180 + PF_cor(j).phi_crm(Id)
                                If phi < 0 Then phi += 360
                                phi = phi Mod 360
                                PF_cor(j).phi_crm(Id + Iti.nbpo_crm * 3) = phi
                                PF_cor(j).Int_crm(Id + Iti.nbpo_crm * 3) = PF_cor(j).Int_crm(Id)
                                PF_cor(j).dkhi_crm(Id + Iti.nbpo_crm * 3) = PF_cor(j).dkhi_crm(Id)
                                PF_cor(j).dphi_crm(Id + Iti.nbpo_crm * 3) = PF_cor(j).dphi_crm(Id)
                                PF_cor(j).Dyss_crm(Id + Iti.nbpo_crm * 3) = PF_cor(j).Dyss_crm(Id)
                                PF_cor(j).FWHM_crm(Id + Iti.nbpo_crm * 3) = PF_cor(j).FWHM_crm(Id)
                                PF_cor(j).FormFact_crm(Id + Iti.nbpo_crm * 3) = PF_cor(j).FormFact_crm(Id)
                                PF_cor(j).WRP_crm(Id + Iti.nbpo_crm * 3) = PF_cor(j).WRP_crm(Id)
                            Next

                            ' Spans are divided by 4, one share for each entry per original point,
                            ' and the count is multiplied by 4 only afterwards.
                            For Id = 0 To PF_cor(j).nbpo_crm * 4 - 1
                                PF_cor(j).dkhi_crm(Id) /= 4
                                PF_cor(j).dphi_crm(Id) /= 4
                            Next

                            PF_cor(j).nbpo_crm = PF_cor(j).nbpo_crm * 4
                            reduit_CRM(PF_cor(j))
                        End If

                    Case "Fiber"
                        ' Replaces every cell of a ring with the ring mean, so cells holding 2, 4
                        ' and 6 all become 4.
                        If Iti.Regular_Grid = True Then
                            For Ih = 1 To Iti.Nbe_Cour
                                Ints = 0
                                For Id = 1 To Iti.Nbe_Cases
                                    Ints += PF_cor(j).intensite_reg(Ih, Id)
                                Next
                                Ints /= Iti.Nbe_Cases

                                For Id = 1 To Iti.Nbe_Cases
                                    PF_cor(j).intensite_reg(Ih, Id) = Ints
                                Next
                            Next

                        Else
                            ' On an irregular grid no averaging is done. A Yes reply carries on
                            ' with the figure as it is, while No or Cancel leave the method at
                            ' once, so none of the corrected figures is added to Les_figure_pole.
                            Dim info As String = "This operation can not be performed on an irregular data grid."
                            Dim Oui As Boolean = True
                            Dim Non As Boolean = True
                            Dim msg As New MessageBox(info, Oui, Non, "info")
                            Dim result As DialogResult = msg.ShowDialog()

                            If result = DialogResult.Yes Then

                            ElseIf result = DialogResult.No Then
                                Exit Sub
                            ElseIf result = DialogResult.Cancel Then
                                Exit Sub
                            End If
                        End If

                    Case "Axisymmetric / Z"  'Grain orientation tomography: constant m
                        ' Same ring averaging as the Fiber case, with the same handling of
                        ' irregular grids.
                        If Iti.Regular_Grid = True Then
                            For Ih = 1 To Iti.Nbe_Cour
                                Ints = 0
                                For Id = 1 To Iti.Nbe_Cases
                                    Ints += PF_cor(j).intensite_reg(Ih, Id)
                                Next
                                Ints /= Iti.Nbe_Cases

                                For Id = 1 To Iti.Nbe_Cases
                                    PF_cor(j).intensite_reg(Ih, Id) = Ints
                                Next
                            Next

                        Else
                            Dim info As String = "This operation can not be performed on an irregular data grid."
                            Dim Oui As Boolean = True
                            Dim Non As Boolean = True
                            Dim msg As New MessageBox(info, Oui, Non, "info")
                            Dim result As DialogResult = msg.ShowDialog()

                            If result = DialogResult.Yes Then

                            ElseIf result = DialogResult.No Then
                                Exit Sub
                            ElseIf result = DialogResult.Cancel Then
                                Exit Sub
                            End If
                        End If


                End Select

                ' The range is taken after every correction and symmetry step, so it describes the
                ' final values; -100000 and 1000000 only start the search.
                Ints = -100000
                intm = 1000000
                If Iti.Regular_Grid = True Then

                    For Ih = 1 To Iti.Nbe_Cour
                        For Id = 1 To Iti.Nbe_Cases

                            If PF_cor(j).intensite_reg(Ih, Id) > Ints Then Ints = PF_cor(j).intensite_reg(Ih, Id)
                            If PF_cor(j).intensite_reg(Ih, Id) < intm Then intm = PF_cor(j).intensite_reg(Ih, Id)
                        Next
                    Next
                Else
                    For Id = 0 To PF_cor(j).nbpo_crm - 1
                        If PF_cor(j).Int_crm(Id) > Ints Then Ints = PF_cor(j).Int_crm(Id)
                        If PF_cor(j).Int_crm(Id) < intm Then intm = PF_cor(j).Int_crm(Id)
                    Next
                End If

                ' These stored extremes feed the weighting step after the loop.
                PF_cor(j).Intens_Max = Ints
                PF_cor(j).Intens_Min = intm
            End If
        Next

        ' Runs only when at least one figure was corrected and the last one's hkl_poids(0) is
        ' negative. Every corrected figure then gets √(Intens_Max / max_general), so maxima of 400
        ' and 1600 give weights 0.5 and 1.
        If j >= 0 AndAlso PF_cor(j).hkl_poids(0) < 0 Then
            For Ih = 0 To nb_fig - 1
                If PF_cor(Ih).Intens_Max > max_general Then max_general = PF_cor(Ih).Intens_Max
            Next

            For Ih = 0 To nb_fig - 1
                PF_cor(Ih).hkl_poids(0) = Math.Sqrt(PF_cor(Ih).Intens_Max / max_general)
            Next
        End If

        ' Corrected figures are added after the remaining figures, in the order their sources
        ' appeared.
        For Ih = 0 To nb_fig - 1
            Les_figure_pole.Add(PF_cor(Ih))
        Next
        fin_PGB()

    End Sub

End Class
