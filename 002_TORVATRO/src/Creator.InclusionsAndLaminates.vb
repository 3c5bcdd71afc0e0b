' Builds synthetic orientation maps on the creator form. The map is either one elliptical
' inclusion centred in a matrix, or a stack of inclined laminate bands with an optional inclusion
' on top. Both generators read the map size and step size from the form, check the phase table
' through readphase and detectsym_bonne, fill the shared per-pixel colour, phase and three-angle
' arrays, and pass the colour array to plotmap2 for display in PB_map. The value-changed handlers
' regenerate the map on each edit, so every edit that passes the checks rebuilds the arrays. The
' laminate generator numbers every band it paints and records those numbers per layer, and the
' layer texture buttons open a file only after nbno has been set. Checkbox handlers keep phase 3
' enabled only together with phase 2.
Partial Public Class Creator
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Checks the first nud_nbphase_tricrystal rows of the phase table, six columns each, and
    ''' colours every cell by whether its value is numeric. errphase is reset to 0 first and ends at
    ''' 1 if any cell fails or an exception is caught, so it reflects only this pass over the whole
    ''' table.
    ''' </summary>
    Private Sub CtrlPhase()

        errphase = 0

        Try

            Dim i As Decimal, j As Integer
            ' i is Decimal, like the control's Value, and is narrowed to an integer row index when
            ' used; asking for more phases than the grid has rows throws and ends in the Catch
            ' below.
            For i = 0 To nud_nbphase_tricrystal.Value - 1

                For j = 0 To 5

                    ' An empty cell reads as Nothing, which IsNumeric rejects, so blank cells are
                    ' flagged as errors too.
                    DataPhase = DataGridView_prof.Rows(i).Cells(j).Value

                    If Not IsNumeric(DataPhase) Then
                        errphase = 1
                        DataGridView_prof.Rows(i).Cells(j).Style.BackColor = Color.OrangeRed
                    Else
                        DataGridView_prof.Rows(i).Cells(j).Style.BackColor = Color.DodgerBlue
                    End If
                Next
            Next


        Catch ex As Exception
            ' Any exception, such as a row index past the grid's last row, is shown to the user
            ' and counted as a table error.
            MsgBox("Error" + ex.ToString, , "Error")
            errphase = 1

        End Try

    End Sub


    Private Sub btn_inclusion_Click(sender As Object, e As EventArgs) Handles btn_inclusion.Click
        ' call subroutine which creates the test-case microstructure 
        Call inclusion()
    End Sub
    ''' <summary>
    ''' Overlays the ellipse on arrays that laminates has already allocated and filled. Only pixels
    ''' inside the ellipse are written, so the bands outside keep their values. Unlike inclusion,
    ''' the stored phase is the control value itself, not mapped through tabphasetrier, and
    ''' tabpixgrainID is left unchanged.
    ''' </summary>
    Private Sub inclusion_only()
        Dim inclination, axelongmin, axelongmaj As Single
        ' convert the inclination of the ellipse from degree to radian
        inclination = system.Convert.ToDouble(NUD_Incl_inclination.Value) * Math.PI / 180.0
        ' convert the surface fraction to length

        axelongmin = Math.Sqrt(NUD_Inc_SF.Value * nbpixX * nbpixY * NUD_Incl_aspect.Value / Math.PI)
        ' A zero surface fraction gives a zero semi-axis, which would make the radius formula 0/0;
        ' leaving here paints nothing and skips the table copy at the end.
        If axelongmin = 0 = True Then
            Exit Sub
        End If
        ' With the other semi-axis b = a / aspect, the area πab equals πa²/aspect, which the line
        ' above sets to the surface fraction times the pixel count. Example: 100×100 pixels,
        ' fraction 0.2 and aspect 2 give a ≈ 35.7 and b ≈ 17.8, and π·35.7·17.8 ≈ 2000 pixels, 20%
        ' of the map.
        axelongmaj = axelongmin / System.Convert.ToSingle(NUD_Incl_aspect.Value) 'ellipsis having the selected aspect ratio and surface fraction 


        Dim coefexpelinlong1, coefexpelinlong2, phirad, rayon As Single

        coefexpelinlong1 = axelongmin * axelongmin
        coefexpelinlong2 = axelongmaj * axelongmaj
        Dim xo, yo As Integer
        xo = CInt(nbpixX / 2) 'coordinate of the ellipsis center 
        yo = CInt(nbpixY / 2) 'coordinate of the ellipsis center 
        rayon = 0
        Dim i, j As Integer
        For i = 0 To nbpixX - 1
            For j = 0 To nbpixY - 1
                ' Polar angle of the pixel about the centre, shifted by the inclination so the
                ' ellipse turns with it. Atan spans only a half turn, which is enough because the
                ' radius formula uses only squared cos and sin. On the centre column the ratio
                ' divides by zero and becomes infinite, so Atan returns a right angle.
                phirad = Math.Atan((j - yo) / (i - xo)) + inclination

                ' equation of the ellipsis with the center as an origin
                rayon = axelongmin * axelongmaj / Math.Sqrt(coefexpelinlong2 * Math.Cos(phirad) * Math.Cos(phirad) + coefexpelinlong1 * Math.Sin(phirad) * Math.Sin(phirad))
                ' The radius is the polar form r = ab / √(b²cos²φ + a²sin²φ), so r equals
                ' axelongmin at φ = 0 and axelongmaj at 90°. axelongmin therefore lies along the
                ' inclination direction and is the larger axis when the aspect exceeds 1. The
                ' second clause catches the centre pixel, whose angle comes from 0/0 and is NaN,
                ' which makes the distance test false.
                If (CSng(Math.Sqrt((xo - i) ^ 2 + (yo - j) ^ 2)) <= rayon) Or (i = nbpixX / 2 And j = nbpixY / 2) Then

                    ' Inside pixels get the inclusion colour and the three inclusion angles
                    ' converted from degrees to radians, e.g. 90° becomes 1.5708.
                    tabpixcolor(i, j) = Color.FromArgb(255, 240, 255, 240)
                    phi1(i, j) = CSng(NUD_Incl_phi1.Value * Math.PI / 180)
                    phi0(i, j) = CSng(NUD_Incl_phi0.Value * Math.PI / 180)
                    phi2(i, j) = CSng(NUD_Incl_phi2.Value * Math.PI / 180)
                    phase(i, j) = CSng(NUD_Incl_phase.Value) 'circle


                End If
            Next
        Next

        ' Copies the six columns of the inclusion phase's table row into slot nbphase, one past
        ' the 0 to nbphase - 1 entries that laminates checks. The control is 1-based and the rows
        ' are 0-based.
        asy(nbphase) = DataGridView_prof.Rows(NUD_Incl_phase.Value - 1).Cells(0).Value
        bsy(nbphase) = DataGridView_prof.Rows(NUD_Incl_phase.Value - 1).Cells(1).Value
        csy(nbphase) = DataGridView_prof.Rows(NUD_Incl_phase.Value - 1).Cells(2).Value

        alsy(nbphase) = DataGridView_prof.Rows(NUD_Incl_phase.Value - 1).Cells(3).Value
        besy(nbphase) = DataGridView_prof.Rows(NUD_Incl_phase.Value - 1).Cells(4).Value
        gasy(nbphase) = DataGridView_prof.Rows(NUD_Incl_phase.Value - 1).Cells(5).Value

    End Sub
    ''' <summary>
    ''' Builds the whole inclusion map. It reads the map size, computes the pixel and map areas and
    ''' replaces the shared arrays with fresh ones. The phase table is checked before any pixel is
    ''' painted. Every pixel is then written, with the inclusion settings inside the ellipse and the
    ''' matrix settings outside, and the result is drawn into PB_map.
    ''' </summary>
    Private Sub inclusion()

        stepsize = system.Convert.ToSingle(NUD_stepsize.Value)

        nbpixX = system.Convert.ToInt32(NUD_NbpixX.Value)
        nbpixY = system.Convert.ToInt32(NUD_NbpixY.Value)

        ' Example: 200×100 pixels with step 0.5 μm give nbpix 20000, surfacepix 0.25 μm² and
        ' surfacemap 5000 μm².
        nbpix = nbpixX * nbpixY                     'number of pixel
        surfacepix = stepsize * stepsize     'surface of a pixel μm^2
        surfacemap = nbpixX * nbpixY * stepsize * stepsize  'surface of the map μm^2

        ' The arrays are reallocated before the table check, so a failed check or a zero surface
        ' fraction leaves them at default values while the previous picture stays on screen.
        tabpixcolor = New Color(nbpixX - 1, nbpixY - 1) {}
        phase = New Single(nbpixX - 1, nbpixY - 1) {}
        phi1 = New Single(nbpixX - 1, nbpixY - 1) {}
        phi0 = New Single(nbpixX - 1, nbpixY - 1) {}
        phi2 = New Single(nbpixX - 1, nbpixY - 1) {}
        'lecture de la table Phase
        Dim phasechoice1, phasechoice2 As Integer

        phasechoice1 = System.Convert.ToInt32(NUD_Incl_phase.Value)
        phasechoice2 = System.Convert.ToInt32(NUD_mat_phase.Value)


        ' readphase receives 2 with the inclusion and matrix phase numbers, just as laminates
        ' passes 3 with its three layer numbers.
        If readphase(2, phasechoice1, phasechoice2, 0, 0) = False Then
            Dim ddd = New MessageBox("There is a mistake in the phase table", False, False, "echec")
            Dim tatane = ddd.ShowDialog
            ' Whether the user answers Yes or No, the method reaches its end without painting; any
            ' other result leaves at once.
            If Not (tatane = Windows.Forms.DialogResult.Yes Or tatane = Windows.Forms.DialogResult.No) Then Exit Sub

        Else
            Dim i, j As Integer
            ' Every phase loaded into the asy to gasy arrays, indices 0 to nbphase - 1, must have
            ' a symmetry that detectsym_bonne accepts; the first failure is reported and nothing
            ' is drawn.
            For i = 0 To nbphase - 1
                If detectsym_bonne(asy(i), bsy(i), csy(i), alsy(i), besy(i), gasy(i)) = False Then
                    Dim ddd = New MessageBox("The symmetry of the phase " + (i + 1).ToString + " is not supported by the current TORVATRO version", False, False, "echec")
                    ddd.ShowDialog()
                    Exit Sub
                End If
            Next

            Dim inclination, axelongmin, axelongmaj As Single
            ' convert the inclination of the ellipse from degree to radian
            inclination = system.Convert.ToDouble(NUD_Incl_inclination.Value) * Math.PI / 180.0
            ' convert the surface fraction to length

            axelongmin = Math.Sqrt(NUD_Inc_SF.Value * nbpixX * nbpixY * NUD_Incl_aspect.Value / Math.PI)
            ' A zero semi-axis jumps to the label at the end and skips both painting and display.
            If axelongmin = 0 Then GoTo 222
            axelongmaj = axelongmin / system.Convert.ToSingle(NUD_Incl_aspect.Value) 'ellipsis having the selected aspect ratio and surface fraction 


            Dim coefexpelinlong1, coefexpelinlong2, phirad, rayon As Single

            coefexpelinlong1 = axelongmin * axelongmin
            coefexpelinlong2 = axelongmaj * axelongmaj
            Dim xo, yo As Integer
            xo = CInt(nbpixX / 2) 'coordinate of the ellipsis center 
            yo = CInt(nbpixY / 2) 'coordinate of the ellipsis center 
            rayon = 0

            For i = 0 To nbpixX - 1
                For j = 0 To nbpixY - 1
                    ' The angle and radius are computed exactly as in inclusion_only, including
                    ' the centre-pixel clause in the test below.
                    phirad = Math.Atan((j - yo) / (i - xo)) + inclination

                    ' equation of the ellipsis with the center as an origin
                    rayon = axelongmin * axelongmaj / Math.Sqrt(coefexpelinlong2 * Math.Cos(phirad) * Math.Cos(phirad) + coefexpelinlong1 * Math.Sin(phirad) * Math.Sin(phirad))
                    If (CSng(Math.Sqrt((xo - i) ^ 2 + (yo - j) ^ 2)) <= rayon) Or (i = nbpixX / 2 And j = nbpixY / 2) Then

                        tabpixcolor(i, j) = Color.FromArgb(255, 240, 255, 240)
                        phi1(i, j) = CSng(system.Convert.ToDouble(NUD_Incl_phi1.Value) * Math.PI / 180)
                        phi0(i, j) = CSng(system.Convert.ToDouble(NUD_Incl_phi0.Value) * Math.PI / 180)
                        phi2(i, j) = CSng(system.Convert.ToDouble(NUD_Incl_phi2.Value) * Math.PI / 180)
                        ' The 1-based phase number becomes a 0-based index into tabphasetrier, and
                        ' the value found there is stored rather than the number itself.
                        phase(i, j) = tabphasetrier(system.Convert.ToInt32(NUD_Incl_phase.Value - 1)) 'circle
                    Else
                        ' Matrix pixels take the matrix colour, angles and mapped phase, so no
                        ' pixel is left at its default value.
                        tabpixcolor(i, j) = Color.FromArgb(255, 30, 144, 255)
                        phi1(i, j) = CSng(system.Convert.ToDouble(NUD_mat_phi1.Value) * Math.PI / 180)
                        phi0(i, j) = CSng(system.Convert.ToDouble(NUD_mat_phi0.Value) * Math.PI / 180)
                        phi2(i, j) = CSng(system.Convert.ToDouble(NUD_mat_phi2.Value) * Math.PI / 180)
                        phase(i, j) = tabphasetrier(system.Convert.ToInt32(NUD_mat_phase.Value - 1)) 'square
                    End If

                Next
            Next
            ' plotmap2 turns the colour array into an image, which AutosizeImageCCfromImage shows
            ' in PB_map; the save button is made visible once a map has been drawn.
            lacarte = plotmap2(tabpixcolor, 1)
            Indexation.AutosizeImageCCfromImage(lacarte, PB_map, PictureBoxSizeMode.AutoSize)


            Btn_Save_micgen.Visible = True

222:
        End If

    End Sub

    ''' <summary>
    ''' Each of these handlers rebuilds the whole map, so every change of the control reruns the
    ''' table check and the full pixel loop.
    ''' </summary>
    Private Sub NUD_Incl_aspect_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Incl_aspect.ValueChanged
        inclusion()
    End Sub

    Private Sub NUD_Incl_inclination_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Incl_inclination.ValueChanged
        inclusion()
    End Sub

    Private Sub NUD_Inc_SF_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Inc_SF.ValueChanged
        inclusion()
    End Sub

    Private Sub CB_microstructure_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub CB_prof_crys_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_prof_crys.SelectedIndexChanged
        addphase()

    End Sub

    ''' <summary>
    ''' Phase 2 and phase 3 stay consistent: turning phase 2 off also turns phase 3 off, and turning
    ''' phase 3 on turns phase 2 on. Setting Checked raises the other handler, which finds the
    ''' states already consistent and goes no further.
    ''' </summary>
    Private Sub cb_mic_ph2_CheckedChanged(sender As Object, e As EventArgs) Handles cb_mic_ph2.CheckedChanged

        If cb_mic_ph2.Checked = True Then
            Panel_micro_ph2.Enabled = True
        Else
            Panel_micro_ph2.Enabled = False
            cb_mic_ph3.Checked = False
        End If
    End Sub

    Private Sub cb_mic_ph3_CheckedChanged(sender As Object, e As EventArgs) Handles cb_mic_ph3.CheckedChanged
        If cb_mic_ph3.Checked = True Then
            Panel_micro_ph3.Enabled = True
            cb_mic_ph2.Checked = True
        Else
            Panel_micro_ph3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each validated cell edit rechecks and recolours the whole table, not only the edited cell.
    ''' </summary>
    Private Sub DataGridView_prof_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView_prof.CellValidated
        CtrlPhase()

    End Sub

    Private Sub btn_laminates_Click(sender As Object, e As EventArgs) Handles btn_laminates.Click
        laminates()
    End Sub
    ''' <summary>
    ''' Builds a map of parallel bands at the chosen inclination, repeating one, two or three layers
    ''' with the thicknesses from the form; nothing happens when the map has no pixels. After the
    ''' phase table and symmetries pass, it reallocates the arrays and paints the bands layer by
    ''' layer. Pixels with a grain number then take per-grain angles, an optional inclusion is laid
    ''' on top, and the map is drawn.
    ''' </summary>
    Private Sub laminates()
        stepsize = system.Convert.ToSingle(NUD_stepsize.Value)

        nbpixX = system.Convert.ToInt32(NUD_NbpixX.Value)
        nbpixY = system.Convert.ToInt32(NUD_NbpixY.Value)

        nbpix = nbpixX * nbpixY                     'number of pixel
        surfacepix = stepsize * stepsize     'surface of a pixel μm^2
        surfacemap = nbpixX * nbpixY * stepsize * stepsize  'surface of the map μm^2

        If nbpix <> 0 Then

            Dim phasechoice1, phasechoice2, phasechoice3 As Integer
            phasechoice1 = System.Convert.ToInt32(NUD_lam_lay1.Value)
            phasechoice2 = System.Convert.ToInt32(NUD_lam_lay2.Value)
            phasechoice3 = System.Convert.ToInt32(NUD_lam_lay3.Value)


            'lecture de la table Phase

            If readphase(3, phasechoice1, phasechoice2, phasechoice3, 0) = False Then
                Dim ddd = New MessageBox("There is a mistake in the phase table", False, False, "echec")
                Dim tatane = ddd.ShowDialog
                If Not (tatane = Windows.Forms.DialogResult.Yes Or tatane = Windows.Forms.DialogResult.No) Then Exit Sub

            Else
                Dim i As Integer
                For i = 0 To nbphase - 1
                    If detectsym_bonne(asy(i), bsy(i), csy(i), alsy(i), besy(i), gasy(i)) = False Then
                        Dim ddd = New MessageBox("The symmetry of the phase " + (i + 1).ToString + " is not supported by the current TORVATRO version", False, False, "echec")
                        ddd.ShowDialog()
                        Exit Sub
                    End If
                Next

                Dim inclination, epaisseuracarte As Single
                ' convert the inclination of the layers from degree to radian

                tabpixcolor = New Color(nbpixX - 1, nbpixY - 1) {}
                phase = New Single(nbpixX - 1, nbpixY - 1) {}
                phi1 = New Single(nbpixX - 1, nbpixY - 1) {}
                phi0 = New Single(nbpixX - 1, nbpixY - 1) {}
                phi2 = New Single(nbpixX - 1, nbpixY - 1) {}
                Dim j As Integer
                tabpixgrainID = New Integer(nbpixX - 1, nbpixY - 1) {}
                inclination = system.Convert.ToDouble(NUD_lam_inc.Value) * Math.PI / 180.0

                Dim ep1, ep2, ep3 As Single
                ep1 = system.Convert.ToSingle(NUD_lam_th1.Value)
                ' ep1, ep2 and ep3 are running sums, the far edges of layers 1, 2 and 3 measured
                ' from the start of each period, so ep3 is the period. Example: thicknesses 4, 3
                ' and 5 give 4, 7 and 12.
                ep2 = system.Convert.ToSingle(NUD_lam_th1.Value + NUD_lam_th2.Value)
                ep3 = system.Convert.ToSingle(NUD_lam_th1.Value + NUD_lam_th2.Value + NUD_lam_th3.Value)

                ' With layer 2 off, all edges collapse to ep1 and the period is the first
                ' thickness alone; with layer 2 on and layer 3 off, the period ends at ep2.
                If cb_lam_ph2.Checked = False Then
                    ep2 = ep1
                    ep3 = ep1
                End If
                If cb_lam_ph3.Checked = False And cb_lam_ph2.Checked = True Then ep3 = ep2


                Dim nblay As Integer = 1

                If cb_lam_ph3.Checked = True Then nblay = 3
                If cb_lam_ph3.Checked = False And cb_lam_ph2.Checked = True Then nblay = 2
                ' The map diagonal in pixels bounds how far the band loop steps across the map.
                epaisseuracarte = Math.Sqrt(nbpixX ^ 2 + nbpixY ^ 2)

                ' This is the count of band instances the loop below numbers, up to the map
                ' diagonal; it sizes the grain tables and the random texture. For example,
                ' 100x100 pixels, ep3 10 and two layers give 30.
                nbno = (epaisseuracarte / ep3 + 1) * nblay

                'generate the texture if needed to be random
                If CB_ran_lay1.Checked = True Or CB_ran_lay2.Checked = True Or CB_ran_lay3.Checked = True Then randomtexture(nbno)


                ' The per-layer tables have nbno + 1 entries, indices 0 to nbno, and each band
                ' writes at index no - 1.
                tab_grain_lay3 = New Integer(nbno) {}
                tab_grain_lay2 = New Integer(nbno) {}
                tab_grain_lay1 = New Integer(nbno) {}
                Dim no, rayon As Integer
                Dim loopindice, xo, yo As Single
                no = 0

                ' Each pass lays down one period starting at distance loopindice. no rises once
                ' per layer in use, so every band instance gets its own number. Example: with two
                ' layers the first period numbers layer 1 as 1 and layer 2 as 2, and the next
                ' period gives 3 and 4.
                For loopindice = 0 To epaisseuracarte Step ep3
                    no = no + 1
                    ' xo steps by 1 across the layer thickness, perpendicular to the bands, and
                    ' includes both ends, so adjacent layers share an edge line that the later
                    ' layer repaints.
                    For xo = loopindice To loopindice + ep1

                        ' The first index is sampled every 0.1 pixel so that steep bands, whose
                        ' second index jumps by more than one per step, leave fewer gaps; the
                        ' Single value is rounded when used as an array index.
                        For yo = 0 To nbpixX - 1 Step 0.1

                            ' Second index of the band line at perpendicular distance xo, from
                            ' first·sin θ + second·cos θ = xo. At 0° it is Int(xo), giving bands
                            ' of constant second index; at 45° it is Int(1.414·xo − first).
                            rayon = Int(xo / Math.Cos(inclination) - Math.Tan(inclination) * yo)


                            ' Points outside 0 to nbpixY - 1 are skipped, which trims the bands to
                            ' the map.
                            If rayon >= 0 And rayon <= nbpixY - 1 Then
                                tabpixcolor(yo, rayon) = Color.FromArgb(255, 255, 69, 0)
                                phi1(yo, rayon) = CSng(system.Convert.ToDouble(NUD_lam_phi1_lay1.Value) * Math.PI / 180)
                                phi0(yo, rayon) = CSng(system.Convert.ToDouble(NUD_lam_phi0_lay1.Value) * Math.PI / 180)
                                phi2(yo, rayon) = CSng(system.Convert.ToDouble(NUD_lam_phi2_lay1.Value) * Math.PI / 180)
                                phase(yo, rayon) = tabphasetrier(system.Convert.ToInt32(NUD_lam_lay1.Value - 1))
                                ' A grain number is written only for a layer marked random;
                                ' otherwise the pixel keeps the ID it already has, zero unless an
                                ' earlier band marked it.
                                If CB_ran_lay1.Checked = True Then
                                    tabpixgrainID(yo, rayon) = no
                                End If

                                ' Records the ID of the pixel just painted under this band's
                                ' number, so with random texture it equals no, and otherwise it is
                                ' the pixel's existing ID.
                                tab_grain_lay1(no - 1) = tabpixgrainID(yo, rayon)
                            End If
                        Next

                    Next

                    ' The second layer gets a new number only when two or more layers are used;
                    ' with one layer, its single-step loop reuses the first layer's number.
                    If nblay >= 2 Then no = no + 1
                    For xo = loopindice + ep1 To loopindice + ep2

                        For yo = 0 To nbpixX - 1 Step 0.1

                            rayon = Int(xo / Math.Cos(inclination) - Math.Tan(inclination) * yo)


                            If rayon >= 0 And rayon <= nbpixY - 1 Then
                                tabpixcolor(yo, rayon) = Color.FromArgb(255, 30, 144, 255)
                                phi1(yo, rayon) = CSng(system.Convert.ToDouble(NUD_lam_phi1_lay2.Value) * Math.PI / 180)
                                phi0(yo, rayon) = CSng(system.Convert.ToDouble(NUD_lam_phi0_lay2.Value) * Math.PI / 180)
                                phi2(yo, rayon) = CSng(system.Convert.ToDouble(NUD_lam_phi2_lay2.Value) * Math.PI / 180)
                                phase(yo, rayon) = tabphasetrier(system.Convert.ToInt32(NUD_lam_lay2.Value - 1))
                                If CB_ran_lay2.Checked = True Then
                                    tabpixgrainID(yo, rayon) = no
                                End If
                                tab_grain_lay2(no - 1) = tabpixgrainID(yo, rayon)
                            End If
                        Next

                    Next
                    If nblay >= 3 Then no = no + 1
                    For xo = loopindice + ep2 To loopindice + ep3

                        For yo = 0 To nbpixX - 1 Step 0.1

                            rayon = Int(xo / Math.Cos(inclination) - Math.Tan(inclination) * yo)


                            If rayon >= 0 And rayon <= nbpixY - 1 Then
                                tabpixcolor(yo, rayon) = Color.FromArgb(255, 173, 255, 47)
                                phi1(yo, rayon) = CSng(system.Convert.ToDouble(NUD_lam_phi1_lay3.Value) * Math.PI / 180)
                                phi0(yo, rayon) = CSng(system.Convert.ToDouble(NUD_lam_phi0_lay3.Value) * Math.PI / 180)
                                phi2(yo, rayon) = CSng(system.Convert.ToDouble(NUD_lam_phi2_lay3.Value) * Math.PI / 180)
                                phase(yo, rayon) = tabphasetrier(system.Convert.ToInt32(NUD_lam_lay3.Value - 1))
                                If CB_ran_lay3.Checked = True Then
                                    tabpixgrainID(yo, rayon) = no
                                End If
                                tab_grain_lay3(no - 1) = tabpixgrainID(yo, rayon)
                            End If
                        Next

                    Next
                Next
                'phi0 and phi2
                For i = 0 To nbpixX - 1
                    For j = 0 To nbpixY - 1
                        ' Pixels that carry a grain number replace the layer's fixed angles with
                        ' the entries of phi1_tout, phi0_tout and phi2_tout at that number minus
                        ' one, so band 1 reads index 0.
                        If tabpixgrainID(i, j) > 0 Then
                            phi1(i, j) = phi1_tout(tabpixgrainID(i, j) - 1)
                            phi0(i, j) = phi0_tout(tabpixgrainID(i, j) - 1)
                            phi2(i, j) = phi2_tout(tabpixgrainID(i, j) - 1)

                        End If
                    Next
                Next
                ' The inclusion overlay runs after the grain pass, so its angles are not replaced
                ' by per-grain ones.
                If CB_add_inclusion_lam.Checked = True Then inclusion_only()
                'fin random


                lacarte = plotmap2(tabpixcolor, 1)
                Indexation.AutosizeImageCCfromImage(lacarte, PB_map, PictureBoxSizeMode.AutoSize)

                Btn_Save_micgen.Visible = True


            End If


        End If

    End Sub
    ''' <summary>
    ''' Thickness and inclination edits rebuild the laminate map immediately.
    ''' </summary>
    Private Sub NUD_lam_inc_ValueChanged(sender As Object, e As EventArgs) Handles NUD_lam_inc.ValueChanged
        laminates()

    End Sub
    Private Sub NUD_lam_th1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_lam_th1.ValueChanged
        laminates()
    End Sub

    Private Sub NUD_lam_th2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_lam_th2.ValueChanged
        laminates()
    End Sub

    Private Sub NUD_lam_th3_ValueChanged(sender As Object, e As EventArgs) Handles NUD_lam_th3.ValueChanged
        laminates()
    End Sub

    ''' <summary>
    ''' laminates sets nbno to the band count; while nbno is zero, the user is told to generate a
    ''' microstructure first and no file is opened.
    ''' </summary>
    Private Sub btn_tex_lay1_Click(sender As Object, e As EventArgs) Handles btn_tex_lay1.Click
        If nbno = 0 Then
            Dim resultdist = New MessageBox("Please first generate a microstructure", False, False, "info")
            Dim tatane = resultdist.ShowDialog
            If Not (tatane = Windows.Forms.DialogResult.Yes Or tatane = Windows.Forms.DialogResult.No) Then Exit Sub

        Else


            OpenFileDialog_creator_texture.Title = "Open Texture File (orli.torvatro)"
            OpenFileDialog_creator_texture.InitialDirectory = DirName_TORVATRO
            'Definir le filtre 
            OpenFileDialog_creator_texture.Filter = "Bin files (*.orli.torvatro)|*.orli.torvatro"

            If OpenFileDialog_creator_texture.ShowDialog() = DialogResult.OK Then
                DirName_Tex_creator = System.IO.Path.GetDirectoryName(OpenFileDialog_creator_texture.FileName)              'reading file path
                datafilefull_Tex_creator = System.IO.Path.GetFullPath(OpenFileDialog_creator_texture.FileName)              'reading file path
                ' Mid starting two characters before the end keeps only the last three characters
                ' of the path, since fewer than 9 remain.
                FileExtension_Tex_creator = Mid(datafilefull_Tex_creator, Len(datafilefull_Tex_creator) - 2, 9) 'reading file path
                ' GetFileNameWithoutExtension drops only the final extension, so the inner part of
                ' the double extension stays in the name.
                FileSansExt_Tex_creator = System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog_creator_texture.FileName)


                Try
                    ' Loads the texture for layer 1; any exception while reading is shown in a
                    ' dialog instead of propagating.
                    readorli_lam(datafilefull_Tex_creator, 1)
                Catch ex As Exception
                    Dim resultdist = New MessageBox("It seems that the result file does not correcpond to the opened data", False, False, "echec")
                    resultdist.ShowDialog()
                End Try


            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like the layer 1 button, but the file is read for layer 2.
    ''' </summary>
    Private Sub btn_tex_lay2_Click(sender As Object, e As EventArgs) Handles btn_tex_lay2.Click
        If nbno = 0 Then
            Dim resultdist = New MessageBox("Please first generate a microstructure", False, False, "info")
            Dim tatane = resultdist.ShowDialog
            If Not (tatane = Windows.Forms.DialogResult.Yes Or tatane = Windows.Forms.DialogResult.No) Then Exit Sub

        Else


            OpenFileDialog_creator_texture.Title = "Open Texture File (orli.torvatro)"
            OpenFileDialog_creator_texture.InitialDirectory = DirName_TORVATRO
            'Definir le filtre 
            OpenFileDialog_creator_texture.Filter = "Bin files (*.orli.torvatro)|*.orli.torvatro"

            If OpenFileDialog_creator_texture.ShowDialog() = DialogResult.OK Then
                DirName_Tex_creator = System.IO.Path.GetDirectoryName(OpenFileDialog_creator_texture.FileName)              'reading file path
                datafilefull_Tex_creator = System.IO.Path.GetFullPath(OpenFileDialog_creator_texture.FileName)              'reading file path
                FileExtension_Tex_creator = Mid(datafilefull_Tex_creator, Len(datafilefull_Tex_creator) - 2, 9) 'reading file path
                FileSansExt_Tex_creator = System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog_creator_texture.FileName)


                Try
                    readorli_lam(datafilefull_Tex_creator, 2)
                Catch ex As Exception
                    Dim resultdist = New MessageBox("It seems that the result file does not correcpond to the opened data", False, False, "echec")
                    resultdist.ShowDialog()
                End Try


            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like the layer 1 button, but the file is read for layer 3.
    ''' </summary>
    Private Sub btn_tex_lay3_Click(sender As Object, e As EventArgs) Handles btn_tex_lay3.Click
        If nbno = 0 Then
            Dim resultdist = New MessageBox("Please first generate a microstructure", False, False, "info")
            Dim tatane = resultdist.ShowDialog
            If Not (tatane = Windows.Forms.DialogResult.Yes Or tatane = Windows.Forms.DialogResult.No) Then Exit Sub

        Else


            OpenFileDialog_creator_texture.Title = "Open Texture File (orli.torvatro)"
            OpenFileDialog_creator_texture.InitialDirectory = DirName_TORVATRO
            'Definir le filtre 
            OpenFileDialog_creator_texture.Filter = "Bin files (*.orli.torvatro)|*.orli.torvatro"

            If OpenFileDialog_creator_texture.ShowDialog() = DialogResult.OK Then
                DirName_Tex_creator = System.IO.Path.GetDirectoryName(OpenFileDialog_creator_texture.FileName)              'reading file path
                datafilefull_Tex_creator = System.IO.Path.GetFullPath(OpenFileDialog_creator_texture.FileName)              'reading file path
                FileExtension_Tex_creator = Mid(datafilefull_Tex_creator, Len(datafilefull_Tex_creator) - 2, 9) 'reading file path
                FileSansExt_Tex_creator = System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog_creator_texture.FileName)


                Try
                    readorli_lam(datafilefull_Tex_creator, 3)
                Catch ex As Exception
                    Dim resultdist = New MessageBox("It seems that the result file does not correcpond to the opened data", False, False, "echec")
                    resultdist.ShowDialog()
                End Try


            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pairing rule as the microstructure checkboxes; laminates also reads these boxes to set
    ''' the layer count and the period.
    ''' </summary>
    Private Sub cb_lam_ph2_CheckedChanged(sender As Object, e As EventArgs) Handles cb_lam_ph2.CheckedChanged
        If cb_lam_ph2.Checked = True Then
            Panel_lam_ph2.Enabled = True
        Else
            Panel_lam_ph2.Enabled = False
            cb_lam_ph3.Checked = False
        End If
    End Sub

    Private Sub cb_lam_ph3_CheckedChanged(sender As Object, e As EventArgs) Handles cb_lam_ph3.CheckedChanged
        If cb_lam_ph3.Checked = True Then
            Panel_lam_ph3.Enabled = True
            cb_lam_ph2.Checked = True
        Else
            Panel_lam_ph3.Enabled = False
        End If
    End Sub

End Class
