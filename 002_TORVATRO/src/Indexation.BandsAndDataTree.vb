' Draws detected bands over a pattern and its Hough images, fills tree views with scan metadata
' and phase data, manages the list of phases chosen for indexing, and builds a per-pixel
' calibration map of pattern centre and detector distance. The calibration handlers need NbPhases
' above zero, so phases must be added with btn_Add before calibrating. Shared form state links the
' methods: param_scan gives scan sizes and geometry, les_bandes_detectees gives band parameters,
' les_phases and NbPhases hold the chosen phases, and abort tells a handler to stop after a
' calibration run. init_control calls Rempli_TV_Data before it sets the numeric controls.
Imports System.Drawing.Imaging
Imports System.Threading
Imports System.IO
Imports System.Windows.Media.Animation
Imports Accord.Imaging
Imports Accord.Statistics.Moving
Imports System.Windows.Forms
Imports TORVATRO.Temp_Pattern

Partial Public Class Indexation
    Inherits Form

    ''' <summary>
    ''' For each of the first nbbande entries of les_bandes_detectees, an optional circle is drawn
    ''' at the band's (theta, rho) index in both Hough boxes. In the pattern box, a wide translucent
    ''' line covers the band and two opaque lines mark its edges. nbbande must be at least 1,
    ''' because couleur_bande(0) is read before the loop, and les_bandes_detectees must hold at
    ''' least nbbande entries.
    ''' </summary>
    Private Sub trace_bandes_trouvees(ByVal nbbande As Integer, ByVal lapicturebox As PictureBox)
        'calcul centre pixel

        Dim CentreX_pix As Single = 0
        ' Both offsets stay zero, so adding them to every drawn coordinate leaves the coordinate
        ' unchanged.
        Dim CentreY_pix As Single = 0
        Dim coeff_trace_AC As Single
        Dim coeff_trace_ho As Single
        ' Uniform scale that fits the Largeur x Hauteur image into the box without distortion. For
        ' example, a 400x300 box and a 200x200 image give Min(1.5, 2) = 1.5.
        coeff_trace_AC = lapicturebox.Height / Hauteur
        coeff_trace_AC = Math.Min(coeff_trace_AC, lapicturebox.Width / Largeur)

        ' Same fit for the Hough accumulator, with theta along the width and rho along the height.
        ' PB_Hough is drawn with this scale too, so it is assumed to match PB_Hough_Filtre's size.
        coeff_trace_ho = PB_Hough_Filtre.Height / Nb_Rho
        coeff_trace_ho = Math.Min(coeff_trace_ho, PB_Hough_Filtre.Width / NB_Theta)

        ' Refresh clears earlier overlays first. Drawing done through CreateGraphics is not kept,
        ' so the next repaint of a box erases it.
        PB_Hough_Filtre.Refresh()
        Dim graph_ho_filt As Graphics
        graph_ho_filt = PB_Hough_Filtre.CreateGraphics

        PB_Hough.Refresh()
        Dim graph_ho As Graphics
        graph_ho = PB_Hough.CreateGraphics

        lapicturebox.Refresh()
        Dim grapH As Graphics
        grapH = lapicturebox.CreateGraphics


        Dim aHoughPeak As Rectangle

        Dim tabx(Math.Max(Largeur, Hauteur)) As Single
        Dim taby(Math.Max(Largeur, Hauteur)) As Single


        Dim Xcentre As Single
        Dim Ycentre As Single
        Dim x1 As Single
        Dim y1 As Single
        Dim x2 As Single
        Dim y2 As Single
        Dim a As Single
        Dim b As Single
        Dim c As Single
        Dim d As Single
        Dim lalarg As Single
        Dim latheta As Single
        Dim larho As Single
        Dim lathetapix As Single
        Dim larhopix As Single


        ' One colour per band, indexed like les_bandes_detectees; at present every entry gets the
        ' same colour.
        Dim couleur_bande(nbbande - 1) As Drawing.Color
        For ic = 0 To nbbande - 1
            couleur_bande(ic) = Color.GhostWhite
        Next

        Dim crayon_rouge As Pen

        ' One pen is reused for all edge lines. Its colour is reset per band and it is disposed
        ' after the loop.
        crayon_rouge = New Pen(Color.FromArgb(255, couleur_bande(0)), 2)

        For ic = 0 To nbbande - 1
            lalarg = les_bandes_detectees(ic).Ind_largeur
            latheta = les_bandes_detectees(ic).Ind_theta
            larho = les_bandes_detectees(ic).Ind_rho
            lathetapix = les_bandes_detectees(ic).theta
            larhopix = les_bandes_detectees(ic).rho
            ' The circle diameter is the band width scaled to the Hough box, and X comes from the
            ' theta index while Y comes from the rho index. Subtracting half the width centres the
            ' circle on the peak.
            If cb_show_all_results.Checked Then

                '''''''''''''''''  hough filtre
                aHoughPeak.Width = lalarg * coeff_trace_ho
                aHoughPeak.Height = aHoughPeak.Width
                aHoughPeak.X = CInt(latheta * coeff_trace_ho + CentreX_pix - aHoughPeak.Width / 2)
                aHoughPeak.Y = CInt(larho * coeff_trace_ho + CentreY_pix - aHoughPeak.Width / 2)
                Using br_pic As New Drawing.SolidBrush(Drawing.Color.FromArgb(64, couleur_bande(ic))), pn_pic As New Drawing.Pen(Drawing.Color.FromArgb(128, couleur_bande(ic)), 2)
                    graph_ho_filt.FillEllipse(br_pic, aHoughPeak)
                    graph_ho_filt.DrawEllipse(pn_pic, aHoughPeak)

                    'hough
                    graph_ho.FillEllipse(br_pic, aHoughPeak)
                    graph_ho.DrawEllipse(pn_pic, aHoughPeak)
                End Using

            End If


            ''''''''''''''''''''  bandes trouvees

            Xcentre = Largeur / 2
            Ycentre = Hauteur / 2
            ' Example: centre (100,100), rho 10, theta pi/4 give x1 = y1 ≈ 107.07 and a slope of
            ' -1. Then d = 1000 + 214.14 = 1214.14 at x = -1000, and y2 = -785.86 at x = 1000.
            ' GDI+ clips the parts outside the box.
            x1 = Xcentre + (larhopix) * Math.Cos(lathetapix)
            y1 = Ycentre + (larhopix) * Math.Sin(lathetapix)

            ' Near theta 0 the band is vertical and its slope has no finite value, so a vertical
            ' segment x = x1 is drawn from y = -1000 to 1000 instead.
            If Math.Abs(lathetapix) < 0.000001 Then
                'pour theta = 0
                a = Math.Tan(lathetapix + Math.PI / 2)
                c = x1
                d = -1000
                x2 = x1
                y2 = 1000
                ' The pen width equals the band width in image pixels times the display scale, so
                ' the translucent stroke (alpha 96) covers the whole band.
                Using br_bd As New Drawing.SolidBrush(Color.FromArgb(96, couleur_bande(ic))), pn_bd As New Drawing.Pen(br_bd, lalarg * coeff_trace_AC)
                    grapH.DrawLine(pn_bd, c * coeff_trace_AC + CentreX_pix, d * coeff_trace_AC + CentreY_pix, x2 * coeff_trace_AC + CentreX_pix, y2 * coeff_trace_AC + CentreY_pix)
                End Using
            Else
                'pour theta non nul
                a = Math.Tan(lathetapix + Math.PI / 2)
                c = -1000
                d = a * c + y1 - a * x1
                x2 = 1000
                y2 = a * x2 + y1 - a * x1
                Using br_bd As New Drawing.SolidBrush(Color.FromArgb(96, couleur_bande(ic))), pn_bd As New Drawing.Pen(br_bd, lalarg * coeff_trace_AC)
                    grapH.DrawLine(pn_bd, c * coeff_trace_AC + CentreX_pix, d * coeff_trace_AC + CentreY_pix, x2 * coeff_trace_AC + CentreX_pix, y2 * coeff_trace_AC + CentreY_pix)
                End Using
            End If

            ' Opaque colour for this band's two edge lines.
            crayon_rouge.Color = Drawing.Color.FromArgb(255, couleur_bande(ic))


            Xcentre = Largeur / 2
            Ycentre = Hauteur / 2
            ' Moving rho by plus half the width gives the far edge, and the block at 154 gives the
            ' near edge. For example, rho 10 and width 6 put the edges at rho 13 and rho 7,
            ' parallel to the band.
            x1 = Xcentre + (larhopix + lalarg / 2) * Math.Cos(lathetapix)
            y1 = Ycentre + (larhopix + lalarg / 2) * Math.Sin(lathetapix)

            If Math.Abs(lathetapix) < 0.000001 Then
                'pour theta = 0
                a = Math.Tan(lathetapix + Math.PI / 2)
                c = x1
                d = -1000
                x2 = x1
                y2 = 1000
                grapH.DrawLine(crayon_rouge, c * coeff_trace_AC + CentreX_pix, d * coeff_trace_AC + CentreY_pix, x2 * coeff_trace_AC + CentreX_pix, y2 * coeff_trace_AC + CentreY_pix)
            Else
                'pour theta non nul
                a = Math.Tan(lathetapix + Math.PI / 2)
                c = -1000
                d = a * c + y1 - a * x1
                x2 = 1000
                y2 = a * x2 + y1 - a * x1
                grapH.DrawLine(crayon_rouge, c * coeff_trace_AC + CentreX_pix, d * coeff_trace_AC + CentreY_pix, x2 * coeff_trace_AC + CentreX_pix, y2 * coeff_trace_AC + CentreY_pix)
            End If

            Xcentre = Largeur / 2
            Ycentre = Hauteur / 2
            x1 = Xcentre + (larhopix - lalarg / 2) * Math.Cos(lathetapix)
            y1 = Ycentre + (larhopix - lalarg / 2) * Math.Sin(lathetapix)

            If Math.Abs(lathetapix) < 0.000001 Then
                'pour theta = 0
                a = Math.Tan(lathetapix + Math.PI / 2)
                c = x1
                d = -1000
                x2 = x1
                y2 = 1000
                grapH.DrawLine(crayon_rouge, c * coeff_trace_AC + CentreX_pix, d * coeff_trace_AC + CentreY_pix, x2 * coeff_trace_AC + CentreX_pix, y2 * coeff_trace_AC + CentreY_pix)
            Else
                'pour theta non nul
                a = Math.Tan(lathetapix + Math.PI / 2)
                c = -1000
                d = a * c + y1 - a * x1
                x2 = 1000
                y2 = a * x2 + y1 - a * x1
                grapH.DrawLine(crayon_rouge, c * coeff_trace_AC + CentreX_pix, d * coeff_trace_AC + CentreY_pix, x2 * coeff_trace_AC + CentreX_pix, y2 * coeff_trace_AC + CentreY_pix)
            End If


        Next
        ' Disposes the pen and the three Graphics objects from CreateGraphics.
        crayon_rouge.Dispose()
        grapH.Dispose()
        graph_ho.Dispose()
        graph_ho_filt.Dispose()
    End Sub
    ''' <summary>
    ''' Rebuilds the metadata tree from param_scan. Top-level nodes are added in a fixed order and
    ''' then reached by index 0 to 12, so adding or moving a top-level section means shifting every
    ''' later index.
    ''' </summary>
    Private Sub Rempli_TV_Data()

        ' Clearing first makes the indexes used below start at 0 again.
        Me.TV_data.Nodes.Clear()

        ' NORDIF
        Me.TV_data.Nodes.Add("NORDIF")
        With Me.TV_data.Nodes.Item(0)
            .Nodes.Add("Software Version" + param_scan.NORDIF_Software_version)
        End With


        ' microscopes
        Me.TV_data.Nodes.Add("Microscope")
        With TV_data.Nodes.Item(1)
            .Nodes.Add("Manufacturer: " + param_scan.Microscope_Manufacturer)
            .Nodes.Add("Model: " + param_scan.Microscope_Model)
            .Nodes.Add("Magnification: " + param_scan.Microscope_Magnification.ToString + " #")
            .Nodes.Add("Scan direction: " + param_scan.Microscope_Scan_direction)
            .Nodes.Add("Accelerating voltage: " + param_scan.Microscope_Accelerating_voltage.ToString + " kV")
            .Nodes.Add("Working distance: " + param_scan.Microscope_Working_distance.ToString + " mm")
            .Nodes.Add("Tilt angle: " + param_scan.Microscope_Tilt_angle.ToString + " °")
        End With

        '  Signal voltages
        Me.TV_data.Nodes.Add("Signal voltages")
        With TV_data.Nodes.Item(2)
            .Nodes.Add("Minimum: " + param_scan.Signal_voltages_Minimum.ToString + " V")
            .Nodes.Add("Maximum: " + param_scan.Signal_voltages_Maximum.ToString + " V")
        End With

        '  Deflection voltages

        Me.TV_data.Nodes.Add("Deflection voltages")
        With TV_data.Nodes.Item(3)
            .Nodes.Add("Minimum: " + param_scan.Deflection_voltages_Minimum.ToString + " V")
            .Nodes.Add("Maximum: " + param_scan.Deflection_voltages_Maximum.ToString + " V")
        End With

        ' Electron image

        Me.TV_data.Nodes.Add("Electron image")
        With TV_data.Nodes.Item(4)
            .Nodes.Add("Frame rate: " + param_scan.Electron_image_Frame_rate.ToString + " fps")
            .Nodes.Add("Resolution: " + param_scan.Electron_image_Resolution_X.ToString + "x" + param_scan.Electron_image_Resolution_Y.ToString + " px")
            .Nodes.Add("Rotation: " + param_scan.Electron_image_Rotation.ToString + " °")
            .Nodes.Add("Flip x-axis: " + param_scan.Electron_image_Flip_x_axis.ToString)
            .Nodes.Add("Flip y-axis: " + param_scan.Electron_image_Flip_y_axis.ToString)
            .Nodes.Add("Calibration factor: " + param_scan.Electron_image_Calibration_factor.ToString + " µm/V")
            .Nodes.Add("Tilt axis: " + param_scan.Electron_image_Tilt_axis.ToString)
        End With

        ' Aspect ratio
        Me.TV_data.Nodes.Add("Aspect ratio")
        With TV_data.Nodes.Item(5)
            .Nodes.Add("X-axis: " + param_scan.Aspect_ratio_X.ToString)
            .Nodes.Add("Y-axis: " + param_scan.Aspect_ratio_Y.ToString)
        End With

        '   EBSD detector
        Me.TV_data.Nodes.Add("EBSD detector")
        With TV_data.Nodes.Item(6)

            .Nodes.Add("Model: " + param_scan.EBSD_detector_Model.ToString)
            .Nodes.Add("Port position: " + param_scan.EBSD_detector_Port_position.ToString)
            .Nodes.Add("Jumbo frames: " + param_scan.EBSD_detector_Jumbo_frames.ToString)

        End With

        '   Detector angles
        Me.TV_data.Nodes.Add("Detector angles")
        With TV_data.Nodes.Item(7)
            .Nodes.Add("Euler 1: " + param_scan.Detector_angles_Euler_1.ToString + " °")
            .Nodes.Add("Euler 2: " + param_scan.Detector_angles_Euler_2.ToString + " °")
            .Nodes.Add("Euler 3: " + param_scan.Detector_angles_Euler_3.ToString + " °")
            .Nodes.Add("Azimuthal: " + param_scan.Detector_angles_Azimuthal.ToString + " °")
            .Nodes.Add("Elevation: " + param_scan.Detector_angles_Elevation.ToString + " °")
        End With

        '   Acquisition settings
        Me.TV_data.Nodes.Add("Acquisition settings")
        With TV_data.Nodes.Item(8)
            .Nodes.Add("Frame rate: " + param_scan.Acquisition_settings_Frame_rate.ToString + " fps")
            .Nodes.Add("Resolution: " + param_scan.Acquisition_settings_Resolution_X.ToString + "x" + param_scan.Acquisition_settings_Resolution_Y.ToString + " px")
            .Nodes.Add("Exposure time: " + param_scan.Acquisition_settings_Exposure_time.ToString + " µs")
            .Nodes.Add("Gain: " + param_scan.Acquisition_settings_Gain.ToString)
        End With

        '   Calibration
        Me.TV_data.Nodes.Add("Calibration settings")
        With TV_data.Nodes.Item(9)
            .Nodes.Add("Frame rate: " + param_scan.Calibration_settings_Frame_rate.ToString + " fps")
            .Nodes.Add("Resolution: " + param_scan.Calibration_settings_Resolution_X.ToString + "x" + param_scan.Calibration_settings_Resolution_Y.ToString + " px")
            .Nodes.Add("Exposure time: " + param_scan.Calibration_settings_Exposure_time.ToString + " µs")
            .Nodes.Add("Gain: " + param_scan.Calibration_settings_Gain.ToString)
        End With

        '   specimen
        Me.TV_data.Nodes.Add("Specimen")
        With TV_data.Nodes.Item(10)
            .Nodes.Add("Name: " + param_scan.Specimen_Name)
            .Nodes.Add("Mounting: " + param_scan.Specimen_Mounting)
        End With

        '  region of interest
        Me.TV_data.Nodes.Add("Region of interest")
        With TV_data.Nodes.Item(11)
            .Nodes.Add("Area")
            ' This inner index 0 is the "Area" child just added under "Region of interest", not
            ' the tree root.
            With .Nodes.Item(0)
                .Nodes.Add("Top: " + param_scan.area_top.ToString + " px")
                .Nodes.Add("Left: " + param_scan.area_left.ToString + " px")
                .Nodes.Add("Width: " + param_scan.area_width.ToString + " px")
                .Nodes.Add("Height: " + param_scan.area_height.ToString + " px")
                .Nodes.Add("Step size: " + param_scan.area_step_size.ToString + " µm")
                .Nodes.Add("Number of samples: " + param_scan.area_NbpixX.ToString + "x" + param_scan.area_NbpixY.ToString + " px")
                .Nodes.Add("Scan time: " + param_scan.area_scantime)
            End With

        End With

        'points of interest
        Me.TV_data.Nodes.Add("Points of interest")
        With TV_data.Nodes.Item(12)
            .Nodes.Add("Acquisition patterns")
            With .Nodes.Item(0)
                ' Only the first acquisition position is shown, and only when the X array is not
                ' empty. The Y array is read at the same index.
                If param_scan.Acquisition_patterns_position_X.Length > 0 Then .Nodes.Add("Acquisition: " + param_scan.Acquisition_patterns_position_X(0).ToString + "," + param_scan.Acquisition_patterns_position_Y(0).ToString + " px")
            End With

            .Nodes.Add("Calibration patterns")
            With .Nodes.Item(1)
                ' An empty X array skips the loop. Each entry reads the Y array at the same index,
                ' so the two arrays must be at least the same length.
                For i = 0 To param_scan.Calibration_patterns_position_X.Length - 1
                    .Nodes.Add("Acquisition: " + param_scan.Calibration_patterns_position_X(i).ToString + "," + param_scan.Calibration_patterns_position_Y(i).ToString + " px")
                Next
            End With


        End With

    End Sub

    ''' <summary>
    ''' Fills the metadata tree, then sizes the range controls to the map and the pattern-centre
    ''' controls to the calibration resolution.
    ''' </summary>
    Private Sub init_control()

        Rempli_TV_Data()

        'Les ND

        NUD_X_min.Minimum = 0
        ' The bounds are set before the values because NumericUpDown throws when Value is outside
        ' Minimum..Maximum. Min controls run 0..N-1 and max controls run 1..N, so the defaults 0
        ' and N cover the whole map.
        NUD_X_min.Maximum = param_scan.area_NbpixX - 1
        NUD_Y_min.Minimum = 0
        NUD_Y_min.Maximum = param_scan.area_NbpixY - 1
        NUD_X_max.Minimum = 1
        NUD_X_max.Maximum = param_scan.area_NbpixX
        NUD_Y_max.Minimum = 1
        NUD_Y_max.Maximum = param_scan.area_NbpixY

        NUD_X_min.Value = 0
        NUD_Y_min.Value = 0
        NUD_X_max.Value = param_scan.area_NbpixX
        NUD_Y_max.Value = param_scan.area_NbpixY
        ' These values must fall within the bounds the controls already have, or the assignment
        ' throws.
        NUD_DD.Value = param_scan.Acquisition_settings_DD
        NUD_PC_X.Value = param_scan.Acquisition_settings_PC_X
        NUD_PC_Y.Value = param_scan.Acquisition_settings_PC_Y

        NUD_PCX_Min.Value = 0
        NUD_PCX_Max.Value = param_scan.Calibration_settings_Resolution_X
        NUD_PCY_Min.Value = 0
        NUD_PCY_Max.Value = param_scan.Calibration_settings_Resolution_Y

    End Sub

    ''' <summary>
    ''' Allocates the seven result maps with one cell per map point, for example 100x80 cells for a
    ''' 100x80 scan. ReDim without Preserve discards any earlier results.
    ''' </summary>
    Private Sub dimensionnement()
        With Les_resultats
            ReDim .Phi1(param_scan.area_NbpixX - 1, param_scan.area_NbpixY - 1)
            ReDim .Phi0(param_scan.area_NbpixX - 1, param_scan.area_NbpixY - 1)
            ReDim .Phi2(param_scan.area_NbpixX - 1, param_scan.area_NbpixY - 1)
            ReDim .phase(param_scan.area_NbpixX - 1, param_scan.area_NbpixY - 1)
            ReDim .BC(param_scan.area_NbpixX - 1, param_scan.area_NbpixY - 1)
            ReDim .BS(param_scan.area_NbpixX - 1, param_scan.area_NbpixY - 1)
            ReDim .MAD(param_scan.area_NbpixX - 1, param_scan.area_NbpixY - 1)
        End With

    End Sub

    ''' <summary>
    ''' Shows the selected phase: name, comment, symmetry, lattice parameters and atoms. Nodes 3 and
    ''' 4 are reached by index, so the order of the Add calls above them matters.
    ''' </summary>
    Private Sub CmB_Phases_lues_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmB_Phases_lues.SelectedIndexChanged

        Dim ind As Integer
        ind = CmB_Phases_lues.SelectedIndex
        TV_phases.Nodes.Clear()

        With TV_phases
            .Nodes.Add("Name: " + les_phases_lues(ind).Nom)
            .Nodes.Add("Comment: " + les_phases_lues(ind).Comment)
            .Nodes.Add("Symmetry: " & les_phases_lues(ind).SystemCrist & " " & les_phases_lues(ind).Motif & " " & les_phases_lues(ind).Spatial_Grp)
            .Nodes.Add("Lattice parameters:")

            With .Nodes.Item(3)
                .Nodes.Add("a: " & les_phases_lues(ind).latt_a)
                .Nodes.Add("b: " & les_phases_lues(ind).latt_b)
                .Nodes.Add("c: " & les_phases_lues(ind).latt_c)
                .Nodes.Add("alpha: " & les_phases_lues(ind).latt_al)
                .Nodes.Add("beta: " & les_phases_lues(ind).latt_be)
                .Nodes.Add("gamma: " & les_phases_lues(ind).latt_ga)
            End With


            .Nodes.Add("Atoms: ")
            With .Nodes.Item(4)
                Dim ii As Integer
                ' Each atom gets a node at index i under "Atoms:", and its X/Y/Z coordinates go in
                ' a child of that node.
                For i = 0 To les_phases_lues(ind).NbAtome - 1
                    .Nodes.Add((i + 1).ToString + ": " + les_phases_lues(ind).NomAtome(i))
                    .Nodes(i).Nodes.Add("X/Y/Z: " & les_phases_lues(ind).Coord_X(i) & " / " & les_phases_lues(ind).Coord_Y(i) & " / " & les_phases_lues(ind).Coord_Z(i))
                Next
            End With

            .ExpandAll()
        End With

    End Sub
    Private Sub btn_Add_Click(sender As Object, e As EventArgs) Handles btn_Add.Click
        Try
            ListView1.Items.Add(les_phases_lues(CmB_Phases_lues.SelectedIndex).Nom)
            NbPhases = NbPhases + 1

            ' ReDim Preserve keeps the earlier phases. For example, NbPhases 2 gives indexes 0..1,
            ' and the new phase goes at index 1.
            ReDim Preserve les_phases(NbPhases - 1)
            les_phases(NbPhases - 1) = les_phases_lues(CmB_Phases_lues.SelectedIndex)
            les_phases(NbPhases - 1).seuil_dhkl = NUD_D_hkl_limit.Value
            les_phases(NbPhases - 1).seuil_fact_struct = NUD_seuil_fact_struct.Value
            Label23.Text = "When all phases are loaded, go to tab ""3 - Calibration"""

            les_phases(NbPhases - 1).Nom = les_phases_lues(CmB_Phases_lues.SelectedIndex).Nom
            les_phases(NbPhases - 1).Spatial_Grp = les_phases_lues(CmB_Phases_lues.SelectedIndex).Spatial_Grp
        Catch ex As Exception
            MsgBox("First select a phase in the list")
        End Try
    End Sub

    ''' <summary>
    ''' Removes the most recently added phase. The ListView item and the les_phases entry share
    ''' index NbPhases-1, so both shrink together. At zero, ReDim Preserve with bound -1 leaves an
    ''' empty array. Any exception is ignored.
    ''' </summary>
    Private Sub btn_remove_Click(sender As Object, e As EventArgs) Handles btn_remove.Click
        Try
            If NbPhases > 0 Then
                NbPhases = NbPhases - 1
                ListView1.Items.Remove(ListView1.Items(NbPhases))
                ReDim Preserve les_phases(NbPhases - 1)
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Calibrates on the current calibration pixel with the band count raised to 12, then restores
    ''' 9 on every path. It turns the single result into PC/DD maps over the whole map, writes them
    ''' to file, and displays the calibration read back from disk.
    ''' </summary>
    Private Sub Btn_Load_Pattern_Calib_Click(sender As Object, e As EventArgs) Handles Btn_Load_Pattern_Calib.Click
        abort = False
        Dim lacal(3) As structure_single_calibration
        Dim Quat As structure_single_calibration
        NUD_Nb_bande.Value = 12
        If NbPhases > 0 Then
            Quat = fais_la_calibration(lepix_courant_calibration)
        Else
            MsgBox("Please first load at least one phase")
            NUD_Nb_bande.Value = 9
            Exit Sub
        End If
        NUD_Nb_bande.Value = 9
        ' fais_la_calibration can set abort, and then nothing is written.
        If abort Then Exit Sub

        Dim laCali As structure_calibration

        Dim les_dim_folder_nordif As Range_x_y


        laCali = Nothing

        ' One pattern centre (X, Y) and detector distance per map point.
        ReDim laCali.PCX_pix(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim laCali.PCY_pix(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim laCali.DD_pix(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        If RB_varying_Geometry.Checked = True Then


            Dim ix, iy, le_x_init_step1, le_y_init_step1 As Integer
            Dim DX, DY, axe_X_min, axe_X_max, axe_y_min, axe_y_max As Single
            ' lepix is a row-major flat index. With NbpixX = 100, lepix 250 gives ix = 50 and iy =
            ' 2.
            ix = Int(Quat.lepix Mod lo_EBSD.NbpixX)
            iy = CInt(Int(Quat.lepix / lo_EBSD.NbpixX))

            ' The step size divided by 1000 gives the reference point's beam position in the same
            ' units as EBSD_detector_Width_mm.
            DX = ix * param_scan.area_step_size / 1000
            DY = iy * param_scan.area_step_size / 1000

            For le_x_init_step1 = 0 To lo_EBSD.NbpixX - 1
                For le_y_init_step1 = 0 To lo_EBSD.NbpixY - 1
                    Dim Eloy, Elox As Single
                    ' The beam offset from the reference point is divided by the detector size per
                    ' pattern pixel, which gives a shift in pattern pixels. For example, an offset
                    ' of 0.01 with width 20 over 400 pixels gives 0.01 / 0.05 = 0.2 pixels.
                    Elox = ((le_x_init_step1 * param_scan.area_step_size / 1000 - DX)) / (param_scan.EBSD_detector_Width_mm / param_scan.Acquisition_settings_Resolution_X)
                    Eloy = ((le_y_init_step1 * param_scan.area_step_size / 1000 - DY)) / (param_scan.EBSD_detector_Width_mm / param_scan.Acquisition_settings_Resolution_Y)
                    laCali.PCX_pix(le_x_init_step1, le_y_init_step1) = Quat.pcx + Elox
                    ' The Y shift is split by the tilt: cos(90 - tilt) of it goes into PCY and
                    ' sin(90 - tilt) into DD. At tilt 70, one pixel of Y shift adds about 0.94 to
                    ' PCY and 0.34 to DD.
                    laCali.PCY_pix(le_x_init_step1, le_y_init_step1) = Quat.pcy + Math.Cos((90 - param_scan.Microscope_Tilt_angle) * Math.PI / 180) * Eloy
                    laCali.DD_pix(le_x_init_step1, le_y_init_step1) = Quat.dd + Math.Sin((90 - param_scan.Microscope_Tilt_angle) * Math.PI / 180) * Eloy
                Next
            Next

            ' affiche l'enveloope des PC
            Dim grap As Graphics = PB_Pattern_Calib.CreateGraphics
            Dim the_rect As Rectangle
            Dim axe_max_X, axe_min_X, axe_max_y, axe_min_y As Single
            axe_max_X = Maxifromarray(laCali.PCX_pix)
            axe_min_X = Minifromarray(laCali.PCX_pix)
            axe_max_y = Maxifromarray(laCali.PCY_pix)
            axe_min_y = Minifromarray(laCali.PCY_pix)
            the_rect.X = axe_min_X * PB_Pattern_Calib.Width / Largeur
            the_rect.Y = axe_min_y * PB_Pattern_Calib.Width / Largeur
            the_rect.Width = (axe_max_X - axe_min_X) * PB_Pattern_Calib.Width / Largeur
            the_rect.Height = (axe_max_y - axe_min_y) * PB_Pattern_Calib.Width / Largeur
            Using pn_env As New Drawing.Pen(Brushes.GreenYellow, 1)
                grap.DrawRectangle(pn_env, the_rect)
            End Using
            grap.Dispose()

        Else

            ' With fixed geometry, every map point gets the reference calibration unchanged.
            Dim il_x_init_step1, le_y_init_step1 As Integer
            For il_x_init_step1 = 0 To lo_EBSD.NbpixX - 1
                For le_y_init_step1 = 0 To lo_EBSD.NbpixY - 1
                    laCali.PCX_pix(il_x_init_step1, le_y_init_step1) = Quat.pcx
                    laCali.PCY_pix(il_x_init_step1, le_y_init_step1) = Quat.pcy
                    laCali.DD_pix(il_x_init_step1, le_y_init_step1) = Quat.dd
                Next
            Next
        End If

        ' Averages over the whole map are stored alongside the per-pixel arrays.
        laCali.PCX_avrg = Stat___Avrg_sng2D(laCali.PCX_pix)
        laCali.PCY_avrg = Stat___Avrg_sng2D(laCali.PCY_pix)
        laCali.DD_avrg = Stat___Avrg_sng2D(laCali.DD_pix)
        laCali.CurrentVersion = 20210200
        laCali.lecodefichier = lo_EBSD.lecodefichier

        laCali.Map_NbPixX = lo_EBSD.NbpixX
        laCali.Map_NbPixY = lo_EBSD.NbpixY


        ' The file name is built from the TORVATRO file's folder and base name plus Ext_CALI.
        write_calibration(TORVATRO_File_Info.folder + TORVATRO_File_Info.filename_sans_ext + Ext_CALI, laCali)
        laCali = Nothing


        Dim aname As String
        ' The read-back path replaces the last 10 characters of datafilefull_KIKU with
        ' ".cali.torvatro". The plot and the check mark are updated only when a file exists at
        ' that path.
        aname = datafilefull_KIKU.Substring(0, datafilefull_KIKU.Length - 10) + ".cali.torvatro"

        If File.Exists(aname) Then
            laCali = read_calibration(aname)
            trace_la_calibration(laCali)
            PB_CHECK_CALIBRATION.Visible = True
            lbl_CHECK_CALIBRATION.ForeColor = System.Drawing.Color.GreenYellow
        End If
    End Sub

    ''' <summary>
    ''' Bilinear interpolation from four corner values Fx(0..3) = F00, F10, F01, F11, evaluated at
    ''' each offset pair (dx(i), dy(k)) normalised by delta_x and delta_y. It returns a
    ''' Single(dx.Length-1, dy.Length-1) array as Array. Fx needs at least four elements.
    ''' </summary>
    Private Function interpolation_bilineaire(ByVal Fx() As Single, ByVal dx() As Integer, dy() As Integer, ByVal delta_x As Single, ByVal delta_y As Single) As Array
        Dim i As Integer
        Dim k As Integer
        Dim Fx_result(dx.Length - 1, dy.Length - 1) As Single
        Dim F00 As Single, F10 As Single, F01 As Single, F11 As Single
        Dim pente_X, pente_Y, termeXY As Single

        F00 = Fx(0)
        F10 = Fx(1)
        F01 = Fx(2)
        F11 = Fx(3)

        pente_X = F10 - F00
        pente_Y = F01 - F00
        ' Cross term of f = F00 + (F10-F00)u + (F01-F00)v + (F00+F11-F10-F01)uv. For corners 0,
        ' 10, 20, 40 at u = v = 0.5: 0 + 5 + 10 + 30*0.25 = 17.5, which is the corner average.
        termeXY = F00 + F11 - F10 - F01
        For i = 0 To dx.Length - 1
            For k = 0 To dy.Length - 1
                Fx_result(i, k) = pente_X * (dx(i)) / delta_x + pente_Y * (dy(k)) / delta_y + termeXY * dx(i) / delta_x * dy(k) / delta_y + F00
            Next
        Next

        Return Fx_result
    End Function
    ''' <summary>
    ''' Runs the map-wide calibration with the band count raised to 12, then sets it back to 9. It
    ''' restores the calibration resolution in param_scan from sav_calib_reso_X/Y. The completion
    ''' label is set whatever value abort ends with.
    ''' </summary>
    Private Sub btn_calibration_on_map_Click(sender As Object, e As EventArgs) Handles btn_calibration_on_map.Click
        abort = False
        If NbPhases > 0 Then
            NUD_Nb_bande.Value = 12

            calibration_3()

            NUD_Nb_bande.Value = 9

            param_scan.Calibration_settings_Resolution_X = sav_calib_reso_X
            param_scan.Calibration_settings_Resolution_Y = sav_calib_reso_Y


            '''''''''''''''''''''''''''''''''''''''
            Label24.Text = "The calibration is over, you can now index your map, go to tab ""4 - Indexation"""
        Else
            MsgBox("Please first load at least one phase")
        End If

    End Sub

End Class
