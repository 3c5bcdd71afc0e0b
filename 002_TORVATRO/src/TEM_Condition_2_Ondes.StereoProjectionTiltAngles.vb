' Projects crystal plane normals and zone-axis directions onto a stereographic net drawn in a
' picture box, and computes tilt angles for a lattice vector. projection_stereo_to_graphic orients
' each vector with EULER times rot_tilt_ini, optionally gives it a quarter turn for double tilt,
' folds it onto the upper hemisphere, projects it and turns it in the screen plane. It then draws
' a marker, a label and, near the rim, a mirror, storing screen points into les_plans and
' la_dir_ZA_PF. The Calculer_* functions reuse that orientation step and reduce the rotated vector
' to acute angles. The *_Graph functions take raw indices and one angle, with no orientation.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Math
Imports System.Runtime.InteropServices.Marshal
Imports LiveCharts.Wpf
Imports System.Windows.Forms.DataVisualization.Charting
Imports LiveCharts
Imports LiveCharts.Defaults
Imports System.Reflection.Emit
Imports System.Linq
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.StartPanel
Imports System.Security.Cryptography
Imports System.Diagnostics.Eventing

Partial Public Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws every pole of lesplans, then, when RB_ZONES_AXIS is checked, every zone-axis
    ''' direction, onto gfdp. Each loop pass rebuilds the orientation, projects, places and labels
    ''' one item on its own, so items interact only through the shared lists written here. les_plans
    ''' is indexed with the loop index over lesplans, so it must hold at least as many items.
    ''' </summary>
    Public Sub projection_stereo_to_graphic(gfdp As Graphics, lesplans As List(Of un_plan), les_euler As TripletEuler,
                                            lapicbox As PictureBox, larotdansleplan As Single)


        Dim a, b, c, d, e, f, g, h As Single

        ' Marker diameter in pixels for plane poles; rectangles are centred on the projected point
        ' by subtracting half of it.
        Dim le_diametre_du_reseau As Integer = 8
        Dim marge_bord As Integer = 25
        Dim h_pix_cadre_reseau, d2, i, j, k, l As Single
        h_pix_cadre_reseau = lapicbox.Height - 2 * marge_bord
        ' The net radius i is half the smaller inner dimension left after a 25-pixel margin on
        ' each side, so the circle fits both ways; e.g. a 600x400 box gives min(550, 350) = 350
        ' and i = 175.
        h_pix_cadre_reseau = System.Math.Min(lapicbox.Height - 2 * marge_bord, lapicbox.Width - 2 * marge_bord)

        d2 = h_pix_cadre_reseau / 2

        i = d2
        k = lapicbox.Width - d2 - marge_bord


        ' (k, l), the picture-box centre, is the origin of every screen point; the value given to
        ' k just above is overwritten on the next line.
        l = lapicbox.Height / 2
        k = lapicbox.Width / 2

        Dim le_rect_dplan As Rectangle


        For aaa = 0 To lesplans.Count - 1

            ' a, b, c take the plane indices and are scaled to unit length, with h reused as their
            ' norm; a (0, 0, 0) plane gives 0/0 and NaN coordinates.
            a = lesplans(aaa).h
            b = lesplans(aaa).k
            c = lesplans(aaa).l
            'passage en vecteur unitaire
            h = System.Math.Sqrt(a * a + b * b + c * c)
            a = a / h
            b = b / h
            c = c / h

            'application de la matrice de rotation
            Dim matemp As Single(,)

            ' The orientation matrix is EULER of the three angles multiplied by the initial tilt
            ' matrix from rot_tilt_ini.
            matemp = EULER(les_euler.fi1, les_euler.fi, les_euler.fi2)
            Dim temp1(2, 2) As Single
            temp1 = rot_tilt_ini()
            matemp = matmul(matemp, temp1, 2)


            ' Each output dots a column of matemp with (a, b, c), so the vector is multiplied by
            ' the transpose of matemp; f is the component along the viewing axis and decides the
            ' hemisphere.
            d = matemp(0, 0) * a + matemp(1, 0) * b + matemp(2, 0) * c
            e = matemp(0, 1) * a + matemp(1, 1) * b + matemp(2, 1) * c
            f = matemp(0, 2) * a + matemp(1, 2) * b + matemp(2, 2) * c

            If RB_Condition_ROTATION_TILT.Checked = True Then
            End If
            If RB_Condition_Double_TILT.Checked = True Then

                'rotation de  pi/2 autour de Y' pour regarder la direction en direct
                Dim angtilt As Single
                Dim mattilt As Single(,)
                angtilt = -pi / 2
                ' With angtilt a quarter turn, Cos is about 0 and Sin is -1, so applying this
                ' matrix through its columns maps (d, e, f) to (d, -f, e): the old e becomes the
                ' viewing component.
                mattilt = New Single(2, 2) {{1, 0, 0}, {0, Cos(angtilt), -Sin(angtilt)}, {0, Sin(angtilt), Cos(angtilt)}}

                Dim taa, tbb, tcc As Single

                ' The old components are copied first because d, e and f are overwritten one by
                ' one while all three old values are still needed.
                taa = d
                tbb = e
                tcc = f

                d = mattilt(0, 0) * taa + mattilt(1, 0) * tbb + mattilt(2, 0) * tcc
                e = mattilt(0, 1) * taa + mattilt(1, 1) * tbb + mattilt(2, 1) * tcc
                f = mattilt(0, 2) * taa + mattilt(1, 2) * tbb + mattilt(2, 2) * tcc
            End If


            ' A pole with negative f lies on the lower hemisphere, so its antipode is used
            ' instead; afterwards f is at least 0, which keeps 1 + f at 1 or more and the point
            ' inside the circle.
            If f < 0 Then
                d = -d
                e = -e
                f = Abs(f)
            End If


            'projection stéréo visuelle positive
            Dim rr, u, v As Single
            Dim pix_large As Single

            '''''''''''''''''''''''''''''''''''''''
            'projection stéréographique visuelle
            '''''''''''''''''''''''''''''''''''''''

            rr = 1
            ' Stereographic projection scaled to radius i: a unit vector with f >= 0 lands at
            ' distance i*sqrt((1-f)/(1+f)) <= i, so (0, 0, 1) falls on the centre and (1, 0, 0) on
            ' the rim at u = i.
            u = i * d / (rr + f)
            v = i * e / (rr + f)


            'rotation de ordi autour de la direction incidente'

            Dim mat_rot_plan(2, 2) As Single

            ' Only the top-left 2x2 block of this shared frame rotation is used below, to turn (u,
            ' v) in the screen plane.
            mat_rot_plan = mat1D_to_mat2D(ModulepublicDeclarations.mat_rot_frame)

            matemp = matmul(matemp, mat_rot_plan, 2)
            Dim mat_rot_Pinv As Array
            mat_rot_Pinv = mattrans(mat_rot_plan, 2)
            matemp = matmul(matemp, mat_rot_Pinv, 2)

            'fin du rajout de la rotation des frames


            'application de la rotation dans le plan 
            d = mat_rot_plan(0, 0) * u + mat_rot_plan(0, 1) * v + k
            e = mat_rot_plan(1, 0) * u + mat_rot_plan(1, 1) * v + l


            ' d and e now hold the screen position, (u, v) rotated by the 2x2 block and shifted by
            ' the centre; Rectangle fields are Integer, so the Single values are rounded to whole
            ' pixels here.
            le_rect_dplan.X = d - le_diametre_du_reseau / 2
            le_rect_dplan.Y = e - le_diametre_du_reseau / 2
            le_rect_dplan.Width = le_diametre_du_reseau
            le_rect_dplan.Height = le_diametre_du_reseau

            ' With zone axes shown, plane poles are drawn translucent (alpha 96) underneath the
            ' zone-axis markers painted later in this call.
            If RB_ZONES_AXIS.Checked = True Then

                gfdp.FillEllipse(New SolidBrush(Color.FromArgb(96, lesplans(aaa).couleur)), le_rect_dplan)

            Else

                gfdp.FillEllipse(New SolidBrush(lesplans(aaa).couleur), le_rect_dplan)

            End If

            ' The screen point goes into les_plans, not into the lesplans parameter, and the item
            ' is assigned back at the same index so the change is kept even when un_plan is a
            ' value type.
            Dim le_plan_courant As un_plan
            le_plan_courant = les_plans(aaa)
            le_plan_courant.ChangePF_pt1(New PointF(d, e))


            'refletce
            Dim uu, vv As Single

            ' uu and vv are the rotated offsets without the (k, l) shift, so pix_large is the
            ' squared pixel distance of the pole from the net centre.
            uu = mat_rot_plan(0, 0) * u + mat_rot_plan(0, 1) * v
            vv = mat_rot_plan(1, 0) * u + mat_rot_plan(1, 1) * v
            pix_large = uu ^ 2 + vv ^ 2
            Dim le_rect_dplan_refl As Rectangle


            ' A pole near the rim gets a second marker opposite the centre, since on the rim a
            ' pole and its antipode both have f = 0. The test compares squared radii: with i = 175
            ' and seuil_sym_fdp = 20, a pole at 174 px gives |30276 - 30625| = 349 < 400 and is
            ' mirrored, while one at 170 px gives 1725 and is not.
            If Abs(Round(pix_large - i ^ 2)) < seuil_sym_fdp ^ 2 Then

                le_rect_dplan_refl.X = -uu - le_diametre_du_reseau / 2 + k
                le_rect_dplan_refl.Y = -vv - le_diametre_du_reseau / 2 + l
                le_rect_dplan_refl.Width = le_rect_dplan.Width
                le_rect_dplan_refl.Height = le_rect_dplan.Height

                ' Only poles that pass the rim test get a mirror point stored.
                le_plan_courant.ChangePF_ptsym(New PointF((-uu + k), (-vv + l)))

                If RB_ZONES_AXIS.Checked = True Then

                    gfdp.FillEllipse(New SolidBrush(Color.FromArgb(96, lesplans(aaa).couleur)), le_rect_dplan_refl)

                Else

                    gfdp.FillEllipse(New SolidBrush(lesplans(aaa).couleur), le_rect_dplan_refl)

                End If
            End If

            les_plans(aaa) = le_plan_courant

            '---------------------------------------------
            'start: tentative legende
            '---------------------------------------------

            Dim le_message_du_plan As PointF = New PointF(le_rect_dplan.X + le_rect_dplan.Width, le_rect_dplan.Y + le_rect_dplan.Height)
            ' A new font is built for each item at the size set in NUD_Text_size.
            Dim TEXTFONTA As Font = New Font("Segoe UI", CSng(NUD_Text_size.Value), FontStyle.Bold)
            Dim lesymbole As String = ""


            ' Labels join the integer indices with no separator, so (1, -1, 0) reads 1-10; the
            ' hexagonal form puts a dot between the second and third index, and only the first
            ' phase's crystal system is checked.
            If les_phases(0).SystemCrist = "Hexagonal" Then

                lesymbole = (symb_dir_plan_1) + (lesplans(aaa).h_int).ToString + (lesplans(aaa).k_int).ToString + "." + (lesplans(aaa).l_int).ToString + symb_dir_plan_2

            Else

                lesymbole = (symb_dir_plan_1) + (lesplans(aaa).h_int).ToString + (lesplans(aaa).k_int).ToString + (lesplans(aaa).l_int).ToString + symb_dir_plan_2
            End If

            Dim lataillope As New SizeF(0, 0)
            ' The measured label size is used to set the label beside the marker on the side
            ' facing the net centre.
            lataillope = gfdp.MeasureString(lesymbole, TEXTFONTA)


            ' Screen y grows downward, so e <= l is the upper half. Upper right puts the label
            ' left of the marker, upper left below-right, lower right above-left and lower left
            ' above. The tests are separate Ifs, so on a boundary (d = k or e = l) the later one
            ' wins, and the exact centre uses the lower-left placement.
            If (d >= k And e <= l) Then
                le_message_du_plan = New PointF(le_rect_dplan.X - lataillope.Width, le_rect_dplan.Y)
            End If
            If (d <= k And e <= l) Then
                le_message_du_plan = New PointF(le_rect_dplan.X + le_rect_dplan.Width, le_rect_dplan.Y + le_rect_dplan.Height)
            End If
            If (d >= k And e >= l) Then
                le_message_du_plan = New PointF(le_rect_dplan.X - lataillope.Width, le_rect_dplan.Y - lataillope.Height)
            End If
            If (d <= k And e >= l) Then
                le_message_du_plan = New PointF(le_rect_dplan.X, le_rect_dplan.Y - lataillope.Height)
            End If
            If RB_ZONES_AXIS.Checked = True Then
                gfdp.DrawString(lesymbole, TEXTFONTA, New SolidBrush(Color.FromArgb(96, lesplans(aaa).couleur)), le_message_du_plan)
            Else
                gfdp.DrawString(lesymbole, TEXTFONTA, New SolidBrush(lesplans(aaa).couleur), le_message_du_plan)
            End If


            '---------------------------------------------
            '     start: tentative legende reflex
            '---------------------------------------------
            If Abs(Round(pix_large - i ^ 2)) < seuil_sym_fdp ^ 2 Then
                ' The mirror label reuses the same text and size, but its quadrant is judged from
                ' the mirror rectangle's top-left corner rather than its centre; the four tests
                ' cover every position, so the (0, 0) default is always replaced.
                Dim le_message_du_plan_refl As PointF = New PointF(0, 0)
                If (le_rect_dplan_refl.X >= k And le_rect_dplan_refl.Y <= l) Then
                    le_message_du_plan_refl = New PointF(le_rect_dplan_refl.X - lataillope.Width, le_rect_dplan_refl.Y)
                End If
                If (le_rect_dplan_refl.X <= k And le_rect_dplan_refl.Y <= l) Then
                    le_message_du_plan_refl = New PointF(le_rect_dplan_refl.X + le_rect_dplan_refl.Width, le_rect_dplan_refl.Y + le_rect_dplan_refl.Height)
                End If
                If (le_rect_dplan_refl.X >= k And le_rect_dplan_refl.Y >= l) Then
                    le_message_du_plan_refl = New PointF(le_rect_dplan_refl.X - lataillope.Width, le_rect_dplan_refl.Y - lataillope.Height)
                End If
                If (le_rect_dplan_refl.X <= k And le_rect_dplan_refl.Y >= l) Then
                    le_message_du_plan_refl = New PointF(le_rect_dplan_refl.X, le_rect_dplan_refl.Y - lataillope.Height)
                End If

                If RB_ZONES_AXIS.Checked = True Then
                    gfdp.DrawString(lesymbole, TEXTFONTA, New SolidBrush(Color.FromArgb(96, lesplans(aaa).couleur)), le_message_du_plan_refl)
                Else
                    gfdp.DrawString(lesymbole, TEXTFONTA, New SolidBrush(lesplans(aaa).couleur), le_message_du_plan_refl)
                End If
            End If

            '----------------------------------------------
            '   end reflex
            '----------------------------------------------


            '---------------------------------------------
            'end: tentative legende
            '---------------------------------------------
        Next

        '-----------------------------------------------------------------
        '---------------start: direction de zones------------------------
        '-----------------------------------------------------------------

        la_dir_ZA.Clear()
        ' These three lists are emptied on every call and refilled together, so index n in
        ' la_dir_ZA, la_dir_ZA_integer and la_dir_ZA_PF refers to the same axis; with zone axes
        ' off they stay empty.
        la_dir_ZA_PF.Clear()
        la_dir_ZA_integer.Clear()

        If RB_ZONES_AXIS.Checked = True Then
            'recuperation des index de la direction

            a = NUD_U.Value
            b = NUD_V.Value
            c = NUD_W.Value

            ' The indices from NUD_U, NUD_V and NUD_W go to GetUniqueDirections with the first
            ' phase's Groupe_Ponc2, and the returned list replaces la_dir_ZA_integer and drives
            ' the loop.
            la_dir_ZA_integer = GetUniqueDirections(a, b, c, les_phases(0).Groupe_Ponc2)

            For aaa = 0 To la_dir_ZA_integer.Count - 1

                'passage en vecteur unitaire
                Dim le_type_de_groupe As Integer = 2
                ' Miller_To_Ortho_DIRECTION turns the integer direction into Cartesian components
                ' for the first phase; convention 1 is passed when RB_X_in_a is checked, otherwise
                ' 2.
                If RB_X_in_a.Checked = True Then le_type_de_groupe = 1

                la_dir_ZA.Add(Miller_To_Ortho_DIRECTION(la_dir_ZA_integer.Item(aaa).X, la_dir_ZA_integer.Item(aaa).Y, la_dir_ZA_integer.Item(aaa).Z, les_phases(0), le_type_de_groupe))


                'application de la matrice de rotation
                Dim matemp As Single(,)

                matemp = EULER(les_euler.fi1, les_euler.fi, les_euler.fi2)

                Dim temp1(2, 2) As Single
                temp1 = rot_tilt_ini()
                matemp = matmul(matemp, temp1, 2)

                ' From here the direction goes through the same transpose, double-tilt, hemisphere
                ' and projection steps as the plane poles, so a change to one path needs the
                ' matching change in the other.
                d = matemp(0, 0) * la_dir_ZA(aaa).X + matemp(1, 0) * la_dir_ZA(aaa).Y + matemp(2, 0) * la_dir_ZA(aaa).Z
                e = matemp(0, 1) * la_dir_ZA(aaa).X + matemp(1, 1) * la_dir_ZA(aaa).Y + matemp(2, 1) * la_dir_ZA(aaa).Z
                f = matemp(0, 2) * la_dir_ZA(aaa).X + matemp(1, 2) * la_dir_ZA(aaa).Y + matemp(2, 2) * la_dir_ZA(aaa).Z

                If RB_Condition_ROTATION_TILT.Checked = True Then
                End If
                If RB_Condition_Double_TILT.Checked = True Then

                    'rotation de  pi/2 autour de Y' pour regarder la direction en direct
                    Dim angtilt As Single
                    Dim mattilt As Single(,)
                    angtilt = -pi / 2
                    mattilt = New Single(2, 2) {{1, 0, 0}, {0, Cos(angtilt), -Sin(angtilt)}, {0, Sin(angtilt), Cos(angtilt)}}

                    Dim taa, tbb, tcc As Single

                    taa = d
                    tbb = e
                    tcc = f

                    d = mattilt(0, 0) * taa + mattilt(1, 0) * tbb + mattilt(2, 0) * tcc
                    e = mattilt(0, 1) * taa + mattilt(1, 1) * tbb + mattilt(2, 1) * tcc
                    f = mattilt(0, 2) * taa + mattilt(1, 2) * tbb + mattilt(2, 2) * tcc
                End If

                'pour determiner si l'on voit le pole de la direction ou son symetryque
                If f < 0 Then
                    d = -d
                    e = -e
                    f = Abs(f)
                End If

                'projection stéréo visuelle positive
                Dim rr, u, v As Single

                '''''''''''''''''''''''''''''''''''''''
                'projection stéréographique visuelle
                '''''''''''''''''''''''''''''''''''''''

                rr = 1 'par defaut rayon de la sphere -> 1
                ' rr = 1 is the sphere radius in vector units; u and v come out in pixels because
                ' i multiplies them, as in the plane loop.
                u = i * d / (rr + f)
                v = i * e / (rr + f)

                'start botte carree


                Dim mat_rot_plan(2, 2) As Single

                'rotation en 3D correspond a la direction observateur ordi-> il faut a 1 0 0 -> direction epaisseur dans l'ecran
                Dim mat_rot_P As Array

                mat_rot_plan = mat1D_to_mat2D(ModulepublicDeclarations.mat_rot_frame)
                matemp = matmul(matemp, mat_rot_plan, 2)
                mat_rot_P = mattrans(mat_rot_plan, 2)
                matemp = matmul(matemp, mat_rot_P, 2)

                'Stop botte carree


                d = mat_rot_plan(0, 0) * u + mat_rot_plan(0, 1) * v + k
                e = mat_rot_plan(1, 0) * u + mat_rot_plan(1, 1) * v + l
                ' The screen point is appended before drawing, keeping la_dir_ZA_PF in step with
                ' la_dir_ZA.
                la_dir_ZA_PF.Add(New PointF(d, e))

                ' latailledir and lacouleurdir set the core marker size and colour; this Rectangle
                ' rounds to whole pixels, while the glow below uses RectangleF and keeps
                ' fractions.
                le_rect_dplan.X = d - latailledir / 2
                le_rect_dplan.Y = e - latailledir / 2
                le_rect_dplan.Width = latailledir
                le_rect_dplan.Height = latailledir


                Dim latailledir_glow As Single
                Dim le_rect_dplan_glow As RectangleF
                ' The marker is three concentric discs painted back to front: a translucent glow
                ' twice latailledir, an opaque dark ring 4 px wider than latailledir, then the
                ' core; latailledir = 10 gives 20, 14 and 10 px. Reordering the fills would hide
                ' the smaller discs.
                latailledir_glow = 2 * latailledir
                le_rect_dplan_glow.X = d - latailledir_glow / 2
                le_rect_dplan_glow.Y = e - latailledir_glow / 2
                le_rect_dplan_glow.Width = latailledir_glow
                le_rect_dplan_glow.Height = latailledir_glow
                gfdp.FillEllipse(New SolidBrush(Color.FromArgb(96, lacouleurdir)), le_rect_dplan_glow)

                Dim latailledir_contour As Single
                Dim le_rect_dplan_contour As Rectangle
                latailledir_contour = latailledir + 4
                le_rect_dplan_contour.X = d - latailledir_contour / 2
                le_rect_dplan_contour.Y = e - latailledir_contour / 2
                le_rect_dplan_contour.Width = latailledir_contour
                le_rect_dplan_contour.Height = latailledir_contour
                gfdp.FillEllipse(New SolidBrush(Color.FromArgb(255, 38, 46, 54)), le_rect_dplan_contour)


                gfdp.FillEllipse(New SolidBrush(lacouleurdir), le_rect_dplan)

                Dim message_du_plan_dir As PointF = New PointF(le_rect_dplan.X + le_rect_dplan.Width, le_rect_dplan.Y + le_rect_dplan.Height)
                Dim TEXTFONTA As Font = New Font("Segoe UI", CSng(NUD_Text_size.Value), FontStyle.Bold)
                Dim lesymbole As String = ""


                If les_phases(0).SystemCrist = "Hexagonal" Then
                    ' Direction labels use angle brackets instead of symb_dir_plan_1 and
                    ' symb_dir_plan_2, with the same hexagonal dot rule.
                    lesymbole = "<" + (la_dir_ZA_integer(aaa).X).ToString + (la_dir_ZA_integer(aaa).Y).ToString + "." + (la_dir_ZA_integer(aaa).Z).ToString + ">"

                Else

                    lesymbole = "<" + (la_dir_ZA_integer(aaa).X).ToString + (la_dir_ZA_integer(aaa).Y).ToString + (la_dir_ZA_integer(aaa).Z).ToString + ">"
                End If

                Dim lataillope As New SizeF(0, 0)
                lataillope = gfdp.MeasureString(lesymbole, TEXTFONTA)

                ' Same quadrant placement as the plane labels; direction labels are always drawn
                ' opaque.
                If (d >= k And e <= l) Then
                    message_du_plan_dir = New PointF(le_rect_dplan.X - lataillope.Width, le_rect_dplan.Y)
                End If
                If (d <= k And e <= l) Then
                    message_du_plan_dir = New PointF(le_rect_dplan.X + le_rect_dplan.Width, le_rect_dplan.Y + le_rect_dplan.Height)
                End If
                If (d >= k And e >= l) Then
                    message_du_plan_dir = New PointF(le_rect_dplan.X - lataillope.Width, le_rect_dplan.Y - lataillope.Height)
                End If
                If (d <= k And e >= l) Then
                    message_du_plan_dir = New PointF(le_rect_dplan.X, le_rect_dplan.Y - lataillope.Height)
                End If

                gfdp.DrawString(lesymbole, TEXTFONTA, New SolidBrush(lacouleurdir), message_du_plan_dir)


                '-------------------------------------------------------------------------------------------
                '       reflex
                '-------------------------------------------------------------------------------------------
                Dim uuu, vvv As Single

                ' The squared distance from the centre again decides whether the direction sits
                ' close enough to the rim to be mirrored through the centre.
                uuu = mat_rot_plan(0, 0) * u + mat_rot_plan(0, 1) * v
                vvv = mat_rot_plan(1, 0) * u + mat_rot_plan(1, 1) * v

                Dim pix_large2 As Single = uuu ^ 2 + vvv ^ 2


                If Abs(Round(pix_large2 - i ^ 2)) < seuil_sym_fdp ^ 2 Then

                    Dim le_rect_dplan_glow_sym As RectangleF
                    Dim latailledir_glow_sym As Single
                    latailledir_glow_sym = 2 * latailledir

                    le_rect_dplan_glow_sym.X = -uuu - latailledir_glow_sym / 2 + k
                    le_rect_dplan_glow_sym.Y = -vvv - latailledir_glow_sym / 2 + l
                    le_rect_dplan_glow_sym.Width = latailledir_glow_sym
                    le_rect_dplan_glow_sym.Height = latailledir_glow_sym

                    gfdp.FillEllipse(New SolidBrush(Color.FromArgb(96, lacouleurdir)), le_rect_dplan_glow_sym)

                    Dim le_rect_dplan_contour_sym As Rectangle

                    ' The ring size comes from latailledir_contour, set for the main marker in
                    ' this same iteration.
                    le_rect_dplan_contour_sym.X = -uuu - latailledir_contour / 2 + k
                    le_rect_dplan_contour_sym.Y = -vvv - latailledir_contour / 2 + l
                    le_rect_dplan_contour_sym.Width = latailledir_contour
                    le_rect_dplan_contour_sym.Height = latailledir_contour

                    gfdp.FillEllipse(New SolidBrush(Color.FromArgb(255, 38, 46, 54)), le_rect_dplan_contour_sym)


                    Dim le_rect_dplan_sym As Rectangle
                    le_rect_dplan_sym.X = -uuu - latailledir / 2 + k
                    le_rect_dplan_sym.Y = -vvv - latailledir / 2 + l
                    le_rect_dplan_sym.Width = latailledir
                    le_rect_dplan_sym.Height = latailledir

                    gfdp.FillEllipse(New SolidBrush(lacouleurdir), le_rect_dplan_sym)

                    Dim message_du_plan_dir_sym As PointF = New PointF(0, 0)

                    ' As for plane mirrors, the label quadrant is judged from the mirror
                    ' rectangle's corner.
                    If (le_rect_dplan_sym.X >= k And le_rect_dplan_sym.Y <= l) Then
                        message_du_plan_dir_sym = New PointF(le_rect_dplan_sym.X - lataillope.Width, le_rect_dplan_sym.Y)
                    End If
                    If (le_rect_dplan_sym.X <= k And le_rect_dplan_sym.Y <= l) Then
                        message_du_plan_dir_sym = New PointF(le_rect_dplan_sym.X + le_rect_dplan_sym.Width, le_rect_dplan_sym.Y + le_rect_dplan_sym.Height)
                    End If
                    If (le_rect_dplan_sym.X >= k And le_rect_dplan_sym.Y >= l) Then
                        message_du_plan_dir_sym = New PointF(le_rect_dplan_sym.X - lataillope.Width, le_rect_dplan_sym.Y - lataillope.Height)
                    End If
                    If (le_rect_dplan_sym.X <= k And le_rect_dplan_sym.Y >= l) Then
                        message_du_plan_dir_sym = New PointF(le_rect_dplan_sym.X, le_rect_dplan_sym.Y - lataillope.Height)
                    End If

                    gfdp.DrawString(lesymbole, TEXTFONTA, New SolidBrush(lacouleurdir), message_du_plan_dir_sym)


                End If
            Next aaa
        End If

    End Sub
    ''' <summary>
    ''' Returns the angle in degrees between (h, k, l) and the unit vector at angle gamma from X in
    ''' the XY plane. The 2π/a factor appears in scalaire and, through Norme, in D_i, so with Norme
    ''' as the vector length it cancels and a does not affect the result. E.g. (1, 0, 0) gives 60
    ''' for gamma = 60, while gamma = 120 gives acos(-0.5) = 120, returned as -60. A zero triple
    ''' gives 0/0 and NaN.
    ''' </summary>
    Public Function Calculer_Gamma_Alpha_Graph(h As Single, k As Single, l As Single, a As Double, gamma As Double) As Double
        Dim x, y, z As Double
        Dim alpha_rad, alpha_deg, gamma_rad, scalaire As Double

        Dim cos_alpha, sin_alpha, cos_gamma, sin_gamma As Double

        ' Calcul des coordonnées sur la sphère unité

        x = (2 * PI / a) * h
        y = (2 * PI / a) * k
        z = (2 * PI / a) * l

        Dim D_i As Double = Norme(x, y, z)

        ' Calcul de gamma en radians
        gamma_rad = gamma * PI / 180.0

        ' The scaled components are not unit length, so the product is divided by the vector's
        ' length D_i below to give the cosine.
        scalaire = x * Cos(gamma_rad) + y * Sin(gamma_rad)

        sin_alpha = Sin(gamma_rad)
        cos_alpha = Cos(gamma_rad)

        ' Calcul de alpha en radians
        alpha_rad = Acos(scalaire / D_i)

        'on repasse en degree
        alpha_deg = alpha_rad * 180.0 / PI

        ' Obtuse angles become their negative supplement, so the result lies in (-90, 90]; 150
        ' becomes -30, and a vector and its opposite give angles of opposite sign.
        If alpha_deg > 90 Then

            alpha_deg = alpha_deg - 180

        End If

        Return alpha_deg
    End Function

    ''' <summary>
    ''' Turns the unit vector of (h, k, l) by beta about Y and returns atan2(-y', z') in degrees,
    ''' the angle of its YZ projection, in (-180, 180]. The turn leaves y unchanged, so beta only
    ''' mixes X into Z. E.g. (0, 1, 0) gives -90 for any beta, and (0, 0, 1) gives 0 at beta = 0. A
    ''' zero triple makes every component NaN and so the result.
    ''' </summary>
    Public Function Compute_Beta_Alpha_Graph(h As Single, k As Single, l As Single, beta As Single) As Double

        'angle beta
        Dim beta_r As Double
        beta_r = beta * Math.PI / 180.0

        Dim longueur As Double
        longueur = Math.Sqrt(h * h + k * k + l * l)


        'creation du vecteur unitaire
        Dim n_original() As Double = {h / longueur, k / longueur, l / longueur}

        'rotation beta autour de l'axe Y

        Dim cos_beta As Double = Math.Cos(beta_r)
        Dim sin_beta As Double = Math.Sin(beta_r)

        ' Rotation about Y: x' = cos·x + sin·z, y' = y, z' = -sin·x + cos·z; with beta = 90, (1,
        ' 0, 0) becomes (0, 0, -1).
        Dim vecteur_projete() As Double = {cos_beta * n_original(0) + sin_beta * n_original(2), n_original(1), -sin_beta * n_original(0) + cos_beta * n_original(2)}

        'calcul de l'angle alpha

        Return Math.Atan2(-vecteur_projete(1), vecteur_projete(2)) * 180.0 / Math.PI
    End Function


    ''' <summary>
    ''' Orients the unit vector of (ph, pk, pl) with EULER(p1, p0, p2) times rot_tilt_ini, as the
    ''' projection does, and returns PointF(X = gamma, Y = alpha) in degrees. gamma is the acute
    ''' angle between the vector's XY shadow and Y, and alpha the vector's tilt out of the XY plane.
    ''' Calculer_beta_alpha, Calculer_alpha_only and Calculer_gamma_alpha_ZA repeat these first
    ''' steps and differ only in the projection and reference axes.
    ''' </summary>
    Public Function Calculer_gamma_alpha(ph As Single, pk As Single, pl As Single, p1 As Single, p0 As Single, p2 As Single) As PointF

        Dim matemp(2, 2) As Single
        Dim x, y, z As Single
        Dim xx, yy, zz As Single
        Dim a, b, c, ll As Single
        Dim alpha As Single
        Dim gamma As Single

        '#############################################################################
        'calcul de l'angle du plan et de la line du pic avec l'axe X de l'ES:
        '#############################################################################

        '1.D'abord on deroule les angle d'Euler en pixel vers coordonnées cartésiennes
        '#############################################################################
        a = Sqrt(ph * ph + pk * pk + pl * pl)
        ' A zero (ph, pk, pl) divides by zero here, and the NaN carries through to both returned
        ' angles.
        ph = ph / a
        pk = pk / a
        pl = pl / a

        matemp = EULER(p1, p0, p2)

        'application de la rotation globable de l'operateur mat_rot_M2D
        Dim temp1(2, 2) As Single
        temp1 = rot_tilt_ini()
        matemp = matmul(matemp, temp1, 2)


        '3. On passe dans le repere local de rotation  1X, 2Y, 3Z avec 1,2,3 le sens de rotation
        '   standart d'Euler (Euler>z puis x' puis z''>> ici Fi1>>Z>fi>X'>fi2>Z''

        xx = matemp(0, 0) * ph + matemp(1, 0) * pk + matemp(2, 0) * pl
        yy = matemp(0, 1) * ph + matemp(1, 1) * pk + matemp(2, 1) * pl
        zz = matemp(0, 2) * ph + matemp(1, 2) * pk + matemp(2, 2) * pl

        'Attention calcul de l'alpha

        If Abs(xx) < 0.001 Then x = 0.001 Else x = xx
        ' Tiny components are pushed to ±0.001: x always becomes +0.001, so x is never zero and
        ' any shadow that keeps x has nonzero length; y and z keep their sign, and an exact 0
        ' stays 0 because Sign(0) is 0.
        If Abs(yy) < 0.001 Then y = 0.001 * Sign(yy) Else y = yy
        If Abs(zz) < 0.001 Then z = 0.001 * Sign(zz) Else z = zz


        'vecteur normal cacule ds le plan
        a = Sqrt(x * x + y * y + z * z)
        Dim n_original As vecteur
        n_original.X = x / a
        n_original.Y = y / a
        n_original.Z = z / a

        ' n_proj drops Z and is normalised, giving the direction of the vector's shadow on the XY
        ' plane; its length cannot be zero because x is never zero.
        Dim n_proj As vecteur
        n_proj.X = x
        n_proj.Y = y
        n_proj.Z = 0

        a = Sqrt(n_proj.X * n_proj.X + n_proj.Y * n_proj.Y + n_proj.Z * n_proj.Z)
        n_proj.X = n_proj.X / a
        n_proj.Y = n_proj.Y / a
        n_proj.Z = n_proj.Z / a

        Dim tempvec_1, tempvec_2, tempvec_3 As Single
        Dim lescalaire As Single

        tempvec_1 = 0
        tempvec_2 = 1
        tempvec_3 = 0
        lescalaire = tempvec_1 * n_proj.X + tempvec_2 * n_proj.Y + tempvec_3 * n_proj.Z
        ' Rounding can push the dot product just past ±1, where Acos returns NaN, so it is clipped
        ' first.
        If Math.Abs(lescalaire) > 1.0 Then
            lescalaire = Math.Sign(lescalaire) * (1)
        End If

        ' 180 - acos(n_proj.Y) followed by the fold equals acos(|n_proj.Y|), the acute angle to Y:
        ' n_proj = (0.707, 0.707, 0) gives 180 - 45 = 135, folded to 45.
        gamma = 180.0 - Math.Acos(lescalaire) * 180.0 / Math.PI

        If gamma >= 90 Then
            gamma = 180.0 - gamma
        End If

        'calcul de l'angle alpha
        lescalaire = n_proj.X * x + n_proj.Y * y + n_proj.Z * z
        If Math.Abs(lescalaire) > 1.0 Then
            lescalaire = Math.Sign(lescalaire) * (1)
        End If
        ' The unit shadow dotted with (x, y, z) equals sqrt(x² + y²), so alpha is the tilt out of
        ' the XY plane: (0.6, 0, 0.8) gives acos(0.6) = 53.13.
        alpha = Math.Acos(lescalaire) * 180.0 / Math.PI

        Dim res As System.Drawing.PointF

        res.X = gamma
        res.Y = alpha
        Return res

    End Function

    ''' <summary>
    ''' Same orientation and clamping as Calculer_gamma_alpha, but returns PointF(X = alpha, Y =
    ''' beta). alpha is the acute angle between the vector's XZ shadow and Z, and beta the acute
    ''' angle between the vector itself and Y, both in [0, 90]. For the rotated vector (0.6, 0,
    ''' 0.8), alpha = acos(0.8) = 36.87 and beta = acos(0) = 90.
    ''' </summary>
    Public Function Calculer_beta_alpha(ph As Single, pk As Single, pl As Single, p1 As Single, p0 As Single, p2 As Single) As PointF

        Dim matemp(2, 2) As Single
        Dim x, y, z As Single
        Dim xx, yy, zz As Single
        Dim a, b, c, ll As Single
        Dim alpha As Single
        Dim beta As Single

        '#############################################################################
        'calcul de l'angle du plan et de la line du pic avec l'axe X de l'ES:
        '#############################################################################

        '1.D'abord on deroule les angles d'Euler en pixel vers coordonnées cartésiennes
        '#############################################################################
        a = Sqrt(ph * ph + pk * pk + pl * pl)
        ph = ph / a
        pk = pk / a
        pl = pl / a

        matemp = EULER(p1, p0, p2)

        'application de la rotation globable de l'operateur mat_rot_M2D
        Dim temp1(2, 2) As Single
        temp1 = rot_tilt_ini()
        matemp = matmul(matemp, temp1, 2)


        '3. On passe dans le repere local de rotation  1X, 2Y, 3Z avec 1,2,3 le sens de rotation
        '   standart d'Euler (Euler>z puis x' puis z''>> ici Fi1>>Z>fi>X'>fi2>Z''

        xx = matemp(0, 0) * ph + matemp(1, 0) * pk + matemp(2, 0) * pl
        yy = matemp(0, 1) * ph + matemp(1, 1) * pk + matemp(2, 1) * pl
        zz = matemp(0, 2) * ph + matemp(1, 2) * pk + matemp(2, 2) * pl

        'Attention calcul de l'alpha

        If Abs(xx) < 0.001 Then x = 0.001 Else x = xx
        If Abs(yy) < 0.001 Then y = 0.001 * Sign(yy) Else y = yy
        If Abs(zz) < 0.001 Then z = 0.001 * Sign(zz) Else z = zz


        'vecteur normal cacule ds le plan
        a = Sqrt(x * x + y * y + z * z)
        Dim n_original As vecteur
        n_original.X = x / a
        n_original.Y = y / a
        n_original.Z = z / a

        Dim n_proj As vecteur
        n_proj.X = x
        ' The shadow on the XZ plane; x is never zero after the clamp, so normalising it is always
        ' defined.
        n_proj.Y = 0
        n_proj.Z = z

        a = Sqrt(n_proj.X * n_proj.X + n_proj.Y * n_proj.Y + n_proj.Z * n_proj.Z)
        n_proj.X = n_proj.X / a
        n_proj.Y = n_proj.Y / a
        n_proj.Z = n_proj.Z / a

        'pour la premiere rotation "alpha"
        Dim tempvec_1, tempvec_2 As Single
        Dim lescalaire As Single

        tempvec_1 = 0
        tempvec_2 = 0
        Dim tempvec_3 As Single = 1

        'projeciton de n_proj ver PG
        lescalaire = tempvec_1 * n_proj.X + tempvec_2 * n_proj.Y + n_proj.Z * tempvec_3
        If Math.Abs(lescalaire) > 1.0 Then
            lescalaire = Math.Sign(lescalaire) * (1)
        End If

        ' Abs inside the Acos already keeps alpha within [0, 90], so the fold below leaves it
        ' unchanged.
        alpha = Math.Acos(Math.Abs(lescalaire)) * 180.0 / Math.PI

        If alpha >= 90 Then

            alpha = 180.0 - alpha
        End If

        'pour la 2e rotation "beta"
        tempvec_1 = 0
        tempvec_2 = 1
        tempvec_3 = 0

        'projeciton de n_in ver PG
        lescalaire = tempvec_1 * n_original.X + tempvec_2 * n_original.Y + n_original.Z * tempvec_3
        If Math.Abs(lescalaire) > 1.0 Then
            lescalaire = Math.Sign(lescalaire) * (1)
        End If

        ' beta uses n_original, the full renormalised vector, rather than a shadow; the fold turns
        ' an angle above 90 into 180 minus it, so opposite vectors give the same beta.
        beta = Math.Acos(lescalaire) * 180.0 / Math.PI
        If beta >= 90 Then

            beta = 180.0 - beta
        End If

        Dim res As System.Drawing.PointF
        res.X = alpha
        res.Y = beta
        Return res

    End Function

    ''' <summary>
    ''' Returns only the acute angle, in degrees, between the YZ shadow of the oriented vector and
    ''' Y, after the same orientation and clamping as Calculer_gamma_alpha; a rotated vector (0,
    ''' 0.6, 0.8) gives acos(0.6) = 53.13.
    ''' </summary>
    Public Function Calculer_alpha_only(ph As Single, pk As Single, pl As Single, p1 As Single, p0 As Single, p2 As Single) As Single

        Dim matemp(2, 2) As Single
        Dim x, y, z As Single
        Dim xx, yy, zz As Single
        Dim a, b, c, ll As Single
        Dim alpha As Single

        '#############################################################################
        'calcul de l'angle du plan et de la line du pic avec l'axe X de l'ES:
        '#############################################################################

        '1.D'abord on deroule les angles d'Euler en pixel vers coordonnées cartésiennes
        '#############################################################################
        a = Sqrt(ph * ph + pk * pk + pl * pl)
        ph = ph / a
        pk = pk / a
        pl = pl / a

        matemp = EULER(p1, p0, p2)

        'application de la rotation globable de l'operateur mat_rot_M2D
        Dim temp1(2, 2) As Single
        temp1 = rot_tilt_ini()
        matemp = matmul(matemp, temp1, 2)


        '3. On passe dans le repere local de rotation  1X, 2Y, 3Z avec 1,2,3 le sens de rotation
        '   standart d'Euler (Euler>z puis x' puis z''>> ici Fi1>>Z>fi>X'>fi2>Z''

        xx = matemp(0, 0) * ph + matemp(1, 0) * pk + matemp(2, 0) * pl
        yy = matemp(0, 1) * ph + matemp(1, 1) * pk + matemp(2, 1) * pl
        zz = matemp(0, 2) * ph + matemp(1, 2) * pk + matemp(2, 2) * pl

        'Attention calcul de l'alpha

        If Abs(xx) < 0.001 Then x = 0.001 Else x = xx
        If Abs(yy) < 0.001 Then y = 0.001 * Sign(yy) Else y = yy
        If Abs(zz) < 0.001 Then z = 0.001 * Sign(zz) Else z = zz


        'vecteur normal cacule ds le plan
        a = Sqrt(x * x + y * y + z * z)
        Dim n_original As vecteur
        n_original.X = x / a
        n_original.Y = y / a
        n_original.Z = z / a

        Dim n_proj As vecteur
        ' This shadow keeps only Y and Z, so the x clamp does not help it: a vector lying exactly
        ' along X has y = z = 0, giving 0/0 and a NaN alpha.
        n_proj.X = 0
        n_proj.Y = y
        n_proj.Z = z

        a = Sqrt(n_proj.X * n_proj.X + n_proj.Y * n_proj.Y + n_proj.Z * n_proj.Z)
        n_proj.X = n_proj.X / a
        n_proj.Y = n_proj.Y / a
        n_proj.Z = n_proj.Z / a


        Dim tempvec_1, tempvec_2, tempvec_3 As Single
        Dim lescalaire As Single

        'alpha
        tempvec_1 = 0
        tempvec_2 = 1
        tempvec_3 = 0
        lescalaire = tempvec_1 * n_proj.X + tempvec_2 * n_proj.Y + tempvec_3 * n_proj.Z

        alpha = Math.Acos(lescalaire) * 180.0 / Math.PI

        If alpha >= 90 Then
            alpha = 180.0 - alpha
        End If

        Return alpha
    End Function
    ''' <summary>
    ''' Same orientation and clamping as Calculer_gamma_alpha, returning PointF(X = gamma, Y =
    ''' alpha). gamma is taken directly as acos(|n_proj.Y|), the value Calculer_gamma_alpha reaches
    ''' through its fold. alpha here is the acute angle between the vector and Z, the complement of
    ''' that function's alpha: (0.6, 0, 0.8) gives gamma = 90 and alpha = 36.87 instead of 53.13.
    ''' </summary>
    Public Function Calculer_gamma_alpha_ZA(ph As Single, pk As Single, pl As Single, p1 As Single, p0 As Single, p2 As Single) As PointF

        Dim matemp(2, 2) As Single
        Dim x, y, z As Single
        Dim xx, yy, zz As Single
        Dim a, b, c, ll As Single
        Dim alpha As Single
        Dim gamma As Single

        '#############################################################################
        'calcul de l'angle du plan et de la line du pic avec l'axe X de l'ES:
        '#############################################################################

        '1.D'abord on deroule les angle d'Euler en pixel vers coordonnées cartésiennes
        '#############################################################################
        a = Sqrt(ph * ph + pk * pk + pl * pl)
        ph = ph / a
        pk = pk / a
        pl = pl / a

        matemp = EULER(p1, p0, p2)

        'application de la rotation globable de l'operateur mat_rot_M2D
        Dim temp1(2, 2) As Single
        temp1 = rot_tilt_ini()
        matemp = matmul(matemp, temp1, 2)


        '3. On passe dans le repere local de rotation  1X, 2Y, 3Z avec 1,2,3 le sens de rotation
        '   standart d'Euler (Euler>z puis x' puis z''>> ici Fi1>>Z>fi>X'>fi2>Z''

        xx = matemp(0, 0) * ph + matemp(1, 0) * pk + matemp(2, 0) * pl
        yy = matemp(0, 1) * ph + matemp(1, 1) * pk + matemp(2, 1) * pl
        zz = matemp(0, 2) * ph + matemp(1, 2) * pk + matemp(2, 2) * pl

        'Attention calcul de l'alpha

        If Abs(xx) < 0.001 Then x = 0.001 Else x = xx
        If Abs(yy) < 0.001 Then y = 0.001 * Sign(yy) Else y = yy
        If Abs(zz) < 0.001 Then z = 0.001 * Sign(zz) Else z = zz


        'vecteur normal cacule ds le plan
        a = Sqrt(x * x + y * y + z * z)
        Dim n_original As vecteur
        n_original.X = x / a
        n_original.Y = y / a
        n_original.Z = z / a

        Dim n_proj As vecteur
        n_proj.X = x
        n_proj.Y = y
        n_proj.Z = 0

        a = Sqrt(n_proj.X * n_proj.X + n_proj.Y * n_proj.Y + n_proj.Z * n_proj.Z)
        n_proj.X = n_proj.X / a
        n_proj.Y = n_proj.Y / a
        n_proj.Z = n_proj.Z / a

        Dim tempvec_1, tempvec_2, tempvec_3 As Single
        Dim lescalaire As Single

        tempvec_1 = 0
        tempvec_2 = 1
        tempvec_3 = 0
        lescalaire = tempvec_1 * n_proj.X + tempvec_2 * n_proj.Y + tempvec_3 * n_proj.Z
        If Math.Abs(lescalaire) > 1.0 Then
            lescalaire = Math.Sign(lescalaire) * (1)
        End If

        gamma = Math.Acos(Math.Abs(lescalaire)) * 180.0 / Math.PI

        If gamma >= 90 Then
            gamma = 180.0 - gamma
        End If

        'calcul de l'angle alpha
        tempvec_1 = 0
        tempvec_2 = 0
        tempvec_3 = 1
        lescalaire = tempvec_1 * n_original.X + tempvec_2 * n_original.Y + n_original.Z * tempvec_3
        If Math.Abs(lescalaire) > 1.0 Then
            lescalaire = Math.Sign(lescalaire) * (1)
        End If
        ' The fold gives a vector and its opposite the same alpha; z = -0.8 gives 143.13, folded
        ' to 36.87.
        alpha = Math.Acos(lescalaire) * 180.0 / Math.PI
        If alpha >= 90 Then

            alpha = 180.0 - alpha
        End If

        Dim res As System.Drawing.PointF
        res.X = gamma
        res.Y = alpha
        Return res

    End Function
End Class
