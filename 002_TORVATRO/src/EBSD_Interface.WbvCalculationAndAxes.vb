' Computes the Burgers vector of geometrically necessary dislocations for each pixel of the EBSD
' map and turns it into a magnitude map and a direction map. It also holds the option handlers for
' the Burgers vector panel and draws a circular axes overlay onto a PictureBox. vazy_WBV first
' refills the shared gnd*_smooth tensor arrays through calcul_GND, then reads them pixel by pixel.
' It publishes its results through listmap, currentmap and the wbv_dir array, which the arrow plot
' and the WBV_IPF window read afterwards. N_Step_G and I_Step_G count progress bar steps across
' the plotting calls and are reset at the end.
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Math
Imports System.Threading.Thread
Imports System.Data.OleDb
Imports System.Speech.Synthesis
Imports Accord.Math
Imports Accord.Statistics
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Math.Decompositions
Imports DM = TORVATRO.Declaration_DefMeca

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' method selects how each pixel's 3x3 tensor becomes a vector: "all" sums each row, and
    ''' "normal" combines the tensor with the unit direction typed in NUD_WBV_nx/ny/nz.
    ''' </summary>
    Private Sub vazy_WBV(method As String)
        ' Calculate all GND to smoot them if needed
        Dim niveaulissageWBV As Integer = CInt(NUD_SmoothLevelGND.Value)
        ' calcul_GND reads its smoothing level and component choice from these controls, so they
        ' are set to the circuit size and all components for this call, then restored so the GND
        ' panel keeps the user's settings.
        NUD_SmoothLevelGND.Value = NUD_WBV_circuit.Value
        CB_GND_all_Compo.Checked = True
        calcul_GND()
        NUD_SmoothLevelGND.Value = niveaulissageWBV
        CB_GND_all_Compo.Checked = False

        ' Initialisation de la PGB
        N_Step_G = 0
        ' One progress step is counted per map that will be built. For example, with both the
        ' magnitude and direction boxes checked, N_Step_G ends at 2.
        I_Step_G = 0
        If CB_WBV_plot_WBV_mag.Checked = True Then N_Step_G = N_Step_G + 1
        ' The direction map is also built when the colouring is not "Custom Color...", because
        ' that colouring needs the per-pixel IPF colours and wbv_dir.
        If CB_WBV_plot_WBV_dir.Checked = True Or Not (ComboBoxColoring_WBV.SelectedItem = "Custom Color...") Then N_Step_G = N_Step_G + 1

        ' Init vars
        Dim norme_val_out_WBV(0 To lo_EBSD.nbpix - 1) As Single
        Dim vec_Base_cur(0 To 8) As Double
        Dim valeur_pixel As Declaration_indexation.VecteurIndexation
        Dim res_calcul_WBV(0 To lo_EBSD.nbpix - 1) As Declaration_indexation.VecteurIndexation
        Dim vecteur_test As Declaration_indexation.VecteurIndexation

        vecteur_test.x = CSng(NUD_WBV_nx.Value)
        vecteur_test.y = CSng(NUD_WBV_ny.Value)
        vecteur_test.z = CSng(NUD_WBV_nz.Value)
        ' Scales the test direction to unit length, so the "normal" result depends only on its
        ' orientation and not on its size.
        Dim lanorme As Single = Sqrt(vecteur_test.x ^ 2 + vecteur_test.y ^ 2 + vecteur_test.z ^ 2)
        vecteur_test.x /= lanorme
        vecteur_test.y /= lanorme
        vecteur_test.z /= lanorme

        ' i starts at -1 and is incremented before use, giving the row-major index i = y * NbpixX
        ' + x. The later loop rebuilds the same index as numpix.
        Dim i As Integer = -1
        Dim wbv_x_000bis As Integer, wbv_y_000bis As Integer

        For wbv_y_000bis = 0 To lo_EBSD.NbpixY - 1
            For wbv_x_000bis = 0 To lo_EBSD.NbpixX - 1

                ' update the index in 1D
                i = i + 1

                ' The nine smoothed components are packed row by row: entries 0-2 are row 1, 3-5
                ' are row 2 and 6-8 are row 3.
                vec_Base_cur(0) = gnd11_smooth(i)
                vec_Base_cur(1) = gnd12_smooth(i)
                vec_Base_cur(2) = gnd13_smooth(i)
                vec_Base_cur(3) = gnd21_smooth(i)
                vec_Base_cur(4) = gnd22_smooth(i)
                vec_Base_cur(5) = gnd23_smooth(i)
                vec_Base_cur(6) = gnd31_smooth(i)
                vec_Base_cur(7) = gnd32_smooth(i)
                vec_Base_cur(8) = gnd33_smooth(i)


                Select Case method
                    Case "all"
                        ' Sums each row, which equals the tensor times (1,1,1). For example, a
                        ' first row of 1, 2 and 3 gives x = 6.
                        res_calcul_WBV(i).x = vec_Base_cur(0) + vec_Base_cur(1) + vec_Base_cur(2)
                        res_calcul_WBV(i).y = vec_Base_cur(3) + vec_Base_cur(4) + vec_Base_cur(5)
                        res_calcul_WBV(i).z = vec_Base_cur(6) + vec_Base_cur(7) + vec_Base_cur(8)
                    Case "normal"
                        ' Passes the flattened tensor and the unit test direction to
                        ' Prod_Mat_Vect1D_double, which gives the vector for this pixel.
                        res_calcul_WBV(i) = Prod_Mat_Vect1D_double(vec_Base_cur, vecteur_test)
                End Select

                ' Euclidean length of the vector. Any other method string leaves the structure at
                ' its default zeros, so its magnitude is 0.
                norme_val_out_WBV(i) = Math.Sqrt(res_calcul_WBV(i).x * res_calcul_WBV(i).x + res_calcul_WBV(i).y * res_calcul_WBV(i).y + res_calcul_WBV(i).z * res_calcul_WBV(i).z)
            Next
        Next


        ' IF WE WANT TO DISPLAY THE WBV MAGNITUDE MAP

        If CB_WBV_plot_WBV_mag.Checked = True Then
            ' The old map object is removed from listmap before the reference is replaced;
            ' otherwise a second run would leave the previous map in the list.
            listmap.Remove(map_WBVmag)
            map_WBVmag = New MAP

            ' The unit label follows the same two options that set the scaling in the GND
            ' calculation: m⁻² when either is checked, µm⁻¹ otherwise.
            If CB_Burgers_vector.Checked = True Or CB_Use_Step.Checked = True Then
                map_WBVmag.unite = "m⁻²"
            Else
                map_WBVmag.unite = "µm⁻¹"
            End If

            ' The display range comes straight from the text boxes. CSng throws if the text is not
            ' a number.
            Dim min_affi As Single = CSng(TB_WBV_min.Text)
            Dim max_affi As Single = CSng(TB_WBV_max.Text)

            If CB_GND_Log_Scale.Checked = True Then

                ' The step counter is advanced before plotting so the progress bar shows this step
                ' as current.
                I_Step_G += 1
                map_WBVmag.plotlagnd_NEW(norme_val_out_WBV, "Burgers Mag.", "log", colorbar_GNDnorm.name, min_affi, max_affi, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)

            Else

                I_Step_G += 1
                map_WBVmag.plotlagnd_NEW(norme_val_out_WBV, "Burgers Mag.", "", colorbar_GNDnorm.name, min_affi, max_affi, btn_tallaza_color_GND.BackColor, True, I_Step_G, N_Step_G)

            End If

            map_WBVmag.titre = "Burgers Vector Magnitude"
            map_WBVmag.COMMENTAIRE = ""
            ' Remove followed by Add keeps exactly one entry for this map, at the end of listmap.
            listmap.Remove(map_WBVmag)
            listmap.Add(map_WBVmag)
            CreateMyListView()
            currentmap = map_WBVmag
            redraw(currentmap)

        End If

        ' Sized for every pixel here and trimmed to the number of pixels kept once the loop ends.
        ReDim wbv_dir(0 To lo_EBSD.nbpix - 1)
        Dim nbpointok As Integer = 0

        If CB_WBV_plot_WBV_dir.Checked = True Or Not (ComboBoxColoring_WBV.SelectedItem = "Custom Color...") Then

            listmap.Remove(map_WBVdir)
            map_WBVdir = New MAP

            ' Each phase has up to 49 symmetry rows. The nine columns of a LesMatSyms row are
            ' split into three h, k, l triples, held in the _av, _ap and _ar tables.
            Dim h_ref_sym_temp_av(0 To 48, 0 To lo_EBSD.Nbphase - 1) As Double
            Dim k_ref_sym_temp_av(0 To 48, 0 To lo_EBSD.Nbphase - 1) As Double
            Dim l_ref_sym_temp_av(0 To 48, 0 To lo_EBSD.Nbphase - 1) As Double
            Dim h_ref_sym_temp_ap(0 To 48, 0 To lo_EBSD.Nbphase - 1) As Double
            Dim k_ref_sym_temp_ap(0 To 48, 0 To lo_EBSD.Nbphase - 1) As Double
            Dim l_ref_sym_temp_ap(0 To 48, 0 To lo_EBSD.Nbphase - 1) As Double
            Dim h_ref_sym_temp_ar(0 To 48, 0 To lo_EBSD.Nbphase - 1) As Double
            Dim k_ref_sym_temp_ar(0 To 48, 0 To lo_EBSD.Nbphase - 1) As Double
            Dim l_ref_sym_temp_ar(0 To 48, 0 To lo_EBSD.Nbphase - 1) As Double


            For k As Integer = 0 To lo_EBSD.Nbphase - 1
                For i_sym As Integer = 0 To lo_EBSD.LesMatSyms(k).Rows.Count - 1
                    h_ref_sym_temp_av(i_sym, k) = lo_EBSD.LesMatSyms(k).Rows(i_sym)(0)
                    k_ref_sym_temp_av(i_sym, k) = lo_EBSD.LesMatSyms(k).Rows(i_sym)(1)
                    l_ref_sym_temp_av(i_sym, k) = lo_EBSD.LesMatSyms(k).Rows(i_sym)(2)
                    h_ref_sym_temp_ap(i_sym, k) = lo_EBSD.LesMatSyms(k).Rows(i_sym)(3)
                    k_ref_sym_temp_ap(i_sym, k) = lo_EBSD.LesMatSyms(k).Rows(i_sym)(4)
                    l_ref_sym_temp_ap(i_sym, k) = lo_EBSD.LesMatSyms(k).Rows(i_sym)(5)
                    h_ref_sym_temp_ar(i_sym, k) = lo_EBSD.LesMatSyms(k).Rows(i_sym)(6)
                    k_ref_sym_temp_ar(i_sym, k) = lo_EBSD.LesMatSyms(k).Rows(i_sym)(7)
                    l_ref_sym_temp_ar(i_sym, k) = lo_EBSD.LesMatSyms(k).Rows(i_sym)(8)
                Next
            Next

            ' declare variables
            Dim h_ref_sym_temp_av_cur(0 To 24) As Double
            Dim k_ref_sym_temp_av_cur(0 To 24) As Double
            Dim l_ref_sym_temp_av_cur(0 To 24) As Double
            Dim h_ref_sym_temp_ap_cur(0 To 24) As Double
            Dim k_ref_sym_temp_ap_cur(0 To 24) As Double
            Dim l_ref_sym_temp_ap_cur(0 To 24) As Double
            Dim h_ref_sym_temp_ar_cur(0 To 24) As Double
            Dim k_ref_sym_temp_ar_cur(0 To 24) As Double
            Dim l_ref_sym_temp_ar_cur(0 To 24) As Double

            ' Indexed by (x, y), unlike the 1D arrays above.
            Dim couleurcurrent(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Color

            Dim wbv_x As Integer, wbv_y As Integer

            i = -1
            For wbv_y = 0 To lo_EBSD.NbpixY - 1
                For wbv_x = 0 To lo_EBSD.NbpixX - 1
                    i = i + 1

                    ' Multiplies the pixel's vector by the matrix EULER1D builds from its three
                    ' Euler angles, giving the vector in another frame for the IPF colouring.
                    valeur_pixel = Prod_Mat_Vect1D(EULER1D(lo_EBSD.Phi1(wbv_x, wbv_y), lo_EBSD.Phi0(wbv_x, wbv_y), lo_EBSD.Phi2(wbv_x, wbv_y)), res_calcul_WBV(i))

                    Dim x_normalize_prev As Single = valeur_pixel.x
                    Dim y_normalize_prev As Single = valeur_pixel.y
                    Dim z_normalize_prev As Single = valeur_pixel.z

                    ' declare variables

                    Dim norme_dis_dens As Single = Math.Sqrt(x_normalize_prev * x_normalize_prev + y_normalize_prev * y_normalize_prev + z_normalize_prev * z_normalize_prev)

                    ' A zero vector stays zero instead of being divided by its zero length.
                    If norme_dis_dens = 0 Then
                        x_normalize_prev = 0
                        y_normalize_prev = 0
                        z_normalize_prev = 0
                    Else
                        x_normalize_prev = x_normalize_prev / norme_dis_dens
                        y_normalize_prev = y_normalize_prev / norme_dis_dens
                        z_normalize_prev = z_normalize_prev / norme_dis_dens
                    End If

                    ' Calcul pour le symétriser ==========================================================

                    ' transformation
                    If lo_EBSD.Phase(wbv_x, wbv_y) > 0 Then
                        ' Phase numbers are 1-based, and 0 marks a non-indexed pixel. The phase's
                        ' symmetry rows are copied into the _cur arrays, then passed with the unit
                        ' vector and the row count to projection_IPF_couleur_NEW to get the IPF
                        ' colour.
                        For i_sym As Integer = 0 To lo_EBSD.LesMatSyms(lo_EBSD.Phase(wbv_x, wbv_y) - 1).Rows.Count - 1
                            h_ref_sym_temp_av_cur(i_sym) = h_ref_sym_temp_av(i_sym, lo_EBSD.Phase(wbv_x, wbv_y) - 1)
                            k_ref_sym_temp_av_cur(i_sym) = k_ref_sym_temp_av(i_sym, lo_EBSD.Phase(wbv_x, wbv_y) - 1)
                            l_ref_sym_temp_av_cur(i_sym) = l_ref_sym_temp_av(i_sym, lo_EBSD.Phase(wbv_x, wbv_y) - 1)
                            h_ref_sym_temp_ap_cur(i_sym) = h_ref_sym_temp_ap(i_sym, lo_EBSD.Phase(wbv_x, wbv_y) - 1)
                            k_ref_sym_temp_ap_cur(i_sym) = k_ref_sym_temp_ap(i_sym, lo_EBSD.Phase(wbv_x, wbv_y) - 1)
                            l_ref_sym_temp_ap_cur(i_sym) = l_ref_sym_temp_ap(i_sym, lo_EBSD.Phase(wbv_x, wbv_y) - 1)
                            h_ref_sym_temp_ar_cur(i_sym) = h_ref_sym_temp_ar(i_sym, lo_EBSD.Phase(wbv_x, wbv_y) - 1)
                            k_ref_sym_temp_ar_cur(i_sym) = k_ref_sym_temp_ar(i_sym, lo_EBSD.Phase(wbv_x, wbv_y) - 1)
                            l_ref_sym_temp_ar_cur(i_sym) = l_ref_sym_temp_ar(i_sym, lo_EBSD.Phase(wbv_x, wbv_y) - 1)
                        Next


                        ' transformation
                        Dim resa As Public_Functions.IPF_couleur_rhotheta = projection_IPF_couleur_NEW(
                        x_normalize_prev, y_normalize_prev, z_normalize_prev,
                        lo_EBSD.les_phases(lo_EBSD.Phase(wbv_x, wbv_y) - 1),
                        h_ref_sym_temp_av_cur,
                        k_ref_sym_temp_av_cur,
                        l_ref_sym_temp_av_cur,
                        h_ref_sym_temp_ap_cur,
                        k_ref_sym_temp_ap_cur,
                        l_ref_sym_temp_ap_cur,
                        h_ref_sym_temp_ar_cur,
                        k_ref_sym_temp_ar_cur,
                        l_ref_sym_temp_ar_cur,
                        lo_EBSD.LesMatSyms(lo_EBSD.Phase(wbv_x, wbv_y) - 1).Rows.Count
                        )
                        ' affect
                        If norme_val_out_WBV(i) >= CSng(TB_min_WBV_to_be_plotted.Text) And lo_EBSD.Phase(wbv_x, wbv_y) > 0 Then

                            ' Only pixels whose magnitude reaches the threshold in
                            ' TB_min_WBV_to_be_plotted are packed into the front of wbv_dir. Each
                            ' entry stores the rotated vector before normalisation, the phase, the
                            ' IPF colour and the 1D pixel index.
                            nbpointok += 1
                            wbv_dir(nbpointok - 1).X = valeur_pixel.x
                            wbv_dir(nbpointok - 1).Y = valeur_pixel.y
                            wbv_dir(nbpointok - 1).Z = valeur_pixel.z
                            wbv_dir(nbpointok - 1).phase = CInt(lo_EBSD.Phase(wbv_x, wbv_y))
                            wbv_dir(nbpointok - 1).col = resa.lacouleur
                            wbv_dir(nbpointok - 1).pixel = i

                            couleurcurrent(wbv_x, wbv_y) = resa.lacouleur

                        Else
                            ' Pixels below the threshold show the band contrast map colour, so
                            ' only significant vectors are coloured.
                            couleurcurrent(wbv_x, wbv_y) = (map_BC.lescouleurdelamap(wbv_x, wbv_y))
                        End If

                    Else
                        couleurcurrent(wbv_x, wbv_y) = Couleur_non_indexed
                    End If

                Next
            Next

            ' Trims wbv_dir to the kept pixels. If none pass the threshold, it becomes a
            ' zero-length array.
            ReDim Preserve wbv_dir(0 To nbpointok - 1)

            ' The PNG name uses at most the first 8 characters of the file name. For example,
            ' "sample_scan_01" gives "Burgers Dir._sample_s.png".
            Dim namefile As String = DirName_TORVATRO & "\Burgers Dir._" & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) + ".png"

            I_Step_G += 1
            ' Builds the colour map from couleurcurrent with an opaque black colour argument and
            ' advances the progress bar to its next step.
            map_WBVdir.faitunemapcolor(couleurcurrent, lo_EBSD.ifois, namefile, True, Color.FromArgb(255, 0, 0, 0), True, I_Step_G, N_Step_G)

            For wbv_y = 0 To lo_EBSD.NbpixY - 1
                For wbv_x = 0 To lo_EBSD.NbpixX - 1
                    ' Same row-major index as i in the loops above.
                    Dim numpix As Integer = wbv_y * lo_EBSD.NbpixX + wbv_x

                    valeur_pixel = Prod_Mat_Vect1D(EULER1D(lo_EBSD.Phi1(wbv_x, wbv_y), lo_EBSD.Phi0(wbv_x, wbv_y), lo_EBSD.Phi2(wbv_x, wbv_y)), res_calcul_WBV(numpix))

                    Dim coolvalue_TB As Single = 0
                    coolvalue_TB = Math.Max(Math.Abs(valeur_pixel.x), Math.Abs(valeur_pixel.y))
                    coolvalue_TB = Math.Max(coolvalue_TB, Math.Abs(valeur_pixel.z))
                    ' Divides each component by the largest absolute component so that the biggest
                    ' one reads ±1. For example, (0.2, -0.5, 0.1) becomes [0.400 -1.000 0.200]. A
                    ' zero vector divides by 1 instead of 0.
                    If coolvalue_TB = 0 Then coolvalue_TB = 1

                    ' The magnitude map gets the same per-pixel direction text, but only when it
                    ' was rebuilt in this call.
                    If CB_WBV_plot_WBV_mag.Checked = True Then map_WBVmag.lesdonneesdelamap2(wbv_x, wbv_y) = "[" + (valeur_pixel.x / coolvalue_TB).ToString("##0.000") + " " + (valeur_pixel.y / coolvalue_TB).ToString("##0.000") + " " + (valeur_pixel.z / coolvalue_TB).ToString("##0.000") + "]"
                    map_WBVdir.lesdonneesdelamap2(wbv_x, wbv_y) = "[" + (valeur_pixel.x / coolvalue_TB).ToString("##0.000") + " " + (valeur_pixel.y / coolvalue_TB).ToString("##0.000") + " " + (valeur_pixel.z / coolvalue_TB).ToString("##0.000") + "]"

                Next
            Next

            map_WBVdir.titre = "Burgers Vector Direction"
            map_WBVdir.COMMENTAIRE = ""

            listmap.Remove(map_WBVdir)
            listmap.Add(map_WBVdir)

        End If

        CreateMyListView()
        If CB_WBV_plot_WBV_mag.Checked = True Then
            ' The magnitude map takes precedence. If neither box is checked, currentmap stays as
            ' it was and is just redrawn.
            currentmap = map_WBVmag
        ElseIf CB_WBV_plot_WBV_dir.Checked = True Then
            currentmap = map_WBVdir
        End If
        redraw(currentmap)

        ' The arrow overlay is drawn only after currentmap has been redrawn with the new maps.
        If CB_WBV_plot_WBV_arrows.Checked = True Then plot_WBV(method, Nothing, 0, 0)

        If CB_WBV_plot_WBV_IPF.Checked = True Then
            ' aiguillageaxe is set before the window is shown and initialised, so that window
            ' knows it was opened for the Burgers vector data.
            aiguillageaxe = "WBV"
            WBV_IPF.Show()
            WBV_IPF.initval()
        End If

        ' Resets the shared progress counters so the next operation starts counting from zero.
        N_Step_G = 0
        I_Step_G = 0
        fin_PGB()

    End Sub

    ''' <summary>
    ''' The arrow size controls are usable only while arrow plotting is on.
    ''' </summary>
    Private Sub CB_WBV_plot_WBV_arrows_CheckedChanged(sender As Object, e As EventArgs) Handles CB_WBV_plot_WBV_arrows.CheckedChanged
        If CB_WBV_plot_WBV_arrows.Checked = True Then
            Panel_WBV_arrow_size.Enabled = True

        Else
            Panel_WBV_arrow_size.Enabled = False
        End If
    End Sub

    Private Sub ComboBoxColoringProj_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxColoring_WBV.SelectedIndexChanged
        If ComboBoxColoring_WBV.SelectedItem = "Custom Color..." Then
            ColorDialog_WBV.ShowDialog()
        End If
        ' gnd13_smooth is filled only after a GND calculation, so the redraw is skipped until
        ' there is data to recolour.
        If gnd13_smooth IsNot Nothing Then
            redraw(currentmap)
        Else
            Exit Sub
        End If
    End Sub

    Private Sub CB_proj_deso_axes_CheckedChanged(sender As Object, e As EventArgs) Handles CB_proj_deso_axes.CheckedChanged
        If CB_proj_deso_axes.Checked = True Then
            Panel_proj_deso_axes.Enabled = True
            ' Turning the axes projection on also ticks the IPF option, but turning it off leaves
            ' that option unchanged.
            CB_plot_disor_axes_IPF.Checked = True
        Else
            Panel_proj_deso_axes.Enabled = False
        End If
    End Sub

    Private Sub combo_arrows_axes_color_SelectedIndexChanged(sender As Object, e As EventArgs) Handles combo_arrows_axes_color.SelectedIndexChanged
        If combo_arrows_axes_color.SelectedItem = "Custom Color..." Then
            ColorDialog_proj_axis.ShowDialog()
        End If
        ' Redraws on every change so the new arrow colour appears at once, including right after a
        ' custom colour is picked.
        redraw(currentmap)
    End Sub

    Private Sub NUD_arrows_axes_size_ValueChanged(sender As Object, e As EventArgs) Handles NUD_arrows_axes_size.ValueChanged
    End Sub

    Private Sub NUD_arrows_axes_lenght_ValueChanged(sender As Object, e As EventArgs) Handles NUD_arrows_axes_lenght.ValueChanged
    End Sub

    Private Sub NUD_arrows_axes_thick_ValueChanged(sender As Object, e As EventArgs) Handles NUD_arrows_axes_thick.ValueChanged
    End Sub

    ''' <summary>
    ''' Paints a circular reference overlay (circle, two diameters, diameter ticks and rim ticks
    ''' every 15°) onto a new bitmap, which becomes the box's background image. Nothing is drawn
    ''' when the current phase has a space group of 0.
    ''' </summary>
    Public Sub draw_axes(la_PicBox As PictureBox)

        If la_phase_courante.Spatial_Grp = 0 Then Exit Sub

        Dim bitmap1 As New Bitmap(la_PicBox.Width, la_PicBox.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim graphics1 As Graphics = Graphics.FromImage(bitmap1)

        Dim Ellipse As Rectangle
        Dim largeurdesaxes As Single = 10
        ' The circle fills the height minus a 10 px margin top and bottom and sits against the
        ' right edge. For example, a 200x120 box gives a diameter of 100 and a centre at (140,
        ' 60).
        Dim sizecercle As Single = la_PicBox.Height - 2 * largeurdesaxes
        Dim rayoncerlce As Single = sizecercle / 2
        Dim centpicboxx As Single = la_PicBox.Width - rayoncerlce - largeurdesaxes
        Dim centpicboxy As Single = la_PicBox.Height / 2

        Dim colorbrush1, colorbrush2, colorbrush3, colorbrush4 As Single

        colorbrush1 = centpicboxx - rayoncerlce
        colorbrush2 = colorbrush1 + sizecercle
        colorbrush3 = centpicboxy - rayoncerlce
        colorbrush4 = colorbrush3 + sizecercle

        Ellipse.X = CInt(colorbrush1)
        Ellipse.Y = CInt(colorbrush3)
        Ellipse.Width = CInt(sizecercle)
        Ellipse.Height = CInt(sizecercle)

        Dim colorpen As New Pen(Color.FromArgb(96, Color.GhostWhite.R, Color.GhostWhite.G, Color.GhostWhite.B), 1)

        Dim espacementpointillet As Single = 2
        Dim NbGrandindice As Single = 12
        Dim pasgarduation As Single = sizecercle / NbGrandindice
        Dim i As Single
        ' Draws 11 small ticks, each 4 px long, on each diameter, splitting it into 12 equal
        ' parts.
        For i = 1 To NbGrandindice - 1
            graphics1.DrawLine(colorpen, New PointF(colorbrush1 + i * pasgarduation, centpicboxy - espacementpointillet), New PointF(colorbrush1 + i * pasgarduation, centpicboxy + espacementpointillet))
            graphics1.DrawLine(colorpen, New PointF(centpicboxx - espacementpointillet, colorbrush3 + i * pasgarduation), New PointF(centpicboxx + espacementpointillet, colorbrush3 + i * pasgarduation))
        Next

        Dim preci As Integer = 0
        Dim rayoncercprecis As Single
        Dim rayoncercprecis2 As Single

        ' Rim ticks run inward 6 px from the circle every 15° from 0 to 360. That is 25 passes,
        ' and the first and last land on the same spot.
        While preci <= 360

            rayoncercprecis = rayoncerlce
            rayoncercprecis2 = rayoncerlce - 3 * espacementpointillet

            Dim La_coordonneesx1 As Single = rayoncercprecis * Cos(preci * PI / 180) + centpicboxx
            Dim La_coordonneesy1 As Single = rayoncercprecis * Sin(preci * PI / 180) + centpicboxy

            Dim La_coordonneesx2 As Single = rayoncercprecis2 * Cos(preci * PI / 180) + centpicboxx
            Dim La_coordonneesy2 As Single = rayoncercprecis2 * Sin(preci * PI / 180) + centpicboxy

            graphics1.DrawLine(colorpen, New PointF(La_coordonneesx1, La_coordonneesy1), New PointF(La_coordonneesx2, La_coordonneesy2))
            preci += 15

        End While

        Using penEllipse As New Pen(Color.GhostWhite, 2)
            graphics1.DrawEllipse(penEllipse, Ellipse)
        End Using

        graphics1.DrawLine(colorpen, New PointF(colorbrush1, centpicboxy), New PointF(colorbrush2, centpicboxy))
        graphics1.DrawLine(colorpen, New PointF(centpicboxx, colorbrush4), New PointF(centpicboxx, colorbrush3))
        colorpen.Dispose()
        graphics1.Dispose()

        ' The finished bitmap replaces the box's background image, which is set on every call.
        la_PicBox.BackgroundImage = bitmap1

    End Sub

End Class
