' Builds and views a 3D hexagonal prism with WPF Media3D inside the form. init_hexa computes the
' twelve prism corners and copies them into PP. It then appends to the cube group flat triangles
' for the faces and thin faceted cylinders for the edges, each made by CreateTriangleModel. The
' cylinders along the horizontal edges are built in a local frame and placed by 4x4 homogeneous
' matrices through Produit_Matrice_Vecteur. init_hexa also installs a fresh rotation on cube,
' which cellanimation and change_Orientation later update by changing its axis and angle, so both
' do nothing until init_hexa has run. init_camera_light creates the camera and light and hands
' them to change_Position, which places both on a sphere around the origin from three trackbars.
Imports System.Math
Imports System.Windows.Media.Media3D
Imports System.Windows
Imports System.Windows.Interop

Partial Public Class Phases_Definition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Height runs along Y: the prism spans Y from -C0/2 to +C0/2, and the hexagon, with
    ''' circumradius A0, lies in the XZ plane. The faces and the edge cylinders are each drawn only
    ''' when their checkbox is ticked. The faces take the colour of the lacouleur field and the
    ''' edges take fixed colours. Triangles are appended to cube, and nothing here removes earlier
    ''' children.
    ''' </summary>
    Public Sub init_hexa(ByVal A0 As Single, ByVal C0 As Single, ByVal couleur As System.Windows.Media.Color)
        Dim pt_a As Point3D
        Dim pt_b As Point3D
        Dim pt_c As Point3D
        Dim pt_d As Point3D
        Dim pt_e As Point3D
        Dim pt_f As Point3D
        Dim pt_g As Point3D
        Dim pt_h As Point3D
        Dim pt_i As Point3D
        Dim pt_j As Point3D
        Dim pt_k As Point3D
        Dim pt_l As Point3D
        ' y1 is the hexagon's apothem. For A0 = 1, x1 = 0.5 and y1 ≈ 0.866, so a corner such as
        ' (0.5, 0.866) lies at distance 1 from the axis, and consecutive corners are 1 apart.
        Dim y1 As Single = CSng(Math.Sqrt(3) * A0 / 2)
        Dim x1 As Single = A0 / 2 'demi arete

        ' The bottom ring a to f goes round the hexagon at Y = -C0/2. The top ring g to l repeats
        ' the same X and Z at Y = +C0/2, so g sits above a, h above b, and so on.
        pt_a = New Point3D(-x1, -C0 / 2, -y1)
        pt_b = New Point3D(x1, -C0 / 2, -y1)
        pt_c = New Point3D(A0, -C0 / 2, 0)
        pt_d = New Point3D(x1, -C0 / 2, y1)
        pt_e = New Point3D(-x1, -C0 / 2, y1)
        pt_f = New Point3D(-A0, -C0 / 2, 0)

        pt_g = New Point3D(-x1, C0 / 2, -y1)
        pt_h = New Point3D(x1, C0 / 2, -y1)
        pt_i = New Point3D(A0, C0 / 2, 0)
        pt_j = New Point3D(x1, C0 / 2, y1)
        pt_k = New Point3D(-x1, C0 / 2, y1)
        pt_l = New Point3D(-A0, C0 / 2, 0)
        '+++++++++++mise à jour des sommet pour le calcul des droites (plans) d'intersection___________
        PP(0).X = pt_a.X : PP(0).Y = pt_a.Y : PP(0).Z = pt_a.Z
        ' PP(0) to PP(5) take the bottom corners a to f and PP(6) to PP(11) the top corners g to
        ' l; any code that reads PP for the intersection planes relies on this index order.
        PP(1).X = pt_b.X : PP(1).Y = pt_b.Y : PP(1).Z = pt_b.Z
        PP(2).X = pt_c.X : PP(2).Y = pt_c.Y : PP(2).Z = pt_c.Z
        PP(3).X = pt_d.X : PP(3).Y = pt_d.Y : PP(3).Z = pt_d.Z
        PP(4).X = pt_e.X : PP(4).Y = pt_e.Y : PP(4).Z = pt_e.Z
        PP(5).X = pt_f.X : PP(5).Y = pt_f.Y : PP(5).Z = pt_f.Z


        '-----------------------------
        PP(6).X = pt_g.X : PP(6).Y = pt_g.Y : PP(6).Z = pt_g.Z
        PP(7).X = pt_h.X : PP(7).Y = pt_h.Y : PP(7).Z = pt_h.Z
        PP(8).X = pt_i.X : PP(8).Y = pt_i.Y : PP(8).Z = pt_i.Z
        PP(9).X = pt_j.X : PP(9).Y = pt_j.Y : PP(9).Z = pt_j.Z
        PP(10).X = pt_k.X : PP(10).Y = pt_k.Y : PP(10).Z = pt_k.Z
        PP(11).X = pt_l.X : PP(11).Y = pt_l.Y : PP(11).Z = pt_l.Z

        If CB_showface.Checked Then
            ' Each side rectangle is split into two triangles along a diagonal from a bottom
            ' corner to the next top corner, e.g. e-d-j and e-j-k. CreateTriangleModel sets a back
            ' material, so the winding order does not decide which side is visible.
            cube.Children.Add(CreateTriangleModel(pt_e, pt_d, pt_j, lacouleur))
            cube.Children.Add(CreateTriangleModel(pt_e, pt_j, pt_k, lacouleur))

            cube.Children.Add(CreateTriangleModel(pt_d, pt_c, pt_i, lacouleur))
            cube.Children.Add(CreateTriangleModel(pt_d, pt_i, pt_j, lacouleur))

            cube.Children.Add(CreateTriangleModel(pt_c, pt_b, pt_h, lacouleur))
            cube.Children.Add(CreateTriangleModel(pt_c, pt_h, pt_i, lacouleur))

            cube.Children.Add(CreateTriangleModel(pt_b, pt_a, pt_g, lacouleur))
            cube.Children.Add(CreateTriangleModel(pt_b, pt_g, pt_h, lacouleur))

            cube.Children.Add(CreateTriangleModel(pt_a, pt_f, pt_l, lacouleur))
            cube.Children.Add(CreateTriangleModel(pt_a, pt_l, pt_g, lacouleur))

            cube.Children.Add(CreateTriangleModel(pt_f, pt_e, pt_k, lacouleur))
            cube.Children.Add(CreateTriangleModel(pt_f, pt_k, pt_l, lacouleur))

            ' The bottom hexagon is fanned into four triangles, three anchored at a and the last
            ' b-d-c; the top hexagon below is fanned the same way from g and h. Together with the
            ' twelve side triangles this makes twenty face triangles.
            cube.Children.Add(CreateTriangleModel(pt_a, pt_f, pt_e, lacouleur))
            cube.Children.Add(CreateTriangleModel(pt_a, pt_e, pt_d, lacouleur))
            cube.Children.Add(CreateTriangleModel(pt_a, pt_d, pt_b, lacouleur))
            cube.Children.Add(CreateTriangleModel(pt_b, pt_d, pt_c, lacouleur))

            cube.Children.Add(CreateTriangleModel(pt_g, pt_l, pt_k, lacouleur))
            cube.Children.Add(CreateTriangleModel(pt_g, pt_k, pt_j, lacouleur))
            cube.Children.Add(CreateTriangleModel(pt_g, pt_j, pt_h, lacouleur))
            cube.Children.Add(CreateTriangleModel(pt_h, pt_j, pt_i, lacouleur))

        End If
        If CB_showarrete.Checked Then
            Dim arrete1 As New System.Windows.Media.Media3D.Model3DGroup
            Dim colorootarete As System.Windows.Media.Color
            colorootarete = New System.Windows.Media.Color
            colorootarete = System.Windows.Media.Color.FromArgb(255, 42, 76, 110)
            Dim theta1 As Single, theta2 As Single
            ' nb_facette is the angular step in degrees, not a facet count: 15 degrees per slice
            ' gives 24 slices round each cylinder.
            Dim nb_facette As Integer = 15
            Dim centrex As Single = CSng(pt_h.X)
            Dim centrey As Single = CSng(pt_h.Y)
            Dim centrez As Single = CSng(pt_h.Z)
            ' Both radii come from the same control, so each edge is a straight cylinder of radius
            ' NUD_Edges_Size rather than a cone.
            Dim r1 As Single = CSng(NUD_Edges_Size.Value)
            Dim r2 As Single = CSng(NUD_Edges_Size.Value)
            Dim zsize As Single = A0
            Dim c_inf1, c_inf2, c_sup2, c_sup1 As Point3D
            Dim p1, p2, p3, p4 As Point3D
            Dim W(3) As Single
            Dim U(3) As Single
            Dim V(3) As Single
            Dim t(3) As Single
            ' demi is sin 60 degrees; together with 0.5 as cos 60 degrees it builds the rotations
            ' about Y used for the slanted edges.
            Dim demi As Single = CSng(Math.Sqrt(3) / 2)
            'matrice de passage de +x vers +*
            Dim m0(3, 3) As Single
            Dim m1(3, 3) As Single
            Dim m2(3, 3) As Single
            Dim m3(3, 3) As Single
            Dim m4(3, 3) As Single
            Dim m5(3, 3) As Single
            Dim m01(3, 3) As Single
            Dim m02(3, 3) As Single
            Dim m03(3, 3) As Single
            Dim m04(3, 3) As Single
            Dim m05(3, 3) As Single
            Dim m21(3, 3) As Single

            ' Each matrix holds a rotation about Y in its upper 3x3 part and a translation to an
            ' edge's start corner in its last column. The first column is the direction the local
            ' axis maps to. It is +X for a to b, e to d, g to h and k to j; (0.5, 0, demi) for b
            ' to c, h to i, f to e and l to k; and (0.5, 0, -demi) for d to c, j to i, f to a and
            ' l to g. With A0 = 1, m1 carries length 1 along (0.5, 0, 0.866) from b (0.5, -C0/2,
            ' -0.866) to (1, -C0/2, 0), which is c.
            m0(0, 0) = 1 : m0(0, 1) = 0 : m0(0, 2) = 0 : m0(0, 3) = pt_a.X
            m0(1, 0) = 0 : m0(1, 1) = 1 : m0(1, 2) = 0 : m0(1, 3) = pt_a.Y
            m0(2, 0) = 0 : m0(2, 1) = 0 : m0(2, 2) = 1 : m0(2, 3) = pt_a.Z
            m0(3, 0) = 0 : m0(3, 1) = 0 : m0(3, 2) = 0 : m0(3, 3) = 1

            m1(0, 0) = 0.5 : m1(0, 1) = 0 : m1(0, 2) = -demi : m1(0, 3) = pt_b.X
            m1(1, 0) = 0 : m1(1, 1) = 1 : m1(1, 2) = 0 : m1(1, 3) = pt_b.Y
            m1(2, 0) = demi : m1(2, 1) = 0 : m1(2, 2) = 0.5 : m1(2, 3) = pt_b.Z
            m1(3, 0) = 0 : m1(3, 1) = 0 : m1(3, 2) = 0 : m1(3, 3) = 1

            m2(0, 0) = 0.5 : m2(0, 1) = 0 : m2(0, 2) = demi : m2(0, 3) = pt_d.X
            m2(1, 0) = 0 : m2(1, 1) = 1 : m2(1, 2) = 0 : m2(1, 3) = pt_d.Y
            m2(2, 0) = -demi : m2(2, 1) = 0 : m2(2, 2) = 0.5 : m2(2, 3) = pt_d.Z
            m2(3, 0) = 0 : m2(3, 1) = 0 : m2(3, 2) = 0 : m2(3, 3) = 1

            m3(0, 0) = 1 : m3(0, 1) = 0 : m3(0, 2) = 0 : m3(0, 3) = pt_e.X
            m3(1, 0) = 0 : m3(1, 1) = 1 : m3(1, 2) = 0 : m3(1, 3) = pt_e.Y
            m3(2, 0) = 0 : m3(2, 1) = 0 : m3(2, 2) = 1 : m3(2, 3) = pt_e.Z
            m3(3, 0) = 0 : m3(3, 1) = 0 : m3(3, 2) = 0 : m3(3, 3) = 1

            m4(0, 0) = 0.5 : m4(0, 1) = 0 : m4(0, 2) = demi : m4(0, 3) = pt_f.X
            m4(1, 0) = 0 : m4(1, 1) = 1 : m4(1, 2) = 0 : m4(1, 3) = pt_f.Y
            m4(2, 0) = -demi : m4(2, 1) = 0 : m4(2, 2) = 0.5 : m4(2, 3) = pt_f.Z
            m4(3, 0) = 0 : m4(3, 1) = 0 : m4(3, 2) = 0 : m4(3, 3) = 1

            m5(0, 0) = 0.5 : m5(0, 1) = 0 : m5(0, 2) = -demi : m5(0, 3) = pt_f.X
            m5(1, 0) = 0 : m5(1, 1) = 1 : m5(1, 2) = 0 : m5(1, 3) = pt_f.Y
            m5(2, 0) = demi : m5(2, 1) = 0 : m5(2, 2) = 0.5 : m5(2, 3) = pt_f.Z
            m5(3, 0) = 0 : m5(3, 1) = 0 : m5(3, 2) = 0 : m5(3, 3) = 1

            m01(0, 0) = 1 : m01(0, 1) = 0 : m01(0, 2) = 0 : m01(0, 3) = pt_g.X
            m01(1, 0) = 0 : m01(1, 1) = 1 : m01(1, 2) = 0 : m01(1, 3) = pt_g.Y
            m01(2, 0) = 0 : m01(2, 1) = 0 : m01(2, 2) = 1 : m01(2, 3) = pt_g.Z
            m01(3, 0) = 0 : m01(3, 1) = 0 : m01(3, 2) = 0 : m01(3, 3) = 1

            m02(0, 0) = 0.5 : m02(0, 1) = 0 : m02(0, 2) = -demi : m02(0, 3) = pt_h.X
            m02(1, 0) = 0 : m02(1, 1) = 1 : m02(1, 2) = 0 : m02(1, 3) = pt_h.Y
            m02(2, 0) = demi : m02(2, 1) = 0 : m02(2, 2) = 0.5 : m02(2, 3) = pt_h.Z
            m02(3, 0) = 0 : m02(3, 1) = 0 : m02(3, 2) = 0 : m02(3, 3) = 1

            m03(0, 0) = 0.5 : m03(0, 1) = 0 : m03(0, 2) = demi : m03(0, 3) = pt_j.X
            m03(1, 0) = 0 : m03(1, 1) = 1 : m03(1, 2) = 0 : m03(1, 3) = pt_j.Y
            m03(2, 0) = -demi : m03(2, 1) = 0 : m03(2, 2) = 0.5 : m03(2, 3) = pt_j.Z
            m03(3, 0) = 0 : m03(3, 1) = 0 : m03(3, 2) = 0 : m03(3, 3) = 1

            m04(0, 0) = 1 : m04(0, 1) = 0 : m04(0, 2) = 0 : m04(0, 3) = pt_k.X
            m04(1, 0) = 0 : m04(1, 1) = 1 : m04(1, 2) = 0 : m04(1, 3) = pt_k.Y
            m04(2, 0) = 0 : m04(2, 1) = 0 : m04(2, 2) = 1 : m04(2, 3) = pt_k.Z
            m04(3, 0) = 0 : m04(3, 1) = 0 : m04(3, 2) = 0 : m04(3, 3) = 1

            m05(0, 0) = 0.5 : m05(0, 1) = 0 : m05(0, 2) = demi : m05(0, 3) = pt_l.X
            m05(1, 0) = 0 : m05(1, 1) = 1 : m05(1, 2) = 0 : m05(1, 3) = pt_l.Y
            m05(2, 0) = -demi : m05(2, 1) = 0 : m05(2, 2) = 0.5 : m05(2, 3) = pt_l.Z
            m05(3, 0) = 0 : m05(3, 1) = 0 : m05(3, 2) = 0 : m05(3, 3) = 1

            m21(0, 0) = 0.5 : m21(0, 1) = 0 : m21(0, 2) = -demi : m21(0, 3) = pt_l.X
            m21(1, 0) = 0 : m21(1, 1) = 1 : m21(1, 2) = 0 : m21(1, 3) = pt_l.Y
            m21(2, 0) = demi : m21(2, 1) = 0 : m21(2, 2) = 0.5 : m21(2, 3) = pt_l.Z
            m21(3, 0) = 0 : m21(3, 1) = 0 : m21(3, 2) = 0 : m21(3, 3) = 1

            'Matrice de passage de la face initiale vers la nouvelle face x=0
            For theta As Integer = 0 To 360 Step nb_facette
                ' theta runs from 0 to 360 in steps of nb_facette, giving 25 passes. Each pass
                ' adds one slice, a quad of two triangles, to each of the six vertical and twelve
                ' horizontal cylinders, 900 triangles in all. theta1 and theta2 bound the slice
                ' and go through rad because Cos and Sin take radians.
                theta1 = theta * rad
                theta2 = (theta + nb_facette) * rad
                ' Vertical edges are DodgerBlue; the colour is set again on every pass because the
                ' horizontal part below switches it to GreenYellow.
                colorootarete = System.Windows.Media.Color.FromArgb(255, System.Windows.Media.Colors.DodgerBlue.R, System.Windows.Media.Colors.DodgerBlue.G, System.Windows.Media.Colors.DodgerBlue.B)

                ' zsize is reset on every pass because the horizontal part below changes it to A0
                ' + r2/2.
                zsize = C0

                'arete a de la face haute
                centrex = CSng(pt_a.X) : centrey = CSng(pt_a.Y) : centrez = CSng(pt_a.Z)
                ' For the vertical edge at corner a, the ring of radius r2 lies in the XZ plane
                ' around the corner, and the upper ring is raised by zsize = C0 so the cylinder
                ' ends exactly at g above it. The same four points are rebuilt below for b to f.
                c_inf1 = New Point3D(centrex + r2 * Cos(theta1), centrey, centrez + r2 * Sin(theta1))
                c_inf2 = New Point3D(centrex + r2 * Cos(theta2), centrey, centrez + r2 * Sin(theta2))
                c_sup2 = New Point3D(centrex + r1 * Cos(theta2), centrey + zsize, centrez + r1 * Sin(theta2))
                c_sup1 = New Point3D(centrex + r1 * Cos(theta1), centrey + zsize, centrez + r1 * Sin(theta1))
                ' The quad c_inf1, c_inf2, c_sup2, c_sup1 is closed by two triangles that share
                ' the diagonal from c_inf1 to c_sup2.
                cube.Children.Add(CreateTriangleModel(c_inf1, c_inf2, c_sup2, colorootarete))
                cube.Children.Add(CreateTriangleModel(c_sup2, c_sup1, c_inf1, colorootarete))

                'arete b de la face haute
                centrex = CSng(pt_b.X) : centrey = CSng(pt_b.Y) : centrez = CSng(pt_b.Z)
                c_inf1 = New Point3D(centrex + r2 * Cos(theta1), centrey, centrez + r2 * Sin(theta1))
                c_inf2 = New Point3D(centrex + r2 * Cos(theta2), centrey, centrez + r2 * Sin(theta2))
                c_sup2 = New Point3D(centrex + r1 * Cos(theta2), centrey + zsize, centrez + r1 * Sin(theta2))
                c_sup1 = New Point3D(centrex + r1 * Cos(theta1), centrey + zsize, centrez + r1 * Sin(theta1))
                cube.Children.Add(CreateTriangleModel(c_inf1, c_inf2, c_sup2, colorootarete))
                cube.Children.Add(CreateTriangleModel(c_sup2, c_sup1, c_inf1, colorootarete))

                'arete c de la face haute
                centrex = CSng(pt_c.X) : centrey = CSng(pt_c.Y) : centrez = CSng(pt_c.Z)
                c_inf1 = New Point3D(centrex + r2 * Cos(theta1), centrey, centrez + r2 * Sin(theta1))
                c_inf2 = New Point3D(centrex + r2 * Cos(theta2), centrey, centrez + r2 * Sin(theta2))
                c_sup2 = New Point3D(centrex + r1 * Cos(theta2), centrey + zsize, centrez + r1 * Sin(theta2))
                c_sup1 = New Point3D(centrex + r1 * Cos(theta1), centrey + zsize, centrez + r1 * Sin(theta1))
                cube.Children.Add(CreateTriangleModel(c_inf1, c_inf2, c_sup2, colorootarete))
                cube.Children.Add(CreateTriangleModel(c_sup2, c_sup1, c_inf1, colorootarete))


                'arete d de la face haute
                centrex = CSng(pt_d.X) : centrey = CSng(pt_d.Y) : centrez = CSng(pt_d.Z)
                c_inf1 = New Point3D(centrex + r2 * Cos(theta1), centrey, centrez + r2 * Sin(theta1))
                c_inf2 = New Point3D(centrex + r2 * Cos(theta2), centrey, centrez + r2 * Sin(theta2))
                c_sup2 = New Point3D(centrex + r1 * Cos(theta2), centrey + zsize, centrez + r1 * Sin(theta2))
                c_sup1 = New Point3D(centrex + r1 * Cos(theta1), centrey + zsize, centrez + r1 * Sin(theta1))
                cube.Children.Add(CreateTriangleModel(c_inf1, c_inf2, c_sup2, colorootarete))
                cube.Children.Add(CreateTriangleModel(c_sup2, c_sup1, c_inf1, colorootarete))

                'arete e de la face haute
                centrex = CSng(pt_e.X) : centrey = CSng(pt_e.Y) : centrez = CSng(pt_e.Z)
                c_inf1 = New Point3D(centrex + r2 * Cos(theta1), centrey, centrez + r2 * Sin(theta1))
                c_inf2 = New Point3D(centrex + r2 * Cos(theta2), centrey, centrez + r2 * Sin(theta2))
                c_sup2 = New Point3D(centrex + r1 * Cos(theta2), centrey + zsize, centrez + r1 * Sin(theta2))
                c_sup1 = New Point3D(centrex + r1 * Cos(theta1), centrey + zsize, centrez + r1 * Sin(theta1))
                cube.Children.Add(CreateTriangleModel(c_inf1, c_inf2, c_sup2, colorootarete))
                cube.Children.Add(CreateTriangleModel(c_sup2, c_sup1, c_inf1, colorootarete))

                'arete f de la face haute
                centrex = CSng(pt_f.X) : centrey = CSng(pt_f.Y) : centrez = CSng(pt_f.Z)
                c_inf1 = New Point3D(centrex + r2 * Cos(theta1), centrey, centrez + r2 * Sin(theta1))
                c_inf2 = New Point3D(centrex + r2 * Cos(theta2), centrey, centrez + r2 * Sin(theta2))
                c_sup2 = New Point3D(centrex + r1 * Cos(theta2), centrey + zsize, centrez + r1 * Sin(theta2))
                c_sup1 = New Point3D(centrex + r1 * Cos(theta1), centrey + zsize, centrez + r1 * Sin(theta1))
                cube.Children.Add(CreateTriangleModel(c_inf1, c_inf2, c_sup2, colorootarete))
                cube.Children.Add(CreateTriangleModel(c_sup2, c_sup1, c_inf1, colorootarete))
                '.............................PLIGNE INTERMEDIAIRE.............................
                zsize = A0 + r2 / 2

                ' Horizontal slices are built once in a local frame. Component 0 runs along the
                ' edge, components 1 and 2 hold the ring, and the last component is 1 so the
                ' matrix's translation column is added. The length A0 + r2/2 is half a radius
                ' longer than the edge, so each cylinder runs r2/2 past its far corner.
                W(0) = 0 : W(1) = r2 * Cos(theta1) : W(2) = r2 * Sin(theta1) : W(3) = 1
                U(0) = 0 : U(1) = r2 * Cos(theta2) : U(2) = r2 * Sin(theta2) : U(3) = 1

                ' V and t are the far ends of the slice at the same ring angles as U and W, so W,
                ' U, V and t form the quad passed to every matrix.
                V(0) = 0 + zsize : V(1) = r1 * Cos(theta2) : V(2) = r1 * Sin(theta2) : V(3) = 1
                t(0) = 0 + zsize : t(1) = r1 * Cos(theta1) : t(2) = r1 * Sin(theta1) : t(3) = 1
                colorootarete = System.Windows.Media.Color.FromArgb(255, System.Windows.Media.Colors.GreenYellow.R, System.Windows.Media.Colors.GreenYellow.G, System.Windows.Media.Colors.GreenYellow.B)

                ' Each matrix places the same local slice on one edge; the twelve blocks cover the
                ' six bottom and six top edges.
                p1 = Produit_Matrice_Vecteur(m01, W)
                p2 = Produit_Matrice_Vecteur(m01, U)
                p3 = Produit_Matrice_Vecteur(m01, V)
                p4 = Produit_Matrice_Vecteur(m01, t)
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, colorootarete))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, colorootarete))

                p1 = Produit_Matrice_Vecteur(m0, W)
                p2 = Produit_Matrice_Vecteur(m0, U)
                p3 = Produit_Matrice_Vecteur(m0, V)
                p4 = Produit_Matrice_Vecteur(m0, t)
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, colorootarete))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, colorootarete))

                p1 = Produit_Matrice_Vecteur(m04, W)
                p2 = Produit_Matrice_Vecteur(m04, U)
                p3 = Produit_Matrice_Vecteur(m04, V)
                p4 = Produit_Matrice_Vecteur(m04, t)
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, colorootarete))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, colorootarete))

                p1 = Produit_Matrice_Vecteur(m3, W)
                p2 = Produit_Matrice_Vecteur(m3, U)
                p3 = Produit_Matrice_Vecteur(m3, V)
                p4 = Produit_Matrice_Vecteur(m3, t)
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, colorootarete))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, colorootarete))

                p1 = Produit_Matrice_Vecteur(m1, W)
                p2 = Produit_Matrice_Vecteur(m1, U)
                p3 = Produit_Matrice_Vecteur(m1, V)
                p4 = Produit_Matrice_Vecteur(m1, t)
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, colorootarete))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, colorootarete))

                p1 = Produit_Matrice_Vecteur(m02, W)
                p2 = Produit_Matrice_Vecteur(m02, U)
                p3 = Produit_Matrice_Vecteur(m02, V)
                p4 = Produit_Matrice_Vecteur(m02, t)
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, colorootarete))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, colorootarete))

                p1 = Produit_Matrice_Vecteur(m03, W)
                p2 = Produit_Matrice_Vecteur(m03, U)
                p3 = Produit_Matrice_Vecteur(m03, V)
                p4 = Produit_Matrice_Vecteur(m03, t)
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, colorootarete))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, colorootarete))

                p1 = Produit_Matrice_Vecteur(m2, W)
                p2 = Produit_Matrice_Vecteur(m2, U)
                p3 = Produit_Matrice_Vecteur(m2, V)
                p4 = Produit_Matrice_Vecteur(m2, t)
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, colorootarete))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, colorootarete))

                p1 = Produit_Matrice_Vecteur(m05, W)
                p2 = Produit_Matrice_Vecteur(m05, U)
                p3 = Produit_Matrice_Vecteur(m05, V)
                p4 = Produit_Matrice_Vecteur(m05, t)
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, colorootarete))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, colorootarete))

                p1 = Produit_Matrice_Vecteur(m21, W)
                p2 = Produit_Matrice_Vecteur(m21, U)
                p3 = Produit_Matrice_Vecteur(m21, V)
                p4 = Produit_Matrice_Vecteur(m21, t)
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, colorootarete))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, colorootarete))

                p1 = Produit_Matrice_Vecteur(m4, W)
                p2 = Produit_Matrice_Vecteur(m4, U)
                p3 = Produit_Matrice_Vecteur(m4, V)
                p4 = Produit_Matrice_Vecteur(m4, t)
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, colorootarete))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, colorootarete))

                p1 = Produit_Matrice_Vecteur(m5, W)
                p2 = Produit_Matrice_Vecteur(m5, U)
                p3 = Produit_Matrice_Vecteur(m5, V)
                p4 = Produit_Matrice_Vecteur(m5, t)
                cube.Children.Add(CreateTriangleModel(p1, p2, p3, colorootarete))
                cube.Children.Add(CreateTriangleModel(p3, p4, p1, colorootarete))
            Next theta
        End If

        ' A fresh identity rotation (angle 0 about Z) replaces cube's transform, so each call
        ' resets the drawn orientation. cellanimation and change_Orientation later modify these
        ' same two objects rather than creating new ones.
        myRotateTransform3D = New System.Windows.Media.Media3D.RotateTransform3D
        myAxisAngleRotation3d = New AxisAngleRotation3D
        myAxisAngleRotation3d.Axis = New Vector3D(0, 0, 1)
        myAxisAngleRotation3d.Angle = 0
        myRotateTransform3D.Rotation = myAxisAngleRotation3d
        cube.Transform = myRotateTransform3D

    End Sub

    ''' <summary>
    ''' Multiplies Mat by Vect row by row and returns the first three sums as a point, dropping the
    ''' fourth. With m0 and W = (0, r2, 0, 1) at theta 0, the result is (pt_a.X, pt_a.Y + r2,
    ''' pt_a.Z), because W(3) = 1 picks up the translation column. Mat needs at least three rows.
    ''' </summary>
    Public Function Produit_Matrice_Vecteur(ByVal Mat(,) As Single, ByVal Vect() As Single) As Point3D
        Dim nl As Integer
        Dim nc As Integer
        Dim i As Integer
        Dim j As Integer
        Dim somme As Single
        Dim resu() As Single
        Dim P As Point3D
        nl = Mat.GetLength(0)
        nc = Mat.GetLength(1)
        ' A length mismatch only shows a message box; the function still goes on to compute the
        ' product below.
        If Vect.GetLength(0) <> nl Then
            MsgBox("Matrix * vector product not possible")
        End If

        ReDim resu(nl - 1)
        For i = 0 To nl - 1
            somme = 0
            For j = 0 To nc - 1
                somme += Mat(i, j) * Vect(j)
            Next
            resu(i) = somme
        Next
        P.X = resu(0)
        P.Y = resu(1)
        P.Z = resu(2)
        Return P
    End Function

    ''' <summary>
    ''' Points the existing rotation along a new axis and sets its angle to omega, which
    ''' AxisAngleRotation3D reads in degrees. The components are permuted: axe3Dx goes to Z, axe3Dy
    ''' to X and axe3Dz to Y. Nothing happens until init_hexa has created the rotation.
    ''' </summary>
    Public Sub cellanimation(ByVal axe3Dx As Single, ByVal axe3Dy As Single, ByVal axe3Dz As Single, ByVal omega As Single, ByVal rouge3D As Integer, ByVal vert3D As Integer, ByVal bleu3D As Integer)

        Dim axe3d As Vector3D
        If Not IsNothing(myAxisAngleRotation3d) Then
            axe3d.Z = axe3Dx
            axe3d.X = axe3Dy
            axe3d.Y = axe3Dz
            myAxisAngleRotation3d.Axis = axe3d
            myAxisAngleRotation3d.Angle = omega
            myRotateTransform3D.Rotation = myAxisAngleRotation3d
        End If

    End Sub
    ''' <summary>
    ''' The camera and light are created before change_Position runs, because it skips whichever of
    ''' them is still Nothing. The up vector is +Z, so screen vertical follows Z, while the prism's
    ''' own height axis is Y. The same light is added to both the tole and cube groups.
    ''' </summary>
    Private Sub init_camera_light()

        myPCamera = New System.Windows.Media.Media3D.PerspectiveCamera
        myDirectionalLight = New DirectionalLight
        myDirectionalLight.Color = System.Windows.Media.Colors.White
        ' This direction is only a starting value; change_Position, called next, overwrites it
        ' with the camera's look direction.
        myDirectionalLight.Direction = New Point3D(10, 10, 10)
        change_Position()

        Dim upvector As Vector3D
        upvector.X = 0
        upvector.Y = 0
        upvector.Z = 1

        myPCamera.UpDirection = upvector
        myPCamera.FieldOfView = 80
        myViewport3D.Camera = myPCamera
        tole.Children.Add(myDirectionalLight)
        cube.Children.Add(myDirectionalLight)
    End Sub

    ''' <summary>
    ''' Places the camera on a sphere around the origin. TrB_Alpha gives the elevation above the XY
    ''' plane and TrB_Theta the azimuth from +X. TrB_Zoom sets the radius R = 10 + (55 - zoom) * 10
    ''' / 100, where / divides as floating point, so zoom 50 gives 10.5, 55 gives 10 and 100 gives
    ''' 5.5. The camera looks back through the origin, and the light shines the same way, from the
    ''' viewer.
    ''' </summary>
    Public Sub change_Position()
        Dim cam_position As Point3D
        cam_position = New Point3D

        Dim alpha_prime As Single = TrB_Alpha.Value
        ' At 90 degrees the look direction would be parallel to the +Z up vector, leaving the
        ' camera's roll undefined, so the elevation stops one degree short.
        If TrB_Alpha.Value = 90 Then
            alpha_prime = 89
        End If

        ' With alpha 30, theta 0 and R 10, this gives Z = 10 * 0.5 = 5, then X = 10 * 0.866 ≈ 8.66
        ' and Y = 0.
        cam_position.Z = (10 + ((55 - TrB_Zoom.Value) * 10) / 100) * Sin(alpha_prime * rad)
        cam_position.Y = (10 + ((55 - TrB_Zoom.Value) * 10) / 100) * Cos(alpha_prime * rad) * Sin(TrB_Theta.Value * rad)
        cam_position.X = (10 + ((55 - TrB_Zoom.Value) * 10) / 100) * Cos(alpha_prime * rad) * Cos(TrB_Theta.Value * rad)

        ' The labels show the raw slider values, not the clamped alpha_prime.
        Me.lbl_HROT.Text = Math.Round((New Decimal(TrB_Theta.Value)), 0).ToString + "°"
        Me.lbl_VROT.Text = Math.Round((New Decimal(TrB_Alpha.Value)), 0).ToString + "°"
        Me.lbl_ZOOM.Text = Math.Round((New Decimal(TrB_Zoom.Value)), 0).ToString + "%"
        If Not IsNothing(myPCamera) Then
            myPCamera.Position = cam_position
            myPCamera.LookDirection = New Point3D(-cam_position.X, -cam_position.Y, -cam_position.Z)
        End If
        If Not IsNothing(myDirectionalLight) Then
            myDirectionalLight.Direction = New Point3D(-cam_position.X, -cam_position.Y, -cam_position.Z)
        End If

    End Sub

    ''' <summary>
    ''' Stores the lattice parameters, the symmetry view name and the three Euler angles in form
    ''' fields, calls sequenceplot, then turns cube and arrete1 to the orientation. The angles are
    ''' in radians, as the PI / 6 offset shows. Euler_to_angle_axis returns four values: axis X, Y
    ''' and Z, then the angle. Nothing is stored or changed before init_hexa has created the
    ''' rotation.
    ''' </summary>
    Public Sub change_Orientation(ByVal Phi1 As Single, ByVal Phi0 As Single, ByVal Phi2 As Single, ByVal rouge As Integer, ByVal vert As Integer, ByVal bleu As Integer, ByVal llat_a As Single, ByVal llat_b As Single, ByVal llat_c As Single, ByVal llat_al As Single, ByVal llat_be As Single, ByVal llat_ga As Single, ByVal llasymdview As String, ByVal lacoul As System.Drawing.Color)
        Dim Res() As Single
        Dim axe3d As Vector3D
        If Not IsNothing(myAxisAngleRotation3d) Then ' non défini avant ALT tab
            lat_a = llat_a
            lat_b = llat_b
            lat_c = llat_c
            lat_al = llat_al
            lat_be = llat_be
            lat_ga = llat_ga
            lasymdview = llasymdview
            fi1 = Phi1
            fi0 = Phi0
            fi2 = Phi2
            ' For hexagonal symmetry the third angle gets an extra 30 degrees unless
            ' EBSD_Interface.RB_x_in_a is checked; both branches leave Phi1 and Phi0 as passed.
            If llasymdview = "Hexagonal" Then
                If EBSD_Interface.RB_x_in_a.Checked Then 'orientation sans rotation axe c + 90
                    fi1 = Phi1
                    fi0 = Phi0
                    fi2 = Phi2
                Else
                    fi1 = Phi1
                    fi0 = Phi0
                    fi2 = Phi2 + (PI / 6) 'rotation +30°=rotation -30 car cote sens -Z
                End If
            End If
            ' sequenceplot is called only after the fields above hold the new values.
            sequenceplot()

            ReDim Res(3)
            Res = Euler_to_angle_axis(fi1, fi0, fi2)
            axe3d.X = Res(0) ' La rotation se fait dans le repere (+X,+Y,+Z), +y correspond à l'axe 3D Z
            axe3d.Y = Res(1)
            axe3d.Z = Res(2)
            myAxisAngleRotation3d.Axis = axe3d
            myAxisAngleRotation3d.Angle = Res(3)
            myRotateTransform3D.Rotation = myAxisAngleRotation3d
            cube.Transform = myRotateTransform3D
            arrete1.Transform = myRotateTransform3D
        End If
    End Sub
    ''' <summary>
    ''' Wraps a single triangle in its own mesh, model and group. All three vertices get the same
    ''' normal from CalculateNormal, so the triangle is shaded flat. One DiffuseMaterial serves as
    ''' both front and back material, so the triangle shows from either side. It is also left in the
    ''' material field, which each call overwrites.
    ''' </summary>
    Public Function CreateTriangleModel(ByVal p0 As Point3D, ByVal p1 As Point3D, ByVal p2 As Point3D, ByVal couleur As System.Windows.Media.Color) As System.Windows.Media.Media3D.Model3DGroup
        Dim mesh As New MeshGeometry3D()
        mesh.Positions.Add(p0)
        mesh.Positions.Add(p1)
        mesh.Positions.Add(p2)

        ' Indices 0, 1, 2 follow the order of the positions, so the winding is p0, p1, p2.
        mesh.TriangleIndices.Add(0)
        mesh.TriangleIndices.Add(1)
        mesh.TriangleIndices.Add(2)

        Dim normal As Vector3D = CalculateNormal(p0, p1, p2)

        mesh.Normals.Add(normal)
        mesh.Normals.Add(normal)
        mesh.Normals.Add(normal)

        Me.material = New DiffuseMaterial(New System.Windows.Media.SolidColorBrush(couleur))
        Dim group As MaterialGroup = New MaterialGroup
        group.Children.Add(Me.material)
        Dim model As GeometryModel3D = New GeometryModel3D(mesh, Me.material)
        model.BackMaterial = Me.material
        model.Material = Me.material

        Dim element3D As Model3DGroup = New Model3DGroup
        element3D.Children.Add(model)

        Return element3D
    End Function
End Class
