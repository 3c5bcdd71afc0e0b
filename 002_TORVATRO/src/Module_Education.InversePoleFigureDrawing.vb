' Draws one or two orientation markers onto a fresh bitmap laid out as an inverse pole figure,
' then shows it in the given picture box. The point group in la_phase_courante.Groupe_Ponc2 sets
' the size and position of the drawing square and, later, how polar coordinates become pixels. The
' Euler angle triplet is turned into a rotation matrix and transformed by two fixed reference
' rotations and the shared frame matrix mat_rot_frame. That matrix rotates (h,k,l) into a unit
' vector, which projection_IPF_couleur_NEW maps to a colour and (rho, theta) using the symmetry
' rows of LesMatSyms(0). Form controls can add a second marker, built either from a rotation axis
' and angle applied to a base orientation or from a second angle triplet.
Imports System.Drawing.Bitmap
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Statistics.Analysis
Partial Public Class Module_Education
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Angles arrive in degrees. The phase data is read from the form field la_phase_courante, and
    ''' options come from radio buttons, check boxes and numeric controls on the form.
    ''' </summary>
    Public Sub draw_IPF(ByVal lf1 As Single, ByVal lf0 As Single, ByVal lf2 As Single, ByVal lp As Structure_Phase, ByVal le_h As Integer, ByVal le_k As Integer, ByVal le_l As Integer, ByVal la_PicBox As PictureBox)

        ' With Spatial_Grp = 0 the method returns before creating anything, so the picture box
        ' keeps whatever image it already had.
        If la_phase_courante.Spatial_Grp = 0 Then Exit Sub

        ' A new bitmap is made on every call, sized to the box. It replaces the box's image at the
        ' end, so only the markers drawn here appear in it.
        Dim bmp As New Bitmap(la_PicBox.Width, la_PicBox.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim grph As Drawing.Graphics = Drawing.Graphics.FromImage(bmp)

        ' Conversion to radians changes only the local copies, because the parameters are ByVal.
        lf1 = lf1 * Math.PI / 180
        lf0 = lf0 * Math.PI / 180
        lf2 = lf2 * Math.PI / 180

        Dim Xc As Single, Yc As Single, r1 As Single, r2 As Single, r3 As Single, Delta_X As Single
        Dim delta_pix As Single = 10
        Dim lratio As Single
        ' Both offsets stay 0 unless a cubic case assigns them in the Select below.
        Dim Delta_X_100 As Single = 0
        Dim Delta_Y_100 As Single = 0

        ' Default layout, kept when Groupe_Ponc2 matches no case: a square of side r1 with a 10 px
        ' margin, pushed to the right edge. For a 300x200 box, r1 = 180, r2 = 90, Xc = 200, Yc =
        ' 100.
        r1 = la_PicBox.Height - 2 * delta_pix
        r2 = r1 / 2
        Xc = la_PicBox.Width - r2 - delta_pix
        Yc = la_PicBox.Height / 2

        Dim police As New Font("Arial", 9, Drawing.FontStyle.Bold)

        ' Each case sets r1 (side of the drawing square), r2 (half of it) and the square's centre
        ' (Xc, Yc). The cases must stay in step with the three later Selects that turn rho and
        ' theta into pixels.
        Select Case la_phase_courante.Groupe_Ponc2

            Case "1", "m"

                ' Centred layout. For a 300x200 box, r1 = 175, r2 = 87.5 and the centre is (150,
                ' 100).
                r1 = CSng(la_PicBox.Height - 2.5 * delta_pix)
                r2 = r1 / 2
                Xc = CSng(la_PicBox.Width / 2)
                Yc = CSng(la_PicBox.Height / 2)

            Case "-1", "2", "2/m"

                r1 = CSng(la_PicBox.Height - 2.5 * delta_pix)
                r2 = r1 / 2
                Xc = CSng(la_PicBox.Width / 2)
                Yc = CSng(la_PicBox.Height / 2)

            Case "222", "mm2", "mmm"

                ' A 60 px allowance, with the square's right and bottom edges 15 px in from the
                ' box edges. For a 300x200 box, r1 = 140, r2 = 70, Xc = 215, Yc = 115.
                r1 = Math.Min(la_PicBox.Width, la_PicBox.Height) - 6 * delta_pix
                r2 = r1 / 2
                Xc = CSng(la_PicBox.Width - r2 - 1.5 * delta_pix)
                Yc = CSng(la_PicBox.Height - r2 - 1.5 * delta_pix)

            Case "4", "-4", "4/m"

                r1 = Math.Min(la_PicBox.Width, la_PicBox.Height) - 6 * delta_pix
                r2 = r1 / 2
                Xc = CSng(la_PicBox.Width - r2 - 1.5 * delta_pix)
                Yc = CSng(la_PicBox.Height - r2 - 1.5 * delta_pix)

            Case "422", "4mm", "-42m", "4/mmm"

                r1 = Math.Min(la_PicBox.Width, la_PicBox.Height) - 6 * delta_pix
                r2 = r1 / 2
                Xc = CSng(la_PicBox.Width - r2 - 1.5 * delta_pix)
                Yc = CSng(la_PicBox.Height - r2 - 1.5 * delta_pix)

            Case "3", "-6"

                ' The side equals the full box width. Yc is measured up from the bottom edge, and
                ' Delta_Y_100 is still 0 here.
                r1 = la_PicBox.Width
                r2 = r1 / 2
                Xc = CSng(la_PicBox.Width / 2 - 3 * delta_pix)
                Yc = la_PicBox.Height - 6 * delta_pix - Delta_Y_100

            Case "-3", "6", "6/m"

                r1 = Math.Min(la_PicBox.Width, la_PicBox.Height) - 6 * delta_pix
                r2 = r1 / 2
                Xc = CSng(la_PicBox.Width - r2 - 1.5 * delta_pix)
                Yc = CSng(la_PicBox.Height - r2 - 1.5 * delta_pix)

            Case "32", "3m", "-6m2"

                r1 = Math.Min(la_PicBox.Width, la_PicBox.Height) - 6 * delta_pix
                r2 = r1 / 2
                Xc = CSng(la_PicBox.Width - r2 - 1.5 * delta_pix)
                Yc = CSng(la_PicBox.Height - r2 - 1.5 * delta_pix)

            Case "-3m", "622", "6mm", "6/mmm"

                If RB_x_in_a.Checked Then

                End If

                ' Delta_X_100 and Delta_Y_100 are still 0 in this case, so the centre depends only
                ' on the box size.
                r1 = la_PicBox.Width - 6 * delta_pix
                r2 = r1 / 2
                Xc = la_PicBox.Width - r2 - 3 * delta_pix - Delta_X_100
                Yc = la_PicBox.Height - 3 * delta_pix - Delta_Y_100

            Case "23", "m3"

                lratio = 0.8!
                ' r2 still holds the default half-side computed before the Select, because r2 is
                ' reassigned only on the lines below. For a 300x200 box, Delta_X_100 = 45.
                Delta_X_100 = r2 / 2
                Delta_Y_100 = 0
                r1 = Math.Min(la_PicBox.Width, la_PicBox.Height) - 2 * delta_pix
                r2 = r1 / 2
                ' For a 300x200 box, r1 = 180, r2 = 90, Xc = 220 and Yc = 120, so X_square = 130.
                Xc = la_PicBox.Width - r2 + delta_pix
                Yc = la_PicBox.Height - r2 + delta_pix

            Case "432", "-43m", "m3m"

                lratio = 1
                Delta_X_100 = r2 / 2
                Delta_Y_100 = 0
                r1 = Math.Min(la_PicBox.Width, la_PicBox.Height) - 2 * delta_pix
                r2 = r1 / 2
                Xc = la_PicBox.Width - r2 + delta_pix
                Yc = la_PicBox.Height - r2 + delta_pix

        End Select

        Dim xy_square(2 * 50) As Point

        'axes
        Dim li_ax1 As New Pen(Color.Black, 2)
        Dim li_ax2 As New Pen(Color.GhostWhite, 2)

        Dim X_square, Y_square, X2_square, Y2_square As Single
        ' (X_square, Y_square) is the top-left corner of the square of side r1 centred on (Xc,
        ' Yc).
        X_square = Xc - r2
        Y_square = Yc - r2
        ' This holds the y coordinate of the square's bottom edge, and the tetragonal and trigonal
        ' pixel formulas use it as a y value.
        X2_square = Y_square + r1

        Dim CarreRect As New Drawing.Rectangle
        CarreRect.X = CInt(X_square)
        CarreRect.Y = CInt(Y_square)
        CarreRect.Width = CInt(r1)
        CarreRect.Height = CInt(r1)

        Dim lco As New Pen(Drawing.Color.FromArgb(96, Color.GhostWhite.R, Color.GhostWhite.G, Color.GhostWhite.B), 1)

        Dim lonx_a() As Double
        Dim lony_a() As Double
        Dim lonz_a() As Double
        Dim lonx_c() As Double
        Dim lony_c() As Double
        Dim lonz_c() As Double
        Dim lonx_b() As Double
        Dim lony_b() As Double
        Dim lonz_b() As Double

        ' Each array has 25 slots (0..24), filled one per symmetry row. More than 25 rows in
        ' LesMatSyms(0) would throw IndexOutOfRangeException, and unused slots stay 0.
        ReDim lonx_a(24)
        ReDim lony_a(24)
        ReDim lonz_a(24)
        ReDim lonx_c(24)
        ReDim lony_c(24)
        ReDim lonz_c(24)
        ReDim lonx_b(24)
        ReDim lony_b(24)
        ReDim lonz_b(24)

        For i = 0 To la_phase_courante.LesMatSyms(0).Rows.Count - 1 Step 1

            ' Columns 0-2 go to the _a arrays, 3-5 to the _c arrays and 6-8 to the _b arrays. The
            ' same argument order must be kept in every call to projection_IPF_couleur_NEW.
            lonx_a(i) = CDbl(la_phase_courante.LesMatSyms(0).Rows(i).Item(0))
            lony_a(i) = CDbl(la_phase_courante.LesMatSyms(0).Rows(i).Item(1))
            lonz_a(i) = CDbl(la_phase_courante.LesMatSyms(0).Rows(i).Item(2))
            lonx_c(i) = CDbl(la_phase_courante.LesMatSyms(0).Rows(i).Item(3))
            lony_c(i) = CDbl(la_phase_courante.LesMatSyms(0).Rows(i).Item(4))
            lonz_c(i) = CDbl(la_phase_courante.LesMatSyms(0).Rows(i).Item(5))
            lonx_b(i) = CDbl(la_phase_courante.LesMatSyms(0).Rows(i).Item(6))
            lony_b(i) = CDbl(la_phase_courante.LesMatSyms(0).Rows(i).Item(7))
            lonz_b(i) = CDbl(la_phase_courante.LesMatSyms(0).Rows(i).Item(8))

        Next

        ' In the hexagonal system with the y-in-a option, the third angle gets an extra 60 degrees
        ' (π/3, already in radians). The same adjustment is repeated for each second-orientation
        ' path.
        If RB_y_in_a.Checked And la_phase_courante.SystemCrist = "Hexagonal" Then

            lf2 = lf2 + Math.PI / 3

        End If


        Dim a_x() As Single

        Dim lmat As Single(,)
        ReDim lmat(2, 2)
        ' The 3x3 matrix from EULER replaces the array allocated by the ReDim just above.
        lmat = Public_Functions.EULER(lf1, lf0, lf2)

        Dim lmat_new As Single(,)

        Dim lmat_ref As Single(,)
        ReDim lmat_ref(2, 2)

        Dim lmat_prod As Array
        Dim lmat_new_frame As Array

        'rotation de phi1= -90 dans le sens trigo
        Dim lf1_new As Single = -Math.PI / 2
        Dim lf0_new As Single = 0
        Dim lf2_new As Single = 0

        ' lmat_ref is built from the angles (-90°, 0, 0) and passed through clean_mat_rot with a
        ' 1e-6 tolerance. lmat_new = transpose(lmat_ref) · (lmat · lmat_ref) is a change of basis
        ' of the orientation matrix, and the multiplication order matters.
        lmat_ref = Public_Functions.mat1D_to_mat2D(Public_Functions.clean_mat_rot(Public_Functions.EULER1D(lf1_new, lf0_new, lf2_new), 0.000001!))
        lmat_prod = Public_Functions.matmul(lmat, lmat_ref, 2)
        lmat_new = Public_Functions.matmul(Public_Functions.mattrans(lmat_ref, 2), lmat_prod, 2)

        'rotation de -180 degrés autour de ND = z
        lf1_new = 0
        lf0_new = Math.PI
        lf2_new = 0

        ' The second change of basis starts from the result of the first, so the two reference
        ' rotations are composed in this order.
        lmat_ref = Public_Functions.mat1D_to_mat2D(Public_Functions.clean_mat_rot(Public_Functions.EULER1D(lf1_new, lf0_new, lf2_new), 0.000001!))
        lmat_prod = Public_Functions.matmul(lmat_new, lmat_ref, 2)
        lmat_new = Public_Functions.matmul(Public_Functions.mattrans(lmat_ref, 2), lmat_prod, 2)

        Dim lmat_frame As Single(,)
        ReDim lmat_frame(2, 2)
        ' mat_rot_frame is a nine-element matrix shared by the form and unpacked to 3x3 here.
        lmat_frame = Public_Functions.mat1D_to_mat2D(mat_rot_frame)

        lmat_new_frame = Public_Functions.matmul(lmat_new, lmat_frame, 2)

        ' a_x = transpose(F) · (M · F) flattened. a_x(0..2) is read as the row giving x, a_x(3..5)
        ' as y and a_x(6..8) as z.
        a_x = Public_Functions.mat2D_to_mat1D(Public_Functions.matmul(Public_Functions.mattrans(lmat_frame, 2), lmat_new_frame, 2))



        Dim ldirx As Single
        Dim lany As Single
        Dim ldirz As Single

        ' Each component is a dot product of one matrix row with (h, k, l).
        ldirx = a_x(0) * le_h + a_x(1) * le_k + a_x(2) * le_l
        lany = a_x(3) * le_h + a_x(4) * le_k + a_x(5) * le_l
        ldirz = a_x(6) * le_h + a_x(7) * le_k + a_x(8) * le_l

        Dim lmodule As Single

        ' a_x is a product of rotation matrices, so lmodule equals the length of (h, k, l) up to
        ' rounding. (1, 1, 1) gives about 1.732, and only (0, 0, 0) gives 0.
        lmodule = CSng(Math.Sqrt(CDbl(ldirx * ldirx + lany * lany + ldirz * ldirz)))

        ' For a zero direction every drawing object is disposed and the method returns before
        ' assigning the bitmap, so the box keeps its previous image.
        If lmodule = 0 Then

            ldirx = 0
            lany = 0
            ldirz = 0

            grph.Dispose() : bmp.Dispose() : li_ax1.Dispose() : li_ax2.Dispose() : lco.Dispose() : police.Dispose()
            Exit Sub

        Else

            ldirx = CSng(ldirx / lmodule)
            lany = CSng(lany / lmodule)
            ldirz = CSng(ldirz / lmodule)

        End If

        Dim IPF_coul_rtheta As IPF_couleur_rhotheta
        ' The callee receives the unit direction, the three symmetry column sets and the count of
        ' filled rows. It returns the marker colour and the polar position (rho, theta) used
        ' below.
        IPF_coul_rtheta = projection_IPF_couleur_NEW(ldirx, lany, ldirz, la_phase_courante, lonx_a, lony_a, lonz_a, lonx_c, lony_c, lonz_c, lonx_b, lony_b, lonz_b, la_phase_courante.LesMatSyms(0).Rows.Count)

        Dim lacouleur As Color = IPF_coul_rtheta.lacouleur
        Dim theta As Single = IPF_coul_rtheta.theta
        Dim rho As Single = IPF_coul_rtheta.rho

        Dim ltanang As Single
        Dim lang As Single
        ' r2 is in pixels here. For r2 = 70 and r1 = 140, lang ≈ 0.01428 rad and tan(π/4 − lang/2)
        ' ≈ 0.9858, so ltanang ≈ 138.0. Only the tetragonal and trigonal pixel formulas use it.
        lang = CSng(Math.Atan(1 / Math.Sqrt(1 + r2 * r2)))
        ltanang = CSng(Math.Tan(Math.PI / 4 - lang / 2) * r1)

        ' IPF_HEX is set only in the "-3m", "622", "6mm", "6/mmm" case, and it chooses the
        ' hexagonal Miller conversion.
        Dim IPF_HEX As Boolean = False

        Dim crx As Single
        Dim cry As Single

        Select Case la_phase_courante.Groupe_Ponc2

            Case "1", "m"

                ' The origin is the square's centre and rho = 1 reaches r1/2. With r1 = 175 and
                ' X_square = 62.5, rho = 1 at theta = 0 gives crx = 62.5 + 87.5 + 87.5 = 237.5.
                ' Screen y grows downward, hence the minus on the sine term.
                crx = CSng(X_square + rho * Math.Cos(theta) * r1 / 2 + r1 / 2)
                cry = CSng(Y_square - rho * Math.Sin(theta) * r1 / 2 + r1 / 2)

            Case "-1", "2", "2/m"

                crx = CSng(X_square + rho * Math.Cos(theta) * r1 / 2 + r1 / 2)
                cry = CSng(Y_square - rho * Math.Sin(theta) * r1 / 2 + r1 / 2)

            Case "222", "mm2", "mmm"

                ' The origin is the square's bottom-left corner and rho = 1 reaches the full side
                ' r1. With X_square = 145, Y_square = 45 and r1 = 140, rho = 0.5 at theta = 90°
                ' gives (145, 45).
                crx = CSng(X_square + rho * Math.Cos(theta) * r1)
                cry = CSng(Y_square - rho * Math.Sin(theta) * r1 + r1)

            Case "4", "-4", "4/m"

                crx = CSng(X_square + rho * Math.Cos(theta) * r1)
                cry = CSng(Y_square - rho * Math.Sin(theta) * r1 + r1)

            Case "422", "4mm", "-42m", "4/mmm"

                crx = CSng(X_square + rho * Math.Cos(theta) * r1)
                ' X2_square − r1 equals Y_square, so the vertical origin sits ltanang·sin(45°)
                ' below the top edge. With ltanang ≈ 138 that is about 97.6 px.
                cry = CSng(X2_square + ltanang * Math.Sin(Math.PI / 4) - rho * Math.Sin(theta) * r1 - r1)

            Case "3", "-6"

                crx = CSng(X_square + rho * Math.Cos(theta) * r1 / 2 + r1 / 2)
                cry = CSng(Y_square - rho * Math.Sin(theta) * r1 / 2 + r1 / 2)

            Case "-3", "6", "6/m"

                crx = CSng(X_square + rho * Math.Cos(theta) * r1)
                ' This matches the tetragonal formula but uses sin(60°) ≈ 0.866 for the vertical
                ' offset.
                cry = CSng(X2_square + ltanang * Math.Sin(Math.PI / 3) - rho * Math.Sin(theta) * r1 - r1)

            Case "32", "3m", "-6m2"

                crx = CSng(X_square + rho * Math.Cos(theta) * r1)
                cry = CSng(X2_square + ltanang * Math.Sin(Math.PI / 3) - rho * Math.Sin(theta) * r1 - r1)

            Case "-3m", "622", "6mm", "6/mmm"

                crx = CSng(X_square + rho * Math.Cos(theta) * r1)
                ' The origin is the middle of the square's left edge.
                cry = CSng(Y_square + r1 / 2 - rho * Math.Sin(theta) * r1)
                IPF_HEX = True

            Case "23", "m3"

                ' rho is shrunk by 0.8 and then scaled by 2·r1. With r1 = 180, X_square = 130 and
                ' Yc = 120, rho = 0.5 at theta = 0 becomes 0.4 and gives crx = 130 + 144 = 274 and
                ' cry = 120 + 45 = 165.
                lratio = 0.8!
                rho = rho * lratio
                crx = CSng(X_square + rho * Math.Cos(theta) * r1 * 2)
                cry = CSng(Yc + (r2 / 2 - rho * Math.Sin(theta) * r1 * 2))

            Case "432", "-43m", "m3m"

                lratio = 1
                ' Like the case above, but rho is not scaled, so rho = 1 reaches 2·r1
                ' horizontally.
                crx = CSng(X_square + rho * Math.Cos(theta) * r1 * 2)
                cry = CSng(Yc + r2 / 2 - rho * Math.Sin(theta) * r1 * 2)

        End Select

        Dim lacol As SolidBrush

        Dim Miller_IPF(2) As Integer
        If IPF_HEX = False Then
            ' Miller indices for the direction come from the projstereo_EBSD form, and the
            ' hexagonal variant also takes the lattice a, c and gamma values.
            Miller_IPF = My.Forms.projstereo_EBSD.Vect_to_Miller_IPF(ldirx, lany, ldirz)
        Else
            Miller_IPF = My.Forms.projstereo_EBSD.Vect_to_Miller_IPF_HEX(ldirx, lany, ldirz, la_phase_courante.latt_a, la_phase_courante.latt_c, la_phase_courante.latt_ga)
        End If


        ' The label has the form "< u ; v ; w >".
        Dim Lstring_IPF As String = "< " + Miller_IPF(0).ToString + " ; " + Miller_IPF(1).ToString + " ; " + Miller_IPF(2).ToString + " >"

        lacol = New SolidBrush(lacouleur)

        If Not IsNumeric(crx) Or Single.IsInfinity(crx) Or Single.IsNaN(crx) Then

        End If

        Dim SizePoint As Integer = 8
        Dim RectanglePoint As New RectangleF
        ' Int rounds down and Abs mirrors negative values, so the 8 px bounding box never has a
        ' negative origin. crx = 237.5 gives X = 233, and crx = −3 gives Int(−7) = −7, so X = 7.
        RectanglePoint.X = Math.Abs(Int(crx - SizePoint / 2))
        RectanglePoint.Y = Math.Abs(Int(cry - SizePoint / 2))
        RectanglePoint.Width = SizePoint
        RectanglePoint.Height = SizePoint

        ' The fill is the IPF colour, and the 1 px GreenYellow outline marks the first
        ' orientation. The second marker uses OrangeRed.
        grph.FillEllipse(lacol, RectanglePoint)
        lacol.Dispose()
        Using lpen As New Pen(Color.GreenYellow, 1)
            grph.DrawEllipse(lpen, RectanglePoint)
        End Using



        ' The second marker is drawn only when this box is checked. CB_from_disor chooses between
        ' an axis-angle rotation applied to a base orientation and a separate second angle
        ' triplet.
        If CB_add_second_orientation.Checked Then
            If CB_from_disor.Checked Then

                ' The base orientation is read from NUD_phi1, NUD_phi0 and NUD_phi2, not from the
                ' method's parameters, so it matches the first marker only when the caller passed
                ' the same values.
                lf1 = CSng(NUD_phi1.Value * Math.PI / 180.0!)
                lf0 = CSng(NUD_phi0.Value * Math.PI / 180.0!)
                lf2 = CSng(NUD_phi2.Value * Math.PI / 180.0!)

                ' The rotation angle is read in degrees and converted to radians before it is
                ' used.
                Dim lrot_om As Single = CSng(NUD_rot_om.Value)

                Dim la_axe_rot(2) As Single

                Dim matg1 As Single(,)
                ReDim matg1(2, 2)

                Dim matg2_new As Single(,)
                ReDim matg2_new(2, 2)

                If RB_y_in_a.Checked And la_phase_courante.SystemCrist = "Hexagonal" Then

                    lf2 = lf2 + Math.PI / 3

                End If

                ' This repeats the first marker's chain (Euler matrix, two reference rotations,
                ' frame transform) to get lmat_new_sample.
                ReDim lmat(2, 2)
                lmat = Public_Functions.EULER(lf1, lf0, lf2)

                'rotation de phi1= -90 dans le sens trigo
                lf1_new = -Math.PI / 2
                lf0_new = 0
                lf2_new = 0

                lmat_ref = Public_Functions.mat1D_to_mat2D(Public_Functions.clean_mat_rot(Public_Functions.EULER1D(lf1_new, lf0_new, lf2_new), 0.000001!))
                lmat_prod = Public_Functions.matmul(lmat, lmat_ref, 2)
                lmat_new = Public_Functions.matmul(Public_Functions.mattrans(lmat_ref, 2), lmat_prod, 2)

                'rotation de -180 degrés autour de ND = z
                lf1_new = 0
                lf0_new = Math.PI
                lf2_new = 0

                lmat_ref = Public_Functions.mat1D_to_mat2D(Public_Functions.clean_mat_rot(Public_Functions.EULER1D(lf1_new, lf0_new, lf2_new), 0.000001!))
                lmat_prod = Public_Functions.matmul(lmat_new, lmat_ref, 2)
                lmat_new = Public_Functions.matmul(Public_Functions.mattrans(lmat_ref, 2), lmat_prod, 2)

                lmat_frame = Public_Functions.mat1D_to_mat2D(mat_rot_frame)

                lmat_new_frame = Public_Functions.matmul(lmat_new, lmat_frame, 2)

                Dim lmat_new_sample As Single(,)
                lmat_new_sample = Public_Functions.matmul(Public_Functions.mattrans(lmat_frame, 2), lmat_new_frame, 2)

                ' For a rotation matrix the transpose is the inverse. matg1 carries the crystal
                ' axis into the sample frame, and matg2_new keeps the orientation itself.
                matg1 = Public_Functions.mattrans(lmat_new_sample, 2)
                matg2_new = lmat_new_sample

                If CB_equivalent.Checked = True Then

                End If

                Dim lrot_u As Single = CSng(NUD_rot_u.Value)
                Dim lrot_v As Single = CSng(NUD_rot_v.Value)
                Dim lrot_w As Single = CSng(NUD_rot_w.Value)

                '  angle
                lrot_om = CSng(lrot_om * Math.PI / 180)

                la_axe_rot(0) = lrot_u
                la_axe_rot(1) = lrot_v
                la_axe_rot(2) = lrot_w
                Dim lcal As Integer = 1
                If RB_x_in_a.Checked = True Then lcal = 2
                ' calculnormal turns (u, v, w) into a Cartesian vector, with lcal = 2 for the
                ' x-in-a option and 1 otherwise. This replaces the raw indices stored just above.
                Dim le_vect As vecteur = calculnormal(lrot_u, lrot_v, lrot_w, la_phase_courante, lcal)
                la_axe_rot(0) = le_vect.X
                la_axe_rot(1) = le_vect.Y
                la_axe_rot(2) = le_vect.Z

                Dim le_mod As Single
                ' The axis is normalised to unit length. A zero vector gives 0/0, so its
                ' components become NaN.
                le_mod = CSng(Math.Sqrt(CDbl(la_axe_rot(0) * la_axe_rot(0) + la_axe_rot(1) * la_axe_rot(1) + la_axe_rot(2) * la_axe_rot(2))))
                la_axe_rot(0) = CSng(la_axe_rot(0) / le_mod)
                la_axe_rot(1) = CSng(la_axe_rot(1) / le_mod)
                la_axe_rot(2) = CSng(la_axe_rot(2) / le_mod)

                'on applique la matrice g1 à la_axe_rot
                la_axe_rot = Public_Functions.MULTMATVEC(matg1, la_axe_rot, 2)

                Dim mat_rot_free_om As Single(,)
                ' ROTW builds the rotation by lrot_om radians about the axis after matg1 has
                ' carried it into the sample frame.
                mat_rot_free_om = Public_Functions.ROTW(la_axe_rot(0), la_axe_rot(1), la_axe_rot(2), lrot_om)

                Dim ii As Integer
                Dim jj As Integer
                Dim kk As Integer
                Dim mat_res(2, 2) As Single

                For ii = 0 To 2
                    For jj = 0 To 2

                        mat_res(ii, jj) = 0
                        For kk = 0 To 2
                            ' The inner sum indexes matg2_new as (jj, kk), so mat_res = rotation ·
                            ' transpose(matg2_new), not rotation · matg2_new.
                            mat_res(ii, jj) = mat_res(ii, jj) + mat_rot_free_om(ii, kk) * matg2_new(jj, kk)

                        Next

                    Next
                Next

                'nouvelle désorientation, on la retransforme en angles
                'le triplet utilisé est le cumul de la rotation des deux grains plus la désorientation

                Dim le_triplet_euler_added As TripletEuler
                ' The combined matrix goes back to angles and then to a flat matrix through
                ' EULER1D. Unlike the other two paths, no reference rotations or frame transform
                ' are applied to it.
                le_triplet_euler_added = Public_Functions.MatToEul(mat_res)

                a_x = Public_Functions.EULER1D(le_triplet_euler_added.fi1, le_triplet_euler_added.fi, le_triplet_euler_added.fi2)

                ldirx = a_x(0) * le_h + a_x(1) * le_k + a_x(2) * le_l
                lany = a_x(3) * le_h + a_x(4) * le_k + a_x(5) * le_l
                ldirz = a_x(6) * le_h + a_x(7) * le_k + a_x(8) * le_l


                lmodule = CSng(Math.Sqrt(CDbl(ldirx * ldirx + lany * lany + ldirz * ldirz)))

                ' A zero result again disposes everything and returns without updating the box, so
                ' even the first marker drawn above is discarded.
                If lmodule = 0 Then

                    ldirx = 0
                    lany = 0
                    ldirz = 0

                    grph.Dispose() : bmp.Dispose() : li_ax1.Dispose() : li_ax2.Dispose() : lco.Dispose() : police.Dispose()
                    Exit Sub


                Else

                    ldirx = CSng(ldirx / lmodule)
                    lany = CSng(lany / lmodule)
                    ldirz = CSng(ldirz / lmodule)

                End If

                IPF_coul_rtheta = projection_IPF_couleur_NEW(ldirx, lany, ldirz, la_phase_courante, lonx_a, lony_a, lonz_a, lonx_c, lony_c, lonz_c, lonx_b, lony_b, lonz_b, la_phase_courante.LesMatSyms(0).Rows.Count)

                lacouleur = IPF_coul_rtheta.lacouleur
                theta = IPF_coul_rtheta.theta
                rho = IPF_coul_rtheta.rho

                ' r1 and r2 have not changed, so this gives the same ltanang as before.
                lang = CSng(Math.Atan(1 / Math.Sqrt(1 + r2 * r2)))
                ltanang = CSng(Math.Tan(Math.PI / 4 - lang / 2) * r1)

                ' The flag is reset so the Select below decides it afresh for this marker.
                IPF_HEX = False

                ' These formulas must match the first marker's Select so both markers share one
                ' layout.
                Select Case la_phase_courante.Groupe_Ponc2

                    Case "1", "m"

                        crx = CSng(X_square + rho * Math.Cos(theta) * r1 / 2 + r1 / 2)
                        cry = CSng(Y_square - rho * Math.Sin(theta) * r1 / 2 + r1 / 2)

                    Case "-1", "2", "2/m"

                        crx = CSng(X_square + rho * Math.Cos(theta) * r1 / 2 + r1 / 2)
                        cry = CSng(Y_square - rho * Math.Sin(theta) * r1 / 2 + r1 / 2)

                    Case "222", "mm2", "mmm"

                        crx = CSng(X_square + rho * Math.Cos(theta) * r1)
                        cry = CSng(Y_square - rho * Math.Sin(theta) * r1 + r1)

                    Case "4", "-4", "4/m"

                        crx = CSng(X_square + rho * Math.Cos(theta) * r1)
                        cry = CSng(Y_square - rho * Math.Sin(theta) * r1 + r1)

                    Case "422", "4mm", "-42m", "4/mmm"

                        crx = CSng(X_square + rho * Math.Cos(theta) * r1)
                        cry = CSng(X2_square + ltanang * Math.Sin(Math.PI / 4) - rho * Math.Sin(theta) * r1 - r1)

                    Case "3", "-6"

                        crx = CSng(X_square + rho * Math.Cos(theta) * r1 / 2 + r1 / 2)
                        cry = CSng(Y_square - rho * Math.Sin(theta) * r1 / 2 + r1 / 2)

                    Case "-3", "6", "6/m"

                        crx = CSng(X_square + rho * Math.Cos(theta) * r1)
                        cry = CSng(X2_square + ltanang * Math.Sin(Math.PI / 3) - rho * Math.Sin(theta) * r1 - r1)

                    Case "32", "3m", "-6m2"

                        crx = CSng(X_square + rho * Math.Cos(theta) * r1)
                        cry = CSng(X2_square + ltanang * Math.Sin(Math.PI / 3) - rho * Math.Sin(theta) * r1 - r1)

                    Case "-3m", "622", "6mm", "6/mmm"

                        crx = CSng(X_square + rho * Math.Cos(theta) * r1)
                        cry = CSng(Y_square + r1 / 2 - rho * Math.Sin(theta) * r1)
                        IPF_HEX = True

                    Case "23", "m3"

                        lratio = 0.8!
                        rho = rho * lratio
                        crx = CSng(X_square + rho * Math.Cos(theta) * r1 * 2)
                        cry = CSng(Yc + (r2 / 2 - rho * Math.Sin(theta) * r1 * 2))

                    Case "432", "-43m", "m3m"

                        lratio = 1
                        crx = CSng(X_square + rho * Math.Cos(theta) * r1 * 2)
                        cry = CSng(Yc + r2 / 2 - rho * Math.Sin(theta) * r1 * 2)

                End Select

                lacol = New SolidBrush(lacouleur)

                If Not IsNumeric(crx) Or Single.IsInfinity(crx) Or Single.IsNaN(crx) Then

                End If

                SizePoint = 8
                ' The marker rectangle is reused, with the same floor-and-Abs positioning as the
                ' first marker.
                RectanglePoint.X = Math.Abs(Int(crx - SizePoint / 2))
                RectanglePoint.Y = Math.Abs(Int(cry - SizePoint / 2))
                RectanglePoint.Width = SizePoint
                RectanglePoint.Height = SizePoint

                grph.FillEllipse(lacol, RectanglePoint)
                lacol.Dispose()
                ' A 2 px OrangeRed outline marks the marker derived from the axis-angle rotation.
                Using lpen As New Pen(Color.OrangeRed, 2)
                    grph.DrawEllipse(lpen, RectanglePoint)
                End Using

            Else

                ' The second marker comes from its own angle triplet and goes through the same
                ' chain as the first marker.
                lf1 = CSng(NUD_phi1_2.Value * Math.PI / 180.0!)
                lf0 = CSng(NUD_phi0_2.Value * Math.PI / 180.0!)
                lf2 = CSng(NUD_phi2_2.Value * Math.PI / 180.0!)

                If RB_y_in_a.Checked And la_phase_courante.SystemCrist = "Hexagonal" Then

                    lf2 = lf2 + Math.PI / 3

                End If

                Dim lmat1 As Single(,)
                lmat1 = Public_Functions.EULER(lf1, lf0, lf2)

                Dim lmat_new1 As Single(,)

                'rotation de phi1= -90 dans le sens trigo
                lf1_new = -Math.PI / 2
                lf0_new = 0
                lf2_new = 0

                lmat_ref = Public_Functions.mat1D_to_mat2D(Public_Functions.clean_mat_rot(Public_Functions.EULER1D(lf1_new, lf0_new, lf2_new), 0.000001!))
                lmat_prod = Public_Functions.matmul(lmat1, lmat_ref, 2)
                lmat_new1 = Public_Functions.matmul(Public_Functions.mattrans(lmat_ref, 2), lmat_prod, 2)

                'rotation de -180 degrés autour de ND = z
                lf1_new = 0
                lf0_new = Math.PI
                lf2_new = 0

                lmat_ref = Public_Functions.mat1D_to_mat2D(Public_Functions.clean_mat_rot(Public_Functions.EULER1D(lf1_new, lf0_new, lf2_new), 0.000001!))
                lmat_prod = Public_Functions.matmul(lmat_new1, lmat_ref, 2)
                lmat_new1 = Public_Functions.matmul(Public_Functions.mattrans(lmat_ref, 2), lmat_prod, 2)

                lmat_frame = Public_Functions.mat1D_to_mat2D(mat_rot_frame)

                lmat_new_frame = Public_Functions.matmul(lmat_new1, lmat_frame, 2)

                a_x = Public_Functions.mat2D_to_mat1D(Public_Functions.matmul(Public_Functions.mattrans(lmat_frame, 2), lmat_new_frame, 2))

                ldirx = a_x(0) * le_h + a_x(1) * le_k + a_x(2) * le_l
                lany = a_x(3) * le_h + a_x(4) * le_k + a_x(5) * le_l
                ldirz = a_x(6) * le_h + a_x(7) * le_k + a_x(8) * le_l

                lmodule = CSng(Math.Sqrt(CDbl(ldirx * ldirx + lany * lany + ldirz * ldirz)))

                If lmodule = 0 Then

                    ldirx = 0
                    lany = 0
                    ldirz = 0

                    ' A zero direction here also discards the whole bitmap, including the first
                    ' marker.
                    grph.Dispose() : bmp.Dispose() : li_ax1.Dispose() : li_ax2.Dispose() : lco.Dispose() : police.Dispose()
                    Exit Sub


                Else

                    ldirx = CSng(ldirx / lmodule)
                    lany = CSng(lany / lmodule)
                    ldirz = CSng(ldirz / lmodule)

                End If

                'calcul du rho et theta pour le point 2

                IPF_coul_rtheta = projection_IPF_couleur_NEW(ldirx, lany, ldirz, la_phase_courante, lonx_a, lony_a, lonz_a, lonx_c, lony_c, lonz_c, lonx_b, lony_b, lonz_b, la_phase_courante.LesMatSyms(0).Rows.Count)

                lacouleur = IPF_coul_rtheta.lacouleur
                theta = IPF_coul_rtheta.theta
                rho = IPF_coul_rtheta.rho

                lang = CSng(Math.Atan(1 / Math.Sqrt(1 + r2 * r2)))
                ltanang = CSng(Math.Tan(Math.PI / 4 - lang / 2) * r1)

                IPF_HEX = False

                ' These formulas must match the first marker's Select so both markers share one
                ' layout.
                Select Case la_phase_courante.Groupe_Ponc2

                    Case "1", "m"

                        crx = CSng(X_square + rho * Math.Cos(theta) * r1 / 2 + r1 / 2)
                        cry = CSng(Y_square - rho * Math.Sin(theta) * r1 / 2 + r1 / 2)

                    Case "-1", "2", "2/m"

                        crx = CSng(X_square + rho * Math.Cos(theta) * r1 / 2 + r1 / 2)
                        cry = CSng(Y_square - rho * Math.Sin(theta) * r1 / 2 + r1 / 2)

                    Case "222", "mm2", "mmm"

                        crx = CSng(X_square + rho * Math.Cos(theta) * r1)
                        cry = CSng(Y_square - rho * Math.Sin(theta) * r1 + r1)

                    Case "4", "-4", "4/m"

                        crx = CSng(X_square + rho * Math.Cos(theta) * r1)
                        cry = CSng(Y_square - rho * Math.Sin(theta) * r1 + r1)

                    Case "422", "4mm", "-42m", "4/mmm"

                        crx = CSng(X_square + rho * Math.Cos(theta) * r1)
                        cry = CSng(X2_square + ltanang * Math.Sin(Math.PI / 4) - rho * Math.Sin(theta) * r1 - r1)

                    Case "3", "-6"

                        crx = CSng(X_square + rho * Math.Cos(theta) * r1 / 2 + r1 / 2)
                        cry = CSng(Y_square - rho * Math.Sin(theta) * r1 / 2 + r1 / 2)

                    Case "-3", "6", "6/m"

                        crx = CSng(X_square + rho * Math.Cos(theta) * r1)
                        cry = CSng(X2_square + ltanang * Math.Sin(Math.PI / 3) - rho * Math.Sin(theta) * r1 - r1)

                    Case "32", "3m", "-6m2"

                        crx = CSng(X_square + rho * Math.Cos(theta) * r1)
                        cry = CSng(X2_square + ltanang * Math.Sin(Math.PI / 3) - rho * Math.Sin(theta) * r1 - r1)

                    Case "-3m", "622", "6mm", "6/mmm"

                        crx = CSng(X_square + rho * Math.Cos(theta) * r1)
                        cry = CSng(Y_square + r1 / 2 - rho * Math.Sin(theta) * r1)
                        IPF_HEX = True

                    Case "23", "m3"

                        lratio = 0.8!
                        rho = rho * lratio
                        crx = CSng(X_square + rho * Math.Cos(theta) * r1 * 2)
                        cry = CSng(Yc + (r2 / 2 - rho * Math.Sin(theta) * r1 * 2))

                    Case "432", "-43m", "m3m"

                        lratio = 1
                        crx = CSng(X_square + rho * Math.Cos(theta) * r1 * 2)
                        cry = CSng(Yc + r2 / 2 - rho * Math.Sin(theta) * r1 * 2)

                End Select

                'gestion plan hex
                If IPF_HEX = False Then
                    ' The Miller indices are recomputed for the second direction and overwrite the
                    ' label made for the first.
                    Miller_IPF = My.Forms.projstereo_EBSD.Vect_to_Miller_IPF(ldirx, lany, ldirz)
                Else
                    Miller_IPF = My.Forms.projstereo_EBSD.Vect_to_Miller_IPF_HEX(ldirx, lany, ldirz, la_phase_courante.latt_a, la_phase_courante.latt_c, la_phase_courante.latt_ga)
                End If


                Lstring_IPF = "< " + Miller_IPF(0).ToString + " ; " + Miller_IPF(1).ToString + " ; " + Miller_IPF(2).ToString + " >"

                lacol = New SolidBrush(lacouleur)

                If Not IsNumeric(crx) Or Single.IsInfinity(crx) Or Single.IsNaN(crx) Then

                End If

                SizePoint = 8
                RectanglePoint.X = Math.Abs(Int(crx - SizePoint / 2))
                RectanglePoint.Y = Math.Abs(Int(cry - SizePoint / 2))
                RectanglePoint.Width = SizePoint
                RectanglePoint.Height = SizePoint

                grph.FillEllipse(lacol, RectanglePoint)
                lacol.Dispose()
                ' A 1 px OrangeRed outline marks the marker from the second angle triplet.
                Using lpen As New Pen(Color.OrangeRed, 1)
                    grph.DrawEllipse(lpen, RectanglePoint)
                End Using

            End If

        End If

        ' The bitmap now belongs to the picture box, so it is not disposed here. Only the graphics
        ' object, pens and font are released.
        la_PicBox.Image = bmp
        grph.Dispose() : li_ax1.Dispose() : li_ax2.Dispose() : lco.Dispose() : police.Dispose()
    End Sub
End Class
