' Draws markers for integer index triples onto an inverse pole figure held in the form's
' graphic_wulf surface, and can tag a fixed set of them with index labels. The single method sizes
' a projection disc from the given width and height and copies the symmetry matrices of every
' phase out of lo_EBSD. It then enumerates nonzero integer triples up to maxindice, turns each
' into a unit Cartesian vector, and passes it with the selected phase's matrices to
' projection_IPF_couleur_NEW to get a polar (theta, rho) pair. A point-group switch maps that pair
' to pixels before the marker is drawn. lo_EBSD, graphic_wulf and the phase control must be
' populated before the call.
Imports System.Windows.Forms.DataVisualization.Charting
Imports NationalInstruments.DAQmx
Imports Accord.Math
Imports System.Runtime

Partial Public Class WBV_IPF
    Inherits Form

    ''' <summary>
    ''' largeur and hauteur give the drawing area in pixels. The disc diameter comes from hauteur
    ''' alone, and the disc is pushed against the right edge of largeur. maxindice bounds each
    ''' index, so a whole-number maxindice tries (2*maxindice+1)^3 - 1 triples, which is 1330 for
    ''' maxindice 5. Nothing is drawn when PROJ_NUDPhase is 0. Labels exist only for zero or
    ''' positive indices up to 5, so larger indices still get markers but no text.
    ''' </summary>
    Public Sub trace_main_axes_IPF_HEXA(ByVal largeur As Single, ByVal hauteur As Single, maxindice As Single)
        Dim mapcorner As Rectangle, x_mappos As Single, y_mappos As Single, pointrect As Rectangle
        Dim policetitre As String = "Arial"
        ' NUD_font_size sets the label font size. Convert.ToInt32 rounds the decimal value to the
        ' nearest integer, with halves going to the even neighbour, so 10.5 gives 10.
        Dim fontsize As Integer = Convert.ToInt32(NUD_font_size.Value)
        Dim drawFont As New Font(policetitre, 10, FontStyle.Regular)
        Dim label_string As String = ""

        Dim pointsize As Integer
        Dim diametre As Integer
        Dim rayon_wulf As Integer
        Dim origine_x As Integer
        Dim origine_y As Integer
        Dim fin_x As Integer
        Dim fin_y As Integer
        Dim haut As Integer = 10

        ' haut is a fixed 10-pixel margin above and below the disc, so the diameter is the height
        ' minus 20. Assigning a Single to an Integer rounds: hauteur 400 gives diametre 380 and
        ' rayon_wulf 190. An odd diametre of 381 also gives rayon_wulf 190, because 190.5 rounds
        ' to the even value.
        diametre = hauteur - 2 * haut
        rayon_wulf = diametre / 2
        Dim fin_wulf_bas As Integer
        Dim marge_bas As Integer
        Dim y_point_real As Single
        Dim x_point_real As Single
        Dim phase_selectionnee As Integer = PROJ_NUDPhase.Value
        Dim couleurdemasquage As Color(,) = currentmap.lescouleurdelamap
        Dim labelpointsize = 2

        ' The disc is centred vertically, since fin_wulf_bas is half the height, and its right
        ' edge sits haut pixels inside largeur. With largeur 500 and hauteur 400, marge_bas = 500
        ' - 190 - 10 = 300 is the centre x. origine_x = 110 and origine_y = 10 are the top-left of
        ' the bounding square, and fin_y = 390 is its bottom. The point-group cases below build
        ' every pixel position from these values.
        fin_wulf_bas = hauteur / 2
        marge_bas = largeur - rayon_wulf - haut

        origine_x = marge_bas - rayon_wulf
        origine_y = fin_wulf_bas - rayon_wulf
        fin_y = origine_y + diametre
        ' mapcorner records the same bounding square, 380 by 380 at (110, 10) in the example
        ' above.
        mapcorner.X = origine_x
        mapcorner.Y = origine_y
        mapcorner.Width = diametre
        mapcorner.Height = diametre
        Dim x_point As Single, y_point As Single, rayon As Single, teta As Single, theta_cercle As Single, h As Single, k As Single

        Dim drawfont1 As New Font(policetitre, fontsize, FontStyle.Regular)
        Dim backgroundbrush As New SolidBrush(Color.GhostWhite)
        Dim backgroundbrush1 As New SolidBrush(Color.Black)
        ' A phase value of 0 means no phase is chosen, and the whole drawing is skipped. Otherwise
        ' the value is one-based, so every lookup in lo_EBSD uses phase_selectionnee - 1.
        If phase_selectionnee <> 0 Then
            x_point = 0
            y_point = 0
            Dim z_point As Single = 1.0F
            Dim y_label As Single = 0.7F

            Dim nb_pix_mask As Single
            Dim pointsize_select As Integer = Convert.ToInt32(NUD_pointsize.Value)
            Dim s_size As Integer
            Dim absolu(2, 2) As Single, largeur_relle(2, 2) As Single
            Dim relatif(2, 2) As Single
            Dim largeur1(2, 2) As Single
            Dim hauteur1 As Single

            ' These are the lattice lengths and angles of the selected phase, with the angles
            ' converted from degrees to radians. Of these, only the ratio latt_c / latt_a enters
            ' the index conversion below. A latt_a of zero therefore makes the third component
            ' infinite or NaN.
            Dim latt_a As Single = lo_EBSD.les_phases(phase_selectionnee - 1).latt_a
            Dim latt_b As Single = lo_EBSD.les_phases(phase_selectionnee - 1).Latt_b
            Dim latt_c As Single = lo_EBSD.les_phases(phase_selectionnee - 1).latt_c
            Dim latt_al As Single = lo_EBSD.les_phases(phase_selectionnee - 1).latt_al * Math.PI / 180
            Dim latt_be As Single = lo_EBSD.les_phases(phase_selectionnee - 1).latt_be * Math.PI / 180
            Dim latt_ga As Single = lo_EBSD.les_phases(phase_selectionnee - 1).latt_ga * Math.PI / 180

            Dim lesymmetries As Integer = lo_EBSD.LesSyms(phase_selectionnee - 1)

            Dim Ang1(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Single
            Dim do_pix(lo_EBSD.nbpix - 1) As Single
            Dim theta_achi As Single, rho_achi As Single, rho_proj As Single, theta_proj As Single
            ' Nine parallel tables, one per entry of a 3x3 matrix, each with rows 0 to 48 for
            ' operators and one column per phase. The first dimension therefore holds at most 49
            ' operators per phase.
            Dim lesymsphases(48, lo_EBSD.Nbphase - 1) As Double, lesymsphases_1(48, lo_EBSD.Nbphase - 1) As Double, lesymsphases_2(48, lo_EBSD.Nbphase - 1) As Double,
                lesymsphases_3(48, lo_EBSD.Nbphase - 1) As Double, lesymsphases_4(48, lo_EBSD.Nbphase - 1) As Double,
                lesymsphases_5(48, lo_EBSD.Nbphase - 1) As Double, lesymsphases_6(48, lo_EBSD.Nbphase - 1) As Double, lesymsphases_7(48, lo_EBSD.Nbphase - 1) As Double,
                lesymsphases_8(48, lo_EBSD.Nbphase - 1) As Double

            ' Every phase is copied, not just the selected one. Row k2 of LesMatSyms(kk) holds one
            ' operator as nine values in columns 0 to 8, and column n goes to the nth table. The
            ' per-triple copy further down reads them back in the same order as Phi11, Phi12,
            ' Phi13, Phi21 through Phi33, that is, row by row.
            For kk As Integer = 0 To lo_EBSD.Nbphase - 1
                For k2 As Integer = 0 To lo_EBSD.LesMatSyms(kk).Rows.Count - 1
                    lesymsphases(k2, kk) = lo_EBSD.LesMatSyms(kk).Rows(k2)(0)
                    lesymsphases_1(k2, kk) = lo_EBSD.LesMatSyms(kk).Rows(k2)(1)
                    lesymsphases_2(k2, kk) = lo_EBSD.LesMatSyms(kk).Rows(k2)(2)
                    lesymsphases_3(k2, kk) = lo_EBSD.LesMatSyms(kk).Rows(k2)(3)
                    lesymsphases_4(k2, kk) = lo_EBSD.LesMatSyms(kk).Rows(k2)(4)
                    lesymsphases_5(k2, kk) = lo_EBSD.LesMatSyms(kk).Rows(k2)(5)
                    lesymsphases_6(k2, kk) = lo_EBSD.LesMatSyms(kk).Rows(k2)(6)
                    lesymsphases_7(k2, kk) = lo_EBSD.LesMatSyms(kk).Rows(k2)(7)
                    lesymsphases_8(k2, kk) = lo_EBSD.LesMatSyms(kk).Rows(k2)(8)
                Next
            Next
            ' These hold the matrix components for the selected phase only and are passed to
            ' projection_IPF_couleur_NEW. Each array holds indices 0 to 24, so the selected phase
            ' may have at most 25 operators.
            Dim Phi11(24), Phi12(24), Phi13(24), Phi21(24), Phi22(24), Phi23(24), Phi31(24), Phi32(24), Phi33(24) As Double
            Dim rho_pointA As Single = 0
            Dim rho_pointB As Single = 0
            Dim leylde1 As Single
            Dim leylde2, leylde3, leylde4, leylde5, leylde6, leylde7, leylde8, leylde9, leylde10, leylde11 As Single
            Dim leylde12, leylde13, leylde14 As Single
            Dim valeur As Single, LDE As Single = 1
            Dim X As Single = 1
            Dim Y As Single = 0.8
            Dim ki As Integer = 0
            Dim nb_ech_ang As Integer
            Dim nbindice As Single
            Dim decalage_x As Single, decalage_y As Single = 0
            Dim flagcheckpointonly As Boolean = False

            Dim xv As Integer, yv As Integer, zv As Integer
            ' Math.Pow returns a Double used as the upper bound, so each array has
            ' (2*maxindice+1)^3 + 1 slots. The loops fill two fewer than that, because the origin
            ' is skipped. For maxindice 5 there are 1332 slots and 1330 are filled.
            Dim indx(Math.Pow(2 * maxindice + 1, 3)) As Integer
            Dim indy(Math.Pow(2 * maxindice + 1, 3)) As Integer
            Dim indz(Math.Pow(2 * maxindice + 1, 3)) As Integer
            Dim xp, yp, zp As Single
            ' compteur starts at -1 so it is incremented before each write and ends as the last
            ' filled index, which is 1329 when maxindice is 5.
            Dim compteur As Integer = -1
            ' The loop variables are Single and step by 1 from -maxindice. Each value is stored in
            ' an Integer array, so a whole-number maxindice yields every triple from (-m,-m,-m) to
            ' (m,m,m), with x varying slowest. Negative triples are generated and projected like
            ' the others.
            For xp = -maxindice To maxindice
                For yp = -maxindice To maxindice
                    For zp = -maxindice To maxindice

                        ' The all-zero triple has no direction and would give a zero norm below,
                        ' so it is left out of the list.
                        If xp = 0 And yp = 0 And zp = 0 Then Continue For

                        compteur = compteur + 1

                        indx(compteur) = xp
                        indy(compteur) = yp
                        indz(compteur) = zp
                    Next
                Next
            Next
            ' The three arrays are trimmed to exactly compteur + 1 entries, so the drawing loop
            ' can run from 0 to compteur without reading unfilled slots.
            ReDim Preserve indx(compteur)
            ReDim Preserve indy(compteur)
            ReDim Preserve indz(compteur)
            Dim i As Integer
            'trace plan (shape factor 4.1.)
            Dim X_novap, Y_novap, Z_novap, TWU, TVU, UCOS, VCOS, WSIN As Single
            ' Each pass converts one triple, projects it, positions it and possibly draws it. Any
            ' Continue For moves straight to the next triple without drawing anything.
            For i = 0 To compteur
                'détermination du lingot cubique du plan {hkl} definit par ses indices de miller (H,K,L)
                If EBSD_Interface.RB_x_in_a.Checked = True Then
                    ' With RB_x_in_a checked, the triple maps to X = 1.5*h and Y = (2k +
                    ' h)*sqrt(3)/2. Example (1, 0, 0): X = 1.5, Y = 0.866 and Z = 0. Dividing by
                    ' the norm sqrt(3), about 1.732, gives (0.866, 0.5, 0), which is 30 degrees
                    ' from the x axis.
                    X_novap = 3 / 2 * indx(i)
                    Y_novap = (2 * indy(i) + indx(i)) * Math.Sqrt(3) / 2
                    ' In both conventions the third index is scaled by c/a. With c/a = 1.6, (0, 0,
                    ' 1) gives Z = 1.6, which normalises to (0, 0, 1).
                    Z_novap = indz(i) * (latt_c / latt_a)
                Else
                    ' The other convention swaps the roles: X = (2h + k)*sqrt(3)/2 and Y = 1.5*k.
                    ' Here (1, 0, 0) gives X = 1.732 and Y = 0, which normalises to (1, 0, 0)
                    ' along x. (0, 1, 0) gives (0.866, 1.5), which normalises to (0.5, 0.866, 0),
                    ' 60 degrees from x.
                    X_novap = (2 * indx(i) + indy(i)) * Math.Sqrt(3) / 2
                    Y_novap = 3 / 2 * indy(i)
                    Z_novap = indz(i) * (latt_c / latt_a)
                End If
                Dim oi = Int(i Mod lo_EBSD.NbpixX)
                Dim oj As Integer = Int(i / lo_EBSD.NbpixX)
                ' x_point, y_point and z_point are declared outside the loop and reused, so they
                ' are overwritten here to make the projection see the current triple.
                x_point = X_novap
                y_point = Y_novap
                z_point = Z_novap
                'normalisation du plan
                Dim norm_p As Single = Math.Sqrt(x_point * x_point + y_point * y_point + z_point * z_point)

                ' A zero-length vector is skipped. The generator already leaves out (0, 0, 0), but
                ' a maxindice that is not a whole number can round values such as -0.5 and 0.5 to
                ' 0 when they are stored as Integer, and this check stops the division by zero.
                If norm_p <> 0 Then
                    'normalisation du plan
                    x_point = x_point / norm_p
                    y_point = y_point / norm_p
                    z_point = z_point / norm_p
                Else
                    Continue For
                End If

                'calcul de l'angle theta entre le plan et les axes X et Y

                Dim leta_p As Single
                Dim rho_A, teta_A, pi As Single
                Dim h_s As Single

                Dim pointrect1 As Rectangle
                Dim stookplix, stookriy As Single, relative_x_pm As Single, relative_y_pm As Single
                Dim drawFontlabel As Font

                Dim backgroundlabelbrush As SolidBrush
                Dim backgroundpointbrush As SolidBrush
                Dim pointborder As Pen
                Dim labelsize As SizeF
                Dim x_centremap As Single, y_centremap As Single
                Dim label_x_pm, label_y_pm As Object
                Dim facteurxx As Single
                ' The selected phase's operators are copied into Phi11 through Phi33 on every
                ' pass, giving the same values each time. This loop, the projection call and the
                ' point-group lookup read PROJ_NUDPhase.Value directly rather than
                ' phase_selectionnee. The control must therefore stay unchanged while drawing, or
                ' the lattice data and symmetry data come from different phases.
                For element As Integer = 0 To lo_EBSD.LesMatSyms(PROJ_NUDPhase.Value - 1).Rows.Count - 1
                    Phi11(element) = lesymsphases(element, PROJ_NUDPhase.Value - 1)
                    Phi12(element) = lesymsphases_1(element, PROJ_NUDPhase.Value - 1)
                    Phi13(element) = lesymsphases_2(element, PROJ_NUDPhase.Value - 1)
                    Phi21(element) = lesymsphases_3(element, PROJ_NUDPhase.Value - 1)
                    Phi22(element) = lesymsphases_4(element, PROJ_NUDPhase.Value - 1)
                    Phi23(element) = lesymsphases_5(element, PROJ_NUDPhase.Value - 1)
                    Phi31(element) = lesymsphases_6(element, PROJ_NUDPhase.Value - 1)
                    Phi32(element) = lesymsphases_7(element, PROJ_NUDPhase.Value - 1)
                    Phi33(element) = lesymsphases_8(element, PROJ_NUDPhase.Value - 1)
                Next
                Dim Tetha_axep As Single
                Dim h_axe As Single
                Dim decal_x1, decal_X2 As Single
                Dim sh As Single
                Dim Depta_Rho As Single

                Dim newX, newY, newZ As Single
                'Application of the sym to achi poto
                Dim myoutputtype As IPF_couleur_rhotheta = projection_IPF_couleur_NEW(x_point, y_point, z_point, lo_EBSD.les_phases(PROJ_NUDPhase.Value - 1), Phi11, Phi12, Phi13, Phi21, Phi22, Phi23, Phi31, Phi32, Phi33, lo_EBSD.LesMatSyms(PROJ_NUDPhase.Value - 1).Rows.Count)
                ' projection_IPF_couleur_NEW receives the unit vector, the selected phase, the
                ' nine component arrays and the operator count, and only theta and rho of its
                ' result are used. The cases below treat theta as an angle in radians running
                ' counter-clockwise on screen from +x, and rho as a radial distance scaled
                ' differently in each case.
                theta_proj = myoutputtype.theta
                rho_proj = myoutputtype.rho

                ' Depta_Rho is the angle whose tangent is 1/sqrt(1 + r^2), where r is the disc
                ' radius in pixels, and h_s is tan(pi/4 - Depta_Rho/2) times the diameter. With r
                ' = 190, Depta_Rho is about 0.00526 rad and the tangent is about 0.9947, so h_s is
                ' about 378 pixels, just under the 380 diameter. Only the tetragonal, trigonal and
                ' hexagonal cases that raise their origin use h_s.
                Depta_Rho = Math.Atan(1 / Math.Sqrt(1 + rayon_wulf * rayon_wulf))
                h_s = Math.Tan(Math.PI / 4 - Depta_Rho / 2) * diametre
                ' Groupe_Ponc2 holds the point-group symbol as text, and the case match is exact.
                ' A symbol spelled any other way matches no case, both positions keep their
                ' initial zero, and the test after the switch then skips every triple.
                Dim grouppostr = lo_EBSD.les_phases(PROJ_NUDPhase.Value - 1).Groupe_Ponc2
                Select Case grouppostr
                    Case "1", "m" 'Triclinique
                        ' This case uses the whole disc: the centre is (origine_x + D/2, origine_y
                        ' + D/2), and rho = 1 reaches the rim. Screen y grows downward, so the
                        ' sine term is subtracted. With D = 380, rho 1 and theta 0 give (490,
                        ' 200).
                        x_mappos = origine_x + rho_proj * Math.Cos(theta_proj) * diametre / 2 + diametre / 2
                        y_mappos = origine_y - rho_proj * Math.Sin(theta_proj) * diametre / 2 + diametre / 2
                    Case "-1", "2", "2/m" 'monoclinique
                        ' The monoclinic symbols use the same full-disc mapping as the case above,
                        ' as does the 3 and -6 case further down.
                        x_mappos = origine_x + rho_proj * Math.Cos(theta_proj) * diametre / 2 + diametre / 2
                        y_mappos = origine_y - rho_proj * Math.Sin(theta_proj) * diametre / 2 + diametre / 2
                    Case "222", "mm2", "mmm" 'orthorhombique
                        ' This case puts rho = 0 at the bottom-left corner of the bounding square,
                        ' (origine_x, origine_y + D), and scales rho by the full diameter. rho 0.5
                        ' at theta = pi/2 gives (110, 10 - 190 + 380) = (110, 200).
                        x_mappos = origine_x + rho_proj * Math.Cos(theta_proj) * diametre
                        y_mappos = origine_y - rho_proj * Math.Sin(theta_proj) * diametre + diametre
                    Case "4", "-4", "4/m" 'quadratique
                        x_mappos = origine_x + rho_proj * Math.Cos(theta_proj) * diametre
                        y_mappos = origine_y - rho_proj * Math.Sin(theta_proj) * diametre + diametre
                    Case "422", "4mm", "-42m", "4/mmm" 'quadratique
                        x_mappos = origine_x + rho_proj * Math.Cos(theta_proj) * diametre
                        ' The 4/mmm family keeps the same x but raises the origin: y = fin_y - D +
                        ' h_s*sin(pi/4) - rho*sin(theta)*D. In the example fin_y - D = 10 and 378
                        ' * 0.7071 is about 267. So rho = 0 sits at y of about 277, and rho 0.25
                        ' at theta 0 lands at about (205, 277).
                        y_mappos = fin_y + h_s * Math.Sin(Math.PI / 4) - rho_proj * Math.Sin(theta_proj) * diametre - diametre
                    Case "3", "-6" 'trigonal
                        x_mappos = origine_x + rho_proj * Math.Cos(theta_proj) * diametre / 2 + diametre / 2
                        y_mappos = origine_y - rho_proj * Math.Sin(theta_proj) * diametre / 2 + diametre / 2
                    Case "-3", "6", "6/m" 'Hexagonale
                        x_mappos = origine_x + rho_proj * Math.Cos(theta_proj) * diametre
                        ' This is the same form with sin(pi/3), about 0.866, which moves the
                        ' origin to y of about 10 + 378 * 0.866, roughly 337, in the example. The
                        ' 32, 3m and -6m2 case below uses the identical formula.
                        y_mappos = fin_y + h_s * Math.Sin(Math.PI / 3) - rho_proj * Math.Sin(theta_proj) * diametre - diametre
                    Case "32", "3m", "-6m2" 'trigonal
                        x_mappos = origine_x + rho_proj * Math.Cos(theta_proj) * diametre
                        y_mappos = fin_y + h_s * Math.Sin(Math.PI / 3) - rho_proj * Math.Sin(theta_proj) * diametre - diametre
                    Case "-3m", "622", "6mm", "6/mmm" 'Hexagonale
                        ' The -3m, 622, 6mm and 6/mmm family adds fixed offsets. x shifts left by
                        ' D/20, and y starts at origine_y + D/2 + D/5. With D = 380 the offsets
                        ' are -19 and 76, so rho = 0 lands at (91, 276). rho 0.5 at theta = pi/6
                        ' gives x = 110 + 164.5 - 19 = 255.5 and y = 276 - 95 = 181.
                        stookplix = -diametre / 20
                        stookriy = diametre / 5
                        x_mappos = origine_x + rho_proj * Math.Cos(theta_proj) * diametre + stookplix
                        y_mappos = origine_y + diametre / 2 - rho_proj * Math.Sin(theta_proj) * diametre + stookriy
                    Case "23", "m3" 'cubique
                        stookplix = diametre / 12
                        stookriy = diametre / 12
                        ' The 23 and m3 groups shrink rho by 0.8 in place, then map it with twice
                        ' the diameter per unit. The baseline is x = origine_x + D/12 and y =
                        ' fin_wulf_bas + r/2 + D/12. With the example sizes D/12 is about 31.7, so
                        ' rho 0 sits near (141.7, 326.7). rho 0.25 at theta 0 becomes 0.2 and
                        ' moves x right by 152, to about 293.7.
                        valeur = 0.8F
                        rho_proj = rho_proj * valeur
                        x_mappos = origine_x + rho_proj * Math.Cos(theta_proj) * diametre * 2 + stookplix
                        y_mappos = fin_wulf_bas + (rayon_wulf / 2 - rho_proj * Math.Sin(theta_proj) * diametre * 2) + stookriy
                    Case "432", "-43m", "m3m" 'Cubique
                        stookplix = diametre / 12
                        stookriy = diametre / 12
                        ' The 432, -43m and m3m groups use the same baseline and the same factor
                        ' of two, but rho_proj is not rescaled in this case.
                        valeur = 1
                        x_mappos = origine_x + rho_proj * Math.Cos(theta_proj) * diametre * 2 + stookplix
                        y_mappos = fin_wulf_bas + rayon_wulf / 2 - rho_proj * Math.Sin(theta_proj) * diametre * 2 + stookriy
                End Select

                ' A position of exactly (0, 0) is treated as no position. Besides the
                ' unmatched-symbol case, this also drops a triple whose computed pixel falls
                ' exactly on the top-left corner.
                If x_mappos = 0 And y_mappos = 0 Then Continue For

                ' Only projections with theta up to pi/3 (about 1.047 rad, or 60 degrees) are
                ' drawn. For theta = 1.2 the marker and its label are skipped, and no drawing
                ' objects are created on that pass.
                If Not theta_proj > Math.PI / 3 Then

                    If IsNumeric(x_mappos) = False Or Single.IsInfinity(x_mappos) Or Single.IsNaN(x_mappos) Then
                        latt_a = latt_a
                    End If
                    ' The marker is a square of NUD_point_size pixels centred on the mapped
                    ' position. Int takes the largest integer not above the value, and Math.Abs
                    ' then folds a negative corner to its positive value. Example: x 281.4, y 276
                    ' and size 6 give X = Int(278.4) = 278 and Y = 273.
                    pointrect.X = Math.Abs(Int(x_mappos - (NUD_point_size.Value / 2)))
                    pointrect.Y = Math.Abs(Int(y_mappos - (NUD_point_size.Value / 2)))
                    pointrect.Width = NUD_point_size.Value
                    pointrect.Height = NUD_point_size.Value
                    ' flagsave selects the colour scheme. When it is set, the label and fill
                    ' colours come from the back colours of btn_color_label and btn_color_point,
                    ' with a GhostWhite outline. Otherwise the fill and label are GhostWhite with
                    ' a dark ARGB(255, 38, 46, 54) outline. In both branches the label font is a
                    ' bold copy of the form's font family at NUD_font_size.
                    If flagsave = True Then
                        drawFontlabel = New Font(Me.Font.FontFamily, fontsize, FontStyle.Bold)
                        Dim drawFontlabel2 As New Font(Me.Font.FontFamily, fontsize, FontStyle.Regular)
                        backgroundlabelbrush = New SolidBrush(btn_color_label.BackColor)
                        backgroundpointbrush = New SolidBrush(btn_color_point.BackColor)
                        pointborder = New Pen(Color.GhostWhite, 1)
                        drawFontlabel2.Dispose()
                    Else
                        ' This is the same bold label font as the other branch; only the brush and
                        ' pen colours differ.
                        drawFontlabel = New Font(Me.Font.FontFamily, fontsize, FontStyle.Bold)
                        Dim drawFontlabel2 As New Font(Me.Font.FontFamily, fontsize, FontStyle.Regular)
                        backgroundlabelbrush = New SolidBrush(Color.GhostWhite)
                        backgroundpointbrush = New SolidBrush(Color.GhostWhite)
                        pointborder = New Pen(Color.FromArgb(255, 38, 46, 54), 1)
                        drawFontlabel2.Dispose()
                    End If

                    ' The fill is painted before the outline, so the one-pixel border stays
                    ' visible on top of it.
                    graphic_wulf.FillEllipse(backgroundpointbrush, pointrect)
                    graphic_wulf.DrawEllipse(pointborder, pointrect)
                    Dim sizenumberlabel As SizeF
                    ' The size of the text 555 in the label font is a fixed reference for every
                    ' label offset, so offsets do not depend on the actual label text. If it
                    ' measures 24 by 15 with a 6-pixel marker at (278, 273), the placements come
                    ' out as: left (248, 268), above (266, 255), right (287, 268), below (266,
                    ' 282) and upper-left (248, 258).
                    sizenumberlabel = graphic_wulf.MeasureString("555", drawFontlabel)
                    ' Labels are drawn only when CB_show_label is checked, and only for the
                    ' non-negative triples tested below. Each label is h and k written together,
                    ' then a dot, then l, so (1, 2, 3) reads 12.3. Every listed triple has no
                    ' common factor, so (1, 1, 1) is labelled while (2, 2, 2), which normalises to
                    ' the same vector, gets only its marker.
                    If CB_show_label.Checked = True Then

                        ' Triples with h < k < l, from (1, 2, 3) to (3, 4, 5), go on the left.
                        ' They sit one reference width plus one marker width left of the marker's
                        ' corner and are raised by a third of the reference height.
                        If indx(i) = 1 And indy(i) = 2 And indz(i) = 3 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        ' (1, 2, 4) reads 12.4 and uses the left placement; with the example sizes
                        ' its text starts at (248, 268).
                        If indx(i) = 1 And indy(i) = 2 And indz(i) = 4 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 1 And indy(i) = 2 And indz(i) = 5 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 1 And indy(i) = 3 And indz(i) = 4 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 1 And indy(i) = 3 And indz(i) = 5 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 1 And indy(i) = 4 And indz(i) = 5 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 2 And indy(i) = 3 And indz(i) = 4 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 2 And indy(i) = 3 And indz(i) = 5 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 2 And indy(i) = 4 And indz(i) = 5 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 3 And indy(i) = 4 And indz(i) = 5 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        ' Triples with h > l > k, from (5, 1, 2) to (3, 1, 2), go above. They are
                        ' shifted left by half the reference width and raised by the full
                        ' reference height plus half a marker height. (5, 1, 2) reads 51.2 and, in
                        ' the example, starts at (266, 255).
                        If indx(i) = 5 And indy(i) = 1 And indz(i) = 2 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y - sizenumberlabel.Height - pointrect.Height / 2))
                        End If
                        If indx(i) = 5 And indy(i) = 1 And indz(i) = 3 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y - sizenumberlabel.Height - pointrect.Height / 2))
                        End If
                        If indx(i) = 5 And indy(i) = 1 And indz(i) = 4 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y - sizenumberlabel.Height - pointrect.Height / 2))
                        End If
                        If indx(i) = 5 And indy(i) = 2 And indz(i) = 4 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y - sizenumberlabel.Height - pointrect.Height / 2))
                        End If
                        If indx(i) = 5 And indy(i) = 3 And indz(i) = 4 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y - sizenumberlabel.Height - pointrect.Height / 2))
                        End If
                        If indx(i) = 5 And indy(i) = 2 And indz(i) = 3 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y - sizenumberlabel.Height - pointrect.Height / 2))
                        End If
                        If indx(i) = 4 And indy(i) = 1 And indz(i) = 3 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y - sizenumberlabel.Height - pointrect.Height / 2))
                        End If
                        If indx(i) = 4 And indy(i) = 2 And indz(i) = 3 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y - sizenumberlabel.Height - pointrect.Height / 2))
                        End If
                        If indx(i) = 4 And indy(i) = 1 And indz(i) = 2 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y - sizenumberlabel.Height - pointrect.Height / 2))
                        End If
                        If indx(i) = 3 And indy(i) = 1 And indz(i) = 2 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y - sizenumberlabel.Height - pointrect.Height / 2))
                        End If
                        ' Triples with h > k > l, from (5, 2, 1) to (3, 2, 1), go on the right.
                        ' They start one and a half marker widths right of the marker's corner, at
                        ' the same height as the left placement, which is (287, 268) in the
                        ' example.
                        If indx(i) = 5 And indy(i) = 2 And indz(i) = 1 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 5 And indy(i) = 3 And indz(i) = 1 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 5 And indy(i) = 4 And indz(i) = 1 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 5 And indy(i) = 4 And indz(i) = 2 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 5 And indy(i) = 4 And indz(i) = 3 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 5 And indy(i) = 3 And indz(i) = 2 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 4 And indy(i) = 3 And indz(i) = 1 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 4 And indy(i) = 3 And indz(i) = 2 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 4 And indy(i) = 2 And indz(i) = 1 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 3 And indy(i) = 2 And indz(i) = 1 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        ' Triples with h < k = l, such as (1, 5, 5) or (3, 4, 4), use the same
                        ' left placement as the h < k < l set.
                        If indx(i) = 1 And indy(i) = 5 And indz(i) = 5 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 1 And indy(i) = 4 And indz(i) = 4 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 1 And indy(i) = 3 And indz(i) = 3 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 1 And indy(i) = 2 And indz(i) = 2 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 2 And indy(i) = 5 And indz(i) = 5 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 2 And indy(i) = 3 And indz(i) = 3 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 3 And indy(i) = 4 And indz(i) = 4 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 3 And indy(i) = 5 And indz(i) = 5 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 4 And indy(i) = 5 And indz(i) = 5 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If

                        'indx
                        If indx(i) = 1 And indy(i) = 5 And indz(i) = 1 Then
                            ' This block and the eight after it handle triples with h = l < k,
                            ' such as (1, 5, 1), (2, 3, 2) and (4, 5, 4). They use the right-hand
                            ' placement, one and a half marker widths past the marker.
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 1 And indy(i) = 4 And indz(i) = 1 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 1 And indy(i) = 3 And indz(i) = 1 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 2 And indy(i) = 5 And indz(i) = 2 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 1 And indy(i) = 2 And indz(i) = 1 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 3 And indy(i) = 5 And indz(i) = 3 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 2 And indy(i) = 3 And indz(i) = 2 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 3 And indy(i) = 4 And indz(i) = 3 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 4 And indy(i) = 5 And indz(i) = 4 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If

                        'indz
                        If indx(i) = 1 And indy(i) = 1 And indz(i) = 5 Then
                            ' This block starts the triples with h = k. Most of them, including
                            ' (1, 1, 5), (2, 2, 3), (3, 3, 1) and (1, 1, 1), are centred below the
                            ' marker at one and a half marker heights. The triples (3, 3, 5), (3,
                            ' 3, 4), (2, 2, 1), (4, 4, 1), (3, 3, 2), (5, 5, 2) and (5, 5, 4) use
                            ' the above placement instead.
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y + 1.5 * pointrect.Height))
                        End If
                        If indx(i) = 1 And indy(i) = 1 And indz(i) = 4 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y + 1.5 * pointrect.Height))
                        End If
                        If indx(i) = 1 And indy(i) = 1 And indz(i) = 3 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y + 1.5 * pointrect.Height))
                        End If
                        If indx(i) = 2 And indy(i) = 2 And indz(i) = 5 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y + 1.5 * pointrect.Height))
                        End If
                        If indx(i) = 1 And indy(i) = 1 And indz(i) = 2 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y + 1.5 * pointrect.Height))
                        End If
                        If indx(i) = 3 And indy(i) = 3 And indz(i) = 5 Then
                            ' (3, 3, 5) uses the above placement, unlike the below placement of
                            ' (2, 2, 5) and (2, 2, 3) on either side of it.
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y - sizenumberlabel.Height - pointrect.Height / 2))
                        End If
                        If indx(i) = 2 And indy(i) = 2 And indz(i) = 3 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y + 1.5 * pointrect.Height))
                        End If
                        If indx(i) = 3 And indy(i) = 3 And indz(i) = 4 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y - sizenumberlabel.Height - pointrect.Height / 2))
                        End If
                        If indx(i) = 4 And indy(i) = 4 And indz(i) = 5 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y + 1.5 * pointrect.Height))
                        End If
                        If indx(i) = 2 And indy(i) = 2 And indz(i) = 1 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y - sizenumberlabel.Height - pointrect.Height / 2))
                        End If
                        If indx(i) = 3 And indy(i) = 3 And indz(i) = 1 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y + 1.5 * pointrect.Height))
                        End If
                        If indx(i) = 4 And indy(i) = 4 And indz(i) = 1 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y - sizenumberlabel.Height - pointrect.Height / 2))
                        End If
                        If indx(i) = 5 And indy(i) = 5 And indz(i) = 1 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y + 1.5 * pointrect.Height))
                        End If
                        If indx(i) = 3 And indy(i) = 3 And indz(i) = 2 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y - sizenumberlabel.Height - pointrect.Height / 2))
                        End If
                        If indx(i) = 4 And indy(i) = 4 And indz(i) = 3 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y + 1.5 * pointrect.Height))
                        End If
                        If indx(i) = 5 And indy(i) = 5 And indz(i) = 2 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y - sizenumberlabel.Height - pointrect.Height / 2))
                        End If
                        If indx(i) = 5 And indy(i) = 5 And indz(i) = 3 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y + 1.5 * pointrect.Height))
                        End If
                        If indx(i) = 5 And indy(i) = 5 And indz(i) = 4 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y - sizenumberlabel.Height - pointrect.Height / 2))
                        End If
                        If indx(i) = 1 And indy(i) = 1 And indz(i) = 1 Then
                            ' (1, 1, 1) reads 11.1 and is centred below its marker, which is (266,
                            ' 282) in the example.
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width / 2, pointrect.Y + 1.5 * pointrect.Height))
                        End If

                        'zero
                        If indx(i) = 5 And indy(i) = 1 And indz(i) = 0 Then
                            ' This block starts the triples with l = 0 and h > k, such as (5, 1,
                            ' 0) read as 51.0. All nine of them use the right-hand placement.
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 4 And indy(i) = 1 And indz(i) = 0 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 3 And indy(i) = 1 And indz(i) = 0 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 5 And indy(i) = 2 And indz(i) = 0 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 2 And indy(i) = 1 And indz(i) = 0 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 5 And indy(i) = 3 And indz(i) = 0 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 3 And indy(i) = 2 And indz(i) = 0 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 4 And indy(i) = 3 And indz(i) = 0 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        If indx(i) = 5 And indy(i) = 4 And indz(i) = 0 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X + 1.5 * pointrect.Width, pointrect.Y - sizenumberlabel.Height / 3))
                        End If
                        'indy
                        If indx(i) = 0 And indy(i) = 1 And indz(i) = 5 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height))
                        End If
                        If indx(i) = 0 And indy(i) = 1 And indz(i) = 4 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height))
                        End If
                        If indx(i) = 0 And indy(i) = 1 And indz(i) = 3 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height))
                        End If
                        If indx(i) = 0 And indy(i) = 2 And indz(i) = 5 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height))
                        End If
                        If indx(i) = 0 And indy(i) = 1 And indz(i) = 2 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height))
                        End If
                        If indx(i) = 0 And indy(i) = 3 And indz(i) = 5 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height))
                        End If
                        If indx(i) = 0 And indy(i) = 2 And indz(i) = 3 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height))
                        End If
                        If indx(i) = 0 And indy(i) = 3 And indz(i) = 4 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height))
                        End If
                        If indx(i) = 0 And indy(i) = 4 And indz(i) = 5 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height))
                        End If

                        ' The remaining h = 0 triples, with k > l plus (0, 1, 1), use the same
                        ' upper-left placement as the (0, k, l) set with k < l above.
                        If indx(i) = 0 And indy(i) = 5 And indz(i) = 1 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height))
                        End If
                        If indx(i) = 0 And indy(i) = 4 And indz(i) = 1 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height))
                        End If
                        If indx(i) = 0 And indy(i) = 3 And indz(i) = 1 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height))
                        End If
                        If indx(i) = 0 And indy(i) = 5 And indz(i) = 2 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height))
                        End If
                        If indx(i) = 0 And indy(i) = 2 And indz(i) = 1 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height))
                        End If
                        If indx(i) = 0 And indy(i) = 5 And indz(i) = 3 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height))
                        End If
                        If indx(i) = 0 And indy(i) = 3 And indz(i) = 2 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height))
                        End If
                        If indx(i) = 0 And indy(i) = 4 And indz(i) = 3 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height))
                        End If
                        If indx(i) = 0 And indy(i) = 5 And indz(i) = 4 Then
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height))
                        End If
                        If indx(i) = 0 And indy(i) = 1 And indz(i) = 1 Then
                            ' (0, 1, 1) reads 01.1 and is the last triple tested for a label.
                            graphic_wulf.DrawString(indx(i).ToString & indy(i).ToString & "." & indz(i).ToString, drawFontlabel, backgroundlabelbrush, New PointF(pointrect.X - sizenumberlabel.Width - pointrect.Width, pointrect.Y - sizenumberlabel.Height))
                        End If
                    End If
                    ' The font, brushes and pen are created fresh for every drawn marker and
                    ' released here, on the same branch that created them, whether or not a label
                    ' was drawn.
                    drawFontlabel.Dispose()
                    backgroundlabelbrush.Dispose()
                    backgroundpointbrush.Dispose()
                    pointborder.Dispose()
                End If
            Next

        End If

    End Sub

End Class
