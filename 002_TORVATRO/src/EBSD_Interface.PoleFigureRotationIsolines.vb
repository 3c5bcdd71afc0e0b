' Draws crystallographic views and overlays on the EBSD form. Rotation_drawPF rebuilds a
' stereographic pole figure of the rotated sample X, Y and Z axes from the rotation inputs, and
' each of the four numeric inputs redraws it on every change. isolignes traces contour segments of
' a flat intensity grid onto a caller-supplied Graphics, four triangles per cell. TallaZa_over
' draws pixel-edge segments whose stored angle lies in a chosen range, optionally only where grain
' labels differ. The button handlers run grain detection first when GrSize is still Nothing, then
' open the PCA window or object detection, all working on the shared lo_EBSD data and the current
' map.
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Statistics.Analysis
Imports HDF.PInvoke

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a fresh bitmap on every call, so nothing from the previous rotation remains. It
    ''' rotates the unit vectors [100], [010] and [001] by the user's rotation and marks each with a
    ''' coloured dot: orange-red, green-yellow and dodger blue, matching the axis labels.
    ''' </summary>
    Private Sub Rotation_drawPF()
        'Cette procédure permet de mettre à jour le tracé de la figure de pole
        Dim PF_tracking As Bitmap = New Bitmap(PictureBox_Rotation.Width, PictureBox_Rotation.Height, Imaging.PixelFormat.Format32bppArgb)
        ' The new bitmap is installed before the old image is disposed, so the PictureBox never
        ' holds a disposed image.
        Dim ancienne_image As Image = PictureBox_Rotation.Image
        PictureBox_Rotation.Image = PF_tracking
        If ancienne_image IsNot Nothing Then ancienne_image.Dispose()
        PF_tracking = CType(PictureBox_Rotation.Image, Bitmap)
        Dim figure_pole = Graphics.FromImage(PF_tracking)
        figure_pole.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
        Dim crayon = New Pen(Color.GhostWhite, 1)
        Dim Pi_180 As Single = 3.14159265358979 / 180 'Pi / 180

        'On définit la figure de pole
        Dim centrer As Single = PF_tracking.Width / 2
        Dim eyy As Integer
        Dim exx As Integer
        Dim Xcentre As Integer
        Dim Ycentre As Integer
        Dim diametr As Integer
        exx = 2
        eyy = 2
        ' Example with a 300x300 box: diametr = 298 and centrer = (296*0.8)/2 = 118.4. The
        ' circle's integer rectangle is 237 wide at X = 32, because the Single values are rounded
        ' when stored in Rectangle fields.
        Xcentre = PictureBox_Rotation.Width / 2
        Ycentre = PictureBox_Rotation.Height / 2
        diametr = Min(PictureBox_Rotation.Width, PictureBox_Rotation.Height) - 2
        centrer = ((diametr - exx) * 0.8) / 2
        Dim container As New Rectangle
        ' Set up the coordinates for the circle.
        container.Width = centrer * 2
        container.Height = centrer * 2
        container.X = Xcentre - centrer
        container.Y = Ycentre - centrer
        ' Draw a circle whose bounding box is centered 
        figure_pole.DrawEllipse(crayon, container)

        ' Both axis lines span the full diametr, so they run past the projection circle, whose
        ' radius is only 0.8 of that half-width.
        figure_pole.DrawLine(crayon, New Point(Xcentre - diametr / 2, Ycentre), New Point(Xcentre + diametr / 2, Ycentre))
        figure_pole.DrawLine(crayon, New Point(Xcentre, eyy), New Point(Xcentre, Ycentre * 2 - 2))
        Dim Txt_font As String = "Arial"
        Dim Txt_Size As Integer = 10
        'create font, brush and point
        Dim font As Font = New Font(Txt_font, Txt_Size, FontStyle.Bold)
        ' The label positions match the projection below: a vector along +X lands at the top, +Y
        ' at the left, and +Z at the centre.
        figure_pole.DrawString("X", font, Brushes.OrangeRed, New PointF(Xcentre, eyy))
        figure_pole.DrawString("Y", font, Brushes.GreenYellow, New PointF(Xcentre - diametr / 2, Ycentre))
        figure_pole.DrawString("Z", font, Brushes.DodgerBlue, New PointF(Xcentre, Ycentre))
        Dim rotationx, rotationy, rotationz As Single
        Dim matrice(2, 2) As Single
        ' Axis-angle mode: the axis is normalised to unit length and the angle is turned from
        ' degrees to radians before ROTW builds the matrix.
        If Rb_Axis_Angle_ebsd.Checked Then
            Dim rotationangle = CSng(NUD_CLMN_Rot_Angle_ebsd.Value)
            rotationx = CSng(NUD_CLMN_Rot_Axe_X_ebsd.Value)
            rotationy = CSng(NUD_CLMN_Rot_Axe_Y_ebsd.Value)
            rotationz = CSng(NUD_CLMN_Rot_Axe_Z_ebsd.Value)
            Dim norme_rot As Single = Sqrt(rotationx * rotationx + rotationy * rotationy + rotationz * rotationz)
            ' A zero-length axis cannot be normalised. The routine returns after releasing its
            ' drawing objects, so the blank new bitmap stays on screen.
            If norme_rot = 0 Then
                figure_pole.Dispose()
                crayon.Dispose()
                font.Dispose()
                Exit Sub
            End If
            rotationx = rotationx / norme_rot
            rotationy = rotationy / norme_rot
            rotationz = rotationz / norme_rot
            rotationangle = rotationangle * PI / 180
            matrice = ROTW(rotationx, rotationy, rotationz, rotationangle)
            Call MatToEul(matrice)
        Else
            ' Euler mode reads the same three inputs in swapped order. The Z input minus from 180
            ' becomes the first angle, Y stays as is, and the X input minus from 180 becomes the
            ' third. All three are converted to radians for EULER.
            rotationx = 180 - NUD_CLMN_Rot_Axe_Z_ebsd.Value
            rotationy = NUD_CLMN_Rot_Axe_Y_ebsd.Value
            rotationz = 180 - NUD_CLMN_Rot_Axe_X_ebsd.Value

            matrice = EULER(rotationx * Pi_180, rotationy * Pi_180, rotationz * Pi_180)
        End If

        ' Diameter in pixels of each pole dot. The rectangle is offset by half of it so the dot is
        ' centred on the projected point.
        Dim tickness_rot As Integer = 5
        Dim crayon1 As New Pen(Color.OrangeRed, 3)
        Dim ldir100m As VecteurIndexation
        ldir100m.X = 1
        ldir100m.Y = 0
        ldir100m.Z = 0
        ' Image of the sample [100] direction under the rotation. The two blocks that follow
        ' repeat the same projection steps for [010] and [001].
        Dim Aligdir_100_m As VecteurIndexation = Prod_Mat_Vect(matrice, ldir100m)
        Dim thetaij, phiij, Pfx, Pfy As Single
        ' Poles in the lower hemisphere are replaced by their antipodes: theta uses |Z| and phi
        ' turns by PI. Every dot therefore falls inside the circle.
        If (Aligdir_100_m.Z < 0) Then
            thetaij = Acos(Abs(Aligdir_100_m.Z))
            phiij = Atan2(Aligdir_100_m.Y, Aligdir_100_m.X) + PI
        Else
            thetaij = Acos(Aligdir_100_m.Z)
            phiij = Atan2(Aligdir_100_m.Y, Aligdir_100_m.X)
        End If
        ' Stereographic projection with radius centrer*tan(theta/2). Example with the identity
        ' matrix: [100] gives theta = PI/2 and phi = 0, so r = centrer and the dot sits at
        ' (Xcentre, Ycentre - centrer), the top of the circle.
        Pfx = -1 * centrer * Tan(thetaij / 2) * Sin(phiij) + Xcentre
        Pfy = -1 * centrer * Tan(thetaij / 2) * Cos(phiij) + Ycentre
        figure_pole.DrawEllipse(crayon1, New Rectangle(Pfx - tickness_rot / 2, Pfy - tickness_rot / 2, tickness_rot, tickness_rot))
        ' Within half a degree of the equator, a pole and its antipode are both on the rim. The
        ' opposite point is drawn as well, so the example above also gets a dot at the bottom.
        If Abs(thetaij - PI / 2) < 0.5 * PI / 180.0 Then
            Pfx = -1 * centrer * Tan(thetaij / 2) * Sin(phiij + PI) + Xcentre
            Pfy = -1 * centrer * Tan(thetaij / 2) * Cos(phiij + PI) + Ycentre
            figure_pole.DrawEllipse(crayon1, New Rectangle(Pfx - tickness_rot / 2, Pfy - tickness_rot / 2, tickness_rot, tickness_rot))
        End If
        Dim crayon2 As New Pen(Color.GreenYellow, 3)
        Dim ldir010 As VecteurIndexation
        ldir010.X = 0
        ldir010.Y = 1
        ldir010.Z = 0
        ' [010] under the identity has phi = PI/2, which puts its dot on the left rim next to the
        ' "Y" label.
        Dim Aligdir_010_m As VecteurIndexation = Prod_Mat_Vect(matrice, ldir010)

        If (Aligdir_010_m.Z < 0) Then
            thetaij = Acos(Abs(Aligdir_010_m.Z))
            phiij = Atan2(Aligdir_010_m.Y, Aligdir_010_m.X) + PI
        Else
            thetaij = Acos(Aligdir_010_m.Z)
            phiij = Atan2(Aligdir_010_m.Y, Aligdir_010_m.X)
        End If
        Pfx = -1 * centrer * Tan(thetaij / 2) * Sin(phiij) + Xcentre
        Pfy = -1 * centrer * Tan(thetaij / 2) * Cos(phiij) + Ycentre
        figure_pole.DrawEllipse(crayon2, New Rectangle(Pfx - tickness_rot / 2, Pfy - tickness_rot / 2, tickness_rot, tickness_rot))
        If Abs(thetaij - PI / 2) < 0.5 * PI / 180.0 Then
            Pfx = -1 * centrer * Tan(thetaij / 2) * Sin(phiij + PI) + Xcentre
            Pfy = -1 * centrer * Tan(thetaij / 2) * Cos(phiij + PI) + Ycentre
            figure_pole.DrawEllipse(crayon2, New Rectangle(Pfx - tickness_rot / 2, Pfy - tickness_rot / 2, tickness_rot, tickness_rot))
        End If

        Dim crayon3 As New Pen(Color.DodgerBlue, 3)
        Dim ldir001 As VecteurIndexation
        ldir001.X = 0
        ldir001.Y = 0
        ldir001.Z = 1
        ' [001] under the identity has theta = 0, so its dot sits at the centre, at the "Z" label.
        Dim Aligdir_001_m As VecteurIndexation = Prod_Mat_Vect(matrice, ldir001)
        If (Aligdir_001_m.Z < 0) Then
            thetaij = Acos(Abs(Aligdir_001_m.Z))
            phiij = Atan2(Aligdir_001_m.Y, Aligdir_001_m.X) + PI
        Else
            thetaij = Acos(Aligdir_001_m.Z)
            phiij = Atan2(Aligdir_001_m.Y, Aligdir_001_m.X)
        End If
        Pfx = -1 * centrer * Tan(thetaij / 2) * Sin(phiij) + Xcentre
        Pfy = -1 * centrer * Tan(thetaij / 2) * Cos(phiij) + Ycentre
        figure_pole.DrawEllipse(crayon3, New Rectangle(Pfx - tickness_rot / 2, Pfy - tickness_rot / 2, tickness_rot, tickness_rot))
        If Abs(thetaij - PI / 2) < 0.5 * PI / 180.0 Then
            Pfx = -1 * centrer * Tan(thetaij / 2) * Sin(phiij + PI) + Xcentre
            Pfy = -1 * centrer * Tan(thetaij / 2) * Cos(phiij + PI) + Ycentre
            figure_pole.DrawEllipse(crayon3, New Rectangle(Pfx - tickness_rot / 2, Pfy - tickness_rot / 2, tickness_rot, tickness_rot))
        End If
        ' Only the Graphics, pens and font are released here. The bitmap stays owned by
        ' PictureBox_Rotation until the next redraw replaces it.
        figure_pole.Dispose()
        crayon.Dispose()
        crayon1.Dispose()
        crayon2.Dispose()
        crayon3.Dispose()
        font.Dispose()
    End Sub

    ''' <summary>
    ''' Returns angles in radians, folded into the upper hemisphere. X is the polar angle from +Z, Y
    ''' is the raw azimuth Atan2(pk2, ph2), and Z is the azimuth (turned by PI for a negative pl2)
    ''' with its sign flipped. Example: (0, 0, -1) gives X = 0, Y = 0 and Z = -PI.
    ''' </summary>
    Private Function projvec(ByVal ph2 As Single, ByVal pk2 As Single, ByVal pl2 As Single) As vecteur
        'Tranforme un vecteur en coordonnées cartésiennes en coordonnées sphériques
        Dim angles2 As vecteur
        ' Clamps the third component to [-1, 1] while keeping its sign, so Acos cannot receive a
        ' value just past 1 from rounding.
        pl2 = Math.Sign(pl2) * Math.Min(Math.Abs(pl2), 1.0)
        ' For a negative pl2, PI - Acos(pl2) equals Acos(|pl2|), the polar angle of the antipode.
        If (pl2 < 0) Then
            angles2.X = Math.PI - Math.Acos(pl2)
        Else
            angles2.X = Math.Acos(pl2)
        End If
        angles2.Y = Math.Atan2(pk2, ph2)
        If pl2 < 0 Then
            angles2.Z = angles2.Y + Math.PI
        Else
            angles2.Z = angles2.Y
        End If
        angles2.Z = -angles2.Z
        projvec = angles2
    End Function

    ''' <summary>
    ''' Each of the four rotation inputs redraws the pole figure immediately on every value change.
    ''' </summary>
    Private Sub NUD_CLMN_Rot_Axe_X_ebsd_ValueChanged(sender As Object, e As EventArgs) Handles NUD_CLMN_Rot_Axe_X_ebsd.ValueChanged
        Rotation_drawPF()
    End Sub

    Private Sub NUD_CLMN_Rot_Axe_Y_ebsd_ValueChanged(sender As Object, e As EventArgs) Handles NUD_CLMN_Rot_Axe_Y_ebsd.ValueChanged
        Rotation_drawPF()
    End Sub

    Private Sub NUD_CLMN_Rot_Axe_Z_ebsd_ValueChanged(sender As Object, e As EventArgs) Handles NUD_CLMN_Rot_Axe_Z_ebsd.ValueChanged
        Rotation_drawPF()
    End Sub

    Private Sub NUD_CLMN_Rot_Angle_ebsd_ValueChanged(sender As Object, e As EventArgs) Handles NUD_CLMN_Rot_Angle_ebsd.ValueChanged
        Rotation_drawPF()
    End Sub

    ''' <summary>
    ''' Redraws the current map only once gnd13_smooth has been computed; before that, toggling the
    ''' option does nothing.
    ''' </summary>
    Private Sub RB_WBV_proj_stereo_CheckedChanged(sender As Object, e As EventArgs) Handles RB_WBV_proj_stereo.CheckedChanged
        If gnd13_smooth IsNot Nothing Then Call redraw(currentmap)
    End Sub

    ''' <summary>
    ''' Builds 12 evenly spaced levels, their colours, and a flat copy of map_gndnor's data. None of
    ''' these arrays is passed on or stored outside the routine.
    ''' </summary>
    Public Sub plot_isolines()
        Dim Niveaux As Integer = 12
        Dim valeurs(Niveaux - 1) As Single
        Dim couleurs(Niveaux - 1) As Color
        Dim Mindeg As Single = 0.03
        Dim Maxdeg As Single = 0.08
        'the intensities for the bins
        For i = 0 To Niveaux - 1
            ' Levels run from 0 in steps of 0.08/12, so the highest is 11*0.08/12 ≈ 0.0733. Only
            ' the levels from 0.03 upward fall inside the jetcolorbar range given below.
            valeurs(i) = i * (Maxdeg) / Niveaux
        Next

        For i = 0 To Niveaux - 1
            couleurs(i) = jetcolorbar(Mindeg, Maxdeg, valeurs(i))
        Next

        Dim Intens((lo_EBSD.NbpixX * lo_EBSD.NbpixY) - 1) As Single
        Dim Noaxis As Integer
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                ' Row-major flattening, matching how isolignes indexes Intens_local. Example: with
                ' NbpixX = 100, pixel (3, 2) goes to index 2*100 + 3 = 203.
                Noaxis = j * lo_EBSD.NbpixX + i
                Intens(Noaxis) = map_gndnor.lesdonneesdelamap(i, j)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Ang1_Limit is the row width of Intens_local: point (x, y) is read at x + y*Ang1_Limit.
    ''' Ang2_Limit is the row count. Each le_step square is split into four triangles that meet at
    ''' the mean of the four corners. Every triangle edge crossed by a level is linearly
    ''' interpolated, and the two crossings are joined by a segment in that level's colour.
    ''' Le_graphics is disposed before a normal return, so the caller must not use it afterwards.
    ''' </summary>
    Public Sub isolignes(ByRef Nb_Niveaux_local As Integer, ByRef Levels_local() As Single,
                         ByRef couleurs_local() As Color, ByRef Ang1_Limit As Integer,
                         ByRef Ang2_Limit As Integer, ByRef Intens_local() As Single, pensize As Integer, le_step As Integer, Le_graphics As Graphics,
                         ByVal pos_X As Single, ByVal pos_Y As Single, scale As Integer)
        'This sub calculate the curves for each gray levels given by the array Intens_local
        'Ang 1 and Ang2 gives the frequency of angle values along the vertical (Ang 1) and horizontal axes (Ang2)
        'Niveaux is the number of gray levels
        PictureBox1.Refresh()
        Dim crayon As New Pen(Color.DodgerBlue, pensize)
        ' Target size in pixels of the background image times scale. It is used only to derive
        ' scale_multiplier.
        Dim nb_lig_fin As Single = PictureBox1.BackgroundImage.Width * scale
        Dim nb_col_fin As Single = PictureBox1.BackgroundImage.Height * scale

        Dim lepas As Integer = 1
        Dim stp As Integer = 1

        'preparing the interpolated data
        Dim scale_multiplier As Single = Max(Ang1_Limit / nb_lig_fin, Ang2_Limit / nb_col_fin)
        ' Half a grid cell, divided by scale_multiplier like the coordinates, so grid points land
        ' on the centres of their samples.
        Dim txShift As Single = 1 / 2
        Dim tyShift As Single = 1 / 2
        Dim Y1 As Single
        Dim Y2 As Single
        Dim Y3 As Single
        Dim Y4 As Single
        Dim X3 As Single
        Dim X2 As Single
        Dim X1 As Single
        Dim X4 As Single
        Dim X_Over_2 As Single
        Dim ptA As PointF
        Dim ptB As PointF
        Dim limx As Integer
        Dim limy As Integer
        Dim pasx As Integer
        Dim pasy As Integer
        Dim i2 As Integer
        Dim i3 As Integer
        Dim dam1 As Single
        Dim dam2 As Single
        Dim dam3 As Single
        Dim dam4 As Single
        Dim Level1 As Single
        Dim Xint2 As Single
        Dim Xint3 As Single
        Dim Yint2 As Single
        Dim Yint3 As Single

        ' With lepas and stp both 1, this jump to sortie is never taken. pasx and pasy then equal
        ' Ang1_Limit and Ang2_Limit.
        If ((lepas = 0) Or (stp = 0)) Then
            GoTo sortie
        End If

        pasx = CInt(Int(Ang1_Limit / lepas))
        pasy = CInt(Int(Ang2_Limit / stp))

        Dim largeur_I As Integer = le_step
        Dim Step_S As Single = largeur_I
        Call debut_PGB("Plotting Isolines", 0, 0)
        ' The upper bound keeps limy = i2 + le_step at or below pasy - 1, so the bottom corners
        ' stay inside the grid. Example: pasy = 10 and step 3 give i2 = 0, 3, 6 and limy = 3, 6,
        ' 9. The same holds for i3 and limx.
        For i2 = 0 To pasy - 1 - largeur_I Step largeur_I
            limy = i2 + largeur_I
            active_PGB(i2 \ largeur_I, CSng(pasy / largeur_I), 0, 0)
            For i3 = 0 To pasx - 1 - largeur_I Step largeur_I
                limx = i3 + largeur_I
                X1 = i3
                X4 = X1
                X2 = X1 + Step_S
                X3 = X2
                Y2 = i2
                Y1 = Y2
                Y3 = Y2 + Step_S
                Y4 = Y3
                ' Corner layout: dam1 is top-left (X1, Y2), dam2 top-right (X2, Y1), dam3
                ' bottom-left (X4, Y3) and dam4 bottom-right (X3, Y4). Here "bottom" means the
                ' larger row index.
                dam1 = Intens_local(i3 + i2 * Ang1_Limit)
                dam2 = Intens_local(limx + i2 * Ang1_Limit)
                dam3 = Intens_local(i3 + limy * Ang1_Limit)
                dam4 = Intens_local(limx + limy * Ang1_Limit)
                ' The mean of the four corners acts as the value at the cell centre (X1 +
                ' Step_S/2, Y2 + Step_S/2), the shared apex of the four triangles.
                X_Over_2 = (dam1 + dam2 + dam3 + dam4) / 4
                ' Bottom triangle: the dam3-dam4 edge along Y3, the dam3-centre edge and the
                ' dam4-centre edge.
                For n = 0 To Nb_Niveaux_local - 1
                    Level1 = Levels_local(n)
                    ' -1000 marks "no crossing yet". Real crossings are never negative, so the >
                    ' -100 tests separate found points from unset ones.
                    Xint3 = -1000
                    Xint2 = -1000
                    If (Level1 >= dam4) And (Level1 <= dam3) Or ((Level1 <= dam4) And (Level1 >= dam3)) Then 'intersection for one right side point or only the intersection
                        ' When the two corner values are equal and the level equals them, 0/0
                        ' gives NaN in Single arithmetic. NaN fails every > -100 test, so that
                        ' edge counts as not crossed.
                        Xint3 = X4 + Step_S * (Level1 - dam3) / (dam4 - dam3)
                        Yint3 = Y3
                    End If
                    If (Level1 >= dam3) And (Level1 <= X_Over_2) Or (Level1 <= dam3) And (Level1 >= X_Over_2) Then 'intersection for one right side point or only the intersection
                        If (Xint3 > -100) Then
                            ' The fraction t = (Level1 - dam3)/(X_Over_2 - dam3) moves from the
                            ' corner toward the centre. Half a step in each direction reaches the
                            ' centre when t = 1.
                            Xint2 = X4 + Step_S * (Level1 - dam3) / (X_Over_2 - dam3) / 2
                            Yint2 = Y3 - Step_S * (Level1 - dam3) / (X_Over_2 - dam3) / 2
                        Else
                            Xint3 = X4 + Step_S * (Level1 - dam3) / (X_Over_2 - dam3) / 2
                            Yint3 = Y3 - Step_S * (Level1 - dam3) / (X_Over_2 - dam3) / 2
                        End If
                    End If
                    If (Level1 >= dam4) And (Level1 <= X_Over_2) Or (Level1 <= dam4) And (Level1 >= X_Over_2) Then 'intersection for one right side point or only the intersection
                        If (Xint3 > -100) Then
                            Xint2 = X3 - Step_S * (Level1 - dam4) / (X_Over_2 - dam4) / 2
                            Yint2 = Y4 - Step_S * (Level1 - dam4) / (X_Over_2 - dam4) / 2
                        Else
                            ' This is reached only when the last edge matches and neither earlier
                            ' edge did. Exit For leaves the level loop, so no higher level is
                            ' drawn in this triangle for this cell.
                            Exit For
                        End If
                    End If
                    If (Xint3 > -100) And (Xint2 > -100) Then
                        ' Converts grid coordinates to pixels with the shared divisor and
                        ' half-cell shift; the other three triangles repeat this step.
                        ptA.X = Xint3 / scale_multiplier + txShift / scale_multiplier
                        ptA.Y = Yint3 / scale_multiplier + tyShift / scale_multiplier
                        ptB.X = Xint2 / scale_multiplier + txShift / scale_multiplier
                        ptB.Y = Yint2 / scale_multiplier + tyShift / scale_multiplier
                        crayon.Color = couleurs_local(n)
                        Le_graphics.DrawLine(crayon, ptA, ptB)
                    End If
                Next
                'For the vertical lines
                For n = 0 To Nb_Niveaux_local - 1
                    Level1 = Levels_local(n)
                    Xint3 = -1000
                    Xint2 = -1000
                    If (Level1 >= dam3) And (Level1 <= dam1) Or ((Level1 <= dam3) And (Level1 >= dam1)) Then 'intersection for one right side point or only the intersection
                        Xint3 = X4
                        Yint3 = Y3 - Step_S * (Level1 - dam3) / (dam1 - dam3)
                    End If
                    If (Level1 >= dam1) And (Level1 <= X_Over_2) Or (Level1 <= dam1) And (Level1 >= X_Over_2) Then 'intersection for one right side point or only the intersection
                        If (Xint3 > -100) Then
                            Xint2 = X1 + Step_S * (Level1 - dam1) / (X_Over_2 - dam1) / 2
                            Yint2 = Y2 + Step_S * (Level1 - dam1) / (X_Over_2 - dam1) / 2
                        Else
                            Xint3 = X1 + Step_S * (Level1 - dam1) / (X_Over_2 - dam1) / 2
                            Yint3 = Y2 + Step_S * (Level1 - dam1) / (X_Over_2 - dam1) / 2
                        End If
                    End If
                    If (Level1 >= dam3) And (Level1 <= X_Over_2) Or (Level1 <= dam3) And (Level1 >= X_Over_2) Then 'intersection for one right side point or only the intersection
                        If (Xint3 > -100) Then
                            Xint2 = X4 + Step_S * (Level1 - dam3) / (X_Over_2 - dam3) / 2
                            Yint2 = Y3 - Step_S * (Level1 - dam3) / (X_Over_2 - dam3) / 2
                        Else
                            Exit For
                        End If
                    End If
                    If (Xint3 > -100) And (Xint2 > -100) Then
                        ptA.X = Xint3 / scale_multiplier + txShift / scale_multiplier
                        ptA.Y = Yint3 / scale_multiplier + tyShift / scale_multiplier
                        ptB.X = Xint2 / scale_multiplier + txShift / scale_multiplier
                        ptB.Y = Yint2 / scale_multiplier + tyShift / scale_multiplier
                        crayon.Color = couleurs_local(n)
                        Le_graphics.DrawLine(crayon, ptA, ptB)
                    End If
                Next

                ' Top triangle: the dam1-dam2 edge along Y2, plus the edges from dam1 and dam2 to
                ' the centre.
                For n = 0 To Nb_Niveaux_local - 1
                    Level1 = Levels_local(n)
                    Xint3 = -1000
                    Xint2 = -1000
                    If (Level1 >= dam1) And (Level1 <= dam2) Or ((Level1 <= dam1) And (Level1 >= dam2)) Then 'intersection for one right side point or only the intersection
                        Xint3 = X1 + Step_S * (Level1 - dam1) / (dam2 - dam1)
                        Yint3 = Y2
                    End If
                    If (Level1 >= dam1) And (Level1 <= X_Over_2) Or (Level1 <= dam1) And (Level1 >= X_Over_2) Then 'intersection for one right side point or only the intersection
                        If (Xint3 > -100) Then
                            Xint2 = X1 + Step_S * (Level1 - dam1) / (X_Over_2 - dam1) / 2
                            Yint2 = Y2 + Step_S * (Level1 - dam1) / (X_Over_2 - dam1) / 2
                        Else
                            Xint3 = X1 + Step_S * (Level1 - dam1) / (X_Over_2 - dam1) / 2
                            Yint3 = Y2 + Step_S * (Level1 - dam1) / (X_Over_2 - dam1) / 2
                        End If
                    End If
                    If (Level1 >= dam2) And (Level1 <= X_Over_2) Or (Level1 <= dam2) And (Level1 >= X_Over_2) Then 'intersection for one right side point or only the intersection
                        If (Xint3 > -100) Then
                            Xint2 = X2 - Step_S * (Level1 - dam2) / (X_Over_2 - dam2) / 2
                            Yint2 = Y1 + Step_S * (Level1 - dam2) / (X_Over_2 - dam2) / 2
                        Else
                            Exit For
                        End If
                    End If
                    If (Xint3 > -100) And (Xint2 > -100) Then
                        ptA.X = Xint3 / scale_multiplier + txShift / scale_multiplier
                        ptA.Y = Yint3 / scale_multiplier + tyShift / scale_multiplier
                        ptB.X = Xint2 / scale_multiplier + txShift / scale_multiplier
                        ptB.Y = Yint2 / scale_multiplier + tyShift / scale_multiplier
                        crayon.Color = couleurs_local(n)
                        Le_graphics.DrawLine(crayon, ptA, ptB)
                    End If
                Next

                ' Right triangle: the dam4-dam2 edge on column X3, interpolated upward from Y4,
                ' plus the edges from dam4 and dam2 to the centre.
                For n = 0 To Nb_Niveaux_local - 1
                    Level1 = Levels_local(n)
                    Xint3 = -1000
                    Xint2 = -1000
                    If (Level1 >= dam4) And (Level1 <= dam2) Or ((Level1 <= dam4) And (Level1 >= dam2)) Then 'intersection for one right side point or only the intersection
                        Xint3 = X3
                        Yint3 = Y4 - Step_S * (Level1 - dam4) / (dam2 - dam4)
                    End If
                    If (Level1 >= dam4) And (Level1 <= X_Over_2) Or (Level1 <= dam4) And (Level1 >= X_Over_2) Then 'intersection for one right side point or only the intersection
                        If (Xint3 > -100) Then
                            Xint2 = X3 - Step_S * (Level1 - dam4) / (X_Over_2 - dam4) / 2
                            Yint2 = Y4 - Step_S * (Level1 - dam4) / (X_Over_2 - dam4) / 2
                        Else
                            Xint3 = X3 - Step_S * (Level1 - dam4) / (X_Over_2 - dam4) / 2
                            Yint3 = Y4 - Step_S * (Level1 - dam4) / (X_Over_2 - dam4) / 2
                        End If
                    End If
                    If (Level1 >= dam2) And (Level1 <= X_Over_2) Or (Level1 <= dam2) And (Level1 >= X_Over_2) Then 'intersection for one right side point or only the intersection
                        If (Xint3 > -100) Then
                            Xint2 = X2 - Step_S * (Level1 - dam2) / (X_Over_2 - dam2) / 2
                            Yint2 = Y1 + Step_S * (Level1 - dam2) / (X_Over_2 - dam2) / 2
                        Else
                            Exit For
                        End If
                    End If
                    If (Xint3 > -100) And (Xint2 > -100) Then
                        ptA.X = Xint3 / scale_multiplier + txShift / scale_multiplier
                        ptA.Y = Yint3 / scale_multiplier + tyShift / scale_multiplier
                        ptB.X = Xint2 / scale_multiplier + txShift / scale_multiplier
                        ptB.Y = Yint2 / scale_multiplier + tyShift / scale_multiplier
                        crayon.Color = couleurs_local(n)
                        Le_graphics.DrawLine(crayon, ptA, ptB)
                    End If
                Next

            Next
        Next

        Dim lachoisevar As Boolean = EBSD_isolignes.CB_Tallaza_above.Checked
        Le_graphics.Flush()
        ' The Graphics passed in by the caller is flushed and disposed here.
        Le_graphics.Dispose()
        Call fin_PGB()
' The early-exit jump lands here, past the Flush, Dispose and fin_PGB calls.
sortie:
    End Sub

    ''' <summary>
    ''' Draws one segment on a pixel's right edge when ttheta(o, 0) passes, and one on its bottom
    ''' edge when ttheta(o, 1) passes. A value passes when it lies in [AngleMinBound,
    ''' AngleMaxBound), given in degrees and compared in radians, or when it is above 998. Every
    ''' endpoint is divided by divideBy to fit the target Graphics.
    ''' </summary>
    Public Sub TallaZa_over(ByVal lacouleur As Color, ByVal thickness As Integer, ByVal AngleMinBound As Single, ByVal AngleMaxBound As Single, ByVal legraph As Graphics, ByVal divideBy As Single)
        Dim pen = New Pen(lacouleur, thickness)
        AngleMinBound = AngleMinBound * PI / 180
        AngleMaxBound = AngleMaxBound * PI / 180
        ' Fills ttheta on first use, so the angle tests below always have data.
        If lo_EBSD.ttheta Is Nothing Then
            lo_EBSD.desoaxecarte(True)
        End If
        ' Any of the three exclusion options triggers excludebound before drawing.
        If CB_Ex_1.Checked Or CB_Ex_2.Checked Or CB_Ex_3.Checked Then Call excludebound()
        ' Boundary-only mode needs grain labels from igrain, so grain detection runs first when
        ' GrSize has not been filled yet.
        If CB_GB_only.Checked Then
            If GrSize Is Nothing Then
                Dim MGrain = New Grain_Detection
                Call MGrain.detectgr(False, True, False, True)
            End If
        End If
        Dim grx, gry, o As Integer
        Dim lebin As Integer = -4

        Dim nbpixXreal As Integer = lo_EBSD.NbpixX
        Dim nbpixYreal As Integer = lo_EBSD.NbpixY
        Dim pas As Integer = 1
        ' With pas = 1, the resize steps leave grx and gry unchanged, o equals i, and every (grx +
        ' 1) Mod pas = 0 test holds.
        For i = 0 To nbpixXreal * nbpixYreal - 1
            'Do the resize
            gry = Int(i / nbpixXreal)
            grx = Int(i Mod nbpixXreal)
            gry = Int(gry / pas)
            grx = Int(grx / pas)
            o = gry * lo_EBSD.NbpixX + grx

            lebin += 4
            If CB_GB_only.Checked Then
                'Definition only on the grain boundaries
                If (lo_EBSD.ttheta(o, 0) >= AngleMinBound And lo_EBSD.ttheta(o, 0) < AngleMaxBound And (grx + 1) Mod pas = 0) Or (lo_EBSD.ttheta(o, 0) > 998.0 And (grx + 1) Mod pas = 0) Then
                    If grx + 1 < lo_EBSD.NbpixX Then
                        If (igrain(grx + 1, gry) <> igrain(grx, gry)) AndAlso (lo_EBSD.Phase(grx + 1, gry) <> 0 Or lo_EBSD.Phase(grx, gry) <> 0) Then
                            grx = grx + 1
                            ' Vertical segment on the shared edge x = grx + 1. Example: pixel (4,
                            ' 7) with divideBy 0.5 draws from (10, 14) to (10, 16). grx is
                            ' restored at once because it feeds the bottom-edge test.
                            legraph.DrawLine(pen, New Point(CInt(grx / divideBy), CInt(gry / divideBy)), New Point(CInt(grx / divideBy), CInt((gry + 1) / divideBy)))
                            grx = grx - 1
                        End If
                    End If
                End If
                ' The same test for the lower neighbour, drawn as a horizontal segment at y = gry
                ' + 1.
                If (lo_EBSD.ttheta(o, 1) >= AngleMinBound And lo_EBSD.ttheta(o, 1) < AngleMaxBound And (gry + 1) Mod pas = 0) Or (lo_EBSD.ttheta(o, 1) > 998.0 And (gry + 1) Mod pas = 0) Then
                    If gry + 1 < lo_EBSD.NbpixY Then
                        If (igrain(grx, gry + 1) <> igrain(grx, gry)) AndAlso (lo_EBSD.Phase(grx, gry + 1) <> 0 Or lo_EBSD.Phase(grx, gry) <> 0) Then
                            gry = gry + 1
                            legraph.DrawLine(pen, New Point(CInt(grx / divideBy), CInt(gry / divideBy)), New Point(CInt((grx + 1) / divideBy), CInt(gry / divideBy)))
                            gry = gry - 1
                        End If
                    End If
                End If
            Else
                'Definition only on grains
                If (lo_EBSD.ttheta(o, 0) >= AngleMinBound And lo_EBSD.ttheta(o, 0) < AngleMaxBound And (grx + 1) Mod pas = 0) Or (lo_EBSD.ttheta(o, 0) > 998.0 And (grx + 1) Mod pas = 0) Then
                    If grx + 1 < lo_EBSD.NbpixX Then
                        If (lo_EBSD.Phase(grx + 1, gry) <> 0) Or lo_EBSD.Phase(grx, gry) <> 0 Then
                            grx = grx + 1
                            legraph.DrawLine(pen, New Point(CInt(grx / divideBy), CInt(gry / divideBy)), New Point(CInt(grx / divideBy), CInt((gry + 1) / divideBy)))
                            grx = grx - 1
                        End If
                    End If
                End If
                If (lo_EBSD.ttheta(o, 1) >= AngleMinBound And lo_EBSD.ttheta(o, 1) < AngleMaxBound And (gry + 1) Mod pas = 0) Or (lo_EBSD.ttheta(o, 1) > 998.0 And (gry + 1) Mod pas = 0) Then
                    If gry + 1 < lo_EBSD.NbpixY Then
                        If (lo_EBSD.Phase(grx, gry + 1) <> 0) Or lo_EBSD.Phase(grx, gry) <> 0 Then
                            gry = gry + 1
                            legraph.DrawLine(pen, New Point(CInt(grx / divideBy), CInt(gry / divideBy)), New Point(CInt((grx + 1) / divideBy), CInt(gry / divideBy)))
                            gry = gry - 1
                        End If
                    End If
                End If
            End If
        Next
        pen.Dispose()
    End Sub

    Private Sub btn_Twin_phase_color_Click(sender As Object, e As EventArgs) Handles btn_Twin_phase_color.Click
        ' The button's colour changes only when the dialog is confirmed with OK.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then btn_Twin_phase_color.BackColor = ColorDialog1.Color
    End Sub

    ''' <summary>
    ''' Grain detection runs here only when GrSize has not been computed. N_Step_G and I_Step_G are
    ''' set just for that call and set back to 0 afterwards.
    ''' </summary>
    Private Sub btn_PCA_Click(sender As Object, e As EventArgs) Handles btn_PCA.Click
        If GrSize Is Nothing Then
            Dim GrainDetection = New Grain_Detection
            N_Step_G = 5
            I_Step_G = 0
            Call GrainDetection.detectgr(False, True, False, True)
            N_Step_G = 0
            I_Step_G = 0
        End If
        EBSD_PCA.Show()
    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click

        ' Runs object detection on the image of the map currently shown.
        Dim le_detecto As Detect_Object = New Detect_Object
        Call le_detecto.objetdetection(currentmap.limage)
    End Sub

End Class
