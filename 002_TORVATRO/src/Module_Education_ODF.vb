' Drives the form's ODF section view and the redraws tied to its controls. InitVal_ODF reads the
' current phase's symmetry code, picks a section type and maximum angles, and copies them with the
' shared angle step into lo_ODF_Sections. It then calls CtrlGrid_ODF, which fills Les_Sections and
' the checklist of section angles. Every later control handler repeats the same sequence:
' Make_odf_section, then Trace_Euler_Sections with "Repere" and then "Projection". The virtual
' crystal handlers first run FROM_EULER and then refresh the pole figures, the inverse pole
' figures, the ODF and the 3D view. savedview renders the 3D control to a PNG file.
Imports System.Math

Partial Public Class Module_Education
    Inherits System.Windows.Forms.Form

    ' ODF procedure
    'gestion ODF
    'selection new phase
    Private Sub InitVal_ODF()
        Try
            ' Created only once and then reused, so later calls keep the same object; the type
            ' combo handler exits early while this is still Nothing.
            If lo_ODF_Sections Is Nothing Then lo_ODF_Sections = New Euler_Section
            lo_ODF_Sections.l_ODF.la_phase = la_phase_courante
            'verification du systeme cristallin
            Dim ar As Integer = lo_ODF_Sections.l_ODF.la_phase.Spatial_Grp
            ' Spatial_Grp is used as a 1-based index into les_spaces_groupes. A value of 0 or one
            ' past the table throws, and the Catch below then disposes and closes the form.
            lo_ODF_Sections.l_ODF.la_phase.SystemCrist = les_spaces_groupes(ar - 1).Reseau
            ' Each accepted symmetry code sets the section type and the three maximum angles. "O"
            ' picks combo item 2, and every other accepted code picks item 1. A change of
            ' selection raises ComboBoxType_Sections_SelectedIndexChanged at once, before these
            ' maxima are set, so the With block below overwrites the ranges and rebuilds again.
            Select Case la_phase_courante.SYM
                Case "O"
                    ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(2)
                    NUD_odfmaxphi1.Value = 360
                    NUD_odfmaxphi0.Value = 90
                    NUD_odfmaxphi2.Value = 90
                ' "T", "C1" and any unlisted code take the same exit. They clear Texturex_Succes
                ' and close the form before any range is set. lo_ODF_Sections still holds the
                ' phase.
                Case "T"
                    Dim MsgBoxResult As System.Windows.Forms.DialogResult
                    MsgBoxResult = New MessageBox("This crystal symmetry ""T"" is not yet implemented in TORVATRO ODF calculation.", False, False, "echec").ShowDialog()
                    Select Case MsgBoxResult
                        Case DialogResult.Yes
                        Case DialogResult.No
                    End Select
                    Texturex_Succes = False
                    Me.Close()
                    Exit Sub
                Case "D6"
                    ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(1)
                    NUD_odfmaxphi1.Value = 360
                    NUD_odfmaxphi0.Value = 90
                    NUD_odfmaxphi2.Value = 60
                Case "C6"
                    ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(1)
                    NUD_odfmaxphi1.Value = 360
                    NUD_odfmaxphi0.Value = 180
                    NUD_odfmaxphi2.Value = 60
                Case "D3"
                    ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(1)
                    NUD_odfmaxphi1.Value = 360
                    NUD_odfmaxphi0.Value = 90
                    NUD_odfmaxphi2.Value = 120
                Case "C3"
                    ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(1)
                    NUD_odfmaxphi1.Value = 360
                    NUD_odfmaxphi0.Value = 180
                    NUD_odfmaxphi2.Value = 120
                Case "D4"
                    ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(1)
                    NUD_odfmaxphi1.Value = 360
                    NUD_odfmaxphi0.Value = 90
                    NUD_odfmaxphi2.Value = 90
                Case "C4"
                    ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(1)
                    NUD_odfmaxphi1.Value = 360
                    NUD_odfmaxphi0.Value = 180
                    NUD_odfmaxphi2.Value = 90
                Case "D2"
                    ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(1)
                    NUD_odfmaxphi1.Value = 360
                    NUD_odfmaxphi0.Value = 90
                    NUD_odfmaxphi2.Value = 180
                Case "C2"
                    ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(1)
                    NUD_odfmaxphi1.Value = 360
                    NUD_odfmaxphi0.Value = 180
                    NUD_odfmaxphi2.Value = 180
                Case "C1"
                    Dim MsgBoxResult As System.Windows.Forms.DialogResult
                    MsgBoxResult = New MessageBox("This crystal symmetry ""C1"" is not yet implemented in TORVATRO ODF calculation.", False, False, "echec").ShowDialog()
                    Select Case MsgBoxResult
                        Case DialogResult.Yes
                        Case DialogResult.No
                    End Select
                    Texturex_Succes = False
                    Me.Close()
                    Exit Sub
                Case Else
                    Dim MsgBoxResult As System.Windows.Forms.DialogResult
                    MsgBoxResult = New MessageBox("This crystal symmetry is not yet implemented in TORVATRO ODF calculation.", False, False, "echec").ShowDialog()
                    Select Case MsgBoxResult
                        Case DialogResult.Yes
                        Case DialogResult.No
                    End Select
                    Texturex_Succes = False
                    Me.Close()
                    Exit Sub
            End Select
            ' The spin boxes move in steps of the section step, so a maximum changed by the arrows
            ' stays on a multiple of the step when it starts from one.
            NUD_odfmaxphi1.Increment = NUD_ODFangstep.Value
            NUD_odfmaxphi0.Increment = NUD_ODFangstep.Value
            NUD_odfmaxphi2.Increment = NUD_ODFangstep.Value
            With lo_ODF_Sections
                .Type = ComboBoxType_Sections.SelectedIndex
                .Phi1MaxVal = NUD_odfmaxphi1.Value
                .Phi1MinVal = 0
                .Phi1_Limit = NUD_odfmaxphi1.Value
                .Pas_Phi1 = NUD_ODFangstep.Value
                ' Int floors the quotient, and +1 counts both 0 and the last whole step. For
                ' example, 90 / 5 = 18 gives 19 sections (0 to 90), while 90 / 7 = 12.86 gives 13
                ' sections, the last at 84. A zero step makes this line raise an exception, which
                ' ends in the Catch.
                .Nb_Phi1 = CInt(Int(.Phi1MaxVal / .Pas_Phi1) + 1)
                .Phi0MaxVal = NUD_odfmaxphi0.Value
                .Phi0MinVal = 0
                .Phi0_Limit = NUD_odfmaxphi0.Value
                .Pas_Phi0 = NUD_ODFangstep.Value
                .Nb_Phi0 = CInt(Int(.Phi0MaxVal / .Pas_Phi0) + 1)
                .Phi2MaxVal = NUD_odfmaxphi2.Value
                .Phi2MinVal = 0
                .Phi2_Limit = NUD_odfmaxphi2.Value
                .Pas_Phi2 = NUD_ODFangstep.Value
                .Nb_Phi2 = CInt(Int(.Phi2MaxVal / .Pas_Phi2) + 1)
            End With
            ' These two flags are copied into each new section by CtrlGrid_ODF. A change of either
            ' box also raises the shared CheckedChanged redraw handler.
            CB_ODF_grid.Checked = False
            CB_ODF_Axes.Checked = True
            CtrlGrid_ODF()
        Catch ex As Exception
            ' Any failure during initialisation shows this message, disposes the form and then
            ' closes it.
            MsgBox("Error during initialisation, please contact the TORVATRO team.")
            MyBase.Dispose()
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Builds one section per step of the angle chosen by Type, then rebuilds the checklist.
    ''' Les_Sections is emptied first, then the new sections are appended to it.
    ''' </summary>
    Private Sub CtrlGrid_ODF()
        Dim m_Max As Integer
        lo_ODF_Sections.Les_Sections.Clear()
        ' In each case Val_Ang0 steps through the chosen angle, and Ang0_Limit always receives
        ' that same angle's limit. Only the order of the other two limits differs between cases.
        Select Case lo_ODF_Sections.Type
            Case 0 'phi1
                m_Max = lo_ODF_Sections.Nb_Phi0
                For m As Integer = 1 To m_Max
                    Dim ljc As New Une_Euler_Section
                    ljc.Affiche_Axes = CB_ODF_Axes.Checked
                    ljc.Affiche_Grille = CB_ODF_grid.Checked
                    ljc.Affiche_section = True
                    ljc.Type_Coupe = lo_ODF_Sections.Type
                    ljc.Ang0_Limit = lo_ODF_Sections.Phi0_Limit
                    ljc.Ang1_Limit = lo_ODF_Sections.Phi1_Limit
                    ljc.Ang2_Limit = lo_ODF_Sections.Phi2_Limit
                    ' Section m sits at (m-1) steps, so with a 5° step the third section is at
                    ' 10°.
                    ljc.Val_Ang0 = (m - 1) * lo_ODF_Sections.Pas_Phi0
                    lo_ODF_Sections.Les_Sections.Add(ljc)
                Next
            Case 1 'phi0
                m_Max = lo_ODF_Sections.Nb_Phi1
                For m As Integer = 1 To m_Max
                    Dim ljc As New Une_Euler_Section
                    ljc.Affiche_Axes = CB_ODF_Axes.Checked
                    ljc.Affiche_Grille = CB_ODF_grid.Checked
                    ljc.Affiche_section = True
                    ljc.Type_Coupe = lo_ODF_Sections.Type
                    ljc.Ang0_Limit = lo_ODF_Sections.Phi1_Limit
                    ljc.Ang1_Limit = lo_ODF_Sections.Phi2_Limit
                    ljc.Ang2_Limit = lo_ODF_Sections.Phi0_Limit
                    ljc.Val_Ang0 = (m - 1) * lo_ODF_Sections.Pas_Phi1
                    lo_ODF_Sections.Les_Sections.Add(ljc)
                Next
            Case 2 'phi2
                m_Max = lo_ODF_Sections.Nb_Phi2
                For m As Integer = 1 To m_Max
                    Dim ljc As New Une_Euler_Section
                    ljc.Affiche_Axes = CB_ODF_Axes.Checked
                    ljc.Affiche_Grille = CB_ODF_grid.Checked
                    ljc.Affiche_section = True
                    ljc.Type_Coupe = lo_ODF_Sections.Type
                    ljc.Ang0_Limit = lo_ODF_Sections.Phi2_Limit
                    ljc.Ang1_Limit = lo_ODF_Sections.Phi1_Limit
                    ljc.Ang2_Limit = lo_ODF_Sections.Phi0_Limit
                    ljc.Val_Ang0 = (m - 1) * lo_ODF_Sections.Pas_Phi2
                    lo_ODF_Sections.Les_Sections.Add(ljc)
                Next
            ' An unknown type leaves m_Max at 0, so the list below gets only the "sum" item.
            Case Else
                MsgBox("Error in the section type")
        End Select
        btn_selectall.Text = "Unselect all"
        ListView_ODF_Sections.Clear()
        ListView_ODF_Sections.Columns.Add(0)
        For m As Integer = 1 To m_Max
            ' Labels use the "0.#" format, so 2.5 × 3 gives "7.5°" and 5 × 2 gives "10°".
            ListView_ODF_Sections.Items.Add((NUD_ODFangstep.Value * (m - 1)).ToString("0.#") + "°")
            ListView_ODF_Sections.Items(m - 1).Checked = False
            ' Multiplication binds tighter than Mod, so this tests (angle Mod 15) < 2 and
            ' pre-checks angles up to 2° above a multiple of 15. With a 5° step, 0, 15 and 30 are
            ' checked. With a 7° step, 0 and 91 (91 Mod 15 = 1) are checked, but 14 is not.
            If NUD_ODFangstep.Value * (m - 1) Mod 15 < 2 Then
                ListView_ODF_Sections.Items(m - 1).Checked = True
            End If
        Next
        ' The extra "sum" item always sits at index m_Max, one past the last section, and starts
        ' unchecked.
        ListView_ODF_Sections.Items.Add("sum")
        ListView_ODF_Sections.Items(m_Max).Checked = False
        Using g As System.Drawing.Graphics = ListView_ODF_Sections.CreateGraphics
            ' The single column is sized to the widest label, "360°", plus a 20-pixel margin.
            ListView_ODF_Sections.Columns(0).Width = 20 + CInt(g.MeasureString("360°", ListView_ODF_Sections.Font).Width)
        End Using
    End Sub
    'bloc selection de la section
    Private Sub ComboBoxType_Sections_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxType_Sections.SelectedIndexChanged
        ' Guards against the event firing before InitVal_ODF has created the sections object.
        If lo_ODF_Sections Is Nothing Then Exit Sub
        lo_ODF_Sections.Pas_Phi1 = NUD_ODFangstep.Value
        lo_ODF_Sections.Pas_Phi0 = NUD_ODFangstep.Value
        lo_ODF_Sections.Pas_Phi2 = NUD_ODFangstep.Value
        ' The item text sets Type, and the spin box of the stepped angle is disabled. Text that
        ' matches no case leaves Type unchanged, but the sections are still rebuilt.
        Select Case CStr(ComboBoxType_Sections.SelectedItem)
            Case "Phi"
                lo_ODF_Sections.Type = 0
                NUD_odfmaxphi1.Enabled = True
                NUD_odfmaxphi0.Enabled = False
                NUD_odfmaxphi2.Enabled = True
            Case "Phi1"
                lo_ODF_Sections.Type = 1
                NUD_odfmaxphi1.Enabled = False
                NUD_odfmaxphi0.Enabled = True
                NUD_odfmaxphi2.Enabled = True
            Case "Phi2"
                lo_ODF_Sections.Type = 2
                NUD_odfmaxphi1.Enabled = True
                NUD_odfmaxphi0.Enabled = True
                NUD_odfmaxphi2.Enabled = False
        End Select
        ' The sections and the list must be rebuilt before drawing, because Make_odf_section and
        ' the traces work on the current Les_Sections.
        CtrlGrid_ODF()
        Make_odf_section()
        Trace_Euler_Sections("Repere")
        Trace_Euler_Sections("Projection")
    End Sub
    ''' <summary>
    ''' Only redraws here. Les_Sections and the list keep the counts and labels of the last
    ''' CtrlGrid_ODF call until the section type changes.
    ''' </summary>
    Private Sub NUD_ODFangstep_ValueChanged(sender As Object, e As EventArgs) Handles NUD_ODFangstep.ValueChanged
        Make_odf_section()
        Trace_Euler_Sections("Repere")
        Trace_Euler_Sections("Projection")
    End Sub
    Private Sub CB_predefined_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_predefined.SelectedIndexChanged
        ' "None" only redraws. Both presets set the section type and a 5° step. When the type
        ' actually changes, its handler rebuilds the list before the check loops below run.
        Select Case CB_predefined.SelectedItem
            Case "None"
            Case "Rolling 5° (phi1 up to 90°)"
                ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(2)
                NUD_ODFangstep.Value = 5
                ' Runs to Count - 1, so every section is checked except the final "sum" item.
                For m As Integer = 1 To ListView_ODF_Sections.Items.Count - 1
                    ListView_ODF_Sections.Items(m - 1).Checked = True
                Next
                NUD_odfmaxphi1.Value = 90
            Case "Rolling 45° (phi1 up to 3600)"
                ComboBoxType_Sections.SelectedItem = ComboBoxType_Sections.Items(2)
                NUD_ODFangstep.Value = 5
                ' Clears every item, "sum" included. It then checks index 0 and index 9, and with
                ' the 5° step index 9 is the section labelled 45°.
                For m As Integer = 1 To ListView_ODF_Sections.Items.Count
                    ListView_ODF_Sections.Items(m - 1).Checked = False
                Next
                ListView_ODF_Sections.Items(0).Checked = True
                If ListView_ODF_Sections.Items.Count > 9 Then ListView_ODF_Sections.Items(9).Checked = True
                NUD_odfmaxphi1.Value = 360
        End Select
        Make_odf_section()
        Trace_Euler_Sections("Repere")
        Trace_Euler_Sections("Projection")
    End Sub

    ''' <summary>
    ''' Font and display size changes affect only the drawing, so a redraw is enough.
    ''' </summary>
    Private Sub NUD_Font_Size_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Font_Size.ValueChanged
        Make_odf_section()
        Trace_Euler_Sections("Repere")
        Trace_Euler_Sections("Projection")
    End Sub
    Private Sub NUD_directSize_ValueChanged(sender As Object, e As EventArgs) Handles NUD_directSize.ValueChanged
        Make_odf_section()
        Trace_Euler_Sections("Repere")
        Trace_Euler_Sections("Projection")
    End Sub
    ''' <summary>
    ''' One handler serves five check boxes; each of them only needs the sections redrawn.
    ''' </summary>
    Private Sub CB_ODF_Axes_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Top_Bottom.CheckedChanged, CB_Cylindrical_Sections.CheckedChanged, CB_Fond_Domain.CheckedChanged, CB_ODF_grid.CheckedChanged, CB_ODF_Axes.CheckedChanged
        Make_odf_section()
        Trace_Euler_Sections("Repere")
        Trace_Euler_Sections("Projection")
    End Sub

    Private Sub NUD_odfmaxphi1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_odfmaxphi1.ValueChanged, NUD_odfmaxphi2.ValueChanged, NUD_odfmaxphi0.ValueChanged
        Make_odf_section()
        Trace_Euler_Sections("Repere")
        Trace_Euler_Sections("Projection")
    End Sub

    ''' <summary>
    ''' Fires once for each item whose check state changes, so a loop that checks many items redraws
    ''' once per item.
    ''' </summary>
    Private Sub ListView_ODF_Sections_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles ListView_ODF_Sections.ItemChecked
        Make_odf_section()
        Trace_Euler_Sections("Repere")
        Trace_Euler_Sections("Projection")
    End Sub
    '*************************gestions dimentionnelle des figures de poles*****************
    Private Sub FP_Figures_de_Poles_SizeChanged(sender As Object, e As EventArgs) Handles FP_Figures_de_Poles.SizeChanged
        ' Any exception from redrawing during a resize is discarded without a message, so resizing
        ' never interrupts the form.
        Try
            redraw_FDP_axes()
            redraw_FDP_proj()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same as above for the inverse pole figure panel.
    ''' </summary>
    Private Sub FP_Inverse_Figures_de_Poles_SizeChanged(sender As Object, e As EventArgs) Handles FP_Inverse_Figures_de_Poles.SizeChanged
        Try
            redraw_IPF_axes()
            redraw_IPF_proj()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Resizing the section panel redraws the sections, and any error is ignored.
    ''' </summary>
    Private Sub FlowLayoutPanel1_SizeChanged(sender As Object, e As EventArgs) Handles FlowLayoutPanel1.SizeChanged
        Try
            Make_odf_section()
            Trace_Euler_Sections("Repere")
            Trace_Euler_Sections("Projection")
        Catch ex As Exception

        End Try
    End Sub
    'gestion de cristal virtuel
    Private Sub CB_from_disor_CheckedChanged(sender As Object, e As EventArgs) Handles CB_from_disor.CheckedChanged
        ' Shows exactly one of the two input panels, either disorientation or second orientation,
        ' depending on the box.
        If CB_from_disor.Checked Then
            Panel_from_disor.Visible = True
            Panel_second_or.Visible = False
        Else
            Panel_second_or.Visible = True
            Panel_from_disor.Visible = False
        End If
        ' FROM_EULER runs before any redraw, followed by pole figures, inverse pole figures, ODF
        ' sections and then the 3D view. An exception anywhere stops the remaining redraws
        ' silently.
        Try
            FROM_EULER()
            'redraw FP and IP
            redraw_FDP_axes()
            redraw_FDP_proj()
            redraw_IPF_axes()
            redraw_IPF_proj()
            'redraw ODF
            Make_odf_section()
            Trace_Euler_Sections("Repere")
            Trace_Euler_Sections("Projection")
            'redraw 3D
            Module_Education_3Dview.sequenceplot()
            ' The degree values are converted to radians (90 becomes π/2 ≈ 1.5708). The first
            ' orientation is passed, then the phase, then the second orientation.
            Module_Education_3Dview.change_Orientation(NUD_phi1.Value * PI / 180, NUD_phi0.Value * PI / 180, NUD_phi2.Value * PI / 180, la_phase_courante, NUD_phi1_2.Value * PI / 180, NUD_phi0_2.Value * PI / 180, NUD_phi2_2.Value * PI / 180)
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' All four rotation controls share this handler and the same refresh sequence.
    ''' </summary>
    Private Sub NUD_rot_u_ValueChanged(sender As Object, e As EventArgs) Handles NUD_rot_w.ValueChanged, NUD_rot_v.ValueChanged, NUD_rot_u.ValueChanged, NUD_rot_om.ValueChanged
        Try
            FROM_EULER()
            'redraw FP and IP
            redraw_FDP_axes()
            redraw_FDP_proj()
            redraw_IPF_axes()
            redraw_IPF_proj()
            'redraw ODF
            Make_odf_section()
            Trace_Euler_Sections("Repere")
            Trace_Euler_Sections("Projection")
            'redraw 3D
            Module_Education_3Dview.sequenceplot()
            Module_Education_3Dview.change_Orientation(NUD_phi1.Value * PI / 180, NUD_phi0.Value * PI / 180, NUD_phi2.Value * PI / 180, la_phase_courante, NUD_phi1_2.Value * PI / 180, NUD_phi0_2.Value * PI / 180, NUD_phi2_2.Value * PI / 180)
        Catch ex As Exception
            'do nothing
        End Try
    End Sub
    ''' <summary>
    ''' Toggling the equivalent option runs the same full refresh.
    ''' </summary>
    Private Sub CB_equivalent_CheckedChanged(sender As Object, e As EventArgs) Handles CB_equivalent.CheckedChanged
        Try
            FROM_EULER()
            'redraw FP and IP
            redraw_FDP_axes()
            redraw_FDP_proj()
            redraw_IPF_axes()
            redraw_IPF_proj()
            'redraw ODF
            Make_odf_section()
            Trace_Euler_Sections("Repere")
            Trace_Euler_Sections("Projection")
            'redraw 3D
            Module_Education_3Dview.sequenceplot()
            Module_Education_3Dview.change_Orientation(NUD_phi1.Value * PI / 180, NUD_phi0.Value * PI / 180, NUD_phi2.Value * PI / 180, la_phase_courante, NUD_phi1_2.Value * PI / 180, NUD_phi0_2.Value * PI / 180, NUD_phi2_2.Value * PI / 180)
        Catch ex As Exception
            'do nothing
        End Try
    End Sub
    Private Sub Btn_SaveImage_Click(sender As Object, e As EventArgs) Handles Btn_SaveImage.Click
        savedview()
    End Sub
    ''' <summary>
    ''' The suggested file name comes from the trimmed phase label with spaces turned into
    ''' underscores, so "Iron alpha" becomes "Iron_alpha_3D.png".
    ''' </summary>
    Public Sub savedview()
        SaveFileDialog_Education.Filter = "PNG files (*.png)|*.png"
        SaveFileDialog_Education.FileName = Trim(lbl_phase_name.Text).Replace(" ", "_") + "_3D" + ".png"
        If SaveFileDialog_Education.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' The image is written only when the dialog returns OK with a non-empty name.
            If Not SaveFileDialog_Education.FileName = String.Empty Then
                Dim pathi As String = SaveFileDialog_Education.FileName
                Cursor = Cursors.WaitCursor
                Dim rtb As System.Windows.Media.Imaging.RenderTargetBitmap

                Try
                    ' The WPF control is rendered to a bitmap at 96 dpi, sized by ConvertToBitmap.
                    rtb = ConvertToBitmap(UserControl11, 512)

                    ' WPF encodes the frame as PNG into memory. A System.Drawing bitmap is then
                    ' loaded from that stream and written to the chosen path.
                    Dim encoder As System.Windows.Media.Imaging.PngBitmapEncoder = New System.Windows.Media.Imaging.PngBitmapEncoder()
                    encoder.Frames.Add(System.Windows.Media.Imaging.BitmapFrame.Create(rtb))

                    Using stream As New IO.MemoryStream
                        encoder.Save(stream)
                        Using imgx As New System.Drawing.Bitmap(stream)
                            imgx.Save(pathi, System.Drawing.Imaging.ImageFormat.Png)
                        End Using
                    End Using
                    Dim MsgBoxResult As System.Windows.Forms.DialogResult
                    MsgBoxResult = New MessageBox("The file: " + pathi + " has been saved in your working directory.", False, False, "succes").ShowDialog()
                    Select Case MsgBoxResult
                        Case DialogResult.Yes
                        Case DialogResult.No
                    End Select
                Catch ex As Exception
                    ' Restores the cursor before the failure message. It is restored again after
                    ' the Try, so both paths end with the default cursor.
                    Cursor = Cursors.Default
                    Dim MsgBoxResult As System.Windows.Forms.DialogResult
                    MsgBoxResult = New MessageBox("The image could not be saved", False, False, "echec").ShowDialog()
                    Select Case MsgBoxResult
                        Case DialogResult.Yes
                        Case DialogResult.No
                    End Select
                End Try
                Cursor = Cursors.Default
            End If
        End If
    End Sub

    ''' <summary>
    ''' The bitmap size comes from ElementHost1's width and height at 96 dpi, not from the element
    ''' passed in, so the image matches the host's pixel size.
    ''' </summary>
    Public Function ConvertToBitmap(ByVal uiElement As Windows.Media.Visual, ByVal resolution As Single) As System.Windows.Media.Imaging.RenderTargetBitmap

        Dim rtb As New System.Windows.Media.Imaging.RenderTargetBitmap(ElementHost1.Width, ElementHost1.Height, 96, 96, System.Windows.Media.PixelFormats.Default)
        rtb.Render(uiElement)
        Return rtb

    End Function

End Class
