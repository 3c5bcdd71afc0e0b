' Handles the pattern tab of the HR_EBSD form: choosing a map pixel, drawing its pattern with
' overlays, and estimating a background pattern. Moving the mouse over the map turns the cursor
' into clamped pixel coordinates, which can be snapped to a grain reference pixel, and then asks
' TAB_Pattern___Update_GUI___PictureBox to redraw using a mode string. Checkboxes and colour
' buttons store their state in shared form fields and redraw only the parts they affect. Mask
' regions are read from a five-row grid, one column per region, and are drawn only after they pass
' validation. The background is a running mean of randomly picked patterns that stops once it
' changes little between checks, and it can then be saved as a TIFF.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting
Imports TORVATRO.Public_Functions
Imports TORVATRO.MOD_Interface
Imports TORVATRO.MOD_Graphics
Imports TORVATRO.MOD_Pattern
Imports TORVATRO.MOD_Power
Imports TORVATRO.MOD_File_and_Directory
Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only while EventsOn and TAB_Pattern_Map_MouseMoveOn are both set, so changes made in
    ''' code and a frozen map leave the chosen pixel as it is.
    ''' </summary>
    Private Sub PB_TAB_Pattern_Map_MouseMove(sender As Object, e As MouseEventArgs) Handles PB_TAB_Pattern_Map.MouseMove
        If EventsOn = False Then Return
        If TAB_Pattern_Map_MouseMoveOn = False Then Return

        ' Int floors the scaled position, so with a ratio of 2.5 a cursor at X=101 gives 40.4,
        ' which becomes pixel 40.
        TAB_Pattern_Display_PixX = Int(e.X / PB_TAB_Pattern_Map_Ratio)
        TAB_Pattern_Display_PixY = Int(e.Y / PB_TAB_Pattern_Map_Ratio)
        ' Clamping keeps a cursor on or past the image edge inside the map, so that with
        ' Map_NbpixX=200 a computed 203 becomes 199.
        TAB_Pattern_Display_PixX = Math.Max(0, Math.Min(TAB_Pattern_Display_PixX, Map_NbpixX - 1))
        TAB_Pattern_Display_PixY = Math.Max(0, Math.Min(TAB_Pattern_Display_PixY, Map_NbpixY - 1))

        ' The grain number is kept even when the pixel is snapped below, so the grain display
        ' still shows the grain under the cursor.
        TAB_Pattern_Display_GrNb = Pix_GrainID(TAB_Pattern_Display_PixX, TAB_Pattern_Display_PixY)

        ' In reference-only mode the hovered pixel is replaced by a reference pixel. AUTO and CUST
        ' use the grain's own reference and snap only when the grain number is positive. UNIQ
        ' always uses one fixed pixel, whatever the grain.
        If TAB_Pattern_Display_RefOnly Then
            Select Case TAB_Map_Refs_Method
                Case "AUTO"
                    If TAB_Pattern_Display_GrNb > 0 Then
                        TAB_Pattern_Display_PixX = Grain_Ref_Default(TAB_Pattern_Display_GrNb).X
                        TAB_Pattern_Display_PixY = Grain_Ref_Default(TAB_Pattern_Display_GrNb).Y
                    End If
                Case "CUST"
                    If TAB_Pattern_Display_GrNb > 0 Then
                        TAB_Pattern_Display_PixX = Grain_Ref_Custom(TAB_Pattern_Display_GrNb).X
                        TAB_Pattern_Display_PixY = Grain_Ref_Custom(TAB_Pattern_Display_GrNb).Y
                    End If
                Case "UNIQ"
                    TAB_Pattern_Display_PixX = TAB_Map_Refs_Uniq_X
                    TAB_Pattern_Display_PixY = TAB_Map_Refs_Uniq_Y
            End Select
        End If

        TAB_Pattern___Update_GUI___PictureBox("pattern_and_pc")

    End Sub

    ''' <summary>
    ''' Copies the checkbox into TAB_Pattern_PlotPC, then refreshes the header and only the PC
    ''' overlay instead of reloading the pattern.
    ''' </summary>
    Private Sub CB_TAB_Pattern_PlotPC_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Pattern_PlotPC.CheckedChanged
        If EventsOn = False Then Return

        If CB_TAB_Pattern_PlotPC.Checked = True Then
            TAB_Pattern_PlotPC = True
        Else
            TAB_Pattern_PlotPC = False
        End If


        TAB_Pattern___Update_GUI___Header_PB_Kiku()
        TAB_Pattern___Update_GUI___PictureBox("pc_only")
    End Sub

    ''' <summary>
    ''' A cancelled dialog leaves the colour as it was and redraws nothing.
    ''' </summary>
    Private Sub Btn_TAB_Pattern_PlotPC_Color_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Pattern_PlotPC_Color.Click
        If EventsOn = False Then Return

        If ColorDialog_HR_EBSD.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TAB_Pattern_PlotPC_Color = ColorDialog_HR_EBSD.Color

            TAB_Pattern___Update_GUI___Header_PB_Kiku()
            TAB_Pattern___Update_GUI___PictureBox("pc_only")
        End If

    End Sub

    ''' <summary>
    ''' The flag is stored and only the header is refreshed; the pattern picture box is not redrawn
    ''' here.
    ''' </summary>
    Private Sub CB_TAB_Pattern_Draw_Mask_All_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Pattern_Draw_Mask_All.CheckedChanged
        If EventsOn = False Then Return

        If CB_TAB_Pattern_Draw_Mask_All.Checked = True Then
            TAB_Pattern_Draw_Mask_All = True
        Else
            TAB_Pattern_Draw_Mask_All = False
        End If

        TAB_Pattern___Update_GUI___Header_PB_Kiku()
    End Sub

    ''' <summary>
    ''' Only R, G and B of the chosen colour take effect, because TAB_Pattern___Draw_Mask_All forces
    ''' the alpha to 120.
    ''' </summary>
    Private Sub Btn_TAB_Pattern_Mask_All_Color_Click(sender As Object, e As EventArgs)
        If ColorDialog_HR_EBSD.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TAB_Pattern_Mask_All_Color = ColorDialog_HR_EBSD.Color

            TAB_Pattern___Update_GUI___Header_PB_Kiku()
        End If
    End Sub

    Private Sub Btn_TAB_Pattern_Mask_Plot_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Pattern_Mask_Plot.Click
        If EventsOn = False Then Return
        ' Kiku_ID zero or below for the current pattern index means there is nothing to draw the
        ' mask over.
        If Kiku_ID(Kiku_LePix) <= 0 Then Return

        TAB_Pattern___Update_GUI___PictureBox("pc_and_mask")
    End Sub

    ''' <summary>
    ''' While mouse tracking is on, the numeric boxes are synced with EventsOn cleared, so handlers
    ''' that check EventsOn do not fire again. Update repaints each box immediately.
    ''' </summary>
    Private Sub TAB_Pattern___Draw_Pattern()

        If TAB_Pattern_Map_MouseMoveOn = True Then
            EventsOn = False
            NUD_TAB_Pattern_Display_GrNb.Value = TAB_Pattern_Display_GrNb
            NUD_TAB_Pattern_Display_GrNb.Update()
            NUD_TAB_Pattern_Display_PixX.Value = TAB_Pattern_Display_PixX
            NUD_TAB_Pattern_Display_PixX.Update()
            NUD_TAB_Pattern_Display_PixY.Value = TAB_Pattern_Display_PixY
            NUD_TAB_Pattern_Display_PixY.Update()
            EventsOn = True
        End If

        ' Row-major linear index into the map: with Map_NbpixX=200, pixel (5,3) gives 3*200+5=605.
        Kiku_LePix = TAB_Pattern_Display_PixY * Map_NbpixX + TAB_Pattern_Display_PixX

        ' Shows the raw pattern with the quick filter while tracking the mouse or when Kiku_ID is
        ' 0; otherwise it draws the background-corrected pattern.
        If (TAB_Pattern_Map_MouseMoveOn Or Kiku_ID(Kiku_LePix) = 0) Then
            HR_EBSD___Pattern_ShowKiku(PB_TAB_Pattern_Kiku, Kiku_LePix, TAB_Pattern_Display_QckFilt)
        Else
            HR_EBSD___Pattern_BackgroundCorr(PB_TAB_Pattern_Kiku, Kiku_LePix)
        End If

    End Sub

    ''' <summary>
    ''' Each grid column is one region. Row 0 holds the shape letter, rows 1–2 the position, and
    ''' rows 3–4 the width and height. Letters other than E, R or D (either case) draw nothing.
    ''' </summary>
    Private Sub TAB_Pattern___Draw_Mask_RB()

        ' Drawing goes straight onto the screen surface through CreateGraphics, so a later repaint
        ' of the picture box erases these outlines.
        Dim AN_graph As Graphics = PB_TAB_Pattern_Kiku.CreateGraphics
        Dim myshape As String
        Dim X0, Y0, W, H As Single
        Dim regiColor As Color
        For regiID = 0 To TAB_Pattern_Mask_RB_RegNb - 1

            If TAB_Pattern___Draw_Mask_RB___Check_Definition(regiID) = False Then Continue For

            myshape = DataGrid_TAB_Pattern_Mask_RB.Rows(0).Cells(regiID).Value
            X0 = DataGrid_TAB_Pattern_Mask_RB.Rows(1).Cells(regiID).Value
            Y0 = DataGrid_TAB_Pattern_Mask_RB.Rows(2).Cells(regiID).Value
            W = DataGrid_TAB_Pattern_Mask_RB.Rows(3).Cells(regiID).Value
            H = DataGrid_TAB_Pattern_Mask_RB.Rows(4).Cells(regiID).Value
            ' The region index is reversed for the colour position: with 4 regions, region 0
            ' passes 3 and region 3 passes 0.
            regiColor = jetcolorbar(-3, TAB_Pattern_Mask_RB_RegNb - 1, TAB_Pattern_Mask_RB_RegNb - 1 - regiID)

            Select Case myshape
                Case "E", "e"
                    Graphics___draw_Ellipse_FromItsCentre(AN_graph, PB_TAB_Pattern_Kiku_Ratio, X0, Y0, W, H, regiColor, 2, True)
                Case "R", "r"
                    Graphics___draw_Rectangle_FromItsULC(AN_graph, PB_TAB_Pattern_Kiku_Ratio, X0, Y0, W, H, regiColor, 2, True)
                Case "D", "d"
                    Graphics___draw_Donut_FromItsCentre(AN_graph, PB_TAB_Pattern_Kiku_Ratio, X0, Y0, W, H, regiColor, 2, True)
            End Select

        Next

        AN_graph.Flush()
        AN_graph.Dispose()

    End Sub

    ''' <summary>
    ''' Returns False when the shape or either position cell is empty or a size is not positive. For
    ''' a donut, the row-3 value must also be strictly smaller than the row-4 value: 30 and 50 pass,
    ''' but 50 and 30 or 40 and 40 fail.
    ''' </summary>
    Private Function TAB_Pattern___Draw_Mask_RB___Check_Definition(maskID As Integer) As Boolean

        Dim t_ok As Boolean = True

        'Check is a type is defined
        If DataGrid_TAB_Pattern_Mask_RB.Rows(0).Cells(maskID).Value Is Nothing Then t_ok = False

        'Check is a position is defined
        If DataGrid_TAB_Pattern_Mask_RB.Rows(1).Cells(maskID).Value Is Nothing Then t_ok = False
        If DataGrid_TAB_Pattern_Mask_RB.Rows(2).Cells(maskID).Value Is Nothing Then t_ok = False

        'Check is a width/height is defined
        If DataGrid_TAB_Pattern_Mask_RB.Rows(3).Cells(maskID).Value <= 0 Or DataGrid_TAB_Pattern_Mask_RB.Rows(3).Cells(maskID).Value Is Nothing Then t_ok = False
        If DataGrid_TAB_Pattern_Mask_RB.Rows(4).Cells(maskID).Value <= 0 Or DataGrid_TAB_Pattern_Mask_RB.Rows(4).Cells(maskID).Value Is Nothing Then t_ok = False

        'Check is the width/height combination makes sense for donut (W>H)
        If t_ok = True Then
            If (DataGrid_TAB_Pattern_Mask_RB.Rows(0).Cells(maskID).Value = "D" Or DataGrid_TAB_Pattern_Mask_RB.Rows(0).Cells(maskID).Value = "d") Then
                If DataGrid_TAB_Pattern_Mask_RB.Rows(3).Cells(maskID).Value >= DataGrid_TAB_Pattern_Mask_RB.Rows(4).Cells(maskID).Value Then t_ok = False
            End If
        End If

        Return t_ok

    End Function

    ''' <summary>
    ''' Covers every pattern pixel whose entry in TAB_Pattern_Mask_All_Int1D is 1 or more with a
    ''' square of side PB_TAB_Pattern_Kiku_Ratio.
    ''' </summary>
    Private Sub TAB_Pattern___Draw_Mask_All()

        'Set the color
        Dim mycolor As Color = TAB_Pattern_Mask_All_Color
        ' Alpha 120 of 255 keeps the pattern visible under the mask.
        mycolor = Color.FromArgb(120, mycolor.R, mycolor.G, mycolor.B)

        'For loop on all pixels
        Dim AN_graph As Graphics = PB_TAB_Pattern_Kiku.CreateGraphics
        Dim Ci As Integer
        For PixY As Integer = 0 To Kiku_H - 1
            ' The mask array is row-major with width Kiku_W. With ratio 2, pixel (10,4) fills a
            ' 2×2 square at (20,8).
            Ci = PixY * Kiku_W
            For PixX As Integer = 0 To Kiku_W - 1
                If TAB_Pattern_Mask_All_Int1D(Ci + PixX) < 1 Then Continue For
                AN_graph.FillRectangle(New SolidBrush(mycolor), New RectangleF(PixX * PB_TAB_Pattern_Kiku_Ratio, PixY * PB_TAB_Pattern_Kiku_Ratio, PB_TAB_Pattern_Kiku_Ratio, PB_TAB_Pattern_Kiku_Ratio))
            Next
        Next
        AN_graph.Dispose()

    End Sub

    ''' <summary>
    ''' Argument errors show a message and exit without assigning a result, so the caller gets
    ''' Nothing. Passing a picture box shows a grayscale preview at each check.
    ''' </summary>
    Public Function Compute_Background_Pattern(Optional my_picturebox As PictureBox = Nothing,
                                               Optional refresh_rate As Integer = 10,
                                               Optional threshold_prct As Single = 0.02) As Single()

        'Get some info
        Dim NbpixX As Integer = lo_EBSD.NbpixX
        Dim NbpixY As Integer = lo_EBSD.NbpixY
        ' NbPix and size1d are last indices, not counts, which is why Next gets NbPix+1 as its
        ' exclusive upper bound.
        Dim NbPix As Integer = NbpixX * NbpixY - 1
        Dim XholSiz As Integer = lo_EBSD.KIKU_largeur
        Dim YholSiz As Integer = lo_EBSD.KIKU_hauteur
        Dim MAP_pat As Integer
        Dim size1d As Integer = XholSiz * YholSiz - 1

        ''Open bin and read profile
        Dim MyRandomGenerator As New Random
        Dim Kik1d(size1d) As Single
        Dim IsNotConverged As Boolean = True
        Dim it As Integer
        Dim NbPatUsed As Integer = 0
        Dim PreviousAvgKiku As Single()
        ReDim PreviousAvgKiku(size1d)
        Dim variation As Single
        Dim beUpdated As Boolean = False
        If my_picturebox IsNot Nothing Then beUpdated = True

        Dim BankGePrepro As Single()
        ReDim BankGePrepro(size1d)

        'Check argument values
        If refresh_rate < 1 Then MsgBox___Fail_OK("Argument ""refresh_rate"" in function ""Compute_Background_Pattern"" must be > 0. ") : Exit Function
        If (threshold_prct < 0.001 Or threshold_prct > 0.5) Then MsgBox___Fail_OK("Argument ""threshold_prct"" in function ""Compute_Background_Pattern"" must be betwween 0.001 and 0.5.") : Exit Function

        Do While IsNotConverged
            it += 1
            Do
                ' Pixels whose KIKU_coormap entry is 0 are drawn again until a nonzero one comes
                ' up.
                MAP_pat = MyRandomGenerator.Next(0, NbPix + 1)
            Loop Until lo_EBSD.KIKU_coormap(MAP_pat) <> 0
            Kik1d = Pattern___Sng1D_from_BinaryFile(MAP_pat)
            NbPatUsed += 1
            ' Incremental mean: with n=3, a mean of 90 and a new value of 120 give
            ' 2/3*90+1/3*120=100.
            Dim tati As Single = (NbPatUsed - 1) / NbPatUsed
            Dim toto As Single = 1 / NbPatUsed
            For I As Integer = 0 To size1d
                BankGePrepro(I) = tati * BankGePrepro(I) + toto * Kik1d(I)
            Next

            ' Every refresh_rate patterns the mean is compared with the previous snapshot. The
            ' counter resets only when the mean has not converged.
            If it = refresh_rate Then

                If beUpdated Then
                    Dim PreViewImage As Bitmap = BMP_8bits_from_8bits_image(Pattern___Convert_Sng1D_to_Xbits(BankGePrepro, 1), XholSiz, YholSiz, "GRAYSCALE")
                    PicBox___Image_Zoom_and_TopLeftAlignment(my_picturebox, PreViewImage, InterpolationMode.HighQualityBilinear)
                End If

                variation = 0
                For I As Integer = 0 To size1d
                    ' Dividing by at least 1 keeps zero or tiny previous values from blowing up
                    ' the ratio. The first check compares against a zeroed snapshot, so it usually
                    ' reports a large change.
                    variation += Math.Abs((PreviousAvgKiku(I) - BankGePrepro(I)) / Math.Max(1, PreviousAvgKiku(I)))
                    PreviousAvgKiku(I) = BankGePrepro(I)
                Next
                ' This gives the mean relative change per pixel: a threshold of 0.02 stops once
                ' pixels moved 2% on average since the last check.
                variation /= (size1d + 1)

                If variation <= threshold_prct Then
                    IsNotConverged = False
                Else
                    it = 0
                End If

            End If

        Loop

        Return BankGePrepro

    End Function

    Private Sub Btn_TAB_Pattern_CmpBkgd_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Pattern_CmpBkgd.Click
        If EventsOn = False Then Return

        debut_PGB_indet("Computing background")
        ' A threshold of 0.001 is the tightest value the function accepts, so convergence can take
        ' many patterns. The preview appears in the pattern picture box.
        Dim BankGe As Single() = Compute_Background_Pattern(PB_TAB_Pattern_Kiku, 10, 0.001)
        fin_PGB_indet()

        'Prompt to save file
        Dim saveinfo As OpenDialogInfo = Directory___SaveFileDialog(SaveFileDialog_HR_EBSD, KIKU_File_Info.folder, "Save background image", ".tiff", Nothing)
        ' Cancelling the dialog throws away the computed background without saving.
        If saveinfo.fullpath Is Nothing Then Exit Sub

        'Convert floats to 0-255
        For i = 0 To BankGe.Length - 1
            ' Averages are rounded to whole intensities before being converted with Kiku_PixOct.
            BankGe(i) = Math.Round(BankGe(i))
        Next

        'Conversion et save
        Dim image_8bit As Byte()
        image_8bit = Pattern___Convert_Sng1D_to_Xbits(BankGe, Kiku_PixOct)
        Img___Save_Bytes1D_to_TIFF(saveinfo.fullpath, image_8bit, Kiku_PixOct, Kiku_W, Kiku_H)

    End Sub

End Class
