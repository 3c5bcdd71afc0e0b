' Keeps the microscope settings controls in step with each other and draws hover highlights and
' editable bands on the form's picture boxes. Choosing a voltage refills the camera-length and
' magnification lists from TEM(...).tensions and selects an entry in each; those selections set
' the sample–detector distance, beam rotation and magnification boxes. Beam tilt then turns that
' distance into the pattern-centre fractions NUD_PCX and NUD_PCY. Most value changes end in
' redraw_all, gated by the shared active_interface flag. Mouse moves over PB_Diff_Diag paint the
' plane under the cursor onto three picture boxes, tracked in planCourant and hoverOnBande, while
' PB_KIKU's Paint handler draws the Bands list in indexation mode.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports lumenera.Structs
Imports PureHDF.VOL.Native
Imports PureHDF.VOL.Native.H5P
Imports TensileTest
Imports lumenera

Imports System.Windows.Forms.DataVisualization.Charting
Imports PureHDF
Imports System.Management

Partial Public Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form

    ' ----- Modèles -----

    Private Sub Combo_tension_KV_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_tension_KV.SelectedIndexChanged
        Dim i_current_TEM As Integer = Combo_TEM.SelectedIndex
        Dim i_current_tension As Integer = Combo_tension_KV.SelectedIndex

        ' Beam_tension_V is multiplied by 1000 before it is shown, so the box receives the table
        ' value scaled up a thousandfold.
        NUD_tension_V.Value = CType(TEM(i_current_TEM).tensions(i_current_tension).Beam_tension_V * 1000, Decimal)
        Combo_camera_length.Items.Clear()

        For Each une_camera_lenght As cam_lenght In TEM(i_current_TEM).tensions(i_current_tension).Camera_Lenght
            Combo_camera_length.Items.Add(une_camera_lenght.displayed)
        Next

        ' Setting SelectedItem picks the fourth camera length, or the last one when fewer exist: 6
        ' entries select index 3, 2 entries select index 1. When the selection changes,
        ' Combo_camera_length_SelectedIndexChanged fills the distance and rotation boxes.
        Combo_camera_length.SelectedItem = Combo_camera_length.Items.Item(Math.Min(3, Combo_camera_length.Items.Count - 1))

        Combo_magnification.Items.Clear()
        For Each une_magnification As magnification In TEM(i_current_TEM).tensions(i_current_tension).Camera_Magnification
            Combo_magnification.Items.Add(une_magnification.displayed)
        Next
        ' Selecting the first magnification lets Combo_magnification_SelectedIndexChanged copy its
        ' effective value into NUD_Beam_Magnification.
        Combo_magnification.SelectedItem = Combo_magnification.Items.Item(0)
    End Sub

    Private Sub Combo_camera_length_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_camera_length.SelectedIndexChanged
        Dim i_current_TEM As Integer = Combo_TEM.SelectedIndex
        Dim i_current_tension As Integer = Combo_tension_KV.SelectedIndex
        Dim i_current_camera_length As Integer = Combo_camera_length.SelectedIndex

        ' The effective camera length is divided by the cosine of the detector tilt in degrees,
        ' which lengthens the distance as the detector tilts. Example: effective 100 mm at 60°
        ' gives 100 / 0.5 = 200 mm. NUD_Detector_Tilt_ValueChanged repeats this formula.
        NUD_Sample_Detector_mm.Value = CType(TEM(i_current_TEM).tensions(i_current_tension).Camera_Lenght(i_current_camera_length).effective / Math.Cos(CType(NUD_Detector_Tilt.Value, Double) * Math.PI / 180), Decimal)
        ' Beam rotation is stored as 90 minus the table rotation, so a rotation of 30 shows as 60.
        NUD_Beam_Rotation.Value = CType(90 - TEM(i_current_TEM).tensions(i_current_tension).Camera_Lenght(i_current_camera_length).rotation, Decimal)

    End Sub

    Private Sub Combo_magnification_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_magnification.SelectedIndexChanged
        Dim i_current_TEM As Integer = Combo_TEM.SelectedIndex
        Dim i_current_tension As Integer = Combo_tension_KV.SelectedIndex
        Dim i_current_camera_length As Integer = Combo_camera_length.SelectedIndex
        Dim i_current_magnification As Integer = Combo_magnification.SelectedIndex

        NUD_Beam_Magnification.Value = CType(TEM(i_current_TEM).tensions(i_current_tension).Camera_Magnification(i_current_magnification).effective, Decimal)
    End Sub

    Private Sub btn_load_kikuchi_Click(sender As Object, e As EventArgs) Handles btn_load_kikuchi.Click
        load_kiku()
    End Sub

    ''' <summary>
    ''' Lets the user pick an image file and makes it the Kikuchi background. On success the check
    ''' box is ticked and the load button turns green; on cancel or on any exception nothing else
    ''' changes.
    ''' </summary>
    Private Sub load_kiku()
        Using ofd As New OpenFileDialog()
            ofd.Title = "Ouvrir une image"
            ofd.Filter = "Images (*.png;*.jpg;*.jpeg;*.bmp;*.gif)|*.png;*.jpg;*.jpeg;*.bmp;*.gif|Tous les fichiers (*.*)|*.*"
            ofd.Multiselect = False
            ofd.RestoreDirectory = True

            If ofd.ShowDialog() = DialogResult.OK Then
                Try
                    Dim ancienne_image As Image = image_kiku
                    ' image_kiku is replaced only after Image.FromFile returns, so a file that
                    ' cannot be read leaves the previous image in place.
                    image_kiku = Image.FromFile(ofd.FileName)
                    PB_KIKU.BackgroundImageLayout = ImageLayout.Zoom
                    ' Ticking the box can raise CB_show_kikuchi_image_CheckedChanged; because
                    ' image_kiku is already set, that handler redraws instead of reopening the
                    ' dialog.
                    CB_show_kikuchi_image.Checked = True
                    redraw_all()
                    ' The old image is disposed after redraw_all, and only if PB_KIKU is no longer
                    ' showing it, so the picture box never keeps a disposed image.
                    If ancienne_image IsNot Nothing AndAlso PB_KIKU.BackgroundImage IsNot ancienne_image Then ancienne_image.Dispose()
                    btn_load_kikuchi.BackColor = Color.GreenYellow
                Catch ex As Exception
                End Try
            End If
        End Using
    End Sub

    Private Sub CB_show_kikuchi_image_CheckedChanged(sender As Object, e As EventArgs) Handles CB_show_kikuchi_image.CheckedChanged
        ' Ticking the box with no image loaded opens the file dialog. If the user cancels, the box
        ' stays ticked with no image.
        If CB_show_kikuchi_image.Checked = True Then
            If image_kiku IsNot Nothing Then
                redraw_all()
            Else
                load_kiku()
            End If

        Else
            redraw_all()
        End If
    End Sub
    ''' <summary>
    ''' This single handler serves both tilt boxes and both shift boxes. The pattern centre is
    ''' always recomputed, but the picture is redrawn only while active_interface is True.
    ''' </summary>
    Private Sub NUD_Beam_ShiftX_mrad_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Beam_TiltX_mrad.ValueChanged, NUD_Beam_ShiftX_mrad.ValueChanged, NUD_Beam_TiltY_mrad.ValueChanged, NUD_Beam_ShiftY_mrad.ValueChanged
        calcul_PC_frac()

        If active_interface = True Then
            redraw_all()
        End If
    End Sub

    ''' <summary>
    ''' Converts the beam tilt into a pattern-centre fraction of the detector size. Only the two
    ''' tilt values and the sample–detector distance enter the result. The small-angle offset in
    ''' millimetres, distance × tilt / 1000, is divided by the pixel size to give pixels. Example:
    ''' 200 mm × 5 mrad = 1 mm, at 0.05 mm per pixel this is 20 px, so on a 1000-px-wide detector
    ''' PCX = (500 − 20) / 1000 = 0.48. Zero tilt gives 0.5 on both axes.
    ''' </summary>
    Private Sub calcul_PC_frac()
        Try
            Dim pcx_px, pcy_px As Single
            pcx_px = NUD_Sample_Detector_mm.Value * NUD_Beam_TiltX_mrad.Value / 1000 / le_microscope.Detector_taille_du_pixels_mm
            pcy_px = NUD_Sample_Detector_mm.Value * NUD_Beam_TiltY_mrad.Value / 1000 / le_microscope.Detector_taille_du_pixels_mm

            'Combien de pixel on a décalé le PC par rapport au centre
            NUD_PCX.Value = CType((le_microscope.Detector_Width_Resolution_pixels / 2 - pcx_px) / le_microscope.Detector_Width_Resolution_pixels, Decimal)
            ' An exception here is swallowed and leaves the remaining values unchanged. One cause
            ' is a result outside a NumericUpDown's Minimum–Maximum.
            NUD_PCY.Value = CType((le_microscope.Detector_Height_Resolution_pixels / 2 - pcy_px) / le_microscope.Detector_Height_Resolution_pixels, Decimal)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub NUD_Detector_Tilt_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Detector_Tilt.ValueChanged
        Try
            Dim i_current_TEM As Integer = Combo_TEM.SelectedIndex
            Dim i_current_tension As Integer = Combo_tension_KV.SelectedIndex
            Dim i_current_camera_length As Integer = Combo_camera_length.SelectedIndex

            ' This uses the same division by cos(tilt) as the camera-length handler. Any failure,
            ' such as a lookup with no selection yet, is caught below, so the distance and the
            ' drawing stay as they were.
            NUD_Sample_Detector_mm.Value = CType(TEM(i_current_TEM).tensions(i_current_tension).Camera_Lenght(i_current_camera_length).effective / Math.Cos(CType(NUD_Detector_Tilt.Value, Double) * Math.PI / 180), Decimal)


            If active_interface = True Then
                redraw_all()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub NUD_Foil_Thickness_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Foil_Thickness.ValueChanged

        If active_interface = True Then
            redraw_all()
        End If

    End Sub

    Private Sub PB_Diff_Diag_MouseMove(sender As Object, e As MouseEventArgs) Handles PB_Diff_Diag.MouseMove
        Dim trouvé As Boolean = False
        Dim p As Point = New Point(e.X, e.Y)
        Dim tolerance As Integer = 5
        ' Every plane is tested. A highlight left by another plane on the last move is wiped once,
        ' before the first match. If several spots match, the last one sets planCourant and the
        ' Bragg angle.
        For Each unplan As un_plan In les_plans
            ' A spot counts as hit when the cursor lies strictly within 5 px of it on both axes, a
            ' square test rather than a circular one. The non-short-circuit And/Or evaluate every
            ' comparison.
            If (Math.Abs(p.X - unplan.spot1.X) < tolerance And Math.Abs(p.Y - unplan.spot1.Y) < tolerance) Or
               (Math.Abs(p.X - unplan.spot2.X) < tolerance And Math.Abs(p.Y - unplan.spot2.Y) < tolerance) Then
                If hoverOnBande And Not trouvé And Not unplan.Equals(planCourant) Then PB_FDP.Refresh() : PB_KIKU.Refresh() : PB_Diff_Diag.Refresh()
                trouvé = True
                ' Highlights go through CreateGraphics rather than the Paint events, so they last
                ' only until the next Refresh or repaint of that box.
                Dim gr_kikuchi As Graphics = PB_KIKU.CreateGraphics
                Dim gr_fdp As Graphics = PB_FDP.CreateGraphics
                Dim gr_diff_diag As Graphics = PB_Diff_Diag.CreateGraphics

                highlight_bande(gr_kikuchi, unplan)

                highlight_spot(gr_diff_diag, unplan)

                highlight_PF(gr_fdp, unplan)
                gr_kikuchi.Dispose()
                gr_fdp.Dispose()
                gr_diff_diag.Dispose()

                planCourant = unplan
                hoverOnBande = True
                ' The Bragg angle is always computed with the first phase's lattice parameters and
                ' the microscope wavelength, whichever phase the plane came from.
                bragg = BraggAngle(unplan.h_int, unplan.k_int, unplan.l_int, les_phases(0).latt_a, les_phases(0).Latt_b, les_phases(0).latt_c, les_phases(0).latt_al, les_phases(0).latt_be, les_phases(0).latt_ga, le_microscope.Beam_lambda_nm, les_phases(0).SystemCrist)
                lbl_braggg.Text = Math.Round(bragg, 2).ToString & "°"
            End If
        Next
        ' The Refresh calls run only on the first move that hits no plane after a hover, not on
        ' every mouse move.
        If hoverOnBande = True And trouvé = False Then
            lbl_braggg.Text = "-"
            PB_FDP.Refresh()
            PB_KIKU.Refresh()
            PB_Diff_Diag.Refresh()
            hoverOnBande = False
            planCourant = Nothing
        End If


    End Sub


    ''' <summary>
    ''' Draws the plane's line from pt1 to pt2 in the plane's own colour, 2 px wide, on the given
    ''' surface.
    ''' </summary>
    Private Sub highlight_bande(ByVal legraph As Graphics, ByVal p As un_plan)

        Dim opacity As Integer = 255 * (100 - NUD_band_transparency.Value) / 100

        Dim myColor As Color = p.couleur
        Dim linewidth As Single = 2
        Using myPen As New Pen(myColor, linewidth)
            legraph.DrawLine(myPen, p.pt1, p.pt2)
        End Using

    End Sub
    ''' <summary>
    ''' Each spot gets a 22-px GhostWhite halo at alpha 96, then a 14-px disc in the plane colour,
    ''' both centred on the spot. Example: a spot at (100, 50) gives a halo in (89, 39, 22, 22) and
    ''' a disc in (93, 43, 14, 14).
    ''' </summary>
    Private Sub highlight_spot(ByVal legraph As Graphics, ByVal p As un_plan)

        Dim myBrush As New SolidBrush(p.couleur)
        Dim myBrushGOST As New SolidBrush(Color.FromArgb(96, Color.GhostWhite))
        Dim taille As Single = 14
        Dim tailleh As Single = taille + 8
        Dim myRect As RectangleF
        Dim myRect2 As RectangleF

        ' A spot with X or Y at zero or below is skipped. The two spots are tested independently
        ' of each other.
        If p.spot1.X > 0 And p.spot1.Y > 0 Then
            myRect2 = New RectangleF((p.spot1.X - tailleh / 2), (p.spot1.Y - tailleh / 2), tailleh, tailleh)
            legraph.FillEllipse(myBrushGOST, myRect2)
            myRect = New RectangleF((p.spot1.X - taille / 2), (p.spot1.Y - taille / 2), taille, taille)
            legraph.FillEllipse(myBrush, myRect)
        End If

        If p.spot2.X > 0 And p.spot2.Y > 0 Then
            myRect2 = New RectangleF((p.spot2.X - tailleh / 2), (p.spot2.Y - tailleh / 2), tailleh, tailleh)
            legraph.FillEllipse(myBrushGOST, myRect2)
            myRect = New RectangleF((p.spot2.X - taille / 2), (p.spot2.Y - taille / 2), taille, taille)
            legraph.FillEllipse(myBrush, myRect)
        End If
        myBrush.Dispose()
        myBrushGOST.Dispose()


    End Sub

    Private Sub highlight_PF(ByVal legraph As Graphics, ByVal p As un_plan)
        Dim myBrushGOST As New SolidBrush(Color.FromArgb(96, Color.GhostWhite))
        Dim myBrush As New SolidBrush(p.couleur)
        Dim taille As Single = 14
        Dim tailleh As Single = taille + 8
        Dim myRect As RectangleF
        Dim myRect2 As RectangleF

        ' Unlike highlight_spot, the symmetric point PF_ptsym is drawn only when PF_pt1 itself
        ' passes the positive-coordinate test.
        If p.PF_pt1.X > 0 And p.PF_pt1.Y > 0 Then
            myRect2 = New RectangleF((p.PF_pt1.X - tailleh / 2), (p.PF_pt1.Y - tailleh / 2), tailleh, tailleh)
            legraph.FillEllipse(myBrushGOST, myRect2)
            myRect = New RectangleF((p.PF_pt1.X - taille / 2), (p.PF_pt1.Y - taille / 2), taille, taille)
            legraph.FillEllipse(myBrush, myRect)
            If p.PF_ptsym.X > 0 And p.PF_ptsym.Y > 0 Then
                myRect2 = New RectangleF((p.PF_ptsym.X - tailleh / 2), (p.PF_ptsym.Y - tailleh / 2), tailleh, tailleh)
                legraph.FillEllipse(myBrushGOST, myRect2)
                myRect = New RectangleF((p.PF_ptsym.X - taille / 2), (p.PF_ptsym.Y - taille / 2), taille, taille)
                legraph.FillEllipse(myBrush, myRect)
            End If

        End If
        myBrush.Dispose()
        myBrushGOST.Dispose()

    End Sub

    ''' <summary>
    ''' Marks the PF points of every plane in les_plans that shares p's lafamille. All of them are
    ''' drawn in p's colour, using the same halo-and-disc shape and positive-coordinate tests as
    ''' highlight_PF.
    ''' </summary>
    Private Sub highlight_PF_family(ByVal legraph As Graphics, ByVal p As un_plan)
        Dim myBrushGOST As New SolidBrush(Color.FromArgb(96, Color.GhostWhite))
        Dim myBrush As New SolidBrush(p.couleur)
        Dim taille As Single = 14
        Dim tailleh As Single = taille + 8
        Dim myRect As RectangleF
        Dim myRect2 As RectangleF
        For Each unplan As un_plan In les_plans

            If unplan.lafamille = p.lafamille Then
                If unplan.PF_pt1.X > 0 And unplan.PF_pt1.Y > 0 Then
                    myRect2 = New RectangleF((unplan.PF_pt1.X - tailleh / 2), (unplan.PF_pt1.Y - tailleh / 2), tailleh, tailleh)
                    legraph.FillEllipse(myBrushGOST, myRect2)
                    myRect = New RectangleF((unplan.PF_pt1.X - taille / 2), (unplan.PF_pt1.Y - taille / 2), taille, taille)
                    legraph.FillEllipse(myBrush, myRect)
                    If unplan.PF_ptsym.X > 0 And unplan.PF_ptsym.Y > 0 Then
                        myRect2 = New RectangleF((unplan.PF_ptsym.X - tailleh / 2), (unplan.PF_ptsym.Y - tailleh / 2), tailleh, tailleh)
                        legraph.FillEllipse(myBrushGOST, myRect2)
                        myRect = New RectangleF((unplan.PF_ptsym.X - taille / 2), (unplan.PF_ptsym.Y - taille / 2), taille, taille)
                        legraph.FillEllipse(myBrush, myRect)
                    End If
                End If
            End If
        Next
        myBrush.Dispose()
        myBrushGOST.Dispose()

    End Sub

    Private Sub btn_unselect_all_plan_Click(sender As Object, e As EventArgs) Handles btn_unselect_all_plan.Click
        ' active_interface is cleared during the loop so that handlers testing it skip redrawing
        ' on each uncheck. A single redraw_all follows once every item is cleared.
        active_interface = False

        For Each myItem As ListViewItem In ListView_reflectors.Items
            myItem.Checked = False
            myItem.ForeColor = Color.GhostWhite
        Next

        active_interface = True

        redraw_all()
    End Sub

    Private Sub PB_KIKU_MouseUp(sender As Object, e As MouseEventArgs) Handles PB_KIKU.MouseUp
        If RB_Indexation.Checked = True Then
            ' Releasing the mouse ends only the three drag modes and drops ActiveBand. Any other
            ' mode survives the button release.
            If Mode = EditMode.MoveP1 OrElse Mode = EditMode.MoveP2 OrElse Mode = EditMode.MoveWidth Then
                Mode = EditMode.None
                ActiveBand = Nothing
            End If
        End If
    End Sub


    ''' <summary>
    ''' This handler draws only in indexation mode. Each band in Bands is drawn, with SelectedBand
    ''' highlighted. The indexation button is enabled only while at least one band exists, so the
    ''' count and button state refresh on every repaint of PB_KIKU.
    ''' </summary>
    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs) Handles PB_KIKU.Paint
        If RB_Indexation.Checked = True Then
            Dim g As Graphics = e.Graphics
            g.SmoothingMode = SmoothingMode.AntiAlias

            For Each b In Bands
                DrawBand(g, b, b Is SelectedBand)
            Next
            lbl_bands_drawn.Text = Bands.Count
            If Bands.Count > 0 Then
                btn_indexation.BackColor = Color.GreenYellow
                btn_indexation.Enabled = True
            Else
                btn_indexation.BackColor = Color.OrangeRed
                btn_indexation.Enabled = False
            End If
        End If
    End Sub

    ' --- Dessin des poignées ---
    Public Sub DrawHandle(g As Graphics, p As PointF)
        ' The handle is a 10-px OrangeRed disc centred on p.
        Dim size As Single = 10
        g.FillEllipse(Brushes.OrangeRed, p.X - size / 2, p.Y - size / 2, size, size)
    End Sub

    Public Sub DrawHandleWidth(g As Graphics, p1 As PointF, p2 As PointF)
        Dim size As Single = 10
        ' The width handle is a 10-px square outline at p1 plus a line from p1 to p2, both 2 px
        ' wide.
        Using handlePen As New Pen(Color.OrangeRed, 2)
            g.DrawRectangle(handlePen, p1.X - size / 2, p1.Y - size / 2, size, size)
            g.DrawLine(handlePen, p1.X, p1.Y, p2.X, p2.Y)
        End Using
    End Sub

    Public Sub DrawHandleMiddleline(g As Graphics, lepen As Pen, p1 As PointF, p2 As PointF)

        ' The dash style is set on the caller's pen, so the pen stays dash-dot after the call.
        ' DrawBand passes a pen it creates just for this and then disposes.
        lepen.DashStyle = Drawing2D.DashStyle.DashDot

        g.DrawLine(lepen, p1.X, p1.Y, p2.X, p2.Y)
    End Sub

    ''' <summary>
    ''' The normal (−sin, cos) has unit length, so the returned point lies exactly Width from the
    ''' P1–P2 midpoint. Example: angle 0, P1 (0,0), P2 (100,0), Width 20 gives (50, 20). This
    ''' matches ptD in DrawBand.
    ''' </summary>
    Public Function GetWidthHandle(b As Band) As PointF
        ' Perpendiculaire à l'axe, décalée de Width
        Dim cosA As Single = CSng(Math.Cos(b.AngleRad))
        Dim sinA As Single = CSng(Math.Sin(b.AngleRad))
        ' Perpendiculaire unitaire
        Dim nx As Single = -sinA
        Dim ny As Single = cosA

        Dim midX As Single = (b.P1.X + b.P2.X) / 2
        Dim midY As Single = (b.P1.Y + b.P2.Y) / 2

        Return New PointF(midX + nx * b.Width, midY + ny * b.Width)
    End Function

    ' --- Distance point ↔ point ---
    Public Function Distance(a As PointF, b As PointF) As Single
        Return CSng(Math.Sqrt((a.X - b.X) ^ 2 + (a.Y - b.Y) ^ 2))
    End Function

    ''' <summary>
    ''' DrawBand and GetWidthHandle read AngleRad rather than the P1→P2 direction. This must
    ''' therefore be called after P1 or P2 moves, or the band keeps its old angle.
    ''' </summary>
    Public Sub UpdateBandAngle(b As Band)
        b.AngleRad = ComputeBandAngleRad(b.P1, b.P2)
    End Sub

    ''' <summary>
    ''' The band is a strip from a base line through the P1–P2 midpoint, along AngleRad, to a
    ''' parallel line offset by Width along the normal. It is extended 2 × max(box width, box
    ''' height) on each side so it spans the whole box.
    ''' </summary>
    Public Sub DrawBand(g As Graphics, bi As Band, isSelected As Boolean)
        ' Directions
        Dim ux As Single = CSng(Math.Cos(bi.AngleRad))
        Dim uy As Single = CSng(Math.Sin(bi.AngleRad))
        Dim nx As Single = -uy
        Dim ny As Single = ux

        ' Prolonger la bande sur tout l’écran
        Dim longExt As Single = Math.Max(Me.PB_KIKU.Width, Me.PB_KIKU.Height) * 2
        Dim centerX As Single = (bi.P1.X + bi.P2.X) / 2
        Dim centerY As Single = (bi.P1.Y + bi.P2.Y) / 2

        Dim leftBase As New PointF(centerX - ux * longExt, centerY - uy * longExt)
        Dim rightBase As New PointF(centerX + ux * longExt, centerY + uy * longExt)
        Dim leftTop As New PointF(leftBase.X + nx * bi.Width, leftBase.Y + ny * bi.Width)
        Dim rightTop As New PointF(rightBase.X + nx * bi.Width, rightBase.Y + ny * bi.Width)

        Dim pts() As PointF = {leftBase, rightBase, rightTop, leftTop}

        ' P1N and P2N are P1 and P2 moved half the width along the normal, onto the dash-dot
        ' middle line. They are stored on the band only when it is painted.
        bi.P1N = New PointF(bi.P1.X + nx * bi.Width / 2, bi.P1.Y + ny * bi.Width / 2)
        bi.P2N = New PointF(bi.P2.X + nx * bi.Width / 2, bi.P2.Y + ny * bi.Width / 2)


        ' The fill uses alpha 80 so the Kikuchi image stays visible under the band. Green-yellow
        ' marks the selected band and dodger blue the others.
        Using brush As New SolidBrush(Color.FromArgb(80, If(isSelected, Color.GreenYellow, Color.DodgerBlue)))
            g.FillPolygon(brush, pts)
        End Using
        Using pen As New Pen(If(isSelected, Color.GreenYellow, Color.DodgerBlue), 2)
            g.DrawPolygon(pen, pts)
        End Using

        ' Poignées P1/P2
        DrawHandle(g, bi.P1)
        DrawHandle(g, bi.P2)

        ' The middle line runs Width/2 along the normal from the base line. With the example above
        ' it lies at y = 160.
        Dim pmpu As New PointF(leftBase.X + nx * bi.Width / 2, leftBase.Y + ny * bi.Width / 2)
        Dim pmpd As New PointF(rightBase.X + nx * bi.Width / 2, rightBase.Y + ny * bi.Width / 2)
        Using midpen As New Pen(If(isSelected, Color.GreenYellow, Color.DodgerBlue), 2)
            DrawHandleMiddleline(g, midpen, pmpu, pmpd)
        End Using

        ' Poignée largeur
        Dim ptD As New PointF(centerX + nx * bi.Width, centerY + ny * bi.Width)
        Dim ptC As New PointF(centerX, centerY)

        DrawHandleWidth(g, ptD, ptC)

    End Sub

End Class
