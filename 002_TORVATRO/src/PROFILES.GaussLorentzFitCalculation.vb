' Turns per-scan peak fit results into pole-figure point lists and writes one semicolon-separated
' .crm text file per fitted plane of each phase, for Gaussian (vazycalcul_Fit_Gauss) or Lorentzian
' (vazycalcul_Fit_Lorentz) profiles. For each plane every scan of lo_PROF is visited: the fitted
' peak position, the scan's khi and phi and Theta_Lu give a declination and an azimuth, and the
' fitted FWHM and intensity give an integrated area, with unphysical results dropped. Kept entries
' go into the class fields Declinaison_FDP, Azimuth_FDP and Aire and into local parallel arrays,
' which are sorted together before being written. Both routines take the phase and plane counts
' from scan 0 and report progress through active_PGB.
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Math
Imports TORVATRO.PROFILES

Partial Public Class PROFILES
    Inherits Form

    ''' <summary>
    ''' Gaussian variant: besides the NaN, sign and width checks, it also drops entries whose fitted
    ''' intensity exceeds 100 times a trimmed mean of that plane's intensities over all scans.
    ''' </summary>
    Private Sub vazycalcul_Fit_Gauss()
        Dim Dkhi, Dphi, lim_inf, lim_sup, calc_FP, coef_FWHM, nb_det_plot As Single
        Dim som_intens, idx_moy As Double
        Dim det_plot As Single()
        Dim mydialog As MessageBox
        Dim nb_det, i, j, ii, jj, idx_deb, idx_fin As Integer
        Dim index_dq, index_dz As Integer
        Dim FWHM_det, BkGd_det, Pic_deb_det As Single()
        Dim radian As Single
        Dim StreamFichierLu As IO.StreamWriter
        ' Degrees-to-radians factor; khi, phi, Theta_Lu and the peak positions are in degrees,
        ' while Math trigonometry works in radians.
        radian = Math.PI / 180

        ' The three result fields and the local arrays get Count + 1 slots, so the highest index
        ' nb_det can reach (Count - 1) always fits.
        ReDim Declinaison_FDP(lo_PROF.les_scans.Count)                  'on réinitialise le nombre de plan détecté d'un coup totalement inconsidéré à la nb total de points par scan
        ReDim Azimuth_FDP(lo_PROF.les_scans.Count)                      'on réinitialise le nombre de plan détecté d'un coup totalement inconsidéré à la nb total de points par scan
        ReDim Aire(lo_PROF.les_scans.Count)

        ReDim FWHM_det(lo_PROF.les_scans.Count)
        ReDim Pic_deb_det(lo_PROF.les_scans.Count)
        ReDim BkGd_det(lo_PROF.les_scans.Count)
        ' Holds one fitted intensity per scan for the current plane; it is sorted only to build
        ' the trimmed mean.
        ReDim det_plot(lo_PROF.les_scans.Count - 1)


        ' Phase and plane counts come from scan 0, and every scan is then indexed with the same
        ' (i, j).
        For i = 0 To lo_PROF.les_scans(0).Fit_nb_phase - 1 Step 1
            For j = 0 To lo_PROF.les_scans(0).Fit_nb_planParPhase(i) - 1 Step 1

                For ii = 0 To lo_PROF.les_scans.Count - 1 Step 1
                    det_plot(ii) = lo_PROF.les_scans(ii).Fit_intens(i, j)
                Next
                ' Ascending bubble sort; som_intens is borrowed as the swap temporary before it is
                ' reset to become the sum.
                For ii = 0 To lo_PROF.les_scans.Count - 1 Step 1
                    For jj = 0 To lo_PROF.les_scans.Count - 2 - ii Step 1
                        If det_plot(jj) > det_plot(jj + 1) Then
                            som_intens = det_plot(jj)
                            det_plot(jj) = det_plot(jj + 1)
                            det_plot(jj + 1) = som_intens
                        End If
                    Next
                Next
                ' Trimmed mean of the sorted intensities, skipping about the lowest and highest 5
                ' %; it is the reference for the outlier test further down.
                som_intens = 0
                nb_det = 0
                ' Example with 20 scans: idx_moy runs from 1 to 18, so 18 values are averaged. The
                ' Double index is converted to Integer when indexing det_plot.
                For idx_moy = 0.05 * lo_PROF.les_scans.Count To 0.95 * lo_PROF.les_scans.Count - 1 Step 1
                    nb_det = nb_det + 1
                    som_intens = som_intens + det_plot(idx_moy)
                Next
                ' With one or two scans the loop adds at most one value, so the smallest intensity
                ' is used as the reference instead.
                If nb_det > 1 Then
                    som_intens = som_intens / nb_det
                Else
                    som_intens = det_plot(0)
                End If
                ' nb_det is the index of the last kept entry, not a count; -1 means nothing kept
                ' yet.
                nb_det = -1
                For index_dq = 0 To lo_PROF.les_scans.Count - 1 Step 1
                    With lo_PROF.les_scans(index_dq)
                        ' The peak window indices are recomputed for the first scan and whenever
                        ' this scan's first 2θ differs from the previous scan's by more than 0.001.
                        ' Otherwise idx_deb and idx_fin keep the values from the previous scan.
                        If index_dq = 0 OrElse Math.Abs(lo_PROF.les_scans(index_dq - 1).Deux_theta(0) - lo_PROF.les_scans(index_dq).Deux_theta(0)) > 0.001 Then
                            ' Finds the first 2θ sample above the peak start. If none is larger,
                            ' the loop leaves ii equal to Count, which the Min below clamps.
                            For ii = 0 To lo_PROF.les_scans(index_dq).Deux_theta.Count - 1 Step 1
                                If .Fit_peak_deb(i, j) < lo_PROF.les_scans(index_dq).Deux_theta(ii) Then
                                    Exit For
                                End If
                            Next
                            ' Clamping to Nb_Donnees_lu - 1 keeps the midpoint index used for
                            ' BkGd_intens inside the data read.
                            idx_deb = Math.Min(ii, lo_PROF.Nb_Donnees_lu - 1)
                            For ii = 0 To lo_PROF.les_scans(index_dq).Deux_theta.Count - 1 Step 1
                                If .Fit_peak_fin(i, j) < lo_PROF.les_scans(index_dq).Deux_theta(ii) Then
                                    Exit For
                                End If
                            Next
                            idx_fin = Math.Min(ii, lo_PROF.Nb_Donnees_lu - 1)
                        End If

                        ' Half the peak centre gives θ; the offset from Theta_Lu is kept in
                        ' radians. Example: start 40, end 42, Theta_Lu 20 gives (82/4 - 20) =
                        ' 0.5°.
                        lim_sup = ((.Fit_peak_deb(i, j) + .Fit_peak_fin(i, j)) / 4 - .Theta_Lu) * radian
                        ' Combines the scan tilt khi with the θ offset; Acos returns a value in
                        ' [0, π], so lim_inf is never negative.
                        lim_inf = Math.Acos(Math.Cos(lo_PROF.khi(index_dq) * radian) * Math.Cos(lim_sup))
                        ' Only geometrically reachable points are kept; when the offset is larger
                        ' than the combined angle the scan adds nothing for this plane.
                        If Math.Abs(lim_sup) <= lim_inf Then
                            nb_det = nb_det + 1
                            calc_FP = Math.Sin(lim_sup) / Math.Sin(lim_inf)
                            ' Near ±1 the ratio is divided by its magnitude plus 1e-6, keeping the
                            ' Asin argument just inside [-1, 1]. Example: khi 0, offset 5° gives
                            ' lim_inf 5° and ratio 1, so Asin(0.999999) is about 89.92° and the
                            ' azimuth is about phi - 89.92.
                            If Math.Abs(calc_FP) > 0.999999 Then
                                Azimuth_FDP(nb_det) = lo_PROF.phi(index_dq) - Math.Asin(calc_FP / (Math.Abs(calc_FP) + 0.000001)) / radian
                            Else
                                Azimuth_FDP(nb_det) = lo_PROF.phi(index_dq) - Math.Asin(calc_FP) / radian
                            End If

                            ' Wraps into [0, 360): phi 10 with an Asin of 30° gives -20, then 340.
                            ' The Mod also folds a value of exactly 360 back to 0.
                            If Azimuth_FDP(nb_det) < 0 Then Azimuth_FDP(nb_det) += 360.0
                            Azimuth_FDP(nb_det) = Azimuth_FDP(nb_det) Mod 360.0
                            Declinaison_FDP(nb_det) = lim_inf / radian
                            ' Integrated Gaussian area taken as sqrt(2π) · FWHM · peak intensity.
                            Aire(nb_det) = Math.Sqrt(2 * Math.PI) * .Fit_FWHM(i, j) * .Fit_intens(i, j)
                            FWHM_det(nb_det) = .Fit_FWHM(i, j)
                            ' Stores the peak centre 2θ, the midpoint of the fitted start and end.
                            Pic_deb_det(nb_det) = (.Fit_peak_deb(i, j) + .Fit_peak_fin(i, j)) / 2
                            ' Background at the midpoint of the peak window; CInt rounds halves to
                            ' even, so indices 10 and 13 give 11.5 and then 12.
                            BkGd_det(nb_det) = .BkGd_intens(CInt((idx_deb + idx_fin) / 2))
                            ' Rejects NaN or negative area or width, width above 20, negative
                            ' centre, and intensities over 100 times the trimmed mean.
                            If Single.IsNaN(Aire(nb_det)) Or Single.IsNaN(FWHM_det(nb_det)) Or Aire(nb_det) < 0 Or FWHM_det(nb_det) < 0 Or FWHM_det(nb_det) > 20 Or Pic_deb_det(nb_det) < 0 Or .Fit_intens(i, j) > som_intens * 100 Then
                                ' Stepping back makes the next accepted scan overwrite this slot,
                                ' so rejected values never reach the file.
                                nb_det = nb_det - 1
                            End If
                        End If
                    End With

                    ' Updates the progress bar and pumps window messages every 50 scans (at 1, 51,
                    ' 101, …) so the form stays responsive.
                    If index_dq Mod 50 = 1 Then
                        active_PGB(index_dq, lo_PROF.Nb_Scans - 1, 0, 0)
                        Application.DoEvents()
                    End If
                Next
                ' For these two scan types the routine stops after the first plane: the shared
                ' arrays hold only that plane's points, and no file or message is produced.
                If lo_PROF.type_scan = 101 Or lo_PROF.type_scan = 201 Then Exit Sub
                Try
                    ' One file per plane: working folder, file base name, "_Gauss_", phase number
                    ' and the Fit_hkl values at positions 0, 1 and 3 concatenated.
                    StreamFichierLu = New IO.StreamWriter(DirName_TORVATRO & "\" & FileSansExt & "_Gauss_" & i.ToString & "_" & lo_PROF.les_scans(0).Fit_hkl(i, j, 0).ToString & lo_PROF.les_scans(0).Fit_hkl(i, j, 1).ToString & lo_PROF.les_scans(0).Fit_hkl(i, j, 3).ToString & ".crm")

                    StreamFichierLu.WriteLine("# h;k;l")
                    StreamFichierLu.WriteLine("# a;b;c;alpha;beta;gamma ")
                    StreamFichierLu.WriteLine("# khi;phi;Dkhi;Dphi;Intens;D2Theta;FWHM;Shape;Dissymetry;WRP;BKGD")
                    ' Values are converted with the current culture, so the decimal separator in
                    ' the whole file follows the machine settings.
                    StreamFichierLu.WriteLine(lo_PROF.les_scans(0).Fit_hkl(i, j, 0).ToString & "; " & lo_PROF.les_scans(0).Fit_hkl(i, j, 1).ToString & "; " & lo_PROF.les_scans(0).Fit_hkl(i, j, 3).ToString)

                    With lo_PROF.les_scans(0).Phases(i)
                        StreamFichierLu.WriteLine(Math.Round(.latt_a, 3).ToString & "; " & Math.Round(.Latt_b, 3).ToString & "; " & Math.Round(.latt_c, 3).ToString & "; " & Math.Round(.latt_al, 3).ToString & "; " & Math.Round(.latt_be, 3).ToString & "; " & Math.Round(.latt_ga, 3).ToString)
                    End With
                    ' Writes nb_det as held (last index), the scan θ, and the centre of the first
                    ' stored entry, which is taken before sorting.
                    StreamFichierLu.WriteLine(nb_det.ToString & "; " & Math.Round(lo_PROF.Theta_Lu, 3).ToString & "; " & Math.Round(Pic_deb_det(0), 3).ToString)

                    Dkhi = 2.5
                    ' Phi step is taken from scans 2 and 3, so at least four phi values must
                    ' exist.
                    Dphi = Math.Abs(lo_PROF.phi(3) - lo_PROF.phi(2))
                    nb_det_plot = 0
                    Dkhi = 0
                    ' Averages the nonzero khi steps over the first nb_det + 1 scans in scan
                    ' order. Example: khi 0, 0, 5, 5, 10 gives steps 5 and 5, so Dkhi is 5;
                    ' without any change Dkhi falls back to 2.5.
                    For ii = 0 To nb_det - 1 Step 1
                        If Math.Abs(lo_PROF.khi(ii) - lo_PROF.khi(ii + 1)) > 0.001 Then
                            Dkhi = Dkhi + Math.Abs(lo_PROF.khi(ii + 1) - lo_PROF.khi(ii))
                            nb_det_plot = nb_det_plot + 1
                        End If
                    Next
                    If nb_det_plot >= 1 Then
                        Dkhi = Dkhi / nb_det_plot
                    Else
                        Dkhi = 2.5
                    End If
                    ' Exchange sort by azimuth over slots 0 to nb_det; all six arrays are swapped
                    ' together through coef_FWHM so each row stays aligned.
                    For index_dq = 0 To nb_det - 1 Step 1
                        For index_dz = index_dq + 1 To nb_det Step 1
                            If Azimuth_FDP(index_dq) > Azimuth_FDP(index_dz) Then
                                coef_FWHM = Azimuth_FDP(index_dq) : Azimuth_FDP(index_dq) = Azimuth_FDP(index_dz) : Azimuth_FDP(index_dz) = coef_FWHM
                                coef_FWHM = Declinaison_FDP(index_dq) : Declinaison_FDP(index_dq) = Declinaison_FDP(index_dz) : Declinaison_FDP(index_dz) = coef_FWHM
                                coef_FWHM = Aire(index_dq) : Aire(index_dq) = Aire(index_dz) : Aire(index_dz) = coef_FWHM
                                coef_FWHM = Pic_deb_det(index_dq) : Pic_deb_det(index_dq) = Pic_deb_det(index_dz) : Pic_deb_det(index_dz) = coef_FWHM
                                coef_FWHM = FWHM_det(index_dq) : FWHM_det(index_dq) = FWHM_det(index_dz) : FWHM_det(index_dz) = coef_FWHM
                                coef_FWHM = BkGd_det(index_dq) : BkGd_det(index_dq) = BkGd_det(index_dz) : BkGd_det(index_dz) = coef_FWHM
                            End If
                        Next
                    Next
                    ' Entries with equal declination are ordered by azimuth.
                    For index_dq = 0 To nb_det - 1 Step 1
                        For index_dz = index_dq + 1 To nb_det Step 1
                            If Declinaison_FDP(index_dq) > Declinaison_FDP(index_dz) OrElse (Declinaison_FDP(index_dq) = Declinaison_FDP(index_dz) AndAlso Azimuth_FDP(index_dq) > Azimuth_FDP(index_dz)) Then
                                coef_FWHM = Azimuth_FDP(index_dq) : Azimuth_FDP(index_dq) = Azimuth_FDP(index_dz) : Azimuth_FDP(index_dz) = coef_FWHM
                                coef_FWHM = Declinaison_FDP(index_dq) : Declinaison_FDP(index_dq) = Declinaison_FDP(index_dz) : Declinaison_FDP(index_dz) = coef_FWHM
                                coef_FWHM = Aire(index_dq) : Aire(index_dq) = Aire(index_dz) : Aire(index_dz) = coef_FWHM
                                coef_FWHM = Pic_deb_det(index_dq) : Pic_deb_det(index_dq) = Pic_deb_det(index_dz) : Pic_deb_det(index_dz) = coef_FWHM
                                coef_FWHM = FWHM_det(index_dq) : FWHM_det(index_dq) = FWHM_det(index_dz) : FWHM_det(index_dz) = coef_FWHM
                                coef_FWHM = BkGd_det(index_dq) : BkGd_det(index_dq) = BkGd_det(index_dz) : BkGd_det(index_dz) = coef_FWHM
                            End If
                        Next
                    Next

                    ' One row per kept entry, inclusive of nb_det; the Shape, Dissymetry and WRP
                    ' columns are always written as 0.
                    For index_dq = 0 To nb_det Step 1
                        StreamFichierLu.WriteLine(Math.Round(Declinaison_FDP(index_dq), 3).ToString & "; " & Math.Round(Azimuth_FDP(index_dq), 3).ToString & "; " & Math.Round(Dkhi, 3).ToString & "; " & Math.Round(Dphi, 3).ToString & "; " & Math.Round(Aire(index_dq), 3).ToString & "; " & Math.Round(Pic_deb_det(index_dq), 3).ToString & "; " & Math.Round(FWHM_det(index_dq), 3).ToString & "; " & Math.Round(0, 3).ToString & "; " & Math.Round(0, 3).ToString & "; " & Math.Round(0, 3).ToString & "; " & Math.Round(BkGd_det(index_dq), 3).ToString)

                    Next
                    ' The writer is closed here and again in Finally; a second Close on a
                    ' StreamWriter has no effect.
                    StreamFichierLu.Close()

                Catch ex As Exception
                    ' A failure for one plane only shows a dialog; the loops then carry on with
                    ' the next plane.
                    mydialog = New MessageBox("Problem during writing CRM file(s)", False, False, "echec")
                    Select Case mydialog.ShowDialog
                        Case DialogResult.Yes
                        Case DialogResult.No
                    End Select
                Finally
                    If StreamFichierLu IsNot Nothing Then StreamFichierLu.Close()
                End Try

            Next
        Next
        ' Shown once after all planes, whatever happened in the individual writes.
        mydialog = New MessageBox("Data were successfully analyzed, *.CRM file(s) has(ve) been created in your working directory, you can now import them through the Xray-import interface", False, False, "succes")
        Select Case mydialog.ShowDialog
            Case DialogResult.Yes
            Case DialogResult.No
        End Select
        idx_fin = 0
        Exit Sub
    End Sub

    ''' <summary>
    ''' Lorentzian variant: same geometry, sorting and file layout, but the area uses π instead of
    ''' sqrt(2π), there is no trimmed-mean outlier test and no check on the peak centre.
    ''' </summary>
    Private Sub vazycalcul_Fit_Lorentz()

        Dim Dkhi, Dphi, lim_inf, lim_sup, calc_FP, coef_FWHM, nb_det_plot As Single
        Dim mydialog As MessageBox
        Dim nb_det, i, j, ii, idx_deb, idx_fin As Integer
        Dim index_dq, index_dz As Integer
        Dim FWHM_det, BkGd_det, Pic_deb_det As Single()
        Dim radian As Single
        Dim StreamFichierLu As IO.StreamWriter
        radian = Math.PI / 180

        ReDim Declinaison_FDP(lo_PROF.les_scans.Count)                  'on réinitialise le nombre de plan détecté d'un coup totalement inconsidéré à la nb total de points par scan
        ReDim Azimuth_FDP(lo_PROF.les_scans.Count)                      'on réinitialise le nombre de plan détecté d'un coup totalement inconsidéré à la nb total de points par scan
        ReDim Aire(lo_PROF.les_scans.Count)

        ReDim FWHM_det(lo_PROF.les_scans.Count)
        ReDim Pic_deb_det(lo_PROF.les_scans.Count)
        ReDim BkGd_det(lo_PROF.les_scans.Count)


        For i = 0 To lo_PROF.les_scans(0).Fit_nb_phase - 1 Step 1
            For j = 0 To lo_PROF.les_scans(0).Fit_nb_planParPhase(i) - 1 Step 1
                ' Reset for each plane, so each file lists only the scans kept for that (phase,
                ' plane) pair.
                nb_det = -1
                For index_dq = 0 To lo_PROF.les_scans.Count - 1 Step 1
                    With lo_PROF.les_scans(index_dq)
                        ' The peak window indices are reused while consecutive scans share the
                        ' same first 2θ within 0.001.
                        If index_dq = 0 OrElse Math.Abs(lo_PROF.les_scans(index_dq - 1).Deux_theta(0) - lo_PROF.les_scans(index_dq).Deux_theta(0)) > 0.001 Then
                            For ii = 0 To lo_PROF.les_scans(index_dq).Deux_theta.Count - 1 Step 1
                                If .Fit_peak_deb(i, j) < lo_PROF.les_scans(index_dq).Deux_theta(ii) Then
                                    Exit For
                                End If
                            Next
                            idx_deb = Math.Min(ii, lo_PROF.Nb_Donnees_lu - 1)
                            For ii = 0 To lo_PROF.les_scans(index_dq).Deux_theta.Count - 1 Step 1
                                If .Fit_peak_fin(i, j) < lo_PROF.les_scans(index_dq).Deux_theta(ii) Then
                                    Exit For
                                End If
                            Next
                            idx_fin = Math.Min(ii, lo_PROF.Nb_Donnees_lu - 1)
                        End If

                        lim_sup = ((.Fit_peak_deb(i, j) + .Fit_peak_fin(i, j)) / 4 - .Theta_Lu) * radian
                        lim_inf = Math.Acos(Math.Cos(lo_PROF.khi(index_dq) * radian) * Math.Cos(lim_sup))
                        ' Scans whose θ offset exceeds the combined tilt angle contribute no point
                        ' to this plane.
                        If Math.Abs(lim_sup) <= lim_inf Then
                            nb_det = nb_det + 1

                            calc_FP = Math.Sin(lim_sup) / Math.Sin(lim_inf)
                            If Math.Abs(calc_FP) > 0.999999 Then
                                Azimuth_FDP(nb_det) = lo_PROF.phi(index_dq) - Math.Asin(calc_FP / (Math.Abs(calc_FP) + 0.000001)) / radian
                            Else
                                Azimuth_FDP(nb_det) = lo_PROF.phi(index_dq) - Math.Asin(calc_FP) / radian
                            End If

                            If Azimuth_FDP(nb_det) < 0 Then Azimuth_FDP(nb_det) += 360
                            Azimuth_FDP(nb_det) = Azimuth_FDP(nb_det) Mod 360
                            Declinaison_FDP(nb_det) = lim_inf / radian
                            ' Integrated Lorentzian area taken as π · FWHM · peak intensity.
                            Aire(nb_det) = Math.PI * .Fit_FWHM(i, j) * .Fit_intens(i, j)
                            FWHM_det(nb_det) = .Fit_FWHM(i, j)
                            Pic_deb_det(nb_det) = (.Fit_peak_deb(i, j) + .Fit_peak_fin(i, j)) / 2
                            BkGd_det(nb_det) = .BkGd_intens(CInt((idx_deb + idx_fin) / 2))
                            ' Rejects NaN or negative area or width and widths above 20; very
                            ' strong intensities are kept here, unlike the Gaussian case.
                            If Single.IsNaN(Aire(nb_det)) Or Single.IsNaN(FWHM_det(nb_det)) Or Aire(nb_det) < 0 Or FWHM_det(nb_det) < 0 Or FWHM_det(nb_det) > 20 Then
                                nb_det = nb_det - 1
                            End If
                        End If
                    End With

                    If index_dq Mod 50 = 1 Then
                        active_PGB(index_dq, lo_PROF.Nb_Scans - 1, 0, 0)
                        Application.DoEvents()
                    End If
                Next
                ' Same early exit as the Gaussian case: the shared arrays keep only the first
                ' plane's points and no file is written.
                If lo_PROF.type_scan = 101 Or lo_PROF.type_scan = 201 Then Exit Sub
                Try
                    ' Same naming scheme as the Gaussian files, with "_Lorenz_" in the name, so
                    ' both variants can sit side by side in the folder.
                    StreamFichierLu = New IO.StreamWriter(DirName_TORVATRO & "\" & FileSansExt & "_Lorenz_" & i.ToString & "_" & lo_PROF.les_scans(0).Fit_hkl(i, j, 0).ToString & lo_PROF.les_scans(0).Fit_hkl(i, j, 1).ToString & lo_PROF.les_scans(0).Fit_hkl(i, j, 3).ToString & ".crm")

                    StreamFichierLu.WriteLine("# h;k;l")
                    StreamFichierLu.WriteLine("# a;b;c;alpha;beta;gamma ")
                    StreamFichierLu.WriteLine("# khi;phi;Dkhi;Dphi;Intens;D2Theta;FWHM;Shape;Dissymetry;WRP;BKGD")
                    StreamFichierLu.WriteLine(lo_PROF.les_scans(0).Fit_hkl(i, j, 0).ToString & "; " & lo_PROF.les_scans(0).Fit_hkl(i, j, 1).ToString & "; " & lo_PROF.les_scans(0).Fit_hkl(i, j, 3).ToString)

                    With lo_PROF.les_scans(0).Phases(i)
                        StreamFichierLu.WriteLine(Math.Round(.latt_a, 3).ToString & "; " & Math.Round(.Latt_b, 3).ToString & "; " & Math.Round(.latt_c, 3).ToString & "; " & Math.Round(.latt_al, 3).ToString & "; " & Math.Round(.latt_be, 3).ToString & "; " & Math.Round(.latt_ga, 3).ToString)
                    End With
                    StreamFichierLu.WriteLine(nb_det.ToString & "; " & Math.Round(lo_PROF.Theta_Lu, 3).ToString & "; " & Math.Round(Pic_deb_det(0), 3).ToString)

                    Dkhi = 2.5
                    Dphi = Math.Abs(lo_PROF.phi(3) - lo_PROF.phi(2))
                    nb_det_plot = 0
                    Dkhi = 0
                    ' Khi spacing is taken from scan indices 0 to nb_det, not from the kept
                    ' entries, so it reflects the scan grid.
                    For ii = 0 To nb_det - 1 Step 1
                        If Math.Abs(lo_PROF.khi(ii) - lo_PROF.khi(ii + 1)) > 0.001 Then
                            Dkhi = Dkhi + Math.Abs(lo_PROF.khi(ii + 1) - lo_PROF.khi(ii))
                            nb_det_plot = nb_det_plot + 1
                        End If
                    Next
                    If nb_det_plot >= 1 Then
                        Dkhi = Dkhi / nb_det_plot
                    Else
                        Dkhi = 2.5
                    End If
                    For index_dq = 0 To nb_det - 1 Step 1
                        For index_dz = index_dq + 1 To nb_det Step 1
                            If Azimuth_FDP(index_dq) > Azimuth_FDP(index_dz) Then
                                coef_FWHM = Azimuth_FDP(index_dq) : Azimuth_FDP(index_dq) = Azimuth_FDP(index_dz) : Azimuth_FDP(index_dz) = coef_FWHM
                                coef_FWHM = Declinaison_FDP(index_dq) : Declinaison_FDP(index_dq) = Declinaison_FDP(index_dz) : Declinaison_FDP(index_dz) = coef_FWHM
                                coef_FWHM = Aire(index_dq) : Aire(index_dq) = Aire(index_dz) : Aire(index_dz) = coef_FWHM
                                coef_FWHM = Pic_deb_det(index_dq) : Pic_deb_det(index_dq) = Pic_deb_det(index_dz) : Pic_deb_det(index_dz) = coef_FWHM
                                coef_FWHM = FWHM_det(index_dq) : FWHM_det(index_dq) = FWHM_det(index_dz) : FWHM_det(index_dz) = coef_FWHM
                                coef_FWHM = BkGd_det(index_dq) : BkGd_det(index_dq) = BkGd_det(index_dz) : BkGd_det(index_dz) = coef_FWHM
                            End If
                        Next
                    Next
                    ' Ordering ends by declination with azimuth breaking ties, as in the Gaussian
                    ' output.
                    For index_dq = 0 To nb_det - 1 Step 1
                        For index_dz = index_dq + 1 To nb_det Step 1
                            If Declinaison_FDP(index_dq) > Declinaison_FDP(index_dz) OrElse (Declinaison_FDP(index_dq) = Declinaison_FDP(index_dz) AndAlso Azimuth_FDP(index_dq) > Azimuth_FDP(index_dz)) Then
                                coef_FWHM = Azimuth_FDP(index_dq) : Azimuth_FDP(index_dq) = Azimuth_FDP(index_dz) : Azimuth_FDP(index_dz) = coef_FWHM
                                coef_FWHM = Declinaison_FDP(index_dq) : Declinaison_FDP(index_dq) = Declinaison_FDP(index_dz) : Declinaison_FDP(index_dz) = coef_FWHM
                                coef_FWHM = Aire(index_dq) : Aire(index_dq) = Aire(index_dz) : Aire(index_dz) = coef_FWHM
                                coef_FWHM = Pic_deb_det(index_dq) : Pic_deb_det(index_dq) = Pic_deb_det(index_dz) : Pic_deb_det(index_dz) = coef_FWHM
                                coef_FWHM = FWHM_det(index_dq) : FWHM_det(index_dq) = FWHM_det(index_dz) : FWHM_det(index_dz) = coef_FWHM
                                coef_FWHM = BkGd_det(index_dq) : BkGd_det(index_dq) = BkGd_det(index_dz) : BkGd_det(index_dz) = coef_FWHM
                            End If
                        Next
                    Next

                    ' Rows run from 0 to nb_det; when nothing was kept, nb_det is -1 and only the
                    ' header lines are written.
                    For index_dq = 0 To nb_det Step 1
                        StreamFichierLu.WriteLine(Math.Round(Declinaison_FDP(index_dq), 3).ToString & "; " & Math.Round(Azimuth_FDP(index_dq), 3).ToString & "; " & Math.Round(Dkhi, 3).ToString & "; " & Math.Round(Dphi, 3).ToString & "; " & Math.Round(Aire(index_dq), 3).ToString & "; " & Math.Round(Pic_deb_det(index_dq), 3).ToString & "; " & Math.Round(FWHM_det(index_dq), 3).ToString & "; " & Math.Round(0, 3).ToString & "; " & Math.Round(0, 3).ToString & "; " & Math.Round(0, 3).ToString & "; " & Math.Round(BkGd_det(index_dq), 3).ToString)

                    Next
                    StreamFichierLu.Close()

                Catch ex As Exception
                    mydialog = New MessageBox("Problem during writing CRM file(s)", False, False, "echec")
                    Select Case mydialog.ShowDialog
                        Case DialogResult.Yes
                        Case DialogResult.No
                    End Select
                Finally
                    ' Closes the writer even when writing threw, so the file handle is released
                    ' before the next plane.
                    If StreamFichierLu IsNot Nothing Then StreamFichierLu.Close()
                End Try

            Next
        Next
        ' The success dialog appears after the loops even if some plane files could not be
        ' written.
        mydialog = New MessageBox("Data were successfully analyzed, *.CRM file(s) has(ve) been created in your working directory, you can now import them through the Xray-import interface", False, False, "succes")
        Select Case mydialog.ShowDialog
            Case DialogResult.Yes
            Case DialogResult.No
        End Select
        idx_fin = 0
        Exit Sub
    End Sub


End Class
