' Draws a micron scale bar and a grid over the displayed micrograph, keeps the chosen microscope
' objective and its pixel size in step across the combo box, the objective radio buttons, the
' numeric fields and the current image record in lo_OPTI, applies binning, and routes picture-box
' clicks to several interaction modes. Lengths on screen become µm by multiplying by divideBy,
' which gives image pixels, and then by the pixel size. Selecting a microscope relabels the radio
' buttons. Checking a radio button runs Remplissage_Pixel_Size, which loads the pixel size into
' the fields and onto the current image, and then the image is redrawn. PictureBox1_MouseDown uses
' the shared fields nbclick, x1, y1, x2 and y2 as a two-click state across the measure, crop, edit
' and grain modes.
Imports System.Drawing.Drawing2D
Imports Accord.Imaging.Converters
Imports Accord.Imaging.Filters
Imports Microsoft.Win32
Imports TORVATRO.OPTI



Partial Public Class Microscope_Optique
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------
    Private Sub Draw_Scale_Bar(ByRef G As Graphics, ByRef PicBox_width As Integer, ByRef PiCBox_heigth As Integer)
        ' Draws a horizontal bar with end ticks near the bottom-left of the display, with a label
        ' above it giving its length in µm. The caller owns G, which is not disposed here; the
        ' pen, font and brush created here are. The bar starts at a third of PicBox_width in
        ' screen pixels and may be shortened so that the label is a round number.
        Dim LineSizeScale = NUD_ScaleBar_LineSize.Value
        Dim Color_Scale_Bar As System.Drawing.Color = Btn_ScaleBar_Color.BackColor
        Dim ScalePen As New Pen(Color_Scale_Bar, LineSizeScale)
        Dim Add_Text_Size = 12

        Dim x_label, xStart, xFin, y_label, yStart, yFin As Integer
        Dim yPadding As Integer
        Dim xStartPadding As Integer
        Dim Max_width_scale_bar As Integer

        yPadding = 10
        ' The left margin is 5% of the display width but never less than 10 px: a 600 px display
        ' gives 30, and a 150 px display gives 10 because 7.5 is below the floor.
        xStartPadding = Math.Max(PicBox_width * 0.05, 10)

        Dim resolution_ajout = 50
        Dim width_value As Integer
        Dim Scale_In_Pixel_X As Single
        Dim i As Integer

        width_value = 0
        Max_width_scale_bar = PicBox_width / 3

        ' With no images loaded, the pixel size comes from the numeric field; otherwise it comes
        ' from the current image's objective.
        If lo_OPTI.Les_Images Is Nothing Then
            Scale_In_Pixel_X = NUD_Microscope_Pix_Size_X.Value
        Else
            Scale_In_Pixel_X = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
        End If

        ' Gives the longest allowed bar in µm: screen pixels times divideBy gives image pixels,
        ' times µm per pixel. Assigning to an Integer rounds the result, e.g. 200 × 2 × 0.1 = 40.
        width_value = Max_width_scale_bar * divideBy * Scale_In_Pixel_X

        ' Below 1 µm and from 1000 µm up, the bar keeps its full length. From 1 to 9 µm, the next
        ' step leaves the already integral value unchanged, so the length also stays as it is.
        If width_value < 1 Then   '<1 micron*1000nm

        ElseIf width_value < 10 Then
            width_value = CInt(width_value / 1) * 1
        ElseIf width_value < 100 Then
            ' Shortens the bar one screen pixel at a time until its rounded µm length is a
            ' multiple of 10. Example: divideBy 2 and 0.13 µm/px give 52 µm at 200 px, 199 px
            ' still rounds to 52, and the first match is 194 px, where 194 × 0.26 = 50.44 rounds
            ' to 50.
            For i = Max_width_scale_bar To 10 Step -1
                If CInt(i * divideBy * Scale_In_Pixel_X) Mod 10 = 0 Then
                    Exit For
                End If
            Next
            ' If no length down to 10 matches, the For loop ends with i at 9, and 9 becomes the
            ' bar length.
            Max_width_scale_bar = i
        ElseIf width_value < 1000 Then   '1000000nm=1mm
            ' Runs the same search, using multiples of 100, for bars of 100 to 999 µm.
            For i = Max_width_scale_bar To 10 Step -1
                If CInt(i * divideBy * Scale_In_Pixel_X) Mod 100 = 0 Then
                    Exit For
                End If
            Next
            Max_width_scale_bar = i
        End If
        xStart = xStartPadding
        xFin = xStart + Max_width_scale_bar
        ' The bar sits at 95% of the height but at least 10 px above the bottom edge; for heights
        ' under 200 px, the 10 px margin decides.
        yStart = Math.Min(PiCBox_heigth * 0.95, PiCBox_heigth - 10)
        yFin = yStart

        G.DrawLine(ScalePen, xStart, yStart, xFin, yFin)
        ' The end ticks are vertical segments drawn with the bar's pen, reaching Add_Text_Size
        ' above and below the bar line.
        xStart = xStartPadding
        yStart = yFin - Add_Text_Size
        xFin = xStartPadding
        yFin = yFin + Add_Text_Size
        G.DrawLine(ScalePen, xStart, yStart, xFin, yFin)
        xStart = xStartPadding + Max_width_scale_bar
        xFin = xStartPadding + Max_width_scale_bar
        G.DrawLine(ScalePen, xStart, yStart, xFin, yFin)

        Dim MyFont As New Font("Arial", NUD_ScaleBar_FontSize.Value, System.Drawing.FontStyle.Bold)
        Dim My_Font_Brush As New SolidBrush(Color_Scale_Bar)
        ' The label recomputes the µm length from the possibly shortened bar, so after the search
        ' it reads e.g. "50 µm" rather than width_value.
        Dim Label_scale_bar As String = "" & CInt(Max_width_scale_bar * divideBy * Scale_In_Pixel_X).ToString + " µm"
        Dim SizeOfString As SizeF
        SizeOfString = G.MeasureString(Label_scale_bar, MyFont)
        ' Centres the text on the bar. Because yStart is now the tick top (bar line minus 12),
        ' y_label works out to the bar line minus the font height minus 4, which puts the text
        ' just above the bar.
        x_label = xStartPadding + Max_width_scale_bar / 2 - SizeOfString.Width / 2
        y_label = yStart + Add_Text_Size - MyFont.Height - Add_Text_Size \ 3
        G.DrawString(Label_scale_bar, MyFont, My_Font_Brush, New Point(x_label, y_label))
        ScalePen.Dispose()
        MyFont.Dispose()
        My_Font_Brush.Dispose()
    End Sub
    ''' <summary>
    ''' Draws up to eight vertical and eight horizontal lines. Their spacing is a quarter of the
    ''' display width, rounded to a tidy µm value and then converted back to screen pixels.
    ''' PictureBox1's location is subtracted from every coordinate.
    ''' </summary>
    Private Sub Draw_Grid(ByRef Ggrid As Graphics, ByRef PicBox_width As Integer, ByRef PiCBox_heigth As Integer)
        Dim Grid_Color As Color = Btn_Grid_Color.BackColor
        Dim gridpen As New Pen(Grid_Color, NUD_Grid_LineSize.Value)
        Dim X0 As Integer
        Dim Y0 As Integer
        Dim gridspace As Integer
        Dim Gridspace_pixel As Single
        Dim Xstart_cad_grid As Integer
        Dim Ystart_cad_grid As Integer

        X0 = PictureBox1.Location.X
        Y0 = PictureBox1.Location.Y
        gridspace = PicBox_width
        ' Handles queued window messages before drawing, so other event handlers can run at this
        ' point.
        Application.DoEvents()

        ' The Integer variable rounds the quarter width, e.g. 802 / 4 = 200.5 becomes 200 (round
        ' half to even).
        gridspace = CSng(gridspace / 4)
        ' Reads the current image's objective, or, like Draw_Scale_Bar, the numeric field when no
        ' images are loaded.
        Dim Taille_Pix_X As Double = NUD_Microscope_Pix_Size_X.Value
        If lo_OPTI.Les_Images IsNot Nothing Then Taille_Pix_X = lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X
        gridspace = gridspace * divideBy * Taille_Pix_X
        ' Rounds the µm spacing to a whole number, a multiple of 10 or a multiple of 100,
        ' depending on its size; from 1000 up, it is left unchanged.
        If gridspace < 1 Then   '<1 micron*1000nm

        ElseIf gridspace < 10 Then
            gridspace = CInt(gridspace / 1) * 1
        ElseIf gridspace < 100 Then
            ' Example: an 800 px display, divideBy 1 and 0.33 µm/px give 200 × 0.33 = 66, which
            ' rounds to 70 µm.
            gridspace = CInt(gridspace / 10) * 10
        ElseIf gridspace < 1000 Then
            gridspace = CInt(gridspace / 100) * 100
        End If
        ' Converts back to screen pixels: 70 / 1 / 0.33 ≈ 212.12, so the lines fall at 212, 424
        ' and 636. The fourth line, at 848, is skipped because it is not less than the 800 px
        ' width.
        Gridspace_pixel = gridspace / divideBy / Taille_Pix_X
        For i = 1 To 8
            Xstart_cad_grid = i * Gridspace_pixel
            Ystart_cad_grid = i * Gridspace_pixel
            If Xstart_cad_grid < PicBox_width Then
                Ggrid.DrawLine(gridpen, Xstart_cad_grid - X0, -Y0, Xstart_cad_grid - X0, PiCBox_heigth - Y0)
            End If
            If Ystart_cad_grid < PiCBox_heigth Then
                Ggrid.DrawLine(gridpen, -X0, Ystart_cad_grid - Y0, PicBox_width - X0, Ystart_cad_grid - Y0)
            End If
        Next
    End Sub
    Private Sub reset_toolstrip_button(letoolstrip_selected As ToolStripButton)
    End Sub
    ''' <summary>
    ''' Unchecks the crop button so that its branch in PictureBox1_MouseDown does not also act on
    ''' measurement clicks, closes and disposes instantplot, and restores the default cursor.
    ''' </summary>
    Private Sub ToolStripMeasure_Click(sender As Object, e As EventArgs) Handles ToolStripMeasure.Click
        ToolStripBT_Crop.Checked = False
        ToolStripBtnSuper.Checked = False
        instantplot.Close()
        instantplot.Dispose()
        Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Copies the selected liste_microscope entry into lo_OPTI.Microscope. Only Texte and
    ''' Grandissement are copied for each objective; Remplissage_Pixel_Size reads the pixel sizes
    ''' from liste_microscope directly.
    ''' </summary>
    Private Sub CB_Microscope_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Microscope.SelectedIndexChanged
        Dim Pb_Pos As Integer = 0
        Try
            lo_OPTI.Microscope.Nom = liste_microscope(CB_Microscope.SelectedIndex).Nom
            lo_OPTI.Microscope.Camera_type = liste_microscope(CB_Microscope.SelectedIndex).Camera_type
            lo_OPTI.Microscope.Connection_type = liste_microscope(CB_Microscope.SelectedIndex).Connection_type
            lo_OPTI.Microscope.Quel_Objectif = liste_microscope(CB_Microscope.SelectedIndex).Quel_Objectif
            lo_OPTI.Microscope.Nb_Objectifs = liste_microscope(CB_Microscope.SelectedIndex).Nb_Objectifs
            ' ReDim discards the previous objectives and allocates entries 0 to Nb_Objectifs − 1.
            ReDim lo_OPTI.Microscope.Les_objectifs(lo_OPTI.Microscope.Nb_Objectifs - 1)
            For Obj_compt = 0 To lo_OPTI.Microscope.Nb_Objectifs - 1
                lo_OPTI.Microscope.Les_objectifs(Obj_compt).Texte = liste_microscope(CB_Microscope.SelectedIndex).Les_objectifs(Obj_compt).Texte
                lo_OPTI.Microscope.Les_objectifs(Obj_compt).Grandissement = liste_microscope(CB_Microscope.SelectedIndex).Les_objectifs(Obj_compt).Grandissement
            Next

            ' Hides and unchecks all six buttons first, so a microscope with fewer objectives
            ' shows no button left over from the previous selection. Unchecking a checked button
            ' raises its CheckedChanged.
            RdB_Objectif_X100.Visible = False
            RdB_Objectif_X50.Visible = False
            RdB_Objectif_X20.Visible = False
            RdB_Objectif_X10.Visible = False
            RdB_Objectif_X5.Visible = False
            RdB_Objectif_X25.Visible = False

            RdB_Objectif_X100.Checked = False
            RdB_Objectif_X50.Checked = False
            RdB_Objectif_X20.Checked = False
            RdB_Objectif_X10.Checked = False
            RdB_Objectif_X5.Checked = False
            RdB_Objectif_X25.Checked = False

            ' Each objective index maps to a fixed button: 0 → X25, 1 → X5, 2 → X10, 3 → X20, 4 →
            ' X50, 5 → X100. Only the first Nb_Objectifs buttons are shown, and each case ends by
            ' checking X25.
            Select Case lo_OPTI.Microscope.Nb_Objectifs
                Case 6
                    Pb_Pos = 150
                    RdB_Objectif_X100.Text = lo_OPTI.Microscope.Les_objectifs(5).Texte
                    RdB_Objectif_X100.Visible = True
                    Pb_Pos = 100
                    RdB_Objectif_X50.Text = lo_OPTI.Microscope.Les_objectifs(4).Texte
                    RdB_Objectif_X50.Visible = True
                    Pb_Pos = 50
                    RdB_Objectif_X20.Text = lo_OPTI.Microscope.Les_objectifs(3).Texte
                    RdB_Objectif_X20.Visible = True
                    Pb_Pos = 20
                    RdB_Objectif_X10.Text = lo_OPTI.Microscope.Les_objectifs(2).Texte
                    RdB_Objectif_X10.Visible = True
                    Pb_Pos = 10
                    RdB_Objectif_X5.Text = lo_OPTI.Microscope.Les_objectifs(1).Texte
                    RdB_Objectif_X5.Visible = True
                    Pb_Pos = 5
                    RdB_Objectif_X25.Text = lo_OPTI.Microscope.Les_objectifs(0).Texte
                    RdB_Objectif_X25.Visible = True
                    ' Checking X25 raises RdB_Objectif_CheckedChanged, which fills in the pixel
                    ' size and redraws before Remplissage_Pixel_Size is called again at the end of
                    ' this method.
                    RdB_Objectif_X25.Checked = True

                Case 5
                    Pb_Pos = 100
                    RdB_Objectif_X50.Text = lo_OPTI.Microscope.Les_objectifs(4).Texte
                    RdB_Objectif_X50.Visible = True
                    Pb_Pos = 50
                    RdB_Objectif_X20.Text = lo_OPTI.Microscope.Les_objectifs(3).Texte
                    RdB_Objectif_X20.Visible = True
                    Pb_Pos = 20
                    RdB_Objectif_X10.Text = lo_OPTI.Microscope.Les_objectifs(2).Texte
                    RdB_Objectif_X10.Visible = True
                    Pb_Pos = 10
                    RdB_Objectif_X5.Text = lo_OPTI.Microscope.Les_objectifs(1).Texte
                    RdB_Objectif_X5.Visible = True
                    Pb_Pos = 5
                    RdB_Objectif_X25.Text = lo_OPTI.Microscope.Les_objectifs(0).Texte
                    RdB_Objectif_X25.Visible = True
                    RdB_Objectif_X25.Checked = True

                Case 4
                    Pb_Pos = 50
                    RdB_Objectif_X20.Text = lo_OPTI.Microscope.Les_objectifs(3).Texte
                    RdB_Objectif_X20.Visible = True
                    Pb_Pos = 20
                    RdB_Objectif_X10.Text = lo_OPTI.Microscope.Les_objectifs(2).Texte
                    RdB_Objectif_X10.Visible = True
                    Pb_Pos = 10
                    RdB_Objectif_X5.Text = lo_OPTI.Microscope.Les_objectifs(1).Texte
                    RdB_Objectif_X5.Visible = True
                    Pb_Pos = 5
                    RdB_Objectif_X25.Text = lo_OPTI.Microscope.Les_objectifs(0).Texte
                    RdB_Objectif_X25.Visible = True
                    RdB_Objectif_X25.Checked = True

                Case 3
                    Pb_Pos = 20
                    RdB_Objectif_X10.Text = lo_OPTI.Microscope.Les_objectifs(2).Texte
                    RdB_Objectif_X10.Visible = True
                    Pb_Pos = 10
                    RdB_Objectif_X5.Text = lo_OPTI.Microscope.Les_objectifs(1).Texte
                    RdB_Objectif_X5.Visible = True
                    Pb_Pos = 5
                    RdB_Objectif_X25.Text = lo_OPTI.Microscope.Les_objectifs(0).Texte
                    RdB_Objectif_X25.Visible = True
                    RdB_Objectif_X25.Checked = True

                Case 2
                    Pb_Pos = 10
                    RdB_Objectif_X5.Text = lo_OPTI.Microscope.Les_objectifs(1).Texte
                    RdB_Objectif_X5.Visible = True
                    Pb_Pos = 5
                    RdB_Objectif_X25.Text = lo_OPTI.Microscope.Les_objectifs(0).Texte
                    RdB_Objectif_X25.Visible = True
                    RdB_Objectif_X25.Checked = True

                Case 1
                    Pb_Pos = 5
                    RdB_Objectif_X25.Text = lo_OPTI.Microscope.Les_objectifs(0).Texte
                    RdB_Objectif_X25.Visible = True
                    RdB_Objectif_X25.Checked = True

                Case Else
                    ' For counts above 6 or below 1, the message appears and all six buttons are
                    ' still tried. With fewer than six entries, the first index past the end
                    ' throws into the empty Catch, which also skips Remplissage_Pixel_Size.
                    MsgBox("Pb during setting the objectives, too much of them or less than one")
                    Pb_Pos = 150
                    RdB_Objectif_X100.Text = lo_OPTI.Microscope.Les_objectifs(5).Texte
                    RdB_Objectif_X100.Visible = True
                    Pb_Pos = 100
                    RdB_Objectif_X50.Text = lo_OPTI.Microscope.Les_objectifs(4).Texte
                    RdB_Objectif_X50.Visible = True
                    Pb_Pos = 50
                    RdB_Objectif_X20.Text = lo_OPTI.Microscope.Les_objectifs(3).Texte
                    RdB_Objectif_X20.Visible = True
                    Pb_Pos = 20
                    RdB_Objectif_X10.Text = lo_OPTI.Microscope.Les_objectifs(2).Texte
                    RdB_Objectif_X10.Visible = True
                    Pb_Pos = 10
                    RdB_Objectif_X5.Text = lo_OPTI.Microscope.Les_objectifs(1).Texte
                    RdB_Objectif_X5.Visible = True
                    Pb_Pos = 5
                    RdB_Objectif_X25.Text = lo_OPTI.Microscope.Les_objectifs(0).Texte
                    RdB_Objectif_X25.Visible = True
                    RdB_Objectif_X25.Checked = True
            End Select
            Remplissage_Pixel_Size()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Handles all six objective buttons, so it can run both for the button being cleared and for
    ''' the one being set.
    ''' </summary>
    Private Sub RdB_Objectif_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Objectif_X100.CheckedChanged, RdB_Objectif_X50.CheckedChanged, RdB_Objectif_X10.CheckedChanged, RdB_Objectif_X5.CheckedChanged, RdB_Objectif_X20.CheckedChanged, RdB_Objectif_X25.CheckedChanged
        Remplissage_Pixel_Size()
        redraw(image_actuelle)
    End Sub
    ''' <summary>
    ''' Takes the objective index from the checked button; if several are checked, the later test
    ''' wins, up to X100. It then loads that objective's X and Y sizes from liste_microscope into
    ''' the fields, sets the "same size" box from them, and stores them on the current image.
    ''' </summary>
    Private Sub Remplissage_Pixel_Size()
        Try
            Dim qu_objectif = 0
            If RdB_Objectif_X25.Checked Then
                qu_objectif = 0
            End If
            If RdB_Objectif_X5.Checked Then
                qu_objectif = 1
            End If
            If RdB_Objectif_X10.Checked Then
                qu_objectif = 2
            End If
            If RdB_Objectif_X20.Checked Then
                qu_objectif = 3
            End If
            If RdB_Objectif_X50.Checked Then
                qu_objectif = 4
            End If
            If RdB_Objectif_X100.Checked Then
                qu_objectif = 5
            End If

            ' When the index is 0 (X25 checked or none checked), X25 is checked. If it was not
            ' already checked, this re-enters the method through RdB_Objectif_CheckedChanged.
            If qu_objectif = 0 Then
                RdB_Objectif_X25.Checked = True
            End If
            ' Setting X raises NUD_Microscope_Pix_Size_X_ValueChanged, which may copy X into Y.
            ' The next line then writes the objective's own Y value, so Y always ends at the
            ' stored value.
            NUD_Microscope_Pix_Size_X.Value = liste_microscope(CB_Microscope.SelectedIndex).Les_objectifs(qu_objectif).Taille_Pixel_X
            NUD_Microscope_Pix_Size_Y.Value = liste_microscope(CB_Microscope.SelectedIndex).Les_objectifs(qu_objectif).Taille_Pixel_Y
            ' X and Y count as equal within 1e-5: 0.1 and 0.100004 check the box and disable Y,
            ' while 0.1 and 0.11 leave Y editable.
            If Math.Abs(liste_microscope(CB_Microscope.SelectedIndex).Les_objectifs(qu_objectif).Taille_Pixel_X - liste_microscope(CB_Microscope.SelectedIndex).Les_objectifs(qu_objectif).Taille_Pixel_Y) < 1.0E-05 Then
                ChkB_Microscope_Same.Checked = True
                NUD_Microscope_Pix_Size_Y.Enabled = False
            Else
                ChkB_Microscope_Same.Checked = False
                NUD_Microscope_Pix_Size_Y.Enabled = True

            End If

            ' Stores the sizes only when images exist. Any exception above, such as an index
            ' outside liste_microscope, lands in the empty Catch and skips the remaining steps.
            If lo_OPTI.Les_Images IsNot Nothing Then
                lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X = NUD_Microscope_Pix_Size_X.Value
                lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_Y = NUD_Microscope_Pix_Size_Y.Value
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Copies the fields onto the current image's objective; with no images loaded, it does
    ''' nothing.
    ''' </summary>
    Private Sub Btn_Microscope_Apply_Click(sender As Object, e As EventArgs) Handles Btn_Microscope_Apply.Click
        If lo_OPTI.Les_Images IsNot Nothing Then
            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_X = NUD_Microscope_Pix_Size_X.Value
            lo_OPTI.Les_Images(lo_OPTI.Current_Image).Objectif.Taille_Pixel_Y = NUD_Microscope_Pix_Size_Y.Value
        End If
    End Sub
    ''' <summary>
    ''' Only switches whether Y can be edited. Y is not copied from X until X next changes.
    ''' </summary>
    Private Sub ChkB_Microscope_Same_CheckedChanged(sender As Object, e As EventArgs) Handles ChkB_Microscope_Same.CheckedChanged
        If ChkB_Microscope_Same.Checked Then
            NUD_Microscope_Pix_Size_Y.Enabled = False
        Else
            NUD_Microscope_Pix_Size_Y.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' While the box is checked, Y follows every change to X.
    ''' </summary>
    Private Sub NUD_Microscope_Pix_Size_X_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Microscope_Pix_Size_X.ValueChanged
        If ChkB_Microscope_Same.Checked Then
            NUD_Microscope_Pix_Size_Y.Value = NUD_Microscope_Pix_Size_X.Value
        End If
    End Sub
    Private Sub Btn_Binning_Apply_Click(sender As Object, e As EventArgs) Handles Btn_Binning_Apply.Click
        If image_actuelle Is Nothing Then
        ElseIf lo_OPTI Is Nothing Then
        Else
            ' The binned image also becomes image_origine, which the measure tool redraws.

            If RdB_Pre_Max.Checked Then
                ' Each checked option replaces image_origine with lo_OPTI's result and adds a tag
                ' to the status text, which ToolStripBtn_Update_image_Click later stores as the
                ' image's processing history. If no option is checked, image_origine stays as it
                ' was.
                image_origine = lo_OPTI.Binning_Max
                ToolStripStatusPhase.Text += "Binning_Max - "
            End If
            If RdB_Pre_Min.Checked Then
                image_origine = lo_OPTI.Binning_Min
                ToolStripStatusPhase.Text += "Binning_Min - "
            End If
            If RdB_Pre_Mean.Checked Then
                image_origine = lo_OPTI.Binning_Mean
                ToolStripStatusPhase.Text += "Binning_mean - "
            End If
            If RdB_Pre_Med.Checked Then
                image_origine = lo_OPTI.Binning_Med
                ToolStripStatusPhase.Text += "Binning_med - "
            End If

            ' Assigning the Bitmap copies a reference, so image_actuelle and image_origine now
            ' point to the same object.
            image_actuelle = image_origine
            redraw(image_actuelle)
        End If
    End Sub
    ''' <summary>
    ''' The chosen colour is kept as the button's BackColor, which PictureBox1_MouseDown reads for
    ''' measurement lines and grain labels; cancelling the dialog keeps the old colour.
    ''' </summary>
    Private Sub Btn_Measure_Color_Click(sender As Object, e As EventArgs)
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            Btn_Measure_Color.BackColor = ColorDialog1.Color
        End If
    End Sub
    ''' <summary>
    ''' Likewise stores the colour that Draw_Scale_Bar reads for both the bar and its label.
    ''' </summary>
    Private Sub Btn_ScaleBar_Color_Click(sender As Object, e As EventArgs)
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            Btn_ScaleBar_Color.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub ToolStripBtn_SavePic_Click(sender As Object, e As EventArgs)
        Add_to_maps()
    End Sub
    ''' <summary>
    ''' Rewrites the current image record from what is shown: pixel data, value range, size,
    ''' processing history and pixel sizes. Magnification is reset to 1 and the comment is cleared.
    ''' </summary>
    Private Sub ToolStripBtn_Update_image_Click(sender As Object, e As EventArgs)
        With lo_OPTI.Les_Images(lo_OPTI.Current_Image)
            ' ImageToArray(0, 65535) scales pixel values into 0–65535 while filling .L_Image. Its
            ' Min and Max are that configured range, so Min_Val and Max_Val become 0 and 65535.
            Dim Img2Array As New ImageToArray(0, 65535)
            Img2Array.Convert(image_actuelle, .L_Image)
            .Max_Val = Img2Array.Max
            .Min_Val = Img2Array.Min

            .Objectif.Grandissement = 1
            .Commentaire = ""
            .Traitement = ToolStripStatusPhase.Text
            .Nbpix_X = image_actuelle.Width
            .Nbpix_Y = image_actuelle.Height
            .Objectif.Taille_Pixel_X = NUD_Microscope_Pix_Size_X.Value
            .Objectif.Taille_Pixel_Y = NUD_Microscope_Pix_Size_Y.Value
        End With
    End Sub
    Private Sub ToolStripBtn_RemovePic_Click(sender As Object, e As EventArgs)
        Remove_from_maps()
    End Sub
    Private Sub ToolStripBtn_Scale_Bar_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_Scale_Bar.Click
        redraw(image_actuelle)
    End Sub
    ''' <summary>
    ''' Serves several modes; the shared click fields carry state between clicks, so switching mode
    ''' partway through a sequence keeps whatever count the previous mode left. Click positions are
    ''' in screen pixels and are multiplied by divideBy wherever image pixels are needed.
    ''' </summary>
    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        If Intercep_Manuel Then
            ' Marks the click with a 4 px circle whose bounding box starts at the click point, so
            ' it sits below and to the right of the pointer. Drawing made through CreateGraphics
            ' disappears at the next repaint.
            Dim myPen = New Pen(System.Drawing.Color.OrangeRed, 3)
            Dim radius_m = 4
            x1 = e.Location.X
            y1 = e.Location.Y
            Using G_m As Graphics = PictureBox1.CreateGraphics()
                G_m.DrawEllipse(myPen, x1, y1, radius_m, radius_m)
            End Using
            myPen.Dispose()
        End If
        ' Manual intercept skips the measure and instantgraph branches, but the crop and edit
        ' branches below are tested separately.
        If Intercep_Manuel Then
        ElseIf ToolStripMeasure.Checked Then
            Dim measurement_color As System.Drawing.Color
            measurement_color = Btn_Measure_Color.BackColor
            Dim MeasurePen As New Pen(measurement_color, NUD_Measure_Line.Value)

            ' The first click redraws image_origine to clear the last measurement and stores the
            ' start point. The second click stores the end point, keeps copies in the *_last
            ' fields, draws the measurement, and resets the count and the start point.
            nbclick = nbclick + 1
            Select Case nbclick
                Case 1
                    redraw(image_origine)
                    x1 = e.Location.X
                    y1 = e.Location.Y
                Case 2
                    x2 = e.Location.X
                    y2 = e.Location.Y
                    x1_last = x1
                    x2_last = x2
                    y1_last = y1
                    y2_last = y2
                    Dim G As Graphics = PictureBox1.CreateGraphics()
                    ' The display size is the image size divided by divideBy, e.g. 1280 × 960 at
                    ' divideBy 2 gives 640 × 480.
                    Dim PicBox_width As Integer = image_origine.Width / divideBy
                    Dim PiCBox_heigth As Integer = image_origine.Height / divideBy
                    Draw_Mesure_Bar(G, PicBox_width, PiCBox_heigth, False)
                    nbclick = 0
                    x1 = 0
                    y1 = 0
                    ' Redraws the scale bar and grid on the same Graphics so that they sit on top
                    ' of the measurement.
                    If ToolStripBtn_Scale_Bar.Checked Then
                        PicBox_width = image_origine.Width / divideBy
                        PiCBox_heigth = image_origine.Height / divideBy
                        Draw_Scale_Bar(G, PicBox_width, PiCBox_heigth)
                    End If
                    If ToolStripBtnGrid.Checked Then
                        PicBox_width = image_origine.Width / divideBy
                        PiCBox_heigth = image_origine.Height / divideBy
                        Draw_Grid(G, PicBox_width, PiCBox_heigth)
                    End If
                    G.Dispose()

            End Select
            MeasurePen.Dispose()
        ElseIf My.Forms.m_instantgraph IsNot Nothing AndAlso instantgraph.IsHandleCreated Then
            Transfert_to_instantgraph(e.X, e.Y, 0)
            Select Case nbclick
                Case 1
                    redraw(image_origine)
                    x1 = e.Location.X
                    y1 = e.Location.Y
                Case 2
                    x2 = e.Location.X
                    y2 = e.Location.Y
            End Select

        End If
        ' The first click redraws image_actuelle and records a corner in image pixels. The second
        ' click converts the two clicks into a top-left corner plus width and height, so the
        ' clicks can come in any order. Example at divideBy 2: (100, 50) then (40, 80) give X1 80,
        ' Y1 100, X2 120, Y2 60.
        If ToolStripBT_Crop.Checked Then
            Dim G As Graphics = PictureBox1.CreateGraphics()
            Dim myPen = New Pen(System.Drawing.Color.DodgerBlue, 3)
            nbclick = nbclick + 1
            Select Case nbclick
                Case 1
                    redraw(image_actuelle)
                    x1 = e.Location.X
                    y1 = e.Location.Y
                    NUDX1.Value = x1 * divideBy
                    NUDY1.Value = y1 * divideBy
                Case 2
                    x2 = e.Location.X
                    y2 = e.Location.Y
                    NUDX2.Value = Math.Abs(x2 - x1) * divideBy
                    NUDY2.Value = Math.Abs(y2 - y1) * divideBy
                    NUDX1.Value = Math.Min(x1, x2) * divideBy
                    NUDY1.Value = Math.Min(y1, y2) * divideBy
                    G.DrawRectangle(myPen, Math.Min(x1, x2), Math.Min(y1, y2), Math.Abs(x2 - x1), Math.Abs(y2 - y1))
                    nbclick = 0
                    ' Crop mode is turned off before Crop() runs, so another click does not start
                    ' a new rectangle.
                    ToolStripBT_Crop.Checked = False
                    Crop()
            End Select
            G.Dispose()
            myPen.Dispose()
        ElseIf ToolStripButton_Edit_Trait.Checked = True Then
            ' Clicks alternate: one click paints and sets the hand cursor, and the next only ends
            ' the edit. The point is clamped to the background image's size.
            x1 = Math.Min(e.Location.X, PictureBox1.BackgroundImage.Width)
            y1 = Math.Min(e.Location.Y, PictureBox1.BackgroundImage.Height)
            If nbclick = 1 Then
                nbclick = 0
                Cursor = Cursors.Default
            Else
                nbclick = 1
                Cursor = Cursors.Hand

                ' Converts the image to values in 0–1, sets a square of NUD_Pen_Width_Redraw
                ' pixels starting at the clicked image pixel to 0, and writes the result back into
                ' image_actuelle. The index is x + y × Width, capped at the last element, so an x
                ' past the right edge spills into the next row. Example: divideBy 2, click (10,
                ' 5), width 640, size 3 gives a first index of 20 + 10 × 640 = 6420, covering
                ' columns 20–22 of rows 10–12.
                Dim Img_array = New ImageToArray(0, 1)
                Img_array.Convert(image_actuelle, Array_Image)
                Dim Size_line As Integer = NUD_Pen_Width_Redraw.Value
                Dim yentier As Long
                Dim xentier As Long
                Dim pos_max As Long
                pos_max = Array_Image.Length - 1
                For i = 0 To Size_line - 1
                    For j = 0 To Size_line - 1
                        xentier = (x1 * divideBy + i)
                        yentier = (y1 * divideBy + j)
                        xentier = xentier + (yentier * image_actuelle.Width)
                        xentier = Math.Min(xentier, pos_max)
                        Array_Image(xentier) = 0
                    Next
                Next
                Dim Array2Img As New ArrayToImage(image_actuelle.Size.Width, image_actuelle.Size.Height)
                Array2Img.Convert(Array_Image, image_actuelle)
            End If
        ElseIf ToolStripBtn_Grain_ID.Checked Then
            ' Grain lookup needs a grain count above zero, a label array and an image; without all
            ' three, the click does nothing here.
            If Nb_Grains_Total < 1 Then

            Else
                If array_labels_grains Is Nothing Then

                Else
                    If image_actuelle Is Nothing Then

                    Else
                        x1 = Math.Min(e.Location.X, PictureBox1.BackgroundImage.Width)
                        y1 = Math.Min(e.Location.Y, PictureBox1.BackgroundImage.Height)
                        Dim pos_click As Long
                        ' Finds the clicked pixel's linear index, with each axis clamped to the
                        ' last column or row. Example: click (300, 200) at divideBy 2 on an image
                        ' 640 wide and more than 400 high gives 600 + 400 × 640 = 256600.
                        pos_click = Math.Min(CInt(x1 * divideBy), image_actuelle.Width - 1) + Math.Min(CInt(y1 * divideBy), image_actuelle.Height - 1) * image_actuelle.Width
                        ' Label 0 is treated as no grain. A positive label is shown in the panel
                        ' and drawn as "#n" at the click point, using the measurement colour and
                        ' font size.
                        If array_labels_grains(pos_click) > 0 Then
                            Lbl_Panel_Image.Text = "Grain number: " & array_labels_grains(pos_click).ToString

                            Dim g As Graphics
                            g = PictureBox1.CreateGraphics
                            Dim drawFont As New Font("Arial", NUD_Measure_FontSize.Value, System.Drawing.FontStyle.Bold)
                            Dim measurement_color As System.Drawing.Color
                            measurement_color = Btn_Measure_Color.BackColor
                            Dim drawBrush As New SolidBrush(measurement_color)

                            g.DrawString("#" & array_labels_grains(pos_click).ToString, drawFont, drawBrush,
                                         New Point(x1, y1))
                            g.Dispose()
                        End If
                    End If
                End If

            End If

        End If

    End Sub
End Class
