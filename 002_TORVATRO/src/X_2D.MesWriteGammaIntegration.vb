' Writes the measurement description (MES) text file and reduces the current detector image to a
' one-dimensional profile of mean intensity against 2θ over a selected γ range. Write_MES reads
' the image list, detector calibration, phases and Les_Parametres settings, and writes them as
' '#'-headed sections of space-separated values. Integration_gamma and Integration_gamma_PROF read
' Les_Parametres.Integration_Method and call one integration routine. Each routine reads
' Le_Cliche_Courant and le_Detecteur and refills the shared X_to_plot array, which holds one value
' per 2θ bin. Some routines sample (2θ, γ) points projected onto the detector, while others visit
' every pixel and weight it by its 2θ distance from the bin. Every routine ends by dividing each
' bin's sum by its count or its total weight, so a bin that nothing reached stays zero.
Imports System.IO
Imports System.Math
Imports TORVATRO.Modulepublicfunction
Imports System.Windows.Forms.AxHost

Partial Public Class X_2D

    ''' <summary>
    ''' Writes the MES file at Nom_Fichier in this order: a '#mesName:' header taken from the first
    ''' image, a calibration block, and one line per image giving its goniometer angles, offsets,
    ''' time, frame count and file name. When Extended_MES is set, it then adds phase, pole-figure
    ''' and integration-zone blocks. Les_Cliches must hold at least one item, and at least
    ''' NB_Cliches items for the image loop. Numbers go through ToString with the current culture,
    ''' so the decimal separator follows the machine's regional settings.
    ''' </summary>
    Public Sub Write_MES(ByVal Nom_Fichier As String)


        Dim Fich_Courant As Integer
        Dim Nom_Fichier_tab(100) As String
        Dim i As Integer
        Fich_Courant = FreeFile() ' Obtenir un Fichier source libre ...
        Dim unChar As String
        Dim No_Phase As Integer

        Dim sw As StreamWriter
        ' If the writer cannot be created (bad path, locked file, no rights), the user sees a
        ' message box and the method returns without writing anything.
        Try
            sw = New StreamWriter(Nom_Fichier)
        Catch ex As Exception
            MsgBox("Unable to create 'MES' file : " & Nom_Fichier)
            Return
        End Try

        ' The MES name is the file name of the first image only, whatever the number of images.
        unChar = "#mesName:" & Les_Cliches.Item(0).Nom_Fichier
        sw.WriteLine(unChar)

        unChar = "#Calibration"
        sw.WriteLine(unChar)

        unChar = "#pixelSizeX pixelSizeY SampleDist cenX cenY rot1 rot2 rot3 wavelength"
        sw.WriteLine(unChar)

        ' The "##0.000" format always gives three decimals and at least one integer digit: 0.5
        ' becomes "0.500" and 123.45678 becomes "123.457". Lambda uses "0.####", so 1.54056
        ' becomes "1.5406" and 2 becomes "2", with no trailing zeros. The field order must match
        ' the '#pixelSizeX ...' header written just before.
        unChar = le_Detecteur.pixel_size_X_mm.ToString("##0.000") + " " + le_Detecteur.pixel_size_Y_mm.ToString("##0.000") + " " _
            + le_Detecteur.Sample_Distance_mm.ToString("##0.000") + " " + le_Detecteur.X_centre_mm_bin.ToString("##0.000") + " " + le_Detecteur.Y_centre_mm_bin.ToString("##0.000") + " " _
            + le_Detecteur.rot1_deg.ToString("##0.000") + " " + le_Detecteur.rot2_deg.ToString("##0.000") + " " + le_Detecteur.rot3_deg.ToString("##0.000") + " " + Lambda.ToString("0.####")

        sw.WriteLine(unChar)

        unChar = "#Measurement"
        sw.WriteLine(unChar)

        unChar = "#scan_nb 2Theta Theta Phi Chi X-Drive Y-Drive Z-Drive time nbFrame OS_thth OS_th OS_phi OS_chi OS_x OS_y OS_z fileName"
        sw.WriteLine(unChar)


        ' Writes one line per image in list order. The columns follow the '#scan_nb ...' header
        ' exactly, so adding a field means changing both lines together.
        For i = 0 To NB_Cliches - 1

            unChar = Les_Cliches.Item(i).indice.ToString + " " + Les_Cliches.Item(i).Gonio_Deux_Theta.ToString("##0.000") + " " + Les_Cliches.Item(i).Gonio_Theta.ToString("##0.000") + " " + Les_Cliches.Item(i).Gonio_Phi.ToString("##0.000") + " " + Les_Cliches.Item(i).Gonio_Khi.ToString("##0.000") + " "
            unChar = unChar + Les_Cliches.Item(i).Gonio_X_drive.ToString("##0.000") + " " + Les_Cliches.Item(i).Gonio_Y_drive.ToString("##0.000") + " " + Les_Cliches.Item(i).Gonio_Z_drive.ToString("##0.000") + " " + Les_Cliches.Item(i).time.ToString("##0.000") + " " + Les_Cliches.Item(i).Nb_Frames.ToString + " " + Les_Cliches.Item(i).Gonio_Os_thth.ToString("##0.000") + " "
            unChar = unChar + Les_Cliches.Item(i).Gonio_Os_th.ToString("##0.000") + " " + Les_Cliches.Item(i).Gonio_Os_Phi.ToString("##0.000") + " " + Les_Cliches.Item(i).Gonio_Os_Khi.ToString("##0.000") + " " + Les_Cliches.Item(i).Gonio_Os_x.ToString("##0.000") + " " + Les_Cliches.Item(i).Gonio_Os_y.ToString("##0.000") + " " + Les_Cliches.Item(i).Gonio_Os_z.ToString("##0.000") + " "
            unChar = unChar + Les_Cliches.Item(i).Nom_Fichier

            sw.WriteLine(unChar)

        Next
        ' The extended sections are written only when Extended_MES is true. Otherwise the file
        ' ends after the image lines.
        If Extended_MES Then

            unChar = "#Parameter"
            sw.WriteLine(unChar)

            unChar = "#Phase"
            sw.WriteLine(unChar)

            ' The phase count is written on its own line, so a reader knows how many six-value
            ' lattice lines follow. Les_Phases must hold at least Nb_Phases items.
            unChar = Nb_Phases.ToString
            sw.WriteLine(unChar)

            unChar = "#a b c alpha beta gamma"
            sw.WriteLine(unChar)


            For i = 0 To Nb_Phases - 1

                ' Lattice parameters use four decimals ("##0.0000"), one more than the angle
                ' fields elsewhere in the file.
                unChar = Les_Phases.Item(i).latt_a.ToString("##0.0000") + " " + Les_Phases.Item(i).Latt_b.ToString("##0.0000") + " " + Les_Phases.Item(i).latt_c.ToString("##0.0000") + " " + Les_Phases.Item(i).latt_al.ToString("##0.0000") + " " + Les_Phases.Item(i).latt_be.ToString("##0.0000") + " " + Les_Phases.Item(i).latt_ga.ToString("##0.0000")
                sw.WriteLine(unChar)

            Next

            With Les_Parametres
                unChar = "#Pole figures"
                sw.WriteLine(unChar)

                ' Uses the same count-then-rows layout as the phases. FDP_Nb lines follow, each
                ' built from the parallel FDP_ arrays at the same index.
                unChar = .FDP_Nb.ToString
                sw.WriteLine(unChar)


                unChar = "#2theta_Inf 2theta_Sup h k l gamma_Inf gamma_Sup phase color(RGB)"
                sw.WriteLine(unChar)

                For i = 0 To .FDP_Nb - 1
                    ' The hkl indices and phase number use plain ToString. The line colour is
                    ' written as its three byte components, so pure red gives "255 0 0".
                    unChar = .FDP_thetai(i).ToString("##0.000") + " " _
                        + .FDP_thetaf(i).ToString("##0.000") + " " _
                        + .FDP_Xh(i).ToString + " " + .FDP_Xk(i).ToString + " " + .FDP_Xl(i).ToString + " " _
                        + .FDP_Gamma_inf(i).ToString("##0.000") + " " _
                        + .FDP_Gamma_sup(i).ToString("##0.000") + " " _
                        + .FDP_picPhase(i).ToString + " " _
                        + .FDP_couleurdroites(i).R.ToString + " " _
                        + .FDP_couleurdroites(i).G.ToString + " " _
                        + .FDP_couleurdroites(i).B.ToString

                    sw.WriteLine(unChar)
                Next
            End With

            unChar = "#Integration Zone"
            sw.WriteLine(unChar)

            unChar = "#Binning Mask Output_format"
            sw.WriteLine(unChar)
            ' Binning, Masque_bord and Output_Format are written with plain ToString, with no
            ' number format.
            unChar = Les_Parametres.Binning.ToString + " " + Les_Parametres.Masque_bord.ToString + " " + Les_Parametres.Output_Format.ToString
            sw.WriteLine(unChar)

            unChar = "#Gamma_Inf Gamma_Sup Gamma_Step 2theta_Inf 2theta_Sup 2theta_Step Integration_method"
            sw.WriteLine(unChar)

            ' These γ and 2θ limits and steps are the same Les_Parametres fields that the
            ' integration routines below read. Integration_Method is the selector used by
            ' Integration_gamma.
            unChar = Les_Parametres.Gamma_Inf.ToString("##0.000") + " " + Les_Parametres.Gamma_Sup.ToString("##0.000") + " " + Les_Parametres.Gamma_Step.ToString("##0.000") + " " + Les_Parametres.Dtheta_Inf.ToString("##0.000") + " " + Les_Parametres.Dtheta_Sup.ToString("##0.000") + " " + Les_Parametres.Dtheta_Step.ToString("##0.000") + " " + Les_Parametres.Integration_Method.ToString

            sw.WriteLine(unChar)
        End If
        sw.Close()
    End Sub

    '==============================================================================================================================================================
    '==================================== Subroutines d'Integration angulaire 1D ==================================================================================
    '==============================================================================================================================================================

    Public Sub Integration_gamma()

        ' Chooses the scheme from Les_Parametres.Integration_Method. Values 0 to 3 sample points
        ' along constant-2θ arcs on the detector. Value 4 visits every pixel with a Gaussian
        ' weight in 2θ, and value 5 with a parabolic weight. Any other value calls nothing and
        ' leaves X_to_plot as it was.
        Select Case Les_Parametres.Integration_Method

            Case 0
                Integration_Gamma_00()
            Case 1
                Integration_Gamma_aa()
            Case 2
                Integration_Gamma_bb()
            Case 3
                Integration_Gamma_cc()
            Case 4
                Integration_Gamma_dd()
            Case 5
                Integration_Gamma_ee()
        End Select
    End Sub

    ''' <summary>
    ''' Builds the 1D profile as a histogram. Each binned pixel goes into the 2θ bin given by its
    ''' own Tab_2T value, and each bin is averaged over the pixels that landed in it. No γ limits
    ''' are applied, so every pixel with positive intensity counts.
    ''' </summary>
    Private Sub Integration_Gamma_nul()

        Dim tt_inf, tt_sup, Dtt, Del_tt As Single
        Dim Intens_seuil As Single
        Dim Nb_pt_Deux_theta As Integer

        Dim i_tt As Integer
        Dim i As Integer
        Dim Indice_tt, Nb_pix_tt As Integer
        Dim I_f(), Nb_pix() As Single

        Intens_seuil = 0

        tt_inf = Les_Parametres.Dtheta_Inf
        tt_sup = Les_Parametres.Dtheta_Sup
        Dtt = Les_Parametres.Dtheta_Step
        Del_tt = 0

        ' The bin count is the Single quotient converted to Integer, which rounds to nearest with
        ' ties to even. For example, 20 to 80 with step 0.05 gives 1200 bins, and 10 to 20 with
        ' step 3 gives 3.33, so 3 bins.
        Nb_pt_Deux_theta = (tt_sup - tt_inf) / Dtt
        ReDim X_to_plot(0 To Nb_pt_Deux_theta - 1)

        ReDim Nb_pix(0 To Nb_pt_Deux_theta)

        With Le_Cliche_Courant
            ' Walks every binned pixel in storage order; Tab_2T and Intensite share the same
            ' index.
            For i = 0 To .Nb_Pixel_X_bin * .Nb_Pixel_Y_bin - 1


                ' Int floors the index, which is then clamped, so pixels below tt_inf fall into
                ' bin 0 and pixels above tt_sup into the last bin instead of being dropped.
                ' Example: tt_inf 20, Dtt 0.1 and Tab_2T 25.37 give Int(53.7) = 53. Tab_2T 19
                ' gives -10, which is clamped to 0.
                Indice_tt = Int((.Tab_2T(i) - tt_inf) / Dtt)
                Indice_tt = Max(0, Indice_tt)
                Indice_tt = Min(Nb_pt_Deux_theta - 1, Indice_tt)

                ' attention l'angle 2 theta n'est pas regulier dans le cas d'un detecteur plat
                If .Intensite(i) > Intens_seuil Then
                    ' Only intensities strictly above Intens_seuil, which is zero here, enter the
                    ' sum and the count.
                    X_to_plot(Indice_tt) = X_to_plot(Indice_tt) + .Intensite(i)
                    Nb_pix(Indice_tt) = Nb_pix(Indice_tt) + 1

                End If
            Next

            For i_tt = 0 To Nb_pt_Deux_theta
                If Nb_pix(i_tt) > 0 Then X_to_plot(i_tt) = X_to_plot(i_tt) / Nb_pix(i_tt)
            Next
        End With


    End Sub
    ''' <summary>
    ''' Integrates along arcs of constant 2θ. For each 2θ bin it steps γ across [Gamma_Inf,
    ''' Gamma_Sup], projects each (2θ, γ) point onto the detector, takes the intensity of the pixel
    ''' it falls in, and averages those samples. Unlike methods 1 to 3, it first sizes the γ step
    ''' from the detector, so the sampling density follows how fast γ changes from row to row.
    ''' </summary>
    Private Sub Integration_Gamma_00()
        Dim different_gamma As Single ' pas en Gamma pour la MES en Theta/ donnees sur le detecteur
        Dim tt_inf, tt_sup, Del_tt, Dtt, pas_gamma_rad, pas_gamma As Single
        Dim Intens_seuil As Single
        Dim Nb_pt_Deux_theta As Integer

        Dim k, l As Long
        Dim Num_pix_tt, Num_pix_gam As Long
        Dim i_tt, i, j As Long
        Dim Dist_aux As Single

        Dim Gs_ech_sup, Gs_ech_inf As Single 'valeurs des gamma s de l'echantillon (centre de rotation ) en mm
        Dim Inten_ech_calc As Single ' somme des intensites provenant de l'echantillon 

        Dim X_centre_px, Y_centre_px, coefMM_px_bin As Single
        Dim Gs_3_Phi As Single
        Dim Nb_x_bin, Nb_y_bin As Integer
        Dim Nb_pt_Gamma, Nb_pt_Gamma_aux As Integer
        Dim th_m_rad, tan_tt, x_l_aux As Single
        Dim Y_centre1, Y_centre2 As Single

        Dim i_X_centre, i_X_cote, i_Y_centre1, i_Y_cote1, i_Y_centre2, i_Y_cote2 As Long
        Dim cos_tt, sin_tt, phi_l, cos_phi_L(), sin_phi_L() As Single
        Dim X_bin1, X_bin2, Y_bin1, Y_bin2 As Long
        Dim frac_x1, frac_x2, frac_y1, frac_y2 As Single


        Dim Nb_pix_tab() As Single
        Dim pas_lim As Single

        pas_lim = 0.1
        ' Intens_seuil is the intensity threshold. This method compares with >=, so pixels of
        ' exactly zero are counted in the mean; methods 1, 2, 4 and 5 use > and skip them.
        Intens_seuil = 0

        Gs_ech_sup = Les_Parametres.Gamma_Sup
        Gs_ech_inf = Les_Parametres.Gamma_Inf

        Del_tt = 0


        tt_inf = Les_Parametres.Dtheta_Inf
        tt_sup = Les_Parametres.Dtheta_Sup
        Dtt = Les_Parametres.Dtheta_Step

        ' The sample distance and the detector centre are expressed in binned pixels. Once the
        ' centre is added, the projected coordinates below come out directly as bin positions.
        Gs_3_Phi = le_Detecteur.Sample_Distance_px_bin
        X_centre_px = le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin
        Y_centre_px = le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin

        Nb_x_bin = Le_Cliche_Courant.Nb_Pixel_X_bin
        Nb_y_bin = Le_Cliche_Courant.Nb_Pixel_Y_bin


        Nb_pt_Deux_theta = (tt_sup - tt_inf) / Dtt
        ' Default γ sample count, twice the number of detector rows. It is kept when the adaptive
        ' estimate below cannot be made.
        Nb_pt_Gamma_aux = Nb_y_bin * 2

        ReDim X_to_plot(0 To Nb_pt_Deux_theta - 1)
        ReDim Nb_pix_tab(0 To Nb_pt_Deux_theta)

        ReDim cos_phi_L(0 To Nb_pt_Gamma_aux - 1)
        ReDim sin_phi_L(0 To Nb_pt_Gamma_aux - 1)

        cos_tt = Cos(Le_Cliche_Courant.Gonio_Deux_Theta * rad)
        sin_tt = Sin(Le_Cliche_Courant.Gonio_Deux_Theta * rad)
        tan_tt = Tan(tt_sup * rad)

        ' Projects one probe point onto the detector, at the upper 2θ limit and at a γ of half the
        ' γ range. x_l_aux and Y_centre1 are offsets from the beam centre in binned pixels,
        ' derived from the goniometer 2θ and the sample distance.
        x_l_aux = Gs_3_Phi * (cos_tt * tan_tt * Sin((Gs_ech_sup - Gs_ech_inf) / 2 * rad) - sin_tt) / (cos_tt + sin_tt * tan_tt * Sin((Gs_ech_sup - Gs_ech_inf) / 2 * rad))
        Y_centre1 = (x_l_aux * sin_tt - Gs_3_Phi * cos_tt) * tan_tt * Cos((Gs_ech_sup - Gs_ech_inf) / 2 * rad)

        i_X_centre = Int(x_l_aux + X_centre_px)
        i_Y_centre1 = Int(Y_centre1 + Y_centre_px)
        Num_pix_tt = i_X_centre + i_Y_centre1 * Nb_x_bin

        ' The row test uses Nb_y_bin - 1 so that the pixel one row further on (index + Nb_x_bin)
        ' also exists for the γ difference read next.
        If (i_X_centre >= 0) And (i_Y_centre1 >= 0) And (i_X_centre < Nb_x_bin) And (i_Y_centre1 < Nb_y_bin - 1) Then
            If Le_Cliche_Courant.Intensite(Num_pix_tt) >= Intens_seuil Then
                ' The γ step is a quarter of the change in Controle_Gamma between this pixel and
                ' the next row, with a floor of 0.1. Example: a row-to-row change of 0.8 gives a
                ' step of 0.2, so a γ range of 40 gets 200 samples. A change of 0.2 gives 0.05,
                ' which is raised to 0.1, so 400 samples. If the probe point is off the detector
                ' or below the threshold, the default count stays.
                pas_gamma = Abs(Le_Cliche_Courant.Controle_Gamma(Num_pix_tt) - Le_Cliche_Courant.Controle_Gamma(Num_pix_tt + Nb_x_bin)) / 4
                pas_gamma = Max(pas_gamma, 0.1)
                Nb_pt_Gamma_aux = (Gs_ech_sup - Gs_ech_inf) / pas_gamma
                ' Max with 0 keeps the upper bound at -1 or higher, so a non-positive count gives
                ' empty tables.
                ReDim cos_phi_L(0 To Max(Nb_pt_Gamma_aux, 0) - 1)
                ReDim sin_phi_L(0 To Max(Nb_pt_Gamma_aux, 0) - 1)
            End If

        End If
        ' The step is recomputed from the final count, so the samples start at Gamma_Inf and are
        ' evenly spaced. For example, a range of 40 with 200 samples gives exactly 0.2, and the
        ' last sample sits at Gamma_Inf + 39.8; Gamma_Sup itself is never sampled.
        pas_gamma = (Gs_ech_sup - Gs_ech_inf) / Nb_pt_Gamma_aux

        ' The cos and sin of each γ sample are tabulated once here because the inner loop reuses
        ' them for every 2θ bin. Angles are in degrees and are multiplied by rad before each Cos,
        ' Sin or Tan call.
        For j = 0 To Nb_pt_Gamma_aux - 1

            pas_gamma_rad = (Gs_ech_inf + j * pas_gamma) * rad
            cos_phi_L(j) = Cos(pas_gamma_rad)
            sin_phi_L(j) = Sin(pas_gamma_rad)

        Next

        With Le_Cliche_Courant

            ' The goniometer 2θ is the same for the whole image, so its cos and sin serve every
            ' bin.
            cos_tt = Cos(.Gonio_Deux_Theta * rad)
            sin_tt = Sin(.Gonio_Deux_Theta * rad)
            For i_tt = 0 To Nb_pt_Deux_theta - 1

                tan_tt = Tan((tt_inf + i_tt * Dtt) * rad)

                For j = 0 To Nb_pt_Gamma_aux - 1

                    ' Applies the same projection as the probe, now for bin i_tt at γ sample j.
                    ' dist_aux is the horizontal offset and Y_centre2 the vertical offset from the
                    ' beam centre, both in binned pixels. Each bin is evaluated at its lower edge,
                    ' tt_inf + i_tt*Dtt, not at its middle.
                    dist_aux = Gs_3_Phi * (cos_tt * tan_tt * sin_phi_L(j) - sin_tt) / (cos_tt + sin_tt * tan_tt * sin_phi_L(j))
                    Y_centre2 = (dist_aux * sin_tt - Gs_3_Phi * cos_tt) * tan_tt * cos_phi_L(j)

                    ' Adding the centre and flooring gives the bin the point falls in. Int rounds
                    ' toward minus infinity, so -0.3 becomes -1 and is rejected by the bounds test
                    ' instead of landing on column 0.
                    i_X_centre = Int(dist_aux + X_centre_px)
                    i_Y_centre2 = Int(Y_centre2 + Y_centre_px)
                    ' Pixels are stored row by row: with 1000 bins per row, column 5 of row 2 is
                    ' index 5 + 2*1000 = 2005.
                    Num_pix_tt = i_X_centre + i_Y_centre2 * Nb_x_bin

                    ' Points off the detector are skipped, so bins near the detector edges average
                    ' fewer samples. Dividing by Nb_pix_tab below keeps those bins comparable to
                    ' full ones.
                    If (i_X_centre >= 0) And (i_Y_centre2 >= 0) And (i_X_centre < Nb_x_bin) And _
                        (i_Y_centre2 < Nb_y_bin) Then
                        If .Intensite(Num_pix_tt) >= Intens_seuil Then
                            X_to_plot(i_tt) = X_to_plot(i_tt) + .Intensite(Num_pix_tt)
                            Nb_pix_tab(i_tt) = Nb_pix_tab(i_tt) + 1
                        End If

                    End If
                Next

            Next

            For i_tt = 0 To Nb_pt_Deux_theta - 1

                ' Dividing the sum by the sample count gives the mean intensity per bin; bins that
                ' no sample reached stay at 0.
                If Nb_pix_tab(i_tt) > 0 Then X_to_plot(i_tt) = X_to_plot(i_tt) / Nb_pix_tab(i_tt) ' pas de normalisation par le pas angulaire

            Next
        End With


    End Sub

    ''' <summary>
    ''' Uses the same arc sampling as method 0, but with a fixed count of twice the number of
    ''' detector rows spread evenly over the γ range. Only pixels with intensity above zero are
    ''' counted.
    ''' </summary>
    Private Sub Integration_Gamma_aa()
        Dim different_gamma As Single ' pas en Gamma pour la MES en Theta/ donnees sur le detecteur
        Dim tt_inf, tt_sup, Del_tt, Dtt, pas_gamma_rad, pas_gamma As Single
        Dim Intens_seuil As Single
        Dim Nb_pt_Deux_theta As Integer

        Dim k, l As Long
        Dim Num_pix_tt, Num_pix_gam As Long
        Dim i_tt, i, j As Long
        Dim Dist_aux As Single

        Dim Gs_ech_sup, Gs_ech_inf As Single 'valeurs des gamma s de l'echantillon (centre de rotation ) en mm
        Dim Inten_ech_calc As Single ' somme des intensites provenant de l'echantillon 

        Dim X_centre_px, Y_centre_px, coefMM_px_bin As Single
        Dim Gs_3_Phi As Single
        Dim Nb_x_bin, Nb_y_bin As Integer
        Dim Nb_pt_Gamma, Nb_pt_Gamma_aux As Integer
        Dim th_m_rad, tan_tt, x_l_aux As Single
        Dim Y_centre2 As Single

        Dim i_X_centre, i_X_cote, i_Y_centre1, i_Y_cote1, i_Y_centre2, i_Y_cote2 As Long
        Dim cos_tt, sin_tt, phi_l, cos_phi_L(), sin_phi_L() As Single
        Dim X_bin1, X_bin2, Y_bin1, Y_bin2 As Long
        Dim frac_x1, frac_x2, frac_y1, frac_y2 As Single


        Dim Nb_pix_tab() As Single
        Intens_seuil = 0

        Gs_ech_sup = Les_Parametres.Gamma_Sup
        Gs_ech_inf = Les_Parametres.Gamma_Inf

        Del_tt = 0


        tt_inf = Les_Parametres.Dtheta_Inf
        tt_sup = Les_Parametres.Dtheta_Sup
        Dtt = Les_Parametres.Dtheta_Step

        Gs_3_Phi = le_Detecteur.Sample_Distance_px_bin
        X_centre_px = le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin
        Y_centre_px = le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin

        Nb_x_bin = Le_Cliche_Courant.Nb_Pixel_X_bin
        Nb_y_bin = Le_Cliche_Courant.Nb_Pixel_Y_bin


        Nb_pt_Deux_theta = (tt_sup - tt_inf) / Dtt
        ' With 512 rows this gives 1024 samples, so a γ range from -20 to 20 has a step of
        ' 40/1024, about 0.039.
        Nb_pt_Gamma_aux = Nb_y_bin * 2

        ReDim X_to_plot(0 To Nb_pt_Deux_theta - 1)
        ReDim Nb_pix_tab(0 To Nb_pt_Deux_theta)

        ReDim cos_phi_L(0 To Nb_pt_Gamma_aux - 1)
        ReDim sin_phi_L(0 To Nb_pt_Gamma_aux - 1)

        ' The step here is simply range divided by count, with no detector-based adjustment.
        pas_gamma = (Gs_ech_sup - Gs_ech_inf) / Nb_pt_Gamma_aux

        For j = 0 To Nb_pt_Gamma_aux - 1

            pas_gamma_rad = (Gs_ech_inf + j * pas_gamma) * rad
            cos_phi_L(j) = Cos(pas_gamma_rad)
            sin_phi_L(j) = Sin(pas_gamma_rad)

        Next

        With Le_Cliche_Courant

            cos_tt = Cos(.Gonio_Deux_Theta * rad)
            sin_tt = Sin(.Gonio_Deux_Theta * rad)
            For i_tt = 0 To Nb_pt_Deux_theta - 1

                tan_tt = Tan((tt_inf + i_tt * Dtt) * rad)

                For j = 0 To Nb_pt_Gamma_aux - 1

                    dist_aux = Gs_3_Phi * (cos_tt * tan_tt * sin_phi_L(j) - sin_tt) / (cos_tt + sin_tt * tan_tt * sin_phi_L(j))
                    Y_centre2 = (dist_aux * sin_tt - Gs_3_Phi * cos_tt) * tan_tt * cos_phi_L(j)

                    i_X_centre = Int(dist_aux + X_centre_px)
                    i_Y_centre2 = Int(Y_centre2 + Y_centre_px)
                    Num_pix_tt = i_X_centre + i_Y_centre2 * Nb_x_bin

                    If (i_X_centre >= 0) And (i_Y_centre2 >= 0) And (i_X_centre < Nb_x_bin) And _
                        (i_Y_centre2 < Nb_y_bin) Then
                        ' Strict > here: pixels exactly at Intens_seuil (zero) are left out of
                        ' both the sum and the count.
                        If .Intensite(Num_pix_tt) > Intens_seuil Then
                            X_to_plot(i_tt) = X_to_plot(i_tt) + .Intensite(Num_pix_tt)
                            Nb_pix_tab(i_tt) = Nb_pix_tab(i_tt) + 1
                        End If

                    End If
                Next

            Next

            For i_tt = 0 To Nb_pt_Deux_theta - 1

                If Nb_pix_tab(i_tt) > 0 Then X_to_plot(i_tt) = X_to_plot(i_tt) / Nb_pix_tab(i_tt) ' pas de normalisation par le pas angulaire

            Next
        End With


    End Sub

    ''' <summary>
    ''' Identical to method 1, except that γ is sampled four times per detector row. This covers
    ''' each arc more finely at four times the inner-loop cost.
    ''' </summary>
    Private Sub Integration_Gamma_bb()
        Dim different_gamma As Single ' pas en Gamma pour la MES en Theta/ donnees sur le detecteur
        Dim tt_inf, tt_sup, Del_tt, Dtt, pas_gamma_rad, pas_gamma As Single
        Dim Intens_seuil As Single
        Dim Nb_pt_Deux_theta As Integer

        Dim k, l As Long
        Dim Num_pix_tt, Num_pix_gam As Long
        Dim i_tt, i, j As Long
        Dim Dist_aux As Single

        Dim Gs_ech_sup, Gs_ech_inf As Single 'valeurs des gamma s de l'echantillon (centre de rotation ) en mm
        Dim Inten_ech_calc As Single ' somme des intensites provenant de l'echantillon 

        Dim X_centre_px, Y_centre_px, coefMM_px_bin As Single
        Dim Gs_3_Phi As Single
        Dim Nb_x_bin, Nb_y_bin As Integer
        Dim Nb_pt_Gamma, Nb_pt_Gamma_aux As Integer
        Dim th_m_rad, tan_tt, x_l_aux As Single
        Dim Y_centre2 As Single

        Dim i_X_centre, i_X_cote, i_Y_centre1, i_Y_cote1, i_Y_centre2, i_Y_cote2 As Long
        Dim cos_tt, sin_tt, phi_l, cos_phi_L(), sin_phi_L() As Single
        Dim X_bin1, X_bin2, Y_bin1, Y_bin2 As Long
        Dim frac_x1, frac_x2, frac_y1, frac_y2 As Single


        Dim Nb_pix_tab() As Single
        Intens_seuil = 0

        Gs_ech_sup = Les_Parametres.Gamma_Sup
        Gs_ech_inf = Les_Parametres.Gamma_Inf

        Del_tt = 0


        tt_inf = Les_Parametres.Dtheta_Inf
        tt_sup = Les_Parametres.Dtheta_Sup
        Dtt = Les_Parametres.Dtheta_Step

        Gs_3_Phi = le_Detecteur.Sample_Distance_px_bin
        X_centre_px = le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin
        Y_centre_px = le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin

        Nb_x_bin = Le_Cliche_Courant.Nb_Pixel_X_bin
        Nb_y_bin = Le_Cliche_Courant.Nb_Pixel_Y_bin


        Nb_pt_Deux_theta = (tt_sup - tt_inf) / Dtt
        ' Four samples per row means 512 rows give 2048 γ points per 2θ bin. Several samples often
        ' land in the same pixel, which then weighs more in the mean.
        Nb_pt_Gamma_aux = Nb_y_bin * 4

        ReDim X_to_plot(0 To Nb_pt_Deux_theta - 1)
        ReDim Nb_pix_tab(0 To Nb_pt_Deux_theta)

        ReDim cos_phi_L(0 To Nb_pt_Gamma_aux - 1)
        ReDim sin_phi_L(0 To Nb_pt_Gamma_aux - 1)

        pas_gamma = (Gs_ech_sup - Gs_ech_inf) / Nb_pt_Gamma_aux

        For j = 0 To Nb_pt_Gamma_aux - 1

            pas_gamma_rad = (Gs_ech_inf + j * pas_gamma) * rad
            cos_phi_L(j) = Cos(pas_gamma_rad)
            sin_phi_L(j) = Sin(pas_gamma_rad)

        Next

        With Le_Cliche_Courant

            cos_tt = Cos(.Gonio_Deux_Theta * rad)
            sin_tt = Sin(.Gonio_Deux_Theta * rad)
            For i_tt = 0 To Nb_pt_Deux_theta - 1

                tan_tt = Tan((tt_inf + i_tt * Dtt) * rad)

                For j = 0 To Nb_pt_Gamma_aux - 1

                    dist_aux = Gs_3_Phi * (cos_tt * tan_tt * sin_phi_L(j) - sin_tt) / (cos_tt + sin_tt * tan_tt * sin_phi_L(j))
                    Y_centre2 = (dist_aux * sin_tt - Gs_3_Phi * cos_tt) * tan_tt * cos_phi_L(j)

                    i_X_centre = Int(dist_aux + X_centre_px)
                    i_Y_centre2 = Int(Y_centre2 + Y_centre_px)
                    Num_pix_tt = i_X_centre + i_Y_centre2 * Nb_x_bin

                    If (i_X_centre >= 0) And (i_Y_centre2 >= 0) And (i_X_centre < Nb_x_bin) And _
                        (i_Y_centre2 < Nb_y_bin) Then
                        If .Intensite(Num_pix_tt) > Intens_seuil Then
                            X_to_plot(i_tt) = X_to_plot(i_tt) + .Intensite(Num_pix_tt)
                            Nb_pix_tab(i_tt) = Nb_pix_tab(i_tt) + 1
                        End If

                    End If
                Next

            Next


            For i_tt = 0 To Nb_pt_Deux_theta - 1

                If Nb_pix_tab(i_tt) > 0 Then X_to_plot(i_tt) = X_to_plot(i_tt) / Nb_pix_tab(i_tt) ' pas de normalisation par le pas angulaire

            Next
        End With


    End Sub
    ''' <summary>
    ''' Samples arcs with four γ points per row, like method 2. Each sample, however, reads the four
    ''' pixels around the projected point and blends them by bilinear interpolation instead of
    ''' taking the single pixel it falls in.
    ''' </summary>
    Private Sub Integration_Gamma_cc()
        Dim different_gamma As Single ' pas en Gamma pour la MES en Theta/ donnees sur le detecteur
        Dim tt_inf, tt_sup, Del_tt, Dtt, pas_gamma_rad, pas_gamma As Single
        Dim Intens_seuil As Single
        Dim Nb_pt_Deux_theta As Integer

        Dim k, l As Long
        Dim Num_pix_tt, Num_pix_gam As Long
        Dim i_tt, i, j As Long
        Dim Dist_aux As Single

        Dim Gs_ech_sup, Gs_ech_inf As Single 'valeurs des gamma s de l'echantillon (centre de rotation ) en mm
        Dim Inten_ech_calc As Single ' somme des intensites provenant de l'echantillon 

        Dim X_centre_px, Y_centre_px, coefMM_px_bin As Single
        Dim Gs_3_Phi As Single
        Dim Nb_x_bin, Nb_y_bin As Integer
        Dim Nb_pt_Gamma, Nb_pt_Gamma_aux As Integer
        Dim th_m_rad, tan_tt, x_l_aux As Single
        Dim X_CENTRE, Y_CENTRE, Y_centre2 As Single

        Dim i_X_centre, i_X_cote, i_Y_centre1, i_Y_cote1, i_Y_centre2, i_Y_cote2 As Long
        Dim cos_tt, sin_tt, phi_l, cos_phi_L(), sin_phi_L() As Single
        Dim X_bin1, X_bin2, Y_bin1, Y_bin2 As Long
        Dim frac_x1, frac_x2, frac_y1, frac_y2 As Single


        Dim Nb_pix_tab() As Single
        Intens_seuil = 0

        Gs_ech_sup = Les_Parametres.Gamma_Sup
        Gs_ech_inf = Les_Parametres.Gamma_Inf

        Del_tt = 0


        tt_inf = Les_Parametres.Dtheta_Inf
        tt_sup = Les_Parametres.Dtheta_Sup
        Dtt = Les_Parametres.Dtheta_Step

        Gs_3_Phi = le_Detecteur.Sample_Distance_px_bin
        X_centre_px = le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin
        Y_centre_px = le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin

        Nb_x_bin = Le_Cliche_Courant.Nb_Pixel_X_bin
        Nb_y_bin = Le_Cliche_Courant.Nb_Pixel_Y_bin


        Nb_pt_Deux_theta = (tt_sup - tt_inf) / Dtt
        Nb_pt_Gamma_aux = Nb_y_bin * 4

        ReDim X_to_plot(0 To Nb_pt_Deux_theta - 1)
        ReDim Nb_pix_tab(0 To Nb_pt_Deux_theta)

        ReDim cos_phi_L(0 To Nb_pt_Gamma_aux - 1)
        ReDim sin_phi_L(0 To Nb_pt_Gamma_aux - 1)

        pas_gamma = (Gs_ech_sup - Gs_ech_inf) / Nb_pt_Gamma_aux

        For j = 0 To Nb_pt_Gamma_aux - 1

            phi_l = (Gs_ech_inf + j * pas_gamma) * rad
            cos_phi_L(j) = Cos(phi_l)
            sin_phi_L(j) = Sin(phi_l)

        Next

        With Le_Cliche_Courant

            cos_tt = Cos(.Gonio_Deux_Theta * rad)
            sin_tt = Sin(.Gonio_Deux_Theta * rad)
            For i_tt = 0 To Nb_pt_Deux_theta - 1

                tan_tt = Tan((tt_inf + i_tt * Dtt) * rad)

                For j = 0 To Nb_pt_Gamma_aux - 1

                    dist_aux = Gs_3_Phi * (cos_tt * tan_tt * sin_phi_L(j) - sin_tt) / (cos_tt + sin_tt * tan_tt * sin_phi_L(j))
                    Y_centre2 = (dist_aux * sin_tt - Gs_3_Phi * cos_tt) * tan_tt * cos_phi_L(j)

                    ' The unfloored coordinates are kept because their fractional parts give the
                    ' interpolation weights below.
                    X_CENTRE = dist_aux + X_centre_px
                    Y_CENTRE = Y_centre2 + Y_centre_px
                    X_bin1 = Int(X_CENTRE)
                    Y_bin1 = Int(Y_CENTRE)

                    X_bin2 = X_bin1 + 1
                    Y_bin2 = Y_bin1 + 1

                    Num_pix_tt = X_bin1 + Y_bin1 * Nb_x_bin

                    ' The lower-left bin and its right and upper neighbours must all lie inside
                    ' the image, so points in the last column or last row are skipped.
                    If (X_bin1 >= 0) And (Y_bin1 >= 0) And (X_bin2 < Nb_x_bin) And (Y_bin2 < Nb_y_bin) Then
                        ' Only the lower-left pixel is compared with the threshold; its three
                        ' neighbours are used whatever their value.
                        If .Intensite(Num_pix_tt) >= Intens_seuil Then

                            ' The four weights always sum to 1. Example: X_CENTRE 10.3 and
                            ' Y_CENTRE 20.6 give frac_x1 0.7, frac_x2 0.3, frac_y1 0.4 and frac_y2
                            ' 0.6. Pixels (10,20), (11,20), (10,21) and (11,21) therefore get
                            ' 0.28, 0.12, 0.42 and 0.18.
                            frac_x1 = (X_bin2 - X_CENTRE)
                            frac_x2 = (X_CENTRE - X_bin1)
                            frac_y1 = (Y_bin2 - Y_CENTRE)
                            frac_y2 = (Y_CENTRE - Y_bin1)

                            X_to_plot(i_tt) = X_to_plot(i_tt) + .Intensite(Num_pix_tt) * frac_x1 * frac_y1 + _
                            .Intensite(Num_pix_tt + 1) * frac_x2 * frac_y1 + _
                            .Intensite(Num_pix_tt + Nb_x_bin) * frac_x1 * frac_y2 + _
                            .Intensite(Num_pix_tt + 1 + Nb_x_bin) * frac_x2 * frac_y2
                            ' Each interpolated sample counts as one, so the final division gives
                            ' the mean of the interpolated values along the arc.
                            Nb_pix_tab(i_tt) = Nb_pix_tab(i_tt) + 1

                        End If

                    End If

                Next

            Next


            For i_tt = 0 To Nb_pt_Deux_theta - 1

                If Nb_pix_tab(i_tt) > 0 Then X_to_plot(i_tt) = X_to_plot(i_tt) / Nb_pix_tab(i_tt)

            Next
        End With
    End Sub

    ''' <summary>
    ''' Integrates by visiting pixels rather than sampling arcs. For every 2θ bin it takes each
    ''' pixel whose Controle_Gamma lies in [Gamma_Inf, Gamma_Sup] and whose intensity is above zero,
    ''' weights it by a Gaussian of its 2θ distance from the bin, and divides the weighted sum by
    ''' the sum of weights. The cost is bins times pixels: 1200 bins on a 1000 by 1000 image means
    ''' 1.2 billion pixel tests.
    ''' </summary>
    Private Sub Integration_Gamma_dd()
        'method ou tth est constant,  integration Gauss
        Dim different_gamma As Single ' pas en Gamma pour la MES en Theta/ donnees sur le detecteur
        Dim tt_inf, tt_sup, Del_tt, Dtt, pas_gamma_rad, pas_gamma As Single
        Dim Intens_seuil As Single
        Dim Nb_pt_Deux_theta As Integer

        Dim k, l As Long
        Dim Num_pix_tt, Num_pix_gam As Long
        Dim i_tt, i, j As Long
        Dim Dist_aux As Single

        Dim Gs_ech_sup, Gs_ech_inf As Single 'valeurs des gamma s de l'echantillon (centre de rotation ) en mm
        Dim Inten_ech_calc As Single ' somme des intensites provenant de l'echantillon 

        Dim X_centre_px, Y_centre_px, coefMM_px_bin As Single
        Dim Gs_3_Phi As Single
        Dim Nb_x_bin, Nb_y_bin As Integer
        Dim Nb_pt_Gamma, Nb_pt_Gamma_aux As Integer
        Dim th_m_rad, tan_tt, x_l_aux As Single

        Dim Nb_pix_tab() As Double

        Dim different_TTH As Double
        Dim variance_pix_tt As Double
        Dim TTH, GAMMA As Single
        Dim alpha_pix, DELTA_TTH, DELTA_GAMMA As Double

        Dim tan_gam, cos_gam, sin_gam As Single()
        Dim cos_TT, sin_TTH As Single
        Dim i_X_centre, i_X_cote, i_Y_centre1, i_Y_cote1, i_Y_centre2, i_Y_cote2 As Long
        Dim phi_l, cos_phi_L, sin_phi_L As Single()
        Dim X_bin1, X_bin2, Y_bin1, Y_bin2 As Long
        Dim frac_x1, frac_x2, frac_y1, frac_y2 As Single

        tt_inf = Les_Parametres.Dtheta_Inf
        tt_sup = Les_Parametres.Dtheta_Sup
        Dtt = Les_Parametres.Dtheta_Step

        Intens_seuil = 0
        ' This width of four steps is replaced below by a width measured on the detector.
        different_TTH = 4 * Les_Parametres.Dtheta_Step

        Gs_ech_sup = Les_Parametres.Gamma_Sup
        Gs_ech_inf = Les_Parametres.Gamma_Inf

        Del_tt = 0


        Gs_3_Phi = le_Detecteur.Sample_Distance_px_bin
        X_centre_px = le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin
        Y_centre_px = le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin

        Nb_x_bin = Le_Cliche_Courant.Nb_Pixel_X_bin
        Nb_y_bin = Le_Cliche_Courant.Nb_Pixel_Y_bin


        ' Same rounding to nearest as the other routines for the number of 2θ bins.
        Nb_pt_Deux_theta = (tt_sup - tt_inf) / Dtt
        Nb_pt_Gamma_aux = Nb_y_bin * 4

        ReDim X_to_plot(0 To Nb_pt_Deux_theta - 1)
        ' Nb_pix_tab is sized to exactly one slot per bin and is Double, because it accumulates
        ' fractional weights.
        ReDim Nb_pix_tab(0 To Nb_pt_Deux_theta - 1)

        ReDim cos_gam(0 To Nb_pt_Gamma_aux - 1)
        ReDim sin_gam(0 To Nb_pt_Gamma_aux - 1)

        pas_gamma = (Gs_ech_sup - Gs_ech_inf) / Nb_pt_Gamma_aux

        For l = 0 To Nb_pt_Gamma_aux - 1    'on suppose coulant sinon additionner les pixels en gamma
            pas_gamma_rad = (Gs_ech_inf + l * pas_gamma) * rad
            cos_gam(l) = Cos(pas_gamma_rad)
            sin_gam(l) = Sin(pas_gamma_rad)
        Next

        With Le_Cliche_Courant
            'rem : arbitraire = on fixe  a 3 le critere de minimum
            different_TTH = 1 * Abs(.Tab_2T(X_centre_px + 1 + 3 * Nb_x_bin) - .Tab_2T(X_centre_px + 3 * Nb_x_bin))

            cos_TT = Cos(.Gonio_Deux_Theta * rad)
            sin_TTH = Sin(.Gonio_Deux_Theta * rad)
            For i_tt = 0 To Nb_pt_Deux_theta - 1    '' !!! attention en Gamma
                '==============================================================================
                'TTH de calcul
                TTH = tt_inf + i_tt * Dtt
                ' Each bin is evaluated at its lower edge TTH = tt_inf + i_tt*Dtt, in degrees,
                ' like Tab_2T.
                tan_tt = Tan(TTH * rad)
                '==============================================================================

                For k = 0 To Nb_x_bin * Nb_y_bin - 1    '' !!! Boucle sur les pixels

                    ' γ selection uses each pixel's Controle_Gamma with both limits inclusive, so
                    ' a pixel at exactly Gamma_Sup is kept.
                    If (.Controle_Gamma(k) >= Gs_ech_inf) And (.Controle_Gamma(k) <= Gs_ech_sup) Then 'selection des canaux en gamma
                        If .Intensite(k) > Intens_seuil Then

                            '==============================================================================
                            'distance TTH sur le cercle de Ewald
                            alpha_pix = Abs(.Tab_2T(k) - TTH)
                            '==============================================================================

                            '==============================================================================
                            'Distribution gaussienne en TTH
                            If alpha_pix <= different_TTH Then
                                ' The weight is the normal density with σ equal to the width,
                                ' applied only out to one σ. At α = 0 it is 1/√(2π) ≈ 0.399; at α
                                ' = σ it is 0.399 × e^(-0.5) ≈ 0.242. The constant factor cancels
                                ' in the final division, so only the exp term shapes the result.
                                variance_pix_tt = 1 / Sqrt(2 * PI) * Exp(-0.5 * alpha_pix * alpha_pix / different_TTH / different_TTH)

                                X_to_plot(i_tt) = X_to_plot(i_tt) + variance_pix_tt * .Intensite(k)  ' ici la somme est ponderee par la variance
                                ' Nb_pix_tab accumulates weights rather than a pixel count, so the
                                ' division below gives a weighted mean.
                                Nb_pix_tab(i_tt) = Nb_pix_tab(i_tt) + variance_pix_tt
                            End If
                            '==============================================================================

                        End If
                    End If
                Next k

            Next


            For i_tt = 0 To Nb_pt_Deux_theta - 1

                If Nb_pix_tab(i_tt) > 0 Then X_to_plot(i_tt) = X_to_plot(i_tt) / Nb_pix_tab(i_tt) ' pas de normalisation par le pas angulaire
            Next

        End With
    End Sub

    ''' <summary>
    ''' Uses the same pixel-visiting scheme as method 4, but the weight is a parabola in the 2θ
    ''' distance that falls to zero at the width. Pixels near the window edge therefore contribute
    ''' almost nothing.
    ''' </summary>
    Private Sub Integration_Gamma_ee()
        'method ou tth est constant,  integration arete carre
        Dim different_gamma As Single ' pas en Gamma pour la MES en Theta/ donnees sur le detecteur
        Dim tt_inf, tt_sup, Del_tt, Dtt, pas_gamma_rad As Single
        Dim Intens_seuil As Single
        Dim Nb_pt_Deux_theta As Integer

        Dim k, l As Long
        Dim Num_pix_tt, Num_pix_gam As Long
        Dim i_tt, i, j As Long
        Dim Dist_aux As Single

        Dim Gs_ech_sup, Gs_ech_inf, pas_gamma As Single ' valeurs des gamma s de l'echantillon (centre de rotation ) en mm
        Dim Inten_ech_calc As Single ' somme des intensites provenant de l'echantillon 

        Dim X_centre_px, Y_centre_px, coefMM_px_bin As Single
        Dim Gs_3_Phi As Single
        Dim Nb_x_bin, Nb_y_bin As Integer
        Dim Nb_pt_Gamma, Nb_pt_Gamma_aux As Integer
        Dim th_m_rad, tan_tt, x_l_aux As Single

        Dim Nb_pix_tab() As Double

        Dim Delta_TTH As Double
        Dim variance_pix_tt As Double
        Dim TTH, GAMMA As Single
        Dim alpha_pix, DELTA_GAMMA As Double

        Dim tan_gam(), cos_gam(), sin_gam() As Single
        Dim cos_TTH, sin_TTH As Single
        Dim i_X_centre, i_X_cote, i_Y_centre1, i_Y_cote1, i_Y_centre2, i_Y_cote2 As Long
        Dim cos_tt(), sin_tt(), phi_l, cos_phi_L(), sin_phi_L() As Single
        Dim X_bin1, X_bin2, Y_bin1, Y_bin2 As Long
        Dim frac_x1, frac_x2, frac_y1, frac_y2 As Single


        tt_inf = Les_Parametres.Dtheta_Inf
        tt_sup = Les_Parametres.Dtheta_Sup
        Dtt = Les_Parametres.Dtheta_Step

        Intens_seuil = 0
        ' Replaced below by the measured pixel span in 2θ, as in method 4.
        Delta_TTH = 4 * Les_Parametres.Dtheta_Step

        Gs_ech_sup = Les_Parametres.Gamma_Sup
        Gs_ech_inf = Les_Parametres.Gamma_Inf

        Gs_3_Phi = le_Detecteur.Sample_Distance_px_bin
        X_centre_px = le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin
        Y_centre_px = le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin

        Nb_x_bin = Le_Cliche_Courant.Nb_Pixel_X_bin
        Nb_y_bin = Le_Cliche_Courant.Nb_Pixel_Y_bin


        Nb_pt_Deux_theta = (tt_sup - tt_inf) / Dtt

        ReDim X_to_plot(0 To Nb_pt_Deux_theta - 1)

        ReDim Nb_pix_tab(0 To Nb_pt_Deux_theta - 1)

        Nb_pt_Gamma_aux = Nb_y_bin * 4
        ReDim sin_tt(0 To Nb_pt_Gamma_aux - 1)
        ReDim cos_tt(0 To Nb_pt_Gamma_aux - 1)

        pas_gamma = (Gs_ech_sup - Gs_ech_inf) / Nb_pt_Gamma_aux

        For l = 0 To Nb_pt_Gamma_aux - 1
            pas_gamma_rad = (Gs_ech_inf + l * pas_gamma) * rad
            cos_tt(l) = Cos(pas_gamma_rad)
            sin_tt(l) = Sin(pas_gamma_rad)
        Next

        With Le_Cliche_Courant


            ' Same width measure as method 4: the 2θ gap between neighbouring pixels at the
            ' beam-centre column in row 3.
            Delta_TTH = 1 * Abs(.Tab_2T(X_centre_px + 1 + 3 * Nb_x_bin) - .Tab_2T(X_centre_px + 3 * Nb_x_bin))

            cos_TTH = Cos(.Gonio_Deux_Theta * rad)
            sin_TTH = Sin(.Gonio_Deux_Theta * rad)
            For i_tt = 0 To Nb_pt_Deux_theta - 1 ' seulement sur les pixels de la bonne grandeur

                TTH = tt_inf + i_tt * Dtt '!!! attention ici TT est en degre
                tan_tt = Tan(TTH * rad)


                For k = 0 To Nb_x_bin * Nb_y_bin - 1 ' ronde des pixels


                    ' γ selection uses each pixel's Controle_Gamma with inclusive limits, so the
                    ' window is applied per pixel rather than by sampling γ.
                    If (.Controle_Gamma(k) >= Gs_ech_inf) And (.Controle_Gamma(k) <= Gs_ech_sup) Then 'selection des canaux en gamma
                        If .Intensite(k) > Intens_seuil Then


                            alpha_pix = Abs(.Tab_2T(k) - TTH)


                            If alpha_pix <= Delta_TTH Then

                                ' The weight is 0.75/Δ × (1 − α²/Δ²). With Δ = 0.02, α = 0 gives
                                ' 37.5, α = 0.01 gives 28.125 and α = Δ gives 0. The 0.75/Δ factor
                                ' is the same for every pixel and cancels when the sum is divided
                                ' by the summed weights.
                                variance_pix_tt = 0.75 / Delta_TTH * (1 - alpha_pix * alpha_pix / Delta_TTH / Delta_TTH)

                                X_to_plot(i_tt) = X_to_plot(i_tt) + variance_pix_tt * .Intensite(k)  ' ici la somme est ponderee par la variance
                                ' Weights accumulate in the Double Nb_pix_tab, so the division
                                ' below gives the weighted mean intensity of each bin.
                                Nb_pix_tab(i_tt) = Nb_pix_tab(i_tt) + variance_pix_tt
                            End If


                        End If
                    End If
                Next k

            Next

            '==============================================================================
            'calcul du profil de raies
            For i_tt = 0 To Nb_pt_Deux_theta - 1

                ' A bin with no pixel inside its window keeps zero weight and stays at 0.
                If Nb_pix_tab(i_tt) > 0 Then X_to_plot(i_tt) = X_to_plot(i_tt) / Nb_pix_tab(i_tt) ' pas de normalisation par le pas angulaire

            Next

        End With
        '==============================================================================
    End Sub

    ''' <summary>
    ''' Works like Integration_gamma, but takes the γ window from the caller instead of
    ''' Les_Parametres. The arguments are ByRef, and method 0 rewrites gamma_pas to the evenly
    ''' divided step, so the caller sees the step actually used. Values of Integration_Method other
    ''' than 0 to 4 call nothing.
    ''' </summary>
    Public Sub Integration_gamma_PROF(ByRef gamma_start As Single, ByRef gamma_stop As Single, ByRef gamma_pas As Single)

        Select Case Les_Parametres.Integration_Method

            Case 0
                Integration_Gamma_00_PROF(gamma_start, gamma_stop, gamma_pas)
            Case 1
                Integration_Gamma_aa_PROF(gamma_start, gamma_stop, gamma_pas)
            Case 2
                Integration_Gamma_bb_PROF(gamma_start, gamma_stop, gamma_pas)
            Case 3
                Integration_Gamma_cc_PROF(gamma_start, gamma_stop, gamma_pas)
            Case 4
                Integration_Gamma_dd_PROF(gamma_start, gamma_stop, gamma_pas)
        End Select
    End Sub


    ''' <summary>
    ''' Samples constant-2θ arcs as Integration_Gamma_00 does, but over the caller's γ window, with
    ''' the sample count taken from the caller's step. Lookup is nearest-pixel only: there is no
    ''' adaptive step and no interpolation.
    ''' </summary>
    Private Sub Integration_Gamma_00_PROF(ByRef Gamma_min As Single, ByRef Gamma_max As Single, ByRef Gamma_Step As Single)
        ' Integration a gamma constant utilisee avant Juin 2021: Seulement les pixels qui sont inclus dans l'integration sont utilises 

        Dim different_gamma As Single ' pas en Gamma pour la MES en Theta/ donnees sur le detecteur
        Dim tt_inf, tt_sup, Del_tt, Dtt, pas_gamma_rad As Single
        Dim Intens_seuil As Single
        Dim Nb_pt_Deux_theta As Integer

        Dim k, l As Long
        Dim Num_pix_tt, Num_pix_gam As Long
        Dim i_tt, i, j As Long
        Dim Dist_aux As Single

        Dim Gs_ech_sup, Gs_ech_inf As Single 'valeurs des gamma s de l'echantillon (centre de rotation ) en mm
        Dim Inten_ech_calc As Single ' somme des intensites provenant de l'echantillon 

        Dim X_centre_px, Y_centre_px, coefMM_px_bin As Single
        Dim Gs_3_Phi As Single
        Dim Nb_x_bin, Nb_y_bin As Integer
        Dim Nb_pt_Gamma, Nb_pt_Gamma_aux As Integer
        Dim th_m_rad, tan_tt, x_l_aux As Single
        Dim Y_centre2 As Single

        Dim i_X_centre, i_X_cote, i_Y_centre1, i_Y_cote1, i_Y_centre2, i_Y_cote2 As Long
        Dim cos_tt, sin_tt, phi_l, cos_phi_L(), sin_phi_L() As Single

        Dim Nb_pix_tab() As Single 'nombre de pixels utilisee pour faire la moyenne
        Intens_seuil = 0

        Gs_ech_sup = Gamma_max
        Gs_ech_inf = Gamma_min

        Del_tt = 0

        tt_inf = Les_Parametres.Dtheta_Inf
        tt_sup = Les_Parametres.Dtheta_Sup
        Dtt = Les_Parametres.Dtheta_Step

        Gs_3_Phi = le_Detecteur.Sample_Distance_px_bin
        X_centre_px = le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin
        Y_centre_px = le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin

        Nb_x_bin = Le_Cliche_Courant.Nb_Pixel_X_bin
        Nb_y_bin = Le_Cliche_Courant.Nb_Pixel_Y_bin


        Nb_pt_Deux_theta = (tt_sup - tt_inf) / Dtt

        ' The sample count is range over step, rounded to nearest. For example, Gamma_min 0,
        ' Gamma_max 10 and Gamma_Step 3 give 3.33, so 3 samples.
        Nb_pt_Gamma_aux = (Gamma_max - Gamma_min) / Gamma_Step

        ReDim X_to_plot(0 To Nb_pt_Deux_theta - 1)

        ReDim Nb_pix_tab(0 To Nb_pt_Deux_theta)

        ReDim cos_phi_L(0 To Nb_pt_Gamma_aux - 1)
        ReDim sin_phi_L(0 To Nb_pt_Gamma_aux - 1)
        ' The step is then recomputed so the samples divide the range evenly. In the example it
        ' becomes 3.333, and that value is written back through the ByRef argument.
        Gamma_Step = (Gamma_max - Gamma_min) / Nb_pt_Gamma_aux ' pas constant compris entre Gamma_min et Gamma_max
        For j = 0 To Nb_pt_Gamma_aux - 1

            pas_gamma_rad = (Gamma_min + j * Gamma_Step) * rad ' on calcule ICI pour gagner du temps 
            cos_phi_L(j) = Cos(pas_gamma_rad)  ' fonctions trigonometriques du pas en gamma aux pour limiter les operations 
            sin_phi_L(j) = Sin(pas_gamma_rad)

        Next

        With Le_Cliche_Courant

            cos_tt = Cos(.Gonio_Deux_Theta * rad) 'fonctions trigonometriques du Deux_theta pour limiter les operations 
            sin_tt = Sin(.Gonio_Deux_Theta * rad)
            For i_tt = 0 To Nb_pt_Deux_theta - 1 ' seulement sur les pixels de la bonne grandeur

                tan_tt = Tan((tt_inf + i_tt * Dtt) * rad)


                For j = 0 To Nb_pt_Gamma_aux - 1 ' ronde des pixels

                    ' Same projection as the other arc methods: the goniometer 2θ is held fixed,
                    ' and each bin's 2θ is taken at its lower edge.
                    dist_aux = Gs_3_Phi * (cos_tt * tan_tt * sin_phi_L(j) - sin_tt) / (cos_tt + sin_tt * tan_tt * sin_phi_L(j))
                    Y_centre2 = (dist_aux * sin_tt - Gs_3_Phi * cos_tt) * tan_tt * cos_phi_L(j)

                    i_X_centre = Int(dist_aux + X_centre_px)
                    i_Y_centre2 = Int(Y_centre2 + Y_centre_px)


                    ' The index is row-major, but it is only used after the bounds test below has
                    ' confirmed that both coordinates lie on the detector.
                    Num_pix_tt = i_X_centre + i_Y_centre2 * Nb_x_bin
                    ' test plus facile
                    If (i_X_centre >= 0) And (i_Y_centre2 >= 0) And (i_X_centre < Nb_x_bin) And (i_Y_centre2 < Nb_y_bin) Then
                        ' Strict > threshold, so zero-intensity pixels are excluded from the mean.
                        If .Intensite(Num_pix_tt) > Intens_seuil Then

                            X_to_plot(i_tt) = X_to_plot(i_tt) + .Intensite(Num_pix_tt)
                            Nb_pix_tab(i_tt) = Nb_pix_tab(i_tt) + 1
                        End If

                    End If
                Next

            Next

            'calcul du profil de raies
            For i_tt = 0 To Nb_pt_Deux_theta

                ' The mean per bin is the sum divided by the count; bins with no sample on the
                ' detector stay 0.
                If Nb_pix_tab(i_tt) > 0 Then X_to_plot(i_tt) = X_to_plot(i_tt) / Nb_pix_tab(i_tt) ' pas de normalisation par le pas angulaire

            Next
        End With


    End Sub


End Class
