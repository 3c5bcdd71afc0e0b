' Runs the GND and disclination map workflow on the main EBSD form. The GND calculation validates
' the scale boxes, counts the maps to be drawn so it can size the progress steps, converts the
' angle limits from degrees to radians and hands them to a gnddcl object before redrawing. The
' disclination button builds three component maps plus a per-pixel norm, swaps them into listmap
' and shows one of them. A file-open handler reads a binary .torvatro map for the layer above, but
' loads its arrays only when its grid matches lo_EBSD. The two drawing routines overlay markers on
' the picture box, using a scale taken from the background image, and dispose the Graphics they
' are given.
Imports System.IO
Imports System.Math
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting
Imports NationalInstruments.DAQmx
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Speech.Synthesis
Imports Accord.Math
Imports Accord.Statistics



Imports Accord.Imaging.Converters
Imports Accord.Video.DirectShow

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    'REQUIRED BY THE WINDOWS FORM DESIGNER

    Private Function combien_de_carte_GND_a_tracer() As Integer
        ' Each checked box adds the number of maps it will produce. In 2D, the GND norm adds 1,
        ' all components add 8 and the crystal frame adds 9, so all three give 18. In 3D nothing
        ' is counted unless the GND box is checked; that alone gives 7, and 16 with all
        ' components.
        Dim i As Integer = 0
        If CB_GND_3D.Checked = False Then
            If CB_GND_GND.Checked = True Then i += 1
            If CB_GND_all_Compo.Checked = True Then
                i += 8
            End If
            If CB_CRYSTAL_GND.Checked = True Then
                i += 9
            End If
        Else
            If CB_GND_GND.Checked = True Then
                If CB_GND_all_Compo.Checked = True Then
                    i += 9
                End If
                i += 1
                i += 6
            End If
        End If
        Return i
    End Function
    Sub calcul_GND()
        Dim AngleMaxGND, AngleMinGND As Single
        ' Or does not short-circuit, so all four boxes are tested, and any non-numeric value stops
        ' the calculation.
        If (Not IsNumeric(TB_gnd_aij_min.Text)) Or
            Not IsNumeric(TB_gnd_aij_max.Text) Or
            Not IsNumeric(TB_gnd_nor_min.Text) Or
            Not IsNumeric(TB_gnd_nor_max.Text) Then

            Dim message, title As String
            Dim defaultButton As Boolean
            Dim myMessageBox As MessageBox
            Dim myresult As DialogResult
            message = "At least one Of your custom scale values Is Not correct, please check them."
            defaultButton = False
            title = "echec"
            myMessageBox = New MessageBox(message, False, defaultButton, title)
            myresult = myMessageBox.ShowDialog()
            ' Every branch ends in Exit Sub, so the button the user picks does not change the
            ' outcome.
            Select Case myresult
                Case Windows.Forms.DialogResult.No
                Case Windows.Forms.DialogResult.Yes
                Case Else
                    Exit Sub
            End Select
            Exit Sub
        End If


        ' The total number of progress steps is the map count plus one. For example, 2D with GND
        ' and all components gives 1 + 8 + 1 = 10.
        N_Step_G = combien_de_carte_GND_a_tracer() + 1

        ' The degrees-to-radians conversion turns a limit of 15 into about 0.2618. The result is
        ' narrowed to Single.
        AngleMaxGND = (NUD_MaxAngleGND.Value * PI) / 180
        AngleMinGND = (NUD_MinAngleGND.Value * PI) / 180

        If CB_GND_3D.Checked = True Then
            ' The 3D path needs the map above, and datafilefullGND is only set by the GND file
            ' dialog's FileOk handler.
            If datafilefullGND = "" Then
                MsgBox("Please load the Above Data Map First", , "A T E X - Info")
                Exit Sub
            Else

                Dim gnddcl_obj As New gnddcl

                gnddcl_obj.plotGND3D(AngleMinGND, AngleMaxGND)
            End If
        Else
            Dim gnddcl_obj As New gnddcl
            gnddcl_obj.plotGND(AngleMinGND, AngleMaxGND, True)
        End If

        redraw_GND()

        ' The progress counters are reset after drawing, so a later run starts from zero.
        N_Step_G = 0
        I_Step_G = 0
        fin_PGB()
    End Sub
    Private Sub Btn_discli_Click(sender As Object, e As EventArgs) Handles Btn_discli.Click

        ' The box is held checked only while these maps are built and is cleared once they are
        ' shown.
        CB_DISCLI_GND.Checked = True
        Dim AngleMaxDCL, AngleMinDCL As Single
        ' This reads the displayed Text of the up-down controls, not Value, so CSng parses the
        ' text using the current culture.
        AngleMaxDCL = (CSng(NUD_MaxAngleDCL.Text) * PI) / 180
        AngleMinDCL = (CSng(NUD_MinAngleDCL.Text) * PI) / 180

        Dim gnddcl_obj As New gnddcl
        gnddcl_obj.plotGND(AngleMinDCL, AngleMaxDCL, True)

        ' Removing the previous instances first stops repeated clicks from leaving several
        ' disclination maps of each kind in listmap.
        listmap.Remove(map_dcl13)
        listmap.Remove(map_dcl23)
        listmap.Remove(map_dcl33)
        listmap.Remove(map_dclnor)

        map_dcl13 = New MAP
        map_dcl23 = New MAP
        map_dcl33 = New MAP
        map_dclnor = New MAP

        map_dcl13.unite = "µm-2"
        map_dcl23.unite = "µm-2"
        map_dcl33.unite = "µm-2"
        map_dclnor.unite = "µm-2"
        map_dcl13.titre = "13 component of Disclination Tensor"
        map_dcl23.titre = "23 component of Disclination Tensor"
        map_dcl33.titre = "33 component of Disclination Tensor"
        map_dclnor.titre = "Norm of Disclination Tensor (three components)"

        ' Each component is coloured between its own minimum and maximum, so the same colour does
        ' not mean the same value across the three maps.
        map_dcl13.plotladcl(dcl13, "DCL t13   ", colorbar_discli.name, Minifromarray1D(dcl13), Maxifromarray1D(dcl13), "Greenyellow", "compo", True)
        map_dcl23.plotladcl(dcl23, "DCL t23   ", colorbar_discli.name, Minifromarray1D(dcl23), Maxifromarray1D(dcl23), "Greenyellow", "compo", True)
        map_dcl33.plotladcl(dcl33, "DCL t33   ", colorbar_discli.name, Minifromarray1D(dcl33), Maxifromarray1D(dcl33), "Greenyellow", "compo", True)

        ' The norm is the per-pixel Euclidean length, for example 3, 4 and 0 give 5. The array is
        ' resized to nbpix so it lines up with the dcl component arrays.
        ReDim normdcl(lo_EBSD.nbpix - 1)
        For i As Integer = 0 To lo_EBSD.nbpix - 1
            normdcl(i) = Sqrt(Pow(dcl13(i), 2) + Pow(dcl23(i), 2) + Pow(dcl33(i), 2))
        Next

        map_dclnor.plotladcl(normdcl, "DCL Norm  ", colorbar_discli_norme.name, Minifromarray1D(normdcl), Maxifromarray1D(normdcl), "Greenyellow", "norme", True)

        listmap.Add(map_dcl13)
        listmap.Add(map_dcl23)
        listmap.Add(map_dcl33)
        listmap.Add(map_dclnor)

        ' The list view is rebuilt from listmap before the t33 component becomes the current map.
        CreateMyListView()
        currentmap = map_dcl33
        redraw(currentmap)
        CB_DISCLI_GND.Checked = False

        acturesult()
    End Sub
    Private Sub ToolStripBtnZoomPlus_Click(sender As Object, e As EventArgs) Handles ToolStripBtnZoomPlus.Click
        ' Because Or is used, zooming in continues while either side is under 10000. Each step
        ' scales by 1.25 and the result is converted to whole pixels, so 800 becomes 1000.
        If PictureBox1.Width < 10000 Or PictureBox1.Height < 10000 Then
            nbzoomcount += 1
            PictureBox1.Size = New Point(PictureBox1.Width * 1.25, PictureBox1.Height * 1.25)
            redraw(currentmap)
        End If
    End Sub
    Private Sub ToolStripBtnZoomMoins_Click(sender As Object, e As EventArgs) Handles ToolStripBtnZoomMoins.Click
        ' A factor of 0.8 undoes one 1.25 step, so 1000 becomes 800. Shrinking stops once neither
        ' side is larger than the panel. nbzoomcount tracks the net number of zoom steps.
        If PictureBox1.Width > Panel43.Width Or PictureBox1.Height > Panel43.Height Then
            PictureBox1.Size = New Point(PictureBox1.Width * 0.8, PictureBox1.Height * 0.8)
            nbzoomcount -= 1
            redraw(currentmap)
        End If
    End Sub
    Private Sub Btn_instantplots_Click(sender As Object, e As EventArgs) Handles Btn_instantplots.Click

        instantplot.Show()
    End Sub
    Private Sub btn_above_gnd_Click(sender As Object, e As EventArgs) Handles btn_above_gnd.Click


    End Sub
    Private Sub btn_above_dcl_Click(sender As Object, e As EventArgs) Handles btn_above_dcl.Click
        OpenFileDialogDCL.Filter = "TORVATRO file format|*.torvatro"
        OpenFileDialogDCL.ShowDialog()
    End Sub
    ''' <summary>
    ''' Checking the box enables the controls for the map above. Unchecking also disables the
    ''' disclination file controls, which checking does not re-enable.
    ''' </summary>
    Private Sub CB_GND_3D_CheckedChanged(sender As Object, e As EventArgs) Handles CB_GND_3D.CheckedChanged
        If CB_GND_3D.Checked = True Then
            btn_above_gnd.Enabled = True
            Label104.Enabled = True
            Label102.Enabled = True
            TB_stepZ.Enabled = True
        Else
            btn_above_gnd.Enabled = False
            Label104.Enabled = False
            Label102.Enabled = False
            TB_stepZ.Enabled = False
            Label103.Enabled = False
            btn_above_dcl.Enabled = False
        End If
    End Sub
    Private Sub OpenFileDialogGND_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialogGND.FileOk
        DirNameGND = Path.GetDirectoryName(OpenFileDialogGND.FileName)
        datafilefullGND = System.IO.Path.GetFullPath(OpenFileDialogGND.FileName)
        ' Mid clips to the string end, so this keeps the last three characters; for "map.torvatro" the
        ' result is "tex".
        FileExtensionGND = Mid(datafilefullGND, Len(datafilefullGND) - 2, 4)
        FileSansExtGND = Path.GetFileNameWithoutExtension(OpenFileDialogGND.FileName)

        ' The file is read in a fixed order: five header values, then six lattice values per
        ' phase, then seven full-map arrays. FileGet consumes bytes according to each variable's
        ' declared type and array size, so this order must match the writer. Finally closes file
        ' 55 even if a read throws.
        FileOpen(55, datafilefullGND, OpenMode.Binary)
        Try

        FileGet(55, NbpixXGND)
        FileGet(55, NbpixYGND)
        FileGet(55, stepXGND)
        FileGet(55, stepYGND)
        FileGet(55, NbphaseGND)
        nbpixGND = NbpixXGND * NbpixYGND

        Dim v As Single

        ' On a size or step mismatch, the per-pixel arrays are not reallocated. The header fields
        ' read above have already been overwritten.
        If Not lo_EBSD.NbpixX = NbpixXGND Or
            Not lo_EBSD.NbpixY = NbpixYGND Or
            Not lo_EBSD.stepX = stepXGND Or
            Not lo_EBSD.stepY = stepYGND Then
            MsgBox("The map sizes are different, sorry I am Not programmed For this Case", , "A T E X - Info")
        Else

            ReDim asyGND(NbphaseGND - 1)
            ReDim bsyGND(NbphaseGND - 1)
            ReDim csyGND(NbphaseGND - 1)
            ReDim alsyGND(NbphaseGND - 1)
            ReDim besyGND(NbphaseGND - 1)
            ReDim gasyGND(NbphaseGND - 1)
            ReDim LesSymsGND(NbphaseGND - 1)
            ReDim LesMatSymsGND(NbphaseGND - 1)

            Dim m As Integer
            For i = 0 To NbphaseGND - 1
                FileGet(55, v)
                asyGND(i) = v
                FileGet(55, v)
                bsyGND(i) = v
                FileGet(55, v)
                csyGND(i) = v
                FileGet(55, v)
                alsyGND(i) = v
                FileGet(55, v)
                besyGND(i) = v
                FileGet(55, v)
                gasyGND(i) = v

                ' The symmetry of each phase is found from its six lattice parameters (a, b, c and
                ' the three angles) read just above.
                LesSymsGND(i) = detectsym(asyGND(i), bsyGND(i), csyGND(i), alsyGND(i), besyGND(i), gasyGND(i))

            Next i

            ' FileGet fills a whole 2D array at once, so these ReDim sizes decide how many values
            ' each read takes.
            ReDim PhaseGND(NbpixXGND - 1, NbpixYGND - 1)
            ReDim Phi1GND(NbpixXGND - 1, NbpixYGND - 1)
            ReDim Phi0GND(NbpixXGND - 1, NbpixYGND - 1)
            ReDim Phi2GND(NbpixXGND - 1, NbpixYGND - 1)
            ReDim MADGND(NbpixXGND - 1, NbpixYGND - 1)
            ReDim BCGND(NbpixXGND - 1, NbpixYGND - 1)
            ReDim BSGND(NbpixXGND - 1, NbpixYGND - 1)
            ' m is the highest phase index found in the map. NbphaseGND drops to m when it is
            ' lower, for example 3 declared phases with a maximum index of 2 leave 2.
            FileGet(55, PhaseGND) : m = Int(Maxifromarray(PhaseGND)) : If m < NbphaseGND Then NbphaseGND = m
            FileGet(55, Phi1GND)
            FileGet(55, Phi0GND)
            FileGet(55, Phi2GND)
            FileGet(55, MADGND)
            FileGet(55, BCGND)
            FileGet(55, BSGND)
        End If

        Finally
            FileClose(55)
        End Try
    End Sub
    Private Sub btn_properties_Click(sender As Object, e As EventArgs) Handles btn_properties.Click
        properties_ebsd.Show()
    End Sub
    Private Sub btn_schmid_fam_Click(sender As Object, e As EventArgs) Handles btn_schmid_fam.Click
        Schmid_factor.Show()
    End Sub
    Private Sub btn_actu_res_Click(sender As Object, e As EventArgs) Handles btn_actu_res.Click
        acturesult()
    End Sub
    Private Sub ToolStripBtnTriple_Click(sender As Object, e As EventArgs)
    End Sub
    Public Sub drawtriplepoint(g As Graphics, ByVal pos_X As Single, ByVal pos_Y As Single, scale As Integer)
        ' The other picture-box tool modes and the grain label are switched off so that only the
        ' junction overlay is active.
        ToolStripBtnInfoGrain.Checked = False
        ToolStripMeasure.Checked = False
        ToolStripBtnSuper.Checked = False
        ToolStripBtnNeigh.Checked = False
        ToolStripBtnEllipse.Checked = False
        lblGrInfo.Visible = False
        Cursor = Cursors.Default
        ' Grain detection runs only when grain sizes have not been computed yet, with the progress
        ' bar sized to 5 steps. Junctions are computed afterwards only if itriple is still unset.
        If GrSize Is Nothing Then

            Dim Grain_Detection_obj As New Grain_Detection

            N_Step_G = 5
            I_Step_G = 0
            Grain_Detection_obj.detectgr(False, True, False, True)

            N_Step_G = 0
            I_Step_G = 0
        End If

        If itriple Is Nothing Then
            triple()
        End If

        Dim i, j As Integer
        Cursor = Cursors.WaitCursor

        ' This converts a map step into display pixels. For example, an image 1000 wide with
        ' NbpixX 200, stepX 0.5 and scale 1 gives 5 / 0.5 = 10, so one cell spans 10 × 0.5 = 5
        ' pixels and the default marker size is Min(20, 128) = 20.
        Dim scale_remontee As Single
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            scale_remontee = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
        Else
            scale_remontee = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        End If
        scale_remontee = scale_remontee / lo_EBSD.stepX * scale

        Dim triple_Size As Single = Min(scale_remontee * lo_EBSD.stepX * 4, 128)
        If RB_triple_size_custom.Checked Then
            triple_Size = NUD_triple_size.Value
        End If

        ' The output file is rewritten on each call and lists every marked cell with 3 for a
        ' triple and 4 for a quadruple junction.
        Dim file As New System.IO.StreamWriter(DirName_TORVATRO + "\TORVATRO_OUT_triple.txt")
        file.WriteLine("X   Y   triple Or quadruple: 3 or 4)")
        Dim brushQuad As New SolidBrush(Color.FromArgb(128, 255, 0, 0))
        Dim brushTriple As New SolidBrush(Color.FromArgb(128, 0, 255, 0))

        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                ' A value of 2 in itripleplot draws a half-transparent red dot and 1 draws a green
                ' one. Each dot is centred on the cell's lower-right corner, (i + 1) × cell size,
                ' shifted by pos_X and pos_Y.
                If itripleplot(i, j) = 2 Then
                    g.FillEllipse(brushQuad, i * scale_remontee * lo_EBSD.stepX - triple_Size / 2 + scale_remontee * lo_EBSD.stepX + pos_X, j * scale_remontee * lo_EBSD.stepY - triple_Size / 2 + scale_remontee * lo_EBSD.stepY + pos_Y, triple_Size, triple_Size)
                    file.WriteLine(i.ToString + "  " + j.ToString + "  " + "4")
                ElseIf itripleplot(i, j) = 1 Then
                    g.FillEllipse(brushTriple, i * scale_remontee * lo_EBSD.stepX - triple_Size / 2 + scale_remontee * lo_EBSD.stepX + pos_X, j * scale_remontee * lo_EBSD.stepY - triple_Size / 2 + scale_remontee * lo_EBSD.stepY + pos_Y, triple_Size, triple_Size)
                    file.WriteLine(i.ToString + "  " + j.ToString + "  " + "3")
                End If
            Next
        Next

        file.Close()
        brushQuad.Dispose()
        brushTriple.Dispose()
        g.Flush()
        ' The caller's Graphics is disposed here, so the caller must not draw with it afterwards.
        g.Dispose()
        Cursor = Cursors.Default
    End Sub
    Public Sub drw_completion(g As Graphics)

        Dim i, j As Integer
        Dim lapix As Integer

        redraw(currentmap)

        Dim scale_remontee As Single
        If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
            scale_remontee = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
        Else
            scale_remontee = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
        End If
        scale_remontee = scale_remontee / lo_EBSD.stepX

        ' The dot size is a fixed 12 pixels and does not change with zoom.
        Dim dotsize As Single = 12

        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1

                ' Pixels are stored row by row, so with NbpixX = 200, cell (3, 2) is index 2 × 200
                ' + 3 = 403.
                lapix = j * lo_EBSD.NbpixX + i

                ' The DB and BD flags put a dot at the cell's lower-right corner, DH at the
                ' upper-right and BG at the lower-left. The vertical offsets use stepX.
                If pasfini_DB(lapix) = 1 Then
                    g.FillEllipse(New SolidBrush(Color.FromArgb(128, 0, 255, 0)), i * scale_remontee * lo_EBSD.stepX - dotsize / 2 + scale_remontee * lo_EBSD.stepX, j * scale_remontee * lo_EBSD.stepY - dotsize / 2 + scale_remontee * lo_EBSD.stepX, dotsize, dotsize)
                End If

                If pasfini_DH(lapix) = 1 Then
                    g.FillEllipse(New SolidBrush(Color.FromArgb(128, 0, 255, 0)), i * scale_remontee * lo_EBSD.stepX - dotsize / 2 + scale_remontee * lo_EBSD.stepX, j * scale_remontee * lo_EBSD.stepY - dotsize / 2, dotsize, dotsize)
                End If

                If pasfini_BD(lapix) = 1 Then
                    g.FillEllipse(New SolidBrush(Color.FromArgb(128, 0, 255, 0)), i * scale_remontee * lo_EBSD.stepX - dotsize / 2 + scale_remontee * lo_EBSD.stepX, j * scale_remontee * lo_EBSD.stepY - dotsize / 2 + scale_remontee * lo_EBSD.stepX, dotsize, dotsize)
                End If
                If pasfini_BG(lapix) = 1 Then
                    g.FillEllipse(New SolidBrush(Color.FromArgb(128, 0, 255, 0)), i * scale_remontee * lo_EBSD.stepX - dotsize / 2, j * scale_remontee * lo_EBSD.stepY - dotsize / 2 + scale_remontee * lo_EBSD.stepX, dotsize, dotsize)
                End If
            Next
        Next
        ' As with the junction overlay, the Graphics passed in is disposed once the markers are
        ' drawn.
        g.Flush()
        g.Dispose()
    End Sub
End Class
