' Runs the Raman map toolbar and menu actions, and a first-derivative peak search for the spectrum
' profile. Zoom scales PcB_Btmp inside Panel43 and counts net steps in nbzoomcount; resizes and
' exports set the count back to zero and fit the box to the panel again. Tool buttons are kept
' mutually exclusive through reset_toolstrip_button. Exports make each map of listmap_raman
' current in turn, render it with savemapasclipboard2_raman, then restore the map that was shown
' and redraw it. The peak search runs Correction twice on lo_RAMA, finds up to 16 bands and writes
' them into the peak controls.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Windows.Forms
Imports Accord.Imaging.Filters
Imports System.Drawing.Imaging
Imports Accord.Math
Imports System.Drawing.Drawing2D
Imports PureHDF
Imports PureHDF.Filters
Imports System.Runtime.CompilerServices
Imports System.IO
Imports Accord.Statistics.Distributions.Univariate
Imports System.IO.Compression
Imports System.Math

Partial Public Class Raman_Form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The colorbar dialog exchanges data through shared fields: the current colorbar is placed in
    ''' lacolorbaractuelle before the modal ShowDialog, and the choice is read back from lacolorbar
    ''' after it closes, so these steps must stay in this order.
    ''' </summary>
    Private Sub btn_Max_Single_Peak_colorbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Max_Single_Peak_colorbar.Click
        lacolorbaractuelle = colorbar_Max_Single_Peak
        Colorbars.ShowDialog()
        colorbar_Max_Single_Peak = lacolorbar
        btn_Max_Single_Peak_colorbar.BackgroundImage = colorbar_Max_Single_Peak.Image_Colorbar_H
    End Sub

    Private Sub RB_Single_Peak_Value_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub RB_Single_Peak_Max_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Single_Peak_Max.CheckedChanged
    End Sub

    Private Sub RB_Single_Peak_Integral_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB_Single_Peak_Integral.CheckedChanged
    End Sub

    ''' <summary>
    ''' Show is modeless, so the main form stays usable while the 3D view is open.
    ''' </summary>
    Private Sub ToolStripButton_3D_EBSDmap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_3D_EBSDmap.Click
        Raman_3D.Show()
    End Sub

    ''' <summary>
    ''' Captures lamap as drawn in PcB_Btmp at the box's current size, then puts the on-screen view
    ''' back to the unzoomed fit.
    ''' </summary>
    Function savemap3D(ByVal lamap As MAP, ByVal fondblanc As Boolean) As System.Drawing.Image
        Dim fenetre As PictureBox = PcB_Btmp

        ' The shared export resolution is at least 2000: a control value of 1500 gives 2000, and
        ' 3000 gives 3000.
        Resol_Export_EBSD = Convert.ToInt32(Math.Max(2000, NUD_min_reso_map.Value))

        Dim imageBmpblanc As System.Drawing.Bitmap
        Dim wid As Integer
        Dim hgt As Integer
        Dim global_scale As Single = 1

        Dim new_width As Single
        Dim new_height As Single

        ' With global_scale at 1 the size is unchanged, so the capture has the box's current pixel
        ' size, zoom included; another scale would resize the visible box before capture.
        new_width = fenetre.Width * global_scale
        new_height = fenetre.Height * global_scale

        'we resize the window
        fenetre.Width = new_width
        fenetre.Height = new_height

        wid = fenetre.Width
        hgt = fenetre.Height

        ' The map image must be laid into the box before DrawToBitmap, because the capture copies
        ' whatever the control paints at that moment.
        AutosizeImage_EBSDmap(lamap.limage, fenetre, PictureBoxSizeMode.Normal)
        ' The bitmap matches the box's pixel size, so a zoomed-in box gives a larger image.
        imageBmpblanc = New System.Drawing.Bitmap(wid, hgt, Imaging.PixelFormat.Format32bppArgb)

        fenetre.DrawToBitmap(imageBmpblanc, New System.Drawing.Rectangle(0, 0, wid, hgt))

        ' The view is put back to fit the panel with zoom reset, and it is redrawn with
        ' currentmap_raman, which can differ from lamap.
        PcB_Btmp.Width = Panel43.Width
        PcB_Btmp.Height = Panel43.Height
        nbzoomcount = 0
        redraw_raman_map(currentmap_raman)

        PcB_Btmp.Location = New Point(0, 0)

        Return imageBmpblanc
    End Function

    Private Sub ToolStripBtnZoomPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnZoomPlus.Click


        ' Or lets zooming continue while either side is under 10000. Each step multiplies both
        ' sides by 1.25, so 800x600 becomes 1000x750.
        If PcB_Btmp.Width < 10000 Or PcB_Btmp.Height < 10000 Then
            nbzoomcount = nbzoomcount + 1
            ' The Double products are converted to integers when the Point is built.
            PcB_Btmp.Size = New Point(PcB_Btmp.Width * 1.25, PcB_Btmp.Height * 1.25)
            redraw_raman_map(currentmap_raman)
        End If

    End Sub

    Private Sub ToolStripBtnZoomMoins_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnZoomMoins.Click
        ' 0.8 is the inverse of 1.25, so one step out undoes one step in, apart from rounding:
        ' 1000x750 gives 800x600. Shrinking stops once neither side is larger than the panel.
        If PcB_Btmp.Width > Panel43.Width Or PcB_Btmp.Height > Panel43.Height Then
            PcB_Btmp.Size = New Point(PcB_Btmp.Width * 0.8, PcB_Btmp.Height * 0.8)
            nbzoomcount = nbzoomcount - 1
            redraw_raman_map(currentmap_raman)
        End If

    End Sub

    Private Sub Panel43_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Panel43.SizeChanged
        ' A zoomed box keeps its size when the panel changes. It is still redrawn and moved back
        ' to the top-left corner.
        If nbzoomcount = 0 Then
            PcB_Btmp.Width = Panel43.Width
            PcB_Btmp.Height = Panel43.Height
        End If

        redraw_raman_map(currentmap_raman)

        PcB_Btmp.Location = New Point(0, 0)

    End Sub
    Private Sub ToolStripBtnResize_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnResize.Click
        resize_la_map()

    End Sub

    ''' <summary>
    ''' Same reset as the end of savemap3D: fit to the panel, clear the zoom count, redraw, and
    ''' return to the origin.
    ''' </summary>
    Sub resize_la_map()

        PcB_Btmp.Width = Panel43.Width
        PcB_Btmp.Height = Panel43.Height
        nbzoomcount = 0
        redraw_raman_map(currentmap_raman)

        PcB_Btmp.Location = New Point(0, 0)
    End Sub

    Private Sub Raman_Form_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged

        resize_bouton_menu(FlowLayoutPanel10, 0, 3000)
        ' Unlike the panel handler, resizing the form drops any zoom whatever the count.
        nbzoomcount = 0
        PcB_Btmp.Size = Panel43.Size
        redraw_raman_map(currentmap_raman)

    End Sub

    Private Sub ToolStripGlasses_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripGlasses.Click
        reset_toolstrip_button(ToolStripGlasses)

        If ToolStripGlasses.Checked Then
            pic_zoom.Visible = True
        Else
            pic_zoom.Visible = False
        End If
    End Sub
    Private Sub ToolStripBtnSuper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripBtnSuper.Click

        reset_toolstrip_button(ToolStripBtnSuper)

    End Sub
    ''' <summary>
    ''' Makes the given tool the only checked one, then applies the magnifier and superimpose state.
    ''' Any Raman_Instant_Plot window is closed and disposed first.
    ''' </summary>
    Private Sub reset_toolstrip_button(ByVal letoolstrip_selected As ToolStripButton)

        Raman_Instant_Plot.Close()
        Raman_Instant_Plot.Dispose()
        ' Buttons are matched by their Name strings, so renaming one of these controls in the
        ' designer would stop this unchecking.
        If letoolstrip_selected.Name <> "ToolStripGlasses" Then ToolStripGlasses.Checked = False

        If letoolstrip_selected.Name <> "ToolStripBtnSuper" Then ToolStripBtnSuper.Checked = False
        If letoolstrip_selected.Name <> "ToolStripMeasure" Then ToolStripMeasure.Checked = False

        If ToolStripGlasses.Checked Then
            pic_zoom.Visible = True
        Else
            pic_zoom.Visible = False
        End If

        ' Setting TrackBar_superimposed.Value raises ValueChanged and so runs superimp whenever
        ' the value actually changes, here to 0 when off and to 25 when on.
        If ToolStripBtnSuper.Checked = False Then
            PcB_Btmp.BackgroundImage = Nothing
            TrackBar_superimposed.Visible = False
            TrackBar_superimposed.Value = 0
            PB_legende.Visible = True

            redraw_raman_map(currentmap_raman)

        Else
            TrackBar_superimposed.Visible = True
            TrackBar_superimposed.Value = 25
            PB_legende.Visible = False
            ' While superimposing, the separate background-image option is switched off.
            CB_add_bkg_image.Checked = False

        End If
    End Sub

    ''' <summary>
    ''' CheckStateChanged fires only when the state really changes, including changes made in code
    ''' by reset_toolstrip_button. This keeps the height adjustments below balanced.
    ''' </summary>
    Private Sub ToolStripBtnSuper_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripBtnSuper.CheckStateChanged
        If ToolStripBtnSuper.Checked = False Then
            PcB_Btmp.BackgroundImage = Nothing
            TrackBar_superimposed.Visible = False
            TrackBar_superimposed.Value = 0
            PB_legende.Visible = True
            ' Turning off shrinks Panel43 by the legend height and turning on grows it by the same
            ' amount, so an on then off cycle returns the panel to its height. The trackbar moves
            ' with the panel's edge, and each height change also raises Panel43_SizeChanged.
            Panel43.Height = Panel43.Height - PB_legende.Height
            TrackBar_superimposed.Location = New Point(TrackBar_superimposed.Location.X, TrackBar_superimposed.Location.Y - PB_legende.Height)
            redraw_raman_map(currentmap_raman)
        Else
            TrackBar_superimposed.Visible = True
            TrackBar_superimposed.Value = 25
            PB_legende.Visible = False
            Panel43.Height = Panel43.Height + PB_legende.Height
            TrackBar_superimposed.Location = New Point(TrackBar_superimposed.Location.X, TrackBar_superimposed.Location.Y + PB_legende.Height)

        End If
    End Sub

    ''' <summary>
    ''' Runs for user scrolling and for the values 0 and 25 set in code.
    ''' </summary>
    Private Sub TrackBar_superimposed_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar_superimposed.ValueChanged
        superimp()
    End Sub

    Private Sub TrackBar_superimposed_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar_superimposed.Scroll

    End Sub

    Private Sub CB_custom_scale_peak_range_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CB_custom_scale_peak_range.CheckedChanged
        ' The custom scale inputs are editable only while the box is checked.
        If CB_custom_scale_peak_range.Checked Then
            Panel_custom_scale_peak_range.Enabled = True
        Else
            Panel_custom_scale_peak_range.Enabled = False
        End If

    End Sub

    Private Sub BraveVo_RAMAN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The preview is rebuilt only when the tab named TAB_Options is the selected one.
        If Tab_Control_RAMAN.SelectedTab.Name = "TAB_Options" Then
            map_preview_raman()
        End If
    End Sub


    Private Sub Btn_Map_Max_Each_Profile_Click(sender As Object, e As EventArgs) Handles Btn_Map_Max_Each_Profile.Click

        fait_une_map_max_profile()

    End Sub

    Private Sub btn_Max_Each_profile_colorbar_Click(sender As Object, e As EventArgs) Handles btn_Max_Each_profile_colorbar.Click

        ' Same handoff through lacolorbaractuelle and lacolorbar as the single-peak colorbar
        ' button.
        lacolorbaractuelle = colorbar_Max_each_profile
        Colorbars.ShowDialog()
        colorbar_Max_each_profile = lacolorbar
        btn_Max_Each_profile_colorbar.BackgroundImage = colorbar_Max_each_profile.Image_Colorbar_H

    End Sub

    Private Sub CB_custom_scale_max_peak_CheckedChanged(sender As Object, e As EventArgs) Handles CB_custom_scale_max_peak.CheckedChanged
        If CB_custom_scale_max_peak.Checked Then
            Panel_custom_scale_max_peak.Enabled = True
        Else
            Panel_custom_scale_max_peak.Enabled = False
        End If
    End Sub


    Private Sub Btn_instantplots_Click(sender As Object, e As EventArgs) Handles Btn_instantplots.Click
        Raman_Instant_Plot.Show()
    End Sub

    Private Sub btn_distrib_Click(sender As Object, e As EventArgs) Handles btn_distrib.Click
        Raman_Distribution.Show()
    End Sub

    Private Sub btn_EXport_Several_Maps_Values_Click(sender As Object, e As EventArgs) Handles btn_EXport_Several_Maps_Values.Click
        Raman_Export_to_TXT.Show()

    End Sub

    Private Sub AddMapToPresentationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddMapToPresentationToolStripMenuItem.Click
        ' Using disposes the dialog on every exit path, including the Exit Sub calls below.
        Using saveFileDialog As New SaveFileDialog()
            saveFileDialog.Filter = "PowerPoint File (*.pptx)|*.pptx"
            saveFileDialog.Title = "Save PowerPoint File"
            saveFileDialog.DefaultExt = "pptx"

            ' The default name adds the current time down to the second, so exports made in
            ' different seconds get distinct names.
            saveFileDialog.FileName = H5TORVATRO_File_Info.filename_sans_ext & "_" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".pptx"

            If saveFileDialog.ShowDialog() = DialogResult.OK Then
                Dim imageBitmaps As New List(Of Bitmap)() ' Declare and initialize the list of bitmaps
                Dim carte_affichee As MAP = currentmap_raman

                ' Populate imageBitmaps with actual bitmaps
                For i As Integer = 0 To listmap_raman.Count - 1
                    currentmap_raman = listmap_raman(i) 'ATTENZIONE!! currentmap_raman si riferisce a listmap_raman invece che listmap !!
                    ' currentmap_raman is set before the call because drawing code may read the
                    ' global as well as the map argument.
                    imageBitmaps.Add(savemapasclipboard2_raman(currentmap_raman, True, False, CB_Map_Only.Checked, False))
                Next
                ' The map shown before the export is current and on screen again.
                currentmap_raman = carte_affichee
                redraw_raman_map(currentmap_raman)

                ExportBitmapsToPowerPoint(imageBitmaps, saveFileDialog.FileName)

                Dim result As DialogResult
                Dim MessageForm1 As New MessageBox("The file: " & saveFileDialog.FileName & " has been saved in your working directory.", True, True, "succes")
                result = MessageForm1.ShowDialog()
                ' Every dialog result ends the handler the same way.
                If result = DialogResult.Yes Then
                    Exit Sub
                ElseIf result = DialogResult.No Then
                    Exit Sub
                Else
                    Exit Sub
                End If
            End If
        End Using
    End Sub

    Private Sub SaveAsImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsImageToolStripMenuItem.Click
        savemapasimage()

    End Sub
    Private Sub savemapasimage()
        Dim savefile As New SaveFileDialog
        savefile.Title = "Save your BackgroundImage picture As...."
        savefile.InitialDirectory = DirName_TORVATRO
        savefile.Filter = "Png files (*.png)|*.png|Jpeg files (*.jpg)|*.jpg|Bitmap files (*.bmp)|*.bmp"

        ' Nothing is written if the dialog is cancelled.
        If savefile.ShowDialog() = DialogResult.OK Then
            If Not savefile.FileName = String.Empty Then
                ' The format comes from the last matching upper-cased suffix: "map.PNG" saves as
                ' PNG, and a name with none of the three suffixes saves as JPEG.
                Dim type As ImageFormat = ImageFormat.Jpeg
                If savefile.FileName.ToString.ToUpper.EndsWith("JPG") Then type = ImageFormat.Jpeg
                If savefile.FileName.ToString.ToUpper.EndsWith("BMP") Then type = ImageFormat.Bmp
                If savefile.FileName.ToString.ToUpper.EndsWith("PNG") Then type = ImageFormat.Png
                Try
                    ' Unlike the clipboard and PowerPoint paths, this render follows the
                    ' dark-background box.
                    savemapasclipboard2_raman(currentmap_raman, False, CB_dark_background.Checked, CB_Map_Only.Checked, False).Save(savefile.FileName, type)

                Catch ex As Exception
                    ' Any failure in rendering or saving shows this same in-use message.
                    MsgBox("The current image Is used by another application, please choose another name", MsgBoxStyle.Information, "A T E X - Info")
                End Try
            End If
        End If
    End Sub

    Private Sub SaveAllMapsToImage_Click(sender As Object, e As EventArgs) Handles SaveAllMapsToImage.Click

        ' A map that cannot be saved is skipped and counted, and the message below reports it.
        ' Each file is named after its map, so maps with the same nommap overwrite
        ' one another.
        Dim carte_affichee As MAP = currentmap_raman
        ' Counts failed saves. For example, 2 failures out of 5 maps show "2 of 5 images could not
        ' be saved", and the success dialog is then skipped.
        Dim nb_echecs As Integer = 0
        For i As Integer = 0 To listmap_raman.Count - 1
            currentmap_raman = listmap_raman(i) 'ATTENZIONE!! currentmap_raman si riferisce a listmap_raman invece che listmap !!
            Try
                ' Files go directly into DirName_TORVATRO as <nommap>.png.
                savemapasclipboard2_raman(currentmap_raman, False, CB_dark_background.Checked, CB_Map_Only.Checked, False).Save(DirName_TORVATRO & "\" & currentmap_raman.nommap & ".png", System.Drawing.Imaging.ImageFormat.Png)
            Catch ex As Exception
                nb_echecs += 1
            End Try
        Next
        ' The previously shown map is restored before any message, whether or not some saves
        ' failed.
        currentmap_raman = carte_affichee
        redraw_raman_map(currentmap_raman)

        If nb_echecs > 0 Then
            MsgBox(nb_echecs & " of " & listmap_raman.Count & " images could not be saved in your working directory.", MsgBoxStyle.Information, "A T E X - Info")
            Exit Sub
        End If

        Dim result As DialogResult
        Dim MessageForm1 As New MessageBox("All the images are located in your working directory.", False, False, "succes")
        result = MessageForm1.ShowDialog()

    End Sub

    Private Sub CopyToClipboardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToClipboardToolStripMenuItem.Click
        ' Uses the same rendering options as the PowerPoint export, so the dark-background box has
        ' no effect on the copied image.
        Clipboard.SetImage(savemapasclipboard2_raman(currentmap_raman, True, False, CB_Map_Only.Checked, False))
    End Sub


    Private Sub ToolStripMenuItem_export_multimap_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem_export_multimap.Click
        Raman_Export_to_TXT.Show()
    End Sub


    Private Sub RdB_Bkg_Roll_Ball_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Bkg_Roll_Ball.CheckedChanged
        ' CheckedChanged also fires when the button loses its check to another option in its
        ' group, which is when the rolling-ball inputs become disabled.
        If RdB_Bkg_Roll_Ball.Checked Then
            NUD_BkG_Roll_Ball_Bin.Enabled = True
            NUD_BkG_Roll_Ball_Size.Enabled = True


        Else
            NUD_BkG_Roll_Ball_Bin.Enabled = False
            NUD_BkG_Roll_Ball_Size.Enabled = False

        End If
    End Sub


    Private Sub Btn_Prof_Plot_Treat_Click(sender As Object, e As EventArgs) Handles Btn_Prof_Plot_Treat.Click, Btn_Prof_Plot_Treat.DoubleClick
        ' The button stays disabled while Draw_Curves runs.
        Btn_Prof_Plot_Treat.Enabled = False
        Draw_Curves(Chart1)
        Btn_Prof_Plot_Treat.Enabled = True
    End Sub


    Private Sub Btn_Find_Peaks_Click(sender As Object, e As EventArgs) Handles Btn_Find_Peaks.Click
        ' The fit check box chooses between trouvelespics_Deriv_2 and the dispatcher below.
        If ChkB_Show_Fit.Checked = True Then
            trouvelespics_Deriv_2()
        Else
            trouvelespics()
        End If


    End Sub
    Private Sub trouvelespics()
        ' The two searches are independent; with both boxes checked, the first-derivative search
        ' runs first and the second one runs after it.
        If ChB_Find_Peak_Deriv_1.Checked = True Then trouvelespics_Deriv_1()
        If ChB_Find_Peak_Deriv_2.Checked = True Then trouvelespics_Deriv_2_bis()

    End Sub

    ''' <summary>
    ''' Finds up to 16 bands inside the mask window. Each pass takes the steepest remaining rise in
    ''' the first derivative, walks right to where the slope turns negative (the top), widens to
    ''' each side while the slope is still steep, then zeroes that stretch so the next pass finds
    ''' another band.
    ''' </summary>
    Private Sub trouvelespics_Deriv_1()
        Dim k, k_out As Integer

        Dim abs_Peak_min(15) As Single
        Dim abs_Peak_max(15) As Single

        Dim x_intens() As Integer
        Dim pic_max(15) As Single
        Dim intens_max(15) As Single

        Dim i As Integer
        Dim y() As Single
        Dim y_Deriv() As Single
        Dim int2_y_fit() As Single

        Dim milieu_bande As Single
        Dim ll_min, ll_min_inf, ll_max As Integer
        Dim ChkB_Plot_Deriv_First_bis As Boolean = ChkB_Plot_Deriv_First.Checked
        Dim ChkB_Plot_Deriv_Secd_bis As Boolean = ChkB_Plot_Deriv_Secd.Checked


        Try
            Dim Intens_max_max As Single = lo_RAMA.Le_max_max

            Dim tabl_pic_min() As Single

            Dim Masq_Inf As Single = NuD_Masq_Draw_Inf.Value
            Dim Masq_Sup As Single = NuD_Masq_Draw_Sup.Value
            ' Demi_Bande is half of NUD_Find_Peak_Width and milieu_bande is the middle of the
            ' mask. Width 20 with mask 100 to 300 gives a window of (190, 210).
            Dim Demi_Bande As Single = CSng(NUD_Find_Peak_Width.Value) / 2
            milieu_bande = (Masq_Sup + Masq_Inf) / 2


            Normalisation_Profile()


            ' Savitzky-Golay parameters in order: derivative order, polynomial degree, window
            ' size.
            lo_RAMA.Derive = "Sav_Goll"


            ReDim lo_RAMA.Derive_param(2)

            lo_RAMA.Derive_param(0) = 1
            lo_RAMA.Derive_param(1) = NUD_Deriv_Sav_Gol_Deg.Value
            lo_RAMA.Derive_param(2) = NUD_Deriv_Sav_Gol_Size.Value

            ' Correction is run twice: once with derivative order 1 to capture y_profile_Deriv,
            ' then with order 2 for y_profile_Deriv2. The user's two plot check boxes were saved
            ' before the Try and are restored afterwards, so the search leaves them as they were.

            ChkB_Plot_Deriv_First.Checked = True

            Correction()
            ' Clones are taken so later edits here do not alter lo_RAMA's arrays. tabl_pic_min
            ' holds the first derivative and is the copy whose found bands get zeroed.
            y = lo_RAMA.y_profile_Cor.Clone
            y_Deriv = lo_RAMA.y_profile_Deriv.Clone
            tabl_pic_min = lo_RAMA.y_profile_Deriv.Clone
            ' The second run with order 2 fills y_profile_Deriv2 for int2_y_fit.
            lo_RAMA.Derive_param(0) = 2
            ChkB_Plot_Deriv_First.Checked = False
            ChkB_Plot_Deriv_Secd.Checked = True
            Correction()
            int2_y_fit = lo_RAMA.y_profile_Deriv2.Clone




            ' Restores the user's plot choices. The Catch does the same in case Correction throws
            ' between the changes.
            ChkB_Plot_Deriv_First.Checked = ChkB_Plot_Deriv_First_bis
            ChkB_Plot_Deriv_Secd.Checked = ChkB_Plot_Deriv_Secd_bis


            Dim e1 As Integer
            i = 0
            For e1 = 0 To lo_RAMA.Nb_schift - 1
                If lo_RAMA.x_profile(e1) > milieu_bande - Demi_Bande AndAlso lo_RAMA.x_profile(e1) < milieu_bande + Demi_Bande Then
                    i += 1
                End If
            Next
            ' The edge walks below start at 4 and stop at half the number of points in the width
            ' window. CInt rounds halves to even, so 9 points give 4 and 11 give 6; with 9 or
            ' fewer points the walks do not run and edges sit 4 points from the top.
            Dim Centro_localisation = CInt(i / 2)

            Dim j1 As Integer
            For j1 = 0 To 15
                ' Starting values for unfilled rows; a pass that finds no rise overwrites every
                ' row from that point on.
                abs_Peak_min(j1) = Demi_Bande
                abs_Peak_max(j1) = Demi_Bande
            Next

            ReDim x_intens(lo_RAMA.Nb_schift - 1)

            k = -1

            For k_out = 0 To lo_RAMA.Nb_schift - 1

                ' Compacts in place the points strictly inside the mask. The copy works forward
                ' because k never exceeds k_out, so no source element is overwritten before it is
                ' read. x_intens maps each compact index back to its original index.
                If lo_RAMA.x_profile(k_out) > Masq_Inf AndAlso lo_RAMA.x_profile(k_out) < Masq_Sup Then
                    k = k + 1
                    y(k) = y(k_out)
                    tabl_pic_min(k) = tabl_pic_min(k_out)
                    ' tabl_pic_min(k_out) is still the first-derivative value here, so y_Deriv
                    ' receives the same data as tabl_pic_min.
                    y_Deriv(k) = tabl_pic_min(k_out)
                    int2_y_fit(k) = int2_y_fit(k_out)

                    x_intens(k) = k_out

                End If
            Next

            ' Trims to k+1 entries. With no point inside the mask k stays -1, the arrays become
            ' empty, the first pass finds nothing, and every row gets x_profile(0) to
            ' x_profile(1).
            ReDim Preserve y(k)
            ReDim Preserve y_Deriv(k)
            ReDim Preserve tabl_pic_min(k)
            ReDim Preserve int2_y_fit(k)

            ReDim Preserve x_intens(k)

            For c = 0 To 15
                ' Keeps the window responsive across the 16 passes.
                Application.DoEvents()
                pic_max(c) = -10000

                For c1 = 0 To k
                    ' Strict < keeps the first index on ties. ll_max is a compact index, while
                    ' intens_max holds the original index.
                    If pic_max(c) < tabl_pic_min(c1) Then
                        pic_max(c) = tabl_pic_min(c1)
                        intens_max(c) = x_intens(c1)
                        ll_max = c1

                    End If

                Next
                ' No positive slope is left, so this row and every later one get the one-step span
                ' x_profile(0) to x_profile(1), and the search ends.
                If pic_max(c) < 0 Then
                    For d = c To 15
                        abs_Peak_min(d) = lo_RAMA.x_profile(0)
                        abs_Peak_max(d) = lo_RAMA.x_profile(1)
                    Next
                    Exit For
                Else

                    ' Walks right from the steepest rise while the slope stays non-negative,
                    ' stopping 10 points before the end. This lands on the top, where the slope
                    ' turns negative.
                    Do While ll_max < k - 10 AndAlso y_Deriv(ll_max) >= 0
                        ll_max = ll_max + 1
                    Loop
                    intens_max(c) = x_intens(ll_max)
                    ll_min = 4
                    Do Until ll_min >= Centro_localisation

                        If (ll_max + ll_min) >= k Then

                            Exit Do

                        End If

                        ' Extends the right edge while the derivative is still below -0.04. For
                        ' example, with the top at 54 and values under -0.04 at 58 and 59 but not
                        ' at 60, ll_min ends at 6.
                        If Not (tabl_pic_min(ll_max + ll_min) < -0.04) Then
                            Exit Do
                        End If
                        ll_min += 1

                    Loop

                    ' The offset is added to the original index of the top, not to the compact
                    ' index.
                    abs_Peak_max(c) = lo_RAMA.x_profile(intens_max(c) + ll_min)

                    ll_min_inf = 4
                    Do Until ll_min_inf >= Centro_localisation

                        If (ll_max - ll_min_inf) <= 0 Then

                            Exit Do

                        End If

                        ' Mirrors the right side: extends left while the derivative is above 0.04,
                        ' with the index clamped at 0.
                        If Not (tabl_pic_min(ll_max - ll_min_inf) > 0.04) Then
                            Exit Do
                        End If
                        ll_min_inf += 1

                    Loop
                    abs_Peak_min(c) = lo_RAMA.x_profile(Math.Max(intens_max(c) - ll_min_inf, 0))

                    ' Zeroing the derivative across the band, clamped to the compact range, keeps
                    ' the next pass from choosing the same band again.
                    For c3 = Math.Max(ll_max - ll_min_inf, 0) To Math.Min(ll_max + ll_min, k - 1)
                        tabl_pic_min(c3) = 0
                    Next



                    Continue For
                End If

            Next

            With lo_RAMA
                ' Intensity is the corrected profile at the top's original index. Rows that were
                ' never filled use index 0.
                NUD_intens_0.Value = .y_profile_Cor(intens_max(0))
                NUD_intens_1.Value = .y_profile_Cor(intens_max(1))
                NUD_intens_2.Value = .y_profile_Cor(intens_max(2))
                NUD_intens_3.Value = .y_profile_Cor(intens_max(3))
                NUD_intens_4.Value = .y_profile_Cor(intens_max(4))
                NUD_intens_5.Value = .y_profile_Cor(intens_max(5))
                NUD_intens_6.Value = .y_profile_Cor(intens_max(6))
                NUD_intens_7.Value = .y_profile_Cor(intens_max(7))
                NUD_intens_8.Value = .y_profile_Cor(intens_max(8))
                NUD_intens_9.Value = .y_profile_Cor(intens_max(9))
                NUD_intens_10.Value = .y_profile_Cor(intens_max(10))
                NUD_intens_11.Value = .y_profile_Cor(intens_max(11))
                NUD_intens_12.Value = .y_profile_Cor(intens_max(12))
                NUD_intens_13.Value = .y_profile_Cor(intens_max(13))
                NUD_intens_14.Value = .y_profile_Cor(intens_max(14))
                NUD_intens_15.Value = .y_profile_Cor(intens_max(15))

                ' Math.Round rounds halves to even, so 152.5 becomes 152. Assigning a value
                ' outside a control's Minimum or Maximum throws into the Catch; rows already
                ' written keep their new values.
                NUD_pic_sta_0.Value = Math.Round(abs_Peak_min(0), 0)
                NUD_pic_sta_1.Value = Math.Round(abs_Peak_min(1), 0)
                NUD_pic_sta_2.Value = Math.Round(abs_Peak_min(2), 0)
                NUD_pic_sta_3.Value = Math.Round(abs_Peak_min(3), 0)
                NUD_pic_sta_4.Value = Math.Round(abs_Peak_min(4), 0)
                NUD_pic_sta_5.Value = Math.Round(abs_Peak_min(5), 0)
                NUD_pic_sta_6.Value = Math.Round(abs_Peak_min(6), 0)
                NUD_pic_sta_7.Value = Math.Round(abs_Peak_min(7), 0)
                NUD_pic_sta_8.Value = Math.Round(abs_Peak_min(8), 0)
                NUD_pic_sta_9.Value = Math.Round(abs_Peak_min(9), 0)
                NUD_pic_sta_10.Value = Math.Round(abs_Peak_min(10), 0)
                NUD_pic_sta_11.Value = Math.Round(abs_Peak_min(11), 0)
                NUD_pic_sta_12.Value = Math.Round(abs_Peak_min(12), 0)
                NUD_pic_sta_13.Value = Math.Round(abs_Peak_min(13), 0)
                NUD_pic_sta_14.Value = Math.Round(abs_Peak_min(14), 0)
                NUD_pic_sta_15.Value = Math.Round(abs_Peak_min(15), 0)


                NUD_pic_end_0.Value = Math.Round(abs_Peak_max(0), 0)
                NUD_pic_end_1.Value = Math.Round(abs_Peak_max(1), 0)
                NUD_pic_end_2.Value = Math.Round(abs_Peak_max(2), 0)
                NUD_pic_end_3.Value = Math.Round(abs_Peak_max(3), 0)
                NUD_pic_end_4.Value = Math.Round(abs_Peak_max(4), 0)
                NUD_pic_end_5.Value = Math.Round(abs_Peak_max(5), 0)
                NUD_pic_end_6.Value = Math.Round(abs_Peak_max(6), 0)
                NUD_pic_end_7.Value = Math.Round(abs_Peak_max(7), 0)
                NUD_pic_end_8.Value = Math.Round(abs_Peak_max(8), 0)
                NUD_pic_end_9.Value = Math.Round(abs_Peak_max(9), 0)
                NUD_pic_end_10.Value = Math.Round(abs_Peak_max(10), 0)
                NUD_pic_end_11.Value = Math.Round(abs_Peak_max(11), 0)
                NUD_pic_end_12.Value = Math.Round(abs_Peak_max(12), 0)
                NUD_pic_end_13.Value = Math.Round(abs_Peak_max(13), 0)
                NUD_pic_end_14.Value = Math.Round(abs_Peak_max(14), 0)
                NUD_pic_end_15.Value = Math.Round(abs_Peak_max(15), 0)


                ' Receives the band width, end minus start, in x units.
                NUD_FWHM_0.Value = Math.Round(abs_Peak_max(0) - abs_Peak_min(0), 0)
                NUD_FWHM_1.Value = Math.Round(abs_Peak_max(1) - abs_Peak_min(1), 0)
                NUD_FWHM_2.Value = Math.Round(abs_Peak_max(2) - abs_Peak_min(2), 0)
                NUD_FWHM_3.Value = Math.Round(abs_Peak_max(3) - abs_Peak_min(3), 0)
                NUD_FWHM_4.Value = Math.Round(abs_Peak_max(4) - abs_Peak_min(4), 0)
                NUD_FWHM_5.Value = Math.Round(abs_Peak_max(5) - abs_Peak_min(5), 0)
                NUD_FWHM_6.Value = Math.Round(abs_Peak_max(6) - abs_Peak_min(6), 0)
                NUD_FWHM_7.Value = Math.Round(abs_Peak_max(7) - abs_Peak_min(7), 0)
                NUD_FWHM_8.Value = Math.Round(abs_Peak_max(8) - abs_Peak_min(8), 0)
                NUD_FWHM_9.Value = Math.Round(abs_Peak_max(9) - abs_Peak_min(9), 0)
                NUD_FWHM_10.Value = Math.Round(abs_Peak_max(10) - abs_Peak_min(10), 0)
                NUD_FWHM_11.Value = Math.Round(abs_Peak_max(11) - abs_Peak_min(11), 0)
                NUD_FWHM_12.Value = Math.Round(abs_Peak_max(12) - abs_Peak_min(12), 0)
                NUD_FWHM_13.Value = Math.Round(abs_Peak_max(13) - abs_Peak_min(13), 0)
                NUD_FWHM_14.Value = Math.Round(abs_Peak_max(14) - abs_Peak_min(14), 0)
                NUD_FWHM_15.Value = Math.Round(abs_Peak_max(15) - abs_Peak_min(15), 0)
            End With




        Catch ex As Exception
            ChkB_Plot_Deriv_First.Checked = ChkB_Plot_Deriv_First_bis
            ChkB_Plot_Deriv_Secd.Checked = ChkB_Plot_Deriv_Secd_bis
            MsgBox(ex.Message, MsgBoxStyle.Information, "A T E X - Info")
        End Try

    End Sub

End Class
