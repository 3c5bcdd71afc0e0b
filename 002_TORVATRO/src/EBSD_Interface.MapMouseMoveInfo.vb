' Handles mouse movement over the EBSD map image. It converts the cursor into physical coordinates
' and a map pixel index, then refreshes each view that shows data for that pixel: the custom-area
' polygon editor, the Kikuchi pattern window, the status bar, the colour-legend marker, the
' unit-cell preview, the Local_Info tab with its pole figure and IPF, the stereo projection
' window, Lattice3D, the crystal plane traces, the integration line, the zoom lens and the
' measuring ruler. The sections share the form fields NumPixXlocMouse/NumPixYlocMouse,
' listpointcustomarea, x1/y1/x2/y2, la_phase_courante and currentmap. Several sections call
' PictureBox1.Refresh before drawing through CreateGraphics, so each such repaint wipes overlays
' that earlier sections drew during the same move.
Imports System.IO.Compression
Imports System.Math
Imports System.Threading.Thread
Imports System.Drawing.Drawing2D
Imports System.Numerics
Imports Accord.Imaging.Filters
Imports System.Speech.Synthesis

Partial Public Class EBSD_Interface
    Inherits Form


    ''' <summary>
    ''' Runs on every mouse move, so each enabled section repeats its work and redraws on every
    ''' event.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        ' Any exception anywhere below lands in the empty outer Catch and silently ends the
        ' handler for this event, so every section after the failing one is skipped. This includes
        ' a missing BackgroundImage or out-of-range array indices.
        Try

            ' Screen pixels per unit of physical length. The image width divided by NbpixX gives
            ' screen pixels per map pixel, and dividing by stepX converts that to screen pixels
            ' per unit. For example, a width of 800, NbpixX of 200 and stepX of 0.5 give 4 / 0.5 =
            ' 8.
            Dim ratioXposition As Single = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX / lo_EBSD.stepX
            Dim ratioYposition As Single = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY / lo_EBSD.stepY
            ''pour l'info dans la statut bar
            Dim loc As Point = PictureBox1.PointToClient(Cursor.Position)
            ' Client pixels divided by the ratio give physical position. With the ratio of 8
            ' above, loc.X = 100 gives Xposition = 12.5.
            Dim Xposition As Single = loc.X / ratioXposition
            Dim Yposition As Single = loc.Y / ratioYposition

            ' Truncating position / step gives the map column. 12.5 / 0.5 gives column 25, which
            ' matches 100 screen pixels / 4 screen pixels per map pixel. These shared fields hold
            ' the cursor pixel for other code that reads them.
            NumPixXlocMouse = Int(Xposition / lo_EBSD.stepX)
            NumPixYlocMouse = Int(Yposition / lo_EBSD.stepY)

            ' The radius of vertex handles is half a map pixel on screen, never less than 5
            ' pixels. A width of 800 with 200 map pixels gives 4 / 2 = 2, so the radius becomes 5.
            Dim circleradius As Single = Max(5, (PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX) / 2)

            ''custom shape
            If CB_parti_custom_shape.Checked = True Or CB_custom_change_phases.Checked = True Then
                ' Drawing goes straight onto the control surface, so it lasts only until the next
                ' repaint of PictureBox1.
                Dim g As Graphics = PictureBox1.CreateGraphics

                For i = 0 To nbpointcustomarea - 1
                    ' Hit test against a square of side 2 * circleradius centred on each vertex.
                    ' The strict inequalities exclude the border. Each vertex under the cursor
                    ' gets a GreenYellow highlight disc.
                    If loc.X > (listpointcustomarea(i).X - circleradius) And loc.X < (listpointcustomarea(i).X + circleradius) And loc.Y > (listpointcustomarea(i).Y - circleradius) And loc.Y < (listpointcustomarea(i).Y + circleradius) Then
                        g.FillPie(Brushes.GreenYellow, (listpointcustomarea(i).X - circleradius), (listpointcustomarea(i).Y - circleradius), circleradius * 2, circleradius * 2, 0, 360)
                    End If
                Next
                ' A non-negative lenumpointbouge is the index of the vertex that follows the
                ' cursor. A negative value means no vertex is being dragged, and only the hover
                ' highlight is drawn.
                If lenumpointbouge >= 0 Then
                    NumPixXlocMouse = Int(Xposition / lo_EBSD.stepX)
                    NumPixYlocMouse = Int(Yposition / lo_EBSD.stepY)
                    ' The repaint removes the polygon drawn on the previous move (and the hover
                    ' disc just drawn) before the polygon is redrawn with the moved vertex.
                    PictureBox1.Refresh()
                    Panel43.Refresh()
                    ' The dragged vertex moves to the cursor in client coordinates. Since the same
                    ' array feeds FillPolygon and the discs below, the new shape reflects the move
                    ' immediately.
                    listpointcustomarea(lenumpointbouge) = loc

                    If nbpointcustomarea > 1 Then
                        ' The Using block disposes the translucent fill brush (alpha 96 of 255)
                        ' and the 2-pixel outline pen once the polygon is drawn.
                        Using polyBrush As New SolidBrush(Color.FromArgb(96, 30, 144, 255)), polyPen As New Pen(Brushes.DodgerBlue, 2)
                            g.FillPolygon(polyBrush, listpointcustomarea)
                            g.DrawPolygon(polyPen, listpointcustomarea)
                        End Using

                        ' White discs are drawn after the polygon so the vertex handles sit on top
                        ' of the fill.
                        For i = 0 To nbpointcustomarea - 1
                            g.FillPie(Brushes.GhostWhite, (listpointcustomarea(i).X - circleradius), (listpointcustomarea(i).Y - circleradius), circleradius * 2, circleradius * 2, 0, 360)
                        Next
                    Else
                        ' A single vertex has no polygon to fill, so only its handle is drawn.
                        If nbpointcustomarea = 1 Then
                            g.FillPie(Brushes.GhostWhite, (listpointcustomarea(0).X - circleradius), (listpointcustomarea(0).Y - circleradius), circleradius * 2, circleradius * 2, 0, 360)
                        End If
                    End If
                End If
                ' Releases the Graphics created from PictureBox1 for this section.
                g.Dispose()
            End If
            ''Frm Kiku
            If ShowKiku.IsHandleCreated = True Then
                Dim NumPixX As Integer = NumPixXlocMouse
                Dim NumPixY As Integer = NumPixYlocMouse
                ' Row-major linear pixel index: row times the row length plus the column. Column
                ' 25, row 10 and NbpixX 200 give 10 * 200 + 25 = 2025.
                Dim NumPixtotal As Integer = NumPixY * lo_EBSD.NbpixX + NumPixX
                ShowKiku.ShowKiku_MAIN(NumPixtotal)
                ' The label shows the pattern size, the pixel indices and physical coordinates
                ' equal to index times step, rounded to 3 decimals. For example, 25 * 0.5 = 12.5.
                ShowKiku.lbl_kiku_name.Text = "Size=" & lo_EBSD.KIKU_largeur.ToString & "x" & lo_EBSD.KIKU_hauteur.ToString & " PX=" & NumPixX.ToString & "  PY=" & NumPixY.ToString & "  X=" & Math.Round((NumPixX * lo_EBSD.stepX), 3).ToString & "  Y=" & Math.Round((NumPixY * lo_EBSD.stepY), 3).ToString
                ShowKiku.lbl_kiku_name.Refresh()
            End If

            If PictureBox1.BackgroundImage IsNot Nothing Then

                ''pour l'info dans la statut bar
                Dim NumPixX As Integer = Int(Xposition / lo_EBSD.stepX)
                Dim NumPixY As Integer = Int(Yposition / lo_EBSD.stepY)

                ' The bounds check keeps the status-bar indices inside the map arrays. A cursor
                ' outside the map leaves the previous status text in place.
                If NumPixX >= 0 And NumPixX <= lo_EBSD.NbpixX - 1 And NumPixY >= 0 And NumPixY <= lo_EBSD.NbpixY - 1 Then
                    ToolStripStatusPhase.Text = " |Phase:" & lo_EBSD.Phase(NumPixX, NumPixY).ToString
                    ToolStripStatusMAD.Text = " |MAD:" & Math.Round(CSng(lo_EBSD.MAD(NumPixX, NumPixY)), 2).ToString
                    ToolStripStatusBC.Text = " |BC:" & Math.Round(CSng(lo_EBSD.BC(NumPixX, NumPixY)), 2).ToString
                    ToolStripStatusBS.Text = " |BS:" & Math.Round(CSng(lo_EBSD.BS(NumPixX, NumPixY)), 2).ToString
                    ' #Pix uses the same row-major index as the Kikuchi window, so both views
                    ' refer to one pixel number.
                    ToolStripStatusMousePos.Text = " |#Pix=" & ((NumPixY) * lo_EBSD.NbpixX + NumPixX).ToString & ", pX=" & NumPixX.ToString & ", pY=" & NumPixY.ToString & " |X=" & Math.Round(Xposition, 2).ToString & ", Y=" & Math.Round(Yposition, 2).ToString

                    ' Stored angles are radians. They are shown in degrees, rounded to 1 decimal,
                    ' in the order Phi1, Phi0, Phi2.
                    ToolStripStatusEuler.Text = " |Euler: " & Math.Round(lo_EBSD.Phi1(NumPixX, NumPixY) * 180 / Math.PI, 1).ToString & "," & Math.Round(lo_EBSD.Phi0(NumPixX, NumPixY) * 180 / Math.PI, 1).ToString & "," & Math.Round(lo_EBSD.Phi2(NumPixX, NumPixY) * 180 / Math.PI, 1).ToString
                    ' The local Try keeps a missing or short current map from aborting the
                    ' handler. The label is cleared instead.
                    Try
                        If currentmap.lesdonneesdelamap2 Is Nothing Then
                            ToolStriplocalvaluecurrentmap.Text = " |Map Value: " & currentmap.lesdonneesdelamap(NumPixX, NumPixY).ToString("0.00e0")
                        Else
                            ' When a second data array exists, its value is appended with plain
                            ' ToString after the formatted first value.
                            ToolStriplocalvaluecurrentmap.Text = " |Map Value: " & currentmap.lesdonneesdelamap(NumPixX, NumPixY).ToString("0.00e0") & " " & currentmap.lesdonneesdelamap2(NumPixX, NumPixY)
                        End If
                    Catch ex As Exception
                        ToolStriplocalvaluecurrentmap.Text = ""
                    End Try

                    ''dessin de l'indice de val de la map pour le local pos cursor
                    If currentmap.colorbartype <> "" And currentmap.lesdonneesdelamap IsNot Nothing Then
                        Try
                            ' Repainting the legend first erases the marker left by the previous
                            ' mouse move.
                            PB_legende.Refresh()
                            Dim g As Graphics = PB_legende.CreateGraphics
                            Dim Font1 As Font = New Font("Arial", 10, FontStyle.Bold)   ' Drawing font.
                            Dim Brush1 As SolidBrush = New SolidBrush(Color.GreenYellow) ' Drawing brush.

                            ' The colour bar is taken to span 85% of the legend width and to start
                            ' 7.5% in, leaving equal margins. casey is the fixed vertical pixel
                            ' offset of the marker.
                            Dim lalargeurprogressbar As Single = PB_legende.Width * 0.85
                            Dim casex As Integer = PB_legende.Width * 0.075
                            Dim casey As Integer = 80

                            Dim Min As Single = currentmap.leMin
                            Dim Max As Single = currentmap.leMax
                            Dim valls As Single = currentmap.lesdonneesdelamap(NumPixX, NumPixY)

                            Dim val01 As Single
                            ' Log legend: val01 = (log10 v − log10 Min) / log10(Max/Min). With Min
                            ' 1, Max 1000 and v 10, a = 3, pij = 0 and val01 = 1/3.
                            If currentmap.legendetype = "log" Then
                                If Max > 0 And Min > 0 And valls > 0 And valls > Min Then
                                    Dim a As Single = Math.Log10(Max / Min) 'puissance max + defois puissance min 
                                    Dim pij As Single = Math.Log10(Min) / a 'coef de val mid
                                    val01 = Math.Log10(valls) / a - pij
                                Else ' "val<0 pb"
                                    ' Outside the log domain (non-positive bounds or value, or v
                                    ' at or below Min), the marker goes to the right end if v
                                    ' exceeds Max and to the left end otherwise.
                                    If valls > Max Then
                                        val01 = 1
                                    Else
                                        val01 = 0
                                    End If
                                End If
                            Else
                                ' Signed log legend: zero maps to the centre 0.5, negatives fall
                                ' into [0, 0.5) and positives into (0.5, 1]. Magnitudes up to Min
                                ' stay at the centre. With Min 1 and Max 100, v = −10 gives 0.5 −
                                ' (1/2)/2 = 0.25, and v = 10 gives 0.75.
                                If currentmap.legendetype = "logposneg" Then
                                    Dim a As Single = Math.Log10(Max / Min)
                                    Dim pij As Single = Math.Log10(Min) / a
                                    val01 = 0.5
                                    If valls < 0 And Math.Abs(valls) > Min Then
                                        val01 = 0.5 - (((Math.Log10(Math.Abs(valls)) / a) - pij) / 2)
                                    End If

                                    If valls > 0 And Math.Abs(valls) > Min Then
                                        val01 = (((Math.Log10(Math.Abs(valls)) / a) - pij) / 2) + 0.5
                                    End If
                                    ' Magnitudes beyond Max are pinned to the end of their sign's
                                    ' half.
                                    If Math.Abs(valls) > Max Then
                                        If valls < 0 Then val01 = 0
                                        If valls > 0 Then val01 = 1
                                    End If

                                Else
                                    ' Linear legend. With Min 0, Max 50 and v 20, the result is
                                    ' 0.4.
                                    val01 = (valls - Min) / (Max - Min) 'valeur ramener entre 0 et 1
                                End If
                            End If
                            ' The clamp keeps the marker on the bar for values outside [Min, Max]
                            ' in every legend type.
                            val01 = Math.Min(val01, 1)
                            val01 = Math.Max(val01, 0)

                            ' Marker abscissa. A legend 200 wide gives casex 15 and a bar of 170,
                            ' so val01 0.4 gives 15 + 68 = 83.
                            Dim casexcolor As Single = casex + (val01 * lalargeurprogressbar)

                            Dim messagestring As String = currentmap.lesdonneesdelamap(NumPixX, NumPixY).ToString("0.00e0")


                            ' Values with magnitudes strictly between 0.001 and 1000 are shown as
                            ' plain numbers rounded to 3 decimals. Other values use scientific
                            ' notation.
                            Dim notdecimale As Boolean = True
                            Dim laval As Single = currentmap.lesdonneesdelamap(NumPixX, NumPixY)
                            If Math.Abs(laval) > 0.001 And Math.Abs(laval) < 1000 Then notdecimale = False
                            Dim strdeci As String = "0"
                            Dim cpt As Integer = 1
                            ' The number of significant decimals follows the relative range of the
                            ' map. The loop adds a digit until the scaled range no longer rounds
                            ' to zero. With Min 99 and Max 100, diff = 0.01: at cpt 1 it rounds to
                            ' 0, so cpt becomes 2, strdeci "00" and diff 0.1. Round(0.1, 2) is
                            ' non-zero, so the format is "0.00e0".
                            Dim diff As Single = (currentmap.leMax - currentmap.leMin) / currentmap.leMax
                            While Math.Round(diff, cpt) = 0
                                cpt = cpt + 1
                                strdeci = strdeci & "0"
                                diff = diff * 10
                            End While

                            Dim formatstr As String = "0." & strdeci & "e0"

                            If notdecimale = True Then
                                If RB_sci_E.Checked Then
                                    ' RB_sci_E selects E notation with the computed format.
                                    ' Otherwise SciE_to_10power builds the text from the value and
                                    ' the same digit count cpt.
                                    messagestring = currentmap.lesdonneesdelamap(NumPixX, NumPixY).ToString(formatstr)
                                Else
                                    messagestring = SciE_to_10power(currentmap.lesdonneesdelamap(NumPixX, NumPixY), cpt)
                                End If

                            Else
                                messagestring = Math.Round(currentmap.lesdonneesdelamap(NumPixX, NumPixY), 3).ToString()
                            End If
                            ' The text width is measured so the label can be centred horizontally
                            ' under the tick.
                            Dim messagestringsize As SizeF = g.MeasureString(messagestring, Font1)

                            ' A 13-pixel tick runs from casey+3 to casey+16, and the value text
                            ' starts at casey+19, centred on the tick.
                            g.DrawLine(Pens.GreenYellow, New Point(casexcolor, casey + 3), New Point(casexcolor, casey + 16))
                            ' Any failure while drawing the marker is swallowed, leaving the
                            ' legend as just repainted.
                            g.DrawString(messagestring, Font1, Brush1, New Point(casexcolor - (messagestringsize.Width / 2), casey + 19))
                        Catch ex As Exception

                        End Try
                    End If


                End If
            End If
            ' Unit-cell preview: the crystal cell of the pixel under the cursor is drawn next to
            ' the cursor.
            If ToolStripBtnProj.Checked = True Then

                Dim NumPixX As Integer = Int(Xposition / lo_EBSD.stepX)
                Dim NumPixY As Integer = Int(Yposition / lo_EBSD.stepY)
                ' Cell size passed to drawunitcell_local_info, also used to keep the preview away
                ' from the image edge.
                Dim mailletdlals As Single = 20
                Dim gg As Graphics = PictureBox1.CreateGraphics
                ' The map is repainted first so only the cell for the current pixel remains on
                ' screen.
                PictureBox1.Refresh()
                Panel43.Refresh()
                Dim x1unitcell As Integer, y1unitcell As Integer
                ' The cell is placed 25 pixels right of the cursor, or 25 pixels left when it
                ' would pass the right edge. The same rule applies vertically.
                ' PictureBox1.Location is added to the position.
                If e.X < (PictureBox1.BackgroundImage.Width - mailletdlals - 25) Then
                    x1unitcell = e.X + PictureBox1.Location.X + 25
                Else
                    x1unitcell = e.X + PictureBox1.Location.X - 25
                End If
                If e.Y < (PictureBox1.BackgroundImage.Height - mailletdlals - 25) Then
                    y1unitcell = e.Y + PictureBox1.Location.Y + 25
                Else
                    y1unitcell = e.Y + PictureBox1.Location.Y - 25
                End If
                ' Phase numbers are 1-based and the phase argument expects 0-based, hence the −1.
                ' These indices are not range-checked here, so a cursor off the map throws and the
                ' outer Catch ends the handler.
                drawunitcell_local_info(NumPixX, NumPixY, lo_EBSD.Phi1(NumPixX, NumPixY), lo_EBSD.Phi0(NumPixX, NumPixY), lo_EBSD.Phi2(NumPixX, NumPixY), lo_EBSD.Phase(NumPixX, NumPixY) - 1, gg, mailletdlals, x1unitcell, y1unitcell, 128)

            End If
            ' The tab is matched by its control Name string, so renaming the tab page silently
            ' disables this section.
            If Tab_Control_EBSD.SelectedTab.Name = "Local_Info" Then
                Dim lbNumPixX As Integer = Int(Xposition / lo_EBSD.stepX)
                Dim lbNumPixY As Integer = Int(Yposition / lo_EBSD.stepY)
                lblPhase.Text = "Phase: " & lo_EBSD.Phase(lbNumPixX, lbNumPixY).ToString
                lblEuler.Text = "Euler: " & Math.Round(lo_EBSD.Phi1(lbNumPixX, lbNumPixY) * 180 / Math.PI, 2).ToString & ", " & Math.Round(lo_EBSD.Phi0(lbNumPixX, lbNumPixY) * 180 / Math.PI, 2).ToString & ", " & Math.Round(lo_EBSD.Phi2(lbNumPixX, lbNumPixY) * 180 / Math.PI, 2).ToString
                lblMAD.Text = "MAD: " & CSng(lo_EBSD.MAD(lbNumPixX, lbNumPixY)).ToString
                lblBC.Text = "BC: " & lo_EBSD.BC(lbNumPixX, lbNumPixY).ToString
                lblBS.Text = "BS: " & lo_EBSD.BS(lbNumPixX, lbNumPixY).ToString
                lblPosition.Text = "X= " & Math.Round(Xposition, 2).ToString & ", Y= " & Math.Round(Yposition, 2).ToString
                ' Same protection as in the status bar: a missing current map only blanks the
                ' label.
                Try
                    If currentmap.lesdonneesdelamap2 Is Nothing Then
                        lbl_local_info_currentmap.Text = "Current Map Value: " & currentmap.lesdonneesdelamap(lbNumPixX, lbNumPixY).ToString("0.00e0")
                    Else
                        lbl_local_info_currentmap.Text = "Current Map Value: " & currentmap.lesdonneesdelamap(lbNumPixX, lbNumPixY).ToString("0.00e0") & " " & currentmap.lesdonneesdelamap2(lbNumPixX, lbNumPixY)
                    End If
                Catch ex As Exception
                    lbl_local_info_currentmap.Text = ""
                End Try

                ''Grain Info
                If GrSize IsNot Nothing Then
                    ' Same screen-pixels-per-unit ratio as ratioXposition, kept in the shared
                    ' field ratioInfoGrain.
                    ratioInfoGrain = (PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX) / lo_EBSD.stepX
                    NumPixXlocMouse = Int(Xposition / lo_EBSD.stepX)
                    NumPixYlocMouse = Int(Yposition / lo_EBSD.stepY)
                    ' igrain maps a pixel to its grain ID, which indexes all per-grain arrays read
                    ' below: GrSize, surface, XG, YG, GrEul and NbNbg.
                    Dim NumGrain As Integer = igrain(NumPixXlocMouse, NumPixYlocMouse)
                    lbl_Local_Info_IDGrain.Text = "ID: " & NumGrain.ToString
                    lbl_Local_Info_GrainSize.Text = "Size [µm]: " & GrSize(NumGrain).ToString
                    lbl_Local_Info_GrainSurface.Text = "Surface [µm2]: " & surface(NumGrain).ToString
                    lbl_Local_Info_GrainRef.Text = "Ref. Point Coor.: " & Math.Round(XG(NumGrain), 2).ToString & ", " & Math.Round(YG(NumGrain), 2).ToString
                    ' The grain mean orientation is converted with 3.1416 rather than Math.PI, so
                    ' the last digit can differ slightly from degree values shown elsewhere.
                    lbl_Local_Info_GrainAvOrientation.Text = "Av. Orientation: " & Math.Round(GrEul(NumGrain).fi1 * 180 / 3.1416, 2).ToString & ", " & Math.Round(GrEul(NumGrain).fi * 180 / 3.1416, 2).ToString & ", " & Math.Round(GrEul(NumGrain).fi2 * 180 / 3.1416, 2).ToString
                    lbl_Local_Info_GrainNbNeighbors.Text = "# Neighbors: " & NbNbg(NumGrain).ToString
                Else
                    lbl_Local_Info_IDGrain.Text = "ID: -"
                    lbl_Local_Info_GrainSize.Text = "Size [µm]: -"
                    lbl_Local_Info_GrainSurface.Text = "Surface [µm2]: -"
                    lbl_Local_Info_GrainRef.Text = "Ref. Point Coor.: -"
                    lbl_Local_Info_GrainAvOrientation.Text = "Av. Orientation: -"
                    lbl_Local_Info_GrainNbNeighbors.Text = "# Neighbors: -"
                End If
                'avant on traçait tjrs les axes des cristaux .. maintenant que sous-onglet
                ''onglet d'info locales onglet axe cristalle kikuchi
                Dim phi1 As Single = lo_EBSD.Phi1(lbNumPixX, lbNumPixY)
                Dim PHI As Single = lo_EBSD.Phi0(lbNumPixX, lbNumPixY)
                Dim phi2 As Single = lo_EBSD.Phi2(lbNumPixX, lbNumPixY)
                Dim NumPhase As Integer = CInt(lo_EBSD.Phase(lbNumPixX, lbNumPixY))
                Dim hstep As Integer = 1
                If GrSize IsNot Nothing Then
                    Dim NumGrain As Integer = igrain(lbNumPixX, lbNumPixY)
                    ' The sampling step for the grain's points is one per hundred grain pixels, at
                    ' least 1. A grain of 450 pixels gives 4, and one of 80 pixels gives 1.
                    hstep = CInt(Max(Int(NbPixInGrain(NumGrain) / 100), 1))
                End If
                ' Draws the pole-figure axes for the pixel's orientation and the HKL spinners into
                ' PB_FDP, and then the IPF into Panel_local_info_IPF. Both calls share the
                ' symmetry, rotation and display options, as well as hstep and currentmap.
                projstereo_EBSD.traceaxefdp(phi1, PHI, phi2, NumPhase, lbNumPixX, lbNumPixY, PB_FDP, NUD_H.Value, NUD_K.Value, NUD_L.Value, RBtn_Stereo.Checked, CB_Show_Grav.Checked, CB_Show_Aver.Checked, CB_Show_AllP.Checked, CB_show_ROT_symetrie.Checked, NUD_rot_u.Value, NUD_rot_v.Value, NUD_rot_w.Value, NUD_rot_om.Value, CB_equivalent.Checked, False, hstep, currentmap)
                'avant on traçait tjrs les axes ipf des cristaux .. maintenant que sous-onglet
                projstereo_EBSD.traceaxeIPF(phi1, PHI, phi2, NumPhase, lbNumPixX, lbNumPixY, Panel_local_info_IPF, NUD_local_IPF_X.Value, NUD_local_IPF_Y.Value, NUD_local_IPF_Z.Value, CB_show_ROT_symetrie.Checked, NUD_rot_u.Value, NUD_rot_v.Value, NUD_rot_w.Value, NUD_rot_om.Value, CB_equivalent.Checked, RBtn_Stereo.Checked, CB_Show_Grav.Checked, CB_Show_Aver.Checked, CB_Show_AllP.Checked, False, hstep, currentmap)

            End If
            ' The stereo projection window mirrors the local values, but only once its handle
            ' exists.
            If projstereo_EBSD.IsHandleCreated = True Then

                Dim lbNumPixX As Integer = Int(Xposition / lo_EBSD.stepX)
                Dim lbNumPixY As Integer = Int(Yposition / lo_EBSD.stepY)
                With projstereo_EBSD
                    .lblPhase.Text = "Phase: " & lo_EBSD.Phase(lbNumPixX, lbNumPixY).ToString
                    ' Degrees here also use 3.1416 as the conversion constant.
                    .lblEuler.Text = "Euler: " & Math.Round(lo_EBSD.Phi1(lbNumPixX, lbNumPixY) * 180 / 3.1416, 2).ToString & ", " & Math.Round(lo_EBSD.Phi0(lbNumPixX, lbNumPixY) * 180 / 3.1416, 2).ToString & ", " & Math.Round(lo_EBSD.Phi2(lbNumPixX, lbNumPixY) * 180 / 3.1416, 2).ToString
                    .lblMAD.Text = "MAD: " & CSng(lo_EBSD.MAD(lbNumPixX, lbNumPixY)).ToString
                    .lblBC.Text = "BC: " & lo_EBSD.BC(lbNumPixX, lbNumPixY).ToString
                    .lblBS.Text = "BS: " & lo_EBSD.BS(lbNumPixX, lbNumPixY).ToString
                    .lblPosition.Text = "X= " & Math.Round(Xposition, 2).ToString & ", Y= " & Math.Round(Yposition, 2).ToString
                    Dim theta1 As Single = lo_EBSD.Phi1(lbNumPixX, lbNumPixY)
                    Dim THETA As Single = lo_EBSD.Phi0(lbNumPixX, lbNumPixY)
                    Dim theta2 As Single = lo_EBSD.Phi2(lbNumPixX, lbNumPixY)
                    Dim NumPhase As Integer = CInt(lo_EBSD.Phase(lbNumPixX, lbNumPixY))
                    ' When AxeDeso1 is present, Panel2 replaces the Label10 message in the
                    ' projection window.
                    If lo_EBSD.AxeDeso1 IsNot Nothing Then
                        projstereo_EBSD.Label10.Visible = False : projstereo_EBSD.Panel2.Visible = True
                        If lo_EBSD.NbpixX Then
                        End If
                    Else
                        projstereo_EBSD.Label10.Visible = True
                    End If

                End With
            End If

            ' Lattice3D hosts WPF, which Mono lacks: there the call fails to load, and the rest of
            ' the local information still runs.
            Try
                local_info_Lattice3D(Xposition, Yposition)
            Catch exp As TypeLoadException
            End Try

            ''ici on trace les traces de l'utilisateur prévu donc id mais choisi par l'utilisateur
            If CB_ShowTrace.Checked Then


                ' Converts transparency percent to alpha. 30% gives 255 * 0.7 = 178.5, which the
                ' Integer conversion rounds to even, giving 178.
                Dim alpha As Integer = 255 * (1 - (NUD_traces_transparent.Value / 100))
                Dim p1 As New Pen(Color.FromArgb(alpha, btn_trace_color.BackColor), NUD_traces_thickness.Value)
                Dim font1 As Font = New Font("Arial", 12, FontStyle.Bold)   ' Drawing font.
                Dim brush1 As SolidBrush = New SolidBrush(btn_trace_text_color.BackColor) ' Drawing brush.

                Dim basevect(2) As Single
                Dim basevectout(2) As Single
                ' The full trace length in screen pixels is 50 per spinner unit. Each half extends
                ' sizeax/2 from the cursor.
                Dim sizeax As Single = NUD_Tr_size.Value * 50
                basevect(0) = NUD_Tr_h.Value
                basevect(1) = NUD_Tr_k.Value
                basevect(2) = NUD_Tr_l.Value
                ' The HKL input is normalised to a unit vector. All-zero indices exit the whole
                ' handler, which skips the integration line, zoom lens and ruler sections below.
                Dim longu As Single = Sqrt(basevect(0) * basevect(0) + basevect(1) * basevect(1) + basevect(2) * basevect(2))
                If longu > 0 Then
                    basevect(0) = basevect(0) / longu
                    basevect(1) = basevect(1) / longu
                    basevect(2) = basevect(2) / longu
                Else
                    Exit Sub
                End If


                Dim NumPixX As Integer = Int(Xposition / lo_EBSD.stepX)
                Dim NumPixY As Integer = Int(Yposition / lo_EBSD.stepY)

                ' AndAlso short-circuits, so the phase array is read only after the indices pass
                ' the bounds check. Unindexed pixels (phase 0) get no trace.
                If NumPixX >= 0 AndAlso NumPixX <= (lo_EBSD.NbpixX - 1) AndAlso NumPixY >= 0 AndAlso NumPixY <= (lo_EBSD.NbpixY - 1) AndAlso lo_EBSD.Phase(NumPixX, NumPixY) > 0 Then
                    PictureBox1.Refresh()
                    Panel43.Refresh()

                    Dim ut1(2) As Single
                    Dim matrice1(2, 2) As Single
                    Dim matrice2(2, 2) As Single

                    ' The pixel's orientation matrix is built from its Euler angles, then the user
                    ' frame rotation is applied. The trace directions below depend on this order.
                    matrice1 = Public_Functions.EULERtrans(lo_EBSD.Phi1(NumPixX, NumPixY), lo_EBSD.Phi0(NumPixX, NumPixY), lo_EBSD.Phi2(NumPixX, NumPixY))
                    matrice1 = Public_Functions.rotate_repere_frame_user(matrice1)

                    Dim g As Graphics = PictureBox1.CreateGraphics
                    ' Traces are centred on the mouse point in PictureBox1 client coordinates.
                    Dim x1 As Single = e.Location.X
                    Dim y1 As Single = e.Location.Y

                    ' Custom phase: the lattice comes from the NUD_*_1 spinners instead of the
                    ' pixel's own phase. Only the orientation is taken from the map.
                    If CB_trace_custom_phase.Checked Then

                        ' The crystal system is derived from the six lattice parameters. The space
                        ' group then follows from the system, and its motif is read at index
                        ' Spatial_Grp − 1 because the groups are numbered from 1.
                        Dim cristalsys As String = detectsym(NUD_aa_1.Value, NUD_bb_1.Value, NUD_cc_1.Value, NUD_aalpha_1.Value, NUD_bbeta_1.Value, NUD_ggamma_1.Value)
                        Dim la_phase As Structure_Phase = New Structure_Phase
                        la_phase.latt_a = NUD_aa_1.Value
                        la_phase.Latt_b = NUD_bb_1.Value
                        la_phase.latt_c = NUD_cc_1.Value
                        la_phase.latt_al = NUD_aalpha_1.Value
                        la_phase.latt_be = NUD_bbeta_1.Value
                        la_phase.latt_ga = NUD_ggamma_1.Value
                        la_phase.SystemCrist = detectsym(NUD_aa_1.Value, NUD_bb_1.Value, NUD_cc_1.Value, NUD_aalpha_1.Value, NUD_bbeta_1.Value, NUD_ggamma_1.Value)
                        la_phase.Spatial_Grp = space_group_from_crystal_sym(la_phase.SystemCrist)
                        la_phase.Motif = les_spaces_groupes(la_phase.Spatial_Grp - 1).Motif

                        ''passage phase B dans repere A
                        Dim repere As Integer = 2
                        ' The frame convention is 1 when RB_x_in_a is checked and 2 otherwise.
                        ' calculnormal uses it to turn the (hkl) indices into a Cartesian plane
                        ' normal.
                        If RB_x_in_a.Checked Then repere = 1
                        Dim vect1 As vecteur = Public_Functions.calculnormal(basevect(0), basevect(1), basevect(2), la_phase, repere)
                        basevect(0) = vect1.X
                        basevect(1) = vect1.Y
                        basevect(2) = vect1.Z

                        ''on prends les syms dans A 
                        la_phase_courante.hexa_conv = "X_in_A"
                        ' This writes to the shared la_phase_courante field, setting hexa_conv and
                        ' the space group of the custom system. Anything that later reads
                        ' la_phase_courante sees these values.
                        la_phase_courante.Spatial_Grp = space_group_from_crystal_sym(cristalsys)
                        Dim matricesDesSyms As DataTable = Public_Functions.matrices_de_sym(la_phase_courante)
                        Dim maxlignedematrice As Integer
                        ' Full-family mode walks every symmetry matrix row. Otherwise only row 0
                        ' is applied, giving one trace.
                        If CB_FullFam.Checked = True Then
                            maxlignedematrice = matricesDesSyms.Rows.Count
                        Else
                            maxlignedematrice = 1
                        End If
                        For ligne = 0 To maxlignedematrice - 1

                            ' Applies symmetry row ligne to the normal, still in crystal
                            ' coordinates.
                            ut1 = Public_Functions.MULTVECtable(basevect, matricesDesSyms, ligne)

                            For i = 0 To 2
                                ' Rotates the symmetric normal into the map frame: basevectout =
                                ' matrice1 · ut1.
                                basevectout(i) = ut1(0) * matrice1(i, 0) + ut1(1) * matrice1(i, 1) + ut1(2) * matrice1(i, 2)
                            Next
                            ' A normal that is ±z to 6 decimals has no in-plane direction, so no
                            ' trace line exists and the variant is skipped.
                            If Math.Abs(Math.Round(basevectout(0), 6)) = 0 And Math.Abs(Math.Round(basevectout(1), 6)) = 0 And Math.Abs(Math.Round(basevectout(2), 6)) = 1 Then
                                Continue For
                            End If

                            ' Atan2 takes x as its first argument here, so the angle is measured
                            ' from +y toward +x. A normal (1,0,0) gives π/2 and (0,1,0) gives 0.
                            Dim anglelignetracevr As Single = Math.Atan2(basevectout(0), basevectout(1))
                            Dim probafromsws As Single = (1 - anglelignetracevr) / 2

                            Dim p01x As Single = 0
                            Dim p01y As Single = 1
                            Dim p01z As Single = (anglelignetracevr + 1) / 2

                            ' Segment endpoints lie at ±sizeax/2 along (cos θ, sin θ). θ = π/2
                            ' gives a vertical line through the cursor, and θ = 0 gives a
                            ' horizontal line.
                            p01x = (sizeax / 2) * Math.Cos(anglelignetracevr)
                            Dim p01z_x As Single = (sizeax / 2) * Math.Sin(anglelignetracevr)
                            ' The second endpoint is the mirror of the first, so the segment is
                            ' centred on the cursor.
                            p01y = -p01x
                            p01z = -p01z_x

                            Dim pointapercevoir_vbis0_x As Single = p01x
                            Dim pointapercevoir_vbis0_z As Single = p01z_x
                            Dim pointapercevoir_vbis1_x As Single = p01y
                            Dim pointapercevoir_vbis1_z As Single = p01z

                            Dim NX As Single = pointapercevoir_vbis0_x
                            Dim NY As Single = pointapercevoir_vbis0_z
                            Dim SX As Single = pointapercevoir_vbis1_x
                            Dim SY As Single = pointapercevoir_vbis1_z

                            Dim MilindicesTraceKik(2) As Integer
                            ' Integer indices for the label come from the symmetric normal.
                            ' Hexagonal phases use the dedicated conversion with the same frame
                            ' convention.
                            MilindicesTraceKik = Public_Functions.Vect_to_Miller(ut1)
                            If la_phase_courante.SystemCrist = "Hexagonal" Then
                                MilindicesTraceKik = Public_Functions.Vect_to_Miller_HEXA(ut1, repere, la_phase_courante)
                            End If
                            ''exceptions
                            If la_phase_courante.SystemCrist = "Hexagonal" Then
                                ' Hexagonal labels put " . " before the last index, while other
                                ' systems use plain spaces. The angle shown is −θ in degrees, so θ
                                ' = π/2 reads "-90°". The text sits 4 pixels right of and 4 pixels
                                ' above the first endpoint.
                                g.DrawLine(p1, NX + x1, NY + y1, SX + x1, SY + y1)
                                Dim tracestring1 As String = " | " & Math.Round(-anglelignetracevr * 180 / Math.PI, 2).ToString & "°"
                                If CB_Traces_Text.Checked Then
                                    g.DrawString(MilindicesTraceKik(0).ToString & " " & MilindicesTraceKik(1).ToString & " . " & MilindicesTraceKik(2).ToString & tracestring1, font1, brush1, New Point(NX + x1 + 4, NY + y1 - 4))
                                End If
                            Else
                                g.DrawLine(p1, NX + x1, NY + y1, SX + x1, SY + y1)
                                Dim tracestring1 As String = " | " & Math.Round(-anglelignetracevr * 180 / Math.PI, 2).ToString & "°"
                                If CB_Traces_Text.Checked Then
                                    g.DrawString(MilindicesTraceKik(0).ToString & " " & MilindicesTraceKik(1).ToString & " " & MilindicesTraceKik(2).ToString & tracestring1, font1, brush1, New Point(NX + x1 + 4, NY + y1 - 4))
                                End If
                            End If
                        Next
                    Else
                        ' Map-phase path: lattice, crystal system and symmetry matrices come from
                        ' the pixel's own phase, indexed at phase number − 1.
                        Dim NumPhase As Integer = lo_EBSD.Phase(NumPixX, NumPixY)
                        Dim thesymsline As String = lo_EBSD.les_phases(NumPhase - 1).SystemCrist

                        Dim repere As Integer = 2
                        If RB_x_in_a.Checked Then repere = 1
                        Dim vect1 As vecteur = Public_Functions.calculnormal(basevect(0), basevect(1), basevect(2), lo_EBSD.les_phases(NumPhase - 1), repere)
                        basevect(0) = vect1.X
                        basevect(1) = vect1.Y
                        basevect(2) = vect1.Z


                        Dim maxlignedematrice As Integer
                        If CB_FullFam.Checked = True Then
                            maxlignedematrice = lo_EBSD.LesMatSyms(NumPhase - 1).Rows.Count
                        Else
                            maxlignedematrice = 1
                        End If
                        For ligne = 0 To maxlignedematrice - 1

                            Dim ut1xx As Single() = Public_Functions.MULTVECtable(basevect, lo_EBSD.LesMatSyms(NumPhase - 1), ligne)


                            ' Each symmetric normal is renormalised. A zero vector exits the whole
                            ' handler, as for the initial input.
                            longu = Sqrt(ut1xx(0) * ut1xx(0) + ut1xx(1) * ut1xx(1) + ut1xx(2) * ut1xx(2))
                            If longu > 0 Then
                                ut1xx(0) = ut1xx(0) / longu
                                ut1xx(1) = ut1xx(1) / longu
                                ut1xx(2) = ut1xx(2) / longu
                            Else
                                Exit Sub
                            End If
                            For i = 0 To 2
                                basevectout(i) = ut1xx(0) * matrice1(i, 0) + ut1xx(1) * matrice1(i, 1) + ut1xx(2) * matrice1(i, 2)
                            Next
                            ' A variant that points along ±z is skipped, as in the custom-phase
                            ' path.
                            If Math.Abs(Math.Round(basevectout(0), 6)) = 0 And Math.Abs(Math.Round(basevectout(1), 6)) = 0 And Math.Abs(Math.Round(basevectout(2), 6)) = 1 Then
                                Continue For
                            End If

                            ' Same angle convention and segment construction as in the
                            ' custom-phase path.
                            Dim anglelignetracevr As Single = Math.Atan2(basevectout(0), basevectout(1))
                            Dim probafromsws As Single = (1 - anglelignetracevr) / 2

                            Dim p01x As Single = 0
                            Dim p01y As Single = 1
                            Dim p01z As Single = (anglelignetracevr + 1) / 2

                            p01x = (sizeax / 2) * Math.Cos(anglelignetracevr)
                            Dim p01z_x As Single = (sizeax / 2) * Math.Sin(anglelignetracevr)
                            p01y = -p01x
                            p01z = -p01z_x

                            ''moche j'utilise deux variablea pour la meme chose
                            Dim pointapercevoir_vbis0_x As Single = p01x
                            Dim pointapercevoir_vbis0_z As Single = p01z_x
                            Dim pointapercevoir_vbis1_x As Single = p01y
                            Dim pointapercevoir_vbis1_z As Single = p01z

                            Dim NX As Single = pointapercevoir_vbis0_x
                            Dim NY As Single = pointapercevoir_vbis0_z
                            Dim SX As Single = pointapercevoir_vbis1_x
                            Dim SY As Single = pointapercevoir_vbis1_z


                            Dim MilindicesTraceKik(2) As Integer
                            ' Miller labels use the pixel phase's system and lattice for the
                            ' hexagonal check and conversion.
                            MilindicesTraceKik = Public_Functions.Vect_to_Miller(ut1xx)
                            If lo_EBSD.les_phases(NumPhase - 1).SystemCrist = "Hexagonal" Then
                                MilindicesTraceKik = Public_Functions.Vect_to_Miller_HEXA(ut1xx, repere, lo_EBSD.les_phases(NumPhase - 1))
                            End If

                            ''exceptions
                            If lo_EBSD.les_phases(NumPhase - 1).SystemCrist = "Hexagonal" Then
                                g.DrawLine(p1, NX + x1, NY + y1, SX + x1, SY + y1)
                                Dim tracestring1 As String = " | " & Math.Round(-anglelignetracevr * 180 / Math.PI, 2).ToString & "°"
                                If CB_Traces_Text.Checked Then
                                    g.DrawString(MilindicesTraceKik(0).ToString & " " & MilindicesTraceKik(1).ToString & " . " & MilindicesTraceKik(2).ToString & tracestring1, font1, brush1, New Point(NX + x1 + 4, NY + y1 - 4))
                                End If
                            Else
                                g.DrawLine(p1, NX + x1, NY + y1, SX + x1, SY + y1)

                                Dim tracestring1 As String = " | " & Math.Round(-anglelignetracevr * 180 / Math.PI, 2).ToString & "°"
                                If CB_Traces_Text.Checked Then
                                    g.DrawString(MilindicesTraceKik(0).ToString & " " & MilindicesTraceKik(1).ToString & " " & MilindicesTraceKik(2).ToString & tracestring1, font1, brush1, New Point(NX + x1 + 4, NY + y1 - 4))
                                End If
                            End If
                        Next
                    End If
                End If
            End If


            ''Drawing line for integration 
            If igraph And x1 > 0 And y1 > 0 And instantplot.RB_Integr_Hori.Checked = False And instantplot.RB_Integr_vert.Checked = False Or igraph And x1 > 0 And y1 > 0 And instantplot.CB_Integration.Checked = False Then

                ' The shared end point follows the mouse. The section needs a positive anchor x1,
                ' y1, and And binds tighter than Or in its condition, so it runs either when
                ' neither horizontal nor vertical integration is chosen or when integration is
                ' off.
                x2 = e.Location.X
                y2 = e.Location.Y

                'Draw a line 
                Dim gd As Graphics = PictureBox1.CreateGraphics
                ' Repainting removes the line drawn on the previous move before the new one is
                ' drawn.
                PictureBox1.Refresh()
                Panel43.Refresh()
                If instantplot.RBtnLine.Checked Then
                    If instantplot.CB_Integration.Checked = True And instantplot.RB_Integr_Larg.Checked Then
                        ' The pen width shows the integration band: width in map pixels times
                        ' screen pixels per map pixel. 5 pixels on a 200-pixel map shown 800 wide
                        ' gives 20, drawn half transparent.
                        pen_instantplot.Width = instantplot.NUD_Integr_width.Value / lo_EBSD.NbpixX * PictureBox1.BackgroundImage.Width
                        pen_instantplot.Color = Color.FromArgb(128, 38, 46, 54)
                    Else
                        pen_instantplot.Width = 3
                        pen_instantplot.Color = Color.FromArgb(255, 38, 46, 54)
                    End If
                    gd.DrawLine(pen_instantplot, x1, y1, x2, y2)
                End If
                If instantplot.RBtnCircle.Checked Then
                    ' Circle mode draws the horizontal radius from the anchor and a circle of
                    ' diameter |x2 − x1| whose left edge is at x1, centred vertically on y1.
                    ' Anchor (100, y1) and x2 = 160 give the rectangle (100, y1 − 30, 60, 60).
                    gd.DrawLine(pen_instantplot, x1, y1, x2, y1)
                    Dim myEllipseBounds As Rectangle
                    myEllipseBounds.X = x1
                    myEllipseBounds.Y = y1 - Math.Abs(x2 - x1) / 2
                    myEllipseBounds.Width = Math.Abs(x2 - x1)
                    myEllipseBounds.Height = Math.Abs(x2 - x1)
                    gd.DrawEllipse(pen_instantplot, myEllipseBounds)
                End If
                gd.Dispose()
            End If


            ' Zoom lens: a region a quarter the size of pic_zoom, centred on the cursor, is copied
            ' into a bitmap used as pic_zoom's background.
            If ToolStripGlasses.Checked Then

                Dim zoomx As Single = 4
                ' Source region size. A 200×200 lens samples 50×50 map pixels from (e.X − 25, e.Y
                ' − 25).
                Dim w As Integer = pic_zoom.Width / zoomx
                Dim h As Integer = pic_zoom.Height / zoomx
                Dim x2 As Integer = w / 2
                Dim y2 As Integer = h / 2
                Dim bmp As New Bitmap(w, h, Imaging.PixelFormat.Format24bppRgb)
                Dim g As Graphics = Graphics.FromImage(bmp)
                'Fill with background color - this is the background color of the form
                g.Clear(Color.FromArgb(255, 38, 46, 54))
                'Interpolate to resize as you see fit
                g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                ' Parts of the source rectangle outside the image stay in the clear colour.
                g.DrawImage(Me.PictureBox1.BackgroundImage, New Rectangle(0, 0, w, h), New Rectangle(e.X - x2, e.Y - y2, w, h), GraphicsUnit.Pixel)
                ' The previous lens bitmap is disposed only after the new one is assigned, so the
                ' control never holds a disposed image and each move does not leak a bitmap.
                Dim old_zoom_image As Image = pic_zoom.BackgroundImage
                pic_zoom.BackgroundImage = bmp
                If old_zoom_image IsNot Nothing Then old_zoom_image.Dispose()
                ' Four short ticks around the centre leave a small gap as a crosshair. They are
                ' drawn into the bitmap already assigned, so the Refresh below shows them.
                g.DrawLine(Pens.GreenYellow, x2 + 1, y2 - 4, x2 + 1, y2 - 1)
                g.DrawLine(Pens.GreenYellow, x2 + 1, y2 + 6, x2 + 1, y2 + 3)
                g.DrawLine(Pens.GreenYellow, x2 - 4, y2 + 1, x2 - 1, y2 + 1)
                g.DrawLine(Pens.GreenYellow, x2 + 6, y2 + 1, x2 + 3, y2 + 1)
                g.Dispose()
                Dim x1zoom As Integer, y1zoom As Integer
                ' The lens sits 25 pixels right of and below the cursor, and flips to the left or
                ' above when it would pass the image edge.
                If e.X < PictureBox1.BackgroundImage.Width - pic_zoom.Width Then
                    x1zoom = e.X + PictureBox1.Location.X + 25
                Else
                    x1zoom = e.X + PictureBox1.Location.X - pic_zoom.Width - 25
                End If
                If e.Y < PictureBox1.BackgroundImage.Height - pic_zoom.Height Then
                    y1zoom = e.Y + PictureBox1.Location.Y + 25
                Else
                    y1zoom = e.Y + PictureBox1.Location.Y - pic_zoom.Height - 25
                End If

                pic_zoom.Location = New Point(x1zoom, y1zoom)
                pic_zoom.Refresh()

            End If

            ''ici c'est dessin de trace pour la mesure sur l'image
            If ToolStripMeasure.Checked = True And x1 > 0 And y1 > 0 Then

                ' The ruler runs from the anchor x1, y1 to the current mouse point.
                x2 = e.Location.X
                y2 = e.Location.Y
                ' Drags shorter than 5 pixels on both axes only clear the overlay and end the
                ' handler. This also avoids a zero-length angle computation.
                If Abs(x2 - x1) < 5 And Abs(y2 - y1) < 5 Then PictureBox1.Refresh() : Exit Sub

                ratioXposition = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX / lo_EBSD.stepX
                ' Physical length is screen length divided by screen pixels per unit. With a ratio
                ' of 8, dx 30 and dy 40, the length is 50 / 8 = 6.25.
                LongueurMesure = Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2) / ratioXposition

                ' The arc's bounding square has a side equal to the larger of |dx| and |dy| and is
                ' centred on the anchor.
                Dim madiameterarc As Single = Math.Max(Math.Abs(x2 - x1), Math.Abs(y1 - y2))
                Dim unarc As Rectangle
                unarc.Width = madiameterarc
                unarc.Height = madiameterarc

                unarc.X = x1 - (madiameterarc / 2)
                unarc.Y = y1 - (madiameterarc / 2)

                ' Angle from horizontal, from 0 to 90 degrees, based on absolute offsets. dx 30
                ' and dy 40 give 53.13 degrees. The quadrant branches below choose the direction.
                Dim angle1 As Single = Math.Atan(Math.Abs(y1 - y2) / Math.Abs(x2 - x1)) * 180 / PI

                ' Vertical and horizontal drags are set explicitly to 90 and 0 degrees.
                If x2 = x1 Then
                    angle1 = 90
                End If

                If y2 = y1 Then
                    angle1 = 0
                End If

                ''gris transparent pour matérialiser la mesure
                Dim whitebrush As SolidBrush = New SolidBrush(Color.FromArgb(100, 0, 0, 0))


                'Draw a line 
                PictureBox1.Refresh()
                ' The map is repainted to remove the previous ruler before the new one is drawn.
                Panel43.Refresh()
                Dim plotcoord As Graphics = PictureBox1.CreateGraphics
                Dim MonCrayon As Pen
                MonCrayon = New Pen(Color.GhostWhite, 1)
                Dim fontmesure As Font = New Font("Arial", 12, FontStyle.Bold)
                Dim SolidBrushmesure As SolidBrush = New SolidBrush(Color.GhostWhite)
                plotcoord.DrawLine(MonCrayon, x1, y1, x2, y2)

                ''pour dessiner la tige de reference .. deux par symetrie 
                Dim longueur_tige As Single = Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2)
                ' Each end bar extends 10 pixels on each side of its endpoint.
                Dim longueur_tige_1_2 As Single = 10
                Dim x1tige As Single
                Dim y1tige As Single
                Dim x2tige As Single
                Dim y2tige As Single
                Dim anglemesureplus As Single = angle1 * PI / 180
                Dim mesuretext As SizeF = plotcoord.MeasureString(" Length = " & Math.Round(LongueurMesure, 3).ToString, fontmesure)
                ' Up-right drag (screen y grows downward). A negative sweep turns the arc
                ' counter-clockwise on screen toward the line. The rotated length text ends at the
                ' far endpoint. When dx or dy is exactly zero, the first matching branch wins.
                If x2 >= x1 And y2 <= y1 Then
                    plotcoord.DrawPie(MonCrayon, unarc, 0, -angle1)
                    plotcoord.TranslateTransform(x1, y1)
                    plotcoord.RotateTransform(-angle1)
                    plotcoord.DrawString(" Length = " & Math.Round((LongueurMesure), 3).ToString, fontmesure, SolidBrushmesure, New Point(longueur_tige - mesuretext.Width, -mesuretext.Height))
                    plotcoord.ResetTransform()
                    plotcoord.DrawString(" Angle = " & Math.Round(angle1, 2).ToString & "°", fontmesure, SolidBrushmesure, New Point(x1 + 10, y1 + 8))
                    ' For a line along (cos a, −sin a), the offset (sin a, cos a) is
                    ' perpendicular, so the bars cross the ruler at both ends.
                    x1tige = x1 - Math.Sin(anglemesureplus) * longueur_tige_1_2
                    y1tige = y1 - Math.Cos(anglemesureplus) * longueur_tige_1_2
                    x2tige = x1 + Math.Sin(anglemesureplus) * longueur_tige_1_2
                    y2tige = y1 + Math.Cos(anglemesureplus) * longueur_tige_1_2
                    plotcoord.DrawLine(MonCrayon, x1tige, y1tige, x2tige, y2tige)
                    x1tige = x2 - Math.Sin(anglemesureplus) * longueur_tige_1_2
                    y1tige = y2 - Math.Cos(anglemesureplus) * longueur_tige_1_2
                    x2tige = x2 + Math.Sin(anglemesureplus) * longueur_tige_1_2
                    y2tige = y2 + Math.Cos(anglemesureplus) * longueur_tige_1_2
                    plotcoord.DrawLine(MonCrayon, x1tige, y1tige, x2tige, y2tige)
                ElseIf x2 <= x1 And y2 >= y1 Then
                    plotcoord.DrawPie(MonCrayon, unarc, 180, -angle1)
                    plotcoord.TranslateTransform(x1, y1)
                    plotcoord.RotateTransform(-angle1)
                    plotcoord.DrawString(" Length = " & Math.Round((LongueurMesure), 3).ToString, fontmesure, SolidBrushmesure, New Point(-longueur_tige, 0))
                    plotcoord.ResetTransform()
                    plotcoord.DrawString(" Angle = " & Math.Round(angle1, 2).ToString & "°", fontmesure, SolidBrushmesure, New Point(x1 - madiameterarc / 2, y1 - 20))

                    x1tige = x1 - Math.Sin(anglemesureplus) * longueur_tige_1_2
                    y1tige = y1 - Math.Cos(anglemesureplus) * longueur_tige_1_2
                    x2tige = x1 + Math.Sin(anglemesureplus) * longueur_tige_1_2
                    y2tige = y1 + Math.Cos(anglemesureplus) * longueur_tige_1_2
                    plotcoord.DrawLine(MonCrayon, x1tige, y1tige, x2tige, y2tige)
                    x1tige = x2 - Math.Sin(anglemesureplus) * longueur_tige_1_2
                    y1tige = y2 - Math.Cos(anglemesureplus) * longueur_tige_1_2
                    x2tige = x2 + Math.Sin(anglemesureplus) * longueur_tige_1_2
                    y2tige = y2 + Math.Cos(anglemesureplus) * longueur_tige_1_2
                    plotcoord.DrawLine(MonCrayon, x1tige, y1tige, x2tige, y2tige)
                ElseIf x2 >= x1 And y2 >= y1 Then
                    plotcoord.DrawPie(MonCrayon, unarc, 0, angle1)
                    plotcoord.TranslateTransform(x1, y1)
                    plotcoord.RotateTransform(angle1)
                    plotcoord.DrawString(" Length = " & Math.Round((LongueurMesure), 3).ToString, fontmesure, SolidBrushmesure, New Point(longueur_tige - mesuretext.Width, 0))
                    plotcoord.ResetTransform()
                    plotcoord.DrawString(" Angle = " & Math.Round(angle1, 2).ToString & "°", fontmesure, SolidBrushmesure, New Point(x1 + 10, y1 - 20))
                    ' Using π − a gives the offset (sin a, −cos a), which is perpendicular to a
                    ' line along (cos a, sin a).
                    x1tige = x1 - Math.Sin(PI - anglemesureplus) * longueur_tige_1_2
                    y1tige = y1 - Math.Cos(PI - anglemesureplus) * longueur_tige_1_2
                    x2tige = x1 + Math.Sin(PI - anglemesureplus) * longueur_tige_1_2
                    y2tige = y1 + Math.Cos(PI - anglemesureplus) * longueur_tige_1_2
                    plotcoord.DrawLine(MonCrayon, x1tige, y1tige, x2tige, y2tige)
                    x1tige = x2 - Math.Sin(PI - anglemesureplus) * longueur_tige_1_2
                    y1tige = y2 - Math.Cos(PI - anglemesureplus) * longueur_tige_1_2
                    x2tige = x2 + Math.Sin(PI - anglemesureplus) * longueur_tige_1_2
                    y2tige = y2 + Math.Cos(PI - anglemesureplus) * longueur_tige_1_2
                    plotcoord.DrawLine(MonCrayon, x1tige, y1tige, x2tige, y2tige)
                ElseIf x2 <= x1 And y2 <= y1 Then
                    ' Up-left drag: the arc starts at 180 degrees with a positive sweep, turning
                    ' upward on screen.
                    plotcoord.DrawPie(MonCrayon, unarc, 180, angle1)
                    plotcoord.TranslateTransform(x1, y1)
                    plotcoord.RotateTransform(angle1)
                    plotcoord.DrawString(" Length = " & Math.Round((LongueurMesure), 3).ToString, fontmesure, SolidBrushmesure, New Point(-longueur_tige, -mesuretext.Height))
                    plotcoord.ResetTransform()
                    plotcoord.DrawString(" Angle = " & Math.Round(angle1, 2).ToString & "°", fontmesure, SolidBrushmesure, New Point(x1 - madiameterarc / 2, y1 + 8))
                    x1tige = x1 - Math.Sin(PI - anglemesureplus) * longueur_tige_1_2
                    y1tige = y1 - Math.Cos(PI - anglemesureplus) * longueur_tige_1_2
                    x2tige = x1 + Math.Sin(PI - anglemesureplus) * longueur_tige_1_2
                    y2tige = y1 + Math.Cos(PI - anglemesureplus) * longueur_tige_1_2
                    plotcoord.DrawLine(MonCrayon, x1tige, y1tige, x2tige, y2tige)
                    x1tige = x2 - Math.Sin(PI - anglemesureplus) * longueur_tige_1_2
                    y1tige = y2 - Math.Cos(PI - anglemesureplus) * longueur_tige_1_2
                    x2tige = x2 + Math.Sin(PI - anglemesureplus) * longueur_tige_1_2
                    y2tige = y2 + Math.Cos(PI - anglemesureplus) * longueur_tige_1_2
                    plotcoord.DrawLine(MonCrayon, x1tige, y1tige, x2tige, y2tige)
                End If
                ' The pen, font and brushes created for the ruler are released here.
                plotcoord.Dispose()
                MonCrayon.Dispose()
                fontmesure.Dispose()
                SolidBrushmesure.Dispose()
                whitebrush.Dispose()
            End If

            If Tab_Control_EBSD.SelectedTab.Name = "NanoIndentation" And lo_NANO IsNot Nothing Then

            End If


        Catch exp As Exception
        End Try
    End Sub

    ' Shows the orientation and lattice of the point under the cursor in the Lattice3D window, when open.
    Private Sub local_info_Lattice3D(ByVal Xposition As Single, ByVal Yposition As Single)
        ' Does nothing unless the Lattice3D window has been created.
        If Lattice3D.IsHandleCreated = True Then


            Dim lbNumPixX As Integer = Int(Xposition / lo_EBSD.stepX)
            Dim lbNumPixY As Integer = Int(Yposition / lo_EBSD.stepY)
            ' The bounds check keeps all array reads below on the map.
            If lbNumPixX >= 0 And lbNumPixX <= (lo_EBSD.NbpixX - 1) And lbNumPixY >= 0 And lbNumPixY <= (lo_EBSD.NbpixY - 1) Then
                Dim phi1 As Single = lo_EBSD.Phi1(lbNumPixX, lbNumPixY)
                Dim phi As Single = lo_EBSD.Phi0(lbNumPixX, lbNumPixY)
                Dim phi2 As Single = lo_EBSD.Phi2(lbNumPixX, lbNumPixY)

                Dim a As Single
                Dim b As Single
                Dim c As Single
                Dim albet As Single
                Dim gambet As Single
                Dim gamal As Single
                Dim symm As String
                ' Phase 0 is unindexed: the symmetry is reported as "NONINDEX" and the angles
                ' passed on are zeroed.
                If lo_EBSD.Phase(lbNumPixX, lbNumPixY) <> 0 Then
                    a = lo_EBSD.les_phases(lo_EBSD.Phase(lbNumPixX, lbNumPixY) - 1).latt_a
                    b = lo_EBSD.les_phases(lo_EBSD.Phase(lbNumPixX, lbNumPixY) - 1).Latt_b
                    c = lo_EBSD.les_phases(lo_EBSD.Phase(lbNumPixX, lbNumPixY) - 1).latt_c
                    albet = lo_EBSD.les_phases(lo_EBSD.Phase(lbNumPixX, lbNumPixY) - 1).latt_al
                    gambet = lo_EBSD.les_phases(lo_EBSD.Phase(lbNumPixX, lbNumPixY) - 1).latt_be
                    gamal = lo_EBSD.les_phases(lo_EBSD.Phase(lbNumPixX, lbNumPixY) - 1).latt_ga
                    symm = lo_EBSD.LesSyms(lo_EBSD.Phase(lbNumPixX, lbNumPixY) - 1)
                Else
                    symm = "NONINDEX"
                    phi1 = 0
                    phi = 0
                    phi2 = 0
                End If
                ' Overwrites the shared la_phase_courante with the pixel's phase, at phase number
                ' − 1, before it is passed to Lattice3D.
                la_phase_courante = lo_EBSD.les_phases(lo_EBSD.Phase(lbNumPixX, lbNumPixY) - 1)
                ' The lattice view receives the orientation, the phase and the current map's
                ' colour at this pixel.
                Lattice3D.change_Orientation(phi1, phi, phi2, la_phase_courante, currentmap.lescouleurdelamap(lbNumPixX, lbNumPixY))
                Lattice3D.lblPhase.Text = "Phase: " & lo_EBSD.Phase(lbNumPixX, lbNumPixY).ToString
                Lattice3D.lblEuler.Text = "Euler: " & Math.Round(lo_EBSD.Phi1(lbNumPixX, lbNumPixY) * 180 / 3.1416, 2).ToString & ", " & Math.Round(lo_EBSD.Phi0(lbNumPixX, lbNumPixY) * 180 / 3.1416, 2).ToString & ", " & Math.Round(lo_EBSD.Phi2(lbNumPixX, lbNumPixY) * 180 / 3.1416, 2).ToString
                Lattice3D.lblMAD.Text = "MAD: " & CSng(lo_EBSD.MAD(lbNumPixX, lbNumPixY)).ToString
                Lattice3D.lblBC.Text = "BC: " & lo_EBSD.BC(lbNumPixX, lbNumPixY).ToString
                Lattice3D.lblBS.Text = "BS: " & lo_EBSD.BS(lbNumPixX, lbNumPixY).ToString
                ' Position is shown in physical units, rounded to 2 decimals.
                Lattice3D.lblPosition.Text = "X= " & Math.Round(Xposition, 2) & ", Y= " & Math.Round(Yposition, 2)
                ''coor Miller
                Dim vteuler_ As Single() = New Single(2) {}
                ' Euler_To_Miller receives the angles in degrees.
                vteuler_(0) = lo_EBSD.Phi1(lbNumPixX, lbNumPixY) * 180 / PI
                vteuler_(1) = lo_EBSD.Phi0(lbNumPixX, lbNumPixY) * 180 / PI
                vteuler_(2) = lo_EBSD.Phi2(lbNumPixX, lbNumPixY) * 180 / PI
                Dim one_millerself1 As Single() = New Single(5) {}
                Dim thesymsline_ As String = lo_EBSD.LesSyms(lo_EBSD.Phase(lbNumPixX, lbNumPixY) - 1)
                Dim indiceDelaphasenum As String = CStr(lo_EBSD.Phase(lbNumPixX, lbNumPixY))
                ' The six values returned are shown as a plane (first three) parallel to z and a
                ' direction (last three) parallel to x. The frame choice follows RB_x_in_a.
                one_millerself1 = PROF_Fit_Param.Euler_To_Miller(vteuler_, thesymsline_, lo_EBSD.les_phases(indiceDelaphasenum - 1).latt_a, lo_EBSD.les_phases(indiceDelaphasenum - 1).Latt_b, lo_EBSD.les_phases(indiceDelaphasenum - 1).latt_c, lo_EBSD.les_phases(indiceDelaphasenum - 1).latt_al, lo_EBSD.les_phases(indiceDelaphasenum - 1).latt_be, lo_EBSD.les_phases(indiceDelaphasenum - 1).latt_ga, RB_x_in_a.Checked)
                ' Both index triples are rounded to 2 decimals and shown on two lines.
                Lattice3D.lbl_miller.Text = "(" & Math.Round(one_millerself1(0), 2).ToString & " " & Math.Round(one_millerself1(1), 2).ToString & " " & Math.Round(one_millerself1(2), 2).ToString & " ) // z" & vbCrLf & "[" & Math.Round(one_millerself1(3), 2).ToString & " " & Math.Round(one_millerself1(4), 2).ToString & " " & Math.Round(one_millerself1(5), 2).ToString & " ] // x"
            End If
        End If
    End Sub

End Class
