' Sets up the instant-plot form and its tree of plottable quantities, and saves the displayed
' chart to a PNG file. On load the form raises EBSD_Interface.igraph, which closing lowers again.
' It resets the trim bounds to the whole pixel grid of lo_EBSD and builds the tree through
' treeviewrefresh before checking the node for currentmap. The rebuilt tree has three top-level
' groups at fixed indexes 0, 1 and 2: pixels, grains, and one child per entry of listmap. The
' check-saving and check-restoring code depends on those indexes.
Partial Public Class instantplot
    Inherits System.Windows.Forms.Form

    Private Sub instantplot_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        EBSD_Interface.igraph = True
        ComboBoxColoringinstantplot.SelectedItem = ComboBoxColoringinstantplot.Items.Item(0)
        ' Maxima are set before the values because a NumericUpDown rejects a value above its
        ' Maximum. The defaults select the full map, so a 200 x 150 grid gives X 1..200 and Y
        ' 1..150.
        NUD_trim_X1_CC.Maximum = lo_EBSD.NbpixX
        NUD_trim_Y1_CC.Maximum = lo_EBSD.NbpixY
        NUD_trim_X2_CC.Maximum = lo_EBSD.NbpixX
        NUD_trim_Y2_CC.Maximum = lo_EBSD.NbpixY
        NUD_trim_X1_CC.Value = 1
        NUD_trim_Y1_CC.Value = 1
        NUD_trim_X2_CC.Value = lo_EBSD.NbpixX
        NUD_trim_Y2_CC.Value = lo_EBSD.NbpixY
        NUD_trim_X1_CC.Enabled = False
        NUD_trim_Y1_CC.Enabled = False
        NUD_trim_X2_CC.Enabled = False
        NUD_trim_Y2_CC.Enabled = False
        btn_plothisto.Enabled = False
        CartesianChart_instantplot.Visible = False
        NUDPhase.Maximum = lo_EBSD.Nbphase
        treeviewrefresh()
        ' Nodes(2) is the plotted-maps group. The current map is pre-checked by title, so every
        ' map sharing that title gets checked.
        For Each dd In TreeView_instant_plot.Nodes(2).Nodes
            If dd.Text = currentmap.titre Then
                dd.checked = True
            End If
        Next

    End Sub
    ''' <summary>
    ''' Rebuilds the same layout as treeviewrefresh, but every check mark is lost.
    ''' </summary>
    Sub treeviewrefresh_old()
        TreeView_instant_plot.Nodes.Clear()
        TreeView_instant_plot.Nodes.Add("On Pixels")
        With TreeView_instant_plot.Nodes(0)
            .Nodes.Add("Disorientation From Initial point")
            .Nodes.Add("Disorientation Point to Point")
        End With
        TreeView_instant_plot.Nodes.Add("On Grains")
        With TreeView_instant_plot.Nodes(1)
            .Nodes.Add("Size")
            .Nodes.Add("Number of Neighbors")
        End With
        TreeView_instant_plot.Nodes.Add("On Plotted Maps")
        With TreeView_instant_plot.Nodes(2)
            For Each mp In listmap
                .Nodes.Add(mp.titre)
            Next
        End With

        TreeView_instant_plot.ExpandAll()
    End Sub
    Sub treeviewrefresh()
        ' checked holds the text of each checked child at that child's position across the three
        ' groups in order. Unchecked slots stay Nothing, which never equals a non-empty node text.
        Dim checked() As String
        Dim nbchecked As Integer
        Try
            ' When the tree does not yet have three groups, indexing throws here and the exception
            ' is swallowed. checked then stays Nothing and the restore pass fails on its first
            ' access, so nothing is re-checked.
            ReDim checked(TreeView_instant_plot.Nodes(0).Nodes.Count + TreeView_instant_plot.Nodes(1).Nodes.Count + TreeView_instant_plot.Nodes(2).Nodes.Count - 1)
            ' nbchecked is advanced before each store, so after the loops it is the last index; 2
            ' + 2 + 3 maps gives 6.
            nbchecked = -1
            For Each dd In TreeView_instant_plot.Nodes(0).Nodes
                nbchecked += 1
                If dd.checked Then checked(nbchecked) = dd.text
            Next
            For Each dd In TreeView_instant_plot.Nodes(1).Nodes
                nbchecked += 1
                If dd.checked Then checked(nbchecked) = dd.text
            Next
            For Each dd In TreeView_instant_plot.Nodes(2).Nodes
                nbchecked += 1
                If dd.checked Then checked(nbchecked) = dd.text
            Next
        Catch ex As Exception
            'do nothing
        End Try

        ' Rebuilding picks up maps added to or removed from listmap. Saved titles of removed maps
        ' find no node and are dropped.
        TreeView_instant_plot.Nodes.Clear()
        TreeView_instant_plot.Nodes.Add("On Pixels")
        With TreeView_instant_plot.Nodes(0)
            .Nodes.Add("Disorientation From Initial point")
            .Nodes.Add("Disorientation Point to Point")
        End With

        TreeView_instant_plot.Nodes.Add("On Grains")
        With TreeView_instant_plot.Nodes(1)
            .Nodes.Add("Size")
            .Nodes.Add("Number of Neighbors")
        End With

        TreeView_instant_plot.Nodes.Add("On Plotted Maps")
        With TreeView_instant_plot.Nodes(2)
            For Each mp In listmap
                .Nodes.Add(mp.titre)
            Next
        End With

        TreeView_instant_plot.ExpandAll()

        Try
            ' Checks are restored by text, not by group. A map titled "Size" would therefore also
            ' check the grain "Size" node if either was checked.
            For Each dd In TreeView_instant_plot.Nodes(0).Nodes
                For ii As Integer = 0 To nbchecked
                    If checked(ii) = dd.text Then
                        dd.checked = True
                    End If
                Next
            Next
            For Each dd In TreeView_instant_plot.Nodes(1).Nodes
                For ii As Integer = 0 To nbchecked
                    If checked(ii) = dd.text Then
                        dd.checked = True
                    End If
                Next
            Next
            For Each dd In TreeView_instant_plot.Nodes(2).Nodes
                For ii As Integer = 0 To nbchecked
                    If checked(ii) = dd.text Then
                        dd.checked = True
                    End If
                Next
            Next
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    Private Sub NUD_trim_X1_CC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_trim_X1_CC.ValueChanged

    End Sub

    Private Sub NUD_trim_X2_CC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_trim_X2_CC.ValueChanged

    End Sub

    Private Sub NUD_trim_Y1_CC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_trim_Y1_CC.ValueChanged

    End Sub

    Private Sub NUD_trim_Y2_CC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUD_trim_Y2_CC.ValueChanged

    End Sub

    Private Sub instantgraph_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Lowers the flag raised on load.
        EBSD_Interface.igraph = False
    End Sub

    Private Sub save_as_png()
        SaveFileDialog1.Filter = "Png files (*.png)|*.png"
        ' The suggested name is built from treetext, for example "Size" gives
        ' "<DirName_TORVATRO>\Size_instant.png".
        SaveFileDialog1.FileName = DirName_TORVATRO + "\" + treetext + "_instant.png"
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim saveFileName As String = IO.Path.GetFullPath(SaveFileDialog1.FileName)
            ' The white background is set, and DoEvents lets the chart repaint, before
            ' DrawToBitmap copies it. Without this the capture keeps the transparent background.
            CartesianChart_instantplot.BackColor = Color.White
            Application.DoEvents()
            ' The image takes the chart's current on-screen size in pixels, so resizing the form
            ' changes the saved image size.
            Using bmp As New Bitmap(CartesianChart_instantplot.Width, CartesianChart_instantplot.Height, Imaging.PixelFormat.Format32bppArgb)
                CartesianChart_instantplot.DrawToBitmap(bmp, New Rectangle(0, 0, CartesianChart_instantplot.Width, CartesianChart_instantplot.Height))
                bmp.Save(saveFileName)
            End Using
            ' Restoring transparency after the capture leaves the on-screen look unchanged.
            CartesianChart_instantplot.BackColor = Color.Transparent
            Application.DoEvents()
            Dim fff As System.Windows.Forms.DialogResult = New MessageBox("The graphic has been saved", False, False, "info").ShowDialog
            If fff = DialogResult.Yes Then
            ElseIf fff = DialogResult.No Then
            End If
        End If
    End Sub

    Private Sub btn_savegraphinstantplot_Click(sender As Object, e As EventArgs) Handles btn_savegraphinstantplot.Click
        save_as_png()
    End Sub


End Class
