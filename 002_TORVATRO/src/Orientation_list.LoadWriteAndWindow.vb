' Shows an orientation list in a form, writes such a list to a binary or a text file, and handles
' the borderless window's buttons and texture views. On load, the shared lo_ORLI (converted from
' lo_VPSC when TORVATRO_TYPE is "VPSC") fills a grid with at most 200 rows, with its Euler angles
' turned from radians to degrees. Both writers first wrap negative angles by 2π and clamp negative
' volume fractions to zero. Each texture-view button runs the same steps,
' Read_Param_CLMN("texture") then Prepare_data_CLM, before showing its form. The rotate buttons
' choose their routine by TORVATRO_TYPE.
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.IO
Partial Public Class ORIENTATION_LIST
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When TORVATRO_TYPE is "VPSC", the list shown is converted from lo_VPSC; otherwise the lo_ORLI
    ''' already in memory is shown as it is.
    ''' </summary>
    Private Sub ORIENTATION_LIST_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim nblines As Integer
        If TORVATRO_TYPE = "VPSC" Then
            ' If the conversion throws, the exception is swallowed: lo_ORLI stays the new ORLI
            ' created on the next line, and the export button keeps its earlier visibility.
            Try
                lo_ORLI = New ORLI
                lo_ORLI = lo_VPSC.Convert_to_ORLI(lo_VPSC.Nb_Orli)
                btn_vpsc_export_txt.Visible = True
            Catch ex As Exception
            End Try
        Else
            btn_vpsc_export_txt.Visible = False
        End If
        lbl_title.Text = FileSansExt
        lbl_orli_nbpoint.Text = lo_ORLI.nbpoint_orli.ToString & " Orientations" & " (only the first 200 orientations are displayed in the table bellow)"
        lbl_orli_phase.Text = "Lattice parameters : a = " & lo_ORLI.laphase.latt_a.ToString & " b = " & lo_ORLI.laphase.Latt_b.ToString & " c = " & lo_ORLI.laphase.latt_c.ToString &
                                " alpha = " & lo_ORLI.laphase.latt_al.ToString & "° beta = " & lo_ORLI.laphase.latt_be.ToString & "° gamma = " & lo_ORLI.laphase.latt_ga.ToString & "°"
        ' Only the first 200 rows are loaded into the grid, for example 350 orientations give 200
        ' rows and 120 give 120; the label above still reports the full count.
        If lo_ORLI.nbpoint_orli > 200 Then
            nblines = 200
        Else
            nblines = lo_ORLI.nbpoint_orli
        End If
        DataGridView_orli.RowCount = nblines
        DataGridView_orli.ColumnCount = 5
        For i = 0 To nblines - 1
            DataGridView_orli.Rows(i).Cells(0).Value = i + 1
            ' Angles are held in radians and shown in degrees to two decimals, for example 1.5708
            ' becomes 90. The columns are in the order phi1, phi0, phi2.
            DataGridView_orli.Rows(i).Cells(1).Value = Math.Round(lo_ORLI.phi1(i) * 180 / PI, 2)
            DataGridView_orli.Rows(i).Cells(2).Value = Math.Round(lo_ORLI.phi0(i) * 180 / PI, 2)
            DataGridView_orli.Rows(i).Cells(3).Value = Math.Round(lo_ORLI.phi2(i) * 180 / PI, 2)
            DataGridView_orli.Rows(i).Cells(4).Value = lo_ORLI.volfrac(i)
        Next
        DataGridView_orli.Columns(0).HeaderText = "#"
        DataGridView_orli.Columns(1).HeaderText = "Phi1"
        DataGridView_orli.Columns(2).HeaderText = "Phi0"
        DataGridView_orli.Columns(3).HeaderText = "Phi2"
        DataGridView_orli.Columns(4).HeaderText = "Volume"
        DataGridView_orli.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView_orli.Columns(0).Width = 100
        For i = 1 To 4
            DataGridView_orli.Columns(i).Width = 100
            DataGridView_orli.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        ' Lists of more than 10000 orientations preselect the first texture method, and any
        ' smaller list preselects the second.
        If lo_ORLI.nbpoint_orli > 10000 Then
            CB_Method_texture.SelectedItem = CB_Method_texture.Items(0)
        Else
            CB_Method_texture.SelectedItem = CB_Method_texture.Items(1)
        End If
        CB_Sample_Sym_Texture.SelectedItem = CB_Sample_Sym_Texture.Items(0)
        ODF_CLMN.Rotation_drawPF(PictureBox_Rotation, True, 0.0, 0.0, 0.0, 1.0, 10, 1.0, 3.0, 5)
    End Sub
    ''' <summary>
    ''' Unlike write_text_orilist, this works on the caller's arrays directly, so the wrapped angles
    ''' and clamped fractions stay changed after the call. Each array must hold at least nbpoint
    ''' items.
    ''' </summary>
    Sub write_torvatro_orilist(phi1 As Array, phi0 As Array, phi2 As Array, volfrac As Array, nbpoint As Integer, ph_sym_a As Single, ph_sym_b As Single, ph_sym_c As Single, ph_sym_alpha As Single, ph_sym_beta As Single, ph_sym_gamma As Single, lefile As String)
        FileOpen(55, lefile, OpenMode.Binary)
        debut_PGB("Writing TORVATRO File")
        For i = 0 To nbpoint - 1
            ' Each angle gets a single 2π added, so -0.5 becomes about 5.783, but a value below
            ' -2π stays negative.
            If phi1(i) < 0 Then phi1(i) = phi1(i) + 2 * PI
            If phi0(i) < 0 Then phi0(i) = phi0(i) + 2 * PI
            If phi2(i) < 0 Then phi2(i) = phi2(i) + 2 * PI
            If volfrac(i) < 0 Then
                volfrac(i) = 0
            End If
        Next
        ' The file is laid out in this order: two opening marker strings, the point count, six
        ' lattice values, the four data arrays, five zero-filled arrays, and two closing markers.
        Dim car8 As String
        car8 = "ATEXFILE"
        FilePut(55, car8)
        car8 = "CODE_TORVATRO_DEB ORLI"
        FilePut(55, car8)
        ' These arrays hold nbpoint zeros each, so the file carries five more blocks of nbpoint
        ' singles after volfrac.
        Dim x(nbpoint - 1) As Single
        Dim y(nbpoint - 1) As Single
        Dim alpha(nbpoint - 1) As Single
        Dim r_dqc(nbpoint - 1) As Single
        Dim delta(nbpoint - 1) As Single
        FilePut(55, nbpoint)
        FilePut(55, ph_sym_a)
        FilePut(55, ph_sym_b)
        FilePut(55, ph_sym_c)
        FilePut(55, ph_sym_alpha)
        FilePut(55, ph_sym_beta)
        FilePut(55, ph_sym_gamma)
        ' Passing False as ArrayIsDynamic writes no dimension descriptor, so the block size can
        ' only come from the nbpoint count written earlier.
        FilePut(55, phi1, , False)
        FilePut(55, phi0, , False)
        FilePut(55, phi2, , False)
        FilePut(55, volfrac, , False)
        FilePut(55, x, , False)
        FilePut(55, y, , False)
        FilePut(55, alpha, , False)
        FilePut(55, r_dqc, , False)
        FilePut(55, delta, , False)
        car8 = "CODE_TORVATRO_FIN ORLI"
        FilePut(55, car8, , False)
        car8 = "ENDOFFILE_ATEXFILE"
        FilePut(55, car8)
        FileClose(55)
        FileClose(66)
        ' This closes the progress display opened with debut_PGB before the loop.
        fin_PGB()
    End Sub

    ''' <summary>
    ''' The arrays are copied first, so the wrapping and the degree conversion below leave the
    ''' caller's list as it was.
    ''' </summary>
    Sub write_text_orilist(phi1 As Array, phi0 As Array, phi2 As Array, volfrac As Array, nbpoint As Integer, ph_sym_a As Single, ph_sym_b As Single, ph_sym_c As Single, ph_sym_alpha As Single, ph_sym_beta As Single, ph_sym_gamma As Single, lefile As String)
        phi1 = phi1.Clone : phi0 = phi0.Clone : phi2 = phi2.Clone : volfrac = volfrac.Clone
        ' FileMode.Create replaces any existing file at that path.
        Dim sw As New StreamWriter(New FileStream(lefile, FileMode.Create))
        sw.WriteLine("Torvatro-software Text File")
        ' The second line holds the lattice lengths and angles, as "a - b - c | alpha - beta -
        ' gamma".
        sw.WriteLine(ph_sym_a.ToString & " - " & ph_sym_b.ToString & " - " & ph_sym_c.ToString & " | " & ph_sym_alpha.ToString & " - " & ph_sym_beta.ToString & " - " & ph_sym_gamma.ToString)
        sw.WriteLine("nb of point : " & nbpoint.ToString)
        For i = 0 To nbpoint - 1
            If phi1(i) < 0 Then phi1(i) = phi1(i) + 2 * PI
            If phi0(i) < 0 Then phi0(i) = phi0(i) + 2 * PI
            If phi2(i) < 0 Then phi2(i) = phi2(i) + 2 * PI
            If volfrac(i) < 0 Then
                volfrac(i) = 0
            End If
        Next
        ' Degrees are computed after the wrap, so -π/2 becomes 3π/2 and is written as 270. Each
        ' line holds phi1, phi0, phi2 and the volume fraction, separated by single spaces, in the
        ' current culture's number format.
        For i = 0 To nbpoint - 1
            phi1(i) = phi1(i) * 180 / PI
            phi0(i) = phi0(i) * 180 / PI
            phi2(i) = phi2(i) * 180 / PI
            sw.WriteLine(phi1(i).ToString & " " & phi0(i).ToString & " " & phi2(i).ToString & " " & volfrac(i).ToString)
        Next
        sw.Close()
        fin_PGB()
    End Sub
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
    End Sub
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' leresize toggles between two states. The first click fills the primary screen's working area
    ''' from the top-left corner. The next click shrinks the form by 100 pixels each way and moves
    ''' it 40 pixels right and down, but only when its height is within 80 pixels of the screen
    ''' height. For example, a 1040-pixel form on a 1080 screen becomes 940.
    ''' </summary>
    Private Sub Btn_Small_maxi_Click(sender As Object, e As EventArgs)
        Dim ScreenHeigth As Integer
        Dim ScreenWidth As Integer
        If leresize = False Then
            ScreenWidth = Screen.PrimaryScreen.WorkingArea.Width
            ScreenHeigth = Screen.PrimaryScreen.WorkingArea.Height
            Me.Location = New Point(0, 0)
            Me.Height = ScreenHeigth
            Me.Width = ScreenWidth
            leresize = True
        Else
            ScreenHeigth = Screen.FromControl(Me).Bounds.Size.Height
            ScreenWidth = Screen.FromControl(Me).Bounds.Size.Width
            If Math.Abs(Me.Height - ScreenHeigth) < 80 Then
                Me.Height = Me.Height - 100
                Me.Width = Me.Width - 100
                Me.Location = New Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If
            leresize = False
        End If
    End Sub

    ''' <summary>
    ''' While the left button is held, the form's bottom-right corner follows the cursor, because
    ''' MousePosition and Location are both screen coordinates. The position is kept in the shared
    ''' newpoint.
    ''' </summary>
    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If
    End Sub

    ''' <summary>
    ''' Texturex_Succes is set and the parameters and data are prepared before the view form is
    ''' shown; the other view buttons repeat these same steps.
    ''' </summary>
    Private Sub btn_PolFig_Click(sender As Object, e As EventArgs) Handles btn_PolFig.Click
        Texturex_Succes = True
        ODF_CLMN.Read_Param_CLMN("texture")
        ODF_CLMN.Prepare_data_CLM()
        Pole_Figures.Show()
    End Sub

    Private Sub btn_Sections_Click(sender As Object, e As EventArgs) Handles btn_Sections.Click
        Texturex_Succes = True
        ODF_CLMN.Read_Param_CLMN("texture")
        ODF_CLMN.Prepare_data_CLM()
        Euler_Sections.Show()
    End Sub

    Private Sub btn_IPFs_Click(sender As Object, e As EventArgs) Handles btn_IPFs.Click
        Texturex_Succes = True
        ODF_CLMN.Read_Param_CLMN("texture")
        ODF_CLMN.Prepare_data_CLM()
        IPF.Show()
    End Sub

    Private Sub btn_compo_Click(sender As Object, e As EventArgs) Handles btn_compo.Click
        Texturex_Succes = True
        ' Without FULLVERSION, the parameters are not read and the components view is not opened;
        ' an information dialog is shown instead.
        If FULLVERSION = True Then
            ODF_CLMN.Read_Param_CLMN("texture")
            ODF_CLMN.Prepare_data_CLM()
            Components_XIPF.Show()
        Else
            Dim mytext As String = "This function is only activated for registered users"
            Dim result As System.Windows.Forms.DialogResult
            Dim KeepBoth As Boolean = False
            Dim AlwaysDo As Boolean = False
            Dim type As String = "info"
            Dim MsgForm As MessageBox
            MsgForm = New MessageBox(mytext, KeepBoth, AlwaysDo, type)
            result = MsgForm.ShowDialog()
            If result = Windows.Forms.DialogResult.Yes Then
            ElseIf result = Windows.Forms.DialogResult.No Then
            End If
        End If
    End Sub

    ''' <summary>
    ''' VPSC data has its own rotation routine, and any other type uses vazyrotate.
    ''' </summary>
    Private Sub btn_rot_data_Click(sender As Object, e As EventArgs) Handles btn_rot_data.Click
        If TORVATRO_TYPE = "VPSC" Then
            vazyrotate_VPSC()
        Else
            vazyrotate()
        End If
    End Sub

    Private Sub btn_rot_crystal_Click(sender As Object, e As EventArgs) Handles btn_rot_crystal.Click
        If TORVATRO_TYPE = "VPSC" Then
            vazyrotate_crystal_VPSC()
        Else
            ' For non-VPSC data, the crystal rotation is given the current type string.
            vazyrotate_crystal(TORVATRO_TYPE)
        End If
    End Sub
End Class
