' Turns a series of corrected 2D detector images into one PROF object of 1D 2θ profiles, with one
' scan per image and gamma slice, and saves it as an HDF5 dataset. Each image is read, corrected
' and given per-pixel angles. Each gamma slice is then integrated and wrapped in a Scan that
' carries the acquisition header, fit starting values and the Khi/Phi read at the slice's centre
' pixel. Phases, the 2θ range and the peak windows come from shared class state (Les_Phases,
' Les_Parametres), which first gets a default cubic phase when none exists. After the loop, the
' sum and fit scans are filled from the last image and slice, and the whole PROF is written.
Imports System.Math

Partial Public Class X_2D

    ''' <summary>
    ''' pathNew is handed back to the caller through ByRef as the file name plus ".prof.torvatro".
    ''' DirName_2D is the folder holding the images named in Les_Cliches. Les_Cliches, NB_Cliches,
    ''' the detector and Les_Parametres must already be set, since every image is re-read here by
    ''' index.
    ''' </summary>
    Public Sub convert_to_PROF(ByRef Full_FileSansExt_2D As String, ByRef DirName_2D As String, ByRef pathNew As String)
        pathNew = Full_FileSansExt_2D & ".prof.torvatro" ' on efface
        Try
            ' FileInfo.Delete does nothing when the file is absent; any other failure, such as a
            ' locked file, is swallowed so the conversion still runs.
            Dim MyFile5 As New System.IO.FileInfo(pathNew) : MyFile5.Delete()
        Catch ex As Exception
        End Try
        Dim result_prof As New PROF
        ' we need to get a bunch of Y for each value of a common X.
        Public_Functions.debut_PGB("Converting to 'PROF' file type in progress", 0, 0) ' pour avoir le texte qui apparait au dessus de la progress_bar
        ' Passed unchanged to every Integration_gamma_PROF call below.
        Dim ratioFaitPGB As Single = 0.05 '0 pour l'ouverture des fichiers (2D ou AV), 0.5 pour l'écriture du prof
        Dim i, j, ii, ncanal, npic, iplan As Integer
        Dim le_fichier As String

        ' Set the parameters of all the files of the .PROF
        With result_prof
            .type_scan = 2
            .type_gonio = type_gonio
            .type_optics = type_optics
            .type_detector = type_detector
            .Num_Manip = 10001
            ' Copies the text one character per Commentaires slot, so slots 0 to 34 hold its 35
            ' characters.
            le_fichier = "Imported from Photonics 2D detector" : For i = 0 To le_fichier.Length - 1 : .Commentaires(i) = Mid(le_fichier, i + 1, 1) : Next
            .Datte(0) = "d"
            .Heure(0) = "h"
            .Echantillon(0) = "E"
            .tube(0) = "S" : .tube(1) = "y"
            .Long_Onde_Moy = Lambda * 10 ' angstrom --> nm
            .Long_Onde_Ka1 = Lambda * 10 ' angstrom --> nm
            .Long_Onde_Ka2 = Lambda * 10 ' angstrom --> nm
            .Long_Onde_Kb = Lambda * 10 ' angstrom --> nm
            .Ratio_Long_Onde = 1
            .Unite_Long_Onde(0) = "A" ' angstrom
            .Avec_Strain = 0
            ' on vérifie la présence de phases, si pas de phase on en crée une par défaut (une phase cubic de a=1)
            If les_Phases.Count = 0 Then
                Dim ml As New MessageBox("No phase has been defined, a default phase will be set.", False, False, "info")
                Dim result As DialogResult = ml.ShowDialog()
                ' Neither answer changes anything: both cases are empty, so the default phase is
                ' added whichever button is pressed.
                Select Case result
                    Case DialogResult.Yes
                    Case DialogResult.No
                End Select
                Dim une_Phase As New Structure_Phase
                une_Phase.Set_Phase_to_default_Cubic() 'on fixe les paramètres par défaut
                Les_Phases.Add(une_Phase) ' on l'ajoute à la liste de l'exp.
                ' on met aussi à jour les params du FDP
                Nb_Phases = 1
                Les_Parametres.FDP_picPhase(0) = 1
                Les_Parametres.FDP_index_phase(0) = 1 ' we have one phase
                npic = -1
                ' The loop runs once, since FDP_picPhase(0) was just set to 1. The default peak
                ' window is centred on the 2θ range and spans one fifth of its width: with
                ' Dtheta_Inf 20 and Dtheta_Sup 80 the centre is 50 and the window runs from 50 - 6
                ' = 44 to 56.
                For ii = 0 To Les_Parametres.FDP_picPhase(0) - 1
                    Les_Parametres.FDP_thetai(0) = ((Les_Parametres.Dtheta_Sup + Les_Parametres.Dtheta_Inf) / 2) - (Les_Parametres.Dtheta_Sup - Les_Parametres.Dtheta_Inf) * 1 / 10
                    Les_Parametres.FDP_thetaf(0) = ((Les_Parametres.Dtheta_Sup + Les_Parametres.Dtheta_Inf) / 2) + (Les_Parametres.Dtheta_Sup - Les_Parametres.Dtheta_Inf) * 1 / 10
                    Les_Parametres.FDP_Xh(0) = 1
                    Les_Parametres.FDP_Xk(0) = 0
                    Les_Parametres.FDP_Xl(0) = 0
                Next
            End If
        End With
        With result_prof
            .les_Phases.Clear()
            ' The PROF list gets the same phase entries as Les_Phases, read after any default
            ' phase was added above.
            For Each elt_Phase In les_Phases
                .les_Phases.Add(elt_Phase)
            Next
            .Nb_Phases = .les_Phases.Count
            .Rayon_gonio = le_Detecteur.Sample_Distance_mm
            ' Le_Cliche_Courant here is whatever image was loaded before this call, since the loop
            ' below has not read any image yet.
            .X_gonio = Le_Cliche_Courant.Gonio_X_drive
            .Y_gonio = Le_Cliche_Courant.Gonio_Y_drive
            .Z_gonio = Le_Cliche_Courant.Gonio_Z_drive
            .Osc_X_gonio = Le_Cliche_Courant.Gonio_Os_x
            .Osc_Y_gonio = Le_Cliche_Courant.Gonio_Os_y
            .Osc_Z_gonio = Le_Cliche_Courant.Gonio_Os_z
            .Pas2theta = Les_Parametres.Dtheta_Step
            .Deux_theta_Ini = Les_Parametres.Dtheta_Inf
            .Deux_theta_Fin = Les_Parametres.Dtheta_Sup
            ' Number of 2θ samples, (80 - 20) / 0.02 = 3000 for the example range. Every scan
            ' below sizes its arrays with the same formula, so these counts must stay equal.
            .Nb_Donnees_lu = (.Deux_theta_Fin - .Deux_theta_Ini) / .Pas2theta
            .NB_Zones = 1
        End With
        ' Number of gamma slices, rounded on assignment: a Gamma_Inf of -90, Gamma_Sup of 90 and
        ' Gamma_Step of 10 give 18. The variable is then reused as the loop counter below.
        Dim Nb_canal_Gamma As Integer = ((Les_Parametres.Gamma_Sup - Les_Parametres.Gamma_Inf) / Les_Parametres.Gamma_Step) ' 1 step 0 à pas step 1 pour 2 canaux
        Dim gamma0 As Single
        Dim gamma1 As Single
        Dim nx, ny As Integer
        Dim DistPx, cosdelta, sindelta As Single
        ' ncanal counts every scan added across all images, so it ends at NB_Cliches times the
        ' slice count, minus one.
        ncanal = -1
        Dim TIME_for_Khi() As Double
        ReDim TIME_for_Khi(0 To NB_Cliches - 1)
        For j = 0 To NB_Cliches - 1
            Public_Functions.active_PGB(j, NB_Cliches - 1, 0, 0) ' Valeur dans la progress_bar
            ' Read, correct, then compute angles, in that order. Calcul_Angles works on the image
            ' just loaded into Le_Cliche_Courant, and the Controle_Decli and Controle_Azi arrays
            ' read below belong to this current image.
            Read_Cliche(j, DirName_2D & "\" & Les_Cliches(j).Nom_Fichier, True)
            Correction_Cliche_Courant(DirName_2D) ' dark + flat
            Calcul_Angles() ' calcule et remplit les angles Theta et controle
            ' Binned image size and the sample distance in binned pixels are used to turn a slice
            ' centre into a pixel index. The cosine and sine of the detector 2θ stay fixed for the
            ' whole image.
            nx = Le_Cliche_Courant.Nb_Pixel_X_bin
            ny = Le_Cliche_Courant.Nb_Pixel_Y_bin
            DistPx = le_Detecteur.Sample_Distance_px_bin
            cosdelta = Cos(Le_Cliche_Courant.Gonio_Deux_Theta * rad)
            sindelta = Sin(Le_Cliche_Courant.Gonio_Deux_Theta * rad)
            ' Slices run from the highest gamma down to the lowest. With the example above the
            ' counter goes 17 to 0, so the first slice covers 80 to 90 and the last -90 to -80.
            ' The scans, and the khi and phi arrays built later, keep this order within each
            ' image.
            For Nb_canal_Gamma = ((Les_Parametres.Gamma_Sup - Les_Parametres.Gamma_Inf) / Les_Parametres.Gamma_Step) - 1 To 0 Step -1 ' On démarre par la fin, donc en decroissant c'est l'ordre dans l'espace Qr des données du ESRF
                gamma0 = Les_Parametres.Gamma_Inf + Nb_canal_Gamma * Les_Parametres.Gamma_Step
                gamma1 = gamma0 + Les_Parametres.Gamma_Step
                ' X_to_plot is read below for the scan intensities and the initial peak heights,
                ' after this call for each slice, so this call must come before the Scan is built.
                Integration_gamma_PROF(gamma0, gamma1, ratioFaitPGB)
                ncanal = ncanal + 1
                ' A new Scan for each slice. Its header repeats the PROF header and adds this
                ' image's exposure time, time stamp and goniometer positions.
                Dim S As New Scan()
                With S
                    .type_scan = 2
                    .type_gonio = type_gonio
                    .type_optics = type_optics
                    .type_detector = type_detector
                    ' Only the first four characters of the comment text are written into each
                    ' scan.
                    .Commentaires(0) = "I" : .Commentaires(1) = "m" : .Commentaires(2) = "p" : .Commentaires(3) = "o"
                    .Datte(0) = "d"
                    .Heure(0) = "h"
                    .Echantillon(0) = "E"
                    .tube(0) = "S" : .tube(1) = "y"
                    .Long_Onde_Moy = Lambda * 10 ' angstrom --> nm
                    .Long_Onde_Ka1 = Lambda * 10 ' angstrom --> nm
                    .Long_Onde_Ka2 = Lambda * 10 ' angstrom --> nm
                    .Long_Onde_Kb = Lambda * 10 ' angstrom --> nm
                    .Ratio_Long_Onde = 1
                    .Unite_Long_Onde(0) = "A" ' angstrom
                    .kV = Xray_GV
                    .mA = Xray_GC
                    .Phases.Clear()
                    For Each elt_Phase In les_Phases
                        .Phases.Add(elt_Phase)
                    Next
                    .Nb_Phases = .Phases.Count
                    .Rayon_gonio = le_Detecteur.Sample_Distance_mm
                    .X_gonio = Le_Cliche_Courant.Gonio_X_drive
                    .Y_gonio = Le_Cliche_Courant.Gonio_Y_drive
                    .Z_gonio = Le_Cliche_Courant.Gonio_Z_drive
                    .Osc_X_gonio = Le_Cliche_Courant.Gonio_Os_x
                    .Osc_Y_gonio = Le_Cliche_Courant.Gonio_Os_y
                    .Osc_Z_gonio = Le_Cliche_Courant.Gonio_Os_z
                    ' Marks the regular step that Deux_theta is built with below, Deux_theta_Ini
                    ' plus k times Pas2theta.
                    .Pas_Regulier = True
                    .Pas2theta = Les_Parametres.Dtheta_Step
                    .Deux_theta_Ini = Les_Parametres.Dtheta_Inf
                    .Deux_theta_Fin = Les_Parametres.Dtheta_Sup
                    .Deux_theta_Offset = 0
                    .Temps_PPas = Le_Cliche_Courant.Temps_Expo
                    .Vitesse = 1
                    .largColl = 0.8 ' slit primaire en mm
                    .hautColl = 0.8
                    TIME_for_Khi(j) = Le_Cliche_Courant.time_Stamp
                    .TimeStamp = Le_Cliche_Courant.time_Stamp
                    ' Same sample count as the PROF, 3000 in the example; it sizes the arrays and
                    ' sets the ROI end below.
                    .Nb_Donnees_lu = (Les_Parametres.Dtheta_Sup - Les_Parametres.Dtheta_Inf) / Les_Parametres.Dtheta_Step
                    .Zone_Index = 1
                    .BkGd_type = 0
                    .BkGd_degree = 1
                    .Strip_K_alpha2 = 0 ' No
                    .Smooth_Fit_Param = 0
                    .Lorentz_Polarisation = 0 ' No
                    .Absorbtion_Correction = 0
                    .laMethode = 0
                    .ROI_deb = Les_Parametres.Dtheta_Inf
                    .ROI_fin = Les_Parametres.Dtheta_Sup
                    ' ROI indices count the samples from 1, as in the other readers, so the
                    ' region is the whole Dtheta_Inf to Dtheta_Sup profile.
                    .ROI_Indice_debut = 1
                    .ROI_Indice_fin = .Nb_Donnees_lu
                    ' Fit starting values are built per phase from its lattice parameters, with
                    ' the same step sizes for every phase; with no phases the block is skipped.
                    .Fit_nb_phase = Nb_Phases
                    If .Fit_nb_phase > 0 Then
                        For i = 0 To .Fit_nb_phase - 1
                            .Fit_param_a(i) = Les_Phases(i).latt_a
                            .fit_delta_param_a(i) = 1
                            .Fit_param_b(i) = Les_Phases(i).Latt_b
                            .fit_delta_param_b(i) = 1
                            .Fit_param_c(i) = Les_Phases(i).latt_c
                            .fit_delta_param_c(i) = 1
                            .Fit_param_alpha(i) = Les_Phases(i).latt_al
                            .fit_delta_param_alpha(i) = 1
                            .Fit_param_beta(i) = Les_Phases(i).latt_be
                            .fit_delta_param_beta(i) = 1
                            .Fit_param_gamma(i) = Les_Phases(i).latt_ga
                            .fit_delta_param_gamma(i) = 1
                            .Fit_fact_form(i) = 1.5
                            .fit_delta_fact_form(i) = 0.002
                            ' Code_Phase comes from the scan's own detectCode, applied to the six
                            ' lattice parameters just stored.
                            .Code_Phase(i) = .detectCode(.Fit_param_a(i), .Fit_param_b(i), .Fit_param_c(i), .Fit_param_alpha(i), .Fit_param_beta(i), .Fit_param_gamma(i))
                            .Fit_nb_planParPhase(i) = Les_Parametres.FDP_picPhase(i)
                            npic = -1
                            ' A peak belongs to phase i when FDP_index_phase equals i + 1, because
                            ' phase numbers there start at 1. npic counts only the matches, so
                            ' each phase's peaks are packed from slot 0. The loop walks entries 0
                            ' to FDP_picPhase(i) - 1 of the shared peak arrays.
                            For iplan = 0 To .Fit_nb_planParPhase(i) - 1
                                If Les_Parametres.FDP_index_phase(iplan) = i + 1 Then
                                    npic = npic + 1
                                    .Fit_peak_deb(i, npic) = Les_Parametres.FDP_thetai(iplan)
                                    .Fit_peak_fin(i, npic) = Les_Parametres.FDP_thetaf(iplan)
                                    .Fit_hkl(i, npic, 0) = Les_Parametres.FDP_Xh(iplan)
                                    .Fit_hkl(i, npic, 1) = Les_Parametres.FDP_Xk(iplan)
                                    .Fit_hkl(i, npic, 3) = Les_Parametres.FDP_Xl(iplan)
                                    ' A peak window of 44 to 56 at step 0.02 from 20 has its centre at
                                    ' index 1500, rounded on assignment.
                                    Dim ipasp As Integer = ((.Fit_peak_deb(i, npic) + .Fit_peak_fin(i, npic)) / 2 - .Deux_theta_Ini) / .Pas2theta ' index of the peak position
                                    ' Clamping keeps a window outside the profile from indexing
                                    ' past X_to_plot: a centre below Dtheta_Inf gives index 0, and
                                    ' one above Dtheta_Sup gives 2999 in the example.
                                    ipasp = Math.Max(0, ipasp)                          ' assurer positif ou nul, si inférieur à 0, on met 0 à la place
                                    ipasp = Math.Min(ipasp, .Nb_Donnees_lu - 1)                     ' si supérieur à nb_canal... alors ipasp = .nb_canal
                                    .Fit_intens(i, npic) = X_to_plot(ipasp) ' hauteur initiale
                                    .fit_delta_intens(i, npic) = 50
                                    .Fit_FWHM(i, npic) = 0.1
                                    .fit_delta_FWHM(i, npic) = 50
                                End If
                            Next
                        Next
                    End If
                    .Fit_Wrp = 0.3
                    .Fit_Wrp_bas = 0.3
                    .Fit_R_exp = 0.3
                    .Fit_Loops = 5
                    .Fit_Big_Loops = 5
                    .Fit_Nb_Calls = 5000
                    .Fit_precision = 0.00001
                    ' ReDim without Preserve gives fresh arrays sized to Nb_Donnees_lu.
                    ReDim .Deux_theta(0 To .Nb_Donnees_lu - 1)
                    ReDim .X_intensTOUT(0 To .Nb_Donnees_lu - 1)
                    ReDim .BkGd_intens(0 To .Nb_Donnees_lu - 1)
                    Dim k As Long
                    For k = 0 To .Nb_Donnees_lu - 1
                        ' Sample k sits at Ini + k × step, so 20, 20.02 … 79.98 in the example;
                        ' Deux_theta_Fin itself is not a sample.
                        .Deux_theta(k) = .Deux_theta_Ini + k * .Pas2theta
                        .BkGd_intens(k) = 0
                        .X_intensTOUT(k) = X_to_plot(k)
                    Next
                    ' tant_Theta is the tangent of twice Gonio_Theta. tant_Gamma is the slice's
                    ' mid gamma in radians, 85° for the 80 to 90 slice.
                    Dim tant_Theta As Single = Tan(2 * Le_Cliche_Courant.Gonio_Theta * rad)
                    Dim tant_Gamma As Single = (gamma0 + gamma1) / 2 * rad
                    Dim cosGamma As Single = Cos(tant_Gamma)
                    Dim sinGamma As Single = Sin(tant_Gamma)
                    'données par pixel colonne et non pas angle pour XRD/OD
                    Dim li_mh As Single = DistPx * (cosdelta * tant_Theta * sinGamma - sindelta) / (cosdelta + sindelta * tant_Theta * sinGamma)
                    Dim li_mv As Single = (li_mh * sindelta - DistPx * cosdelta) * tant_Theta * cosGamma
                    ' Adding the beam centre, converted from mm to pixels, gives absolute
                    ' coordinates. Int rounds toward minus infinity, so -0.5 becomes -1 and fails
                    ' the bounds test.
                    Dim Px_h As Integer = Int(li_mh + le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin)
                    Dim Py_v As Integer = Int(li_mv + le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin)
                    ' Row-major index into the per-pixel angle arrays: pixel (10, 2) on a
                    ' 100-pixel-wide image is 210.
                    Dim ipi As Integer = Px_h + Py_v * nx
                    ' Only a point inside the image may index the angle arrays; all four tests are
                    ' evaluated, which does no harm since none of them reads the arrays.
                    If Px_h >= 0 And Py_v >= 0 And Px_h < nx And Py_v < ny Then
                        If Complement_Khi Then
                            .Khi = Le_Cliche_Courant.Controle_Decli(ipi)
                        Else
                            .Khi = Le_Cliche_Courant.Controle_Decli(ipi)
                        End If
                        ' Below the goniometer Khi, the azimuth is mirrored as 360 minus its
                        ' value.
                        If .Khi < Le_Cliche_Courant.Gonio_Khi Then
                            .Phi = 360 - Le_Cliche_Courant.Controle_Azi(ipi)
                        Else
                            .Phi = Le_Cliche_Courant.Controle_Azi(ipi)
                        End If
                        ' The While brings negative values up, and Mod folds 360 and above back,
                        ' so Phi ends from 0 up to but not including 360. An azimuth of 370 below
                        ' Gonio_Khi gives -10, then 350.
                        While .Phi < 0
                            .Phi = .Phi + 360
                        End While
                        .Phi = .Phi Mod 360
                    Else
                        ' -1 for both marks a slice whose centre falls outside the image; these
                        ' values are copied into the PROF khi and phi arrays.
                        .Khi = -1
                        .Phi = -1
                    End If
                    .Theta_Lu = Le_Cliche_Courant.Gonio_Theta
                    .Theta_Lu_R4 = Le_Cliche_Courant.Gonio_Theta
                End With
                ' Scans are appended in image order, then by decreasing gamma within each image;
                ' the khi and phi arrays below rely on this list order.
                result_prof.les_scans.Add(S)
            Next ' Nb_canal_Gamma
        Next
        ' With no images, ncanal stays -1, so Nb_Scans is 0 and both arrays are empty.
        result_prof.Nb_Scans = ncanal + 1
        ReDim result_prof.khi(0 To result_prof.Nb_Scans - 1)
        ReDim result_prof.phi(0 To result_prof.Nb_Scans - 1)
        ' Index i of khi and phi matches scan i in les_scans.
        For i = 0 To result_prof.Nb_Scans - 1
            result_prof.khi(i) = result_prof.les_scans(i).Khi
            result_prof.phi(i) = result_prof.les_scans(i).Phi
        Next
        result_prof.Avec_Strain = 0 ' par défaut, pas de strain

        ' La_Somme is filled with the same template as the slice scans, but with fixed numbers for
        ' the three type fields.
        Dim SOME As Scan = result_prof.La_Somme
        With SOME
            .type_scan = 2
            .type_gonio = 2 'GONIO_2
            .type_optics = 0 'OPTICS_BB
            .type_detector = 2 'detect_imagePlate
            .Commentaires(0) = "I" : .Commentaires(1) = "m" : .Commentaires(2) = "p" : .Commentaires(3) = "o"
            .Datte(0) = "d"
            .Heure(0) = "h"
            .Echantillon(0) = "E"
            .tube(0) = "S" : .tube(1) = "y"
            .Long_Onde_Moy = Lambda * 10 ' angstrom --> nm
            .Long_Onde_Ka1 = Lambda * 10 ' angstrom --> nm
            .Long_Onde_Ka2 = Lambda * 10 ' angstrom --> nm
            .Long_Onde_Kb = Lambda * 10 ' angstrom --> nm
            .Ratio_Long_Onde = 1
            .Unite_Long_Onde(0) = "A" ' angstrom
            .kV = Xray_GV
            .mA = Xray_GC
            For i = 0 To Les_Phases.Count - 1
                Dim phase_elt As New Structure_Phase
                phase_elt = Les_Phases(i)
                .Phases.Add(phase_elt)
            Next
            ' Geometry, exposure time and Theta come from Le_Cliche_Courant, which after the loop
            ' holds the last image read.
            .Rayon_gonio = le_Detecteur.Sample_Distance_mm
            .X_gonio = Le_Cliche_Courant.Gonio_X_drive
            .Y_gonio = Le_Cliche_Courant.Gonio_Y_drive
            .Z_gonio = Le_Cliche_Courant.Gonio_Z_drive
            .Osc_X_gonio = Le_Cliche_Courant.Gonio_Os_x
            .Osc_Y_gonio = Le_Cliche_Courant.Gonio_Os_y
            .Osc_Z_gonio = Le_Cliche_Courant.Gonio_Os_z
            .Pas_Regulier = True
            .Pas2theta = Les_Parametres.Dtheta_Step
            .Deux_theta_Ini = Les_Parametres.Dtheta_Inf
            .Deux_theta_Fin = Les_Parametres.Dtheta_Sup
            .Deux_theta_Offset = 0
            .Temps_PPas = Le_Cliche_Courant.Temps_Expo
            .Vitesse = 1
            .largColl = 0.8 ' slit primaire en mm
            .hautColl = 0.8
            .Nb_Donnees_lu = (Les_Parametres.Dtheta_Sup - Les_Parametres.Dtheta_Inf) / Les_Parametres.Dtheta_Step
            .Zone_Index = 1
            .BkGd_type = 0
            .BkGd_degree = 1
            .Strip_K_alpha2 = 0 ' No
            .Smooth_Fit_Param = 0
            .Lorentz_Polarisation = 0 ' No
            .Absorbtion_Correction = 0
            .laMethode = 0
            .ROI_deb = Les_Parametres.Dtheta_Inf
            .ROI_fin = Les_Parametres.Dtheta_Sup
            .ROI_Indice_debut = 1
            .ROI_Indice_fin = .Nb_Donnees_lu
            .Fit_nb_phase = Nb_Phases
            If .Fit_nb_phase > 0 Then
                For i = 0 To .Fit_nb_phase - 1
                    .Fit_param_a(i) = Les_Phases(i).latt_a
                    .fit_delta_param_a(i) = 1
                    .Fit_param_b(i) = Les_Phases(i).Latt_b
                    .fit_delta_param_b(i) = 1
                    .Fit_param_c(i) = Les_Phases(i).latt_c
                    .fit_delta_param_c(i) = 1
                    .Fit_param_alpha(i) = Les_Phases(i).latt_al
                    .fit_delta_param_alpha(i) = 1
                    .Fit_param_beta(i) = Les_Phases(i).latt_be
                    .fit_delta_param_beta(i) = 1
                    .Fit_param_gamma(i) = Les_Phases(i).latt_ga
                    .fit_delta_param_gamma(i) = 1
                    .Fit_fact_form(i) = 1.5
                    .fit_delta_fact_form(i) = 0.002
                    .Fit_nb_planParPhase(i) = Les_Parametres.FDP_picPhase(i)
                    npic = -1
                    For j = 0 To .Fit_nb_planParPhase(i) - 1
                        If Les_Parametres.FDP_index_phase(j) = i + 1 Then
                            npic = npic + 1
                            .Fit_peak_deb(i, npic) = Les_Parametres.FDP_thetai(j)
                            .Fit_peak_fin(i, npic) = Les_Parametres.FDP_thetaf(j)
                            .Fit_hkl(i, npic, 0) = Les_Parametres.FDP_Xh(j)
                            .Fit_hkl(i, npic, 1) = Les_Parametres.FDP_Xk(j)
                            .Fit_hkl(i, npic, 3) = Les_Parametres.FDP_Xl(j)
                            Dim ipasp As Integer = ((.Fit_peak_deb(i, npic) + .Fit_peak_fin(i, npic)) / 2 - .Deux_theta_Ini) / .Pas2theta ' index of the peak position
                            ipasp = Math.Max(0, ipasp)                          ' assurer positif ou nul, si inférieur à 0, on met 0 à la place
                            ipasp = Math.Min(ipasp, .Nb_Donnees_lu - 1)                     ' si supérieur à nb_canal... alors ipasp = .nb_canal
                            .Fit_intens(i, npic) = X_to_plot(ipasp) ' hauteur initiale
                            .fit_delta_intens(i, npic) = 50
                            .Fit_FWHM(i, npic) = 0.1
                            .fit_delta_FWHM(i, npic) = 50
                        End If
                    Next
                Next
            End If
            .Fit_Wrp = 0.3
            .Fit_Wrp_bas = 0.3
            .Fit_R_exp = 0.3
            .Fit_Loops = 5
            .Fit_Big_Loops = 5
            .Fit_Nb_Calls = 5000
            ' A tolerance of 0.0001 here, against 0.00001 in the slice scans.
            .Fit_precision = 0.0001
            ReDim .Deux_theta(0 To .Nb_Donnees_lu - 1)
            ReDim .X_intensTOUT(0 To .Nb_Donnees_lu - 1)
            ReDim .BkGd_intens(0 To .Nb_Donnees_lu - 1)
            Dim k As Long
            For k = 0 To .Nb_Donnees_lu - 1
                .Deux_theta(k) = .Deux_theta_Ini + k * .Pas2theta
                .BkGd_intens(k) = 0
                ' X_to_plot still holds the profile from the last Integration_gamma_PROF call, the
                ' lowest gamma slice of the last image, so that profile is the one stored here.
                .X_intensTOUT(k) = X_to_plot(k)
            Next
            Dim tant_Theta As Single = Tan(2 * Le_Cliche_Courant.Gonio_Theta * rad)
            ' gamma0 and gamma1 keep their values from the last slice, Gamma_Inf to Gamma_Inf +
            ' Gamma_Step, so Khi and Phi here are taken at that slice's centre.
            Dim tant_Gamma As Single = (gamma0 + gamma1) / 2 * rad
            Dim cosGamma As Single = Cos(tant_Gamma)
            Dim sinGamma As Single = Sin(tant_Gamma)
            'données par pixel colonne et non pas angle pour XRD/OD
            Dim li_mh As Single = DistPx * (cosdelta * tant_Theta * sinGamma - sindelta) / (cosdelta + sindelta * tant_Theta * sinGamma)
            Dim li_mv As Single = (li_mh * sindelta - DistPx * cosdelta) * tant_Theta * cosGamma
            Dim Px_h As Integer = Int(li_mh + le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin)
            Dim Py_v As Integer = Int(li_mv + le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin)
            Dim ipi As Integer = Px_h + Py_v * nx
            ' Khi and Phi are set only when the pixel is inside the image; there is no -1 branch
            ' and no folding of Phi into 0 to 360.
            If Px_h >= 0 And Py_v >= 0 And Px_h < nx And Py_v < ny Then
                .Khi = Le_Cliche_Courant.Controle_Decli(ipi)
                If .Khi < Le_Cliche_Courant.Gonio_Khi Then
                    .Phi = 360 - Le_Cliche_Courant.Controle_Azi(ipi)
                Else
                    .Phi = Le_Cliche_Courant.Controle_Azi(ipi)
                End If
            End If
            .Theta_Lu = Le_Cliche_Courant.Gonio_Theta
            .Theta_Lu_R4 = Le_Cliche_Courant.Gonio_Theta
        End With
        ' Le_Fit gets the same template as the sum scan and differs only in its fit loop settings.
        Dim FIT As Scan = result_prof.Le_Fit ' on aurait pu tout mettre dans S mais par soucis de clarté on a séparé S et FIT
        With FIT
            .type_scan = 2
            .type_gonio = 2 'GONIO_2
            .type_optics = 0 'OPTICS_BB
            .type_detector = 2 'detect_imagePlate
            .Commentaires(0) = "I" : .Commentaires(1) = "m" : .Commentaires(2) = "p" : .Commentaires(3) = "o"
            .Datte(0) = "d"
            .Heure(0) = "h"
            .Echantillon(0) = "E"
            .tube(0) = "S" : .tube(1) = "y"
            .Long_Onde_Moy = Lambda * 10 ' angstrom --> nm
            .Long_Onde_Ka1 = Lambda * 10 ' angstrom --> nm
            .Long_Onde_Ka2 = Lambda * 10 ' angstrom --> nm
            .Long_Onde_Kb = Lambda * 10 ' angstrom --> nm
            .Ratio_Long_Onde = 1
            .Unite_Long_Onde(0) = "A" ' angstrom
            .kV = Xray_GV
            .mA = Xray_GC
            For i = 0 To Les_Phases.Count - 1
                Dim phase_elt As New Structure_Phase
                phase_elt = Les_Phases(i)
                .Phases.Add(phase_elt)
            Next
            .Rayon_gonio = le_Detecteur.Sample_Distance_mm
            .X_gonio = Le_Cliche_Courant.Gonio_X_drive
            .Y_gonio = Le_Cliche_Courant.Gonio_Y_drive
            .Z_gonio = Le_Cliche_Courant.Gonio_Z_drive
            .Osc_X_gonio = Le_Cliche_Courant.Gonio_Os_x
            .Osc_Y_gonio = Le_Cliche_Courant.Gonio_Os_y
            .Osc_Z_gonio = Le_Cliche_Courant.Gonio_Os_z
            .Pas_Regulier = True
            .Pas2theta = Les_Parametres.Dtheta_Step
            .Deux_theta_Ini = Les_Parametres.Dtheta_Inf
            .Deux_theta_Fin = Les_Parametres.Dtheta_Sup
            .Deux_theta_Offset = 0
            .Temps_PPas = Le_Cliche_Courant.Temps_Expo
            .Vitesse = 1
            .largColl = 0.8 ' slit primaire en mm
            .hautColl = 0.8
            .Nb_Donnees_lu = (Les_Parametres.Dtheta_Sup - Les_Parametres.Dtheta_Inf) / Les_Parametres.Dtheta_Step
            .Zone_Index = 1
            .BkGd_type = 0
            .BkGd_degree = 1
            .Strip_K_alpha2 = 0 ' No
            .Smooth_Fit_Param = 0
            .Lorentz_Polarisation = 0 ' No
            .Absorbtion_Correction = 0
            .laMethode = 0
            .ROI_deb = Les_Parametres.Dtheta_Inf
            .ROI_fin = Les_Parametres.Dtheta_Sup
            .ROI_Indice_debut = 1
            .ROI_Indice_fin = .Nb_Donnees_lu
            .Fit_nb_phase = Nb_Phases
            If .Fit_nb_phase > 0 Then
                For i = 0 To .Fit_nb_phase - 1
                    .Fit_param_a(i) = Les_Phases(i).latt_a
                    .fit_delta_param_a(i) = 1
                    .Fit_param_b(i) = Les_Phases(i).Latt_b
                    .fit_delta_param_b(i) = 1
                    .Fit_param_c(i) = Les_Phases(i).latt_c
                    .fit_delta_param_c(i) = 1
                    .Fit_param_alpha(i) = Les_Phases(i).latt_al
                    .fit_delta_param_alpha(i) = 1
                    .Fit_param_beta(i) = Les_Phases(i).latt_be
                    .fit_delta_param_beta(i) = 1
                    .Fit_param_gamma(i) = Les_Phases(i).latt_ga
                    .fit_delta_param_gamma(i) = 1
                    .Fit_fact_form(i) = 1.5
                    .fit_delta_fact_form(i) = 0.002
                    .Fit_nb_planParPhase(i) = Les_Parametres.FDP_picPhase(i)
                    npic = -1
                    For j = 0 To .Fit_nb_planParPhase(i) - 1
                        If Les_Parametres.FDP_index_phase(j) = i + 1 Then
                            npic = npic + 1
                            .Fit_peak_deb(i, npic) = Les_Parametres.FDP_thetai(j)
                            .Fit_peak_fin(i, npic) = Les_Parametres.FDP_thetaf(j)
                            .Fit_hkl(i, npic, 0) = Les_Parametres.FDP_Xh(j)
                            .Fit_hkl(i, npic, 1) = Les_Parametres.FDP_Xk(j)
                            .Fit_hkl(i, npic, 3) = Les_Parametres.FDP_Xl(j)
                            Dim ipasp As Integer = ((.Fit_peak_deb(i, npic) + .Fit_peak_fin(i, npic)) / 2 - .Deux_theta_Ini) / .Pas2theta ' index of the peak position
                            ipasp = Math.Max(0, ipasp)                          ' assurer positif ou nul, si inférieur à 0, on met 0 à la place
                            ipasp = Math.Min(ipasp, .Nb_Donnees_lu - 1)                     ' si supérieur à nb_canal... alors ipasp = .nb_canal
                            .Fit_intens(i, npic) = X_to_plot(ipasp) ' hauteur initiale
                            .fit_delta_intens(i, npic) = 50
                            .Fit_FWHM(i, npic) = 0.1
                            .fit_delta_FWHM(i, npic) = 50
                        End If
                    Next
                Next
            End If
            .Fit_Wrp = 0.3
            .Fit_Wrp_bas = 0.3
            .Fit_R_exp = 0.3
            ' 1000 loops and 20 big loops, against 5 and 5 for the slice and sum scans.
            .Fit_Loops = 1000
            .Fit_Big_Loops = 20
            .Fit_Nb_Calls = 5000
            .Fit_precision = 0.0001
            ReDim .Deux_theta(0 To .Nb_Donnees_lu - 1)
            ReDim .X_intensTOUT(0 To .Nb_Donnees_lu - 1)
            ReDim .BkGd_intens(0 To .Nb_Donnees_lu - 1)
            Dim k As Long
            For k = 0 To .Nb_Donnees_lu - 1
                .Deux_theta(k) = .Deux_theta_Ini + k * .Pas2theta
                .BkGd_intens(k) = 0
                .X_intensTOUT(k) = X_to_plot(k)
            Next
            Dim tant_Theta As Single = Tan(2 * Le_Cliche_Courant.Gonio_Theta * rad)
            Dim tant_Gamma As Single = (gamma0 + gamma1) / 2 * rad
            Dim cosGamma As Single = Cos(tant_Gamma)
            Dim sinGamma As Single = Sin(tant_Gamma)
            'données par pixel colonne et non pas angle pour XRD/OD
            Dim li_mh As Single = DistPx * (cosdelta * tant_Theta * sinGamma - sindelta) / (cosdelta + sindelta * tant_Theta * sinGamma)
            Dim li_mv As Single = (li_mh * sindelta - DistPx * cosdelta) * tant_Theta * cosGamma
            ' Same pixel lookup as for the sum scan, using the last slice's gamma and the last
            ' image's angle arrays.
            Dim Px_h As Integer = Int(li_mh + le_Detecteur.X_centre_mm_bin / le_Detecteur.Pixel_Size_X_mm_bin)
            Dim Py_v As Integer = Int(li_mv + le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin)
            Dim ipi As Integer = Px_h + Py_v * nx
            If Px_h >= 0 And Py_v >= 0 And Px_h < nx And Py_v < ny Then
                .Khi = Le_Cliche_Courant.Controle_Decli(ipi)
                If .Khi < Le_Cliche_Courant.Gonio_Khi Then
                    .Phi = 360 - Le_Cliche_Courant.Controle_Azi(ipi)
                Else
                    .Phi = Le_Cliche_Courant.Controle_Azi(ipi)
                End If
            End If
            .Theta_Lu = Le_Cliche_Courant.Gonio_Theta
            .Theta_Lu_R4 = Le_Cliche_Courant.Gonio_Theta
        End With
        ' The PROF is saved only after all scans, khi, phi, the sum and the fit are filled;
        ' pathNew is not passed to this call.
        TORVATRO_HDF5.Save_un_dataset_h5(result_prof, True)
    End Sub
End Class
