Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the unit cell of one orientation (Euler angles in radians, phase index from 0) as
    ''' seen on the map, centred at (posX, posY) in map units plus the offsets (offX, offY) in
    ''' pixels. Its size follows lataille (grain size) as for all grains in
    ''' drawunitcellallgrains, with the same frame convention, colours, transparency and line
    ''' width; the faces are painted from the farthest to the nearest.
    ''' </summary>
    Private Sub drawunitcell(ByVal phi1 As Single, ByVal phi As Single, ByVal phi2 As Single, ByVal laphase As Integer, ByVal posX As Single, ByVal posY As Single, ByVal lataille As Single, ByVal g As Graphics, ByVal offX As Single, ByVal offY As Single)
        If laphase < 0 OrElse PictureBox1.BackgroundImage Is Nothing Then Exit Sub
        Dim Xscale As Single
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            Xscale = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
        Else
            Xscale = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        End If
        Xscale = Xscale / lo_EBSD.stepX
        Dim r As Single = Math.Max(10, lataille * Xscale / (20 / NUD_size_unit_cell.Value))
        Dim ph As Structure_Phase = lo_EBSD.les_phases(laphase)

        ' vertices and faces of the cell, centred on the origin, in the crystal frame
        Dim v As New List(Of vecteur)
        Dim faces As New List(Of Integer())
        If ph.SystemCrist = "Hexagonal" Then
            Dim h As Single = ph.latt_c / ph.latt_a * r
            For Each z In {-h / 2, h / 2}
                For k = 0 To 5
                    Dim a As Double = Math.PI / 3 * k + If(RB_x_in_a.Checked, Math.PI / 6, 0)
                    v.Add(New vecteur With {.X = CSng(r * Math.Cos(a)), .Y = CSng(r * Math.Sin(a)), .Z = z})
                Next
            Next
            faces.Add({0, 1, 2, 3, 4, 5}) : faces.Add({6, 7, 8, 9, 10, 11})
            For k = 0 To 5
                faces.Add({k, (k + 1) Mod 6, (k + 1) Mod 6 + 6, k + 6})
            Next
        Else
            Dim ca As Double = Math.Cos(ph.latt_al * Math.PI / 180), cb As Double = Math.Cos(ph.latt_be * Math.PI / 180)
            Dim cg As Double = Math.Cos(ph.latt_ga * Math.PI / 180), sg As Double = Math.Sin(ph.latt_ga * Math.PI / 180)
            Dim cy As Double = (ca - cb * cg) / sg
            Dim f As Double = r / Math.Max(ph.latt_a, Math.Max(ph.Latt_b, ph.latt_c))
            Dim bx() As Double = {ph.latt_a * f, ph.Latt_b * f * cg, ph.latt_c * f * cb}
            Dim by() As Double = {0, ph.Latt_b * f * sg, ph.latt_c * f * cy}
            Dim bz() As Double = {0, 0, ph.latt_c * f * Math.Sqrt(Math.Max(0, 1 - cb * cb - cy * cy))}
            For n = 0 To 7
                Dim i As Integer = n And 1, j As Integer = (n >> 1) And 1, k As Integer = (n >> 2) And 1
                v.Add(New vecteur With {.X = CSng((i - 0.5) * bx(0) + (j - 0.5) * bx(1) + (k - 0.5) * bx(2)),
                                        .Y = CSng((i - 0.5) * by(0) + (j - 0.5) * by(1) + (k - 0.5) * by(2)),
                                        .Z = CSng((i - 0.5) * bz(0) + (j - 0.5) * bz(1) + (k - 0.5) * bz(2))})
            Next
            For Each fc In {New Integer() {0, 1, 3, 2}, New Integer() {4, 5, 7, 6}, New Integer() {0, 1, 5, 4}, New Integer() {2, 3, 7, 6}, New Integer() {0, 2, 6, 4}, New Integer() {1, 3, 7, 5}}
                faces.Add(fc)
            Next
        End If

        Dim repere(2, 2) As Single
        repere = EULER(phi1, phi, phi2)
        repere = rotate_repere_axe_angle(PI, "Y", repere)
        repere = rotate_repere_frame_user(repere)
        For n = 0 To v.Count - 1
            v(n) = RotVECT(repere, v(n))
        Next

        Dim P(v.Count - 1) As PointF
        For n = 0 To v.Count - 1
            P(n) = New PointF(v(n).X + posX * Xscale + offX + (lo_EBSD.stepX / 2) * Xscale, v(n).Y + posY * Xscale + offY + (lo_EBSD.stepX / 2) * Xscale)
        Next

        Dim transparence As Integer = System.Convert.ToInt32(255 * (1 - (NUD_unitcell_tranparent.Value / 100)))
        Dim epaisseur As Single = Math.Min(Xscale * lo_EBSD.stepX, 12)
        If RB_unitcell_thick_custom.Checked Then epaisseur = NUD_unitcell_line_thickness.Value
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Using crayon As New Pen(Color.FromArgb(transparence, btn_color_unitcell.BackColor), epaisseur),
              pinceau As New SolidBrush(Color.FromArgb(transparence, btn_color_unitcell_faces.BackColor))
            ' the vertices with the smallest Z are the hidden ones: farthest faces first
            For Each fc In faces.OrderBy(Function(f2) f2.Average(Function(n) v(n).Z))
                Dim pts = fc.Select(Function(n) P(n)).ToArray
                g.FillPolygon(pinceau, pts)
                g.DrawPolygon(crayon, pts)
            Next
        End Using
    End Sub

End Class
