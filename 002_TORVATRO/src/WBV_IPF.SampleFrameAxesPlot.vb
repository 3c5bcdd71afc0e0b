' Draws a circular projection of per-point misorientation axes onto the right-hand part of a
' picture box, as dots over a snapshot of what the box already shows. traceaxefdpsample copies the
' box into the shared bitmap imagesave and walks the measured points with a user-set step. For
' each point it turns the stored axis into the sample frame with that point's Euler matrix, folds
' it into the upper hemisphere and maps it to a dot. It then overlays the angle-range label, the
' outer circle and cross-hairs. The shared flag flagsave switches to a double-size, black-lined
' rendering that is not put back on screen.
Imports System.Drawing.Imaging

Imports TORVATRO.Public_Functions
Imports TORVATRO.ModulepublicDeclarations


Partial Public Class WBV_IPF
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' eul1, eul0 and eul2 are read with the same index as AxeDesoX, AxeDesoY and AxeDesoZ, so all
    ''' six arrays must cover every index up to lttheta.Length - 1; leminangle and lemaxangle only
    ''' feed the label.
    ''' </summary>
    Sub traceaxefdpsample(ByRef lapicturebox As PictureBox, leminangle As Single, lemaxangle As Single, eul1() As Single, eul0() As Single, eul2() As Single)
        Dim nomfont As String = "Arial"
        Dim taillefont As Integer = 12

        Dim MyFont As New Font(nomfont, 10, FontStyle.Regular)

        lapicturebox.Refresh()
        lapicturebox.BackgroundImage = Nothing

        ' The box is doubled before the snapshot, so the bitmap and every size derived from the
        ' box below come out doubled; it is halved again near the end.
        If flagsave Then
            lapicturebox.Height = 2 * lapicturebox.Height
            lapicturebox.Width = 2 * lapicturebox.Width
        End If

        Dim brushes, test As SolidBrush
        Dim lacouleur As Color


        Dim monprojtaille, monprojX, monprojY, monprojtaille2, monprojX2, monprojY2, monprojtaille3, monprojX3As, monprojY2As As Integer
        Dim lerectproj As Rectangle

        Dim phaseselect As Integer = Convert.ToInt32(PROJ_NUDPhase.Value)

        ' The snapshot is taken after clearing the background image, so dots from an earlier call
        ' are not carried over.
        imagesave = New Bitmap(lapicturebox.Width, lapicturebox.Height, PixelFormat.Format32bppArgb)

        lapicturebox.DrawToBitmap(imagesave, New Rectangle(0, 0, lapicturebox.Width, lapicturebox.Height))

        Dim g As Graphics = Graphics.FromImage(imagesave)
        Dim newimage As Graphics = Graphics.FromImage(imagesave)


        Dim flagnocolormap As Boolean = False
        If currentmap.lescouleurdelamap Is Nothing Then
            flagnocolormap = True

        End If

        ' Example for a 600 x 400 box: monprojtaille2 = 380, monprojtaille3 = 190, centre (400,
        ' 200), top-left corner (210, 10), so the projection square runs from x 210 to 590 and
        ' from y 10 to 390.
        monprojtaille = 10
        monprojtaille2 = lapicturebox.Height - 2 * monprojtaille
        monprojtaille3 = monprojtaille2 / 2

        monprojX = lapicturebox.Width - monprojtaille3 - monprojtaille
        monprojY = lapicturebox.Height / 2

        monprojX2 = monprojX - monprojtaille3
        monprojY2 = monprojY - monprojtaille3

        lerectproj.X = monprojX2
        lerectproj.Y = monprojY2
        lerectproj.Width = monprojtaille2
        lerectproj.Height = monprojtaille2

        Dim MyFontblanc As New Font(nomfont, taillefont, FontStyle.Regular)
        Dim brushblanc As New SolidBrush(Color.GhostWhite)
        Dim brushnoir As New SolidBrush(Color.Black)


        ' Phase 0 draws no dots, only the label and frame; any other value is used as phaseselect
        ' - 1 into les_phases and LesSyms.
        If phaseselect = 0 Then
        Else

            'variables axe desoriente a tracer:

            Dim ordonnee As Single = 0
            Dim abscisse As Single = 0
            Dim horscal As Single = 1

            Dim tailledot As Integer = Convert.ToInt32(NUD_pointsize.Value)

            Dim elementphase As Integer = -1

            Dim z3(,), z2(,), z1(,) As Single
            ReDim z3(2, 2)
            ReDim z2(2, 2)
            ReDim z1(2, 2)
            Dim lattea, latteb, lattec, lattealpha, lattebeta, lattegamma As Single
            Dim zbase(2, 2), nz, dp, dot As Single
            Dim elementpoint As Integer
            Dim dx, dy, ordy, ordcubx, ordcuby, naz, az As Single
            Dim Xrs, Yrs, Zrs As Single

            lattea = lo_EBSD.les_phases(phaseselect - 1).latt_a
            latteb = lo_EBSD.les_phases(phaseselect - 1).Latt_b
            lattec = lo_EBSD.les_phases(phaseselect - 1).latt_c
            lattealpha = lo_EBSD.les_phases(phaseselect - 1).latt_al * Math.PI / 180
            lattebeta = lo_EBSD.les_phases(phaseselect - 1).latt_be * Math.PI / 180
            lattegamma = lo_EBSD.les_phases(phaseselect - 1).latt_ga * Math.PI / 180
            Dim indicesym = lo_EBSD.LesSyms(phaseselect - 1)

            Dim fdporientations(0 To lo_EBSD.NbpixX - 1, 0 To lo_EBSD.NbpixY - 1) As Single
            Dim axedist(0 To lo_EBSD.nbpix - 1) As Single


            Dim finlespoint As Double = lttheta.Length - 1

            'Parcours de toutes les lignes X
            Dim pas As Double = Math.Sqrt(NUD_oneover.Value)
            ' The step is the square root of NUD_oneover, so a value of 4 gives a step of 2 and
            ' plots every second point.
            For index = 0 To finlespoint Step pas

                Dim posx, posy As Integer
                posx = Int(index Mod (lo_EBSD.NbpixX))
                posy = Int(index / (lo_EBSD.NbpixX))

                'Recupération des axes disorientés au ième point ; 1;0;0 idéalement 
                Xrs = AxeDesoX(index)
                Yrs = AxeDesoY(index)
                Zrs = AxeDesoZ(index)

                'on normalise pour être dans un trièdre trigo, Xrs étant l'axe des x et Zrs l'axe des z.

                Dim norme As Single = Math.Sqrt(Xrs * Xrs + Yrs * Yrs + Zrs * Zrs)

                ' A zero-length axis has no direction and is skipped.
                If norme = 0 Then
                Else
                    Xrs = Xrs / norme
                    Yrs = Yrs / norme
                    Zrs = Zrs / norme

                    Dim eul0t(,) As Single
                    ReDim eul0t(2, 2)
                    eul0t = EULER(eul1(index), eul0(index), eul2(index))

                    Dim xrecup As Single
                    Dim yrecup As Single
                    Dim zrecup As Single

                    ' Each component is the dot product of the axis with one column of the EULER
                    ' matrix, so the axis is multiplied by that matrix's transpose.
                    xrecup = eul0t(0, 0) * Xrs + eul0t(1, 0) * Yrs + eul0t(2, 0) * Zrs
                    yrecup = eul0t(0, 1) * Xrs + eul0t(1, 1) * Yrs + eul0t(2, 1) * Zrs
                    zrecup = eul0t(0, 2) * Xrs + eul0t(1, 2) * Yrs + eul0t(2, 2) * Zrs

                    Dim norme3 As Single = Math.Sqrt(xrecup * xrecup + yrecup * yrecup + zrecup * zrecup)

                    xrecup = xrecup / norme3
                    yrecup = yrecup / norme3
                    zrecup = zrecup / norme3

                    ' Negating the whole vector keeps the same line while putting it in the upper
                    ' hemisphere, so phi stays between 0 and pi/2 and rho between 0 and 1.
                    If zrecup < 0 Then
                        xrecup = -xrecup
                        yrecup = -yrecup
                        zrecup = Math.Abs(zrecup)
                    End If

                    'Voir equal area projection...

                    Dim normexy As Single
                    normexy = Math.Sqrt(xrecup * xrecup + yrecup * yrecup)

                    Dim phi, rho, theta As Single
                    ' An axis pointing straight along z has no azimuth and lands at the centre of
                    ' the circle.
                    If normexy = 0 Then
                        phi = Math.PI / 2
                        rho = 0
                        theta = 0
                    Else
                        phi = Math.Atan(zrecup / normexy)
                        ' Example: phi = 90° gives rho = 0 (centre), phi = 0 gives rho = tan 45° =
                        ' 1 (rim), and phi = 30° gives tan 30° ≈ 0.577.
                        rho = Math.Tan(Math.PI / 4 - phi / 2)
                        theta = Math.Atan2(yrecup, xrecup)
                    End If

                    ' rho is scaled by the radius monprojtaille2 / 2 around the square's centre.
                    ' With the example geometry, rho = 1 and theta = 0 gives x = 210 + 190 + 190 =
                    ' 590. Y is subtracted because pixel rows grow downward.
                    ordcubx = monprojX2 + rho * Math.Cos(theta) * monprojtaille2 / 2 + monprojtaille2 / 2
                    ordcuby = monprojY2 - rho * Math.Sin(theta) * monprojtaille2 / 2 + +monprojtaille2 / 2

                    'if ordcubx=nan ordcuby=nan il faut sauter le point:
                    If ordcubx = 0 And ordcuby = 0 Then

                    Else
                        'DAC part:

                        Dim eleciristal As Boolean = False

                        Select Case aiguillageaxe
                            Case "WBV"

                                ' The per-point map colour is used only when "Current Map" is
                                ' chosen and a colour map exists; otherwise every dot takes the
                                ' colour picked in ColorDialog1.
                                If ComboBoxColoringProj.SelectedItem = "Current Map" And Not (flagnocolormap) Then
                                    lacouleur = couleurs_phase(index)
                                Else
                                    lacouleur = ColorDialog1.Color

                                End If

                        End Select
                        brushes = New SolidBrush(lacouleur)

                        Dim tailleavant As Integer


                        'On regarde si val est NaN?

                        If IsNumeric(ordcubx) = False Or Single.IsInfinity(ordcubx) Or Single.IsNaN(ordcubx) Then
                            Debug.WriteLine("x = " + ordcubx.ToString + "y = " + ordcuby.ToString)
                            lattea = lattea
                        End If


                        ' The dot is centred on the computed position, so a point size of 6 at x =
                        ' 400 gives a box from 397 to 403.
                        lerectproj.X = Int(ordcubx - NUD_pointsize.Value / 2)
                        lerectproj.Y = Int(ordcuby - NUD_pointsize.Value / 2)
                        lerectproj.Width = CInt(NUD_pointsize.Value)
                        lerectproj.Height = CInt(NUD_pointsize.Value)

                        tailleavant = tailledot

                        If flagsave Then
                            newimage.FillEllipse(brushes, lerectproj)
                        Else
                            newimage.FillEllipse(brushes, lerectproj)
                        End If
                        brushes.Dispose()
                    End If
                End If

            Next

        End If


        ' Angles are rounded to one decimal, so 5.04 and 62.96 give "5° - 63°", written at the
        ' top-left corner of the projection square.
        Dim texteleminangle As String = Math.Round(leminangle, 1).ToString + "° - " + Math.Round(lemaxangle, 1).ToString + "°"
        If flagsave Then
            g.DrawString(texteleminangle, MyFontblanc, brushnoir, New Point(monprojX - monprojtaille3, monprojY - monprojtaille3))
        Else
            g.DrawString(texteleminangle, MyFontblanc, brushblanc, New Point(monprojX - monprojtaille3, monprojY - monprojtaille3))

        End If
        ' The box size has not changed since the first calculation, so this gives the same
        ' geometry again; it resets lerectproj, which the dot loop overwrote, to the projection
        ' square.
        monprojtaille = 10
        monprojtaille2 = lapicturebox.Height - 2 * monprojtaille
        monprojtaille3 = monprojtaille2 / 2

        monprojX = lapicturebox.Width - monprojtaille3 - monprojtaille
        monprojY = lapicturebox.Height / 2

        monprojX2 = monprojX - monprojtaille3
        monprojY2 = monprojY - monprojtaille3

        lerectproj.X = monprojX2
        lerectproj.Y = monprojY2
        lerectproj.Width = monprojtaille2
        lerectproj.Height = monprojtaille2

        Dim azi, elev As Single

        azi = 360
        elev = 180

        Dim pointstraceslignes(100) As Point

        Dim monpen As New Pen(Color.Black, 2)
        Dim monpen2 As New Pen(Color.GhostWhite, 1)
        Dim r, plow As Single

        ' plow comes out close to monprojtaille2. With azi = 360 its sine factor is zero up to
        ' rounding, so it does not move the rectangle.
        r = Math.Atan(1 / Math.Sqrt(1 + monprojtaille3 * monprojtaille3))

        plow = Math.Tan(Math.PI / 4 - r / 2) * monprojtaille2


        ' With elev = 180, Int(elev / 180) is 1, so the offset factor is 0 and the size factor is
        ' 1, leaving the rectangle equal to the projection square.
        lerectproj.X = monprojX2 - monprojtaille2 * (1 - Int(elev / (180)))
        lerectproj.Y = monprojY2 + plow * (Math.Sin(azi * Math.PI / 180)) - monprojtaille2 * (1 - Int(elev / (180)))
        lerectproj.Width = monprojtaille2 * (2 - Int(elev / (180)))
        lerectproj.Height = monprojtaille2 * (2 - Int(elev / (180)))

        ' A 360° pie sweep draws the full rim circle, and the two lines through the rectangle's
        ' midpoints form the cross-hairs.
        g.DrawPie(monpen2, lerectproj, 360 - azi, azi)
        g.DrawLine(monpen2, lerectproj.X, lerectproj.Y + lerectproj.Height \ 2, lerectproj.X + lerectproj.Width, lerectproj.Y + lerectproj.Height \ 2)
        g.DrawLine(monpen2, lerectproj.X + lerectproj.Width \ 2, lerectproj.Y, lerectproj.X + lerectproj.Width \ 2, lerectproj.Y + lerectproj.Height)


        ' In save mode the rim and cross-hairs are drawn again in black at width 2 over the white
        ' ones. A small L-shaped marker labelled Y and X is added near the lower left of the
        ' square.
        If flagsave Then
            g.DrawPie(monpen, lerectproj, 360 - azi, azi)
            g.DrawLine(monpen, lerectproj.X, lerectproj.Y + lerectproj.Height \ 2, lerectproj.X + lerectproj.Width, lerectproj.Y + lerectproj.Height \ 2)
            g.DrawLine(monpen, lerectproj.X + lerectproj.Width \ 2, lerectproj.Y, lerectproj.X + lerectproj.Width \ 2, lerectproj.Y + lerectproj.Height)

            g.DrawLine(monpen, lerectproj.X, lerectproj.Height * 7 \ 8, lerectproj.X, lerectproj.Height)
            g.DrawLine(monpen, lerectproj.X, lerectproj.Height, lerectproj.X + lerectproj.Width \ 8, lerectproj.Height)

            g.DrawString("Y", MyFontblanc, brushnoir, New Point(lerectproj.X + 8, lerectproj.Height * 7 / 8))
            g.DrawString("X", MyFontblanc, brushnoir, New Point(lerectproj.X + lerectproj.Width / 8, lerectproj.Height - 25))

        End If

        ' Halving undoes the earlier doubling exactly, because the doubled sizes are even.
        If flagsave Then
            lapicturebox.Height = lapicturebox.Height / 2
            lapicturebox.Width = lapicturebox.Width / 2
        End If

        ' In save mode the result stays only in imagesave and the on-screen box keeps no
        ' background image.
        If Not flagsave Then
            lapicturebox.BackgroundImage = imagesave
        End If

        ' Both Graphics objects draw onto the same bitmap, and both are released here together
        ' with the fonts, brushes and pens created above.
        g.Dispose()
        newimage.Dispose()
        MyFont.Dispose()
        MyFontblanc.Dispose()
        brushblanc.Dispose()
        brushnoir.Dispose()
        monpen.Dispose()
        monpen2.Dispose()

    End Sub

End Class
