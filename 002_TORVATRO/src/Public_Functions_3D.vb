' Builds WPF 3D solids as triangle meshes: an axis-aligned box, the open side of a cylinder or
' cone along a chosen axis, and a full or partial sphere. The first four functions colour every
' triangle with one ARGB colour and wrap each in its own model through
' Lattice3D.CreateTriangleModel, then collect them in a new Model3DGroup. The last function lays
' the sphere grid into a single MeshGeometry3D with texture coordinates and no material. The
' functions share no state other than the rad factor, so they can be called in any order.
Imports System
Imports System.Windows.Media
Imports System.Windows.Media.Media3D

Module Public_Functions_3D

    ''' <summary>
    ''' Degrees-to-radians factor held as a Single. Only cylindre uses it; the sphere functions
    ''' convert to radians inline in Double.
    ''' </summary>
    Private rad As Single = CSng(Math.PI / 180.0)


    ''' <summary>
    ''' Box spanning (x0, y0, z0) to (x0+Lx, y0+Ly, z0+Lz), returned as twelve triangles, two per
    ''' face. The colour arguments must each fit in a byte.
    ''' </summary>
    Public Function parallelepipede(x0 As Single, y0 As Single, z0 As Single, Lx As Single, Ly As Single, Lz As Single, alpha As Integer, rouge As Integer, vert As Integer, bleu As Integer) As Model3DGroup
        Dim cyl As Model3DGroup
        cyl = New Model3DGroup()

        Dim point1, point2, point3, point4, point5, point6, point7, point8 As Media3D.Point3D
        Dim mcolor As System.Windows.Media.Color
        mcolor = Nothing
        mcolor = System.Windows.Media.Color.FromArgb(alpha, rouge, vert, bleu)

        ' Points 1 to 4 lie in the plane y = y0 and points 5 to 8 repeat their x and z at y0+Ly,
        ' so point n and point n+4 always form an edge parallel to Y.
        point1 = New Media3D.Point3D(x0, y0, z0)
        point2 = New Media3D.Point3D(x0, y0, Lz + z0)
        point3 = New Media3D.Point3D(Lx + x0, y0, Lz + z0)
        point4 = New Media3D.Point3D(Lx + x0, y0, z0)

        point5 = New Media3D.Point3D(x0, Ly + y0, z0)
        point6 = New Media3D.Point3D(x0, Ly + y0, Lz + z0)
        point7 = New Media3D.Point3D(Lx + x0, Ly + y0, Lz + z0)
        point8 = New Media3D.Point3D(Lx + x0, Ly + y0, z0)


        ' Each pair splits one face along a diagonal: x0+Lx here, then z0+Lz, x0, z0, y0+Ly and
        ' y0. With positive lengths each vertex order gives, by the right-hand rule, a normal
        ' pointing into the box; for example (4, 3, 7) gives (-Ly*Lz, 0, 0).
        cyl.Children.Add(Lattice3D.CreateTriangleModel(point4, point3, point7, mcolor))
        cyl.Children.Add(Lattice3D.CreateTriangleModel(point4, point7, point8, mcolor))

        cyl.Children.Add(Lattice3D.CreateTriangleModel(point3, point2, point6, mcolor))
        cyl.Children.Add(Lattice3D.CreateTriangleModel(point3, point6, point7, mcolor))

        cyl.Children.Add(Lattice3D.CreateTriangleModel(point2, point1, point5, mcolor))
        cyl.Children.Add(Lattice3D.CreateTriangleModel(point2, point5, point6, mcolor))

        cyl.Children.Add(Lattice3D.CreateTriangleModel(point1, point4, point8, mcolor))
        cyl.Children.Add(Lattice3D.CreateTriangleModel(point1, point8, point5, mcolor))

        cyl.Children.Add(Lattice3D.CreateTriangleModel(point8, point7, point6, mcolor))
        cyl.Children.Add(Lattice3D.CreateTriangleModel(point8, point6, point5, mcolor))

        cyl.Children.Add(Lattice3D.CreateTriangleModel(point3, point4, point1, mcolor))
        cyl.Children.Add(Lattice3D.CreateTriangleModel(point3, point1, point2, mcolor))

        Return cyl


    End Function


    ''' <summary>
    ''' Side surface only, with no end caps, of a solid whose base circle of radius Rb is centred on
    ''' (x0, y0, z0) and whose far circle of radius Rp sits a distance L along the axis named by
    ''' ORIENT. Rb = Rp gives a cylinder and Rp = 0 a cone.
    ''' </summary>
    Public Function cylindre(ORIENT As String, x0 As Single, y0 As Single, z0 As Single, L As Single, Rb As Single, Rp As Single, touslesXdeg As Single, alpha As Integer, rouge As Integer, vert As Integer, bleu As Integer) As Model3DGroup
        Dim cyclgr As Model3DGroup = New Model3DGroup()

        Dim point1, point2, point3, point4 As Media3D.Point3D
        Dim mcolor As System.Windows.Media.Color
        mcolor = Nothing
        mcolor = System.Windows.Media.Color.FromArgb(alpha, rouge, vert, bleu)

        Dim theta1, theta2 As Single
        Dim theta As Single

        ' Each pass builds the slice from theta to theta + touslesXdeg, and the Single loop
        ' includes 360 when the step reaches it exactly. A 10-degree step runs 37 passes and adds
        ' 74 triangles, the last slice covering the same angles as the first. A 7-degree step runs
        ' 52 passes, ending with 357 to 364. A negative step runs no passes.
        For theta = 0 To 360 Step touslesXdeg

            theta1 = theta * rad
            theta2 = (theta + touslesXdeg) * rad

            ' Only these six strings are handled. Any other value leaves the points at their
            ' default origin, so every triangle collapses to a point.
            Select Case ORIENT

                Case "-X"
                    ' For the X cases the circles lie in the Y-Z plane, with cosine on Y. The Y
                    ' cases use X-Z and the Z cases X-Y. Points 1 and 2 are on the base circle and
                    ' points 3 and 4 on the far circle in reverse angle order, so 1-2-3-4 walks
                    ' around the quad.
                    point1 = New Media3D.Point3D(x0, y0 + Rb * Math.Cos(theta1), z0 + Rb * Math.Sin(theta1))
                    point2 = New Media3D.Point3D(x0, y0 + Rb * Math.Cos(theta2), z0 + Rb * Math.Sin(theta2))
                    point3 = New Media3D.Point3D(x0 - L, y0 + Rp * Math.Cos(theta2), z0 + Rp * Math.Sin(theta2))
                    point4 = New Media3D.Point3D(x0 - L, y0 + Rp * Math.Cos(theta1), z0 + Rp * Math.Sin(theta1))

                Case "X"
                    point1 = New Media3D.Point3D(x0, y0 + Rb * Math.Cos(theta1), z0 + Rb * Math.Sin(theta1))
                    point2 = New Media3D.Point3D(x0, y0 + Rb * Math.Cos(theta2), z0 + Rb * Math.Sin(theta2))
                    point3 = New Media3D.Point3D(x0 + L, y0 + Rp * Math.Cos(theta2), z0 + Rp * Math.Sin(theta2))
                    point4 = New Media3D.Point3D(x0 + L, y0 + Rp * Math.Cos(theta1), z0 + Rp * Math.Sin(theta1))


                Case "-Y"
                    point1 = New Media3D.Point3D(x0 + Rb * Math.Cos(theta1), y0, z0 + Rb * Math.Sin(theta1))
                    point2 = New Media3D.Point3D(x0 + Rb * Math.Cos(theta2), y0, z0 + Rb * Math.Sin(theta2))
                    point3 = New Media3D.Point3D(x0 + Rp * Math.Cos(theta2), y0 - L, z0 + Rp * Math.Sin(theta2))
                    point4 = New Media3D.Point3D(x0 + Rp * Math.Cos(theta1), y0 - L, z0 + Rp * Math.Sin(theta1))

                Case "Y"
                    point1 = New Media3D.Point3D(x0 + Rb * Math.Cos(theta1), y0, z0 + Rb * Math.Sin(theta1))
                    point2 = New Media3D.Point3D(x0 + Rb * Math.Cos(theta2), y0, z0 + Rb * Math.Sin(theta2))
                    point3 = New Media3D.Point3D(x0 + Rp * Math.Cos(theta2), y0 + L, z0 + Rp * Math.Sin(theta2))
                    point4 = New Media3D.Point3D(x0 + Rp * Math.Cos(theta1), y0 + L, z0 + Rp * Math.Sin(theta1))

                Case "Z"
                    point1 = New Media3D.Point3D(x0 + Rb * Math.Cos(theta1), y0 + Rb * Math.Sin(theta1), z0)
                    point2 = New Media3D.Point3D(x0 + Rb * Math.Cos(theta2), y0 + Rb * Math.Sin(theta2), z0)
                    point3 = New Media3D.Point3D(x0 + Rp * Math.Cos(theta2), y0 + Rp * Math.Sin(theta2), z0 + L)
                    point4 = New Media3D.Point3D(x0 + Rp * Math.Cos(theta1), y0 + Rp * Math.Sin(theta1), z0 + L)

                Case "-Z"
                    point1 = New Media3D.Point3D(x0 + Rb * Math.Cos(theta1), y0 + Rb * Math.Sin(theta1), z0)
                    point2 = New Media3D.Point3D(x0 + Rb * Math.Cos(theta2), y0 + Rb * Math.Sin(theta2), z0)
                    point3 = New Media3D.Point3D(x0 + Rp * Math.Cos(theta2), y0 + Rp * Math.Sin(theta2), z0 - L)
                    point4 = New Media3D.Point3D(x0 + Rp * Math.Cos(theta1), y0 + Rp * Math.Sin(theta1), z0 - L)


            End Select

            ' The two triangles share the diagonal from point 1 to point 3.
            cyclgr.Children.Add(Lattice3D.CreateTriangleModel(point1, point2, point3, mcolor))
            cyclgr.Children.Add(Lattice3D.CreateTriangleModel(point3, point4, point1, mcolor))

        Next

        Return cyclgr
    End Function


    ''' <summary>
    ''' Cuts the sphere into num_phi strips from the +Y pole (phi 0) to the -Y pole (phi pi). Each
    ''' strip is num_theta faces around a line through the centre parallel to Y, where height is
    ''' radius*cos(phi) and ring radius is radius*sin(phi).
    ''' </summary>
    Public Function sphere(xc As Single, yc As Single, zc As Single,
                           radius As Single, num_phi As Single, num_theta As Single, alpha As Integer, rouge As Integer, vert As Integer, bleu As Integer) As Model3DGroup
        Dim sph As Model3DGroup = New Model3DGroup()

        Dim mcolor As System.Windows.Media.Color
        mcolor = Nothing
        mcolor = System.Windows.Media.Color.FromArgb(alpha, rouge, vert, bleu)

        Dim theta1, theta2, phi1, phi2 As Double
        ' For example, num_phi 2 and num_theta 4 give 90-degree steps: pole, a four-point equator
        ' and pole, which is an octahedron of 8 faces plus 8 zero-area triangles.
        Dim dphi As Double = Math.PI / num_phi
        Dim dtheta As Double = 2 * Math.PI / num_theta
        ' Loop around the z axis.
        phi1 = 0.0
        Dim Y1A, z1 As Double
        ' z1 holds the ring radius for the current phi, later spread over X and Z by theta; it is
        ' 0 at the pole.
        Y1A = radius * Math.Cos(phi1)
        z1 = radius * Math.Sin(phi1)
        ' The counter takes its type from the Single bound, so whole counts are expected. With 4.5
        ' the loop runs 4 strips and stops at 4/4.5 of the way to the -Y pole.
        For i = 0 To num_phi - 1
            ' Find the end of this face strip.
            phi2 = phi1 + dphi
            Dim Y2A, z2 As Double
            Y2A = radius * Math.Cos(phi2)
            z2 = radius * Math.Sin(phi2)
            Dim point1A, point2A, point3A, point4A As Media3D.Point3D
            theta1 = 0.0
            ' These are the top and bottom ends of the face's left edge at theta1.
            point1A = New Media3D.Point3D(xc + z1 * Math.Cos(theta1), yc + Y1A, zc + z1 * Math.Sin(theta1))
            point2A = New Media3D.Point3D(xc + z2 * Math.Cos(theta1), yc + Y2A, zc + z2 * Math.Sin(theta1))

            ' Loop around the x axis.
            For j = 0 To num_theta - 1
                ' Find the end of this face.
                theta2 = theta1 + dtheta

                point3A = New Media3D.Point3D(xc + z1 * Math.Cos(theta2), yc + Y1A, zc + z1 * Math.Sin(theta2))
                point4A = New Media3D.Point3D(xc + z2 * Math.Cos(theta2), yc + Y2A, zc + z2 * Math.Sin(theta2))

                ' In the first strip point1A and point3A are both the pole, so the second triangle
                ' has zero area. The last strip does the same near the -Y pole, because sin(pi) is
                ' only close to 0.
                sph.Children.Add(Lattice3D.CreateTriangleModel(point1A, point4A, point2A, mcolor))
                sph.Children.Add(Lattice3D.CreateTriangleModel(point1A, point3A, point4A, mcolor))

                ' Move to the next face.
                theta1 = theta2
                ' The right edge becomes the next face's left edge, so each ring point is computed
                ' once. After num_theta faces theta2 is about 2*pi, which closes the ring.
                point1A = point3A
                point2A = point4A
            Next

            ' Move to the next face strip.
            phi1 = phi2
            ' The strip's bottom ring becomes the next strip's top ring.
            Y1A = Y2A
            z1 = z2
        Next


        Return sph
    End Function

    ''' <summary>
    ''' Same grid as sphere, except that each strip covers only ang_start to ang_stop degrees around
    ''' the Y-parallel axis. The face width still comes from the full-circle num_theta.
    ''' </summary>
    Public Function Partial_sphere(xc As Single, yc As Single, zc As Single,
                                   radius As Single, num_phi As Single, num_theta As Single, ang_start As Single, ang_stop As Single, alpha As Integer, rouge As Integer, vert As Integer, bleu As Integer) As Model3DGroup
        Dim sph As Model3DGroup = New Model3DGroup()

        Dim mcolor As System.Windows.Media.Color
        mcolor = Nothing
        mcolor = System.Windows.Media.Color.FromArgb(alpha, rouge, vert, bleu)

        Dim theta1, theta2, phi1, phi2 As Double
        Dim dphi As Double = Math.PI / num_phi
        Dim dtheta As Double = 2 * Math.PI / num_theta
        ' dtheta must be computed from the full-circle count before num_theta is overwritten with
        ' the number of faces in the arc. For example, 36 gives a 10-degree dtheta, and 0 to 90
        ' degrees then gives 9 faces. A span of 0 to 95 gives 9.5, which the loop rounds down to 9
        ' faces. A stop at or below the start gives none.
        num_theta = CSng((ang_stop - ang_start) * Math.PI / 180 / dtheta)
        ' Loop around the z axis.
        phi1 = 0.0
        Dim Y1A, z1 As Double
        Y1A = radius * Math.Cos(phi1)
        z1 = radius * Math.Sin(phi1)

        For i = 0 To num_phi - 1
            ' Find the end of this face strip.
            phi2 = phi1 + dphi
            Dim Y2A, z2 As Double
            Y2A = radius * Math.Cos(phi2)
            z2 = radius * Math.Sin(phi2)
            Dim point1A, point2A, point3A, point4A As Media3D.Point3D
            ' Every strip restarts at ang_start, so all strips line up on the same arc.
            theta1 = ang_start * Math.PI / 180.0
            point1A = New Media3D.Point3D(xc + z1 * Math.Cos(theta1), yc + Y1A, zc + z1 * Math.Sin(theta1))
            point2A = New Media3D.Point3D(xc + z2 * Math.Cos(theta1), yc + Y2A, zc + z2 * Math.Sin(theta1))

            ' Loop around the x axis.
            For j = 0 To num_theta - 1
                ' Find the end of this face.
                theta2 = theta1 + dtheta

                point3A = New Media3D.Point3D(xc + z1 * Math.Cos(theta2), yc + Y1A, zc + z1 * Math.Sin(theta2))
                point4A = New Media3D.Point3D(xc + z2 * Math.Cos(theta2), yc + Y2A, zc + z2 * Math.Sin(theta2))

                sph.Children.Add(Lattice3D.CreateTriangleModel(point1A, point4A, point2A, mcolor))
                sph.Children.Add(Lattice3D.CreateTriangleModel(point1A, point3A, point4A, mcolor))

                ' Move to the next face.
                theta1 = theta2
                point1A = point3A
                point2A = point4A
            Next

            ' Move to the next face strip.
            phi1 = phi2
            Y1A = Y2A
            z1 = z2
        Next


        Return sph
    End Function

    ''' <summary>
    ''' Same strip and face grid as sphere, but written into one mesh with its own positions,
    ''' indices and texture coordinates. The caller supplies the material.
    ''' </summary>
    Public Function genere_sphere_MeshGeometry3D(xc As Single, yc As Single, zc As Single,
                                  radius As Single, num_phi As Single, num_theta As Single) As MeshGeometry3D

        Dim mesh As MeshGeometry3D
        mesh = New MeshGeometry3D

        mesh.TextureCoordinates.Clear()
        mesh.TriangleIndices.Clear()
        mesh.Positions.Clear()


        Dim theta1, theta2, phi1, phi2 As Double
        Dim dphi As Double = Math.PI / num_phi
        Dim dtheta As Double = 2 * Math.PI / num_theta
        ' Loop around the z axis.
        phi1 = 0.0
        Dim Y1A, z1 As Double
        Y1A = radius * Math.Cos(phi1)
        z1 = radius * Math.Sin(phi1)
        ' k is the index of the first of the four positions the current face appends. It starts at
        ' -4 so that the first increment gives 0. No position is shared between faces.
        Dim k As Long = -4

        ' Runs num_phi strips of num_theta faces each. For example, num_phi 18 and num_theta
        ' 36 give 648 faces, 2592 positions and 3888 indices.
        For i = 0 To num_phi - 1
            ' Find the end of this face strip.
            phi2 = phi1 + dphi
            Dim Y2A, z2 As Double
            Y2A = radius * Math.Cos(phi2)
            z2 = radius * Math.Sin(phi2)
            Dim point1A, point2A, point3A, point4A As Media3D.Point3D
            theta1 = 0.0
            point1A = New Media3D.Point3D(xc + z1 * Math.Cos(theta1), yc + Y1A, zc + z1 * Math.Sin(theta1))
            point2A = New Media3D.Point3D(xc + z2 * Math.Cos(theta1), yc + Y2A, zc + z2 * Math.Sin(theta1))

            ' Loop around the x axis.
            For j = 0 To num_theta - 1
                ' Find the end of this face.
                k += 4
                theta2 = theta1 + dtheta

                point3A = New Media3D.Point3D(xc + z1 * Math.Cos(theta2), yc + Y1A, zc + z1 * Math.Sin(theta2))
                point4A = New Media3D.Point3D(xc + z2 * Math.Cos(theta2), yc + Y2A, zc + z2 * Math.Sin(theta2))

                ' Positions k to k+3 hold point1A, point3A, point4A and point2A in that order. The
                ' triangles are therefore (1A, 4A, 3A) and (2A, 4A, 1A): the same two as in
                ' sphere, with the vertex order reversed.
                mesh.TriangleIndices.Add(0 + k)
                mesh.TriangleIndices.Add(2 + k)
                mesh.TriangleIndices.Add(1 + k)
                mesh.TriangleIndices.Add(3 + k)
                mesh.TriangleIndices.Add(2 + k)
                mesh.TriangleIndices.Add(0 + k)

                mesh.Positions.Add(point1A)
                mesh.Positions.Add(point3A)
                mesh.Positions.Add(point4A)
                mesh.Positions.Add(point2A)

                ' Each texture coordinate is the vertex's world X and Z, a projection along Y.
                ' Upper and lower hemispheres therefore share texels, and the values grow with
                ' radius and shift with xc and zc rather than staying in 0 to 1.
                mesh.TextureCoordinates.Add(New System.Windows.Point(point1A.X, point1A.Z))
                mesh.TextureCoordinates.Add(New System.Windows.Point(point3A.X, point3A.Z))
                mesh.TextureCoordinates.Add(New System.Windows.Point(point4A.X, point4A.Z))
                mesh.TextureCoordinates.Add(New System.Windows.Point(point2A.X, point2A.Z))



                ' Move to the next face.
                theta1 = theta2
                ' The right edge is carried over as the next face's left edge, as in sphere, but
                ' it is added again as new positions.
                point1A = point3A
                point2A = point4A
            Next

            ' Move to the next face strip.
            phi1 = phi2
            Y1A = Y2A
            z1 = z2
        Next


        Return mesh
    End Function


End Module
