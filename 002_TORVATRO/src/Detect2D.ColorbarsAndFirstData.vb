' Drives part of the Detect2D window: a vertical intensity slider with a draggable max handle that
' sets NUD_Interest_max, colourbar choice for two layers, a side menu that switches tabs, saving
' to HDF5, and filling the acquisition labels and numeric controls from Lo_X_2D. The slider's
' painted background follows the handle positions: each max-handle move and each Layer1 colourbar
' change calls Update_Slider, which rebuilds the image from the current handle positions with
' Construit_GradientBrusch. Colourbar choice passes through the shared lacolorbaractuelle and
' lacolorbar around the modal Colorbars dialog. The two affiche_data_premier routines fill the
' same controls for a measurement file and for a torvatro file, differing in label suffixes and in
' how centre and pixel count are scaled by binning.
Imports System.IO
Imports PureHDF
Imports HDF.PInvoke
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices.ComTypes
Imports System.Security
Imports System.Management

Partial Public Class Detect2D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Drags the max handle only while Slider_max_move is set; e.Y is relative to the handle, so
    ''' adding it moves the handle by the pointer's offset. The clamps keep it between the slider's
    ''' top and one handle height above the min handle, which also keeps the gradient band drawn in
    ''' Update_Slider at least one handle tall, so that band's brush never gets a zero-height
    ''' rectangle.
    ''' </summary>
    Private Sub Btn_Slider_max_MouseMove(sender As Object, e As MouseEventArgs) Handles Btn_Slider_max.MouseMove
        If Slider_max_move Then
            Btn_Slider_max.Top += e.Y
            Btn_Slider_max.Top = Math.Max(Btn_Slider_max.Top, Btn_Slider.Top)
            Btn_Slider_max.Top = Math.Min(Btn_Slider_max.Top, Btn_Slider_min.Top - Btn_Slider_max.Height)

            ' Maps the handle's offset linearly from Intens_max at the slider top to Intens_min at
            ' the lowest allowed offset, which is the slider height minus both handle heights.
            ' Example: Intens_min 0, Intens_max 1000, slider 300 px and handles 20 px each give a
            ' range of 260; an offset of 130 yields 1000 - 1000*130/260 = 500. NumericUpDown
            ' throws if the result falls outside its Minimum/Maximum.
            NUD_Interest_max.Value = Intens_max - (Intens_max - Intens_min) * (Btn_Slider_max.Top - Btn_Slider.Top) / (Btn_Slider.Height - Btn_Slider_min.Height - Btn_Slider_max.Height)

            Update_Slider()
        End If
    End Sub

    ''' <summary>
    ''' Hands the current Layer1 colourbar to the modal Colorbars dialog through lacolorbaractuelle
    ''' and reads the choice back from lacolorbar once it closes; the slider is repainted because
    ''' Update_Slider draws with the Layer1 colourbar.
    ''' </summary>
    Private Sub btn_colorbar_X2D_Layer1_Click(sender As Object, e As EventArgs) Handles btn_colorbar_X2D_Layer1.Click
        lacolorbaractuelle = colorbar_Detec2D_Layer1
        Colorbars.ShowDialog()
        colorbar_Detec2D_Layer1 = lacolorbar
        btn_colorbar_X2D_Layer1.BackgroundImage = colorbar_Detec2D_Layer1.Image_Colorbar_H
        Update_Slider()
    End Sub

    ''' <summary>
    ''' Same exchange for Layer2; no slider repaint follows, since the slider only shows the Layer1
    ''' colourbar.
    ''' </summary>
    Private Sub btn_colorbar_X2D_Layer2_Click(sender As Object, e As EventArgs) Handles btn_colorbar_X2D_Layer2.Click
        lacolorbaractuelle = colorbar_Detec2D_Layer2
        Colorbars.ShowDialog()
        colorbar_Detec2D_Layer2 = lacolorbar
        btn_colorbar_X2D_Layer2.BackgroundImage = colorbar_Detec2D_Layer2.Image_Colorbar_H
    End Sub
    ''' <summary>
    ''' Paints the slider as three bands measured relative to Btn_Slider.Top: above the max handle,
    ''' between the handles, and from the min handle's top to the bottom. Only the middle band holds
    ''' the gradient; the outer bands are filled with the gradient's end colours, so values beyond
    ''' the bounds appear saturated.
    ''' </summary>
    Private Sub Update_Slider()
        Dim Le_bitmap As Bitmap = New Bitmap(Btn_Slider.Width, Btn_Slider.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim g As Graphics = Graphics.FromImage(Le_bitmap)
        Dim rect1 As New Rectangle(0, 0, Le_bitmap.Width, Btn_Slider_max.Top - Btn_Slider.Top)
        Dim rect2 As New Rectangle(0, Btn_Slider_max.Top - Btn_Slider.Top, Le_bitmap.Width, Btn_Slider_min.Top - Btn_Slider_max.Top)
        Dim rect3 As New Rectangle(0, Btn_Slider_min.Top - Btn_Slider.Top, Le_bitmap.Width, Le_bitmap.Height - (Btn_Slider_min.Top - Btn_Slider.Top))
        Dim myBrush As LinearGradientBrush = Construit_GradientBrusch(colorbar_Detec2D_Layer1, rect2)
        ' The brush runs at 270 degrees, bottom to top, so the last blend colour is the top end
        ' and the first is the bottom end; these fill the bands above and below the handles.
        Dim lescouleurs() As Color = myBrush.InterpolationColors.Colors

        Using brush_haut As New SolidBrush(lescouleurs(lescouleurs.Length - 1))
            g.FillRectangle(brush_haut, rect1)
        End Using
        g.DrawRectangle(Pens.Black, rect1)
        g.FillRectangle(myBrush, rect2)
        g.DrawRectangle(Pens.Black, rect2)
        Using brush_bas As New SolidBrush(lescouleurs(0))
            g.FillRectangle(brush_bas, rect3)
        End Using
        g.DrawRectangle(Pens.Black, rect3)
        ' The Graphics and the brush are released here; the bitmap itself is handed over to the
        ' button.
        g.Dispose()
        myBrush.Dispose()
        ' The new image is assigned before the old one is disposed, so the button never holds a
        ' disposed image; disposing the old one keeps repeated repaints from piling up bitmaps.
        Dim ancienne_image As Image = Btn_Slider.BackgroundImage
        Btn_Slider.BackgroundImage = Le_bitmap
        If ancienne_image IsNot Nothing Then ancienne_image.Dispose()
    End Sub
    ''' <summary>
    ''' Shared by the six menu buttons: every button in FlowLayoutPanel10 is reset to GhostWhite
    ''' text with no border, then the clicked one takes its own back colour, forced opaque with
    ''' alpha 255, for its text and a 1-pixel border. The panel's controls are reached late-bound
    ''' through Object. The tab is chosen by the sender's Name, so a button whose Name matches no
    ''' case leaves the selected tab unchanged.
    ''' </summary>
    Private Sub Btn_menu_Gonio_Click(sender As Object, e As EventArgs) Handles Btn_menu_Gonio.Click, Btn_menu_Mater.Click, Btn_menu_Image.Click, Btn_menu_Plotting.Click, Btn_menu_Correction.Click, Btn_menu_Integ.Click
        Try
            color_bouton_menu(FlowLayoutPanel10, 0)
            Dim obj As Object
            Dim a_color As Color
            For Each obj In FlowLayoutPanel10.Controls
                If TypeOf (obj) Is Button Then                       'Check if object is a button
                    obj.ForeColor = Color.GhostWhite
                    obj.FlatAppearance.BorderSize = 0
                End If
            Next
            Dim current_btn As Button = sender
            a_color = Color.FromArgb(255, current_btn.BackColor)
            current_btn.ForeColor = a_color
            current_btn.FlatAppearance.BorderColor = a_color          'Changes the color of the selection border
            current_btn.FlatAppearance.BorderSize = 1
            Select Case current_btn.Name
                Case "Btn_menu_Gonio"
                    TabControl_X2D.SelectedTab = TP_Goniometer
                Case "Btn_menu_Mater"
                    TabControl_X2D.SelectedTab = TP_Material
                Case "Btn_menu_Image"
                    TabControl_X2D.SelectedTab = TP_Collection
                Case "Btn_menu_Plotting"
                    TabControl_X2D.SelectedTab = TP_Plot
                Case "Btn_menu_Correction"
                    TabControl_X2D.SelectedTab = TP_Corrections
                Case "Btn_menu_Integ"
                    TabControl_X2D.SelectedTab = TP_Integration
            End Select
        Catch ex As Exception
        End Try
    End Sub



    Private Sub Detect2D_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        resize_bouton_menu(FlowLayoutPanel10, 0, 3000)
    End Sub

    Private Sub btn_Genere_Click(sender As Object, e As EventArgs) Handles btn_Genere.Click
        vazy_genere()
    End Sub

    Private Sub Btn_Save_HDF5_Click(sender As Object, e As EventArgs) Handles Btn_Save_HDF5.Click
        ' With HDF5 access flag 2 (truncate) and default property lists, each save replaces the
        ' same fixed file in DirName_TORVATRO.
        Dim Le_fichier_hdf5 As Int64 = HDF5Compat.H5FCreateUTF8(DirName_TORVATRO & "\toto.h5atex", 2UL, 0L, 0L)
        ' The header is written before the X_2D data through the same file handle, and
        ' H5_CloseAllObjects runs last so the file is released after both writes.
        write_enetete_dans_H5atex(Le_fichier_hdf5)
        write_torvatro_hdf5_X_2D(Le_fichier_hdf5, Lo_X_2D, -1)
        H5_CloseAllObjects(Le_fichier_hdf5)
    End Sub
    ''' <summary>
    ''' Builds a vertical gradient over le_rect; the White and Black given to the constructor are
    ''' placeholders, replaced by the colourbar's ColorBlend. Colours and positions come from two
    ''' identical calls to Get_Colorbars_Structure with 300, 100 and the colourbar's settings. GDI+
    ''' requires the positions to start at 0, end at 1 and match the colour count, or setting
    ''' InterpolationColors throws; the constructor also throws for a rectangle of zero width or
    ''' height. The caller owns and disposes the returned brush.
    ''' </summary>
    Private Function Construit_GradientBrusch(lacolorbar As une_colorbar, le_rect As Rectangle) As LinearGradientBrush
        Construit_GradientBrusch = New LinearGradientBrush(le_rect, Color.White, Color.Black, 270)
        Dim cb As New ColorBlend()
        Dim TheColors() As Color, Theintervals() As Single

        TheColors = Get_Colorbars_Structure(300, 100, lacolorbar.name, lacolorbar.Reverse, lacolorbar.custom_color1, lacolorbar.custom_color2, lacolorbar.mono_color, lacolorbar.progression_type).couleurs
        Theintervals = Get_Colorbars_Structure(300, 100, lacolorbar.name, lacolorbar.Reverse, lacolorbar.custom_color1, lacolorbar.custom_color2, lacolorbar.mono_color, lacolorbar.progression_type).intervals
        cb.Colors = TheColors
        cb.Positions = Theintervals
        Construit_GradientBrusch.InterpolationColors = cb
    End Function

    ''' <summary>
    ''' Fills the goniometer, X-ray source, detector and parameter displays from Lo_X_2D for data
    ''' read from a measurement file, with angles and centres marked "(mes)".
    ''' </summary>
    Private Sub affiche_data_premier_mes(kkk As Int32)
        Dim ccd As X_2D.Detecteur_X_2D
        Dim le_cliche As X_2D_Intens_detecteur
        With Lo_X_2D
            le_cliche = .Le_Cliche_Courant
            Lbl_Gonio.Text = "Goniometer: Values from xml file"
            Label44.Text = Math.Round(le_cliche.Gonio_Deux_Theta, 3).ToString & " ° (mes)"
            Label45.Text = Math.Round(le_cliche.Gonio_Theta, 3).ToString & " ° (mes)"
            Label46.Text = Math.Round(le_cliche.Gonio_Khi, 3).ToString & " ° (mes)"
            Label101.Text = Math.Round(le_cliche.Gonio_Phi, 3).ToString & " ° (mes)"
            Lbl_Lamnda.Text = Math.Round(Lo_X_2D.Lambda, 5).ToString & " (nm)"
            Label98.Text = Math.Round(le_cliche.Gonio_X_drive, 2).ToString & " mm"
            Label99.Text = Math.Round(le_cliche.Gonio_Y_drive, 2).ToString & " mm"
            Label100.Text = Math.Round(le_cliche.Gonio_Z_drive, 2).ToString & " mm"
            le_cliche = Nothing

            ' An absolute current or voltage above 990 is shown as "-" instead of a number.
            If Math.Abs(Lo_X_2D.Xray_GC) > 990 Then
                Label123.Text = "- mA"
            Else
                Label123.Text = Lo_X_2D.Xray_GC.ToString & " mA"
            End If
            If Math.Abs(Lo_X_2D.Xray_GV) > 990 Then
                Label122.Text = "- KV"
            Else
                Label122.Text = Lo_X_2D.Xray_GV.ToString & " KV"
            End If

            ccd = .le_Detecteur
            Lbl_Nb_Pix_Detec2D.Text = ccd.NbpixX_CCD.ToString & " x " & ccd.NbpixY_CCD.ToString & " = " & (ccd.NbpixX_CCD * ccd.NbpixY_CCD).ToString
            Label108.Text = "X : " & ccd.binning_X_CCD.ToString & "  Y : " & ccd.binning_Y_CCD.ToString
            Lbl_Temperature.Text = Math.Round(ccd.Temperature_CCD, 2).ToString & " °C"
            ' Distances above 9990 in absolute value are labelled "(default)"; the value still
            ' goes to NUD_Distance, so that control's range must span it or the assignment throws.
            If Math.Abs(ccd.Sample_Distance_mm) > 9990 Then
                Lbl_Distance.Text = Math.Round(ccd.Sample_Distance_mm, 2).ToString & " mm (default)"
            Else
                Lbl_Distance.Text = Math.Round(ccd.Sample_Distance_mm, 2).ToString & " mm"

            End If
            NUD_Distance.Value = Convert.ToDecimal(ccd.Sample_Distance_mm)
            ' Only the X pixel size is tested, and both X and Y are labelled default together.
            If Math.Abs(ccd.pixel_size_X_mm) > 9990 Then
                Lbl_PixelSize.Text = Math.Round(ccd.pixel_size_X_mm, 4).ToString & " / " & Math.Round(ccd.pixel_size_Y_mm, 4).ToString & " mm (default)"
            Else
                Lbl_PixelSize.Text = Math.Round(ccd.pixel_size_X_mm, 4).ToString & " / " & Math.Round(ccd.pixel_size_Y_mm, 4).ToString & " mm"
            End If

            Lbl_X_Center.Text = Math.Round(ccd.X_centre_mm_bin, 2).ToString & " mm (mes)"
            ' Measurement-file centres are divided by the binning, for example 30 mm with binning
            ' 2 gives 15. Math.Max(1, ...) keeps a zero or negative binning from dividing by it.
            ' The torvatro display below assigns the centre without this division.
            NUD_Xcentre.Value = Convert.ToDecimal(ccd.X_centre_mm_bin / Math.Max(1, Lo_X_2D.Les_Parametres.Binning))

            Lbl_Y_Center.Text = Math.Round(ccd.Y_centre_mm_bin, 2).ToString & " mm (mes)"
            NUD_Ycentre.Value = Convert.ToDecimal(ccd.Y_centre_mm_bin / Math.Max(1, Lo_X_2D.Les_Parametres.Binning))

            Label47.Text = ccd.Flip_UD_CCD.ToString
            Label48.Text = ccd.Flip_LR_CCD.ToString
            Label49.Text = ccd.Rotate_CCD.ToString
            Label50.Text = Lo_X_2D.Le_Cliche_Courant.Detect_BgPedestral.ToString
            Label111.Text = Lo_X_2D.Le_Cliche_Courant.Temps_Expo.ToString & " s"
            Label115.Text = ccd.rot1_deg.ToString & " ° (mes)"
            Label116.Text = ccd.rot2_deg.ToString & " ° (mes)"
            Label117.Text = ccd.rot3_deg.ToString & " ° (mes)"
            Label119.Text = ccd.Nb_Bit_Pixel.ToString
            With Lo_X_2D.Le_Cliche_Courant
                Label62.Text = .Nb_Pixel_X.ToString & " x " & .Nb_Pixel_Y.ToString & " = " & (.Nb_Pixel_X * .Nb_Pixel_Y).ToString
            End With
            With Lo_X_2D.Les_Parametres
                NUD_Binning.Value = .Binning
                If .Masque_bord = 1 Then
                    CB_Mask.Checked = True
                Else
                    CB_Mask.Checked = False
                End If
                ' Output_Format 1 and 2 check the matching radio button; 3 and any other value
                ' leave the radio buttons as they are.
                Select Case .Output_Format
                    Case 1
                        RdB_Format_CRM.Checked = True
                    Case 2
                        RdB_format_DT2.Checked = True
                    Case 3
                End Select

            End With


        End With
    End Sub
    ''' <summary>
    ''' Fills the same controls as affiche_data_premier_mes for data read from a torvatro file,
    ''' marked "(atx)"; unlike that routine it puts the detector centres into NUD_Xcentre and
    ''' NUD_Ycentre without dividing by the binning.
    ''' </summary>
    Private Sub affiche_data_premier_torvatro(kkk As Int32)
        Dim ccd As X_2D.Detecteur_X_2D
        Dim le_cliche As X_2D_Intens_detecteur
        With Lo_X_2D
            le_cliche = .Le_Cliche_Courant
            Lbl_Gonio.Text = "Goniometer: Values from torvatro file"
            Label44.Text = Math.Round(le_cliche.Gonio_Deux_Theta, 3).ToString & " ° (atx)"
            Label45.Text = Math.Round(le_cliche.Gonio_Theta, 3).ToString & " ° (atx)"
            Label46.Text = Math.Round(le_cliche.Gonio_Khi, 3).ToString & " ° (atx)"
            Label101.Text = Math.Round(le_cliche.Gonio_Phi, 3).ToString & " ° (atx)"
            Lbl_Lamnda.Text = Math.Round(Lo_X_2D.Lambda, 5).ToString & " (nm)"

            Label98.Text = Math.Round(le_cliche.Gonio_X_drive, 2).ToString & " mm"
            Label99.Text = Math.Round(le_cliche.Gonio_Y_drive, 2).ToString & " mm"
            Label100.Text = Math.Round(le_cliche.Gonio_Z_drive, 2).ToString & " mm"
            le_cliche = Nothing

            If Math.Abs(Lo_X_2D.Xray_GC) > 990 Then
                Label123.Text = "- mA"
            Else
                Label123.Text = Lo_X_2D.Xray_GC.ToString & " mA"
            End If
            If Math.Abs(Lo_X_2D.Xray_GV) > 990 Then
                Label122.Text = "- KV"
            Else
                Label122.Text = Lo_X_2D.Xray_GV.ToString & " KV"
            End If

            ccd = .le_Detecteur
            Lbl_Nb_Pix_Detec2D.Text = ccd.NbpixX_CCD.ToString & " x " & ccd.NbpixY_CCD.ToString & " = " & (ccd.NbpixX_CCD * ccd.NbpixY_CCD).ToString
            Label108.Text = "X : " & ccd.binning_X_CCD.ToString & "  Y : " & ccd.binning_Y_CCD.ToString
            Lbl_Temperature.Text = Math.Round(ccd.Temperature_CCD, 2).ToString & " °C"
            If Math.Abs(ccd.Sample_Distance_mm) > 9990 Then
                Lbl_Distance.Text = Math.Round(ccd.Sample_Distance_mm, 2).ToString & " mm (default)"
            Else
                Lbl_Distance.Text = Math.Round(ccd.Sample_Distance_mm, 2).ToString & " mm"

            End If
            NUD_Distance.Value = Convert.ToDecimal(ccd.Sample_Distance_mm)

            If Math.Abs(ccd.pixel_size_X_mm) > 9990 Then
                Lbl_PixelSize.Text = Math.Round(ccd.pixel_size_X_mm, 4).ToString & " / " & Math.Round(ccd.pixel_size_Y_mm, 4).ToString & " mm (default)"
            Else
                Lbl_PixelSize.Text = Math.Round(ccd.pixel_size_X_mm, 4).ToString & " / " & Math.Round(ccd.pixel_size_Y_mm, 4).ToString & " mm"
            End If

            Lbl_X_Center.Text = Math.Round(ccd.X_centre_mm_bin, 2).ToString & " mm (atx)"
            NUD_Xcentre.Value = Convert.ToDecimal(ccd.X_centre_mm_bin)
            Lbl_Y_Center.Text = Math.Round(ccd.Y_centre_mm_bin, 2).ToString & " mm (atx)"
            NUD_Ycentre.Value = Convert.ToDecimal(ccd.Y_centre_mm_bin)
            Label47.Text = ccd.Flip_UD_CCD.ToString
            Label48.Text = ccd.Flip_LR_CCD.ToString
            Label49.Text = ccd.Rotate_CCD.ToString
            Label50.Text = Lo_X_2D.Le_Cliche_Courant.Detect_BgPedestral.ToString
            Label111.Text = Lo_X_2D.Le_Cliche_Courant.Temps_Expo.ToString & " s"
            Label115.Text = ccd.rot1_deg.ToString & " ° (atx)"
            Label116.Text = ccd.rot2_deg.ToString & " ° (atx)"
            Label117.Text = ccd.rot3_deg.ToString & " ° (atx)"
            Label119.Text = ccd.Nb_Bit_Pixel.ToString
            With Lo_X_2D.Le_Cliche_Courant
                Label62.Text = .Nb_Pixel_X_bin.ToString & " x " & .Nb_Pixel_Y_bin.ToString & " = " & (.Nb_Pixel_X_bin * .Nb_Pixel_Y_bin).ToString
            End With
            ' Shows the binned image size from the detector pixel counts divided by Binning, with
            ' Int truncating each factor: 2048 by 2048 with binning 3 gives 682 x 682 = 465124.
            ' This text replaces the one set just above.
            Label62.Text = Int(Lo_X_2D.le_Detecteur.NbpixX_CCD / Lo_X_2D.Les_Parametres.Binning).ToString & " x " & Int(Lo_X_2D.le_Detecteur.NbpixY_CCD / Lo_X_2D.Les_Parametres.Binning).ToString & " = " & (Int(Lo_X_2D.le_Detecteur.NbpixX_CCD / Lo_X_2D.Les_Parametres.Binning) * Int(Lo_X_2D.le_Detecteur.NbpixY_CCD / Lo_X_2D.Les_Parametres.Binning)).ToString
            With Lo_X_2D.Les_Parametres
                NUD_Binning.Value = .Binning
                If .Masque_bord = 1 Then
                    CB_Mask.Checked = True
                Else
                    CB_Mask.Checked = False
                End If
                Select Case .Output_Format
                    Case 1
                        RdB_Format_CRM.Checked = True
                    Case 2
                        RdB_format_DT2.Checked = True
                    Case 3
                End Select


            End With


        End With
    End Sub
    ''' <summary>
    ''' Chooses the display routine by the exact value of Type_fichier: "mes" and "tif" go to their
    ''' own routines, "dat" shares the TIF one, and any other value displays nothing.
    ''' </summary>
    Private Sub affiche_data()

        If Type_fichier = "mes" Then
            affiche_data_MES()
        End If
        If Type_fichier = "tif" Then
            affiche_data_TIF()
        End If

        If Type_fichier = "dat" Then
            affiche_data_TIF()
        End If
    End Sub
    Private Sub affiche_data_TIF()

    End Sub
End Class
