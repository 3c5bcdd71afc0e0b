' Builds the 3D models that show a crystallographic plane (hkl) and a direction [uvw] inside the
' unit cell of the current phase. Both routines read the cell lengths ph_sym_a/b/c, the angles
' ph_sym_alpha/beta/gamma and the display size X_tole. They turn these into Cartesian edge
' vectors, with a along X and b in the XY plane. Each result is centred on the middle of the unit
' cell. The plane routine also fills the shared vertex array PP and appends triangles to
' plan_cryst(nb_plan_cryst - 1). The direction routine fills dir_cryst and pdir_cryst at index
' nb_dir_cryst - 1. In every case the caller must first have grown the matching count and created
' the element at that index.
Imports System.Windows.Media
Imports System.Windows.Media.Imaging
Imports System.Windows.Media.Media3D
Imports System.Drawing
Imports System.Drawing.Drawing2D


Partial Public Class Phases_Definition
    Inherits System.Windows.Forms.Form


    ' *************************************************************************************************
    ' TRACE D'UN PLAN CRISTALLOGRAPHIQUE
    ' *************************************************************************************************


    Sub trace_un_plan_cryst(ByVal hh As Single, ByVal kk As Single, ByVal ll As Single, ByVal couleur As System.Drawing.Color, ByVal transparence As Single)


        ' Draws plane (hh kk ll) as one triangle or two triangles, cut from a box whose edges are
        ' the cell edges divided by the absolute Miller indices. The plane then touches the box
        ' corners at its intercepts. transparence sets the opacity and is expected in 0..1.
        Dim ph_alpha As Single
        Dim ph_beta As Single
        Dim ph_gamma As Single

        Dim UU(2) As Single
        Dim VV(2) As Single

        'coordonnees sommets maille unitaire

        Dim A0 As Point3D
        Dim A1 As Point3D
        Dim A2 As Point3D

        Dim A3 As Point3D
        Dim A4 As Point3D
        Dim A5 As Point3D

        Dim A6 As Point3D
        Dim A7 As Point3D


        ' Math.Cos/Sin return Double and are narrowed to Single here. B_ph_gamma is later used as
        ' a divisor, so gamma must not be 0 or 180 degrees.
        ph_alpha = Math.Cos(ph_sym_alpha * Math.PI / 180)
        ph_beta = Math.Cos(ph_sym_beta * Math.PI / 180)
        ph_gamma = Math.Cos(ph_sym_gamma * Math.PI / 180)

        Dim B_ph_alpha As Single
        Dim B_ph_beta As Single
        Dim B_ph_gamma As Single


        B_ph_alpha = Math.Sin(ph_sym_alpha * Math.PI / 180)
        B_ph_beta = Math.Sin(ph_sym_beta * Math.PI / 180)
        B_ph_gamma = Math.Sin(ph_sym_gamma * Math.PI / 180)

        '*************************************
        'calcul des coordonnees des sommets de la maille unitaire
        '*************************************

        '*************************************
        'on determine la maille de plus grande dimension
        '*************************************

        Dim B_aa As Single
        Dim B_bb As Single
        Dim B_cc As Single

        Dim monmax As Single
        ' The longest cell length maps to X_tole / 1.5, and the other edges keep their ratio to
        ' it. Example: a = b = 4, c = 8, X_tole = 300 gives 200 for c and 100 for a before any
        ' index division.
        monmax = Math.Max(ph_sym_a, ph_sym_b)
        monmax = Math.Max(monmax, ph_sym_c)
        ' Dividing by |index| moves the box corner onto the plane's intercept, a/h. With h = 2 the
        ' a edge above becomes 50. A zero index leaves the full edge, because the plane is then
        ' parallel to that axis.
        If (Math.Abs(hh) > 0) Then
            B_aa = X_tole / monmax * ph_sym_a / 1.5 / Math.Abs(hh)
        Else
            B_aa = X_tole / monmax * ph_sym_a / 1.5
        End If
        If (Math.Abs(kk) > 0) Then
            B_bb = X_tole / monmax * ph_sym_b / 1.5 / Math.Abs(kk)
        Else
            B_bb = X_tole / monmax * ph_sym_b / 1.5
        End If
        If (Math.Abs(ll) > 0) Then
            B_cc = X_tole / monmax * ph_sym_c / 1.5 / Math.Abs(ll)
        Else
            B_cc = X_tole / monmax * ph_sym_c / 1.5
        End If

        '*************************************
        ' calcul des sommets
        '*************************************


        Dim B_X1 As Single
        Dim B_Y1 As Single
        Dim B_Z1 As Single

        Dim B_X2 As Single
        Dim B_Y2 As Single
        Dim B_Z2 As Single

        Dim B_X3 As Single
        Dim B_Y3 As Single
        Dim B_Z3 As Single



        ' Standard triclinic-to-Cartesian conversion: a lies on X, and b lies in XY at angle
        ' gamma. The c components follow from alpha, beta and gamma.
        B_X1 = B_aa
        B_Y1 = 0
        B_Z1 = 0

        B_X2 = B_bb * ph_gamma
        B_Y2 = B_bb * B_ph_gamma
        B_Z2 = 0

        B_X3 = B_cc * ph_beta
        B_Y3 = B_cc * (ph_alpha - ph_beta * ph_gamma) / B_ph_gamma
        ' The square root is the cell-volume factor, sqrt(1 - cos²α - cos²β - cos²γ +
        ' 2cosαcosβcosγ), written with sin²γ. Angle sets that make its argument negative give NaN.
        B_Z3 = B_cc * Math.Sqrt(B_ph_gamma * B_ph_gamma - ph_alpha * ph_alpha - ph_beta * ph_beta + 2 * ph_alpha * ph_beta * ph_gamma) / B_ph_gamma


        ' Vertex numbering shared with PP: 0 origin, 1 a, 4 b, 3 c, 2 a+c, 5 a+b, 6 a+b+c, 7 b+c.
        ' The plane cases below pick corners by these indices.
        A0 = New Point3D(0, 0, 0)
        A1 = New Point3D(B_X1, B_Y1, B_Z1)

        A4 = New Point3D(B_X2, B_Y2, B_Z2)
        A3 = New Point3D(B_X3, B_Y3, B_Z3)

        A2 = A1 + A3
        A5 = A1 + A4
        A6 = A1 + A3 + A4
        A7 = A4 + A3

        Dim Bb As Point3D

        '*************************************
        'on positionne par rapport au centre de l'image 3D
        '*************************************
        'centre du zoom
        Bb = A1 + A4 + A3
        ' Half of the body diagonal gives the box centre. This value is replaced below by the
        ' centre of the undivided cell.
        Bb.X = Bb.X / 2
        Bb.Y = Bb.Y / 2
        Bb.Z = Bb.Z / 2

        ' PP is a form-level array, so after this call it holds the index-scaled box corners, not
        ' yet centred.
        PP(0).X = A0.X
        PP(0).Y = A0.Y
        PP(0).Z = A0.Z

        PP(1).X = A1.X
        PP(1).Y = A1.Y
        PP(1).Z = A1.Z

        PP(2).X = A2.X
        PP(2).Y = A2.Y
        PP(2).Z = A2.Z

        PP(3).X = A3.X
        PP(3).Y = A3.Y
        PP(3).Z = A3.Z

        PP(4).X = A4.X
        PP(4).Y = A4.Y
        PP(4).Z = A4.Z

        PP(5).X = A5.X
        PP(5).Y = A5.Y
        PP(5).Z = A5.Z

        PP(6).X = A6.X
        PP(6).Y = A6.Y
        PP(6).Z = A6.Z

        PP(7).X = A7.X
        PP(7).Y = A7.Y
        PP(7).Z = A7.Z

        '*************************************
        ' calcul des vecteurs base
        '*************************************


        Dim Ucu As Single
        Dim Vcu As Single

        Dim Ucu0 As Single
        Dim Ucu1 As Single
        Dim Ucu2 As Single
        Dim Ucu00 As Single
        Dim Ucu3 As Single
        Dim Ucu4 As Single
        Dim Ucu5 As Single
        Dim Ucu6 As Single


        Dim Vcu0 As Single

        Dim monmaxB As Single
        monmaxB = Math.Max(ph_sym_a, ph_sym_b)
        monmaxB = Math.Max(monmaxB, ph_sym_c)

        ' Same scaling as above but without dividing by the indices, so B0..B7 are the corners of
        ' the full unit cell.
        Ucu = X_tole / monmaxB * ph_sym_a / 1.5
        Vcu = X_tole / monmaxB * ph_sym_b / 1.5

        Dim B_Wcu As Single
        B_Wcu = X_tole / monmaxB * ph_sym_c / 1.5

        Ucu0 = Ucu
        Ucu1 = 0
        Ucu2 = 0
        Ucu00 = Vcu * ph_gamma
        Ucu3 = Vcu * B_ph_gamma
        Ucu4 = 0
        Ucu5 = B_Wcu * ph_beta
        Ucu6 = B_Wcu * (ph_alpha - ph_beta * ph_gamma) / B_ph_gamma

        Vcu0 = Math.Sqrt(B_ph_gamma * B_ph_gamma - ph_alpha * ph_alpha - ph_beta * ph_beta + 2 * ph_alpha * ph_beta * ph_gamma) * B_Wcu / B_ph_gamma

        Dim B0, B1, B2, B3, B4, B5, B6, B7 As Point3D

        '*************************************
        ' calcul des sommets
        '*************************************

        B0 = New Point3D(0, 0, 0)
        B1 = New Point3D(Ucu0, Ucu1, Ucu2)
        B4 = New Point3D(Ucu00, Ucu3, Ucu4)
        B3 = New Point3D(Ucu5, Ucu6, Vcu0)

        B2 = B1 + B3
        B5 = B1 + B4
        B6 = B1 + B3 + B4
        B7 = B4 + B3

        ' From here on Bb is the centre of the full unit cell. Every drawn point is shifted by it,
        ' so planes line up with directions and the cell drawn around the same centre.
        Bb = B1 + B4 + B3

        '*************************************
        'on positionne par rapport au centre de l'image 3D
        '*************************************
        'centre du zoom

        Bb.X = Bb.X / 2
        Bb.Y = Bb.Y / 2
        Bb.Z = Bb.Z / 2

        Dim PP_B(11) As Point3D

        PP_B(0).X = B0.X
        PP_B(0).Y = B0.Y
        PP_B(0).Z = B0.Z

        PP_B(1).X = B1.X
        PP_B(1).Y = B1.Y
        PP_B(1).Z = B1.Z

        PP_B(2).X = B2.X
        PP_B(2).Y = B2.Y
        PP_B(2).Z = B2.Z

        PP_B(3).X = B3.X
        PP_B(3).Y = B3.Y
        PP_B(3).Z = B3.Z

        PP_B(4).X = B4.X
        PP_B(4).Y = B4.Y
        PP_B(4).Z = B4.Z

        PP_B(5).X = B5.X
        PP_B(5).Y = B5.Y
        PP_B(5).Z = B5.Z

        PP_B(6).X = B6.X
        PP_B(6).Y = B6.Y
        PP_B(6).Z = B6.Z

        PP_B(7).X = B7.X
        PP_B(7).Y = B7.Y
        PP_B(7).Z = B7.Z

        ' After this shift, the expression (B1.X - A1.X) - Bb.X below reduces to B1.X minus the
        ' unshifted scaled A1.X.
        A0 = A0 - Bb
        A1 = A1 - Bb
        A2 = A2 - Bb
        A3 = A3 - Bb
        A4 = A4 - Bb
        A5 = A5 - Bb
        A6 = A6 - Bb
        A7 = A7 - Bb


        '*************************************
        ' tracage
        '*************************************

        Dim P0, P1, P2, P3 As Point3D

        ' Geometry is only added when the plane checkbox is ticked. The transform at the end is
        ' still assigned either way.
        If (CB_show_plan.Checked = True) Then


            Dim rgb_plan_cryst As System.Windows.Media.Color

            ' Alpha is (1 - transparence) * 255, rounded by CInt. Example: 0.3 gives 178.5, which
            ' banker's rounding makes 178. Values outside 0..1 overflow CByte.
            rgb_plan_cryst = System.Windows.Media.Color.FromArgb(CByte(CInt((1 - transparence) * 255)), couleur.R, couleur.G, couleur.B)

            ' With all three indices nonzero, the plane cuts three box edges, and the cut is a
            ' single triangle.
            If Math.Abs(hh) > 0 And Math.Abs(kk) > 0 And Math.Abs(ll) > 0 Then

                ' Positive octant: the triangle joins the intercepts a/h, c/l and b/k, which are
                ' corners 1, 3 and 4.
                If (hh > 0 And kk > 0 And ll > 0) Then
                    P0 = PP(1)
                    P1 = PP(3)
                    P2 = PP(4)

                End If

                ' Each sign pattern picks three corners so the triangle stays inside the box,
                ' mirroring the positive case across the faces whose index is negative.
                If (hh > 0 And kk > 0 And ll < 0) Then
                    P0 = PP(0)
                    P1 = PP(2)
                    P2 = PP(7)

                End If

                If (hh > 0 And kk < 0 And ll > 0) Then
                    P0 = PP(0)
                    P1 = PP(5)
                    P2 = PP(7)

                End If


                If (hh > 0 And kk < 0 And ll < 0) Then
                    P0 = PP(3)
                    P1 = PP(4)
                    P2 = PP(6)

                End If

                If (hh < 0 And kk > 0 And ll > 0) Then
                    P0 = PP(0)
                    P1 = PP(2)
                    P2 = PP(5)

                End If

                If (hh < 0 And kk > 0 And ll < 0) Then
                    P0 = PP(1)
                    P1 = PP(3)
                    P2 = PP(6)

                End If

                If (hh < 0 And kk < 0 And ll > 0) Then
                    P0 = PP(1)
                    P1 = PP(4)
                    P2 = PP(6)

                End If

                If (hh < 0 And kk < 0 And ll < 0) Then
                    P0 = PP(2)
                    P1 = PP(5)
                    P2 = PP(7)

                End If

                ' For h below -1, the triangle moves along X by the full a edge minus the scaled
                ' one, placing it on the far side of the unit cell. Example: h = -2 shifts by
                ' B1.X/2. For h = -1 the two edges are equal, so no shift is needed.
                If (hh < -1) Then
                    P0.X = P0.X + (B1.X - A1.X) - Bb.X
                    P1.X = P1.X + (B1.X - A1.X) - Bb.X
                    P2.X = P2.X + (B1.X - A1.X) - Bb.X
                    P3.X = P3.X + (B1.X - A1.X) - Bb.X
                End If

                If (kk < -1) Then
                    P0.Y = P0.Y + (B4.Y - A4.Y) - Bb.Y
                    P1.Y = P1.Y + (B4.Y - A4.Y) - Bb.Y
                    P2.Y = P2.Y + (B4.Y - A4.Y) - Bb.Y
                    P3.Y = P3.Y + (B4.Y - A4.Y) - Bb.Y
                End If

                If (ll < -1) Then
                    P0.Z = P0.Z + (B3.Z - A3.Z) - Bb.Z
                    P1.Z = P1.Z + (B3.Z - A3.Z) - Bb.Z
                    P2.Z = P2.Z + (B3.Z - A3.Z) - Bb.Z
                    P3.Z = P3.Z + (B3.Z - A3.Z) - Bb.Z
                End If



                ' P3 is not used in the triangle case; only the three corners are centred.
                P0 = P0 - Bb
                P1 = P1 - Bb
                P2 = P2 - Bb

                ' Appends to the group at index nb_plan_cryst - 1, so that group must already
                ' exist.
                plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(P0, P1, P2, rgb_plan_cryst))


                '**************************************
            Else


                ' With exactly one zero index, the plane runs parallel to that axis and crosses
                ' the box as a parallelogram. It is drawn as two triangles sharing the diagonal
                ' P3–P1.
                If (hh = 0 And Math.Abs(kk) > 0 And Math.Abs(ll) > 0) Then


                    If (kk > 0 And ll > 0) Then
                        P0 = PP(2)
                        P1 = PP(3)
                        P2 = PP(4)
                        P3 = PP(5)

                    End If

                    ' Mixed signs (k<0,l>0) and (k>0,l<0) describe the same plane orientation up
                    ' to sign, so both use corners 0, 1, 6 and 7. Likewise (++) and (--) both use
                    ' 2, 3, 4 and 5.
                    If (kk < 0 And ll > 0) Then
                        P0 = PP(0)
                        P1 = PP(1)
                        P2 = PP(6)
                        P3 = PP(7)

                    End If

                    If (kk > 0 And ll < 0) Then
                        P0 = PP(0)
                        P1 = PP(1)
                        P2 = PP(6)
                        P3 = PP(7)
                    End If


                    If (kk < 0 And ll < 0) Then
                        P0 = PP(2)
                        P1 = PP(3)
                        P2 = PP(4)
                        P3 = PP(5)

                    End If


                    ' Same far-side shift as in the triangle case, applied along the axes whose
                    ' index is below -1.
                    If (kk < -1) Then
                        P0.Y = P0.Y + (B4.Y - A4.Y) - Bb.Y
                        P1.Y = P1.Y + (B4.Y - A4.Y) - Bb.Y
                        P2.Y = P2.Y + (B4.Y - A4.Y) - Bb.Y
                        P3.Y = P3.Y + (B4.Y - A4.Y) - Bb.Y
                    End If

                    If (ll < -1) Then
                        P0.Z = P0.Z + (B3.Z - A3.Z) - Bb.Z
                        P1.Z = P1.Z + (B3.Z - A3.Z) - Bb.Z
                        P2.Z = P2.Z + (B3.Z - A3.Z) - Bb.Z
                        P3.Z = P3.Z + (B3.Z - A3.Z) - Bb.Z
                    End If

                    P0 = P0 - Bb
                    P1 = P1 - Bb
                    P2 = P2 - Bb
                    P3 = P3 - Bb
                    ' P3 and P1 are opposite corners of the parallelogram, so the two triangles
                    ' together cover it without overlap.
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(P3, P1, P2, rgb_plan_cryst))
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(P3, P1, P0, rgb_plan_cryst))

                End If

                ' k = 0: the plane contains the b direction and joins the a/h and c/l intercepts.
                If (Math.Abs(hh) > 0 And kk = 0 And Math.Abs(ll) > 0) Then

                    If (hh > 0 And ll > 0) Then
                        P0 = PP(1)
                        P1 = PP(5)
                        P2 = PP(7)
                        P3 = PP(3)

                    End If

                    If (hh > 0 And ll < 0) Then
                        P0 = PP(2)
                        P1 = PP(6)
                        P2 = PP(4)
                        P3 = PP(0)

                    End If

                    If (hh < 0 And ll > 0) Then
                        P0 = PP(2)
                        P1 = PP(6)
                        P2 = PP(4)
                        P3 = PP(0)

                    End If

                    If (hh < 0 And ll < 0) Then
                        P0 = PP(1)
                        P1 = PP(5)
                        P2 = PP(7)
                        P3 = PP(3)

                    End If


                    If (hh < -1) Then
                        P0.X = P0.X + (B1.X - A1.X) - Bb.X
                        P1.X = P1.X + (B1.X - A1.X) - Bb.X
                        P2.X = P2.X + (B1.X - A1.X) - Bb.X
                        P3.X = P3.X + (B1.X - A1.X) - Bb.X
                    End If

                    If (ll < -1) Then
                        P0.Z = P0.Z + (B3.Z - A3.Z) - Bb.Z
                        P1.Z = P1.Z + (B3.Z - A3.Z) - Bb.Z
                        P2.Z = P2.Z + (B3.Z - A3.Z) - Bb.Z
                        P3.Z = P3.Z + (B3.Z - A3.Z) - Bb.Z
                    End If

                    P0 = P0 - Bb
                    P1 = P1 - Bb
                    P2 = P2 - Bb
                    P3 = P3 - Bb
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(P3, P1, P2, rgb_plan_cryst))
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(P3, P1, P0, rgb_plan_cryst))

                End If


                ' l = 0: the plane contains the c direction and joins the a/h and b/k intercepts.
                If (Math.Abs(hh) > 0 And Math.Abs(kk) > 0 And ll = 0) Then

                    If (hh > 0 And kk > 0) Then
                        P0 = PP(1)
                        P1 = PP(2)
                        P2 = PP(7)
                        P3 = PP(4)

                    End If

                    If (hh > 0 And kk < 0) Then
                        P0 = PP(0)
                        P1 = PP(5)
                        P2 = PP(6)
                        P3 = PP(3)

                    End If

                    If (hh < 0 And kk > 0) Then
                        P0 = PP(0)
                        P1 = PP(5)
                        P2 = PP(6)
                        P3 = PP(3)

                    End If


                    If (hh < 0 And kk < 0) Then
                        P0 = PP(1)
                        P1 = PP(2)
                        P2 = PP(7)
                        P3 = PP(4)

                    End If


                    If (hh < -1) Then
                        P0.X = P0.X + (B1.X - A1.X) - Bb.X
                        P1.X = P1.X + (B1.X - A1.X) - Bb.X
                        P2.X = P2.X + (B1.X - A1.X) - Bb.X
                        P3.X = P3.X + (B1.X - A1.X) - Bb.X
                    End If

                    If (kk < -1) Then
                        P0.Y = P0.Y + (B4.Y - A4.Y) - Bb.Y
                        P1.Y = P1.Y + (B4.Y - A4.Y) - Bb.Y
                        P2.Y = P2.Y + (B4.Y - A4.Y) - Bb.Y
                        P3.Y = P3.Y + (B4.Y - A4.Y) - Bb.Y
                    End If

                    P0 = P0 - Bb
                    P1 = P1 - Bb
                    P2 = P2 - Bb
                    P3 = P3 - Bb
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(P3, P1, P2, rgb_plan_cryst))
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(P3, P1, P0, rgb_plan_cryst))

                End If

                ' With only h nonzero, taking the absolute value makes (h00) and (-h00) give the
                ' same face, at a/|h|, through corners 1, 2, 6 and 5.
                If (Math.Abs(hh) > 0 And kk = 0 And ll = 0) Then

                    hh = Math.Abs(hh)

                    If (hh > 0) Then
                        P0 = PP(1)
                        P1 = PP(2)
                        P2 = PP(6)
                        P3 = PP(5)

                    End If

                    If (hh < 0) Then
                        P0 = PP(0)
                        P1 = PP(3)
                        P2 = PP(7)
                        P3 = PP(4)

                    End If

                    P0 = P0 - Bb
                    P1 = P1 - Bb
                    P2 = P2 - Bb
                    P3 = P3 - Bb
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(P3, P1, P2, rgb_plan_cryst))
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(P3, P1, P0, rgb_plan_cryst))

                End If

                ' Only k nonzero: its absolute value selects the face through the b/|k| corner,
                ' using corners 4, 5, 6 and 7.
                If (hh = 0 And Math.Abs(kk) > 0 And ll = 0) Then

                    kk = Math.Abs(kk)

                    If (kk > 0) Then
                        P0 = PP(4)
                        P1 = PP(5)
                        P2 = PP(6)
                        P3 = PP(7)

                    End If

                    If (kk < 0) Then
                        P0 = PP(0)
                        P1 = PP(1)
                        P2 = PP(2)
                        P3 = PP(3)

                    End If

                    P0 = P0 - Bb
                    P1 = P1 - Bb
                    P2 = P2 - Bb
                    P3 = P3 - Bb
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(P3, P1, P2, rgb_plan_cryst))
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(P3, P1, P0, rgb_plan_cryst))
                End If

                ' Only l nonzero: its absolute value selects the face through the c/|l| corner,
                ' using corners 2, 3, 7 and 6.
                If (hh = 0 And kk = 0 And Math.Abs(ll) > 0) Then

                    ll = Math.Abs(ll)

                    If (ll > 0) Then
                        P0 = PP(2)
                        P1 = PP(3)
                        P2 = PP(7)
                        P3 = PP(6)

                    End If

                    If (ll < 0) Then
                        P0 = PP(0)
                        P1 = PP(1)
                        P2 = PP(5)
                        P3 = PP(4)

                    End If

                    P0 = P0 - Bb
                    P1 = P1 - Bb
                    P2 = P2 - Bb
                    P3 = P3 - Bb
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(P3, P1, P2, rgb_plan_cryst))
                    plan_cryst(nb_plan_cryst - 1).Children.Add(CreateTriangleModel(P3, P1, P0, rgb_plan_cryst))
                End If


            End If

        End If


        ' FIN DE TRACAGE ***************************

        ' transforms to add the rotation center in model3Dgroup

        myRotateTransform3D = New RotateTransform3D()
        ' Gives the plane group a zero-angle rotation about Z. The form fields myRotateTransform3D
        ' and myAxisAngleRotation3d are overwritten and afterwards refer to this latest plane's
        ' rotation.
        myAxisAngleRotation3d = New AxisAngleRotation3D()
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        plan_cryst(nb_plan_cryst - 1).Transform = myRotateTransform3D


    End Sub


    ''' <summary>
    ''' Builds an arrow for direction [uu vv ww] as two models along X: a shaft of length Norme_b *
    ''' length and a head placed at its end. One rotation turns X onto the Cartesian direction, then
    ''' a centring and a start-corner translation follow. The shift arguments move the arrow in
    ''' multiples of the full cell extent.
    ''' </summary>
    Sub trace_une_dir_cryst(ByVal uu As Single, ByVal vv As Single, ByVal ww As Single, ByVal couleur As System.Drawing.Color, ByVal length As Single, ByVal shift_X As Single, ByVal shift_Y As Single, ByVal shift_Z As Single)

        ' When only one index is nonzero, its sign is dropped, so [00-1] is drawn like [001], and
        ' likewise for the other axes.
        If (uu = 0 And vv = 0) Then

            ww = Math.Abs(ww)

        End If

        If (uu = 0 And ww = 0) Then

            vv = Math.Abs(vv)

        End If

        If (ww = 0 And vv = 0) Then

            uu = Math.Abs(uu)

        End If


        Dim ph_alpha As Single
        Dim ph_beta As Single
        Dim ph_gamma As Single


        ' vecteurs de base
        Dim vect_U(2) As Single
        Dim vect_V(2) As Single


        '*************************************
        'calcul des coordonnees des sommets de la maille unitaire
        '*************************************

        '*************************************
        'on determine la maille de plus grande dimension
        '*************************************

        Dim Ucu As Single
        Dim Vcu As Single

        Dim monmax As Single
        monmax = Math.Max(ph_sym_a, ph_sym_b)
        monmax = Math.Max(monmax, ph_sym_c)

        ' Same scaling as the plane routine: the longest cell length maps to X_tole / 1.5.
        Ucu = X_tole / monmax * ph_sym_a / 1.5
        Vcu = X_tole / monmax * ph_sym_b / 1.5

        Dim B_Wcu As Single
        B_Wcu = X_tole / monmax * ph_sym_c / 1.5

        ph_alpha = Math.Cos(ph_sym_alpha * Math.PI / 180)
        ph_beta = Math.Cos(ph_sym_beta * Math.PI / 180)
        ph_gamma = Math.Cos(ph_sym_gamma * Math.PI / 180)

        Dim B_ph_alpha As Single
        Dim B_ph_beta As Single
        Dim B_ph_gamma As Single


        B_ph_alpha = Math.Sin(ph_sym_alpha * Math.PI / 180)
        B_ph_beta = Math.Sin(ph_sym_beta * Math.PI / 180)
        B_ph_gamma = Math.Sin(ph_sym_gamma * Math.PI / 180)


        '*************************************
        ' calcul des vecteurs base
        '*************************************


        Dim Ucu0 As Single
        Dim Ucu1 As Single
        Dim Ucu2 As Single
        Dim Ucu00 As Single
        Dim Ucu3 As Single
        Dim Ucu4 As Single
        Dim Ucu5 As Single
        Dim Ucu6 As Single


        Dim Vcu0 As Single

        Ucu0 = Ucu
        Ucu1 = 0
        Ucu2 = 0
        Ucu00 = Vcu * ph_gamma
        Ucu3 = Vcu * B_ph_gamma
        Ucu4 = 0
        Ucu5 = B_Wcu * ph_beta
        Ucu6 = B_Wcu * (ph_alpha - ph_beta * ph_gamma) / B_ph_gamma

        ' Z component of the c edge, using the same volume factor as the plane routine. Gamma must
        ' not be 0 or 180 degrees.
        Vcu0 = Math.Sqrt(B_ph_gamma * B_ph_gamma - ph_alpha * ph_alpha - ph_beta * ph_beta + 2 * ph_alpha * ph_beta * ph_gamma) * B_Wcu / B_ph_gamma

        Dim B0, B1, B2, B3, B4, B5, B6, B7 As Point3D
        Dim Bb As Point3D

        '*************************************
        ' calcul des sommets
        '*************************************

        B0 = New Point3D(0, 0, 0)
        B1 = New Point3D(Ucu0, Ucu1, Ucu2)
        B4 = New Point3D(Ucu00, Ucu3, Ucu4)
        B3 = New Point3D(Ucu5, Ucu6, Vcu0)

        B2 = B1 + B3
        B5 = B1 + B4
        B6 = B1 + B3 + B4
        B7 = B4 + B3

        Bb = B1 + B4 + B3

        '*************************************
        'on positionne par rapport au centre de l'image 3D
        '*************************************
        'centre du zoom

        Bb.X = Bb.X / 2
        Bb.Y = Bb.Y / 2
        Bb.Z = Bb.Z / 2

        ' shift computed in order to have the box fixed on the image when the crystallo dir  change one of its coefficients

        shift_X = 2 * Bb.X * shift_X
        shift_Y = 2 * Bb.Y * shift_Y
        shift_Z = 2 * Bb.Z * shift_Z

        Dim rgb_dir_cryst As System.Windows.Media.Color

        ' Arrows are always fully opaque, unlike planes.
        rgb_dir_cryst = System.Windows.Media.Color.FromArgb(CByte(255), couleur.R, couleur.G, couleur.B)

        Dim X_U As Single

        ' Each axis contributes its cell edge divided by |index|, or nothing when the index is
        ' zero.
        If uu = 0 Then
            X_U = 0
        Else
            X_U = (B1.X - B0.X) / Math.Abs(uu)
        End If

        Dim Y_V As Single
        If vv = 0 Then
            Y_V = 0
        Else
            Y_V = (B4.Y - B0.Y) / Math.Abs(vv)
        End If

        Dim Z_W As Single
        If ww = 0 Then
            Z_W = 0
        Else
            Z_W = (B3.Z - B0.Z) / Math.Abs(ww)
        End If

        Dim Norme_b As Single
        ' Arrow length scale. Example: in a cubic cell with edge L, [110] gives L√2 and [221]
        ' gives sqrt(L²/4 + L²/4 + L²) ≈ 1.22 L. It is computed before the sign flip, which does
        ' not change it.
        Norme_b = Math.Sqrt(Math.Pow(X_U, 2) + Math.Pow(Y_V, 2) + Math.Pow(Z_W, 2))

        ' Flipping all three signs keeps the same line but gives ww ≥ 0, so the arrow never points
        ' downward along c.
        If ww < 0 Then
            uu = -uu
            vv = -vv
            ww = -ww
        End If

        Dim U_n As Single
        Dim V_n As Single
        Dim W_n As Single

        ' Converts lattice indices to Cartesian components by combining the edge vectors a, b and
        ' c built above.
        U_n = uu * Ucu0 + vv * Ucu00 + ww * Ucu5
        V_n = uu * Ucu1 + vv * Ucu3 + ww * Ucu6
        W_n = uu * Ucu2 + vv * Ucu4 + ww * Vcu0

        uu = U_n
        vv = V_n
        ww = W_n

        ' A negative component starts the arrow at the far corner on that axis, so it points back
        ' into the cell rather than out of it.
        Dim Udebut As Single = 0
        If uu < 0 Then
            Udebut = B1.X
        End If

        Dim Vdebut As Single = 0
        If vv < 0 Then
            Vdebut = B4.Y
        End If

        Dim Wdebut As Single = 0
        If ww < 0 Then
            Wdebut = B3.Z
        End If

        Dim normeB As Single
        ' normeB must be nonzero, so at least one index has to be nonzero. The division leaves a
        ' unit vector for the angle and axis below.
        normeB = Math.Sqrt(uu * uu + vv * vv + ww * ww)

        uu = uu / normeB
        vv = vv / normeB
        ww = ww / normeB

        Dim ftai As Single
        ftai = 1 * length

        ' Shaft along X from the origin, length Norme_b times the requested length factor.
        dir_cryst(nb_dir_cryst - 1) = Public_Functions_3D.cylindre("X", 0, 0, 0, Norme_b * ftai, 0.1, 0.1, 15, 255, rgb_dir_cryst.R, rgb_dir_cryst.G, rgb_dir_cryst.B)

        ' Head model starting at X = Norme_b * ftai, the shaft's end, with length one tenth of
        ' Norme_b.
        pdir_cryst(nb_dir_cryst - 1) = Public_Functions_3D.cylindre("X", 0 + Norme_b * ftai, 0, 0, Norme_b * 0.1, 0.25, 0, 15, 255, rgb_dir_cryst.R, rgb_dir_cryst.G, rgb_dir_cryst.B)


        '*********************************
        ' Transform dir_cryst(nb_dir_cryst - 1) and pdir_cryst(nb_dir_cryst - 1)
        '*********************************

        Dim theta As Single
        ' Angle between the X axis and the unit direction, in degrees. Only the X component
        ' counts, since the dot product with (1,0,0) is uu.
        theta = Math.Acos(1 * uu + 0 * vv + 0 * ww) * 180 / 3.141592653589793

        ' Sets exactly 90 degrees when the direction lies in the YZ plane.
        If 1 * uu + 0 * vv + 0 * ww = 0 Then
            theta = 90
        End If


        ' Create the rotation transform.
        Dim myRotateTransform3D_ As New System.Windows.Media.Media3D.RotateTransform3D()
        Dim myAxisAngleRotation3d_ As New System.Windows.Media.Media3D.AxisAngleRotation3D()
        ' (0, -ww, vv) is X × direction, so rotating by theta about it carries the X-built arrow
        ' onto the direction.
        myAxisAngleRotation3d_.Axis = New System.Windows.Media.Media3D.Vector3D(0, -ww, vv)
        myAxisAngleRotation3d_.Angle = theta
        myRotateTransform3D_.Rotation = myAxisAngleRotation3d_

        ' Centring by -Bb matches the shift applied to the plane vertices. The second translation
        ' adds the start corner and the user shift.
        Dim myTranslateTransformCenter As TranslateTransform3D = New TranslateTransform3D(New Vector3D(-Bb.X, -Bb.Y, -Bb.Z))
        Dim myTranslateTransformVector As TranslateTransform3D = New TranslateTransform3D(New Vector3D(Udebut + shift_X, Vdebut + shift_Y, Wdebut + shift_Z))


        ' Combine transforms.
        Dim myTransform3DGroup As New Transform3DGroup()
        ' Transform3DGroup applies its children in order: rotate about the origin first, then
        ' centre, then move to the start corner.
        myTransform3DGroup.Children.Add(myRotateTransform3D_)
        myTransform3DGroup.Children.Add(myTranslateTransformCenter)
        myTransform3DGroup.Children.Add(myTranslateTransformVector)


        ' Shaft and head share one transform instance, so changing it later moves both together.
        dir_cryst(nb_dir_cryst - 1).Transform = myTransform3DGroup
        pdir_cryst(nb_dir_cryst - 1).Transform = myTransform3DGroup


    End Sub

End Class
