' Shows one crystal phase on the form and keeps the 3D cell view in step with the user's option
' controls. rempli_label_phase copies a Structure_Phase into labels and an atom tree, and the
' drawing helpers make shaded sphere bitmaps for single elements. Most event handlers either call
' Trace_une_maille_en_3D.change_Position to move the view or call plot_maille_3D(laphase_common)
' to redraw it. The shared flag draw_ok turns those redraws off while controls are being changed
' in code. Filter and category controls rebuild the phase list from fulllist_phases, and Apply
' hands laphase_common back through la_phase_courante.
Imports Accord.Math
Imports System.Drawing.Drawing2D


Imports System.Xml.Serialization
Imports System.IO
Imports System.Windows.Media.Imaging


Partial Public Class phases_test
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills every detail label from the phase, puts placeholders in for an empty comment, source
    ''' or link, and then rebuilds TreeView_phase_atoms. The tree gets one top node per atom site
    ''' and one child per position of that site, and both are coloured with the site's
    ''' atome_couleur.
    ''' </summary>
    Private Sub rempli_label_phase(laphase As Structure_Phase)

        lbl_phase_a.Text = laphase.latt_a.ToString
        lbl_phase_b.Text = laphase.Latt_b.ToString
        lbl_phase_c.Text = laphase.latt_c.ToString
        lbl_phase_al.Text = laphase.latt_al.ToString
        lbl_phase_be.Text = laphase.latt_be.ToString
        lbl_phase_ga.Text = laphase.latt_ga.ToString
        lbl_phase_spg.Text = laphase.Spatial_Grp.ToString
        ' Underscores in the stored name become spaces here. Btn_SaveImage_Click turns them back
        ' into underscores when it proposes a file name.
        lbl_phase_name.Text = laphase.Nom.ToString.Replace("_", " ")

        lbl_system.Text = laphase.SystemCrist
        lbl_temperature.Text = laphase.temperature
        lbl_phase_formula.Text = laphase.formule.ToString
        ' Format with "e" gives scientific notation, so a volume of 123.456 shows as
        ' 1.234560e+002.
        lbl_phase_volume.Text = Format(laphase.volume_maille, "e").ToString
        If laphase.Comment = "" Then

            TB_comments.Text = "No comment"

        Else
            TB_comments.Text = laphase.Comment

        End If
        If laphase.source = "" Then
            TB_source.Text = "No source"

        Else
            TB_source.Text = laphase.source

        End If
        ' With no link the label is disabled, so LinkLabel_link_LinkClicked never tries to launch
        ' the placeholder text "No link".
        If laphase.link = "" Then
            LinkLabel_link.Text = "No link"
            LinkLabel_link.Enabled = False
        Else
            LinkLabel_link.Text = laphase.link

            LinkLabel_link.Enabled = True
        End If

        lbl_motif.Text = laphase.Motif
        lbl_GR_ponc1.Text = laphase.Groupe_Ponc1
        lbl_GR_ponc2.Text = laphase.Groupe_Ponc2
        '!Draw 3D image of phase
        draw_les_atoms_FP()
        TreeView_phase_atoms.Nodes.Clear()
        Dim nodeSelectionne As TreeNode
        Dim compteur As Integer = -1
        For ii = 0 To laphase.NbAtome - 1
            TreeView_phase_atoms.Nodes.Add(laphase.symbol(ii).ToString & " - Wyckoff: " & laphase.wyckoff_multi(ii).ToString & laphase.wyckoff_letter(ii).ToString & " - Occupancy: " & laphase.Occupancy(ii).ToString)
            compteur += 1
            ' The tree was cleared before the loop, so the top-level index ii is the same as the
            ' atom index and Nodes(ii) is the site node just added.
            nodeSelectionne = TreeView_phase_atoms.Nodes(ii)

            For jj = 0 To laphase.atom_position(ii).Count - 1
                compteur += 1
                nodeSelectionne.Nodes.Add("X | Y | Z:     " & laphase.atom_position(ii)(jj).X.ToString & "  |  " & laphase.atom_position(ii)(jj).Y.ToString & "  |  " & laphase.atom_position(ii)(jj).Z.ToString)
                ' Each site node starts with no children, so child index jj matches position jj of
                ' that site.
                nodeSelectionne.Nodes(jj).ForeColor = laphase.atome_couleur(ii)
            Next
            TreeView_phase_atoms.Nodes(ii).ForeColor = laphase.atome_couleur(ii)
        Next

        ' The multiple-cell option only applies to hexagonal phases. Unchecking it for other
        ' systems stops an earlier checked state from carrying over, and the uncheck itself raises
        ' CB_Maille_Multiple.CheckedChanged.
        If laphase.SystemCrist = "Hexagonal" Then
            CB_Maille_Multiple.Enabled = True
        Else
            CB_Maille_Multiple.Enabled = False
            CB_Maille_Multiple.Checked = False
        End If


    End Sub
    ''' <summary>
    ''' Builds a 36x36 sphere icon: gsize 30 plus padding 0 plus enlargement 6. The circle is rect
    ''' (3,3,30,30), and behind it sits a translucent halo ellipse of 36x36 at (0,0). The caller
    ''' owns the returned bitmap and must dispose it; the btn_atom handlers do this when they
    ''' replace the image.
    ''' </summary>
    Private Function draw_2D_atom_image(ByVal element As String, ByVal encouleur As Boolean) As Image

        Dim gsize As Integer = 30
        Dim gpadding As Integer = 0
        Dim genlarge As Integer = 6
        Dim enlargement As Integer = genlarge
        Dim padding As Integer = gpadding

        '!Set up bitmap and graphic object
        Dim bmp As New System.Drawing.Bitmap(gsize + padding + enlargement,
                                             gsize + padding + enlargement)
        Dim g_sphere As Graphics = Graphics.FromImage(bmp)

        '!Draw Ellipse
        Dim pathGraph As New System.Drawing.Drawing2D.GraphicsPath(FillMode.Winding)
        Dim rect As New RectangleF(padding + enlargement / 2,
                                    padding + enlargement / 2,
                                    gsize, gsize)
        pathGraph.AddEllipse(rect)


        Dim pgBrush As New PathGradientBrush(pathGraph)
        Dim pen1 As New Pen(Color.FromArgb(255, 38, 46, 54), 2)
        ' The highlight point sits a quarter of the way in from the top-left corner, here (10.5,
        ' 10.5), which gives the sphere a lit-from-upper-left look.
        pgBrush.CenterPoint = New PointF(rect.X + rect.Width / 4, rect.Y + rect.Height / 4)
        pgBrush.CenterColor = Color.GhostWhite
        Dim pgBrushColors(0) As Color
        pgBrushColors(0) = get_atom_color(element, atom_colorbar)
        ' When encouleur is False the rim colour is opaque black, and so the halo also becomes
        ' translucent black. This is how a toggled-off element is shown.
        If encouleur = False Then pgBrushColors(0) = Color.FromArgb(255, 0, 0, 0)
        pgBrush.SurroundColors = pgBrushColors
        ' The blend runs from the rim colour at the edge to GhostWhite at CenterPoint. FocusScales
        ' (0,0) shrinks the pure centre colour down to a single point.
        pgBrush.SetBlendTriangularShape(1.0F, 1.0F)
        pgBrush.FocusScales = New PointF(0, 0)

        '!Draw shade ellispe
        Dim rect2 As New RectangleF()
        rect2.X = rect.X - enlargement / 2
        rect2.Y = rect.Y - enlargement / 2
        rect2.Width = rect.Width + enlargement
        rect2.Height = rect.Height + enlargement
        ' The halo is painted first, at alpha 64, so the sphere drawn over it leaves only a
        ' 3-pixel ring of halo showing around the outline.
        Using halo_brush As New SolidBrush(Color.FromArgb(64, pgBrushColors(0)))
            g_sphere.FillEllipse(halo_brush, rect2)
        End Using

        '!Draw Path
        g_sphere.FillPath(pgBrush, pathGraph)

        '!Draw Ellipse
        g_sphere.DrawEllipse(pen1, rect)

        '!Draw Text
        Dim sf As New Font("Segoe UI", 9, FontStyle.Bold)
        Dim b1 As New SolidBrush(Color.FromArgb(255, 38, 46, 54))
        Dim s As String = element
        Dim sizef_element As SizeF = g_sphere.MeasureString(s, sf)
        ' The text is centred by offsetting half of the spare space in each direction, (rect.Width
        ' - measured width) / 2.
        g_sphere.DrawString(s, sf, b1, rect.X + (rect.Width - sizef_element.Width) / 2,
                                      rect.Y + (rect.Height - sizef_element.Height) / 2)

        '!Dispose of GDI objects
        pgBrush.Dispose()
        pathGraph.Dispose()
        pen1.Dispose()
        sf.Dispose()
        b1.Dispose()
        g_sphere.Dispose()
        Return bmp

    End Function


    Private Sub draw_2D_atoms(ByVal lepanel As Panel, ByVal listelement As String, ByVal sens As String)

    End Sub


    ''' <summary>
    ''' Rebuilds imagelist_atoms as one sphere image per atom site, each followed by one 1x1
    ''' placeholder per position of that site. This is the same site-then-positions order that
    ''' rempli_label_phase uses when it fills the tree. Each sphere is also written out as a PNG
    ''' under mypath.
    ''' </summary>
    Private Sub draw_2D_atoms_images(ByVal laphase As Structure_Phase)
        Dim Image_Atom_size As Single = 25

        imagelist_atoms.Images.Clear()
        ' Each image is 25 + 10 = 35 pixels square. The Single values are converted to Integer for
        ' Size.
        imagelist_atoms.ImageSize = New Size(Image_Atom_size + 10, Image_Atom_size + 10)

        Dim bmp As Bitmap

        Dim g_sphere As Graphics
        Dim pathGraph As Drawing2D.GraphicsPath
        Dim rect As RectangleF
        Dim pgBrush As PathGradientBrush
        Dim pgBrushColors(0) As Color
        Dim rect2 As RectangleF
        Dim sf As Font
        Dim b1 As SolidBrush
        Dim s As String
        Dim sizef_element As SizeF
        For xx = 0 To laphase.NbAtome - 1
            '!Set up bitmap and graphic object
            bmp = New System.Drawing.Bitmap(CInt(Image_Atom_size + 10), CInt(Image_Atom_size + 10))

            g_sphere = Graphics.FromImage(bmp)

            '!Draw Ellipse
            pathGraph = New System.Drawing.Drawing2D.GraphicsPath(FillMode.Winding)
            ' A 5-pixel margin on each side keeps the 25-pixel sphere inside the 35-pixel bitmap:
            ' 5 + 25 + 5 = 35.
            rect = New RectangleF(5, 5, Image_Atom_size, Image_Atom_size)
            pathGraph.AddEllipse(rect)


            pgBrush = New PathGradientBrush(pathGraph)
            Dim pen1 As New Pen(Color.FromArgb(255, 38, 46, 54), 2)
            pgBrush.CenterPoint = New PointF(rect.X + rect.Width / 4, rect.Y + rect.Height / 4)
            pgBrush.CenterColor = Color.GhostWhite

            ' The colour comes from the element symbol and the current palette in atom_colorbar. A
            ' palette switch therefore needs this method to run again before the icons change.
            pgBrushColors(0) = get_atom_color(laphase.symbol(xx).ToString, atom_colorbar)
            pgBrush.SurroundColors = pgBrushColors
            pgBrush.SetBlendTriangularShape(1.0F, 1.0F)
            pgBrush.FocusScales = New PointF(0, 0)

            '!Draw shade ellispe
            Dim enlargement As Single = 6
            rect2.X = rect.X - enlargement / 2
            rect2.Y = rect.Y - enlargement / 2
            rect2.Width = rect.Width + enlargement
            rect2.Height = rect.Height + enlargement


            '!Draw Path
            g_sphere.FillPath(pgBrush, pathGraph)

            '!Draw Text
            sf = New Font("Segoe UI", 9, FontStyle.Bold)
            b1 = New SolidBrush(Color.FromArgb(255, 38, 46, 54))
            s = laphase.symbol(xx).ToString
            sizef_element = g_sphere.MeasureString(s, sf)
            g_sphere.DrawString(s, sf, b1, rect.X + (rect.Width - sizef_element.Width) / 2,
                                          rect.Y + (rect.Height - sizef_element.Height) / 2)

            Dim rectimg As Rectangle = New Rectangle(0, 0, Image_Atom_size + 10, Image_Atom_size + 10)
            g_sphere.DrawImage(bmp, rectimg)
            imagelist_atoms.Images.Add(bmp)
            ' One blank placeholder per position keeps the list index in step with the site and
            ' position nodes.
            For yy = 0 To laphase.atom_position(xx).Count - 1
                imagelist_atoms.Images.Add(New Bitmap(1, 1))
            Next


            ' For site 2 the file is mypath\imageatom2.png. The file name depends only on the site
            ' index, so each rebuild overwrites the files from the previous phase.
            bmp.Save(mypath + "\imageatom" + xx.ToString + ".png", System.Drawing.Imaging.ImageFormat.Png)

            '!Dispose of GDI objects
            pgBrush.Dispose()
            pathGraph.Dispose()
            pen1.Dispose()
            sf.Dispose()
            b1.Dispose()
            g_sphere.Dispose()

        Next

    End Sub


    ''' <summary>
    ''' The label text holds the phase link set by rempli_label_phase, and Process.Start opens it
    ''' with the shell's default handler.
    ''' </summary>
    Private Sub LinkLabel_link_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_link.LinkClicked
        LinkLabel_link.Links(LinkLabel_link.Links.IndexOf(e.Link)).Visited = True
        System.Diagnostics.Process.Start(LinkLabel_link.Text)
    End Sub
    ''' <summary>
    ''' Ticking or unticking any category rebuilds the phase tree. It does so only once
    ''' flag_rempli_phases is set, and any error is ignored.
    ''' </summary>
    Private Sub CB_CAT_metals_CheckedChanged(sender As Object, e As EventArgs) Handles CB_CAT_mineral.CheckedChanged, CB_CAT_metals.CheckedChanged, CB_CAT_oxides.CheckedChanged, CB_CAT_hybrides.CheckedChanged, CB_CAT_Steel.CheckedChanged, CB_CAT_rares.CheckedChanged, CB_CAT_Nuclear.CheckedChanged, CB_CAT_biomed.CheckedChanged
        Try

            'remplir l'arbre avec les phases en fonction des cat cochées

            If flag_rempli_phases Then
                rempli_tree_view_phases(fulllist_phases)
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The three sliders only reposition the existing view through change_Position. They do not
    ''' replot the cell.
    ''' </summary>
    Private Sub TrB_Theta_Scroll(sender As Object, e As EventArgs) Handles TrB_Theta.Scroll
        Try
            Trace_une_maille_en_3D.change_Position()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TrB_Zoom_Scroll(sender As Object, e As EventArgs) Handles TrB_Zoom.Scroll
        Try
            Trace_une_maille_en_3D.change_Position()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub TrB_Alpha_Scroll(sender As Object, e As EventArgs) Handles TrB_Alpha.Scroll
        Try
            Trace_une_maille_en_3D.change_Position()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Display toggles need a full replot. draw_ok False skips the replot so that code can change
    ''' several controls and then redraw once.
    ''' </summary>
    Private Sub CB_showarrete_CheckedChanged(sender As Object, e As EventArgs) Handles CB_showarrete.CheckedChanged, CB_showface.CheckedChanged, CB_ShowAtoms.CheckedChanged, CB_Maille_Multiple.CheckedChanged
        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub NUD_Edges_Size_ValueChanged(sender As Object, e As EventArgs) Handles NUD_faces_transparency.ValueChanged, NUD_Atom_Transparency.ValueChanged, NUD_Taille_Atome.ValueChanged, NUD_Edges_Size.ValueChanged
        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub CmB_Draw_Quality_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmB_Draw_Quality.SelectedIndexChanged
        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The chosen colour is kept only as the button's BackColor. The replot runs even if the dialog
    ''' is cancelled.
    ''' </summary>
    Private Sub btn_color_face_or1_Click(sender As Object, e As EventArgs) Handles btn_color_face_or1.Click
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            btn_color_face_or1.BackColor = ColorDialog1.Color

        End If
        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Proposes the phase name with spaces turned into underscores plus "_3D.png", so "Alpha iron"
    ''' becomes Alpha_iron_3D.png. The WPF view is rendered to a bitmap, encoded as PNG in memory,
    ''' reloaded as a GDI+ Bitmap and saved to the chosen path.
    ''' </summary>
    Private Sub Btn_SaveImage_Click(sender As Object, e As EventArgs) Handles Btn_SaveImage.Click

        Me.SaveFileDialog_phases.Filter = "PNG files (*.png)|*.png"
        Me.SaveFileDialog_phases.FileName = Trim(lbl_phase_name.Text).Replace(" ", "_") & "_3D.png"

        If SaveFileDialog_phases.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso SaveFileDialog_phases.FileName <> String.Empty Then
            Dim savepath As String = Me.SaveFileDialog_phases.FileName

            Me.Cursor = Cursors.WaitCursor

            Try
                Dim bmp As RenderTargetBitmap = ConvertToBitmap(UserControl11, 512)

                Dim memStream As New MemoryStream()
                Dim enc As New PngBitmapEncoder()
                enc.Frames.Add(BitmapFrame.Create(bmp))

                enc.Save(memStream)

                ' A GDI+ Bitmap built from a stream needs that stream open for its whole lifetime.
                ' That is why memStream is disposed only after IMG.
                Dim IMG As New System.Drawing.Bitmap(memStream)
                IMG.Save(savepath, System.Drawing.Imaging.ImageFormat.Png)
                IMG.Dispose()
                memStream.Dispose()

                ' Both result branches are empty, so the message box only informs the user.
                Dim mymessagebox As New MessageBox("The file: " & savepath & " has been saved in your working directory.", False, False, "succes")
                Dim result_messagebox As DialogResult = mymessagebox.ShowDialog
                If result_messagebox = Windows.Forms.DialogResult.Yes Then
                ElseIf result_messagebox = Windows.Forms.DialogResult.No Then
                End If

            Catch ex As Exception
                Me.Cursor = Cursors.Default
                Dim mymessagebox As New MessageBox("The image could not be saved", False, False, "echec")
                Dim result_messagebox As DialogResult = mymessagebox.ShowDialog
                If result_messagebox = Windows.Forms.DialogResult.Yes Then
                ElseIf result_messagebox = Windows.Forms.DialogResult.No Then
                End If
            End Try
            ' The cursor is reset on both the success path and the failure path. The Catch block
            ' resets it before showing its message.
            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' The target size comes from ElementHost1's width and height rather than from the visual
    ''' itself. At 96 dpi, one pixel equals one WPF device-independent unit.
    ''' </summary>
    Public Function ConvertToBitmap(ByVal uiElement As System.Windows.Media.Visual, ByVal resolution As Single) As RenderTargetBitmap

        Dim target As RenderTargetBitmap = New System.Windows.Media.Imaging.RenderTargetBitmap(ElementHost1.Width, ElementHost1.Height, 96.0, 96.0, System.Windows.Media.PixelFormats.[Default])


        target.Render(uiElement)

        Return target



    End Function
    ''' <summary>
    ''' Stores the press point that phases_test_MouseMove measures drags from.
    ''' </summary>
    Private Sub phases_test_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        mouse_pos.X = e.X
        mouse_pos.Y = e.Y
        ismoving = True
    End Sub
    ''' <summary>
    ''' A right-button drag rotates the view incrementally, and dragging across the full width or
    ''' height of Panel3D adds 360 degrees. For a 400-pixel-wide panel, moving 10 pixels left adds
    ''' 10/400*360 = 9 to BETA. Storing the new point after each step makes the next move count from
    ''' here.
    ''' </summary>
    Private Sub phases_test_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If Control.MouseButtons.HasFlag(Windows.Forms.MouseButtons.Right) Then

            BETA += (mouse_pos.X - e.X) / Panel3D.Width * 360
            ALPHA += (mouse_pos.Y - e.Y) / Panel3D.Height * 360
            mouse_pos.X = e.X
            mouse_pos.Y = e.Y
            Trace_une_maille_en_3D.change_Position_from_mouse(ZOOM, ALPHA, BETA)
        End If

    End Sub
    Private Sub phases_test_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        ismoving = False
    End Sub
    ''' <summary>
    ''' Unlike the form handlers, Panel3_MouseMove assigns rather than adds, because mouse_pos is
    ''' not updated while moving. The angle is the whole offset from the press point, so moving 100
    ''' pixels right on a 400-pixel panel sets BETA to -90.
    ''' </summary>
    Private Sub Panel3_MouseDown(sender As Object, e As MouseEventArgs)
        mouse_pos.X = e.X
        mouse_pos.Y = e.Y
        ismoving = True
    End Sub
    Private Sub Panel3_MouseMove(sender As Object, e As MouseEventArgs)
        If ismoving Then
            BETA = (mouse_pos.X - e.X) / Panel3D.Width * 360
            ALPHA = (mouse_pos.Y - e.Y) / Panel3D.Height * 360

            Trace_une_maille_en_3D.change_Position_from_mouse(ZOOM, ALPHA, BETA)
        End If

    End Sub
    Private Sub Panel3_MouseUp(sender As Object, e As MouseEventArgs)
        ismoving = False
    End Sub
    ''' <summary>
    ''' Timer1.Interval doubles as the play state, with 1000 meaning stopped. Starting switches to
    ''' 40 ms ticks, about 25 per second, and sets ajoute True so Alpha begins by rising.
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
    ''' Each tick advances Theta by one degree, wrapping from 359 to 0. Alpha bounces between -88
    ''' and 88: reaching 88 sets ajoute False, so that same tick already steps down to 87, and
    ''' reaching -88 sets it True again.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        TrB_Theta.Value = (TrB_Theta.Value + 1) Mod 360


        If TrB_Alpha.Value = -88 Then ajoute = True
        If TrB_Alpha.Value = 88 Then ajoute = False
        If Not (TrB_Alpha.Value + 1 >= 90) And ajoute Then
            ajoute = True
            TrB_Alpha.Value = TrB_Alpha.Value + 1
        Else
            If Not (TrB_Alpha.Value - 1 <= -89) Then
                ajoute = False
                TrB_Alpha.Value = TrB_Alpha.Value - 1
            End If
        End If

        ' Only the position changes during the animation, so the cheaper change_Position is
        ' enough.
        Trace_une_maille_en_3D.change_Position()
    End Sub
    ''' <summary>
    ''' Hands the shown phase to the caller through la_phase_courante and then closes the form. Any
    ''' exception during this shows the "Choose a phase" prompt instead.
    ''' </summary>
    Private Sub btn_apply_Click(sender As Object, e As EventArgs) Handles btn_apply.Click
        Try
            la_phase_courante = laphase_common
            Me.Close()
            Me.Dispose()

        Catch ex As Exception
            Dim mymessagebox As New MessageBox("Choose a phase", False, False, "info")
            Dim result_messagebox As DialogResult = mymessagebox.ShowDialog
            If result_messagebox = Windows.Forms.DialogResult.Yes Then
            ElseIf result_messagebox = Windows.Forms.DialogResult.No Then
            End If

        End Try
    End Sub
    ''' <summary>
    ''' Changing any atom filter or the sort order rebuilds the whole phase tree from
    ''' fulllist_phases.
    ''' </summary>
    Private Sub CB_atom_1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_atom_1.SelectedIndexChanged, CB_atom_3.SelectedIndexChanged, CB_atom_2.SelectedIndexChanged, CB_sortby.SelectedIndexChanged
        Try
            rempli_tree_view_phases(fulllist_phases)

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' The filter combo is usable only while its checkbox is ticked, and the tree is rebuilt
    ''' straight away so the filter takes effect or is removed. The two handlers that follow do the
    ''' same for atom filters 2 and 3.
    ''' </summary>
    Private Sub CB_filtre_atom1_CheckedChanged(sender As Object, e As EventArgs) Handles CB_filtre_atom1.CheckedChanged
        If CB_filtre_atom1.Checked = True Then
            CB_atom_1.Enabled = True


        Else
            CB_atom_1.Enabled = False
        End If
        Try
            rempli_tree_view_phases(fulllist_phases)

        Catch ex As Exception

        End Try

    End Sub
    Private Sub CB_filtre_atom2_CheckedChanged(sender As Object, e As EventArgs) Handles CB_filtre_atom2.CheckedChanged
        If CB_filtre_atom2.Checked = True Then
            CB_atom_2.Enabled = True

        Else
            CB_atom_2.Enabled = False

        End If
        Try
            rempli_tree_view_phases(fulllist_phases)

        Catch ex As Exception

        End Try

    End Sub
    Private Sub CB_filtre_atom3_CheckedChanged(sender As Object, e As EventArgs) Handles CB_filtre_atom3.CheckedChanged
        If CB_filtre_atom3.Checked = True Then
            CB_atom_3.Enabled = True

        Else
            CB_atom_3.Enabled = False

        End If
        Try
            rempli_tree_view_phases(fulllist_phases)

        Catch ex As Exception

        End Try

    End Sub
    Private Sub LinkLabel_atomcolor_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_atomcolor.LinkClicked
        LinkLabel_atomcolor.Links(LinkLabel_atomcolor.Links.IndexOf(e.Link)).Visited = True
        System.Diagnostics.Process.Start("https://jmol.sourceforge.net/jscolors/")
    End Sub
    ''' <summary>
    ''' RadioButton CheckedChanged fires when the button is both checked and unchecked, so the Else
    ''' branch covers the switch back to RASMOL. Nothing happens while draw_ok is False.
    ''' </summary>
    Private Sub RB_atom_color_JMOL_CheckedChanged(sender As Object, e As EventArgs) Handles RB_atom_color_JMOL.CheckedChanged

        If draw_ok = True Then
            If RB_atom_color_JMOL.Checked = True Then

                atom_colorbar = "JMOL"
            Else
                atom_colorbar = "RASMOL"
            End If
            Try
                ' Recolours every atom of the current phase so that the sphere drawing, the tree
                ' colours and the 3D plot all use the new palette.
                For i = 0 To laphase_common.NbAtome - 1
                    laphase_common.atome_couleur(i) = get_atom_color(laphase_common.symbol(i), atom_colorbar)
                Next

                Call draw_les_atoms_FP()
                Call rempli_label_phase(laphase_common)
                ' draw_ok is held False while all nodes are checked so that each AfterCheck skips
                ' its replot. A single plot follows once the flag is restored.
                draw_ok = False
                For Each item As TreeNode In TreeView_phase_atoms.Nodes
                    item.Checked = True
                Next


                draw_ok = True
                Trace_une_maille_en_3D.plot_maille_3D(laphase_common)

            Catch ex As Exception

            End Try


        End If
    End Sub
    ''' <summary>
    ''' Checking or unchecking an atom node replots the cell unless draw_ok is False.
    ''' </summary>
    Private Sub TreeView_phase_atoms_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView_phase_atoms.AfterCheck
        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Leaves without copying laphase_common, so la_phase_courante keeps whatever value it had
    ''' before.
    ''' </summary>
    Private Sub btn_cancel_exit_Click(sender As Object, e As EventArgs) Handles btn_cancel_exit.Click
        Me.Dispose()
        Me.Close()
    End Sub
    Private Sub btn_download_more_phases_Click(sender As Object, e As EventArgs) Handles btn_download_more_phases.Click
        ' Data is a form opened through its VB default instance.
        Data.Show()

    End Sub
    ''' <summary>
    ''' Toggles the shown state of the first element and redraws its button icon, black when the
    ''' element is switched off. The split uses commas, tabs, CR, LF, spaces, colons and slashes and
    ''' drops empty pieces, so "Fe, C" gives {"Fe","C"}. element_list must hold at least one
    ''' element, because els(0) is read outside the Try.
    ''' </summary>
    Private Sub btn_atom1_Click(sender As Object, e As EventArgs) Handles btn_atom1.Click
        If btn_atom_CS(0) = True Then
            btn_atom_CS(0) = False
        Else
            btn_atom_CS(0) = True
        End If
        Dim els() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)

        ' The old image is detached before it is disposed, so the button is never left holding a
        ' disposed image.
        Dim ancienne_image As Image = btn_atom1.BackgroundImage
        btn_atom1.BackgroundImage = Nothing
        If ancienne_image IsNot Nothing Then ancienne_image.Dispose()
        Dim une_image As Image = draw_2D_atom_image(els(0), btn_atom_CS(0))
        btn_atom1.BackgroundImage = une_image

        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Same as btn_atom1_Click, but for element index 1, which needs at least two entries in
    ''' element_list.
    ''' </summary>
    Private Sub btn_atom2_Click(sender As Object, e As EventArgs) Handles btn_atom2.Click
        If btn_atom_CS(1) = True Then
            btn_atom_CS(1) = False
        Else
            btn_atom_CS(1) = True
        End If
        Dim els() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)

        Dim ancienne_image As Image = btn_atom2.BackgroundImage
        btn_atom2.BackgroundImage = Nothing
        If ancienne_image IsNot Nothing Then ancienne_image.Dispose()
        Dim une_image As Image = draw_2D_atom_image(els(1), btn_atom_CS(1))
        btn_atom2.BackgroundImage = une_image

        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Same toggle for element index 2, which needs at least three entries in element_list.
    ''' </summary>
    Private Sub btn_atom3_Click(sender As Object, e As EventArgs) Handles btn_atom3.Click
        If btn_atom_CS(2) = True Then
            btn_atom_CS(2) = False
        Else
            btn_atom_CS(2) = True
        End If
        Dim els() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)

        Dim ancienne_image As Image = btn_atom3.BackgroundImage
        btn_atom3.BackgroundImage = Nothing
        If ancienne_image IsNot Nothing Then ancienne_image.Dispose()
        Dim une_image As Image = draw_2D_atom_image(els(2), btn_atom_CS(2))
        btn_atom3.BackgroundImage = une_image
        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same toggle for element index 3, which needs at least four entries in element_list.
    ''' </summary>
    Private Sub btn_atom4_Click(sender As Object, e As EventArgs) Handles btn_atom4.Click
        If btn_atom_CS(3) = True Then
            btn_atom_CS(3) = False
        Else
            btn_atom_CS(3) = True
        End If
        Dim els() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)

        Dim ancienne_image As Image = btn_atom4.BackgroundImage
        btn_atom4.BackgroundImage = Nothing
        If ancienne_image IsNot Nothing Then ancienne_image.Dispose()
        Dim une_image As Image = draw_2D_atom_image(els(3), btn_atom_CS(3))
        btn_atom4.BackgroundImage = une_image

        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same toggle for element index 4, which needs at least five entries in element_list.
    ''' </summary>
    Private Sub btn_atom5_Click(sender As Object, e As EventArgs) Handles btn_atom5.Click
        If btn_atom_CS(4) = True Then
            btn_atom_CS(4) = False
        Else
            btn_atom_CS(4) = True
        End If
        Dim els() As String = laphase_common.element_list.Split(New Char() {","c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, " "c, ":"c, "/"c, ","c}, System.StringSplitOptions.RemoveEmptyEntries)

        Dim ancienne_image As Image = btn_atom5.BackgroundImage
        btn_atom5.BackgroundImage = Nothing
        If ancienne_image IsNot Nothing Then ancienne_image.Dispose()
        Dim une_image As Image = draw_2D_atom_image(els(4), btn_atom_CS(4))
        btn_atom5.BackgroundImage = une_image

        Try
            If draw_ok = False Then Exit Sub
            Trace_une_maille_en_3D.plot_maille_3D(laphase_common)
        Catch ex As Exception

        End Try
    End Sub
End Class
