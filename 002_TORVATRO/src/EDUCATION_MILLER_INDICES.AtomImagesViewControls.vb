' Loads a crystal phase from an XML text file into a Structure_Phase, and runs the form's atom
' icons, 3D view controls, auto-rotation and PNG export. Parsing fills scalar fields and per-atom
' arrays sized from the declared atom count, then completes the phase from its space group and
' computes the cell volume. Scroll bars, timer ticks and mouse drags reorient the view in
' EDUCATION_Miller_indices_3D through change_Position or change_Position_from_mouse. Checkboxes,
' numeric boxes, the quality combo, the face color button and the atom buttons redraw it with
' plot_maille_3D(laphase_common), but only once draw_ok is True. The mouse handlers and the view
' share the ALPHA, BETA and ZOOM angles and mouse_pos.
Imports System.Drawing.Drawing2D
Imports System.IO

Partial Public Class EDUCATION_Miller_indices
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a phase from one XML file, or returns Nothing when the file lacks a
    ''' crystallographic_info block or when any step inside the Try throws.
    ''' </summary>
    Private Function phase_from_fichier_xml(FileName As String) As Structure_Phase

        ' The whole file is read and the reader closed before parsing, so the file is not held
        ' open. A missing or unreadable file throws here, before the Try, so the caller gets that
        ' exception instead of Nothing.
        Dim objReader As New System.IO.StreamReader(FileName)
        Dim xmlt_txt As String
        xmlt_txt = objReader.ReadToEnd()
        objReader.Close()

        ' The root block only serves as a marker: an empty result means the text is not a phase
        ' file, and nothing else is parsed.
        Dim check As String = read_xml_balise("crystallographic_info", 0, xmlt_txt)
        If check <> "" Then

            Dim new_phase As New Structure_Phase

            ' Every parse and conversion below sits in this Try, so a bad number, a missing tag or
            ' a short coordinate list makes the whole result Nothing, never a half-filled phase.
            Try

                ' Tags are read from the full text with index 0. Text lands in each field through
                ' the field's own type, so a numeric field with non-numeric text throws into the
                ' Catch.
                new_phase.Nom = read_xml_balise("name", 0, xmlt_txt)
                new_phase.Comment = read_xml_balise("comments", 0, xmlt_txt)
                new_phase.temperature = read_xml_balise("temperature_K", 0, xmlt_txt)
                new_phase.link = read_xml_balise("COD_link", 0, xmlt_txt)
                new_phase.source = read_xml_balise("source", 0, xmlt_txt)
                new_phase.categorie_1 = read_xml_balise("category", 0, xmlt_txt)
                new_phase.categorie_2 = read_xml_balise("category_2", 0, xmlt_txt)
                new_phase.element_list = read_xml_balise("element_list", 0, xmlt_txt)
                new_phase.formule = read_xml_balise("formula", 0, xmlt_txt)

                new_phase.Spatial_Grp = read_xml_balise("space_groupe", 0, xmlt_txt)
                new_phase.latt_a = read_xml_balise("a", 0, xmlt_txt)
                new_phase.Latt_b = read_xml_balise("b", 0, xmlt_txt)
                new_phase.latt_c = read_xml_balise("c", 0, xmlt_txt)
                new_phase.latt_al = read_xml_balise("alpha", 0, xmlt_txt)
                new_phase.latt_be = read_xml_balise("beta", 0, xmlt_txt)
                new_phase.latt_ga = read_xml_balise("gamma", 0, xmlt_txt)
                ' NbAtome sets the size of every per-atom array below. With 0, each ReDim to -1
                ' gives an empty array and the atom loop is skipped.
                new_phase.NbAtome = read_xml_balise("number_of_kind_of_atome", 0, xmlt_txt)
                ReDim new_phase.NomAtome(new_phase.NbAtome - 1)
                ReDim new_phase.symbol(new_phase.NbAtome - 1)
                ReDim new_phase.wyckoff_multi(new_phase.NbAtome - 1)
                ReDim new_phase.wyckoff_letter(new_phase.NbAtome - 1)
                ReDim new_phase.Occupancy(new_phase.NbAtome - 1)
                ReDim new_phase.Coord_X(new_phase.NbAtome - 1)
                ReDim new_phase.Coord_Y(new_phase.NbAtome - 1)
                ReDim new_phase.Coord_Z(new_phase.NbAtome - 1)
                ReDim new_phase.atome_couleur(new_phase.NbAtome - 1)

                ReDim new_phase.atom_position(new_phase.NbAtome - 1)

                For i = 0 To new_phase.NbAtome - 1

                    Dim chaine_atom As String
                    ' Fetches the (i+1)-th atom block. The tags below are then looked up only
                    ' inside that block, so the same tag in another atom cannot be picked up.
                    chaine_atom = read_xml_balise("atom", i + 1, xmlt_txt)
                    new_phase.NomAtome(i) = read_xml_balise("atome_name", 0, chaine_atom)
                    ' The symbol is the atom name itself. It is the key for the color lookup and
                    ' for the labels drawn on the atom icons.
                    new_phase.symbol(i) = new_phase.NomAtome(i)
                    new_phase.wyckoff_multi(i) = read_xml_balise("wyckoff_multi", 0, chaine_atom)
                    new_phase.wyckoff_letter(i) = read_xml_balise("wyckoff_letter", 0, chaine_atom)
                    ' The tag is matched exactly as spelled here, so the file must use this
                    ' spelling.
                    new_phase.Occupancy(i) = read_xml_balise("Ocuppancy", 0, chaine_atom)

                    new_phase.atom_position(i) = New List(Of Structure_Phase.atom_pos)
                    Dim X_Y_Z_list As String
                    X_Y_Z_list = read_xml_balise("atom_positions_in_the_cell", 0, chaine_atom)
                    Dim atom_pos_list() As String
                    ' Wrapper tags, tabs and spaces are removed, which leaves only numbers and
                    ' separators.
                    X_Y_Z_list = X_Y_Z_list.Replace("</X_Y_Z>", "").Replace("<X_Y_Z>", "").Replace(vbTab, "").Replace(" ", "")
                    ' For example, the lines "<X_Y_Z>0;0;0</X_Y_Z>" and
                    ' "<X_Y_Z>0.5,0.5,0.5</X_Y_Z>" on separate lines become "0;0;0", a line break
                    ' and "0.5,0.5,0.5", which split into six tokens, or two positions.
                    atom_pos_list = X_Y_Z_list.Split(New Char() {";", vbTab, vbCr, vbLf, " ", ":", "/", ","}, StringSplitOptions.RemoveEmptyEntries)

                    ' Tokens are read in triplets. A count that is not a multiple of three reaches
                    ' past the array end on the last step, and the Catch then returns Nothing.
                    For j2 = 0 To atom_pos_list.Length - 1 Step 3
                        ' une_atom_pos is filled and then added, so after the loop it holds the
                        ' last triplet parsed.
                        new_phase.une_atom_pos.X = atom_pos_list(j2)
                        new_phase.une_atom_pos.Y = atom_pos_list(j2 + 1)
                        new_phase.une_atom_pos.Z = atom_pos_list(j2 + 2)
                        new_phase.atom_position(i).Add(new_phase.une_atom_pos)
                    Next

                    ' The body acts only when i2 = 0. Coord_X/Y/Z therefore get the last parsed
                    ' triplet when wyckoff_multi is at least 1, and keep their defaults otherwise.
                    For i2 = 0 To new_phase.wyckoff_multi(i) - 1
                        If i2 = 0 Then
                            new_phase.Coord_X(i) = new_phase.une_atom_pos.X
                            new_phase.Coord_Y(i) = new_phase.une_atom_pos.Y
                            new_phase.Coord_Z(i) = new_phase.une_atom_pos.Z
                        End If
                    Next

                    ' The color comes from atom_colorbar by symbol and is stored per atom for
                    ' later drawing.
                    new_phase.atome_couleur(i) = get_atom_color(new_phase.symbol(i), atom_colorbar)
                Next

                ' Runs only after every atom array is filled, then the cell volume is computed
                ' from the lattice fields read above.
                new_phase.rempli_structure_phase_from_space_groupe(new_phase.Spatial_Grp)


                new_phase.calcul_volume_maille()

            Catch ex As Exception
                new_phase = Nothing
            End Try

            Return new_phase
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Scans the whole fulllist_phases and keeps overwriting the result. With duplicate names the
    ''' last match wins, and with no match the function's default value is returned.
    ''' </summary>
    Private Function get_phase_from_list(phasename As String) As Structure_Phase
        For Each new_phase As Structure_Phase In fulllist_phases
            If new_phase.Nom = phasename Then
                get_phase_from_list = new_phase
            End If
        Next
    End Function

    ''' <summary>
    ''' Draws one shaded sphere icon labelled with the element. When encouleur is False, the sphere
    ''' and its halo use black in place of the element's color. The caller owns the returned image.
    ''' </summary>
    Private Function draw_2D_atom_image(element As String, encouleur As Boolean) As Image

        ' ---- Parameters
        Dim Atomdiameter As Integer = 30
        Dim AtomBorderThickness As Single = 2
        Dim Offset As Integer = 0
        Dim Padding As Integer = 6
        ' ---- Create empty image
        Dim oImage As New Bitmap(Atomdiameter + Offset + Padding, Atomdiameter + Offset + Padding)
        Dim oGraphics As Graphics = Graphics.FromImage(oImage)

        Dim oPath As New GraphicsPath(FillMode.Winding)
        Dim rect As RectangleF
        rect.X = (Offset + Padding / 2)
        rect.Y = (Offset + Padding / 2)
        rect.Width = Atomdiameter
        rect.Height = Atomdiameter

        oPath.AddEllipse(rect)
        Dim pgb As New PathGradientBrush(oPath)

        Dim pCircle As New Pen(Color.FromArgb(255, 38, 46, 54), AtomBorderThickness)


        ' The gradient center sits a quarter of the way in, at (10.5, 10.5), which gives a
        ' highlight toward the upper left.
        pgb.CenterPoint = New PointF(rect.X + (rect.Width / 4), rect.Y + (rect.Height / 4))
        pgb.CenterColor = Color.GhostWhite


        Dim SurroundColor As Color() = {get_atom_color(element, atom_colorbar)}
        If encouleur = False Then
            SurroundColor(0) = Color.FromArgb(255, 0, 0, 0)
        End If

        pgb.SurroundColors = SurroundColor
        ' Focus 1 and scale 1 put the full GhostWhite at the center point, with a linear fade to
        ' the surround color at the ellipse edge.
        pgb.SetBlendTriangularShape(1, 1)

        pgb.FocusScales = New PointF(0, 0)

        ' The halo spans the full 36-by-36 bitmap from (0, 0), 3 pixels beyond the sphere on each
        ' side.
        Dim outerShadowPath As RectangleF
        outerShadowPath.X = rect.X - Padding / 2
        outerShadowPath.Y = rect.Y - Padding / 2
        outerShadowPath.Width = rect.Width + Padding
        outerShadowPath.Height = rect.Height + Padding
        ' Alpha 64 of the surround color makes a faint ring of the same hue, or a grey ring in
        ' black mode.
        Dim shadowBrush As New SolidBrush(Color.FromArgb(64, SurroundColor(0)))
        oGraphics.FillEllipse(shadowBrush, outerShadowPath)
        shadowBrush.Dispose()


        ' The halo is drawn first, then the sphere, outline and label, so each layer covers the
        ' one before it.
        oGraphics.FillPath(pgb, oPath)
        oGraphics.DrawEllipse(pCircle, rect)

        Dim font3 As New Font("Segoe UI", 9, FontStyle.Bold)
        Dim Brush3 = New SolidBrush(Color.FromArgb(255, 38, 46, 54))
        Dim Title3 = element
        Dim TitleSize3 = oGraphics.MeasureString(Title3, font3)
        ' The label is centered from its measured size. A text 20 wide in the 30-wide rectangle
        ' starts at 3 + (30 - 20) / 2 = 8.
        oGraphics.DrawString(Title3, font3, Brush3, rect.X + (rect.Width - TitleSize3.Width) / 2, rect.Y + (rect.Height - TitleSize3.Height) / 2)

        pgb.Dispose()
        oPath.Dispose()
        pCircle.Dispose()
        font3.Dispose()
        Brush3.Dispose()
        oGraphics.Dispose()

        Return oImage
    End Function

    Private Sub draw_2D_atoms(lepanel As Panel, listelement As String, sens As String)

    End Sub

    ''' <summary>
    ''' Rebuilds imagelist_atoms from a phase: one colored sphere per atom kind, each followed by
    ''' blank placeholder images. It also writes each sphere to disk as a PNG.
    ''' </summary>
    Private Sub draw_2D_atoms_images(laphase As Structure_Phase)
        Dim atomdiameter As Single = 25
        imagelist_atoms.Images.Clear()
        ' Each image is 35 by 35, with a 25-pixel sphere inset 5 pixels on every side.
        imagelist_atoms.ImageSize = New Size(atomdiameter + 10, atomdiameter + 10)

        For indice = 0 To laphase.NbAtome - 1
            Dim oImage As New Bitmap(CInt(atomdiameter + 10), CInt(atomdiameter + 10))
            Dim oGraphics As Graphics = Graphics.FromImage(oImage)

            Dim oPath As New GraphicsPath(FillMode.Winding)
            Dim rect As RectangleF
            rect.X = 5
            rect.Y = 5
            rect.Width = atomdiameter
            rect.Height = atomdiameter

            oPath.AddEllipse(rect)
            Dim pgb As New PathGradientBrush(oPath)

            Dim pCircle As New Pen(Color.FromArgb(255, 38, 46, 54), 2)


            pgb.CenterPoint = New PointF(rect.X + (rect.Width / 4), rect.Y + (rect.Height / 4))
            pgb.CenterColor = Color.GhostWhite


            ' Here the surround is always the element color. This method has no black variant.
            Dim SurroundColor As Color() = {get_atom_color(laphase.symbol(indice).ToString(), atom_colorbar)}

            pgb.SurroundColors = SurroundColor
            pgb.SetBlendTriangularShape(1, 1)
            pgb.FocusScales = New PointF(0, 0)

            Dim outerShadowPath As RectangleF
            Dim Shadow As Single = 6
            outerShadowPath.X = rect.X - Shadow / 2
            outerShadowPath.Y = rect.Y - Shadow / 2
            outerShadowPath.Width = rect.Width + Shadow
            outerShadowPath.Height = rect.Height + Shadow


            oGraphics.FillPath(pgb, oPath)

            Dim font3 As New Font("Segoe UI", 9, FontStyle.Bold)
            Dim Brush3 = New SolidBrush(Color.FromArgb(255, 38, 46, 54))
            Dim Title3 = laphase.symbol(indice).ToString
            Dim TitleSize3 = oGraphics.MeasureString(Title3, font3)
            oGraphics.DrawString(Title3, font3, Brush3, rect.X + (rect.Width - TitleSize3.Width) / 2, rect.Y + (rect.Height - TitleSize3.Height) / 2)


            Dim draw_pos As New Rectangle(0, 0, atomdiameter + 10, atomdiameter + 10)
            oGraphics.DrawImage(oImage, draw_pos)

            ' After each sphere comes one 1-by-1 placeholder per stored position, which shifts the
            ' indexes. If atom 0 has two positions, its sphere is at index 0, placeholders at 1
            ' and 2, and atom 1's sphere at index 3.
            imagelist_atoms.Images.Add(oImage)
            For i = 0 To laphase.atom_position(indice).Count - 1
                imagelist_atoms.Images.Add(New Bitmap(1, 1))
            Next



            ' The file name carries only the atom index, so a later phase writes to the same names
            ' under mypath.
            oImage.Save(mypath & "\imageatom" & indice.ToString & ".png", Imaging.ImageFormat.Png)

            pgb.Dispose()
            oPath.Dispose()
            pCircle.Dispose()
            font3.Dispose()
            Brush3.Dispose()
            oGraphics.Dispose()
        Next


    End Sub


#Region "mundus"

#End Region


#Region "zoom et angle"


    ''' <summary>
    ''' The Theta, Zoom and Alpha scroll handlers all call change_Position, which reads the track
    ''' bars itself. They are not gated by draw_ok, and errors are caught and ignored.
    ''' </summary>
    Private Sub TrB_Theta_Scroll(sender As Object, e As EventArgs) Handles TrB_Theta.Scroll
        Try
            EDUCATION_Miller_indices_3D.change_Position()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TrB_Zoom_Scroll(sender As Object, e As EventArgs) Handles TrB_Zoom.Scroll
        Try
            EDUCATION_Miller_indices_3D.change_Position()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TrB_Alpha_Scroll(sender As Object, e As EventArgs) Handles TrB_Alpha.Scroll
        Try
            EDUCATION_Miller_indices_3D.change_Position()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all four display checkboxes. It redraws the whole cell only after draw_ok
    ''' is set, and drops any exception from the redraw.
    ''' </summary>
    Private Sub CB_showarrete_CheckedChanged(sender As Object, e As EventArgs) Handles CB_showarrete.CheckedChanged, CB_showface.CheckedChanged, CB_ShowAtoms.CheckedChanged, CB_Maille_Multiple.CheckedChanged
        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Edge size, atom size and the two transparency boxes share this handler, which redraws the
    ''' cell the same way as the checkboxes do.
    ''' </summary>
    Private Sub NUD_Edges_Size_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Edges_Size.ValueChanged, NUD_Atom_Transparency.ValueChanged, NUD_faces_transparency.ValueChanged, NUD_Taille_Atome.ValueChanged
        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub


    Private Sub CmB_Draw_Quality_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmB_Draw_Quality.SelectedIndexChanged
        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "couleur faces"
    ''' <summary>
    ''' The chosen color is kept only as the button's BackColor. The redraw runs even when the
    ''' dialog is cancelled.
    ''' </summary>
    Private Sub btn_color_face_or1_Click(sender As Object, e As EventArgs) Handles btn_color_face_or1.Click
        If Me.ColorDialog1.ShowDialog() = DialogResult.OK Then
            Me.btn_color_face_or1.BackColor = Me.ColorDialog1.Color
        End If

        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "save image"

    ''' <summary>
    ''' Exports the 3D view as PNG. The suggested name comes from the phase label, and a custom
    ''' MessageBox reports success or failure.
    ''' </summary>
    Private Sub Btn_SaveImage_Click(sender As Object, e As EventArgs) Handles Btn_SaveImage.Click

        Me.SaveFileDialog_phases.Filter = "PNG files (*.png)|*.png"
        ' Spaces become underscores: a label " Sodium chloride " gives "Sodium_chloride_3D.png".
        Me.SaveFileDialog_phases.FileName = Trim(Me.lbl_phase_name.Text).Replace(" ", "_") & "_3D.png"
        If (Me.SaveFileDialog_phases.ShowDialog() = DialogResult.OK) Then
            If Me.SaveFileDialog_phases.FileName <> String.Empty Then
                Dim param As String
                param = Me.SaveFileDialog_phases.FileName
                Me.Cursor = Cursors.WaitCursor
                Try
                    ' Renders the WPF content to a RenderTargetBitmap the size of ElementHost1.
                    Dim render_bitmap = Me.ConvertToBitmap(Me.UserControl11, 512)

                    Dim stream = New MemoryStream()

                    ' The WPF bitmap is encoded to PNG in memory and reloaded as a GDI+ Bitmap,
                    ' which is what Bitmap.Save writes to the chosen path.
                    Dim encoder = New System.Windows.Media.Imaging.PngBitmapEncoder()
                    encoder.Frames.Add(System.Windows.Media.Imaging.BitmapFrame.Create(render_bitmap))

                    encoder.Save(stream)
                    stream.Position = 0

                    Dim bmp As Bitmap = New Bitmap(stream)
                    bmp.Save(param, Imaging.ImageFormat.Png)
                    bmp.Dispose()
                    stream.Dispose()

                    Dim texte = "The file: " & param & " has been saved in your working directory."
                    Dim manageform = New MessageBox(texte, False, False, "succes")
                    Dim message_result As DialogResult = manageform.ShowDialog()
                    If message_result = DialogResult.Yes Then
                    ElseIf message_result = DialogResult.No Then
                    End If

                Catch ex As Exception
                    ' The cursor is reset before the failure dialog shows, and again after the Try
                    ' for both outcomes.
                    Me.Cursor = Cursors.Default
                    Dim texte As String = "The image could not be saved"
                    Dim manageform_ = New MessageBox(texte, False, False, "echec")
                    Dim message_result As DialogResult = manageform_.ShowDialog()
                    If message_result = DialogResult.Yes Then
                    ElseIf message_result = DialogResult.No Then
                    End If
                End Try

                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub
    ''' <summary>
    ''' Creates a RenderTargetBitmap sized from ElementHost1 at 96 DPI, so one pixel maps to one
    ''' device-independent unit, and renders the given visual into it.
    ''' </summary>
    Public Function ConvertToBitmap(ByVal uiElement As System.Windows.Media.Visual, ByVal resolution As Single) As System.Windows.Media.Imaging.RenderTargetBitmap
        Dim r As System.Windows.Media.Imaging.RenderTargetBitmap = New System.Windows.Media.Imaging.RenderTargetBitmap(Me.ElementHost1.Width, Me.ElementHost1.Height, 96.0, 96.0, System.Windows.Media.PixelFormats.[Default])
        r.Render(uiElement)


        Return r
    End Function

#End Region

    ''' <summary>
    ''' Stores the press point that the drag handlers measure angles from.
    ''' </summary>
    Private Sub phases_test_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        Me.mouse_pos.X = e.X
        Me.mouse_pos.Y = e.Y
        Me.ismoving = True
    End Sub



    ''' <summary>
    ''' Only a held right button rotates the view. Each move adds the change since the last event,
    ''' then moves the anchor. On a 400-wide panel, dragging 100 pixels to the left adds (100 / 400)
    ''' * 360 = 90 to BETA.
    ''' </summary>
    Private Sub phases_test_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If Control.MouseButtons.HasFlag(MouseButtons.Right) Then
            Me.BETA += ((Me.mouse_pos.X - e.X) / Me.Panel3D.Width) * 360
            Me.ALPHA += ((Me.mouse_pos.Y - e.Y) / Me.Panel3D.Height) * 360
            Me.mouse_pos.X = e.X
            Me.mouse_pos.Y = e.Y
            EDUCATION_Miller_indices_3D.change_Position_from_mouse(Me.ZOOM, Me.ALPHA, Me.BETA)
        End If


    End Sub

    Private Sub phases_test_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        Me.ismoving = False

    End Sub

    ''' <summary>
    ''' This and the next two handlers carry no Handles clause here, so they run only if wired up
    ''' elsewhere.
    ''' </summary>
    Private Sub Panel3_MouseDown(sender As Object, e As MouseEventArgs)
        Me.mouse_pos.X = e.X
        Me.mouse_pos.Y = e.Y
        Me.ismoving = True
    End Sub

    ''' <summary>
    ''' Unlike the form handler, this sets the angle to the full offset from the press point and
    ''' leaves the anchor in place. Pressing at x = 200 and moving to 150 on a 500-wide panel gives
    ''' BETA = (50 / 500) * 360 = 36.
    ''' </summary>
    Private Sub Panel3_MouseMove(sender As Object, e As MouseEventArgs)
        If Me.ismoving = True Then
            Me.BETA = ((Me.mouse_pos.X - e.X) / Me.Panel3D.Width) * 360
            Me.ALPHA = ((Me.mouse_pos.Y - e.Y) / Me.Panel3D.Height) * 360
            EDUCATION_Miller_indices_3D.change_Position_from_mouse(Me.ZOOM, Me.ALPHA, Me.BETA)
        End If
    End Sub

    Private Sub Panel3_MouseUp(sender As Object, e As MouseEventArgs)
        Me.ismoving = False
    End Sub


#Region "autorotation"
    ''' <summary>
    ''' The timer interval doubles as the play state: 1000 means stopped, and 40 means running at 40
    ''' ms per tick. Any interval other than 1000 makes the next click stop the rotation.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ajoute = True
        If Timer1.Interval = 1000 Then
            Timer1.Interval = 40

            Timer1.Start()
            Button1.BackgroundImage = My.Resources.pause_bleu
        Else
            Timer1.Interval = 1000
            Timer1.Stop()
            Button1.BackgroundImage = My.Resources.play2_bleu
        End If


    End Sub

    ''' <summary>
    ''' Each tick moves Theta by one and wraps 359 to 0, and sweeps Alpha up and down. ajoute holds
    ''' the direction.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Me.TrB_Theta.Value = (Me.TrB_Theta.Value + 1) Mod 360
        ' The turnaround points are -88 and 88, where the direction is forced before the step.
        If Me.TrB_Alpha.Value = -88 Then ajoute = True
        If Me.TrB_Alpha.Value = 88 Then ajoute = False

        ' Going up from 87, the value becomes 88. On the next tick ajoute turns False, the first
        ' test fails, and the value steps down to 87. At -88 the direction flips back up in the
        ' same way, so Alpha stays between -88 and 88.
        If Me.TrB_Alpha.Value + 1 < 90 And ajoute = True Then
            ajoute = True

            Me.TrB_Alpha.Value = Me.TrB_Alpha.Value + 1
        ElseIf Me.TrB_Alpha.Value - 1 > -89 Then
            ajoute = False

            Me.TrB_Alpha.Value = Me.TrB_Alpha.Value - 1
        End If
        EDUCATION_Miller_indices_3D.change_Position()
    End Sub
#End Region


#Region "atom"

    ''' <summary>
    ''' Toggles the color state of the first element, redraws its icon, and redraws the cell.
    ''' btn_atom_CS(0) is the flag that draw_2D_atom_image receives as encouleur.
    ''' </summary>
    Private Sub btn_atom1_Click(sender As Object, e As EventArgs) Handles btn_atom1.Click
        If Me.btn_atom_CS(0) = True Then
            Me.btn_atom_CS(0) = False
        Else
            Me.btn_atom_CS(0) = True
        End If

        Dim liste_element() As String

        ' element_list is split on commas, whitespace, colons and slashes. "Na, Cl" gives "Na" and
        ' "Cl", and the button's index picks its element.
        liste_element = Me.laphase_common.element_list.Split(New Char() {",", vbTab, vbCr, vbLf, " ", ":", "/", ","}, StringSplitOptions.RemoveEmptyEntries)
        ' The old icon is disposed before replacement, because every click creates a new bitmap.
        If Me.btn_atom1.BackgroundImage IsNot Nothing Then Me.btn_atom1.BackgroundImage.Dispose()
        Me.btn_atom1.BackgroundImage = Nothing
        Dim image_ As Image = draw_2D_atom_image(liste_element(0), Me.btn_atom_CS(0))
        Me.btn_atom1.BackgroundImage = image_


        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same toggle, icon and redraw steps as the first button, using index 1 of btn_atom_CS and of
    ''' the element list.
    ''' </summary>
    Private Sub btn_atom2_Click(sender As Object, e As EventArgs) Handles btn_atom2.Click
        If Me.btn_atom_CS(1) = True Then
            Me.btn_atom_CS(1) = False
        Else
            Me.btn_atom_CS(1) = True
        End If

        Dim liste_element() As String

        liste_element = Me.laphase_common.element_list.Split(New Char() {",", vbTab, vbCr, vbLf, " ", ":", "/", ","}, StringSplitOptions.RemoveEmptyEntries)
        If Me.btn_atom2.BackgroundImage IsNot Nothing Then Me.btn_atom2.BackgroundImage.Dispose()
        Me.btn_atom2.BackgroundImage = Nothing
        Dim image_ As Image = draw_2D_atom_image(liste_element(1), Me.btn_atom_CS(1))
        Me.btn_atom2.BackgroundImage = image_

        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same steps, for index 2.
    ''' </summary>
    Private Sub btn_atom3_Click(sender As Object, e As EventArgs) Handles btn_atom3.Click
        If Me.btn_atom_CS(2) = True Then
            Me.btn_atom_CS(2) = False
        Else
            Me.btn_atom_CS(2) = True
        End If

        Dim liste_element() As String

        liste_element = Me.laphase_common.element_list.Split(New Char() {",", vbTab, vbCr, vbLf, " ", ":", "/", ","}, StringSplitOptions.RemoveEmptyEntries)
        If Me.btn_atom3.BackgroundImage IsNot Nothing Then Me.btn_atom3.BackgroundImage.Dispose()
        Me.btn_atom3.BackgroundImage = Nothing
        Dim image_ As Image = draw_2D_atom_image(liste_element(2), Me.btn_atom_CS(2))
        Me.btn_atom3.BackgroundImage = image_


        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same steps, for index 3.
    ''' </summary>
    Private Sub btn_atom4_Click(sender As Object, e As EventArgs) Handles btn_atom4.Click
        If Me.btn_atom_CS(3) = True Then
            Me.btn_atom_CS(3) = False
        Else
            Me.btn_atom_CS(3) = True
        End If

        Dim liste_element() As String

        liste_element = Me.laphase_common.element_list.Split(New Char() {",", vbTab, vbCr, vbLf, " ", ":", "/", ","}, StringSplitOptions.RemoveEmptyEntries)
        If Me.btn_atom4.BackgroundImage IsNot Nothing Then Me.btn_atom4.BackgroundImage.Dispose()
        Me.btn_atom4.BackgroundImage = Nothing
        Dim image_ As Image = draw_2D_atom_image(liste_element(3), Me.btn_atom_CS(3))
        Me.btn_atom4.BackgroundImage = image_


        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same steps, for index 4.
    ''' </summary>
    Private Sub btn_atom5_Click(sender As Object, e As EventArgs) Handles btn_atom5.Click
        If Me.btn_atom_CS(4) = True Then
            Me.btn_atom_CS(4) = False
        Else
            Me.btn_atom_CS(4) = True
        End If

        Dim liste_element() As String

        liste_element = Me.laphase_common.element_list.Split(New Char() {",", vbTab, vbCr, vbLf, " ", ":", "/", ","}, StringSplitOptions.RemoveEmptyEntries)
        If Me.btn_atom5.BackgroundImage IsNot Nothing Then Me.btn_atom5.BackgroundImage.Dispose()
        Me.btn_atom5.BackgroundImage = Nothing
        Dim image_ As Image = draw_2D_atom_image(liste_element(4), Me.btn_atom_CS(4))
        Me.btn_atom5.BackgroundImage = image_


        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same steps, for index 5.
    ''' </summary>
    Private Sub btn_atom6_Click(sender As Object, e As EventArgs) Handles btn_atom6.Click
        If Me.btn_atom_CS(5) = True Then
            Me.btn_atom_CS(5) = False
        Else
            Me.btn_atom_CS(5) = True
        End If

        Dim liste_element() As String

        liste_element = Me.laphase_common.element_list.Split(New Char() {",", vbTab, vbCr, vbLf, " ", ":", "/", ","}, StringSplitOptions.RemoveEmptyEntries)
        If Me.btn_atom6.BackgroundImage IsNot Nothing Then Me.btn_atom6.BackgroundImage.Dispose()
        Me.btn_atom6.BackgroundImage = Nothing
        Dim image_ As Image = draw_2D_atom_image(liste_element(5), Me.btn_atom_CS(5))
        Me.btn_atom6.BackgroundImage = image_

        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same steps, for index 6.
    ''' </summary>
    Private Sub btn_atom7_Click(sender As Object, e As EventArgs) Handles btn_atom7.Click
        If Me.btn_atom_CS(6) = True Then
            Me.btn_atom_CS(6) = False
        Else
            Me.btn_atom_CS(6) = True
        End If

        Dim liste_element() As String

        liste_element = Me.laphase_common.element_list.Split(New Char() {",", vbTab, vbCr, vbLf, " ", ":", "/", ","}, StringSplitOptions.RemoveEmptyEntries)
        If Me.btn_atom7.BackgroundImage IsNot Nothing Then Me.btn_atom7.BackgroundImage.Dispose()
        Me.btn_atom7.BackgroundImage = Nothing
        Dim image_ As Image = draw_2D_atom_image(liste_element(6), Me.btn_atom_CS(6))
        Me.btn_atom7.BackgroundImage = image_

        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same steps, for index 7.
    ''' </summary>
    Private Sub btn_atom8_Click(sender As Object, e As EventArgs) Handles btn_atom8.Click
        If Me.btn_atom_CS(7) = True Then
            Me.btn_atom_CS(7) = False
        Else
            Me.btn_atom_CS(7) = True
        End If

        Dim liste_element() As String

        liste_element = Me.laphase_common.element_list.Split(New Char() {",", vbTab, vbCr, vbLf, " ", ":", "/", ","}, StringSplitOptions.RemoveEmptyEntries)
        If Me.btn_atom8.BackgroundImage IsNot Nothing Then Me.btn_atom8.BackgroundImage.Dispose()
        Me.btn_atom8.BackgroundImage = Nothing
        Dim image_ As Image = draw_2D_atom_image(liste_element(7), Me.btn_atom_CS(7))
        Me.btn_atom8.BackgroundImage = image_

        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same steps, for index 8, the last atom button.
    ''' </summary>
    Private Sub btn_atom9_Click(sender As Object, e As EventArgs) Handles btn_atom9.Click
        If Me.btn_atom_CS(8) = True Then
            Me.btn_atom_CS(8) = False
        Else
            Me.btn_atom_CS(8) = True
        End If

        Dim liste_element() As String

        liste_element = Me.laphase_common.element_list.Split(New Char() {",", vbTab, vbCr, vbLf, " ", ":", "/", ","}, StringSplitOptions.RemoveEmptyEntries)
        If Me.btn_atom9.BackgroundImage IsNot Nothing Then Me.btn_atom9.BackgroundImage.Dispose()
        Me.btn_atom9.BackgroundImage = Nothing
        Dim image_ As Image = draw_2D_atom_image(liste_element(8), Me.btn_atom_CS(8))
        Me.btn_atom9.BackgroundImage = image_

        Try
            If draw_ok = False Then Exit Sub
            EDUCATION_Miller_indices_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub

#End Region


End Class
