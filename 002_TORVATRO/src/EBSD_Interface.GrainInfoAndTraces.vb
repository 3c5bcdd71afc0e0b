' Draws overlays on the map image in PictureBox1: a box of per-grain average values with a leader
' line to the grain, and plane traces for one grain or for every grain. Both routines turn
' physical coordinates into image pixels with a scale factor built from the image size, the map
' pixel count and the step size. Grain data comes from the shared arrays XG, YG, GrEul and GrSize,
' and the map data from listmap and lo_EBSD. For traces, the Miller indices entered on the form
' become a plane normal for the grain's phase, which may be multiplied by that phase's symmetry
' matrices. Each normal is rotated by the grain orientation into the display frame and drawn as a
' short labelled line centred on the grain. draw_traces_allgrains runs grain detection first when
' GrSize is Nothing, and it disposes the Graphics it is given.
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Speech.Synthesis
Imports Accord.Imaging.Filters
Imports Accord.Math
Imports Accord.Video.FFMPEG
Imports LiveCharts.Wpf.Charts.Base
Imports Microsoft.Win32
Imports NationalInstruments
Imports Point = System.Drawing.Point
Imports Size = System.Drawing.Size
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Class-level coordinates; draw_traces has parameters with the same names, which shadow these
    ''' fields inside that method.
    ''' </summary>
    Dim leX, leY As Integer
    ''' <summary>
    ''' Draws a box in one corner of Panel43 with a line per map in listmap, giving the map title,
    ''' the grain's value and the unit. A line joins the box to the grain's position in image
    ''' pixels, and the current map's line is coloured DodgerBlue.
    ''' </summary>
    Public Sub write_info_grain(legraphics As Graphics, legraintrace As Integer, lacouleur As Color)

        Dim ajoutemm1 As Integer = 10
        Dim laPoliceMoyGr As New Font("Arial", ajoutemm1, FontStyle.Bold)
        Dim lafacteurimage As Single
        ' Image pixels per physical unit along X; for example, a 1000 px wide image, NbpixX = 200
        ' and stepX = 0.5 give 1000/200/0.5 = 10 px per unit.
        lafacteurimage = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX / lo_EBSD.stepX

        ' Starts from the grain centroid in physical units, the same units that XG and YG hold.
        Dim lexgrain As Single = XG(legraintrace)
        Dim leygrain As Single = YG(legraintrace)

        ' When the HR_EBSD form is open, its reference point for the grain replaces the centroid;
        ' that point is in map pixel indices, so it is multiplied by the step sizes to get
        ' physical units. The call is late-bound through Object.
        Dim HR_EBSD_ouvert As Object = Application.OpenForms("HR_EBSD")
        If HR_EBSD_ouvert IsNot Nothing Then
            lexgrain = HR_EBSD_ouvert.Grain_Ref_HREBSD(legraintrace).X * lo_EBSD.stepX
            leygrain = HR_EBSD_ouvert.Grain_Ref_HREBSD(legraintrace).Y * lo_EBSD.stepY
        End If


        ' Y is scaled by the X-derived factor too, so both axes share one scale; for example, a
        ' grain at (25, 12) with factor 10 lands at (250, 120) px.
        lexgrain = lexgrain * lafacteurimage
        leygrain = leygrain * lafacteurimage

        Dim lenombredelignes As Integer
        Dim lalargeur As Single

        Dim leheight As Single = 0

        Dim rectangle1 As Rectangle


        Dim lepointentrerect, lepointsortierect As PointF

        ' The height of this sample text serves as the height of one line of text and also as the
        ' margin from the panel edges.
        Dim lasizedutext = legraphics.MeasureString("AAA", laPoliceMoyGr)
        ' This first pass only measures: each map adds one line height, and the widest line sets
        ' the box width. The text is built as in the drawing pass below, so the measured widths
        ' match what is drawn.
        For Each map In listmap
            Dim lavaleurmoynormee As Single

            Dim lavaleurtex As String

            ' For the Euler angles map, the grain's three angles are shown, converted from radians
            ' to degrees and rounded to two decimals, instead of a map average.
            If map.titre = "Euler Angles Map" Then

                lavaleurtex = Math.Round(GrEul(legraintrace).fi1 * 180 / Math.PI, 2).ToString + "°, " + Math.Round(GrEul(legraintrace).fi * 180 / Math.PI, 2).ToString + "°, " + Math.Round(GrEul(legraintrace).fi2 * 180 / Math.PI, 2).ToString + "°"
            Else

                ' Every other map shows its data averaged over the grain, formatted through
                ' Single_to_string for that map.
                lavaleurmoynormee = average_ONE_grain_2D_nbgrain(map.lesdonneesdelamap, legraintrace)

                lavaleurtex = Single_to_string(lavaleurmoynormee, map)
            End If
            ' rectangle1 starts at zero size, so its height grows by one line for each map.
            rectangle1.Height = rectangle1.Height + lasizedutext.Height
            lavaleurmoynormee = average_ONE_grain_2D_nbgrain(map.lesdonneesdelamap, legraintrace)

            Dim laSizeduTextmapUNSELECT As SizeF = legraphics.MeasureString(map.titre + ": " + lavaleurtex + " " + map.unite, laPoliceMoyGr)
            If laSizeduTextmapUNSELECT.Width > lalargeur Then
                lalargeur = laSizeduTextmapUNSELECT.Width
            End If

        Next

        ' Adds 5 px of padding to the width; the height gets the padding plus one more line for
        ' the header text.
        rectangle1.Width = lalargeur + 5
        rectangle1.Height = rectangle1.Height + 5 + lasizedutext.Height

        ' The box goes in the corner opposite the grain so it does not cover it. The grain
        ' position is compared with the image size, but the box is placed against Panel43's size.
        ' For example, in an 800×600 image a grain at (600, 450) is right and low, so it is
        ' quadrant 4 and the box goes at the top-left.
        Dim lequadrant As Integer
        If lexgrain > (PictureBox1.BackgroundImage.Width / 2) Then
            If leygrain > (PictureBox1.BackgroundImage.Height / 2) Then
                lequadrant = 4
                rectangle1.Y = lasizedutext.Height
                rectangle1.X = lasizedutext.Height
            Else
                lequadrant = 2
                rectangle1.Y = Panel43.Height - rectangle1.Height - lasizedutext.Height
                rectangle1.X = lasizedutext.Height
            End If


        Else
            If leygrain > (PictureBox1.BackgroundImage.Height / 2) Then
                lequadrant = 3
                rectangle1.Y = lasizedutext.Height
                rectangle1.X = Panel43.Width - rectangle1.Width - lasizedutext.Height
            Else
                lequadrant = 1
                rectangle1.Y = Panel43.Height - rectangle1.Height - lasizedutext.Height
                rectangle1.X = Panel43.Width - rectangle1.Width - lasizedutext.Height
            End If
        End If

        Dim decalx As Single = (lexgrain - rectangle1.X + rectangle1.Width) / 2

        ' Fills the box with a dark colour at alpha 196 so the map shows faintly through it, then
        ' outlines it in the caller's colour.
        legraphics.FillRectangle(New SolidBrush(Color.FromArgb(196, System.Drawing.Color.FromArgb(38, 46, 54))), rectangle1)
        legraphics.DrawRectangle(New Pen(New SolidBrush(lacouleur), 1), rectangle1)
        ' Picks the box corner that faces the grain: quadrant 1 (box bottom-right) uses the
        ' top-left corner, and quadrant 4 (box top-left) uses the bottom-right corner.
        Select Case lequadrant
            Case 1
                lepointentrerect.X = rectangle1.X
                lepointentrerect.Y = rectangle1.Y
            Case 2
                lepointentrerect.X = rectangle1.X + rectangle1.Width
                lepointentrerect.Y = rectangle1.Y
            Case 3
                lepointentrerect.X = rectangle1.X
                lepointentrerect.Y = rectangle1.Y + rectangle1.Height
            Case 4
                lepointentrerect.X = rectangle1.X + rectangle1.Width
                lepointentrerect.Y = rectangle1.Y + rectangle1.Height
        End Select

        ' New Point converts the Single grain coordinates to whole pixels for the end of the
        ' leader line.
        legraphics.DrawLine(New Pen(New SolidBrush(lacouleur), 1), lepointentrerect, New Point(lexgrain, leygrain))
        ' The header sits 5 px inside the box, and each map line below it is placed one more line
        ' height down.
        legraphics.DrawString("Average values in the selected grain:", laPoliceMoyGr, New SolidBrush(Color.GreenYellow), rectangle1.X + 5, rectangle1.Y + 5)
        leheight = lasizedutext.Height
        ' The second pass repeats the text of the first pass, in the same order, and draws it.
        For Each map In listmap
            Dim lavaleurmoynormee As Single = 0
            Dim lavaleurtex As String

            If map.titre = "Euler Angles Map" Then

                lavaleurtex = Math.Round(GrEul(legraintrace).fi1 * 180 / Math.PI, 2).ToString + "°, " + Math.Round(GrEul(legraintrace).fi * 180 / Math.PI, 2).ToString + "°, " + Math.Round(GrEul(legraintrace).fi2 * 180 / Math.PI, 2).ToString + "°"
            Else
                lavaleurmoynormee = average_ONE_grain_2D_nbgrain(map.lesdonneesdelamap, legraintrace)

                lavaleurtex = Single_to_string(lavaleurmoynormee, map)
            End If

            ' The line for the map being shown is highlighted by comparing titles.
            If map.titre = currentmap.titre Then
                legraphics.DrawString(map.titre + ": " + lavaleurtex + " " + map.unite, laPoliceMoyGr, New SolidBrush(Color.DodgerBlue), rectangle1.X + 5, rectangle1.Y + leheight + 5)
            Else
                legraphics.DrawString(map.titre + ": " + lavaleurtex + " " + map.unite, laPoliceMoyGr, New SolidBrush(lacouleur), rectangle1.X + 5, rectangle1.Y + leheight + 5)
            End If
            leheight = leheight + lasizedutext.Height

        Next

    End Sub
    Private Sub chargepatterns()


    End Sub
    ''' <summary>
    ''' Draws the traces of the plane (NUD_Tr_h NUD_Tr_k NUD_Tr_l) for one grain with Euler angles
    ''' phi1, phi0 and phi2. The grain is at (leX, leY) in physical units, shifted by pos_X and
    ''' pos_Y, and grsiz sets the trace length. laphase is zero-based here.
    ''' </summary>
    Private Sub draw_traces(phi1 As Single, phi0 As Single, phi2 As Single, laphase As Integer, leX As Single, leY As Single, grsiz As Single, ByVal g As Graphics, pos_X As Single, pos_Y As Single)
        Dim w As Integer = PictureBox1.BackgroundImage.Width
        Dim h As Integer = PictureBox1.BackgroundImage.Height
        g.SmoothingMode = SmoothingMode.HighQuality
        g.CompositingQuality = CompositingQuality.HighQuality
        Dim factor As Single
        ' The scale is taken from the larger image side; for example, a 1000×500 image with NbpixX
        ' = 200 gives 5, and dividing by stepX = 0.5 makes it 10 px per unit.
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            factor = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
        Else
            factor = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        End If

        factor = factor / lo_EBSD.stepX


        'le point des grains qui clignote
        Dim li_trace_color_point As New SolidBrush(Color.FromArgb(96, 173, 255, 47))
        Dim li_trace_color_pen_select As New SolidBrush(Color.FromArgb(255, 255, 0, 0))
        Dim li_trace_pen_marqueur As New Pen(btn_trace_color.BackColor, Convert.ToSingle(NUD_traces_thickness.Value))

        Dim pen_select = New Pen(Color.FromArgb(255, 173, 255, 47), 2)
        Dim pen_select_idem = New Pen(Color.FromArgb(255, 255, 0, 0), 2)

        ' Converts the transparency percentage to alpha; for example, 25% gives 255 × 0.75 =
        ' 191.25, which becomes 191.
        Dim transparence As Integer = Convert.ToInt32(255 * (1 - NUD_traces_transparent.Value / 100))
        Dim pen_select_idem_trace As New Pen(Color.FromArgb(transparence, btn_trace_color.BackColor), Convert.ToSingle(NUD_traces_thickness.Value))

        Dim laPoliceTr As New Font("Arial", 12, FontStyle.Bold)
        Dim nomgraintr As New SolidBrush(btn_trace_text_color.BackColor)

        Dim ligne_direction0(2), ligne_direction(2) As Single
        Dim long_lign_pix As Single
        ' Length = max(10, grsiz × factor × NUD_Tr_size / 20); for example, grsiz 8, factor 10 and
        ' size 5 give 8 × 10 / 4 = 20 px, and small grains never go below 10 px.
        Dim long_lign_pix_fact As Single = 20 / NUD_Tr_size.Value
        long_lign_pix = Math.Max(10, grsiz * factor / long_lign_pix_fact)
        ligne_direction0(0) = NUD_Tr_h.Value
        ligne_direction0(1) = NUD_Tr_k.Value
        ligne_direction0(2) = NUD_Tr_l.Value
        ' When the entered indices are all zero the norm is 0, and nothing is drawn.
        Dim conteur0 As Single = Math.Sqrt((ligne_direction0(0) * ligne_direction0(0)) + (ligne_direction0(1) * ligne_direction0(1)) + (ligne_direction0(2) * ligne_direction0(2)))
        Dim nbrefam As Integer
        If conteur0 > 0 Then
            ligne_direction0(0) = ligne_direction0(0) / conteur0
            ligne_direction0(1) = ligne_direction0(1) / conteur0
            ligne_direction0(2) = ligne_direction0(2) / conteur0
            Dim ligne_direction_TLvect0 As vecteur

            Dim ligne_direction_TL(2) As Single

            Dim X, Y, X1, Y1 As Single

            Dim rotmatr(2, 2), rotmatrvisu(2, 2) As Single
            ' Orientation matrix of the grain, then re-expressed in the sample frame chosen by the
            ' user through rotate_repere_frame_user.
            rotmatr = EULERtrans(phi1, phi0, phi2)
            rotmatrvisu = rotate_repere_frame_user(rotmatr)


            Dim lepointdetraceX As Single = leX * factor
            Dim lepointdetraceY As Single = leY * factor


            Dim indphcour As Integer

            ' Converts laphase to a 1-based index; les_phases and LesMatSyms are then read at
            ' indphcour - 1, so laphase = -1 draws nothing.
            indphcour = laphase + 1

            If indphcour >= 1 Then
                Dim lematsym As String = lo_EBSD.les_phases(indphcour - 1).SystemCrist
                Dim leformehexa As Integer
                ' The hexagonal convention passed to calculnormal is 1 when RB_x_in_a is checked
                ' and 2 otherwise.
                leformehexa = 2
                If RB_x_in_a.Checked = True Then
                    leformehexa = 1
                End If

                Dim lenormalplan As vecteur

                ' Replaces the normalised Miller indices with the plane normal in the crystal's
                ' Cartesian frame for this phase's lattice.
                lenormalplan = calculnormal(ligne_direction0(0), ligne_direction0(1), ligne_direction0(2), lo_EBSD.les_phases(indphcour - 1), leformehexa)

                ligne_direction0(0) = lenormalplan.X
                ligne_direction0(1) = lenormalplan.Y
                ligne_direction0(2) = lenormalplan.Z
                ' With the full family option, each row of the phase's symmetry table gives one
                ' trace; otherwise only row 0 is used.
                If CB_FullFam.Checked = True Then

                    nbrefam = lo_EBSD.LesMatSyms(indphcour - 1).Rows.Count
                Else
                    nbrefam = 1
                End If

                For k = 0 To nbrefam - 1

                    ligne_direction = MULTVECtable(ligne_direction0, lo_EBSD.LesMatSyms(indphcour - 1), k)

                    conteur0 = Math.Sqrt((ligne_direction(0) * ligne_direction(0)) + (ligne_direction(1) * ligne_direction(1)) + (ligne_direction(2) * ligne_direction(2)))
                    ' A zero-length result ends the loop, so no later symmetry operations are
                    ' drawn for this grain.
                    If conteur0 > 0 Then
                        ligne_direction(0) = ligne_direction(0) / conteur0
                        ligne_direction(1) = ligne_direction(1) / conteur0
                        ligne_direction(2) = ligne_direction(2) / conteur0
                        For ii = 0 To 2
                            ' Rotates the normal into the display frame: TL = rotmatrvisu · n.
                            ligne_direction_TL(ii) = (ligne_direction(0) * rotmatrvisu(ii, 0)) + (ligne_direction(1) * rotmatrvisu(ii, 1)) + (ligne_direction(2) * rotmatrvisu(ii, 2))
                        Next

                        ' A normal that rounds to (0, 0, ±1) lies parallel to the image plane, so
                        ' it has no trace direction and is skipped.
                        If Math.Abs(Math.Round(ligne_direction_TL(0), 6)) = 0 And Math.Abs(Math.Round(ligne_direction_TL(1), 6)) = 0 And Math.Abs(Math.Round(ligne_direction_TL(2), 6)) = 1 Then
                        Else
                            ' Angle = Atan2(TL0, TL1). For example, TL = (0, 1, 0) gives 0, a
                            ' horizontal line; TL = (1, 0, 0) gives π/2, a vertical line, which is
                            ' labelled -90° because the label negates the angle.
                            Dim angle_l2 As Single = Math.Atan2(ligne_direction_TL(0), ligne_direction_TL(1))

                            Dim angle_lin As Single
                            angle_lin = (1 - angle_l2) / 2

                            X = 0.0
                            Y = 1.0
                            X1 = (angle_l2 + 1) / 2
                            Y1 = 0.0

                            X = long_lign_pix / 2 * Math.Cos(angle_l2)
                            Y = long_lign_pix / 2 * Math.Sin(angle_l2)
                            X1 = -X
                            Y1 = -Y

                            ' With the swapped y names, the line runs from (X, Y) to (-X, -Y), so
                            ' it is centred on the grain point with half its length on each side.
                            Dim xA, yA, xB, yB As Single
                            xA = X
                            yB = Y
                            xB = X1
                            yA = Y1

                            Dim tabmillerplan(2) As Integer
                            ' Turns the symmetry-rotated normal back into integer indices for the
                            ' label, so each family member is labelled with its own indices.
                            tabmillerplan = Vect_to_Miller(ligne_direction)

                            g.DrawLine(pen_select_idem_trace, xA + lepointdetraceX + pos_X, yB + lepointdetraceY + pos_Y, xB + lepointdetraceX + pos_X, yA + lepointdetraceY + pos_Y)
                            Dim textangle As String = " | " + Math.Round(-angle_l2 * 180 / Math.PI, 2).ToString + "°"
                            If CB_Traces_Text.Checked = True Then
                                ' The label is placed 4 px right of and 4 px above endpoint A.
                                g.DrawString(tabmillerplan(0).ToString + " " + tabmillerplan(1).ToString + " " + tabmillerplan(2).ToString + textangle, laPoliceTr, nomgraintr, New Point(xA + lepointdetraceX + 4 + pos_X, yB + lepointdetraceY - 4 + pos_Y))
                            End If


                        End If
                    Else
                        Exit For
                    End If
                Next

            End If
        End If


    End Sub

    ''' <summary>
    ''' Draws traces for grains 1 to nbgrain. scale multiplies the pixel factor, so a scale of 2
    ''' doubles both the positions and the line lengths. At the end it flushes and disposes g, so
    ''' the caller must not use g afterwards.
    ''' </summary>
    Private Sub draw_traces_allgrains(g As Graphics, pos_X As Single, pos_Y As Single, scale As Integer)
        ' GrSize is Nothing until grains are detected, so detection runs first; N_Step_G and
        ' I_Step_G are set for the progress count and reset to 0 afterwards.
        If GrSize Is Nothing Then
            Dim ladetectiondesgrains As New Grain_Detection
            N_Step_G = 5
            I_Step_G = 0
            ladetectiondesgrains.detectgr(False, True, False, True)
            N_Step_G = 0
            I_Step_G = 0
        End If
        ' Redraws the current map before the traces are drawn over it.
        redraw(currentmap)

        Dim w As Integer = PictureBox1.BackgroundImage.Width
        Dim h As Integer = PictureBox1.BackgroundImage.Height
        g.SmoothingMode = SmoothingMode.HighQuality
        g.CompositingQuality = CompositingQuality.HighQuality
        Dim factor As Single
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            factor = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
        Else
            factor = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        End If

        factor = factor / lo_EBSD.stepX * scale

        'le point des grains qui clignote
        Dim li_trace_color_point As New SolidBrush(Color.FromArgb(96, 173, 255, 47))
        Dim li_trace_color_pen_select As New SolidBrush(Color.FromArgb(255, 255, 0, 0))
        Dim li_trace_pen_marqueur As New Pen(btn_trace_color.BackColor, Convert.ToSingle(NUD_traces_thickness.Value))

        Dim pen_select = New Pen(Color.FromArgb(255, 173, 255, 47), 2)
        Dim pen_select_idem = New Pen(Color.FromArgb(255, 255, 0, 0), 2)

        Dim transparence As Integer = Convert.ToInt32(255 * (1 - NUD_traces_transparent.Value / 100))
        Dim pen_select_idem_trace As Pen
        ' The default pen width is one map pixel in image pixels, capped at 10; for example,
        ' factor 10 and stepX 0.5 give 5. The custom option replaces it with the numeric value.
        Dim largeur As Single = Math.Min(factor * lo_EBSD.stepX, 10)
        If RB_traces_thick_custom.Checked = True Then
            largeur = NUD_traces_thickness.Value
        End If
        pen_select_idem_trace = New Pen(Color.FromArgb(transparence, btn_trace_color.BackColor), largeur)

        For legrain = 1 To nbgrain

            Dim laPoliceTr As New Font("Arial", 12, FontStyle.Bold)
            Dim nomgraintr As New SolidBrush(btn_trace_text_color.BackColor)

            Dim ligne_direction0(2), ligne_direction(2) As Single
            Dim long_lign_pix As Single
            Dim long_lign_pix_fact As Single = 20 / NUD_Tr_size.Value
            long_lign_pix = Math.Max(10, GrSize(legrain) * factor / long_lign_pix_fact)
            ' The Miller indices are read again for each grain, because the normal computed below
            ' overwrites ligne_direction0.
            ligne_direction0(0) = NUD_Tr_h.Value
            ligne_direction0(1) = NUD_Tr_k.Value
            ligne_direction0(2) = NUD_Tr_l.Value
            Dim conteur0 As Single = Math.Sqrt((ligne_direction0(0) * ligne_direction0(0)) + (ligne_direction0(1) * ligne_direction0(1)) + (ligne_direction0(2) * ligne_direction0(2)))
            Dim nbrefam As Integer
            If conteur0 > 0 Then
                ligne_direction0(0) = ligne_direction0(0) / conteur0
                ligne_direction0(1) = ligne_direction0(1) / conteur0
                ligne_direction0(2) = ligne_direction0(2) / conteur0
                Dim ligne_direction_TLvect0 As vecteur

                Dim ligne_direction_TL(2) As Single

                Dim X, Y, X1, Y1 As Single

                Dim rotmatr(2, 2), rotmatrvisu(2, 2) As Single
                ' Each grain uses its own stored Euler angles from GrEul.
                rotmatr = EULERtrans(GrEul(legrain).fi1, GrEul(legrain).fi, GrEul(legrain).fi2)
                rotmatrvisu = rotate_repere_frame_user(rotmatr)


                Dim lepointdetraceX As Single = XG(legrain) * factor
                Dim lepointdetraceY As Single = YG(legrain) * factor

                ' In custom phase mode, the lattice comes from the form's a, b, c, α, β and γ
                ' values. detectsym gives the crystal system, the space group follows from it, and
                ' the motif is read from les_spaces_groupes at Spatial_Grp - 1.
                If cb_trace_custom_phase.Checked = True Then
                    'a partie de la phase et en mem temps acquisition et construction des familles dans le monocristal.
                    Dim phasingcustom As String = detectsym(NUD_aa_1.Value, NUD_bb_1.Value, NUD_cc_1.Value, NUD_aalpha_1.Value, NUD_bbeta_1.Value, NUD_ggamma_1.Value)

                    Dim laphasecustom As New Structure_Phase
                    laphasecustom.latt_a = NUD_aa_1.Value
                    laphasecustom.Latt_b = NUD_bb_1.Value
                    laphasecustom.latt_c = NUD_cc_1.Value
                    laphasecustom.latt_al = NUD_aalpha_1.Value
                    laphasecustom.latt_be = NUD_bbeta_1.Value
                    laphasecustom.latt_ga = NUD_ggamma_1.Value
                    laphasecustom.SystemCrist = detectsym(NUD_aa_1.Value, NUD_bb_1.Value, NUD_cc_1.Value, NUD_aalpha_1.Value, NUD_bbeta_1.Value, NUD_ggamma_1.Value)
                    laphasecustom.Spatial_Grp = space_group_from_crystal_sym(laphasecustom.SystemCrist)
                    laphasecustom.Motif = les_spaces_groupes(laphasecustom.Spatial_Grp - 1).Motif

                    'identifier la cristallo
                    Dim normX1comme_a As Integer = 2
                    If RB_x_in_a.Checked = True Then
                        normX1comme_a = 1
                    End If
                    Dim lenormalplan As vecteur

                    ' The normal is computed against the custom lattice rather than the grain's
                    ' stored phase.
                    lenormalplan = calculnormal(ligne_direction0(0), ligne_direction0(1), ligne_direction0(2), laphasecustom, normX1comme_a)
                    ligne_direction0(0) = lenormalplan.X
                    ligne_direction0(1) = lenormalplan.Y
                    ligne_direction0(2) = lenormalplan.Z
                    'acquisition des familles
                    la_phase_courante.hexa_conv = "X_in_A"
                    la_phase_courante.Spatial_Grp = space_group_from_crystal_sym(phasingcustom)
                    Dim LesMatricesSymtempo As DataTable
                    LesMatricesSymtempo = matrices_de_sym(la_phase_courante)
                    'positionner sur la phase du grain o jes suis
                    Dim indicex, indicey As Integer

                    ' The phase is read at the map pixel holding the centroid; for example, XG
                    ' 12.3 with stepX 0.5 gives 24.6, which Int truncates to column 24.
                    indicex = Int(XG(legrain) / lo_EBSD.stepX)
                    indicey = Int(YG(legrain) / lo_EBSD.stepY)

                    Dim indphcour As Integer

                    indphcour = lo_EBSD.Phase(indicex, indicey)
                    ' Draws for every phase, or only for grains whose phase equals
                    ' NUD_traces_phases.
                    If CB_traces_all_phases.Checked = True OrElse indphcour = NUD_traces_phases.Value Then
                        If CB_FullFam.Checked = True Then

                            nbrefam = LesMatricesSymtempo.Rows.Count
                        Else
                            nbrefam = 1
                        End If
                        For k = 0 To nbrefam - 1
                            ' In this branch, the rotated normal is used without renormalising it
                            ' and without a zero-length check, unlike the stored-phase branch.
                            ligne_direction = MULTVECtable(ligne_direction0, LesMatricesSymtempo, k)

                            For ii = 0 To 2
                                ligne_direction_TL(ii) = (ligne_direction(0) * rotmatrvisu(ii, 0)) + (ligne_direction(1) * rotmatrvisu(ii, 1)) + (ligne_direction(2) * rotmatrvisu(ii, 2))
                            Next

                            If Math.Abs(Math.Round(ligne_direction_TL(0), 6)) = 0 And Math.Abs(Math.Round(ligne_direction_TL(1), 6)) = 0 And Math.Abs(Math.Round(ligne_direction_TL(2), 6)) = 1 Then
                            Else
                                Dim angle_l2 As Single = Math.Atan2(ligne_direction_TL(0), ligne_direction_TL(1))

                                Dim angle_lin As Single
                                angle_lin = (1 - angle_l2) / 2

                                X = 0.0
                                Y = 1.0
                                X1 = (angle_l2 + 1) / 2
                                Y1 = 0.0

                                X = long_lign_pix / 2 * Math.Cos(angle_l2)
                                Y = long_lign_pix / 2 * Math.Sin(angle_l2)
                                X1 = -X
                                Y1 = -Y

                                Dim xA, yA, xB, yB As Single
                                xA = X
                                yB = Y
                                xB = X1
                                yA = Y1

                                Dim tabmillerplan(2) As Integer
                                tabmillerplan = Vect_to_Miller(ligne_direction)

                                ' Adds half a step in image pixels so the trace is centred on the
                                ' map pixel rather than its top-left corner; for example, stepX
                                ' 0.5 and factor 10 add 2.5 px.
                                g.DrawLine(pen_select_idem_trace, xA + lepointdetraceX + pos_X + (lo_EBSD.stepX * factor / 2), yB + lepointdetraceY + pos_Y + (lo_EBSD.stepY * factor / 2), xB + lepointdetraceX + pos_X + (lo_EBSD.stepX * factor / 2), yA + lepointdetraceY + pos_Y + (lo_EBSD.stepY * factor / 2))
                                Dim textangle As String = " | " + Math.Round(-angle_l2 * 180 / Math.PI, 2).ToString + "°"
                                If CB_Traces_Text.Checked = True Then
                                    g.DrawString(tabmillerplan(0).ToString + " " + tabmillerplan(1).ToString + " " + tabmillerplan(2).ToString + textangle, laPoliceTr, nomgraintr, New Point(xA + lepointdetraceX + 4 + pos_X + (lo_EBSD.stepX * factor / 2), yB + lepointdetraceY - 4 + pos_Y + (lo_EBSD.stepY * factor / 2)))
                                End If


                            End If
                        Next

                    End If

                Else
                    Dim indicex, indicey As Integer

                    indicex = Int(XG(legrain) / lo_EBSD.stepX)
                    indicey = Int(YG(legrain) / lo_EBSD.stepY)

                    Dim indphcour As Integer

                    indphcour = lo_EBSD.Phase(indicex, indicey)
                    ' A phase value below 1 gets no trace, because les_phases is read at indphcour
                    ' - 1.
                    If indphcour >= 1 Then
                        If CB_traces_all_phases.Checked = True OrElse indphcour = NUD_traces_phases.Value Then
                            Dim lematsym As String = lo_EBSD.les_phases(indphcour - 1).SystemCrist
                            Dim leformehexa As Integer
                            leformehexa = 2
                            If RB_x_in_a.Checked = True Then
                                leformehexa = 1
                            End If

                            Dim lenormalplan As vecteur

                            lenormalplan = calculnormal(ligne_direction0(0), ligne_direction0(1), ligne_direction0(2), lo_EBSD.les_phases(indphcour - 1), leformehexa)
                            ligne_direction0(0) = lenormalplan.X
                            ligne_direction0(1) = lenormalplan.Y
                            ligne_direction0(2) = lenormalplan.Z
                            If CB_FullFam.Checked = True Then

                                ' The family size is the number of rows in this phase's symmetry
                                ' table.
                                nbrefam = lo_EBSD.LesMatSyms(indphcour - 1).Rows.Count
                            Else
                                nbrefam = 1
                            End If


                            For k = 0 To nbrefam - 1

                                ligne_direction = MULTVECtable(ligne_direction0, lo_EBSD.LesMatSyms(indphcour - 1), k)

                                conteur0 = Math.Sqrt((ligne_direction(0) * ligne_direction(0)) + (ligne_direction(1) * ligne_direction(1)) + (ligne_direction(2) * ligne_direction(2)))
                                If conteur0 > 0 Then
                                    ligne_direction(0) = ligne_direction(0) / conteur0
                                    ligne_direction(1) = ligne_direction(1) / conteur0
                                    ligne_direction(2) = ligne_direction(2) / conteur0
                                    For ii = 0 To 2
                                        ligne_direction_TL(ii) = (ligne_direction(0) * rotmatrvisu(ii, 0)) + (ligne_direction(1) * rotmatrvisu(ii, 1)) + (ligne_direction(2) * rotmatrvisu(ii, 2))
                                    Next

                                    If Math.Abs(Math.Round(ligne_direction_TL(0), 6)) = 0 And Math.Abs(Math.Round(ligne_direction_TL(1), 6)) = 0 And Math.Abs(Math.Round(ligne_direction_TL(2), 6)) = 1 Then
                                    Else
                                        Dim angle_l2 As Single = Math.Atan2(ligne_direction_TL(0), ligne_direction_TL(1))

                                        Dim angle_lin As Single
                                        angle_lin = (1 - angle_l2) / 2

                                        X = 0.0
                                        Y = 1.0
                                        X1 = (angle_l2 + 1) / 2
                                        Y1 = 0.0

                                        X = long_lign_pix / 2 * Math.Cos(angle_l2)
                                        Y = long_lign_pix / 2 * Math.Sin(angle_l2)
                                        X1 = -X
                                        Y1 = -Y

                                        Dim xA, yA, xB, yB As Single
                                        xA = X
                                        yB = Y
                                        xB = X1
                                        yA = Y1

                                        Dim tabmillerplan(2) As Integer
                                        tabmillerplan = Vect_to_Miller(ligne_direction)

                                        g.DrawLine(pen_select_idem_trace, xA + lepointdetraceX + pos_X + (lo_EBSD.stepX * factor / 2), yB + lepointdetraceY + pos_Y + (lo_EBSD.stepY * factor / 2), xB + lepointdetraceX + pos_X + (lo_EBSD.stepX * factor / 2), yA + lepointdetraceY + pos_Y + (lo_EBSD.stepY * factor / 2))
                                        Dim textangle As String = " | " + Math.Round(-angle_l2 * 180 / Math.PI, 2).ToString + "°"
                                        If CB_Traces_Text.Checked = True Then
                                            g.DrawString(tabmillerplan(0).ToString + " " + tabmillerplan(1).ToString + " " + tabmillerplan(2).ToString + textangle, laPoliceTr, nomgraintr, New Point(xA + lepointdetraceX + 4 + pos_X + (lo_EBSD.stepX * factor / 2), yB + lepointdetraceY - 4 + pos_Y + (lo_EBSD.stepY * factor / 2)))
                                        End If


                                    End If
                                Else
                                    ' A zero-length symmetric normal returns from the whole
                                    ' method, so no later grain is drawn and the closing steps at
                                    ' the end are not reached.
                                    Exit Sub
                                End If
                            Next

                        End If
                    End If

                End If

            Else
                ' All-zero Miller indices also return at the first grain, before any drawing.
                Exit Sub
            End If

            ' The font and brush are created for each grain and released at the end of that
            ' grain's pass.
            laPoliceTr.Dispose()
            nomgraintr.Dispose()
        Next
        li_trace_color_point.Dispose()
        li_trace_color_pen_select.Dispose()
        li_trace_pen_marqueur.Dispose()
        pen_select.Dispose()
        pen_select_idem.Dispose()
        pen_select_idem_trace.Dispose()
        ' Flushes pending drawing, disposes the Graphics that was passed in, and restores the
        ' default cursor.
        g.Flush()
        g.Dispose()
        Me.Cursor = Cursors.Default
    End Sub

End Class
