' Converts a set of 2D detector frames into pole-figure files, one per phase, either as scattered
' points (convert_to_XIPF_CRM) or as a regular khi/phi grid (convert_to_XIPF_Grid). Both routines
' follow the same path: they build an XIPF with a fixed sample description and add one Pole_Figure
' per peak whose FDP_index_phase equals the phase number plus one. Then, for each frame, they read
' it, correct it, compute its angles, derive Bruit_Fond and integrate every gamma window of each
' peak through Integration_Gamma_CRM_cc. Default ODF settings are filled in before
' Save_As_TORVATRO writes the phase file. The figure index ip is rebuilt in each loop by counting
' matching peaks in FDP order, so every loop must apply the same phase filter to stay aligned with
' Les_figure_pole. Save_to_TIFF writes the current frame, with its goniometer and detector
' settings, to a binary file.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting


Partial Public Class X_2D

    ''' <summary>
    ''' Builds scattered pole figures, one .xipf.torvatro file per phase, by integrating every frame
    ''' over each peak's gamma windows. pathNew comes back pointing at the phase 0 file.
    ''' </summary>
    Sub convert_to_XIPF_CRM(ByRef Full_FileSansExt_2D As String, ByRef DirName_2D As String, ByRef pathNew As String)

        Dim Pas As Single = 0.1
        Dim ip As Integer

        ' Each pass builds and saves a separate file; FDP_index_phase numbers phases from 1, hence
        ' the iph + 1 comparisons below.
        For iph As Integer = 0 To Nb_Phases - 1
            pathNew = Full_FileSansExt_2D + "_" + iph.ToString + ".xipf.torvatro"
            debut_PGB("Extracting pole figures from patterns in progress", 0, 0)
            Dim lXIPF As New XIPF
            With lXIPF
                ' The sample description is fixed: unit size, thickness and absorption, no Z
                ' rotation and no sample symmetry; only la_Phase differs between files.
                With .Lo_Sample
                    .Nom = "Imported from 2D"
                    .Coef_Abs = 1
                    .Height = 1
                    .Width = 1
                    .Thickness = 1
                    .Rotation_Z = 0
                    .Sample_Symmetry = "None"
                    .la_Phase = Les_Phases(iph)
                End With
            End With


            Dim Nb_PF As Integer = 0
            Dim np As Integer
            ' One Pole_Figure is added per peak of this phase, in FDP order, and that order
            ' defines the ip index used by every later loop.
            For np = 0 To Les_Parametres.FDP_Nb - 1
                If Les_Parametres.FDP_index_phase(np) = iph + 1 Then
                    Nb_PF += 1
                    Dim La_Figure As New Pole_Figure
                    With La_Figure
                        ' The figure is marked scattered (Regular_Grid False) with a background
                        ' channel, so the grid counts Nbe_Cour and Nbe_Cases stay 0.
                        .Canal_BKG = True
                        .Experimental = True
                        .Normalized = False
                        .Regular_Grid = False
                        .PF_Type = "EXP"
                        .hkl(0) = Les_Parametres.FDP_Xh(np)
                        .hkl(1) = Les_Parametres.FDP_Xk(np)
                        .hkl(3) = Les_Parametres.FDP_Xl(np)
                        ' tet is taken from Le_Cliche_Courant as it stands before this routine
                        ' reads any frame.
                        .tet = Le_Cliche_Courant.Gonio_Theta
                        .tet2 = 0

                        ' Slit and collimator sizes and the 2° khi / 5° phi steps are fixed values
                        ' written into every figure, not taken from the frames.
                        .Fentes_Largeur = 12
                        .Fentes_Hauteur = 10
                        .Collimateur_Largeur = 0.8
                        .Collimateur_Hauteur = 0.8

                        .PasKhi = 2
                        .PasPhi = 5

                        .Nbe_Cour = 0
                        .Nbe_Cases = 0
                        .nbpo_crm = 0
                        ' Each array has 1,000,000 slots (indices 0 to 999999) as a working
                        ' capacity; the check after each window stops the run once the last slot
                        ' is used, and the arrays are trimmed after all frames are read.
                        ReDim .phi_crm(999999)
                        ReDim .khi_crm(999999)
                        ReDim .Int_crm(999999)
                        ReDim .BkG_crm(999999)
                        ReDim .FWHM_crm(999999)
                    End With
                    lXIPF.Les_figure_pole.Add(La_Figure)
                End If
            Next
            lXIPF.NBpolefigure = Nb_PF
            ' ip restarts at -1 so that the first matching peak maps to figure 0.
            ip = -1
            For np = 0 To Les_Parametres.FDP_Nb - 1
                If Les_Parametres.FDP_index_phase(np) = iph + 1 Then
                    ip += 1
                    ' nbpo_crm starts at -1 and is raised before each store, so the first point
                    ' lands in index 0. While frames are read it holds the index of the last
                    ' point stored.
                    lXIPF.Les_figure_pole(ip).nbpo_crm = -1
                End If
            Next

            Dim Gamma_inf As Single
            Dim Gamma_sup As Single
            Dim Import_Int As Single
            Dim Import_BKG As Single
            Dim Import_FWHM As Integer
            Dim Import_Khi As Single
            Dim Import_Phi As Single
            Dim Larg_Cor As Single
            ' Every step below works on the shared Le_Cliche_Courant, so reading, correction and
            ' angle calculation must run in this order before any integration.
            For ims As Integer = 0 To NB_Cliches - 1

                ' With a single frame the maximum passed is 1, because NB_Cliches - 1 would be 0;
                ' otherwise the last frame (ims = NB_Cliches - 1) reaches the maximum.
                If NB_Cliches = 1 Then
                    active_PGB(ims, NB_Cliches, 0, 0)
                Else
                    active_PGB(ims, NB_Cliches - 1, 0, 0)
                End If

                Read_Cliche(ims, DirName_2D + "\" + Les_Cliches(ims).Nom_Fichier, True)
                Correction_Cliche_Courant(DirName_2D)
                Calcul_Angles()
                ' Lets the window repaint and handle events during the long frame loop.
                Application.DoEvents()
                ' Bruit_Fond is resized to the frame's pixel count and holds binned intensity
                ' minus corrected intensity, never below 1. Example: Intensite_Bin 120 and
                ' Intensite 100 give 20; with a pedestal of 25 the result is -5, raised to 1.
                ReDim Bruit_Fond(Le_Cliche_Courant.Intensite.Length - 1)
                ' A Detect_BgPedestral of 0 means no pedestal is subtracted; any other value also
                ' removes Corrections.Piedestal_Value.
                If Le_Cliche_Courant.Detect_BgPedestral = 0 Then
                    For i As Integer = 0 To Le_Cliche_Courant.Intensite.Length - 1
                        Bruit_Fond(i) = Max(Le_Cliche_Courant.Intensite_Bin(i) - Le_Cliche_Courant.Intensite(i), 1)
                    Next
                Else
                    For i As Integer = 0 To Le_Cliche_Courant.Intensite.Length - 1
                        Bruit_Fond(i) = Max(Le_Cliche_Courant.Intensite_Bin(i) - Le_Cliche_Courant.Intensite(i) - Lo_X_2D.Corrections.Piedestal_Value, 1)
                    Next
                End If

                Detect2D.drawPF()


                Dim Nb_p As Integer = Le_Cliche_Courant.Nb_Pixel_X_bin
                Dim Nb_l As Integer = Le_Cliche_Courant.Nb_Pixel_Y_bin
                Dim Nb_LP As Single = Nb_p * Nb_l
                Dim Cos_2t As Single = Cos(Le_Cliche_Courant.Gonio_Deux_Theta * rad)
                Dim Sin_2t As Single = Sin(Le_Cliche_Courant.Gonio_Deux_Theta * rad)
                Dim Dist_Ech_Det As Single = le_Detecteur.Sample_Distance_mm

                ' Rows are Nb_p entries long, so Xcb is column 0 of row (Y centre in binned pixels
                ' + 2), and the second index below is column 0 of the previous row. Larg_Cor is
                ' the absolute gamma step between those two rows. Example: Nb_p 1000 and a centre
                ' at row 50 give indices 52000 and 51000.
                Dim Xcb As Integer = 2 * Nb_p + le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin * Nb_p

                Larg_Cor = Le_Cliche_Courant.Controle_Gamma(Xcb) - Le_Cliche_Courant.Controle_Gamma(Nb_p + le_Detecteur.Y_centre_mm_bin / le_Detecteur.Pixel_Size_Y_mm_bin * Nb_p)
                Larg_Cor = Abs(Larg_Cor)
                ip = -1
                For np = 0 To Les_Parametres.FDP_Nb - 1
                    If Les_Parametres.FDP_index_phase(np) = iph + 1 Then
                        ip += 1
                        ' Windows are Gamma_Step wide, from FDP_Gamma_inf up to a start of at most
                        ' FDP_Gamma_sup - Gamma_Step. Example: -30 to 30 with step 5 gives starts
                        ' -30, -25, … 25, which is 12 windows.
                        For Gamma_inf = Les_Parametres.FDP_Gamma_inf(np) To Les_Parametres.FDP_Gamma_sup(np) - Les_Parametres.Gamma_Step Step Les_Parametres.Gamma_Step
                            ' Integrates the 2θ range FDP_thetai to FDP_thetaf at Dtheta_Step over
                            ' one gamma window; the Import_ variables are read afterwards as its
                            ' width, intensity, background and khi/phi position.
                            Integration_Gamma_CRM_cc(Les_Parametres.FDP_thetai(np), Les_Parametres.FDP_thetaf(np), Les_Parametres.Dtheta_Step, Gamma_inf, Gamma_inf + Les_Parametres.Gamma_Step, Larg_Cor, Import_FWHM, Import_Int, Import_BKG, Import_Khi, Import_Phi)
                            ' A window is stored only when Import_FWHM exceeds 2; the grid routine
                            ' also accepts exactly 2.
                            If Import_FWHM > 2 Then
                                With lXIPF.Les_figure_pole(ip)
                                    .nbpo_crm += 1
                                    .Int_crm(.nbpo_crm) = Import_Int
                                    .BkG_crm(.nbpo_crm) = Import_BKG
                                    .FWHM_crm(.nbpo_crm) = Import_FWHM
                                    .phi_crm(.nbpo_crm) = Import_Phi
                                    .khi_crm(.nbpo_crm) = Import_Khi
                                End With
                            End If
                            ' The check runs after every window, stored or not. Once index 999999
                            ' is filled, any dialog result leaves the routine without saving this
                            ' phase and without reaching fin_PGB; files saved for earlier phases
                            ' remain.
                            If lXIPF.Les_figure_pole(ip).nbpo_crm >= 999999 Then
                                Dim message = "The number of data is too large, please increase the binning and try again."
                                Dim MessBox As New MessageBox(message, False, False, "info")
                                Select Case MessBox.ShowDialog()
                                    Case DialogResult.Yes
                                    Case DialogResult.No
                                    Case Else
                                        Exit Sub
                                End Select
                                Exit Sub
                            End If
                        Next
                    End If
                Next
            Next

            ' Swap buffer for the two sorts below.
            Dim toto As Single

            ip = -1
            For np = 0 To Les_Parametres.FDP_Nb - 1
                If Les_Parametres.FDP_index_phase(np) = iph + 1 Then
                    ip += 1
                    With lXIPF.Les_figure_pole(ip)
                        ' Trims each array from its 1,000,000-slot capacity. The derived arrays
                        ' below are created at the same length. nbpo_crm then becomes the point
                        ' count, as Pole_Figure saves and reads it.
                        ReDim Preserve .khi_crm(.nbpo_crm)
                        ReDim Preserve .phi_crm(.nbpo_crm)
                        ReDim Preserve .Int_crm(.nbpo_crm)
                        ReDim Preserve .BkG_crm(.nbpo_crm)
                        ReDim Preserve .FWHM_crm(.nbpo_crm)
                        ReDim .dphi_crm(.nbpo_crm)
                        ReDim .dkhi_crm(.nbpo_crm)
                        ReDim .d2T_crm(.nbpo_crm)
                        ReDim .FormFact_crm(.nbpo_crm)
                        ReDim .Dyss_crm(.nbpo_crm)
                        ReDim .WRP_crm(.nbpo_crm)
                        .nbpo_crm += 1
                        .tet2 = (Les_Parametres.Dtheta_Inf + Les_Parametres.Dtheta_Inf) / 2
                    End With
                End If
            Next
            ip = -1
            For np = 0 To Les_Parametres.FDP_Nb - 1
                ' A text file toto_<np>.txt is opened in the frame directory for every peak,
                ' including peaks of other phases, which get nothing written. Phase 0 creates or
                ' empties each file, and later phases append to it.
                Dim titi As New StreamWriter(DirName_2D + "\toto_" + np.ToString + ".txt", iph > 0)
                If Les_Parametres.FDP_index_phase(np) = iph + 1 Then
                    ip += 1
                    With lXIPF.Les_figure_pole(ip)

                        ' Exchange sort by ascending phi over the nbpo_crm points. All five point
                        ' arrays are swapped together so that each point's values stay on one
                        ' index.
                        For i = 0 To .nbpo_crm - 2
                            For j = i + 1 To .nbpo_crm - 1
                                If .phi_crm(i) > .phi_crm(j) Then
                                    toto = .phi_crm(i)
                                    .phi_crm(i) = .phi_crm(j)
                                    .phi_crm(j) = toto
                                    toto = .khi_crm(i)
                                    .khi_crm(i) = .khi_crm(j)
                                    .khi_crm(j) = toto
                                    toto = .Int_crm(i)
                                    .Int_crm(i) = .Int_crm(j)
                                    .Int_crm(j) = toto
                                    toto = .FWHM_crm(i)
                                    .FWHM_crm(i) = .FWHM_crm(j)
                                    .FWHM_crm(j) = toto
                                    toto = .BkG_crm(i)
                                    .BkG_crm(i) = .BkG_crm(j)
                                    .BkG_crm(j) = toto
                                End If
                            Next
                        Next

                        ' Second exchange sort, by ascending khi, which fixes the final order.
                        ' Swaps can jump over entries with equal khi, so within equal khi the
                        ' ascending phi order from the first pass is not guaranteed to survive.
                        For i = 0 To .nbpo_crm - 2
                            For j = i + 1 To .nbpo_crm - 1
                                If .khi_crm(i) > .khi_crm(j) Then
                                    toto = .phi_crm(i)
                                    .phi_crm(i) = .phi_crm(j)
                                    .phi_crm(j) = toto
                                    toto = .khi_crm(i)
                                    .khi_crm(i) = .khi_crm(j)
                                    .khi_crm(j) = toto
                                    toto = .Int_crm(i)
                                    .Int_crm(i) = .Int_crm(j)
                                    .Int_crm(j) = toto
                                    toto = .FWHM_crm(i)
                                    .FWHM_crm(i) = .FWHM_crm(j)
                                    .FWHM_crm(j) = toto
                                    toto = .BkG_crm(i)
                                    .BkG_crm(i) = .BkG_crm(j)
                                    .BkG_crm(j) = toto
                                End If
                            Next
                        Next

                        ' Both angular widths are set to Gamma_Step, and the d2T, form-factor,
                        ' Dyss and WRP arrays are filled with the raw intensity, so each of them
                        ' equals Int_crm point by point.
                        For i = 0 To .nbpo_crm - 1
                            .dkhi_crm(i) = Les_Parametres.Gamma_Step
                            .dphi_crm(i) = Les_Parametres.Gamma_Step
                            .d2T_crm(i) = .Int_crm(i)
                            .FormFact_crm(i) = .Int_crm(i)
                            .Dyss_crm(i) = .Int_crm(i)
                            .WRP_crm(i) = .Int_crm(i)
                        Next
                        ' Writes one "phi khi intensity" line per point, in the sorted order.
                        For i = 0 To .nbpo_crm - 1
                            Dim titi2 As String
                            titi2 = .phi_crm(i).ToString + " " + .khi_crm(i).ToString + " " + .Int_crm(i).ToString
                            titi.WriteLine(titi2)
                        Next

                    End With
                End If
                titi.Close()
            Next

            ' These ODF defaults are saved with each file. CLMN_R and CLMN_I get 99452 entries
            ' each; the spectra get lmaxpp - 1 = 21 entries, of which indices 0 to 19 are set to
            ' zero explicitly.
            With lXIPF.l_ODF
                .Lmaxp = 16
                .lmaxpp = 22
                .lmaxi = 21
                .la_phase = Les_Phases(iph)
                .Boxing = False
                .Box_Size = 5
                .Isotropic_Part = 0

                ReDim .CLMN_R(99451), .CLMN_I(99451)
                .Texture_Index = 1#
                ReDim .Spectre_Reel(.lmaxpp - 2), .Spectre_Imag(.lmaxpp - 2)
                For i = 0 To .lmaxpp - 3
                    .Spectre_Reel(i) = 0#
                    .Spectre_Imag(i) = 0#
                Next i
                .Nb_Iteration = 1
                ' With Nb_Iteration 1, Sum_Neg_Values holds a single entry.
                ReDim .Sum_Neg_Values(.Nb_Iteration - 1)
                .Sum_Neg_Values(0) = 0#
                .Fdeg_Max = 1
                .Fdeg_Min = 0
            End With
            lXIPF.Save_As_TORVATRO(pathNew)
        Next
        pathNew = Full_FileSansExt_2D + "_0.xipf.torvatro"


        fin_PGB()

    End Sub


    ''' <summary>
    ''' Works like convert_to_XIPF_CRM, except that each accepted window is binned into a regular
    ''' khi/phi grid and averaged per cell; pathNew ends pointing at the phase 0 file.
    ''' </summary>
    Sub convert_to_XIPF_Grid(ByRef Full_FileSansExt_2D As String, ByRef DirName_2D As String, ByRef pathNew As String)

        Dim Pas As Single
        Dim ip As Integer
        ' Counts the windows added to each (figure, khi row, phi column) cell so that summed
        ' intensities can be averaged. It is shared across phases and cleared at the start of each
        ' one.
        Dim Nb_Acq(15, 90, 360) As Single
        Pas = 0.1
        ' Unlike the scattered routine, the progress bar is started once for all phases.
        debut_PGB("Extracting pole figures from patterns in progress", 0, 0)
        For iph As Integer = 0 To Nb_Phases - 1
            Array.Clear(Nb_Acq, 0, Nb_Acq.Length)
            pathNew = Full_FileSansExt_2D + "_" + iph.ToString + ".xipf.torvatro"
            Dim lXIPF As New XIPF
            With lXIPF
                With .Lo_Sample
                    .Nom = "Imported from 2D"
                    .Coef_Abs = 1
                    .Height = 1
                    .Width = 1
                    .Thickness = 1
                    .Rotation_Z = 0
                    .Sample_Symmetry = "None"
                    .la_Phase = Les_Phases(iph)
                End With
            End With


            Dim Nb_PF As Integer = 0
            Dim np As Integer
            For np = 0 To Les_Parametres.FDP_Nb - 1
                If Les_Parametres.FDP_index_phase(np) = iph + 1 Then
                    Nb_PF += 1
                    Dim La_Figure As New Pole_Figure
                    With La_Figure
                        ' The figure is a regular grid without a background channel. With steps of
                        ' 2 and 5 the grid has 90/2 = 45 khi rows and 360/5 = 72 phi columns; the
                        ' arrays start at index 0, but only indices from 1 are used.
                        .Canal_BKG = False
                        .Experimental = True
                        .Normalized = False
                        .Regular_Grid = True
                        .PF_Type = "EXP"
                        .hkl(0) = Les_Parametres.FDP_Xh(np)
                        .hkl(1) = Les_Parametres.FDP_Xk(np)
                        .hkl(3) = Les_Parametres.FDP_Xl(np)
                        .tet = Le_Cliche_Courant.Gonio_Theta
                        .tet2 = 0

                        .Fentes_Largeur = 12
                        .Fentes_Hauteur = 10
                        .Collimateur_Largeur = 0.8
                        .Collimateur_Hauteur = 0.8

                        .PasKhi = 2
                        .PasPhi = 5
                        .Nbe_Cour = CInt(90 / .PasKhi)
                        .Nbe_Cases = CInt(360 / .PasPhi)
                        .nbpo_crm = 0
                        ReDim .Phi_reg(.Nbe_Cour, .Nbe_Cases)
                        ReDim .khi_reg(.Nbe_Cour, .Nbe_Cases)
                        ReDim .intensite_reg(.Nbe_Cour, .Nbe_Cases)
                        ReDim .bdf_inf_reg(.Nbe_Cour, .Nbe_Cases)
                        ReDim .bdf_sup_reg(.Nbe_Cour, .Nbe_Cases)
                        ReDim .Coef_Cor_reg(.Nbe_Cour, .Nbe_Cases)
                        ' Each cell holds its centre angle: row i2 is at (i2 - 0.5)·PasKhi and
                        ' column j2 at (j2 - 0.5)·PasPhi, so row 1 is khi 1°, row 45 is 89°,
                        ' column 1 is phi 2.5° and column 72 is 357.5°.
                        For i2 As Integer = 1 To .Nbe_Cour
                            For j2 As Integer = 1 To .Nbe_Cases
                                .khi_reg(i2, j2) = (i2 - 1 + 0.5) * .PasKhi
                                .Phi_reg(i2, j2) = (j2 - 1 + 0.5) * .PasPhi
                            Next
                        Next
                    End With
                    lXIPF.Les_figure_pole.Add(La_Figure)
                End If
            Next
            lXIPF.NBpolefigure = Nb_PF
            ip = -1
            For np = 0 To Les_Parametres.FDP_Nb - 1
                If Les_Parametres.FDP_index_phase(np) = iph + 1 Then
                    ip += 1
                    lXIPF.Les_figure_pole(ip).nbpo_crm = -1
                End If
            Next

            Dim Gamma_inf As Single
            Dim Gamma_sup As Single
            Dim Import_Int As Single
            Dim Import_BKG As Single
            Dim Import_FWHM As Integer
            Dim Import_Khi As Single
            Dim Import_Phi As Single
            For ims As Integer = 0 To NB_Cliches - 1

                If NB_Cliches = 1 Then
                    active_PGB(ims, NB_Cliches, 0, 0)
                Else
                    active_PGB(ims, NB_Cliches - 1, 0, 0)
                End If

                Read_Cliche(ims, DirName_2D + "\" + Les_Cliches(ims).Nom_Fichier, True)
                Correction_Cliche_Courant(DirName_2D)
                Calcul_Angles()
                Application.DoEvents()
                ReDim Bruit_Fond(Le_Cliche_Courant.Intensite.Length - 1)
                If Le_Cliche_Courant.Detect_BgPedestral = 0 Then
                    For i As Integer = 0 To Le_Cliche_Courant.Intensite.Length - 1
                        Bruit_Fond(i) = Max(Le_Cliche_Courant.Intensite_Bin(i) - Le_Cliche_Courant.Intensite(i), 1)
                    Next
                Else
                    For i As Integer = 0 To Le_Cliche_Courant.Intensite.Length - 1
                        Bruit_Fond(i) = Max(Le_Cliche_Courant.Intensite_Bin(i) - Le_Cliche_Courant.Intensite(i) - Lo_X_2D.Corrections.Piedestal_Value, 1)
                    Next
                End If

                Detect2D.drawPF()

                Dim Nb_p As Integer = Le_Cliche_Courant.Nb_Pixel_X_bin
                Dim Nb_l As Integer = Le_Cliche_Courant.Nb_Pixel_Y_bin
                Dim Nb_LP As Single = Nb_p * Nb_l
                Dim Cos_2t As Single = Cos(Le_Cliche_Courant.Gonio_Deux_Theta * rad)
                Dim Sin_2t As Single = Sin(Le_Cliche_Courant.Gonio_Deux_Theta * rad)
                Dim Dist_Ech_Det As Single = le_Detecteur.Sample_Distance_mm


                ip = -1
                For np = 0 To Les_Parametres.FDP_Nb - 1
                    If Les_Parametres.FDP_index_phase(np) = iph + 1 Then
                        ip += 1
                        For Gamma_inf = Les_Parametres.FDP_Gamma_inf(np) To Les_Parametres.FDP_Gamma_sup(np) - Les_Parametres.Gamma_Step Step Les_Parametres.Gamma_Step
                            ' This call passes Pas (0.1) where the scattered routine passes
                            ' Larg_Cor.
                            Integration_Gamma_CRM_cc(Les_Parametres.FDP_thetai(np), Les_Parametres.FDP_thetaf(np), Les_Parametres.Dtheta_Step, Gamma_inf, Gamma_inf + Lo_X_2D.Les_Parametres.Gamma_Step, Pas, Import_FWHM, Import_Int, Import_BKG, Import_Khi, Import_Phi)
                            If Import_FWHM >= 2 Then
                                ' Nb_Acq's bounds of 15, 90 and 360 cap ip at 15, Incl at 90 and
                                ' Azim at 360. Incl and Azim must also lie within the .Nbe_Cour
                                ' and .Nbe_Cases bounds of intensite_reg, or indexing throws. The
                                ' cell is the floor plus one, so khi 5.4 with PasKhi 2 gives 2.7,
                                ' which becomes row 3.
                                Dim Incl As Integer = Min(CInt(Floor(Import_Khi / lXIPF.Les_figure_pole(ip).PasKhi)) + 1, lXIPF.Les_figure_pole(ip).Nbe_Cour)
                                ' Negative phi is shifted up by 360 once. Example: -30 becomes
                                ' 330, which gives column Floor(330/5) + 1 = 67.
                                If Import_Phi < 0 Then Import_Phi = Import_Phi + 360
                                Dim Azim As Integer = Min(CInt(Floor(Import_Phi / lXIPF.Les_figure_pole(ip).PasPhi)) + 1, lXIPF.Les_figure_pole(ip).Nbe_Cases)

                                ' Intensities are summed here and divided by Nb_Acq after all
                                ' frames are read.
                                lXIPF.Les_figure_pole(ip).intensite_reg(Incl, Azim) += Import_Int
                                Nb_Acq(ip, Incl, Azim) += 1
                            End If
                        Next
                    End If
                Next
            Next

            ip = -1
            For np = 0 To Les_Parametres.FDP_Nb - 1
                If Les_Parametres.FDP_index_phase(np) = iph + 1 Then
                    ip += 1
                    With lXIPF.Les_figure_pole(ip)
                        .tet2 = (Les_Parametres.Dtheta_Inf + Les_Parametres.Dtheta_Inf) / 2
                        ' Each visited cell becomes the mean of its windows; cells that no window
                        ' reached stay at 0.
                        For khi As Integer = 1 To .Nbe_Cour
                            For phi As Integer = 1 To .Nbe_Cases
                                If Nb_Acq(ip, khi, phi) > 0 Then
                                    lXIPF.Les_figure_pole(ip).intensite_reg(khi, phi) /= Nb_Acq(ip, khi, phi)
                                End If
                            Next
                        Next
                        ' Fills empty cells in phi columns 1, Nbe_Cases and Nbe_Cases - 1 from
                        ' their neighbours across the 0/360 seam; other empty cells stay 0.
                        ' Example: columns 2 = 10 and 70 = 6 with the others empty give column 1 =
                        ' 5, column 72 = 2.5 and column 71 = 4.25. Later passes of the inner loop
                        ' only change a cell whose computed value was 0.
                        For khi As Integer = 1 To .Nbe_Cour
                            For phi As Integer = 1 To .Nbe_Cases
                                If .intensite_reg(khi, 1) = 0 Then .intensite_reg(khi, 1) = (.intensite_reg(khi, 2) + .intensite_reg(khi, .Nbe_Cases)) / 2
                                If .intensite_reg(khi, .Nbe_Cases) = 0 Then .intensite_reg(khi, .Nbe_Cases) = (.intensite_reg(khi, 1) + .intensite_reg(khi, .Nbe_Cases - 1)) / 2
                                If .intensite_reg(khi, .Nbe_Cases - 1) = 0 Then .intensite_reg(khi, .Nbe_Cases - 1) = (.intensite_reg(khi, .Nbe_Cases) + .intensite_reg(khi, .Nbe_Cases - 2)) / 2
                            Next
                        Next

                    End With
                End If
            Next

            ' Same ODF defaults as in convert_to_XIPF_CRM.
            With lXIPF.l_ODF
                .Lmaxp = 16
                .lmaxpp = 22
                .lmaxi = 21
                .la_phase = Les_Phases(iph)
                .Boxing = False
                .Box_Size = 5
                .Isotropic_Part = 0

                ReDim .CLMN_R(99451), .CLMN_I(99451)
                .Texture_Index = 1#
                ReDim .Spectre_Reel(.lmaxpp - 2), .Spectre_Imag(.lmaxpp - 2)
                For i = 0 To .lmaxpp - 3
                    .Spectre_Reel(i) = 0#
                    .Spectre_Imag(i) = 0#
                Next i
                .Nb_Iteration = 1
                ReDim .Sum_Neg_Values(.Nb_Iteration - 1)
                .Sum_Neg_Values(0) = 0#
                .Fdeg_Max = 1
                .Fdeg_Min = 0
            End With
            lXIPF.Save_As_TORVATRO(pathNew)
        Next
        ' After the loop, pathNew points at the phase 0 file whatever the number of phases.
        pathNew = Full_FileSansExt_2D + "_0.xipf.torvatro"

        fin_PGB()

    End Sub

    Private Sub Reduit_CRM()
    End Sub

    ''' <summary>
    ''' Applies every correction of Corrections to the current frame, given the frames' directory;
    ''' both conversion loops call it between Read_Cliche and Calcul_Angles.
    ''' </summary>
    Sub Correction_Cliche_Courant(ByRef Dirname2D As String)
        Corrections.Correct_All(Dirname2D)
    End Sub


    ''' <summary>
    ''' Writes the current frame as a binary file through X_2D_Fichier_TIFF. Any existing file is
    ''' deleted first, because Binary mode writes over an existing file without shortening it.
    ''' </summary>
    Sub Save_to_TIFF(ByRef Nom_TIFF As String, ByRef index_phi As Integer)
        Dim Fichier As New X_2D_Fichier_TIFF
        Dim nf As Integer
        nf = FreeFile()
        If System.IO.File.Exists(Nom_TIFF) Then System.IO.File.Delete(Nom_TIFF)
        FileOpen(nf, Nom_TIFF, OpenMode.Binary, OpenAccess.Write)
        With Fichier
            ' Goniometer angles and offsets come from the current frame and detector geometry from
            ' le_Detecteur; shutter, filter, anode, temperature, binning and flags are fixed
            ' header values. Omega_CCD receives the frame's 2θ.
            .Omega_CCD = Le_Cliche_Courant.Gonio_Deux_Theta
            .Phi_CCD = Le_Cliche_Courant.Gonio_Phi
            .Xkhi_CCD = Le_Cliche_Courant.Gonio_Khi
            .Theta_CCD = Le_Cliche_Courant.Gonio_Theta
            .X_Drive = Le_Cliche_Courant.Gonio_X_drive
            .Y_Drive = Le_Cliche_Courant.Gonio_Y_drive
            .Z_Drive = Le_Cliche_Courant.Gonio_Z_drive
            .Shutter_CCD = 1
            .OS_th_CCD = Le_Cliche_Courant.Gonio_Os_th
            .OS_phi_CCD = Le_Cliche_Courant.Gonio_Os_Phi
            .OS_chi_CCD = Le_Cliche_Courant.Gonio_Os_Khi
            .OS_thth_CCD = Le_Cliche_Courant.Gonio_Os_thth
            .OS_X_CCD = Le_Cliche_Courant.Gonio_Os_x
            .OS_Y_CCD = Le_Cliche_Courant.Gonio_Os_y
            .OS_Z_CCD = Le_Cliche_Courant.Gonio_Os_z
            .Distance_CCD = le_Detecteur.Sample_Distance_mm
            .X_Pixel_Size_CCD = le_Detecteur.pixel_size_X_mm
            .Y_Pixel_Size_CCD = le_Detecteur.pixel_size_Y_mm
            .X_centre_CCD = le_Detecteur.X_centre_mm_bin
            .Y_centre_CCD = le_Detecteur.Y_centre_mm_bin
            .Alpha_CCD = le_Detecteur.rot1_deg
            .Beta_CCD = le_Detecteur.rot2_deg
            .Gamma_CCD = le_Detecteur.rot3_deg
            .Lambda_CCD = Lambda
            .Calibration_File_CCD = "none"
            .Xray_GC = Xray_GC
            .Xray_GV = Xray_GV
            .Optics_CCD = "n"
            .Xray_Filtre = "Fe"
            .Xray_Anode = "Cu"
            .Temperature_CCD = 20
            .BgPedestral_CCD = 0
            .binning_CCD_X = 1
            .binning_CCD_Y = 1
            .BrightPixel_CCD = 0
            .Clip_CCD = 0
            .Exposure_CCD = CInt(Le_Cliche_Courant.time)
            .Exposure_Units_CCD = "s"
            .FlatField_CCD = 0
            .Flip_LR_CCD = 0
            .Flip_UD_CCD = 0
            ' index_phi is written as both the frame number and the record number.
            .FrameNumber_CCD = index_phi
            .FrameTime_CCD = 0
            .RecordNumber_CCD = index_phi
            .RecordPath_CCD = " "
            ' The sample distance in binned pixels is rounded to an integer by CInt.
            .d_binning = CInt(le_Detecteur.Sample_Distance_px_bin)
            .Nb_Bit_Pixel = 32
            .Nb_Pixel_X = le_Detecteur.NbpixX_CCD
            .Nb_pixel_Y = le_Detecteur.NbpixY_CCD
            .NbpixX_CCD = le_Detecteur.NbpixX_CCD
            .NbpixY_CCD = le_Detecteur.NbpixY_CCD
            ' The pixel buffer is sized from the detector's NbpixX_CCD × NbpixY_CCD and copied
            ' element by element, so the frame's Intensite_CCD must hold at least that many
            ' values.
            ReDim .Intensite_CCD(.Nb_Pixel_X * .Nb_pixel_Y - 1)
            For i = 0 To .Nb_Pixel_X * .Nb_pixel_Y - 1
                .Intensite_CCD(i) = Le_Cliche_Courant.Intensite_CCD(i)
            Next
        End With
        ' Write sends the header and pixels to handle nf opened above; FileClose then releases
        ' that handle.
        Fichier.Write(nf)
        FileClose(nf)
    End Sub
End Class
