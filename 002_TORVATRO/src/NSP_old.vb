' Drives noise reduction of an orientation map through the external FOR_NSP.exe program and shows
' its results. A run writes its settings to Options.ctl and starts the program without waiting. It
' then polls PROGRESS.TMP in a message-pumping loop until it reads 101 or more, after which
' TORVATRO_OUT_RESULTS.txt fills the result labels and the INITIAL and AFTER_n bitmaps can be
' picked with the buttons and the track bar. After a multi-file selection, each CTF file is first
' converted to a trimmed binary .atm file, and the program then runs on it, one file after
' another. Abort kills the running program and sets iabort, which each wait loop checks on every
' pass.
Imports System.IO
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Public Class NSP_old
    ''' <summary>
    ''' Size of the picture box just after load; zoom out stops at it and the reset button restores
    ''' it.
    ''' </summary>
    Dim saveW, saveH As Integer
    ''' <summary>
    ''' Base name of the bitmap that ColorButton loads from the working directory, such as INITIAL
    ''' or AFTER_3.
    ''' </summary>
    Dim ImageBMP As String
    ''' <summary>
    ''' Set to 1 by BtnAbort_Click and reset to 0 at each launch; the progress loops end their wait
    ''' when they see 1.
    ''' </summary>
    Dim iabort As Integer
    ''' <summary>
    ''' Cleared at the start of vazynoisered and set only when a run reaches its results or the
    ''' multi-file pass returns; BtnSaveMap_Click shows its message only when it is True.
    ''' </summary>
    Dim runfini As Boolean
    ''' <summary>
    ''' Held for the form's whole life and disposed in NSP_FormClosed.
    ''' </summary>
    Dim limage As Image

    Dim IsDragging As Boolean = False
    Dim StartPoint, StartPointini As Point
    Dim LocalMousePosition As Point

    Dim Aig_Trv As Integer
    ''' <summary>
    ''' Engt is the input and Resu the output of Rempl, passed through these fields rather than as
    ''' parameters.
    ''' </summary>
    Dim Resu, Engt As String


    'Multi
    Dim w As Integer
    ''' <summary>
    ''' Per-file paths and name parts of the multi-file selection, filled at the same index by
    ''' OpenFileDialog1_FileOk; each array has indices 0 to 300.
    ''' </summary>
    Dim DirNameNSP(300), DataFileFullNSP(300), FileExtensionNSP(300), FileSansExtXNSP(300) As String
    ''' <summary>
    ''' Number of files chosen; only the first nbfileNSP entries of the arrays above are read.
    ''' </summary>
    Dim nbfileNSP As Integer
    ''' <summary>
    ''' Set once a multi-file selection is accepted and never cleared here, so from then on
    ''' vazynoisered takes the multi-file path.
    ''' </summary>
    Dim flagmulti As Boolean = False

    Private Sub drawtrim()
        ' Refresh repaints the box first, which erases the lines from the previous call, because
        ' drawing done through CreateGraphics is not kept by the control.
        PictureBox1.Refresh()

        Using G As Graphics = PictureBox1.CreateGraphics(), P1 As New Pen(Brushes.OrangeRed, 3), P2 As New Pen(Brushes.DodgerBlue, 3), P3 As New Pen(Brushes.YellowGreen, 3), P4 As New Pen(Brushes.Yellow, 3)

        ' Pixel-to-image scale. Example: an 800-pixel-wide image of a 400-column map gives 2, so
        ' X1 = 10 is drawn at x = 20.
        Dim ratio As Single = PictureBox1.Image.Width / lo_EBSD.NbpixX
        ' X bounds are drawn as vertical lines and Y bounds as horizontal lines, each in its own
        ' colour.
        G.DrawLine(P1, New Point(NUD_trim_X1.Value * ratio, 0), New Point(NUD_trim_X1.Value * ratio, PictureBox1.Image.Height))
        G.DrawLine(P2, New Point(NUD_trim_X2.Value * ratio, 0), New Point(NUD_trim_X2.Value * ratio, PictureBox1.Image.Height))
        G.DrawLine(P3, New Point(0, NUD_trim_Y1.Value * ratio), New Point(PictureBox1.Image.Width, NUD_trim_Y1.Value * ratio))
        G.DrawLine(P4, New Point(0, NUD_trim_Y2.Value * ratio), New Point(PictureBox1.Image.Width, NUD_trim_Y2.Value * ratio))
        End Using

        ' Percentage removed is 1 minus kept over total. Example: a 400 by 300 map kept from X 0
        ' to 200 and Y 0 to 300 gives 1 - 60000 / 120000, which is 50%.
        lbl_trimedarea.Text = "Trimed Area: " & Math.Round((1 - ((NUD_trim_X2.Value - NUD_trim_X1.Value) * (NUD_trim_Y2.Value - NUD_trim_Y1.Value)) / lo_EBSD.NbpixX / lo_EBSD.NbpixY) * 100, 2).ToString & "%"
    End Sub


    ''' <summary>
    ''' Each result button follows the same steps: set the bitmap name, let ColorButton reset every
    ''' button and load the image, move the track bar to the matching position, then mark itself as
    ''' selected. Setting TrackBar1.Value from code does not raise Scroll, so this does not call
    ''' back into TrackBar1_Scroll.
    ''' </summary>
    Public Sub Btnini_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnini.Click
        ImageBMP = "INITIAL"
        ColorButton()
        TrackBar1.Value = 0
        Btnini.FlatStyle = FlatStyle.Standard
        Btnini.ForeColor = Color.GhostWhite
    End Sub

    ''' <summary>
    ''' Track bar position 1 maps to AFTER_8, and the positions count down to AFTER_1 at position 8.
    ''' </summary>
    Private Sub btn8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn8.Click
        ImageBMP = "AFTER_8"
        ColorButton()
        TrackBar1.Value = 1
        Btn8.FlatStyle = FlatStyle.Standard
        Btn8.ForeColor = Color.GhostWhite
    End Sub

    Private Sub btn7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn7.Click
        ImageBMP = "AFTER_7"
        ColorButton()
        TrackBar1.Value = 2
        Btn7.FlatStyle = FlatStyle.Standard
        Btn7.ForeColor = Color.GhostWhite
    End Sub

    Private Sub btn6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn6.Click
        ImageBMP = "AFTER_6"
        ColorButton()
        TrackBar1.Value = 3
        Btn6.FlatStyle = FlatStyle.Standard
        Btn6.ForeColor = Color.GhostWhite
    End Sub

    Private Sub btn5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn5.Click
        ImageBMP = "AFTER_5"
        ColorButton()
        TrackBar1.Value = 4
        Btn5.FlatStyle = FlatStyle.Standard
        Btn5.ForeColor = Color.GhostWhite
    End Sub

    Private Sub btn4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn4.Click
        ImageBMP = "AFTER_4"
        ColorButton()
        TrackBar1.Value = 5
        Btn4.FlatStyle = FlatStyle.Standard
        Btn4.ForeColor = Color.GhostWhite
    End Sub

    Private Sub btn3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn3.Click
        ImageBMP = "AFTER_3"
        ColorButton()
        TrackBar1.Value = 6
        Btn3.FlatStyle = FlatStyle.Standard
        Btn3.ForeColor = Color.GhostWhite
    End Sub

    Private Sub btn2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn2.Click
        ImageBMP = "AFTER_2"
        ColorButton()
        TrackBar1.Value = 7
        Btn2.FlatStyle = FlatStyle.Standard
        Btn2.ForeColor = Color.GhostWhite
    End Sub

    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn1.Click
        ImageBMP = "AFTER_1"
        ColorButton()
        TrackBar1.Value = 8
        Btn1.FlatStyle = FlatStyle.Standard
        Btn1.ForeColor = Color.GhostWhite
    End Sub

    ''' <summary>
    ''' Puts every result button back to the flat, dark-text look and then loads ImageBMP into the
    ''' picture box. The calling handler highlights its own button afterwards, so the order of these
    ''' steps matters.
    ''' </summary>
    Sub ColorButton()
        Btnini.ForeColor = Color.FromArgb(255, 38, 46, 54)
        Btn8.ForeColor = Color.FromArgb(255, 38, 46, 54)
        Btn7.ForeColor = Color.FromArgb(255, 38, 46, 54)
        Btn6.ForeColor = Color.FromArgb(255, 38, 46, 54)
        Btn5.ForeColor = Color.FromArgb(255, 38, 46, 54)
        Btn4.ForeColor = Color.FromArgb(255, 38, 46, 54)
        Btn3.ForeColor = Color.FromArgb(255, 38, 46, 54)
        Btn2.ForeColor = Color.FromArgb(255, 38, 46, 54)
        Btn1.ForeColor = Color.FromArgb(255, 38, 46, 54)

        Btnini.FlatStyle = FlatStyle.Flat
        Btn8.FlatStyle = FlatStyle.Flat
        Btn7.FlatStyle = FlatStyle.Flat
        Btn6.FlatStyle = FlatStyle.Flat
        Btn5.FlatStyle = FlatStyle.Flat
        Btn4.FlatStyle = FlatStyle.Flat
        Btn3.FlatStyle = FlatStyle.Flat
        Btn2.FlatStyle = FlatStyle.Flat
        Btn1.FlatStyle = FlatStyle.Flat

        ' The path is the working directory plus ImageBMP and .BMP, for example AFTER_3.BMP.
        Public_Functions.AutosizeImage(DirName_TORVATRO & "\" & ImageBMP & ".BMP", PictureBox1, PictureBoxSizeMode.Normal)
    End Sub

    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs)

        Me.PictureBox1.PointToClient(Cursor.Position)


    End Sub

    ''' <summary>
    ''' Runs the click handler for the new position, from INITIAL at 0 to AFTER_1 at 8, so the track
    ''' bar and the buttons stay in step.
    ''' </summary>
    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll

        If TrackBar1.Value = 0 Then
            Btnini_Click(sender, New System.EventArgs)
        End If
        If TrackBar1.Value = 1 Then
            btn8_Click(sender, New System.EventArgs)
        End If
        If TrackBar1.Value = 2 Then
            btn7_Click(sender, New System.EventArgs)
        End If
        If TrackBar1.Value = 3 Then
            btn6_Click(sender, New System.EventArgs)
        End If
        If TrackBar1.Value = 4 Then
            btn5_Click(sender, New System.EventArgs)
        End If
        If TrackBar1.Value = 5 Then
            btn4_Click(sender, New System.EventArgs)
        End If
        If TrackBar1.Value = 6 Then
            btn3_Click(sender, New System.EventArgs)
        End If
        If TrackBar1.Value = 7 Then
            btn2_Click(sender, New System.EventArgs)
        End If
        If TrackBar1.Value = 8 Then
            btn1_Click(sender, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' vazynoisered returns after the helper ends or on abort. The message follows only a run that
    ''' ended normally, and Close follows in both cases.
    ''' </summary>
    Private Sub BtnSaveMap_Click(sender As System.Object, e As System.EventArgs) Handles BtnSaveMap.Click
        ' True makes the program's stop level follow the track bar position instead of
        ' NUD_StopNei.
        Call vazynoisered(True)
        If runfini Then
            MsgBox("A file *_NR.torvatro has been created in your working directory", vbOKOnly + vbInformation, "A T E X - Info")
        End If
        Me.Close()
    End Sub

    Private Sub NUDspike_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NUDspike.ValueChanged
        ' The neighbour count for spikes can only be edited while the spike setting is not zero.
        If (NUDspike.Value <> 0) Then
            NUDneig.Enabled = True
        Else
            NUDneig.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Kills every process named FOR_NSP, then sets iabort. The wait loops call
    ''' Application.DoEvents, which is what lets this click run while they are waiting.
    ''' </summary>
    Private Sub BtnAbort_Click(sender As System.Object, e As System.EventArgs) Handles BtnAbort.Click
        Dim myprocess() As Process
        myprocess = Process.GetProcessesByName("FOR_NSP")
        For Each p As Process In myprocess
            p.Kill()
        Next
        iabort = 1
    End Sub

    ''' <summary>
    ''' At first only the band contrast image and the settings are shown; the result labels, buttons
    ''' and track bar stay hidden until a run writes its results.
    ''' </summary>
    Private Sub NSP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mypath = Application.StartupPath
        BtnSaveMap.Enabled = False
        btn_NSP.Enabled = True
        Label16.Visible = False
        Lblafter7.Visible = False
        Label18.Visible = False
        ResultsBox.Visible = False
        GB_btn.Visible = False
        GB_trim.Visible = False

        Panelim.Visible = True

        ' Image.FromFile keeps the PNG open while limage lives.
        limage = Image.FromFile(DirName_TORVATRO & "\BAND_CONTRAST " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png")

        ' The file name uses at most the first 8 characters of FileSansExt: for example,
        ' SAMPLE_0123 gives BAND_CONTRAST SAMPLE_0.png.
        Public_Functions.AutosizeImage((DirName_TORVATRO & "\BAND_CONTRAST " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"), PictureBox1, PictureBoxSizeMode.Normal)
        ' The box is sized to the image, and that size is kept as the zoom baseline.
        PictureBox1.Width = PictureBox1.Image.Width
        PictureBox1.Height = PictureBox1.Image.Height
        saveW = PictureBox1.Width
        saveH = PictureBox1.Height


        ' Maximum is set before Value, because a NumericUpDown value may not exceed its maximum.
        ' Each Value change also raises ValueChanged, so drawtrim runs here, after the image has
        ' been loaded.
        NUD_trim_X1.Maximum = lo_EBSD.NbpixX
        NUD_trim_Y1.Maximum = lo_EBSD.NbpixY
        NUD_trim_X2.Maximum = lo_EBSD.NbpixX
        NUD_trim_Y2.Maximum = lo_EBSD.NbpixY

        NUD_trim_X1.Value = 0
        NUD_trim_Y1.Value = 0
        ' X2 and Y2 default to the map size, which readctf treats as no trim.
        NUD_trim_X2.Value = lo_EBSD.NbpixX
        NUD_trim_Y2.Value = lo_EBSD.NbpixY

        Btnini.Visible = False
        Btn8.Visible = False
        Btn7.Visible = False
        Btn6.Visible = False
        Btn5.Visible = False
        Btn4.Visible = False
        Btn3.Visible = False
        Btn2.Visible = False
        Btn1.Visible = False
        TrackBar1.Visible = False
    End Sub

    ''' <summary>
    ''' Releases the PNG held by limage.
    ''' </summary>
    Private Sub NSP_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        If limage IsNot Nothing Then
            limage.Dispose()
            limage = Nothing
        End If
    End Sub

    Private Sub PictureBox1_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)
        StartPoint = PictureBox1.PointToScreen(New Point(e.X, e.Y))
        IsDragging = True
    End Sub

    Private Sub PictureBox1_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs)

        IsDragging = False
    End Sub

    Private Sub ToolStripBtnZoomPlus_Click(sender As Object, e As EventArgs) Handles ToolStripBtnZoomPlus.Click
        ' Each zoom step grows the box by 50 pixels on each side and reloads the image through
        ' AutosizeImage.
        PictureBox1.Width += 50
        PictureBox1.Height += 50
        PictureBox1.Location = StartPointini

        Public_Functions.AutosizeImage((DirName_TORVATRO & "\BAND_CONTRAST " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"), PictureBox1, PictureBoxSizeMode.Normal)
    End Sub

    Private Sub ToolStripBtnResize_Click(sender As Object, e As EventArgs) Handles ToolStripBtnResize.Click
        PictureBox1.Width = saveW
        PictureBox1.Height = saveH
        PictureBox1.Location = StartPointini

        Public_Functions.AutosizeImage((DirName_TORVATRO & "\BAND_CONTRAST " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"), PictureBox1, PictureBoxSizeMode.Normal)

    End Sub

    Private Sub ToolStripBtnZoomMoins_Click(sender As Object, e As EventArgs) Handles ToolStripBtnZoomMoins.Click
        ' Shrinks only while the box is larger than the size saved at load. Example: with saveW
        ' 600, a width of 650 goes back to 600, and a further click does nothing.
        If (PictureBox1.Width > saveW) Or (PictureBox1.Height > saveH) Then
            PictureBox1.Width = PictureBox1.Width - 50
            PictureBox1.Height = PictureBox1.Height - 50
            PictureBox1.Location = StartPointini

            Public_Functions.AutosizeImage((DirName_TORVATRO & "\BAND_CONTRAST " & FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) & ".png"), PictureBox1, PictureBoxSizeMode.Normal)
        End If
    End Sub

    ''' <summary>
    ''' Walks the selected files in order. Only the ctf case does work: readctf converts the file to
    ''' a trimmed .atm next to it, and vazynoisemulti then runs the program on that .atm before the
    ''' next file is read. The other extensions only show a message.
    ''' </summary>
    Private Sub vazynoiseread()
        For w As Integer = 0 To nbfileNSP - 1
            ' Lowercasing lets .CTF and .ctf take the same case.
            FileExtensionNSP(w) = StrConv(FileExtensionNSP(w), vbLowerCase)
            Select Case FileExtensionNSP(w)
                Case "torvatro"
                    Call readatex()
                Case "ben"
                    Call readatmben()
                Case "ctf"
                    Call readctf(DataFileFullNSP(w))
                    Call vazynoisemulti(DataFileFullNSP(w), w)
                Case "ang"
                    Call readang()
            End Select
        Next w
    End Sub

    Private Sub readatex()
        'Fichier .torvatro
        MsgBox("This functionnality is not ready for TORVATRO files", vbOKOnly + vbInformation, "A T E X - Info")

    End Sub

    Private Sub readatmben()
        'Fichier .atm
        MsgBox("This functionnality is not ready for ATM files", vbOKOnly + vbInformation, "A T E X - Info")

    End Sub

    ''' <summary>
    ''' Reads a CTF text file with VB file-number I/O, loads its pixels into lo_EBSD, and writes
    ''' them back as the binary .atm file that vazynoisemulti names in Options.ctl. It replaces
    ''' lo_EBSD's dimensions, steps and phase count with those of this file. If the file cannot be
    ''' opened, or a phase line is bad, it returns without writing the .atm, and vazynoiseread still
    ''' calls vazynoisemulti for that file.
    ''' </summary>
    Private Sub readctf(ByVal lefile As String)
        ' File number 44 is used by every FileOpen, LineInput, Input and FileClose call here.
        Dim num_fic_ori As Integer = 44
        Dim ligne As String
        Dim NXTmp As Object
        Try
            FileOpen(num_fic_ori, lefile, OpenMode.Input, OpenAccess.Read)
        Catch ex As Exception
            MsgBox("Error" & ex.ToString, vbOKOnly + vbInformation, "A T E X - Info")
            Exit Sub
        End Try
        For i = 1 To 4
            ligne = LineInput(num_fic_ori)
        Next i
        ' Each header value is preceded by a label field, which is read into NXTmp and dropped.
        ' The values are the column count, the row count, and the X and Y steps.
        Input(num_fic_ori, NXTmp)
        Input(num_fic_ori, lo_EBSD.NbpixX)
        Input(num_fic_ori, NXTmp)
        Input(num_fic_ori, lo_EBSD.NbpixY)
        Input(num_fic_ori, NXTmp)
        Input(num_fic_ori, lo_EBSD.stepX)
        Input(num_fic_ori, NXTmp)
        Input(num_fic_ori, lo_EBSD.stepY)

        ' Four more lines are skipped before the phase count.
        For i = 1 To 4
            ligne = LineInput(num_fic_ori)
        Next i

        Input(num_fic_ori, NXTmp)
        Input(num_fic_ori, lo_EBSD.Nbphase)

        ' These arrays have one slot per phase, with indices 0 to Nbphase - 1.
        Dim bonhkl_1(lo_EBSD.Nbphase - 1) As Single
        Dim bonhkl_2(lo_EBSD.Nbphase - 1) As Single
        Dim bonhkl_3(lo_EBSD.Nbphase - 1) As Single
        Dim VHKL_1(lo_EBSD.Nbphase - 1) As Single
        Dim VHKL_2(lo_EBSD.Nbphase - 1) As Single
        Dim VHKL_3(lo_EBSD.Nbphase - 1) As Single

        ' There is one line per phase, with two tab-separated fields of three values each
        ' separated by ";". A bad line closes the file and ends the read.
        For u = 0 To lo_EBSD.Nbphase - 1
            Try
                ligne = LineInput(num_fic_ori)

                Dim LE_Part_A() As String = ligne.Split(ControlChars.Tab)

                Dim Part_A() As String = LE_Part_A(0).Split(";")
                Dim Part_B() As String = LE_Part_A(1).Split(";")

                bonhkl_1(u) = Part_A(0)
                bonhkl_2(u) = Part_A(1)
                bonhkl_3(u) = Part_A(2)
                VHKL_1(u) = Part_B(0)
                VHKL_2(u) = Part_B(1)
                VHKL_3(u) = Part_B(2)

            Catch ex As Exception
                MsgBox("Error NbPhase", vbOKOnly + vbInformation, "A T E X - Info")
                FileClose(num_fic_ori)
                Exit Sub
            End Try
        Next

        Dim Sep As String = ControlChars.Tab

        Dim Raw_tbl As New DataTable("PIXELS")
        Raw_tbl.Clear()   ' Cette ligne sert a vider la table avant de l'utiliser
        Raw_tbl.Columns.Add("PHASES") ' Phase ID (number)
        Raw_tbl.Columns.Add("PHI1") 'Euler angles (3 columns)
        Raw_tbl.Columns.Add("PHI")
        Raw_tbl.Columns.Add("PHI2")
        Raw_tbl.Columns.Add("MAD") 'Mean Angular Deviation (MAD) of the indexing at this pixel (degrees)
        Raw_tbl.Columns.Add("BC") 'Band Contrast (0-255)
        Raw_tbl.Columns.Add("BS") ' Band Slope (0-255)

        ligne = LineInput(num_fic_ori) ' headers

        'Loop through the data fields
        For Num_Pix = 0 To lo_EBSD.nbpix - 1

            ligne = LineInput(num_fic_ori)

            'Split the rows with more than one space
            ligne = Trim(ligne)
            ' A trailing separator is dropped so that it does not produce an empty last field.
            If Mid(ligne, ligne.Length, 1) = Sep Then
                ligne = Mid(ligne, 1, ligne.Length - 1)
            End If
            ' Sep is a tab here; Rempl runs only when the separator is a space, and then it
            ' collapses runs of spaces.
            If Sep = " " Then
                Engt = ligne
                Rempl()
                ligne = Resu
            End If


            ' Field 0 is the phase, and fields 5 to 10 hold the three Euler angles, MAD, BC and
            ' BS; fields 1 to 4 are not kept.
            Dim LE_Part_A() As String = ligne.Split(Sep)

            Dim id11 As String = "0"
            Dim id22 As String = "0"
            Dim id33 As String = "0"
            Dim id44 As String = "0"
            Dim id55 As String = "0"
            Dim id66 As String = "0"
            Dim id77 As String = "0"

            id11 = LE_Part_A(0)
            id22 = LE_Part_A(5)
            id33 = LE_Part_A(6)
            id44 = LE_Part_A(7)
            id55 = LE_Part_A(8)
            id66 = LE_Part_A(9)
            id77 = LE_Part_A(10)

            Raw_tbl.Rows.Add(id11, id22, id33, id44, id55, id66, id77)

        Next Num_Pix

FinLecture:
        'End of ctf reading process here
        FileClose(num_fic_ori)

        ' The .atm name replaces the last four characters, the .ctf extension with its dot, so
        ' map.ctf becomes map.atm. vazynoisemulti builds the same name.
        Dim fname As String = lefile.Substring(0, Len(lefile) - 4) & ".atm"
        Dim TargetFile As New FileInfo(fname)
        Dim FS As FileStream
        ' The old file is deleted first because FileMode.OpenOrCreate does not truncate, so a
        ' shorter new file would keep the old file's tail.
        TargetFile.Delete()
        FS = New FileStream(fname, FileMode.OpenOrCreate, FileAccess.Write)
        Try
        Dim BinWriter As New BinaryWriter(FS)

        ' Full-map arrays, indexed as (column, row).
        ReDim lo_EBSD.Phase(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lo_EBSD.Phi1(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lo_EBSD.Phi0(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lo_EBSD.Phi2(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lo_EBSD.MAD(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lo_EBSD.BC(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        ReDim lo_EBSD.BS(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)

        ' v is the table row for pixel (i, j), counted with i fastest, so v = j * NbpixX + i.
        ' Example: with 100 columns, pixel (3, 2) is row 203.
        Dim v As Integer = -1

        For j = 0 To lo_EBSD.NbpixY - 1
            For i = 0 To lo_EBSD.NbpixX - 1
                v += 1

                lo_EBSD.Phase(i, j) = Raw_tbl.Rows(v).Item("PHASES")
                lo_EBSD.Phi1(i, j) = Raw_tbl.Rows(v).Item("PHI1")
                lo_EBSD.Phi0(i, j) = Raw_tbl.Rows(v).Item("PHI")
                lo_EBSD.Phi2(i, j) = Raw_tbl.Rows(v).Item("PHI2")
                lo_EBSD.MAD(i, j) = Raw_tbl.Rows(v).Item("MAD")
                lo_EBSD.BC(i, j) = Raw_tbl.Rows(v).Item("BC")
                lo_EBSD.BS(i, j) = Raw_tbl.Rows(v).Item("BS")

            Next
        Next

        ' Trim bounds are inclusive pixel indices, so the count is end - start + 1. With the
        ' defaults X1 = 0 and X2 = NbpixX the end is first brought back to NbpixX - 1, which
        ' gives the full range 0 to NbpixX - 1. Example: X1 = 10 and X2 = 50 give 41
        ' columns.
        Dim posx1, posy1, posx2, posy2, totalcol, totalrow As Integer

        posx1 = NUD_trim_X1.Value
        posy1 = NUD_trim_Y1.Value
        posx2 = NUD_trim_X2.Value
        posy2 = NUD_trim_Y2.Value

        If posx2 > lo_EBSD.NbpixX - 1 Then
            posx2 = lo_EBSD.NbpixX - 1
        End If
        If posy2 > lo_EBSD.NbpixY - 1 Then
            posy2 = lo_EBSD.NbpixY - 1
        End If


        totalcol = posx2 - posx1 + 1
        totalrow = posy2 - posy1 + 1

        ' If the count still exceeds the map, the full width is used, starting from 0.
        If totalcol > lo_EBSD.NbpixX Then
            posx2 = lo_EBSD.NbpixX - 1
            posx1 = 0
            totalcol = lo_EBSD.NbpixX
        End If

        If totalrow > lo_EBSD.NbpixY Then
            posy2 = lo_EBSD.NbpixY - 1
            posy1 = 0
            totalrow = lo_EBSD.NbpixY
        End If


        ' The header compares the raw control values with the defaults. With the defaults, X2 was
        ' clamped to NbpixX - 1 above and totalcol became NbpixX, so both branches write the same
        ' numbers.
        If NUD_trim_X1.Value = 0 And NUD_trim_Y1.Value = 0 And NUD_trim_X2.Value = lo_EBSD.NbpixX And NUD_trim_Y2.Value = lo_EBSD.NbpixY Then
            BinWriter.Write(lo_EBSD.NbpixX)
            BinWriter.Write(lo_EBSD.NbpixY)
        Else
            BinWriter.Write(totalcol)
            BinWriter.Write(totalrow)
        End If
        ' The header order is column count, row count, X step, Y step and phase count, then six
        ' values per phase.
        BinWriter.Write(lo_EBSD.stepX)
        BinWriter.Write(lo_EBSD.stepY)
        BinWriter.Write(lo_EBSD.Nbphase)
        For u = 0 To lo_EBSD.Nbphase - 1
            BinWriter.Write(bonhkl_1(u))
            BinWriter.Write(bonhkl_2(u))
            BinWriter.Write(bonhkl_3(u))
            BinWriter.Write(VHKL_1(u))
            BinWriter.Write(VHKL_2(u))
            BinWriter.Write(VHKL_3(u))
        Next

        ' Each field is written as its own plane over the trimmed window, row by row with the
        ' columns inside, in this order: phase, the three Euler angles, MAD, BC and BS.
        For j = posy1 To posy2
            For i = posx1 To posx2
                BinWriter.Write(lo_EBSD.Phase(i, j))
            Next
        Next
        Dim RDU As Single = 0
        For j = posy1 To posy2
            For i = posx1 To posx2
                ' Euler angles are converted from degrees to radians as Single: 180 becomes about
                ' 3.14159.
                RDU = lo_EBSD.Phi1(i, j) * Math.PI / 180.0#
                BinWriter.Write(RDU)
            Next
        Next
        For j = posy1 To posy2
            For i = posx1 To posx2
                RDU = lo_EBSD.Phi0(i, j) * Math.PI / 180.0#
                BinWriter.Write(RDU)
            Next
        Next
        For j = posy1 To posy2
            For i = posx1 To posx2
                RDU = lo_EBSD.Phi2(i, j) * Math.PI / 180.0#
                BinWriter.Write(RDU)
            Next
        Next
        For j = posy1 To posy2
            For i = posx1 To posx2
                BinWriter.Write(lo_EBSD.MAD(i, j))
            Next
        Next
        For j = posy1 To posy2
            For i = posx1 To posx2
                BinWriter.Write(lo_EBSD.BC(i, j))
            Next
        Next
        For j = posy1 To posy2
            For i = posx1 To posx2
                BinWriter.Write(lo_EBSD.BS(i, j))
            Next
        Next
        Finally
            ' The stream is closed even when a write fails.
            FS.Close()
        End Try
        Raw_tbl.Clear()   ' Cette ligne sert a vider la table des données avant de l'utiliser

    End Sub

    ''' <summary>
    ''' Copies Engt into Resu, dropping each space that is followed by another space, so runs of
    ''' spaces become one. Example: a, two spaces, b gives a, one space, b. The first space is
    ''' dropped because the next character is also a space; the second is kept because b follows.
    ''' Mid past the end returns an empty string, so a final space is kept.
    ''' </summary>
    Private Sub Rempl()
        Resu = ""
        For i As Integer = 1 To Len(Engt)
            If Mid(Engt, i, 1) = " " And Mid(Engt, i, 1) = Mid(Engt, i + 1, 1) Then
                Aig_Trv = 0
            Else
                Resu = Resu & Mid(Engt, i, 1)
            End If
        Next i
    End Sub


    Private Sub readang()
        'Fichier .ang
        MsgBox("This functionnality is not ready for ANG files", vbOKOnly + vbInformation, "A T E X - Info")
    End Sub

    ''' <summary>
    ''' Runs FOR_NSP.exe on the .atm made from one selected file and waits for it, like vazynoisered
    ''' but without reading results. If the program is already running, it shows a dialog and
    ''' returns without launching, whatever the answer, so that file is not processed. iabort is
    ''' reset on each call, so an abort ends only the current file's wait, and vazynoiseread goes on
    ''' with the next file.
    ''' </summary>
    Private Sub vazynoisemulti(ByVal lefile As String, ByVal nf As Integer)
        If CheckIfRunning("FOR_NSP") = True Then
            Dim tx As String = "Another calculation is running, please wait for its end before launch another." & vbCrLf &
                    "We also recommand to don't have the sets of date in the same folder"
            Dim saut As Boolean = False

            Dim mytitle As String = "echec"
            Dim result As DialogResult
            Dim MsgBox As New MessageBox(tx, saut, False, mytitle)
            result = MsgBox.ShowDialog()
            If result = DialogResult.Yes Then
            ElseIf result = DialogResult.No Then
            Else
                Exit Sub
            End If
        Else
            ' Options.ctl gets eight lines in a fixed order: the data path, NUDspike, NUDneig,
            ' NUD_minneigh, NUD_angletolspike, the stop level, 1 or 0 for CB_BCex, and NUD_BCex.
            ' vazynoisered writes the same layout.
            Dim chano3 As String = mypath & "\Options.ctl"
            Dim fichier As New IO.StreamWriter(chano3)
            Dim fname As String = lefile.Substring(0, Len(lefile) - 4) & ".atm"
            fichier.WriteLine(fname)
            fichier.WriteLine(NUDspike.Value)       'spike
            fichier.WriteLine(NUDneig.Value)        'neighbour for spike
            fichier.WriteLine(NUD_minneigh.Value)           'min number of neighbour
            fichier.WriteLine(NUD_angletolspike.Value)          'clean spike up to 
            fichier.WriteLine(NUD_StopNei.Value)
            If CB_BCex.Checked Then
                fichier.WriteLine(1)
                fichier.WriteLine(NUD_BCex.Value)
            Else
                fichier.WriteLine(0)
                fichier.WriteLine(NUD_BCex.Value)
            End If

            fichier.Close()

            Dim TTT As New IO.FileInfo(DirName_TORVATRO & "\PROGRESS.TMP")
            TTT.Delete()

            Shell(mypath & "\FOR_NSP.exe", AppWinStyle.MinimizedFocus, False)

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            BtnAbort.Enabled = True
            iabort = 0

            ' The title counts from 1: the first of three files shows map 1 over 3.
            debut_PGB("Noise Red. of map " & (nf + 1).ToString & " over " & nbfileNSP.ToString, 0, 0)

            Dim n As String = "0"
            Dim titi As String
            ' Same wait as in vazynoisered: values up to 100 move the bar and 101 ends it. Abort
            ' is checked on every pass.
            Do
                n = "0"
                Application.DoEvents()
                If iabort = 1 Then
                    Exit Do
                End If
                If File.Exists(DirName_TORVATRO & "\PROGRESS.TMP") Then
                    Dim myStream As New FileStream(DirName_TORVATRO & "\PROGRESS.TMP", FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    Dim myReader As New StreamReader(myStream)
                    Application.DoEvents()
                    If iabort = 1 Then
                        myReader.Close()
                        myStream.Close()
                        Exit Do
                    End If
                    ' titi takes n, which is "0" at this point, so any line other than "0" with a
                    ' value up to 100 moves the bar.
                    titi = n
                    n = myReader.ReadLine()
                    If (CDbl(n) <= 100) And titi <> n Then
                        active_PGB(CSng(n), 100, 0, 0)
                    End If
                    myReader.Close()
                    myStream.Close()
                End If
            Loop While CDbl(n) < 101
            ' This cleanup runs after both a finished wait and an aborted one.
            Me.Cursor = System.Windows.Forms.Cursors.Default
            btn_NSP.Enabled = True
            BtnAbort.Enabled = False
            NUDspike.Enabled = True
            Dim QQQ As New IO.FileInfo(DirName_TORVATRO & "\PROGRESS.TMP")
            QQQ.Delete()
            fin_PGB()
        End If
    End Sub

    ''' <summary>
    ''' Runs one noise reduction on the current map and shows its results or, after a multi-file
    ''' selection, hands over to vazynoiseread. flagsave True writes the track bar choice as the
    ''' stop level; False writes NUD_StopNei. Every single-map path that gets past the launch ends
    ''' at FinCalcul, which restores the controls and deletes the progress file; the multi-file path
    ''' returns before reaching it. If the program is already running, only the dialog is shown.
    ''' </summary>
    Private Sub vazynoisered(ByVal flagsave As Boolean)
        runfini = False
        If CheckIfRunning("FOR_NSP") = True Then
            Dim tx As String = "Another calculation is running, please wait for its end before launch another." & vbCrLf &
                    "We also recommand to don't have the sets of date in the same folder"
            Dim saut As Boolean = False

            Dim mytitle As String = "echec"
            Dim result As DialogResult
            Dim MsgBox As New MessageBox(tx, saut, False, mytitle)
            result = MsgBox.ShowDialog()
            If result = DialogResult.Yes Then
            ElseIf result = DialogResult.No Then
            Else
                Exit Sub
            End If
        Else
            Dim idiff As Integer

            ' In multi-file mode, runfini is set once all files have been processed, with no
            ' results display.
            If flagmulti = True Then
                Call vazynoiseread()
                runfini = True
                Exit Sub
            Else
                ' The settings are locked while the program runs; FinCalcul enables them again.
                GB_btn.Visible = True
                btn_NSP.Enabled = False
                NUDspike.Enabled = False
                NUDneig.Enabled = False
                Dim chano3 As String = mypath & "\Options.ctl"
                Dim fichier As New IO.StreamWriter(chano3)
                fichier.WriteLine(DataFileFull_TORVATRO)
                fichier.WriteLine(NUDspike.Value)       'spike
                fichier.WriteLine(NUDneig.Value)        'neighbour for spike
                fichier.WriteLine(NUD_minneigh.Value)           'min number of neighbour
                fichier.WriteLine(NUD_angletolspike.Value)          'clean spike up to 
                If flagsave = True Then
                    ' 8 - position + 1 maps the track bar to the neighbour count of the bitmap
                    ' shown: position 1 (AFTER_8) gives 8, position 8 (AFTER_1) gives 1, and
                    ' INITIAL at 0 gives 9.
                    fichier.WriteLine(8 - TrackBar1.Value + 1)              'Number of neighbour for clean before saving 
                Else
                    fichier.WriteLine(NUD_StopNei.Value)                   'Number of neighbour for clean before stop in ihm for user choice
                End If

                If CB_BCex.Checked Then
                    fichier.WriteLine(1)                                    'exclude BC mini from correction  
                    fichier.WriteLine(NUD_BCex.Value)
                Else
                    fichier.WriteLine(0)                                    'exclude BC mini from correction  
                    fichier.WriteLine(NUD_BCex.Value)
                End If

                fichier.Close()

                ' Deleting any old progress file before launch keeps a leftover value of 101 from
                ' ending the wait at once.
                Dim TTT As New IO.FileInfo(DirName_TORVATRO & "\PROGRESS.TMP")
                TTT.Delete()

                ' Shell returns without waiting; the loop below does the waiting.
                Shell(mypath & "\FOR_NSP.exe", AppWinStyle.MinimizedFocus, False)

                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

                BtnAbort.Enabled = True
                iabort = 0

                debut_PGB("Noise Reduction in progress", 0, 0)

                Dim n As String = "0"
                ' This reads the first line of PROGRESS.TMP. Values up to 100 move the bar, and
                ' 101 or more ends the wait. n is reset on each pass, so a missing file keeps the
                ' loop going. DoEvents and the abort check run on every pass, so Abort is seen
                ' even before the file exists.
                Do
                    n = "0"
                    Application.DoEvents()
                    If iabort = 1 Then
                        GoTo FinCalcul
                    End If
                    If File.Exists(DirName_TORVATRO & "\PROGRESS.TMP") Then
                        Dim myStream As New FileStream(DirName_TORVATRO & "\PROGRESS.TMP", FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                        Dim myReader As New StreamReader(myStream)
                        Application.DoEvents()
                        If iabort = 1 Then
                            myReader.Close()
                            myStream.Close()
                            GoTo FinCalcul
                        End If
                        ' n was reset to "0" at the top of the pass, so idiff is 0, and any value
                        ' from the file other than 0, up to 100, moves the bar.
                        idiff = CInt(n)
                        n = myReader.ReadLine()
                        If (CDbl(n) <= 100) And idiff <> CDbl(n) Then
                            active_PGB(CSng(n), 100, 0, 0)
                        End If
                        myReader.Close()
                        myStream.Close()
                    End If
                Loop While CDbl(n) < 101
                BtnAbort.Enabled = False
                Me.Cursor = System.Windows.Forms.Cursors.Default
                ' The view is reset to INITIAL before the results are read.
                ImageBMP = "INITIAL"
                ColorButton()
                Btnini.FlatStyle = FlatStyle.Standard
                Btnini.ForeColor = Color.GhostWhite

                ' This waits, pumping messages, until the helper has written its results file. If
                ' the helper has ended without writing it, the results display is skipped.
                Do
                    Application.DoEvents()
                    If CheckIfRunning("FOR_NSP") = False AndAlso Not File.Exists(DirName_TORVATRO & "\TORVATRO_OUT_RESULTS.txt") Then
                        GoTo FinCalcul
                    End If
                Loop Until File.Exists(DirName_TORVATRO & "\TORVATRO_OUT_RESULTS.txt")
                Dim myRead As New StreamReader(DirName_TORVATRO & "\TORVATRO_OUT_RESULTS.txt")
                ' The first ten lines fill, in order, the INITIAL label, the eight labels from
                ' AFTER_8 to AFTER_1, and the spike label.
                For q As Integer = 1 To 10
                    n = myRead.ReadLine()
                    If q = 1 Then
                        Lblini.Text = n
                    End If
                    If q = 2 Then
                        Lblafter8.Text = n
                    End If
                    If q = 3 Then
                        Lblafter7.Text = n
                    End If
                    If q = 4 Then
                        Lblafter6.Text = n
                    End If
                    If q = 5 Then
                        Lblafter5.Text = n
                    End If
                    If q = 6 Then
                        Lblafter4.Text = n
                    End If
                    If q = 7 Then
                        Lblafter3.Text = n
                    End If
                    If q = 8 Then
                        Lblafter2.Text = n
                    End If
                    If q = 9 Then
                        Lblafter1.Text = n
                    End If
                    If q = 10 Then
                        LblSpike.Text = n
                    End If
                Next
                myRead.Close()

                Label16.Visible = True
                Lblafter7.Visible = True
                Label18.Visible = True
                ResultsBox.Visible = True
                Btnini.Visible = True
                ' The eight result buttons and the track bar appear only if AFTER_8.BMP was
                ' written; otherwise only the INITIAL button is shown.
                If (File.Exists(DirName_TORVATRO & "\AFTER_8.BMP")) Then
                    Btn8.Visible = True
                    Btn7.Visible = True
                    Btn6.Visible = True
                    Btn5.Visible = True
                    Btn4.Visible = True
                    Btn3.Visible = True
                    Btn2.Visible = True
                    Btn1.Visible = True
                    Btn1.Text = "full"
                    Btn2.Text = "2"
                    Btn3.Text = "3"
                    Btn4.Text = "4"
                    Btn5.Text = "5"
                    Btn6.Text = "6"
                    Btn7.Text = "7"
                    Btn8.Text = "8"
                    ' With spikes on, the button whose count equals NUDneig gets a +S label; for
                    ' example, NUDneig = 3 shows 3+S, and at 1 the full label becomes 1+S.
                    If (NUDspike.Value <> 0) Then
                        If NUDneig.Value = 1 Then
                            Btn1.Text = "1+S"
                        End If
                        If NUDneig.Value = 2 Then
                            Btn2.Text = "2+S"
                        End If
                        If NUDneig.Value = 3 Then
                            Btn3.Text = "3+S"
                        End If
                        If NUDneig.Value = 4 Then
                            Btn4.Text = "4+S"
                        End If
                        If NUDneig.Value = 5 Then
                            Btn5.Text = "5+S"
                        End If
                        If NUDneig.Value = 6 Then
                            Btn6.Text = "6+S"
                        End If
                        If NUDneig.Value = 7 Then
                            Btn7.Text = "7+S"
                        End If
                        If NUDneig.Value = 8 Then
                            Btn8.Text = "8+S"
                        End If
                    Else
                        Btn1.Text = "full"
                        Btn2.Text = "2"
                        Btn3.Text = "3"
                        Btn4.Text = "4"
                        Btn5.Text = "5"
                        Btn6.Text = "6"
                        Btn7.Text = "7"
                        Btn8.Text = "8"
                    End If
                    TrackBar1.Visible = True
                    TrackBar1.Value = 0
                Else
                    TrackBar1.Visible = False
                End If


                PictureBox1.Visible = True


                BtnSaveMap.Enabled = True
                runfini = True

            End If
' Reached after a finished run by falling through, and by GoTo on abort or when no results file
' appears.
FinCalcul:
            Me.Cursor = System.Windows.Forms.Cursors.Default
            btn_NSP.Enabled = True
            BtnAbort.Enabled = False
            NUDspike.Enabled = True
            Dim QQQ As New IO.FileInfo(DirName_TORVATRO & "\PROGRESS.TMP")
            QQQ.Delete()
            fin_PGB()
        End If
    End Sub

    ''' <summary>
    ''' A plain run writes NUD_StopNei as the stop level.
    ''' </summary>
    Private Sub btn_NSP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_NSP.Click
        Call vazynoisered(False)
    End Sub

    ''' <summary>
    ''' GB_trim is shown once the dialog closes, whether or not files were accepted; the files
    ''' themselves are stored by OpenFileDialog1_FileOk.
    ''' </summary>
    Private Sub btn_multi_Click(sender As Object, e As EventArgs) Handles btn_multi.Click
        OpenFileDialog1.Multiselect = True
        OpenFileDialog1.Filter = "*.ang, *.ctf, *.ben, *.torvatro|*.ang;*.ctf;*.ben;*.torvatro;|All files|*.*"
        OpenFileDialog1.ShowDialog()
        GB_trim.Visible = True
    End Sub

    Private Sub OpenFileDialog1_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        ' A new selection overwrites the first entries; entries past the new count remain but are
        ' not read.
        nbfileNSP = OpenFileDialog1.FileNames.Length
        For w As Integer = 0 To nbfileNSP - 1
            DirNameNSP(w) = Path.GetDirectoryName(OpenFileDialog1.FileNames(w))
            DataFileFullNSP(w) = Path.GetFullPath(OpenFileDialog1.FileNames(w))
            ' This takes the extension without its dot, which vazynoiseread lowercases.
            FileExtensionNSP(w) = Path.GetExtension(DataFileFullNSP(w)).TrimStart("."c)
            FileSansExtXNSP(w) = Path.GetFileNameWithoutExtension(OpenFileDialog1.FileNames(w))
        Next w
        flagmulti = True
    End Sub

    ''' <summary>
    ''' A NumericUpDown whose Minimum rises above its Value takes the new Minimum, so NUDneig is
    ''' never below the stop level.
    ''' </summary>
    Private Sub NUD_StopNei_ValueChanged(sender As Object, e As EventArgs) Handles NUD_StopNei.ValueChanged
        NUDneig.Minimum = NUD_StopNei.Value
    End Sub

    Private Sub CB_BCex_CheckedChanged(sender As Object, e As EventArgs) Handles CB_BCex.CheckedChanged
        If CB_BCex.Checked Then
            NUD_BCex.Enabled = True
        Else
            NUD_BCex.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each trim control redraws the four lines and the trimmed percentage.
    ''' </summary>
    Private Sub NUD_trim_X1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_trim_X1.ValueChanged
        drawtrim()
    End Sub

    Private Sub NUD_trim_Y1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_trim_Y1.ValueChanged
        drawtrim()
    End Sub

    Private Sub NUD_trim_X2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_trim_X2.ValueChanged
        drawtrim()
    End Sub

    Private Sub NUD_trim_Y2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_trim_Y2.ValueChanged
        drawtrim()
    End Sub

    'fenetre
    Dim leX As Integer
    Dim leY As Integer
    Dim newpoint As Point = New Point
    Dim newsize As Size = New Size
    Dim leW As Integer
    Dim leH As Integer


    ''' <summary>
    ''' Records the cursor's offset from the form's top-left corner when the title area is pressed.
    ''' </summary>
    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseDown, Label4.MouseDown, PictureBox14.MouseDown, Panel2.MouseDown
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel1.MouseMove, Label4.MouseMove, PictureBox14.MouseMove, Panel2.MouseMove
        ' Keeps that offset while the left button is held. Example: a form at (100, 100) pressed
        ' at (130, 110) gives an offset of (30, 10); moving the cursor to (200, 150) puts the form
        ' at (170, 140).
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub


    ''' <summary>
    ''' Close raises FormClosed, which disposes limage, before the form itself is disposed.
    ''' </summary>
    Private Sub Btn_Small_Exit_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Small_Exit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As System.Object, e As System.EventArgs) Handles Btn_Small_mini.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

End Class
