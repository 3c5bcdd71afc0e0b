' Draws every grain of one phase as its equivalent ellipse onto a caller-supplied Graphics, scaled
' from the EBSD grid to the PictureBox background image. Each ellipse has the grain's surface as
' its area, with its aspect ratio and angle taken from per-grain arrays. It is centred at the
' grain's XG/YG position. Fill colour, border pen and transparency come from the form's ellipse
' controls, and an optional progress bar tracks the loop. The method disposes the Graphics, so the
' caller must not use it afterwards.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    Private Sub draw_eq_ellipses(ByVal g As Graphics, ByVal pos_X As Single, ByVal pos_Y As Single, ByVal scale As Integer, laphase As Integer, Optional ByVal PGB As Boolean = False, Optional i_step As Integer = 0, Optional ByVal n_step As Integer = 0)

        Me.Cursor = Cursors.Default ' ......allows the pointer to move if cursor is decalred in a shape an dredaw obscurd by being replaced with cursor is say a hand

        Me.Cursor = Cursors.WaitCursor

        Dim largeurI As Integer = PictureBox1.BackgroundImage.Width
        Dim hauteurI As Integer = PictureBox1.BackgroundImage.Height


        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality

        ' u is image pixels per EBSD pixel along the longer side, then per length unit. For
        ' example, width 800 over 400 pixels gives 2, and with stepX 0.5 and scale 1 this becomes
        ' 4.
        Dim u As Single
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            u = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
        Else
            u = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        End If
        u = u / lo_EBSD.stepX * scale




        Dim brush_vert As New SolidBrush(Color.FromArgb(96, 173, 255, 47)) ' vert
        Dim brush_rouge As New SolidBrush(Color.FromArgb(255, 255, 0, 0)) 'rouge


        Dim pen As Pen
        Dim alpha As Integer
        ' A transparency of 25 gives alpha = CInt(255 * 0.75) = 191, and this alpha is shared by
        ' the border and the fill.
        alpha = CInt(255 * (1 - nud_ellipse_transparency.Value / 100))
        Dim pen_vert As New Pen(Color.FromArgb(255, 173, 255, 47), 2)
        Dim pen_rouge As New Pen(Color.FromArgb(255, 255, 0, 0), 2)

        ' By default the border is one step wide in image pixels, capped at 12.
        Dim bordersize As Single = Math.Min(u * lo_EBSD.stepX, 12)
        If CB_ellipse_customthickness.Checked Then : bordersize = CSng(nud_ellipse_borderthickness.Value) : End If
        pen = New Pen(Color.FromArgb(alpha, btn_ellipse_bordercolor.BackColor), bordersize)

        Dim ratioel As Single = CSng(20 / NUD_size_unit_cell.Value)


        ' This runs once before the loop, and only when IPF fill colouring is selected.
        If RB_ellipse_intcolor_IPFcolor.Checked Then
            lo_EBSD.IPF_EBSD_Grains(CSng(NUD_IPF_1.Value), CSng(NUD_IPF_2.Value), CSng(NUD_IPF_3.Value), CInt(CSng(IPF_NUDPhase.Value)), True)
        End If

        If PGB Then Public_Functions.debut_PGB("Plotting Eq. Ellipses Phase " & laphase.ToString, i_step, n_step)

        ' Grains are indexed from 1 to nbgrain.
        For i = 1 To nbgrain
            If PGB Then Public_Functions.active_PGB(i, nbgrain, i_step, n_step)
            If GrPha(i) = laphase Then


                ' This solves pi*a*b = surface with a = aspect_ratio*b. For example, surface
                ' 12.566 and ratio 2 give b = 1.414 and a = 2.828.
                Dim demiy As Single = CSng(Sqrt(surface(i) / PI / aspect_ratio(i)))
                Dim demix As Single = aspect_ratio(i) * demiy
                Dim angle As Single = CSng(180 - angle_ratio(i)) 'angle_ratio est en degrés ; dans la frame image, il y a une inversion des y, donc correction avec 180-
                Dim r As New RectangleF
                r.Width = 2 * demix * u
                r.Height = 2 * demiy * u
                ' The rectangle is centred at the origin so the rotation pivots on the grain
                ' centre, and the half-step offset is applied in the rotated frame.
                r.X = -lo_EBSD.stepX * u / 2 - r.Width / 2
                r.Y = -lo_EBSD.stepY * u / 2 - r.Height / 2

                Dim XGU As Single = CSng(XG(i) * u)
                Dim YGU As Single = CSng(YG(i) * u)

                ' ici on déplace le centre de rotation de l'ellipse
                g.TranslateTransform(XGU, YGU)
                g.RotateTransform(angle)

                If Not RB_ellipse_intcolor_none.Checked Then
                    Dim LaCouleur As Color
                    If RB_ellipse_intcolor_IPFcolor.Checked Then : LaCouleur = Color.FromArgb(alpha, CInt(couleurIPF_grains(i).R), CInt(couleurIPF_grains(i).G), CInt(couleurIPF_grains(i).B)) : End If
                    ' GrPha holds 1-based phase numbers while les_phases is indexed from 0.
                    If RB_ellipse_intcolor_phasecolor.Checked Then : LaCouleur = Color.FromArgb(alpha, lo_EBSD.les_phases(GrPha(i) - 1).couleur) : End If
                    If RB_ellipse_intcolor_samecolor.Checked Then : LaCouleur = Color.FromArgb(alpha, btn_ellipse_intcolor_samecolor.BackColor) : End If
                    Using br As New SolidBrush(LaCouleur)
                        g.FillEllipse(br, r)
                    End Using
                End If
                g.DrawEllipse(pen, r)
                ' Without this reset, each grain's translation and rotation would add to the
                ' previous grain's transform.
                g.ResetTransform()
            End If
        Next
        g.Flush()
        g.Dispose()
        If PGB And n_step = i_step Or n_step = 0 Then Public_Functions.fin_PGB()
        Me.Cursor = Cursors.Default ' ......allows the pointer to move if cursor is decalred in a shape an dredaw obscurd by being replaced with cursor is say a hand
    End Sub


End Class
