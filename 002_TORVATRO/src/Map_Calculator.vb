Public Class Map_Calculator
    Dim system_dir As String = System.Environment.SystemDirectory
    Dim torvatro_dir As String = Application.StartupPath

    Private Sub Map_Calculator_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Colorbar
        colorbar_custommap = Get_Colorbars_Structure(300, 100, "TORVATRO_EXT", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
        btn_custommap_colorbar.BackgroundImage = colorbar_custommap.Image_Colorbar_H
        btn_custommap_colorbar.BackgroundImageLayout = ImageLayout.Stretch

        'Refresh the treeview of quantities available for formula
        treeviewrefresh_calculator()
    End Sub

    Private Sub btn_map_calculator_Click(sender As Object, e As EventArgs) Handles btn_map_calculator.Click
        evaluate_expression()
    End Sub

    Private Sub btn_acos_Click(sender As Object, e As EventArgs) Handles btn_acos.Click
        TB_function.Paste(" acos() ")
    End Sub

    Private Sub btn_plus_Click(sender As Object, e As EventArgs) Handles btn_plus.Click
        TB_function.Paste(" + ")
    End Sub

    Private Sub btn_moins_Click(sender As Object, e As EventArgs) Handles btn_moins.Click
        TB_function.Paste(" - ")
    End Sub

    Private Sub btn_fois_Click(sender As Object, e As EventArgs) Handles btn_fois.Click
        TB_function.Paste(" * ")
    End Sub

    Private Sub btn_par2_Click(sender As Object, e As EventArgs) Handles btn_par2.Click
        TB_function.Paste(") ")
    End Sub

    Private Sub btn_par1_Click(sender As Object, e As EventArgs) Handles btn_par1.Click
        TB_function.Paste(" (")
    End Sub

    Private Sub btn_ln_Click(sender As Object, e As EventArgs) Handles btn_ln.Click
        ' Math.Log with one argument is the natural logarithm, so the "ln" button pastes Log.
        TB_function.Paste(" Log() ")
    End Sub

    Private Sub btn_sqrt_Click(sender As Object, e As EventArgs) Handles btn_sqrt.Click
        ' The square root is written as a power of 1/2.
        TB_function.Paste(" ()^(0.5) ")
    End Sub

    Private Sub tbn_carre_Click(sender As Object, e As EventArgs) Handles tbn_carre.Click
        TB_function.Paste("^2 ")
    End Sub

    Private Sub btn_cube_Click(sender As Object, e As EventArgs) Handles btn_cube.Click
        TB_function.Paste("^3 ")
    End Sub

    Private Sub btn_exp_Click(sender As Object, e As EventArgs) Handles btn_exp.Click
        TB_function.Paste("^ ")
    End Sub

    Private Sub btn_log_Click(sender As Object, e As EventArgs) Handles btn_log.Click
        TB_function.Paste(" Log10{} ")
    End Sub

    Private Sub btn_tan_Click(sender As Object, e As EventArgs) Handles btn_tan.Click
        TB_function.Paste(" tan() ")
    End Sub

    Private Sub tbn_atan_Click(sender As Object, e As EventArgs) Handles tbn_atan.Click
        TB_function.Paste(" atan() ")
    End Sub

    Private Sub tbn_sin_Click(sender As Object, e As EventArgs) Handles tbn_sin.Click
        TB_function.Paste(" sin() ")
    End Sub

    Private Sub btn_asin_Click(sender As Object, e As EventArgs) Handles btn_asin.Click
        TB_function.Paste(" asin() ")
    End Sub

    Private Sub btn_cos_Click(sender As Object, e As EventArgs) Handles btn_cos.Click
        TB_function.Paste(" cos() ")
    End Sub

    Private Sub btn_div_Click(sender As Object, e As EventArgs) Handles btn_div.Click
        TB_function.Paste(" / ")
    End Sub

    Public Sub treeviewrefresh_calculator()
        TreeView_map_calculator.Nodes.Clear()
        For Each thismap In listmap
            ' Maps whose nommap contains any of these substrings are not offered as quantities.
            If thismap.nommap.IndexOf("All Euler") < 0 AndAlso thismap.nommap.IndexOf("IPF") < 0 AndAlso thismap.nommap.IndexOf("BOUNDARIES") < 0 AndAlso thismap.nommap.IndexOf("C.S.L.") < 0 AndAlso thismap.nommap.IndexOf("COLOR_BOUN") < 0 AndAlso thismap.nommap.IndexOf("PAR_BOUNDA") < 0 Then
                ' The node text "titre [nommap]" must stay identical to the text rebuilt in the
                ' click handler, or clicks insert nothing.
                TreeView_map_calculator.Nodes.Add(thismap.titre + " [" + thismap.nommap + "]")
            End If
        Next
        TreeView_map_calculator.ExpandAll()
    End Sub

    Private Sub evaluate_expression()
        Dim ln10 = CSng(Math.Log10(100))

        'Setup Context and import the math. functions 

        Dim mycontext As New Flee.PublicTypes.ExpressionContext
        ' The formula is parsed with invariant culture, so the decimal separator is always "." in
        ' both typed numbers and substituted pixel values.
        mycontext.Options.ParseCulture = System.Globalization.CultureInfo.InvariantCulture
        mycontext.Imports.AddType(GetType(Math))
        ' There are two progress steps: computing the pixels, then plotting.
        N_Step_G = 2
        I_Step_G = 1

        Dim data_1D_result(lo_EBSD.NbpixX * lo_EBSD.NbpixY - 1) As Single
        'Progressbar for computing map
        Call debut_PGB("Custom Map Computing", I_Step_G, N_Step_G)

        Dim index As Single
        Dim local_formula As String
        Dim cpt_pixels_to_zero As Integer = 0

        For xpix = 0 To lo_EBSD.NbpixX - 1
            'Update progress bar
            Call active_PGB(xpix, (lo_EBSD.NbpixX - 1), I_Step_G, N_Step_G)

            For ypix = 0 To lo_EBSD.NbpixY - 1
                ' Pixels are stored row by row. With NbpixX = 100, xpix = 3 and ypix = 2 the index
                ' is 203.
                index = ypix * lo_EBSD.NbpixX + xpix
                'Read original formula ("local") and replace the quantities putting the proper value
                local_formula = TB_function.Text

                For Each thismap In listmap
                    ' Values are written with the invariant culture so that they match the
                    ' ParseCulture set on the context, whatever the Windows locale.
                    local_formula = Replace(local_formula, "[" + thismap.nommap + "]", thismap.lesdonneesdelamap(xpix, ypix).ToString(System.Globalization.CultureInfo.InvariantCulture))
                Next
                local_formula = replace_log10(local_formula)
                'Parse the string with the flee function
                Try
                    'Evaluate
                    Dim e As Flee.PublicTypes.IGenericExpression(Of Double) = mycontext.CompileGeneric(Of Double)(local_formula)
                    Dim result As Double = e.Evaluate()

                    ' CSng narrows the Double result. Results beyond the Single range become
                    ' infinity.
                    data_1D_result(index) = CSng(result)

                Catch ex1 As Flee.PublicTypes.ExpressionCompileException
                    'Message "la condition n'est pas correctement écrite, veuillez la corriger"
                    Call New MessageBox("Your formula is not correct, please check it", False, False, "info").ShowDialog()

                    'RAZ progress
                    N_Step_G = 0
                    I_Step_G = 0

                    'Progressbar for computing map
                    Call fin_PGB()
                    ' The first compile error ends the whole run. Nothing is added to listmap, and
                    ' map_usercustom keeps its previous value.
                    Exit Sub
                Catch ex2 As Exception 'Division by zero errors
                    ' Any other failure while compiling or evaluating a pixel stores 0 for it and
                    ' counts it for the message shown after the loops.
                    cpt_pixels_to_zero += 1
                    data_1D_result(index) = 0
                End Try
            Next
        Next

        'Display error message to user informing him that pixels values have been sent to zero
        If cpt_pixels_to_zero > 0 Then
            Dim reponse_message = New MessageBox(cpt_pixels_to_zero.ToString + " pixels could not be calculated, their values have been forced to zero", False, False, "info").ShowDialog()
            If reponse_message = Windows.Forms.DialogResult.Yes Or reponse_message = Windows.Forms.DialogResult.No Then

            End If
        End If

        'Progression bar : close
        If I_Step_G = N_Step_G Or N_Step_G = 0 Then Call fin_PGB()
        'remove the Mapuser_custom if it already exists (ie we are not creating it for the first time)
        listmap.Remove(map_usercustom)
        ' A new MAP is built on each run. The previous custom map was removed from listmap above,
        ' using the old reference.
        map_usercustom = New MAP

        'BUILDING THE RESULTING MAP
        'Create a custom map name except if the use entered one
        Dim mapname As String
        mapname = TB_map_name.Text

        'to have good spacing of elements in the treeview, the map name chosen by the user should be 10 characters or more.
        'if the name chosen by the user is shorter, we add spaces
        If mapname.Length < 10 Then
            ' The name is padded to 10 characters, so "Grain" gets 5 spaces. An underscore is
            ' appended when plotting.
            For i = 1 To 10 - mapname.Length
                mapname = mapname + " "
            Next
        End If

        'Fill some necessary parameters for the result map
        map_usercustom.titre = TB_function.Text

        'Get the boundaries of the scale either custom or automatic
        Dim Plot_max As Single
        Dim Plot_min As Single

        If CB_Custom_Scale_calculator.Checked Then
            ' The custom bounds are converted with the current culture, not the invariant one used
            ' for the formula. Text that is not a number ends the run with a message.
            Try
                Plot_max = CSng(TB_max.Text)
                Plot_min = CSng(TB_min.Text)
            Catch ex3 As InvalidCastException
                Call New MessageBox("The scale boundaries are not correct, please check them", False, False, "info").ShowDialog()

                'RAZ progress
                N_Step_G = 0
                I_Step_G = 0

                Call fin_PGB()
                Exit Sub
            End Try
        Else
            'Use mean+-2*ecarttype of the map as scale boundaries
            'Calculct mean and standard deviation of the map
            Dim moy_ecartype = average1D(data_1D_result)

            ' In automatic scale the bounds are mean ± 2 standard deviations. When every value is
            ' positive, the lower bound is held at 0. For example, mean 5 and deviation 3 give 0
            ' and 11.
            If Minifromarray1D(data_1D_result) > 0 Then
                Plot_min = Math.Max(0, moy_ecartype.moy - 2 * moy_ecartype.ecartype)
            Else
                Plot_min = moy_ecartype.moy - 2 * (moy_ecartype.ecartype)
            End If
            Plot_max = moy_ecartype.moy + 2 * moy_ecartype.ecartype
        End If

        'Plot the map
        I_Step_G = I_Step_G + 1
        ' A negative lower bound selects the "Jetposneg" colorbar, otherwise "Jet".
        If Plot_min >= 0 Then
            map_usercustom.plotlacarteUSERCUSTOM(data_1D_result, mapname + "_", Plot_min, Plot_max, "Jet", Color.Black, Convert.ToInt32(NUD_Size_Bound_custommap.Value), True, I_Step_G, N_Step_G)
        Else
            map_usercustom.plotlacarteUSERCUSTOM(data_1D_result, mapname + "_", Plot_min, Plot_max, "Jetposneg", Color.Black, Convert.ToInt32(NUD_Size_Bound_custommap.Value), True, I_Step_G, N_Step_G)
        End If
        map_usercustom.unite = ""
        'Add it to the list
        listmap.Remove(map_usercustom)
        listmap.Add(map_usercustom)
        ' The list view is rebuilt so that the new map appears in it.
        EBSD_Interface.CreateMyListView()

        'Set the current map to the map user custom
        currentmap = map_usercustom
        EBSD_Interface.redraw(currentmap)

        'RAZ progress
        N_Step_G = 0
        I_Step_G = 0

        'Progressbar for computing map
        Call fin_PGB()
    End Sub


    ''' <summary>
    ''' Rewrites each Log10{x} as Log(x)/Log(10). For example " 2* Log10{a} " becomes " 2*
    ''' Log(a)/Log(10) ". Every occurrence is rewritten, each only when it starts after
    ''' position 0. The log button pastes it with a leading space. The content may hold parentheses
    ''' but no "}".
    ''' </summary>
    Private Function replace_log10(ByVal entree As String) As String
        Dim result As String

        'detect if we have a Log10{..}, have to change it to Log(..)/Log(10)
        Dim index_log10 = entree.IndexOf("Log10{")

        If index_log10 > 0 Then
            Dim index_acc1 = entree.IndexOf("{", index_log10)
            Dim index_acc2 = entree.IndexOf("}", index_acc1)
            ' The 5 characters before "{" are "Log10" only when the brace directly follows it.
            Dim avant As String = entree.Substring(0, index_acc1 - 5)
            Dim apres As String = entree.Substring(Math.Min(index_acc2 + 1, entree.Length), entree.Length - index_acc2 - 1)
            Dim contenu As String = entree.Substring(index_acc1 + 1, index_acc2 - index_acc1 - 1)
            Dim contenu_modifie = "Log(" + contenu + ")" + "/" + "Log(10)"
            result = avant + contenu_modifie + replace_log10(apres)
        Else
            result = entree
        End If
        Return result
    End Function

    Private Sub TreeView_map_calculator_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView_map_calculator.NodeMouseClick
        For Each thismap In listmap
            ' Every map whose rebuilt text equals the node text inserts its [nommap] token.
            If (thismap.titre + " [" + thismap.nommap + "]") = e.Node.Text Then
                TB_function.Paste("[" + thismap.nommap + "]")
            End If
        Next
    End Sub

    Private Sub btn_RAZ_Click(sender As Object, e As EventArgs) Handles btn_RAZ.Click
        TB_function.Text = ""
    End Sub

    Private Sub CB_Custom_Scale_calculator_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Custom_Scale_calculator.CheckedChanged
        If CB_Custom_Scale_calculator.Checked = True Then
            Panel_custom_scale.Enabled = True
        Else
            Panel_custom_scale.Enabled = False
        End If
    End Sub

    Private Sub btn_custommap_colorbar_Click(sender As Object, e As EventArgs) Handles btn_custommap_colorbar.Click
        ' The colorbar dialog reads the current colorbar from lacolorbaractuelle and leaves its
        ' choice in lacolorbar.
        lacolorbaractuelle = colorbar_custommap
        Colorbars.ShowDialog()
        colorbar_custommap = lacolorbar
        btn_custommap_colorbar.BackgroundImage = colorbar_custommap.Image_Colorbar_H

    End Sub

    Private Sub btn_help_video_Click(sender As Object, e As EventArgs) Handles btn_help_video.Click
        System.Diagnostics.Process.Start("https://www.youtube.com/watch?v=PMg9SFYP0Jw")
    End Sub

    Private Sub btn_tallaza_color_custommap_Click(sender As Object, e As EventArgs) Handles btn_tallaza_color_custommap.Click
        Me.ColorDialog1.ShowDialog()
        btn_tallaza_color_custommap.BackColor = Me.ColorDialog1.Color
    End Sub

    Private Sub TreeView1_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs)
        If e.Node.Text <> "Basics" AndAlso e.Node.Text <> "Internal Disorientation" AndAlso e.Node.Text <> "On Grains" AndAlso e.Node.Text <> "Schmid Factor" AndAlso e.Node.Text <> "Properties" AndAlso e.Node.Text <> "G.N.D." AndAlso e.Node.Text <> "Disclinations" AndAlso e.Node.Text <> "Cross Correlation" Then
            If e.Node.ForeColor.Equals(Color.Gray) Then
                Dim reponse_message = New MessageBox("This quantities is not yet calculated, calculate it and press the refresh button list", False, False, "info").ShowDialog()
                If reponse_message = Windows.Forms.DialogResult.Yes Or reponse_message = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            Else
                TB_function.SelectionStart = TB_function.Text.Length + 1
                TB_function.Paste("[" + e.Node.Text + "]")
            End If
        End If
    End Sub
End Class
