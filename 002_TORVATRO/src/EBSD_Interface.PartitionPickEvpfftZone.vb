' Partitions an EBSD map by picked grains or value ranges, and picks the square zone used by the
' FDM EVPFFT tools. For grain partitioning, toggle buttons switch between two exclusive click
' modes (pick or remove). The export handlers turn the grain lists into a 0/1 mask, partitot, over
' the map, find its bounding box, and then either compute statistics or write a subset file. For
' the EVPFFT zone, init_EVPFFT finds the largest power-of-two square that fits the map and fills
' the size list. From then on, the size list and the X/Y offset spin boxes drive two steps:
' preview_zone crops the map arrays into the *_new arrays and shows them, and draw_zone_pd2 or
' draw_zone_full overlays the zone on PictureBox1. The spin box maximum is always set before the
' value, which keeps a PD2 square inside the map.
Imports System
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Menu
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports System.Speech
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Rebar
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Tab
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar.DropDownButton
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Linq
Imports System.Management
Imports LiveCharts.Wpf
Imports Accord.Video
Imports System.Collections.Concurrent

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form
#Region "EBSD Particulariser"

    Private Sub btn_parti_pickgrains_rem_Click(sender As Object, e As EventArgs) Handles btn_parti_pickgrains_rem.Click
        ' Unchecks the other map tools so that a click on the map is handled only by the partition
        ' picking mode.
        ToolStripBtnInfoGrain.Checked = False
        ToolStripMeasure.Checked = False
        ToolStripBtnSuper.Checked = False
        ToolStripBtnEllipse.Checked = False
        ToolStripBtnNeigh.Checked = False

        ' Without grain detection there are no grain ids to pick, so the mode is refused. The
        ' dialog result is read, but both cases do nothing.
        If GrSize Is Nothing Then
            Dim message As String = "Please perform a grain detection before"
            Dim caption As String = "info"
            Dim result As DialogResult
            Dim No_button As Boolean = False
            Dim Yes_button As Boolean = False
            result = New MessageBox(message, Yes_button, No_button, caption).ShowDialog()
            Select Case result
                Case System.Windows.Forms.DialogResult.Yes
                Case System.Windows.Forms.DialogResult.No
            End Select
            pickgrain_parti_flag_rem = False
            Return
        End If

        ' Clicking the active pick mode turns both modes off. Otherwise pick mode turns on and
        ' remove mode turns off, so at most one of the two is ever set. The dark ARGB colour marks
        ' an idle button and the translucent DodgerBlue marks the active one.
        If pickgrain_parti_flag_rem Then
            pickgrain_parti_flag_rem = False
            removegrain_parti_flag_rem = False
            btn_parti_removegrains_rem.BackColor = Color.FromArgb(255, 43, 51, 59)
            btn_parti_pickgrains_rem.BackColor = Color.FromArgb(255, 43, 51, 59)
        Else
            pickgrain_parti_flag_rem = True
            removegrain_parti_flag_rem = False
            btn_parti_removegrains_rem.BackColor = Color.FromArgb(255, 43, 51, 59)
            btn_parti_pickgrains_rem.BackColor = Color.FromArgb(32, Color.DodgerBlue)
        End If

        ' The non-_rem pick and remove modes are always cleared, so the two pairs of partition
        ' buttons never both hold an active mode.
        pickgrain_parti_flag = False
        removegrain_parti_flag = False
        btn_parti_removegrains.BackColor = Color.FromArgb(255, 43, 51, 59)
        btn_parti_pickgrains.BackColor = Color.FromArgb(255, 43, 51, 59)

    End Sub
    ''' <summary>
    ''' Mirror of the pick toggle for remove mode. Clicking the active remove mode turns both off;
    ''' otherwise remove turns on and pick turns off.
    ''' </summary>
    Private Sub btn_parti_removegrains_rem_Click(sender As Object, e As EventArgs) Handles btn_parti_removegrains_rem.Click
        ToolStripBtnInfoGrain.Checked = False
        ToolStripMeasure.Checked = False
        ToolStripBtnSuper.Checked = False
        ToolStripBtnEllipse.Checked = False
        ToolStripBtnNeigh.Checked = False
        ' When no grain detection exists, only the pick flag is cleared before returning.
        If GrSize Is Nothing Then
            Dim message As String = "Please perform a grain detection before"
            Dim caption As String = "info"
            Dim result As DialogResult
            Dim No_button As Boolean = False
            Dim Yes_button As Boolean = False
            result = New MessageBox(message, Yes_button, No_button, caption).ShowDialog()
            Select Case result
                Case System.Windows.Forms.DialogResult.Yes
                Case System.Windows.Forms.DialogResult.No
            End Select
            pickgrain_parti_flag_rem = False
            Return
        End If
        If removegrain_parti_flag_rem Then
            removegrain_parti_flag_rem = False
            pickgrain_parti_flag_rem = False
            btn_parti_removegrains_rem.BackColor = Color.FromArgb(255, 43, 51, 59)
            btn_parti_pickgrains_rem.BackColor = Color.FromArgb(255, 43, 51, 59)
        Else
            removegrain_parti_flag_rem = True
            pickgrain_parti_flag_rem = False
            btn_parti_removegrains_rem.BackColor = Color.FromArgb(32, Color.DodgerBlue)
            btn_parti_pickgrains_rem.BackColor = Color.FromArgb(255, 43, 51, 59)
        End If
        pickgrain_parti_flag = False
        removegrain_parti_flag = False
        btn_parti_removegrains.BackColor = Color.FromArgb(255, 43, 51, 59)
        btn_parti_pickgrains.BackColor = Color.FromArgb(255, 43, 51, 59)

    End Sub

    ''' <summary>
    ''' Each section label folds or unfolds its panel through repli_Petit_Panel, which also receives
    ''' the panel's matching size control.
    ''' </summary>
    Private Sub Label_EBSD_parti_byrange_Click(sender As Object, e As EventArgs) Handles Label_EBSD_parti_byrange.Click
        repli_Petit_Panel(Panel_EBSD_parti_byrange, Panel_EBSD_parti_byrange_Taille)
    End Sub
    Private Sub label_EBSD_parti_adding_Click(sender As Object, e As EventArgs) Handles label_EBSD_parti_adding.Click
        repli_Petit_Panel(Panel_EBSD_parti_adding, Panel_EBSD_parti_adding_taille)
    End Sub
    Private Sub Label_EBSD_parti_trim_Click(sender As Object, e As EventArgs) Handles Label_EBSD_parti_trim.Click
        repli_Petit_Panel(Panel_EBSD_parti_trim, Panel_EBSD_parti_trim_Taille)
    End Sub
    Private Sub label_EBSD_parti_removing_Click(sender As Object, e As EventArgs) Handles label_EBSD_parti_removing.Click
        repli_Petit_Panel(Panel_EBSD_parti_removing, Panel_EBSD_parti_removing_taille)
    End Sub
    Private Sub label_EBSD_parti_binning_Click(sender As Object, e As EventArgs) Handles Label_EBSD_parti_binning.Click
        repli_Petit_Panel(Panel_EBSD_parti_binning, Panel_EBSD_parti_binning_taille)
    End Sub
    ''' <summary>
    ''' Reads range 1, and reads ranges 2 and 3 only when the quantity spin box asks for that many.
    ''' Then vazypartitionne applies them.
    ''' </summary>
    Private Sub btn_Parti_range_Click(sender As Object, e As EventArgs) Handles btn_Parti_range.Click
        chope_range_1()
        If NUD_Parti_Quantities.Value > 1 Then chope_range_2()
        If NUD_Parti_Quantities.Value > 2 Then chope_range_3()
        vazypartitionne()
    End Sub
    ''' <summary>
    ''' Each preview button reads only its own range and passes its index and NOT checkbox state to
    ''' seeparti.
    ''' </summary>
    Private Sub btn_parti_see_1_Click(sender As Object, e As EventArgs) Handles btn_parti_see_1.Click
        chope_range_1()
        seeparti(1, CB_parti_NOT_1.Checked, True)
    End Sub
    Private Sub btn_parti_see_2_Click(sender As Object, e As EventArgs) Handles btn_parti_see_2.Click
        chope_range_2()
        seeparti(2, CB_parti_NOT_2.Checked, True)
    End Sub
    Private Sub btn_parti_see_3_Click(sender As Object, e As EventArgs) Handles btn_parti_see_3.Click
        chope_range_3()
        seeparti(3, CB_parti_NOT_3.Checked, True)
    End Sub
    Private Sub btn_pick_gr_parti_Click(sender As Object, e As EventArgs) Handles btn_pick_gr_parti.Click
        If GrSize Is Nothing Then
            Dim message As String = "Please perform a grain detection before"
            Dim caption As String = "info"
            Dim result As DialogResult
            Dim No_button As Boolean = False
            Dim Yes_button As Boolean = False
            result = New MessageBox(message, Yes_button, No_button, caption).ShowDialog()
            Select Case result
                Case System.Windows.Forms.DialogResult.Yes
                Case System.Windows.Forms.DialogResult.No
            End Select
            Exit Sub
        End If
        ' Builds a mask over the whole map. Pixels belonging to any grain in pickedgrlist become 1
        ' and every other pixel stays 0.
        ReDim partitot(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        Dim iz As Integer
        Dim xmi As Integer = 1000000000
        Dim xma As Integer = 1000000000
        Dim ymi As Integer = -1
        Dim yma As Integer = -1
        Dim g As Integer
        ' A grain listed twice just marks the same pixels again. An empty list leaves the mask all
        ' zero.
        For k = 0 To pickedgrlist.Count - 1
            g = pickedgrlist(k)
            iz = 0
            For i = 0 To lo_EBSD.NbpixX - 1
                For j = 0 To lo_EBSD.NbpixY - 1
                    ' iz counts the pixels found for grain g. Once iz equals NbPixInGrain(g), the
                    ' scan jumps to the next grain instead of reading the rest of the map.
                    If g = igrain(i, j) Then
                        partitot(i, j) = 1
                        iz = iz + 1
                        If NbPixInGrain(g) = iz Then GoTo 100
                    End If
                Next
            Next
100:
        Next
        ' This pass finds the mask's bounding box. xmi tracks the smallest i, xma the smallest j,
        ' ymi the largest i and yma the largest j. The 1000000000 and -1 starting values are
        ' replaced by the first set pixel. For example, set pixels at (3,7) and (10,2) give xmi=3,
        ' xma=2, ymi=10, yma=7.
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                If partitot(i, j) > 0 Then
                    partitot(i, j) = 1
                    If i < xmi Then xmi = i
                    If j < xma Then xma = j
                    If i > ymi Then ymi = i
                    If j > yma Then yma = j
                End If
            Next
        Next
        ' With the stat box checked, the mask goes to stat_before_parti. Otherwise a "_SUB_" file
        ' name is derived from the loaded .ebsd.torvatro path and the masked subset is written
        ' there. The bounds are passed as min i, max i, min j, max j.
        If CB_partionning_stat.Checked Then
            stat_before_parti(partitot)
        Else
            Dim dirLOC As String = cree_nom_de_fichier_suffix(datafilefull_TORVATRO, ".ebsd.torvatro", "_SUB_")
            Distrib.write_torvatro_subset(partitot, xmi, ymi, xma, yma, dirLOC, lo_EBSD.KIKU_flag, True, True, "Partitioning Grains")
        End If
    End Sub
    Private Sub btn_pick_gr_parti_rem_Click(sender As Object, e As EventArgs) Handles btn_pick_gr_parti_rem.Click
        If GrSize Is Nothing Then
            Dim message As String = "Please perform a grain detection before"
            Dim caption As String = "info"
            Dim result As DialogResult
            Dim No_button As Boolean = False
            Dim Yes_button As Boolean = False
            result = New MessageBox(message, Yes_button, No_button, caption).ShowDialog()
            Select Case result
                Case System.Windows.Forms.DialogResult.Yes
                Case System.Windows.Forms.DialogResult.No
            End Select
            Exit Sub
        End If
        ' Inverse of the pick export: every pixel starts at 1, and pixels of grains in
        ' pickedgrlist_rem are cleared to 0. An empty list therefore keeps the whole map.
        ReDim partitot(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                partitot(i, j) = 1
            Next
        Next
        Dim g As Integer
        For k = 0 To pickedgrlist_rem.Count - 1
            g = pickedgrlist_rem(k)
            ' Each grain is searched over the full map with no early exit, so every pixel of every
            ' listed grain is cleared.
            For i = 0 To lo_EBSD.NbpixX - 1
                For j = 0 To lo_EBSD.NbpixY - 1
                    If g = igrain(i, j) Then partitot(i, j) = 0
                Next
            Next
        Next
        ' Same bounding box scan as the pick export, now over the pixels left after removal.
        Dim xmi As Integer = 1000000000
        Dim xma As Integer = 1000000000
        Dim ymi As Integer = -1
        Dim yma As Integer = -1
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                If partitot(i, j) > 0 Then
                    partitot(i, j) = 1
                    If i < xmi Then xmi = i
                    If j < xma Then xma = j
                    If i > ymi Then ymi = i
                    If j > yma Then yma = j
                End If
            Next
        Next
        If CB_partionning_stat.Checked Then
            stat_before_parti(partitot)
        Else
            Dim dirLOC As String = cree_nom_de_fichier_suffix(datafilefull_TORVATRO, ".ebsd.torvatro", "_SUB_")
            Distrib.write_torvatro_subset(partitot, xmi, ymi, xma, yma, dirLOC, lo_EBSD.KIKU_flag, True, True, "Partitioning Grains")
        End If

    End Sub

#End Region
    ''' <summary>
    ''' PD2 ends up as the largest power of two not above the shorter map side. For example, with s
    ''' = 300 the loop stops at ns = 9 because 512 &gt; 300, so PD2 = 2^8 = 256. If s is 1, the loop
    ''' never runs and PD2 = 1.
    ''' </summary>
    Private Sub init_EVPFFT()
        Dim s As Integer = Math.Min(lo_EBSD.NbpixX, lo_EBSD.NbpixY)
        Dim ns As Integer = 1
        While 2 ^ ns <= s
            ns = ns + 1
            PD2 = PD2 * 2
        End While

        PD2 = 2 ^ (ns - 1)

        ' Lists every square size from 32 up to PD2. When PD2 is below 32 or above 1024, no case
        ' matches and only "Full map" is offered.
        CB_Size.Items.Clear()
        CB_Size.Items.Add("Full map")
        Select Case PD2
            Case 32
                CB_Size.Items.Add("32 x 32")
            Case 64
                CB_Size.Items.Add("32 x 32")
                CB_Size.Items.Add("64 x 64")
            Case 128
                CB_Size.Items.Add("32 x 32")
                CB_Size.Items.Add("64 x 64")
                CB_Size.Items.Add("128 x 128")
            Case 256
                CB_Size.Items.Add("32 x 32")
                CB_Size.Items.Add("64 x 64")
                CB_Size.Items.Add("128 x 128")
                CB_Size.Items.Add("256 x 256")
            Case 512
                CB_Size.Items.Add("32 x 32")
                CB_Size.Items.Add("64 x 64")
                CB_Size.Items.Add("128 x 128")
                CB_Size.Items.Add("256 x 256")
                CB_Size.Items.Add("512 x 512")
            Case 1024
                CB_Size.Items.Add("32 x 32")
                CB_Size.Items.Add("64 x 64")
                CB_Size.Items.Add("128 x 128")
                CB_Size.Items.Add("256 x 256")
                CB_Size.Items.Add("512 x 512")
                CB_Size.Items.Add("1024 x 1024")
        End Select
        Dim fullsize As Boolean = True
        NUD_X_PD2.Minimum = 0
        NUD_Y_PD2.Minimum = 0
        ' PD2 never exceeds the shorter side, so both maxima are zero or positive. With NbpixX =
        ' 300 and PD2 = 256, the X offset runs from 0 to 44 and is first centred at 22.
        NUD_X_PD2.Maximum = lo_EBSD.NbpixX - PD2
        NUD_Y_PD2.Maximum = lo_EBSD.NbpixY - PD2
        NUD_X_PD2.Value = (lo_EBSD.NbpixX - PD2) \ 2
        NUD_Y_PD2.Value = (lo_EBSD.NbpixY - PD2) \ 2
        ' Changing the selection of a freshly cleared list raises CB_Size_SelectedIndexChanged
        ' here, after the spin box limits above are set, so the full map pins both offsets to 0.
        CB_Size.SelectedItem = CB_Size.Items(0)
        ' Errors from the preview are ignored, so a failed crop just leaves the previous preview
        ' image.
        Try
            preview_zone(fullsize)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Moving an offset re-crops the preview and redraws the zone overlay. EVPFFT_full_flag is
    ''' re-derived from the selected size so the drawing matches the list choice.
    ''' </summary>
    Private Sub NUD_Y_PD2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Y_PD2.ValueChanged
        Try
            If CB_Size.SelectedItem = "Full map" Then
                Dim fullsize As Boolean = True
                preview_zone(fullsize)
                EVPFFT_full_flag = True
            Else
                Dim fullsize As Boolean = False
                preview_zone(fullsize)
                EVPFFT_full_flag = False
            End If


            If EVPFFT_full_flag Then
                draw_zone_full()
            Else
                draw_zone_pd2(PD2)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shared with the NUD_taillepoints and NUD_nbpoint spin boxes, so changing either of them also
    ''' rebuilds the preview and redraws the overlay.
    ''' </summary>
    Private Sub NUD_X_PD2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_X_PD2.ValueChanged, NUD_taillepoints.ValueChanged, NUD_nbpoint.ValueChanged
        Try
            If CB_Size.SelectedItem = "Full map" Then
                Dim fullsize As Boolean = True
                preview_zone(fullsize)
                EVPFFT_full_flag = True
            Else
                Dim fullsize As Boolean = False
                preview_zone(fullsize)
                EVPFFT_full_flag = False
            End If
            If EVPFFT_full_flag Then
                draw_zone_full()
            Else
                draw_zone_pd2(PD2)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Both offset boxes are enabled first. Only the Full map case disables them again, after
    ''' pinning their range and value to 0.
    ''' </summary>
    Private Sub CB_Size_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Size.SelectedIndexChanged
        NUD_X_PD2.Enabled = True
        NUD_Y_PD2.Enabled = True
        Try
            Select Case CB_Size.SelectedItem
                Case "32 x 32"
                    PD2 = 32
                    EVPFFT_full_flag = False
                Case "64 x 64"
                    PD2 = 64
                    EVPFFT_full_flag = False
                Case "128 x 128"
                    PD2 = 128
                    EVPFFT_full_flag = False
                Case "256 x 256"
                    PD2 = 256
                    EVPFFT_full_flag = False
                Case "512 x 512"
                    PD2 = 512
                    EVPFFT_full_flag = False
                Case "1024 x 1024"
                    PD2 = 1024
                    EVPFFT_full_flag = False
                Case "Full map"
                    EVPFFT_full_flag = True
                    NUD_X_PD2.Minimum = 0
                    NUD_Y_PD2.Minimum = 0
                    NUD_X_PD2.Maximum = 0
                    NUD_Y_PD2.Maximum = 0
                    NUD_X_PD2.Value = 0
                    NUD_Y_PD2.Value = 0
                    NUD_X_PD2.Enabled = False
                    NUD_Y_PD2.Enabled = False
            End Select
            ' For a square size, the offset ranges are widened or narrowed and both offsets are
            ' re-centred. Maximum is set before Value because NumericUpDown rejects a value above
            ' its maximum. Each Value change also raises the ValueChanged handlers above.
            If EVPFFT_full_flag = False Then
                NUD_X_PD2.Minimum = 0
                NUD_Y_PD2.Minimum = 0
                NUD_X_PD2.Maximum = lo_EBSD.NbpixX - PD2
                NUD_Y_PD2.Maximum = lo_EBSD.NbpixY - PD2
                NUD_X_PD2.Value = (lo_EBSD.NbpixX - PD2) \ 2
                NUD_Y_PD2.Value = (lo_EBSD.NbpixY - PD2) \ 2
            End If
            preview_zone(EVPFFT_full_flag)
            ' The overlay is drawn only while the EVPFFT panel is enabled. The preview crop is
            ' rebuilt regardless.
            If Panel_EVPFFT.Enabled Then
                If EVPFFT_full_flag Then
                    draw_zone_full()
                Else
                    draw_zone_pd2(PD2)
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub btn_genere_Click_1(sender As Object, e As EventArgs) Handles btn_genere.Click
        vazygenere_non_periodic()
    End Sub
    Private Sub btn_EVPFFT_Statique_Click(sender As Object, e As EventArgs) Handles btn_EVPFFT_Statique.Click
        EVP_FFT.Show()
    End Sub
    Private Sub btn_genere_Click(sender As Object, e As EventArgs) Handles btn_EVPFFT_Dynamique.Click
        FDDM_EVPFFT.Show()
    End Sub

    ''' <summary>
    ''' Draws the chosen PD2 square over PictureBox1 through CreateGraphics. The drawing is not
    ''' kept, so it is lost on the next repaint. Refresh is called first so the previous overlay is
    ''' erased before drawing.
    ''' </summary>
    Private Sub draw_zone_pd2(pd2 As Integer)
        Dim corX As Single
        Try
            PictureBox1.Refresh()
            Panel43.Refresh()
            ' corX converts map pixels to image pixels using the image's longer side. For example,
            ' a 600-wide image of a 300-column map gives corX = 2, so an offset of 22 draws at x =
            ' 44 and a 256 square is 512 wide.
            If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
                corX = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
            Else
                corX = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
            End If
            Dim graphic = PictureBox1.CreateGraphics()
            Dim rectangleEVPFFTF As Rectangle
            rectangleEVPFFTF.X = NUD_X_PD2.Value * corX
            rectangleEVPFFTF.Y = NUD_Y_PD2.Value * corX
            rectangleEVPFFTF.Width = pd2 * corX
            rectangleEVPFFTF.Height = rectangleEVPFFTF.Width
            Dim penF As New Pen(Brushes.GreenYellow, 3)
            graphic.DrawRectangle(penF, rectangleEVPFFTF)

            Dim rectangleEVPFFTZ As Rectangle
            ' The dashed inner square is inset by pd2/20 on each side, so it is 10% narrower. With
            ' pd2 = 256 and corX = 2, the inset is 25.6 and the width is 512 - 51.2, both rounded
            ' when stored in the Integer rectangle fields.
            rectangleEVPFFTZ.X = NUD_X_PD2.Value * corX + pd2 / 10 / 2 * corX
            rectangleEVPFFTZ.Y = NUD_Y_PD2.Value * corX + pd2 / 10 / 2 * corX
            rectangleEVPFFTZ.Width = pd2 * corX - pd2 / 10 * corX
            rectangleEVPFFTZ.Height = rectangleEVPFFTZ.Width
            Dim pento As New Pen(Brushes.OrangeRed, 2)
            pento.DashStyle = Drawing2D.DashStyle.Dash
            graphic.DrawRectangle(pento, rectangleEVPFFTZ)
            ' The four filled rectangles dim everything outside the selected square with alpha 196
            ' out of 255: the strip above it, the strip below it, the part left of it and the part
            ' right of it.
            Dim tranc As Integer = 196
            Dim dimbrush As New SolidBrush(Color.FromArgb(tranc, 38, 46, 54))
            Dim rectangleEVPFFT1 As Rectangle
            rectangleEVPFFT1.X = 0
            rectangleEVPFFT1.Y = 0
            rectangleEVPFFT1.Width = lo_EBSD.NbpixX * corX
            rectangleEVPFFT1.Height = NUD_Y_PD2.Value * corX
            graphic.FillRectangle(dimbrush, rectangleEVPFFT1)
            Dim rectangleEVPFFT2 As Rectangle
            rectangleEVPFFT2.X = 0
            rectangleEVPFFT2.Y = NUD_Y_PD2.Value * corX + rectangleEVPFFTF.Height
            rectangleEVPFFT2.Width = lo_EBSD.NbpixX * corX
            rectangleEVPFFT2.Height = (lo_EBSD.NbpixY - NUD_Y_PD2.Value) * corX - rectangleEVPFFTF.Height + 1
            graphic.FillRectangle(dimbrush, rectangleEVPFFT2)
            Dim rectangleEVPFFT3 As Rectangle
            rectangleEVPFFT3.X = 0
            rectangleEVPFFT3.Y = NUD_Y_PD2.Value * corX
            rectangleEVPFFT3.Width = NUD_X_PD2.Value * corX
            rectangleEVPFFT3.Height = rectangleEVPFFTF.Height
            graphic.FillRectangle(dimbrush, rectangleEVPFFT3)
            Dim rectangleEVPFFT4 As Rectangle
            rectangleEVPFFT4.X = NUD_X_PD2.Value * corX + rectangleEVPFFTF.Width
            rectangleEVPFFT4.Y = NUD_Y_PD2.Value * corX
            rectangleEVPFFT4.Width = (lo_EBSD.NbpixX - NUD_X_PD2.Value) * corX - rectangleEVPFFTF.Width
            rectangleEVPFFT4.Height = rectangleEVPFFTF.Height
            graphic.FillRectangle(dimbrush, rectangleEVPFFT4)

            ' A cross of 10 pixels each way marks the square's top-left corner, which is the point
            ' set by the two offsets. The label is drawn just above it.
            Dim penC As New Pen(Brushes.DodgerBlue, 3)
            graphic.DrawLine(penC, New Point(rectangleEVPFFTF.X - 10, rectangleEVPFFTF.Y), New Point(rectangleEVPFFTF.X + 10, rectangleEVPFFTF.Y))
            graphic.DrawLine(penC, New Point(rectangleEVPFFTF.X, rectangleEVPFFTF.Y - 10), New Point(rectangleEVPFFTF.X, rectangleEVPFFTF.Y + 10))

            Dim font As New Font("Arial", 10, FontStyle.Bold)
            Dim fontbrush As New SolidBrush(Color.GreenYellow)
            graphic.DrawString(" FDM EVPFFT selected zone", font, fontbrush, New Point(rectangleEVPFFTF.X + 10, rectangleEVPFFTF.Y - 20))
            fontbrush.Dispose()
            font.Dispose()
            penC.Dispose()
            dimbrush.Dispose()
            pento.Dispose()
            penF.Dispose()
            graphic.Dispose()

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Full-map variant of the overlay. It outlines the whole map and draws a dashed inner frame.
    ''' </summary>
    Private Sub draw_zone_full()
        Dim corX As Single
        Try
            PictureBox1.Refresh()
            Panel43.Refresh()
            If PictureBox1.BackgroundImage.Width > PictureBox1.BackgroundImage.Height Then
                corX = PictureBox1.BackgroundImage.Width / lo_EBSD.NbpixX
            Else
                corX = PictureBox1.BackgroundImage.Height / lo_EBSD.NbpixY
            End If
            Dim graphic = PictureBox1.CreateGraphics()
            Dim rectangleEVPFFT As Rectangle
            rectangleEVPFFT.X = 0
            rectangleEVPFFT.Y = 0
            rectangleEVPFFT.Width = lo_EBSD.NbpixX * corX
            rectangleEVPFFT.Height = lo_EBSD.NbpixY * corX
            Dim penF As New Pen(Brushes.GreenYellow, 3)
            graphic.DrawRectangle(penF, rectangleEVPFFT)

            ' EVPFFT_maxlongueur is stored on the form as a side effect. The inner frame is inset
            ' by a twentieth of the longer side on each edge of both axes. For example, a 300 x
            ' 200 map gives an inset of 15 map pixels, so the frame is 270 x 170.
            EVPFFT_maxlongueur = Math.Max(lo_EBSD.NbpixX, lo_EBSD.NbpixY)
            Dim rectangleEVPFFT2 As Rectangle
            rectangleEVPFFT2.X = EVPFFT_maxlongueur / 10 / 2 * corX
            rectangleEVPFFT2.Y = EVPFFT_maxlongueur / 10 / 2 * corX
            rectangleEVPFFT2.Width = lo_EBSD.NbpixX * corX - EVPFFT_maxlongueur / 10 * corX
            rectangleEVPFFT2.Height = lo_EBSD.NbpixY * corX - EVPFFT_maxlongueur / 10 * corX
            Dim pento As New Pen(Brushes.OrangeRed, 2)
            pento.DashStyle = Drawing2D.DashStyle.Dash
            graphic.DrawRectangle(pento, rectangleEVPFFT2)

            Dim font As New Font("Arial", 12, FontStyle.Bold)
            Dim fontbrush As New SolidBrush(Color.GreenYellow)
            graphic.DrawString(" FDM EVPFFT full map", font, fontbrush, New Point(rectangleEVPFFT2.X + 10, rectangleEVPFFT2.Y + 10))
            fontbrush.Dispose()
            font.Dispose()
            pento.Dispose()
            penF.Dispose()
            graphic.Dispose()

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Copies an nbpixX_new x nbpixY_new block of the map into the *_new arrays, starting at the
    ''' spin box offsets. For example, PD2 = 64 with offsets (10, 20) copies columns 10 to 73 and
    ''' rows 20 to 83 into indices 0 to 63.
    ''' </summary>
    Private Sub preview_zone(ByRef fullsize As Boolean)
        Try
            ' For the full map the block is the whole map, and the Full map selection pins both
            ' offsets to 0 so the copy starts at the origin.
            If fullsize Then
                nbpixX_new = lo_EBSD.NbpixX
                nbpixY_new = lo_EBSD.NbpixY
            Else
                nbpixX_new = PD2
                nbpixY_new = PD2
            End If
            ' ReDim without Preserve drops the previous crop, so every call rebuilds all seven
            ' arrays from the current map.
            ReDim phi1_new(nbpixX_new - 1, nbpixY_new - 1)
            ReDim phi0_new(nbpixX_new - 1, nbpixY_new - 1)
            ReDim phi2_new(nbpixX_new - 1, nbpixY_new - 1)
            ReDim phas_new(nbpixX_new - 1, nbpixY_new - 1)
            ReDim BC_new(nbpixX_new - 1, nbpixY_new - 1)
            ReDim BS_new(nbpixX_new - 1, nbpixY_new - 1)
            ReDim MAD_new(nbpixX_new - 1, nbpixY_new - 1)
            Dim Xmin As Integer = NUD_X_PD2.Value
            Dim Ymin As Integer = NUD_Y_PD2.Value
            Dim Xmax As Integer = NUD_X_PD2.Value + nbpixX_new
            Dim Ymax As Integer = NUD_Y_PD2.Value + nbpixY_new
            Dim locx As Integer = -1
            Dim locy As Integer = -1
            For i = Xmin To Xmax - 1
                locx = locx + 1
                locy = -1
                For j = Ymin To Ymax - 1
                    locy = locy + 1
                    Dim kikut As Integer = lo_EBSD.NbpixX
                    phi1_new(locx, locy) = lo_EBSD.Phi1(i, j)
                    phi0_new(locx, locy) = lo_EBSD.Phi0(i, j)
                    phi2_new(locx, locy) = lo_EBSD.Phi2(i, j)
                    phas_new(locx, locy) = lo_EBSD.Phase(i, j)

                    BC_new(locx, locy) = lo_EBSD.BC(i, j)
                    BS_new(locx, locy) = lo_EBSD.BS(i, j)
                    MAD_new(locx, locy) = lo_EBSD.MAD(i, j)
                Next
            Next

            ' The cropped Euler angles and phases are rendered with fait_new_map and shown in
            ' PB_data_selected. BC, BS and MAD are copied but are not used for this image.
            Dim Image As Bitmap
            Image = fait_new_map(nbpixX_new, nbpixY_new, phi1_new, phi0_new, phi2_new, phas_new, 1)
            AutosizeImage_EBSDmap(Image, PB_data_selected, PictureBoxSizeMode.AutoSize)
        Catch ex As Exception

        End Try

    End Sub
End Class
