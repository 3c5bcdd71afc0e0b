Imports System.Windows.Media
Imports System.Windows.Media.Media3D
Imports System.Windows.Controls

''' <summary>
''' 3-D EBSD data set (serial sections): a NbpixX x NbpixY x NbpixZ grid of voxels, each with its
''' phase, Euler angles (radians) and quality values. The per-voxel values are kept twice: as 1-D
''' arrays indexed i = x + y*NbpixX + z*NbpixX*NbpixY (phas, phi1, phi0, phi2) and as 3-D grids
''' (lepixEuler, lepixBCBSMA).
''' </summary>
Public Class E_3D

    Public Structure Pix_Euler
        Dim F1 As Single ' phi1
        Dim F0 As Single ' Phi
        Dim F2 As Single ' phi2
        Dim PH As Single ' phase number, 0 = not indexed
    End Structure

    Public Structure Pix_BCBSMA
        Dim BC As Single ' band contrast
        Dim BS As Single ' band slope
        Dim MA As Single ' MAD
    End Structure

    Public NbpixX, NbpixY, NbpixZ As Integer
    Public NbPix As Integer
    Public stepX, stepY, stepZ As Single
    Public Nbphase As Integer

    ' lattice parameters of each phase
    Public sym_a(), sym_b(), sym_c(), sym_al(), sym_be(), sym_ga() As Single
    ' symmetry operators of each phase (rows of nine values, SymMatLoad_3d)
    Public LesMatSyms() As DataTable

    Public phas(), phi1(), phi0(), phi2() As Single
    Public lepixEuler(,,) As Pix_Euler
    Public lepixBCBSMA(,,) As Pix_BCBSMA

    ' misorientation with the +X, +Y and +Z neighbour (calculdisor)
    Public ttheta3DX(,,), ttheta3DY(,,), ttheta3DZ(,,) As Single
    ' orientation of each grain (graindetection3D)
    Public GrEul3D() As Pix_Euler

    ' Nye tensor components and norm (EBSD3D.plotGND3D)
    Public gnd11_3D(,,), gnd12_3D(,,), gnd13_3D(,,) As Single
    Public gnd21_3D(,,), gnd22_3D(,,), gnd23_3D(,,) As Single
    Public gnd31_3D(,,), gnd32_3D(,,), gnd33_3D(,,) As Single
    Public normgnd3D(,,) As Single

    ' last DiffuseMaterial made by CreateTriangleModel_3d (kept as Object so the class loads without WPF)
    Public material As Object
    ' the voxel model shown in EBSD3D (a Model3DGroup)
    Private le_groupe As Object

    ''' <summary>
    ''' Reads an old-format E_3D file already open as lenumfile, in file order: NbpixX, NbpixY,
    ''' NbpixZ, stepX, stepY, stepZ, Nbphase, six lattice values per phase, then per voxel (x
    ''' fastest, then y, then z) the arrays Phase, Phi1, Phi0, Phi2, MAD, BC and BS (Single).
    ''' </summary>
    Public Sub read_E_3D(ByVal lenumfile As Integer)
        FileGet(lenumfile, NbpixX)
        FileGet(lenumfile, NbpixY)
        FileGet(lenumfile, NbpixZ)
        FileGet(lenumfile, stepX)
        FileGet(lenumfile, stepY)
        FileGet(lenumfile, stepZ)
        FileGet(lenumfile, Nbphase)

        If NbpixX < 0 OrElse NbpixY < 0 OrElse NbpixZ < 0 OrElse Nbphase < 0 OrElse
           CLng(NbpixX) * NbpixY * NbpixZ * 7L * 4L + CLng(Nbphase) * 6L * 4L > LOF(lenumfile) - Seek(lenumfile) + 1 Then
            Throw New System.IO.InvalidDataException("Map dimensions do not match the file length.")
        End If
        NbPix = NbpixX * NbpixY * NbpixZ

        ReDim sym_a(Nbphase - 1), sym_b(Nbphase - 1), sym_c(Nbphase - 1)
        ReDim sym_al(Nbphase - 1), sym_be(Nbphase - 1), sym_ga(Nbphase - 1)
        ReDim LesMatSyms(Nbphase - 1)
        For i = 0 To Nbphase - 1
            FileGet(lenumfile, sym_a(i))
            FileGet(lenumfile, sym_b(i))
            FileGet(lenumfile, sym_c(i))
            FileGet(lenumfile, sym_al(i))
            FileGet(lenumfile, sym_be(i))
            FileGet(lenumfile, sym_ga(i))
            LesMatSyms(i) = SymMatLoad_3d(detectsym_3d(sym_a(i), sym_b(i), sym_c(i), sym_al(i), sym_be(i), sym_ga(i)))
        Next

        phas = New Single(NbPix - 1) {}
        phi1 = New Single(NbPix - 1) {}
        phi0 = New Single(NbPix - 1) {}
        phi2 = New Single(NbPix - 1) {}
        Dim lemad(NbPix - 1), lebc(NbPix - 1), lebs(NbPix - 1) As Single
        FileGet(lenumfile, phas)
        FileGet(lenumfile, phi1)
        FileGet(lenumfile, phi0)
        FileGet(lenumfile, phi2)
        FileGet(lenumfile, lemad)
        FileGet(lenumfile, lebc)
        FileGet(lenumfile, lebs)

        ReDim lepixEuler(NbpixX - 1, NbpixY - 1, NbpixZ - 1)
        ReDim lepixBCBSMA(NbpixX - 1, NbpixY - 1, NbpixZ - 1)
        Dim n As Integer = 0
        For k = 0 To NbpixZ - 1
            For j = 0 To NbpixY - 1
                For i = 0 To NbpixX - 1
                    lepixEuler(i, j, k).F1 = phi1(n)
                    lepixEuler(i, j, k).F0 = phi0(n)
                    lepixEuler(i, j, k).F2 = phi2(n)
                    lepixEuler(i, j, k).PH = phas(n)
                    lepixBCBSMA(i, j, k).BC = lebc(n)
                    lepixBCBSMA(i, j, k).BS = lebs(n)
                    lepixBCBSMA(i, j, k).MA = lemad(n)
                    n += 1
                Next
            Next
        Next
        ttheta3DX = Nothing : ttheta3DY = Nothing : ttheta3DZ = Nothing
    End Sub

    ''' <summary>
    ''' Sets up the EBSD3D window for this data set: list of maps, draw modes, section ranges and
    ''' step sizes.
    ''' </summary>
    Public Sub initcontrol_EBSD3D()
        With EBSD3D
            .TreeView1_EBSD3D.Nodes.Clear()
            For Each lamap In {" Euler", " Phase", " Phi1", " Phi", " Phi2", " Band Contrast", " Band Slope", " MAD", " ||a||"}
                .TreeView1_EBSD3D.Nodes.Add(lamap)
            Next
            If .CB_drawmode.Items.Count > 0 Then .CB_drawmode.SelectedIndex = 0
            .NUD_SecOnl_Xpos.Maximum = Math.Max(NbpixX - 1, 0) : .NUD_SecOnl_Xneg.Maximum = .NUD_SecOnl_Xpos.Maximum
            .NUD_SecOnl_Ypos.Maximum = Math.Max(NbpixY - 1, 0) : .NUD_SecOnl_Yneg.Maximum = .NUD_SecOnl_Ypos.Maximum
            .NUD_SecOnl_Zpos.Maximum = Math.Max(NbpixZ - 1, 0) : .NUD_SecOnl_Zneg.Maximum = .NUD_SecOnl_Zpos.Maximum
            .NUD_Xstep.Value = CDec(stepX)
            .NUD_Ystep.Value = CDec(stepY)
            .NUD_Zstep.Value = CDec(stepZ)
            .lbl_nbgrains.Text = "Nb Grains: "
        End With
    End Sub

    ''' <summary>
    ''' Draws the quantity lamap (a name of EBSD3D's map list) in the 3-D view. "Full 3D" draws
    ''' the six outer faces of the volume, "Sections Only" the X, Y and Z planes chosen in the
    ''' section boxes. Values are coloured between their minimum and maximum, in jet or gray;
    ''' unindexed voxels are left out when CB_Tran_Unindex is checked.
    ''' </summary>
    Public Sub plot3D(ByVal lamap As String)
        If NbPix = 0 Then Exit Sub
        EBSD3D.loadlesdata_EB3D(lamap)
        Dim vmin As Single = Minifromarray3D(lesdata_EB3D)
        Dim vmax As Single = Maxifromarray3D(lesdata_EB3D)
        Dim groupe As New Model3DGroup
        Dim sections As Boolean = (CStr(EBSD3D.CB_drawmode.SelectedItem) = "Sections Only")
        Dim px As Integer = EBSD3D.NUD_SecOnl_Xpos.Value, py As Integer = EBSD3D.NUD_SecOnl_Ypos.Value, pz As Integer = EBSD3D.NUD_SecOnl_Zpos.Value
        ' the longest side of the volume is 10 units, centred on the origin
        Dim ech As Double = 10.0 / Math.Max(Math.Max(NbpixX * stepX, NbpixY * stepY), NbpixZ * stepZ)
        Dim dx As Double = stepX * ech, dy As Double = stepY * ech, dz As Double = stepZ * ech
        Dim x0 As Double = -NbpixX * dx / 2, y0 As Double = -NbpixY * dy / 2, z0 As Double = -NbpixZ * dz / 2

        For k = 0 To NbpixZ - 1
            For j = 0 To NbpixY - 1
                For i = 0 To NbpixX - 1
                    Dim dessine As Boolean
                    If sections Then
                        dessine = (i = px Or j = py Or k = pz)
                    Else
                        dessine = (i = 0 Or j = 0 Or k = 0 Or i = NbpixX - 1 Or j = NbpixY - 1 Or k = NbpixZ - 1)
                    End If
                    If Not dessine Then Continue For
                    If EBSD3D.CB_Tran_Unindex.Checked And lepixEuler(i, j, k).PH = 0 Then Continue For
                    Dim c As System.Drawing.Color
                    If EBSD3D.RB_color_Gray.Checked Then
                        Dim g As Integer = If(vmax > vmin, CInt(255 * (lesdata_EB3D(i, j, k) - vmin) / (vmax - vmin)), 128)
                        c = System.Drawing.Color.FromArgb(255, g, g, g)
                    Else
                        c = jetcolorbar_3D(vmin, vmax, lesdata_EB3D(i, j, k), 2)
                    End If
                    Dim wc As System.Windows.Media.Color = System.Windows.Media.Color.FromArgb(255, c.R, c.G, c.B)
                    Dim xa As Double = x0 + i * dx, ya As Double = y0 + j * dy, za As Double = z0 + k * dz
                    Dim p(7) As Point3D
                    For n = 0 To 7
                        p(n) = New Point3D(xa + (n And 1) * dx, ya + ((n >> 1) And 1) * dy, za + ((n >> 2) And 1) * dz)
                    Next
                    ' the six faces of the voxel, two triangles each
                    For Each f In {New Integer() {0, 1, 3, 2}, New Integer() {4, 5, 7, 6}, New Integer() {0, 1, 5, 4}, New Integer() {2, 3, 7, 6}, New Integer() {0, 2, 6, 4}, New Integer() {1, 3, 7, 5}}
                        groupe.Children.Add(CreateTriangleModel_3d(p(f(0)), p(f(1)), p(f(2)), wc))
                        groupe.Children.Add(CreateTriangleModel_3d(p(f(0)), p(f(2)), p(f(3)), wc))
                    Next
                Next
            Next
        Next
        groupe.Children.Add(New AmbientLight(Colors.White))
        le_groupe = groupe
        transgroup()

        Dim visuel As New ModelVisual3D
        visuel.Content = groupe
        Dim vue As New Viewport3D
        vue.Children.Add(visuel)
        EBSD3D.UserControl11.Content = vue
        init_camera(EBSD3D.TrB_Zoom.Value)
    End Sub

    ''' <summary>
    ''' Places the camera on the +Z axis looking at the volume; lezoom (0 to 100 %) brings it from
    ''' 40 units down to 10 units away.
    ''' </summary>
    Public Sub init_camera(ByVal lezoom As Integer)
        Dim vue As Viewport3D = TryCast(EBSD3D.UserControl11.Content, Viewport3D)
        If vue Is Nothing Then Exit Sub
        Dim distance As Double = 40 - 30 * lezoom / 100.0
        vue.Camera = New PerspectiveCamera(New Point3D(0, 0, distance), New Vector3D(0, 0, -1), New Vector3D(0, 1, 0), 45)
    End Sub

    ''' <summary>
    ''' Applies the rotations (TrB_X, TrB_Y, TrB_Z, degrees) and shifts (TrB_shiftX/Y/Z, one
    ''' hundredth of a unit per step, centred on half the track) of EBSD3D to the drawn volume.
    ''' </summary>
    Public Sub transgroup()
        Dim groupe As Model3DGroup = TryCast(le_groupe, Model3DGroup)
        If groupe Is Nothing Then Exit Sub
        With EBSD3D
            Dim tg As New Transform3DGroup
            tg.Children.Add(New RotateTransform3D(New AxisAngleRotation3D(New Vector3D(1, 0, 0), .TrB_X.Value)))
            tg.Children.Add(New RotateTransform3D(New AxisAngleRotation3D(New Vector3D(0, 1, 0), .TrB_Y.Value)))
            tg.Children.Add(New RotateTransform3D(New AxisAngleRotation3D(New Vector3D(0, 0, 1), .TrB_Z.Value)))
            tg.Children.Add(New TranslateTransform3D((.TrB_shiftX.Value - .TrB_shiftX.Maximum / 2) / 100.0,
                                                     (.TrB_shiftY.Value - .TrB_shiftY.Maximum / 2) / 100.0,
                                                     (.TrB_shiftZ.Value - .TrB_shiftZ.Maximum / 2) / 100.0))
            groupe.Transform = tg
        End With
    End Sub

End Class
