' Hosts a floating chart window with two jobs. Its draw-mode combo box is refilled from
' instantgraphtype, which select_type sets, and from whichever of the line or circle radio buttons
' is on. Picking an entry in CB_Fibers writes angles into the text boxes and shows a reference
' through refsyslink. It then recomputes the Miller boxes through actualiseMiller and, for fibres,
' rebuilds Euler_angle_list. The skeleton button turns each row of that list into a
' Texture_Component, has the external ODF code fill its f(g), and lists, plots and summarises the
' values. The chart can be exported as a PNG or to the clipboard, using a temporary light palette
' that is put back afterwards.
Imports System.Windows.Forms.DataVisualization.Charting
Public Class instantgraph

    ''' <summary>
    ''' Scratch point shared by the drag and resize handlers. It holds the current cursor position
    ''' in screen coordinates.
    ''' </summary>
    Private newpoint As New Drawing.Point
    ''' <summary>
    ''' leX and leY hold the offset from the form's top-left corner to the cursor at the moment the
    ''' button went down. A drag uses it so the window does not jump.
    ''' </summary>
    Private leX As Integer
    Private leY As Integer
    Private newsize As New Drawing.Size
    Private leW As Integer
    Private leH As Integer
    ''' <summary>
    ''' Toggle for Btn_Small_maxi_Click. False means the next click fills the primary working area,
    ''' and True means the next click tries to restore.
    ''' </summary>
    Private leresize As Boolean = False

    ''' <summary>
    ''' Selects which draw modes are offered, from 1 to 4. It is set through select_type and stays 0
    ''' until then; 0 matches no Case, which leaves CB_drawmode empty.
    ''' </summary>
    Private instantgraphtype As Integer
    ''' <summary>
    ''' Each row holds one orientation as three angles in degrees, shown in the grid as phi1, phi
    ''' and phi2. CB_Fibers_SelectedIndexChanged replaces it with a ReDim or a literal.
    ''' btn_Skeleton_fibre_Click builds one component per row, so the row count fixes how many
    ''' points are plotted.
    ''' </summary>
    Private Euler_angle_list(,) As Single = {{35.3, 45, 0}, {33.6, 47.7, 5}, {32.1, 51, 10}, {31.1, 54.7, 15}, {31.3, 59.1, 20}, {35.2, 64.2, 25}, {46.1, 69.9, 30}, {49.5, 76.2, 35}, {51.8, 83, 40}, {54.7, 90, 45}, {90, 35.3, 45}, {80.2, 35.4, 50}, {73, 35.7, 55}, {66.9, 36.2, 60}, {61.2, 37, 65}, {55.9, 38, 70}, {50.7, 39.2, 75}, {45.6, 40.8, 80}, {40.5, 42.7, 85}, {35.3, 45, 90}}

    Private Sub Panel1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' MousePosition and a top-level form's Location are both in screen coordinates, so the
        ' difference is where inside the window the cursor grabbed it. Example: a cursor at
        ' (500,300) on a form at (450,280) gives an offset of (50,20).
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub
    Private Sub Panel1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Only a held left button moves the window, so plain hovering over the panel does nothing.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Subtracting the stored offset keeps the grabbed point under the cursor. With an
            ' offset of (50,20), moving the cursor to (600,350) puts the form at (550,330).
            newpoint = Control.MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub
    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        ' Dispose releases this instance after closing, so a caller must create a new form to show
        ' the graph again.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub Btn_Small_maxi_Click(sender As Object, e As EventArgs)
        Dim Width, Height As Integer
        ' First click: snap to (0,0) and take the primary screen's working area, which excludes
        ' the taskbar, then record the maximised state.
        If leresize = False Then
            Width = Screen.PrimaryScreen.WorkingArea.Width
            Height = Screen.PrimaryScreen.WorkingArea.Height
            Me.Location = New System.Drawing.Point(0, 0)
            Me.Height = Height
            Me.Width = Width
            leresize = True
        Else
            ' Restore compares against the full bounds of the screen that holds the form, not its
            ' working area. A 1040-pixel-high form on a 1080-pixel screen differs by 40, which is
            ' under 80, so it shrinks to 940 high and moves 40 pixels right and down. A form whose
            ' height differs by 80 or more is left unchanged.
            Height = Screen.FromControl(Me).Bounds.Size.Height
            Width = Screen.FromControl(Me).Bounds.Size.Width
            If System.Math.Abs(Me.Height - Height) < 80 Then
                Me.Height = Me.Height - 100
                Me.Width = Me.Width - 100
                Me.Location = New System.Drawing.Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If
            ' The flag flips back even when no shrink happened, so the next click maximises again.
            leresize = False
        End If
    End Sub
    Private Sub btn_resize_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'If the mouse left button is pressed
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Size becomes the cursor's distance from the form's top-left corner, so the
            ' bottom-right corner follows the cursor. Example: a cursor at (900,700) on a form at
            ' (100,50) gives 800 by 650.
            newpoint = Control.MousePosition
            Me.Size = New System.Drawing.Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub

    Private Sub instantgraph_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Checking the radio button here may raise RB_Online_CheckedChanged, which also fills the
        ' list. The Clear below discards that fill, so the items are not doubled.
        RB_Online.Checked = True
        Lbl_hkl_section.Text = ""
        CB_drawmode.Items.Clear()
        If RB_Online.Checked Then
            ' The modes depend on instantgraphtype, so select_type has to be called before the
            ' form is shown. Types 3 and 4 also hide the fibre panel, and type 4 replaces the help
            ' text.
            Select Case instantgraphtype
                Case 1
                    CB_drawmode.Items.Add("Free Line")
                    CB_drawmode.Items.Add("Horizontal Line")
                    CB_drawmode.Items.Add("Vertical Line")
                    CB_drawmode.Items.Add("Crossing PF. Centre")
                    CB_drawmode.Items.Add("From PF. Centre")
                Case 2
                    CB_drawmode.Items.Add("Free Line")
                    CB_drawmode.Items.Add("Horizontal Line")
                    CB_drawmode.Items.Add("Vertical Line")
                Case 3
                    CB_drawmode.Items.Add("Free Line")
                    CB_drawmode.Items.Add("Horizontal Line")
                    CB_drawmode.Items.Add("Vertical Line")
                    Panel_fibres.Visible = False
                Case 4
                    CB_drawmode.Items.Add("Free Line")
                    CB_drawmode.Items.Add("Horizontal Line")
                    CB_drawmode.Items.Add("Vertical Line")
                    Panel_fibres.Visible = False
                    TextBox3.Text = "Draw a line (or a circle) on the image, the local values will be plotted"
            End Select
        Else
            Select Case instantgraphtype
                Case 1
                    CB_drawmode.Items.Add("Free Circle")
                    CB_drawmode.Items.Add("Centre on PF Centre")
                Case 2
                    CB_drawmode.Items.Add("Free Circle")
                Case 3
                    CB_drawmode.Items.Add("Constant 2Theta")
                    CB_drawmode.Items.Add("Constant Gamma")
                    CB_drawmode.Items.Add("Free Circle")
                Case 4
                    CB_drawmode.Items.Add("Free Circle")
            End Select
        End If


        ' Selects the first mode. When instantgraphtype matched no Case, the list is empty and
        ' Items(0) throws; the empty Catch then leaves nothing selected.
        Try
            CB_drawmode.SelectedItem = CB_drawmode.Items(0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub instantgraph_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
    End Sub
    Public Sub select_type(type As Integer)
        ' Only stores the value. It takes effect when Load or one of the radio handlers next
        ' rebuilds CB_drawmode, so a call after the form is shown changes nothing until a radio
        ' button is toggled.
        instantgraphtype = type
    End Sub
    Public Sub sequence_plot()

    End Sub

    ''' <summary>
    ''' Rebuilds CB_drawmode from the radio state and instantgraphtype: line modes when RB_Online is
    ''' checked, circle modes otherwise. Type 4 gets Free Circle and Centered Circle in circle mode.
    ''' Clearing first means repeated events never accumulate items.
    ''' </summary>
    Private Sub RB_Online_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Online.CheckedChanged
        CB_drawmode.Items.Clear()
        If RB_Online.Checked Then
            Select Case instantgraphtype
                Case 1
                    CB_drawmode.Items.Add("Free Line")
                    CB_drawmode.Items.Add("Horizontal Line")
                    CB_drawmode.Items.Add("Vertical Line")
                    CB_drawmode.Items.Add("Crossing PF. Centre")
                    CB_drawmode.Items.Add("From PF. Centre")
                Case 2
                    CB_drawmode.Items.Add("Free Line")
                    CB_drawmode.Items.Add("Horizontal Line")
                    CB_drawmode.Items.Add("Vertical Line")
                Case 3
                    CB_drawmode.Items.Add("Free Line")
                    CB_drawmode.Items.Add("Horizontal Line")
                    CB_drawmode.Items.Add("Vertical Line")
                Case 4
                    CB_drawmode.Items.Add("Free Line")
                    CB_drawmode.Items.Add("Horizontal Line")
                    CB_drawmode.Items.Add("Vertical Line")
            End Select
        Else
            Select Case instantgraphtype
                Case 1
                    CB_drawmode.Items.Add("Free Circle")
                    CB_drawmode.Items.Add("Centre on PF Centre")
                Case 2
                    CB_drawmode.Items.Add("Free Circle")
                Case 3
                    CB_drawmode.Items.Add("Constant 2Theta")
                    CB_drawmode.Items.Add("Constant Gamma")
                    CB_drawmode.Items.Add("Free Circle")
                Case 4
                    CB_drawmode.Items.Add("Free Circle")
                    CB_drawmode.Items.Add("Centered Circle")
            End Select
        End If


        Try
            CB_drawmode.SelectedItem = CB_drawmode.Items(0)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Same rebuild as RB_Online_CheckedChanged. When one radio change also flips the other button,
    ''' both handlers run, and the Clear at the top of each keeps the result identical.
    ''' </summary>
    Private Sub RB_OnCircle_CheckedChanged(sender As Object, e As EventArgs) Handles RB_OnCircle.CheckedChanged
        CB_drawmode.Items.Clear()
        ' This reads RB_Online rather than RB_OnCircle, so the list comes out the same whichever
        ' of the two handlers runs last.
        If RB_Online.Checked Then
            Select Case instantgraphtype
                Case 1
                    CB_drawmode.Items.Add("Free Line")
                    CB_drawmode.Items.Add("Horizontal Line")
                    CB_drawmode.Items.Add("Vertical Line")
                    CB_drawmode.Items.Add("Crossing PF. Centre")
                    CB_drawmode.Items.Add("From PF. Centre")
                Case 2
                    CB_drawmode.Items.Add("Free Line")
                    CB_drawmode.Items.Add("Horizontal Line")
                    CB_drawmode.Items.Add("Vertical Line")
                Case 3
                    CB_drawmode.Items.Add("Free Line")
                    CB_drawmode.Items.Add("Horizontal Line")
                    CB_drawmode.Items.Add("Vertical Line")
                Case 4
                    CB_drawmode.Items.Add("Free Line")
                    CB_drawmode.Items.Add("Horizontal Line")
                    CB_drawmode.Items.Add("Vertical Line")
            End Select
        Else
            Select Case instantgraphtype
                Case 1
                    CB_drawmode.Items.Add("Free Circle")
                    CB_drawmode.Items.Add("Centre on PF Centre")
                Case 2
                    CB_drawmode.Items.Add("Free Circle")
                Case 3
                    CB_drawmode.Items.Add("Constant 2Theta")
                    CB_drawmode.Items.Add("Constant Gamma")
                    CB_drawmode.Items.Add("Free Circle")
                Case 4
                    CB_drawmode.Items.Add("Free Circle")
                    CB_drawmode.Items.Add("Centered Circle")
            End Select
        End If


        Try
            CB_drawmode.SelectedItem = CB_drawmode.Items(0)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CB_nbpt_CheckedChanged(sender As Object, e As EventArgs) Handles CB_nbpt.CheckedChanged
        ' The point-count spin box can be used only while the check box is ticked.
        If CB_nbpt.Checked = True Then
            NUD_nbpt.Enabled = True
        Else
            NUD_nbpt.Enabled = False
        End If
    End Sub

    Private Sub SaveAsImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsImageToolStripMenuItem.Click
        Dim savechoice As Integer
        ' 0 (VB6's vbNone), so the save-dialog branch is the one taken.
        savechoice = 0
        ' The chart is hidden while it is restyled, so the temporary palette and larger size are
        ' never seen on screen. Width *= 1.5 multiplies as Double and rounds back to Integer: 400
        ' becomes 600, and 333 becomes 500.
        Chart1.Visible = False
        Dim w As Integer = Chart1.Width
        Dim h As Integer = Chart1.Height
        ' Only the series colour is saved for the Finally block. The other on-screen colours are
        ' not saved; they are reset afterwards to transparent backgrounds and one fixed ARGB
        ' colour.
        Dim seriesColor As Color = Chart1.Series(0).Color
        Chart1.Width *= 1.5
        Chart1.Height *= 1.5
        ' Export palette: white backgrounds, blue series and Y axis, black X axis and a gray X
        ' grid.
        Chart1.BackColor = Color.White
        Chart1.ChartAreas(0).BackColor = Color.White
        Chart1.Series(0).Color = Color.Blue
        Chart1.Series(0).SmartLabelStyle.CalloutLineColor = Color.Blue
        Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.Black
        Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.Blue
        Chart1.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.Black
        Chart1.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.Blue
        Chart1.ChartAreas(0).AxisX.TitleForeColor = Color.Black
        Chart1.ChartAreas(0).AxisY.TitleForeColor = Color.Blue
        Chart1.ChartAreas(0).AxisX.LineColor = Color.Black
        Chart1.ChartAreas(0).AxisY.LineColor = Color.Blue
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Gray
        ' The Finally block restores the on-screen look on every exit path, including a cancelled
        ' dialog or a SaveImage call that throws.
        Try
        Dim SFD As New SaveFileDialog
        If savechoice = 0 Then
            SFD.Title = "Save your Image picture as...."
            SFD.InitialDirectory = DirName_TORVATRO
            ' The dialog opens in DirName_TORVATRO with a default name built from FileSansExt, and
            ' only PNG is offered.
            SFD.FileName = FileSansExt & "_instant_plot"
            SFD.Filter = "Png files (*.png)|*.png"
            If SFD.ShowDialog = Windows.Forms.DialogResult.OK Then
                If SFD.FileName <> String.Empty Then
                    ' SaveImage renders the enlarged, light-styled chart, so the file is 1.5 times
                    ' the chart's on-screen size.
                    Chart1.SaveImage(SFD.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    If savechoice = 0 Then
                        MsgBox("The graphic has been saved in the working directory", MsgBoxStyle.OkOnly, "MsgBox")
                    End If

                End If
            End If
        Else
            Chart1.SaveImage(DirName_TORVATRO & "\instant_plot.png", System.Drawing.Imaging.ImageFormat.Png)
        End If
        Finally
        ' Width and height go back to the saved values rather than being divided by 1.5, so
        ' rounding cannot make the chart drift in size.
        Chart1.Width = w
        Chart1.Height = h
        Chart1.BackColor = Color.Transparent
        Chart1.ChartAreas(0).BackColor = Color.Transparent
        ' The axis parts and callout line all get the same fixed ARGB colour. The series colour is
        ' the only value put back exactly as it was.
        Chart1.Series(0).SmartLabelStyle.CalloutLineColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisX.TitleForeColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisY.TitleForeColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisX.LineColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisY.LineColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.Series(0).Color = seriesColor
        Chart1.Visible = True
        End Try
    End Sub

    Private Sub CopyToClipboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToClipboardToolStripMenuItem.Click
        ' Same temporary restyle as the save handler, except that the image is taken with
        ' DrawToBitmap and put on the clipboard instead of written to a file.
        Chart1.Visible = False
        Dim w As Integer = Chart1.Width
        Dim h As Integer = Chart1.Height
        Dim seriesColor As Color = Chart1.Series(0).Color
        Chart1.Width *= 1.5
        Chart1.Height *= 1.5
        Chart1.BackColor = Color.White
        Chart1.ChartAreas(0).BackColor = Color.White
        Chart1.Series(0).Color = Color.Blue
        Chart1.Series(0).SmartLabelStyle.CalloutLineColor = Color.Blue
        Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.Black
        Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.Blue
        Chart1.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.Black
        Chart1.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.Blue
        Chart1.ChartAreas(0).AxisX.TitleForeColor = Color.Black
        Chart1.ChartAreas(0).AxisY.TitleForeColor = Color.Blue
        Chart1.ChartAreas(0).AxisX.LineColor = Color.Black
        Chart1.ChartAreas(0).AxisY.LineColor = Color.Blue
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Gray
        ' The bitmap takes the enlarged size, read after the 1.5 step, and DrawToBitmap fills all
        ' of it from (0,0).
        Dim bmp As New Bitmap(Chart1.Width, Chart1.Height)
        Chart1.DrawToBitmap(bmp, New Rectangle(0, 0, Chart1.Width, Chart1.Height))
        Clipboard.SetImage(bmp)
        bmp.Dispose()
        ' The restore order matches the save handler: size first, then backgrounds, axis colours,
        ' series colour and finally visibility.
        Chart1.Width = w
        Chart1.Height = h
        Chart1.BackColor = Color.Transparent
        Chart1.ChartAreas(0).BackColor = Color.Transparent
        Chart1.Series(0).SmartLabelStyle.CalloutLineColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisX.MajorTickMark.LineColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisY.MajorTickMark.LineColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisX.TitleForeColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisY.TitleForeColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisX.LineColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisY.LineColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.FromArgb(255, 239, 236, 202)
        Chart1.Series(0).Color = seriesColor
        Chart1.Visible = True

    End Sub

    ''' <summary>
    ''' The selected text has to match a Case exactly; an unmatched item changes nothing before
    ''' actualiseMiller runs on whatever the boxes already hold. Fibre entries fill the angle and
    ''' max boxes and rebuild Euler_angle_list in 5-degree steps. Single components set only TB_P1,
    ''' TB_P0 and TB_P2, which leaves the max boxes and Euler_angle_list from the previous choice;
    ''' the skeleton button still uses that list.
    ''' </summary>
    Private Sub CB_Fibers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_Fibers.SelectedIndexChanged
        Dim Typetextue As String = CB_Fibers.SelectedItem
        Select Case Typetextue
            Case "BCC - Alpha-fibre"
                ' Numbers assigned to Text are converted to strings, which actualiseMiller later
                ' parses back with CSng.
                TB_P1.Text = 0
                TB_P1max.Text = 0
                TB_P0.Text = 0
                TB_P0max.Text = 360
                TB_P2.Text = 45
                TB_P2max.Text = 45
                refsyslink(5)
                ' ReDim without Preserve discards the old rows. An upper bound of 72 gives 73
                ' rows, and the second loop steps the middle angle by 5, so row 72 holds 360.
                ReDim Euler_angle_list(72, 2)
                For i = 0 To 72
                    Euler_angle_list(i, 0) = 0
                    Euler_angle_list(i, 2) = 45
                Next
                For i = 0 To 72
                    Euler_angle_list(i, 1) = i * 5
                Next
            Case "BCC - Beta-fibre"
                ' The dashes make actualiseMiller skip its update, because it runs only when none
                ' of the three angle boxes holds a dash. The Miller boxes are therefore dashed
                ' here directly.
                TB_P1.Text = "-"
                TB_P1max.Text = "-"
                TB_P0.Text = "-"
                TB_P0max.Text = "-"
                TB_P2.Text = "-"
                TB_P2max.Text = "-"
                TB_Mh.Text = "-"
                TB_Mk.Text = "-"
                TB_Ml.Text = "-"
                TB_Mu.Text = "-"
                TB_Mv.Text = "-"
                TB_Mw.Text = "-"
                refsyslink(4)
                ' The literal assigned next replaces the ReDim array outright, so its 19 rows fix
                ' the size, with the third angle running from 0 to 90 in steps of 5. The skeleton
                ' plot puts row i at x = i*5, which matches that third angle.
                ReDim Euler_angle_list(19, 2)
                Euler_angle_list = {{35.3, 45, 0}, {33.6, 47.7, 5}, {32.1, 51, 10}, {31.1, 54.7, 15}, {31.3, 59.1, 20}, {35.2, 64.2, 25}, {46.1, 69.9, 30}, {49.5, 76.2, 35}, {51.8, 83, 40}, {90, 35.3, 45}, {80.2, 35.4, 50}, {73, 35.7, 55}, {66.9, 36.2, 60}, {61.2, 37, 65}, {55.9, 38, 70}, {50.7, 39.2, 75}, {45.6, 40.8, 80}, {40.5, 42.7, 85}, {35.3, 45, 90}}
            Case "BCC - Gamma-fibre"
                TB_P1.Text = 0
                TB_P1max.Text = 360
                TB_P0.Text = 54.74
                TB_P0max.Text = 54.74
                TB_P2.Text = 45
                TB_P2max.Text = 45
                refsyslink(5)
                ' Here the first angle varies: row i holds i*5 and the other two stay fixed,
                ' giving 73 rows from 0 to 360.
                ReDim Euler_angle_list(72, 2)
                For i = 0 To 72
                    Euler_angle_list(i, 1) = 54.74
                    Euler_angle_list(i, 2) = 45
                Next
                For i = 0 To 72
                    Euler_angle_list(i, 0) = i * 5
                Next
            Case "BCC - Lambda-fibre"
                TB_P1.Text = 0
                TB_P1max.Text = 0
                TB_P0.Text = 0
                TB_P0max.Text = 360
                TB_P2.Text = 0
                TB_P2max.Text = 0
                refsyslink(5)
                ReDim Euler_angle_list(72, 2)
                For i = 0 To 72
                    Euler_angle_list(i, 0) = 0
                    Euler_angle_list(i, 2) = 0
                Next
                For i = 0 To 72
                    Euler_angle_list(i, 1) = i * 5
                Next
            Case "BCC - Epsilon-fibre"
                TB_P1.Text = 90
                TB_P1max.Text = 90
                TB_P0.Text = 0
                TB_P0max.Text = 360
                TB_P2.Text = 45
                TB_P2max.Text = 45
                ' Here refsyslink is called after the list is built. The order has no effect,
                ' since refsyslink only touches the labels.
                ReDim Euler_angle_list(72, 2)
                For i = 0 To 72
                    Euler_angle_list(i, 0) = 90
                    Euler_angle_list(i, 2) = 45
                Next
                For i = 0 To 72
                    Euler_angle_list(i, 1) = i * 5
                Next
                refsyslink(5)
            Case "FCC - Alpha-fibre"
                TB_P1.Text = 0
                TB_P1max.Text = 360
                TB_P0.Text = 45
                TB_P0max.Text = 45
                TB_P2.Text = 0
                TB_P2max.Text = 0
                refsyslink(7)
                ReDim Euler_angle_list(72, 2)
                For i = 0 To 72
                    Euler_angle_list(i, 1) = 45
                    Euler_angle_list(i, 2) = 0
                Next
                For i = 0 To 72
                    Euler_angle_list(i, 0) = i * 5
                Next
            Case "FCC - Tau-fibre"
                TB_P1.Text = 90
                TB_P1max.Text = 90
                TB_P0.Text = 0
                TB_P0max.Text = 90
                TB_P2.Text = 45
                TB_P2max.Text = 45
                ' 19 rows, with the middle angle running from 0 to 90.
                ReDim Euler_angle_list(18, 2)
                For i = 0 To 18
                    Euler_angle_list(i, 0) = 90
                    Euler_angle_list(i, 2) = 45
                Next
                For i = 0 To 18
                    Euler_angle_list(i, 1) = i * 5
                Next
            ' refsyslink is not called here either. The ten rows run φ2 from 45 to 90, which
            ' matches the x positions i*5+45 plotted later.
            Case "FCC - Beta-fibre"
                TB_P1.Text = "-"
                TB_P1max.Text = "-"
                TB_P0.Text = "-"
                TB_P0max.Text = "-"
                TB_P2.Text = "-"
                TB_P2max.Text = "-"
                TB_Mh.Text = "-"
                TB_Mk.Text = "-"
                TB_Ml.Text = "-"
                TB_Mu.Text = "-"
                TB_Mv.Text = "-"
                TB_Mw.Text = "-"
                ' As in the BCC beta case, the literal on the next line supersedes the size given
                ' by this ReDim.
                ReDim Euler_angle_list(10, 2)
                Euler_angle_list = {{90, 35.26, 45}, {81.6975, 33.7475, 50}, {73.395, 32.235, 55}, {65.0925, 30.7225, 60}, {56.79, 29.21, 63.43}, {52.484, 32.368, 70}, {48.178, 35.526, 75}, {43.872, 38.684, 80}, {39.566, 41.842, 85}, {35.26, 45, 90}}
            Case "Cube"
                TB_P1.Text = 0
                TB_P0.Text = 0
                TB_P2.Text = 0
                refsyslink(4)
            Case "Goss"
                TB_P1.Text = 0
                TB_P0.Text = 45
                TB_P2.Text = 90
                refsyslink(4)
            Case "Brass"
                TB_P1.Text = 35.26
                TB_P0.Text = 45
                TB_P2.Text = 90
                refsyslink(4)
            Case "Copper"
                TB_P1.Text = 90
                TB_P0.Text = 35.26
                TB_P2.Text = 45
                refsyslink(4)
            Case "S1"
                TB_P1.Text = 56.79
                TB_P0.Text = 29.21
                TB_P2.Text = 63.43
                refsyslink(4)
            Case "S2"
                TB_P1.Text = -46.91
                TB_P0.Text = 36.7
                TB_P2.Text = 26.57
                refsyslink(4)
            Case "S3"
                TB_P1.Text = 58.98
                TB_P0.Text = 36.7
                TB_P2.Text = 63.43
                refsyslink(4)
            Case "Taylor"
                TB_P1.Text = 90
                TB_P0.Text = 27.27
                TB_P2.Text = 45
                refsyslink(4)
            Case "RotGoss"
                TB_P1.Text = 0
                TB_P0.Text = 0
                TB_P2.Text = 45
                ' Code 7 hides the reference label and the axis text instead of filling them.
                refsyslink(7)
            Case "RotBrass"
                TB_P1.Text = 0
                TB_P0.Text = 90
                TB_P2.Text = 45
                refsyslink(7)
            Case "Alpha1"
                TB_P1.Text = 45
                TB_P0.Text = 0
                TB_P2.Text = 0
                refsyslink(5)
            Case "Alpha2"
                TB_P1.Text = 51
                TB_P0.Text = 66
                TB_P2.Text = 43
                refsyslink(5)
            Case "Alpha3"
                TB_P1.Text = 60
                TB_P0.Text = 55
                TB_P2.Text = 45
                refsyslink(5)
            Case "Gamma1"
                TB_P1.Text = 90
                TB_P0.Text = 55
                TB_P2.Text = 45
                refsyslink(5)
            Case "Gamma2"
                TB_P1.Text = 90
                TB_P0.Text = 63
                TB_P2.Text = 45
                refsyslink(5)
            Case "Zeta"
                TB_P1.Text = 0
                TB_P0.Text = 90
                TB_P2.Text = 45
                refsyslink(5)
            Case "A1*"
                TB_P1.Text = 35.26
                TB_P0.Text = 45
                TB_P2.Text = 0
                refsyslink(1)
            Case "A2*"
                TB_P1.Text = 144.74
                TB_P0.Text = 45
                TB_P2.Text = 0
                refsyslink(1)
            Case "Abar"
                TB_P1.Text = 180
                TB_P0.Text = 35.26
                TB_P2.Text = 45
                refsyslink(1)
            Case "A"
                TB_P1.Text = 0
                TB_P0.Text = 35.26
                TB_P2.Text = 45
                refsyslink(1)
            Case "C"
                TB_P1.Text = 90
                TB_P0.Text = 45
                TB_P2.Text = 0
                refsyslink(1)
            Case "Bbar"
                TB_P1.Text = 180
                TB_P0.Text = 54.74
                TB_P2.Text = 45
                refsyslink(1)
            Case "B"
                TB_P1.Text = 0
                TB_P0.Text = 54.74
                TB_P2.Text = 45
                refsyslink(1)
            Case "D1"
                TB_P1.Text = 125.26
                TB_P0.Text = 45
                TB_P2.Text = 0
                refsyslink(2)
            Case "D2"
                TB_P1.Text = 54.74
                TB_P0.Text = 45
                TB_P2.Text = 0
                refsyslink(2)
            Case "E1"
                TB_P1.Text = 39.2
                TB_P0.Text = 65.9
                TB_P2.Text = 26.6
                refsyslink(2)
            Case "E2"
                TB_P1.Text = 90
                TB_P0.Text = 35.26
                TB_P2.Text = 45
                refsyslink(2)
            Case "F"
                TB_P1.Text = 180
                TB_P0.Text = 45
                TB_P2.Text = 0
                refsyslink(2)
            Case "J1"
                TB_P1.Text = 30
                TB_P0.Text = 54.74
                TB_P2.Text = 45
                refsyslink(2)
            Case "J2"
                TB_P1.Text = 90
                TB_P0.Text = 54.74
                TB_P2.Text = 45
                refsyslink(2)
            Case "T"
                TB_P1.Text = 46.5
                TB_P0.Text = 55.3
                TB_P2.Text = 17.1
                refsyslink(2)
            Case "HCP - B-fibre"
                TB_P1.Text = 0
                TB_P1max.Text = 0
                TB_P0.Text = 90
                TB_P0max.Text = 90
                TB_P2.Text = 0
                TB_P2max.Text = 180
                refsyslink(3)
                ' HCP fibres use 37 rows, from 0 to 180 in 5-degree steps. The third angle varies
                ' for B, Y, C1 and C2, and the middle one for P.
                ReDim Euler_angle_list(36, 2)
                For i = 0 To 36
                    Euler_angle_list(i, 0) = 0
                    Euler_angle_list(i, 1) = 90
                Next
                For i = 0 To 36
                    Euler_angle_list(i, 2) = i * 5
                Next
            Case "HCP - P-fibre"
                TB_P1.Text = 0
                TB_P1max.Text = 0
                TB_P0.Text = 0
                TB_P0max.Text = 180
                TB_P2.Text = 30
                TB_P2max.Text = 30
                refsyslink(3)
                ReDim Euler_angle_list(36, 2)
                For i = 0 To 36
                    Euler_angle_list(i, 0) = 0
                    Euler_angle_list(i, 2) = 30
                Next
                For i = 0 To 36
                    Euler_angle_list(i, 1) = i * 5
                Next
            Case "HCP - Y-fibre"
                TB_P1.Text = 0
                TB_P1max.Text = 0
                TB_P0.Text = 30
                TB_P0max.Text = 30
                TB_P2.Text = 0
                TB_P2max.Text = 180
                refsyslink(3)
                ReDim Euler_angle_list(36, 2)
                For i = 0 To 36
                    Euler_angle_list(i, 0) = 0
                    Euler_angle_list(i, 1) = 30
                Next
                For i = 0 To 36
                    Euler_angle_list(i, 2) = i * 5
                Next
            Case "HCP - C1-fibre"
                TB_P1.Text = 60
                TB_P1max.Text = 60
                TB_P0.Text = 90
                TB_P0max.Text = 90
                TB_P2.Text = 0
                TB_P2max.Text = 180
                refsyslink(3)
                ReDim Euler_angle_list(36, 2)
                For i = 0 To 36
                    Euler_angle_list(i, 0) = 60
                    Euler_angle_list(i, 1) = 90
                Next
                For i = 0 To 36
                    Euler_angle_list(i, 2) = i * 5
                Next
            Case "HCP - C2-fibre"
                TB_P1.Text = 120
                TB_P1max.Text = 120
                TB_P0.Text = 90
                TB_P0max.Text = 90
                TB_P2.Text = 0
                TB_P2max.Text = 180
                refsyslink(3)
                ReDim Euler_angle_list(36, 2)
                For i = 0 To 36
                    Euler_angle_list(i, 0) = 120
                    Euler_angle_list(i, 1) = 90
                Next
                For i = 0 To 36
                    Euler_angle_list(i, 2) = i * 5
                Next
            Case "RH1"
                TB_P1.Text = 24
                TB_P0.Text = 90
                TB_P2.Text = 30
                refsyslink(6)
            Case "RH2"
                TB_P1.Text = 156
                TB_P0.Text = 90
                TB_P2.Text = 30
                refsyslink(6)
        End Select
        ' Runs for every selection after the boxes are filled, so the Miller boxes follow the
        ' angles just written.
        actualiseMiller()
    End Sub

    Private Sub actualiseMiller()
        ' A dash in any of the three angle boxes skips the whole update. Other non-numeric text,
        ' such as an empty box, makes CSng throw.
        If (TB_P1.Text <> "-") And (TB_P0.Text <> "-") And (TB_P2.Text <> "-") Then
            Dim P1 As Single
            Dim P0 As Single
            Dim P2 As Single
            ' Converts degrees to radians; each result is stored as a Single.
            P1 = CSng(TB_P1.Text) * Math.PI / 180.0
            P0 = CSng(TB_P0.Text) * Math.PI / 180.0
            P2 = CSng(TB_P2.Text) * Math.PI / 180.0

            'Application de la matrice de passage sur X en considérant la base i (0,1,0) en fonction des angles d'Euler
            Dim a, b, c, d, e, f As Single
            ' d, e and f form the third column, and a, b and c the first column, of the rotation
            ' matrix built from P1, P0 and P2. Example: Cube (0,0,0) gives d=0, e=0, f=1 and a=1,
            ' b=0, c=0.
            d = Math.Sin(P2) * Math.Sin(P0)
            e = Math.Cos(P2) * Math.Sin(P0)
            f = Math.Cos(P0)
            a = Math.Cos(P1) * Math.Cos(P2) - Math.Sin(P1) * Math.Sin(P2) * Math.Cos(P0)
            b = -Math.Cos(P1) * Math.Sin(P2) - Math.Sin(P1) * Math.Cos(P2) * Math.Cos(P0)
            c = Math.Sin(P1) * Math.Sin(P0)

            ' Values are scaled by 100 and rounded, not reduced to the smallest integers. Cube
            ' shows h,k,l as 0,0,100 and u,v,w as 100,0,0, and an entry of 0.707 shows as 71.
            TB_Mh.Text = CInt(d * 100).ToString
            TB_Mk.Text = CInt(e * 100).ToString
            TB_Ml.Text = CInt(f * 100).ToString
            TB_Mu.Text = CInt(a * 100).ToString
            TB_Mv.Text = CInt(b * 100).ToString
            TB_Mw.Text = CInt(c * 100).ToString

        End If
    End Sub


    ''' <summary>
    ''' Codes 1 to 6 write an axis-convention string into TB_ref, a citation into LinkLabel1 and a
    ''' document address into LinkLabel2, then make TB_ref and LinkLabel1 visible. Code 7 hides
    ''' those two, and any other code changes nothing. LinkLabel2's visibility is never changed
    ''' here.
    ''' </summary>
    Private Sub refsyslink(codeid As Integer)
        Select Case codeid
            Case 1
                TB_ref.Text = "SD||X - TD||Z - ND||Y"
                LinkLabel1.Text = "P. R. Lambert, C. Duval, M. K. Hale" & Chr(13) & "Acta Metallurgica 1988, 36, pp.3077-3091"
                LinkLabel2.Text = "http://www.docs-host.example/help/tgj88.pdf"
                LinkLabel1.Visible = True
                TB_ref.Visible = True
            Case 2
                TB_ref.Text = "SD||X - TD||Z - ND||Y"
                LinkLabel1.Text = "T. Novak, M. K. Hale" & Chr(13) & "Acta Materialia 1996, 44, pp.4273-4288"
                LinkLabel2.Text = "http://www.docs-host.example/help/bj96.pdf"
                LinkLabel1.Visible = True
                TB_ref.Visible = True
            Case 3
                TB_ref.Text = "SD||X - TD||Z - ND||Y"
                LinkLabel1.Text = "E. Moreau, P. R. Lambert, R. D. Grant" & Chr(13) & "Acta Materialia 2007, 55, pp.2695-2705"
                LinkLabel2.Text = "http://www.docs-host.example/help/btn07a.pdf"
                LinkLabel1.Visible = True
                TB_ref.Visible = True
            Case 4
                TB_ref.Text = "RD||X - TD||Y - ND||Z"
                LinkLabel1.Text = "H. Lin, R. D. Grant, P. R. Lambert" & Chr(13) & "Acta Metallurgica 1991, 11, pp.2921-2930"
                LinkLabel2.Text = "http://www.docs-host.example/help/znt91.pdf"
                LinkLabel1.Visible = True
                TB_ref.Visible = True
            Case 5
                TB_ref.Text = "RD||X - TD||Y - ND||Z"
                LinkLabel1.Text = "F. Weber, G. Brandt, O. Keller" & Chr(13) & "Steel Research 1991, 62, pp.567-575"
                LinkLabel2.Text = "http://www.docs-host.example/help/hrl91.pdf"
                LinkLabel1.Visible = True
                TB_ref.Visible = True
            Case 6
                TB_ref.Text = "RD||X - TD||Z - ND||Y"
                LinkLabel1.Text = "E. Moreau, N. Rao, J. Park, P. R. Lambert, V. Iyer" & Chr(13) & "Acta Materialia 2009, 57, pp.5061-5077"
                LinkLabel2.Text = "http://www.docs-host.example/help/bbk09.pdf"
                LinkLabel1.Visible = True
                TB_ref.Visible = True
            Case 7
                LinkLabel1.Visible = False
                TB_ref.Visible = False
        End Select
    End Sub

    Private Sub btn_Skeleton_fibre_Click(sender As Object, e As EventArgs) Handles btn_Skeleton_fibre.Click
        ' Creates one component per row of Euler_angle_list. All share the same fixed settings
        ' (colour, name, spread 8, Triclinic sample symmetry, uvw 1 0 0, hkl 0 1 1), and only the
        ' three Euler values differ.
        Dim compo As New List(Of Texture_Component)
        Dim onecompo As Texture_Component
        For ncompo = 0 To Euler_angle_list.GetLength(0) - 1
            onecompo = New Texture_Component
            onecompo.Couleur = Drawing.Color.DodgerBlue
            onecompo.Nom = "TT"
            onecompo.Symbole = "O"
            onecompo.Fibre = False
            onecompo.Num_Phase = 1
            onecompo.Checked = True
            onecompo.Spread = 8
            onecompo.Miller_Fibre = False
            With onecompo
                .uvw(0) = 1
                .uvw(1) = 0
                .uvw(2) = 0
                .hkl(0) = 0
                .hkl(1) = 1
                .hkl(2) = 1
                .Euler(0) = Euler_angle_list(ncompo, 0)
                .Euler(1) = Euler_angle_list(ncompo, 1)
                .Euler(2) = Euler_angle_list(ncompo, 2)
                .Component_Sample_Symmetry = "Triclinic"
            End With
            compo.Add(onecompo)
        Next

        ' Fdeg is read back from the same list objects after this call. For an TORVATRO_TYPE not
        ' listed here, no calculation runs before the values are read.
        Select Case TORVATRO_TYPE
            ' EBSD, ORLI and VPSC, and E_3D in its own identical case, read the texture
            ' parameters, compute through the CLMN routine and refresh EBSD_Interface. CLMN and
            ' XIPF first point Lo_xipf_trace at the matching ODF and sample or phase, then
            ' compute.
            Case "EBSD", "ORLI", "VPSC"
                ODF_CLMN.Read_Param_CLMN("texture")
                Lo_xipf_trace.Calcul_CLMN_Composantes_VB(mypath, DirName_TORVATRO, compo)
                EBSD_Interface.actualise_results_texture()
            Case "E_3D"
                ODF_CLMN.Read_Param_CLMN("texture")
                Lo_xipf_trace.Calcul_CLMN_Composantes_VB(mypath, DirName_TORVATRO, compo)
                EBSD_Interface.actualise_results_texture()
            Case "CLMN"
                Lo_xipf_trace.l_ODF = lo_CLMN
                Lo_xipf_trace.Lo_Sample.la_Phase = lo_CLMN.la_phase
                Lo_xipf_trace.Calcul_Composantes_VB(mypath, DirName_TORVATRO, compo)

            Case "XIPF"
                Lo_xipf_trace.Lo_Sample = lo_XIPF.Lo_Sample
                Lo_xipf_trace.l_ODF = lo_XIPF.l_ODF
                Lo_xipf_trace.Calcul_Composantes_VB(mypath, DirName_TORVATRO, compo)
        End Select

        ' The grid shows the raw Fdeg rounded to 2 places, without the clamping applied to the
        ' chart below. A negative value therefore appears here but plots as 0.
        DataGridView1.RowCount = compo.Count
        DataGridView1.ColumnCount = 4
        For i = 0 To compo.Count - 1
            DataGridView1.Rows(i).Cells(0).Value = Math.Round(compo(i).Euler(0), 2)
            DataGridView1.Rows(i).Cells(1).Value = Math.Round(compo(i).Euler(1), 2)
            DataGridView1.Rows(i).Cells(2).Value = Math.Round(compo(i).Euler(2), 2)
            DataGridView1.Rows(i).Cells(3).Value = Math.Round(compo(i).Fdeg, 2)
        Next
        DataGridView1.Columns(0).HeaderText = "phi1"
        DataGridView1.Columns(1).HeaderText = "phi"
        DataGridView1.Columns(2).HeaderText = "phi2"
        DataGridView1.Columns(3).HeaderText = "f(g)"
        For i As Integer = 0 To DataGridView1.ColumnCount - 1
            DataGridView1.Columns(i).Width = 50
        Next

        Chart1.Visible = True
        Chart1.Legends.Clear()
        Chart1.Series.Clear()
        ' Series.Add with 0 creates a series named "0". Earlier series and legends were just
        ' cleared, so it is index 0 everywhere below.
        Chart1.Series.Add(0)
        Chart1.Series(0)("PixelPointWidth") = "20"
        ' Starting values for the running maximum and minimum. Any clamped f(g) below 100000
        ' replaces the minimum, and any above -1000 replaces the maximum, on the first point.
        Dim Max_ft As Single = -1000
        Dim Min_ft As Single = 100000
        Dim moy_ft As Single = 0

        ' tab_ext collects the clamped values in row order for calcecartype.
        Dim tab_ext(compo.Count - 1) As Single
        Dim ft As Single
        Dim ecartype As statis

        For i = 0 To compo.Count - 1 Step 1
            ft = compo(i).Fdeg
            ' Negative results are clamped to 0 before plotting and before the statistics, so the
            ' minimum, mean and deviation never see a negative value.
            If ft < 0 Then
                ft = 0
            End If
            Dim v As Single = 0
            ' Only the FCC beta fibre is shifted, so its points land at x = i*5 + 45.
            If CStr(CB_Fibers.SelectedItem) = "FCC - Beta-fibre" Then
                v = 45
            End If
            Chart1.Series(0).Points.AddXY(i * 5 + v, ft)
            If Max_ft < ft Then
                Max_ft = ft
            End If
            If Min_ft > ft Then
                Min_ft = ft
            End If
            moy_ft += ft
            tab_ext(i) = ft
        Next

        ' The second argument is the last index, not the count.
        ecartype = calcecartype(tab_ext, compo.Count - 1)

        ' Sets the axis range, title and tick interval for each fibre. A selection not listed
        ' keeps whatever the X axis had from the previous run.
        Select Case CStr(CB_Fibers.SelectedItem)
            Case "BCC - Alpha-fibre"
                Chart1.ChartAreas(0).AxisX.Minimum = 0
                Chart1.ChartAreas(0).AxisX.Maximum = 360
                Chart1.ChartAreas(0).AxisX.Title = "Phi (°)"
                Chart1.ChartAreas(0).AxisX.Interval = 30

            Case "BCC - Beta-fibre"
                Chart1.ChartAreas(0).AxisX.Minimum = 0
                Chart1.ChartAreas(0).AxisX.Maximum = 90
                Chart1.ChartAreas(0).AxisX.Title = "Phi2 (°)"
                Chart1.ChartAreas(0).AxisX.Interval = 5

            Case "BCC - Gamma-fibre"
                Chart1.ChartAreas(0).AxisX.Minimum = 0
                Chart1.ChartAreas(0).AxisX.Maximum = 360
                Chart1.ChartAreas(0).AxisX.Title = "Phi1 (°)"
                Chart1.ChartAreas(0).AxisX.Interval = 30

            Case "BCC - Lambda-fibre"
                Chart1.ChartAreas(0).AxisX.Minimum = 0
                Chart1.ChartAreas(0).AxisX.Maximum = 360
                Chart1.ChartAreas(0).AxisX.Title = "Phi (°)"
                Chart1.ChartAreas(0).AxisX.Interval = 30

            Case "BCC - Epsilon-fibre"
                Chart1.ChartAreas(0).AxisX.Minimum = 0
                Chart1.ChartAreas(0).AxisX.Maximum = 360
                Chart1.ChartAreas(0).AxisX.Title = "Phi (°)"
                Chart1.ChartAreas(0).AxisX.Interval = 30

            Case "FCC - Alpha-fibre"
                Chart1.ChartAreas(0).AxisX.Minimum = 0
                Chart1.ChartAreas(0).AxisX.Maximum = 360
                Chart1.ChartAreas(0).AxisX.Title = "Phi1 (°)"
                Chart1.ChartAreas(0).AxisX.Interval = 30

            Case "FCC - Tau-fibre"
                Chart1.ChartAreas(0).AxisX.Minimum = 0
                Chart1.ChartAreas(0).AxisX.Maximum = 90
                Chart1.ChartAreas(0).AxisX.Title = "Phi (°)"
                Chart1.ChartAreas(0).AxisX.Interval = 5

            Case "FCC - Beta-fibre"
                Chart1.ChartAreas(0).AxisX.Minimum = 45
                Chart1.ChartAreas(0).AxisX.Maximum = 90
                Chart1.ChartAreas(0).AxisX.Title = "Phi2 (°)"
                Chart1.ChartAreas(0).AxisX.Interval = 5

            Case "HCP - B-fibre"
                Chart1.ChartAreas(0).AxisX.Minimum = 0
                Chart1.ChartAreas(0).AxisX.Maximum = 180
                Chart1.ChartAreas(0).AxisX.Title = "Phi2 (°)"
                Chart1.ChartAreas(0).AxisX.Interval = 15

            Case "HCP - P-fibre"
                Chart1.ChartAreas(0).AxisX.Minimum = 0
                Chart1.ChartAreas(0).AxisX.Maximum = 180
                Chart1.ChartAreas(0).AxisX.Title = "Phi (°)"
                Chart1.ChartAreas(0).AxisX.Interval = 15

            Case "HCP - Y-fibre"
                Chart1.ChartAreas(0).AxisX.Minimum = 0
                Chart1.ChartAreas(0).AxisX.Maximum = 180
                Chart1.ChartAreas(0).AxisX.Title = "Phi2 (°)"
                Chart1.ChartAreas(0).AxisX.Interval = 15

            Case "HCP - C1-fibre"
                Chart1.ChartAreas(0).AxisX.Minimum = 0
                Chart1.ChartAreas(0).AxisX.Maximum = 180
                Chart1.ChartAreas(0).AxisX.Title = "Phi2 (°)"
                Chart1.ChartAreas(0).AxisX.Interval = 15

            Case "HCP - C2-fibre"
                Chart1.ChartAreas(0).AxisX.Minimum = 0
                Chart1.ChartAreas(0).AxisX.Maximum = 180
                Chart1.ChartAreas(0).AxisX.Title = "Phi2 (°)"
                Chart1.ChartAreas(0).AxisX.Interval = 15

        End Select
        Chart1.ChartAreas(0).AxisY.Title = "f(g)"
        lbl_Max.Text = "Maximum Value = " & Math.Round(Max_ft, 2).ToString
        lbl_min.Text = "Minimum Value = " & Math.Round(Min_ft, 2).ToString
        lbl_total.Text = "Standard Deviation = " & Math.Round(ecartype.Ecartype, 2).ToString
        lbl_average.Text = "Average Value = " & Math.Round(ecartype.Moyenne, 2).ToString
        ' The Y limits pad each side by 10 %: a minimum of 0.5 and maximum of 4 give 0.45 to 4.4,
        ' with ticks every 0.27 (4/15 rounded). When all points are equal, the Y axis is left as
        ' it was.
        If (Min_ft < Max_ft) Then
            Chart1.ChartAreas(0).AxisY.Minimum = Math.Round(Min_ft * 0.9, 4)
            Chart1.ChartAreas(0).AxisY.Maximum = Math.Round(Max_ft * 1.1, 4)
            Chart1.ChartAreas(0).AxisY.Interval = Math.Round(Max_ft / 15, 2)
        End If
        ' Points only, with no connecting line. GreenYellow is the colour the export handlers save
        ' and put back.
        Chart1.Series(0).Color = Drawing.Color.GreenYellow
        Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Point
        Chart1.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        Chart1.Series(0).MarkerBorderColor = Drawing.Color.Black
        Chart1.Series(0).MarkerSize = 9
    End Sub

    ''' <summary>
    ''' tab holds the values and arraysize is the last index, so n = arraysize + 1. The mean divides
    ''' by n and the variance by n-1. Example: 1, 2, 3 with arraysize 2 gives a mean of 2, squared
    ''' deviations 1+0+1 = 2, a variance of 2/2 = 1 and a standard deviation of 1.
    ''' </summary>
    Private Function calcecartype(ByVal tab() As Single, ByVal arraysize As Integer) As statis
        Dim moyenne As Single = 0
        Dim e_var As Single = 0
        Dim e_type As Single = 0

        For i = 0 To arraysize
            moyenne += tab(i)
        Next
        moyenne /= (arraysize + 1)

        For i = 0 To arraysize
            e_var += (tab(i) - moyenne) ^ 2 ' suivant Excel avec n-1
        Next
        e_var /= arraysize

        e_type = System.Math.Sqrt(e_var)
        Dim statistics As statis
        statistics.Moyenne = moyenne
        statistics.Variance = e_var
        statistics.Ecartype = e_type
        Return statistics

    End Function

    ''' <summary>
    ''' Places the whole table on the clipboard in the standard text formats of the grid.
    ''' </summary>
    Private Sub CopyToClipboardToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles CopyToClipboardToolStripMenuItem1.Click
        ' GetClipboardContent copies only the selected cells, hence the SelectAll. It returns
        ' Nothing when nothing is selected, such as an empty grid, and the clipboard is then left
        ' untouched.
        DataGridView1.SelectAll()
        Dim content As DataObject = DataGridView1.GetClipboardContent()
        If content IsNot Nothing Then Clipboard.SetDataObject(content)
    End Sub
End Class
