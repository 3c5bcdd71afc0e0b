' Builds experimental pole figures from the diffraction scans held in lo_PROF. For each requested
' figure, vazycalcul finds the 2θ window thetai..thetaf in every scan and refits that scan's
' background. It maps the scan's khi and phi onto a declination and azimuth, and sums the
' background-subtracted intensity inside the window. The points are sorted, written to a
' semicolon-separated .crm file, and stored as a Pole_Figure, either on a regular khi/phi grid or
' as a scattered list. The figures are gathered into an EXPF, which is completed and then saved.
' Per-figure results pass through shared arrays (Aire, Azimuth_FDP, Declinaison_FDP,
' compteurpoints, thetai, thetaf), so they must be filled before each figure is written.
Imports Accord.Statistics
Imports Accord.Math
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class PROFILES
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' le_scan is 1-based. Label k shows BkGd_lescoeffs(k) prefixed by the power degree − k, so the
    ''' coefficients are read highest power first. For degree 2, Lbl_Bkg_Coef_0 reads "2 : c0" and
    ''' Lbl_Bkg_Coef_2 reads "0 : c2". Labels above the chosen degree keep their old text, and a
    ''' degree outside 0..6 changes no label. BkGd_lescoeffs must hold at least degree + 1 entries.
    ''' </summary>
    Private Sub Claque_BkGd_Coeff_2_NUD(ByRef le_scan As Integer)
        Dim le_sccn As Scan
        le_sccn = lo_PROF.les_scans(le_scan - 1)
        ' En allant chercher Applique_BkGd_Coefs... qui met à jour le type du background
        '  de façon à savoir combien de coeffs afficher!
        Select Case Me.NUD_degree.Value
            Case 0
                Me.Lbl_Bkg_Coef_0.Text = "0 : " & le_sccn.BkGd_lescoeffs(0).ToString
            Case 1
                Me.Lbl_Bkg_Coef_0.Text = "1 : " & le_sccn.BkGd_lescoeffs(0).ToString
                Me.Lbl_Bkg_Coef_1.Text = "0 : " & le_sccn.BkGd_lescoeffs(1).ToString
            Case 2
                Me.Lbl_Bkg_Coef_0.Text = "2 : " & le_sccn.BkGd_lescoeffs(0).ToString
                Me.Lbl_Bkg_Coef_1.Text = "1 : " & le_sccn.BkGd_lescoeffs(1).ToString
                Me.Lbl_Bkg_Coef_2.Text = "0 : " & le_sccn.BkGd_lescoeffs(2).ToString
            Case 3
                Me.Lbl_Bkg_Coef_0.Text = "3 : " & le_sccn.BkGd_lescoeffs(0).ToString
                Me.Lbl_Bkg_Coef_1.Text = "2 : " & le_sccn.BkGd_lescoeffs(1).ToString
                Me.Lbl_Bkg_Coef_2.Text = "1 : " & le_sccn.BkGd_lescoeffs(2).ToString
                Me.Lbl_Bkg_Coef_3.Text = "0 : " & le_sccn.BkGd_lescoeffs(3).ToString
            Case 4
                Me.Lbl_Bkg_Coef_0.Text = "4 : " & le_sccn.BkGd_lescoeffs(0).ToString
                Me.Lbl_Bkg_Coef_1.Text = "3 : " & le_sccn.BkGd_lescoeffs(1).ToString
                Me.Lbl_Bkg_Coef_2.Text = "2 : " & le_sccn.BkGd_lescoeffs(2).ToString
                Me.Lbl_Bkg_Coef_3.Text = "1 : " & le_sccn.BkGd_lescoeffs(3).ToString
                Me.Lbl_Bkg_Coef_4.Text = "0 : " & le_sccn.BkGd_lescoeffs(4).ToString
            Case 5
                Me.Lbl_Bkg_Coef_0.Text = "5 : " & le_sccn.BkGd_lescoeffs(0).ToString
                Me.Lbl_Bkg_Coef_1.Text = "4 : " & le_sccn.BkGd_lescoeffs(1).ToString
                Me.Lbl_Bkg_Coef_2.Text = "3 : " & le_sccn.BkGd_lescoeffs(2).ToString
                Me.Lbl_Bkg_Coef_3.Text = "2 : " & le_sccn.BkGd_lescoeffs(3).ToString
                Me.Lbl_Bkg_Coef_4.Text = "1 : " & le_sccn.BkGd_lescoeffs(4).ToString
                Me.Lbl_Bkg_Coef_5.Text = "0 : " & le_sccn.BkGd_lescoeffs(5).ToString
            Case 6
                Me.Lbl_Bkg_Coef_0.Text = "6 : " & le_sccn.BkGd_lescoeffs(0).ToString
                Me.Lbl_Bkg_Coef_1.Text = "5 : " & le_sccn.BkGd_lescoeffs(1).ToString
                Me.Lbl_Bkg_Coef_2.Text = "4 : " & le_sccn.BkGd_lescoeffs(2).ToString
                Me.Lbl_Bkg_Coef_3.Text = "3 : " & le_sccn.BkGd_lescoeffs(3).ToString
                Me.Lbl_Bkg_Coef_4.Text = "2 : " & le_sccn.BkGd_lescoeffs(4).ToString
                Me.Lbl_Bkg_Coef_5.Text = "1 : " & le_sccn.BkGd_lescoeffs(5).ToString
                Me.Lbl_Bkg_Coef_6.Text = "0 : " & le_sccn.BkGd_lescoeffs(6).ToString
        End Select
        ' Clears only the local reference; the scan itself stays in lo_PROF.les_scans.
        le_sccn = Nothing
    End Sub


    ''' <summary>
    ''' A zero value paints the control OrangeRed and disables PB_play; any other value paints it
    ''' DodgerBlue and enables PB_play. PB_play is shared, so the last control checked decides
    ''' whether it is enabled.
    ''' </summary>
    Private Sub checkNUD(NUD As NumericUpDown)
        If NUD.Value = 0 Then
            NUD.BackColor = Color.OrangeRed
            PB_play.Enabled = False
        Else
            NUD.BackColor = Color.DodgerBlue
            PB_play.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' ErrVal ends as 1 if any of TablVal(0..7) equals 1, and as 0 otherwise. The closing test
    ''' takes no action, so ErrVal is the method's only output.
    ''' </summary>
    Private Sub CtrlVal()
        ' Controle que le careau N'est PAS en validation simple
        '    pour calculer tous les scans
        ErrVal = 0
        For i = 0 To 7
            If TablVal(i) = 1 Then
                ErrVal = 1
                Exit For
            End If
        Next i

        If ErrVal <> 1 AndAlso (ErrPhase = 0 And ErrCol = 0) Then
        End If
    End Sub

    ''' <summary>
    ''' Processes figures 0..nbfigu-1 one after another. Each figure reuses the shared point arrays
    ''' and compteurpoints(i), which ends as the index of the figure's last point, so the point
    ''' count is compteurpoints(i) + 1.
    ''' </summary>
    Private Sub vazycalcul()
        Dim degtorad As Single = Math.PI / 180
        ' Sized for at most one point per scan per figure. These arrays are not cleared between
        ' figures, so slots past compteurpoints(i) may still hold values from an earlier figure.
        ReDim Declinaison_FDP(0 To lo_PROF.Nb_Scans - 1)
        ReDim Azimuth_FDP(0 To lo_PROF.Nb_Scans - 1)
        Dim yi As Single
        Dim r As Integer
        Dim yr As Single
        Dim i As Integer
        Dim t As Integer
        Dim xi As Integer
        Dim xf As Integer
        Dim deltaphi As Single
        Dim deltaxi As Single
        Dim tampon As Single

        Dim Dsy() As Single

        ' Per point, Dsy holds the background intensity at the middle of the integration window;
        ' it is written as the BKGD column.
        ReDim Dsy(0 To lo_PROF.Nb_Scans - 1)

        Call debut_PGB("Integration in progress.", 0, 0)


        ' The EXPF is filled with one Pole_Figure per figure that is written without an error.
        lo_expf_local = New EXPF              ' Cree une nouvelle EXPF vide
        lo_expf_local.Nb_Pole_Fig = nbfigu      ' Il y a nbfigu figures de pole
        lo_expf_local.List_PF = New List(Of Pole_Figure)


        For i = 0 To nbfigu - 1

            ' Only figures 0..9 set selectedphase, which is a 1-based phase index used below to
            ' pick lattice parameters.
            If i = 0 Then selectedphase = Convert.ToInt32(Me.NUD_Ph_0.Value)
            If i = 1 Then selectedphase = Convert.ToInt32(Me.NUD_Ph_1.Value)
            If i = 2 Then selectedphase = Convert.ToInt32(Me.NUD_Ph_2.Value)
            If i = 3 Then selectedphase = Convert.ToInt32(Me.NUD_Ph_3.Value)
            If i = 4 Then selectedphase = Convert.ToInt32(Me.NUD_Ph_4.Value)
            If i = 5 Then selectedphase = Convert.ToInt32(Me.NUD_Ph_5.Value)
            If i = 6 Then selectedphase = Convert.ToInt32(Me.NUD_Ph_6.Value)
            If i = 7 Then selectedphase = Convert.ToInt32(Me.NUD_Ph_7.Value)
            If i = 8 Then selectedphase = Convert.ToInt32(Me.NUD_Ph_8.Value)
            If i = 9 Then selectedphase = Convert.ToInt32(Me.NUD_Ph_9.Value)

            ' Reallocated for each figure so that the areas accumulated below start at zero.
            ReDim Aire(0 To lo_PROF.Nb_Scans - 1)

            ' -1 means no point yet; each accepted scan increments it before its values are
            ' stored.
            compteurpoints(i) = -1

            For t = 0 To lo_PROF.les_scans(0).Deux_theta.Count - 1
                If thetai(i) < lo_PROF.les_scans(0).Deux_theta(t) Then Exit For
            Next
            ' xi is the first index whose 2θ exceeds thetai(i), clamped to the last data index
            ' when none does. With 2θ = 30.0, 30.1, 30.2 and thetai = 30.15, xi = 2.
            xi = Math.Min(t, lo_PROF.Nb_Donnees_lu - 1)

            For t = 0 To lo_PROF.les_scans(0).Deux_theta.Count - 1
                If thetaf(i) < lo_PROF.les_scans(0).Deux_theta(t) Then Exit For
            Next
            ' xf is found the same way from thetaf(i), so the window runs from the first sample
            ' above thetai to the first sample above thetaf, both inclusive.
            xf = Math.Min(t, lo_PROF.Nb_Donnees_lu - 1)

            For r = 0 To lo_PROF.Nb_Scans - 1          ' Pour Chaque scan dans PROFILES.lo_SCANS
                Call active_PGB(r + 1, lo_PROF.Nb_Scans, i + 1, nbfigu)

                'for each baskground changement if it's necessary
                'this implies that the main background is on the all spectrum
                '  of Theta explored for all the scans
                'To improve, look for on the saved file up and down bound for xi and xf
                If r = 0 OrElse Math.Abs(lo_PROF.les_scans(r - 1).Deux_theta(0) - lo_PROF.les_scans(r).Deux_theta(0)) > 0.001 Then

                    ' Bounds are recomputed for scan 0 and whenever this scan starts more than
                    ' 0.001° away from the previous scan. Otherwise the previous scan's xi/xf
                    ' stay in force.
                    For t = 0 To lo_PROF.les_scans(r).Deux_theta.Count - 1
                        If thetai(i) < lo_PROF.les_scans(r).Deux_theta(t) Then Exit For
                    Next
                    xi = Math.Min(t, lo_PROF.Nb_Donnees_lu - 1)

                    For t = 0 To lo_PROF.les_scans(r).Deux_theta.Count - 1
                        If thetaf(i) < lo_PROF.les_scans(r).Deux_theta(t) Then Exit For
                    Next
                    xf = Math.Min(t, lo_PROF.Nb_Donnees_lu - 1)

                End If

                ' (thetai + thetaf)/4 is half of the window's middle 2θ. Subtracting the scan's
                ' Theta_Lu gives an offset, converted to radians. For a 40–42° window and Theta_Lu
                ' = 20, yi = 0.5° ≈ 0.00873 rad.
                yi = ((thetai(i) + thetaf(i)) / 4 - lo_PROF.les_scans(r).Theta_Lu) * degtorad  ' y prime, eq (13)
                'Il faut Repasser par là car on peut changer le Background à la volee
                Call PROF_Fit_Bgd(r + 1)

                ' The tilt khi and the offset yi combine into one angle: yr = acos(cos khi · cos
                ' yi). With yi = 0 this gives yr = |khi|, in radians within 0..π.
                yr = System.Math.Acos(Math.Cos(lo_PROF.khi(r) * degtorad) * Math.Cos(yi))

                ' A scan adds a point only when |yi| ≤ yr; otherwise compteurpoints and the arrays
                ' stay as they are for this scan.
                If Math.Abs(yi) <= yr Then   ' Si le scan r est dans la bandes i de la figure
                    compteurpoints(i) = compteurpoints(i) + 1
                    ' The ratio sin yi / sin yr gives the azimuth shift. Near ±1 it is scaled by
                    ' |d|/(|d| + 1e-6), which keeps the Asin argument just inside its domain. For
                    ' example, 1.0000001 gives about 0.999999 and a shift of about 89.92°.
                    deltaxi = (Math.Sin(yi) / Math.Sin(yr))
                    If Math.Abs(deltaxi) > 0.999999 Then
                        Azimuth_FDP(compteurpoints(i)) = lo_PROF.phi(r) - Math.Asin((deltaxi / (Math.Abs(deltaxi) + 0.000001))) / degtorad
                    Else
                        Azimuth_FDP(compteurpoints(i)) = lo_PROF.phi(r) - Math.Asin(deltaxi) / degtorad
                    End If

' Adds 360 until the azimuth is non-negative, then applies Mod 360, so it ends in 0..360 (−30
' becomes 330 and 370 becomes 10).
TryAppo:
                    If Azimuth_FDP(compteurpoints(i)) < 0 Then
                        Azimuth_FDP(compteurpoints(i)) = Azimuth_FDP(compteurpoints(i)) + 360
                        GoTo TryAppo
                    End If
                    Azimuth_FDP(compteurpoints(i)) = Azimuth_FDP(compteurpoints(i)) Mod 360

                    Declinaison_FDP(compteurpoints(i)) = yr / degtorad
                    ' The area is the sum of (raw − fitted background) over every sample from xi
                    ' to xf inclusive. It relies on PROF_Fit_Bgd having refreshed BkGd_intens just
                    ' above.
                    For xj = xi To xf
                        Aire(compteurpoints(i)) = Aire(compteurpoints(i)) + lo_PROF.les_scans(r).X_intensTOUT(xj) - lo_PROF.les_scans(r).BkGd_intens(xj)

                    Next xj
                    ' (xf + xi)/2 is a Double that VB rounds to an Integer index with banker's
                    ' rounding, so xi = 10 and xf = 15 give index 12.
                    Dsy(compteurpoints(i)) = lo_PROF.les_scans(r).BkGd_intens((xf + xi) / 2)

                End If

                Call active_PGB(r, lo_PROF.Nb_Scans - 1, 0, 0)
                ' DoEvents lets the form repaint the progress bar and handle input during the long
                ' loop.
                Application.DoEvents()
            Next r
            ' For scan types 101 and 201, control jumps to the end of the method after the first
            ' figure's scan loop. No file, pole figure, save or fin_PGB call follows.
            If lo_PROF.type_scan = 101 Or lo_PROF.type_scan = 201 Then
                GoTo Mirror1
            End If
            Dim Confichier As StreamWriter
            ' The path is <DirName_TORVATRO>\<FileSansExt>_Int_<phase>_<h><k><l>.crm, with h, k
            ' and l joined without separators, so 1,1,1 gives "111". An existing file with that
            ' name is overwritten. The writer is created before the Try, so a failure to open the
            ' file is not handled by the Catch below.
            Confichier = New StreamWriter(DirName_TORVATRO & "\" & FileSansExt & "_Int_" & picPhase(i).ToString & "_" & Xh(i).ToString & Xk(i).ToString & Xl(i).ToString & ".crm")
            Try
                Confichier.WriteLine("# h;k;l")
                Confichier.WriteLine("# a;b;c;alpha;beta;gamma ")
                Confichier.WriteLine("# khi;phi;Dkhi;Dphi;Intens;D2Theta;FWHM;Shape;Dissymetry;WRP;BKGD")
                Confichier.WriteLine(Xh(i).ToString & "; " & Xk(i).ToString & "; " & Xl(i).ToString)
                ' Lattice parameters of phase selectedphase (1-based index into sya..syga), each
                ' rounded to 3 decimals.
                Confichier.WriteLine(System.Math.Round(CDbl(sya(selectedphase - 1)), 3).ToString & "; " & System.Math.Round(CDbl(syb(selectedphase - 1)), 3).ToString & "; " & System.Math.Round(CDbl(syc(selectedphase - 1)), 3).ToString & "; " & System.Math.Round(CDbl(syal(selectedphase - 1)), 3).ToString & "; " & System.Math.Round(CDbl(sybe(selectedphase - 1)), 3).ToString & "; " & System.Math.Round(CDbl(syga(selectedphase - 1)), 3).ToString)
                ' The first value is the last point index, not the count. It is followed by
                ' Theta_Lu and the window's middle 2θ.
                Confichier.WriteLine(compteurpoints(i).ToString & "; " & System.Math.Round(CDbl(lo_PROF.Theta_Lu), 3).ToString & "; " & System.Math.Round(CDbl((thetai(i) + thetaf(i)) / 2), 3).ToString)

                deltaphi = 2.5
                deltaxi = Math.Abs(lo_PROF.phi(3) - lo_PROF.phi(2))

                yr = 0
                deltaphi = 0

                ' Integration Pas Khi
                For valdevia = 0 To compteurpoints(i) - 1
                    If Math.Abs(lo_PROF.khi(valdevia) - lo_PROF.khi(valdevia + 1)) > 0.001 Then
                        deltaphi = deltaphi + Math.Abs(lo_PROF.khi(valdevia + 1) - lo_PROF.khi(valdevia))
                        yr = yr + 1
                    End If
                Next valdevia
                If yr >= 1 Then
                    deltaphi = deltaphi / yr
                Else
                    deltaphi = 2.5
                End If
                ' The Dkhi and Dphi written for every point are the step values set in
                ' NUD_Integration_Pas_Khi and NUD_Integration_Pas_Phi.
                deltaphi = Me.NUD_Integration_Pas_Khi.Value
                deltaxi = Me.NUD_Integration_Pas_Phi.Value

                ' pour chaque point du systeme en cours

                ' Sort Phi

                ' tant que phi croit pas en ordre
                For pt = 0 To compteurpoints(i) - 1
                    ' pour chque valeur after 
                    For sort = pt + 1 To compteurpoints(i)
                        '   si la valeur pt+1 est plus petite que sort
                        If Azimuth_FDP(pt) > Azimuth_FDP(sort) Then
                            ' echange
                            tampon = Azimuth_FDP(pt)
                            ' All four arrays are swapped together as one record so that each
                            ' point keeps its own declination, area and background. The nested
                            ' passes compare each slot with every later slot up to
                            ' compteurpoints(i), which leaves the points in ascending azimuth.
                            Azimuth_FDP(pt) = Azimuth_FDP(sort)
                            Azimuth_FDP(sort) = tampon
                            tampon = Declinaison_FDP(pt)
                            Declinaison_FDP(pt) = Declinaison_FDP(sort)
                            Declinaison_FDP(sort) = tampon
                            tampon = Aire(pt)
                            Aire(pt) = Aire(sort)
                            Aire(sort) = tampon
                            tampon = Dsy(pt)
                            Dsy(pt) = Dsy(sort)
                            Dsy(sort) = tampon
                        End If
                    Next sort

                Next pt


                ' sort khi
                ' tant que khi croit pas en ordre
                For pt = 0 To compteurpoints(i) - 1
                    ' pour chque valeur after 
                    For sort = pt + 1 To compteurpoints(i)
                        '   si la valeur pt+1 est plus petite que sort
                        If Declinaison_FDP(pt) > Declinaison_FDP(sort) OrElse (Declinaison_FDP(pt) = Declinaison_FDP(sort) AndAlso Azimuth_FDP(pt) > Azimuth_FDP(sort)) Then
                            ' echange
                            tampon = Azimuth_FDP(pt)
                            ' This pass orders by declination, and by azimuth when declinations
                            ' are equal. For example, (5,10), (0,20), (5,0) becomes (0,20), (5,0),
                            ' (5,10). The grid fill below depends on this row-by-row order.
                            Azimuth_FDP(pt) = Azimuth_FDP(sort)
                            Azimuth_FDP(sort) = tampon
                            tampon = Declinaison_FDP(pt)
                            Declinaison_FDP(pt) = Declinaison_FDP(sort)
                            Declinaison_FDP(sort) = tampon
                            tampon = Aire(pt)
                            Aire(pt) = Aire(sort)
                            Aire(sort) = tampon
                            tampon = Dsy(pt)
                            Dsy(pt) = Dsy(sort)
                            Dsy(sort) = tampon
                        End If
                    Next sort

                Next pt

                ' Chaque Scan de la figure en cours comporte un phi, on va les écrire
                For pt = 0 To compteurpoints(i)
                    ' One line per point. Columns 6 and 7 are 0, the eighth column carries the
                    ' window width thetaf − thetai, then come the constants 1 and 0, then the
                    ' midpoint background.
                    Confichier.WriteLine(System.Math.Round(CDbl(Declinaison_FDP(pt)), 3).ToString & "; " & System.Math.Round(CDbl(Azimuth_FDP(pt)), 3).ToString & "; " & System.Math.Round(CDbl(deltaphi), 3).ToString & "; " & System.Math.Round(CDbl(deltaxi), 3).ToString & "; " & System.Math.Round(CDbl(Aire(pt)), 3).ToString & "; " & System.Math.Round(Decimal.Zero, 3).ToString & "; " & System.Math.Round(Decimal.Zero, 3).ToString & "; " & System.Math.Round(CDbl(thetaf(i) - thetai(i)), 3).ToString & "; " & System.Math.Round(CDec(1), 3).ToString & "; " & System.Math.Round(CDec(0), 3).ToString & "; " & System.Math.Round(CDbl(Dsy(pt)), 3).ToString)
                Next pt
                ' The Finally block closes the writer again, which also covers the error path.
                Confichier.Close()

                'lo_EXPF remplissage

                ' la Pole_Figure en Cours, elle existe puisque dans la boucle for prècèdante aire est calculé
                '  pour chaque scan,
                ' on va la mettre dans la liste de "Pole_Figure"
                Dim lapolfig As Pole_Figure
                lapolfig = New Pole_Figure


                ' Fixed acquisition settings for every figure. tet is the Bragg angle θ (half the
                ' middle 2θ) and tet2 is the middle 2θ.
                With lapolfig
                    .Canal_BKG = True
                    .Experimental = 1
                    .Normalized = False
                    .Regular_Grid = False
                    .PF_Type = "EXP"
                    .hkl(0) = Xh(i)
                    .hkl(1) = Xk(i)
                    .hkl(3) = Xl(i)
                    .tet = (thetaf(i) + thetai(i)) / 4
                    .tet2 = (thetaf(i) + thetai(i)) / 2
                    .Fentes_Largeur = 12
                    .Fentes_Hauteur = 10
                    .Collimateur_Largeur = 0.8
                    .Collimateur_Hauteur = 0.8
                    .PasKhi = 5
                    .PasPhi = 5


                    ' Starts as True and is cleared by any of the checks below.
                    .Regular_Grid = True ' par defaut

                    Dim dk_temp() As Single
                    Dim dp_temp() As Single

                    ReDim dk_temp(0 To compteurpoints(i))
                    ReDim dp_temp(0 To compteurpoints(i))

                    For ka = 0 To compteurpoints(i)
                        dk_temp(ka) = Declinaison_FDP(ka)
                        dp_temp(ka) = Azimuth_FDP(ka)
                    Next ka

                    Dim dkunique_temp As IEnumerable(Of Single)
                    Dim dpunique_temp As IEnumerable(Of Single)
                    ' Distinct keeps the first-seen order. After the sort, the unique declinations
                    ' are therefore ascending.
                    dkunique_temp = dk_temp.Distinct
                    dpunique_temp = dp_temp.Distinct

                    Dim pas_dp_temp As Single
                    ' The grid counts as regular only if every gap between consecutive unique
                    ' azimuths equals the first gap, compared exactly as Single values: 0, 5, 10,
                    ' 15 passes but 0, 5, 10, 16 fails. At least two distinct values are needed
                    ' for the (1) index.
                    pas_dp_temp = dpunique_temp(1) - dpunique_temp(0)
                    For ka = 0 To dpunique_temp.Count - 2
                        If (dpunique_temp(ka + 1) - dpunique_temp(ka)) <> pas_dp_temp Then
                            lapolfig.Regular_Grid = False
                            Exit For
                        End If
                    Next

                    ' Applies the same equal-step test to the declinations, reusing pas_dp_temp.
                    pas_dp_temp = dkunique_temp(1) - dkunique_temp(0)
                    For ka = 0 To dkunique_temp.Count - 2
                        If (dkunique_temp(ka + 1) - dkunique_temp(ka)) <> pas_dp_temp Then
                            lapolfig.Regular_Grid = False
                            Exit For
                        End If
                    Next

                    ' A figure with 500 or fewer points is always stored in scattered form.
                    If compteurpoints(i) < 500 Then lapolfig.Regular_Grid = False

                    ' **********************************************************************************************
                    ' devenant encore plus fou, traitement de PF Regular : OBLIGE CAR SINON MEMOIRE different
                    ' **********************************************************************************************
                    If lapolfig.Regular_Grid = True Then
                        ' Steps come from the first two unique values. There is one row (Cour) per
                        ' distinct declination and one column (Case) per distinct azimuth.
                        lapolfig.PasKhi = (dkunique_temp(1) - dkunique_temp(0))
                        lapolfig.PasPhi = (dpunique_temp(1) - dpunique_temp(0))
                        lapolfig.Nbe_Cour = dkunique_temp.Count ' dk_content
                        lapolfig.Nbe_Cases = dpunique_temp.Count 'dp_content
                        Dim dp_indice As Integer
                        dp_indice = -1
                        ' Upper bounds equal the counts and indexing starts at 1, so row 0 and
                        ' column 0 stay unused.
                        ReDim lapolfig.Phi_reg(lapolfig.Nbe_Cour, lapolfig.Nbe_Cases)
                        ReDim lapolfig.khi_reg(lapolfig.Nbe_Cour, lapolfig.Nbe_Cases)
                        ReDim lapolfig.intensite_reg(lapolfig.Nbe_Cour, lapolfig.Nbe_Cases)
                        ReDim lapolfig.bdf_inf_reg(lapolfig.Nbe_Cour, lapolfig.Nbe_Cases)
                        ReDim lapolfig.bdf_sup_reg(lapolfig.Nbe_Cour, lapolfig.Nbe_Cases)
                        ReDim lapolfig.Coef_Cor_reg(lapolfig.Nbe_Cour, lapolfig.Nbe_Cases)
                        ' Aire is read sequentially in row-major order. This matches the sorted
                        ' points only when every declination/azimuth pair is present once. Khi and
                        ' phi are rebuilt from the steps starting at 0, so with PasKhi = 5, row 3
                        ' is 10°.
                        For k_Khi = 1 To lapolfig.Nbe_Cour

                            For k_Azi = 1 To lapolfig.Nbe_Cases
                                dp_indice = dp_indice + 1
                                lapolfig.intensite_reg(k_Khi, k_Azi) = Aire(dp_indice)
                                lapolfig.khi_reg(k_Khi, k_Azi) = (k_Khi - 1) * lapolfig.PasKhi
                                lapolfig.Phi_reg(k_Khi, k_Azi) = (k_Azi - 1) * lapolfig.PasPhi
                                lapolfig.bdf_inf_reg(k_Khi, k_Azi) = 0
                                lapolfig.bdf_sup_reg(k_Khi, k_Azi) = 0 ' Pour le moment car pas encore acquis ou calculé
                                lapolfig.Coef_Cor_reg(k_Khi, k_Azi) = 1

                            Next k_Azi
                        Next k_Khi
                        ' A row spanning both 0° and 360° counts the same direction twice, so the
                        ' last column is dropped from Nbe_Cases. The arrays keep their size, and
                        ' with a 5° step 73 cases become 72.
                        If lapolfig.Phi_reg(1, 1) = 0 And lapolfig.Phi_reg(1, lapolfig.Nbe_Cases) = 360 Then
                            lapolfig.Nbe_Cases = lapolfig.Nbe_Cases - 1
                        End If
                        ' nbpo_crm = 0 marks the grid form. The scattered branch instead sets both
                        ' grid counts to 0 and nbpo_crm to the point count.
                        lapolfig.nbpo_crm = 0
                    Else
                        lapolfig.Nbe_Cour = 0
                        lapolfig.Nbe_Cases = 0
                        lapolfig.nbpo_crm = compteurpoints(i) + 1

                        ReDim lapolfig.phi_crm(0 To compteurpoints(i))
                        ReDim lapolfig.khi_crm(0 To compteurpoints(i))
                        ReDim lapolfig.dphi_crm(0 To compteurpoints(i))
                        ReDim lapolfig.dkhi_crm(0 To compteurpoints(i))
                        ReDim lapolfig.FWHM_crm(0 To compteurpoints(i))
                        ReDim lapolfig.Int_crm(0 To compteurpoints(i))
                        ReDim lapolfig.d2T_crm(0 To compteurpoints(i))
                        ReDim lapolfig.FormFact_crm(0 To compteurpoints(i))
                        ReDim lapolfig.Dyss_crm(0 To compteurpoints(i))
                        ReDim lapolfig.WRP_crm(0 To compteurpoints(i))
                        ReDim lapolfig.BkG_crm(0 To compteurpoints(i))

                        ' Each point copies its angles and area. dkhi and dphi take the step
                        ' values, and FWHM_crm takes the window width thetaf − thetai.
                        For p = 0 To compteurpoints(i)

                            lapolfig.khi_crm(p) = Declinaison_FDP(p)
                            lapolfig.phi_crm(p) = Azimuth_FDP(p)

                            lapolfig.dkhi_crm(p) = deltaphi
                            lapolfig.dphi_crm(p) = deltaxi

                            lapolfig.Int_crm(p) = Aire(p)
                            lapolfig.d2T_crm(p) = (thetaf(i) + thetai(i)) / 2
                            lapolfig.FWHM_crm(p) = thetaf(i) - thetai(i)
                            lapolfig.FormFact_crm(p) = 1
                            lapolfig.Dyss_crm(p) = 0
                            lapolfig.WRP_crm(p) = 0
                            lapolfig.BkG_crm(p) = Dsy(p)
                        Next p

                        ' Accord.Math's Matrix.Max and Matrix.Min give the intensity range and the
                        ' largest declination, and are set only in the scattered form.
                        lapolfig.Intens_Max = Matrix.Max(lapolfig.Int_crm)
                        lapolfig.Intens_Min = Matrix.Min(lapolfig.Int_crm)
                        lapolfig.Max_Khi = Matrix.Max(lapolfig.khi_crm)
                    End If
                End With
                ' Reached only when no exception occurred. If one does, an error dialog is shown,
                ' this figure is left out and the loop moves on to the next figure.
                lo_expf_local.List_PF.Add(lapolfig)
            Catch ex As Exception
                Call New MessageBox("Problem during writing CRM file(s)", False, False, "echec").ShowDialog()
            Finally
                Confichier.Close()
            End Try

        Next i
        ' Reached after every figure has been processed, whether or not the Catch ran for any of
        ' them.
        Call New MessageBox("Data were successfully analyzed, *.CRM file(s) has(ve) been created in your working directory, you can now import them through the Xray-import interface", False, False, "succes").ShowDialog()
        ' selectedphase now holds the value for the last figure processed. The EXPF is completed
        ' from lo_PROF before it is saved.
        Complete_EXPF_avec_PROF(lo_expf_local, lo_PROF, selectedphase)
        Save_un_dataset_h5(lo_expf_local, True)

        xf = 0

        Dim lebuffy As New XIPF
        lebuffy.NBpolefigure = nbfigu
        ' Closes the progress display started by debut_PGB.
        Call fin_PGB()

Mirror1:
    End Sub


End Class
