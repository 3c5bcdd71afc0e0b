' Adjusts the displayed microscope image, records camera video, exports images to PowerPoint and
' drives the zoom, magnifier, measure and line-plot tools of the viewer. The record list
' les_images, indexed by num_current_image, is shared by every handler, and image_origine keeps an
' unfiltered copy that the image sliders read. Each time PictureBox1 changes size, the ratio
' between image and box size is recomputed and passed to draw_legende. Mouse-move drawing reads
' the points x1, y1 and nbclick, which the tool buttons reset. The measure, magnifier and
' instant-plot buttons uncheck one another, so only one of them is active at a time.
Imports Accord.Imaging
Imports Accord.Imaging.Filters
Imports Accord.Video.DirectShow
Imports Accord.Video.FFMPEG
Imports lumenera.api
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Text
Imports TensileTest.ImageProcessing
Imports TORVATRO.OPTI

Partial Public Class Optical_Microscopy_Interface
	Inherits System.Windows.Forms.Form

#Region " IMAGE CONTROL "

	''' <summary>
	''' Each of the four slider handlers rebuilds the whole image through Reglage_Contraste, which
	''' reads all four control values. Changing one slider therefore reapplies every correction, not
	''' just its own. An exception is ignored, and the picture stays as it was.
	''' </summary>
	Private Sub NUD_brightness_ValueChanged(sender As Object, e As EventArgs) Handles NUD_brightness.ValueChanged
		Try
			' The result replaces the stored image. Each change filters image_origine, so the
			' corrections don't add up from one step to the next. Before any image was shown,
			' image_origine is Nothing and the stored image is filtered.
			les_images(num_current_image).IMAGE_L_Image = Reglage_Contraste(If(image_origine, les_images(num_current_image).IMAGE_L_Image))
			Call AutosizeImage_EBSDmap(les_images(num_current_image).IMAGE_L_Image, PictureBox1, PictureBoxSizeMode.AutoSize)
		Catch ex As Exception
		End Try
	End Sub

	Private Sub NUD_contrast_ValueChanged(sender As Object, e As EventArgs) Handles NUD_contrast.ValueChanged
		Try
			les_images(num_current_image).IMAGE_L_Image = Reglage_Contraste(If(image_origine, les_images(num_current_image).IMAGE_L_Image))
			Call AutosizeImage_EBSDmap(les_images(num_current_image).IMAGE_L_Image, PictureBox1, PictureBoxSizeMode.AutoSize)
		Catch ex As Exception
		End Try
	End Sub

	Private Sub NUD_Saturation_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Saturation.ValueChanged
		Try
			les_images(num_current_image).IMAGE_L_Image = Reglage_Contraste(If(image_origine, les_images(num_current_image).IMAGE_L_Image))
			Call AutosizeImage_EBSDmap(les_images(num_current_image).IMAGE_L_Image, PictureBox1, PictureBoxSizeMode.AutoSize)
		Catch ex As Exception
		End Try
	End Sub

	Private Sub NUD_Gamma_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Gamma.ValueChanged
		Try
			' Only the gamma handler skips the work when the stored image is Nothing, even if
			' image_origine holds an image.
			If Not les_images(num_current_image).IMAGE_L_Image Is Nothing Then
				les_images(num_current_image).IMAGE_L_Image = Reglage_Contraste(If(image_origine, les_images(num_current_image).IMAGE_L_Image))
				Call AutosizeImage_EBSDmap(les_images(num_current_image).IMAGE_L_Image, PictureBox1, PictureBoxSizeMode.AutoSize)
			End If
		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' Applies gamma, then saturation, contrast and brightness, each to the result of the step
	''' before. Accord's Apply returns a new bitmap, so the source passed in, often image_origine,
	''' is not changed. With gamma 1 and the other three at 0, each filter leaves pixels as they
	''' are. If a filter throws, for example on a pixel format it does not accept, the image from
	''' the filters already applied is returned. A Nothing input returns Nothing.
	''' </summary>
	Private Function Reglage_Contraste(ByRef image As Bitmap) As Bitmap
		If image Is Nothing Then
			Return Nothing
		End If
		Dim filter As BaseInPlacePartialFilter
		Dim image_retour As Bitmap = image
		Try
			' The decimal control values are implicitly converted to the numeric type each filter
			' constructor takes.
			filter = New GammaCorrection(NUD_Gamma.Value())
			image_retour = filter.Apply(image_retour)

			filter = New SaturationCorrection(NUD_Saturation.Value())
			image_retour = filter.Apply(image_retour)

			filter = New ContrastCorrection(NUD_contrast.Value())
			image_retour = filter.Apply(image_retour)

			filter = New BrightnessCorrection(NUD_brightness.Value())
			image_retour = filter.Apply(image_retour)
		Catch ex As Exception

		End Try
		Return image_retour
	End Function

	Private Sub NUD_Exposure_ValueChanged(sender As Object, e As EventArgs) Handles NUD_Exposure.ValueChanged
		Try
			' The exposure is sent only while the control is enabled. The Manual flag sets the
			' exposure on the DirectShow device to a fixed value. retour keeps the success result
			' of the call, and an exception, such as one caused by a missing device, is ignored.
			If NUD_Exposure.Enabled = True Then
				retour = videoDevice.SetCameraProperty(CameraControlProperty.Exposure, NUD_Exposure.Value, CameraControlFlags.Manual)
			End If
		Catch ex As Exception
		End Try
	End Sub

	Private Sub Btn_Edit_Param_Click(sender As Object, e As EventArgs) Handles Btn_Edit_Param.Click
		' Opens the DirectShow driver's own settings dialog, owned by this form's window.
		videoDevice.DisplayPropertyPage(Me.Handle)
	End Sub

	''' <summary>
	''' These values are the identity settings of the four filters. Each assignment fires its
	''' ValueChanged handler, and the stored image is then replaced by the unfiltered image_origine
	''' itself. The ratio is image pixels per box pixel along the limiting axis. For example, a
	''' 2048x1536 image in a 1024x1024 box gives 2 and 1.5, so 2 is used.
	''' </summary>
	Private Sub btn_reset_image_Click(sender As Object, e As EventArgs) Handles btn_reset_image.Click
		NUD_brightness.Value = 0
		NUD_contrast.Value = 0
		NUD_Saturation.Value = 0
		NUD_Gamma.Value = 1
		If Not image_origine Is Nothing Then
			les_images(num_current_image).IMAGE_L_Image = image_origine
			Call AutosizeImage_EBSDmap(image_origine, PictureBox1, PictureBoxSizeMode.AutoSize)

			Dim ratio_L As Single = image_origine.Width / PictureBox1.Width
			Dim ratio_H As Single = image_origine.Height / PictureBox1.Height
			Dim ratio As Single = Math.Max(ratio_L, ratio_H)
			PictureBox2.Refresh()
			PictureBox2.Image = draw_legende(color_legende, ratio, PictureBox2.Width, PictureBox2.Height)
		End If
	End Sub
#End Region

#Region "microscope_parameter"
	''' <summary>
	''' Copies the form's pixel sizes, objective, microscope, camera and sample fields into the
	''' record of the current image, then refreshes the image mode and the list view.
	''' </summary>
	Private Sub btn_modify_Click(sender As Object, e As EventArgs) Handles btn_modify.Click
		If les_images Is Nothing Then Exit Sub
		With les_images(num_current_image)
			.OBJECTIF_Taille_Pixel_X = NUD_Microscope_Pix_Size_X.Value
			.OBJECTIF_Taille_Pixel_Y = NUD_Microscope_Pix_Size_Y.Value
			' index_obj selects an entry of the selected microscope's Les_objectifs list: X25 is
			' 0, then X5 to X100 run from 1 to 5. If no button is checked, it stays 0. The checks
			' run in order, so a later checked button wins.
			Dim index_obj As Integer
			If RdB_Objectif_X100.Checked = True Then
				.OBJECTIF_Texte = RdB_Objectif_X100.Text
				index_obj = 5
			End If
			If RdB_Objectif_X50.Checked = True Then
				.OBJECTIF_Texte = RdB_Objectif_X50.Text
				index_obj = 4
			End If
			If RdB_Objectif_X20.Checked = True Then
				.OBJECTIF_Texte = RdB_Objectif_X20.Text
				index_obj = 3
			End If
			If RdB_Objectif_X10.Checked = True Then
				.OBJECTIF_Texte = RdB_Objectif_X10.Text
				index_obj = 2
			End If
			If RdB_Objectif_X5.Checked = True Then
				.OBJECTIF_Texte = RdB_Objectif_X5.Text
				index_obj = 1
			End If
			If RdB_Objectif_X25.Checked = True Then
				.OBJECTIF_Texte = RdB_Objectif_X25.Text
				index_obj = 0
			End If
			.OBJECTIF_Grandissement = liste_microscope(CB_Microscope.SelectedIndex).Les_objectifs(index_obj).Grandissement
			.MICROSCOPE_Nom = CB_Microscope.Text
			.MICROSCOPE_Camera = CB_cameras.Text
			.SAMPLE_User_Name = TB_User_Name.Text
			.SAMPLE_Company = TB_Company.Text
			.SAMPLE_Name = TB_SampleName.Text
			Call active_mode_image()
			Call CreateMyListView()
		End With
	End Sub

	Private Sub SaveThisImageAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveThisImageAsToolStripMenuItem.Click
		Call save_image_as()
	End Sub

	''' <summary>
	''' Does the reverse of btn_modify: it loads the record at num_current_image back into the form
	''' controls. The objective button is chosen by matching the stored text with each button's
	''' caption. Any exception leaves the controls partly updated.
	''' </summary>
	Private Sub ListView1_Click(sender As Object, e As EventArgs) Handles ListView1.Click
		Try
			With les_images(num_current_image)
				CB_Microscope.Text = .MICROSCOPE_Nom
				CB_cameras.Text = .MICROSCOPE_Camera
				TB_User_Name.Text = .SAMPLE_User_Name
				TB_Company.Text = .SAMPLE_Company
				TB_SampleName.Text = .SAMPLE_Name

				If .OBJECTIF_Texte = RdB_Objectif_X100.Text Then RdB_Objectif_X100.Checked = True
				If .OBJECTIF_Texte = RdB_Objectif_X50.Text Then RdB_Objectif_X50.Checked = True
				If .OBJECTIF_Texte = RdB_Objectif_X20.Text Then RdB_Objectif_X20.Checked = True
				If .OBJECTIF_Texte = RdB_Objectif_X10.Text Then RdB_Objectif_X10.Checked = True
				If .OBJECTIF_Texte = RdB_Objectif_X5.Text Then RdB_Objectif_X5.Checked = True
				If .OBJECTIF_Texte = RdB_Objectif_X25.Text Then RdB_Objectif_X25.Checked = True
				' Set last: the microscope and objective changes above load the default pixel
				' sizes of the objective. A stored value outside a control's range throws.
				NUD_Microscope_Pix_Size_X.Value = .OBJECTIF_Taille_Pixel_X
				NUD_Microscope_Pix_Size_Y.Value = .OBJECTIF_Taille_Pixel_Y
				active_mode_image()
			End With
		Catch ex As Exception

		End Try
	End Sub

#End Region


	''' <summary>
	''' The button's back colour holds the recording state, with GreenYellow meaning idle. Starting
	''' asks for a folder, opens an FFMPEG writer at the selected capture mode's frame size and
	''' NUD_video_FPS, and turns the button red.
	''' </summary>
	Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btn_record.Click
		If btn_record.BackColor = Color.GreenYellow Then
			lewriter = New VideoFileWriter
			If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
			Dim path As String = FolderBrowserDialog1.SelectedPath
			Dim codec As VideoCodec = VideoCodec.Default
			Dim largeur As Integer = videoDevice.VideoCapabilities(CmB_Modes_Video.SelectedIndex).FrameSize.Width
			Dim hauteur As Integer = videoDevice.VideoCapabilities(CmB_Modes_Video.SelectedIndex).FrameSize.Height
			' Odd frame sizes are rounded up to even, as encoders using 4:2:0 chroma subsampling
			' require. For example, 1281x961 becomes 1282x962.
			If largeur Mod 2 = 1 Then
				largeur += 1
			End If
			If hauteur Mod 2 = 1 Then
				hauteur += 1
			End If
			Dim movie_name As String = ""
			' The date text depends on the culture. Slashes and colons are replaced because
			' Windows file names cannot contain them. Spaces are kept.
			Dim current_date As String = Date.Now.ToString()
			current_date = current_date.Replace("/", "_")
			current_date = current_date.Replace(":", "_")
			movie_name = "TORVATRO_OPTICAL_VIDEO " + current_date + ".mp4"
			lewriter.Open(path + "\" + movie_name, largeur, hauteur, NUD_video_FPS.Value, codec)
			btn_record.BackgroundImage = My.Resources.camera_off
			btn_record.FlatAppearance.BorderColor = Color.Red
			lbl_record.ForeColor = Color.Red
			lbl_record.Text = "Stop Recording"
			btn_record.BackColor = Color.Red
		Else
			' The idle colour is restored before DoEvents and Close. Any handler that runs during
			' DoEvents already sees the recorder as stopped before the writer is closed.
			btn_record.BackColor = Color.GreenYellow
			Windows.Forms.Application.DoEvents()
			lewriter.Close()
			btn_record.BackgroundImage = My.Resources.camera_on
			btn_record.FlatAppearance.BorderColor = Color.GreenYellow
			lbl_record.ForeColor = Color.GreenYellow
			lbl_record.Text = "Start Recording"
		End If
	End Sub

	Private Sub AddAllImagesToPowerpointToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddAllImagesToPowerpointToolStripMenuItem.Click
		Call save_to_ppt()
	End Sub

	Private Sub btn_save_ppt_Click(sender As Object, e As EventArgs) Handles btn_save_ppt.Click
		Call save_to_ppt()
	End Sub

	''' <summary>
	''' Renders every image record with draw_save_map and writes them, in list order, as one
	''' PowerPoint file at the chosen path. The suggested name is the current file's base name plus
	''' a yyyyMMdd_HHmmss stamp. Cancelling the dialog does nothing. Every answer to the message
	''' just ends the method.
	''' </summary>
	Private Sub save_to_ppt()
		Using saveFileDialog As New SaveFileDialog()
			saveFileDialog.Filter = "PowerPoint File (*.pptx)|*.pptx"
			saveFileDialog.Title = "Save PowerPoint File"
			saveFileDialog.DefaultExt = "pptx"
			saveFileDialog.FileName = H5TORVATRO_File_Info.filename_sans_ext + Date.Now.ToString("yyyyMMdd_HHmmss") + ".pptx"

			If saveFileDialog.ShowDialog() = DialogResult.OK Then
				Dim list_bitmaps As New List(Of Bitmap)

				If les_images IsNot Nothing AndAlso les_images.Count > 0 Then
					Dim index_affiche As Integer = num_current_image
					For i As Integer = 0 To les_images.Count - 1
						' draw_save_map reads num_current_image, so it is moved to each index in
						' turn. After the loop it is set back to the displayed image.
						num_current_image = i
						list_bitmaps.Add(draw_save_map())
					Next
					num_current_image = index_affiche

					To_powerpoint.ExportBitmapsToPowerPoint(list_bitmaps, saveFileDialog.FileName)
					Dim Question As String = "The file: " + saveFileDialog.FileName + " has been saved in your working directory."
					Dim answer As DialogResult = New MessageBox(Question, True, True, "succes").ShowDialog()
					Select Case answer
						Case Windows.Forms.DialogResult.Yes
							Exit Sub
						Case Windows.Forms.DialogResult.No
							Exit Sub
						Case Windows.Forms.DialogResult.Cancel
							Exit Sub
					End Select
				Else
					Dim Question As String = "There is no image to save"
					Dim answer As DialogResult = New MessageBox(Question, True, True, "info").ShowDialog()
					Select Case answer
						Case Windows.Forms.DialogResult.Yes
							Exit Sub
						Case Windows.Forms.DialogResult.No
							Exit Sub
					End Select
				End If
			End If
		End Using
	End Sub
	Private Sub ToolStripButton_3D_EBSDmap_Click(sender As Object, e As EventArgs) Handles ToolStripButton_3D_EBSDmap.Click
		If les_images Is Nothing Then
			Dim Question As String = "Please take a picture first"
			Dim answer As DialogResult = New MessageBox(Question, False, False, "info").ShowDialog()
			Select Case answer
				Case Windows.Forms.DialogResult.Yes
					Exit Sub
				Case Windows.Forms.DialogResult.No
					Exit Sub
			End Select
		End If
		' ImageToArray with range 0 to 255 turns the current image into a flat Single vector. The
		' vector, together with the stored width and height, is given to the 3D view's
		' Sequenceplot before the view is shown.
		Dim img As Accord.Imaging.Converters.ImageToArray = New Accord.Imaging.Converters.ImageToArray(0, 255)
		Dim Vecteur_pixels() As Single
		img.Convert(les_images(num_current_image).IMAGE_L_Image, Vecteur_pixels)
		Call Optical_Microscopy_3Dview.Sequenceplot(Vecteur_pixels, les_images(num_current_image).IMAGE_largeur, les_images(num_current_image).IMAGE_hauteur)
		Optical_Microscopy_3Dview.Show()
		Windows.Forms.Application.DoEvents()
	End Sub

	''' <summary>
	''' Switches the instant line-plot tool on or off and unchecks the measure and magnifier tools.
	''' nbclick is reset to 0, so a new line starts from scratch. Any open instantgraph is closed
	''' first; if the close throws, the error is ignored. It is then set up with select_type(4) and
	''' shown again.
	''' </summary>
	Private Sub ToolStripBtnInstantPlot_Click(sender As Object, e As EventArgs) Handles ToolStripBtnInstantPlot.Click
		Try
			nbclick = 0
			If les_images Is Nothing Then
				Dim Question As String = "Please take a picture first"
				Dim answer As DialogResult = New MessageBox(Question, False, False, "info").ShowDialog()
				Select Case answer
					Case Windows.Forms.DialogResult.Yes
					Case Windows.Forms.DialogResult.No
				End Select
				ToolStripBtnInstantPlot.Checked = False
				ToolStripBtnInstantPlot.BackColor = Color.FromArgb(255, 38, 46, 54)
				Exit Sub
			End If
			ToolStripMeasure.Checked = False
			ToolStripGlasses.Checked = False
			ToolStripMeasure.BackColor = Color.FromArgb(255, 38, 46, 54)
			ToolStripGlasses.BackColor = Color.FromArgb(255, 38, 46, 54)
			pic_zoom.Visible = False
			If ToolStripBtnInstantPlot.Checked = True Then
				ToolStripBtnInstantPlot.BackColor = Color.GreenYellow
			Else
				ToolStripBtnInstantPlot.BackColor = Color.FromArgb(255, 38, 46, 54)
			End If
			Call active_mode_image()
			Try
				instantgraph.Close()
			Catch ex As Exception
			End Try
			instantgraph.select_type(4)
			instantgraph.Show()
		Catch ex As Exception

		End Try
	End Sub

	Private Sub ToolStripBtnZoomPlus_Click(sender As Object, e As EventArgs) Handles ToolStripBtnZoomPlus.Click
		If les_images Is Nothing Then
			Dim Question As String = "Please take a picture first"
			Dim answer As DialogResult = New MessageBox(Question, False, False, "info").ShowDialog()
			Select Case answer
				Case Windows.Forms.DialogResult.Yes
					Exit Sub
				Case Windows.Forms.DialogResult.No
					Exit Sub
			End Select
		ElseIf (PictureBox1.Width < 10000) Or (PictureBox1.Height < 10000) Then
			Dim taille_avant As System.Drawing.Size = PictureBox1.Size
			Try
				nbzoomcount += 1

				PictureBox1.Size = New Point(PictureBox1.Width * 1.25, PictureBox1.Height * 1.25)
				Call AutosizeImage_EBSDmap(les_images(num_current_image).IMAGE_L_Image, PictureBox1, PictureBoxSizeMode.AutoSize)

				Dim ratio_L As Single = les_images(num_current_image).IMAGE_largeur / PictureBox1.Width
				Dim ratio_H As Single = les_images(num_current_image).IMAGE_hauteur / PictureBox1.Height
				Dim ratio As Single = Math.Max(ratio_L, ratio_H)
				PictureBox2.Refresh()
				PictureBox2.Image = draw_legende(color_legende, ratio, PictureBox2.Width, PictureBox2.Height)
			Catch ex As Exception
				If PictureBox1.Size = taille_avant Then nbzoomcount -= 1
			End Try
		End If
	End Sub

	Private Sub ToolStripBtnZoomMoins_Click(sender As Object, e As EventArgs) Handles ToolStripBtnZoomMoins.Click
		If les_images Is Nothing Then
			Dim Question As String = "Please take a picture first"
			Dim answer As DialogResult = New MessageBox(Question, False, False, "info").ShowDialog()
			Select Case answer
				Case Windows.Forms.DialogResult.Yes
					Exit Sub
				Case Windows.Forms.DialogResult.No
					Exit Sub
			End Select
		ElseIf (PictureBox1.Width > Panel_Image.Width) Or (PictureBox1.Height > Panel_Image.Height) Then
			PictureBox1.Size = New Point(PictureBox1.Width * 0.8, PictureBox1.Height * 0.8)
			nbzoomcount -= 1
			Call AutosizeImage_EBSDmap(les_images(num_current_image).IMAGE_L_Image, PictureBox1, PictureBoxSizeMode.AutoSize)
			Dim ratio_L As Single = les_images(num_current_image).IMAGE_largeur / PictureBox1.Width
			Dim ratio_H As Single = les_images(num_current_image).IMAGE_hauteur / PictureBox1.Height
			Dim ratio As Single = Math.Max(ratio_L, ratio_H)
			PictureBox2.Refresh()
			PictureBox2.Image = draw_legende(color_legende, ratio, PictureBox2.Width, PictureBox2.Height)
		End If
	End Sub

	Private Sub ToolStripBtnResize_Click(sender As Object, e As EventArgs) Handles ToolStripBtnResize.Click
		If les_images Is Nothing Then
			Dim Question As String = "Please take a picture first"
			Dim answer As DialogResult = New MessageBox(Question, False, False, "info").ShowDialog()
			Select Case answer
				Case Windows.Forms.DialogResult.Yes
					Exit Sub
				Case Windows.Forms.DialogResult.No
					Exit Sub
			End Select
		Else
			' Fits the box to the panel, resets the zoom count and scroll position, and then
			' redraws the legend with the new ratio.
			PictureBox1.Width = Panel_Image.Width
			PictureBox1.Height = Panel_Image.Height
			nbzoomcount = 0
			PictureBox1.Location = New Point(0, 0)
			Call AutosizeImage_EBSDmap(les_images(num_current_image).IMAGE_L_Image, PictureBox1, PictureBoxSizeMode.AutoSize)

			Dim ratio_L As Single = les_images(num_current_image).IMAGE_largeur / PictureBox1.Width
			Dim ratio_H As Single = les_images(num_current_image).IMAGE_hauteur / PictureBox1.Height
			Dim ratio As Single = Math.Max(ratio_L, ratio_H)
			PictureBox2.Refresh()
			PictureBox2.Image = draw_legende(color_legende, ratio, PictureBox2.Width, PictureBox2.Height)
		End If
	End Sub

	''' <summary>
	''' Shows the magnifier pic_zoom only while this button is checked, and unchecks the other two
	''' tools.
	''' </summary>
	Private Sub ToolStripGlasses_Click(sender As Object, e As EventArgs) Handles ToolStripGlasses.Click
		nbclick = 0
		If les_images Is Nothing Then
			Dim Question As String = "Please take a picture first"
			Dim answer As DialogResult = New MessageBox(Question, False, False, "info").ShowDialog()
			Select Case answer
				Case Windows.Forms.DialogResult.Yes
				Case Windows.Forms.DialogResult.No
			End Select
			ToolStripGlasses.Checked = False
			ToolStripGlasses.BackColor = Color.FromArgb(255, 38, 46, 54)
			pic_zoom.Visible = False
			Exit Sub
		End If
		ToolStripBtnInstantPlot.Checked = False
		ToolStripMeasure.Checked = False
		ToolStripBtnInstantPlot.BackColor = Color.FromArgb(255, 38, 46, 54)
		ToolStripMeasure.BackColor = Color.FromArgb(255, 38, 46, 54)
		If ToolStripGlasses.Checked = True Then
			ToolStripGlasses.BackColor = Color.GreenYellow
			pic_zoom.Visible = True
		Else
			ToolStripGlasses.BackColor = Color.FromArgb(255, 38, 46, 54)
			pic_zoom.Visible = False
		End If
	End Sub

	''' <summary>
	''' x2 and y2 start in image coordinates through the ratio. In measure mode they are overwritten
	''' with box coordinates, because x1 and y1 are compared against them in box coordinates. A
	''' positive x1 and y1 means a start point exists.
	''' </summary>
	Private Sub PictureBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseMove
		If Not les_images Is Nothing Then
			Dim ratio_L As Single = les_images(num_current_image).IMAGE_largeur / PictureBox1.Width
			Dim ratio_H As Single = les_images(num_current_image).IMAGE_hauteur / PictureBox1.Height
			Dim ratio As Single = Math.Max(ratio_L, ratio_H)
			x2 = CInt(e.Location.X * ratio)
			y2 = CInt(e.Location.Y * ratio)
			If ToolStripMeasure.Checked = True And x1 > 0 And y1 > 0 Then
				Dim lacouleur As Color = Btn_Measure_Color.BackColor
				x2 = e.Location.X
				y2 = e.Location.Y

				' A move under 5 px on both axes only repaints the box, which clears the previous
				' drawing.
				If (Math.Abs(x2 - x1) < 5) And (Math.Abs(y2 - y1) < 5) Then
					PictureBox1.Refresh()
					Exit Sub
				End If

				' The box distance times the ratio gives image pixels, and times the X pixel size
				' gives a length. For example, 100 px on screen at ratio 2 and pixel size 0.5
				' gives 100. The Y pixel size is not used.
				LongueurMesure = Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2) * ratio * les_images(num_current_image).OBJECTIF_Taille_Pixel_X
				Dim rect As New Rectangle
				Dim c As Single = Math.Max(Math.Abs(x2 - x1), Math.Abs(y1 - y2))
				rect.Width = c
				rect.Height = c
				rect.X = x1 - c / 2
				rect.Y = y1 - c / 2
				Dim l_angle As Single
				' Absolute values keep the angle between 0 and 90 degrees. A vertical line divides
				' by zero and gives infinity, and Atan of infinity is 90 degrees.
				l_angle = Math.Atan(Math.Abs(y1 - y2) / Math.Abs(x2 - x1)) * 180 / Math.PI
				Dim l_x2 As Integer = x2
				Dim l_x1 As Integer = x1
				Dim l_y2 As Integer = y2
				Dim l_y1 As Integer = y1
				' Drawing through CreateGraphics is not kept, so Refresh first clears the previous
				' bar. The bar is lost again at the next repaint. The width and height passed are
				' the image size divided by the ratio, which is the size of the image on screen.
				PictureBox1.Refresh()
				Dim la_souris As Graphics = PictureBox1.CreateGraphics()
				Dim l_largeur As Integer = CInt(les_images(num_current_image).IMAGE_largeur / ratio)
				Dim l_hauteur As Integer = CInt(les_images(num_current_image).IMAGE_hauteur / ratio)
				Call Draw_Mesure_Bar(la_souris, l_largeur, l_hauteur, False, False)
				la_souris.Dispose()
			End If
			If ToolStripGlasses.Checked Then

				' The magnifier copies a region a quarter of pic_zoom's size, centred on the
				' cursor, into a bitmap of the same small size. For example, a 200x200 magnifier
				' samples 50x50 pixels.
				Dim Ratio_zoom As Single = 4
				Dim w As Integer = CInt(pic_zoom.Width / Ratio_zoom)
				Dim h As Integer = CInt(pic_zoom.Height / Ratio_zoom)
				Dim w2 As Integer = CInt(w / 2)
				Dim h2 As Integer = CInt(h / 2)

				Dim objBmp As New Bitmap(w, h, Imaging.PixelFormat.Format24bppRgb)
				Dim objGraphics As Graphics = Graphics.FromImage(objBmp)
				objGraphics.Clear(Color.FromArgb(255, 38, 46, 54))
				objGraphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
				objGraphics.DrawImage(PictureBox1.Image, New Rectangle(0, 0, w, h), New Rectangle(e.X - w2, e.Y - h2, w, h), GraphicsUnit.Pixel)
				' The old background is disposed only after the new one is assigned, so pic_zoom
				' never holds a disposed image. The crosshair segments are drawn onto the same
				' bitmap afterwards and appear after the Refresh below.
				Dim ancien_fond As System.Drawing.Image = pic_zoom.BackgroundImage
				pic_zoom.BackgroundImage = objBmp
				If ancien_fond IsNot Nothing Then ancien_fond.Dispose()
				objGraphics.DrawLine(Pens.GreenYellow, w2 + 1, h2 - 4, w2 + 1, h2 - 1) ' Droit en haut
				objGraphics.DrawLine(Pens.GreenYellow, w2 + 1, h2 + 6, w2 + 1, h2 + 3) ' Droit en bas
				objGraphics.DrawLine(Pens.GreenYellow, w2 - 4, h2 + 1, w2 - 1, h2 + 1) ' Droit à gauche
				objGraphics.DrawLine(Pens.GreenYellow, w2 + 6, h2 + 1, w2 + 3, h2 + 1) ' Droit à droite
				objGraphics.Dispose()

				Dim X_Position_Glasse As Integer
				Dim Y_Position_Glasse As Integer
				' The magnifier sits 25 px right of and below the cursor. It flips to the left or
				' above when it would pass the box's right or bottom edge. Adding
				' PictureBox1.Location converts the position to the parent's coordinates.
				If e.X < (PictureBox1.Width - pic_zoom.Width) Then
					X_Position_Glasse = e.X + PictureBox1.Location.X + 25
				Else
					X_Position_Glasse = e.X + PictureBox1.Location.X - pic_zoom.Width - 25
				End If

				If e.Y < (PictureBox1.Height - pic_zoom.Height) Then
					Y_Position_Glasse = e.Y + PictureBox1.Location.Y + 25
				Else
					Y_Position_Glasse = e.Y + PictureBox1.Location.Y - pic_zoom.Height - 25
				End If
				pic_zoom.Location = New Point(X_Position_Glasse, Y_Position_Glasse)
				pic_zoom.Refresh()
			End If
			If ToolStripBtnInstantPlot.Checked = True Then
				If x1 > 0 And y1 > 0 Then
					' With one point set, a line in the measure colour follows the cursor from x1,
					' y1, and Refresh clears the previous line first.
					If nbclick = 1 Then
						Dim lacouleur As Color = Btn_Measure_Color.BackColor
						Using lepen As Pen = New Pen(lacouleur, 1)
							PictureBox1.Refresh()
							If nbclick = 1 Then
								Using la_ligne As Graphics = PictureBox1.CreateGraphics()
									la_ligne.DrawLine(lepen, x1, y1, e.Location.X, e.Location.Y)
								End Using
							End If
						End Using
					End If
				End If
			End If
		End If
	End Sub

End Class
