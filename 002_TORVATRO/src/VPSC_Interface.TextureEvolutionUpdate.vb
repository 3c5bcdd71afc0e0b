' Draws a pole figure for one step of a texture evolution into a PictureBox, as a new bitmap each
' time. It draws a circle on the right side of the box with graduations, reduces the (h k l)
' indices to a unit direction, and, for hexagonal phases, converts that direction with the lattice
' parameters. It then projects that direction onto the circle with an equal-area projection, once
' for every sampled orientation and every symmetry matrix of the phase. In single-orientation
' mode, each call first stores the first orientation in three shared history arrays and replots
' all stored steps as dark dots, so the path builds up over calls made with istep rising by one.
' The bitmap then replaces the box image.
Partial Public Class VPSC_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' lf1, lf0 and lf2 hold the three Euler angles of each orientation at matching indices and go
    ''' to Public_Functions.EULER. AA, BB and CC arrive as lattice parameters and, once used for the
    ''' hexagonal conversion, are reused as scratch for the rotated direction.
    ''' </summary>
    Public Sub update_interface_texture_evolution(ByVal istep As Integer,
ByVal lf1() As Single, ByVal lf0() As Single, ByVal lf2() As Single,
ByVal AA As Single, ByVal BB As Single, ByVal CC As Single, ByVal ang1 As Single, ByVal ang2 As Single, ByVal ang3 As Single,
ByVal epsil As Single, ByVal avstr As Single, ByVal S11 As Single, ByVal S22 As Single, ByVal S33 As Single, ByVal S12 As Single, ByVal S31 As Single, ByVal S23 As Single, ByVal laPB As PictureBox,
ByVal plotstress As Boolean, ByVal le_h As Integer, ByVal le_k As Integer, ByVal le_l As Integer,
ByVal oneover As Integer)

        nbstep = nbstep_VPSC


        ' Step 0 is not recorded, and step k fills slot k-1, so the arrays keep earlier steps only
        ' while istep grows one at a time. Only orientation 0 of the current set is saved.
        If RB_Init_Texture_singleOR.Checked = True And istep > 0 Then
            ReDim Preserve sav_OR_single_phi1(0 To istep - 1)
            ReDim Preserve sav_OR_single_phi0(0 To istep - 1)
            ReDim Preserve sav_OR_single_phi2(0 To istep - 1)
            sav_OR_single_phi1(istep - 1) = lf1(0)
            sav_OR_single_phi0(istep - 1) = lf0(0)
            sav_OR_single_phi2(istep - 1) = lf2(0)
        End If


        Dim n As Integer = lf1.Length

        ' Always True, so every point uses the equal-area formula and the stereographic branch is
        ' not taken.
        Dim equalarea As Boolean = True
        Dim bmp As New Bitmap(laPB.Width, laPB.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim g = Graphics.FromImage(bmp)

        ' The circle is right-aligned and fills the height. For a 300x200 box: diamcle=180,
        ' radiuscle=90, centre (xcle2, ycle2)=(200,100), and it spans x 110..290, y 10..190.
        Dim margin As Single = 10
        Dim diamcle As Single = laPB.Height - 2 * margin
        Dim radiuscle As Single = diamcle / 2
        Dim xcle2 As Single = laPB.Width - radiuscle - margin
        Dim ycle2 As Single = laPB.Height / 2
        Dim xcle1 As Single = xcle2 - radiuscle
        Dim xcle3 As Single = xcle1 + diamcle
        Dim ycle1 As Single = ycle2 - radiuscle
        Dim ycle3 As Single = ycle1 + diamcle
        Dim cerclerec As New Rectangle
        cerclerec.X = xcle1
        cerclerec.Y = ycle1
        cerclerec.Width = diamcle
        cerclerec.Height = diamcle


        ' The alpha value 96 makes the graduations and axes semi-transparent over the opaque rim.
        Dim otherwidth As Integer = 96
        Dim mypen As New Pen(Color.FromArgb(otherwidth, Color.GhostWhite.R, Color.GhostWhite.G, Color.GhostWhite.B), 1)
        Dim makk As Single = 2
        Dim nombremarquage As Single = 12
        Dim deltamarq As Single = diamcle / nombremarquage

        ' Puts 11 short ticks along each diameter, dividing it into 12 parts (15 px apart in the
        ' 300x200 example).
        For i As Single = 1 To nombremarquage - 1
            g.DrawLine(mypen, New PointF(xcle1 + i * deltamarq, ycle2 - makk), New PointF(xcle1 + i * deltamarq, ycle2 + makk))
            g.DrawLine(mypen, New PointF(xcle2 - makk, ycle1 + i * deltamarq), New PointF(xcle2 + makk, ycle1 + i * deltamarq))
        Next

        ' Radial ticks every 15 degrees, each 3*makk = 6 px long inward from the rim. Both 0 and
        ' 360 are drawn, at the same spot.
        For tata As Integer = 0 To 360 Step 15
            Dim xmax, ymax, xmin, ymin As Single
            xmax = radiuscle * Math.Cos(tata * Math.PI / 180) + xcle2
            xmin = (radiuscle - 3 * makk) * Math.Cos(tata * Math.PI / 180) + xcle2
            ymax = radiuscle * Math.Sin(tata * Math.PI / 180) + ycle2
            ymin = (radiuscle - 3 * makk) * Math.Sin(tata * Math.PI / 180) + ycle2

            g.DrawLine(mypen, New PointF(xmax, ymax), New PointF(xmin, ymin))
        Next


        Using rimPen As New Pen(Color.GhostWhite, 2)
            g.DrawEllipse(rimPen, cerclerec)
        End Using
        g.DrawLine(mypen, New PointF(xcle1, ycle2), New PointF(xcle3, ycle2))
        g.DrawLine(mypen, New PointF(xcle2, ycle3), New PointF(xcle2, ycle1))



        ' The direction is normalised so that its rotated z component can go straight into Acos.
        ' For (1,1,0) this gives (0.707, 0.707, 0).
        Dim xtemp, ytemp, ztemp As Single
        xtemp = le_h
        ytemp = le_k
        ztemp = le_l
        Dim normetemp As Single = Math.Sqrt(xtemp * xtemp + ytemp * ytemp + ztemp * ztemp)
        xtemp = xtemp / normetemp
        ytemp = ytemp / normetemp
        ztemp = ztemp / normetemp


        Dim width As Integer = 2
        ' Current-step dots are 4 px in single-orientation mode and 2 px otherwise. History dots
        ' are always drawn radius-sized.
        If RB_Init_Texture_singleOR.Checked = True Then width = 4
        Dim radius As Integer = 2
        Dim EUL(2, 2) As Single
        Dim EUL2(2, 2) As Single
        Dim Mi(2, 2) As Single
        Dim vc(2, 2) As Single

        Dim tablecorrespondanceHex As Integer
        ' The hexagonal conversion table is 1 by default and 2 when the EBSD form's x-in-a option
        ' is checked.
        If lbl_systcrist.Text = "Hexagonal" Then
            tablecorrespondanceHex = 1
            If EBSD_Interface.RB_x_in_a.Checked = True Then tablecorrespondanceHex = 2

            Dim newvecteur As Declaration_indexation.VecteurIndexation = calculnormal_vpsc("Hexagonal", xtemp, ytemp, ztemp, AA, BB, CC, ang1, ang2, ang3, tablecorrespondanceHex)
            xtemp = newvecteur.x
            ytemp = newvecteur.y
            ztemp = newvecteur.z
        End If

        Dim philetest As Single
        Dim Phi_test1, Phi_test0 As Single
        Dim smtest As Single
        Dim ssmtest As Single
        Dim ztest As Single
        Dim xpos, ypos As Single
        Dim DIFFRAC As Structure_Phase
        ' The symmetry operators come from a phase file chosen by crystal system. Each DataTable
        ' row is applied to the orientation matrix by MULTMATtable.
        If lbl_systcrist.Text = "Hexagonal" Then
            DIFFRAC = Phases_IO.phase_from_fichier_xml(mypath + "\phases\TORVATRO_Mg.xml", 3)
        Else
            DIFFRAC = Phases_IO.phase_from_fichier_xml(mypath + "\phases\TORVATRO_Fe_alpha.xml", 3)
        End If
        Dim dt As DataTable = matrices_de_sym(DIFFRAC)

        ' truc pourri
        Dim xi As Integer = 0
        If RB_Init_Texture_singleOR.Checked = True Then
            For i As Integer = 0 To istep - 1
                xi = xi + 1
                Mi = New Single(2, 2) {}
                ' Replays every stored step, from the first to the current one, through the same
                ' projection as the main loop.
                EUL = Public_Functions.EULER(sav_OR_single_phi1(i), sav_OR_single_phi0(i), sav_OR_single_phi2(i))

                For il As Integer = 0 To dt.Rows.Count / 1 - 1

                    ' normale a la cible
                    EUL2 = MULTMATtable(EUL, dt, il)

                    ' Multiplies the transpose of the symmetry-combined matrix by the crystal
                    ' direction. This gives its components in the sample frame.
                    AA = EUL2(0, 0) * xtemp + EUL2(1, 0) * ytemp + EUL2(2, 0) * ztemp
                    BB = EUL2(0, 1) * xtemp + EUL2(1, 1) * ytemp + EUL2(2, 1) * ztemp
                    CC = EUL2(0, 2) * xtemp + EUL2(1, 2) * ytemp + EUL2(2, 2) * ztemp

                    ' projection polaire

                    If Math.Abs(AA) < 0.001 Then
                        ' Near-zero components are nudged to ±0.001 so that the Atan ratio below
                        ' never divides by zero. The x part is always forced positive. An exact
                        ' zero in y or z stays 0, because Math.Sign(0) is 0.
                        smtest = 0.001
                    Else
                        smtest = AA
                    End If
                    If Math.Abs(BB) < 0.001 Then
                        ssmtest = 0.001 * Math.Sign(BB)
                    Else
                        ssmtest = BB
                    End If
                    If Math.Abs(CC) < 0.001 Then
                        ztest = 0.001 * Math.Sign(CC)
                    Else
                        ztest = CC
                    End If


                    ' Polar angle from z, folded into 0..pi/2. z=-0.5 gives pi-2.094=1.047, the
                    ' same as z=0.5.
                    If ztest < 0 Then
                        Phi_test1 = Math.PI - Math.Acos(ztest)
                    Else
                        Phi_test1 = Math.Acos(ztest)
                    End If

                    ' Adding pi when x<0 lets the Atan azimuth cover all four quadrants.
                    If smtest < 0 Then
                        Phi_test0 = Math.PI + Math.Atan(ssmtest / smtest)
                    Else
                        Phi_test0 = Math.Atan(ssmtest / smtest)
                    End If

                    ' A lower-hemisphere direction is plotted as its opposite, turned by pi in
                    ' azimuth, so it lands on the upper half.
                    If ztest < 0 Then
                        philetest = Phi_test0 + Math.PI
                    Else
                        philetest = Phi_test0
                    End If

                    If Not equalarea Then
                        xpos = -radiuscle * Math.Tan(Phi_test1 / 2) * Math.Sin(philetest) + xcle2
                        ypos = -radiuscle * Math.Tan(Phi_test1 / 2) * Math.Cos(philetest) + ycle2
                    Else
                        ' Equal-area radius R*sqrt(2)*sin(theta/2): theta=0 gives the centre and
                        ' theta=pi/2 gives exactly R, the rim. Tracing (1,0,0): theta=pi/2 and
                        ' phi=0, so the point is (xcle2, ycle2-R), the top of the circle.
                        xpos = -radiuscle * Math.Sqrt(2) * Math.Sin(Phi_test1 / 2) * Math.Sin(philetest) + xcle2
                        ypos = -radiuscle * Math.Sqrt(2) * Math.Sin(Phi_test1 / 2) * Math.Cos(philetest) + ycle2
                    End If

                    Dim couleurperso2 As New SolidBrush(Color.FromArgb(255, 73, 81, 89))
                    ' A NaN or infinite position is not drawn. For example, an all-zero (h k l) in
                    ' a non-hexagonal phase makes every component NaN.
                    If Not (IsNumeric(xpos)) Or (Single.IsInfinity(xpos) Or Single.IsNaN(xpos)) Then
                        AA = AA
                    Else
                        ' The dot's corner is offset by width/2 and truncated with Int.
                        cerclerec = New Rectangle With {.X = Math.Abs(Int(xpos - width / 2)), .Y = Math.Abs(Int(ypos - width / 2)), .Width = radius, .Height = radius}
                        g.FillEllipse(couleurperso2, cerclerec)
                    End If

                    ' maybe DONE and PLOTTED ??, miror those in the opposite side
                    If Math.Round(Math.Abs(Phi_test1 - Math.PI / 2), 2) < 0.01 Then
                        ztest = -ztest
                        If ztest < 0 Then
                            Phi_test1 = Math.PI - Math.Acos(ztest)
                        Else
                            Phi_test1 = Math.Acos(ztest)
                        End If

                        If smtest < 0 Then
                            Phi_test0 = Math.PI + Math.Atan(ssmtest / smtest)
                        Else
                            Phi_test0 = Math.Atan(ssmtest / smtest)
                        End If

                        If ztest < 0 Then
                            philetest = Phi_test0 + Math.PI
                        Else
                            philetest = Phi_test0
                        End If

                        If Not equalarea Then
                            xpos = -radiuscle * Math.Tan(Phi_test1 / 2) * Math.Sin(philetest) + xcle2
                            ypos = -radiuscle * Math.Tan(Phi_test1 / 2) * Math.Cos(philetest) + ycle2
                        Else
                            xpos = -radiuscle * Math.Sqrt(2) * Math.Sin(Phi_test1 / 2) * Math.Sin(philetest) + xcle2
                            ypos = -radiuscle * Math.Sqrt(2) * Math.Sin(Phi_test1 / 2) * Math.Cos(philetest) + ycle2
                        End If


                        cerclerec = New Rectangle With {.X = Math.Abs(Int(xpos - width / 2)), .Y = Math.Abs(Int(ypos - width / 2)), .Width = radius, .Height = radius}
                        g.FillEllipse(couleurperso2, cerclerec)

                    End If
                    ' One brush is created and disposed per symmetry row.
                    couleurperso2.Dispose()
                Next
            Next
        End If


        ' Samples the orientations with a stride of sqrt(oneover). oneover=4 plots every second
        ' orientation, and oneover=1 plots all of them.
        For i As Double = 0 To n - 1 Step Math.Sqrt(oneover)
            xi = xi + 1

            Mi = New Single(2, 2) {}

            ' The Double index is rounded to the nearest integer. With oneover=2 the stride is
            ' 1.414, so i=0, 1.414, 2.828 reads orientations 0, 1 and 3.
            EUL = Public_Functions.EULER(lf1(i), lf0(i), lf2(i))

            For il As Integer = 0 To dt.Rows.Count / 1 - 1

                ' normale a la cible
                EUL2 = MULTMATtable(EUL, dt, il)

                ' Same sample-frame rotation and projection as in the history loop, here for each
                ' current orientation.
                AA = EUL2(0, 0) * xtemp + EUL2(1, 0) * ytemp + EUL2(2, 0) * ztemp
                BB = EUL2(0, 1) * xtemp + EUL2(1, 1) * ytemp + EUL2(2, 1) * ztemp
                CC = EUL2(0, 2) * xtemp + EUL2(1, 2) * ytemp + EUL2(2, 2) * ztemp


                ' projection polaire

                If Math.Abs(AA) < 0.001 Then
                    smtest = 0.001
                Else
                    smtest = AA
                End If
                If Math.Abs(BB) < 0.001 Then
                    ssmtest = 0.001 * Math.Sign(BB)
                Else
                    ssmtest = BB
                End If

                If Math.Abs(CC) < 0.001 Then
                    ztest = 0.001 * Math.Sign(CC)
                Else
                    ztest = CC
                End If


                If ztest < 0 Then
                    Phi_test1 = Math.PI - Math.Acos(ztest)
                Else
                    Phi_test1 = Math.Acos(ztest)
                End If

                If smtest < 0 Then
                    Phi_test0 = Math.PI + Math.Atan(ssmtest / smtest)
                Else
                    Phi_test0 = Math.Atan(ssmtest / smtest)
                End If

                If ztest < 0 Then
                    philetest = Phi_test0 + Math.PI
                Else
                    philetest = Phi_test0
                End If

                If Not equalarea Then
                    xpos = -radiuscle * Math.Tan(Phi_test1 / 2) * Math.Sin(philetest) + xcle2
                    ypos = -radiuscle * Math.Tan(Phi_test1 / 2) * Math.Cos(philetest) + ycle2
                Else
                    xpos = -radiuscle * Math.Sqrt(2) * Math.Sin(Phi_test1 / 2) * Math.Sin(philetest) + xcle2
                    ypos = -radiuscle * Math.Sqrt(2) * Math.Sin(Phi_test1 / 2) * Math.Cos(philetest) + ycle2
                End If

                ' Current orientations are drawn in yellow-green at the full dot width, over the
                ' dark history dots.
                Dim couleurperso As New SolidBrush(Color.GreenYellow)
                If Not (IsNumeric(xpos)) Or (Single.IsInfinity(xpos) Or Single.IsNaN(xpos)) Then
                    AA = AA
                Else
                    cerclerec = New Rectangle With {.X = Math.Abs(Int(xpos - width / 2)), .Y = Math.Abs(Int(ypos - width / 2)), .Width = width, .Height = width}
                    g.FillEllipse(couleurperso, cerclerec)
                End If


                ' maybe DONE and PLOTTED ??, miror those in the opposite side
                If Math.Round(Math.Abs(Phi_test1 - Math.PI / 2), 2) < 0.01 Then
                    ztest = -ztest
                    If ztest < 0 Then
                        Phi_test1 = Math.PI - Math.Acos(ztest)
                    Else
                        Phi_test1 = Math.Acos(ztest)
                    End If

                    If smtest < 0 Then
                        Phi_test0 = Math.PI + Math.Atan(ssmtest / smtest)
                    Else
                        Phi_test0 = Math.Atan(ssmtest / smtest)
                    End If

                    If ztest < 0 Then
                        philetest = Phi_test0 + Math.PI
                    Else
                        philetest = Phi_test0
                    End If

                    If Not equalarea Then
                        xpos = -radiuscle * Math.Tan(Phi_test1 / 2) * Math.Sin(philetest) + xcle2
                        ypos = -radiuscle * Math.Tan(Phi_test1 / 2) * Math.Cos(philetest) + ycle2
                    Else
                        xpos = -radiuscle * Math.Sqrt(2) * Math.Sin(Phi_test1 / 2) * Math.Sin(philetest) + xcle2
                        ypos = -radiuscle * Math.Sqrt(2) * Math.Sin(Phi_test1 / 2) * Math.Cos(philetest) + ycle2
                    End If

                    cerclerec = New Rectangle With {.X = Math.Abs(Int(xpos - width / 2)), .Y = Math.Abs(Int(ypos - width / 2)), .Width = width, .Height = width}
                    g.FillEllipse(couleurperso, cerclerec)

                End If

                couleurperso.Dispose()
            Next

        Next

        ' Releases the drawing objects before the bitmap is handed to the PictureBox.
        g.Dispose()
        mypen.Dispose()
        Dim oldImage = laPB.Image
        laPB.Image = bmp
        ' The old image is disposed only when neither initial PictureBox still shows the same
        ' object.
        If oldImage IsNot Nothing AndAlso oldImage IsNot PB_ini1.Image AndAlso oldImage IsNot PB_ini2.Image Then oldImage.Dispose()

        ' Lets the form handle pending messages, so the new figure is painted while the calling
        ' simulation keeps running.
        Application.DoEvents()

    End Sub

End Class
