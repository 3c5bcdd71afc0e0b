' Draws a pole-figure backdrop into a new bitmap and sets it as a PictureBox's BackgroundImage,
' but only when the current phase has a space group other than aucune. The outer circle is sized
' from the box height and pushed against its right edge, then given an (hkl) label, tick scales on
' both diameters, rim ticks and the two axes. When CB_Wulf is checked, a net of small circles and
' great circles is sampled point by point, rotated by the matrix from ROTW, folded into one
' hemisphere and stamped as dots, using stereographic or equal-area projection as RB_stereo
' chooses. The pens, brushes, font and Graphics are released before the bitmap is handed to the
' box.
Partial Public Class Module_Education
    Inherits System.Windows.Forms.Form

#Region "Tools"
    Sub draw_axes_PF(ByVal la_PicBox As PictureBox, ByVal le_h As Integer, ByVal le_k As Integer, ByVal le_l As Integer)


        ' When the space group is aucune nothing is drawn and the box keeps whatever background it
        ' already had.
        If la_phase_courante.Spatial_Grp <> sgGrp_Elements.aucune Then
            Dim la_rect_perimetre As Rectangle
            ' A 32bpp ARGB bitmap starts fully transparent, so everything left unpainted shows the
            ' PictureBox's BackColor.
            Dim im_PF_green As Bitmap = New Bitmap(la_PicBox.Width, la_PicBox.Height, Imaging.PixelFormat.Format32bppArgb)
            Dim g As Graphics = Graphics.FromImage(im_PF_green)

            Dim org As Single = 10
            ' Example for a 300x200 box: M_Perimetre is 180, R_limite 90, centre (200,100), so the
            ' circle spans x 110..290 and y 10..190; a box narrower than its height pushes the
            ' circle past the left edge.
            Dim M_Perimetre As Single = la_PicBox.Height - 2 * org
            Dim R_limite As Single = M_Perimetre / 2
            Dim x_centre As Single = la_PicBox.Width - R_limite - org
            Dim y_centre As Single = la_PicBox.Height / 2
            Dim x_haut_g As Single = x_centre - R_limite
            Dim x_bas_d As Single = x_haut_g + M_Perimetre
            Dim y_haut_g As Single = y_centre - R_limite
            Dim y_bas_d As Single = y_haut_g + M_Perimetre
            ' Rectangle fields are Integer, so the Single corners are rounded here and the circle
            ' can sit up to half a pixel off the float-based ticks.
            la_rect_perimetre.X = x_haut_g
            la_rect_perimetre.Y = y_haut_g
            la_rect_perimetre.Width = M_Perimetre
            la_rect_perimetre.Height = M_Perimetre

            ' Alpha 96 of 255 makes the ticks and axes semi-transparent, unlike the opaque rim
            ' drawn later.
            Dim crayon_green As Pen = New Pen(Color.FromArgb(96, Color.GhostWhite.R, Color.GhostWhite.G, Color.GhostWhite.B), 1)
            ' The indices are concatenated with no separator, so h=1, k=-1, l=0 gives "(1-10)".
            Dim texte As String = "(" & le_h.ToString & le_k.ToString & le_l.ToString & ")"
            Dim Fontname As String = "Arial"
            Dim size As Single = 10
            Dim drawFont As New Drawing.Font(Fontname, size, FontStyle.Bold)
            Dim blackBrush As New SolidBrush(Color.GhostWhite)
            g.DrawString(texte, drawFont, blackBrush, New System.Drawing.Point(10, 10))

            'Echelle de la droite
            Dim NB_DIV As Single = 12
            Dim H_tick As Single = 2
            ' With M_Perimetre 180, pas is 15 px; i from 1 to 11 gives eleven ticks per diameter
            ' that skip both rim ends, with the sixth on the centre.
            Dim pas As Single = (M_Perimetre) / NB_DIV
            For i = 1 To NB_DIV - 1
                'ticks echelle horizontale
                g.DrawLine(crayon_green, New PointF(x_haut_g + i * pas, y_centre - H_tick), New PointF(x_haut_g + i * pas, y_centre + H_tick))

                'ticks echelle verticale
                g.DrawLine(crayon_green, New PointF(x_centre - H_tick, y_haut_g + i * pas), New PointF(x_centre + H_tick, y_haut_g + i * pas))
            Next

            'Echelle du cercle
            For i = 0 To 360 Step 15
                Dim r1 As Single = R_limite
                ' Rim ticks run 6 px inward from the circle.
                Dim r2 As Single = R_limite - 3 * H_tick
                ' Screen y grows downward, so increasing angles move clockwise; 0 to 360 in steps
                ' of 15 makes 25 ticks, the first and last on the same spot.
                Dim xt1 As Single = r1 * Math.Cos(i * Math.PI / 180 + 0 * Math.PI / 180) + x_centre
                Dim yt1 As Single = r1 * Math.Sin(i * Math.PI / 180 + 0 * Math.PI / 180) + y_centre
                Dim xt2 As Single = r2 * Math.Cos(i * Math.PI / 180 + 0 * Math.PI / 180) + x_centre
                Dim yt2 As Single = r2 * Math.Sin(i * Math.PI / 180 + 0 * Math.PI / 180) + y_centre

                g.DrawLine(crayon_green, New PointF(xt1, yt1), New PointF(xt2, yt2))
            Next

            'GREEN

            Dim crayon_cercle As Pen = New Pen(Color.GhostWhite, 2)
            ' The opaque 2 px rim is drawn after the ticks so it covers their outer ends.
            g.DrawEllipse(crayon_cercle, la_rect_perimetre)
            crayon_cercle.Dispose()
            g.DrawLine(crayon_green, New PointF(x_haut_g, y_centre), New PointF(x_bas_d, y_centre))
            g.DrawLine(crayon_green, New PointF(x_centre, y_bas_d), New PointF(x_centre, y_haut_g))


            'WULF

            If CB_Wulf.Checked = True Then
                Dim taille As Single = 10
                ' The Decimal spinner value is rounded to the nearest integer and used as the
                ' diameter in pixels of every net dot.
                Dim diametre As Integer = System.Convert.ToInt32(NUD_taille_wulf.Value)
                Dim crayon_wulf As Pen = New Pen(Color.FromArgb(96, Color.GhostWhite.R, Color.GhostWhite.G, Color.GhostWhite.B), diametre)
                Dim pinceau_wulf As SolidBrush = New SolidBrush(Color.FromArgb(96, Color.GhostWhite.R, Color.GhostWhite.G, Color.GhostWhite.B))

                Dim R_ellipse2 As Single = Math.Sqrt(2)
                Dim mon_sin As Single
                Dim rotation As Single = R_limite
                Dim la_matrice_r(2, 2) As Single
                Dim taille_echantillon As Integer = 1

                'direct
                Dim ax1 As Single = NUD_wulf_ax1.Value
                Dim ax2 As Single = NUD_wulf_ax2.Value
                Dim ax3 As Single = NUD_wulf_ax3.Value
                Dim angle As Single = NUD_wulf_rot.Value * Math.PI / 180
                ' The axis is normalised before building the matrix; all three values at zero make
                ' nm zero and the divisions give NaN.
                Dim nm As Single = Math.Sqrt(ax1 * ax1 + ax2 * ax2 + ax3 * ax3)
                ax1 = ax1 / nm
                ax2 = ax2 / nm
                ax3 = ax3 / nm
                ' The components are passed in the order ax3, ax1, ax2.
                la_matrice_r = ROTW(ax3, ax1, ax2, angle)

                Dim alpha_cos As Single
                Dim beta_cos As Single
                Dim gamma As Single

                Dim x_nor As Single
                Dim y_nor As Single
                Dim z_nor As Single
                Dim theta As Single
                Dim phi As Single

                Dim z_normale As Single
                Dim y_normale As Single
                Dim x_normale As Single
                Dim phi_replacement As Single

                Dim x_projected As Single
                Dim y_projected As Single

                Dim x_rot As Single
                Dim y_rot As Single

                Dim la_rect_projected As RectangleF

                ' alpha 0..170 in steps of 10 gives 18 circles, each sampled at beta 0..179 in 1°
                ' steps, so every circle is 180 separate dots.
                For alpha = 0 To 180 - taille Step taille
                    alpha_cos = alpha * Math.PI / 180
                    For beta = 0 To 180 - taille_echantillon Step taille_echantillon

                        beta_cos = beta * Math.PI / 180

                        'projection cartesienne du vecteur unitaire u2 apres sa rotation

                        x_nor = Math.Cos(alpha_cos)
                        ' The point has fixed x = cos(alpha), so it lies on a circle of radius
                        ' sin(alpha) about the x axis; alpha 90 gives the great circle x = 0.
                        y_nor = Math.Sin(alpha_cos) * Math.Sin(beta_cos)
                        z_nor = Math.Sin(alpha_cos) * Math.Cos(beta_cos)

                        'passage en spherique 

                        x_normale = la_matrice_r(0, 0) * x_nor + la_matrice_r(1, 0) * y_nor + la_matrice_r(2, 0) * z_nor
                        ' Each component sums down a column of la_matrice_r, so the vector is
                        ' multiplied by the matrix's transpose.
                        y_normale = la_matrice_r(0, 1) * x_nor + la_matrice_r(1, 1) * y_nor + la_matrice_r(2, 1) * z_nor
                        z_normale = la_matrice_r(0, 2) * x_nor + la_matrice_r(1, 2) * y_nor + la_matrice_r(2, 2) * z_nor

                        ' A quarter turn about y: the rotated x direction becomes +z, the view
                        ' centre, and z becomes -x.
                        Dim ech As Single = x_normale
                        x_normale = -z_normale
                        z_normale = ech

                        ' The clamps keep the Atan divisor away from zero; x is forced to +0.001
                        ' even when slightly negative, while y and z keep their sign, and an exact
                        ' zero stays zero because Math.Sign(0) is 0.
                        If Math.Abs(x_normale) < 0.001 Then x_normale = 0.001
                        If Math.Abs(y_normale) < 0.001 Then y_normale = 0.001 * Math.Sign(y_normale)
                        If Math.Abs(z_normale) < 0.001 Then z_normale = 0.001 * Math.Sign(z_normale)

                        ' For z < 0, pi - acos(z) equals acos(-z), so theta always lands in [0,
                        ' pi/2]: lower-hemisphere points are replaced by their antipodes.
                        If z_normale < 0 Then
                            theta = Math.PI - System.Math.Acos(z_normale)
                        Else
                            theta = System.Math.Acos(z_normale)
                        End If


                        ' Atan only returns (-pi/2, pi/2); adding pi for x < 0 restores the left
                        ' half-plane, e.g. y=1, x=-1 gives -pi/4 + pi = 3pi/4.
                        If x_normale < 0 Then
                            phi_replacement = Math.PI + Math.Atan(y_normale / x_normale)
                        Else
                            phi_replacement = Math.Atan(y_normale / x_normale)
                        End If
                        ' Matches the antipode used for theta: (x,y,-z) maps to (-x,-y,z), whose
                        ' azimuth is pi further round.
                        If z_normale < 0 Then
                            phi = phi_replacement + Math.PI
                        Else
                            phi = phi_replacement
                        End If

                        If RB_stereo.Checked = True Then
                            ' Stereographic radius R·tan(theta/2): theta 90° gives R·tan 45° = R
                            ' on the rim, theta 60° gives about 0.577·R.
                            x_projected = R_limite * Math.Tan(theta / 2) * Math.Cos(phi) + x_centre
                            y_projected = R_limite * Math.Tan(theta / 2) * Math.Sin(phi) + y_centre

                        Else
                            ' Equal-area radius R·sqrt(2)·sin(theta/2): theta 90° gives
                            ' R·1.414·0.707 = R, so both projections fill the same circle.
                            x_projected = R_limite * R_ellipse2 * Math.Sin(theta / 2) * Math.Cos(phi) + x_centre
                            y_projected = R_limite * R_ellipse2 * Math.Sin(theta / 2) * Math.Sin(phi) + y_centre
                        End If

                        ' Each dot's bounding square is centred on the projected point.
                        la_rect_projected.X = x_projected - diametre / 2
                        la_rect_projected.Y = y_projected - diametre / 2
                        la_rect_projected.Width = diametre
                        la_rect_projected.Height = diametre
                        g.FillEllipse(pinceau_wulf, la_rect_projected)

                    Next
                Next

                Dim alpha_cos2 As Single
                Dim beta_cos2 As Single


                ' The second family draws great circles that all contain the x axis before
                ' rotation.
                For alpha = 0 To 180 - taille Step taille
                    alpha_cos = alpha * Math.PI / 180
                    For beta = 0 To 180 - taille_echantillon Step taille_echantillon
                        beta_cos = beta * Math.PI / 180

                        'projection cartesienne du vecteur unitaire u2 apres sa rotation

                        x_nor = Math.Cos(beta_cos)
                        ' Unit vectors in the plane through the x axis tilted by alpha; the points
                        ' for beta past 180 are antipodes of these, which the hemisphere folding
                        ' below maps onto the same spots.
                        y_nor = -Math.Sin(alpha_cos) * Math.Sin(beta_cos)
                        z_nor = Math.Cos(alpha_cos) * Math.Sin(beta_cos)

                        'passage en spherique 

                        x_normale = la_matrice_r(0, 0) * x_nor + la_matrice_r(1, 0) * y_nor + la_matrice_r(2, 0) * z_nor
                        y_normale = la_matrice_r(0, 1) * x_nor + la_matrice_r(1, 1) * y_nor + la_matrice_r(2, 1) * z_nor
                        z_normale = la_matrice_r(0, 2) * x_nor + la_matrice_r(1, 2) * y_nor + la_matrice_r(2, 2) * z_nor

                        ' The same quarter turn as the first family, so both families share one
                        ' frame.
                        Dim ech As Single = x_normale
                        x_normale = -z_normale
                        z_normale = ech
                        If Math.Abs(x_normale) < 0.001 Then x_normale = 0.001
                        If Math.Abs(y_normale) < 0.001 Then y_normale = 0.001 * Math.Sign(y_normale)
                        If Math.Abs(z_normale) < 0.001 Then z_normale = 0.001 * Math.Sign(z_normale)

                        If z_normale < 0 Then
                            theta = Math.PI - System.Math.Acos(z_normale)
                        Else
                            theta = System.Math.Acos(z_normale)
                        End If


                        If x_normale < 0 Then
                            phi_replacement = Math.PI + Math.Atan(y_normale / x_normale)
                        Else
                            phi_replacement = Math.Atan(y_normale / x_normale)
                        End If
                        If z_normale < 0 Then
                            phi = phi_replacement + Math.PI
                        Else
                            phi = phi_replacement
                        End If


                        If RB_stereo.Checked = True Then
                            x_projected = R_limite * Math.Tan(theta / 2) * Math.Cos(phi) + x_centre
                            y_projected = R_limite * Math.Tan(theta / 2) * Math.Sin(phi) + y_centre
                        Else
                            x_projected = R_limite * R_ellipse2 * Math.Sin(theta / 2) * Math.Cos(phi) + x_centre
                            y_projected = R_limite * R_ellipse2 * Math.Sin(theta / 2) * Math.Sin(phi) + y_centre
                        End If
                        la_rect_projected.X = x_projected - diametre / 2
                        la_rect_projected.Y = y_projected - diametre / 2
                        la_rect_projected.Width = diametre
                        la_rect_projected.Height = diametre
                        g.FillEllipse(pinceau_wulf, la_rect_projected)

                    Next

                Next

                crayon_wulf.Dispose()
                pinceau_wulf.Dispose()
            End If

            crayon_green.Dispose()
            drawFont.Dispose()
            blackBrush.Dispose()
            ' Graphics is released before the bitmap is assigned; the bitmap itself stays alive as
            ' the background and is replaced on each call.
            g.Dispose()
            la_PicBox.BackgroundImage = im_PF_green
        End If
    End Sub


#End Region
End Class
