' Computes line-intercept statistics on an EBSD pixel map. For every horizontal row and vertical
' column, it finds the pixels whose ttheta value reaches 3, 5, 10 or 15 degrees (held in radians),
' optionally only where the grain label changes. From the crossing positions it derives, for each
' line and threshold, a crossing density, a mean intercept length and the ecartype of the gaps
' between crossings. It then averages over all lines and maps each mean density onto a logarithmic
' scale. It ends by sorting every neighbour value into three angle bands given as percentages, and
' leaves all results in class fields.
Imports System
Imports System.Math
Imports System.Runtime.InteropServices

Imports NationalInstruments
Imports NationalInstruments.DAQmx
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Xml.Serialization
Imports System.Drawing.Imaging
Imports System.Windows.Media.Media3D
Imports HelixToolkit.Wpf
Imports System.Windows.Media.Media3D.Model3D
Imports WpfControlLibrary3D



Imports Accord.Video.DirectShow
Imports Accord.Video.FFMPEG


Imports Accord.Fuzzy
Imports Accord.Math.Optimization
Imports System.Web.UI.WebControls


'From this module used as library
Partial Public Class EBSD
    Implements ICloneable


	''' <summary>
	''' calculates the interceptions and the density, mean and standard deviations of them passing the limit angles given.
	''' </summary>
	''' <param name="PGB"></param>
	Public Sub intercepts(Optional ByVal PGB As Boolean = True)
		' dans cette somme, on peut avoir un seul pixel compris plusieurs fois dans la somme si pts cristallins en double.
		Dim b_35 As Single
		' ttheta is read for every pixel below, so desoaxecarte(True) is called first whenever it
		' has not been built yet.
		If ttheta Is Nothing Then
			Call desoaxecarte(True)
		End If

		' Grain-boundary-only mode compares igrain labels of neighbouring pixels, so grain
		' detection is run when GrSize is still Nothing; the shared step counters are set around
		' that call and put back to 0 afterwards.
		If EBSD_Interface.CB_intercepts_GB_only.Checked Then
			If GrSize Is Nothing Then
				Dim G_G_detect As New Grain_Detection
				N_Step_G = 5
				I_Step_G = 0
				Call G_G_detect.detectgr(False, True, False, True)
                N_Step_G = 0
				I_Step_G = 0
			End If
		End If




        ' Row results are indexed by Y (one entry per row) and column results by X; they are
        ' reallocated on each call, so earlier results are discarded.
        ReDim Somline3X_H(lo_EBSD.NbpixY - 1), somline5X_H(lo_EBSD.NbpixY - 1), somline10X_H(lo_EBSD.NbpixY - 1), somline15X_H(lo_EBSD.NbpixY - 1) _
            , Somline3Y_V(lo_EBSD.NbpixX - 1), somline5Y_V(lo_EBSD.NbpixX - 1), somline10Y_V(lo_EBSD.NbpixX - 1), somline15Y_V(lo_EBSD.NbpixX - 1)

        ReDim G_3X_H(lo_EBSD.NbpixY - 1), G_5X_H(lo_EBSD.NbpixY - 1), G_10X_H(lo_EBSD.NbpixY - 1), G_15X_H(lo_EBSD.NbpixY - 1) _
            , G_3Y_V(lo_EBSD.NbpixX - 1), G_5Y_V(lo_EBSD.NbpixX - 1), G_10Y_V(lo_EBSD.NbpixX - 1), G_15Y_V(lo_EBSD.NbpixX - 1)

        Dim counter As Integer

        ' Crossing positions per line; the second dimension equals the line length, so even a line
        ' where every pixel crosses cannot overflow it.
        Dim loc_cross3X(lo_EBSD.NbpixY - 1, lo_EBSD.NbpixX - 1), loc_cross5X(lo_EBSD.NbpixY - 1, lo_EBSD.NbpixX - 1), loc_cross10X(lo_EBSD.NbpixY - 1, lo_EBSD.NbpixX - 1), loc_cross15X(lo_EBSD.NbpixY - 1, lo_EBSD.NbpixX - 1) _
            , loc_cross3Y(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1), loc_cross5Y(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1), loc_cross10Y(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1), loc_cross15Y(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) As Single

        ' The totals are built by adding into these fields, so they must be zeroed or a second
        ' call would add onto the first call's results.
        Somline3X = 0 : somline5X = 0 : somline10X = 0 : somline15X = 0
        Somline3Y = 0 : somline5Y = 0 : somline10Y = 0 : somline15Y = 0
        bound15 = 0 : bound35 = 0 : bound515 = 0
        G_3X = 0 : G_5X = 0 : G_10X = 0 : G_15X = 0
        G_3Y = 0 : G_5Y = 0 : G_10Y = 0 : G_15Y = 0

		Dim theta_3, theta_5, theta_10, theta_15 As Single
        Dim arr_nnc3X(lo_EBSD.NbpixY - 1), arr_nnc5X(lo_EBSD.NbpixY - 1), arr_nnc10X(lo_EBSD.NbpixY - 1), arr_nnc15X(lo_EBSD.NbpixY - 1) As Integer
        Dim arr_nnc3Y(lo_EBSD.NbpixX - 1), arr_nnc5Y(lo_EBSD.NbpixX - 1), arr_nnc10Y(lo_EBSD.NbpixX - 1), arr_nnc15Y(lo_EBSD.NbpixX - 1) As Integer

        ' The four thresholds are cumulative: a pixel at 12 degrees counts toward 3, 5 and 10 but
        ' not 15.
        counter = 0
        theta_3 = 3 * PI / 180
        theta_5 = 5 * PI / 180
        theta_10 = 10 * PI / 180
        theta_15 = 15 * PI / 180

		' Columns form the outer loop, so for any given row the X crossings are appended in
		' increasing j; the gap computation further down depends on that order.
		For j = 0 To NbpixX - 1
			For i = 0 To NbpixY - 1
                ' Row-major pixel index: with NbpixX = 100, pixel (j = 4, i = 2) gives counter
                ' 204.
                counter = (i * NbpixX) + j

				If EBSD_Interface.CB_intercepts_GB_only.Checked Then
					' Horizontal check: ttheta column 0 counts only where the right neighbour has
					' a different grain label; the last column has no right neighbour and is
					' skipped. Values of 900 or more are never counted.
					If j + 1 < lo_EBSD.NbpixX AndAlso igrain(j + 1, i) <> igrain(j, i) Then
						' line not in the same G for X lines
						If lo_EBSD.ttheta(counter, 0) >= theta_3 And lo_EBSD.ttheta(counter, 0) < 900.0 Then
							Somline3X_H(i) = Somline3X_H(i) + 1
							arr_nnc3X(i) += 1
							' The crossing is stored at the slot matching its running count, so
							' slots 0 to arr_nnc3X(i)-1 hold the row's crossing columns in order.
							loc_cross3X(i, arr_nnc3X(i) - 1) = j
						End If
						If lo_EBSD.ttheta(counter, 0) >= theta_5 And lo_EBSD.ttheta(counter, 0) < 900.0 Then
							somline5X_H(i) = somline5X_H(i) + 1
							arr_nnc5X(i) += 1
							loc_cross5X(i, arr_nnc5X(i) - 1) = j
						End If
						If lo_EBSD.ttheta(counter, 0) >= theta_10 And lo_EBSD.ttheta(counter, 0) < 900.0 Then
							somline10X_H(i) = somline10X_H(i) + 1
							arr_nnc10X(i) += 1
							loc_cross10X(i, arr_nnc10X(i) - 1) = j
						End If
						If lo_EBSD.ttheta(counter, 0) >= theta_15 And lo_EBSD.ttheta(counter, 0) < 900.0 Then
							somline15X_H(i) = somline15X_H(i) + 1
							arr_nnc15X(i) += 1
							loc_cross15X(i, arr_nnc15X(i) - 1) = j
						End If
					End If

					' Vertical check: uses ttheta column 1 against the pixel below, with the last
					' row skipped the same way.
					If i + 1 < lo_EBSD.NbpixY AndAlso igrain(j, i + 1) <> igrain(j, i) Then
						' line not in the same G
						If lo_EBSD.ttheta(counter, 1) >= theta_3 And lo_EBSD.ttheta(counter, 1) < 900.0 Then
							Somline3Y_V(j) = Somline3Y_V(j) + 1
							arr_nnc3Y(j) += 1
							loc_cross3Y(j, arr_nnc3Y(j) - 1) = i
						End If
						If lo_EBSD.ttheta(counter, 1) >= theta_5 And lo_EBSD.ttheta(counter, 1) < 900.0 Then
							somline5Y_V(j) = somline5Y_V(j) + 1
							arr_nnc5Y(j) += 1
							loc_cross5Y(j, arr_nnc5Y(j) - 1) = i
						End If
						If lo_EBSD.ttheta(counter, 1) >= theta_10 And lo_EBSD.ttheta(counter, 1) < 900.0 Then
							somline10Y_V(j) = somline10Y_V(j) + 1
							arr_nnc10Y(j) += 1
							loc_cross10Y(j, arr_nnc10Y(j) - 1) = i
						End If
						If lo_EBSD.ttheta(counter, 1) >= theta_15 And lo_EBSD.ttheta(counter, 1) < 900.0 Then
							somline15Y_V(j) = somline15Y_V(j) + 1
							arr_nnc15Y(j) += 1
							loc_cross15Y(j, arr_nnc15Y(j) - 1) = i
						End If
					End If
				Else

					'tetha in grain
					If ttheta(counter, 0) >= theta_3 And lo_EBSD.ttheta(counter, 0) < 900.0 Then
						Somline3X_H(i) = Somline3X_H(i) + 1
						arr_nnc3X(i) += 1
						loc_cross3X(i, arr_nnc3X(i) - 1) = j
					End If
					If ttheta(counter, 0) >= theta_5 And lo_EBSD.ttheta(counter, 0) < 900.0 Then
						somline5X_H(i) = somline5X_H(i) + 1
						arr_nnc5X(i) += 1
						loc_cross5X(i, arr_nnc5X(i) - 1) = j
					End If
					If ttheta(counter, 0) >= theta_10 And lo_EBSD.ttheta(counter, 0) < 900.0 Then
						somline10X_H(i) = somline10X_H(i) + 1
						arr_nnc10X(i) += 1
						loc_cross10X(i, arr_nnc10X(i) - 1) = j
					End If
					If ttheta(counter, 0) >= theta_15 And lo_EBSD.ttheta(counter, 0) < 900.0 Then
						somline15X_H(i) = somline15X_H(i) + 1
						arr_nnc15X(i) += 1
						loc_cross15X(i, arr_nnc15X(i) - 1) = j
					End If

					If ttheta(counter, 1) >= theta_3 And lo_EBSD.ttheta(counter, 1) < 900.0 Then
						Somline3Y_V(j) = Somline3Y_V(j) + 1
						arr_nnc3Y(j) += 1
						loc_cross3Y(j, arr_nnc3Y(j) - 1) = i
					End If
					If ttheta(counter, 1) >= theta_5 And lo_EBSD.ttheta(counter, 1) < 900.0 Then
						somline5Y_V(j) = somline5Y_V(j) + 1
						arr_nnc5Y(j) += 1
						loc_cross5Y(j, arr_nnc5Y(j) - 1) = i
					End If
					If ttheta(counter, 1) >= theta_10 And lo_EBSD.ttheta(counter, 1) < 900.0 Then
						somline10Y_V(j) = somline10Y_V(j) + 1
						arr_nnc10Y(j) += 1
						loc_cross10Y(j, arr_nnc10Y(j) - 1) = i
					End If
					If ttheta(counter, 1) >= theta_15 And lo_EBSD.ttheta(counter, 1) < 900.0 Then
						somline15Y_V(j) = somline15Y_V(j) + 1
						arr_nnc15Y(j) += 1
						loc_cross15Y(j, arr_nnc15Y(j) - 1) = i
					End If
				End If

			Next
		Next


        ReDim ecart_nc3X_H(lo_EBSD.NbpixY - 1), ecart_nc5X_H(lo_EBSD.NbpixY - 1), ecart_nc10X_H(lo_EBSD.NbpixY - 1), ecart_nc15X_H(lo_EBSD.NbpixY - 1) _
            , ecart_nc3Y_V(lo_EBSD.NbpixX - 1), ecart_nc5Y_V(lo_EBSD.NbpixX - 1), ecart_nc10Y_V(lo_EBSD.NbpixX - 1), ecart_nc15Y_V(lo_EBSD.NbpixX - 1)

        ' Each gap array has one more entry than the number of crossings: the distance from the
        ' line start to the first crossing, the distances between crossings, and the remainder to
        ' the line end.
        Dim arr_LT_3X(), arr_LT_5X(), arr_LT_10X(), arr_LT_15X() As Single

        ' Example: NbpixX = 10 with crossings at 2 and 7 gives gaps 2, 5, 3, which sum to the line
        ' length.
        For j = 0 To NbpixY - 1
            ReDim arr_LT_3X(arr_nnc3X(j))
            arr_LT_3X(0) = loc_cross3X(j, 0)
            For i = 1 To arr_nnc3X(j) - 1
                arr_LT_3X(i) = loc_cross3X(j, i) - loc_cross3X(j, i - 1)
            Next
            ' With no crossings the single entry is the whole line length, which replaces the 0
            ' copied from loc_cross3X(j, 0).
            If arr_nnc3X(j) = 0 Then
                arr_LT_3X(arr_nnc3X(j)) = lo_EBSD.NbpixX
            Else
                arr_LT_3X(arr_nnc3X(j)) = lo_EBSD.NbpixX - loc_cross3X(j, arr_nnc3X(j) - 1)
            End If
            ' The ecartype of the gaps is in pixels, and multiplying by stepX converts it to the
            ' step's length unit.
            ecart_nc3X_H(j) = average1D(arr_LT_3X).ecartype * lo_EBSD.stepX

            ReDim arr_LT_5X(arr_nnc5X(j))
            arr_LT_5X(0) = loc_cross5X(j, 0)
            For i = 1 To arr_nnc5X(j) - 1
                arr_LT_5X(i) = loc_cross5X(j, i) - loc_cross5X(j, i - 1)
            Next
            If arr_nnc5X(j) = 0 Then
                arr_LT_5X(arr_nnc5X(j)) = lo_EBSD.NbpixX
            Else
                arr_LT_5X(arr_nnc5X(j)) = lo_EBSD.NbpixX - loc_cross5X(j, arr_nnc5X(j) - 1)
            End If
            ecart_nc5X_H(j) = average1D(arr_LT_5X).ecartype * lo_EBSD.stepX

            ReDim arr_LT_10X(arr_nnc10X(j))
            arr_LT_10X(0) = loc_cross10X(j, 0)
            For i = 1 To arr_nnc10X(j) - 1
                arr_LT_10X(i) = loc_cross10X(j, i) - loc_cross10X(j, i - 1)
            Next
            If arr_nnc10X(j) = 0 Then
                arr_LT_10X(arr_nnc10X(j)) = lo_EBSD.NbpixX
            Else
                arr_LT_10X(arr_nnc10X(j)) = lo_EBSD.NbpixX - loc_cross10X(j, arr_nnc10X(j) - 1)
            End If
            ecart_nc10X_H(j) = average1D(arr_LT_10X).ecartype * lo_EBSD.stepX

            ReDim arr_LT_15X(arr_nnc15X(j))
            arr_LT_15X(0) = loc_cross15X(j, 0)
            For i = 1 To arr_nnc15X(j) - 1
                arr_LT_15X(i) = loc_cross15X(j, i) - loc_cross15X(j, i - 1)
            Next
            If arr_nnc15X(j) = 0 Then
                arr_LT_15X(arr_nnc15X(j)) = lo_EBSD.NbpixX
            Else
                arr_LT_15X(arr_nnc15X(j)) = lo_EBSD.NbpixX - loc_cross15X(j, arr_nnc15X(j) - 1)
            End If
            ecart_nc15X_H(j) = average1D(arr_LT_15X).ecartype * lo_EBSD.stepX
        Next


        Dim arr_LT_3Y(), arr_LT_5Y(), arr_LT_10Y(), arr_LT_15Y() As Single

        ' Same gap computation for the columns, with NbpixY as the line length and stepY as the
        ' scale.
        For j = 0 To NbpixX - 1
            ReDim arr_LT_3Y(arr_nnc3Y(j))
            arr_LT_3Y(0) = loc_cross3Y(j, 0)
            For i = 1 To arr_nnc3Y(j) - 1
                arr_LT_3Y(i) = loc_cross3Y(j, i) - loc_cross3Y(j, i - 1)
            Next
            If arr_nnc3Y(j) = 0 Then
                arr_LT_3Y(arr_nnc3Y(j)) = lo_EBSD.NbpixY
            Else
                arr_LT_3Y(arr_nnc3Y(j)) = lo_EBSD.NbpixY - loc_cross3Y(j, arr_nnc3Y(j) - 1)
            End If
            ecart_nc3Y_V(j) = average1D(arr_LT_3Y).ecartype * lo_EBSD.stepY

            ReDim arr_LT_5Y(arr_nnc5Y(j))
            arr_LT_5Y(0) = loc_cross5Y(j, 0)
            For i = 1 To arr_nnc5Y(j) - 1
                arr_LT_5Y(i) = loc_cross5Y(j, i) - loc_cross5Y(j, i - 1)
            Next
            If arr_nnc5Y(j) = 0 Then
                arr_LT_5Y(arr_nnc5Y(j)) = lo_EBSD.NbpixY
            Else
                arr_LT_5Y(arr_nnc5Y(j)) = lo_EBSD.NbpixY - loc_cross5Y(j, arr_nnc5Y(j) - 1)
            End If
            ecart_nc5Y_V(j) = average1D(arr_LT_5Y).ecartype * lo_EBSD.stepY

            ReDim arr_LT_10Y(arr_nnc10Y(j))
            arr_LT_10Y(0) = loc_cross10Y(j, 0)
            For i = 1 To arr_nnc10Y(j) - 1
                arr_LT_10Y(i) = loc_cross10Y(j, i) - loc_cross10Y(j, i - 1)
            Next
            If arr_nnc10Y(j) = 0 Then
                arr_LT_10Y(arr_nnc10Y(j)) = lo_EBSD.NbpixY
            Else
                arr_LT_10Y(arr_nnc10Y(j)) = lo_EBSD.NbpixY - loc_cross10Y(j, arr_nnc10Y(j) - 1)
            End If
            ecart_nc10Y_V(j) = average1D(arr_LT_10Y).ecartype * lo_EBSD.stepY

            ReDim arr_LT_15Y(arr_nnc15Y(j))
            arr_LT_15Y(0) = loc_cross15Y(j, 0)
            For i = 1 To arr_nnc15Y(j) - 1
                arr_LT_15Y(i) = loc_cross15Y(j, i) - loc_cross15Y(j, i - 1)
            Next
            If arr_nnc15Y(j) = 0 Then
                arr_LT_15Y(arr_nnc15Y(j)) = lo_EBSD.NbpixY
            Else
                arr_LT_15Y(arr_nnc15Y(j)) = lo_EBSD.NbpixY - loc_cross15Y(j, arr_nnc15Y(j) - 1)
            End If
            ecart_nc15Y_V(j) = average1D(arr_LT_15Y).ecartype * lo_EBSD.stepY
        Next


        For j = 0 To NbpixY - 1

            ' Density is crossings per line length in step units, times 1000: 20 crossings over
            ' 200 pixels at stepX 0.5 gives 20 / 200 / 0.5 * 1000 = 200.
            G_3X_H(j) = ((Somline3X_H(j) / lo_EBSD.NbpixX) / stepX) * 1000

            G_5X_H(j) = ((somline5X_H(j) / lo_EBSD.NbpixX) / stepX) * 1000
            G_10X_H(j) = ((somline10X_H(j) / lo_EBSD.NbpixX) / stepX) * 1000
            G_15X_H(j) = ((somline15X_H(j) / lo_EBSD.NbpixX) / stepX) * 1000

            ' The count is overwritten here with a mean intercept length, so the density above
            ' must be computed first. n crossings cut the line into n + 1 pieces, which also
            ' avoids dividing by zero: 200 / 21 * 0.5 is about 4.76.
            Somline3X_H(j) = (NbpixX / (Somline3X_H(j) + 1)) * stepX
            somline5X_H(j) = (NbpixX / (somline5X_H(j) + 1)) * stepX
            somline10X_H(j) = (NbpixX / (somline10X_H(j) + 1)) * stepX
            somline15X_H(j) = (NbpixX / (somline15X_H(j) + 1)) * stepX
        Next

        For j = 0 To NbpixX - 1

            ' Column densities and lengths follow the same order and formulas, using NbpixY and
            ' stepY.
            G_3Y_V(j) = ((Somline3Y_V(j) / lo_EBSD.NbpixY) / stepY) * 1000
            G_5Y_V(j) = ((somline5Y_V(j) / lo_EBSD.NbpixY) / stepY) * 1000
            G_10Y_V(j) = ((somline10Y_V(j) / lo_EBSD.NbpixY) / stepY) * 1000
            G_15Y_V(j) = ((somline15Y_V(j) / lo_EBSD.NbpixY) / stepY) * 1000

            Somline3Y_V(j) = (NbpixY / (Somline3Y_V(j) + 1)) * stepY
            somline5Y_V(j) = (NbpixY / (somline5Y_V(j) + 1)) * stepY
            somline10Y_V(j) = (NbpixY / (somline10Y_V(j) + 1)) * stepY
            somline15Y_V(j) = (NbpixY / (somline15Y_V(j) + 1)) * stepY
        Next

		' Each summary value is the plain average over all rows, with every row weighted equally.
		For j = 0 To NbpixY - 1
			G_3X = G_3X + (G_3X_H(j) / NbpixY)
			G_5X = G_5X + (G_5X_H(j) / NbpixY)
			G_10X = G_10X + (G_10X_H(j) / NbpixY)
			G_15X = G_15X + (G_15X_H(j) / NbpixY)
			Somline3X = Somline3X + (Somline3X_H(j) / NbpixY)
			somline5X = somline5X + (somline5X_H(j) / NbpixY)
			somline10X = somline10X + (somline10X_H(j) / NbpixY)
			somline15X = somline15X + (somline15X_H(j) / NbpixY)
		Next

		For j = 0 To NbpixX - 1
			G_3Y = G_3Y + G_3Y_V(j) / NbpixX
			G_5Y = G_5Y + G_5Y_V(j) / NbpixX
			G_10Y = G_10Y + G_10Y_V(j) / NbpixX
			G_15Y = G_15Y + G_15Y_V(j) / NbpixX
			Somline3Y = Somline3Y + Somline3Y_V(j) / NbpixX
			somline5Y = somline5Y + somline5Y_V(j) / NbpixX
			somline10Y = somline10Y + somline10Y_V(j) / NbpixX
			somline15Y = somline15Y + somline15Y_V(j) / NbpixX
		Next

		' The mean density goes onto a logarithmic scale: a density of 100 gives -3.2877 + 6.6439
		' * 2, about 10.0. A density of 0 makes Log10 return negative infinity.
		G_3X = -3.2877 + (6.6439 * Log10(G_3X))
		G_5X = -3.2877 + (6.6439 * Log10(G_5X))
		G_10X = -3.2877 + (6.6439 * Log10(G_10X))
		G_15X = -3.2877 + (6.6439 * Log10(G_15X))
		G_3Y = -3.2877 + (6.6439 * Log10(G_3Y))
		G_5Y = -3.2877 + (6.6439 * Log10(G_5Y))
		G_10Y = -3.2877 + (6.6439 * Log10(G_10Y))
		G_15Y = -3.2877 + (6.6439 * Log10(G_15Y))

        ' The band counts cover all pixels in both directions, whether or not grain-boundary-only
        ' mode is on. The bands are [3, 5), [5, 15) and [15, 900) degrees, so values under 3
        ' degrees are left out.
        For counter = 0 To nbpix - 1
            If ttheta(counter, 0) >= theta_3 And ttheta(counter, 0) < theta_5 Then bound35 += 1
            If ttheta(counter, 1) >= theta_3 And ttheta(counter, 1) < theta_5 Then bound35 += 1
            If ttheta(counter, 0) >= theta_5 And ttheta(counter, 0) < theta_15 Then bound515 += 1
            If ttheta(counter, 1) >= theta_5 And ttheta(counter, 1) < theta_15 Then bound515 += 1
            If ttheta(counter, 0) >= theta_15 And ttheta(counter, 0) < 900.0 Then bound15 += 1
            If ttheta(counter, 1) >= theta_15 And ttheta(counter, 1) < 900.0 Then bound15 += 1
        Next

        ' The three bands are turned into percentages of their own total, so they sum to 100; if
        ' no value reaches 3 degrees, the total is 0 and all three become NaN.
        b_35 = bound35 + bound515 + bound15
        bound35 = (bound35 / b_35) * 100
        bound515 = (bound515 / b_35) * 100
        bound15 = (bound15 / b_35) * 100
    End Sub


End Class
