' Converts a crystal plane's orientation into two tilt angles and draws the reachable tilt range
' on the pattern. Calculer_beta_alpha_ZA turns plane indices and three Euler angles into a rotated
' unit normal, then reads off its angle from the beam axis within the XZ plane and its angle out
' of that plane. trace_zones_limites_kikuchi draws a dashed lime outline around the pattern
' centre: a rectangle for double-tilt holders and a circle otherwise. The outline size comes from
' the maximum tilt controls and the microscope geometry.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Accord.Statistics.Filters
Imports Microsoft.SqlServer.Server
Imports NationalInstruments.Restricted

Partial Public Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns X = alpha and Y = beta, both in degrees and both within 0 to 90. p1, p0 and p2 are
    ''' passed to EULER in that order.
    ''' </summary>
    Public Function Calculer_beta_alpha_ZA(ph As Single, pk As Single, pl As Single, p1 As Single, p0 As Single, p2 As Single) As PointF
        Dim matEULER(2, 2) As Single
        Dim mat_crystal(2, 2) As Single
        Dim vect_normal As vecteur
        Dim vect_reflexion As vecteur

        Dim vect_r As vecteur

        Dim vnorme As Single
        Dim angle_mes_tilt_total As Single, angle_mes_zone_deg As Single

        Dim ph_mes, pk_mes, pl_mes As Single

        ' Only the direction of (h,k,l) matters. An all-zero index gives 0/0, which is NaN in
        ' Single arithmetic and spreads to both angles.
        vnorme = System.Math.Sqrt(ph * ph + pk * pk + pl * pl)
        ph = ph / vnorme
        pk = pk / vnorme
        pl = pl / vnorme


        matEULER = EULER(p1, p0, p2)
        Dim alpha_mes, beta_mes, dot_rn, dot_rr As Single
        Dim mat_tilt_ini(2, 2) As Single

        mat_tilt_ini = rot_tilt_ini()

        ' The initial tilt rotation is combined into the orientation matrix before the plane
        ' normal is transformed.
        matEULER = matmul(matEULER, mat_tilt_ini, 2)


        ' The first index varies across each sum, so the vector is multiplied by the transpose of
        ' the combined matrix.
        vect_normal.X = matEULER(0, 0) * ph + matEULER(1, 0) * pk + matEULER(2, 0) * pl
        vect_normal.Y = matEULER(0, 1) * ph + matEULER(1, 1) * pk + matEULER(2, 1) * pl
        vect_normal.Z = matEULER(0, 2) * ph + matEULER(1, 2) * pk + matEULER(2, 2) * pl


        Dim Xref, Yref, Zref As Single
        ' Components near zero are raised to a magnitude of 0.001 so the normalisations below
        ' never divide by zero. X is forced positive. Y and Z keep their sign, and Y or Z stays
        ' zero when exactly zero, because Sign(0) is 0.
        If System.Math.Abs(vect_normal.X) < 0.001 Then
            Xref = 0.001
        Else
            Xref = vect_normal.X
        End If
        If System.Math.Abs(vect_normal.Y) < 0.001 Then
            Yref = 0.001 * System.Math.Sign(vect_normal.Y)
        Else
            Yref = vect_normal.Y
        End If
        If System.Math.Abs(vect_normal.Z) < 0.001 Then
            Zref = 0.001 * System.Math.Sign(vect_normal.Z)
        Else
            Zref = vect_normal.Z
        End If
        vnorme = System.Math.Sqrt(Xref * Xref + Yref * Yref + Zref * Zref)
        vect_reflexion.X = Xref / vnorme
        vect_reflexion.Y = Yref / vnorme
        vect_reflexion.Z = Zref / vnorme


        ' Dropping Y projects the normal onto the XZ plane. Alpha and beta are measured against
        ' this projection.
        vect_r.X = Xref
        vect_r.Y = 0
        vect_r.Z = Zref

        vnorme = System.Math.Sqrt(vect_r.X * vect_r.X + vect_r.Y * vect_r.Y + vect_r.Z * vect_r.Z)
        vect_r.X = vect_r.X / vnorme
        vect_r.Y = vect_r.Y / vnorme
        vect_r.Z = vect_r.Z / vnorme

        Dim vap, vnp, vz As Single
        vap = 0
        vnp = 0
        vz = 1


        ' Against the beam axis (0,0,1) the dot product reduces to vect_r.Z. Clamping stops
        ' rounding just past 1 from making Acos return NaN.
        dot_rn = vap * vect_r.X + vnp * vect_r.Y + vz * vect_r.Z
        If System.Math.Abs(dot_rn) > 1 Then
            dot_rn = System.Math.Sign(dot_rn) * 1
        End If

        ' For a normal of (0.6,0,0.8), alpha is acos(0.8) = 36.87. For a normal of (0,0,1), X
        ' becomes 0.001 and alpha is about 0.057.
        alpha_mes = System.Math.Acos(System.Math.Abs(dot_rn)) * 180 / Math.PI
        If alpha_mes >= 90 Then
            alpha_mes = 180 - alpha_mes
        End If


        ' Beta is the angle between the normal and its XZ projection. For a normal of (0,0.6,0.8),
        ' beta is acos(0.8) = 36.87.
        dot_rr = vect_reflexion.X * vect_r.X + vect_reflexion.Y * vect_r.Y + vect_reflexion.Z * vect_r.Z
        If System.Math.Abs(dot_rr) > 1 Then
            dot_rr = System.Math.Sign(dot_rr) * 1
        End If
        beta_mes = System.Math.Acos(dot_rr) * 180 / Math.PI
        If beta_mes >= 90 Then
            beta_mes = 180 - beta_mes
        End If


        alpha_mes = alpha_mes
        beta_mes = beta_mes
        Return New PointF(alpha_mes, beta_mes)

    End Function

    ''' <summary>
    ''' Draws only when zone-axis or two-beam mode is selected.
    ''' </summary>
    Private Sub trace_zones_limites_kikuchi(g As Graphics)
        If RB_ZONES_AXIS.Checked = True Or RB_TWO_BEAMS.Checked = True Then
            Using le_pen As New Pen(Brushes.Lime, 2)
            le_pen.DashStyle = DashStyle.Dash

            Dim ANG_TILT_MAX As Single
            Dim tilt_dist_max_pixels_alpha As Single
            Dim col_alpha As Integer
            Dim tilt_dist_max_pixels_beta As Single
            Dim rect_zones As Rectangle

            col_alpha = 255 * (1 - NUD_zone_trans.Value / 100)

            If RB_Condition_Double_TILT.Checked = True Then
                Dim alpha As Single
                Dim beta As Single

                alpha = (NUD_max_alpha_tilt.Value) * Math.PI / 180
                beta = (NUD_max_beta_tilt.Value) * Math.PI / 180
                ' A tilt angle lands tan(angle) times the detector distance from the pattern
                ' centre. For 30 degrees and 500 pixels, that is about 289 pixels.
                tilt_dist_max_pixels_alpha = System.Math.Tan(alpha) * le_microscope.DD_pos_interface_pixels
                tilt_dist_max_pixels_beta = System.Math.Tan(beta) * le_microscope.DD_pos_interface_pixels

                ' The rectangle is centred on the pattern centre, and its Integer fields round
                ' each edge to whole pixels.
                rect_zones.X = (le_microscope.PCX_pos_interface_pixels - tilt_dist_max_pixels_alpha)
                rect_zones.Y = (le_microscope.PCY_pos_interface_pixels - tilt_dist_max_pixels_beta)
                rect_zones.Width = (2 * tilt_dist_max_pixels_alpha)
                rect_zones.Height = (2 * tilt_dist_max_pixels_beta)

                g.DrawRectangle(le_pen, rect_zones)

            Else
                ' Only the alpha limit is used here, so the circle's radius is tan(max alpha)
                ' times the detector distance.
                ANG_TILT_MAX = NUD_max_alpha_tilt.Value * Math.PI / 180
                tilt_dist_max_pixels_beta = System.Math.Tan(ANG_TILT_MAX) * le_microscope.DD_pos_interface_pixels
                Dim rect_zones_ellipse As Rectangle
                rect_zones_ellipse.X = (le_microscope.PCX_pos_interface_pixels - tilt_dist_max_pixels_beta)
                rect_zones_ellipse.Y = (le_microscope.PCY_pos_interface_pixels - tilt_dist_max_pixels_beta)
                rect_zones_ellipse.Width = (2 * tilt_dist_max_pixels_beta)
                rect_zones_ellipse.Height = (2 * tilt_dist_max_pixels_beta)
                g.DrawEllipse(le_pen, rect_zones_ellipse)

            End If
            End Using
        End If
    End Sub

End Class
