' Builds flat-shaded WPF triangle models, converts between rotation forms (Euler angles, rotation
' matrix, axis–angle), and captures the hosted 3-D view as a PNG for a file or a report. Each
' capture renders UserControl11 through ConvertToBitmap, encodes it as PNG into a memory stream,
' and reopens that stream as a System.Drawing.Bitmap. The trackbars and the mouse wheel all lead
' to change_Position. Dragging the form uses the offset stored in leX and leY on mouse down.
' Closing the form disables the unit-cell menu items on EBSD_Interface.
Imports System.Windows.Media.Imaging
Imports System.Windows.Media.Media3D
Imports System.Drawing.Imaging
Imports System.Windows.Media

Partial Public Class Lattice3D
    Inherits System.Windows.Forms.Form

    Function CreateTriangleModel(
                 ByVal p0 As Point3D,
                 ByVal p1 As Point3D,
                 ByVal p2 As Point3D,
                 ByVal couleur As Color) As Model3DGroup

        Dim mesh As New MeshGeometry3D
        mesh.Positions.Add(p0)
        mesh.Positions.Add(p1)
        mesh.Positions.Add(p2)
        mesh.TriangleIndices.Add(0)
        mesh.TriangleIndices.Add(1)
        mesh.TriangleIndices.Add(2)
        ' The same normal on all three vertices gives the face flat shading.
        Dim normal As Vector3D = CalculateNormal(p0, p1, p2)
        mesh.Normals.Add(normal)
        mesh.Normals.Add(normal)
        mesh.Normals.Add(normal)

        ' material is a field, not a local, so each call replaces the value left by the previous
        ' triangle.
        material = New DiffuseMaterial(New SolidColorBrush(couleur))
        Dim group1 As New MaterialGroup()
        group1.Children.Add(material)
        Dim model = New GeometryModel3D(mesh, material)
        ' Giving the back face the same material keeps the triangle visible from either side,
        ' whichever way its winding faces.
        model.BackMaterial = material

        Dim model_group As New Model3DGroup()
        model_group.Children.Add(model)

        Return model_group
    End Function
    Function CalculateNormal( _
                       ByVal p0 As Point3D, _
                       ByVal p1 As Point3D, _
                       ByVal p2 As Point3D) As Vector3D

        ' The normal follows the winding p0 to p1 to p2: for (0,0,0), (1,0,0), (1,1,0), v0 is
        ' (1,0,0), v1 is (0,1,0), and their cross product (0,0,1) already has length 1.
        Dim v0 As New Vector3D( _
            p1.X - p0.X, p1.Y - p0.Y, p1.Z - p0.Z)
        Dim v1 As New Vector3D( _
            p2.X - p1.X, p2.Y - p1.Y, p2.Z - p1.Z)
        Dim normal As Vector3D = Vector3D.CrossProduct(v0, v1)
        Dim normal_length As Single = _
            CSng(Math.Sqrt( _
                normal.X * normal.X + _
                normal.Y * normal.Y + _
                normal.Z * normal.Z))
        normal.X /= normal_length
        normal.Y /= normal_length
        normal.Z /= normal_length
        Return normal
    End Function
    Private Function Euler_to_angle_axis(ByVal Phi1 As Single, ByVal Phi As Single, ByVal Phi2 As Single) As System.Array
        ' Math.Cos and Math.Sin return Double, and the values are narrowed to Single here.
        Dim a1 As Single = Math.Cos(Phi1)
        Dim a2 As Single = Math.Sin(Phi1)
        Dim b1 As Single = Math.Cos(Phi)
        Dim b2 As Single = Math.Sin(Phi)
        Dim c1 As Single = Math.Cos(Phi2)
        Dim c2 As Single = Math.Sin(Phi2)
        Dim a(3) As Single
        Dim aa, ba, ca, ab, bb, cb, ac, bc, cc As Single
        ' The nine terms form the rotation matrix row by row, as shown by the array passed below:
        ' {aa, ab, ac}, {ba, bb, bc}, {ca, cb, cc}.
        aa = (a1 * b1 * c1 - a2 * c2)
        ba = (-a1 * b2)
        ca = (a1 * b1 * c2 + c1 * a2)

        ab = (b2 * c1)
        bb = (b1)
        cb = (b2 * c2)

        ac = (-a2 * b1 * c1 - a1 * c2)
        bc = (a2 * b2)
        cc = (-a2 * b1 * c2 + a1 * c1)

        ' With Phi = 90° and the other two angles 0, the trace is 0 + 0 + 1 = 1, so Acos(0) gives
        ' 90°. The argument is held within [-1, 1], since Single rounding can push it just past.
        a(3) = Math.Acos(Math.Max(-1.0, Math.Min(1.0, (aa + bb + cc - 1) / 2)))
        Dim s As Single = Math.Sin(a(3))

        ' The axis comes from differences of opposite off-diagonal entries and is not normalised
        ' here. The result holds the axis in elements 0 to 2 and the angle in degrees in element
        ' 3.
        a(0) = (bc - cb)
        a(1) = (ca - ac)
        a(2) = (ab - ba)
        ' Past 90° the axis is taken from the symmetric part instead.
        SymmetricAxis_from_RotMat({{aa, ab, ac}, {ba, bb, bc}, {ca, cb, cc}}, a(3), a)
        a(3) = a(3) * 180 / Math.PI

        Euler_to_angle_axis = a

    End Function

    Public Function ConvertToBitmap(ByVal uiElement As Visual, ByVal resolution As Single) As RenderTargetBitmap

        ' The bitmap takes the pixel size of ElementHost1 at 96 DPI, whichever element is rendered
        ' into it.
        Dim bitmap As New RenderTargetBitmap(
            CInt(ElementHost1.Width),
            CInt(ElementHost1.Height),
                96, 96,
            PixelFormats.Default)
        bitmap.Render(uiElement)
        Return bitmap
    End Function

    Private Sub btn_savepng_Click(sender As Object, e As System.EventArgs)

        Me.Cursor = Cursors.WaitCursor
        Dim Convert3Dimage As RenderTargetBitmap
        Dim cap As System.IO.MemoryStream
        Convert3Dimage = Me.ConvertToBitmap(Me.UserControl11, 96)
        cap = New System.IO.MemoryStream
        Dim encoder As PngBitmapEncoder = New PngBitmapEncoder()
        encoder.Frames.Add(BitmapFrame.Create(Convert3Dimage))
        encoder.Save(cap)
        ' The System.Drawing.Bitmap reads from cap, so it is disposed before the stream is.
        Dim imga As System.Drawing.Bitmap = New System.Drawing.Bitmap(cap)
        Dim Namef3d As String
        ' The name uses fi1, then fi0, then fi2, each converted to degrees and rounded to one
        ' decimal: fi1 = π/2, fi0 = 0 and fi2 = π/4 give "90_0_45_3D.png".
        Dim fi02c As Single = CSng(Math.Round((fi1 * 180 / Math.PI), 1))
        Dim fi01c As Single = CSng(Math.Round((fi0 * 180 / Math.PI), 1))
        Dim fi2c As Single = CSng(Math.Round((fi2 * 180 / Math.PI), 1))
        Namef3d = fi02c.ToString & "_" & fi01c.ToString & "_" & fi2c.ToString & "_3D.png"
        imga.Save(DirName_TORVATRO & "\" & Namef3d, System.Drawing.Imaging.ImageFormat.Png)
        imga.Dispose()
        cap.Dispose()
        lbl_info.Text = "The file: " & Namef3d & " is in your data directory"
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub TrB_Alpha_Scroll(sender As Object, e As System.EventArgs) Handles TrB_Alpha.Scroll
        change_Position()
    End Sub

    Private Sub TrB_Theta_Scroll(sender As Object, e As System.EventArgs) Handles TrB_Theta.Scroll
        change_Position()
    End Sub

    Private Sub TrB_Zoom_Scroll(sender As Object, e As System.EventArgs) Handles TrB_Zoom.Scroll
        change_Position()
    End Sub
    Private Sub dview_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        ' Each wheel event moves the zoom by one step, whatever the size of Delta, and it stops at
        ' the trackbar's limits.
        If e.Delta > 0 Then
            If TrB_Zoom.Value < TrB_Zoom.Maximum Then
                TrB_Zoom.Value += 1
                change_Position()
            End If
        Else
            If TrB_Zoom.Value > TrB_Zoom.Minimum Then
                TrB_Zoom.Value -= 1
                change_Position()
            End If
        End If
    End Sub
    Function Mat_Axe_Angle(ByVal ux As Single, ByVal uy As Single, ByVal uz As Single, ByVal angle As Single) As Array
        Dim a As Single
        Dim m_aa(2, 2) As Single
        Dim s As Single
        ' The angle is scaled by rad before Cos and Sin. The matrix is the rotation about the axis
        ' (ux, uy, uz), which is taken to be of unit length.
        a = Math.Cos((angle) * rad)
        s = Math.Sin((angle) * rad)
        ' For axis (0,0,1) with cosine 0 and sine 1, entry (0,1) is -1, entry (1,0) is 1 and entry
        ' (2,2) is 1: a quarter turn about z.
        m_aa(0, 0) = ux * ux + (1 - ux * ux) * a
        m_aa(0, 1) = ux * uy * (1 - a) - uz * s
        m_aa(0, 2) = ux * uz * (1 - a) + uy * s

        m_aa(1, 0) = ux * uy * (1 - a) + uz * s
        m_aa(1, 1) = uy * uy + (1 - uy * uy) * a
        m_aa(1, 2) = uy * uz * (1 - a) - ux * s

        m_aa(2, 0) = ux * uz * (1 - a) - uy * s
        m_aa(2, 1) = uy * uz * (1 - a) + ux * s
        m_aa(2, 2) = uz * uz + (1 - uz * uz) * a

        Return m_aa
    End Function
    Function hypot(ByVal x As Single, ByVal y As Single) As Single
        Dim lesmplushautes As Single


        x = Math.Abs(x)
        y = Math.Abs(y)

        ' Dividing the smaller value by the larger keeps the square below 1, so large inputs do
        ' not overflow when squared. For (3, -4): 3/4 = 0.75, then 4 × √1.5625 = 5.
        lesmplushautes = Math.Min(x, y)
        x = Math.Max(x, y)
        lesmplushautes = lesmplushautes / x
        Return x * Math.Sqrt(1 + lesmplushautes * lesmplushautes)
    End Function

    Sub savedview()
        Me.Cursor = Cursors.WaitCursor
        Dim Convert3Dimage As RenderTargetBitmap
        Dim cap As System.IO.MemoryStream
        Convert3Dimage = Me.ConvertToBitmap(Me.UserControl11, 96)
        cap = New System.IO.MemoryStream
        Dim encoder As PngBitmapEncoder = New PngBitmapEncoder()
        encoder.Frames.Add(BitmapFrame.Create(Convert3Dimage))
        encoder.Save(cap)
        Dim imga As System.Drawing.Bitmap = New System.Drawing.Bitmap(cap)
        Dim Namef3d As String
        ' The name is built the same way as in btn_savepng_Click, except that the values are
        ' rounded as Double without first being narrowed to Single.
        Namef3d = Math.Round((fi1 * 180 / Math.PI), 1).ToString & "_" & Math.Round((fi0 * 180 / Math.PI), 1).ToString & "_" & Math.Round((fi2 * 180 / Math.PI), 1).ToString & "_3D.png"
        imga.Save(DirName_TORVATRO & "\" & Namef3d, System.Drawing.Imaging.ImageFormat.Png)
        imga.Dispose()
        cap.Dispose()
        lbl_info.Text = "The file: " & Namef3d & " has been saved  in your data directory"
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Adds the current 3-D view of the unit cell to a report, as savedview saves it to a file.
    ''' </summary>
    Sub savedviewreport()
        Dim cap As New System.IO.MemoryStream
        Dim encoder As PngBitmapEncoder = New PngBitmapEncoder()
        encoder.Frames.Add(BitmapFrame.Create(Me.ConvertToBitmap(Me.UserControl11, 96)))
        encoder.Save(cap)
        ' The bitmap goes straight from the memory stream to the report, with the caption "Unit
        ' cell".
        Ajoute_image_au_rapport(New System.Drawing.Bitmap(cap), "Unit cell")
    End Sub

    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)

        ' This stores the cursor's offset from the form's top-left corner. MouseMove needs it set
        ' by a prior press.
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y

    End Sub

    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)

        If e.Button = Windows.Forms.MouseButtons.Left Then

            newpoint = MousePosition

            ' Subtracting the stored offset keeps the grabbed point under the cursor while the
            ' form moves.
            newpoint.X -= leX
            newpoint.Y -= leY

            Me.Location = newpoint

        End If

    End Sub

    Private Sub Btn_Small_Exit_Click(sender As System.Object, e As System.EventArgs)
        ' FormClosed also disables these menu items, so closing the form by any other route leaves
        ' them off as well.
        EBSD_Interface.SaveUnitCellToPngToolStripMenuItem.Enabled = False
        EBSD_Interface.AddUnitCellToReportToolStripMenuItem.Enabled = False
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As System.Object, e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub


    Private Sub ComboBoxColoringProj_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxColoringProj.SelectedIndexChanged
        If ComboBoxColoringProj.SelectedItem = "Custom Color..." Then
            ' Only "Custom Color..." opens the dialog. If the dialog is cancelled, lacouleur keeps
            ' its value. The chosen System.Drawing colour is copied channel by channel into a WPF
            ' Media colour.
            If ColorDialog1.ShowDialog() = DialogResult.OK Then lacouleur = System.Windows.Media.Color.FromArgb(ColorDialog1.Color.A, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
        End If
    End Sub

    Private Sub Lattice3D_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        EBSD_Interface.SaveUnitCellToPngToolStripMenuItem.Enabled = False
        EBSD_Interface.AddUnitCellToReportToolStripMenuItem.Enabled = False
    End Sub
End Class
