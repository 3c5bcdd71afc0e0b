' Builds derived maps from EBSD data on this form: X and Y gradients and a Laplacian of a supplied
' 2D array, per-grain averages and variance-over-average of the current map, plus handlers for
' colour bars, panel folding, IPF direction presets, cell detection and KAM. Each computation
' first totals its plotting steps in N_Step_G, then increments I_Step_G before each plot and
' passes both to the plot call as progress. When a run ends it resets both to zero. Per-grain
' results need grains, so when GrSize is Nothing grain detection runs first and adds five steps to
' the total. New maps are swapped into listmap, and CreateMyListView refreshes the list
' afterwards.
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Size record for Panel_EBSD_cellule_size, handed to repli_Petit_Panel with the panel on each
    ''' click of its label; being a field, it persists between clicks.
    ''' </summary>
    Dim Panel_EBSD_cellule_size_Taille As Taille
    ''' <summary>
    ''' Size record for Panel_EBSD_GR_map, used by repli_Petit_Panel in the same way as the field
    ''' above.
    ''' </summary>
    Dim Panel_EBSD_GR_map_taille As Taille


    ''' <summary>
    ''' For each checked operator, computes it on data, flattens the result, optionally takes
    ''' absolute values, picks a colour range, plots, adds the map to listmap and makes it
    ''' currentmap. With per grain checked, it also averages that flattened result within grains and
    ''' plots a second map. The last map plotted stays as currentmap.
    ''' </summary>
    Private Sub calculate_operators(data As Single(,))

        ' Step total is one per checked operator, doubled when per grain is checked; for example,
        ' X gradient and Laplacian with per grain give 4, or 9 when grain detection must also run.
        N_Step_G = 0
        I_Step_G = 0
        If CB_operators_X_gradient.Checked = True Then
            N_Step_G = N_Step_G + 1
            If CB_operators_pergrain.Checked = True Then
                N_Step_G = N_Step_G + 1
            End If
        End If
        If CB_operators_Y_gradient.Checked = True Then
            N_Step_G = N_Step_G + 1
            If CB_operators_pergrain.Checked = True Then
                N_Step_G = N_Step_G + 1
            End If
        End If
        If CB_operators_laplacian.Checked = True Then
            N_Step_G = N_Step_G + 1
            If CB_operators_pergrain.Checked = True Then
                N_Step_G = N_Step_G + 1
            End If
        End If
        If CB_operators_pergrain.Checked = True Then
            ' The per-grain averages need detected grains, so detection runs here only when GrSize
            ' has not been set yet.
            If IsNothing(GrSize) = True Then


                Dim GD As New Grain_Detection()
                N_Step_G = N_Step_G + 5

                ' The counter is reset before detection so that detection's progress starts from
                ' the beginning of the full total.
                I_Step_G = 0
                GD.detectgr(False, True, False, True)
            End If

        End If


        ' The old maps must be removed while these fields still refer to them; once they are
        ' reassigned below, the old entries could no longer be found in listmap. An operator left
        ' unchecked therefore loses its previous map from the list.
        listmap.Remove(map_X_gradient)
        listmap.Remove(map_Y_gradient)
        listmap.Remove(map_laplacian)


        listmap.Remove(map_X_gradient_AV_GR)
        listmap.Remove(map_Y_gradient_AV_GR)
        listmap.Remove(map_laplacian_AV_GR)


        map_X_gradient = New MAP
        map_Y_gradient = New MAP
        map_laplacian = New MAP


        map_X_gradient_AV_GR = New MAP
        map_Y_gradient_AV_GR = New MAP
        map_laplacian_AV_GR = New MAP

        ' Suffix appended to every title when absolute values are plotted.
        Dim absolute As String = ""
        If CB_operators_absolute.Checked = True Then
            absolute = ", |absolute value|"
        End If
        Dim BOUNDARYMIN, BOUNDARYMAX As Single

        Dim Mode_echelle As String = ""


        ' Log scale is requested through the scale mode string; when the box is unchecked, the
        ' empty string is passed unchanged to plot_operators.
        If CB_operators_logscale.Checked = True Then
            Mode_echelle = "logposneg"
        End If
        ' The smoothing level applies only to full-resolution plots; the per-grain plots below
        ' pass 0 instead.
        Dim LISSAGE As Integer = CInt(NUD_operators_smooth_level.Value)

        ' The scheme comes from the radio buttons and goes to X_GRAD and Y_GRAD and into the
        ' comment text. The Laplacian does not use it.
        Dim grad_mode As String
        If RB_operators_forward.Checked = True Then
            grad_mode = "forward"
        End If
        If RB_operators_backward.Checked = True Then
            grad_mode = "backward"
        End If
        If RB_operators_centered.Checked = True Then
            grad_mode = "centered"
        End If
        Dim map2D As Single()
        Dim Map1D As Single()

        If CB_operators_X_gradient.Checked = True Then
            ' The gradient uses the X step and Oper_frame_deriv, and the 2D result is flattened
            ' into a 1D array despite the variable name.
            map2D = Table_2D_to_1D_single(X_GRAD(data, grad_mode, lo_EBSD.stepX, Oper_frame_deriv))
            If CB_operators_absolute.Checked = True Then
                map2D = absolutevalue1D(map2D)
            End If
            ' Custom bounds are implicitly converted from the text boxes to Single, so text that
            ' is not numeric throws an InvalidCastException here.
            If CB_operators_custom_scale.Checked = True Then
                BOUNDARYMIN = TB_operators_minval.Text
                BOUNDARYMAX = TB_operators_maxval.Text
            Else
                ' The automatic range is mean ± 2 standard deviations. For example, a mean of 5
                ' and a deviation of 3 give -1 to 11; with absolute values the minimum is clamped,
                ' giving 0 to 11.
                Dim moy_et As moy_ecartype = average1D(map2D)
                If CB_operators_absolute.Checked = True Then
                    BOUNDARYMIN = Math.Max(0, moy_et.moy - 2 * moy_et.ecartype)
                Else
                    BOUNDARYMIN = moy_et.moy - 2 * moy_et.ecartype
                End If

                BOUNDARYMAX = moy_et.moy + 2 * moy_et.ecartype
            End If
            map_X_gradient.unite = map_operators.unite & " / µm"
            map_X_gradient.titre = "Gradient of " & map_operators.titre & " / dx" & absolute
            map_X_gradient.COMMENTAIRE = "The gradient of the " & map_operators.titre & " is calculated in the X direction according a " & grad_mode & " scheme."


            ' Incrementing before the call means the plot receives a 1-based step index out of
            ' N_Step_G.
            I_Step_G = I_Step_G + 1
            map_X_gradient.plot_operators(map2D, "X_GRAD____", Mode_echelle, colorbar_operators.name, BOUNDARYMIN, BOUNDARYMAX, Color.Black, LISSAGE, True, I_Step_G, N_Step_G)
            ' The map is redrawn, registered in listmap and made current, so the next operator's
            ' map replaces it as current.
            redraw(map_X_gradient)
            listmap.Add(map_X_gradient)
            currentmap = map_X_gradient
            If CB_operators_pergrain.Checked = True Then

                ' Averaging runs on map2D after the absolute step, so with absolute checked each
                ' grain shows the mean magnitude rather than a signed mean.
                Map1D = average_per_grain_1D(map2D)

                If CB_operators_custom_scale.Checked = True Then
                    BOUNDARYMIN = TB_operators_minval.Text
                    BOUNDARYMAX = TB_operators_maxval.Text
                Else
                    Dim moy_et As moy_ecartype = average1D(Map1D)
                    If CB_operators_absolute.Checked = True Then
                        BOUNDARYMIN = Math.Max(0, moy_et.moy - 2 * moy_et.ecartype)
                    Else
                        BOUNDARYMIN = moy_et.moy - 2 * moy_et.ecartype
                    End If
                    BOUNDARYMAX = moy_et.moy + 2 * moy_et.ecartype
                End If

                map_X_gradient_AV_GR.unite = map_operators.unite & " / µm"
                map_X_gradient_AV_GR.titre = "Gradient of " & map_operators.titre & " / dx, average in grains" & absolute
                map_X_gradient_AV_GR.COMMENTAIRE = "The gradient of the " & map_operators.titre & " is calculated in the X direction according a " & grad_mode & " scheme."
                I_Step_G = I_Step_G + 1
                ' Smoothing is 0 for per-grain maps.
                map_X_gradient_AV_GR.plot_operators(Map1D, "X_GRAD_AV_", Mode_echelle, colorbar_operators.name, BOUNDARYMIN, BOUNDARYMAX, Color.Black, 0, True, I_Step_G, N_Step_G)
                redraw(map_X_gradient_AV_GR)
                listmap.Add(map_X_gradient_AV_GR)
                currentmap = map_X_gradient_AV_GR
            End If

        End If

        If CB_operators_Y_gradient.Checked = True Then
            ' Same flow as the X gradient, using the Y step size.
            map2D = Table_2D_to_1D_single(Y_GRAD(data, grad_mode, lo_EBSD.stepY, Oper_frame_deriv))
            If CB_operators_absolute.Checked = True Then
                map2D = absolutevalue1D(map2D)
            End If
            If CB_operators_custom_scale.Checked = True Then
                BOUNDARYMIN = TB_operators_minval.Text
                BOUNDARYMAX = TB_operators_maxval.Text
            Else
                Dim moy_et As moy_ecartype = average1D(map2D)
                If CB_operators_absolute.Checked = True Then
                    BOUNDARYMIN = Math.Max(0, moy_et.moy - 2 * moy_et.ecartype)
                Else
                    BOUNDARYMIN = moy_et.moy - 2 * moy_et.ecartype
                End If

                BOUNDARYMAX = moy_et.moy + 2 * moy_et.ecartype
            End If
            map_Y_gradient.unite = map_operators.unite & " / µm"
            map_Y_gradient.titre = "Gradient of " & map_operators.titre & " / dy" & absolute
            map_Y_gradient.COMMENTAIRE = "The gradient of the " & map_operators.titre & " is calculated in the Y direction according a " & grad_mode & " scheme."
            I_Step_G = I_Step_G + 1
            map_Y_gradient.plot_operators(map2D, "Y_GRAD____", Mode_echelle, colorbar_operators.name, BOUNDARYMIN, BOUNDARYMAX, Color.Black, LISSAGE, True, I_Step_G, N_Step_G)
            redraw(map_Y_gradient)
            listmap.Add(map_Y_gradient)
            currentmap = map_Y_gradient
            If CB_operators_pergrain.Checked = True Then
                Map1D = average_per_grain_1D(map2D)
                If CB_operators_custom_scale.Checked = True Then
                    BOUNDARYMIN = TB_operators_minval.Text
                    BOUNDARYMAX = TB_operators_maxval.Text
                Else
                    Dim moy_et As moy_ecartype = average1D(Map1D)
                    If CB_operators_absolute.Checked = True Then
                        BOUNDARYMIN = Math.Max(0, moy_et.moy - 2 * moy_et.ecartype)
                    Else
                        BOUNDARYMIN = moy_et.moy - 2 * moy_et.ecartype
                    End If
                    BOUNDARYMAX = moy_et.moy + 2 * moy_et.ecartype
                End If
                map_Y_gradient_AV_GR.unite = map_operators.unite & " / µm"
                map_Y_gradient_AV_GR.titre = "Gradient of " & map_operators.titre & " / dy, average in grains" & absolute
                map_Y_gradient_AV_GR.COMMENTAIRE = "The gradient of the " & map_operators.titre & " is calculated in the Y direction according a " & grad_mode & " scheme."
                I_Step_G = I_Step_G + 1
                map_Y_gradient_AV_GR.plot_operators(Map1D, "Y_GRAD_AV_", Mode_echelle, colorbar_operators.name, BOUNDARYMIN, BOUNDARYMAX, Color.Black, 0, True, I_Step_G, N_Step_G)
                redraw(map_Y_gradient_AV_GR)
                listmap.Add(map_Y_gradient_AV_GR)
                currentmap = map_Y_gradient_AV_GR
            End If

        End If

        If CB_operators_laplacian.Checked = True Then
            ' Only stepX is passed, so the same step h is used in both directions, matching the
            ' formula written into COMMENTAIRE.
            map2D = Table_2D_to_1D_single(LAPLACIAN(data, lo_EBSD.stepX))
            If CB_operators_absolute.Checked = True Then
                map2D = absolutevalue1D(map2D)
            End If
            If CB_operators_custom_scale.Checked = True Then
                BOUNDARYMIN = TB_operators_minval.Text
                BOUNDARYMAX = TB_operators_maxval.Text
            Else
                Dim moy_et As moy_ecartype = average1D(map2D)
                If CB_operators_absolute.Checked = True Then
                    BOUNDARYMIN = Math.Max(0, moy_et.moy - 2 * moy_et.ecartype)
                Else
                    BOUNDARYMIN = moy_et.moy - 2 * moy_et.ecartype
                End If

                BOUNDARYMAX = moy_et.moy + 2 * moy_et.ecartype
            End If
            ' A second derivative, so the unit is the source unit per µm squared, built with the
            ' _2_sup suffix.
            map_laplacian.unite = map_operators.unite & " / µm" & _2_sup
            map_laplacian.titre = "Laplacian of " & map_operators.titre & absolute
            map_laplacian.COMMENTAIRE = "The Laplacian of the " & map_operators.titre & " is calculated: [ f(x-h,y) + f(x+h,y) + f(x,y-h) + f(x,y+h) - 4*f(x,y) ] / h" & _2_sup & " h being the step size of the map."
            I_Step_G = I_Step_G + 1
            map_laplacian.plot_operators(map2D, "LAPLACIAN_", Mode_echelle, colorbar_operators.name, BOUNDARYMIN, BOUNDARYMAX, Color.Black, LISSAGE, True, I_Step_G, N_Step_G)
            redraw(map_laplacian)
            listmap.Add(map_laplacian)
            currentmap = map_laplacian
            If CB_operators_pergrain.Checked = True Then
                Map1D = average_per_grain_1D(map2D)
                If CB_operators_custom_scale.Checked = True Then
                    BOUNDARYMIN = TB_operators_minval.Text
                    BOUNDARYMAX = TB_operators_maxval.Text
                Else
                    Dim moy_et As moy_ecartype = average1D(Map1D)
                    If CB_operators_absolute.Checked = True Then
                        BOUNDARYMIN = Math.Max(0, moy_et.moy - 2 * moy_et.ecartype)
                    Else
                        BOUNDARYMIN = moy_et.moy - 2 * moy_et.ecartype
                    End If
                    BOUNDARYMAX = moy_et.moy + 2 * moy_et.ecartype
                End If
                map_laplacian_AV_GR.unite = map_operators.unite & " / µm" & _2_sup
                map_laplacian_AV_GR.titre = "Laplacian of " & map_operators.titre & ", average in grains" & absolute
                map_laplacian_AV_GR.COMMENTAIRE = "The Laplacian of the " & map_operators.titre & " is calculated: [ f(x-h,y) + f(x+h,y) + f(x,y-h) + f(x,y+h) - 4*f(x,y) ] / h" & _2_sup & " h being the step size of the map."
                I_Step_G = I_Step_G + 1
                map_laplacian_AV_GR.plot_operators(Map1D, "LAPLAC_AV_", Mode_echelle, colorbar_operators.name, BOUNDARYMIN, BOUNDARYMAX, Color.Black, 0, True, I_Step_G, N_Step_G)
                redraw(map_laplacian_AV_GR)
                listmap.Add(map_laplacian_AV_GR)
                currentmap = map_laplacian_AV_GR
            End If

        End If


        ' The list view is rebuilt once after all maps have been added, not after each one.
        CreateMyListView()


        ' Counters are cleared so the next operation starts its progress count from zero, then
        ' fin_PGB is called.
        N_Step_G = 0
        I_Step_G = 0
        fin_PGB()
    End Sub

#Region "Coulour frame and colour Scale"

    ''' <summary>
    ''' The colour bar handoff goes through the shared fields lacolorbaractuelle and lacolorbar. The
    ''' first is set before the modal ShowDialog and the second is read only after it returns.
    ''' </summary>
    Private Sub btn_operator_colorbar_Click(sender As Object, e As EventArgs) Handles btn_operator_colorbar.Click

        lacolorbaractuelle = colorbar_operators
        Colorbars.ShowDialog()

        colorbar_operators = lacolorbar
        btn_operator_colorbar.BackgroundImage = colorbar_operators.Image_Colorbar_H
    End Sub

    Private Sub btn_operators_bound_color_Click(sender As Object, e As EventArgs)
        ColorDialog1.ShowDialog()
        btn_tallaza_color_GND.BackColor = ColorDialog1.Color
    End Sub




    Private Sub frame_in_bleu_oper()

    End Sub

    ''' <summary>
    ''' Builds a per-grain average of the current map and, if requested, its per-grain variance over
    ''' average. The average map is left as currentmap and redrawn.
    ''' </summary>
    Private Sub btn_GRmap_Click(sender As Object, e As EventArgs) Handles btn_GRmap.Click

        ' Starts at 1 for the per-grain average map, plus one for each optional map.
        N_Step_G = 1
        I_Step_G = 0


        If CB_PERGRAIN_VARsurMOY.Checked = True Then
            N_Step_G = N_Step_G + 1

        End If
        If CB_PERGRAIN_Morisita.Checked = True Then
            N_Step_G = N_Step_G + 1

        End If

        ' Grain detection can leave a different map in currentmap, so the viewed map is saved and
        ' then restored and redrawn. The per-grain result is therefore built from the map the user
        ' was viewing.
        If IsNothing(GrSize) Then
            Dim MAP_previously_awaited As New MAP

            MAP_previously_awaited = currentmap


            Dim GD As New Grain_Detection()
            N_Step_G = N_Step_G + 5


            I_Step_G = 0


            GD.detectgr(False, True, False, True)

            currentmap = MAP_previously_awaited
            redraw(currentmap)

        End If


        ' Copies the current map's values into an NbpixX by NbpixY array, the input for both
        ' per-grain routines below.
        Dim data(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Single


        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1

                data(i, j) = currentmap.lesdonneesdelamap(i, j)
            Next
        Next


        Dim Map1D((lo_EBSD.NbpixX * lo_EBSD.NbpixY) - 1) As Single


        Map1D = average_per_grain_2D_to_1D(data)

        ' Removes the previous per-grain map before the field is replaced, as in
        ' calculate_operators.
        listmap.Remove(map_pergrain)
        map_pergrain = New MAP
        ' Names shorter than 10 characters are padded with spaces to exactly 10; for example, "GR"
        ' becomes "GR" plus 8 spaces. Longer names are kept as typed, and "_" is appended when
        ' plotting.
        Dim NAMEMAP As String = TB_GR_map_name.Text

        If NAMEMAP.Length < 10 Then

            For i = 1 To 10 - NAMEMAP.Length

                NAMEMAP = NAMEMAP & " "

            Next


        End If
        map_pergrain.titre = currentmap.titre & " < per grain >"
        Dim bound_max, bound_min As Single
        ' Custom bounds use CSng, which throws on text that is not numeric.
        If CB_Custom_Scale_GRmap.Checked = True Then

            bound_max = CSng(TB_max_GRmap.Text)
            bound_min = CSng(TB_min_GRmap.Text)
        Else

            Dim moy_et As moy_ecartype

            moy_et = average1D(Map1D)

            ' The lower bound is clamped at zero only when the data has no negative values. For
            ' example, a mean of 2 and a deviation of 3 on non-negative data give 0 to 8 instead
            ' of -4 to 8.
            If Minifromarray1D(Map1D) >= 0 Then
                bound_min = Math.Max(0, moy_et.moy - 2 * moy_et.ecartype)
            Else
                bound_min = moy_et.moy - 2 * moy_et.ecartype
            End If
            bound_max = moy_et.moy + 2 * moy_et.ecartype
        End If
        I_Step_G = I_Step_G + 1

        ' The colour scale follows the sign of the lower bound: "Jet" when it is not negative,
        ' otherwise "Jetposneg", which covers negative values.
        If bound_min >= 0 Then


            map_pergrain.plotlacartePERGRAIN(Map1D, NAMEMAP & "_", bound_min, bound_max, "Jet", Color.Black, True, I_Step_G, N_Step_G)
        Else

            map_pergrain.plotlacartePERGRAIN(Map1D, NAMEMAP & "_", bound_min, bound_max, "Jetposneg", Color.Black, True, I_Step_G, N_Step_G)

        End If

        map_pergrain.unite = currentmap.unite

        ' Removing again before Add keeps a single entry of this map in listmap.
        listmap.Remove(map_pergrain)
        listmap.Add(map_pergrain)


        If CB_PERGRAIN_VARsurMOY.Checked = True Then


            ' Reuses the same copied data, replacing Map1D with the per-grain variance over
            ' average.
            Map1D = varianc_over_average_per_grain_2D_to_1D(data)
            listmap.Remove(map_variance_oavr_moy)
            map_variance_oavr_moy = New MAP
            ' The name prefix gets "Var/Aver" appended before the same padding to 10 characters.
            NAMEMAP = TB_GR_map_name.Text & "Var/Aver"

            If NAMEMAP.Length < 10 Then

                For i = 1 To 10 - NAMEMAP.Length

                    NAMEMAP = NAMEMAP & " "

                Next


            End If
            map_variance_oavr_moy.titre = currentmap.titre & " |Variance over Average < per grain >"

            If CB_Custom_Scale_GRmap.Checked = True Then

                bound_max = CSng(TB_max_GRmap.Text)
                bound_min = CSng(TB_min_GRmap.Text)
            Else

                Dim moy_et As moy_ecartype

                moy_et = average1D(Map1D)

                If Minifromarray1D(Map1D) >= 0 Then
                    bound_min = Math.Max(0, moy_et.moy - 2 * moy_et.ecartype)
                Else
                    bound_min = moy_et.moy - 2 * moy_et.ecartype
                End If
                bound_max = moy_et.moy + 2 * moy_et.ecartype
            End If
            I_Step_G = I_Step_G + 1

            If bound_min >= 0 Then


                map_variance_oavr_moy.plotlacartePERGRAIN(Map1D, NAMEMAP & "_", bound_min, bound_max, "Jet", Color.Black, True, I_Step_G, N_Step_G)
            Else

                map_variance_oavr_moy.plotlacartePERGRAIN(Map1D, NAMEMAP & "_", bound_min, bound_max, "Jetposneg", Color.Black, True, I_Step_G, N_Step_G)

            End If

            map_variance_oavr_moy.unite = currentmap.unite

            listmap.Remove(map_variance_oavr_moy)
            listmap.Add(map_variance_oavr_moy)
        End If

        If CB_PERGRAIN_Morisita.Checked = True Then

        End If


        ' The per-grain average becomes current even when the variance map was plotted after it.
        CreateMyListView()
        currentmap = map_pergrain
        redraw(currentmap)


        N_Step_G = 0
        I_Step_G = 0
        fin_PGB()
    End Sub

    ''' <summary>
    ''' Same handoff through lacolorbaractuelle and lacolorbar as the operators colour bar, but
    ''' stored in colorbar_grmap.
    ''' </summary>
    Private Sub btn_colorbar_GRmap_Click(sender As Object, e As EventArgs) Handles btn_colorbar_GRmap.Click
        lacolorbaractuelle = colorbar_grmap
        Colorbars.ShowDialog()

        colorbar_grmap = lacolorbar
        btn_colorbar_GRmap.BackgroundImage = colorbar_grmap.Image_Colorbar_H
    End Sub

    ''' <summary>
    ''' The custom min and max fields are editable only while custom scale is checked.
    ''' </summary>
    Private Sub CB_Custom_Scale_GRmap_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Custom_Scale_GRmap.CheckedChanged
        If CB_Custom_Scale_GRmap.Checked Then
            Panel_custom_scale_GRmap.Enabled = True
        Else
            Panel_custom_scale_GRmap.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Handles both radio buttons. Transparent gives a colour with zero alpha; otherwise the colour
    ''' last chosen in ColorDialog1 is used, and that dialog is shared with other pickers on this
    ''' form.
    ''' </summary>
    Private Sub RB_non_index_transparent_CheckedChanged(sender As Object, e As EventArgs) Handles RB_non_index_transparent.CheckedChanged, RB_non_index_BC.CheckedChanged

        If RB_non_index_transparent.Checked = True Then

            Couleur_non_indexed = System.Drawing.Color.FromArgb(0, 0, 0, 0)

        Else

            Couleur_non_indexed = ColorDialog1.Color

        End If


    End Sub


#End Region


#Region "EBSD_op"

    ''' <summary>
    ''' Folds or unfolds the GR map panel using its stored size.
    ''' </summary>
    Private Sub lbl_EBSD_GR_map_Click(sender As Object, e As EventArgs) Handles lbl_EBSD_GR_map.Click
        repli_Petit_Panel(Panel_EBSD_GR_map, Panel_EBSD_GR_map_taille)
    End Sub

    ''' <summary>
    ''' Runs on every change of the button, checking or unchecking, and sets the direction to (0, 0,
    ''' 1) without testing Checked. The two handlers below do the same for Y and X.
    ''' </summary>
    Private Sub RB_local_IPF_Z_CheckedChanged(sender As Object, e As EventArgs) Handles RB_local_IPF_Z.CheckedChanged

        NUD_local_IPF_X.Value = 0
        NUD_local_IPF_Y.Value = 0
        NUD_local_IPF_Z.Value = 1
    End Sub

    Private Sub RB_local_IPF_Y_CheckedChanged(sender As Object, e As EventArgs) Handles RB_local_IPF_Y.CheckedChanged
        NUD_local_IPF_X.Value = 0
        NUD_local_IPF_Y.Value = 1
        NUD_local_IPF_Z.Value = 0
    End Sub

    Private Sub RB_local_IPF_X_CheckedChanged(sender As Object, e As EventArgs) Handles RB_local_IPF_X.CheckedChanged
        NUD_local_IPF_X.Value = 1
        NUD_local_IPF_Y.Value = 0
        NUD_local_IPF_Z.Value = 0
    End Sub


    ''' <summary>
    ''' Runs cell detection with a five-step progress total, then clears both counters.
    ''' </summary>
    Private Sub btn_cellule_size_Click(sender As Object, e As EventArgs) Handles btn_cellule_size.Click

        Dim GD As New Grain_Detection()
        N_Step_G = 5
        I_Step_G = 0


        GD.detectcell(False, False, False)

        N_Step_G = 0
        I_Step_G = 0


    End Sub




    ''' <summary>
    ''' Folds or unfolds the cell size panel using its stored size.
    ''' </summary>
    Private Sub lbl_EBSD_cellule_size_Click(sender As Object, e As EventArgs) Handles lbl_EBSD_cellule_size.Click
        repli_Petit_Panel(Panel_EBSD_cellule_size, Panel_EBSD_cellule_size_Taille)
    End Sub


    Private Sub CB_name_date_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub Panel43_SizeChanged(sender As Object, e As EventArgs) Handles Panel43.SizeChanged

    End Sub





    ''' <summary>
    ''' The phase colour button and phase threshold can be used only while phase boundary colouring
    ''' is checked.
    ''' </summary>
    Private Sub CB_colorbound_phase_CheckedChanged(sender As Object, e As EventArgs) Handles CB_colorbound_phase.CheckedChanged
        If CB_colorbound_phase.Checked = True Then
            btn_color_phase.Enabled = True
            NUD_Th_phase.Enabled = True
        Else
            btn_color_phase.Enabled = False
            NUD_Th_phase.Enabled = False
        End If
    End Sub

    Private Sub btn_KAM_Click(sender As Object, e As EventArgs) Handles btn_KAM.Click
        ' Passes the KAM size and the minimum and maximum values from the three numeric boxes
        ' straight to the routine.
        kam_de_merde(NUD_KAM_size.Value, NUD_KAM_min_deso.Value, NUD_KAM_max_deso.Value)
    End Sub
#End Region


End Class
