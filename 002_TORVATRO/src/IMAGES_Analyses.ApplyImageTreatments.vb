' Applies Accord.NET image filters to the form's current bitmap, Image_actuelle, from four tab
' buttons (filtering, thresholding, morphology and pixel arithmetic) and a toolbar labelling
' button. Each handler reads the current image and runs the filter picked by the checked radio
' button, taking its parameters from numeric and combo controls. It stores the result back into
' Image_actuelle, calls redraw to show it, and appends a short tag to ToolStripStatusPhase so the
' status text records the chain of treatments. Each click starts from the image the previous click
' left, so treatments chain across clicks and their order matters: thresholding first, for
' example, yields the 8bpp image the binary filters need. Labelling also stores a grain count in
' Nb_Grains_Total and a per-pixel label array in array_labels_grains.
#Region "Imports"

Imports System.ComponentModel
Imports System.Runtime.InteropServices

Imports Accord
Imports Accord.Controls
Imports Accord.Controls.ImageBox

Imports Accord.Imaging
Imports Accord.Imaging.Filters

Imports System.Drawing.Imaging

Imports Accord.Statistics
Imports Accord.Statistics.Distributions
Imports Accord.Statistics.Distributions.Univariate

Imports System.Windows.Forms.DataVisualization.Charting

Imports System.Math

#End Region


Partial Public Class IMAGES_Analyses
    Inherits System.Windows.Forms.Form

#Region "Grain Tab"


#Region "Filtering"
    ''' <summary>
    ''' Runs the filter of the checked radio button on im1, the image as it was when the button was
    ''' clicked. Every branch reads im1 rather than the latest Image_actuelle, so if more than one
    ''' branch runs in a call, the last one wins instead of chaining. A branch whose format test
    ''' fails leaves by Exit Sub, which also skips every branch below it.
    ''' </summary>
    Private Sub Btn_Apply_Filtrage_Click(sender As Object, e As EventArgs) Handles Btn_Apply_Filtrage.Click
        Dim im1 As Bitmap = Image_actuelle

        Dim objBF As BlobsFiltering
        ' One numeric value sets both dimensions. With the check box ticked it becomes the minimum
        ' and smaller objects are dropped; otherwise it becomes the maximum and larger objects are
        ' dropped. With size 10 as a minimum, an 8x30 blob is removed because its width is under
        ' 10.
        If RdB_Blobs_Correction.Checked = True Then
            objBF = New BlobsFiltering
            If CB_Filter_Blob_MaxMin.Checked = True Then
                objBF.MinHeight = CInt(NUD_Filter_Blob_Size.Value)
                objBF.MinWidth = CInt(NUD_Filter_Blob_Size.Value)

            Else
                objBF.MaxHeight = CInt(NUD_Filter_Blob_Size.Value)
                objBF.MaxWidth = CInt(NUD_Filter_Blob_Size.Value)

            End If
            Image_actuelle = objBF.Apply(im1)

            redraw(Image_actuelle)

            ToolStripStatusPhase.Text += ("Blobs - ")
        End If


        If RdB_Filter_Sobel.Checked = True Then
            ' Sobel and Canny accept only 8bpp indexed (grayscale) input here; any other format
            ' ends the handler with the image and status untouched.
            If im1.PixelFormat = System.Drawing.Imaging.PixelFormat.Format8bppIndexed Then

                Dim bSobel As New Accord.Imaging.Filters.SobelEdgeDetector()
                Image_actuelle = bSobel.Apply(im1)

                redraw(Image_actuelle)

                ToolStripStatusPhase.Text += ("Sobel - ")
            Else : Exit Sub
            End If
        End If

        If RdB_Filter_Cany.Checked = True Then
            If im1.PixelFormat = System.Drawing.Imaging.PixelFormat.Format8bppIndexed Then

                Dim bcany As New Accord.Imaging.Filters.CannyEdgeDetector()
                Image_actuelle = bcany.Apply(im1)

                redraw(Image_actuelle)

                ToolStripStatusPhase.Text += ("Canny - ")
            Else : Exit Sub
            End If
        End If
        If RdB_Filter_Mean.Checked = True Then
            ' Mean smoothing is allowed on grayscale and colour formats alike; a format outside
            ' this list ends the handler.
            If im1.PixelFormat = System.Drawing.Imaging.PixelFormat.Format8bppIndexed Or im1.PixelFormat = System.Drawing.Imaging.PixelFormat.Format16bppGrayScale _
                    Or im1.PixelFormat = System.Drawing.Imaging.PixelFormat.Format24bppRgb Or im1.PixelFormat = System.Drawing.Imaging.PixelFormat.Format32bppRgb Or im1.PixelFormat = System.Drawing.Imaging.PixelFormat.Format48bppRgb _
                    Or im1.PixelFormat = System.Drawing.Imaging.PixelFormat.Format64bppArgb Then
                Dim bMean As New Accord.Imaging.Filters.Mean()
                Image_actuelle = bMean.Apply(im1)

                redraw(Image_actuelle)

                ToolStripStatusPhase.Text += ("Mean - ")
            Else : Exit Sub
            End If
        End If


        If RdB_Filter_Median.Checked = True Then
            ' Median is limited to 8bpp, 24bpp and 32bpp RGB, so 16-bit grey and 48/64-bit images
            ' exit here.
            If im1.PixelFormat = System.Drawing.Imaging.PixelFormat.Format8bppIndexed Or im1.PixelFormat = System.Drawing.Imaging.PixelFormat.Format24bppRgb Or im1.PixelFormat = System.Drawing.Imaging.PixelFormat.Format32bppRgb Then
                Dim bmed As New Accord.Imaging.Filters.Median()
                Image_actuelle = bmed.Apply(im1)

                redraw(Image_actuelle)
                ToolStripStatusPhase.Text += ("Median - ")
            Else : Exit Sub
            End If
        End If


        If RdB_Filter_Kirsch.Checked = True Then
            ' Kirsch, Robinson and skeletonization have no format test in this method, so the
            ' Accord filter itself decides whether an image is accepted, and a rejected format
            ' surfaces as an exception from Apply.
            Dim bker As New Accord.Imaging.Filters.KirschEdgeDetector()
            Image_actuelle = bker.Apply(im1)

            redraw(Image_actuelle)
            ToolStripStatusPhase.Text += ("Kirsch - ")
        End If
        If RdB_Filter_Robinson.Checked = True Then
            Dim brob As New Accord.Imaging.Filters.RobinsonEdgeDetector()
            Image_actuelle = brob.Apply(im1)
            redraw(Image_actuelle)
            ToolStripStatusPhase.Text += ("Robinson - ")
        End If


        If RdB_Filter_Skeleton.Checked = True Then
            Dim bske As New Accord.Imaging.Filters.SimpleSkeletonization()
            Image_actuelle = bske.Apply(im1)

            redraw(Image_actuelle)
            ToolStripStatusPhase.Text += ("Skeleton - ")
        End If


        If RdB_Filter_Watershed.Checked = True Then
            ' Unlike the branches above, a non-8bpp image here just skips the watershed and lets
            ' the remaining branches run.
            If im1.PixelFormat = System.Drawing.Imaging.PixelFormat.Format8bppIndexed Then
                Dim birf As New Accord.Imaging.Filters.BinaryWatershed()
                Image_actuelle = birf.Apply(im1)

                redraw(Image_actuelle)
                ToolStripStatusPhase.Text += ("Watershed - ")
            End If
        End If

        If RdB_Filter_Kuwahara.Checked = True Then
            Dim kuwahara As New Accord.Imaging.Filters.Kuwahara()
            kuwahara.Size = CInt(NUD_Filter_Kuwahara_Kernel_Size.Value)
            ' Any exception from the filter, such as one for an unsupported format, is swallowed:
            ' the image stays as it was and no tag is added to the status text.
            Try
                Image_actuelle = kuwahara.Apply(im1)
                redraw(Image_actuelle)
                ToolStripStatusPhase.Text += ("Kuwahara - ")
            Catch ex As Exception

            End Try
        End If

        If RdB_Filter_HigthPass.Checked = True Then

            Dim bHigh_pass As Accord.Imaging.Filters.Convolution

            ' The selected combo text picks one of nine kernel fields by size (3x3, 5x5, 7x7) and
            ' strength. Matching is by text, so an item that matches none of these strings, or no
            ' selection at all, falls to Case Else and uses the light 3x3 kernel.
            Select Case CmB_Filtering_HighPass.SelectedItem
                Case "HighPass 3x3 Light"
                    bHigh_pass = New Accord.Imaging.Filters.Convolution(Kernel_HighPass_3x3_ligth)
                Case "HighPass 3x3 Medium"
                    bHigh_pass = New Accord.Imaging.Filters.Convolution(Kernel_HighPass_3x3_Medium)
                Case "HighPass 3x3 Heavy"
                    bHigh_pass = New Accord.Imaging.Filters.Convolution(Kernel_HighPass_3x3_Heavy)
                Case "HighPass 5x5 Light"
                    bHigh_pass = New Accord.Imaging.Filters.Convolution(Kernel_HighPass_5x5_ligth)
                Case "HighPass 5x5 Medium"
                    bHigh_pass = New Accord.Imaging.Filters.Convolution(Kernel_HighPass_5x5_Medium)
                Case "HighPass 5x5 Heavy"
                    bHigh_pass = New Accord.Imaging.Filters.Convolution(Kernel_HighPass_5x5_Heavy)
                Case "HighPass 7x7 Light"
                    bHigh_pass = New Accord.Imaging.Filters.Convolution(Kernel_HighPass_7x7_ligth)
                Case "HighPass 7x7 Medium"
                    bHigh_pass = New Accord.Imaging.Filters.Convolution(Kernel_HighPass_7x7_Medium)
                Case "HighPass 7x7 Heavy"
                    bHigh_pass = New Accord.Imaging.Filters.Convolution(Kernel_HighPass_7x7_Heavy)
                Case Else
                    bHigh_pass = New Accord.Imaging.Filters.Convolution(Kernel_HighPass_3x3_ligth)
            End Select

            Image_actuelle = bHigh_pass.Apply(im1)

            redraw(Image_actuelle)
            ToolStripStatusPhase.Text += ("HighPass - ")
        End If

        If RdB_Filter_LowPass.Checked = True Then
            Dim bLow_pass As Accord.Imaging.Filters.Convolution

            ' Same scheme as the high-pass selector; these case texts start with a lowercase
            ' "lowPass", and any text not matched by one of them uses the light 3x3 low-pass
            ' kernel.
            Select Case CmB_Filtering_LowPass.SelectedItem
                Case "lowPass 3x3 Light"
                    bLow_pass = New Accord.Imaging.Filters.Convolution(Kernel_LowPass_3x3_ligth)
                Case "lowPass 3x3 Medium"
                    bLow_pass = New Accord.Imaging.Filters.Convolution(Kernel_LowPass_3x3_Medium)
                Case "lowPass 3x3 Heavy"
                    bLow_pass = New Accord.Imaging.Filters.Convolution(Kernel_LowPass_3x3_Heavy)
                Case "lowPass 5x5 Light"
                    bLow_pass = New Accord.Imaging.Filters.Convolution(Kernel_LowPass_5x5_ligth)
                Case "lowPass 5x5 Medium"
                    bLow_pass = New Accord.Imaging.Filters.Convolution(Kernel_LowPass_5x5_Medium)
                Case "lowPass 5x5 Heavy"
                    bLow_pass = New Accord.Imaging.Filters.Convolution(Kernel_LowPass_5x5_Heavy)
                Case "lowPass 7x7 Light"
                    bLow_pass = New Accord.Imaging.Filters.Convolution(Kernel_LowPass_7x7_ligth)
                Case "lowPass 7x7 Medium"
                    bLow_pass = New Accord.Imaging.Filters.Convolution(Kernel_LowPass_7x7_Medium)
                Case "lowPass 7x7 Heavy"
                    bLow_pass = New Accord.Imaging.Filters.Convolution(Kernel_LowPass_7x7_Heavy)
                Case Else
                    bLow_pass = New Accord.Imaging.Filters.Convolution(Kernel_LowPass_3x3_ligth)
            End Select

            Image_actuelle = bLow_pass.Apply(im1)

            redraw(Image_actuelle)
            ToolStripStatusPhase.Text += ("LowPass - ")
        End If
    End Sub
#End Region

#Region "Segmentation"


    ''' <summary>
    ''' Turns the current image into a binary one. An 8bpp image is used as is, colour images are
    ''' first reduced to 8bpp grey, and other formats end the handler before any threshold runs.
    ''' Each threshold branch reads the grey image im1, so only the thresholded result, never the
    ''' grey step alone, replaces Image_actuelle.
    ''' </summary>
    Private Sub Btn_Apply_Seuillage_Click(sender As Object, e As EventArgs) Handles Btn_Apply_Seuillage.Click
        ' The three controls weight red, green and blue; with weights 0.3, 0.6 and 0.1, a pixel
        ' (100, 200, 50) becomes 30 + 120 + 5 = 155.
        Dim im_to_grey As New Accord.Imaging.Filters.Grayscale(CDbl(NUD_ToGrau_R.Value), CDbl(NUD_ToGrau_G.Value), CDbl(NUD_ToGrau_B.Value))

        Dim im1 As Bitmap

        If Image_actuelle.PixelFormat = System.Drawing.Imaging.PixelFormat.Format8bppIndexed Then
            im1 = Image_actuelle
        ElseIf Image_actuelle.PixelFormat = System.Drawing.Imaging.PixelFormat.Format24bppRgb Or Image_actuelle.PixelFormat = System.Drawing.Imaging.PixelFormat.Format32bppRgb Or Image_actuelle.PixelFormat = System.Drawing.Imaging.PixelFormat.Format48bppRgb _
                    Or Image_actuelle.PixelFormat = System.Drawing.Imaging.PixelFormat.Format64bppArgb Then
            im1 = im_to_grey.Apply(Image_actuelle)
            ToolStripStatusPhase.Text += ("GrayScale - ")
        Else : Exit Sub
        End If


        If RdB_Seuillage.Checked = True Then
            ' Pixels at or above the value become white (255) and the rest black; with 128, a
            ' pixel of 127 turns 0 and one of 128 turns 255.
            Dim seuil As New Accord.Imaging.Filters.Threshold()
            seuil.ThresholdValue = CInt(NUD_Binarisation_Threshold.Value)

            Image_actuelle = seuil.Apply(im1)
            redraw(Image_actuelle)

            ToolStripStatusPhase.Text += ("Threshold - ")
        End If

        ' Keeps a band of grey levels. The lower threshold marks pixels at or above low; the upper
        ' one marks pixels at or above high and is inverted to mark pixels below high;
        ' intersecting the two keeps low ≤ v < high.
        If RdB_Seuillage_SIS.Checked = True Then

            Dim im_seuille_inf As Bitmap
            Dim im_seuille_sup As Bitmap
            Dim seuil As New Accord.Imaging.Filters.Threshold()

            Dim inverter As New Accord.Imaging.Filters.Invert

            seuil.ThresholdValue = CInt(NUD_Binarisation_Threshold.Value)
            im_seuille_inf = seuil.Apply(im1)

            seuil.ThresholdValue = CInt(NUD_Binarisation_Threshold_Sup.Value)
            im_seuille_sup = seuil.Apply(im1)

            im_seuille_sup = inverter.Apply(im_seuille_sup)
            ' With low 50 and high 200, a pixel of 100 is white in both masks and stays white, 220
            ' is black in the inverted upper mask and turns black, and 30 is black in the lower
            ' mask. If low is not below high, no pixel passes and the result is all black.
            Dim intersector As New Accord.Imaging.Filters.Intersect

            ' Intersect keeps the darker of the two pixels at each position, so the output is
            ' white only where both masks are white.
            intersector.OverlayImage = im_seuille_inf
            Image_actuelle = intersector.Apply(im_seuille_sup)
            redraw(Image_actuelle)


            ToolStripStatusPhase.Text += ("Threshold_UL - ")
        End If


        If RdB_Seuillage_Otsu.Checked = True Then
            Dim otsu As New Accord.Imaging.Filters.OtsuThreshold()

            Image_actuelle = otsu.Apply(im1)
            redraw(Image_actuelle)
            ' The threshold Otsu found from the histogram is copied into the manual control, so a
            ' later fixed or band threshold can start from it. It must lie within that control's
            ' Minimum and Maximum, or the assignment throws.
            NUD_Binarisation_Threshold.Value = otsu.ThresholdValue

            ToolStripStatusPhase.Text += ("Otsu - ")
        End If


        If RdB_Seuillage_Sauvola.Checked = True Then
            Dim sauvola As New Accord.Imaging.Filters.SauvolaThreshold()
            ' Sauvola sets a threshold per pixel from the mean and standard deviation of a window
            ' of this radius; K weights the deviation term and R is the deviation's dynamic range.
            sauvola.Radius = CInt(NUD_Sauvola_Radius.Value)
            sauvola.K = CDbl(NUD_Sauvola_K.Value)
            sauvola.R = CDbl(NUD_Sauvola_R.Value)

            Image_actuelle = sauvola.Apply(im1)
            redraw(Image_actuelle)
            ToolStripStatusPhase.Text += ("Sauvola - ")
        End If


        If RdB_Seuillage_Niblack.Checked = True Then
            Dim ntresh As New Accord.Imaging.Filters.NiblackThreshold()
            ' Niblack also thresholds each pixel from its local mean and standard deviation; K
            ' scales the deviation and C is an offset.
            ntresh.K = CDbl(NUD_Niblack_K.Value)
            ntresh.C = CDbl(NUD_Niblack_C.Value)

            Image_actuelle = ntresh.Apply(im1)
            redraw(Image_actuelle)

            ToolStripStatusPhase.Text += ("Niblack - ")
        End If


        If RdB_Seuillage_BradleyLocal.Checked = True Then
            Dim bradley As New Accord.Imaging.Filters.BradleyLocalThresholding
            ' A pixel turns black when it is darker than the mean of its square window by more
            ' than this fraction: with 0.15 and a window mean of 200, pixels under 170 turn black.
            bradley.PixelBrightnessDifferenceLimit = CSng(NUD_Bradley_Diff.Value)
            bradley.WindowSize = CInt(NUD_Bradlye_Size.Value)

            Image_actuelle = bradley.Apply(im1)
            redraw(Image_actuelle)

            ToolStripStatusPhase.Text += ("Bradley - ")
        End If
    End Sub
#End Region

#Region "Morphology"


    ''' <summary>
    ''' im_mathpho holds the image as it was on entry; the general filters read it, while the two
    ''' binary 3x3 branches work on Image_actuelle after an optional grey conversion. A failed
    ''' format test ends the handler and skips later branches, except the colour test of the 3x3
    ''' branches, which only decides whether to convert.
    ''' </summary>
    Private Sub Btn_Apply_Openning_Click(sender As Object, e As EventArgs) Handles Btn_Apply_Openning.Click
        Dim im_mathpho As Bitmap = Image_actuelle

        If RdB_Erosion_3x3.Checked = True Then 'les autres sont exigeant pour les formats de sortie des im !!!
            If Image_actuelle.PixelFormat = System.Drawing.Imaging.PixelFormat.Format24bppRgb Or Image_actuelle.PixelFormat = System.Drawing.Imaging.PixelFormat.Format32bppRgb Or
                            Image_actuelle.PixelFormat = System.Drawing.Imaging.PixelFormat.Format48bppRgb Or Image_actuelle.PixelFormat = System.Drawing.Imaging.PixelFormat.Format64bppArgb Then
                ' The format is tested on Image_actuelle but converted from im_mathpho. These are
                ' the same bitmap unless an earlier branch in this call has replaced
                ' Image_actuelle.
                Dim im_to_gray As New Accord.Imaging.Filters.Grayscale(CDbl(NUD_ToGrau_R.Value), CDbl(NUD_ToGrau_G.Value), CDbl(NUD_ToGrau_B.Value))
                Image_actuelle = im_to_gray.Apply(im_mathpho)
                ToolStripStatusPhase.Text += ("GrayScale - ")
            End If
            ' The binary 3x3 erosion keeps a pixel white only if all nine pixels of its
            ' neighbourhood are white, so objects shrink by one pixel on every side and one-pixel
            ' lines vanish.
            Dim ero As New Accord.Imaging.Filters.BinaryErosion3x3

            Image_actuelle = ero.Apply(Image_actuelle)
            redraw(Image_actuelle)

            ToolStripStatusPhase.Text += ("Erosion 3x3 - ")
        End If

        If RdB_Erosion.Checked = True Then

            ' Grey-level erosion takes the minimum under the structuring element and works on grey
            ' and colour data; only the four listed formats are passed on.
            If im_mathpho.PixelFormat = System.Drawing.Imaging.PixelFormat.Format8bppIndexed Or im_mathpho.PixelFormat = System.Drawing.Imaging.PixelFormat.Format16bppGrayScale _
                Or im_mathpho.PixelFormat = System.Drawing.Imaging.PixelFormat.Format24bppRgb Or im_mathpho.PixelFormat = System.Drawing.Imaging.PixelFormat.Format48bppRgb Then

                Dim ero As New Accord.Imaging.Filters.Erosion

                Image_actuelle = ero.Apply(im_mathpho)
                redraw(Image_actuelle)

                ToolStripStatusPhase.Text += ("Erosion - ")
            Else : Exit Sub
            End If
        End If


        If RdB_Dilatation_3x3.Checked = True Then

            If Image_actuelle.PixelFormat = System.Drawing.Imaging.PixelFormat.Format24bppRgb Or Image_actuelle.PixelFormat = System.Drawing.Imaging.PixelFormat.Format32bppRgb Or
                Image_actuelle.PixelFormat = System.Drawing.Imaging.PixelFormat.Format48bppRgb Or Image_actuelle.PixelFormat = System.Drawing.Imaging.PixelFormat.Format64bppArgb Then

                Dim im_to_gray As New Accord.Imaging.Filters.Grayscale(CDbl(NUD_ToGrau_R.Value), CDbl(NUD_ToGrau_G.Value), CDbl(NUD_ToGrau_B.Value))
                Image_actuelle = im_to_gray.Apply(im_mathpho)
                ToolStripStatusPhase.Text += ("GrayScale - ")
            End If

            ' Binary 3x3 dilation makes a pixel white if any pixel of its neighbourhood is white,
            ' growing objects by one pixel and bridging one-pixel gaps.
            Dim dil As New Accord.Imaging.Filters.BinaryDilation3x3
            Image_actuelle = dil.Apply(Image_actuelle)
            redraw(Image_actuelle)
            ToolStripStatusPhase.Text += ("Dilatation 3x3 - ")
        End If

        If RdB_Dilatation.Checked = True Then

            If im_mathpho.PixelFormat = System.Drawing.Imaging.PixelFormat.Format8bppIndexed Or im_mathpho.PixelFormat = System.Drawing.Imaging.PixelFormat.Format16bppGrayScale _
                Or im_mathpho.PixelFormat = System.Drawing.Imaging.PixelFormat.Format24bppRgb Or im_mathpho.PixelFormat = System.Drawing.Imaging.PixelFormat.Format48bppRgb Then

                ' Grey-level dilation takes the maximum under the structuring element, with the
                ' same four-format gate as the erosion above.
                Dim dil As New Accord.Imaging.Filters.Dilation
                Image_actuelle = dil.Apply(im_mathpho)
                redraw(Image_actuelle)
                ToolStripStatusPhase.Text += ("Dilatation - ")
            Else : Exit Sub
            End If
        End If

        If RdB_Openning.Checked = True Then

            ' Opening is erosion then dilation and removes bright specks smaller than the
            ' structuring element; closing, below, is dilation then erosion and fills small dark
            ' gaps. Neither has a format test here.
            Dim open As New Accord.Imaging.Filters.Opening
            Image_actuelle = open.Apply(im_mathpho)
            redraw(Image_actuelle)
            ToolStripStatusPhase.Text += ("Opening - ")
        End If
        If RdB_Closing.Checked = True Then

            Dim clos As New Accord.Imaging.Filters.Closing
            Image_actuelle = clos.Apply(im_mathpho)
            redraw(Image_actuelle)
            ToolStripStatusPhase.Text += ("Closing - ")
        End If


        If RdB_Openning_TopHat.Checked = True Then
            ' Top-hat is the image minus its opening and keeps small bright details; bottom-hat is
            ' the closing minus the image and keeps small dark details.
            Dim tophat As New Accord.Imaging.Filters.TopHat
            Image_actuelle = tophat.Apply(im_mathpho)
            redraw(Image_actuelle)
            ToolStripStatusPhase.Text += ("TopHat - ")
        End If
        If RdB_Openning_Bottom_Hat.Checked = True Then
            Dim bottomhat As New Accord.Imaging.Filters.BottomHat
            Image_actuelle = bottomhat.Apply(im_mathpho)
            redraw(Image_actuelle)
            ToolStripStatusPhase.Text += ("BottomHat - ")
        End If

        If RdB_Openning_FillHoles.Checked = True Then
            ' Only 8bpp images are filled; black holes inside white objects are filled up to a
            ' size limit set from one value for both width and height.
            If im_mathpho.PixelFormat = System.Drawing.Imaging.PixelFormat.Format8bppIndexed Then

                Dim fillhole As New Accord.Imaging.Filters.FillHoles
                fillhole.MaxHoleHeight = CInt(NUD_Openning_FillHoles.Value)
                fillhole.MaxHoleWidth = CInt(NUD_Openning_FillHoles.Value)

                Image_actuelle = fillhole.Apply(im_mathpho)
                redraw(Image_actuelle)
                ' A control value of 20 appends "FillHoles - 20 - ", so the status records the
                ' size used.
                ToolStripStatusPhase.Text += ("FillHoles - " & CStr(NUD_Openning_FillHoles.Value) & " - ")
            Else : Exit Sub
            End If

        End If

        If RdB_Morpho_Connect_Compo.Checked = True Then
            If im_mathpho.PixelFormat = System.Drawing.Imaging.PixelFormat.Format8bppIndexed Or im_mathpho.PixelFormat = System.Drawing.Imaging.PixelFormat.Format24bppRgb _
                    Or im_mathpho.PixelFormat = System.Drawing.Imaging.PixelFormat.Format32bppRgb Then

                ' Labelling paints each connected object in its own colour and counts them, which
                ' is why this branch is where the grain count and label map are produced.
                Dim conc As New Accord.Imaging.Filters.ConnectedComponentsLabeling
                conc.MinHeight = 5
                conc.MinWidth = 5
                Image_actuelle = conc.Apply(im_mathpho)

                ' The object count becomes the grain total used by the grain analysis.
                Nb_Grains_Total = conc.ObjectCount

                redraw(Image_actuelle)
                ToolStripStatusPhase.Text += ("Component - " + conc.ObjectCount.ToString + " - ")

                ' ObjectLabels holds one label per pixel, row after row (index y * width + x),
                ' with 0 for background. Cloning gives the form its own copy, independent of the
                ' labeller.
                array_labels_grains = CType(conc.BlobCounter.ObjectLabels.Clone, Integer())
            End If
        End If
    End Sub

#End Region

#Region "Maths"


    ''' <summary>
    ''' Each branch reads im1, captured on entry, except the grayscale test, which looks at
    ''' Image_actuelle.
    ''' </summary>
    Private Sub Btn_Maths_Apply_Click(sender As Object, e As EventArgs) Handles Btn_Maths_Apply.Click

        Dim im1 As Bitmap = Image_actuelle


        If RdB_Math_Invert.Checked = True Then
            ' For 8-bit data each value v becomes 255 − v, so 30 becomes 225.
            Dim inverter As New Accord.Imaging.Filters.Invert

            Image_actuelle = inverter.Apply(im1)
            redraw(Image_actuelle)

            ToolStripStatusPhase.Text += ("invert - ")
        End If

        If RdB_Maths_Merge.Checked = True Then

            ' Merge needs a stored image; without one the handler ends before the later branches.
            If Image_Stored IsNot Nothing Then
                ' Merge keeps the brighter of the current and stored pixel, so 40 and 90 give 90.
                ' The stored image must share the current image's size and pixel format, or Accord
                ' throws.
                Dim merge As New Accord.Imaging.Filters.Merge

                merge.OverlayImage = Image_Stored

                Image_actuelle = merge.Apply(im1)
                redraw(Image_actuelle)

                ToolStripStatusPhase.Text += ("Merge - ")
            Else : Exit Sub
            End If

        End If

        If RdB_Maths_Suivre.Checked = True Then
            ' The result of Close_Contour replaces both im1 and the current image, so the
            ' grayscale branch below works on it. This branch adds no status tag.
            im1 = lo_OPTI.Close_Contour()
            Image_actuelle = im1
            redraw(Image_actuelle)
        End If


        If RdB_Maths_GrayScale.Checked = True Then
            ' Only colour images are converted; an 8bpp or other image passes through with no
            ' redraw and no status change.
            If Image_actuelle.PixelFormat = System.Drawing.Imaging.PixelFormat.Format24bppRgb Or Image_actuelle.PixelFormat = System.Drawing.Imaging.PixelFormat.Format32bppRgb Or
                            Image_actuelle.PixelFormat = System.Drawing.Imaging.PixelFormat.Format48bppRgb Or Image_actuelle.PixelFormat = System.Drawing.Imaging.PixelFormat.Format64bppArgb Then
                Dim im_to_gray As New Accord.Imaging.Filters.Grayscale(CDbl(NUD_ToGrau_R.Value), CDbl(NUD_ToGrau_G.Value), CDbl(NUD_ToGrau_B.Value))
                Image_actuelle = im_to_gray.Apply(im1)

                redraw(Image_actuelle)

                ToolStripStatusPhase.Text += ("GrayScale - ")
            End If


        End If
    End Sub
#End Region


#End Region


#Region "Grain Analysis"


#Region "Fast Analyse"

    Private Sub ToolStripBtn_Grains_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_Grains.Click
        ' Any failure during labelling is shown in a message box, leaving the image, the count and the label
        ' array as they were. Formats other than 8bpp, 24bpp and 32bpp are skipped silently.
        Try

            Dim im1 As Bitmap = Image_actuelle
            If im1.PixelFormat = System.Drawing.Imaging.PixelFormat.Format8bppIndexed Or im1.PixelFormat = System.Drawing.Imaging.PixelFormat.Format24bppRgb _
                    Or im1.PixelFormat = System.Drawing.Imaging.PixelFormat.Format32bppRgb Then

                ' The same labelling as the morphology tab's connected-components option, reached
                ' from the toolbar.
                Dim conc As New Accord.Imaging.Filters.ConnectedComponentsLabeling
                conc.MinHeight = 5
                conc.MinWidth = 5
                Image_actuelle = conc.Apply(im1)

                Nb_Grains_Total = conc.ObjectCount

                redraw(Image_actuelle)
                ToolStripStatusPhase.Text += ("Component - " + conc.ObjectCount.ToString + " - ")

                ' The cloned map lines up with the labelled bitmap pixel for pixel, so it stays
                ' consistent with Nb_Grains_Total set just above.
                array_labels_grains = CType(conc.BlobCounter.ObjectLabels.Clone, Integer())
            End If
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try

    End Sub
#End Region


#End Region

#Region "Form_Filtering"

    ''' <summary>
    ''' CheckedChanged fires both when the radio button is selected and when it is cleared, so the
    ''' combo is enabled exactly while its filter is chosen.
    ''' </summary>
    Private Sub RdB_Filter_LowPass_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Filter_LowPass.CheckedChanged
        If RdB_Filter_LowPass.Checked = True Then
            CmB_Filtering_LowPass.Enabled = True
        Else : CmB_Filtering_LowPass.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Same pairing for the high-pass radio button and its kernel combo.
    ''' </summary>
    Private Sub RdB_Filter_HigthPass_CheckedChanged(sender As Object, e As EventArgs) Handles RdB_Filter_HigthPass.CheckedChanged
        If RdB_Filter_HigthPass.Checked = True Then
            CmB_Filtering_HighPass.Enabled = True
        Else : CmB_Filtering_HighPass.Enabled = False

        End If
    End Sub
#End Region


End Class
