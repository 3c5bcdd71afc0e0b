' Handles the GND and IPF option controls of the EBSD form. Every GND check box and numeric input
' leads to val_gnd_min_max, which recomputes four shared bound fields from a reference step and an
' optional Burgers-vector value. Each handler then writes those fields into the bound text boxes
' in "0.00e0" form. The IPF part builds the IPF map from the phase and axis inputs and redraws it.
' It then loads a colour-key image and fills a phase tree, and clicking a node records the phase
' that the clipboard copy reads later.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Statistics.Distributions
Imports System.Drawing.Bitmap
Imports Accord.Video.FFMPEG
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Rebar
Imports PureHDF
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports System.Runtime.InteropServices
Imports System.IO
Imports Accord.Math.ComplexExtensions
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Zero-based index of the phase last clicked in TreeView_ipf; it stays 0 until a node is
    ''' clicked.
    ''' </summary>
    Dim TreeView_ipf_selected_phase As Integer

    ''' <summary>
    ''' Bounds written by val_gnd_min_max and read by the handlers below; "0.00e0" shows 0.0017453
    ''' as 1.75e-3.
    ''' </summary>
    Public val_nud_aij_min As Single
    Public val_nud_aij_max As Single
    Public val_nud_nor_min As Single
    Public val_nud_nor_max As Single
    Private Sub CB_GND_refstep_CheckedChanged(sender As Object, e As EventArgs) Handles CB_GND_refstep.CheckedChanged

        If CB_GND_refstep.Checked = True Then
            NUD_refstep.Enabled = True
        Else
            NUD_refstep.Enabled = False
        End If

        ' Recomputed here because the step source has just switched between NUD_refstep and the
        ' map's stepX.
        val_gnd_min_max()

        TB_gnd_aij_min.Text = val_nud_aij_min.ToString("0.00e0")
        TB_gnd_aij_max.Text = val_nud_aij_max.ToString("0.00e0")
        TB_gnd_nor_min.Text = val_nud_nor_min.ToString("0.00e0")
        TB_gnd_nor_max.Text = val_nud_nor_max.ToString("0.00e0")

        TB_WBV_min.Text = val_nud_nor_min.ToString("0.00e0")
        TB_WBV_max.Text = val_nud_nor_max.ToString("0.00e0")
        ' Here the plotted minimum equals the lower bound, while the numeric-box and CB_Use_Step
        ' handlers write twice the lower bound.
        TB_min_WBV_to_be_plotted.Text = (1 * val_nud_nor_min).ToString("0.00e0")

    End Sub

    Private Sub CB_DCL_refstep_CheckedChanged(sender As Object, e As EventArgs) Handles CB_DCL_refstep.CheckedChanged

        If CB_DCL_refstep.Checked = True Then
            NUD_refstepDCL.Enabled = True
        Else
            NUD_refstepDCL.Enabled = False
        End If

    End Sub


    Private Sub CB_Burgers_vector_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Burgers_vector.CheckedChanged

        ' Burgers-vector and step scaling exclude each other. Unchecking CB_Use_Step fires that
        ' box's handler, which recomputes once, and this handler then recomputes again with the
        ' final state.
        If CB_Burgers_vector.Checked = True Then
            If CB_Use_Step.Checked = True Then
                CB_Use_Step.Checked = False
            End If
            NUD_Burgers_vector.Enabled = True
        Else
            NUD_Burgers_vector.Enabled = False
        End If

        val_gnd_min_max()

        TB_gnd_aij_min.Text = val_nud_aij_min.ToString("0.00e0")
        TB_gnd_aij_max.Text = val_nud_aij_max.ToString("0.00e0")
        TB_gnd_nor_min.Text = val_nud_nor_min.ToString("0.00e0")
        TB_gnd_nor_max.Text = val_nud_nor_max.ToString("0.00e0")

        TB_WBV_min.Text = val_nud_nor_min.ToString("0.00e0")
        TB_WBV_max.Text = val_nud_nor_max.ToString("0.00e0")
        TB_min_WBV_to_be_plotted.Text = (1 * val_nud_nor_min).ToString("0.00e0")

    End Sub

    Private Sub NUD_refstep_ValueChanged(sender As Object, e As EventArgs) Handles NUD_refstep.ValueChanged

        val_gnd_min_max()

        TB_gnd_aij_min.Text = val_nud_aij_min.ToString("0.00e0")
        TB_gnd_aij_max.Text = val_nud_aij_max.ToString("0.00e0")
        TB_gnd_nor_min.Text = val_nud_nor_min.ToString("0.00e0")
        TB_gnd_nor_max.Text = val_nud_nor_max.ToString("0.00e0")

        TB_WBV_min.Text = val_nud_nor_min.ToString("0.00e0")
        TB_WBV_max.Text = val_nud_nor_max.ToString("0.00e0")
        ' Twice the lower bound: with a step of 0.5 the lower bound is 1.75e-3, so this box shows
        ' 3.49e-3.
        TB_min_WBV_to_be_plotted.Text = (2 * val_nud_nor_min).ToString("0.00e0")

    End Sub

    Private Sub NUD_Burgers_vector_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Burgers_vector.ValueChanged

        val_gnd_min_max()

        TB_gnd_aij_min.Text = val_nud_aij_min.ToString("0.00e0")
        TB_gnd_aij_max.Text = val_nud_aij_max.ToString("0.00e0")
        TB_gnd_nor_min.Text = val_nud_nor_min.ToString("0.00e0")
        TB_gnd_nor_max.Text = val_nud_nor_max.ToString("0.00e0")

        TB_WBV_min.Text = val_nud_nor_min.ToString("0.00e0")
        TB_WBV_max.Text = val_nud_nor_max.ToString("0.00e0")
        TB_min_WBV_to_be_plotted.Text = (2 * val_nud_nor_min).ToString("0.00e0")

    End Sub

    ''' <summary>
    ''' Builds the four bounds in layers: a base set divided by the step, then full replacement by
    ''' the Burgers or step-squared set, then a log-scale adjustment. Any exception is swallowed,
    ''' and the fields keep their previous values.
    ''' </summary>
    Sub val_gnd_min_max()
        Try
            Dim refstep As Single
            ' The step comes from NUD_refstep only when CB_GND_refstep is checked; otherwise it
            ' comes from the loaded map's stepX.
            If CB_GND_refstep.Checked = True Then
                refstep = NUD_refstep.Value
            Else
                refstep = lo_EBSD.stepX
            End If

            ' The step is scaled by 1e-6 and used only by the two replacement sets below, not by
            ' the base set.
            Dim refstep_meter As Single = 1 * 10 ^ (-6) * refstep
            ' Base set: with a step of 0.5, the aij bounds are ±0.1047 and the nor bounds are
            ' 0.001745 and 0.1047.
            val_nud_aij_min = -0.05235987755982988 / refstep
            val_nud_aij_max = 0.05235987755982988 / refstep
            val_nud_nor_min = 0.0008726646259971648 / refstep
            val_nud_nor_max = 0.05235987755982988 / refstep

            If CB_Burgers_vector.Checked = True Then
                ' The Burgers value is scaled by 1e-10, and both it and the scaled step divide the
                ' same constants.
                val_nud_aij_min = -0.05235987755982988 / (NUD_Burgers_vector.Value * 1.0E-10) / refstep_meter
                val_nud_aij_max = 0.05235987755982988 / (NUD_Burgers_vector.Value * 1.0E-10) / refstep_meter
                val_nud_nor_min = 0.0008726646259971648 / (NUD_Burgers_vector.Value * 1.0E-10) / refstep_meter
                val_nud_nor_max = 0.05235987755982988 / (NUD_Burgers_vector.Value * 1.0E-10) / refstep_meter
            End If

            ' This block runs last, so it would win if both boxes were checked; the two handlers
            ' prevent that.
            If CB_Use_Step.Checked = True Then
                val_nud_aij_min = -0.05235987755982988 / refstep_meter / refstep_meter
                val_nud_aij_max = 0.05235987755982988 / refstep_meter / refstep_meter
                val_nud_nor_min = 0.0008726646259971648 / refstep_meter / refstep_meter
                val_nud_nor_max = 0.05235987755982988 / refstep_meter / refstep_meter
            End If

            ' A log scale cannot take a negative or zero minimum, so only aij_min is replaced by a
            ' small positive value. For example, -0.1047 becomes |-0.1047/3*0.05| ≈ 0.001745.
            If CB_GND_Log_Scale.Checked = True Then
                val_nud_aij_min = Math.Abs(val_nud_aij_min / 3 * 0.05)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Splits val_nud into a mantissa written to lenud and a superscript power-of-ten label. The
    ''' power is built character by character from the exponent's digits and sign.
    ''' </summary>
    Sub NUD_scientifique(ByRef lenud As System.Windows.Forms.NumericUpDown, ByRef lelabel As System.Windows.Forms.Label, val_nud As Single)

        Dim val_nud_sup As String
        Dim nud_pw10 As String = ""

        If val_nud <> 0 Then

            ' Int floors toward negative infinity. For 0.0042, Log10 gives -2.377 and Int gives
            ' -3, so the label reads x10⁻³ and the box gets 4.2. For 1234, the exponent is 3 and
            ' the box gets 1.234.
            val_nud_sup = Int(Math.Log10(Math.Abs(val_nud))).ToString()
            For Each val As Char In val_nud_sup
                Select Case val
                    Case "0" : nud_pw10 &= _0_sup
                    Case "1" : nud_pw10 &= _1_sup
                    Case "2" : nud_pw10 &= _2_sup
                    Case "3" : nud_pw10 &= _3_sup
                    Case "4" : nud_pw10 &= _4_sup
                    Case "5" : nud_pw10 &= _5_sup
                    Case "6" : nud_pw10 &= _6_sup
                    Case "7" : nud_pw10 &= _7_sup
                    Case "8" : nud_pw10 &= _8_sup
                    Case "9" : nud_pw10 &= _9_sup
                    Case "-" : nud_pw10 &= _minus_sup
                    Case "+" : nud_pw10 &= _plus_sup

                End Select
            Next
        End If

        ' Only a zero value leaves nud_pw10 empty. The label then shows x10⁰ and the numeric box
        ' is left unchanged.
        If nud_pw10 <> "" Then
            lelabel.Text = "x10" & nud_pw10

            Dim plusmoins As String = "1e" & val_nud_sup
            ' The divisor is parsed from text such as "1e-3", so it is exactly the power of ten
            ' used in the label.
            lenud.Value = CSng(val_nud) / CSng(plusmoins)
        Else
            lelabel.Text = "x10" & _0_sup
        End If

    End Sub

    ''' <summary>
    ''' Both threshold inputs follow the check box.
    ''' </summary>
    Private Sub CB_GND_Below_CheckedChanged(sender As Object, e As EventArgs) Handles CB_GND_Below.CheckedChanged
        If CB_GND_Below.Checked = True Then
            NUD_below.Enabled = True
            NUD_belowval.Enabled = True
        Else
            NUD_below.Enabled = False
            NUD_belowval.Enabled = False
        End If
    End Sub

    Private Sub CB_Use_Step_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Use_Step.CheckedChanged

        If CB_Use_Step.Checked = True Then
            If CB_Burgers_vector.Checked = True Then
                CB_Burgers_vector.Checked = False
            End If
        End If

        val_gnd_min_max()

        TB_gnd_aij_min.Text = val_nud_aij_min.ToString("0.00e0")
        TB_gnd_aij_max.Text = val_nud_aij_max.ToString("0.00e0")
        TB_gnd_nor_min.Text = val_nud_nor_min.ToString("0.00e0")
        TB_gnd_nor_max.Text = val_nud_nor_max.ToString("0.00e0")

        TB_WBV_min.Text = val_nud_nor_min.ToString("0.00e0")
        TB_WBV_max.Text = val_nud_nor_max.ToString("0.00e0")
        TB_min_WBV_to_be_plotted.Text = (2 * val_nud_nor_min).ToString("0.00e0")

    End Sub


    ''' <summary>
    ''' The map is computed and redrawn before the colour key and phase tree are rebuilt, so the key
    ''' matches the phase just used.
    ''' </summary>
    Private Sub btn_IPF_Click(sender As Object, e As EventArgs) Handles btn_IPF.Click
        lo_EBSD.IPF_EBSD(NUD_IPF_1.Value, NUD_IPF_2.Value, NUD_IPF_3.Value, IPF_NUDPhase.Value, True)
        CreateMyListView()

        currentmap = map_IPF
        redraw(currentmap)
        affectemap(map_IPF)

        Panel_IPF_Color_Codes.Visible = True
        init_ipf_color_code()

    End Sub

    ''' <summary>
    ''' Copies the colour-key image for the phase chosen in the tree onto the clipboard. The bkg
    ''' argument selects the key variant, and any failure only shows a message box.
    ''' </summary>
    Private Sub copie_colorcode_to_clipboard(bkg As String)
        Try
            Dim fileName As String
            Dim den_phase As Integer = TreeView_ipf_selected_phase
            Dim reper As Integer
            ' If neither axis button is checked, reper stays 0 and is still passed on.
            If RB_x_in_a.Checked = True Then
                reper = 1
            End If
            If RB_y_in_a.Checked = True Then
                reper = 2
            End If


            fileName = select_IPF_colorcode_file(bkg, lo_EBSD.les_phases(den_phase).Groupe_Ponc2, reper)

            ' The canvas is 1.5 times the key image. A 200x150 key gives a 300x225 bitmap.
            Dim width As Integer = Image.FromFile(fileName).Width * 1.5
            Dim height As Integer = Image.FromFile(fileName).Height * 1.5
            Dim bm As New Bitmap(width, height, Imaging.PixelFormat.Format32bppArgb)
            Dim gr As Graphics = Graphics.FromImage(bm)

            ' The white fill stays visible as a margin on the right and bottom, because the image
            ' is drawn unscaled at the origin.
            gr.FillRectangle(New SolidBrush(Color.FromArgb(255, 255, 255, 255)), 0, 0, bm.Width, bm.Height)

            gr.DrawImage(Image.FromFile(fileName), New Point(0, 0))

            Clipboard.SetImage(bm)
        Catch ex As Exception
            MsgBox("ben")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the black-background colour key for the phase in IPF_NUDPhase and rebuilds the phase
    ''' tree. It is called after each IPF computation.
    ''' </summary>
    Private Sub init_ipf_color_code()

        ' IPF_NUDPhase counts from 1, so it is reduced by 1 to index les_phases, unlike the
        ' zero-based tree index.
        Dim lephase As Integer = IPF_NUDPhase.Value
        Dim reper As Integer
        If RB_x_in_a.Checked = True Then
            reper = 1
        End If
        If RB_y_in_a.Checked = True Then
            reper = 2
        End If

        Dim fileName As String
        fileName = select_IPF_colorcode_file("BLACK", lo_EBSD.les_phases(lephase - 1).Groupe_Ponc2, reper)

        ' The image library opens the file itself, so the path is written as the system writes it.
        PB_ipfcolorcode.BackgroundImage = Image.FromFile(fileName.Replace("\"c, IO.Path.DirectorySeparatorChar))

        ' There is one root node holding the phase count, with one child per phase in les_phases
        ' order. Child positions therefore match phase indices.
        TreeView_ipf.Nodes.Clear()
        TreeView_ipf.Nodes.Add("Nb. Phases: " + lo_EBSD.Nbphase.ToString)

        Dim parentNode As System.Windows.Forms.TreeNode
        parentNode = TreeView_ipf.Nodes(0)
        For i = 0 To lo_EBSD.Nbphase - 1
            parentNode.Nodes.Add(lo_EBSD.les_phases(i).Nom)
        Next i
        TreeView_ipf.ExpandAll()

    End Sub

    Private Sub btn_open_dir_ipf_Click(sender As Object, e As EventArgs) Handles btn_open_dir_ipf.Click
        Try
            ' Explorer opens at mypath; any failure to start it only shows a message.
            System.Diagnostics.Process.Start("explorer.exe", mypath)
        Catch ex As Exception
            MsgBox("I could not open the directory myself, sorry", MsgBoxStyle.YesNo, "A T E X - Info")
        End Try
    End Sub


    Private Sub TreeView_ipf_NodeMouseClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView_ipf.NodeMouseClick
        Dim vnum_phase As Integer
        ' Node.Index is the position within the parent's collection. A child gives its phase
        ' index, and the root node also gives 0, which selects the first phase.
        vnum_phase = e.Node.Index
        TreeView_ipf_selected_phase = vnum_phase


        Dim fileName As String
        Dim reper As Integer
        If RB_x_in_a.Checked = True Then
            reper = 1
        End If
        If RB_y_in_a.Checked = True Then
            reper = 2
        End If

        fileName = select_IPF_colorcode_file("BLACK", lo_EBSD.les_phases(vnum_phase).Groupe_Ponc2, reper)

        ' The key image is swapped immediately; the stored index is used later for copying.
        PB_ipfcolorcode.BackgroundImage = Image.FromFile(fileName)

    End Sub

End Class
