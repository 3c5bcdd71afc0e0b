' Plots each sampled map point's axis, taken from AxeDesoX/Y/Z for each of its two neighbours, as
' a dot on a stereographic disk at the right of the picture box. Only axes whose angle in lttheta
' falls in the requested degree range are drawn. Each axis is normalised, turned by the matrix
' EULER builds from that point's three angles, folded into the upper hemisphere and projected. The
' dot colour depends on aiguillageaxe, the colouring combo box and the current map. The form
' fields imagesave and imagesave2 are rebuilt on every call, and flagsave chooses which of them
' receives the plot.
Imports System.Drawing.Imaging
Partial Public Class DesoAxesProj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Angles are in degrees, and eul1, eul0 and eul2 must be indexed like lttheta. In normal mode,
    ''' dots, label and circle go onto imagesave2, which becomes the box background. With flagsave
    ''' set, the same plot is drawn at double size onto imagesave with black strokes, and the box is
    ''' then shrunk back.
    ''' </summary>
    Sub traceaxefdpsample(ByRef lapicturebox As PictureBox, ByVal leminangle As Single, ByVal lemaxangle As Single, ByVal eul1() As Single, ByVal eul0() As Single, ByVal eul2() As Single)
        Dim policetext As String = "Arial"
        Dim tailletext As Integer = 12
        Dim font As New Font(policetext, 10, FontStyle.Regular)
        lapicturebox.Refresh()
        ' Clearing the old background before DrawToBitmap keeps the previous plot out of both
        ' captured bitmaps.
        lapicturebox.BackgroundImage = Nothing
        If flagsave Then
            ' All geometry below is derived from the box height, so doubling the box renders the
            ' whole figure at twice the resolution; the size is halved again near the end.
            lapicturebox.Height = 2 * lapicturebox.Height
            lapicturebox.Width = 2 * lapicturebox.Width
            lapicturebox.BackColor = Color.White
        End If

        Dim indexphase As Integer = CInt(PROJ_NUDPhase.Value)
        imagesave = New Bitmap(lapicturebox.Width, lapicturebox.Height, PixelFormat.Format32bppArgb)
        lapicturebox.DrawToBitmap(imagesave, New Rectangle(0, 0, lapicturebox.Width, lapicturebox.Height))

        imagesave2 = New Bitmap(lapicturebox.Width, lapicturebox.Height, PixelFormat.Format32bppArgb)
        lapicturebox.DrawToBitmap(imagesave2, New Rectangle(0, 0, lapicturebox.Width, lapicturebox.Height))
        ' gra0 and gra both draw on imagesave2; grasave and grasave2 both draw on imagesave.
        Dim gra0 As Graphics = Graphics.FromImage(imagesave2)

        Dim gra As Graphics = Graphics.FromImage(imagesave2)
        Dim grasave As Graphics = Graphics.FromImage(imagesave)
        Dim grasave2 As Graphics = Graphics.FromImage(imagesave)
        Dim choixcouleurwbv As Boolean = False
        ' A current map without a colour table forces the single ColorDialog1 colour even when
        ' "Current Map" is selected.
        If currentmap.lescouleurdelamap Is Nothing Then choixcouleurwbv = True

        Dim borderpict As Integer = 10
        ' Worked example for a 300 x 200 box: diampie = 180, radpie = 90, xrect = 200, yrect =
        ' 100, xpie = 110, ypie = 10, so the disk is centred at (200, 100) against the right
        ' border.
        Dim diampie As Integer = lapicturebox.Height - 2 * borderpict
        Dim radpie As Integer = CInt(diampie / 2)

        Dim xrect As Integer = lapicturebox.Width - radpie - borderpict
        Dim yrect As Integer = CInt(lapicturebox.Height / 2)
        Dim xpie As Integer = xrect - radpie
        Dim ypie As Integer = yrect - radpie
        Dim rectaxes As Rectangle
        rectaxes.X = xpie
        rectaxes.Y = ypie
        rectaxes.Width = diampie
        rectaxes.Height = diampie
        Dim newfont As New Font(policetext, tailletext, FontStyle.Regular)
        Dim brushlabel As New SolidBrush(Color.GhostWhite)
        Dim brushlabel2 As New SolidBrush(Color.Black)

        ' Phase 0 plots no dots, leaving only the label and circle; other phase numbers are
        ' one-based into les_phases and LesSyms.
        If indexphase <> 0 Then
            Dim x As Single = 0
            Dim y As Single = 0
            Dim z As Single = 1
            Dim pointsize As Integer = CInt(NUD_pointsize.Value)
            Dim mationang(2, 2) As Single
            Dim matproj(2, 2) As Single
            Dim mattransCS(2, 2) As Single
            Dim mattransCscubique(2, 2) As Single
            Dim da As Single = lo_EBSD.les_phases(indexphase - 1).latt_a
            Dim db As Single = lo_EBSD.les_phases(indexphase - 1).Latt_b
            Dim dc As Single = lo_EBSD.les_phases(indexphase - 1).latt_c
            Dim dalpha As Single = lo_EBSD.les_phases(indexphase - 1).latt_al * Math.PI / 180
            Dim dbeta As Single = lo_EBSD.les_phases(indexphase - 1).latt_be * Math.PI / 180
            Dim dgamma As Single = lo_EBSD.les_phases(indexphase - 1).latt_ga * Math.PI / 180
            Dim idsym As Integer = lo_EBSD.LesSyms(indexphase - 1)
            Dim gY(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Single
            Dim gv(lo_EBSD.nbpix - 1) As Single
            Dim paxeaveth As Integer
            Dim i As Integer = -1
            Dim m As Double
            Dim n As Integer
            ' lttheta has two columns, so Length / 2 is the number of points. The step is the
            ' square root of NUD_oneover: a value of 4 gives a step of 2, so every second point is
            ' plotted.
            For m = 0 To lttheta.Length / 2 - 1 Step CDbl(Math.Sqrt(NUD_oneover.Value))
                paxeaveth = CInt(Int(m Mod lo_EBSD.NbpixX))
                n = CInt(Int(m / lo_EBSD.NbpixX))


                ' i counts the iterations. lttheta, AxeDeso, the Euler angles, wbv_dir, ttheta and
                ' the boundpar flags are all indexed by CInt(m).
                i += 1
                Dim k As Integer
                For k = 0 To 1


                    ' lttheta is in radians, so the degree bounds are converted first; the kept
                    ' range includes the minimum and excludes the maximum.
                    If Not (lttheta(CInt(m), k) < (leminangle * Math.PI / 180) Or lttheta(CInt(m), k) >= (lemaxangle * Math.PI / 180)) Then
                        x = AxeDesoX(CInt(m), k)
                        y = AxeDesoY(CInt(m), k)
                        z = AxeDesoZ(CInt(m), k)

                        Dim normal As Single = Math.Sqrt(x * x + y * y + z * z)
                        ' A zero-length axis is skipped; the second neighbour of this point is
                        ' still examined.
                        If normal = 0 Then Continue For
                        x /= normal
                        y /= normal
                        z /= normal
                        Dim ssystemcristato(2, 2) As Single

                        ' The rotated components are read from the columns of the EULER matrix,
                        ' which multiplies the axis by that matrix's transpose.
                        ssystemcristato = EULER(eul1(CInt(m)), eul0(CInt(m)), eul2(CInt(m)))
                        Dim xp As Single = ssystemcristato(0, 0) * x + ssystemcristato(1, 0) * y + ssystemcristato(2, 0) * z
                        Dim yp As Single = ssystemcristato(0, 1) * x + ssystemcristato(1, 1) * y + ssystemcristato(2, 1) * z
                        Dim zp As Single = ssystemcristato(0, 2) * x + ssystemcristato(1, 2) * y + ssystemcristato(2, 2) * z

                        Dim test As Single = Math.Sqrt(xp * xp + yp * yp + zp * zp)
                        xp /= test
                        yp /= test
                        zp /= test
                        ' An axis and its opposite plot as one point: a downward vector is
                        ' reversed so that only the upper hemisphere is used.
                        If zp < 0 Then
                            xp = -xp
                            yp = -yp
                            zp = Math.Abs(zp)
                        End If
                        Dim rr As Single = Math.Sqrt(xp * xp + yp * yp)
                        Dim angle_proj_theta As Single
                        Dim rayon As Single
                        Dim angle_proj_phi As Single
                        ' A vertical axis has no azimuth, so it is sent straight to the disk
                        ' centre instead of dividing by rr = 0.
                        If rr = 0 Then
                            angle_proj_theta = Math.PI / 2
                            rayon = 0
                            angle_proj_phi = 0
                        Else
                            angle_proj_theta = Math.Atan(zp / rr)
                            ' theta is the elevation above the plane, so rayon runs from 0 at the
                            ' pole to 1 on the rim. A horizontal axis (1, 0, 0) gives theta = 0
                            ' and rayon = 1, and in the example above lands at (290, 100) on the
                            ' rim.
                            rayon = Math.Tan(Math.PI / 4 - angle_proj_theta / 2)
                            angle_proj_phi = Math.Atan2(yp, xp)
                        End If
                        Dim x2d As Single = CSng(xpie + rayon * Math.Cos(angle_proj_phi) * diampie / 2 + diampie / 2)
                        ' Screen y grows downward, hence the minus sign, so positive yp plots
                        ' above the centre.
                        Dim y2d As Single = CSng(ypie - rayon * Math.Sin(angle_proj_phi) * diampie / 2 + diampie / 2)
                        ' A dot at the box origin leaves the k loop, so the second neighbour of
                        ' this point is not examined.
                        If x2d = 0 And y2d = 0 Then Exit For

                        Dim couleurplot As Color

                        Select Case aiguillageaxe
                            Case "WBV"
                                ' "Current Map" colouring takes this point's stored colour;
                                ' otherwise every dot uses the dialog colour.
                                If (ComboBoxColoringProj.SelectedItem = "Current Map" And choixcouleurwbv = False) Then
                                    couleurplot = wbv_dir(CInt(m)).col
                                Else
                                    couleurplot = ColorDialog1.Color
                                End If
                            Case Is = "boundaries"

                                If (ComboBoxColoringProj.SelectedItem = "Current Map" And choixcouleurwbv = False) Then
                                    ' Dots are coloured on the jet scale by this neighbour's
                                    ' ttheta, between the boundary angle limits converted to
                                    ' radians.
                                    couleurplot = jetcolorbar(CSng(EBSD_Interface.NUD_MinBoundAngle.Value * Math.PI / 180), CSng(EBSD_Interface.NUD_MaxBoundAngle.Value * Math.PI / 180), lo_EBSD.ttheta(CInt(m), k))
                                Else
                                    couleurplot = ColorDialog1.Color
                                End If

                            Case Is = "boundpar"
                                ' In boundpar mode, neighbour 0 is tested against flagboundparD
                                ' and neighbour 1 against flagboundparG. An unflagged neighbour
                                ' gets a fully transparent colour, so its ellipse leaves no
                                ' visible mark.
                                If k = 0 Then
                                    If (ComboBoxColoringProj.SelectedItem = "Current Map" And choixcouleurwbv = False) Then
                                        If flagboundparD(CInt(m)) Then
                                            couleurplot = jetcolorbar(CSng(EBSD_Interface.NUD_MinAngle_par2.Value * Math.PI / 180), CSng(EBSD_Interface.NUD_MaxAngle_par.Value * Math.PI / 180), lo_EBSD.ttheta(CInt(m), 0))
                                        Else
                                            couleurplot = Color.FromArgb(0, 0, 0, 0)
                                        End If

                                    Else
                                        If flagboundparD(CInt(m)) Then
                                            couleurplot = ColorDialog1.Color
                                        Else
                                            couleurplot = Color.FromArgb(0, 0, 0, 0)
                                        End If

                                    End If

                                End If
                                If k = 1 Then
                                    If (ComboBoxColoringProj.SelectedItem = "Current Map" And choixcouleurwbv = False) Then
                                        If flagboundparG(CInt(m)) Then
                                            couleurplot = jetcolorbar(CSng(EBSD_Interface.NUD_MinAngle_par2.Value * Math.PI / 180), CSng(EBSD_Interface.NUD_MaxAngle_par.Value * Math.PI / 180), lo_EBSD.ttheta(CInt(m), 1))
                                        Else
                                            couleurplot = Color.FromArgb(0, 0, 0, 0)
                                        End If
                                    Else
                                        If flagboundparG(CInt(m)) Then
                                            couleurplot = ColorDialog1.Color
                                        Else
                                            couleurplot = Color.FromArgb(0, 0, 0, 0)
                                        End If
                                    End If
                                End If


                            Case Is = "boundcustomcolor"
                                If (ComboBoxColoringProj.SelectedItem = "Current Map" And choixcouleurwbv = False) Then
                                    'Vérification pour le premier angle sélectionnné par l'utilisateur pour tracer les figures de pôles
                                    Dim ii As Integer
                                    ' Transparent is the default when no custom range matches.
                                    ' Both neighbours are tested with the angle of neighbour 0,
                                    ' against six open intervals, and the first interval that
                                    ' contains it supplies the colour.
                                    couleurplot = Color.FromArgb(0, 0, 0, 0)
                                    For ii = 0 To 5
                                        If lo_EBSD.ttheta(CInt(m), 0) > colorboundminangle(ii) And lo_EBSD.ttheta(CInt(m), 0) < colorboundmaxangle(ii) Then
                                            couleurplot = lacouleurbound(ii)
                                            Exit For
                                        End If
                                    Next

                                Else
                                    couleurplot = ColorDialog1.Color
                                End If

                            Case "instantplotPtoP", "instantplotINIP"
                                couleurplot = Color.DodgerBlue

                            Case Else

                        End Select

                        Dim solid As New SolidBrush(couleurplot)

                        If Not (IsNumeric(x2d)) Or Single.IsInfinity(x2d) Or Single.IsNaN(x2d) Then
                            da = da
                        End If
                        Dim rect As New Rectangle
                        ' The square is centred on the projected point with a side of
                        ' NUD_pointsize pixels; Int floors the corner to whole pixels.
                        rect.X = CInt(Int(x2d - CSng(NUD_pointsize.Value / 2)))
                        rect.Y = CInt(Int(y2d - CSng(NUD_pointsize.Value / 2)))
                        rect.Width = CInt(NUD_pointsize.Value)
                        rect.Height = CInt(NUD_pointsize.Value)

                        ' In save mode dots go onto imagesave, the enlarged image; otherwise they
                        ' go onto imagesave2, which will be shown.
                        If flagsave Then
                            grasave2.FillEllipse(solid, rect)
                        Else
                            gra.FillEllipse(solid, rect)
                        End If
                        solid.Dispose()
                    End If
                Next k

            Next m

        End If

        '#############################################################################
        'Plot de l'angle utilisé pour tracer l'axe de zone
        '##############################################################################

        Dim labelangle As String = Math.Round(leminangle, 1).ToString() & "° - " & Math.Round(lemaxangle, 1).ToString() & "°"
        If flagsave Then
            ' The label sits at the top-left corner of the disk's bounding square; it is black for
            ' the white save background and GhostWhite on screen.
            grasave.DrawString(labelangle, newfont, brushlabel2, New Point(xrect - radpie, yrect - radpie))
        Else
            gra0.DrawString(labelangle, newfont, brushlabel, New Point(xrect - radpie, yrect - radpie))
        End If
        Lbl_sample_axis.Visible = True

        '#############################################################################
        'Plot de la grille de canevas
        '##############################################################################

        ' création de la projection stéréographique
        borderpict = 10
        ' The box size is unchanged since the start, so these are the same values computed
        ' earlier.
        diampie = lapicturebox.Height - 2 * borderpict
        radpie = CInt(diampie / 2)

        xrect = lapicturebox.Width - radpie - borderpict
        yrect = CInt(lapicturebox.Height / 2) ' pour centrer la figure de pôle. Attention rajouter radpie si on veut la bordure en haut
        xpie = xrect - radpie
        ypie = yrect - radpie
        rectaxes.X = xpie
        rectaxes.Y = ypie
        rectaxes.Width = diampie
        rectaxes.Height = diampie
        Dim delta_theta As Single = 360
        Dim delta_phi As Single = 180
        Dim matprojsol(100) As Point
        Dim crayon As New Pen(Color.Black, 2)
        Dim crayon_phi_theta As New Pen(Color.GhostWhite, 1)
        Dim angle As Single = CSng(Math.Atan(1 / Math.Sqrt(1 + radpie * radpie)))
        Dim correction_angle As Single = CSng(Math.Tan(Math.PI / 4 - angle / 2) * diampie)

        ' With delta_phi = 180, Int(delta_phi / 180) is 1, so the bounds fall back to the disk
        ' square. With delta_theta = 360 the sine term is near zero. DrawPie therefore sweeps a
        ' full circle from 0°, and the two lines form the horizontal and vertical diameters.
        rectaxes.X = CInt(xpie - diampie * (1 - Int(delta_phi / 180)))
        rectaxes.Y = CInt(ypie + correction_angle * Math.Sin(delta_theta * Math.PI / 180) - diampie * (1 - Int(delta_phi / 180)))
        rectaxes.Width = CInt(diampie * (2 - Int(delta_phi / 180)))
        rectaxes.Height = CInt(diampie * (2 - Int(delta_phi / 180)))
        ' The thin GhostWhite frame always goes onto imagesave2; in save mode it is also redrawn 2
        ' pixels wide in black on imagesave.
        gra0.DrawPie(crayon_phi_theta, rectaxes, CSng(360 - delta_theta), delta_theta)
        gra0.DrawLine(crayon_phi_theta, CSng(rectaxes.X), CSng(rectaxes.Y + rectaxes.Height / 2), CSng(rectaxes.X + rectaxes.Width), CSng(rectaxes.Y + rectaxes.Height / 2))
        gra0.DrawLine(crayon_phi_theta, CSng(rectaxes.X + rectaxes.Width / 2), rectaxes.Y, CSng(rectaxes.X + rectaxes.Width / 2), rectaxes.Y + rectaxes.Height)
        If flagsave Then

            grasave.DrawPie(crayon, rectaxes, CSng(360 - delta_theta), delta_theta)
            grasave.DrawLine(crayon, CSng(rectaxes.X), CSng(rectaxes.Y + rectaxes.Height / 2), CSng(rectaxes.X + rectaxes.Width), CSng(rectaxes.Y + rectaxes.Height / 2))
            grasave.DrawLine(crayon, CSng(rectaxes.X + rectaxes.Width / 2), rectaxes.Y, CSng(rectaxes.X + rectaxes.Width / 2), rectaxes.Y + rectaxes.Height)
            ' In save mode, an L-shaped marker one eighth of the diameter long at the lower-left
            ' corner of the square is labelled Y on its vertical arm and X on its horizontal arm.
            grasave.DrawLine(crayon, rectaxes.X, CSng(rectaxes.Y + rectaxes.Height * 7 / 8), rectaxes.X, CSng(rectaxes.Y + rectaxes.Height))
            grasave.DrawLine(crayon, rectaxes.X, CSng(rectaxes.Y + rectaxes.Height), CSng(rectaxes.X + rectaxes.Width / 8), CSng(rectaxes.Y + rectaxes.Height))
            grasave.DrawString("Y", newfont, brushlabel2, New Point(CInt(rectaxes.X + 8), CInt(rectaxes.Y + rectaxes.Height * 7 / 8)))
            grasave.DrawString("X", newfont, brushlabel2, New Point(CInt(rectaxes.X + rectaxes.Width / 8), CInt(rectaxes.Y + rectaxes.Height - 25)))
        End If

        If flagsave Then
            ' Halving restores the original size exactly, because the earlier doubling always
            ' gives even dimensions.
            lapicturebox.Height = CInt(lapicturebox.Height / 2)
            lapicturebox.Width = CInt(lapicturebox.Width / 2)
        End If
        If flagsave Then
            lapicturebox.BackColor = Color.Transparent
        Else
            ' In save mode the box is not given a new background, and the enlarged plot stays in
            ' the imagesave field.
            lapicturebox.BackgroundImage = imagesave2

        End If
        ' Only the Graphics objects, fonts, brushes and pens are released here; the two bitmaps
        ' stay alive because the form fields still refer to them.
        gra0.Dispose()
        gra.Dispose()
        grasave.Dispose()
        grasave2.Dispose()
        font.Dispose()
        newfont.Dispose()
        brushlabel.Dispose()
        brushlabel2.Dispose()
        crayon.Dispose()
        crayon_phi_theta.Dispose()

    End Sub



End Class
