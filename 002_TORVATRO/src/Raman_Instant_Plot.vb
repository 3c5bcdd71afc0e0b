' Averages selected Raman maps along the rows or columns of the pixel grid, plots each profile as
' a scatter series on a LiveCharts chart, and lists each point's mean and spread in a grid that
' can be exported as text. The chart can also be exported as a PNG. The tree is filled from
' listmap_raman, and the titles of the checked entries are matched against each map's titre to
' find the data. The grid size comes from lo_RAMA (NbpixX, NbpixY) and the micrometre spacing from
' stepX and stepY. Raman_Form.igraph is set on load and cleared on close, so the main form can
' tell while this window is open. At most eight maps can be checked, matching the eight axis
' colours used when drawing.
Imports System.Drawing.Imaging
Imports System.IO
Imports Accord.Math
Imports LiveCharts
Imports LiveCharts.Wpf
Public Class Raman_Instant_Plot
    ''' <summary>
    ''' Used in the default PNG file name; CB_currentmap sets it to "currentmap", and since it is
    ''' Public a caller may also set it before showing the form.
    ''' </summary>
    Public treetext As String

    ''' <summary>
    ''' The report menu item is wired with AddHandler rather than a Handles clause, so this must
    ''' follow InitializeComponent, which creates the item.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler AddToReportToolStripMenuItem.Click, AddressOf AddToReportToolStripMenuItem_Click
    End Sub

    ''' <summary>
    ''' Marks the form as open on Raman_Form and unchecks three of its tool buttons. It then sets
    ''' the trim boxes to span the whole grid (1..NbpixX, 1..NbpixY), leaving them locked until
    ''' CB_custom_point_instant_plot is checked.
    ''' </summary>
    Private Sub Raman_Instant_Plot_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Raman_Form.igraph = True
        Raman_Form.ToolStripMeasure.Checked = False
        Raman_Form.ToolStripGlasses.Checked = False
        Raman_Form.ToolStripBtnSuper.Checked = False

        ' Assumes the colouring combo box has at least one item; Items(0) throws on an empty list.
        ComboBoxColoringinstantplot.SelectedItem = ComboBoxColoringinstantplot.Items(0)
        ' The maximum is set before the value, so assigning NbpixX or NbpixY below stays in range.
        NUD_trim_X1_CC.Maximum = lo_RAMA.NbpixX
        NUD_trim_Y1_CC.Maximum = lo_RAMA.NbpixY
        NUD_trim_X2_CC.Maximum = lo_RAMA.NbpixX
        NUD_trim_Y2_CC.Maximum = lo_RAMA.NbpixY
        NUD_trim_X1_CC.Value = 1
        NUD_trim_Y1_CC.Value = 1
        NUD_trim_X2_CC.Value = lo_RAMA.NbpixX
        NUD_trim_Y2_CC.Value = lo_RAMA.NbpixY
        NUD_trim_X1_CC.Enabled = False
        NUD_trim_Y1_CC.Enabled = False
        NUD_trim_X2_CC.Enabled = False
        NUD_trim_Y2_CC.Enabled = False
        btn_plothisto.Enabled = False
        ' The chart stays hidden until draw_full_map_integration has built series and axes for it.
        CartesianChart_instantplot.Visible = False

        ' Rebuilding first makes the root node exist before its children are scanned; checking the
        ' current map's node raises AfterCheck, which enforces the eight-curve limit.
        treeviewrefresh()
        For Each n In TreeView_instant_plot.Nodes(0).Nodes
            If n.Text = currentmap_raman.titre Then
                n.checked = True
            End If
        Next
    End Sub
    ''' <summary>
    ''' Discards all nodes, including their check marks, and rebuilds a single root with one child
    ''' per title in listmap_raman. The root text must match the literal compared in
    ''' draw_full_map_integration, or no map will be found there.
    ''' </summary>
    Sub treeviewrefresh()
        TreeView_instant_plot.Nodes.Clear()
        TreeView_instant_plot.Nodes.Add("On Plotted Maps")
        With TreeView_instant_plot.Nodes.Item(0)
            For Each cartomap In listmap_raman
                .Nodes.Add(cartomap.titre)
            Next
        End With
        TreeView_instant_plot.ExpandAll()
    End Sub
    Private Sub NUD_trim_X1_CC_ValueChanged(sender As Object, e As EventArgs) Handles NUD_trim_X1_CC.ValueChanged
    End Sub
    Private Sub NUD_trim_X2_CC_ValueChanged(sender As Object, e As EventArgs) Handles NUD_trim_X2_CC.ValueChanged

    End Sub

    Private Sub NUD_trim_Y1_CC_ValueChanged(sender As Object, e As EventArgs) Handles NUD_trim_Y1_CC.ValueChanged

    End Sub

    Private Sub NUD_trim_Y2_CC_ValueChanged(sender As Object, e As EventArgs) Handles NUD_trim_Y2_CC.ValueChanged

    End Sub

    ''' <summary>
    ''' Pairs with the Load handler, so igraph is True only while this form is open.
    ''' </summary>
    Private Sub instantgraph_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        Raman_Form.igraph = False
    End Sub

    ''' <summary>
    ''' Captures the LiveCharts control to a 32-bit ARGB bitmap. The background is made white for
    ''' the capture and then set back to transparent; the DoEvents calls let the control repaint
    ''' before DrawToBitmap runs and after the colour is restored.
    ''' </summary>
    Private Sub save_as_png()
        SaveFileDialog1.Filter = "Png files (*.png)|*.png"
        ' Default name, e.g. treetext "currentmap" gives
        ' "<DirName_TORVATRO>\currentmap_instant.png".
        SaveFileDialog1.FileName = DirName_TORVATRO & "\" & treetext & "_instant.png"
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Dim fil1 As String = Path.GetFullPath(SaveFileDialog1.FileName)


            CartesianChart_instantplot.BackColor = Color.White
            Application.DoEvents()

            Dim bmp As Bitmap = New Bitmap(CartesianChart_instantplot.Width, CartesianChart_instantplot.Height, PixelFormat.Format32bppArgb)
            CartesianChart_instantplot.DrawToBitmap(bmp, New Rectangle(0, 0, CartesianChart_instantplot.Width, CartesianChart_instantplot.Height))
            ' The file is written only after the user confirms the dialog; cancelling leaves the
            ' chart untouched.
            bmp.Save(fil1)
            bmp.Dispose()
            CartesianChart_instantplot.BackColor = Color.Transparent
            Application.DoEvents()

            Dim choix As DialogResult
            Dim messageboxtext As String = "The graphic has been saved"
            Dim texte_yes_no As Boolean = False
            Dim texte_yes_no_center As Boolean = False
            ' MessageBox here is a form built with New, not the static WinForms helper. Yes, No
            ' and any other result all end the method the same way.
            choix = (New MessageBox(messageboxtext, texte_yes_no, texte_yes_no_center, "info")).ShowDialog
            Select Case choix
                Case System.Windows.Forms.DialogResult.Yes
                    Exit Sub
                Case System.Windows.Forms.DialogResult.No
                    Exit Sub
            End Select

        End If

    End Sub

    Private Sub btn_savegraphinstantplot_Click(sender As Object, e As EventArgs) Handles btn_savegraphinstantplot.Click
        save_as_png()


    End Sub

    Private Sub TreeView1_NodeMouseClick_1(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView_instant_plot.NodeMouseClick

    End Sub

    ''' <summary>
    ''' The three labels act as a title bar. On mouse down, the cursor's offset from the form's
    ''' top-left corner is stored in leX and leY.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Label14.MouseDown, Label16.MouseDown, Label17.MouseDown
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    ''' <summary>
    ''' While the left button is held, the form is moved so the stored offset is kept. Example: form
    ''' at (100,50) and a press at (130,60) give offsets 30 and 10; dragging to (200,90) puts the
    ''' form at (170,80).
    ''' </summary>
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Label17.MouseMove, Label14.MouseMove, Label16.MouseMove
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub
    Dim newpoint As New Point

    Private leX As Integer
    Private leY As Integer
    Dim newsize As New Size

    Private leW As Integer
    Private leH As Integer
    ''' <summary>
    ''' Closes and then disposes the form; FormClosed runs during Close, so igraph is reset before
    ''' disposal.
    ''' </summary>
    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Besides enabling the integration panel, each toggle swaps which orientation button is
    ''' checked. Because RB_Integr_Hori raises CheckedChanged on both check and uncheck, the swap
    ''' leads into draw_full_map_integration, which draws only while CB_Integration is checked.
    ''' </summary>
    Private Sub CB_Integration_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Integration.CheckedChanged
        If CB_Integration.Checked = True Then

            Panel_integration.Enabled = True
        Else
            Panel_integration.Enabled = False
        End If
        If RB_Integr_Hori.Checked = True Then
            RB_Integr_vert.Checked = True

        Else

            RB_Integr_Hori.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' The width box is usable only in the RB_Integr_Larg mode.
    ''' </summary>
    Private Sub RB_Integr_Larg_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Integr_Larg.CheckedChanged
        If RB_Integr_Larg.Checked = True Then
            NUD_Integr_width.Enabled = True

        Else
            NUD_Integr_width.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Fires on both checking and unchecking, so switching to vertical also redraws through this
    ''' handler; draw_full_map_integration picks the branch from the buttons' current state.
    ''' </summary>
    Private Sub RB_Integr_Hori_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Integr_Hori.CheckedChanged
        draw_full_map_integration()


    End Sub

    ''' <summary>
    ''' Assigned just before each axis is built; each axis keeps the delegate it was given. Every
    ''' formatter assigned here is "0.00e0", so 1234.5 is shown as 1.23e3.
    ''' </summary>
    Public Property MyFormatter As Func(Of Double, String)

    Private Sub RB_Integr_vert_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Integr_vert.CheckedChanged

    End Sub

    ''' <summary>
    ''' Builds one scatter series per checked map. The horizontal branch gives one point per grid
    ''' row (index over NbpixY, mean across X); the vertical branch gives one point per column
    ''' (index over NbpixX, mean across Y). Nothing is drawn unless lo_RAMA exists and
    ''' CB_Integration is checked, but the grid is made visible in every case.
    ''' </summary>
    Sub draw_full_map_integration()


        If RB_Integr_Hori.Checked And lo_RAMA IsNot Nothing And CB_Integration.Checked Then
            CartesianChart_instantplot.Series.Clear()
            Dim membrane() As String
            Dim nbmap As Integer = 0
            ' Collects, in tree order, the titles of the checked children under the "On Plotted
            ' Maps" root, growing membrane by one slot per title; the excluded labels are never
            ' treated as map names.
            For Each n In TreeView_instant_plot.Nodes
                If n.Text = "On Plotted Maps" Then
                    For Each chil In n.Nodes
                        If chil.checked Then
                            If chil.Text <> "On Pixels" And chil.Text <> "On Grains" And chil.Text <> "On Plotted Maps" Then
                                nbmap = nbmap + 1
                                ReDim Preserve membrane(nbmap - 1)
                                membrane(nbmap - 1) = chil.Text
                            End If
                        End If
                    Next
                End If
            Next
            ' With no map checked, the series have already been cleared above, so the chart is
            ' left empty after the notice.
            If nbmap = 0 Then
                Dim hey As String = "Integration plots on vertical or horizontal can only be calculated on plotted maps" & vbCrLf & "Select at least one in the above list"
                Dim choix As DialogResult

                choix = (New MessageBox(hey, False, False, "info")).ShowDialog
                Select Case choix
                    Case System.Windows.Forms.DialogResult.Yes
                        Exit Sub
                    Case System.Windows.Forms.DialogResult.No
                        Exit Sub

                End Select
                Exit Sub
            End If
            ReDim Preserve membrane(nbmap - 1)
            Dim serie00(nbmap - 1) As LiveCharts.Wpf.ScatterSeries
            Dim arachnee(nbmap - 1) As LiveCharts.Wpf.Axis


            ' The axes are cleared before new ones are added, so AxisY indices line up with the
            ' series indices used by ScalesYAt below.
            Dim defaultformatter As Func(Of Double, String) = Function(value) value.ToString("0.00e0")
            MyFormatter = defaultformatter
            CartesianChart_instantplot.AxisX.Clear()
            CartesianChart_instantplot.AxisY.Clear()
            ' For map i, adds an empty series and an axis titled with the map's name. The axis is
            ' coloured with the i-th of eight fixed colours; indices from 8 upward get no colour,
            ' and AfterCheck keeps the count at eight or fewer.
            For iii As Integer = 0 To nbmap - 1
                serie00(iii) = New LiveCharts.Wpf.ScatterSeries With {
                    .Values = New ChartValues(Of LiveCharts.Defaults.ObservablePoint), .PointGeometry = DefaultGeometries.Circle, .StrokeThickness = 2}
                CartesianChart_instantplot.Series.Add(serie00(iii))
                serie00(iii).MaxPointShapeDiameter = 8
                arachnee(iii) = New LiveCharts.Wpf.Axis With {.LabelFormatter = MyFormatter, .FontSize = 12, .Title = membrane(iii)}
                ' Separate Y axes are used only without the shared-axis option; otherwise every
                ' series uses the single axis added after this loop.
                If CB_same_axis.Checked = False Then
                    CartesianChart_instantplot.AxisY.Add(arachnee(iii))

                End If
                Dim myBrush = ColorTranslator.FromHtml("#218EFE")
                Dim myBrush1 = ColorTranslator.FromHtml("#F34336")
                Dim myBrush2 = ColorTranslator.FromHtml("#FEC007")
                Dim myBrush3 = ColorTranslator.FromHtml("#607D8A")
                Dim myBrush4 = ColorTranslator.FromHtml("#E81E63")
                Dim myBrush5 = ColorTranslator.FromHtml("#4CAE50")
                Dim myBrush6 = ColorTranslator.FromHtml("#3F51B4")
                Dim myBrush7 = ColorTranslator.FromHtml("#CCDB39")
                If iii = 0 Then
                    arachnee(iii).Foreground = myBrush
                End If
                If iii = 1 Then
                    arachnee(iii).Foreground = myBrush1
                End If
                If iii = 2 Then
                    arachnee(iii).Foreground = myBrush2
                End If
                If iii = 3 Then
                    arachnee(iii).Foreground = myBrush3
                End If
                If iii = 4 Then
                    arachnee(iii).Foreground = myBrush4
                End If
                If iii = 5 Then
                    arachnee(iii).Foreground = myBrush5
                End If
                If iii = 6 Then
                    arachnee(iii).Foreground = myBrush6
                End If
                If iii = 7 Then
                    arachnee(iii).Foreground = myBrush7
                End If
            Next
            Dim arachneej As New LiveCharts.Wpf.Axis With {.FontSize = 16}
            Dim defaultformatterj As Func(Of Double, String) = Function(value) value.ToString("0.00e0")
            MyFormatter = defaultformatterj
            ' The abscissa is either the raw row or column index ("Points") or that index
            ' multiplied by the step size, labelled in µm.
            If RB_instantplot_abcis_point.Checked Then
                arachneej.Title = "Points"
            Else
                arachneej.Title = "µm"
            End If

            CartesianChart_instantplot.AxisX.Add(arachneej)
            CartesianChart_instantplot.Visible = True
            ' With a shared axis, one Y axis titled with the first map's name is added.
            If CB_same_axis.Checked Then
                Dim arachneej2 As New LiveCharts.Wpf.Axis With {.FontSize = 12, .Title = membrane(0)}
                Dim defaultformatterj1 As Func(Of Double, String) = Function(value) value.ToString("0.00e0")
                MyFormatter = defaultformatterj1
                CartesianChart_instantplot.AxisY.Add(arachneej2)
            End If
            Dim average_couleur1 As Single
            ' One column per map and one row per grid row; each cell holds "mean; ecartype" for
            ' that row.
            DataGridView_instantplot.ColumnCount = nbmap

            DataGridView_instantplot.RowCount = lo_RAMA.NbpixY
            For iii As Integer = 0 To nbmap - 1
                If CB_same_axis.Checked = False Then

                    ' Series i is bound to AxisY(i), which is the axis of map i because the axes
                    ' were added in the same order.
                    serie00(iii).ScalesYAt = iii
                End If
                For Each cartemap In listmap_raman
                    If cartemap.titre = membrane(iii) Then
                        ' Map data are held at the drawn scale; grid pixel (x, y) is read at (x, y) times the ratio, as in Raman_Form.
                        Dim r As Integer = CInt(cartemap.lesdonneesdelamap.GetLength(0) / lo_RAMA.NbpixX)

                        ' Sum per grid row. For a map 250 pixels wide on a 100-pixel grid,
                        ' CInt(2.5) rounds to 2, so pixel (3,5) is read at (6,10).
                        Dim average_couleurtotal(lo_RAMA.NbpixY - 1) As Single

                        ' For each grid row, sums the map values across all X into
                        ' average_couleurtotal and keeps them in valeurbix for the spread; bix
                        ' ends as the count minus one. Example: values 2, 4 and 6 give a sum of
                        ' 12, bix 2 and a mean of 4.
                        For index = 0 To lo_RAMA.NbpixY - 1


                            Dim valeurbix(lo_RAMA.NbpixX - 1) As Single
                            Dim bix As Integer = -1
                            For ii = 0 To lo_RAMA.NbpixX - 1
                                If CB_ignore_nonindex.Checked Then


                                    bix = bix + 1
                                    average_couleurtotal(index) = average_couleurtotal(index) + cartemap.lesdonneesdelamap(ii * r, index * r)
                                    valeurbix(bix) = cartemap.lesdonneesdelamap(ii * r, index * r)


                                Else
                                    bix = bix + 1
                                    average_couleurtotal(index) = average_couleurtotal(index) + cartemap.lesdonneesdelamap(ii * r, index * r)
                                    valeurbix(bix) = cartemap.lesdonneesdelamap(ii * r, index * r)


                                End If
                            Next
                            ' Trims the array to the values actually taken, leaving it empty when
                            ' bix stays -1.
                            ReDim Preserve valeurbix(bix)
                            If RB_instantplot_abcis_point.Checked Then
                                ' The count test avoids dividing by zero; a row with no values is
                                ' plotted at 0.
                                If bix + 1 > 0 Then
                                    serie00(iii).Values.Add(New LiveCharts.Defaults.ObservablePoint With {.X = index, .Y = average_couleurtotal(index) / (bix + 1)})
                                Else
                                    serie00(iii).Values.Add(New LiveCharts.Defaults.ObservablePoint With {.X = index, .Y = 0})

                                End If

                            Else
                                If bix + 1 > 0 Then
                                    ' Converts the row index to a distance, e.g. index 10 with
                                    ' stepY 0.5 gives X = 5 µm.
                                    serie00(iii).Values.Add(New LiveCharts.Defaults.ObservablePoint With {.X = index * lo_RAMA.stepY, .Y = average_couleurtotal(index) / (bix + 1)})
                                Else
                                    serie00(iii).Values.Add(New LiveCharts.Defaults.ObservablePoint With {.X = index * lo_RAMA.stepY, .Y = 0})

                                End If


                            End If


                            ' The ecartype of average1D's result over the row's values becomes the
                            ' second number in the cell.
                            Dim moy = average1D(valeurbix)
                            average_couleur1 = moy.ecartype
                            If bix + 1 > 0 Then
                                ' Numbers use the current culture's ToString, so the decimal
                                ' separator follows the system settings.
                                DataGridView_instantplot.Rows(index).Cells(iii).Value = (average_couleurtotal(index) / (bix + 1)).ToString & "; " & average_couleur1.ToString
                            Else
                                DataGridView_instantplot.Rows(index).Cells(iii).Value = 0.ToString & "; " & 0.ToString
                            End If

                        Next


                        ' The header text is also written, with spaces replaced by underscores, as
                        ' the column label in the text export.
                        DataGridView_instantplot.Columns(iii + 0).HeaderText = membrane(iii) & "; Single. Dev."
                        DataGridView_instantplot.Columns(iii + 0).Width = 120


                    End If
                Next

            Next
        End If
        ' Mirror of the horizontal branch with the axes swapped. It gives one point per grid
        ' column (index over NbpixX), with the mean taken down all Y, data read at (index*r,
        ' ii*r), distances from stepX and NbpixX grid rows.
        If RB_Integr_vert.Checked And lo_RAMA IsNot Nothing And CB_Integration.Checked Then
            CartesianChart_instantplot.Series.Clear()
            Dim membrane() As String
            Dim nbmap As Integer = 0
            For Each n In TreeView_instant_plot.Nodes
                If n.Text = "On Plotted Maps" Then
                    For Each chil In n.Nodes
                        If chil.checked Then
                            If chil.Text <> "On Pixels" And chil.Text <> "On Grains" And chil.Text <> "On Plotted Maps" Then
                                nbmap = nbmap + 1
                                ReDim Preserve membrane(nbmap - 1)
                                membrane(nbmap - 1) = chil.Text
                            End If
                        End If
                    Next
                End If
            Next
            If nbmap = 0 Then
                Dim hey As String = "Integration plots on vertical or horizontal can only be calculated on plotted maps" & vbCrLf & "Select at least one in the above list"
                Dim choix As DialogResult

                choix = (New MessageBox(hey, False, False, "info")).ShowDialog
                Select Case choix
                    Case System.Windows.Forms.DialogResult.Yes
                        Exit Sub
                    Case System.Windows.Forms.DialogResult.No
                        Exit Sub

                End Select
                Exit Sub
            End If
            ReDim Preserve membrane(nbmap - 1)
            Dim serie00(nbmap - 1) As LiveCharts.Wpf.ScatterSeries
            Dim arachnee(nbmap - 1) As LiveCharts.Wpf.Axis


            Dim defaultformatter As Func(Of Double, String) = Function(value) value.ToString("0.00e0")
            MyFormatter = defaultformatter
            CartesianChart_instantplot.AxisX.Clear()
            CartesianChart_instantplot.AxisY.Clear()
            For iii As Integer = 0 To nbmap - 1
                serie00(iii) = New LiveCharts.Wpf.ScatterSeries With {
                    .Values = New ChartValues(Of LiveCharts.Defaults.ObservablePoint), .PointGeometry = DefaultGeometries.Circle, .StrokeThickness = 2}
                CartesianChart_instantplot.Series.Add(serie00(iii))
                serie00(iii).MaxPointShapeDiameter = 8
                arachnee(iii) = New LiveCharts.Wpf.Axis With {.LabelFormatter = MyFormatter, .FontSize = 12, .Title = membrane(iii)}
                If CB_same_axis.Checked = False Then
                    CartesianChart_instantplot.AxisY.Add(arachnee(iii))

                End If
                Dim myBrush = ColorTranslator.FromHtml("#218EFE")
                Dim myBrush1 = ColorTranslator.FromHtml("#F34336")
                Dim myBrush2 = ColorTranslator.FromHtml("#FEC007")
                Dim myBrush3 = ColorTranslator.FromHtml("#607D8A")
                Dim myBrush4 = ColorTranslator.FromHtml("#E81E63")
                Dim myBrush5 = ColorTranslator.FromHtml("#4CAE50")
                Dim myBrush6 = ColorTranslator.FromHtml("#3F51B4")
                Dim myBrush7 = ColorTranslator.FromHtml("#CCDB39")
                If iii = 0 Then
                    arachnee(iii).Foreground = myBrush
                End If
                If iii = 1 Then
                    arachnee(iii).Foreground = myBrush1
                End If
                If iii = 2 Then
                    arachnee(iii).Foreground = myBrush2
                End If
                If iii = 3 Then
                    arachnee(iii).Foreground = myBrush3
                End If
                If iii = 4 Then
                    arachnee(iii).Foreground = myBrush4
                End If
                If iii = 5 Then
                    arachnee(iii).Foreground = myBrush5
                End If
                If iii = 6 Then
                    arachnee(iii).Foreground = myBrush6
                End If
                If iii = 7 Then
                    arachnee(iii).Foreground = myBrush7
                End If
            Next
            Dim arachneej As New LiveCharts.Wpf.Axis With {.FontSize = 16}
            Dim defaultformatterj As Func(Of Double, String) = Function(value) value.ToString("0.00e0")
            MyFormatter = defaultformatterj
            If RB_instantplot_abcis_point.Checked Then
                arachneej.Title = "Points"
            Else
                arachneej.Title = "µm"
            End If
            CartesianChart_instantplot.AxisX.Add(arachneej)
            CartesianChart_instantplot.Visible = True
            If CB_same_axis.Checked Then
                Dim arachneej2 As New LiveCharts.Wpf.Axis With {.FontSize = 12, .Title = membrane(0)}
                Dim defaultformatterj1 As Func(Of Double, String) = Function(value) value.ToString("0.00e0")
                MyFormatter = defaultformatterj1
                CartesianChart_instantplot.AxisY.Add(arachneej2)
            End If
            Dim average_couleur1 As Single
            DataGridView_instantplot.ColumnCount = nbmap
            ' The grid has one row per pixel column here, not per pixel row.
            DataGridView_instantplot.RowCount = lo_RAMA.NbpixX
            For iii As Integer = 0 To nbmap - 1
                If CB_same_axis.Checked = False Then

                    serie00(iii).ScalesYAt = iii
                End If
                For Each cartemap In listmap_raman
                    If cartemap.titre = membrane(iii) Then
                        ' Map data are held at the drawn scale; grid pixel (x, y) is read at (x, y) times the ratio, as in Raman_Form.
                        Dim r As Integer = CInt(cartemap.lesdonneesdelamap.GetLength(0) / lo_RAMA.NbpixX)

                        Dim average_couleurtotal(lo_RAMA.NbpixX - 1) As Single
                        ' For each column, sums the values down every row and keeps them for the
                        ' spread; for example, a column holding 1, 1 and 4 gives a mean of 2.
                        For index = 0 To lo_RAMA.NbpixX - 1
                            Dim bix As Integer = -1
                            Dim valeurbix(lo_RAMA.NbpixY - 1) As Single
                            For ii = 0 To lo_RAMA.NbpixY - 1
                                If CB_ignore_nonindex.Checked Then


                                    bix = bix + 1
                                    average_couleurtotal(index) = average_couleurtotal(index) + cartemap.lesdonneesdelamap(index * r, ii * r)
                                    valeurbix(bix) = cartemap.lesdonneesdelamap(index * r, ii * r)


                                Else
                                    bix = bix + 1
                                    average_couleurtotal(index) = average_couleurtotal(index) + cartemap.lesdonneesdelamap(index * r, ii * r)
                                    valeurbix(bix) = cartemap.lesdonneesdelamap(index * r, ii * r)


                                End If
                            Next
                            ReDim Preserve valeurbix(bix)
                            If RB_instantplot_abcis_point.Checked Then
                                If bix + 1 > 0 Then
                                    serie00(iii).Values.Add(New LiveCharts.Defaults.ObservablePoint With {.X = index, .Y = average_couleurtotal(index) / (bix + 1)})
                                Else
                                    serie00(iii).Values.Add(New LiveCharts.Defaults.ObservablePoint With {.X = index, .Y = 0})
                                End If

                            Else
                                If bix + 1 > 0 Then
                                    ' Distance along X, e.g. index 4 with stepX 0.25 gives 1 µm.
                                    serie00(iii).Values.Add(New LiveCharts.Defaults.ObservablePoint With {.X = index * lo_RAMA.stepX, .Y = average_couleurtotal(index) / (bix + 1)})
                                Else
                                    serie00(iii).Values.Add(New LiveCharts.Defaults.ObservablePoint With {.X = index * lo_RAMA.stepX, .Y = 0})
                                End If


                            End If


                            Dim moy = average1D(valeurbix)
                            average_couleur1 = moy.ecartype

                            DataGridView_instantplot.Rows(index).Cells(iii).Value = (average_couleurtotal(index) / (bix + 1)).ToString & "; " & average_couleur1.ToString
                            ' A column with no values is shown as "0; 0".
                            If bix + 1 > 0 Then
                                DataGridView_instantplot.Rows(index).Cells(iii).Value = (average_couleurtotal(index) / (bix + 1)).ToString & "; " & average_couleur1.ToString
                            Else
                                DataGridView_instantplot.Rows(index).Cells(iii).Value = 0.ToString & "; " & 0.ToString
                            End If

                        Next


                        DataGridView_instantplot.Columns(iii + 0).HeaderText = membrane(iii) & "; Single. Dev."
                        DataGridView_instantplot.Columns(iii + 0).Width = 120


                    End If
                Next
            Next
        End If
        ' Runs whether or not either branch drew, so the grid is shown even when integration is
        ' off.
        DataGridView_instantplot.Visible = True
    End Sub

    ''' <summary>
    ''' Only the checked state changes treetext; unchecking leaves the previous name in place.
    ''' </summary>
    Private Sub CB_currentmap_CheckedChanged(sender As Object, e As EventArgs) Handles CB_currentmap.CheckedChanged
        If CB_currentmap.Checked Then
            treetext = "currentmap"
        End If

    End Sub

    ''' <summary>
    ''' Choosing the circle mode turns integration off, which disables the integration panel through
    ''' CB_Integration's handler.
    ''' </summary>
    Private Sub RBtnCircle_CheckedChanged(sender As Object, e As EventArgs) Handles RBtnCircle.CheckedChanged
        If RBtnCircle.Checked Then
            CB_Integration.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Applies the four numeric boxes to the separate histogram chart, Chart_instantplot, not to
    ''' the LiveCharts control.
    ''' </summary>
    Private Sub btn_redraw_histo_Click(sender As Object, e As EventArgs) Handles btn_redraw_histo.Click
        Chart_instantplot.ChartAreas(0).AxisX.Minimum = NUD_Xmin.Value
        Chart_instantplot.ChartAreas(0).AxisX.Maximum = NUD_Xmax.Value
        Chart_instantplot.ChartAreas(0).AxisY.Minimum = NUD_Ymin.Value
        Chart_instantplot.ChartAreas(0).AxisY.Maximum = NUD_Ymax.Value

    End Sub

    Private Sub btn_reset_Click(sender As Object, e As EventArgs) Handles btn_reset.Click
    End Sub

    Private Sub SaveasPngToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveasPngToolStripMenuItem.Click
        save_as_png()

    End Sub

    ''' <summary>
    ''' Opens an external help page through the shell's default handler.
    ''' </summary>
    Private Sub btn_small_help_Click(sender As Object, e As EventArgs) Handles btn_small_help.Click
        Diagnostics.Process.Start("https://www.youtube.com/watch?v=mbqapawHqNo")
    End Sub

    ''' <summary>
    ''' Counts checked map entries across every root in tree order. The entry that pushes the count
    ''' past eight is unchecked; that is the ninth in tree order, which may not be the one just
    ''' clicked. Unchecking it raises AfterCheck again, but the recount is then at most eight, so
    ''' the handler does not recurse further.
    ''' </summary>
    Private Sub TreeView1_AfterCheck(sender As Object, e As TreeViewEventArgs) Handles TreeView_instant_plot.AfterCheck
        Dim nbpourplot As Integer = 0
        For Each n In TreeView_instant_plot.Nodes
            For Each chil In n.Nodes
                If chil.checked Then
                    If chil.Text <> "On Pixels" And chil.Text <> "On Grains" And chil.Text <> "On Plotted Maps" Then

                        nbpourplot = nbpourplot + 1
                        If nbpourplot > 8 Then
                            chil.Checked = False
                            Dim hey As String = "8 curves maximum"
                            Dim choix As DialogResult
                            choix = (New MessageBox(hey, False, False, "echec")).ShowDialog
                            Select Case choix
                                Case System.Windows.Forms.DialogResult.Yes
                                    Exit Sub
                                Case System.Windows.Forms.DialogResult.No
                                    Exit Sub
                                Case Else
                                    Exit Sub
                            End Select
                            Exit Sub
                        End If
                    End If

                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Rebuilding discards all current check marks, so maps must be reselected before redrawing.
    ''' </summary>
    Private Sub btn_refresh_list_Click(sender As Object, e As EventArgs) Handles btn_refresh_list.Click
        treeviewrefresh()

    End Sub

    ''' <summary>
    ''' Writes a header line of bracketed column headers, then one line per grid row with the cells
    ''' separated by spaces. Every line begins with a space. Each cell's own "mean; ecartype" text
    ''' keeps its "; ", so a row reads like " 4; 1.6 2; 0.8".
    ''' </summary>
    Private Sub SaveValuesInTextFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveValuesInTextFileToolStripMenuItem.Click
        SaveFileDialog1.Filter = "Text files (*.txt)|*.txt"
        SaveFileDialog1.FileName = DirName_TORVATRO & "\Instant_Graph.txt"
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Dim filepathstructurecalculated As String = Path.GetFullPath(SaveFileDialog1.FileName)
            Dim File As String = Path.GetFileName(SaveFileDialog1.FileName)
            Dim MonStream As New StreamWriter(filepathstructurecalculated)
            Dim string_lecture As String


            string_lecture = ""
            For i = 0 To DataGridView_instantplot.ColumnCount - 1
                ' Spaces in headers become underscores, so a header stays one token, e.g.
                ' "[MapA;_Single._Dev.]".
                string_lecture = string_lecture & " " & "[" & DataGridView_instantplot.Columns(i).HeaderText.Replace(" ", "_") & "]"
            Next
            MonStream.WriteLine(string_lecture)

            For ii = 0 To DataGridView_instantplot.RowCount - 1
                string_lecture = ""

                For i = 0 To DataGridView_instantplot.ColumnCount - 1
                    string_lecture = string_lecture & " " & DataGridView_instantplot.Rows(ii).Cells(i).Value.ToString
                Next
                MonStream.WriteLine(string_lecture)
            Next
            MonStream.Close()

            Dim choix As DialogResult
            Dim hey As String
            Dim name1 As String

            name1 = "The file " & File & " has been saved successfully"
            hey = name1

            Dim texte_yes_no As Boolean
            Dim texte_center As Boolean
            texte_yes_no = False
            texte_center = False
            ' Reports only the file name, not the full path.
            choix = (New MessageBox(hey, texte_yes_no, texte_center, "succes")).ShowDialog

            Select Case choix
                Case System.Windows.Forms.DialogResult.Yes
                    Exit Sub
                Case System.Windows.Forms.DialogResult.No
                    Exit Sub
            End Select

        End If
    End Sub

    Private Sub TreeView1_Click(sender As Object, e As EventArgs) Handles TreeView_instant_plot.Click

    End Sub

    ''' <summary>
    ''' Redraws from the current tree checks and options without changing them.
    ''' </summary>
    Private Sub btn_redraw_Click(sender As Object, e As EventArgs) Handles btn_redraw.Click
        draw_full_map_integration()
    End Sub

    ''' <summary>
    ''' The four trim boxes and the histogram button are enabled or disabled together with this box.
    ''' </summary>
    Private Sub CB_custom_point_instant_plot_CheckedChanged(sender As Object, e As EventArgs) Handles CB_custom_point_instant_plot.CheckedChanged
        If CB_custom_point_instant_plot.Checked = True Then
            NUD_trim_X1_CC.Enabled = True
            NUD_trim_Y1_CC.Enabled = True
            NUD_trim_X2_CC.Enabled = True
            NUD_trim_Y2_CC.Enabled = True
            btn_plothisto.Enabled = True
        Else
            NUD_trim_X1_CC.Enabled = False
            NUD_trim_Y1_CC.Enabled = False
            NUD_trim_X2_CC.Enabled = False
            NUD_trim_Y2_CC.Enabled = False
            btn_plothisto.Enabled = False

        End If

    End Sub

    ''' <summary>
    ''' Passes this click's sender and arguments to EBSD_Interface.PictureBox1_MouseDown, which is
    ''' called twice in succession.
    ''' </summary>
    Private Sub btn_plothisto_Click(sender As Object, e As EventArgs) Handles btn_plothisto.Click
        EBSD_Interface.PictureBox1_MouseDown(sender, e)
        EBSD_Interface.PictureBox1_MouseDown(sender, e)

    End Sub
End Class
