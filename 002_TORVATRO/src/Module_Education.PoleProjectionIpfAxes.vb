' Draws crystallographic figures onto PictureBox controls of the education form. redraw_FDP_proj
' reads three Euler angles from the phi1, phi0 and phi2 spinners. It passes them, with
' la_phase_courante and one hkl triple per box, to draw_PF for each of three pole-figure boxes.
' draw_axes_IPF works from la_phase_courante alone: its point group picks the angular width,
' corner labels and placement of a stereographic sector, which is drawn into a new bitmap that
' becomes the target box's background. Both methods read the current phase, so it must be set
' before either runs.
Imports System.Drawing.Imaging


Partial Public Class Module_Education
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The three boxes share one orientation and differ only in their hkl triple.
    ''' </summary>
    Private Sub redraw_FDP_proj()
        ' An exception in any draw_PF call skips the calls after it and is discarded, so the later
        ' boxes are not redrawn.
        Try
            draw_PF(CSng(NUD_phi1.Value), CSng(NUD_phi0.Value), CSng(NUD_phi2.Value), la_phase_courante, Convert.ToInt32(NUD_PF1_H.Value), Convert.ToInt32(NUD_PF1_K.Value), Convert.ToInt32(NUD_PF1_L.Value), PB_FDP_1)
            draw_PF(CSng(NUD_phi1.Value), CSng(NUD_phi0.Value), CSng(NUD_phi2.Value), la_phase_courante, Convert.ToInt32(NUD_PF2_H.Value), Convert.ToInt32(NUD_PF2_K.Value), Convert.ToInt32(NUD_PF2_L.Value), PB_FDP_2)
            draw_PF(CSng(NUD_phi1.Value), CSng(NUD_phi0.Value), CSng(NUD_phi2.Value), la_phase_courante, Convert.ToInt32(NUD_PF3_H.Value), Convert.ToInt32(NUD_PF3_K.Value), Convert.ToInt32(NUD_PF3_L.Value), PB_FDP_3)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Draws the sector outline for the current point group in stereographic projection and labels
    ''' its corners with hkl strings. It also writes the requested direction le_h le_k le_l in the
    ''' top-left corner.
    ''' </summary>
    Private Sub draw_axes_IPF(ByVal la_PicBox As PictureBox, ByVal le_h As Integer, ByVal le_k As Integer, ByVal le_l As Integer)

        ' With a space group of 0 nothing is drawn and the box keeps whatever background it
        ' already had.
        If la_phase_courante.Spatial_Grp <> 0 Then

            ' A new 32-bit ARGB bitmap starts fully transparent, so the box's back colour shows
            ' around the drawn lines.
            Dim bitim As Bitmap = New Bitmap(la_PicBox.Width, la_PicBox.Height, PixelFormat.Format32bppArgb)
            Dim la_g_im As Graphics = Graphics.FromImage(bitim)


            ' dmos is the sector's reference size in pixels and dmo2 its half; (x0, y0) is the
            ' centre that x_repere and y_repere are derived from. Each matched Case overwrites
            ' these defaults, and a group outside every Case keeps them.
            Dim dmos, dmo2, x_repere, y_repere, x0, y0 As Single
            Dim m0 As Single = 10
            Dim dmx0 As Single = 0
            Dim dmy0 As Single = 0
            Dim temp_rect As Rectangle


            ' Example: a 200-pixel-high box gives dmos = 180 and dmo2 = 90.
            dmos = la_PicBox.Height - 2 * m0
            dmo2 = dmos / 2
            x0 = la_PicBox.Width - dmo2 - m0
            y0 = la_PicBox.Height / 2


            Dim FontMarque As New Font("Arial", 9, FontStyle.Bold)
            Dim angle_du_secteur, angleA, rA, xyz, hkl As String

            Dim Font_angles As Font
            Dim BrushAngle As SolidBrush
            Dim RB, angle_rad, angleB, angle_degree As Single
            Dim rw_pB As System.Drawing.Point()
            Dim angle_debut, angle_fin As Single
            Dim coef_F As Single

            ' Each Case sets angle_debut (the pie's sweep in degrees), angle_fin (only compared
            ' with 180 below), the labels angleA, rA and hkl, and the layout. An unmatched group
            ' leaves both angles at 0.
            Select Case la_phase_courante.Groupe_Ponc2

                Case "1", "m"

                    ' A full 360 degree circle, centred in the box.
                    angle_debut = 360
                    angle_fin = 180
                    angleA = "001"
                    rA = "100" : hkl = "010"

                    dmos = la_PicBox.Height - 2.5 * m0
                    dmo2 = dmos / 2
                    x0 = la_PicBox.Width / 2
                    y0 = la_PicBox.Height / 2

                Case "-1", "2", "2/m"

                    angle_debut = 180
                    angle_fin = 180
                    angleA = "001"
                    rA = "100" : hkl = "010"

                    dmos = la_PicBox.Height - 2.5 * m0
                    dmo2 = dmos / 2
                    x0 = la_PicBox.Width / 2
                    y0 = la_PicBox.Height / 2


                ' For a 200x200 box, dmos = 140, dmo2 = 70 and x0 = 115, so x_repere = 45. The
                ' quarter arc's right edge then lands at 45 + 140 = 185, which is 1.5*m0 = 15
                ' pixels in from the border.
                Case "222", "mm2", "mmm"

                    angle_debut = 90
                    angle_fin = 90
                    angleA = "001"
                    rA = "100" : hkl = "010"

                    dmos = Math.Min(la_PicBox.Width, la_PicBox.Height) - 6 * m0
                    dmo2 = dmos / 2
                    x0 = la_PicBox.Width - dmo2 - 1.5 * m0
                    y0 = la_PicBox.Height - dmo2 - 1.5 * m0

                Case "4", "-4", "4/m"

                    angle_debut = 90
                    angle_fin = 90
                    angleA = "001"
                    rA = "100" : hkl = "010"

                    dmos = Math.Min(la_PicBox.Width, la_PicBox.Height) - 6 * m0
                    dmo2 = dmos / 2
                    x0 = la_PicBox.Width - dmo2 - 1.5 * m0
                    y0 = la_PicBox.Height - dmo2 - 1.5 * m0


                Case "422", "4mm", "-42m", "4/mmm"

                    angle_debut = 45
                    angle_fin = 45
                    angleA = "001"
                    rA = "100" : hkl = "110"

                    dmos = Math.Min(la_PicBox.Width, la_PicBox.Height) - 6 * m0
                    dmo2 = dmos / 2
                    x0 = la_PicBox.Width - dmo2 - 1.5 * m0
                    y0 = la_PicBox.Height - dmo2 - 1.5 * m0


                ' Groups 3 and -6 get a 120 degree wedge drawn by their own branch below.
                ' Hexagonal labels use the hk.l form.
                Case "3", "-6"

                    angle_debut = 180
                    angle_fin = 180
                    angleA = "00.1"
                    rA = "10.0" : hkl = "01.0"

                    dmos = la_PicBox.Width
                    dmo2 = dmos / 2
                    x0 = la_PicBox.Width / 2 - 3 * m0
                    y0 = la_PicBox.Height - 6 * m0 - dmy0


                Case "-3", "6", "6/m"

                    angle_debut = 60
                    angle_fin = 60
                    angleA = "00.1"
                    rA = "10.0" : hkl = "1-1.0"

                    dmos = Math.Min(la_PicBox.Width, la_PicBox.Height) - 6 * m0
                    dmo2 = dmos / 2
                    x0 = la_PicBox.Width - dmo2 - 1.5 * m0
                    y0 = la_PicBox.Height - dmo2 - 1.5 * m0


                Case "32", "3m", "-6m2"

                    angle_debut = 60
                    angle_fin = 60
                    angleA = "00.1"
                    rA = "10.0" : hkl = "1-1.0"

                    dmos = Math.Min(la_PicBox.Width, la_PicBox.Height) - 6 * m0
                    dmo2 = dmos / 2
                    x0 = la_PicBox.Width - dmo2 - 1.5 * m0
                    y0 = la_PicBox.Height - dmo2 - 1.5 * m0


                ' RB_x_in_a swaps which of 2-1.0 and 10.0 labels the horizontal edge and which
                ' labels the far edge.
                Case "-3m", "622", "6mm", "6/mmm"

                    angle_debut = 30
                    angle_fin = 30
                    If RB_x_in_a.Checked Then
                        angleA = "00.1"
                        rA = "2-1.0" : hkl = "10.0"

                    Else
                        angleA = "00.1"
                        rA = "10.0" : hkl = "2-1.0"

                    End If

                    dmos = la_PicBox.Width - 6 * m0
                    dmo2 = dmos / 2
                    x0 = la_PicBox.Width - dmo2 - 3 * m0 - dmx0
                    y0 = la_PicBox.Height - 3 * m0 - dmy0


                ' coef_F scales the cubic curve radius, and 0.8 shrinks it for these groups. xyz
                ' is set only here because only 23 and m3 reach the second curve that uses it.
                Case "23", "m3"

                    coef_F = 0.8

                    angle_debut = 45
                    angle_fin = 45
                    angleA = "001"
                    rA = "101" : hkl = "111" : xyz = "011"

                    dmx0 = dmo2 / 2
                    dmy0 = 0


                    dmos = Math.Min(la_PicBox.Width, la_PicBox.Height) - 2 * m0
                    dmo2 = dmos / 2
                    x0 = la_PicBox.Width - dmo2 + m0
                    y0 = la_PicBox.Height - dmo2 + m0

                Case "432", "-43m", "m3m"

                    coef_F = 1

                    angle_debut = 45
                    angle_fin = 45
                    angleA = "001"
                    rA = "101" : hkl = "111"

                    dmx0 = dmo2 / 2
                    dmy0 = 0


                    dmos = Math.Min(la_PicBox.Width, la_PicBox.Height) - 2 * m0
                    dmo2 = dmos / 2
                    x0 = la_PicBox.Width - dmo2 + m0
                    y0 = la_PicBox.Height - dmo2 + m0

            End Select


            ' The indices are concatenated without separators, so (1,-1,0) gives "1-10"; a pure
            ' axis direction is replaced by X, Y or Z below.
            angle_du_secteur = (le_h.ToString + le_k.ToString + le_l.ToString)

            ' h / h is a floating-point division: any nonzero h gives 1, while 0 / 0 gives NaN and
            ' the test fails. So (2,0,0) and (-1,0,0) become X, and (0,0,0) stays "000".
            If (le_h / le_h = 1 And le_k = 0 And le_l = 0) Then
                angle_du_secteur = "X"
            End If

            If (le_h = 0 And le_k / le_k = 1 And le_l = 0) Then
                angle_du_secteur = "Y"
            End If

            If (le_h = 0 And le_k = 0 And le_l / le_l = 1) Then
                angle_du_secteur = "Z"
            End If


            Font_angles = New Font("Arial", 10, FontStyle.Bold)
            BrushAngle = New SolidBrush(Color.GhostWhite)
            la_g_im.DrawString(angle_du_secteur, Font_angles, BrushAngle, New Point(10, 10))

            ' Holds 101 points, indices 0 to 100, one per curve sample.
            ReDim rw_pB(100)

            Dim PenAxesBlack As System.Drawing.Pen = New System.Drawing.Pen(Color.Black, 2)
            Dim PenAxes As System.Drawing.Pen = New System.Drawing.Pen(Color.GhostWhite, 2)


            ' x_repere and y_repere are the top-left corner of a dmos square around (x0, y0). The
            ' cubic branch uses x_repere as the 001 pole's x; the pie branches build their
            ' rectangle from it.
            x_repere = x0 - dmo2
            y_repere = y0 - dmo2
            temp_rect.X = x_repere
            temp_rect.Y = y_repere
            temp_rect.Width = dmos
            temp_rect.Height = dmos

            If la_phase_courante.SystemCrist = "Cubic" Then

                ' Samples direction [1 b 1] for b from 0 to 1. angle_rad is its elevation,
                ' tan(pi/4 - elevation/2) is the stereographic radius, and angle_degree is its
                ' azimuth atan(b) in radians. At b = 0 ([101]) the radius is about 0.83*dmos at
                ' azimuth 0; at b = 1 ([111]) it is about 1.04*dmos at 45 degrees, both times
                ' coef_F. The 001 pole sits at (x_repere, y0 + dmo2/2).
                For index2 As Integer = 0 To 100

                    angleB = index2 / 100
                    angle_rad = Math.Atan(1 / Math.Sqrt(1 + angleB * angleB))
                    RB = Math.Tan(Math.PI / 4 - angle_rad / 2) * dmos * 2 * coef_F

                    angle_degree = Math.Acos(1 / Math.Sqrt(1 + angleB * angleB))

                    rw_pB(index2).X = x_repere + RB * Math.Cos(angle_degree)
                    rw_pB(index2).Y = y0 - RB * Math.Sin(angle_degree) + dmo2 / 2

                Next index2

                la_g_im.DrawLines(PenAxes, rw_pB)
                ' Only the 432 family (coef_F = 1) closes the triangle with the 001 to 111 edge;
                ' the tolerance avoids an exact float comparison.
                If coef_F > 0.999999 Then
                    la_g_im.DrawLine(PenAxes, New Point(x_repere, y0 + dmo2 / 2), New Point(rw_pB(100).X, rw_pB(100).Y))
                End If


                ' The 001 to 101 edge runs horizontally from the pole to the x of the first curve
                ' point.
                la_g_im.DrawLine(PenAxes, New Point(x_repere, y0 + dmo2 / 2), New Point(rw_pB(0).X, y0 + dmo2 / 2))

                Dim Marker_rA As System.Drawing.SizeF
                Marker_rA = la_g_im.MeasureString(angleA, FontMarque)
                ' The text size of angleA is reused to offset the other labels.
                la_g_im.DrawString(angleA, FontMarque, New SolidBrush(Color.GhostWhite), x_repere - Marker_rA.Width, y0 + dmo2 / 2)
                la_g_im.DrawString(rA, FontMarque, New SolidBrush(Color.GhostWhite), rw_pB(0).X, rw_pB(0).Y)
                la_g_im.DrawString(hkl, FontMarque, New SolidBrush(Color.GhostWhite), rw_pB(100).X, rw_pB(100).Y - Marker_rA.Height)


                ' Mirrors the curve with azimuth pi/2 - atan(b), which runs from [011] at b = 0 to
                ' [111] at b = 1, giving the second triangle 001-011-111. rw_pB is overwritten
                ' with the new points.
                If (la_phase_courante.Groupe_Ponc2 = "23") Or (la_phase_courante.Groupe_Ponc2 = "m3") Then

                    For index2 As Integer = 0 To 100

                        angleB = index2 / 100
                        angle_rad = Math.Atan(1 / Math.Sqrt(1 + angleB * angleB))
                        RB = Math.Tan(Math.PI / 4 - angle_rad / 2) * dmos * 2 * coef_F

                        angle_degree = Math.PI / 2 - Math.Acos(1 / Math.Sqrt(1 + angleB * angleB))

                        rw_pB(index2).X = x_repere + RB * Math.Cos(angle_degree)
                        rw_pB(index2).Y = y0 - RB * Math.Sin(angle_degree) + dmo2 / 2

                    Next index2

                    la_g_im.DrawLines(PenAxes, rw_pB)
                    la_g_im.DrawLine(PenAxes, New Point(x_repere, y0 + dmo2 / 2), New Point(rw_pB(0).X, rw_pB(0).Y))

                    la_g_im.DrawString(xyz, FontMarque, New SolidBrush(Color.GhostWhite), rw_pB(0).X - Marker_rA.Width, rw_pB(0).Y - Marker_rA.Height)

                End If

            ElseIf (la_phase_courante.Groupe_Ponc2 = "3") Or (la_phase_courante.Groupe_Ponc2 = "-6") Then
                ' RB is computed from dmo2 here. Since sin(180 degrees) is about 0, it barely
                ' moves the rectangle, and Int(180/180) = 1 keeps it a dmos square at (x_repere,
                ' y_repere).
                angle_rad = Math.Atan(1 / Math.Sqrt(1 + dmo2 * dmo2))
                RB = Math.Tan(Math.PI / 4 - angle_rad / 2) * dmos
                temp_rect.X = x_repere - dmos * (1 - Int(angle_fin / 180)) 'dimension du cercle
                temp_rect.Y = y_repere + RB * Math.Sin(angle_debut * Math.PI / 180) - dmos * (1 - Int(angle_fin / 180)) 'dimension du cercle
                temp_rect.Width = dmos * (2 - Int(angle_fin / 180))
                temp_rect.Height = dmos * (2 - Int(angle_fin / 180))
                ' GDI+ measures angles clockwise from +x with y pointing down, so 240 to 360 is
                ' the 120 degree wedge above the centre that ends on the right-hand horizontal.
                la_g_im.DrawPie(PenAxes, temp_rect, 240, 120)

                Dim Marker_rA As System.Drawing.SizeF
                Marker_rA = la_g_im.MeasureString(angleA, FontMarque)
                la_g_im.DrawString(angleA, FontMarque, New SolidBrush(Color.GhostWhite), temp_rect.X + temp_rect.Width / 2 - Marker_rA.Width / 2, temp_rect.Y + temp_rect.Height / 2)
                la_g_im.DrawString(rA, FontMarque, New SolidBrush(Color.GhostWhite), temp_rect.X + temp_rect.Width - Marker_rA.Width / 2, temp_rect.Y + temp_rect.Height / 2)
                ' The cosine and negated sine of 120 degrees put hkl on the wedge's upper-left
                ' edge, the same direction as the pie's 240 degree start.
                la_g_im.DrawString(hkl, FontMarque, New SolidBrush(Color.GhostWhite), temp_rect.X + temp_rect.Width / 2 + temp_rect.Width / 2 * Math.Cos(120 * Math.PI / 180), temp_rect.Y + temp_rect.Height / 2 - Marker_rA.Height - temp_rect.Height / 2 * Math.Sin(120 * Math.PI / 180))
            Else

                ' Int(angle_fin / 180) is 1 only when angle_fin is 180, which gives a dmos-wide
                ' rectangle. For 90, 60, 45 or 30 it is 0, so the rectangle doubles to 2*dmos and
                ' shifts left by dmos, which puts the arc's centre at x = x_repere.
                angle_rad = Math.Atan(1 / Math.Sqrt(1 + dmo2 * dmo2))
                RB = Math.Tan(Math.PI / 4 - angle_rad / 2) * dmos
                temp_rect.X = x_repere - dmos * (1 - Int(angle_fin / 180)) 'dimension du cercle
                temp_rect.Y = y_repere + RB * Math.Sin(angle_debut * Math.PI / 180) - dmos * (1 - Int(angle_fin / 180)) 'dimension du cercle
                temp_rect.Width = dmos * (2 - Int(angle_fin / 180))
                temp_rect.Height = dmos * (2 - Int(angle_fin / 180))
                ' Starting at 360 - angle_debut and sweeping clockwise to 0 gives a wedge of
                ' angle_debut degrees above the right-hand horizontal. With 360 (groups 1 and m)
                ' the whole circle is drawn.
                la_g_im.DrawPie(PenAxes, temp_rect, 360 - angle_debut, angle_debut)

                Dim Marker_rA As System.Drawing.SizeF
                Marker_rA = la_g_im.MeasureString(angleA, FontMarque)
                la_g_im.DrawString(angleA, FontMarque, New SolidBrush(Color.GhostWhite), temp_rect.X + temp_rect.Width / 2 - Marker_rA.Width / 2, temp_rect.Y + temp_rect.Height / 2)
                la_g_im.DrawString(rA, FontMarque, New SolidBrush(Color.GhostWhite), temp_rect.X + temp_rect.Width - Marker_rA.Width / 2, temp_rect.Y + temp_rect.Height / 2)
                ' hkl is placed along the wedge's far edge at distance RB from the centre.
                la_g_im.DrawString(hkl, FontMarque, New SolidBrush(Color.GhostWhite), temp_rect.X + temp_rect.Width / 2 + RB * Math.Cos(angle_debut * Math.PI / 180), temp_rect.Y + temp_rect.Height / 2 - Marker_rA.Height - RB * Math.Sin(angle_debut * Math.PI / 180))

                ' For the half and full circles the far edge lies on the horizontal, so hkl is
                ' also written above the top centre.
                If (la_phase_courante.Groupe_Ponc2 = "-1") Or (la_phase_courante.Groupe_Ponc2 = "2") Or (la_phase_courante.Groupe_Ponc2 = "2/m") Then

                    la_g_im.DrawString(hkl, FontMarque, New SolidBrush(Color.GhostWhite), temp_rect.X + temp_rect.Width / 2 - Marker_rA.Width / 2, temp_rect.Y - Marker_rA.Height)

                End If

                If (la_phase_courante.Groupe_Ponc2 = "1") Or (la_phase_courante.Groupe_Ponc2 = "m") Then

                    la_g_im.DrawString(hkl, FontMarque, New SolidBrush(Color.GhostWhite), temp_rect.X + temp_rect.Width / 2 - Marker_rA.Width / 2, temp_rect.Y - Marker_rA.Height)

                End If


            End If

            ' bitim is not disposed because it becomes the box's background below.
            PenAxes.Dispose()
            PenAxesBlack.Dispose()
            BrushAngle.Dispose()
            Font_angles.Dispose()
            FontMarque.Dispose()
            la_g_im.Dispose()

            ' Each call assigns a freshly drawn bitmap, replacing the previous background.
            la_PicBox.BackgroundImage = bitim

        End If

    End Sub

End Class
