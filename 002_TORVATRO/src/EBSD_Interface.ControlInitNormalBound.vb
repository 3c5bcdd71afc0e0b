' Loads and saves the EBSD display and export options as an XML file in the user folder, sets up
' the form's controls from the loaded map, applies the superimposition transparency, and builds
' the layer of boundary-normal arrows. Options are read and written through helpers picked by
' control type, with the controls in the same order in both directions. initcontrol_EBSD takes its
' limits from lo_EBSD (pixel counts, phase count, largest maxdeso) and applies defaults only while
' report_EBSD has no window handle. normalbound fills lesangles and lecouple from igrain, draws
' into a new Layer_normale at the top of listlayer, and resets layer_scale after using it.
Imports System.Xml.Serialization
Imports LiveCharts.Wpf
Imports System.Drawing.Drawing2D
Imports Accord.Math
Imports Accord.Math.Matrix
Imports Accord.Video.FFMPEG
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Data.SqlClient
Imports System.Xml
Imports LiveCharts.Dtos
Imports System.Text
Imports System.Windows.Media.Media3D
Imports System.Windows
Imports LiveCharts

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Name of the selected frame option; initcontrol_EBSD sets it to "6_XG_YB_ZS" along with that
    ''' button's image.
    ''' </summary>
    Dim Oper_frame_deriv As String

    ''' <summary>
    ''' Reads the whole options file into one string, then hands that string to a reader helper for
    ''' each control, chosen by the control's type. StreamReader throws if the file does not exist.
    ''' </summary>
    Private Sub initcontrol_EBSD_options()
        ' Same path as in Save_control_EBSD_options; change both together.
        Dim folder_user = mypath & "\user\EBSD_Options.xml"
        Dim reader = New StreamReader(folder_user)
        Dim text = reader.ReadToEnd()
        ' Controls are read in the same order Save_control_EBSD_options writes them: plotting
        ' options first, then legend, length scale and map options.
        read_xml_balise_RB(Me.RB_non_index_color, text)
        read_xml_balise_RB(Me.RB_non_index_transparent, text)
        read_xml_balise_RB(Me.RB_non_index_BC, text)
        read_xml_balise_btn_color(Me.btn_show_unindexed, text)

        read_xml_balise_NUD(Me.NUD_Size_Bound_Global, text)
        read_xml_balise_CB(Me.CB_show_legende, text)
        read_xml_balise_CB(Me.CB_legende_titre, text)
        read_xml_balise_CB(Me.CB_legende_Info, text)
        read_xml_balise_CB(Me.CB_legende_colorbar, text)
        read_xml_balise_CB(Me.CB_add_distribution, text)
        read_xml_balise_btn_color(Me.btn_legende_color, text)
        read_xml_balise_NUD(Me.NUD_legende_titre_font, text)
        read_xml_balise_NUD(Me.NUD_legende_info_font, text)
        read_xml_balise_NUD(Me.NUD_legende_colorbar_font, text)
        read_xml_balise_RB(Me.RB_distrib_curves, text)
        read_xml_balise_RB(Me.RB_distrib_histo, text)
        read_xml_balise_CB(Me.CB_legende_shadow, text)
        read_xml_balise_RB(Me.RB_Orient_Scale_AUTO, text)
        read_xml_balise_RB(Me.RB_Orient_Scale_HORI, text)
        read_xml_balise_RB(Me.RB_Orient_Scale_VERT, text)
        read_xml_balise_RB(Me.RB_sci_E, text)
        read_xml_balise_RB(Me.RB_sci_X10, text)

        read_xml_balise_RB(Me.RB_classic_legende, text)
        read_xml_balise_RB(Me.RB_grid_legende, text)
        read_xml_balise_RB(Me.RB_no_legende, text)
        read_xml_balise_NUD(Me.NUD_legende_scale_font, text)
        read_xml_balise_TB(Me.TB_Grid_Step, text)

        read_xml_balise_CB(Me.CB_Map_Only, text)
        read_xml_balise_NUD(Me.NUD_min_reso_map, text)
        read_xml_balise_CB(Me.CB_name_date, text)
        read_xml_balise_CB(Me.CB_logo, text)


        read_xml_balise_CB(Me.CB_dark_background, text)

        ' The reader is closed only after every control has been read, since all the helpers work
        ' on the single text string.
        reader.Close()
    End Sub

    ''' <summary>
    ''' Writes the options file, then shows a modal confirmation built with the project's own
    ''' MessageBox dialog type.
    ''' </summary>
    Private Sub btn_save_ebsd_options_Click(sender As Object, e As EventArgs) Handles btn_save_ebsd_options.Click
        Save_control_EBSD_options()
        Dim text As String = "The settings have been saved"
        Dim msg As MessageBox
        msg = New MessageBox(text, False, False, "succes")
        Dim DialogResult = msg.ShowDialog()
        If DialogResult = Windows.Forms.DialogResult.Yes Then
        End If
        If DialogResult = Windows.Forms.DialogResult.No Then
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds the whole document as one string and overwrites the file. key is the nesting level
    ''' given to every helper. It goes up after an opening tag and down before the matching closing
    ''' tag, so each pair shares a level: EBSD_Options 0, Plotting_Options 1, its controls 2, Legend
    ''' 2, legend controls 3, back down to /EBSD_Options at 0.
    ''' </summary>
    Private Sub Save_control_EBSD_options()
        Dim folder_user = mypath & "\user\EBSD_Options.xml"
        Dim writer As New StreamWriter(folder_user)
        Dim key As Integer = 0
        ' Chr(34) supplies the double quotes around the attribute values of the XML declaration.
        Dim text As String = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "UTF-8" & Chr(34) & "?>" & vbCrLf
        text &= write_xml_balise("EBSD_Options", key)
        key += 1
        text &= write_xml_balise("Plotting_Options", key)
        key += 1
        text &= write_xml_balise_RB(Me.RB_non_index_color, key)
        text &= write_xml_balise_RB(Me.RB_non_index_transparent, key)
        text &= write_xml_balise_RB(Me.RB_non_index_BC, key)
        text &= write_xml_balise_btn_color(Me.btn_show_unindexed, key)

        text &= write_xml_balise_NUD(Me.NUD_Size_Bound_Global, key)
        ' Back to level 1 so /Plotting_Options matches its opening tag and Exported_Map_Options
        ' opens beside it under EBSD_Options.
        key -= 1
        text &= write_xml_balise("/Plotting_Options", key)
        text &= write_xml_balise("Exported_Map_Options", key)
        key += 1
        text &= write_xml_balise("Legend", key)
        key += 1
        text &= write_xml_balise_CB(Me.CB_show_legende, key)
        text &= write_xml_balise_CB(Me.CB_legende_titre, key)
        text &= write_xml_balise_CB(Me.CB_legende_Info, key)
        text &= write_xml_balise_CB(Me.CB_legende_colorbar, key)
        text &= write_xml_balise_CB(Me.CB_add_distribution, key)
        text &= write_xml_balise_btn_color(Me.btn_legende_color, key)
        text &= write_xml_balise_NUD(Me.NUD_legende_titre_font, key)
        text &= write_xml_balise_NUD(Me.NUD_legende_info_font, key)
        text &= write_xml_balise_NUD(Me.NUD_legende_colorbar_font, key)
        text &= write_xml_balise_RB(Me.RB_distrib_curves, key)
        text &= write_xml_balise_RB(Me.RB_distrib_histo, key)
        text &= write_xml_balise_CB(Me.CB_legende_shadow, key)
        text &= write_xml_balise_RB(Me.RB_Orient_Scale_AUTO, key)
        text &= write_xml_balise_RB(Me.RB_Orient_Scale_HORI, key)
        text &= write_xml_balise_RB(Me.RB_Orient_Scale_VERT, key)
        text &= write_xml_balise_RB(Me.RB_sci_E, key)
        text &= write_xml_balise_RB(Me.RB_sci_X10, key)
        key -= 1
        text &= write_xml_balise("/Legend", key)

        ' Length_Scale opens at level 2, next to Legend, inside Exported_Map_Options.
        text &= write_xml_balise("Length_Scale", key)
        key += 1
        text &= write_xml_balise_RB(Me.RB_classic_legende, key)
        text &= write_xml_balise_RB(Me.RB_grid_legende, key)
        text &= write_xml_balise_RB(Me.RB_no_legende, key)
        text &= write_xml_balise_NUD(Me.NUD_legende_scale_font, key)
        text &= write_xml_balise_TB(Me.TB_Grid_Step, key)
        key -= 1
        text &= write_xml_balise("/Length_Scale", key)


        text &= write_xml_balise("Map", key)
        key += 1
        text &= write_xml_balise_CB(Me.CB_Map_Only, key)
        text &= write_xml_balise_NUD(Me.NUD_min_reso_map, key)
        text &= write_xml_balise_CB(Me.CB_name_date, key)
        text &= write_xml_balise_CB(Me.CB_logo, key)

        ' Dark background is stored inside the Map section, matching where
        ' initcontrol_EBSD_options reads it.
        text &= write_xml_balise_CB(Me.CB_dark_background, key)
        key -= 1
        text &= write_xml_balise("/Map", key)

        ' Two separate decrements close the two outer sections at levels 1 and 0.
        key -= 1
        text &= write_xml_balise("/Exported_Map_Options", key)

        key -= 1
        text &= write_xml_balise("/EBSD_Options", key)

        ' The document is written in one call; WriteLine adds a final line break.
        writer.WriteLine(text)
        writer.Close()
    End Sub
    ''' <summary>
    ''' Resets the frame selection to its default button and rebuilds mat_rot_frame from three zero
    ''' angles, discarding any earlier frame rotation. It then sizes the numeric controls to the
    ''' current lo_EBSD map.
    ''' </summary>
    Private Sub initcontrol_EBSD()
        frame_in_bleu()
        btn_1_XG_YB_ZS.BackgroundImage = My.Resources._6_XG_YB_ZS_VERT
        Oper_frame_deriv = "6_XG_YB_ZS"
        Dim Neuler1, Neuler2, Neuler3, dtmax As Single
        Neuler1 = 0 : Neuler2 = 0 : Neuler3 = 0 : dtmax = 0
        mat_rot_frame = EULER1D(Neuler1, Neuler2, Neuler3)
        mat_rot_frame = clean_mat_rot(mat_rot_frame, 0.000001)

        Me.TB_Grid_Step.Visible = False
        Me.Label386.Visible = False

        Me.CB_GB_Phase.Checked = False

        ' Start coordinates may go up to Nbpix-1 so they stay inside the map, while end
        ' coordinates may reach Nbpix. For a 200-pixel-wide map, X1 covers 0..199 and X2 defaults
        ' to 200, the full width. Maximum is set before Value because a NumericUpDown throws when
        ' given a value outside its range.
        Me.NUD_trim_X1_CC.Maximum = lo_EBSD.NbpixX - 1
        Me.NUD_trim_Y1_CC.Maximum = lo_EBSD.NbpixY - 1
        Me.NUD_trim_X2_CC.Maximum = lo_EBSD.NbpixX
        Me.NUD_trim_Y2_CC.Maximum = lo_EBSD.NbpixY

        Me.NUD_trim_X1_CC.Value = 0
        Me.NUD_trim_Y1_CC.Value = 0
        Me.NUD_trim_X2_CC.Value = lo_EBSD.NbpixX
        Me.NUD_trim_Y2_CC.Value = lo_EBSD.NbpixY

        ' Trim fields start disabled; this method does not re-enable them.
        Me.NUD_trim_X1_CC.Enabled = False
        Me.NUD_trim_Y1_CC.Enabled = False
        Me.NUD_trim_X2_CC.Enabled = False
        Me.NUD_trim_Y2_CC.Enabled = False

        Me.NUD_refstep.Value = lo_EBSD.stepX
        Dim symstr As String
        symstr = lo_EBSD.LesSyms(0)

        ' mipo becomes the largest maxdeso over all phases, e.g. 62.8 and 93.8 give 93.8. With no
        ' phases it stays 0.
        Dim mipo As Single = 0
        For k = 0 To lo_EBSD.Nbphase - 1
            mipo = Math.Max(lo_EBSD.les_phases(k).maxdeso, mipo)
        Next
        symstr = lo_EBSD.les_phases(0).maxdeso
        ' The maximum is again set before the value, so the value assignment cannot fall outside
        ' the range.
        NUD_MaxAngle_par.Maximum = mipo
        NUD_MaxAngle_par.Value = mipo

        ' Every boundary-angle and twin-angle control shares this upper limit, so none can exceed
        ' the largest disorientation of any phase.
        NUD_MaxBoundAngle.Maximum = NUD_MaxAngle_par.Maximum
        NUD_colorboundmax1.Maximum = NUD_MaxAngle_par.Maximum
        NUD_colorboundmax2.Maximum = NUD_MaxAngle_par.Maximum
        NUD_colorboundmax3.Maximum = NUD_MaxAngle_par.Maximum
        NUD_colorboundmax4.Maximum = NUD_MaxAngle_par.Maximum
        NUD_colorboundmax5.Maximum = NUD_MaxAngle_par.Maximum
        NUD_colorboundmax6.Maximum = NUD_MaxAngle_par.Maximum
        NUD_Twin_AngMax.Maximum = NUD_MaxAngle_par.Maximum


        ' Phase selectors are capped at the number of phases.
        Me.NUD_everyini.Maximum = lo_EBSD.Nbphase
        Me.NUD_everyto.Maximum = lo_EBSD.Nbphase
        Me.RES_NUDPhase.Maximum = lo_EBSD.Nbphase

        Me.NUD_phase_tex_ebsd.Maximum = lo_EBSD.Nbphase

        ' Defaults are applied only while report_EBSD has no window handle; otherwise the current
        ' selections are kept. Items(1) needs ComboBoxnbnbg to have at least two entries.
        if report_EBSD.IsHandleCreated=false then
            Me.CB_GB_Phase.Checked = False
            Me.ComboBoxColoringBG.SelectedItem = Me.ComboBoxColoringBG.Items(0)
            Me.ComboBoxnbnbg.SelectedItem = Me.ComboBoxnbnbg.Items(1)
            Me.ToolStripComboBox_EBSD.SelectedItem = Me.ToolStripComboBox_EBSD.Items(0)
            Me.ComboBoxColoringBGInt.SelectedItem = Me.ComboBoxColoringBGInt.Items(0)

            ' Only colorboundmax3 to 6 are set to the maximum here; colorboundmax1 and 2 keep
            ' their values.
            Me.NUD_MaxBoundAngle.Value = Me.NUD_MaxAngle_par.Value

            Me.NUD_colorboundmax3.Value = Me.NUD_MaxAngle_par.Value
            Me.NUD_colorboundmax4.Value = Me.NUD_MaxAngle_par.Value
            Me.NUD_colorboundmax5.Value = Me.NUD_MaxAngle_par.Value
            Me.NUD_colorboundmax6.Value = Me.NUD_MaxAngle_par.Value

            Me.NUD_Twin_AngMax.Value = Me.NUD_MaxAngle_par.Value

        end if

    End Sub

    ''' <summary>
    ''' Turns the trackbar position into an alpha byte and applies it to the bitmap held by
    ''' PictureBox1.Image, so that same image is changed in place. At the maximum the byte is 0 and
    ''' at 0 it is 255. Value 30 of 100 gives (1 - 0.3) * 255 = 178.5, which the Byte conversion
    ''' rounds to the even value 178.
    ''' </summary>
    Sub superimp()
        Dim img As Bitmap
        img = PictureBox1.Image
        Dim transp As Byte = (1 - Me.TrackBar_superimposed.Value / Me.TrackBar_superimposed.Maximum) * 255
        SetTransparency(img, transp)
        Me.PictureBox1.Refresh()
        Me.Panel43.Refresh()
    End Sub

    ''' <summary>
    ''' Estimates, for each boundary pixel, the direction from its own grain toward a neighbouring
    ''' grain. Each angle goes into lesangles, and the two grain numbers go into lecouple. The unit
    ''' vectors are drawn as arrows on a new top layer. i_step and n_step place this run inside a
    ''' longer progress sequence.
    ''' </summary>
    Sub normalbound(Optional ByVal i_step As Integer = 0, Optional n_step As Integer = 0, Optional forconsistent As Boolean = False)
        Dim posorigin, normals As New List(Of System.Drawing.PointF)

        Dim igr As Integer
        Dim idgr As Integer
        ' Per-pixel direction sums, indexed row-major as j * NbpixX + i.
        Dim sumx(lo_EBSD.nbpix - 1), sumy(lo_EBSD.nbpix - 1) As Single
        Dim tai As Integer
        Dim half_kernel As Integer
        Dim maxiiijjj As Integer
        Dim iii As Integer
        debut_PGB("Finding Normals", i_step, n_step)
        Dim myjstart, jjj, i, j, k, l, m, n As Integer
        ' CInt(value) / 2 gives a Double that Int floors, so a kernel of 5 or 4 gives a radius of
        ' 2.
        half_kernel = CInt(Int(CInt(Me.NUD_kernel_nomals.Value) / 2))
        Dim jgr As Integer
        maxiiijjj = half_kernel
        Dim maxijl As Single = half_kernel
        ' Both arrays are reallocated on each call, clearing earlier results. Only slots 0 and 1
        ' of lecouple's last dimension are written here.
        ReDim lesangles(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lecouple(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1, 4)
        Dim origin As PointF
        For j = 0 To lo_EBSD.NbpixY - 1
            active_PGB(CInt(j), lo_EBSD.NbpixY, i_step, n_step)
            For i = 0 To lo_EBSD.NbpixX - 1
                tai = j * lo_EBSD.NbpixX + i
                igr = igrain(i, j)
                idgr = -1
                ' Neighbours are tried in the order right, left, below, above, and the first one
                ' in another grain becomes idgr. Its range checks sit before the AndAlso, so
                ' igrain is read only at in-range indices.
                If i + 1 >= 0 And i + 1 <= lo_EBSD.NbpixX - 1 AndAlso igr <> igrain(i + 1, j) Then
                    idgr = igrain(i + 1, j)
                    lecouple(i, j, 0) = igr
                    lecouple(i, j, 1) = idgr
                ElseIf i - 1 >= 0 And i - 1 <= lo_EBSD.NbpixX - 1 AndAlso igr <> igrain(i - 1, j) Then
                    idgr = igrain(i - 1, j)
                    lecouple(i, j, 0) = igr
                    lecouple(i, j, 1) = idgr
                ElseIf j + 1 >= 0 And j + 1 <= lo_EBSD.NbpixY - 1 AndAlso igr <> igrain(i, j + 1) Then
                    idgr = igrain(i, j + 1)
                    lecouple(i, j, 0) = igr
                    lecouple(i, j, 1) = idgr
                ElseIf j - 1 >= 0 And j - 1 <= lo_EBSD.NbpixY - 1 AndAlso igr <> igrain(i, j - 1) Then
                    idgr = igrain(i, j - 1)
                    lecouple(i, j, 0) = igr
                    lecouple(i, j, 1) = idgr
                End If

                ' Only neighbour grains numbered above 0 trigger the scan. Pixels inside a grain
                ' keep idgr = -1 and zero sums.
                If idgr > 0 Then
                    ' Scans a disk of radius half_kernel around the pixel. With radius 2, offset
                    ' (1,1) at 1.41 is counted, while (2,1) at 2.24 and (2,2) at 2.83 are not.
                    For k = -half_kernel To half_kernel
                        For l = -half_kernel To half_kernel
                            If j + l >= 0 AndAlso j + l <= lo_EBSD.NbpixY - 1 Then
                                If i + k >= 0 AndAlso i + k <= lo_EBSD.NbpixX - 1 Then
                                    If CSng(Math.Sqrt(k ^ 2 + l ^ 2)) <= maxijl Then
                                        ' For each disk pixel of the same grain, a right or left
                                        ' neighbour in idgr adds +1 or -1 to sumx, and a lower or
                                        ' upper one does the same to sumy. The sums therefore
                                        ' point on average from igr toward idgr.
                                        If igrain(i + k, j + l) = igr Then
                                            If i + k + 1 >= 0 And i + k + 1 <= lo_EBSD.NbpixX - 1 Then
                                                If igrain(i + k + 1, j + l) = idgr Then
                                                    sumx(tai) = sumx(tai) + 1
                                                End If
                                            End If
                                            If i + k - 1 >= 0 And i + k - 1 <= lo_EBSD.NbpixX - 1 Then
                                                If igrain(i + k - 1, j + l) = idgr Then
                                                    sumx(tai) = sumx(tai) - 1
                                                End If
                                            End If
                                            If j + l + 1 >= 0 And j + l + 1 <= lo_EBSD.NbpixY - 1 Then
                                                If igrain(i + k, j + l + 1) = idgr Then
                                                    sumy(tai) = sumy(tai) + 1
                                                End If
                                            End If
                                            If j + l - 1 >= 0 And j + l - 1 <= lo_EBSD.NbpixY - 1 Then
                                                If igrain(i + k, j + l - 1) = idgr Then
                                                    sumy(tai) = sumy(tai) - 1
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    Next
                End If
                ' Atan2 in degrees plus 180 lies in (0, 360]; subtracting 180 above 180 folds it
                ' to (0, 180], so opposite directions share an angle. sumx = 0, sumy = 2 gives 90
                ' + 180 = 270, then 90. Zero sums give 180.
                lesangles(i, j) = Math.Atan2(sumy(tai), sumx(tai)) * 180 / Math.PI + 180
                If lesangles(i, j) > 180 Then lesangles(i, j) = lesangles(i, j) - 180
                ' These assignments always overwrite the branch results above, so interior pixels
                ' store idgr = -1.
                lecouple(i, j, 0) = igr
                lecouple(i, j, 1) = idgr
            Next
        Next


        ' Screen pixels per map cell along the wider side of the background image, times
        ' layer_scale as it stood on entry. An 800-pixel-wide image over 200 cells with
        ' layer_scale 4 gives 16.
        Dim maxmaxijl As Single
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            maxmaxijl = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
        Else
            maxmaxijl = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        End If
        maxmaxijl = maxmaxijl * layer_scale

        Dim Larg As Integer
        ' Arrow length defaults to four cells unless the custom-length option supplies it.
        Larg = maxmaxijl * 4
        If RB_normals_lenght_custom.Checked Then Larg = NUD_arrows_size.Value
        iii = -1
        ' iii walks row-major like tai in the first pass, with j reused as the column index, so it
        ' picks up the same sums.
        For jjj = 0 To lo_EBSD.NbpixY - 1
            For j = 0 To lo_EBSD.NbpixX - 1
                iii += 1
                ' Every pixel with grain number not 0 gets an arrow. Zero sums give a zero-length
                ' vector.
                If igrain(j, jjj) <> 0 Then
                    Dim r As Single
                    r = Math.Sqrt(sumx(iii) * sumx(iii) + sumy(iii) * sumy(iii))

                    If r > 0 Then
                        sumx(iii) = sumx(iii) / r
                        sumy(iii) = sumy(iii) / r
                    Else
                        sumx(iii) = 0
                        sumy(iii) = 0
                    End If

                    origin.X = CInt(j * maxmaxijl) : origin.Y = CInt(jjj * maxmaxijl)
                    ' The arrow starts at the midpoint of the cell edge facing the dominant
                    ' component, with y growing downward. The first matching branch wins on ties,
                    ' so a zero vector takes the right edge. sumx = 0.6, sumy = -0.8 fails the
                    ' first six branches and takes the top edge at (j + 0.5, jjj).
                    If sumx(iii) >= 0 And sumy(iii) <= 0 And Math.Abs(sumx(iii)) >= Math.Abs(sumy(iii)) Then
                        origin.X = CInt((j + 1) * maxmaxijl) : origin.Y = CInt((jjj + 0.5) * maxmaxijl)
                    ElseIf sumx(iii) <= 0 And sumy(iii) >= 0 And Math.Abs(sumx(iii)) >= Math.Abs(sumy(iii)) Then
                        origin.X = CInt((j) * maxmaxijl) : origin.Y = CInt((jjj + 0.5) * maxmaxijl)
                    ElseIf sumx(iii) >= 0 And sumy(iii) >= 0 And Math.Abs(sumx(iii)) <= Math.Abs(sumy(iii)) Then
                        origin.X = CInt((j + 0.5) * maxmaxijl) : origin.Y = CInt((jjj + 1) * maxmaxijl)
                    ElseIf sumx(iii) <= 0 And sumy(iii) <= 0 And Math.Abs(sumx(iii)) <= Math.Abs(sumy(iii)) Then
                        origin.X = CInt((j + 0.5) * maxmaxijl) : origin.Y = CInt((jjj) * maxmaxijl)
                    ElseIf sumx(iii) <= 0 And sumy(iii) <= 0 And Math.Abs(sumx(iii)) >= Math.Abs(sumy(iii)) Then
                        origin.X = CInt((j) * maxmaxijl) : origin.Y = CInt((jjj + 0.5) * maxmaxijl)
                    ElseIf sumx(iii) >= 0 And sumy(iii) >= 0 And Math.Abs(sumx(iii)) >= Math.Abs(sumy(iii)) Then
                        origin.X = CInt((j + 1) * maxmaxijl) : origin.Y = CInt((jjj + 0.5) * maxmaxijl)
                    ElseIf sumx(iii) >= 0 And sumy(iii) <= 0 And Math.Abs(sumx(iii)) <= Math.Abs(sumy(iii)) Then
                        origin.X = CInt((j + 0.5) * maxmaxijl) : origin.Y = CInt((jjj) * maxmaxijl)
                    ElseIf sumx(iii) <= 0 And sumy(iii) >= 0 And Math.Abs(sumx(iii)) <= Math.Abs(sumy(iii)) Then
                        origin.X = CInt((j + 0.5) * maxmaxijl) : origin.Y = CInt((jjj + 1) * maxmaxijl)

                    End If
                    posorigin.Add(origin)
                    ' origin is reused to hold the arrow vector, the unit normal scaled by Larg.
                    origin.x = sumx(iii) * Larg : origin.y = sumy(iii) * Larg
                    normals.Add(origin)

                End If
            Next
        Next

        ' layer_scale is reset from the background width: up to 2000 gives 4, and 2500 gives 3.
        ' The new value sizes the bitmap and the QUIVERnormal call below.
        layer_scale = 4
        If PictureBox1.BackgroundImage.Width > 2000 Then layer_scale = 3
        If PictureBox1.BackgroundImage.Width > 3000 Then layer_scale = 2
        If PictureBox1.BackgroundImage.Width > 4000 Then layer_scale = 1

        ' Put the result on top !
        listlayer.Remove(Layer_normale)
        ' The previous normals layer is released after removal; ?. skips this on the first call,
        ' when none exists.
        Layer_normale?.libere()
        Layer_normale = New LAYER
        Layer_normale.Nommap = "Normals"
        ' A new 32bpp ARGB bitmap starts fully transparent, so only the drawn arrows cover the
        ' layers beneath.
        Layer_normale.limage = New Bitmap(PictureBox1.BackgroundImage.Width * layer_scale, PictureBox1.BackgroundImage.Height * layer_scale, Imaging.PixelFormat.Format32bppArgb)
        Layer_normale.legraphic = Graphics.FromImage(Layer_normale.limage)

        QUIVERnormal(posorigin, "cartesien", normals, Layer_normale.legraphic, 0, 0, layer_scale)
        ' Removing before adding keeps a single entry for this layer.
        listlayer.Remove(Layer_normale)
        listlayer.Add(Layer_normale)
        ' forconsistent only switches the second argument given to CreateMyListView_layer.
        If forconsistent = True Then
            CreateMyListView_layer(Layer_normale.Nommap, False)
        Else
            CreateMyListView_layer(Layer_normale.Nommap, True)
        End If



        ' The progress bar closes only at the last step of a sequence or when the method runs
        ' alone (n_step 0).
        If n_step = i_step Or n_step = 0 Then fin_PGB()
    End Sub
End Class
