' Defines and displays a crystal phase in a 3D view and exports that view as an image. A phase
' loaded from XML is written into the form's controls by refresh_param, and Relit_Param reads the
' controls back into la_phase_courante. Relit_Param also spreads each atom over the equivalent
' positions of its Wyckoff site into Atom_Coord_X/Y/Z. The helpers build single-triangle WPF
' models, convert Euler angles to an axis and angle, and render the hosted WPF control to PNG.
' Redraws go through sequenceplot or change_Position, and Enable_DGW stays False while a load
' refills the controls.
Imports System.IO
Imports System.Math
Imports System.Drawing.Imaging
Imports System.Windows.Media.Imaging
Imports System.Windows.Media.Media3D

Partial Public Class Phases_Definition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a one-triangle model. The emissive material is used for both faces, so the triangle
    ''' shows from either side and keeps the same colour whatever the lighting. Any transparency
    ''' comes from the alpha channel of couleur, which every brush here uses. The method also
    ''' assigns the class-level field material, so earlier values of that field are replaced.
    ''' </summary>
    Public Function CreateTriangleModel_TRANSPARENT(ByVal p0 As Point3D,
    ByVal p1 As Point3D, ByVal p2 As Point3D, couleur As System.Windows.Media.Color) As Model3DGroup

        Dim triangleMesh As New MeshGeometry3D()
        triangleMesh.Positions.Add(p0)
        triangleMesh.Positions.Add(p1)
        triangleMesh.Positions.Add(p2)
        ' Indices 0, 1, 2 follow the order p0, p1, p2. That order sets which side counts as the
        ' front face and matches the winding CalculateNormal uses.
        triangleMesh.TriangleIndices.Add(0)
        triangleMesh.TriangleIndices.Add(1)
        triangleMesh.TriangleIndices.Add(2)

        ' The same unit normal goes on all three vertices, so the face is shaded flat rather than
        ' smoothed.
        Dim normal As Vector3D = CalculateNormal(p0, p1, p2)
        triangleMesh.Normals.Add(normal)
        triangleMesh.Normals.Add(normal)
        triangleMesh.Normals.Add(normal)
        ' The DiffuseMaterial property defines the surface color.
        material = New DiffuseMaterial(New System.Windows.Media.SolidColorBrush(couleur))
        Dim specular_material As New SpecularMaterial(New System.Windows.Media.SolidColorBrush(couleur), 30)
        Dim emissive_material As New EmissiveMaterial(New System.Windows.Media.SolidColorBrush(couleur))
        Dim MaG As MaterialGroup
        MaG = New MaterialGroup
        MaG.Children.Add(material)
        MaG.Children.Add(specular_material)
        MaG.Children.Add(emissive_material)

        Dim geometrieModele As New GeometryModel3D(triangleMesh, emissive_material)
        geometrieModele.BackMaterial = emissive_material
        geometrieModele.Material = emissive_material
        Dim Triangle_Group3D As New Model3DGroup()
        Triangle_Group3D.Children.Add(geometrieModele)
        Return Triangle_Group3D

    End Function
    ''' <summary>
    ''' Returns the unit normal of the plane through the three points. Its direction follows the
    ''' right-hand rule for the order p0, p1, p2. For example, (0,0,0), (1,0,0) and (1,1,0) give v0
    ''' = (1,0,0), v1 = (0,1,0), a cross product of (0,0,1) and a length of 1. With collinear or
    ''' repeated points the length is 0, and Double division gives NaN components.
    ''' </summary>
    Public Function CalculateNormal(ByVal p0 As Point3D, ByVal p1 As Point3D,
    ByVal p2 As Point3D) As Vector3D

        Dim v0 As New Vector3D(p1.X - p0.X, p1.Y - p0.Y, p1.Z - p0.Z)
        Dim v1 As New Vector3D(p2.X - p1.X, p2.Y - p1.Y, p2.Z - p1.Z)
        ' (p1 - p0) × (p2 - p1) equals (p1 - p0) × (p2 - p0), because the cross product of a
        ' vector with itself is zero. The result is therefore the usual face normal.
        Dim normal As Vector3D = Vector3D.CrossProduct(v0, v1)
        Dim l As Double = Math.Sqrt((normal.X * normal.X) + (normal.Y * normal.Y) + (normal.Z * normal.Z))
        normal.X /= l
        normal.Y /= l
        normal.Z /= l
        Return normal

    End Function

    ''' <summary>
    ''' Angles are in radians, because Cos and Sin from System.Math take radians. The returned
    ''' four-element array holds the axis components in slots 0 to 2 and the rotation angle in
    ''' degrees in slot 3.
    ''' </summary>
    Private Function Euler_to_angle_axis(Phi1 As Single, Phi As Single, Phi2 As Single) As Array
        'Attention, ici on convertie les angles d'euler en bungie (ZXZ) de SXRD pas les angles d'euler classé XZX de Bunge ...
        '       pour celà on va changer les signes de PHI et PHI2
        ' la convention ZXZ d'Euler est definie pour passer du repere du cristal au repere sample

        Dim a, b, c, d, e, f, l, m, n As Single

        a = Cos(Phi1)
        b = Sin(Phi1)
        c = Cos(Phi)
        d = Sin(Phi)
        e = Cos(Phi2)
        f = Sin(Phi2)

        ' Bound 3 in Visual Basic gives slots 0 to 3, so the axis and the angle share one array.
        Dim rotation(3) As Single
        '        | l   n   m |
        ' la matrice (X_crist->X_sample) est : | n   p   o |
        '        | m   o   q |


        l = a * c * e - b * f
        ' Example with Phi1 = 0, Phi = π/2 and Phi2 = 0: a = 1, b = 0, c = 0, d = 1, e = 1 and f =
        ' 0. This gives l = 0, n = -1, m = 0, o = 1, p = 0, q = 0, r = 0, s = 0 and t = 1.
        n = -a * d
        m = a * c * f + e * b
        Dim o As Single = d * e
        Dim p As Single = c
        Dim q As Single = d * f
        Dim r As Single = -b * c * e - a * f
        Dim s As Single = b * d
        Dim t As Single = -b * c * f + a * e

        ' The rotation angle comes from l + p + t as acos((sum - 1) / 2). With all three Euler
        ' angles at 0, the sum is 3 and the angle is 0. The argument is held within [-1, 1], since
        ' Single rounding can push it just past.
        rotation(3) = Acos(Math.Max(-1.0, Math.Min(1.0, (l + p + t - 1) / 2)))
        Dim qw As Single = Sin(rotation(3))

        ' The axis is taken from the antisymmetric part of the matrix. Up to 90° its length
        ' scales with sin(angle), so it is zero at 0°.
        rotation(0) = s - q
        rotation(1) = m - r
        rotation(2) = o - n
        ' Past 90° the axis is taken from the symmetric part instead.
        SymmetricAxis_from_RotMat({{l, o, r}, {n, p, s}, {m, q, t}}, rotation(3), rotation)

        ' The angle is converted to degrees only after the axis step, so SymmetricAxis_from_RotMat
        ' receives it in radians.
        rotation(3) = rotation(3) * 180 / PI

        Euler_to_angle_axis = rotation
    End Function

    ''' <summary>
    ''' The bitmap takes its pixel size from ElementHost1's Width and Height at 96 DPI. The visual
    ''' is therefore captured at the size of the host on screen.
    ''' </summary>
    Public Function ConvertToBitmap(ByVal uiElement As System.Windows.Media.Visual, ByVal resolution As Single) As RenderTargetBitmap

        Dim bmp As New RenderTargetBitmap(ElementHost1.Width, ElementHost1.Height, 96, 96, System.Windows.Media.PixelFormats.Default)
        bmp.Render(uiElement)
        Return bmp


    End Function

    Private Sub btn_savepng_Click(sender As Object, e As EventArgs)

        Me.Cursor = Cursors.WaitCursor

        Dim h, k, L As Single

        Dim bmp As RenderTargetBitmap
        ' UserControl11 is the WPF visual rendered into the bitmap.
        bmp = ConvertToBitmap(UserControl11, 96)

        ' The render is encoded to PNG in memory and decoded into a System.Drawing.Bitmap. The
        ' WinForms Save call can then write it to disk.
        Dim outStream As New IO.MemoryStream
        Dim encoder As New PngBitmapEncoder()
        encoder.Frames.Add(BitmapFrame.Create(bmp))
        encoder.Save(outStream)

        Dim bit As New Bitmap(outStream)

        Dim filename As String
        filename = h & "_" & k & "_" & L & "_3D.png"

        ' The file is written into the DirName_TORVATRO folder, and a file with the same name is
        ' replaced.
        bit.Save(DirName_TORVATRO & "\" & filename, ImageFormat.Png)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Each trackbar scroll recomputes the camera through change_Position. Alpha, theta and zoom
    ''' are all read from the trackbars there.
    ''' </summary>
    Private Sub TrB_Alpha_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrB_Alpha.Scroll
        change_Position()
    End Sub

    Private Sub TrB_Theta_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrB_Theta.Scroll
        change_Position()
    End Sub

    Private Sub TrB_Zoom_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrB_Zoom.Scroll
        change_Position()
    End Sub

    ''' <summary>
    ''' Each wheel notch moves the zoom trackbar by one step, held within its Minimum and Maximum.
    ''' WinForms raises Scroll only for user action on the trackbar and not when Value is set in
    ''' code. change_Position is therefore called directly here.
    ''' </summary>
    Private Sub dview_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseWheel
        If (e.Delta > 0) Then
            If (TrB_Zoom.Value < TrB_Zoom.Maximum) Then
                TrB_Zoom.Value = TrB_Zoom.Value + 1
                change_Position()
            End If
        Else
            If (TrB_Zoom.Value > TrB_Zoom.Minimum) Then
                TrB_Zoom.Value = TrB_Zoom.Value - 1
                change_Position()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the form's fields and the atom grid into la_phase_courante and rebuilds
    ''' Atom_Coord_X/Y/Z. Any exception, such as non-numeric text in a lattice box, ends the copy
    ''' part-way, leaving the phase partly updated. The error box appears only when Enable_DGW is
    ''' True, so it stays silent while a load is in progress.
    ''' </summary>
    Private Sub Relit_Param()

        Try

            With la_phase_courante

                .Nom = TB_phasename.Text
                .Comment = TB_comment.Text.Replace(vbCrLf, " ")

                Dim Array_Txt() As String
                ' The space group number is the first token of the selected item, split on spaces,
                ' tabs and colons. An item such as "225: Fm-3m" gives 225.
                Array_Txt = CmB_Space_Group.SelectedItem.split(New Char() {CChar(" "), CChar(vbTab), ":"}, StringSplitOptions.RemoveEmptyEntries)

                .Spatial_Grp = CInt(Array_Txt(0))
                .SystemCrist = Sym_from_SpcGrp(la_phase_courante.Spatial_Grp)

                .latt_a = CDbl(TB_a.Text)
                .latt_b = CDbl(TB_b.Text)
                .latt_c = CDbl(TB_c.Text)
                .Latt_al = CDbl(TB_al.Text)
                .Latt_be = CDbl(TB_be.Text)
                .latt_ga = CDbl(TB_ga.Text)


                ' Every array is resized to the grid's row count. ReDim without Preserve clears
                ' the earlier contents, so the loop below must refill them all.
                .NbAtome = DGW_Atom_Positions.Rows.Count
                ReDim .NomAtome(.NbAtome - 1)
                ReDim .symbol(.NbAtome - 1)
                ReDim .wyckoff_multi(.NbAtome - 1)
                ReDim .wyckoff_letter(.NbAtome - 1)
                ReDim .Occupancy(.NbAtome - 1)
                ReDim .atome_couleur(.NbAtome - 1)


                ReDim .Coord_X(.NbAtome - 1)
                ReDim .Coord_Y(.NbAtome - 1)
                ReDim .Coord_Z(.NbAtome - 1)
                ReDim Atoms_Selected(.NbAtome - 1)

                For i As Integer = 0 To .NbAtome - 1
                    ' Column 1 feeds both NomAtome and symbol. Atoms_Selected stores the atomic
                    ' number found for that symbol.
                    .NomAtome(i) = DGW_Atom_Positions.Rows(i).Cells(1).Value

                    .symbol(i) = DGW_Atom_Positions.Rows(i).Cells(1).Value
                    Atoms_Selected(i) = Z_from_Symbol(.symbol(i))

                    ' Decortique_Wyckoff_letter splits a notation such as "4a" into the
                    ' multiplicity (slot 0) and the letter (slot 1).
                    Array_Txt = Decortique_Wyckoff_letter(DGW_Atom_Positions.Rows(i).Cells(3).Value)
                    .wyckoff_multi(i) = CInt(Array_Txt(0))
                    .wyckoff_letter(i) = Array_Txt(1)
                    .Coord_X(i) = CSng(DGW_Atom_Positions.Rows(i).Cells(4).Value)
                    .Coord_Y(i) = CSng(DGW_Atom_Positions.Rows(i).Cells(5).Value)
                    .Coord_Z(i) = CSng(DGW_Atom_Positions.Rows(i).Cells(6).Value)
                    .Occupancy(i) = CSng(DGW_Atom_Positions.Rows(i).Cells(7).Value)
                    ' The atom colour is taken from the background of the column-8 button cell,
                    ' where refresh_param stores it.
                    .atome_couleur(i) = DGW_Atom_Positions.Rows(i).Cells(8).Style.BackColor

                Next

                ' The fourth component, set to 1 below, makes the point homogeneous. The 4×4
                ' symmetry matrix can then apply its translation as well as its rotation.
                Dim tempo_coord(3) As Single

                Dim Matrice_Sym(3, 3) As Single

                ' Each atom has room for 199 equivalent positions. Slot 0 holds the input position
                ' and slots 1 onward hold the symmetry images.
                ReDim Atom_Coord_X(.NbAtome - 1, 198)
                ReDim Atom_Coord_Y(.NbAtome - 1, 198)
                ReDim Atom_Coord_Z(.NbAtome - 1, 198)

                For i = 0 To .NbAtome - 1

                    ' Int rounds toward negative infinity, so subtracting it folds each coordinate
                    ' into [0, 1). For example, -0.25 - Int(-0.25) = -0.25 + 1 = 0.75, and 1.3
                    ' becomes 0.3 (up to Single rounding).
                    tempo_coord(0) = .Coord_X(i) - Int(.Coord_X(i))
                    tempo_coord(1) = .Coord_Y(i) - Int(.Coord_Y(i))
                    tempo_coord(2) = .Coord_Z(i) - Int(.Coord_Z(i))
                    tempo_coord(3) = 1
                    Dim temp_Wyck As Integer = -1
                    For j = 0 To Le_Wyck(.Spatial_Grp - 1).Nb_Wyck - 1
                        ' The site is matched by joining multiplicity and letter, for example "4"
                        ' & "a" = "4a", against the table for this space group. The first match
                        ' wins.
                        If (.wyckoff_multi(i).ToString & .wyckoff_letter(i) = Le_Wyck(.Spatial_Grp - 1).Multi(j).ToString & Le_Wyck(.Spatial_Grp - 1).letter(j)) Then
                            temp_Wyck = j
                            Exit For
                        End If
                    Next

                    ' Nettoyage de ce qui sort de my wyck
                    If temp_Wyck < 0 Then
                        ' Exit Sub stops the whole read. Atoms after this one keep the values
                        ' ReDim left, and their equivalent positions are not built.
                        MsgBox("Wyckoff notation not found!")
                        Exit Sub
                    End If

                    ' The multiplicity is replaced by the table's value, so the loop below runs
                    ' exactly as many times as the site needs.
                    .wyckoff_multi(i) = Le_Wyck(.Spatial_Grp - 1).Multi(temp_Wyck)

                    Atom_Coord_X(i, 0) = tempo_coord(0)
                    Atom_Coord_Y(i, 0) = tempo_coord(1)
                    Atom_Coord_Z(i, 0) = tempo_coord(2)


                    ' Equivalent position j is made by parsing the table's j-th symmetry text into
                    ' a matrix and applying it to the reduced point. Index 0 is skipped because
                    ' the point itself already fills slot 0.
                    For j = 1 To Le_Wyck(.Spatial_Grp - 1).Multi(temp_Wyck) - 1

                        Matrice_Sym = Phases_IO.Decortique_sym(Le_Wyck(.Spatial_Grp - 1).Equi(temp_Wyck).Txt(j))

                        Dim resultat As Point3D = Produit_Matrice_Vecteur(Matrice_Sym, tempo_coord)
                        '   On garde la position dans la maille
                        Atom_Coord_X(i, j) = (resultat.X - Int(resultat.X))
                        Atom_Coord_Y(i, j) = (resultat.Y - Int(resultat.Y))
                        Atom_Coord_Z(i, j) = (resultat.Z - Int(resultat.Z))

                    Next


                Next

            End With

        Catch ex As Exception
            If Enable_DGW Then MsgBox("Phase parameters could not be read: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Redraws the phase. Any failure during the plot, such as no phase loaded yet, is reported
    ''' with a "Choose a phase" dialog instead of ending the program.
    ''' </summary>
    Private Sub Bt_Generate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Bt_Generate.Click
        Try

            sequenceplot()

        Catch ex As Exception


            Dim titre As String = "Choose a phase"
            Dim Result = New MessageBox(titre, False, False, "info").ShowDialog
            If Result = DialogResult.Yes Then
            ElseIf Result = DialogResult.No Then
            Else
            End If

        End Try

    End Sub

    Private Sub CmB_Phases_lues_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmB_Phases_lues.SelectedIndexChanged
        If CmB_Phases_lues.SelectedIndex >= 0 Then

            ' Phase files are looked up as mypath\phases\TORVATRO_<name>.xml.
            Dim filepath As String = mypath & "\phases\" & "TORVATRO_" & CmB_Phases_lues.SelectedItem.ToString & ".xml"

            If File.Exists(filepath) Then
                Try


                    la_phase_courante = Phases_IO.phase_from_fichier_xml(filepath)

                    ' Enable_DGW is cleared while the controls are refilled and set back only
                    ' after refresh_param returns. If an exception occurs, it stays False.
                    Enable_DGW = False
                    Dim couleur As System.Drawing.Color
                    couleur = la_phase_courante.couleur
                    ' CInt widens R before the sum. Adding three Byte values such as 200 + 200 +
                    ' 200 would otherwise overflow the Byte range.
                    If (CInt(couleur.R) + couleur.G + couleur.B) > 0 Then

                        la_phase_courante.couleur = couleur
                    End If

                    ' The order matters: the space group table, the Wyckoff table and the atom
                    ' list must all be loaded before refresh_param. refresh_param indexes
                    ' les_spaces_groupes and Le_Wyck and lists Tableau_periodique.les_atomes.
                    read_space_groupe()
                    la_phase_courante.rempli_structure_phase_from_space_groupe(la_phase_courante.Spatial_Grp)

                    read_Wyckoff_ini(mypath & "\INI_FILE_TORVATRO_wyckoff.ini")

                    Tableau_periodique.read_atome()

                    refresh_param()
                    Enable_DGW = True
                    Btn_Couleur.BackColor = la_phase_courante.couleur


                Catch ex As Exception
                    Dim titre As String = "The file: " & CmB_Phases_lues.SelectedItem.ToString & ".xml could not be read properly."
                    Dim Result = New MessageBox(titre, False, False, "echec").ShowDialog
                    If Result = DialogResult.Yes Then
                    ElseIf Result = DialogResult.No Then
                    Else
                    End If
                End Try


            Else
                Dim titre As String = "The file: " & CmB_Phases_lues.SelectedItem.ToString & ".xml does not exist."
                Dim Result = New MessageBox(titre, False, False, "echec").ShowDialog
                If Result = DialogResult.Yes Then
                ElseIf Result = DialogResult.No Then
                Else
                End If
            End If

        End If
    End Sub


    ''' <summary>
    ''' Writes la_phase_courante into the form: name, comment, crystal system, space group, lattice
    ''' values, colour and one grid row per atom. It finishes with a redraw. The space group number
    ''' is 1-based, so it indexes the tables at Spatial_Grp - 1.
    ''' </summary>
    Private Sub refresh_param()


        lbl_phase_courante.Text = "Phase ID:" & numero_phase_courante.ToString
        TB_phasename.Text = la_phase_courante.Nom
        TB_comment.Text = la_phase_courante.Comment

        With les_spaces_groupes(la_phase_courante.Spatial_Grp - 1)
            ' The crystal system is always reset from the space group table, whatever value the
            ' phase held before.
            la_phase_courante.SystemCrist = .Reseau
            CmB_System_Crystal.SelectedItem = la_phase_courante.SystemCrist
            ' Three spellings of "Hexagonal" are accepted. Other spellings hide
            ' CB_Maille_Multiple.
            If (la_phase_courante.SystemCrist = "Hexagonal") Or _
                (la_phase_courante.SystemCrist = "HEXAGONAL") Or _
                (la_phase_courante.SystemCrist = "hexagonal") Then
                CB_Maille_Multiple.Visible = True
            Else
                CB_Maille_Multiple.Visible = False
            End If

            Dim firstN As Integer, lastN As Integer
            init_combobox_spce_group(la_phase_courante.SystemCrist, firstN, lastN)
            ' init_combobox_spce_group fills the list with only this system's groups and returns
            ' the first group number. The item index is the group number minus that first number.
            ' For example, a range starting at 195 puts group 225 at index 30.
            CmB_Space_Group.SelectedItem = CmB_Space_Group.Items(.Numero - firstN)
        End With

        TB_a.Text = la_phase_courante.latt_a.ToString
        TB_b.Text = la_phase_courante.Latt_b.ToString
        TB_c.Text = la_phase_courante.latt_c.ToString
        TB_al.Text = la_phase_courante.Latt_al.ToString
        TB_be.Text = la_phase_courante.Latt_be.ToString
        TB_ga.Text = la_phase_courante.latt_ga.ToString

        ' Chargement de la couleur de la phase
        Btn_Couleur.BackColor = la_phase_courante.couleur

        ' The grid is rebuilt only when the phase has atoms.
        If la_phase_courante.NbAtome > 0 Then

            DGW_Atom_Positions.Rows.Clear()
            DGW_Atom_Positions.RowCount = la_phase_courante.NbAtome

            ' These template cells are filled once per load and then cloned for each row. Every
            ' row gets its own combo or button cell with the same item list.
            Dim DGW_Cb_letter As New DataGridViewComboBoxCell()
            DGW_Cb_letter.FlatStyle = FlatStyle.Flat
            For i As Integer = 0 To Le_Wyck(la_phase_courante.Spatial_Grp - 1).Nb_Wyck - 1
                DGW_Cb_letter.Items.Add(Le_Wyck(la_phase_courante.Spatial_Grp - 1).Multi(i).ToString & Le_Wyck(la_phase_courante.Spatial_Grp - 1).letter(i))
            Next

            Dim DGW_Cb_symbol As New DataGridViewComboBoxCell()
            DGW_Cb_symbol.FlatStyle = FlatStyle.Flat
            For i As Integer = 0 To Tableau_periodique.les_atomes.Count - 1
                DGW_Cb_symbol.Items.Add(Tableau_periodique.les_atomes(i).Symbol)
            Next

            Dim DGW_Btn_couleur_atome As New DataGridViewButtonCell()
            DGW_Btn_couleur_atome.FlatStyle = FlatStyle.Flat

            For i As Integer = 0 To la_phase_courante.NbAtome - 1

                DGW_Atom_Positions.Rows(i).Cells(0).Value = i + 1

                DGW_Atom_Positions.Item(1, i) = DGW_Cb_symbol.Clone
                DGW_Atom_Positions.Rows(i).Cells(1).Value = la_phase_courante.symbol(i)
                DGW_Atom_Positions.Rows(i).Cells(1).Style.BackColor = System.Drawing.Color.DodgerBlue

                DGW_Atom_Positions.Rows(i).Cells(2).Value = la_phase_courante.NomAtome(i)
                DGW_Atom_Positions.Item(3, i) = DGW_Cb_letter.Clone

                Dim notation_wyckoff As String
                notation_wyckoff = la_phase_courante.wyckoff_multi(i).ToString & la_phase_courante.wyckoff_letter(i)
                DGW_Atom_Positions.Rows(i).Cells(3).Value = notation_wyckoff
                DGW_Atom_Positions.Rows(i).Cells(3).Style.BackColor = System.Drawing.Color.DodgerBlue

                Dim temp_Wyck As Integer = -1
                ' This loop has no Exit For, so the last matching table entry is kept.
                For j = 0 To Le_Wyck(la_phase_courante.Spatial_Grp - 1).Nb_Wyck - 1
                    If (Le_Wyck(la_phase_courante.Spatial_Grp - 1).Multi(j).ToString & Le_Wyck(la_phase_courante.Spatial_Grp - 1).letter(j) = notation_wyckoff) Then
                        temp_Wyck = j
                    End If
                Next

                ' Nettoyage de ce qui sort de my wyck
                If temp_Wyck < 0 Then
                    ' An unknown notation is reported, and the row then uses the constraints of
                    ' the first site in the table (index 0).
                    MsgBox("unknown Wyckoff notation: " & notation_wyckoff)
                    temp_Wyck = 0
                End If


                ' The first equivalent position, for example "(x,1/4,z)", is split on parentheses
                ' and commas into its three coordinate terms.
                Dim LaCell = Le_Wyck(la_phase_courante.Spatial_Grp - 1).Equi(temp_Wyck).Txt(0).Split(New Char() {CChar("("), CChar(")"), CChar(",")}, StringSplitOptions.RemoveEmptyEntries)


                Dim verrouille_Coord_X As Boolean
                Dim verrouille_Coord_Y As Boolean
                Dim verrouille_Coord_Z As Boolean

                Dim color_txt_X As System.Drawing.Color
                Dim color_txt_Y As System.Drawing.Color
                Dim color_txt_Z As System.Drawing.Color

                ' A term containing x, y or z is a free parameter, so the cell stays editable with
                ' dark text. A term with none of them fixes the coordinate to that value. The cell
                ' is then locked and shown in GhostWhite.
                If (InStr(LaCell(0), "x") > 0) Or (InStr(LaCell(0), "y") > 0) Or (InStr(LaCell(0), "z") > 0) Then
                    verrouille_Coord_X = False
                    color_txt_X = System.Drawing.Color.FromArgb(255, 38, 46, 54)
                Else
                    verrouille_Coord_X = True
                    la_phase_courante.Coord_X(i) = LaCell(0)
                    color_txt_X = System.Drawing.Color.GhostWhite
                End If

                If (InStr(LaCell(1), "x") > 0) Or (InStr(LaCell(1), "y") > 0) Or (InStr(LaCell(1), "z") > 0) Then
                    verrouille_Coord_Y = False
                    color_txt_Y = System.Drawing.Color.FromArgb(255, 38, 46, 54)
                Else
                    verrouille_Coord_Y = True
                    la_phase_courante.Coord_Y(i) = LaCell(1)
                    color_txt_Y = System.Drawing.Color.GhostWhite
                End If

                If (InStr(LaCell(2), "x") > 0) Or (InStr(LaCell(2), "y") > 0) Or (InStr(LaCell(2), "z") > 0) Then
                    verrouille_Coord_Z = False
                    color_txt_Z = System.Drawing.Color.FromArgb(255, 38, 46, 54)
                Else
                    verrouille_Coord_Z = True
                    la_phase_courante.Coord_Z(i) = LaCell(2)
                    color_txt_Z = System.Drawing.Color.GhostWhite
                End If

                ' The cell value is written first, then the lock computed above is applied. Each
                ' coordinate cell ends read-only exactly when its term is fixed.
                DGW_Atom_Positions.Rows(i).Cells(4).ReadOnly = True
                DGW_Atom_Positions.Rows(i).Cells(4).Value = la_phase_courante.Coord_X(i)
                DGW_Atom_Positions.Rows(i).Cells(4).ReadOnly = verrouille_Coord_X
                DGW_Atom_Positions.Rows(i).Cells(4).Style.ForeColor = color_txt_X


                DGW_Atom_Positions.Rows(i).Cells(5).ReadOnly = True
                DGW_Atom_Positions.Rows(i).Cells(5).Value = la_phase_courante.Coord_Y(i)
                DGW_Atom_Positions.Rows(i).Cells(5).ReadOnly = verrouille_Coord_Y
                DGW_Atom_Positions.Rows(i).Cells(5).Style.ForeColor = color_txt_Y

                DGW_Atom_Positions.Rows(i).Cells(6).ReadOnly = True
                DGW_Atom_Positions.Rows(i).Cells(6).Value = la_phase_courante.Coord_Z(i)
                DGW_Atom_Positions.Rows(i).Cells(6).ReadOnly = verrouille_Coord_Z
                DGW_Atom_Positions.Rows(i).Cells(6).Style.ForeColor = color_txt_Z


                DGW_Atom_Positions.Rows(i).Cells(7).Value = la_phase_courante.Occupancy(i)

                ' Column 8 becomes a button cell whose background holds the atom colour.
                ' Relit_Param reads the colour back from there.
                DGW_Atom_Positions.Item(8, i) = DGW_Btn_couleur_atome.Clone
                DGW_Atom_Positions.Rows(i).Cells(8).Style.BackColor = la_phase_courante.atome_couleur(i)

            Next ' end routine de chaque atome

        End If

        ' The redraw runs even when the phase has no atoms.
        sequenceplot()

    End Sub


    ''' <summary>
    ''' The edge-size control is active only while edges are shown. Each toggle redraws.
    ''' </summary>
    Private Sub CB_showarrete_CheckedChanged(sender As Object, e As EventArgs) Handles CB_showarrete.CheckedChanged
        If CB_showarrete.Checked Then
            NUD_Edges_Size.Enabled = True
        Else
            NUD_Edges_Size.Enabled = False
        End If
        sequenceplot()
    End Sub

    ''' <summary>
    ''' Atom size and drawing quality apply only while atoms are shown, so they are enabled with the
    ''' checkbox. Each toggle redraws.
    ''' </summary>
    Private Sub CB_ShowAtoms_CheckedChanged(sender As Object, e As EventArgs) Handles CB_ShowAtoms.CheckedChanged
        If CB_ShowAtoms.Checked Then
            NUD_Taille_Atome.Enabled = True
            CmB_Draw_Quality.Enabled = True
        Else
            NUD_Taille_Atome.Enabled = False
            CmB_Draw_Quality.Enabled = False
        End If

        sequenceplot()
    End Sub

    Private Sub Btn_SaveImage_Click(sender As Object, e As EventArgs) Handles Btn_SaveImage.Click
        savedview()
    End Sub

    Private Sub Btn_Choose_Atom_Click(sender As Object, e As EventArgs)
        Tableau_periodique.Show()

    End Sub


    ''' <summary>
    ''' The chosen colour is stored in lacouleur as a WPF colour, alpha included, and shown on the
    ''' button. la_phase_courante.couleur is not changed here. Cancelling leaves both unchanged.
    ''' </summary>
    Private Sub Btn_Couleur_Click(sender As Object, e As EventArgs) Handles Btn_Couleur.Click

        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            lacouleur = System.Windows.Media.Color.FromArgb(ColorDialog1.Color.A, ColorDialog1.Color.R, ColorDialog1.Color.G, ColorDialog1.Color.B)
            Btn_Couleur.BackColor = ColorDialog1.Color
        End If

    End Sub

    ''' <summary>
    ''' Picking a crystal system updates the phase, refills the space group list for that system and
    ''' resets the lattice fields through init_lattice_Param. firstN and lastN are returned but not
    ''' used here.
    ''' </summary>
    Private Sub CmB_System_Crystal_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmB_System_Crystal.SelectedIndexChanged

        ' selection du systeme cristallin par liste deroulante

        'initialisation du Begining/ending space Group number
        la_phase_courante.SystemCrist = CmB_System_Crystal.SelectedItem

        Dim firstN As Integer, lastN As Integer
        init_combobox_spce_group(CmB_System_Crystal.SelectedItem, firstN, lastN)

        init_lattice_Param(la_phase_courante.SystemCrist)
    End Sub

End Class
