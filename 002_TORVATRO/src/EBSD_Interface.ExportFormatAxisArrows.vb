' Handlers in this part of the form keep the EBSD option controls consistent with the loaded map.
' They reset the custom selection polygon, lay out and sync the IPF axis inputs, set export ranges
' from lo_EBSD's pixel and phase counts for the chosen format, enable scale panels, and collapse
' panels. They also build one arrow per selected map pixel from couleurIPFaxes and quiverX/quiverY
' for QUIVERaxis_graphics_AXIS. Most handlers read lo_EBSD, so several wrap their work in an empty
' Try to ignore errors raised before a map exists.
Imports System.Drawing.Imaging
Imports System.Windows.forms.DataVisualization.Charting

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One size record per collapsible panel, passed with its panel to repli_Petit_Panel by the
    ''' matching label click handler, so the value lives as long as the form.
    ''' </summary>
    Dim Panel_EBSD_internal_Taille As ModulepublicDeclarations.Taille
    Dim Panel_EBSD_trace_Taille As ModulepublicDeclarations.Taille
    Dim Panel_EBSD_unitcell_Taille As ModulepublicDeclarations.Taille

    '''''''''''custom selection for map
    Private Sub CB_parti_custom_shape_CheckedChanged(sender As Object, e As EventArgs) Handles CB_parti_custom_shape.CheckedChanged

        ' Toggling the custom shape in either direction discards the polygon: a one-element array,
        ' zero counted points and -1 for "no point being dragged". It then redraws both surfaces
        ' so the old outline disappears and always unchecks CB_Area.
        listpointcustomarea = New PointF(0) {}
        nbpointcustomarea = 0 'the min size is two point
        lenumpointbouge = -1
        PictureBox1.Refresh() 'update picture box
        Panel43.Refresh()
        CB_Area.Checked = False

    End Sub


    Private Sub CB_custom_change_phases_CheckedChanged(sender As Object, e As EventArgs) Handles CB_custom_change_phases.CheckedChanged
        ' Same polygon reset as the custom shape handler, but CB_Area is left untouched.
        listpointcustomarea = New PointF(0) {}
        nbpointcustomarea = 0 'the min size is two point
        lenumpointbouge = -1
        PictureBox1.Refresh() 'update picture box
        Panel43.Refresh()

    End Sub

    Private Sub NUD_IPF_1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_IPF_1.ValueChanged, NUD_IPF_2.ValueChanged, NUD_IPF_3.ValueChanged, NUD_BC_IPF_ratio.ValueChanged

        ' Also runs when NUD_BC_IPF_ratio changes, so the layout is re-evaluated then too. Only
        ' the triple 6,6,6 shifts the three boxes left and shows PB_diable; any other triple
        ' restores the default positions and hides it.
        If NUD_IPF_1.Value = 6 And NUD_IPF_2.Value = 6 And NUD_IPF_3.Value = 6 Then
            NUD_IPF_1.Location = New Size(22, 54)
            NUD_IPF_2.Location = New Size(78, 54)
            NUD_IPF_3.Location = New Size(134, 54)
            PB_diable.Visible = True
        Else
            NUD_IPF_1.Location = New Size(40, 54)
            NUD_IPF_2.Location = New Size(97, 54)
            NUD_IPF_3.Location = New Size(154, 54)
            PB_diable.Visible = False

        End If
        ' Only the unit triples 1,0,0, 0,1,0 and 0,0,1 select the x, y or z radio button; any
        ' other triple, such as 1,1,0, leaves the radio buttons as they were.
        If NUD_IPF_1.Value = 1 And NUD_IPF_2.Value = 0 And NUD_IPF_3.Value = 0 Then
            RB_IPF_y.Checked = False
            RB_IPF_z.Checked = False
            RB_IPF_x.Checked = True
        End If
        If NUD_IPF_1.Value = 0 And NUD_IPF_2.Value = 1 And NUD_IPF_3.Value = 0 Then
            RB_IPF_z.Checked = False
            RB_IPF_x.Checked = False
            RB_IPF_y.Checked = True
        End If
        If NUD_IPF_1.Value = 0 And NUD_IPF_2.Value = 0 And NUD_IPF_3.Value = 1 Then
            RB_IPF_y.Checked = False
            RB_IPF_x.Checked = False
            RB_IPF_z.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Minimum and Maximum are set before Value because Value must lie in range. With a map of
    ''' 40000 pixels the count box allows 1..40000 and starts at 40000. Any exception, such as no
    ''' map loaded yet, is swallowed and leaves the controls half set.
    ''' </summary>
    Private Sub RB_export_to_orli_CheckedChanged(sender As Object, e As EventArgs) Handles RB_export_to_orli.CheckedChanged


        Try
            If RB_export_to_orli.Checked = True Then
                NUD_export_nbor.Enabled = True
                NUD_export_nbor.Minimum = 1
                NUD_export_nbor.Maximum = lo_EBSD.nbpix
                NUD_export_nbor.Value = lo_EBSD.nbpix
                ' The phase selector is offered only for multi-phase maps; with Nbphase = 3 it
                ' allows 1..3, and with a single phase it stays disabled.
                If lo_EBSD.Nbphase > 1 Then

                    NUD_export_orli_phase.Enabled = True
                    NUD_export_orli_phase.Maximum = lo_EBSD.Nbphase
                    NUD_export_orli_phase.Minimum = 1

                Else

                    NUD_export_orli_phase.Enabled = False


                End If


            Else
                NUD_export_orli_phase.Enabled = False
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Grain export depends on GrSize from an earlier grain detection. Without it, a notice is
    ''' shown and the box stays checked with the grain count box untouched, whichever way the dialog
    ''' closes.
    ''' </summary>
    Private Sub CB_export_orli_grain_CheckedChanged(sender As Object, e As EventArgs) Handles CB_export_orli_grain.CheckedChanged
        If CB_export_orli_grain.Checked = True Then
            If GrSize Is Nothing Then
                Dim info = "Please perform a grain detection before"
                Dim result12 As DialogResult


                Dim tempMessageBox = New MessageBox(info, False, False, "info")

                result12 = tempMessageBox.ShowDialog()
                If result12 = System.Windows.Forms.DialogResult.Yes Then

                ElseIf result12 = Windows.Forms.DialogResult.No Then

                Else

                    Return
                End If
            Else
                ' The grain count range runs from 1 to nbgrain and starts at the full count.
                NUD_export_nbgrain.Minimum = 1
                NUD_export_nbgrain.Maximum = nbgrain
                NUD_export_nbgrain.Value = nbgrain
                NUD_export_nbgrain.Enabled = True
            End If
        Else
            ' Unchecking only disables the grain count box; its range and value stay as last set.
            NUD_export_nbgrain.Enabled = False


        End If
    End Sub

    ''' <summary>
    ''' The four GND limit boxes are enabled and disabled together, following the checkbox.
    ''' </summary>
    Private Sub CB_GND_custom_scale_CheckedChanged(sender As Object, e As EventArgs) Handles CB_GND_custom_scale.CheckedChanged
        If CB_GND_custom_scale.Checked = True Then
            TB_gnd_aij_min.Enabled = True
            TB_gnd_aij_max.Enabled = True
            TB_gnd_nor_min.Enabled = True
            TB_gnd_nor_max.Enabled = True
        Else
            TB_gnd_aij_min.Enabled = False
            TB_gnd_aij_max.Enabled = False
            TB_gnd_nor_min.Enabled = False
            TB_gnd_nor_max.Enabled = False

        End If
    End Sub

    Private Sub CB_DCL_custom_scale_CheckedChanged(sender As Object, e As EventArgs) Handles CB_DCL_custom_scale.CheckedChanged
        If CB_DCL_custom_scale.Checked = True Then
            Panel_DCL_SCALE.Enabled = True
        Else
            Panel_DCL_SCALE.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Each label click passes its panel and that panel's size record to repli_Petit_Panel.
    ''' </summary>
    Private Sub lbl_EBSD_internal_Click(sender As Object, e As EventArgs) Handles lbl_EBSD_internal.Click
        repli_Petit_Panel(Panel_EBSD_Internal, Panel_EBSD_internal_Taille)
    End Sub

    Private Sub lbl_EBSD_trace_Click(sender As Object, e As EventArgs) Handles lbl_EBSD_trace.Click
        repli_Petit_Panel(Panel_EBSD_trace, Panel_EBSD_trace_Taille)
    End Sub

    Private Sub lbl_EBSD_unitcell_Click(sender As Object, e As EventArgs) Handles lbl_EBSD_unitcell.Click
        repli_Petit_Panel(Panel_EBSD_unitcell, Panel_EBSD_unitcell_Taille)
    End Sub

    ''' <summary>
    ''' The handler runs on both check and uncheck. The pixel count box is always disabled here but
    ''' still reset to the full pixel count, while the grain export option is disabled only while
    ''' CTF is selected.
    ''' </summary>
    Private Sub RB_export_to_ctf_CheckedChanged(sender As Object, e As EventArgs) Handles RB_export_to_ctf.CheckedChanged
        Try
            NUD_export_nbor.Enabled = False
            NUD_export_nbor.Minimum = 1
            NUD_export_nbor.Maximum = lo_EBSD.nbpix
            NUD_export_nbor.Value = lo_EBSD.nbpix

            If RB_export_to_ctf.Checked = True Then
                CB_export_orli_grain.Enabled = False
            Else
                CB_export_orli_grain.Enabled = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same range and phase setup as the ORLI handler, applied when the h5 export is selected.
    ''' </summary>
    Private Sub RB_export_to_h5atex_CheckedChanged(sender As Object, e As EventArgs) Handles RB_export_to_h5atex.CheckedChanged
        Try


            If RB_export_to_h5atex.Checked = True Then
                NUD_export_nbor.Enabled = True
                NUD_export_nbor.Minimum = 1
                NUD_export_nbor.Maximum = lo_EBSD.nbpix
                NUD_export_nbor.Value = lo_EBSD.nbpix
                If lo_EBSD.Nbphase > 1 Then

                    NUD_export_orli_phase.Enabled = True
                    NUD_export_orli_phase.Maximum = lo_EBSD.Nbphase
                    NUD_export_orli_phase.Minimum = 1

                Else

                    NUD_export_orli_phase.Enabled = False


                End If


            Else
                NUD_export_orli_phase.Enabled = False
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same range and phase setup as the ORLI handler, applied when the smt export is selected.
    ''' </summary>
    Private Sub RB_export_to_smt_CheckedChanged(sender As Object, e As EventArgs) Handles RB_export_to_smt.CheckedChanged
        Try


            If RB_export_to_smt.Checked = True Then
                NUD_export_nbor.Enabled = True
                NUD_export_nbor.Minimum = 1
                NUD_export_nbor.Maximum = lo_EBSD.nbpix
                NUD_export_nbor.Value = lo_EBSD.nbpix
                If lo_EBSD.Nbphase > 1 Then

                    NUD_export_orli_phase.Enabled = True
                    NUD_export_orli_phase.Maximum = lo_EBSD.Nbphase
                    NUD_export_orli_phase.Minimum = 1

                Else

                    NUD_export_orli_phase.Enabled = False


                End If


            Else
                NUD_export_orli_phase.Enabled = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same range and phase setup as the ORLI handler, applied when the text export is selected.
    ''' </summary>
    Private Sub RB_export_to_txt_CheckedChanged(sender As Object, e As EventArgs) Handles RB_export_to_txt.CheckedChanged
        Try


            If RB_export_to_txt.Checked = True Then
                NUD_export_nbor.Enabled = True
                NUD_export_nbor.Minimum = 1
                NUD_export_nbor.Maximum = lo_EBSD.nbpix
                NUD_export_nbor.Value = lo_EBSD.nbpix
                If lo_EBSD.Nbphase > 1 Then

                    NUD_export_orli_phase.Enabled = True
                    NUD_export_orli_phase.Maximum = lo_EBSD.Nbphase
                    NUD_export_orli_phase.Minimum = 1

                Else

                    NUD_export_orli_phase.Enabled = False


                End If


            Else
                NUD_export_orli_phase.Enabled = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The custom trace panel is enabled only while the checkbox is checked.
    ''' </summary>
    Private Sub cb_trace_custom_phase_CheckedChanged(sender As Object, e As EventArgs) Handles cb_trace_custom_phase.CheckedChanged
        If cb_trace_custom_phase.Checked = True Then
            Panel_custom_trace.Enabled = True
        Else
            Panel_custom_trace.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' The three lists grow in step, one entry per accepted pixel, so index i of positions, vectors
    ''' and colours describe the same arrow. The method returns without drawing when no IPF colour
    ''' table exists.
    ''' </summary>
    Private Sub plot_deso_axis_as_arrows(ByVal legraphics As Graphics, ByVal Xini As Single, ByVal Yini As Single, ByVal scale As Integer)

        If couleurIPFaxes Is Nothing Then
            Return
        End If
        Dim posIPF_axes As New List(Of PointF)
        Dim LesVecteurs As New List(Of PointF)
        Dim lacouleurdeslfleches As New List(Of Color)

        '' 1. faut setup la couleurs en fonction de l'IPF choisi
        Dim taillemin As Single
        ' The map pixel size in image units comes from the image's larger side. For example, an
        ' 800 by 400 image with NbpixX = 200 gives 4, and layer_scale 1.5 then gives 6.
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            taillemin = (PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX)
        Else
            taillemin = (PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY)

        End If

        taillemin = taillemin * layer_scale
        ' The default arrow length is three pixel sizes, held as an Integer, so 6 * 3 = 18. With
        ' the custom option and a box value of 5 it becomes 30.
        Dim multiplecteur As Integer = taillemin * 3
        If RB_axis_lenght_custom.Checked = True Then
            multiplecteur = Convert.ToSingle(NUD_arrows_axes_lenght.Value) * taillemin
        End If

        Dim numpos = -1
        For y = 0 To lo_EBSD.NbpixY - 1

            For x = 0 To lo_EBSD.NbpixX - 1
                numpos += 1

                ' A pixel is drawn when its phase equals the chosen phase number or when all
                ' phases are requested; VB's Or evaluates both sides every time.
                If lo_EBSD.Phase(x, y) = Convert.ToSingle(NUD_ph_deso_axes_IPF.Value) Or CB_all_phase_internal_axes_deso.Checked = True Then

                    Dim lacouleur As Color = couleurIPFaxes(x, y)
                    If combo_arrows_axes_color.SelectedItem = "Custom Color..." Then

                        ' Only this arrow takes the custom colour; the stored IPF colours in
                        ' couleurIPFaxes are kept for later calls.
                        lacouleur = ColorDialog_proj_axis.Color
                    End If

                    ' position du carré

                    Dim lapos As PointF
                    ' The arrow base sits at the pixel centre, so x = 2 with size 6 gives 15.
                    lapos.X = (x + 0.5) * taillemin
                    lapos.Y = (y + 0.5) * taillemin


                    posIPF_axes.Add(lapos)

                    ' position de la fleche
                    lapos.X = quiverX(x, y) * multiplecteur
                    lapos.Y = quiverY(x, y) * multiplecteur
                    LesVecteurs.Add(lapos)

                    'couleur du carré IPF
                    lacouleurdeslfleches.Add(lacouleur)

                End If


            Next
        Next

        ' Drawing goes to layer_desoaxis.legraphic with the given origin and layer_scale; the
        ' legraphics argument is not passed on.
        Call QUIVERaxis_graphics_AXIS(posIPF_axes, "cartesien", LesVecteurs, lacouleurdeslfleches, layer_desoaxis.legraphic, Xini, Yini, layer_scale)



    End Sub


    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
    End Sub

    ''' <summary>
    ''' The orientation relationship window opens only for maps with at least two phases; otherwise
    ''' a notice is shown and nothing else happens, whatever the dialog returns.
    ''' </summary>
    Private Sub btn_OR_Click(sender As Object, e As EventArgs) Handles btn_OR.Click
        If lo_EBSD.Nbphase > 1 Then


            EBSD_Orientation_Relationship.Show()
        Else
            Dim info = "You need a map With at least 2 phases To open the orientation relationship Module"
            Dim result12 As DialogResult


            Dim tempMessageBox = New MessageBox(info, False, False, "info")

            result12 = tempMessageBox.ShowDialog()
            If result12 = System.Windows.Forms.DialogResult.Yes Then

            ElseIf result12 = Windows.Forms.DialogResult.No Then

            Else

                Return
            End If
        End If
    End Sub

    ''' <summary>
    ''' Slots 1 to 3 reset their filter to the first list item and a 0..100 range; any other number
    ''' changes nothing.
    ''' </summary>
    Private Sub initslider(lenum As Integer)


        Select Case lenum
            Case 1
                CB_Parti_1.SelectedItem = CB_Parti_1.Items(0)
                NUD_Parti_min_1.Value = 0
                NUD_Parti_max_1.Value = 100
            Case 2
                CB_Parti_2.SelectedItem = CB_Parti_2.Items(0)
                NUD_Parti_min_2.Value = 0
                NUD_Parti_max_2.Value = 100
            Case 3
                CB_Parti_3.SelectedItem = CB_Parti_3.Items(0)
                NUD_Parti_min_3.Value = 0
                NUD_Parti_max_3.Value = 100
        End Select

    End Sub

    ''' <summary>
    ''' The function returns the selected map's data range as X = min and Y = max. With no selection
    ''' it returns 0..100, and when no map name matches it returns -99..-99. If several maps match,
    ''' the last one wins. A swallowed exception returns whatever was already set, or 0,0.
    ''' </summary>
    Private Function findminmax_parti(ByRef lacb As ComboBox) As PointF
        Try
            Dim lemax As Single = -99
            Dim lemin As Single = -99
            If lacb.SelectedItem Is Nothing Then
                findminmax_parti.X = 0
                findminmax_parti.Y = 100

                Return findminmax_parti
            End If
            For Each lamap As MAP In listmap


                If lamap.nommap = lacb.SelectedItem Then

                    lemin = Minifromarray(lamap.lesdonneesdelamap)
                    lemax = Maxifromarray(lamap.lesdonneesdelamap)
                    ' The phase map is matched by its exact padded name, and its lower bound is
                    ' forced to 1 whatever the data minimum is.
                    If lamap.nommap = "PHASES    " Then
                        lemin = 1
                    End If

                End If
            Next

            findminmax_parti.X = lemin
            findminmax_parti.Y = lemax
        Catch ex As Exception

        End Try
    End Function

End Class
