' Draws the pole figure for the map pixel at (lepx, lepy) into a new bitmap, which then replaces
' the PictureBox image. One method does all the work. It returns early when the pixel matches the
' one saved in savlepixx/savlepixy, can draw the unit cell, draws the projection circle with its
' ticks, and then, for a non-zero phase, projects the (h,k,l) pole through every symmetry operator
' of that phase. Every orientation passes through the same EULER, X-rotation and user-frame chain,
' so markers from the pixel, its grain, the grain's reference pixel and the le_om variants share
' one frame. la_stereo chooses between stereographic and equal-area projection.
Imports System.Drawing.Imaging
Imports Accord.Imaging.Filters
Imports System.Math
Imports System.Environment
Imports System.Net.Mime.MediaTypeNames
Imports Accord.Statistics.Distributions.Fitting
Imports TORVATRO.Public_Functions

Imports System.Drawing
Imports System.Numerics


Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms
Imports TORVATRO.projstereos_2017


Imports System.Drawing.Drawing2D
Imports Accord.Imaging

Partial Public Class projstereo_EBSD
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Does nothing unless (lepx, lepy) differs from the saved pixel. Angles are in radians, since
    ''' the hexagonal case adds PI/3 to them. lp is a one-based phase index, and 0 means no pole is
    ''' drawn. le_om is in degrees. oneover sets how sparsely the all-pixels panel samples the map.
    ''' The finished bitmap reaches la_PicBox only when lp is non-zero; otherwise it is disposed at
    ''' the end.
    ''' </summary>
    Public Sub traceaxefdp(ByVal lf1 As Single, ByVal lf0 As Single, ByVal lf2 As Single, ByVal lp As Integer, ByVal lepx As Integer, ByVal lepy As Integer, ByVal la_PicBox As PictureBox,
                         ByVal le_h As Integer, ByVal le_k As Integer, ByVal le_l As Integer, ByVal la_stereo As Boolean, ByVal trace_REF As Boolean, ByVal trace_GRAIN As Boolean, ByVal trace_ALLPIX As Boolean,
                           ByVal trace_variants As Boolean, ByVal le_u As Integer, ByVal le_v As Integer, ByVal le_w As Integer, ByVal le_om As Single, ByVal trace_equivalent As Boolean, ByVal trace_repere As Boolean, ByVal oneover As Integer, ByVal lamap As MAP)

        ' rec_target holds the bounds of the projection circle. rec_target_r is reused for every
        ' marker, so its position and size are set again before each draw.
        Dim rec_target, rec_target_r As Rectangle


        'Declaration pictobox

        Dim bmp As New Bitmap(la_PicBox.Width, la_PicBox.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)

        ' All drawing goes to the off-screen bitmap. The PictureBox receives it only after every
        ' panel is finished, so it never shows a half-drawn figure.
        Dim g As Graphics = Graphics.FromImage(bmp)
        Dim rayon, Xcentre, Ycentre As Single
        Dim Xtopleft, Ytopleft, Xtopright, Ytopright As Single


        ' The guard compares only the pixel position. A second call for the same pixel draws
        ' nothing, even if the indices, phase or display flags have changed since the last call.
        If Not (savlepixx = lepx And savlepixy = lepy) Then


            ' The pixel is recorded before anything is drawn, so it counts as handled even when lp
            ' is 0 and no image reaches the PictureBox.
            savlepixx = lepx
            savlepixy = lepy

            'Trace de la maille cristalline
            If EBSD_Interface.CB_local_info_show_lattice.Checked Then
                Dim leuler_maille As Single(,)
                ReDim leuler_maille(2, 2)
                Dim rot_maille As Single(,)
                ReDim rot_maille(2, 2)
                Dim leuler_maille_r As Single(,)
                ReDim leuler_maille_r(2, 2)

                leuler_maille = EULER(lf1, lf0, lf2)

                Dim axe_x As Single = 1
                Dim axe_y, axe_z, angle_maille As Single
                axe_y = 0
                axe_z = 0
                angle_maille = 0 * rad

                rot_maille = ROTW(axe_x, axe_y, axe_z, angle_maille)

                ' Builds leuler_maille_r = rot_maille times the transpose of leuler_maille, by
                ' summing rot_maille(im,km)*leuler_maille(jm,km) over km. With angle_maille at 0
                ' about X, rot_maille is the rotation by zero.
                For im = 0 To 2 Step 1
                    For jm = 0 To 2 Step 1
                        leuler_maille_r(im, jm) = 0
                        For km = 0 To 2 Step 1
                            leuler_maille_r(im, jm) = leuler_maille_r(im, jm) + rot_maille(im, km) * leuler_maille(jm, km)
                        Next
                    Next
                Next

                MatToEul(leuler_maille_r)

                ' The cell drawing receives the raw angles lf1, lf0 and lf2, and the zero-based
                ' phase index as a string. It draws into the same bitmap before the axes, so the
                ' axes are painted on top of it.
                EBSD_Interface.drawunitcell_local_info(lepx, lepy, lf1, lf0, lf2, CStr(lp - 1), g, 75, la_PicBox.Width / 2, la_PicBox.Width / 2, 64)
            End If

            'Declaration des elements du repère---------------------------------------------------
            Dim margeBord As Single
            margeBord = 10
            ' rayon is the full diameter of the projection circle, not its radius. Example: a
            ' 300x200 box gives rayon = 180, Xcentre = 300 - 90 - 10 = 200 and Ycentre = 100. The
            ' circle's box then runs from 110 to 290 horizontally and from 10 to 190 vertically,
            ' so it sits against the right edge with a 10 px margin.
            rayon = la_PicBox.Height - 2 * margeBord
            Xcentre = rayon / 2
            Xcentre = la_PicBox.Width - Xcentre - margeBord
            Ycentre = la_PicBox.Height / 2
            Xtopleft = Xcentre - rayon / 2
            Xtopright = Xtopleft + rayon
            Ytopleft = Ycentre - rayon / 2
            Ytopright = Ytopleft + rayon
            rec_target.X = Xtopleft
            rec_target.Y = Ytopleft
            rec_target.Width = rayon
            rec_target.Height = rayon

            Dim CoulAxe As Color
            CoulAxe = Color.FromArgb(255, 128, 128, 128)
            ' Grid ticks and the two diameters use grey at alpha 96. Only the outer circle, drawn
            ' later, uses the opaque grey at width 2.
            Dim stylo As New Pen(Color.FromArgb(96, CoulAxe.R, CoulAxe.G, CoulAxe.B), 1)
            Dim margeFigure As Single
            margeFigure = 2
            Dim lignes As Single
            lignes = 12
            Dim espacementInterLigne As Single
            espacementInterLigne = rayon / lignes
            Dim ligne As Single
            Dim angled As Integer
            For ligne = 1 To lignes - 1 Step 1
                g.DrawLine(stylo, New PointF(Xtopleft + ligne * espacementInterLigne, Ycentre - margeFigure), New PointF(Xtopleft + ligne * espacementInterLigne, Ycentre + margeFigure))
                g.DrawLine(stylo, New PointF(Xcentre - margeFigure, Ytopleft + ligne * espacementInterLigne), New PointF(Xcentre + margeFigure, Ytopleft + ligne * espacementInterLigne))
            Next ligne
            Dim dx As Single
            Dim dy As Single
            Dim dx1 As Single
            Dim dy1 As Single
            ' Draws radial ticks every 15 degrees, running from the rim inward by 3*margeFigure =
            ' 6 px. The loop runs 25 times, so the tick at 360 redraws the one at 0.
            For angled = 0 To 360 Step 15
                dx = rayon / 2 * Cos(angled * Math.PI / 180) + Xcentre
                dy = rayon / 2 * Sin(angled * Math.PI / 180) + Ycentre
                dx1 = (rayon / 2 - 3 * margeFigure) * Cos(angled * Math.PI / 180) + Xcentre
                dy1 = (rayon / 2 - 3 * margeFigure) * Sin(angled * Math.PI / 180) + Ycentre
                g.DrawLine(stylo, New PointF(dx, dy), New PointF(dx1, dy1))
            Next angled
            g.DrawEllipse(New Pen(CoulAxe, 2), rec_target)
            g.DrawLine(stylo, New PointF(Xtopleft, Ycentre), New PointF(Xtopright, Ycentre))
            g.DrawLine(stylo, New PointF(Xcentre, Ytopright), New PointF(Xcentre, Ytopleft))

            ' With lp = 0 no phase is chosen, so no pole is projected. The bitmap holding only the
            ' axes is never assigned to the PictureBox and is disposed at the end.
            If lp <> 0 Then
                Dim le_h_d As Single
                Dim le_k_d As Single
                Dim le_l_d As Single

                Dim norme As Single

                le_h_d = le_h
                le_k_d = le_k
                le_l_d = le_l

                ' Requires a non-zero (h,k,l), because the vector is divided by its length.
                ' Example: (1,1,0) becomes (0.707, 0.707, 0). This unit vector is what
                ' calculnormal receives.
                norme = Math.Sqrt(le_h_d * le_h_d + le_k_d * le_k_d + le_l_d * le_l_d)
                le_h_d = le_h_d / norme
                le_k_d = le_k_d / norme
                le_l_d = le_l_d / norme


                'Declaration des couleurs et objet graphiques utilises-------------------------------------------------------------------------
                Dim epais As Integer
                ' Marker diameters in pixels: 10 for the hollow grain and reference circles, 3 for
                ' the per-pixel dots, and 7 for the main poles (enlarged later for variants).
                epais = 10
                Dim epaisRefl As Integer
                epaisRefl = 3
                Dim epaisrefl_G As Integer
                epaisrefl_G = 7

                Dim rot_e As Single(,)
                ReDim rot_e(2, 2)
                Dim zet As Single(,)
                ReDim zet(2, 2)


                'Declaration des variable---------------------------------------------------------
                Dim Xposition, Yposition As Single

                Dim a, b, c As Single

                'Pour la création des symetrique des poles 
                Dim av, cv, v, sy, sr, sv As Single

                'Declaration element nécessaire au tracé des figures de pole
                Dim fillbrush As SolidBrush


                Dim latt_a, Latt_b, latt_c, latt_al, latt_be, latt_ga As Single

                ' The lattice parameters come from the selected phase (lp - 1). The three lattice
                ' angles are converted from degrees to radians.
                latt_a = lo_EBSD.les_phases(lp - 1).latt_a
                Latt_b = lo_EBSD.les_phases(lp - 1).Latt_b
                latt_c = lo_EBSD.les_phases(lp - 1).latt_c
                latt_al = lo_EBSD.les_phases(lp - 1).latt_al * Math.PI / 180
                latt_be = lo_EBSD.les_phases(lp - 1).latt_be * Math.PI / 180
                latt_ga = lo_EBSD.les_phases(lp - 1).latt_ga * Math.PI / 180

                Dim lennum As Integer
                lennum = 1

                Dim La_normale As vecteur

                ' On calcule la normale de la face a partir des donnes lues sur la maille
                If EBSD_Interface.RB_x_in_a.Checked = True Then
                    ' lennum is 2 when the "x in a" option is checked and 1 otherwise. It is
                    ' passed to calculnormal together with the phase, so the same (h,k,l) can
                    ' yield a different plane normal under the two settings.
                    lennum = 2
                End If
                La_normale = calculnormal(le_h_d, le_k_d, le_l_d, lo_EBSD.les_phases(lp - 1), lennum)

                ' From here on le_h_d, le_k_d and le_l_d hold the normal returned by calculnormal.
                ' Every panel below projects this vector, not the raw indices.
                le_h_d = La_normale.X
                le_k_d = La_normale.Y
                le_l_d = La_normale.Z

                'ajustement pour hexagonal
                If EBSD_Interface.RB_y_in_a.Checked = True And lo_EBSD.les_phases(lp - 1).SystemCrist = "Hexagonal" Then
                    ' For a hexagonal phase with "y in a" checked, lf2 is shifted by 60 degrees.
                    ' lf2 is a ByVal copy, so the caller is not affected, but the shift also
                    ' carries into the variant block, which rebuilds the orientation from lf2. The
                    ' per-pixel, grain and reference panels apply the same shift to their own
                    ' angles.
                    lf2 = lf2 + Math.PI / 3
                End If

                Dim leulereff As Single(,)
                ReDim leulereff(2, 2)

                leulereff = EULER(lf1, lf0, lf2)
                ' Every orientation in this method goes through the same three steps: EULER, a
                ' quarter turn about X, then the user's frame rotation. Leaving out a step for one
                ' source would shift its markers against the others.
                leulereff = rotate_repere_axe_angle(Math.PI / 2, "X", leulereff)

                leulereff = rotate_repere_frame_user(leulereff)

                'Debut des symetries
                lo_EBSD.LesMatSyms(lp - 1) = matrices_de_sym(lo_EBSD.les_phases(lp - 1))
                'Panneau 1 ************************************************************************************
                'Si la grain a été traça 


                If Not (GrSize Is Nothing) Then

                    ' All three grain panels require a pixel strictly inside the map, so pixels on
                    ' the border rows and columns show only the main pole figure. They also need
                    ' GrSize to exist.
                    If trace_ALLPIX AndAlso (lepx > 0 And lepx < lo_EBSD.NbpixX - 1 And lepy > 0 And lepy < lo_EBSD.NbpixY - 1) Then

                        ' A grain number of 0 is treated as "no grain", and the panel is skipped.
                        Dim graink = igrain(lepx, lepy)

                        If graink <> 0 Then

                            Dim sizezet = 0

                            ' The map is sampled with a step of Sqrt(oneover) in both directions,
                            ' which visits about one pixel in oneover. Example: oneover = 4 gives
                            ' step 2, so every other row and column. With oneover = 2 the step is
                            ' 1.414, and the Double indices round when used to index arrays: 0, 1,
                            ' 3, 4, 6 and so on.
                            For i As Double = 0 To lo_EBSD.NbpixX - 1 Step Sqrt(oneover)
                                For j As Double = 0 To lo_EBSD.NbpixY - 1 Step Sqrt(oneover)
                                    If igrain(i, j) = graink Then


                                        ' sizezet counts the sampled pixels that belong to the
                                        ' grain. It is compared with the grain's pixel total below
                                        ' to stop the scan early.
                                        sizezet = sizezet + 1
                                        'Orientation du cristal 
                                        Dim leulerefb As Single(,)
                                        ReDim leulerefb(2, 2)

                                        ' Each pixel is projected with its own Euler angles, not
                                        ' the grain's, so the spread of dots shows the orientation
                                        ' scatter inside the grain.
                                        leulerefb = EULER(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j))

                                        If EBSD_Interface.RB_y_in_a.Checked = True And lo_EBSD.les_phases(lp - 1).SystemCrist = "Hexagonal" Then
                                            leulerefb = EULER(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j) + Math.PI / 3)
                                        End If

                                        leulerefb = rotate_repere_axe_angle(Math.PI / 2, "X", leulerefb)
                                        leulerefb = rotate_repere_frame_user(leulerefb)

                                        'Panneau 2 ************************************************************************************

                                        'Si on veut  aussi voir les symetries 
                                        'Boucle qui va tracer toutes les symetries
                                        For isy = 0 To lo_EBSD.LesMatSyms(lp - 1).Rows.Count / 1 - 1 Step 1
                                            'creer les point symetrique 

                                            'Creation de la matrice sym(lepospot)
                                            zet = MULTMATtable(leulerefb, lo_EBSD.LesMatSyms(lp - 1), isy)

                                            ' cv, av and sr are the components of zet-transposed
                                            ' times the normal, that is, the pole in the figure's
                                            ' frame. sr lies along the viewing axis and decides
                                            ' the hemisphere; cv and av fix the azimuth.
                                            cv = zet(0, 0) * le_h_d + zet(1, 0) * le_k_d + zet(2, 0) * le_l_d
                                            av = zet(0, 1) * le_h_d + zet(1, 1) * le_k_d + zet(2, 1) * le_l_d
                                            sr = zet(0, 2) * le_h_d + zet(1, 2) * le_k_d + zet(2, 2) * le_l_d


                                            ' Tiny components are replaced to keep Atan(sv / sy)
                                            ' from dividing by zero. cv becomes +0.001, so a
                                            ' near-zero sy never takes the PI branch. av and sr
                                            ' keep their sign, but Sign(0) is 0, so an exactly
                                            ' zero av or sr stays 0.
                                            If Abs(cv) < 0.001 Then
                                                sy = 0.001
                                            Else

                                                sy = cv

                                            End If

                                            If Abs(av) < 0.001 Then

                                                sv = 0.001 * Sign(av)
                                            Else

                                                sv = av

                                            End If

                                            If Abs(sr) < 0.001 Then

                                                v = 0.001 * Sign(sr)
                                            Else

                                                v = sr

                                            End If

                                            'Calcul de phi, couronne succesive en fonction de la distance au centre de la projection
                                            If v < 0 Then
                                                ' Folds poles from the lower hemisphere up, so a
                                                ' stays between 0 and PI/2. Example: v = -0.5 gives
                                                ' Acos = 2.094 and a = 1.047, the same as for v =
                                                ' 0.5.
                                                a = PI - Acos(v)
                                            Else
                                                a = Acos(v)
                                            End If


                                            If sy < 0 Then
                                                ' Atan only returns angles between -PI/2 and PI/2,
                                                ' so PI is added when sy is negative to reach the
                                                ' other half-plane. Example: sy = -0.6 and sv = 0
                                                ' give b = PI.
                                                b = PI + Atan(sv / sy)
                                            Else
                                                b = Atan(sv / sy)
                                            End If


                                            'Calcul de theta, position sur le cercle interieur divisé en 360 
                                            If v < 0 Then
                                                ' A lower-hemisphere pole is drawn at azimuth + PI,
                                                ' the position of its antipode, which lies in the
                                                ' upper hemisphere. This matches the fold applied to
                                                ' a.
                                                c = b + PI
                                            Else
                                                c = b
                                            End If


                                            'Calcul des positions de chaque point sur le cercle et ajout au rayon 
                                            If la_stereo = True Then


                                                ' Stereographic projection: distance from the centre
                                                ' = (rayon/2)*Tan(a/2). Example: (cv, av, sr) =
                                                ' (0.6, 0, 0.8) gives a = 0.6435, Tan(a/2) = 0.333
                                                ' and c = 0. With rayon = 180 the point lands at X =
                                                ' Xcentre and Y = 100 - 30 = 70, so positive cv
                                                ' points up the screen. A pole with a = PI/2 lands
                                                ' exactly on the rim.
                                                Xposition = -rayon / 2 * Tan(a / 2) * Sin(c) + Xcentre
                                                Yposition = -rayon / 2 * Tan(a / 2) * Cos(c) + Ycentre

                                            Else

                                                ' Equal-area projection: distance from the centre =
                                                ' (rayon/2)*Sqrt(2)*Sin(a/2). For the same pole,
                                                ' Sin(a/2) = 0.316, giving Y = 100 - 40.25 = 59.75.
                                                ' At a = PI/2 the factor is 1, so the rim again
                                                ' matches the drawn circle.
                                                Xposition = -rayon / 2 * Sqrt(2) * Sin(a / 2) * Sin(c) + Xcentre
                                                Yposition = -rayon / 2 * Sqrt(2) * Sin(a / 2) * Cos(c) + Ycentre

                                            End If

                                            Dim fillbrushb = New SolidBrush(Color.Gray)

                                            ' The dot takes the map colour of the sampled pixel
                                            ' (i, j), so the figure uses the same colour code as
                                            ' the map.
                                            fillbrushb.Color = lamap.lescouleurdelamap(i, j)

                                            ' Moves the marker box so that its centre sits on the
                                            ' projected point. Int floors the corner, and Abs
                                            ' keeps both corner coordinates non-negative.
                                            rec_target_r.X = Abs(Int(Xposition - epaisRefl / 2))
                                            rec_target_r.Y = Abs(Int(Yposition - epaisRefl / 2))
                                            rec_target_r.Width = epaisRefl
                                            rec_target_r.Height = epaisRefl

                                            g.FillEllipse(fillbrushb, rec_target_r)


                                            ' A pole within about 0.005 rad of the equator is on
                                            ' the rim, where both hemispheres meet. It is drawn a
                                            ' second time at the diametrically opposite rim point.
                                            If Math.Round(Math.Abs(a - PI / 2), 2) < 0.01 Then

                                                ' Flipping the sign of v leaves a unchanged but
                                                ' moves the point through the v < 0 branch. c
                                                ' therefore gains PI, giving the opposite point on
                                                ' the rim.
                                                v = -v

                                                If v < 0 Then
                                                    a = PI - Acos(v)
                                                Else
                                                    a = Acos(v)
                                                End If


                                                If sy < 0 Then
                                                    b = PI + Atan(sv / sy)
                                                Else
                                                    b = Atan(sv / sy)
                                                End If


                                                'Calcul de theta, position sur le cercle interieur divisé en 360 
                                                If v < 0 Then
                                                    c = b + PI
                                                Else
                                                    c = b
                                                End If


                                                'Calcul des positions de chaque point sur le cercle et ajout au rayon 
                                                If la_stereo = True Then


                                                    Xposition = -rayon / 2 * Tan(a / 2) * Sin(c) + Xcentre
                                                    Yposition = -rayon / 2 * Tan(a / 2) * Cos(c) + Ycentre

                                                Else

                                                    Xposition = -rayon / 2 * Sqrt(2) * Sin(a / 2) * Sin(c) + Xcentre
                                                    Yposition = -rayon / 2 * Sqrt(2) * Sin(a / 2) * Cos(c) + Ycentre

                                                End If

                                                rec_target_r.X = Abs(Int(Xposition - epaisRefl / 2))
                                                rec_target_r.Y = Abs(Int(Yposition - epaisRefl / 2))

                                                rec_target_r.Width = epaisRefl
                                                rec_target_r.Height = epaisRefl

                                                g.FillEllipse(fillbrushb, rec_target_r)

                                            End If

                                            ' A new brush is created and disposed for every
                                            ' symmetry operator of every sampled pixel.
                                            fillbrushb.Dispose()
                                        Next isy
                                        'fin de la boucle traçant toutes les variantes

                                        If sizezet = NbPixInGrain(graink) Then
                                            GoTo fin_allpix
                                        End If
                                    End If

                                Next

                            Next



                        End If

                    End If
' Jump target for the early exit above. The grain and reference panels run whether or not the
' all-pixels scan happened.
fin_allpix:

                    '********************************************************************************
                    'si la grain a été traçé 
                    If trace_GRAIN AndAlso (lepx > 0 And lepx < lo_EBSD.NbpixX - 1 And lepy > 0 And lepy < lo_EBSD.NbpixY - 1) Then

                        Dim graink = igrain(lepx, lepy)

                        If graink <> 0 Then


                            'Orientation du cristal 
                            Dim leulerefg As Single(,)
                            ReDim leulerefg(2, 2)

                            ' The grain panel uses the grain's single Euler triple from GrEul,
                            ' drawn as hollow 10 px circles. These can be told apart from the
                            ' per-pixel dots and the reference circles.
                            leulerefg = EULER(GrEul(graink).fi1, GrEul(graink).fi, GrEul(graink).fi2)

                            If EBSD_Interface.RB_y_in_a.Checked = True And lo_EBSD.les_phases(lp - 1).SystemCrist = "Hexagonal" Then
                                leulerefg = EULER(GrEul(graink).fi1, GrEul(graink).fi, GrEul(graink).fi2 + Math.PI / 3)
                            End If

                            leulerefg = rotate_repere_axe_angle(Math.PI / 2, "X", leulerefg)
                            leulerefg = rotate_repere_frame_user(leulerefg)

                            'Panneau 2 ************************************************************************************

                            'Si on veut  aussi voir les symetries 
                            'Boucle qui va tracer toutes les symetries
                            For isy = 0 To lo_EBSD.LesMatSyms(lp - 1).Rows.Count / 1 - 1 Step 1
                                'creer les point symetrique 

                                'Creation de la matrice sym(lepospot)
                                zet = MULTMATtable(leulerefg, lo_EBSD.LesMatSyms(lp - 1), isy)

                                cv = zet(0, 0) * le_h_d + zet(1, 0) * le_k_d + zet(2, 0) * le_l_d
                                av = zet(0, 1) * le_h_d + zet(1, 1) * le_k_d + zet(2, 1) * le_l_d
                                sr = zet(0, 2) * le_h_d + zet(1, 2) * le_k_d + zet(2, 2) * le_l_d


                                If Abs(cv) < 0.001 Then
                                    sy = 0.001
                                Else

                                    sy = cv

                                End If

                                If Abs(av) < 0.001 Then

                                    sv = 0.001 * Sign(av)
                                Else

                                    sv = av

                                End If

                                If Abs(sr) < 0.001 Then

                                    v = 0.001 * Sign(sr)
                                Else

                                    v = sr

                                End If

                                'Calcul de phi, couronne succesive en fonction de la distance au centre de la projection
                                If v < 0 Then
                                    a = PI - Acos(v)
                                Else
                                    a = Acos(v)
                                End If


                                If sy < 0 Then
                                    b = PI + Atan(sv / sy)
                                Else
                                    b = Atan(sv / sy)
                                End If


                                'Calcul de theta, position sur le cercle interieur divisé en 360 
                                If v < 0 Then
                                    c = b + PI
                                Else
                                    c = b
                                End If


                                'Calcul des positions de chaque point sur le cercle et ajout au rayon 
                                If la_stereo = True Then


                                    Xposition = -rayon / 2 * Tan(a / 2) * Sin(c) + Xcentre
                                    Yposition = -rayon / 2 * Tan(a / 2) * Cos(c) + Ycentre

                                Else

                                    Xposition = -rayon / 2 * Sqrt(2) * Sin(a / 2) * Sin(c) + Xcentre
                                    Yposition = -rayon / 2 * Sqrt(2) * Sin(a / 2) * Cos(c) + Ycentre

                                End If

                                rec_target_r.X = Abs(Int(Xposition - epais / 2))
                                rec_target_r.Y = Abs(Int(Yposition - epais / 2))
                                rec_target_r.Width = epais
                                rec_target_r.Height = epais


                                ' Orange-red marks the grain orientation; its rim duplicates below
                                ' use the same pen.
                                g.DrawEllipse(Pens.OrangeRed, rec_target_r)
                                If Math.Round(Math.Abs(a - PI / 2), 2) < 0.01 Then

                                    v = -v

                                    If v < 0 Then
                                        a = PI - Acos(v)
                                    Else
                                        a = Acos(v)
                                    End If


                                    If sy < 0 Then
                                        b = PI + Atan(sv / sy)
                                    Else
                                        b = Atan(sv / sy)
                                    End If


                                    'Calcul de theta, position sur le cercle interieur divisé en 360 
                                    If v < 0 Then
                                        c = b + PI
                                    Else
                                        c = b
                                    End If


                                    'Calcul des positions de chaque point sur le cercle et ajout au rayon 
                                    If la_stereo = True Then


                                        Xposition = -rayon / 2 * Tan(a / 2) * Sin(c) + Xcentre
                                        Yposition = -rayon / 2 * Tan(a / 2) * Cos(c) + Ycentre

                                    Else

                                        Xposition = -rayon / 2 * Sqrt(2) * Sin(a / 2) * Sin(c) + Xcentre
                                        Yposition = -rayon / 2 * Sqrt(2) * Sin(a / 2) * Cos(c) + Ycentre

                                    End If

                                    rec_target_r.X = Abs(Int(Xposition - epais / 2))
                                    rec_target_r.Y = Abs(Int(Yposition - epais / 2))

                                    rec_target_r.Width = epais
                                    rec_target_r.Height = epais

                                    g.DrawEllipse(Pens.OrangeRed, rec_target_r)
                                End If

                            Next isy
                            'fin de la boucle traçant toutes les variantes

                        End If

                    End If
                    'fin partie grain 
                    '****************************************************************************************************************

                    If trace_REF AndAlso (lepx > 0 And lepx < lo_EBSD.NbpixX - 1 And lepy > 0 And lepy < lo_EBSD.NbpixY - 1) Then

                        Dim graink = igrain(lepx, lepy)

                        If graink <> 0 Then

                            ' The grain's XG and YG values are divided by the map steps and
                            ' truncated to get a pixel index. Example: XG = 12.7 with stepX = 0.5
                            ' gives 25.4, so column 25.
                            Dim grainkx As Integer = Int(XG(graink) / lo_EBSD.stepX)
                            Dim grainky As Integer = Int(YG(graink) / lo_EBSD.stepY)

                            'position du point ref

                            'Orientation du cristal 
                            Dim leulerefr As Single(,)
                            ReDim leulerefr(2, 2)

                            ' The reference panel projects the Euler angles stored at that pixel,
                            ' not the angles of the pixel being examined.
                            leulerefr = EULER(lo_EBSD.Phi1(grainkx, grainky), lo_EBSD.Phi0(grainkx, grainky), lo_EBSD.Phi2(grainkx, grainky))

                            If EBSD_Interface.RB_y_in_a.Checked = True And lo_EBSD.les_phases(lp - 1).SystemCrist = "Hexagonal" Then
                                leulerefr = EULER(lo_EBSD.Phi1(grainkx, grainky), lo_EBSD.Phi0(grainkx, grainky), lo_EBSD.Phi2(grainkx, grainky) + Math.PI / 3)
                            End If

                            leulerefr = rotate_repere_axe_angle(Math.PI / 2, "X", leulerefr)
                            leulerefr = rotate_repere_frame_user(leulerefr)

                            'Panneau 2 ************************************************************************************

                            'Si on veut  aussi voir les symetries 
                            'Boucle qui va tracer toutes les symetries
                            For isy = 0 To lo_EBSD.LesMatSyms(lp - 1).Rows.Count / 1 - 1 Step 1
                                'creer les point symetrique 

                                'Creation de la matrice sym(lepospot)
                                zet = MULTMATtable(leulerefr, lo_EBSD.LesMatSyms(lp - 1), isy)

                                cv = zet(0, 0) * le_h_d + zet(1, 0) * le_k_d + zet(2, 0) * le_l_d
                                av = zet(0, 1) * le_h_d + zet(1, 1) * le_k_d + zet(2, 1) * le_l_d
                                sr = zet(0, 2) * le_h_d + zet(1, 2) * le_k_d + zet(2, 2) * le_l_d


                                If Abs(cv) < 0.001 Then
                                    sy = 0.001
                                Else

                                    sy = cv

                                End If

                                If Abs(av) < 0.001 Then

                                    sv = 0.001 * Sign(av)
                                Else

                                    sv = av

                                End If

                                If Abs(sr) < 0.001 Then

                                    v = 0.001 * Sign(sr)
                                Else

                                    v = sr

                                End If

                                'Calcul de phi, couronne succesive en fonction de la distance au centre de la projection
                                If v < 0 Then
                                    a = PI - Acos(v)
                                Else
                                    a = Acos(v)
                                End If


                                If sy < 0 Then
                                    b = PI + Atan(sv / sy)
                                Else
                                    b = Atan(sv / sy)
                                End If


                                'Calcul de theta, position sur le cercle interieur divisé en 360 
                                If v < 0 Then
                                    c = b + PI
                                Else
                                    c = b
                                End If


                                'Calcul des positions de chaque point sur le cercle et ajout au rayon 
                                If la_stereo = True Then


                                    Xposition = -rayon / 2 * Tan(a / 2) * Sin(c) + Xcentre
                                    Yposition = -rayon / 2 * Tan(a / 2) * Cos(c) + Ycentre

                                Else

                                    Xposition = -rayon / 2 * Sqrt(2) * Sin(a / 2) * Sin(c) + Xcentre
                                    Yposition = -rayon / 2 * Sqrt(2) * Sin(a / 2) * Cos(c) + Ycentre

                                End If

                                rec_target_r.X = Abs(Int(Xposition - epais / 2))
                                rec_target_r.Y = Abs(Int(Yposition - epais / 2))
                                rec_target_r.Width = epais
                                rec_target_r.Height = epais

                                ' Dodger blue marks the reference orientation, with the same 10 px
                                ' size as the grain circles.
                                g.DrawEllipse(Pens.DodgerBlue, rec_target_r)
                                If Math.Round(Math.Abs(a - PI / 2), 2) < 0.01 Then

                                    v = -v

                                    If v < 0 Then
                                        a = PI - Acos(v)
                                    Else
                                        a = Acos(v)
                                    End If


                                    If sy < 0 Then
                                        b = PI + Atan(sv / sy)
                                    Else
                                        b = Atan(sv / sy)
                                    End If


                                    'Calcul de theta, position sur le cercle interieur divisé en 360 
                                    If v < 0 Then
                                        c = b + PI
                                    Else
                                        c = b
                                    End If


                                    'Calcul des positions de chaque point sur le cercle et ajout au rayon 
                                    If la_stereo = True Then


                                        Xposition = -rayon / 2 * Tan(a / 2) * Sin(c) + Xcentre
                                        Yposition = -rayon / 2 * Tan(a / 2) * Cos(c) + Ycentre

                                    Else

                                        Xposition = -rayon / 2 * Sqrt(2) * Sin(a / 2) * Sin(c) + Xcentre
                                        Yposition = -rayon / 2 * Sqrt(2) * Sin(a / 2) * Cos(c) + Ycentre

                                    End If

                                    rec_target_r.X = Abs(Int(Xposition - epais / 2))
                                    rec_target_r.Y = Abs(Int(Yposition - epais / 2))

                                    rec_target_r.Width = epais
                                    rec_target_r.Height = epais


                                    g.DrawEllipse(Pens.DodgerBlue, rec_target_r)
                                End If

                            Next isy
                            'fin de la boucle traçant toutes les variantes
                        End If

                    End If
                    'fin partie grain

                End If


                ' rot_e is the main orientation for the pixel being examined. It is the base for
                ' the main poles and, in the variant block, for the parent poles.
                rot_e = leulereff
                ' pts collects the projected main poles. P1 and P2 collect the two ends of each
                ' trace line and are filled only when traces are shown.
                Dim pts = New List(Of PointF)
                Dim P1 = New List(Of PointF)
                Dim P2 = New List(Of PointF)

                'Panneau 2 ************************************************************************************

                'Si on veut  aussi voir les symetries 
                'Boucle qui va tracer toutes les symetries
                For isy = 0 To lo_EBSD.LesMatSyms(lp - 1).Rows.Count / 1 - 1 Step 1
                    'creer les point symetrique 

                    'Creation de la matrice sym(lepospot)
                    zet = MULTMATtable(rot_e, lo_EBSD.LesMatSyms(lp - 1), isy)

                    cv = zet(0, 0) * le_h_d + zet(1, 0) * le_k_d + zet(2, 0) * le_l_d
                    av = zet(0, 1) * le_h_d + zet(1, 1) * le_k_d + zet(2, 1) * le_l_d
                    sr = zet(0, 2) * le_h_d + zet(1, 2) * le_k_d + zet(2, 2) * le_l_d


                    If Abs(cv) < 0.001 Then
                        sy = 0.001
                    Else

                        sy = cv

                    End If

                    If Abs(av) < 0.001 Then

                        sv = 0.001 * Sign(av)
                    Else

                        sv = av

                    End If

                    If Abs(sr) < 0.001 Then

                        v = 0.001 * Sign(sr)
                    Else

                        v = sr

                    End If

                    'Calcul de phi, couronne succesive en fonction de la distance au centre de la projection
                    If v < 0 Then
                        a = PI - Acos(v)
                    Else
                        a = Acos(v)
                    End If


                    If sy < 0 Then
                        b = PI + Atan(sv / sy)
                    Else
                        b = Atan(sv / sy)
                    End If


                    'Calcul de theta, position sur le cercle interieur divisé en 360 
                    If v < 0 Then
                        c = b + PI
                    Else
                        c = b
                    End If


                    'Calcul des positions de chaque point sur le cercle et ajout au rayon 
                    If la_stereo = True Then


                        Xposition = -rayon / 2 * Tan(a / 2) * Sin(c) + Xcentre
                        Yposition = -rayon / 2 * Tan(a / 2) * Cos(c) + Ycentre

                    Else

                        Xposition = -rayon / 2 * Sqrt(2) * Sin(a / 2) * Sin(c) + Xcentre
                        Yposition = -rayon / 2 * Sqrt(2) * Sin(a / 2) * Cos(c) + Ycentre

                    End If

                    ' Coordinates are rounded to three decimals so that Distinct can merge
                    ' operators that land on the same spot. Without rounding, two equivalent poles
                    ' would need exactly equal floats to be merged.
                    pts.Add(New PointF(Math.Round(Xposition, 3), Math.Round(Yposition, 3)))

                    If EBSD_Interface.cb_local_show_traces.Checked Then

                        ' The screen y axis points down, so dy2 is negated to give ordinary math
                        ' coordinates relative to the centre.
                        Dim dx2 As Single = Xposition - Xcentre
                        Dim dy2 As Single = -(Yposition - Ycentre)
                        ' ang is perpendicular to the centre-to-pole direction. When dx2 is 0,
                        ' Single division gives Infinity, Atan returns PI/2 and ang = 0, so a pole
                        ' straight above the centre gets a horizontal trace.
                        Dim ang As Single = PI / 2 - Math.Atan(dy2 / dx2)
                        ' The two ends lie on the rim at ang + PI and at ang, so each trace is a
                        ' full diameter at right angles to its pole.
                        Dim x1 As Single = Math.Round(rayon / 2 * Cos(ang + PI) + Xcentre, 3)
                        Dim y1 As Single = Math.Round(rayon / 2 * Sin(ang + PI) + Ycentre, 3)
                        Dim x2 As Single = Math.Round(rayon / 2 * Cos(ang) + Xcentre, 3)
                        Dim y2 As Single = Math.Round(rayon / 2 * Sin(ang) + Ycentre, 3)
                        P1.Add((New PointF(x1, y1)))
                        P2.Add((New PointF(x2, y2)))


                    End If


                    ' The rim duplicate is added to pts only, so it gets a marker but no separate
                    ' trace.
                    If Math.Round(Math.Abs(a - PI / 2), 2) < 0.01 Then

                        v = -v

                        If v < 0 Then
                            a = PI - Acos(v)
                        Else
                            a = Acos(v)
                        End If


                        If sy < 0 Then
                            b = PI + Atan(sv / sy)
                        Else
                            b = Atan(sv / sy)
                        End If


                        'Calcul de theta, position sur le cercle interieur divisé en 360 
                        If v < 0 Then
                            c = b + PI
                        Else
                            c = b
                        End If


                        'Calcul des positions de chaque point sur le cercle et ajout au rayon 
                        If la_stereo = True Then


                            Xposition = -rayon / 2 * Tan(a / 2) * Sin(c) + Xcentre
                            Yposition = -rayon / 2 * Tan(a / 2) * Cos(c) + Ycentre

                        Else

                            Xposition = -rayon / 2 * Sqrt(2) * Sin(a / 2) * Sin(c) + Xcentre
                            Yposition = -rayon / 2 * Sqrt(2) * Sin(a / 2) * Cos(c) + Ycentre

                        End If

                        pts.Add(New PointF(Math.Round(Xposition, 3), Math.Round(Yposition, 3)))

                    End If




                Next isy
                'fin de la boucle traçant toutes les variantes

                pts = pts.Distinct.ToList

                ' Each remaining distinct pole gets a filled 7 px marker.
                For i As Integer = 0 To pts.Count - 1

                    rec_target_r.X = Abs(Int(pts(i).X - epaisrefl_G / 2))
                    rec_target_r.Y = Abs(Int(pts(i).Y - epaisrefl_G / 2))

                    rec_target_r.Width = epaisrefl_G
                    rec_target_r.Height = epaisrefl_G



                    If EBSD_Interface.cb_local_show_traces.Checked Then

                        ' With traces on, the marker colour comes from labels_clusters_couleurs at
                        ' index i, which must have at least pts.Count entries. With traces off,
                        ' every marker is green-yellow.
                        fillbrush = New SolidBrush(labels_clusters_couleurs(i))
                        g.FillEllipse(fillbrush, rec_target_r)

                    Else

                        fillbrush = New SolidBrush(Color.GreenYellow)
                        g.FillEllipse(fillbrush, rec_target_r)

                    End If
                    fillbrush.Dispose()


                Next

                If EBSD_Interface.cb_local_show_traces.Checked Then


                    ' P1 and P2 are deduplicated independently, and the lines below pair their
                    ' elements by index.
                    P1 = P1.Distinct.ToList
                    P2 = P2.Distinct.ToList

                    For i As Integer = 0 To P1.Count - 1

                        ' Traces are dashed, 2 px wide, with the palette colour at the same index
                        ' i.
                        Dim pen As New Pen(labels_clusters_couleurs(i), 2)
                        pen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
                        g.DrawLine(pen, P1(i), P2(i))
                        pen.Dispose()
                    Next


                End If

                'Panneau 3-----------------------------------------------------------
                'Si on veut également voir les variantes 
                If trace_variants Then
                    Dim pts2 = New List(Of PointF)


                    ' The Integer holding 7 receives 8.75, which rounds to 9. The parent-pole
                    ' markers are therefore slightly larger than the main poles drawn before them.
                    epaisrefl_G = epaisrefl_G * 1.25

                    ' A rotation angle of almost zero means no variants are drawn.
                    If Math.Abs(le_om) > 0.000001 Then

                        Dim leulerefv As Single(,)
                        ReDim leulerefv(2, 2)

                        ' Rebuilt from lf2, including the hexagonal 60 degree shift when it
                        ' applied, and through the same frame chain as leulereff. It therefore
                        ' matches the main orientation.
                        leulerefv = EULER(lf1, lf0, lf2)
                        leulerefv = rotate_repere_axe_angle(Math.PI / 2, "X", leulerefv)
                        leulerefv = rotate_repere_frame_user(leulerefv)

                        Dim t1_g, t0_g, t2_g As Single
                        Dim rot As TripletEuler

                        ' The Euler triple from MatToEul is what EULERtrans receives on the next
                        ' line.
                        rot = MatToEul(leulerefv)
                        t1_g = rot.fi1
                        t0_g = rot.fi
                        t2_g = rot.fi2

                        Dim rot_euler_c As Single(,)

                        rot_euler_c = EULERtrans(t1_g, t0_g, t2_g) 'Tranposée de la matrice de rotation associée aux angles d'Euler 

                        ' rot_euler_c holds the transpose of leulerefv. MULTMATVEC below uses it
                        ' to map the crystal direction into the figure's frame.
                        rot_euler_c = mattrans(leulerefv, 2)

                        rot_e = leulerefv


                        'Creation de la matrice du vecteur h,k,l
                        Dim hkl_v(2) As Single


                        Dim rot_e_w As Single(,)
                        ReDim rot_e_w(2, 2)


                        Dim hkl_v_r As Single(,)
                        ReDim hkl_v_r(2, 2)

                        Dim nbsyms As Single
                        ' One pass per symmetry operator when equivalents are wanted.
                        nbsyms = lo_EBSD.LesMatSyms(lp - 1).Rows.Count


                        ' le_om is converted in place. It is a ByVal copy, so the caller's value
                        ' in degrees is not changed.
                        le_om = le_om * Math.PI / 180

                        ' Without equivalents only operator 0 is used, giving one rotation axis
                        ' and one set of variant poles.
                        If trace_equivalent = False Then
                            nbsyms = 1
                        End If
                        ' nbv counts the distinct parent-pole markers drawn so far and serves as
                        ' the palette index. The first drawn marker uses colour 0.
                        Dim nbv As Integer = -1

                        ' i is a Single and is passed as the operator row number to MULTVECtable
                        ' and MULTMATtable.
                        For i As Single = 0 To nbsyms - 1 Step 1


                            hkl_v(0) = le_u
                            hkl_v(1) = le_v
                            hkl_v(2) = le_w

                            'Calcul de la normale dans le repère de travail 
                            lennum = 1
                            If EBSD_Interface.RB_x_in_a.Checked = True Then
                                lennum = 2
                            End If


                            ' The rotation axis comes from [u,v,w] through calculnormal, using the
                            ' same lennum rule as the plane normal. It replaces the values just
                            ' stored from le_u, le_v and le_w.
                            La_normale = calculnormal(le_u, le_v, le_w, lo_EBSD.les_phases(lp - 1), lennum)
                            hkl_v(0) = La_normale.X
                            hkl_v(1) = La_normale.Y
                            hkl_v(2) = La_normale.Z

                            Dim norme1 As Single

                            ' Requires a non-zero [u,v,w], because ROTW below receives this unit
                            ' vector as its axis.
                            norme1 = Math.Sqrt(hkl_v(0) * hkl_v(0) + hkl_v(1) * hkl_v(1) + hkl_v(2) * hkl_v(2))
                            hkl_v(0) = hkl_v(0) / norme1
                            hkl_v(1) = hkl_v(1) / norme1
                            hkl_v(2) = hkl_v(2) / norme1


                            ' Operator i is applied to the axis first, then the transposed
                            ' orientation. The axis is then in the same frame as the projected
                            ' poles.
                            hkl_v = MULTVECtable(hkl_v, lo_EBSD.LesMatSyms(lp - 1), i)
                            hkl_v = MULTMATVEC(rot_euler_c, hkl_v, 2) 'Produit de la transposée de leulerefv avec le vecteur hkl_v


                            'Rotation du vecteur du plan autour de la direction de l'indexation. 

                            rot_e_w = ROTW(hkl_v(0), hkl_v(1), hkl_v(2), le_om)
                            Dim eul As TripletEuler

                            ' Computes hkl_v_r = rot_e_w times the transpose of rot_e, by summing
                            ' rot_e_w(ii,kk)*rot_e(jj,kk). This gives the crystal orientation
                            ' after rotating by le_om about the chosen axis.
                            For ii = 0 To 2 Step 1
                                For jj = 0 To 2 Step 1
                                    hkl_v_r(ii, jj) = 0
                                    For kk = 0 To 2 Step 1
                                        hkl_v_r(ii, jj) = hkl_v_r(ii, jj) + rot_e_w(ii, kk) * rot_e(jj, kk)
                                    Next
                                Next
                            Next
                            'composition avec la direction du cristal de travail  
                            eul = MatToEul(hkl_v_r)

                            ' The round trip through MatToEul and EULER rebuilds the variant
                            ' matrix from its Euler angles, so it follows the same convention as
                            ' every other orientation matrix here.
                            hkl_v_r = EULER(eul.fi1, eul.fi, eul.fi2)

                            ' Projects the parent (h,k,l) pole under operator i, using the
                            ' unrotated orientation. The filled marker drawn below therefore shows
                            ' where each variant family starts.
                            zet = MULTMATtable(rot_e, lo_EBSD.LesMatSyms(lp - 1), i)

                            cv = zet(0, 0) * le_h_d + zet(1, 0) * le_k_d + zet(2, 0) * le_l_d
                            av = zet(0, 1) * le_h_d + zet(1, 1) * le_k_d + zet(2, 1) * le_l_d
                            sr = zet(0, 2) * le_h_d + zet(1, 2) * le_k_d + zet(2, 2) * le_l_d


                            If Abs(cv) < 0.001 Then
                                sy = 0.001
                            Else

                                sy = cv

                            End If

                            If Abs(av) < 0.001 Then

                                sv = 0.001 * Sign(av)
                            Else

                                sv = av

                            End If

                            If Abs(sr) < 0.001 Then

                                v = 0.001 * Sign(sr)
                            Else

                                v = sr

                            End If

                            'Calcul de phi, couronne succesive en fonction de la distance au centre de la projection
                            If v < 0 Then
                                a = PI - Acos(v)
                            Else
                                a = Acos(v)
                            End If


                            If sy < 0 Then
                                b = PI + Atan(sv / sy)
                            Else
                                b = Atan(sv / sy)
                            End If


                            'Calcul de theta, position sur le cercle interieur divisé en 360 
                            If v < 0 Then
                                c = b + PI
                            Else
                                c = b
                            End If


                            'Calcul des positions de chaque point sur le cercle et ajout au rayon 
                            If la_stereo = True Then


                                Xposition = -rayon / 2 * Tan(a / 2) * Sin(c) + Xcentre
                                Yposition = -rayon / 2 * Tan(a / 2) * Cos(c) + Ycentre

                            Else

                                Xposition = -rayon / 2 * Sqrt(2) * Sin(a / 2) * Sin(c) + Xcentre
                                Yposition = -rayon / 2 * Sqrt(2) * Sin(a / 2) * Cos(c) + Ycentre

                            End If



                            Dim pen As Pen

                            ' The first operator always adds its parent pole. Later operators add
                            ' theirs only if no earlier marker lies within 0.0001 in both
                            ' coordinates. A repeat jumps to skip, which bypasses the variant
                            ' circles and the pen for that operator.
                            If i = 0 Then

                                pts2.Add(New PointF(Math.Round(Xposition, 3), Math.Round(Yposition, 3)))
                                nbv = nbv + 1

                                pen = New Pen(labels_clusters_couleurs(nbv), 2)
                                ' No Int here: assigning the Single to the rectangle's Integer
                                ' property rounds it, so this marker may sit one pixel off from
                                ' one built with Int.
                                rec_target_r.X = Abs(Xposition - epaisrefl_G / 2)
                                rec_target_r.Y = Abs(Yposition - epaisrefl_G / 2)
                                rec_target_r.Width = epaisrefl_G
                                rec_target_r.Height = epaisrefl_G
                                fillbrush = New SolidBrush(labels_clusters_couleurs(nbv))
                                g.FillEllipse(fillbrush, rec_target_r)
                                fillbrush.Dispose()


                            Else


                                For ii = 0 To pts2.Count - 1

                                    If Math.Abs(Math.Round(Xposition, 3) - pts2(ii).X) < 0.0001 And Math.Abs(Math.Round(Yposition, 3) - pts2(ii).Y) < 0.0001 Then
                                        GoTo skip
                                    End If


                                Next

                                pts2.Add(New PointF(Math.Round(Xposition, 3), Math.Round(Yposition, 3)))
                                nbv = nbv + 1

                                pen = New Pen(labels_clusters_couleurs(nbv), 2)


                                rec_target_r.X = Abs(Xposition - epaisrefl_G / 2)
                                rec_target_r.Y = Abs(Yposition - epaisrefl_G / 2)
                                rec_target_r.Width = epaisrefl_G
                                rec_target_r.Height = epaisrefl_G
                                fillbrush = New SolidBrush(labels_clusters_couleurs(nbv))
                                g.FillEllipse(fillbrush, rec_target_r)
                                fillbrush.Dispose()

                            End If

                            'Creation des symétriques de ceux vecteurs dans le repère de travail pour la figure de refmvt

                            'Boucle qui va tracer toutes les symetries
                            For isy = 0 To lo_EBSD.LesMatSyms(lp - 1).Rows.Count / 1 - 1 Step 1
                                'creer les point symetrique 

                                'Creation de la matrice sym(lepospot)
                                zet = MULTMATtable(hkl_v_r, lo_EBSD.LesMatSyms(lp - 1), isy)

                                ' Poles of the rotated orientation hkl_v_r, taken over every
                                ' operator. They are drawn as hollow circles with the pen of the
                                ' parent marker, so each variant family shares its parent's
                                ' colour.
                                cv = zet(0, 0) * le_h_d + zet(1, 0) * le_k_d + zet(2, 0) * le_l_d
                                av = zet(0, 1) * le_h_d + zet(1, 1) * le_k_d + zet(2, 1) * le_l_d
                                sr = zet(0, 2) * le_h_d + zet(1, 2) * le_k_d + zet(2, 2) * le_l_d


                                If Abs(cv) < 0.001 Then
                                    sy = 0.001
                                Else

                                    sy = cv

                                End If

                                If Abs(av) < 0.001 Then

                                    sv = 0.001 * Sign(av)
                                Else

                                    sv = av

                                End If

                                If Abs(sr) < 0.001 Then

                                    v = 0.001 * Sign(sr)
                                Else

                                    v = sr

                                End If

                                'Calcul de phi, couronne succesive en fonction de la distance au centre de la projection
                                If v < 0 Then
                                    a = PI - Acos(v)
                                Else
                                    a = Acos(v)
                                End If


                                If sy < 0 Then
                                    b = PI + Atan(sv / sy)
                                Else
                                    b = Atan(sv / sy)
                                End If


                                'Calcul de theta, position sur le cercle interieur divisé en 360 
                                If v < 0 Then
                                    c = b + PI
                                Else
                                    c = b
                                End If


                                'Calcul des positions de chaque point sur le cercle et ajout au rayon 
                                If la_stereo = True Then


                                    Xposition = -rayon / 2 * Tan(a / 2) * Sin(c) + Xcentre
                                    Yposition = -rayon / 2 * Tan(a / 2) * Cos(c) + Ycentre

                                Else

                                    Xposition = -rayon / 2 * Sqrt(2) * Sin(a / 2) * Sin(c) + Xcentre
                                    Yposition = -rayon / 2 * Sqrt(2) * Sin(a / 2) * Cos(c) + Ycentre

                                End If


                                rec_target_r.X = Abs(Int(Xposition - epaisrefl_G / 2))
                                rec_target_r.Y = Abs(Int(Yposition - epaisrefl_G / 2))
                                rec_target_r.Width = epaisrefl_G
                                rec_target_r.Height = epaisrefl_G


                                g.DrawEllipse(pen, rec_target_r)
                                If Math.Round(Math.Abs(a - PI / 2), 2) < 0.01 Then

                                    v = -v

                                    If v < 0 Then
                                        a = PI - Acos(v)
                                    Else
                                        a = Acos(v)
                                    End If


                                    If sy < 0 Then
                                        b = PI + Atan(sv / sy)
                                    Else
                                        b = Atan(sv / sy)
                                    End If


                                    'Calcul de theta, position sur le cercle interieur divisé en 360 
                                    If v < 0 Then
                                        c = b + PI
                                    Else
                                        c = b
                                    End If


                                    'Calcul des positions de chaque point sur le cercle et ajout au rayon 
                                    If la_stereo = True Then


                                        Xposition = -rayon / 2 * Tan(a / 2) * Sin(c) + Xcentre
                                        Yposition = -rayon / 2 * Tan(a / 2) * Cos(c) + Ycentre

                                    Else

                                        Xposition = -rayon / 2 * Sqrt(2) * Sin(a / 2) * Sin(c) + Xcentre
                                        Yposition = -rayon / 2 * Sqrt(2) * Sin(a / 2) * Cos(c) + Ycentre

                                    End If

                                    rec_target_r.X = Abs(Int(Xposition - epaisrefl_G / 2))
                                    rec_target_r.Y = Abs(Int(Yposition - epaisrefl_G / 2))

                                    rec_target_r.Width = epaisrefl_G
                                    rec_target_r.Height = epaisrefl_G

                                    g.DrawEllipse(pen, rec_target_r)


                                End If

                            Next isy
                            ' Disposed at the end of each pass that drew variants. Passes that
                            ' jumped to skip never created a pen.
                            pen.Dispose()
skip:
                        Next


                    End If

                End If
                ' The old image is kept so it can be released only after the new bitmap is in
                ' place.
                Dim oldImage As System.Drawing.Image = la_PicBox.Image
                la_PicBox.Image = bmp
                ' Disposing after the swap ensures the PictureBox is never left pointing at a
                ' disposed image.
                If oldImage IsNot Nothing Then oldImage.Dispose()
            End If

        End If

        ' The Graphics is always released. The bitmap is disposed only if it was not handed to the
        ' PictureBox, which covers an unchanged pixel and lp = 0.
        g.Dispose()
        If la_PicBox.Image IsNot bmp Then bmp.Dispose()

    End Sub

End Class
