' Builds experimental pole figures on a regular khi–phi grid from a set of diffraction profile
' scans, one figure for each 2θ window given by thetai and thetaf. Both builders share a first
' stage: for each window they sum each scan's intensity between the window bounds, keep its khi
' and phi in the form-level Declinaison_FDP and Azimuth_FDP arrays with the last filled index in
' compteurpoints, and then bin those points into cells of the steps set in NUD_Integration_Pas_Khi
' and NUD_Integration_Pas_Phi. vazycalcul_Grille_Reg then fills every cell by inverse-distance
' weighting of the four nearest points, measured with Distance_Sphere. vazycalcul_Grille_Reg_Reg
' first checks that the scans form a regular grid and then averages the scans falling in each
' cell. Both collect the figures in lo_expf_local, complete it with the profile data and save it
' as an HDF5 dataset.
Partial Public Class PROFILES
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Integrates every 2θ window over all scans, then interpolates a value for each cell of the
    ''' filled rings from the four nearest accepted scans, so in those rings the binned sums are
    ''' overwritten.
    ''' </summary>
    Private Sub vazycalcul_Grille_Reg()
        Dim pip As Single = Math.PI / 180.0!
        ' Sized to the scan count because at most one point per scan is accepted for a figure, so
        ' compteurpoints never passes Nb_Scans - 1.
        ReDim Declinaison_FDP(lo_PROF.Nb_Scans - 1)
        ReDim Azimuth_FDP(lo_PROF.Nb_Scans - 1)

        Dim TETAHF As Single
        Dim RHF As Single

        Dim Juinf As Integer
        Dim Jusup As Integer
        Dim Index_Inf As Integer
        Dim Index_Sup As Integer
        Dim indexfigu As Integer
        Dim indexh As Integer
        Dim indexk As Integer

        'On initialise l'ODF et les XIPF
        '-------------------------------

        Dim LO_Bgd_Intens_PF(lo_PROF.Nb_Scans - 1) As Single

        Dim Lo_PF_tampon As Pole_Figure
        Dim Lo_XIPF_tampon As New XIPF
        Dim lo_Sample As Sample

        'Parameters generaux pour extraction des données
        '-----------------------------------------------
        Lo_XIPF_tampon.NBpolefigure = nbfigu                 'Si on veut faire la correction de défconcentration après cette méthode
        lo_Sample = Lo_XIPF_tampon.Lo_Sample
        lo_Sample.Nom = "From Profile Integration"
        lo_Sample.Coef_Abs = 1.0!
        lo_Sample.Height = 1.0!
        lo_Sample.Width = 1.0!
        lo_Sample.Thickness = 1.0!
        lo_Sample.Rotation_Z = 0.0!
        lo_Sample.Sample_Symmetry = "None"
        Call lo_Sample.la_Phase.Set_Phase_to_default_Cubic()

        'GEstion barre progression
        '-------------------------
        Call debut_PGB("Integration in progress.", 0, 0)

        lo_expf_local = New EXPF
        lo_expf_local.Nb_Pole_Fig = nbfigu
        lo_expf_local.List_PF = New List(Of Pole_Figure)
        lo_expf_local.Origine_Data = "From Profile Integration"
        lo_expf_local.Comment = "Regular Grid"
        lo_expf_local.Sample = "Unknowed"

        ' selectedphase is read from one of ten controls; for a figure index of 10 or more no case
        ' matches and the previous figure's value is kept, and the value left after the last
        ' figure is the one passed to Complete_EXPF_avec_PROF.
        For indexfigu = 0 To nbfigu - 1

            Select Case indexfigu
                Case 0
                    selectedphase = NUD_Ph_0.Value
                Case 1
                    selectedphase = NUD_Ph_1.Value
                Case 2
                    selectedphase = NUD_Ph_2.Value
                Case 3
                    selectedphase = NUD_Ph_3.Value
                Case 4
                    selectedphase = NUD_Ph_4.Value
                Case 5
                    selectedphase = NUD_Ph_5.Value
                Case 6
                    selectedphase = NUD_Ph_6.Value
                Case 7
                    selectedphase = NUD_Ph_7.Value
                Case 8
                    selectedphase = NUD_Ph_8.Value
                Case 9
                    selectedphase = NUD_Ph_9.Value
            End Select

            ' Cleared for each figure because the integration below adds into it.
            ReDim Aire(lo_PROF.Nb_Scans - 1)

            ' Starting at -1 gives the first accepted scan index 0; after the scan loop it holds
            ' the last filled index, and if no scan is accepted it stays -1, so the loops that run
            ' up to it do nothing.
            compteurpoints(indexfigu) = -1   'OK

            For Juinf = 0 To lo_PROF.les_scans(0).Deux_theta.Count - 1
                If thetai(indexfigu) < lo_PROF.les_scans(0).Deux_theta(Juinf) Then Exit For
            Next
            Index_Inf = Math.Min(Juinf, lo_PROF.Nb_Donnees_lu - 1)

            For Jusup = 0 To lo_PROF.les_scans(0).Deux_theta.Count - 1
                If thetaf(indexfigu) < lo_PROF.les_scans(0).Deux_theta(Jusup) Then Exit For
            Next
            Index_Sup = Math.Min(Jusup, lo_PROF.Nb_Donnees_lu - 1)

            'On calcule les pole figures sphériques
            For Ke = 0 To lo_PROF.Nb_Scans - 1

                'gestion barre de progression
                '----------------------------
                Call active_PGB(Ke + 1, lo_PROF.Nb_Scans, indexfigu + 1, nbfigu)
                ' The bounds are searched again for scan 0 and when this scan's 2θ axis starts more
                ' than 0.001 away from the previous scan's. Otherwise the indices from the last
                ' search are kept.
                If Ke = 0 OrElse Math.Abs(lo_PROF.les_scans(Ke - 1).Deux_theta(0) - lo_PROF.les_scans(Ke).Deux_theta(0)) > 0.001 Then
                    ' On an ascending 2θ axis the loop stops at the first point above thetai: an
                    ' axis of 30.0, 30.1, 30.2 with thetai 30.05 gives 1. If no point is above it,
                    ' the loop ends at Count and Math.Min brings the index back to the last read
                    ' point.
                    For Juinf = 0 To lo_PROF.les_scans(Ke).Deux_theta.Count - 1
                        If thetai(indexfigu) < lo_PROF.les_scans(Ke).Deux_theta(Juinf) Then Exit For
                    Next
                    Index_Inf = Math.Min(Juinf, lo_PROF.Nb_Donnees_lu - 1)

                    For Jusup = 0 To lo_PROF.les_scans(Ke).Deux_theta.Count - 1
                        If thetaf(indexfigu) < lo_PROF.les_scans(Ke).Deux_theta(Jusup) Then Exit For
                    Next
                    Index_Sup = Math.Min(Jusup, lo_PROF.Nb_Donnees_lu - 1)
                End If

                ' Takes half of the window's centre 2θ, which is its θ, subtracts the scan's
                ' Theta_Lu, and converts to radians. A window from 44 to 46 gives 90 / 4 = 22.5,
                ' so with Theta_Lu 22.5 the value is 0.
                TETAHF = (((thetai(indexfigu) + thetaf(indexfigu)) / 4.0!) - lo_PROF.les_scans(Ke).Theta_Lu) * pip

                ' Called with the 1-based scan number, before this scan's BkGd_intens is read
                ' below.
                Call PROF_Fit_Bgd(Ke + 1)

                RHF = Math.Acos(Math.Cos(lo_PROF.khi(Ke) * pip) * Math.Cos(TETAHF))

                ' Since |cos khi| ≤ 1, the test holds for any khi while |TETAHF| is at most 90°,
                ' and khi 0 makes RHF equal to |TETAHF| exactly.
                If Math.Abs(TETAHF) <= RHF Then

                    '--------------------------------------------------------------
                    'On integre l'aire des differents scans
                    compteurpoints(indexfigu) += 1
                    'selectionné pour pole figure 

                    Azimuth_FDP(compteurpoints(indexfigu)) = lo_PROF.phi(Ke)
                    Declinaison_FDP(compteurpoints(indexfigu)) = lo_PROF.khi(Ke)

                    ' The bounds are inclusive, so both edge points of the window are added.
                    For ind = Index_Inf To Index_Sup
                        Aire(compteurpoints(indexfigu)) = Aire(compteurpoints(indexfigu)) + lo_PROF.les_scans(Ke).X_intensTOUT(ind)
                    Next

                    ' The midpoint is a Double used as an index, so it is rounded to an Integer
                    ' with ties to even: (10 + 15) / 2 = 12.5 reads point 12.
                    LO_Bgd_Intens_PF(compteurpoints(indexfigu)) = lo_PROF.les_scans(Ke).BkGd_intens((Index_Inf + Index_Sup) / 2)
                End If

                Call active_PGB(Ke, lo_PROF.Nb_Scans - 1, 0, 0)
                ' DoEvents lets the form repaint and handle input during the long scan loop.
                Application.DoEvents()
            Next

            ' For scan types 101 and 201 the method jumps to the label once the first figure is
            ' integrated, before any pole figure is built or saved.
            If lo_PROF.type_scan = 101 Or lo_PROF.type_scan = 201 Then
                GoTo Exit_cod
            End If


            Try

                Lo_PF_tampon = New Pole_Figure
                With Lo_PF_tampon
                    .Experimental = True
                    .Normalized = False
                    .Regular_Grid = True
                    .PF_Type = "EXP"
                    .hkl(0) = Xh(indexfigu)
                    .hkl(1) = Xk(indexfigu)
                    .hkl(3) = Xl(indexfigu)
                    ' tet is the window's centre θ and tet2 its centre 2θ, so a window from 44 to
                    ' 46 gives 22.5 and 45.
                    .tet = (thetaf(indexfigu) + thetai(indexfigu)) / 4.0!
                    .tet2 = (thetaf(indexfigu) + thetai(indexfigu)) / 2.0!
                    .Fentes_Largeur = 12
                    .Fentes_Hauteur = 10
                    .Collimateur_Largeur = 0.8
                    .Collimateur_Hauteur = 0.8
                    .ICode_Scan = 1
                    .nbpo_crm = 0

                    .PasKhi = NUD_Integration_Pas_Khi.Value
                    .PasPhi = NUD_Integration_Pas_Phi.Value

                    ' These are the number of khi rings over 0 to 90 and of phi cells over 360;
                    ' steps of 5 give 18 and 72.
                    .Nbe_Cour = Math.Round(90 / .PasKhi)

                    ' The maximum is taken over the whole Declinaison_FDP array, which has one
                    ' slot per scan.
                    .Max_Khi = Accord.Math.Matrix.Max(Declinaison_FDP)

                    .Nbe_Cases = Math.Round(360 / .PasPhi)

                    ' The arrays are declared with upper bounds Nbe_Cour and Nbe_Cases, so indices
                    ' start at 0. The code uses only 1 up to these bounds and leaves row and
                    ' column 0 at zero.
                    ReDim .intensite_reg(.Nbe_Cour, .Nbe_Cases)
                    ReDim .khi_reg(.Nbe_Cour, .Nbe_Cases)
                    ReDim .Phi_reg(.Nbe_Cour, .Nbe_Cases)
                    ReDim .bdf_inf_reg(.Nbe_Cour, .Nbe_Cases)
                    ReDim .bdf_sup_reg(.Nbe_Cour, .Nbe_Cases)

                    ReDim .Coef_Cor_reg(.Nbe_Cour, .Nbe_Cases)

                    ' Only rings up to CInt(Max_Khi / PasKhi) get cell centres. With Max_Khi 70
                    ' and a 5° step that is 14 rings, with the centre of ring 3 at 12.5° and of
                    ' cell 1 at 2.5°.
                    For indexh = 1 To CInt(.Max_Khi / .PasKhi)
                        For indexk = 1 To .Nbe_Cases
                            .khi_reg(indexh, indexk) = (indexh - 0.5) * .PasKhi
                            .Phi_reg(indexh, indexk) = ((indexk - 0.5) * .PasPhi)
                            .Coef_Cor_reg(indexh, indexk) = 1.0!
                        Next
                    Next

                    ' Each accepted scan is added to the cell holding its angles, and the
                    ' background kept is that of the last scan in the cell. An index past the
                    ' bounds, such as phi 360 at a 5° step giving 73, raises an exception that the
                    ' Catch below handles.
                    For Ke = 0 To compteurpoints(indexfigu)

                        ' Cell indices follow the absolute cell boundaries. For khi 12 at a 5°
                        ' step, Int(2.4) + 1 = 3.
                        indexh = Int(Declinaison_FDP(Ke) / .PasKhi) + 1
                        indexk = Int(Azimuth_FDP(Ke) / .PasPhi) + 1
                        .intensite_reg(indexh, indexk) += Aire(Ke)
                        .bdf_inf_reg(indexh, indexk) = LO_Bgd_Intens_PF(Ke)
                        .bdf_sup_reg(indexh, indexk) = LO_Bgd_Intens_PF(Ke)
                        .Coef_Cor_reg(indexh, indexk) += 1
                    Next

                    ' Slot n of these lists holds the nth nearest accepted scan to the current
                    ' cell centre, with its distance, area and index.
                    Dim Liste_PRoches(3) As Single
                    Dim Liste_Intens(3) As Single
                    Dim Liste_Index(3) As Integer

                    Dim Present_Valeur As Boolean = False
                    For indexh = 1 To CInt(.Max_Khi / .PasKhi)
                        For indexk = 1 To .Nbe_Cases
                            Present_Valeur = False
                            Dim poids As Single
                            Dim somme_intens As Single = 0.0!
                            Dim somme_poids As Single = 0.0!
                            ' Each pass keeps the nearest scan not already chosen by an earlier
                            ' slot, checked with Array.IndexOf over the first KeP entries, and
                            ' ties keep the first scan met. With fewer than four accepted scans
                            ' the extra slots keep distance 5000 and intensity -1000 and still
                            ' enter the sums below.
                            For KeP = 0 To 3
                                Liste_PRoches(KeP) = 5000.0!
                                Liste_Intens(KeP) = -1000.0!
                                Liste_Index(KeP) = -1

                                For Ke = 0 To compteurpoints(indexfigu)
                                    poids = Distance_Sphere(.Phi_reg(indexh, indexk), .khi_reg(indexh, indexk), Azimuth_FDP(Ke), Declinaison_FDP(Ke))
                                    If poids < Liste_PRoches(KeP) AndAlso Array.IndexOf(Liste_Index, Ke, 0, KeP) < 0 Then
                                        Liste_PRoches(KeP) = poids
                                        Liste_Intens(KeP) = Aire(Ke)
                                        Liste_Index(KeP) = Ke
                                    End If
                                Next
                            Next
                            ' Inverse-distance weighting: distances 1, 2, 2, 4 with areas 10, 20,
                            ' 30, 40 give (10 + 10 + 15 + 10) / (1 + 0.5 + 0.5 + 0.25) = 45 / 2.25
                            ' = 20. A scan within 0.01 of the centre gives its area directly
                            ' instead, which avoids dividing by a near-zero distance.
                            For KeP = 0 To 3
                                If Liste_PRoches(KeP) > 0.01 Then
                                    somme_intens += (Liste_Intens(KeP) / Liste_PRoches(KeP))
                                    somme_poids += (1.0! / Liste_PRoches(KeP))
                                Else
                                    .intensite_reg(indexh, indexk) = Liste_Intens(KeP)
                                    Present_Valeur = True
                                    Exit For
                                End If
                            Next

                            If Not Present_Valeur Then .intensite_reg(indexh, indexk) = somme_intens / somme_poids

                            ' Floors the cell at 0.01 and resets Coef_Cor_reg, so the next pass
                            ' divides by 1.
                            .intensite_reg(indexh, indexk) = Math.Max(.intensite_reg(indexh, indexk), 0.01)
                            .Coef_Cor_reg(indexh, indexk) = 1.0!
                        Next
                    Next

                    ' Coef_Cor_reg is 1 for every cell of these rings here, so this pass leaves
                    ' values unchanged apart from reapplying the 0.01 floor.
                    For indexh = 1 To CInt(.Max_Khi / .PasKhi)
                        For indexk = 1 To .Nbe_Cases
                            .intensite_reg(indexh, indexk) = .intensite_reg(indexh, indexk) / .Coef_Cor_reg(indexh, indexk)
                            .intensite_reg(indexh, indexk) = Math.Max(.intensite_reg(indexh, indexk), 0.01)
                            .Coef_Cor_reg(indexh, indexk) = 1.0!
                        Next
                    Next

                    ' Max and min are taken over every element, including row and column 0.
                    .Intens_Max = Accord.Math.Matrix.Max(.intensite_reg)
                    .Intens_Min = Accord.Math.Matrix.Min(.intensite_reg)

                    ' Only figures that reach this point without an exception are added, in window
                    ' order.
                    lo_expf_local.List_PF.Add(Lo_PF_tampon)
                End With

            Catch ex As Exception
                ' Any failure stops the processing. The progress bar is closed, and nothing is
                ' reported as successful or saved.
                Call New MessageBox("Problem during writing XIPF file(s)", False, False, "echec").ShowDialog()
                Call fin_PGB()
                Exit Sub
            End Try

        Next

        ' The upper bounds lmaxpp - 2 = 2 and Nb_Iteration - 1 = 0 give three spectrum entries and
        ' one Sum_Neg_Values entry.
        With Lo_XIPF_tampon.l_ODF
            .Lmaxp = 4
            .lmaxpp = 4
            .lmaxi = 3
            ReDim .Spectre_Reel(.lmaxpp - 2)
            ReDim .Spectre_Imag(.lmaxpp - 2)
            .Nb_Iteration = 1
            ReDim .Sum_Neg_Values(.Nb_Iteration - 1)
        End With

        ' ShowDialog is modal, so the dataset is completed and saved only after the success
        ' message is dismissed.
        Call fin_PGB()

        Call New MessageBox("Data were successfully analyzed.", False, False, "succes").ShowDialog()

        Call Complete_EXPF_avec_PROF(lo_expf_local, lo_PROF, selectedphase)
        Call TORVATRO_HDF5.Save_un_dataset_h5(lo_expf_local, True)

        indexfigu = 0

        Dim LXIPF_depart As New XIPF
        LXIPF_depart.NBpolefigure = nbfigu                 'Si on veut faire la correction de défconcentration après cette 


' Reached either after a normal run or directly from the scan-type test.
Exit_cod:
    End Sub


    ''' <summary>
    ''' Runs the same integration as vazycalcul_Grille_Reg, but refuses data that are not on a
    ''' regular grid. It gives each cell the mean area of the scans falling in it, with no
    ''' interpolation, so a cell with no scan ends at the 0.01 floor.
    ''' </summary>
    Private Sub vazycalcul_Grille_Reg_Reg()
        Dim pip As Single = Math.PI / 180.0!
        ReDim Declinaison_FDP(lo_PROF.Nb_Scans - 1)
        ReDim Azimuth_FDP(lo_PROF.Nb_Scans - 1)

        Dim TETAHF As Single
        Dim RHF As Single

        Dim Juinf As Integer
        Dim Jusup As Integer
        Dim Index_Inf As Integer
        Dim Index_Sup As Integer
        Dim indexfigu As Integer
        Dim indexh As Integer
        Dim indexk As Integer

        'On initialise l'ODF et les XIPF
        '-------------------------------


        Dim LO_Bgd_Intens_PF(lo_PROF.Nb_Scans - 1) As Single

        Dim Lo_PF_tampon As Pole_Figure
        Dim Lo_XIPF_tampon As New XIPF
        'OK on peut commencer à lire les données

        'on vérifie si celle=ci sont sur grille regulière
        '------------------------------------------------
        Dim nbre_Scan_tot As Integer = lo_PROF.Nb_Scans
        ' Counts the distinct phi and khi values. With nbfigu figures, a regular grid holds about
        ' phi count × khi count × nbfigu scans.
        Dim nbre_lo_PhI As Integer = Accord.Math.Matrix.Distinct(lo_PROF.phi).Length
        Dim nbre_lo_KhI As Integer = Accord.Math.Matrix.Distinct(lo_PROF.khi).Length

        ' A gap of up to 10 scans is accepted: 72 phi × 18 khi × 2 figures = 2592, so 2584 scans
        ' pass and 2580 are refused. The check runs before the progress bar opens, so this exit
        ' has nothing to close.
        If Math.Abs(nbre_lo_PhI * nbre_lo_KhI * nbfigu - nbre_Scan_tot) > 10 Then
            Call New MessageBox("The scans are not measured using a regular grid. The processing is canceled.", False, False, "echec").ShowDialog()
            Exit Sub
        End If

        'Parameters generaux pour extraction des données
        '-----------------------------------------------
        Lo_XIPF_tampon.NBpolefigure = nbfigu                 'Si on veut faire la correction de défconcentration après cette méthode
        With Lo_XIPF_tampon.Lo_Sample
            .Nom = "From Profile Integration"
            .Coef_Abs = 1.0!
            .Height = 1.0!
            .Width = 1.0!
            .Thickness = 1.0!
            .Rotation_Z = 0.0!
            .Sample_Symmetry = "None"
            ' The sample phase is the profile's first phase rather than a default cubic one.
            .la_Phase = lo_PROF.les_Phases(0)
        End With

        'GEstion barre progression
        '-------------------------
        Call debut_PGB("Integration in progress.", 0, 0)

        lo_expf_local = New EXPF
        lo_expf_local.Nb_Pole_Fig = nbfigu
        lo_expf_local.List_PF = New List(Of Pole_Figure)
        lo_expf_local.Origine_Data = "From Profile Integration"
        lo_expf_local.Comment = "Regular Grid"
        lo_expf_local.Sample = "Unknowed"

        For indexfigu = 0 To nbfigu - 1

            Select Case indexfigu
                Case 0
                    selectedphase = NUD_Ph_0.Value
                Case 1
                    selectedphase = NUD_Ph_1.Value
                Case 2
                    selectedphase = NUD_Ph_2.Value
                Case 3
                    selectedphase = NUD_Ph_3.Value
                Case 4
                    selectedphase = NUD_Ph_4.Value
                Case 5
                    selectedphase = NUD_Ph_5.Value
                Case 6
                    selectedphase = NUD_Ph_6.Value
                Case 7
                    selectedphase = NUD_Ph_7.Value
                Case 8
                    selectedphase = NUD_Ph_8.Value
                Case 9
                    selectedphase = NUD_Ph_9.Value
            End Select

            ReDim Aire(lo_PROF.Nb_Scans - 1)

            compteurpoints(indexfigu) = -1   'OK

            For Juinf = 0 To lo_PROF.les_scans(0).Deux_theta.Count - 1
                If thetai(indexfigu) < lo_PROF.les_scans(0).Deux_theta(Juinf) Then Exit For
            Next
            Index_Inf = Math.Min(Juinf, lo_PROF.Nb_Donnees_lu - 1)

            For Jusup = 0 To lo_PROF.les_scans(0).Deux_theta.Count - 1
                If thetaf(indexfigu) < lo_PROF.les_scans(0).Deux_theta(Jusup) Then Exit For
            Next
            Index_Sup = Math.Min(Jusup, lo_PROF.Nb_Donnees_lu - 1)

            'On calcule les pole figures sphériques
            For Ke = 0 To lo_PROF.Nb_Scans - 1

                'gestion barre de progression
                '----------------------------
                Call active_PGB(Ke + 1, lo_PROF.Nb_Scans, indexfigu + 1, nbfigu)
                ' A scan whose 2θ axis starts within 0.001 of the previous scan's reuses the last
                ' window indices, which assumes the same point spacing.
                If Ke = 0 OrElse Math.Abs(lo_PROF.les_scans(Ke - 1).Deux_theta(0) - lo_PROF.les_scans(Ke).Deux_theta(0)) > 0.001 Then
                    For Juinf = 0 To lo_PROF.les_scans(Ke).Deux_theta.Count - 1
                        If thetai(indexfigu) < lo_PROF.les_scans(Ke).Deux_theta(Juinf) Then Exit For
                    Next
                    Index_Inf = Math.Min(Juinf, lo_PROF.Nb_Donnees_lu - 1)

                    For Jusup = 0 To lo_PROF.les_scans(Ke).Deux_theta.Count - 1
                        If thetaf(indexfigu) < lo_PROF.les_scans(Ke).Deux_theta(Jusup) Then Exit For
                    Next
                    Index_Sup = Math.Min(Jusup, lo_PROF.Nb_Donnees_lu - 1)
                End If

                TETAHF = (((thetai(indexfigu) + thetaf(indexfigu)) / 4.0!) - lo_PROF.les_scans(Ke).Theta_Lu) * pip

                Call PROF_Fit_Bgd(Ke + 1)

                RHF = Math.Acos(Math.Cos(lo_PROF.khi(Ke) * pip) * Math.Cos(TETAHF))

                If Math.Abs(TETAHF) <= RHF Then

                    '--------------------------------------------------------------
                    'On integre l'aire des differents scans
                    compteurpoints(indexfigu) += 1
                    'selectionné pour pole figure 

                    Azimuth_FDP(compteurpoints(indexfigu)) = lo_PROF.phi(Ke)
                    Declinaison_FDP(compteurpoints(indexfigu)) = lo_PROF.khi(Ke)

                    For ind = Index_Inf To Index_Sup
                        Aire(compteurpoints(indexfigu)) = Aire(compteurpoints(indexfigu)) + lo_PROF.les_scans(Ke).X_intensTOUT(ind)
                    Next

                    ' Rounds the midpoint index with ties to even, as in the other builder.
                    LO_Bgd_Intens_PF(compteurpoints(indexfigu)) = lo_PROF.les_scans(Ke).BkGd_intens((Index_Inf + Index_Sup) / 2)
                End If

                Call active_PGB(Ke, lo_PROF.Nb_Scans - 1, 0, 0)
                Application.DoEvents()
            Next

            ' Scan types 101 and 201 leave the method before any figure is built or saved.
            If lo_PROF.type_scan = 101 Or lo_PROF.type_scan = 201 Then
                GoTo Exit_cod
            End If


            Try

                Lo_PF_tampon = New Pole_Figure
                With Lo_PF_tampon
                    .Experimental = True
                    .Normalized = False
                    .Regular_Grid = True
                    .PF_Type = "EXP"
                    .hkl(0) = Xh(indexfigu)
                    .hkl(1) = Xk(indexfigu)
                    .hkl(3) = Xl(indexfigu)
                    .tet = (thetaf(indexfigu) + thetai(indexfigu)) / 4.0!
                    .tet2 = (thetaf(indexfigu) + thetai(indexfigu)) / 2.0!
                    .Fentes_Largeur = 12
                    .Fentes_Hauteur = 10
                    .Collimateur_Largeur = 0.8
                    .Collimateur_Hauteur = 0.8
                    .ICode_Scan = 1
                    .nbpo_crm = 0

                    .PasKhi = NUD_Integration_Pas_Khi.Value
                    .PasPhi = NUD_Integration_Pas_Phi.Value

                    .Nbe_Cour = Math.Round(90 / .PasKhi)

                    .Max_Khi = Accord.Math.Matrix.Max(Declinaison_FDP)

                    .Nbe_Cases = Math.Round(360 / .PasPhi)

                    ReDim .intensite_reg(.Nbe_Cour, .Nbe_Cases)
                    ReDim .khi_reg(.Nbe_Cour, .Nbe_Cases)
                    ReDim .Phi_reg(.Nbe_Cour, .Nbe_Cases)
                    ReDim .bdf_inf_reg(.Nbe_Cour, .Nbe_Cases)
                    ReDim .bdf_sup_reg(.Nbe_Cour, .Nbe_Cases)

                    ReDim .Coef_Cor_reg(.Nbe_Cour, .Nbe_Cases)

                    For indexh = 1 To CInt(.Max_Khi / .PasKhi)
                        For indexk = 1 To .Nbe_Cases
                            .khi_reg(indexh, indexk) = (indexh - 0.5) * .PasKhi
                            .Phi_reg(indexh, indexk) = ((indexk - 0.5) * .PasPhi)
                            .Coef_Cor_reg(indexh, indexk) = 1.0!
                        Next
                    Next

                    ' Bins each accepted scan into its cell, where the kept background is that of
                    ' the last scan in the cell.
                    For Ke = 0 To compteurpoints(indexfigu)

                        ' Indices follow the absolute cell boundaries, matching the stored cell
                        ' centres.
                        indexh = Int(Declinaison_FDP(Ke) / .PasKhi) + 1
                        indexk = Int(Azimuth_FDP(Ke) / .PasPhi) + 1
                        .intensite_reg(indexh, indexk) += Aire(Ke)
                        .bdf_inf_reg(indexh, indexk) = LO_Bgd_Intens_PF(Ke)
                        .bdf_sup_reg(indexh, indexk) = LO_Bgd_Intens_PF(Ke)
                        ' Starting at 1, a cell with n scans holds n + 1 and is divided by n below.
                        .Coef_Cor_reg(indexh, indexk) += 1
                    Next

                    For indexh = 1 To CInt(.Max_Khi / .PasKhi)
                        For indexk = 1 To .Nbe_Cases
                            ' Two scans of 100 and 140 in one cell give 240 with Coef_Cor_reg at
                            ' 3, so 240 / 2 = 120. An empty cell divides 0 by 1 and is raised to
                            ' 0.01 on the next line.
                            .intensite_reg(indexh, indexk) = .intensite_reg(indexh, indexk) / Math.Max(.Coef_Cor_reg(indexh, indexk) - 1.0!, 1.0!)
                            .intensite_reg(indexh, indexk) = Math.Max(.intensite_reg(indexh, indexk), 0.01)
                            .Coef_Cor_reg(indexh, indexk) = 1.0!
                        Next
                    Next

                    ' Max and min include the unused row and column 0.
                    .Intens_Max = Accord.Math.Matrix.Max(.intensite_reg)
                    .Intens_Min = Accord.Math.Matrix.Min(.intensite_reg)

                    lo_expf_local.List_PF.Add(Lo_PF_tampon)
                End With

            Catch ex As Exception
                Call New MessageBox("Problem during writing XIPF file(s)", False, False, "echec").ShowDialog()
                Call fin_PGB()
                Exit Sub
            End Try

        Next

        With Lo_XIPF_tampon.l_ODF
            .Lmaxp = 4
            .lmaxpp = 4
            .lmaxi = 3
            ReDim .Spectre_Reel(.lmaxpp - 2)
            ReDim .Spectre_Imag(.lmaxpp - 2)
            .Nb_Iteration = 1
            ReDim .Sum_Neg_Values(.Nb_Iteration - 1)
        End With

        Call fin_PGB()

        Call New MessageBox("Data were successfully analyzed.", False, False, "succes").ShowDialog()

        ' selectedphase here is the value set for the last figure.
        Call Complete_EXPF_avec_PROF(lo_expf_local, lo_PROF, selectedphase)
        Call TORVATRO_HDF5.Save_un_dataset_h5(lo_expf_local, True)

        indexfigu = 0

        Dim LXIPF_depart As New XIPF
        LXIPF_depart.NBpolefigure = nbfigu                 'Si on veut faire la correction de défconcentration après cette 


Exit_cod:
    End Sub

    ''' <summary>
    ''' Returns the angle between two points on the unit sphere given as (phi, khi). Each point
    ''' becomes the vector (cos phi sin khi, sin phi sin khi, cos khi), and the arccos of their dot
    ''' product is the great-circle angle. Angles are multiplied by rad before the trigonometric
    ''' calls and the result is divided by rad, so it comes back in the unit of the inputs.
    ''' </summary>
    Private Function Distance_Sphere(ByRef Phi_1 As Single, ByRef Khi_1 As Single, _
                                    ByRef Phi_2 As Single, ByRef Khi_2 As Single) As Single

        Dim Distance As Single
        Dim px1 As Single
        Dim py1 As Single
        Dim pz1 As Single
        Dim px2 As Single
        Dim py2 As Single
        Dim pz2 As Single

        Dim vp1 As Single
        Dim vt1 As Single
        Dim vp2 As Single
        Dim vt2 As Single

        vp1 = CSng(Phi_1 * rad)
        vt1 = CSng(Khi_1 * rad)
        vp2 = CSng(Phi_2 * rad)
        vt2 = CSng(Khi_2 * rad)

        ' Points (0, 90) and (90, 90) map to (1, 0, 0) and (0, 1, 0), whose dot product of 0 gives
        ' a right angle. Any point with khi 0 maps to (0, 0, 1) whatever its phi, so two such
        ' points are at distance 0.
        px1 = CSng(System.Math.Cos(vp1) * System.Math.Sin(vt1))
        py1 = CSng(System.Math.Sin(vp1) * System.Math.Sin(vt1))
        pz1 = CSng(System.Math.Cos(vt1))

        px2 = CSng(System.Math.Cos(vp2) * System.Math.Sin(vt2))
        py2 = CSng(System.Math.Sin(vp2) * System.Math.Sin(vt2))
        pz2 = CSng(System.Math.Cos(vt2))

        ' In Single precision the dot product of two equal points can exceed 1, so it is kept
        ' within [-1, 1] before Math.Acos.
        Distance = CSng(System.Math.Acos(System.Math.Min(1.0, System.Math.Max(-1.0, px1 * px2 + py1 * py2 + pz1 * pz2))) / rad)
        Return Distance

    End Function


End Class
