' Turns fitted strain data from up to three measurement sets into stresses, and draws the detector
' intensity map and strain-chart styling for the Prof_Strain_Complet form. Each calculation copies
' the elastic constants, geometry and theta_0 choice from the form controls into a PROF's
' Les_Strains and then calls Calcul_Strain(2). Calculate_Stress_complet chains three such sets
' into the shared Tenseur_complet, sigma_X_moins_Z and sigma_Y_moins_Z. Trace_Detecteur rebuilds
' the FDP_Detecteur pole figure from lo_PROF scans. The event handlers replot Chart1 and usually
' recompute the full tensor, but only once Form_initialisation is False.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms.DataVisualization
Imports System.Math

Partial Public Class Prof_Strain_Complet
    Inherits Form

    ''' <summary>
    ''' Copies chart type, marker colour, size and style, and axis label from series Serie_source to
    ''' series Serie_desti of the same chart. Line colour, width and data points are left as they
    ''' are.
    ''' </summary>
    Private Sub Chart_Serie_Clone(ByRef Le_chart As Chart, ByRef Serie_desti As Integer, ByRef Serie_source As Integer)
        Le_chart.Series(Serie_desti).ChartType = Le_chart.Series(Serie_source).ChartType
        Le_chart.Series(Serie_desti).MarkerColor = Le_chart.Series(Serie_source).MarkerColor
        Le_chart.Series(Serie_desti).MarkerSize = Le_chart.Series(Serie_source).MarkerSize
        Le_chart.Series(Serie_desti).MarkerStyle = Le_chart.Series(Serie_source).MarkerStyle

        Le_chart.Series(Serie_desti).AxisLabel = Le_chart.Series(Serie_source).AxisLabel

    End Sub

    ''' <summary>
    ''' Maps the text of CB_markertype to a MarkerStyle on Chart1.Series(0) only. "Star" gives
    ''' Star6. Text that matches no case leaves the current style unchanged.
    ''' </summary>
    Private Sub markertype()
        Select Case CB_markertype.Text '"Circle,Cross,Square,Diamond,Triangle,Star5,Star6
            Case "Circle"
                Chart1.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                Return
            Case "Cross"
                Chart1.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Cross
                Return
            Case "Triangle"
                Chart1.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Triangle
                Return
            Case "Square"
                Chart1.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
                Return
            Case "Star"
                Chart1.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Star6
            Case "Diamond"
                Chart1.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Diamond

        End Select

    End Sub

    ''' <summary>
    ''' Scans valeurs_y once for its extreme values and reports where they occur on the x axis, as a
    ''' single line on le_label. Comparisons are strict, so on ties the first index wins; for
    ''' example, y = {1, 5, 5, -2} gives max 5 at index 1 and min -2 at index 3. An empty valeurs_y
    ''' fails on the first read, and valeurs_x must be at least as long as valeurs_y.
    ''' </summary>
    Private Sub max_min_loc(ByRef le_label As Label, ByRef valeurs_x() As Single, ByRef valeurs_y() As Single, ByRef texte_x As String, ByRef texte_y As String, ByRef unit_x As String, ByRef unit_y As String, ByRef Format_X As String, ByRef Format_Y As String)
        Dim Max_val = valeurs_y(0)
        Dim min_val = valeurs_y(0)
        ' Both locations default to 0, which is correct when element 0 is itself the extreme.
        Dim max_loc As Integer
        Dim min_loc As Integer
        For i = 0 To valeurs_y.GetLength(0) - 1
            If Max_val < valeurs_y(i) Then
                Max_val = valeurs_y(i)
                max_loc = i
            End If
            If min_val > valeurs_y(i) Then
                min_val = valeurs_y(i)
                min_loc = i
            End If
        Next
        Dim chaine_min As String
        Dim chaine_max As String

        ' An empty texte_x omits the "name =" part of the position, leaving only the formatted x
        ' value and its unit.
        If texte_x = "" Then
            chaine_max = texte_y & ": Max = " & Max_val.ToString(Format_Y) & unit_y & " at " & valeurs_x(max_loc).ToString(Format_X) & unit_x
            chaine_min = "Min = " & min_val.ToString(Format_Y) & unit_y & " at " & valeurs_x(min_loc).ToString(Format_X) & unit_x
        Else
            chaine_max = texte_y & ": Max = " & Max_val.ToString(Format_Y) & unit_y & " at " & texte_x & " = " & valeurs_x(max_loc).ToString(Format_X) & unit_x
            chaine_min = "Min = " & min_val.ToString(Format_Y) & unit_y & " at " & texte_x & " = " & valeurs_x(min_loc).ToString(Format_X) & unit_x
        End If

        ' Max and min are joined on one label with a "  _  " separator.
        le_label.Text = chaine_max & "  _  " & chaine_min
        le_label.Visible = True
    End Sub

    ''' <summary>
    ''' Same extreme search as max_min_loc, but writes to the fixed labels lbl_Max and lbl_min and
    ''' copies their joined text into Lbl_Local_Val. The y values use default ToString formatting.
    ''' </summary>
    Private Sub max_min_loc_old(ByRef valeurs_x() As Single, ByRef valeurs_y() As Single, ByRef texte_x As String, ByRef texte_y As String, ByRef unit_x As String)
        Dim Max_val = valeurs_y(0)
        Dim min_val = valeurs_y(0)
        Dim max_loc As Integer
        Dim min_loc As Integer
        For i = 0 To valeurs_y.GetLength(0) - 1
            If Max_val < valeurs_y(i) Then
                Max_val = valeurs_y(i)
                max_loc = i
            End If
            If min_val > valeurs_y(i) Then
                min_val = valeurs_y(i)
                min_loc = i
            End If
        Next
        ' An x unit containing a degree sign prints the position with two decimals; any other unit
        ' prints four.
        If InStr(unit_x, "°") > 0 Then
            If texte_x = "" Then
                lbl_Max.Text = "Max " & texte_y & " = " & Max_val.ToString & " at " & valeurs_x(max_loc).ToString("#0.00") & unit_x
                lbl_min.Text = "Min " & texte_y & " = " & min_val.ToString & " at " & valeurs_x(min_loc).ToString("#0.00") & unit_x
            Else
                lbl_Max.Text = "Max " & texte_y & " = " & Max_val.ToString & " at " & texte_x & " = " & valeurs_x(max_loc).ToString("#0.00") & unit_x
                lbl_min.Text = "Min " & texte_y & " = " & min_val.ToString & " at " & texte_x & " = " & valeurs_x(min_loc).ToString("#0.00") & unit_x
            End If
        Else
            If texte_x = "" Then
                lbl_Max.Text = "Max " & texte_y & " = " & Max_val.ToString & " at " & valeurs_x(max_loc).ToString("#0.0000") & unit_x
                lbl_min.Text = "Min " & texte_y & " = " & min_val.ToString & " at " & valeurs_x(min_loc).ToString("#0.0000") & unit_x
            Else
                lbl_Max.Text = "Max " & texte_y & " = " & Max_val.ToString & " at " & texte_x & " = " & valeurs_x(max_loc).ToString("#0.0000") & unit_x
                lbl_min.Text = "Min " & texte_y & " = " & min_val.ToString & " at " & texte_x & " = " & valeurs_x(min_loc).ToString("#0.0000") & unit_x
            End If
        End If

        lbl_Max.Visible = True
        lbl_min.Visible = True

        Lbl_Local_Val.Visible = True
        Lbl_Local_Val.Text = lbl_Max.Text & "  _  " & lbl_min.Text

    End Sub

    ''' <summary>
    ''' Runs the strain-to-stress calculation for one PROF, using whichever geometry set is selected
    ''' by the RB_View_set buttons. If none is checked, the previous Incidence_Angle and
    ''' Distance_Detec_Sample stay in place. Shows Sigma(0,0), the mean theta_0 and the regression
    ''' slope afterwards.
    ''' </summary>
    Private Sub Calculate_Stress(ByRef un_prof As PROF)
        ' Calcul de l'angle theta_0 pour le faisceau incident 

        With un_prof.Les_Strains
            .Elas_Isotrop_Nu = Nud_Isotrop_Nu.Value
            .Elas_Isotrop_E = Nud_Isotrop_E.Value

            If RB_View_set_1.Checked = True Then
                .Incidence_Angle = Nud_Incidence_angle_1.Value
                .Distance_Detec_Sample = Nud_Distance_Detec_Sample_1.Value
            End If
            If RB_View_set_2.Checked = True Then
                .Incidence_Angle = Nud_Incidence_angle_2.Value
                .Distance_Detec_Sample = Nud_Distance_Detec_Sample_2.Value
            End If
            If RB_View_set_3.Checked = True Then
                .Incidence_Angle = Nud_Incidence_angle_3.Value
                .Distance_Detec_Sample = Nud_Distance_Detec_Sample_3.Value
            End If


            .Corr_Spirale = CB_Spiral_Correction.SelectedIndex
            .Alpha_deb = NUD_alpha_inf.Value
            .Alpha_fin = Nud_alpha_sup.Value

            ' Quel_Theta_0 = 0 makes the calculation use its own mean theta_0, and 1 makes it use
            ' Theta_lu. Only with 1 is Theta_lu refreshed from the form.
            If RB_Theta_0_Mean.Checked = True Then
                .Quel_Theta_0 = 0
            End If
            If RB_Theta_0_enter.Checked = True Then
                .Quel_Theta_0 = 1
                ' The control holds 2θ in degrees, and this stores θ in radians: 156 becomes 78°
                ' becomes about 1.3614 rad.
                .Theta_lu = CSng(NUD_PROF_Theta_0.Value / 2 * pi / 180)
            End If
        End With
        ' All Les_Strains inputs must be set before this call, because Sigma, Theta_Moyen and
        ' Regress_Lin_Eps1_a are read from it right after.
        un_prof.Calcul_Strain(2)
        Lbl_Stress.Visible = True
        ' The "#0." format rounds the stress to a whole number of MPa.
        Lbl_Stress.Text = "Sigma(1,1): " & un_prof.Les_Strains.Sigma(0, 0).ToString("#0.") & " MPa"
        ' Reverses the conversion at the Theta_lu line: the mean θ in radians is doubled and
        ' turned back into degrees, so the radio button label shows the mean 2θ.
        RB_Theta_0_Mean.Text = "Mean: " & CStr((un_prof.Les_Strains.Theta_Moyen * 2 * 180 / pi).ToString("#0.000"))
        Lbl_Regression_a.Visible = True
        Lbl_Regression_a.Text = "Slope: " & un_prof.Les_Strains.Regress_Lin_Eps1_a.ToString
    End Sub


    ''' <summary>
    ''' Builds the symmetric 3×3 stress tensor from three data sets in order. Set 1, at zero
    ''' incidence, supplies the 1-3 and 2-3 shears. Set 2 supplies the 1-2 shear and σ11−σ33. Set 3
    ''' supplies σ22−σ33 and the strains used to recover σ33. The order matters, because the final
    ''' loop needs every off-diagonal term and both differences from the earlier sets.
    ''' </summary>
    Private Sub Calculate_Stress_complet()
        Dim xprime As Single
        Dim yprime As Single
        Dim zprime As Single

        Dim theta As Single


        With le_prof_1.Les_Strains
            .Elas_Isotrop_Nu = Nud_Isotrop_Nu.Value
            .Elas_Isotrop_E = Nud_Isotrop_E.Value

            .Incidence_Angle = Nud_Incidence_angle_1.Value
            .Distance_Detec_Sample = Nud_Distance_Detec_Sample_1.Value

            .Corr_Spirale = CB_Spiral_Correction.SelectedIndex
            .Alpha_deb = NUD_alpha_inf.Value
            .Alpha_fin = Nud_alpha_sup.Value

            If RB_Theta_0_Mean.Checked = True Then
                .Quel_Theta_0 = 0
            End If
            If RB_Theta_0_enter.Checked = True Then
                .Quel_Theta_0 = 1
                .Theta_lu = CSng(NUD_PROF_Theta_0.Value / 2 * pi / 180)
            End If
        End With

        ' Set 1 is expected at zero incidence, within a 0.001 tolerance. The message only warns,
        ' and the calculation still goes ahead with the entered angle.
        If Abs(le_prof_1.Les_Strains.Incidence_Angle) > 0.001 Then
            MsgBox("The incidence angle of data set 1 have to be zero.")
        End If
        le_prof_1.Calcul_Strain(2)
        ' Each shear is written to both mirrored cells so that Tenseur_complet stays symmetric.
        Tenseur_complet(0, 2) = le_prof_1.Les_Strains.Sigma(0, 2)
        Tenseur_complet(2, 0) = le_prof_1.Les_Strains.Sigma(0, 2)

        Tenseur_complet(1, 2) = le_prof_1.Les_Strains.Sigma(1, 2)
        Tenseur_complet(2, 1) = le_prof_1.Les_Strains.Sigma(1, 2)

        lbl_ML_02.Text = Tenseur_complet(0, 2).ToString("#0.00")
        lbl_ML_20.Text = Tenseur_complet(2, 0).ToString("#0.00")

        lbl_ML_12.Text = Tenseur_complet(1, 2).ToString("#0.00")
        lbl_ML_21.Text = Tenseur_complet(2, 1).ToString("#0.00")

        With le_prof_2.Les_Strains
            .Elas_Isotrop_Nu = Nud_Isotrop_Nu.Value
            .Elas_Isotrop_E = Nud_Isotrop_E.Value

            .Incidence_Angle = Nud_Incidence_angle_2.Value
            .Distance_Detec_Sample = Nud_Distance_Detec_Sample_2.Value

            .Corr_Spirale = CB_Spiral_Correction.SelectedIndex
            .Alpha_deb = NUD_alpha_inf.Value
            .Alpha_fin = Nud_alpha_sup.Value

            If RB_Theta_0_Mean.Checked = True Then
                .Quel_Theta_0 = 0
            End If
            If RB_Theta_0_enter.Checked = True Then
                .Quel_Theta_0 = 1
                .Theta_lu = CSng(NUD_PROF_Theta_0.Value / 2 * pi / 180)
            End If
        End With

        ' Sets 2 and 3 need a nonzero incidence. As with set 1, a wrong value only shows a message
        ' and does not stop the calculation.
        If Abs(le_prof_2.Les_Strains.Incidence_Angle) < 0.001 Then
            MsgBox("The incidence angle of data set 2 have to be different from zero.")
        End If
        le_prof_2.Calcul_Strain(2)
        Tenseur_complet(0, 1) = le_prof_2.Les_Strains.Sigma(0, 1)
        Tenseur_complet(1, 0) = le_prof_2.Les_Strains.Sigma(0, 1)

        ' Sigma_Diff of set 2 is kept as σ11−σ33 for the diagonal reconstruction below.
        sigma_X_moins_Z = le_prof_2.Les_Strains.Sigma_Diff

        lbl_ML_01.Text = Tenseur_complet(0, 1).ToString("#0.00")
        lbl_ML_10.Text = Tenseur_complet(1, 0).ToString("#0.00")

        With le_prof_3.Les_Strains
            .Elas_Isotrop_Nu = Nud_Isotrop_Nu.Value
            .Elas_Isotrop_E = Nud_Isotrop_E.Value

            .Incidence_Angle = Nud_Incidence_angle_3.Value
            .Distance_Detec_Sample = Nud_Distance_Detec_Sample_3.Value

            .Corr_Spirale = CB_Spiral_Correction.SelectedIndex
            .Alpha_deb = NUD_alpha_inf.Value
            .Alpha_fin = Nud_alpha_sup.Value
            If RB_Theta_0_Mean.Checked = True Then
                .Quel_Theta_0 = 0
            End If
            If RB_Theta_0_enter.Checked = True Then
                .Quel_Theta_0 = 1
                .Theta_lu = CSng(NUD_PROF_Theta_0.Value / 2 * pi / 180)
            End If


        End With

        If Abs(le_prof_3.Les_Strains.Incidence_Angle) < 0.001 Then
            MsgBox("The incidence angle of data set 3 have to be different from zero.")
        End If
        le_prof_3.Calcul_Strain(2)

        ' Sigma_Diff of set 3 is kept as σ22−σ33.
        sigma_Y_moins_Z = le_prof_3.Les_Strains.Sigma_Diff


        ' Direction geometry for set 3, built from its fitted Theta_0 in radians through pi − 2θ0.
        Dim angle As Single = pi - 2 * le_prof_3.Les_Strains.Theta_0
        Dim Sina As Single = Sin(angle)
        Dim Cosa As Single = Cos(angle)

        ' Taking 90 as degrees, Sina2 is 1 and Cosa2 is about 0. The loop then reduces to x' =
        ' −Sina·sinα, y' = Cosa·Sinβ − Sina·Cosβ·cosα and z' = Cosa·Cosβ + Sina·Sinβ·cosα, whose
        ' squares add up to 1.
        Dim angle2 As Single = 90 * rad
        Dim Sina2 As Single = Sin(angle2)
        Dim Cosa2 As Single = Cos(angle2)


        Dim Sinbeta As Single = Sin(le_prof_3.Les_Strains.Incidence_Angle * rad)
        Dim Cosbeta As Single = Cos(le_prof_3.Les_Strains.Incidence_Angle * rad)
        Dim eps33 As Single
        With le_prof_3.Les_Strains

            ' For each α point, predicts the strain along (x', y', z') from the shears and the two
            ' differences already known. It then adds up how far the measured epsilon_alpha
            ' exceeds that prediction, which is the part caused by the still-unknown σ33.
            For i = 0 To .cos_alpha.Count - 1
                xprime = Cosa * Sinbeta * Cosa2 - Sina * Cosbeta * Cosa2 * .cos_alpha(i) - Sina * Sina2 * .sin_alpha(i)
                yprime = Cosa * Sinbeta * Sina2 - Sina * Cosbeta * Sina2 * .cos_alpha(i) + Sina * Cosa2 * .sin_alpha(i)
                zprime = Cosa * Cosbeta + Sina * Sinbeta * .cos_alpha(i)

                ' Isotropic Hooke's law: shear terms are weighted by 2(1+ν)/E. Each normal
                ' difference contributes its own axis squared, minus ν times the other two axes
                ' squared, all divided by E.
                eps33 = 2 * (1 + .Elas_Isotrop_Nu) / ((.Elas_Isotrop_E)) * (Tenseur_complet(0, 1) * xprime * yprime + Tenseur_complet(1, 2) * yprime * zprime + Tenseur_complet(0, 2) * zprime * xprime)
                eps33 = eps33 + 1 / (.Elas_Isotrop_E) * sigma_X_moins_Z * (xprime * xprime - .Elas_Isotrop_Nu * (yprime * yprime + zprime * zprime))
                eps33 = eps33 + 1 / (.Elas_Isotrop_E) * sigma_Y_moins_Z * (yprime * yprime - .Elas_Isotrop_Nu * (zprime * zprime + xprime * xprime))
                theta = theta + .epsilon_alpha(i) - eps33
            Next
        End With

        ' Averages the residual and multiplies it by E/(1−2ν). A stress added equally to all three
        ' normal components gives a strain of σ(1−2ν)/E along any unit direction. With E = 210000
        ' and ν = 0.3, a mean residual of 0.0002 gives 0.0002 × 525000 = 105. An empty α list
        ' divides zero by zero and yields NaN.
        theta = theta / (le_prof_3.Les_Strains.cos_alpha.Count) * le_prof_3.Les_Strains.Elas_Isotrop_E / (1 - 2 * le_prof_3.Les_Strains.Elas_Isotrop_Nu)
        ' σ33 is the recovered term, and the other two normal stresses are rebuilt as difference
        ' plus σ33.
        Tenseur_complet(0, 0) = sigma_X_moins_Z + theta
        Tenseur_complet(1, 1) = sigma_Y_moins_Z + theta
        Tenseur_complet(2, 2) = theta

        lbl_ML_00.Text = Tenseur_complet(0, 0).ToString("#0.00")
        lbl_ML_11.Text = Tenseur_complet(1, 1).ToString("#0.00")
        lbl_ML_22.Text = Tenseur_complet(2, 2).ToString("#0.00")


    End Sub


    ''' <summary>
    ''' Draws the detector image as a regular-grid pole figure. Rings come from Eta = 90 − 2θ/2 of
    ''' the first scan, and sectors come from the scans. The result is shown in
    ''' Pic_Box_PROF_Detecteur, with the progress bar open between debut_PGB and fin_PGB.
    ''' </summary>
    Private Sub Trace_Detecteur(ByRef L_image As PictureBox)
        ' The pens, brushes and Graphics of the previous figure are disposed before FDP_Detecteur
        ' is replaced, so GDI handles do not pile up across redraws.
        If FDP_Detecteur IsNot Nothing Then
            With FDP_Detecteur
                If .Repere_Pen IsNot Nothing Then .Repere_Pen.Dispose()
                If .Contour_Pen IsNot Nothing Then .Contour_Pen.Dispose()
                If .Ecriture_Brush IsNot Nothing Then .Ecriture_Brush.Dispose()
                If .Wulf_Brush IsNot Nothing Then .Wulf_Brush.Dispose()
                If .Le_graphics IsNot Nothing Then .Le_graphics.Dispose()
            End With
        End If
        FDP_Detecteur = New Pole_Figure
        debut_PGB("Plotting in progress", 0, 0)
        ReDim Eta(lo_PROF.les_scans(0).Deux_theta.GetLength(0) - 1)


        Dim Nb_Cours As Integer
        Dim Intensite_Max As Single
        Dim Intensite_min As Single

        Dim Image_Echelle As Bitmap


        For i = 0 To lo_PROF.les_scans(0).Deux_theta.GetLength(0) - 1

            Eta(i) = 90 - lo_PROF.les_scans(0).Deux_theta(i) / 2
        Next
        ' The Eta range of scan 0 sets the radial extent and step of the grid.
        Eta_min = Eta.AsParallel.Min
        Eta_max = Eta.AsParallel.Max


        Nb_Cours = lo_PROF.les_scans(0).Nb_Donnees_lu
        Intensite_Max = lo_PROF.les_scans(0).X_intensTOUT.AsParallel.Max
        Intensite_min = lo_PROF.les_scans(0).X_intensTOUT.AsParallel.Min

        ' Intensity limits are taken over every scan, not only the first, so all sectors share one
        ' colour scale.
        For Each un_scan In lo_PROF.les_scans
            Intensite_Max = Max(un_scan.X_intensTOUT.AsParallel.Max, Intensite_Max)
            Intensite_min = Min(un_scan.X_intensTOUT.AsParallel.Min, Intensite_min)
        Next

        With FDP_Detecteur
            .PF_Type = "EXP"
            .Experimental = True ' pole figure experimentale ou simulee
            .Regular_Grid = True
            ' One angular sector per scan: 36 scans give 10° each.
            .PasPhi = 360 / lo_PROF.Nb_Scans
            ' pas_Eta is the Eta span divided by the point count, and PasKhi rescales it so that
            ' Eta_max maps to 90. With Eta from 60 to 80 over 200 points, pas_Eta = 0.1, PasKhi =
            ' 0.1125 and Nbe_Cour = 800.
            .PasKhi = (Eta_max - Eta_min) / lo_PROF.les_scans(0).Nb_Donnees_lu * 90 / Eta_max
            pas_Eta = (Eta_max - Eta_min) / lo_PROF.les_scans(0).Nb_Donnees_lu
            .Nbe_Cases = lo_PROF.Nb_Scans
            .Nbe_Cour = CInt(Eta_max / pas_Eta)
            .Temps_Pas = 1
            .Sample_Symetry = "Triclinic"

            .Max_Khi = 90 ' Angle max de la stereo c'est angle max du goniometre
            .Norme = 1 ' 1 normalisé sinon pourcentage
            .Repere_Pen = New Pen(Color.GhostWhite, 1)
            .Contour_Pen = New Pen(Color.Blue, 1)
            .Ecriture_Brush = New SolidBrush(Color.GhostWhite) ' Couleur des inscriptions
            .Epaisseur_traits = 2 ' epaisseur de trait des Pole
            .Ecriture_FontSize = 8 ' Taille caractères ecriture
            '                                      Initialisation des axes du wulff
            .Wulf_axe.X = 1  ' Position de l'axe ou se trouve le wulff
            .Wulf_axe.Y = 0  ' Position de l'axe ou se trouve le wulff
            .Wulf_axe.Z = 0  ' Position de l'axe ou se trouve le wulff
            .Wulf_Rot = 0 ' angle de rotation autour de l'axe z
            .Wulf_Pas = 10 ' Pas entre courbes de même ai 
            .Wulf_Brush = New SolidBrush(Color.GhostWhite) ' couleur du wulff
            .Wulf_Trait = 1 ' Epaisseur des traits du wulff

            .Affiche_Wulf = True ' Wulf met ou pas
            .Affiche_Repere = True ' True = creer un repere et sort le reste sinon erase
            .Affiche_Axes = True ' true Affiche les axes polaire stéréo Sinon erase
            .Affiche_Stereo = True
            .Affiche_Colorbar = True

            .Label_Axe_X = "X"
            .Label_Axe_Y = "Y"
            .Label_Ax_X_North = True
            .Label_Axe_Y_West = True

            .Plot_Contour = True
            .Plot_Fill = True
            ' Twelve linear contour levels between the global minimum and maximum, each given a
            ' grey shade by graycolorbar_Contour.
            Dim Nb_Levels As Integer = 12
            ReDim .Levels(Nb_Levels - 1)
            ReDim .Couleurs(Nb_Levels - 1)

            .Nb_Niveaux = Nb_Levels
            .Levels = actualiselevel(.Nb_Niveaux, Intensite_Max, Intensite_min, (Intensite_Max - Intensite_min) / .Nb_Niveaux, "Linear")
            For j = 0 To .Nb_Niveaux - 1
                .Couleurs(j) = graycolorbar_Contour(Intensite_min, Intensite_Max, .Levels(j))
            Next
            .Color_Fill = 1

            ' The figure's hkl label is taken from the first fit of scan 0.
            .hkl(0) = lo_PROF.les_scans(0).Fit_hkl(0, 0, 0)
            .hkl(1) = lo_PROF.les_scans(0).Fit_hkl(0, 0, 1)
            .hkl(2) = lo_PROF.les_scans(0).Fit_hkl(0, 0, 2)
            .hkl(3) = lo_PROF.les_scans(0).Fit_hkl(0, 0, 3)


            ' Grid arrays are filled from index 1 to Nbe_Cour and Nbe_Cases, so row and column 0
            ' stay unused. Eta is reused here as the per-ring centre, overwriting the per-point
            ' values computed above.
            ReDim .Phi_reg(.Nbe_Cour, .Nbe_Cases)
            ReDim .khi_reg(.Nbe_Cour, .Nbe_Cases)
            ReDim .intensite_reg(.Nbe_Cour, .Nbe_Cases)
            ReDim Eta(.Nbe_Cour)
            For i = 1 To .Nbe_Cour
                For j = 1 To .Nbe_Cases
                    ' Cell centres sit half a step inside each bin: sector j is centred at (j −
                    ' 0.5)·PasPhi.
                    .Phi_reg(i, j) = (j - 1) * .PasPhi + 0.5 * .PasPhi
                    .khi_reg(i, j) = (i - 1) * .PasKhi + 0.5 * .PasKhi

                    Eta(i) = (i - 1) * pas_Eta + 0.5 * pas_Eta
                    ' Rings inside Eta_min have no measured data and are set to 0, which leaves
                    ' the centre of the figure blank.
                    If Eta(i) < Eta_min Then
                        .intensite_reg(i, j) = 0
                    Else
                        ' Ring i reads scan j−1 counting back from its last point. With Nb_Cours =
                        ' 100 and Eta_min/pas_Eta = 50, ring 60 reads index 100 − 10 = 90.
                        .intensite_reg(i, j) = lo_PROF.les_scans(j - 1).X_intensTOUT(Nb_Cours - (i - Eta_min / pas_Eta))

                    End If

                Next
            Next

        End With


        ' The bitmap matches the picture box size. Its Graphics is kept in FDP_Detecteur and
        ' disposed on the next call.
        Image_Echelle = New Bitmap(Pic_Box_PROF_Detecteur.Width * 1, Pic_Box_PROF_Detecteur.Height * 1, System.Drawing.Imaging.PixelFormat.Format32bppArgb)


        FDP_Detecteur.Le_graphics = Graphics.FromImage(Image_Echelle)
        FDP_Detecteur.plot_Graphics()
        ' Lets the UI repaint and update the progress display before the image is fitted into the
        ' box.
        Application.DoEvents()

        AutosizeImagePF(Image_Echelle, Pic_Box_PROF_Detecteur, PictureBoxSizeMode.Normal)

        Pic_Box_PROF_Detecteur.Visible = True
        fin_PGB()

    End Sub

    ''' <summary>
    ''' Chart1 is replotted even when the dialog is cancelled, in which case the button colour is
    ''' unchanged.
    ''' </summary>
    Private Sub Btn_color_line_Click(sender As Object, e As EventArgs) Handles Btn_color_line.Click
        If ColorDialogLine.ShowDialog() = DialogResult.OK Then
            Btn_color_line.BackColor = ColorDialogLine.Color
        End If
        Replot_Strain(Me.Chart1)
    End Sub

    Private Sub Btn_color_Points_Click(sender As Object, e As EventArgs) Handles Btn_color_Points.Click
        If ColorDialogPoints.ShowDialog() = DialogResult.OK Then
            Btn_color_Points.BackColor = ColorDialogPoints.Color
        End If
        Replot_Strain(Me.Chart1)
    End Sub

    ''' <summary>
    ''' These style handlers only replot, and the Form_initialisation check keeps them quiet while
    ''' the controls are being filled at startup.
    ''' </summary>
    Private Sub CB_drawmode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_drawmode.SelectedIndexChanged
        If Form_initialisation = False Then
            Replot_Strain(Me.Chart1)
        End If
    End Sub

    Private Sub CB_charttype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_charttype.SelectedIndexChanged
        If Form_initialisation = False Then
            Replot_Strain(Me.Chart1)
        End If
    End Sub

    Private Sub CB_markertype_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_markertype.SelectedIndexChanged
        If Form_initialisation = False Then
            Replot_Strain(Me.Chart1)
        End If
    End Sub

    Private Sub NUD_linewidth_ValueChanged(sender As Object, e As EventArgs) Handles NUD_linewidth.ValueChanged
        If Form_initialisation = False Then
            Replot_Strain(Me.Chart1)
        End If
    End Sub

    Private Sub NUD_markersize_ValueChanged(sender As Object, e As EventArgs) Handles NUD_markersize.ValueChanged
        If Form_initialisation = False Then
            Replot_Strain(Me.Chart1)
        End If
    End Sub

    ''' <summary>
    ''' A change to any stress parameter replots Chart1 and then rebuilds the whole tensor from all
    ''' three data sets, not just the one currently shown.
    ''' </summary>
    Private Sub CB_Spiral_Correction_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Spiral_Correction.SelectedIndexChanged
        If Form_initialisation = False Then
            Replot_Strain(Me.Chart1)
            Calculate_Stress_complet()
        End If

    End Sub

    Private Sub Nud_Isotrop_Nu_ValueChanged(sender As Object, e As EventArgs) Handles Nud_Isotrop_Nu.ValueChanged
        If Form_initialisation = False Then
            Replot_Strain(Me.Chart1)
            Calculate_Stress_complet()
        End If
    End Sub

    Private Sub Nud_Isotrop_E_ValueChanged(sender As Object, e As EventArgs) Handles Nud_Isotrop_E.ValueChanged
        If Form_initialisation = False Then
            Replot_Strain(Me.Chart1)
            Calculate_Stress_complet()
        End If
    End Sub

    ''' <summary>
    ''' This handler belongs to the set 1 incidence control, and the two below to sets 2 and 3. All
    ''' of them recompute the full tensor, so each change can show the incidence warnings again.
    ''' </summary>
    Private Sub Nud_Incidence_angle_ValueChanged(sender As Object, e As EventArgs) Handles Nud_Incidence_angle_1.ValueChanged
        If Form_initialisation = False Then
            Replot_Strain(Me.Chart1)
            Calculate_Stress_complet()
        End If
    End Sub

    Private Sub Nud_Incidence_angle_2_ValueChanged(sender As Object, e As EventArgs) Handles Nud_Incidence_angle_2.ValueChanged
        If Form_initialisation = False Then
            Replot_Strain(Me.Chart1)
            Calculate_Stress_complet()
        End If
    End Sub

    Private Sub Nud_Incidence_angle_3_ValueChanged(sender As Object, e As EventArgs) Handles Nud_Incidence_angle_3.ValueChanged
        If Form_initialisation = False Then
            Replot_Strain(Me.Chart1)
            Calculate_Stress_complet()
        End If
    End Sub

    ''' <summary>
    ''' Toggling one theta_0 radio button also fires the other's CheckedChanged, so a single switch
    ''' can recompute the tensor twice.
    ''' </summary>
    Private Sub RB_Theta_0_Mean_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Theta_0_Mean.CheckedChanged
        If Form_initialisation = False Then
            Replot_Strain(Me.Chart1)
            Calculate_Stress_complet()
        End If
    End Sub

    Private Sub RB_Theta_0_enter_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Theta_0_enter.CheckedChanged
        If Form_initialisation = False Then
            Replot_Strain(Me.Chart1)
            Calculate_Stress_complet()
        End If
    End Sub

    ''' <summary>
    ''' Only affects results while RB_Theta_0_enter is checked, because Theta_lu is used only when
    ''' Quel_Theta_0 is 1.
    ''' </summary>
    Private Sub NUD_PROF_Theta_0_ValueChanged(sender As Object, e As EventArgs) Handles NUD_PROF_Theta_0.ValueChanged
        If Form_initialisation = False Then
            Replot_Strain(Me.Chart1)
            Calculate_Stress_complet()
        End If
    End Sub

End Class
