' Compares two loaded textures, each given both as complex series coefficients and as a gridded
' density over Euler angles, and shows how closely they agree. makecorrelation first requires both
' sets to be loaded, to share rank and crystal symmetry, and to have real coefficients that are
' not all zero. It then builds a phase-only coefficient product that can be saved, integrates the
' two gridded densities with cell weights to get global indices, and can write three difference
' tables. Finally it computes per-rank correlation and proportionality values with significance
' bands and shows them in labels, a chart and a grid. Along the way it overwrites the shared CR1,
' CI1, CR2, CI2 arrays and the texind1/texind2 fields, and clamps negative densities in both
' sections to zero.
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class COMPARE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole comparison in one pass. Exit Sub skips the fin_PGB call after the Try block,
    ''' so every exit after the load check calls fin_PGB itself.
    ''' </summary>
    Private Sub makecorrelation()
        Try
            ' An empty type code for either set means that set was never loaded, and nothing has
            ' been computed or changed at this point.
            If lecode_type_data_1 = "" Or lecode_type_data_2 = "" Then
                MsgBox("Please first load your data sets.", MsgBoxStyle.Information, "TORVATRO")
                Exit Sub
            End If

            ' The rank and symmetry checks that follow read the compare objects only after this
            ' call has run on both type codes.
            calcul_ODF_Compare(lecode_type_data_1, lecode_type_data_2)
            ' Two coefficient sets of different ranks have had Verifie's message; nothing is computed.
            If lecode_type_data_1 = "CLMN" And lecode_type_data_2 = "CLMN" Then
                If lo_odf_compare_1.lmaxpp <> lo_odf_compare_2.lmaxpp Or lo_odf_compare_1.lmaxi <> lo_odf_compare_2.lmaxi Then fin_PGB() : Exit Sub
            End If
            Dim dialog As System.Windows.Forms.DialogResult

            ' The per-rank loops below take maxpp from set 1 only, so both sets must have the same
            ' lmaxpp before going on.
            If (lo_ODF_Sections_compare_1.l_ODF.lmaxpp <> lo_ODF_Sections_compare_2.l_ODF.lmaxpp) Then
                dialog = (New MessageBox("The Developpement ranks have to be equal for the two data set, please check the input parameters", False, False, "info")).ShowDialog()
                fin_PGB()
                Exit Sub
            End If

            If (lo_ODF_Sections_compare_1.l_ODF.la_phase.SYM <> lo_ODF_Sections_compare_2.l_ODF.la_phase.SYM) Then
                dialog = (New MessageBox("The two data sets don't display the same crystallographic symmetry, please check your data", False, False, "info")).ShowDialog()
                fin_PGB()
                Exit Sub
            End If

            ' The progress display starts only here; both the normal end and the Catch path reach
            ' fin_PGB at the bottom.
            debut_PGB("Texture correlation in progress", 0, 0)

            ' The optional convolution runs before any coefficient or grid value below is read.
            If (CB_Convolution_Viet.Checked = True) Then
                Calcul_ODF_Convolution_VB()
            End If
            Dim L_ODFsection As New Euler_Section
            flagcompute = True
            Dim po11(45) As Single
            Dim po12(45) As Single
            Dim po21(45) As Single
            Dim po22(45) As Single
            Dim func11(45) As Single
            Dim func12(45) As Single
            Dim func21(45) As Single
            Dim func22(45) As Single
            Dim sum11(45) As Single
            Dim sum12(45) As Single
            Dim sum21(45) As Single
            Dim sum22(45) As Single
            Dim sum31(45) As Single
            Dim sum32(45) As Single
            Dim func31(45) As Single
            Dim func32(45) As Single
            Dim total(45) As Single
            Dim po1pot(45) As Single
            Dim coefcorrX(45) As Single
            Dim coefcorrY(45) As Single
            Dim coefcorr90X(45) As Single
            Dim coefcorr90Y(45) As Single
            Dim coefcorr80X(45) As Single
            Dim coefcorr80Y(45) As Single

            Dim X(45, 2161) As Single
            Dim Y(45, 2161) As Single

            Dim statisX(45) As statis
            Dim statisY(45) As statis

            Dim maxpp As Integer
            maxpp = lo_ODF_Sections_compare_1.l_ODF.lmaxpp

            ' Every per-rank array is resized to exactly maxpp entries, where index L is plotted
            ' as rank L+1. ReDim without Preserve zero-fills them, which the running sums in the
            ' rank loop rely on. X and Y keep 2162 slots per rank for coefficient pairs, and rank
            ' index L adds at most (L+1)² pairs, e.g. 2116 for L = 45.
            ReDim po11(maxpp - 1)
            ReDim po12(maxpp - 1)
            ReDim po21(maxpp - 1)
            ReDim po22(maxpp - 1)
            ReDim func11(maxpp - 1)
            ReDim func12(maxpp - 1)
            ReDim func21(maxpp - 1)
            ReDim func22(maxpp - 1)
            ReDim sum11(maxpp - 1)
            ReDim sum12(maxpp - 1)
            ReDim sum21(maxpp - 1)
            ReDim sum22(maxpp - 1)
            ReDim sum31(maxpp - 1)
            ReDim sum32(maxpp - 1)
            ReDim func31(maxpp - 1)
            ReDim func32(maxpp - 1)
            ReDim total(maxpp - 1)
            ReDim po1pot(maxpp - 1)
            ReDim coefcorrX(maxpp - 1)
            ReDim coefcorrY(maxpp - 1)
            ReDim coefcorr90X(maxpp - 1)
            ReDim coefcorr90Y(maxpp - 1)
            ReDim coefcorr80X(maxpp - 1)
            ReDim coefcorr80Y(maxpp - 1)
            ReDim X(maxpp - 1, 2161)
            ReDim Y(maxpp - 1, 2161)
            ReDim statisX(maxpp - 1)
            ReDim statisY(maxpp - 1)

            ' The shared coefficient arrays are re-created zeroed on every run, so values from an
            ' earlier comparison cannot leak into this one.
            ReDim CR1(46, 46, 47)
            ReDim CI1(46, 46, 47)
            ReDim CR2(46, 46, 47)
            ReDim CI2(46, 46, 47)
            Dim lon As Double
            Dim number As Integer
            ' Unpacks the flat CLMN_R/CLMN_I arrays with the first index slowest and the third
            ' fastest, so entry (l, n, m) comes from position l*2116 + n*46 + m; for example (1,
            ' 0, 2) reads position 2118. Only indices 0..46, 0..45, 0..45 are filled.
            With lo_ODF_Sections_compare_1.l_ODF
                lon = 0
                number = -1
                For l = 0 To 46
                    For n = 0 To 45
                        For m = 0 To 45
                            number = number + 1
                            CR1(l, n, m) = .CLMN_R(number)
                            CI1(l, n, m) = .CLMN_I(number)
                            lon = lon + Math.Abs(CR1(l, n, m))
                        Next
                    Next
                Next
            End With
            ' Only real parts feed the check sum, so a set whose real coefficients add up in
            ' absolute value to under 0.001 is rejected even if its imaginary parts are not zero.
            If (lon < 0.001) Then
                dialog = (New MessageBox("Something went wrong, all C(l,m,n) coef. in texture 1 are zero.", False, False, "echec")).ShowDialog()
                fin_PGB()
                Exit Sub
            End If

            With lo_ODF_Sections_compare_2.l_ODF
                lon = 0
                number = -1
                For l = 0 To 46
                    For n = 0 To 45
                        For m = 0 To 45
                            number = number + 1
                            CR2(l, n, m) = .CLMN_R(number)
                            CI2(l, n, m) = .CLMN_I(number)
                            lon = lon + Math.Abs(CR2(l, n, m))
                        Next
                    Next
                Next
            End With
            If (lon < 0.001) Then
                dialog = (New MessageBox("Something went wrong, all C(l,m,n) coef. in texture 2 are zero.", False, False, "echec")).ShowDialog()
                fin_PGB()
                Exit Sub
            End If

            ' L_ODFsection is a fresh section that takes set 2's rank, phase, isotropic part and
            ' Gauss setting plus a fixed 3° grid over 360°, 180° and 360°. It carries the
            ' coefficient product built below and supplies the step and limit header lines of the
            ' exported tables.
            With L_ODFsection
                .l_ODF.lmaxpp = lo_ODF_Sections_compare_2.l_ODF.lmaxpp
                .l_ODF.lmaxi = lo_ODF_Sections_compare_2.l_ODF.lmaxi
                .l_ODF.Isotropic_Part = lo_ODF_Sections_compare_2.l_ODF.Isotropic_Part
                .l_ODF.Gauss_Phi_0 = lo_ODF_Sections_compare_2.l_ODF.Gauss_Phi_0
                .l_ODF.Gauss_Phi_0 = lo_ODF_Sections_compare_2.l_ODF.Gauss_Phi_0
                .l_ODF.la_phase = lo_ODF_Sections_compare_2.l_ODF.la_phase
                ' The spectra are re-created zero-filled with lmaxpp-1 entries (indices
                ' 0..lmaxpp-2) rather than copied from either set.
                ReDim .l_ODF.Spectre_Reel(.l_ODF.lmaxpp - 2)
                ReDim .l_ODF.Spectre_Imag(.l_ODF.lmaxpp - 2)
                .Lo_Sample.la_Phase = lo_ODF_Sections_compare_2.Lo_Sample.la_Phase
                .Type = 1
                .Pas_Phi1 = 3.0
                .Pas_Phi0 = 3.0
                .Pas_Phi2 = 3.0
                .Phi1MaxVal = 360.0
                .Phi0MaxVal = 180.0
                .Phi2MaxVal = 360.0
            End With
            Dim nombre As Integer
            Dim nombre1 As Integer
            Dim nombre_total As Integer
            Dim nombre_zero1 As Single
            Dim nombre_newp1 As Single
            ' Each coefficient of both sets is scaled to unit modulus and the product C1·conj(C2)
            ' is stored, so only the phase difference remains. Example: C1 = 3+4i and C2 = 0+2i
            ' become 0.6+0.8i and 0+1i, giving CLMN_R = 0.8 and CLMN_I = -0.6. CR1..CI2 keep the
            ' scaled values, and the rank loop further down works on those.
            With L_ODFsection.l_ODF

                Dim correl11, correl12 As Single
                number = -1
                For l = 0 To 46
                    For n = 0 To 45
                        For m = 0 To 45
                            number = number + 1
                            'normalisation des coefficients des deux textures
                            correl11 = CSng(Math.Sqrt(CR1(l, n, m) * CR1(l, n, m) + CI1(l, n, m) * CI1(l, n, m)))
                            correl12 = CSng(Math.Sqrt(CR2(l, n, m) * CR2(l, n, m) + CI2(l, n, m) * CI2(l, n, m)))

                            ' A zero-modulus coefficient is left as it is, which avoids a 0/0
                            ' division and makes its product zero.
                            If (correl11 > 0.0) Then
                                CR1(l, n, m) = CR1(l, n, m) / correl11
                                CI1(l, n, m) = CI1(l, n, m) / correl11
                            End If
                            If (correl12 > 0.0) Then
                                CR2(l, n, m) = CR2(l, n, m) / correl12
                                CI2(l, n, m) = CI2(l, n, m) / correl12
                            End If

                            .CLMN_R(number) = CR1(l, n, m) * CR2(l, n, m) + CI1(l, n, m) * CI2(l, n, m)
                            .CLMN_I(number) = CI1(l, n, m) * CR2(l, n, m) - CR1(l, n, m) * CI2(l, n, m)
                        Next
                    Next
                Next
            End With
            If CB_create_Corr_Coeff_file.Checked Then
                L_ODFsection.NBpolefigure = -1000
                L_ODFsection.Save_As_TORVATRO(DirName_TORVATRO_compare + "\odf_correlation.codf.torvatro")
            End If
            Dim deltaphi1 As Single
            Dim deltaphi0 As Single
            Dim deltaphi2 As Single
            Dim deltaphi11 As Single
            Dim deltaphi01 As Single
            deltaphi01 = CSng(lo_ODF_Sections_compare_1.Pas_Phi1 * Math.PI / 180.0)
            deltaphi0 = CSng(lo_ODF_Sections_compare_1.Pas_Phi0 * Math.PI / 180.0)
            deltaphi11 = CSng(lo_ODF_Sections_compare_1.Pas_Phi2 * Math.PI / 180.0)
            Dim norm1 As Single = 0
            Dim norm2 As Single = 0
            Dim correve As Single = 0
            Dim correl_directe As Single = 0
            ' texind1 and texind2 are shared fields, reset here because the second pass adds each
            ' set's weighted integral of f² to them.
            texind1 = 0
            texind2 = 0
            Dim D1_NSD As Single = 0
            Dim D1_NSD1 As Single = 0
            Dim pet11 As Double = 0
            Dim dummi As Double

            Dim deltaphi00, ponderphi As Single
            Dim norm11 As Double
            Dim norm22 As Double

            ' First pass: each grid cell gets the weight dphi1·dPhi-term·dphi2. phi1 and phi2 use
            ' the trapezoid rule with half steps at both ends, and Phi uses the integral of sin
            ' over the cell, so for a grid spanning 0–360°, 0–180° and 0–360° the weights sum to
            ' about 8π². Negative densities of both sets are clamped to zero in place, then norm11
            ' and norm22 collect each set's weighted integral.
            For I = 1 To lo_ODF_Sections_compare_1.Nb_Phi2
                If (I = 1 Or I = lo_ODF_Sections_compare_1.Nb_Phi2) Then
                    deltaphi2 = deltaphi11 / 2
                Else
                    deltaphi2 = deltaphi11
                End If
                For J = 1 To lo_ODF_Sections_compare_1.Nb_Phi0
                    If (J = 1) Then
                        ' An edge Phi row gets 1 − cos(Δ/2), the integral of sin over half a cell.
                        ' With a 3° step that is about 0.000343, while the row at Phi = 90° gets
                        ' 2·sin(1.5°) ≈ 0.0524.
                        deltaphi00 = CSng(1.0 - Math.Cos(deltaphi0 / 2.0))
                    ElseIf (J = lo_ODF_Sections_compare_1.Nb_Phi0) Then
                        deltaphi00 = CSng(1.0 - Math.Cos(deltaphi0 / 2.0))
                    Else
                        ' sin(Phi)·2·sin(Δ/2) equals cos(Phi − Δ/2) − cos(Phi + Δ/2), the integral
                        ' of sin over the full cell centred on Phi.
                        deltaphi00 = CSng(Math.Sin((J - 1) * deltaphi0) * 2.0 * Math.Sin(deltaphi0 / 2.0))
                    End If
                    For K = 1 To lo_ODF_Sections_compare_1.Nb_Phi1
                        If (K = 1 Or K = lo_ODF_Sections_compare_1.Nb_Phi1) Then
                            deltaphi1 = CSng(deltaphi01 / 2)
                        Else
                            deltaphi1 = deltaphi01
                        End If
                        ponderphi = deltaphi00 * deltaphi1 * deltaphi2
                        ' The clamp writes back into both sections' fgt, so every later sum and
                        ' the exported tables see the clamped values.
                        lo_ODF_Sections_compare_1.fgt(K, J, I) = Math.Max(0.0F, lo_ODF_Sections_compare_1.fgt(K, J, I))
                        lo_ODF_Sections_compare_2.fgt(K, J, I) = Math.Max(0.0F, lo_ODF_Sections_compare_2.fgt(K, J, I))
                        norm11 = norm11 + lo_ODF_Sections_compare_1.fgt(K, J, I) * ponderphi
                        norm22 = norm22 + lo_ODF_Sections_compare_2.fgt(K, J, I) * ponderphi
                    Next
                Next
            Next

            ' The second pass repeats the same weights and needs the finished norm11 and norm22
            ' totals, because norm2 divides by them.
            For I = 1 To lo_ODF_Sections_compare_1.Nb_Phi2
                If (I = 1 Or I = lo_ODF_Sections_compare_1.Nb_Phi2) Then
                    deltaphi2 = deltaphi11 / 2
                Else
                    deltaphi2 = deltaphi11
                End If
                For J = 1 To lo_ODF_Sections_compare_1.Nb_Phi0
                    If (J = 1) Then
                        deltaphi00 = CSng(1.0 - Math.Cos(deltaphi0 / 2.0))
                    ElseIf (J = lo_ODF_Sections_compare_1.Nb_Phi0) Then
                        deltaphi00 = CSng(1.0 - Math.Cos(deltaphi0 / 2.0))
                    Else
                        deltaphi00 = CSng(Math.Sin((J - 1) * deltaphi0) * 2.0 * Math.Sin(deltaphi0 / 2.0))
                    End If
                    For K = 1 To lo_ODF_Sections_compare_1.Nb_Phi1
                        If (K = 1 Or K = lo_ODF_Sections_compare_1.Nb_Phi1) Then
                            deltaphi1 = CSng(deltaphi01 / 2)
                        Else
                            deltaphi1 = deltaphi01
                        End If
                        ponderphi = deltaphi00 * deltaphi1 * deltaphi2
                        ' dummi sums raw products without weights; it is divided by the weight
                        ' total for the Direct Product label.
                        dummi = dummi + lo_ODF_Sections_compare_1.fgt(K, J, I) * lo_ODF_Sections_compare_2.fgt(K, J, I)
                        texind1 = CSng(texind1 + Math.Pow(lo_ODF_Sections_compare_1.fgt(K, J, I), 2) * ponderphi)
                        texind2 = CSng(texind2 + Math.Pow(lo_ODF_Sections_compare_2.fgt(K, J, I), 2) * ponderphi)
                        ' D1_NSD, D1_NSD1 and correve treat each set as a vector of weighted
                        ' values f·w: they hold the two squared lengths and the dot product.
                        D1_NSD = CSng(D1_NSD + Math.Pow((lo_ODF_Sections_compare_1.fgt(K, J, I) * ponderphi), 2))
                        D1_NSD1 = CSng(D1_NSD1 + Math.Pow((lo_ODF_Sections_compare_2.fgt(K, J, I) * ponderphi), 2))
                        ' norm1 collects the weighted squared difference, which becomes a mean
                        ' over the region once divided by pet11.
                        norm1 = CSng(norm1 + Math.Pow((lo_ODF_Sections_compare_2.fgt(K, J, I) - lo_ODF_Sections_compare_1.fgt(K, J, I)), 2) * ponderphi)
                        correve = correve + lo_ODF_Sections_compare_2.fgt(K, J, I) * lo_ODF_Sections_compare_1.fgt(K, J, I) * ponderphi * ponderphi
                        ' Each density is rescaled by 8π²/integral so both integrate to 8π² before
                        ' the absolute difference is weighted. If set 1 is twice set 2 everywhere,
                        ' the rescaled values match and the term is 0. An integral of 0 makes
                        ' these terms infinite or NaN instead of raising an error.
                        norm2 = CSng(norm2 + Math.Abs((lo_ODF_Sections_compare_1.fgt(K, J, I) * 8 * Math.PI * Math.PI) / norm11 - (lo_ODF_Sections_compare_2.fgt(K, J, I) * 8 * Math.PI * Math.PI) / norm22) * ponderphi)
                        ' pet11 is the sum of all cell weights and turns the sums into averages.
                        pet11 = pet11 + ponderphi
                    Next
                Next
            Next

            ' Each export writes a five-line header and then one row per grid point. The header
            ' holds the 3° steps and limits from L_ODFsection, set 1's lattice constants and space
            ' group, and the column names. Rows run with phi1 slowest and phi2 fastest, the
            ' reverse of the integration loops, and carry the three angles, the difference value
            ' and that value times its cell weight; an existing file of the same name is
            ' overwritten.
            If CB_Export_D_ODF.Checked Then
                Dim FICLIN7 As New StreamWriter(DirName_TORVATRO_compare + "\" + FileSansExt_compare + "_ODF1-ODF2.txt")
                Dim ligne As String
                ligne = L_ODFsection.Pas_Phi1.ToString + ";" + L_ODFsection.Phi1MaxVal.ToString
                FICLIN7.WriteLine(ligne)
                ligne = L_ODFsection.Pas_Phi0.ToString + ";" + L_ODFsection.Phi0MaxVal.ToString
                FICLIN7.WriteLine(ligne)
                ligne = L_ODFsection.Pas_Phi2.ToString + ";" + L_ODFsection.Phi2MaxVal.ToString
                FICLIN7.WriteLine(ligne)
                ligne = lo_ODF_Sections_compare_1.l_ODF.la_phase.latt_a.ToString + "; "
                ligne = ligne + lo_ODF_Sections_compare_1.l_ODF.la_phase.Latt_b.ToString + "; "
                ligne = ligne + lo_ODF_Sections_compare_1.l_ODF.la_phase.latt_c.ToString + "; "
                ligne = ligne + lo_ODF_Sections_compare_1.l_ODF.la_phase.latt_al.ToString + "; "
                ligne = ligne + lo_ODF_Sections_compare_1.l_ODF.la_phase.latt_be.ToString + "; "
                ligne = ligne + lo_ODF_Sections_compare_1.l_ODF.la_phase.latt_ga.ToString + "; "
                ligne = ligne + lo_ODF_Sections_compare_1.l_ODF.la_phase.Spatial_Grp.ToString
                FICLIN7.WriteLine(ligne)
                ligne = "Phi1; Phi; Phi2; f1(g) - f2(g); f(g)dg"
                FICLIN7.WriteLine(ligne)
                For k = 1 To lo_ODF_Sections_compare_1.Nb_Phi1
                    If (k = 1 Or k = lo_ODF_Sections_compare_1.Nb_Phi1) Then
                        deltaphi1 = CSng(deltaphi01 / 2)
                    Else
                        deltaphi1 = deltaphi01
                    End If
                    For J = 1 To lo_ODF_Sections_compare_1.Nb_Phi0
                        If (J = 1) Then
                            deltaphi00 = CSng(1.0 - Math.Cos(deltaphi0 / 2.0))
                        ElseIf (J = lo_ODF_Sections_compare_1.Nb_Phi0) Then
                            deltaphi00 = CSng(1.0 - Math.Cos(deltaphi0 / 2.0))
                        Else
                            deltaphi00 = CSng(Math.Sin((J - 1) * deltaphi0) * 2.0 * Math.Sin(deltaphi0 / 2.0))
                        End If
                        For index = 1 To lo_ODF_Sections_compare_1.Nb_Phi2
                            If (index = 1 Or index = lo_ODF_Sections_compare_1.Nb_Phi2) Then
                                deltaphi2 = CSng(deltaphi11 / 2)
                            Else
                                deltaphi2 = deltaphi11
                            End If
                            ponderphi = deltaphi00 * deltaphi1 * deltaphi2
                            ' Angles are rebuilt as (index − 1)·step from set 1's grid, so the
                            ' first row of each block is at 0°.
                            ligne = ((k - 1) * lo_ODF_Sections_compare_1.Pas_Phi1).ToString + "; "
                            ligne = ligne + ((J - 1) * lo_ODF_Sections_compare_1.Pas_Phi0).ToString + "; "
                            ligne = ligne + ((index - 1) * lo_ODF_Sections_compare_1.Pas_Phi2).ToString + "; "
                            ligne = ligne + (lo_ODF_Sections_compare_1.fgt(k, J, index) - lo_ODF_Sections_compare_2.fgt(k, J, index)).ToString + "; "
                            ligne = ligne + ((lo_ODF_Sections_compare_1.fgt(k, J, index) - lo_ODF_Sections_compare_2.fgt(k, J, index)) * ponderphi).ToString
                            FICLIN7.WriteLine(ligne)
                        Next
                    Next
                Next
                FICLIN7.Close()
            End If

            ' Same layout as the previous table, with the squared difference in the last two
            ' columns.
            If CB_Export_D_ODF_2.Checked Then
                Dim FICLIN7 As New StreamWriter(DirName_TORVATRO_compare + "\" + FileSansExt_compare + "_(ODF1-ODF2)2.txt")
                Dim ligne As String
                ligne = L_ODFsection.Pas_Phi1.ToString + ";" + L_ODFsection.Phi1MaxVal.ToString
                FICLIN7.WriteLine(ligne)
                ligne = L_ODFsection.Pas_Phi0.ToString + ";" + L_ODFsection.Phi0MaxVal.ToString
                FICLIN7.WriteLine(ligne)
                ligne = L_ODFsection.Pas_Phi2.ToString + ";" + L_ODFsection.Phi2MaxVal.ToString
                FICLIN7.WriteLine(ligne)
                ligne = lo_ODF_Sections_compare_1.l_ODF.la_phase.latt_a.ToString + "; "
                ligne = ligne + lo_ODF_Sections_compare_1.l_ODF.la_phase.Latt_b.ToString + "; "
                ligne = ligne + lo_ODF_Sections_compare_1.l_ODF.la_phase.latt_c.ToString + "; "
                ligne = ligne + lo_ODF_Sections_compare_1.l_ODF.la_phase.latt_al.ToString + "; "
                ligne = ligne + lo_ODF_Sections_compare_1.l_ODF.la_phase.latt_be.ToString + "; "
                ligne = ligne + lo_ODF_Sections_compare_1.l_ODF.la_phase.latt_ga.ToString + "; "
                ligne = ligne + lo_ODF_Sections_compare_1.l_ODF.la_phase.Spatial_Grp.ToString
                FICLIN7.WriteLine(ligne)
                ligne = "Phi1; Phi; Phi2; (f1(g) - f2(g))**2; f(g)dg"
                FICLIN7.WriteLine(ligne)

                For k = 1 To lo_ODF_Sections_compare_1.Nb_Phi1
                    If (k = 1 Or k = lo_ODF_Sections_compare_1.Nb_Phi1) Then
                        deltaphi1 = CSng(deltaphi01 / 2)
                    Else
                        deltaphi1 = deltaphi01
                    End If
                    For J = 1 To lo_ODF_Sections_compare_1.Nb_Phi0
                        If (J = 1) Then
                            deltaphi00 = CSng(1.0 - Math.Cos(deltaphi0 / 2.0))
                        ElseIf (J = lo_ODF_Sections_compare_1.Nb_Phi0) Then
                            deltaphi00 = CSng(1.0 - Math.Cos(deltaphi0 / 2.0))
                        Else
                            deltaphi00 = CSng(Math.Sin((J - 1) * deltaphi0) * 2.0 * Math.Sin(deltaphi0 / 2.0))
                        End If
                        For index = 1 To lo_ODF_Sections_compare_1.Nb_Phi2
                            If (index = 1 Or index = lo_ODF_Sections_compare_1.Nb_Phi2) Then
                                deltaphi2 = CSng(deltaphi11 / 2)
                            Else
                                deltaphi2 = deltaphi11
                            End If
                            ponderphi = deltaphi00 * deltaphi1 * deltaphi2
                            ligne = ((k - 1) * lo_ODF_Sections_compare_1.Pas_Phi1).ToString + "; "
                            ligne = ligne + ((J - 1) * lo_ODF_Sections_compare_1.Pas_Phi0).ToString + "; "
                            ligne = ligne + ((index - 1) * lo_ODF_Sections_compare_1.Pas_Phi2).ToString + "; "
                            ligne = ligne + (Math.Pow(lo_ODF_Sections_compare_1.fgt(k, J, index) - lo_ODF_Sections_compare_2.fgt(k, J, index), 2)).ToString + "; "
                            ligne = ligne + (Math.Pow(lo_ODF_Sections_compare_1.fgt(k, J, index) - lo_ODF_Sections_compare_2.fgt(k, J, index), 2) * ponderphi).ToString
                            FICLIN7.WriteLine(ligne)
                        Next
                    Next
                Next
                FICLIN7.Close()
            End If

            ' Same layout again, with the absolute difference in the last two columns.
            If CB_Export_D_ODF_Abs.Checked Then
                Dim FICLIN7 As New StreamWriter(DirName_TORVATRO_compare + "\" + FileSansExt_compare + "_ABS(ODF1-ODF2).txt")
                Dim ligne As String
                ligne = L_ODFsection.Pas_Phi1.ToString + ";" + L_ODFsection.Phi1MaxVal.ToString
                FICLIN7.WriteLine(ligne)
                ligne = L_ODFsection.Pas_Phi0.ToString + ";" + L_ODFsection.Phi0MaxVal.ToString
                FICLIN7.WriteLine(ligne)
                ligne = L_ODFsection.Pas_Phi2.ToString + ";" + L_ODFsection.Phi2MaxVal.ToString
                FICLIN7.WriteLine(ligne)
                ligne = lo_ODF_Sections_compare_1.l_ODF.la_phase.latt_a.ToString + "; "
                ligne = ligne + lo_ODF_Sections_compare_1.l_ODF.la_phase.Latt_b.ToString + "; "
                ligne = ligne + lo_ODF_Sections_compare_1.l_ODF.la_phase.latt_c.ToString + "; "
                ligne = ligne + lo_ODF_Sections_compare_1.l_ODF.la_phase.latt_al.ToString + "; "
                ligne = ligne + lo_ODF_Sections_compare_1.l_ODF.la_phase.latt_be.ToString + "; "
                ligne = ligne + lo_ODF_Sections_compare_1.l_ODF.la_phase.latt_ga.ToString + "; "
                ligne = ligne + lo_ODF_Sections_compare_1.l_ODF.la_phase.Spatial_Grp.ToString
                FICLIN7.WriteLine(ligne)
                ligne = "Phi1; Phi; Phi2; Abs(f1(g) - f2(g)); f(g)dg"
                FICLIN7.WriteLine(ligne)

                For k = 1 To lo_ODF_Sections_compare_1.Nb_Phi1
                    If (k = 1 Or k = lo_ODF_Sections_compare_1.Nb_Phi1) Then
                        deltaphi1 = CSng(deltaphi01 / 2)
                    Else
                        deltaphi1 = deltaphi01
                    End If
                    For J = 1 To lo_ODF_Sections_compare_1.Nb_Phi0
                        If (J = 1) Then
                            deltaphi00 = CSng(1.0 - Math.Cos(deltaphi0 / 2.0))
                        ElseIf (J = lo_ODF_Sections_compare_1.Nb_Phi0) Then
                            deltaphi00 = CSng(1.0 - Math.Cos(deltaphi0 / 2.0))
                        Else
                            deltaphi00 = CSng(Math.Sin((J - 1) * deltaphi0) * 2.0 * Math.Sin(deltaphi0 / 2.0))
                        End If
                        For index = 1 To lo_ODF_Sections_compare_1.Nb_Phi2
                            If (index = 1 Or index = lo_ODF_Sections_compare_1.Nb_Phi2) Then
                                deltaphi2 = CSng(deltaphi11 / 2)
                            Else
                                deltaphi2 = deltaphi11
                            End If
                            ponderphi = deltaphi00 * deltaphi1 * deltaphi2
                            ligne = ((k - 1) * lo_ODF_Sections_compare_1.Pas_Phi1).ToString + "; "
                            ligne = ligne + ((J - 1) * lo_ODF_Sections_compare_1.Pas_Phi0).ToString + "; "
                            ligne = ligne + ((index - 1) * lo_ODF_Sections_compare_1.Pas_Phi2).ToString + "; "
                            ligne = ligne + (Math.Abs(lo_ODF_Sections_compare_1.fgt(k, J, index) - lo_ODF_Sections_compare_2.fgt(k, J, index))).ToString + "; "
                            ligne = ligne + (Math.Abs(lo_ODF_Sections_compare_1.fgt(k, J, index) - lo_ODF_Sections_compare_2.fgt(k, J, index)) * ponderphi).ToString
                            FICLIN7.WriteLine(ligne)
                        Next
                    Next
                Next
                FICLIN7.Close()
            End If


            ' norm1 becomes the Texture Difference Index, and norm2, halved and averaged over the
            ' weight total, the V-delta parameter.
            norm1 = norm1 / pet11
            norm2 = 0.5 * norm2
            norm2 = norm2 / pet11
            ' correl_directe = Σf1f2w² / √(Σ(f1w)²·Σ(f2w)²) is 1 when one set is a positive
            ' multiple of the other, since the multiple cancels between numerator and root.
            correl_directe = correve / Math.Sqrt(D1_NSD * D1_NSD1)

            ' For rank index L, the coefficients with third index L and first two indices 0..L are
            ' compared, (L+1)² of them. DoEvents keeps the form responsive during the long loop.
            For L = 0 To maxpp - 1
                Application.DoEvents()
                For N = 0 To L
                    For M = 0 To L
                        ' po11..po22 build the real and imaginary parts of Σ C1·conj(C2),
                        ' func11..func22 the squared norms, and sum11..sum22 plain sums. Because
                        ' the coefficients now have unit modulus, func11 + func12 equals the count
                        ' of nonzero set-1 coefficients at this rank.
                        po11(L) = po11(L) + CR1(M, N, L) * CR2(M, N, L)
                        po12(L) = po12(L) + CI1(M, N, L) * CI2(M, N, L)
                        po21(L) = po21(L) + CI1(M, N, L) * CR2(M, N, L)
                        po22(L) = po22(L) + CR1(M, N, L) * CI2(M, N, L)
                        func11(L) = func11(L) + CR1(M, N, L) * CR1(M, N, L)
                        func12(L) = func12(L) + CI1(M, N, L) * CI1(M, N, L)
                        func21(L) = func21(L) + CR2(M, N, L) * CR2(M, N, L)
                        func22(L) = func22(L) + CI2(M, N, L) * CI2(M, N, L)
                        sum11(L) = sum11(L) + CR1(M, N, L)
                        sum12(L) = sum12(L) + CI1(M, N, L)
                        sum21(L) = sum21(L) + CR2(M, N, L)
                        sum22(L) = sum22(L) + CI2(M, N, L)

                        ' A pair of real parts goes into X and Y when either value is
                        ' non-negligible. po1pot(L) counts these pairs, serves as the next free
                        ' column, and later acts as the sample size n.
                        If Math.Abs(CR2(M, N, L)) > 1.0E-15 Or Math.Abs(CR1(M, N, L)) > 1.0E-15 Then
                            X(L, po1pot(L)) = CR1(M, N, L)
                            Y(L, po1pot(L)) = CR2(M, N, L)
                            po1pot(L) = po1pot(L) + 1
                        End If
                    Next
                Next
                ' Proportionality is the ratio of summed real parts (sum31) and of summed
                ' imaginary parts (sum32). A zero denominator gives NaN or infinity rather than an
                ' exception, and both are fixed up below.
                sum31(L) = sum11(L) / sum21(L)
                sum32(L) = sum12(L) / sum22(L)
                ' func31 and func32 are the real and imaginary parts of Σ C1·conj(C2) /
                ' (‖C1‖·‖C2‖). Example at L = 0 with single coefficients 0.6+0.8i and 1+0i: po11 =
                ' 0.6, po21 = 0.8, both norms are 1, so func31 = 0.6 and func32 = 0.8.
                func31(L) = (po11(L) + po12(L)) / Math.Sqrt((func11(L) + func12(L)) * (func21(L) + func22(L)))
                func32(L) = (po21(L) - po22(L)) / Math.Sqrt((func11(L) + func12(L)) * (func21(L) + func22(L)))
                ' Threshold search: t rises from 0 in steps of 0.001 up to 20 until 1 − betai(n/2,
                ' 0.5, n/(n + t²)) lies within 0.01 of seuil, with n = po1pot(L). The first
                ' matching t becomes r = t/√(n + t²), stored as +r and −r; n = 100 with t = 1.98
                ' would give r ≈ 0.194. If no t qualifies, both stay 0 and are marked NaN further
                ' down. Each threshold and rank can cost about 20 000 betai calls.
                Dim seuil As Single = 0.95
                Dim tstudent As Double = 0
                Do
                    If (Math.Abs(1.0F - betai(po1pot(L) / 2, 0.5, (po1pot(L) / (tstudent ^ 2 + po1pot(L)))) - seuil) < 0.01) Then
                        coefcorrX(L) = tstudent / (Math.Sqrt(po1pot(L) + tstudent * tstudent))
                        coefcorrY(L) = -(coefcorrX(L))
                        Exit Do
                    End If
                    tstudent = tstudent + 0.001
                Loop While tstudent <= 20.0

121:            seuil = 0.9
                ' Same search for the 0.90 threshold, with seuil lowered just above.
                Dim tstudent90 As Double = 0
                Do
                    If (Math.Abs(1.0F - betai(po1pot(L) / 2, 0.5, (po1pot(L) / (tstudent90 ^ 2 + po1pot(L)))) - seuil) < 0.01) Then
                        coefcorr90X(L) = tstudent90 / (Math.Sqrt(po1pot(L) + tstudent90 * tstudent90))
                        coefcorr90Y(L) = -(coefcorr90X(L))
                        Exit Do
                    End If
                    tstudent90 = tstudent90 + 0.001
                Loop While tstudent90 <= 20.0

122:            seuil = 0.8
                ' Same search for the 0.80 threshold.
                Dim tstudent80 As Double = 0
                Do
                    If (Math.Abs(1.0F - betai(po1pot(L) / 2, 0.5, (po1pot(L) / (tstudent80 ^ 2 + po1pot(L)))) - seuil) < 0.01) Then
                        coefcorr80X(L) = tstudent80 / (Math.Sqrt(po1pot(L) + tstudent80 * tstudent80))
                        coefcorr80Y(L) = -(coefcorr80X(L))
                        Exit Do
                    End If
                    tstudent80 = tstudent80 + 0.001
                Loop While tstudent80 <= 20.0

123:
                ' NaN from a rank with no nonzero coefficients (0/0) becomes 0 here, and infinite
                ' proportionality ratios are capped at ±1.
                If Single.IsNaN(func31(L)) Then
                    func31(L) = 0
                End If
                If Single.IsNaN(func32(L)) Then
                    func32(L) = 0
                End If
                If Single.IsNaN(sum31(L)) Then
                    sum31(L) = 0
                End If
                If Single.IsNaN(sum32(L)) Then
                    sum32(L) = 0
                End If
                If Single.IsPositiveInfinity(sum31(L)) Then
                    sum31(L) = 1.0
                End If
                If Single.IsNegativeInfinity(sum31(L)) Then
                    sum31(L) = -1.0
                End If
                If Single.IsPositiveInfinity(sum32(L)) Then
                    sum32(L) = 1.0
                End If
                If Single.IsNegativeInfinity(sum32(L)) Then
                    sum32(L) = -1.0
                End If
                ' total holds the chart and grid position, rank L + 1, so the first rank sits at
                ' 1.
                total(L) = L + 1
                ' Spread statistics from calcecartype2 are computed only when the rank supplied at
                ' least one pair; otherwise statisX and statisY keep their initial value.
                If (po1pot(L) > 0) Then
                    statisX(L) = calcecartype2(X, po1pot(L), L)
                    statisY(L) = calcecartype2(Y, po1pot(L), L)
                End If
            Next
            ' nombre counts the ranks with a nonzero correlation, and it must be known before the
            ' next loop because that loop's weights depend on it.
            For L = 0 To maxpp - 1
                If (func31(L) <> 0) Then
                    nombre = nombre + 1
                End If
            Next
            nombre1 = 0
            ' Zero correlations and zero ratios become NaN (Math.Sqrt(-1)), so the label and grid
            ' code, which tests IsNaN, leaves those ranks blank. Nonzero ranks are weighted from
            ' nombre down to 1 in rank order for nombre_zero1 and from 1 up to nombre for
            ' nombre_newp1. nombre_total sums those weights to nombre·(nombre+1)/2.
            For J = 0 To maxpp - 1
                If (func31(J) = 0) Then
                    func31(J) = CSng(Math.Sqrt(-1))
                Else
                    nombre1 = nombre1 + 1
                    nombre_zero1 = nombre_zero1 + func31(J) * (nombre - nombre1 + 1)
                    nombre_newp1 = nombre_newp1 + func31(J) * nombre1
                    nombre_total = nombre_total + (nombre - nombre1 + 1)
                End If
                If (sum31(J) = 0) Then
                    sum31(J) = CSng(Math.Sqrt(-1))
                End If
                ' A rank with no critical value found loses all six band points, because only
                ' coefcorrX is tested.
                If coefcorrX(J) = 0 Then
                    coefcorrX(J) = CSng(Math.Sqrt(-1))
                    coefcorr90X(J) = CSng(Math.Sqrt(-1))
                    coefcorr80X(J) = CSng(Math.Sqrt(-1))
                    coefcorrY(J) = CSng(Math.Sqrt(-1))
                    coefcorr90Y(J) = CSng(Math.Sqrt(-1))
                    coefcorr80Y(J) = CSng(Math.Sqrt(-1))
                End If
            Next
            ' Example: correlations 0.9, 0.6, 0.3 on three ranks give weights 3,2,1 and 1,2,3 with
            ' total 6. That makes nombre_zero1 = 4.2/6·100 = 70 % and nombre_newp1 = 3.0/6·100 =
            ' 50 %. With no nonzero rank, nombre_total is 0 and both become NaN.
            nombre_zero1 = nombre_zero1 / nombre_total * 100
            nombre_newp1 = nombre_newp1 / nombre_total * 100

            Label332.Text = "Texture Difference Index: " & Math.Round(norm1, 2).ToString
            Label332.Visible = True
            Label331.Text = "Direct Correlation: " & Math.Round(correl_directe, 3).ToString
            Label331.Visible = True
            Label330.Text = "V-delta Parameter: " & Math.Round(norm2, 3).ToString
            Label330.Visible = True
            Label329.Text = "High Ranks: " & Math.Round(nombre_zero1, 2).ToString + "%"
            Label329.Visible = True
            Label328.Text = "Low Ranks: " & Math.Round(nombre_newp1, 2).ToString + "%"
            Label328.Visible = True

            ' Direct Product is the raw point-by-point product sum divided by the summed cell
            ' weights.
            Label319.Text = "Direct Product: " & Math.Round(dummi / pet11, 4).ToString
            Label319.Visible = True

            ' Series 0 is the per-rank correlation and 1 the proportionality ratio. Series 2–4 are
            ' the +95/90/80 % bands and 5–7 the matching negative bands, all plotted against rank
            ' L + 1.
            With Chart3_compare
                .Visible = True
                ' The chart fills the form width to the right of the Compare button, less a
                ' 40-pixel margin.
                .Width = Me.Width - Btn_Compare_Exe.Location.X - Btn_Compare_Exe.Width - 40
                .Series.Clear()
                .Legends.Clear()
                .Series.Add(0)
                .Series.Add(1)
                .Series.Add(2)
                .Series.Add(3)
                .Series.Add(4)
                .Series.Add(5)
                .Series.Add(6)
                .Series.Add(7)

                .ChartAreas(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.True
                .ChartAreas(0).AxisY.Title = "Correlation Coeff."
                .ChartAreas(0).AxisY2.Title = "Proportionality Coeff."

                .ChartAreas(0).AxisX.Title = "l"
                .Series(0).Color = Color.GreenYellow
                .Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Point
                .Series(0).MarkerSize = 10
                .Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle

                .Series(1).Color = Color.FromArgb(255, 210, 219, 239)
                .Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Point
                .Series(1).MarkerSize = 7
                .Series(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle

                .Series(2).Color = Color.Red
                .Series(3).Color = Color.OrangeRed
                .Series(4).Color = Color.DarkOrange
                .Series(5).Color = Color.Red
                .Series(6).Color = Color.OrangeRed
                .Series(7).Color = Color.DarkOrange

                Dim cmp As Integer
                For cmp = 2 To 7
                    .Series(cmp).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    .Series(cmp).MarkerSize = 5
                    .Series(cmp).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                Next

                .Series(2).Points.DataBindXY(total, coefcorrX)
                .Series(3).Points.DataBindXY(total, coefcorr90X)
                .Series(4).Points.DataBindXY(total, coefcorr80X)
                .Series(5).Points.DataBindXY(total, coefcorrY)
                .Series(6).Points.DataBindXY(total, coefcorr90Y)
                .Series(7).Points.DataBindXY(total, coefcorr80Y)

                .Series(0).Points.DataBindXY(total, func31)
                .Series(1).Points.DataBindXY(total, sum31)
                .Series(0).IsValueShownAsLabel = True
                .Series(1).IsValueShownAsLabel = True

                ' Point labels are set by position L, which relies on DataBindXY adding exactly
                ' one point per rank; ranks with a NaN correlation get no custom label.
                For L = 0 To maxpp - 1
                    If Not Single.IsNaN(func31(L)) Then
                        .Series(0).Points(L).Label = Math.Round(func31(L), 2).ToString
                        .Series(1).Points(L).Label = Math.Round(sum31(L), 2).ToString
                        .Series(0).Points(L).LabelForeColor = Color.GreenYellow
                        .Series(1).Points(L).LabelForeColor = Color.FromArgb(255, 210, 219, 239)
                    End If
                Next
                .Series(0).SmartLabelStyle.CalloutLineColor = Color.GreenYellow
                .Series(1).SmartLabelStyle.CalloutLineColor = Color.FromArgb(255, 210, 219, 239)
                ' The x axis runs from 1 to maxpp + 1 with unit ticks, and the primary y axis is
                ' fixed to −1..1, the range of a correlation.
                .ChartAreas(0).AxisX.Maximum = Math.Round(maxpp + 1, 2)
                .ChartAreas(0).AxisX.Minimum = Math.Round(1, 2)
                .ChartAreas(0).AxisY.Maximum = Math.Round(1.0, 2)
                .ChartAreas(0).AxisY.Minimum = Math.Round(-1.0, 2)
                .ChartAreas(0).AxisX.Interval = Math.Round(1, 0)
                ' Only series 1 uses the secondary axis, so ratios outside ±1 are not held to the
                ' primary axis limits.
                .Series(1).YAxisType = DataVisualization.Charting.AxisType.Secondary
            End With

            Application.DoEvents()

            ' The grid mirrors the chart, with row 0 for correlation, row 1 for proportionality
            ' and one 35-pixel column per rank headed L + 1; NaN values leave their cell unset.
            With DataGridView_compare_1
                .RowCount = 2
                .ColumnCount = maxpp
                For L = 0 To maxpp - 1
                    If Not Single.IsNaN(func31(L)) Then
                        .Rows(0).Cells(L).Value = Math.Round(func31(L), 2)
                    End If
                    If Not Single.IsNaN(sum31(L)) Then
                        .Rows(1).Cells(L).Value = Math.Round(sum31(L), 2)
                    End If
                    .Columns(L).HeaderText = L + 1
                    .Columns(L).Width = 35
                Next
                .Rows(0).HeaderCell.Value = "Correlation"
                .Rows(1).HeaderCell.Value = "Proportionality"
                .RowHeadersWidth = 180
                .Width = Chart3_compare.Width
                .Visible = True
            End With
            Panel_Results.Visible = True

        Catch ex As Exception
            ' Any exception raised in the steps above ends here with a generic message, and
            ' control then still reaches fin_PGB.
            Dim dialog As System.Windows.Forms.DialogResult
            dialog = (New MessageBox("A severe error occured in the ""MakeCorrelation"" routine.", False, False, "echec")).ShowDialog()
        End Try
        ' Reached after normal completion and after the Catch, but not after the early Exit Sub
        ' returns, which call fin_PGB themselves.
        fin_PGB()
    End Sub

End Class
