' Writes the pattern-filtering and masking section of a tab-separated control file through a
' StreamWriter supplied by the caller. Each line holds one or more values, then a tab and a quoted
' description. When filtering is off, the filtering block writes one flag line. Otherwise it
' writes the background image, dead pixel, background removal, median, Gaussian and normalisation
' lines in that order. The mask block always writes an intensity/region flag pair, then method
' parameters and region rows only for flags set to 1, so the order of writes defines the file
' layout.
Imports System.Management
Imports System.Timers
Imports TORVATRO.TakeSnapShot
Imports NationalInstruments.DAQmx
Imports NationalInstruments
Imports System.IO
Imports System.Runtime.Serialization.Formatters
Imports PureHDF.VOL
Imports PureHDF.VOL.H5Object
Imports PureHDF.VOL.Native
Imports Lumenera
Imports System.Windows.Forms

Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

    'Mask type

    'Dedicated mask for on-axis TKD

    'Mask dedicated to simple threshold

#Disable Warning IDE1006 ' Naming Styles
#Enable Warning IDE1006 ' Naming Styles

    Private Sub HR_EBSD___Write_CTRL___Pattern_Filtering_and_Mask(ByRef CTRL As StreamWriter)

        Dim CL As String
        Dim i As Integer

#Region "FILTERING"

        ' With filtering off, only the "0" line is written and every filter line below is left
        ' out, so the section's length depends on this flag.
        If TAB_Pattern_Filter_Apply Then
            CTRL.WriteLine("1" + Chr(9) + "'Pattern filtering")

            'image background
            If TAB_Pattern_ImgBkgd_Apply Then
                CTRL.WriteLine("1" + Chr(9) + "'Use background image")
                ' The background file name takes its own line, written only after a "1" flag.
                CTRL.WriteLine(Fich_BKGD)
            Else
                CTRL.WriteLine("0" + Chr(9) + "'No background image")
            End If

            'remove dead pixel
            If TAB_Pattern_RemoveDeadPix Then
                CTRL.WriteLine("1" & Chr(9) & "'Remove dead pixels using a median filter")
            Else
                CTRL.WriteLine("0" & Chr(9) & "'No dead pixels removal")
            End If

            'background removal
            If TAB_Pattern_FilterBkgd_Apply Then
                CTRL.WriteLine(TAB_Pattern_FilterBkgd_Type + Chr(9) + "'Filter for continuous background removal: HIGHPASSLOG_  / FFT_BANDPASS")

                ' The type written above chooses the parameter line. Any other type string still
                ' writes the type line but no parameter line.
                Select Case TAB_Pattern_FilterBkgd_Type
                    Case "HIGHPASSLOG_"
                        CTRL.WriteLine(TAB_Pattern_HPL_Size.ToString + Chr(9) + "'Kernel size")
                    Case "FFT_BANDPASS"
                        ' Each of the four values is written with three decimals, e.g. 0.25
                        ' becomes "0.250".
                        CL = TAB_Pattern_FFT_Freq_High.ToString("F3") + Chr(9) + TAB_Pattern_FFT_Freq_Low.ToString("F3") + Chr(9) + TAB_Pattern_FFT_HWHM_High.ToString("F3") + Chr(9) + TAB_Pattern_FFT_HWHM_Low.ToString("F3")
                        CTRL.WriteLine(CL + Chr(9) + "'fc high, fc low, HWHM high, HWHM low")
                    Case Else
                End Select
            Else
                ' NO_FILTERING stands in place of the filter type, and no parameter line follows
                ' it.
                CL = "NO_FILTERING"
                CTRL.WriteLine(CL + Chr(9) + "'No filter applied for continuous background removal")
            End If

            '1 MEDIAN
            If TAB_Pattern_Median_Apply = True Then
                CL = "1"
            Else
                CL = "0"
            End If
            ' Count and radius are written even when the flag is 0, so this line always has three
            ' fields. The Gaussian line below works the same way.
            CL = CL + Chr(9) + TAB_Pattern_Median_Nb.ToString + Chr(9) + TAB_Pattern_Median_Rd.ToString
            CTRL.WriteLine(CL + Chr(9) + "'Median filter : apply (0/1), number, radius")

            '2 GAUSSIAN
            If TAB_Pattern_Gaussian_Apply = True Then
                CL = "1"
            Else
                CL = "0"
            End If
            CL = CL + Chr(9) + TAB_Pattern_Gaussian_Nb.ToString + Chr(9) + TAB_Pattern_Gaussian_Rd.ToString
            CTRL.WriteLine(CL + Chr(9) + "'Gaussian filter : apply (0/1), number, radius")

            '3 intensity
            CTRL.WriteLine(TAB_Pattern_NormThreshold.ToString + Chr(9) + "'Intensity normalisation threshold")
        Else
            CTRL.WriteLine("0" & Chr(9) & "'No pattern filtering")
        End If
#End Region

#Region "MASK"
        Dim TMP_Int_IB, TMP_Int_RB As Integer
        Dim TKD_MAX As Single

        ' With masking off, both flags are forced to 0 whatever the IB and RB settings are, so no
        ' mask parameter or region lines follow.
        If TAB_Pattern_Mask_Apply = False Then
            TMP_Int_IB = 0
            TMP_Int_RB = 0
        Else
            TMP_Int_IB = 0
            If TAB_Pattern_Mask_IB = True Then
                TMP_Int_IB = 1
            End If
            TMP_Int_RB = 0
            If TAB_Pattern_Mask_RB = True Then
                TMP_Int_RB = 1
            End If
        End If


        '1 type

        CL = TMP_Int_IB.ToString + Chr(9) + TMP_Int_RB.ToString
        CTRL.WriteLine(CL + Chr(9) + "'Mask intensity based (0/1), mask region based (0/1)")

        If TMP_Int_IB = 1 Then
            ' A method other than these two writes nothing here, leaving only the flag line.
            Select Case TAB_Pattern_Mask_IB_Method
                Case "MASK_TKDOA"
                    CTRL.WriteLine(TAB_Pattern_Mask_IB_Method + Chr(9) + "'Mask dedicated to on-axis TKD patterns")
                    ' Computed as 2 to the power 8·Kiku_PixOct. With Kiku_PixOct = 2 this is
                    ' 65536, written as "65536.0".
                    TKD_MAX = 2 ^ (8 * Kiku_PixOct)
                    CL = TAB_Pattern_Mask_Adv_TKD_RawThr.ToString("F3") + Chr(9) + TAB_Pattern_Mask_Adv_TKD_FiltThr.ToString("F3") + Chr(9) + TAB_Pattern_Mask_Adv_TKD_PH_Thr.ToString("F3") + Chr(9) + TKD_MAX.ToString("F1")
                    CTRL.WriteLine(CL + Chr(9) + "'Raw threshold, filtered threshold, peak height threshold (percents), maximal value")
                Case "MASK_THRES"
                    CTRL.WriteLine(TAB_Pattern_Mask_IB_Method + Chr(9) + "'Mask based on a threshold")
                    CL = TAB_Pattern_Mask_Adv_Threshold_Min.ToString("F3") + Chr(9) + TAB_Pattern_Mask_Adv_Threshold_Max.ToString("F3")
                    CTRL.WriteLine(CL + Chr(9) + "'Min, Max threshold (percents)")
            End Select
        End If

        'mask based on region: followed by coordinates
        If TMP_Int_RB = 1 Then
            ' The count line comes before the region lines. The loop then reads grid columns 0 to
            ' count−1, taking rows 0–4 of each column, so every such cell must hold a value. A
            ' count of 0 writes only this line.
            CTRL.WriteLine(TAB_Pattern_Mask_RB_RegNb.ToString + Chr(9) + "'Number of regions")

            For i = 0 To TAB_Pattern_Mask_RB_RegNb - 1
                CL = DataGrid_TAB_Pattern_Mask_RB.Rows(0).Cells(i).Value.ToString + Chr(9) + DataGrid_TAB_Pattern_Mask_RB.Rows(1).Cells(i).Value.ToString + Chr(9) + DataGrid_TAB_Pattern_Mask_RB.Rows(2).Cells(i).Value.ToString + Chr(9) + DataGrid_TAB_Pattern_Mask_RB.Rows(3).Cells(i).Value.ToString + Chr(9) + DataGrid_TAB_Pattern_Mask_RB.Rows(4).Cells(i).Value.ToString
                ' Region labels are numbered from 1, while grid columns are numbered from 0.
                CTRL.WriteLine(CL + Chr(9) + "'Region #" + (i + 1).ToString)
            Next

        End If

#End Region

    End Sub

End Class
