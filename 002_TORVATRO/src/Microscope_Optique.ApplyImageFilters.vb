' Button handlers for the microscope form that run Accord.Imaging filters on the shared current
' image. Each handler reads image_actuelle, runs the filters picked by radio buttons and numeric
' controls, stores the result back into image_actuelle and passes it to redraw. The next handler
' starts from whatever image the last one left, so the order of button presses builds a processing
' chain. Each applied step appends its name and " - " to ToolStripStatusPhase, so the status bar
' reads like "GrayScale - Threshold - Opening - ". Connected-component labelling also fills the
' shared fields Nb_Grains_Total and array_labels_grains.
Imports HDF.PInvoke
Imports System.Windows.Forms.DataVisualization.Charting
Imports LiveCharts.Wpf
Imports Accord
Imports PureHDF
Imports PureHDF.Filters
Imports Accord.Video
Imports lumenera.api
Imports Accord.Video.DirectShow
Imports Accord.Imaging
Imports Accord.Imaging.Filters
Imports Accord.Math
Imports System.Drawing.Imaging
Imports Accord.Controls.Imaging

Imports System.Management
Imports Accord.Video.FFMPEG


Partial Public Class Microscope_Optique
    Inherits Form


    ''' <summary>
    ''' Every branch filters incoming_image, the image held on entry, rather than image_actuelle, so
    ''' branches don't feed each other; if several were checked, the last applied result would
    ''' replace the earlier ones. A failed format check ends the whole handler with Exit Sub,
    ''' skipping every later branch without any message.
    ''' </summary>
    Private Sub Btn_Apply_Filtrage_Click(sender As Object, e As EventArgs) Handles Btn_Apply_Filtrage.Click

        Dim incoming_image As Bitmap

        Dim my_bloburing As BlobsFiltering
        ' These variables let filters with different Accord base types share one Apply call; Apply
        ' returns a new Bitmap and leaves incoming_image as it was.
        Dim myfilter As Accord.Imaging.Filters.BaseInPlaceFilter
        Dim myfilter2 As Accord.Imaging.Filters.BaseFilter
        Dim myfilter3 As Accord.Imaging.Filters.BaseUsingCopyPartialFilter

        incoming_image = image_actuelle


        If RdB_Blobs_Correction.Checked = True Then
            my_bloburing = New BlobsFiltering

            ' One number bounds both height and width. When checked it becomes a minimum, so with
            ' 10, blobs under 10 pixels are dropped; unchecked, it becomes a maximum and larger
            ' blobs are dropped. The other pair of limits keeps the filter's defaults.
            If CB_Filter_Blob_MaxMin.Checked = True Then
                my_bloburing.MinHeight = Convert.ToInt32(NUD_Filter_Blob_Size.Value)
                my_bloburing.MinWidth = Convert.ToInt32(NUD_Filter_Blob_Size.Value)
            Else
                my_bloburing.MaxHeight = Convert.ToInt32(NUD_Filter_Blob_Size.Value)
                my_bloburing.MaxWidth = Convert.ToInt32(NUD_Filter_Blob_Size.Value)
            End If

            ' Apply the filter
            image_actuelle = my_bloburing.Apply(incoming_image)

            ' Display the result
            redraw(image_actuelle)

            ToolStripStatusPhase.Text += "Blobs - "
        End If

        If RdB_Filter_Sobel.Checked = True Then

            ' Sobel accepts only 8bpp indexed grayscale, so colour images need the grayscale step
            ' first; any other format ends the handler here.
            If Not incoming_image.PixelFormat = PixelFormat.Format8bppIndexed Then
                Exit Sub
            End If
            myfilter3 = New Accord.Imaging.Filters.SobelEdgeDetector
            image_actuelle = myfilter3.Apply(incoming_image)
            redraw(image_actuelle)

            ToolStripStatusPhase.Text += "Sobel - "
        End If

        If RdB_Filter_Cany.Checked = True Then

            ' Canny has the same 8bpp-only precondition as Sobel, and a mismatch also stops every
            ' branch after it.
            If Not incoming_image.PixelFormat = PixelFormat.Format8bppIndexed Then
                Exit Sub
            End If
            myfilter3 = New CannyEdgeDetector
            image_actuelle = myfilter3.Apply(incoming_image)
            redraw(image_actuelle)

            ToolStripStatusPhase.Text += "Canny - "
        End If


        If RdB_Filter_Mean.Checked = True Then

            ' Mean accepts a wider set of formats than the edge detectors, including 16bpp
            ' grayscale and 48/64bpp colour; anything else ends the handler.
            If Not (incoming_image.PixelFormat = PixelFormat.Format8bppIndexed Or incoming_image.PixelFormat = PixelFormat.Format16bppGrayScale Or incoming_image.PixelFormat = PixelFormat.Format24bppRgb Or incoming_image.PixelFormat = PixelFormat.Format32bppRgb Or incoming_image.PixelFormat = PixelFormat.Format48bppRgb Or incoming_image.PixelFormat = PixelFormat.Format64bppArgb) Then
                Exit Sub
            End If
            myfilter3 = New Mean
            image_actuelle = myfilter3.Apply(incoming_image)
            redraw(image_actuelle)

            ToolStripStatusPhase.Text += "Mean - "
        End If


        If RdB_Filter_Median.Checked = True Then

            ' Median accepts fewer formats than Mean: 8bpp indexed, 24bpp and 32bpp RGB only.
            If Not (incoming_image.PixelFormat = PixelFormat.Format8bppIndexed Or incoming_image.PixelFormat = PixelFormat.Format24bppRgb Or incoming_image.PixelFormat = PixelFormat.Format32bppRgb) Then
                Exit Sub
            End If
            myfilter3 = New Median
            image_actuelle = myfilter3.Apply(incoming_image)
            redraw(image_actuelle)

            ToolStripStatusPhase.Text += "Median - "
        End If

        ' Kirsch and Robinson run without a format check; an unsupported format surfaces as an
        ' exception from Apply, which this handler doesn't catch.
        If RdB_Filter_Kirsch.Checked = True Then
            myfilter2 = New KirschEdgeDetector
            image_actuelle = myfilter2.Apply(incoming_image)
            redraw(image_actuelle)

            ToolStripStatusPhase.Text += "Kirsch - "
        End If

        If RdB_Filter_Robinson.Checked = True Then
            myfilter2 = New RobinsonEdgeDetector
            image_actuelle = myfilter2.Apply(incoming_image)
            redraw(image_actuelle)

            ToolStripStatusPhase.Text += "Robinson - "
        End If


        ' SimpleSkeletonization splits pixels by its default background and foreground values, so
        ' a thresholded 8-bit image is the input it suits.
        If RdB_Filter_Skeleton.Checked = True Then
            myfilter3 = New Accord.Imaging.Filters.SimpleSkeletonization
            image_actuelle = myfilter3.Apply(incoming_image)
            redraw(image_actuelle)

            ToolStripStatusPhase.Text += "Skeleton - "
        End If

        If RdB_Filter_Watershed.Checked = True Then
            ' Unlike Sobel and Canny, a wrong format here is skipped without Exit Sub, so the
            ' Kuwahara, high-pass and low-pass branches still run.
            If incoming_image.PixelFormat = PixelFormat.Format8bppIndexed Then
                myfilter = New Accord.Imaging.Filters.BinaryWatershed
                image_actuelle = myfilter.Apply(incoming_image)
                redraw(image_actuelle)

                ToolStripStatusPhase.Text += "Watershed - "
            End If
        End If

        If RdB_Filter_Kuwahara.Checked = True Then
            Dim kuwahara_filter As New Kuwahara
            kuwahara_filter.Size = Convert.ToInt32(NUD_Filter_Kuwahara_Kernel_Size.Value)
            ' Any error from Kuwahara is swallowed: the assignment never completes, so
            ' image_actuelle keeps its previous image and no status text is added.
            Try

                image_actuelle = kuwahara_filter.Apply(incoming_image)
                redraw(image_actuelle)

                ToolStripStatusPhase.Text += "Kuwahara - "
            Catch ex As Exception

            End Try
        End If

        If RdB_Filter_HigthPass.Checked = True Then

            Dim myfilter4 As Accord.Imaging.Filters.Convolution
            ' SelectedItem is matched against the exact item texts. No selection (Nothing) or any
            ' unlisted text falls back to the light 3x3 kernel.
            Select Case CmB_Filtering_HighPass.SelectedItem

                Case "HighPass 3x3 Light"
                    myfilter4 = New Accord.Imaging.Filters.Convolution(Kernel_HighPass_3x3_ligth)
                Case "HighPass 3x3 Medium"
                    myfilter4 = New Accord.Imaging.Filters.Convolution(Kernel_HighPass_3x3_Medium)
                Case "HighPass 3x3 Heavy"
                    myfilter4 = New Accord.Imaging.Filters.Convolution(Kernel_HighPass_3x3_Heavy)
                Case "HighPass 5x5 Light"
                    myfilter4 = New Accord.Imaging.Filters.Convolution(Kernel_HighPass_5x5_ligth)
                Case "HighPass 5x5 Medium"
                    myfilter4 = New Accord.Imaging.Filters.Convolution(Kernel_HighPass_5x5_Medium)
                Case "HighPass 5x5 Heavy"
                    myfilter4 = New Accord.Imaging.Filters.Convolution(Kernel_HighPass_5x5_Heavy)
                Case "HighPass 7x7 Light"
                    myfilter4 = New Accord.Imaging.Filters.Convolution(Kernel_HighPass_7x7_ligth)
                Case "HighPass 7x7 Medium"
                    myfilter4 = New Accord.Imaging.Filters.Convolution(Kernel_HighPass_7x7_Medium)
                Case "HighPass 7x7 Heavy"
                    myfilter4 = New Accord.Imaging.Filters.Convolution(Kernel_HighPass_7x7_Heavy)
                Case Else
                    myfilter4 = New Accord.Imaging.Filters.Convolution(Kernel_HighPass_3x3_ligth)
            End Select
            image_actuelle = myfilter4.Apply(incoming_image)
            redraw(image_actuelle)
            ToolStripStatusPhase.Text += "HighPass - "
        End If
        If RdB_Filter_LowPass.Checked = True Then

            Dim myfilter6 As Accord.Imaging.Filters.Convolution
            ' These labels begin with a lowercase "lowPass", so the combo box items must be
            ' spelled the same way. Otherwise every choice falls to the light 3x3 kernel.
            Select Case CmB_Filtering_LowPass.SelectedItem

                Case "lowPass 3x3 Light"
                    myfilter6 = New Accord.Imaging.Filters.Convolution(Kernel_LowPass_3x3_ligth)
                Case "lowPass 3x3 Medium"
                    myfilter6 = New Accord.Imaging.Filters.Convolution(Kernel_LowPass_3x3_Medium)
                Case "lowPass 3x3 Heavy"
                    myfilter6 = New Accord.Imaging.Filters.Convolution(Kernel_LowPass_3x3_Heavy)
                Case "lowPass 5x5 Light"
                    myfilter6 = New Accord.Imaging.Filters.Convolution(Kernel_LowPass_5x5_ligth)
                Case "lowPass 5x5 Medium"
                    myfilter6 = New Accord.Imaging.Filters.Convolution(Kernel_LowPass_5x5_Medium)
                Case "lowPass 5x5 Heavy"
                    myfilter6 = New Accord.Imaging.Filters.Convolution(Kernel_LowPass_5x5_Heavy)
                Case "lowPass 7x7 Light"
                    myfilter6 = New Accord.Imaging.Filters.Convolution(Kernel_LowPass_7x7_ligth)
                Case "lowPass 7x7 Medium"
                    myfilter6 = New Accord.Imaging.Filters.Convolution(Kernel_LowPass_7x7_Medium)
                Case "lowPass 7x7 Heavy"
                    myfilter6 = New Accord.Imaging.Filters.Convolution(Kernel_LowPass_7x7_Heavy)
                Case Else
                    myfilter6 = New Accord.Imaging.Filters.Convolution(Kernel_LowPass_3x3_ligth)
            End Select
            image_actuelle = myfilter6.Apply(incoming_image)
            redraw(image_actuelle)
            ToolStripStatusPhase.Text += "LowPass - "
        End If


    End Sub

    ''' <summary>
    ''' Thresholds always run on an 8bpp grayscale image. 8bpp indexed input is used as is, and
    ''' 24/32/48/64bpp colour is converted with the R, G, B weights from the form. Any other format,
    ''' such as 16bpp grayscale, ends the handler. image_actuelle changes only when a threshold
    ''' branch runs, so a conversion alone leaves the displayed image unchanged.
    ''' </summary>
    Private Sub Btn_Apply_Seuillage_Click(sender As Object, e As EventArgs) Handles Btn_Apply_Seuillage.Click
        Dim incoming_image As Bitmap

        ' Each output pixel is R×wR + G×wG + B×wB. With weights 0.3, 0.6, 0.1, the pixel (100,
        ' 200, 50) becomes 30 + 120 + 5 = 155.
        Dim my_grayscale As New Grayscale(Convert.ToDouble(NUD_ToGrau_R.Value), Convert.ToDouble(NUD_ToGrau_G.Value), Convert.ToDouble(NUD_ToGrau_B.Value))
        If image_actuelle.PixelFormat = PixelFormat.Format8bppIndexed Then
            incoming_image = image_actuelle
        ElseIf image_actuelle.PixelFormat = PixelFormat.Format24bppRgb Or image_actuelle.PixelFormat = PixelFormat.Format32bppRgb Or image_actuelle.PixelFormat = PixelFormat.Format48bppRgb Or image_actuelle.PixelFormat = PixelFormat.Format64bppArgb Then
            incoming_image = my_grayscale.Apply(image_actuelle)
            ToolStripStatusPhase.Text += "GrayScale - "
        Else
            Exit Sub
        End If


        If RdB_Seuillage.Checked = True Then
            Dim my_threshold As New Accord.Imaging.Filters.Threshold
            ' Pixels at or above the value turn white (255) and the rest black. With 128, a pixel
            ' of 128 becomes white and 127 becomes black.
            my_threshold.ThresholdValue = Convert.ToInt32(NUD_Binarisation_Threshold.Value)
            image_actuelle = my_threshold.Apply(incoming_image)
            redraw(image_actuelle)

            ToolStripStatusPhase.Text += "Threshold - "
        End If

        If RdB_Seuillage_SIS.Checked = True Then
            Dim my_threshold As New Accord.Imaging.Filters.Threshold
            ' Keeps a band between the two thresholds. image_1 is white where the pixel is at or
            ' above the lower value, and the inverted image_2 is white where it is below the upper
            ' value. With 80 and 150, a pixel of 100 stays white, while pixels of 50 and 200 turn
            ' black.
            Dim image_1, image_2, final_image As Bitmap

            my_threshold.ThresholdValue = Convert.ToInt32(NUD_Binarisation_Threshold.Value)
            image_1 = my_threshold.Apply(incoming_image) ' image with white background

            my_threshold.ThresholdValue = Convert.ToInt32(NUD_Binarisation_Threshold_Sup.Value)
            image_2 = my_threshold.Apply(incoming_image) ' image with white background
            Dim invert_filter As New Invert
            image_2 = invert_filter.Apply(image_2)

            Dim my_intersect As New Intersect
            ' Intersect keeps the darker of each pixel pair, so only pixels white in both images
            ' stay white. Both inputs come from the same grayscale image, so their size and format
            ' match.
            my_intersect.OverlayImage = image_1
            final_image = my_intersect.Apply(image_2)

            image_actuelle = final_image

            redraw(image_actuelle)

            ToolStripStatusPhase.Text += "Threshold_UL - "
        End If

        If RdB_Seuillage_Otsu.Checked = True Then
            Dim my_Otsu As New Accord.Imaging.Filters.OtsuThreshold
            image_actuelle = my_Otsu.Apply(incoming_image)
            redraw(image_actuelle)
            ' Otsu picks the threshold from the histogram, and it is copied into the manual
            ' threshold control so a later plain threshold starts from it. The control's range
            ' must admit the value, since NumericUpDown rejects values outside Minimum..Maximum.
            NUD_Binarisation_Threshold.Value = Convert.ToDecimal(my_Otsu.ThresholdValue)

            ToolStripStatusPhase.Text += "Otsu - "
        End If

        If RdB_Seuillage_Sauvola.Checked = True Then
            Dim my_Sauvola As New Accord.Imaging.Filters.SauvolaThreshold

            ' Radius sets the local window, and K and R tune how far the local standard deviation
            ' shifts each pixel's threshold from the local mean.
            my_Sauvola.Radius = Convert.ToInt32(NUD_Sauvola_Radius.Value)
            my_Sauvola.K = Convert.ToDouble(NUD_Sauvola_K.Value)
            my_Sauvola.R = Convert.ToDouble(NUD_Sauvola_R.Value)

            image_actuelle = my_Sauvola.Apply(incoming_image)
            redraw(image_actuelle)

            ToolStripStatusPhase.Text += "Sauvola - "
        End If

        If RdB_Seuillage_Niblack.Checked = True Then
            Dim myNiblack As New Accord.Imaging.Filters.NiblackThreshold

            ' Only C and K come from the form; every other setting of the Niblack filter keeps its
            ' default.
            myNiblack.C = Convert.ToDouble(NUD_Niblack_C.Value)
            myNiblack.K = Convert.ToDouble(NUD_Niblack_K.Value)

            image_actuelle = myNiblack.Apply(incoming_image)
            redraw(image_actuelle)

            ToolStripStatusPhase.Text += "Niblack - "
        End If


        If RdB_Seuillage_BradleyLocal.Checked = True Then
            Dim my_BrLocal As New BradleyLocalThresholding

            ' A pixel turns black when it is darker than the mean of its WindowSize neighbourhood
            ' by more than this fraction. With 0.15, a pixel below 85% of its local mean becomes
            ' black.
            my_BrLocal.PixelBrightnessDifferenceLimit = Convert.ToSingle(NUD_Bradley_Diff.Value)
            my_BrLocal.WindowSize = Convert.ToInt32(NUD_Bradlye_Size.Value)

            image_actuelle = my_BrLocal.Apply(incoming_image)
            redraw(image_actuelle)

            ToolStripStatusPhase.Text += "Bradley - "
        End If

    End Sub


    ''' <summary>
    ''' Morphology steps on the image held on entry. The two 3x3 binary operators first convert
    ''' colour input to grayscale with the form's weights, then work on image_actuelle; the other
    ''' branches use incoming_image. A failed format check in Erosion, Dilation or FillHoles ends
    ''' the handler without a message.
    ''' </summary>
    Private Sub Btn_Apply_Openning_Click(sender As Object, e As EventArgs) Handles Btn_Apply_Openning.Click

        Dim myfilter As Accord.Imaging.Filters.BaseInPlaceFilter
        Dim myfilter3 As Accord.Imaging.Filters.BaseUsingCopyPartialFilter
        Dim incoming_image As Bitmap

        incoming_image = image_actuelle

        If RdB_Erosion_3x3.Checked = True Then

            ' 3x3 Erosion only works with grey scale image, therefore we change those that are 32bbp or 24bpj
            If image_actuelle.PixelFormat = PixelFormat.Format24bppRgb Or image_actuelle.PixelFormat = PixelFormat.Format32bppRgb Or image_actuelle.PixelFormat = PixelFormat.Format48bppRgb Or image_actuelle.PixelFormat = PixelFormat.Format64bppArgb Then

                Dim my_grayscale As New Grayscale(Convert.ToDouble(NUD_ToGrau_R.Value), Convert.ToDouble(NUD_ToGrau_G.Value), Convert.ToDouble(NUD_ToGrau_B.Value))

                image_actuelle = my_grayscale.Apply(incoming_image)
                ToolStripStatusPhase.Text += "GrayScale - "
            End If

            myfilter3 = New Accord.Imaging.Filters.BinaryErosion3x3
            ' Runs on image_actuelle, not incoming_image, so the grayscale result above is what
            ' gets eroded; 8bpp input reaches this line unconverted.
            image_actuelle = myfilter3.Apply(image_actuelle)
            ' Display the result
            redraw(image_actuelle)
            ToolStripStatusPhase.Text += "Erosion 3x3 - "

        End If

        If RdB_Erosion.Checked = True Then
            ' Generic erosion accepts 8bpp indexed, 16bpp grayscale, 24bpp and 48bpp RGB. 32bpp
            ' and 64bpp images stop the handler here.
            If Not (incoming_image.PixelFormat = PixelFormat.Format8bppIndexed Or incoming_image.PixelFormat = PixelFormat.Format16bppGrayScale Or incoming_image.PixelFormat = PixelFormat.Format24bppRgb Or incoming_image.PixelFormat = PixelFormat.Format48bppRgb) Then
                Exit Sub
            End If
            myfilter3 = New Accord.Imaging.Filters.Erosion
            image_actuelle = myfilter3.Apply(incoming_image)
            redraw(image_actuelle)
            ToolStripStatusPhase.Text += "Erosion - "
        End If

        If RdB_Dilatation_3x3.Checked = True Then

            ' 3x3 Dilatation only works with grey scale image, therefore we change those that are 32bbp or 24bpj
            If image_actuelle.PixelFormat = PixelFormat.Format24bppRgb Or image_actuelle.PixelFormat = PixelFormat.Format32bppRgb Or image_actuelle.PixelFormat = PixelFormat.Format48bppRgb Or image_actuelle.PixelFormat = PixelFormat.Format64bppArgb Then


                ' The format test reads image_actuelle but the conversion reads incoming_image;
                ' they are the same bitmap unless the erosion branch above already replaced
                ' image_actuelle.
                Dim my_grayscale As New Grayscale(Convert.ToDouble(NUD_ToGrau_R.Value), Convert.ToDouble(NUD_ToGrau_G.Value), Convert.ToDouble(NUD_ToGrau_B.Value))
                image_actuelle = my_grayscale.Apply(incoming_image)
                ToolStripStatusPhase.Text += "GrayScale - "

            End If

            myfilter3 = New Accord.Imaging.Filters.BinaryDilation3x3
            image_actuelle = myfilter3.Apply(image_actuelle)
            ' Display the result
            redraw(image_actuelle)
            ToolStripStatusPhase.Text += "Dilatation 3x3 - "

        End If

        If RdB_Dilatation.Checked = True Then
            ' Same format list as generic erosion.
            If Not (incoming_image.PixelFormat = PixelFormat.Format8bppIndexed Or incoming_image.PixelFormat = PixelFormat.Format16bppGrayScale Or incoming_image.PixelFormat = PixelFormat.Format24bppRgb Or incoming_image.PixelFormat = PixelFormat.Format48bppRgb) Then
                Exit Sub
            End If
            myfilter3 = New Accord.Imaging.Filters.Dilation
            image_actuelle = myfilter3.Apply(incoming_image)
            redraw(image_actuelle)
            ToolStripStatusPhase.Text += "Dilatation - "
        End If


        If RdB_Openning.Checked = True Then

            ' Opening is erosion followed by dilation and removes bright specks smaller than the
            ' structuring element; no format check is made first.
            Dim my_opening As New Accord.Imaging.Filters.Opening
            image_actuelle = my_opening.Apply(incoming_image)
            redraw(image_actuelle)
            ToolStripStatusPhase.Text += "Opening - "

        End If

        If RdB_Closing.Checked = True Then

            ' Closing is dilation followed by erosion and fills small dark gaps.
            Dim my_closing As New Accord.Imaging.Filters.Closing
            image_actuelle = my_closing.Apply(incoming_image)
            redraw(image_actuelle)
            ToolStripStatusPhase.Text += "Closing - "

        End If

        If RdB_Openning_TopHat.Checked = True Then
            ' TopHat subtracts the opening from the image and keeps small bright details;
            ' BottomHat below subtracts the image from its closing and keeps small dark details.
            myfilter = New Accord.Imaging.Filters.TopHat
            image_actuelle = myfilter.Apply(incoming_image)
            redraw(image_actuelle)
            ToolStripStatusPhase.Text += "TopHat - "
        End If


        If RdB_Openning_Bottom_Hat.Checked = True Then
            myfilter = New Accord.Imaging.Filters.BottomHat
            image_actuelle = myfilter.Apply(incoming_image)
            redraw(image_actuelle)
            ToolStripStatusPhase.Text += "BottomHat - "
        End If


        If RdB_Openning_FillHoles.Checked = True Then
            If Not incoming_image.PixelFormat = PixelFormat.Format8bppIndexed Then
                Exit Sub
            End If

            Dim my_filter As New Accord.Imaging.Filters.FillHoles

            ' One value limits both hole height and width. With the filter's default coupled size
            ' test, a limit of 30 fills a 20×20 hole but leaves a 40×10 hole open.
            my_filter.MaxHoleHeight = Convert.ToInt32(NUD_Openning_FillHoles.Value)
            my_filter.MaxHoleWidth = Convert.ToInt32(NUD_Openning_FillHoles.Value)

            image_actuelle = my_filter.Apply(incoming_image)

            redraw(image_actuelle)

            ' The hole size goes into the status text so the chain records which limit was used.
            ToolStripStatusPhase.Text += "FillHoles - " & NUD_Openning_FillHoles.Value & " - "
        End If

        If RdB_Morpho_Connect_Compo.Checked = True Then

            ' Formats other than 8bpp indexed, 24bpp or 32bpp RGB are skipped without Exit Sub or
            ' message; the label image that replaces image_actuelle is coloured per object.
            If incoming_image.PixelFormat = PixelFormat.Format8bppIndexed Or incoming_image.PixelFormat = PixelFormat.Format24bppRgb Or incoming_image.PixelFormat = PixelFormat.Format32bppRgb Then
                Dim my_label As New Accord.Imaging.Filters.ConnectedComponentsLabeling

                my_label.MinHeight = 5
                my_label.MinWidth = 5

                image_actuelle = my_label.Apply(incoming_image)

                ' ObjectCount and BlobCounter are filled by the Apply call above, so they must be
                ' read after it. Nb_Grains_Total keeps this count once the handler ends.
                Nb_Grains_Total = my_label.ObjectCount

                redraw(image_actuelle)

                ToolStripStatusPhase.Text += "Component - " & my_label.ObjectCount.ToString & " - "

                ' We store the label index in an array
                array_labels_grains = my_label.BlobCounter.ObjectLabels.Clone
            End If

        End If

    End Sub


    ''' <summary>
    ''' Pixel-wise maths steps, each reading incoming_image, the image held on entry, except where
    ''' the contour branch replaces it.
    ''' </summary>
    Private Sub Btn_Maths_Apply_Click(sender As Object, e As EventArgs) Handles Btn_Maths_Apply.Click
        Dim myfilter As Accord.Imaging.Filters.BaseInPlacePartialFilter
        Dim myfilter2 As Accord.Imaging.Filters.BaseInPlaceFilter2

        Dim incoming_image As Bitmap = image_actuelle

        If RdB_Math_Invert.Checked = True Then

            myfilter = New Accord.Imaging.Filters.Invert
            image_actuelle = myfilter.Apply(incoming_image)
            ' Display the result
            redraw(image_actuelle)

            ToolStripStatusPhase.Text += "invert - "
        End If

        If RdB_Maths_Merge.Checked = True Then

            ' Merge needs a stored second image; without one the handler ends here and skips the
            ' branches after it.
            If Image_Stored Is Nothing Then Exit Sub

            myfilter2 = New Accord.Imaging.Filters.Merge
            ' Merge keeps the brighter of each pixel pair, so the stored image must match the
            ' current one in size and format for Apply to succeed.
            myfilter2.OverlayImage = Image_Stored

            image_actuelle = myfilter2.Apply(incoming_image)
            'Affiche le resultat
            redraw(image_actuelle)

            ToolStripStatusPhase.Text += "Merge - "

        End If

        If RdB_Maths_Suivre.Checked = True Then

            ' The contour result replaces both incoming_image and image_actuelle, so the grayscale
            ' branch below converts this result; this branch adds no status text.
            incoming_image = lo_OPTI.Close_Contour
            image_actuelle = incoming_image
            redraw(image_actuelle)

        End If

        If RdB_Maths_GrayScale.Checked = True Then
            ' The format test reads image_actuelle, but the conversion reads incoming_image. The
            ' output of Invert or Merge is therefore not the input here; only the contour branch's
            ' result is.
            If image_actuelle.PixelFormat = PixelFormat.Format24bppRgb Or image_actuelle.PixelFormat = PixelFormat.Format32bppRgb Or image_actuelle.PixelFormat = PixelFormat.Format48bppRgb Or image_actuelle.PixelFormat = PixelFormat.Format64bppArgb Then
                Dim my_grayscale As New Grayscale(Convert.ToDouble(NUD_ToGrau_R.Value), Convert.ToDouble(NUD_ToGrau_G.Value), Convert.ToDouble(NUD_ToGrau_B.Value))
                image_actuelle = my_grayscale.Apply(incoming_image)
                redraw(image_actuelle)

                ToolStripStatusPhase.Text += "GrayScale - "
            End If
        End If

    End Sub


    ''' <summary>
    ''' Labels the current image as it stands, with no threshold or morphology run here, so the
    ''' earlier steps decide what counts as a grain. Formats other than 8bpp indexed, 24bpp or 32bpp
    ''' RGB are skipped with no message.
    ''' </summary>
    Private Sub ToolStripBtn_Grains_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_Grains.Click
        ' One click performs a complete grain detection and segmentation

        Dim incoming_image As Bitmap


        ' Any exception is shown in a message box. The previous count, label map and image stay
        ' unchanged.
        Try
            incoming_image = image_actuelle


            If incoming_image.PixelFormat = PixelFormat.Format8bppIndexed Or incoming_image.PixelFormat = PixelFormat.Format24bppRgb Or incoming_image.PixelFormat = PixelFormat.Format32bppRgb Then
                Dim my_label As New Accord.Imaging.Filters.ConnectedComponentsLabeling

                my_label.MinHeight = 5
                my_label.MinWidth = 5

                image_actuelle = my_label.Apply(incoming_image)
                Nb_Grains_Total = my_label.ObjectCount
                redraw(image_actuelle)

                ToolStripStatusPhase.Text += "Component - " & my_label.ObjectCount.ToString & " - "


                ' We store the label index in an array
                array_labels_grains = my_label.BlobCounter.ObjectLabels.Clone
            End If
        Catch ex As Exception
            ' Only the exception text is shown; no status entry is added for the failed attempt.
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
