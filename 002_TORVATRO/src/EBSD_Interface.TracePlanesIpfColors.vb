' Exports per-pixel plane-trace angles for an EBSD map, saves every map image as PNG files or as
' one PowerPoint deck, and picks the inverse pole figure colour-key image for a point group. The
' trace export turns the Miller indices typed in the form into a unit plane normal. It then
' rotates the symmetry-equivalent normals (or only the first, when the full family is not
' requested) into the sample frame using each pixel's Euler orientation, and writes one text line
' per pixel. Both image exports walk listmap and set the shared currentmap field before each
' render, so currentmap is left on the last map handled. The colour-key lookup is a pure mapping
' from background and point group to a file path under mypath.
Imports System.Drawing.Imaging
Imports System.IO

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

#Region "calculate traces"
    ''' <summary>
    ''' Pixels are walked row by row, Y outer and X inner. Each output line holds X, Y, phase and
    ''' the three Euler angles, followed by one entry per symmetry operator used: the trace angle
    ''' alone in the custom-phase branch, or the rounded plane indices plus the angle in the
    ''' preloaded-phase branch.
    ''' </summary>
    Private Sub btn_write_out_trace_plane_Click(sender As Object, e As EventArgs) Handles btn_write_out_trace_plane.Click
        Dim i As Integer
        Dim hphase As Structure_Phase
        Dim norm_n As Single

        Dim indp As Integer
        Dim stringdesindicesetfamille As String
        Dim anglesenstring As String
        Dim stringalphaxalphaal As String
        Dim cadre As Single

        Dim myresult As System.Windows.Forms.DialogResult

        Dim leph As Integer
        Dim v_plan(0 To 2) As Single
        Dim v_res(0 To 2) As Single
        cadre = CSng(NUD_Tr_size.Value * 50)

        v_plan(0) = CSng(NUD_Tr_h.Value) : v_plan(1) = CSng(NUD_Tr_k.Value) : v_plan(2) = CSng(NUD_Tr_l.Value)
        ' Normalising the typed indices: (1,1,0) has norm 1.414 and becomes (0.707, 0.707, 0).
        ' When h, k and l are all zero the norm is 0 and nothing is written at all.
        norm_n = CSng(Math.Sqrt(v_plan(0) * v_plan(0) + v_plan(1) * v_plan(1) + v_plan(2) * v_plan(2)))
        If norm_n > 0 Then
            v_plan(0) = v_plan(0) / norm_n : v_plan(1) = v_plan(1) / norm_n : v_plan(2) = v_plan(2) / norm_n

            ' The file name joins h, k and l with no separator, so (1,1,0) gives
            ' ..._familly_110.txt and (-1,1,0) gives ..._familly_-110.txt. StreamWriter opened on
            ' a path overwrites an existing file of that name.
            Dim myStream As New IO.StreamWriter(DirName_TORVATRO & "\TORVATRO_OUT_Plane_traces_familly_" + NUD_Tr_h.Value.ToString + NUD_Tr_k.Value.ToString + NUD_Tr_l.Value.ToString + ".txt")

            myStream.WriteLine("Familly  { " & NUD_Tr_h.Value.ToString & " " & NUD_Tr_k.Value.ToString & " " & NUD_Tr_l.Value.ToString & " }")
            myStream.WriteLine("X   Y   phase   phi1   phi   phi2   ...[plan indices] angles...")
            ' The progress bar advances once per row, reporting j out of NbpixY.
            debut_PGB("writing output file", 0, 0)
            For j = 0 To lo_EBSD.NbpixY - 1
                active_PGB(j, lo_EBSD.NbpixY, 0, 0)
                For i = 0 To lo_EBSD.NbpixX - 1
                    Dim vres_inframe(0 To 2) As Single
                    Dim Mat(0 To 2, 0 To 2) As Single
                    Dim Mat_inv(0 To 2, 0 To 2) As Single
                    ' Builds the orientation matrix from the pixel's Euler angles, then
                    ' re-expresses it in the user-chosen reference frame before any normal is
                    ' rotated by it.
                    Mat = EULERtrans(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j))
                    Mat = rotate_repere_frame_user(Mat)

                    anglesenstring = ""
                    stringdesindicesetfamille = ""


                    ' With the custom phase ticked, the lattice typed in the form replaces each
                    ' pixel's own phase, so every pixel, indexed or not, is computed with the same
                    ' crystal.
                    If cb_trace_custom_phase.Checked = True Then
                        'we use custom phase and we need to get the phase parameters from the interface
                        stringalphaxalphaal = detectsym(NUD_aa_1.Value, NUD_bb_1.Value, NUD_cc_1.Value, NUD_aalpha_1.Value, NUD_bbeta_1.Value, NUD_ggamma_1.Value)
                        hphase = New Structure_Phase
                        With hphase    ' Attributions
                            'The following phase parameters are necessary to compute traces...
                            .latt_a = CSng(NUD_aa_1.Value)
                            .Latt_b = CSng(NUD_bb_1.Value)
                            .latt_c = CSng(NUD_cc_1.Value)
                            .latt_al = CSng(NUD_aalpha_1.Value)
                            .latt_be = CSng(NUD_bbeta_1.Value)
                            .latt_ga = CSng(NUD_ggamma_1.Value)
                            .SystemCrist = detectsym(NUD_aa_1.Value, NUD_bb_1.Value, NUD_cc_1.Value, NUD_aalpha_1.Value, NUD_bbeta_1.Value, NUD_ggamma_1.Value)
                            .Spatial_Grp = space_group_from_crystal_sym(.SystemCrist)
                            .Motif = les_spaces_groupes(.Spatial_Grp - 1).Motif
                            ' symetrydegree is 1 when the X-in-a setting is selected and 2
                            ' otherwise; calculnormal uses it to build the plane normal in crystal
                            ' axes.
                            Dim symetrydegree As Integer = 2
                            If RB_x_in_a.Checked = True Then symetrydegree = 1
                            Dim n As vecteur = calculnormal(v_plan(0), v_plan(1), v_plan(2), hphase, symetrydegree)
                            Dim v_n() As Single = {CSng(n.X), CSng(n.Y), CSng(n.Z)}
                            ' This writes into the shared la_phase_courante, so after the export
                            ' the form's current phase keeps X_in_A and the custom space group.
                            ' The symmetry table derived from it is rebuilt for every pixel.
                            la_phase_courante.hexa_conv = "X_in_A"
                            la_phase_courante.Spatial_Grp = space_group_from_crystal_sym(stringalphaxalphaal)
                            Dim mysymdata_phase As DataTable
                            mysymdata_phase = matrices_de_sym(la_phase_courante)

                            ' With the full-family box ticked, every operator row of the table is
                            ' applied; otherwise only operator 0 is used, giving a single trace
                            ' per pixel.
                            If CB_FullFam.Checked = True Then
                                leph = mysymdata_phase.Rows.Count
                            Else : leph = 1
                            End If


                            For hexa_indice = 0 To leph - 1
                                ' MULTVECtable applies operator hexa_indice of the table to the
                                ' normal; v_res is replaced on each pass.
                                v_res = MULTVECtable(v_n, mysymdata_phase, hexa_indice)


                                ' Rotates the crystal-axes vector into the sample frame: frame
                                ' component indX is the dot product of matrix row indX with v_res.
                                For indX = 0 To 2
                                    vres_inframe(indX) = v_res(0) * Mat(indX, 0) + v_res(1) * Mat(indX, 1) + v_res(2) * Mat(indX, 2)
                                Next

                                ' Math.Atan2 takes (y, x), so the angle is measured from the
                                ' frame's second axis toward its first. A vector along the second
                                ' axis gives 0, and one along the first gives pi/2, written as -90
                                ' degrees. The third component has no effect on the angle.
                                Dim r0 As Single = Math.Atan2(vres_inframe(0), vres_inframe(1))

                                Dim z0 As Single = (1 - r0) / 2
                                Dim x0 As Single = 0.0F
                                Dim y0 As Single = (r0 + 1) / 2
                                x0 = CSng(cadre / 2 * Math.Cos(CDbl(r0)))
                                y0 = CSng(cadre / 2 * Math.Sin(CDbl(r0)))
                                ' In this branch only the angle is appended, negated, converted to
                                ' degrees and rounded to two decimals; a pixel of phase 0 gets "0
                                ' " for each operator instead.
                                If lo_EBSD.Phase(i, j) > 0 Then
                                    Dim leh_equiv As Single = CSng(Math.Sqrt(NUD_Tr_h.Value * NUD_Tr_h.Value + NUD_Tr_k.Value * NUD_Tr_k.Value + NUD_Tr_l.Value * NUD_Tr_l.Value))
                                    stringdesindicesetfamille = "[ " & CInt((v_res(0) * leh_equiv)).ToString & " " & CInt((v_res(1) * leh_equiv)).ToString & " " & CInt((v_res(2) * leh_equiv)).ToString & " ]"
                                    anglesenstring &= Math.Round((-r0 * 180 / Math.PI), 2).ToString & " "
                                Else
                                    Dim leh_equiv As Single = CSng(Math.Sqrt(NUD_Tr_h.Value * NUD_Tr_h.Value + NUD_Tr_k.Value * NUD_Tr_k.Value + NUD_Tr_l.Value * NUD_Tr_l.Value))
                                    stringdesindicesetfamille = "[ " & CInt((v_res(0) * leh_equiv)).ToString & " " & CInt((v_res(1) * leh_equiv)).ToString & " " & CInt((v_res(2) * leh_equiv)).ToString & " ]"
                                    anglesenstring &= "0 "
                                End If
                            Next
                        End With
                    Else
                        '
                        'cas ou on reutilise les phases pre chargees dans l'interface.
                        '

                        indp = lo_EBSD.Phase(i, j)
                        ' Unindexed pixels (phase 0) borrow phase 1, so the 1-based lookups into
                        ' les_phases and LesMatSyms stay in range; they still receive 0 angles
                        ' below.
                        If indp = 0 Then indp = 1
                        Dim stringeleve As String = lo_EBSD.les_phases(indp - 1).SystemCrist

                        Dim symetrydegree As Integer = 2
                        If RB_x_in_a.Checked = True Then symetrydegree = 1
                        Dim n As vecteur = calculnormal(v_plan(0), v_plan(1), v_plan(2), lo_EBSD.les_phases(indp - 1), symetrydegree)

                        Dim v_n() As Single = {CSng(n.X), CSng(n.Y), CSng(n.Z)}
                        If CB_FullFam.Checked = True Then
                            ' Uses the symmetry table already stored for this phase, so, unlike
                            ' the custom branch, nothing is rebuilt per pixel.
                            leph = lo_EBSD.LesMatSyms(indp - 1).Rows.Count
                        Else : leph = 1
                        End If



                        For hexa_indice = 0 To leph - 1
                            v_res = MULTVECtable(v_n, lo_EBSD.LesMatSyms(indp - 1), hexa_indice)
                            ' Renormalises after applying the operator. A zero-length result drops
                            ' that operator from the line entirely, so lines can carry different
                            ' numbers of entries.
                            norm_n = CSng(Math.Sqrt(v_res(0) * v_res(0) + v_res(1) * v_res(1) + v_res(2) * v_res(2)))
                            If norm_n > 0.0F Then
                                v_res(0) = v_res(0) / norm_n
                                v_res(1) = v_res(1) / norm_n
                                v_res(2) = v_res(2) / norm_n


                                For indX = 0 To 2
                                    vres_inframe(indX) = v_res(0) * Mat(indX, 0) + v_res(1) * Mat(indX, 1) + v_res(2) * Mat(indX, 2)
                                Next


                                Dim r0 As Single = CSng(Math.Atan2(CDbl(vres_inframe(0)), CDbl(vres_inframe(1))))

                                Dim z0 As Single = (1 - r0) / 2
                                Dim x0 As Single = 0.0F
                                Dim y0 As Single = (r0 + 1) / 2
                                x0 = CSng(cadre / 2 * Math.Cos(CDbl(r0)))
                                y0 = CSng(cadre / 2 * Math.Sin(CDbl(r0)))
                                ' Each entry here is the rounded indices followed by the angle,
                                ' e.g. "[ 1 1 0 ] -90 ", or followed by 0 for an unindexed pixel.
                                If lo_EBSD.Phase(i, j) > 0 Then
                                    ' Scaling the unit vector by the length of the typed indices
                                    ' restores their magnitude. For (1,1,0), 0.707 × 1.414 = 1, so
                                    ' CInt yields [ 1 1 0 ]; CInt rounds to the nearest integer,
                                    ' with halves going to even.
                                    Dim leh_equiv As Single = CSng(Math.Sqrt(NUD_Tr_h.Value * NUD_Tr_h.Value + NUD_Tr_k.Value * NUD_Tr_k.Value + NUD_Tr_l.Value * NUD_Tr_l.Value))
                                    stringdesindicesetfamille = "[ " & CInt((v_res(0) * leh_equiv)).ToString & " " & CInt((v_res(1) * leh_equiv)).ToString & " " & CInt((v_res(2) * leh_equiv)).ToString & " ]"
                                    anglesenstring &= stringdesindicesetfamille & " " & Math.Round((-r0 * 180 / Math.PI), 2).ToString & " "
                                Else
                                    Dim leh_equiv As Single = CSng(Math.Sqrt(NUD_Tr_h.Value * NUD_Tr_h.Value + NUD_Tr_k.Value * NUD_Tr_k.Value + NUD_Tr_l.Value * NUD_Tr_l.Value))
                                    stringdesindicesetfamille = "[ " & CInt((v_res(0) * leh_equiv)).ToString & " " & CInt((v_res(1) * leh_equiv)).ToString & " " & CInt((v_res(2) * leh_equiv)).ToString & " ]"
                                    anglesenstring &= stringdesindicesetfamille & " 0 "
                                End If

                            End If
                        Next


                    End If
                    ' Two spaces separate the Euler angles from the trace entries. ToString with
                    ' no format uses the current culture, so the decimal separator follows the
                    ' machine's settings.
                    myStream.WriteLine(i.ToString + " " + j.ToString + " " + lo_EBSD.Phase(i, j).ToString + " " + lo_EBSD.Phi1(i, j).ToString + " " + lo_EBSD.Phi0(i, j).ToString + " " + lo_EBSD.Phi2(i, j).ToString + "  " + anglesenstring)
                Next
            Next
            fin_PGB()

            ' Closing flushes the buffered lines to disk before the message is shown.
            myStream.Close()
            myresult = New MessageBox("The file TORVATRO_OUT_Plane_traces.out has been created in your working directory", False, False, "succes").ShowDialog
            ' Whatever the dialog returns, the handler ends here.
            If myresult <> DialogResult.Yes AndAlso myresult <> DialogResult.No Then Exit Sub

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Renders every map in listmap to a bitmap, exports them all as one PowerPoint file at the
    ''' chosen path, then disposes the bitmaps. Cancelling the dialog does nothing.
    ''' </summary>
    Private Sub AddAllMapsToPowerpointToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddAllMapsToPowerpointToolStripMenuItem.Click
        Using saveFileDialog As New SaveFileDialog()
            saveFileDialog.Filter = "PowerPoint File (*.pptx)|*.pptx"
            saveFileDialog.Title = "Save PowerPoint File"
            saveFileDialog.DefaultExt = "pptx"
            ' The default name is the loaded file's base name followed directly by a
            ' yyyyMMdd_HHmmss stamp: eight date digits, an underscore and six time digits.
            saveFileDialog.FileName = H5TORVATRO_File_Info.filename_sans_ext & Date.Now.ToString("yyyyMMdd_HHmmss") & ".pptx"

            ' If the user selects a file
            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                Dim bitmapList As New List(Of Bitmap)()

                For i = 0 To listmap.Count - 1
                    ' currentmap is a shared field, set here as well as passed in; after the loop
                    ' it points at the last map.
                    currentmap = listmap(i)
                    ' Here the second flag is True and the third is fixed at False, whereas the
                    ' PNG export passes False and the dark-background box for those two.
                    bitmapList.Add(savemapasclipboard2(currentmap, True, False, CB_Map_Only.Checked, False))
                Next
                To_powerpoint.ExportBitmapsToPowerPoint(bitmapList, saveFileDialog.FileName)
                ' Bitmaps are disposed only after the export call returns, because that call
                ' receives the whole list at once.
                For Each bmp In bitmapList
                    bmp.Dispose()
                Next

                Dim myresult = New MessageBox("The file: " & saveFileDialog.FileName & " has been saved in your working directory.", True, True, "succes").ShowDialog
                ' Yes and No both end the handler, so the dialog result does not change what
                ' happens.
                If myresult = DialogResult.Yes Then Exit Sub
                If myresult = DialogResult.No Then Exit Sub
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Saves each map as nommap.png in the working directory, overwriting files of the same name.
    ''' The first failure shows its error and stops, leaving earlier images saved and later ones
    ''' unwritten.
    ''' </summary>
    Private Sub SaveAllMapsToImage_Click(sender As Object, e As EventArgs) Handles SaveAllMapsToImage.Click
        Try
            For i = 0 To listmap.Count - 1
                currentmap = listmap(i)


                ' Using disposes each bitmap right after it is saved, so only one rendered image
                ' is held at a time.
                Using bmp = savemapasclipboard2(currentmap, False, CB_dark_background.Checked, CB_Map_Only.Checked, False)
                    bmp.Save(DirName_TORVATRO & "\" & currentmap.nommap & ".png", ImageFormat.Png)
                End Using

            Next
        Catch ex As Exception
            ' currentmap is assigned before rendering, so the message names the map that failed
            ' whether the render or the save threw.
            Dim errresult = New MessageBox("The image " & currentmap.nommap & " could not be saved: " & ex.Message, False, False, "info").ShowDialog
            Exit Sub
        End Try

        Dim myresult = New MessageBox("All the images are located in your working directory.", False, False, "succes").ShowDialog
        If myresult <> DialogResult.Yes AndAlso myresult <> DialogResult.No Then Exit Sub
    End Sub

#Region "EBSD_visu_IPF"

    ''' <summary>
    ''' Maps a background ("WHITE" or "BLACK") and a point-group symbol to a colour-key PNG under
    ''' mypath, with several point groups sharing one image and BLACK choosing the _B variant. Any
    ''' other background, an unlisted symbol, or a laconv other than 1 or 2 for the hexagonal groups
    ''' leaves the result Nothing. Example: ("BLACK", "mmm", 0) returns mypath &amp;
    ''' "\TORVATRO_IPF_COLORCODE_222_mm2_mmm_B.png".
    ''' </summary>
    Public Function select_IPF_colorcode_file(lefond As String, le_group_ponct_2 As String, laconv As Integer) As String

        Select Case le_group_ponct_2
            Case "1", "m"
                If lefond = "WHITE" Then
                    select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_1_m.png"
                End If
                If lefond = "BLACK" Then
                    select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_1_m_B.png"
                End If

            Case "-1", "2", "2/m"
                If lefond = "WHITE" Then
                    select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_-1_2_2sm.png"
                End If
                If lefond = "BLACK" Then
                    select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_-1_2_2sm_B.png"
                End If

            Case "222", "mm2", "mmm"
                If lefond = "WHITE" Then
                    select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_222_mm2_mmm.png"
                End If
                If lefond = "BLACK" Then
                    select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_222_mm2_mmm_B.png"
                End If

            Case "4", "-4", "4/m"
                If lefond = "WHITE" Then
                    select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_4_-4_4sm.png"
                End If
                If lefond = "BLACK" Then
                    select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_4_-4_4sm_B.png"
                End If
            Case "422", "4mm", "-42m", "4/mmm"
                If lefond = "WHITE" Then
                    select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_422_4mm_-42m_4smmm.png"
                End If
                If lefond = "BLACK" Then
                    select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_422_4mm_-42m_4smmm_B.png"
                End If

            Case "3", "-6"
                If lefond = "WHITE" Then
                    select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_3_-6.png"
                End If
                If lefond = "BLACK" Then
                    select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_3_-6_B.png"
                End If

            Case "-3", "6", "6/m"
                If lefond = "WHITE" Then
                    select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_-3_6_6sm.png"
                End If
                If lefond = "BLACK" Then
                    select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_-3_6_6sm_B.png"
                End If

            Case "32", "3m", "-6m2"
                If lefond = "WHITE" Then
                    select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_32_3m_-6m2.png"
                End If
                If lefond = "BLACK" Then
                    select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_32_3m_-6m2_B.png"
                End If

            Case "-3m", "622", "6mm", "6/mmm"
                ' Only this case reads laconv: 2 selects the conv1 image and 1 selects the conv2
                ' image.
                If laconv = 2 Then
                    If lefond = "WHITE" Then
                        select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_-3m_622_6mm_6smmm_conv1.png"
                    End If
                    If lefond = "BLACK" Then
                        select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_-3m_622_6mm_6smmm_conv1_B.png"
                    End If
                End If
                If laconv = 1 Then
                    If lefond = "WHITE" Then
                        select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_-3m_622_6mm_6smmm_conv2.png"
                    End If
                    If lefond = "BLACK" Then
                        select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_-3m_622_6mm_6smmm_conv2_B.png"
                    End If
                End If

            Case "23", "m3"
                If lefond = "WHITE" Then
                    select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_23_m3.png"
                End If
                If lefond = "BLACK" Then
                    select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_23_m3_B.png"
                End If

            Case "432", "-43m", "m3m"
                If lefond = "WHITE" Then
                    select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_432_-43m_m3m.png"
                End If

                If lefond = "BLACK" Then
                    select_IPF_colorcode_file = mypath & "\TORVATRO_IPF_COLORCODE_432_-43m_m3m_B.png"
                End If

        End Select
    End Function
#End Region

#Region "EBSD Binning"


    ''' <summary>
    ''' Shows a not-ready notice; both outcomes of the dialog check end the handler.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Btn_EBSD_Filtre.Click
        Dim myresult = New MessageBox("This function is not yet ready, sorry", False, False, "info").ShowDialog
        If myresult <> DialogResult.Yes AndAlso myresult <> DialogResult.No Then Exit Sub

    End Sub


#End Region

    Private Sub btn_EBSD_binning_map_Click(sender As Object, e As EventArgs) Handles btn_EBSD_binning_map.Click

    End Sub

End Class
