' Two in-place orientation filters for the EBSD map in lo_EBSD. Each walks the grid in raster
' order and overwrites Phi1, Phi0 and Phi2 of pixels whose Phase is not 0, so later pixels read
' neighbours that were already filtered. median_filtre compares a pixel with its eight direct
' neighbours and copies the closest, farthest or middle neighbour's angles, depending on the
' checked radio button. kuwahara_filtre2 scores four 3x3 blocks that each have the pixel at a
' corner, and sets the pixel to the orientation moyenneorientation returns for the lowest-scoring
' block. Both read their threshold from NUD_maxanglefiltre, load the symmetry table of the pixel's
' phase before calling DesoFromMatandAXes2, and bracket the work with debut_PGB and fin_PGB.
Imports System.Numerics
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Statistics.Distributions.Univariate
Imports Accord.Math
Imports System.Security.Cryptography
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ToolBar
Imports LiveCharts.Definitions.Series
Imports LiveCharts.Helpers

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The loops run i = 1..NbpixX-2 and j = 1..NbpixY-2, so all eight neighbours stay in range.
    ''' The outer one-pixel ring is never changed.
    ''' </summary>
    Private Sub median_filtre()
        Dim Euler(8), Euler2(8) As Single
        Dim g(7), gd(8) As Single
        Dim Quat(35), q(3) As Single
        Dim maxdeso, mindeso As Single
        Dim numdeso, numdesomax, numdesomin As Integer
        ' One slot per neighbour. Slot n matches g(n), so an index chosen from g also picks the
        ' angles to copy.
        Dim EulerArrayAsc(7) As TripletEuler

		' Hold the nine columns of the phase's symmetry table, one element per row. The 49 slots
		' cap dimsym.
		Dim S1(0 To 48) As Double, S2(0 To 48) As Double, S3(0 To 48) As Double, S4(0 To 48) As Double, S5(0 To 48) As Double,
			S6(0 To 48) As Double, S7(0 To 48) As Double, S8(0 To 48) As Double, S9(0 To 48) As Double

		Dim dimsym As Integer
		Dim maxangle_filtre As Single

		' The spin box is in degrees and is converted to radians before comparison, so 5 gives
		' about 0.0873.
		maxangle_filtre = NUD_maxanglefiltre.Value * Math.PI / 180
		Call debut_PGB("Applying Filtre", 0, 0)
		For i As Integer = 1 To lo_EBSD.NbpixX - 2
			Call active_PGB(i, lo_EBSD.NbpixX, 0, 0)
			For j As Integer = 1 To lo_EBSD.NbpixY - 2
				If lo_EBSD.Phase(i, j) <> 0 Then
					' numdeso starts at -1, so after n accepted neighbours it equals n-1, the last
					' filled index of g and EulerArrayAsc.
					numdeso = -1

					' Phase is counted from 1 and LesMatSyms from 0, so phase 1 uses
					' LesMatSyms(0). Every neighbour is compared using the centre pixel's
					' symmetry, whatever the neighbour's own phase.
					dimsym = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows.Count
					For k As Integer = 0 To dimsym - 1
						S1(k) = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows(k).Item(0)
						S2(k) = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows(k).Item(1)
						S3(k) = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows(k).Item(2)
						S4(k) = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows(k).Item(3)
						S5(k) = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows(k).Item(4)
						S6(k) = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows(k).Item(5)
						S7(k) = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows(k).Item(6)
						S8(k) = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows(k).Item(7)
						S9(k) = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows(k).Item(8)
					Next
					Euler = EULER1D(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j))

					' The four diagonal neighbours are tried first, then the four side neighbours.
					' A neighbour with Phase 0 or below is skipped and leaves no gap, so slot
					' numbers depend on which neighbours are indexed.
					If lo_EBSD.Phase(i - 1, j - 1) > 0 Then
						Euler2 = EULER1D(lo_EBSD.Phi1(i - 1, j - 1), lo_EBSD.Phi0(i - 1, j - 1), lo_EBSD.Phi2(i - 1, j - 1))
						numdeso = numdeso + 1
						g(numdeso) = DesoFromMatandAXes2(Euler, Euler2, S1, S2, S3, S4, S5, S6, S7, S8, S9, dimsym, False).deso
						EulerArrayAsc(numdeso).fi1 = lo_EBSD.Phi1(i - 1, j - 1)
						EulerArrayAsc(numdeso).fi = lo_EBSD.Phi0(i - 1, j - 1)
						EulerArrayAsc(numdeso).fi2 = lo_EBSD.Phi2(i - 1, j - 1)
					End If

					If lo_EBSD.Phase(i + 1, j - 1) > 0 Then
						Euler2 = EULER1D(lo_EBSD.Phi1(i + 1, j - 1), lo_EBSD.Phi0(i + 1, j - 1), lo_EBSD.Phi2(i + 1, j - 1))
						numdeso = numdeso + 1
						g(numdeso) = DesoFromMatandAXes2(Euler, Euler2, S1, S2, S3, S4, S5, S6, S7, S8, S9, dimsym, False).deso
						EulerArrayAsc(numdeso).fi1 = lo_EBSD.Phi1(i + 1, j - 1)
						EulerArrayAsc(numdeso).fi = lo_EBSD.Phi0(i + 1, j - 1)
						EulerArrayAsc(numdeso).fi2 = lo_EBSD.Phi2(i + 1, j - 1)
					End If

					If lo_EBSD.Phase(i - 1, j + 1) > 0 Then
						Euler2 = EULER1D(lo_EBSD.Phi1(i - 1, j + 1), lo_EBSD.Phi0(i - 1, j + 1), lo_EBSD.Phi2(i - 1, j + 1))
						numdeso = numdeso + 1
						g(numdeso) = DesoFromMatandAXes2(Euler, Euler2, S1, S2, S3, S4, S5, S6, S7, S8, S9, dimsym, False).deso
						EulerArrayAsc(numdeso).fi1 = lo_EBSD.Phi1(i - 1, j + 1)
						EulerArrayAsc(numdeso).fi = lo_EBSD.Phi0(i - 1, j + 1)
						EulerArrayAsc(numdeso).fi2 = lo_EBSD.Phi2(i - 1, j + 1)
					End If

					If lo_EBSD.Phase(i + 1, j + 1) > 0 Then
						Euler2 = EULER1D(lo_EBSD.Phi1(i + 1, j + 1), lo_EBSD.Phi0(i + 1, j + 1), lo_EBSD.Phi2(i + 1, j + 1))
						numdeso = numdeso + 1
						g(numdeso) = DesoFromMatandAXes2(Euler, Euler2, S1, S2, S3, S4, S5, S6, S7, S8, S9, dimsym, False).deso
						EulerArrayAsc(numdeso).fi1 = lo_EBSD.Phi1(i + 1, j + 1)
						EulerArrayAsc(numdeso).fi = lo_EBSD.Phi0(i + 1, j + 1)
						EulerArrayAsc(numdeso).fi2 = lo_EBSD.Phi2(i + 1, j + 1)
					End If



					If lo_EBSD.Phase(i, j - 1) > 0 Then
						Euler2 = EULER1D(lo_EBSD.Phi1(i, j - 1), lo_EBSD.Phi0(i, j - 1), lo_EBSD.Phi2(i, j - 1))
						numdeso = numdeso + 1
						g(numdeso) = DesoFromMatandAXes2(Euler, Euler2, S1, S2, S3, S4, S5, S6, S7, S8, S9, dimsym, False).deso
						EulerArrayAsc(numdeso).fi1 = lo_EBSD.Phi1(i, j - 1)
						EulerArrayAsc(numdeso).fi = lo_EBSD.Phi0(i, j - 1)
						EulerArrayAsc(numdeso).fi2 = lo_EBSD.Phi2(i, j - 1)
					End If

					If lo_EBSD.Phase(i, j + 1) > 0 Then
						Euler2 = EULER1D(lo_EBSD.Phi1(i, j + 1), lo_EBSD.Phi0(i, j + 1), lo_EBSD.Phi2(i, j + 1))
						numdeso = numdeso + 1
						g(numdeso) = DesoFromMatandAXes2(Euler, Euler2, S1, S2, S3, S4, S5, S6, S7, S8, S9, dimsym, False).deso
						EulerArrayAsc(numdeso).fi1 = lo_EBSD.Phi1(i, j + 1)
						EulerArrayAsc(numdeso).fi = lo_EBSD.Phi0(i, j + 1)
						EulerArrayAsc(numdeso).fi2 = lo_EBSD.Phi2(i, j + 1)
					End If

					If lo_EBSD.Phase(i - 1, j) > 0 Then
						Euler2 = EULER1D(lo_EBSD.Phi1(i - 1, j), lo_EBSD.Phi0(i - 1, j), lo_EBSD.Phi2(i - 1, j))
						numdeso = numdeso + 1
						g(numdeso) = DesoFromMatandAXes2(Euler, Euler2, S1, S2, S3, S4, S5, S6, S7, S8, S9, dimsym, False).deso
						EulerArrayAsc(numdeso).fi1 = lo_EBSD.Phi1(i - 1, j)
						EulerArrayAsc(numdeso).fi = lo_EBSD.Phi0(i - 1, j)
						EulerArrayAsc(numdeso).fi2 = lo_EBSD.Phi2(i - 1, j)
					End If

					If lo_EBSD.Phase(i + 1, j) > 0 Then
						Euler2 = EULER1D(lo_EBSD.Phi1(i + 1, j), lo_EBSD.Phi0(i + 1, j), lo_EBSD.Phi2(i + 1, j))
						numdeso = numdeso + 1
						g(numdeso) = DesoFromMatandAXes2(Euler, Euler2, S1, S2, S3, S4, S5, S6, S7, S8, S9, dimsym, False).deso
						EulerArrayAsc(numdeso).fi1 = lo_EBSD.Phi1(i + 1, j)
						EulerArrayAsc(numdeso).fi = lo_EBSD.Phi0(i + 1, j)
						EulerArrayAsc(numdeso).fi2 = lo_EBSD.Phi2(i + 1, j)
					End If

					' Only values above zero can be picked, which keeps a zero misorientation out
					' of both searches. If none qualifies, numdesomin and numdesomax stay 0 and
					' mindeso stays 1000.
					mindeso = 1000
					maxdeso = -1
					numdesomin = 0
					numdesomax = 0
					For k As Integer = 0 To numdeso
						If g(k) < mindeso And g(k) > 0 Then
							mindeso = g(k)
							numdesomin = k
						End If
					Next

					For k As Integer = 0 To numdeso
						If g(k) > maxdeso And g(k) > 0 Then
							maxdeso = g(k)
							numdesomax = k
						End If
					Next


					' numdeso > 0 requires at least two indexed neighbours; a pixel with fewer
					' keeps its angles. High copies the closest neighbour when it lies under the
					' threshold. Low, below, copies the farthest neighbour only when even it lies
					' under the threshold. The three option checks run independently, in this
					' order.
					If RB_High_filtre.Checked = True And numdeso > 0 And mindeso < maxangle_filtre Then
						lo_EBSD.Phi1(i, j) = EulerArrayAsc(numdesomin).fi1
						lo_EBSD.Phi0(i, j) = EulerArrayAsc(numdesomin).fi
						lo_EBSD.Phi2(i, j) = EulerArrayAsc(numdesomin).fi2

					End If

					If RB_Low_Filtre.Checked = True And numdeso > 0 And maxdeso < maxangle_filtre Then
						lo_EBSD.Phi1(i, j) = EulerArrayAsc(numdesomax).fi1
						lo_EBSD.Phi0(i, j) = EulerArrayAsc(numdesomax).fi
						lo_EBSD.Phi2(i, j) = EulerArrayAsc(numdesomax).fi2

					End If

					If RB_Median_flitre.Checked Then

						' l maps sorted positions back to slots of EulerArrayAsc. Array.Sort
						' permutes it in step with g.
						Dim l(7) As Integer
						For k = 0 To 7
							l(k) = k
						Next

						' Only slots 0 to numdeso of g are sorted. l(numdeso \ 2) is then the
						' middle of the stored neighbours.
						Array.Sort(Of Single, Integer)(g, l, 0, numdeso + 1)
						' Worked example: with 8 neighbours numdeso is 7 and 7 \ 2 = 3, the fourth
						' smallest. With 5 neighbours the index is 2, the exact middle. The test
						' uses mindeso, which was found before the sort.
						If numdeso > 0 And mindeso < maxangle_filtre Then
							lo_EBSD.Phi1(i, j) = EulerArrayAsc(l(numdeso \ 2)).fi1
							lo_EBSD.Phi0(i, j) = EulerArrayAsc(l(numdeso \ 2)).fi
							lo_EBSD.Phi2(i, j) = EulerArrayAsc(l(numdeso \ 2)).fi2

						End If

					End If
				End If
			Next
		Next
		Call fin_PGB()
	End Sub

	''' <summary>
	''' Runs a four-block Kuwahara-style pass. The pixel takes the averaged orientation of whichever
	''' 3x3 corner block has the lowest mean misorientation to it.
	''' </summary>
	Private Sub kuwahara_filtre2()

		Dim euler1(8), euler2(8), euler3(8) As Single
		Dim deso(8) As Single
		Dim numvoisx As Integer
		Dim numvoisy As Integer
		Dim g(3) As Single
		Dim ng(3) As Integer
		Dim min As Single
		Dim minposi As Integer

		' Accepted quaternions of each block, filled from index 0 up to ng. The arrays are reused
		' for every pixel without clearing, so slots above ng still hold data from earlier pixels.
		Dim Quat1(35), Quat2(35), Quat3(35), Quat4(35) As Weldetec

		Dim S1(0 To 48) As Double, S2(0 To 48) As Double, S3(0 To 48) As Double, S4(0 To 48) As Double, S5(0 To 48) As Double,
			S6(0 To 48) As Double, S7(0 To 48) As Double, S8(0 To 48) As Double, S9(0 To 48) As Double

		Dim dimsym As Integer
		Dim maxangle_filtre As Single

		maxangle_filtre = NUD_maxanglefiltre.Value * Math.PI / 180

		Call debut_PGB("Applying Filtre", 0, 0)

		' Setting Phase to 0 on a two-pixel frame keeps the main loop off it and keeps those cells
		' out of every block. This change to lo_EBSD.Phase remains after the filter ends.
		For j As Integer = 0 To 1
			For k As Integer = 0 To lo_EBSD.NbpixY - 1
				lo_EBSD.Phase(j, k) = 0
			Next
		Next
		For k As Integer = 0 To 1
			For j As Integer = 0 To lo_EBSD.NbpixX - 1
				lo_EBSD.Phase(j, k) = 0
			Next
		Next

		For j As Integer = lo_EBSD.NbpixX - 2 To lo_EBSD.NbpixX - 1
			For k As Integer = 0 To lo_EBSD.NbpixY - 1
				lo_EBSD.Phase(j, k) = 0
			Next
		Next
		For k As Integer = lo_EBSD.NbpixY - 2 To lo_EBSD.NbpixY - 1
			For j As Integer = 0 To lo_EBSD.NbpixX - 1
				lo_EBSD.Phase(j, k) = 0
			Next
		Next

		' Starting two pixels in keeps block offsets from -2 to +2 inside the grid.
		For i As Integer = 2 To lo_EBSD.NbpixX - 3
			Call active_PGB(i, lo_EBSD.NbpixX, 0, 0)
			' Lets the form handle pending messages once per column during the long pass.
			Application.DoEvents()
			For j As Integer = 2 To lo_EBSD.NbpixY - 3

				min = 10000
				minposi = 0
				If lo_EBSD.Phase(i, j) <> 0 Then

					dimsym = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows.Count
					For k As Integer = 0 To dimsym - 1
						S1(k) = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows(k).Item(0)
						S2(k) = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows(k).Item(1)
						S3(k) = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows(k).Item(2)
						S4(k) = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows(k).Item(3)
						S5(k) = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows(k).Item(4)
						S6(k) = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows(k).Item(5)
						S7(k) = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows(k).Item(6)
						S8(k) = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows(k).Item(7)
						S9(k) = lo_EBSD.LesMatSyms(lo_EBSD.Phase(i, j) - 1).Rows(k).Item(8)
					Next

					euler1 = EULER1D(lo_EBSD.Phi1(i, j), lo_EBSD.Phi0(i, j), lo_EBSD.Phi2(i, j))
					' g(n) sums the accepted misorientations of block n. ng(n) starts at -1 and
					' ends at one less than the number accepted.
					g(0) = 0
					ng(0) = -1
					' m runs 0 to 8, so all nine cells of the block are read. In this first
					' block the ninth cell (column 2, row 2) is the pixel itself.
					For m As Integer = 0 To 9 - 1
						' m Mod 3 gives the column and Int(m / 3) the row. For example, m = 5
						' gives column 2, row 1, which is cell (i, j-1) in this block.
						numvoisx = Int(m Mod 3)
						numvoisy = Int(m / 3)

						If lo_EBSD.Phase(numvoisx + i - 2, numvoisy + j - 2) <> 0 Then
							euler2 = EULER1D(lo_EBSD.Phi1(numvoisx + i - 2, numvoisy + j - 2), lo_EBSD.Phi0(numvoisx + i - 2, numvoisy + j - 2), lo_EBSD.Phi2(numvoisx + i - 2, numvoisy + j - 2))
							deso(m) = DesoFromMatandAXes2(euler1, euler2, S1, S2, S3, S4, S5, S6, S7, S8, S9, dimsym, False).deso
							' Only cells under the threshold join the block. Cells with Phase 0
							' were already skipped above.
							If deso(m) < maxangle_filtre Then
								ng(0) = ng(0) + 1
								g(0) = g(0) + deso(m)
								Quat1(ng(0)) = EulToQuat(lo_EBSD.Phi1(numvoisx + i - 2, numvoisy + j - 2), lo_EBSD.Phi0(numvoisx + i - 2, numvoisy + j - 2), lo_EBSD.Phi2(numvoisx + i - 2, numvoisy + j - 2))
							End If
						End If
					Next
					' The score is the sum divided by ng(0). Worked example: accepted values 0,
					' 0.02 and 0.04 give ng(0) = 2 and min = 0.06 / 2 = 0.03. With fewer than two
					' accepted cells, min becomes 1000, so any later qualifying block wins.
					If ng(0) > 0 Then
						min = g(0) / ng(0)
						minposi = 1
					Else
						min = 1000
					End If

					g(1) = 0
					ng(1) = -1
					For m As Integer = 0 To 9 - 1
						numvoisx = Int(m Mod 3)
						numvoisy = Int(m / 3)

						' Block 2 shifts the window two columns right, so x runs i..i+2 and y runs
						' j-2..j.
						If lo_EBSD.Phase(numvoisx + i - 2 + 2, numvoisy + j - 2) <> 0 Then
							euler2 = EULER1D(lo_EBSD.Phi1(numvoisx + i - 2 + 2, numvoisy + j - 2), lo_EBSD.Phi0(numvoisx + i - 2 + 2, numvoisy + j - 2), lo_EBSD.Phi2(numvoisx + i - 2 + 2, numvoisy + j - 2))
							deso(m) = DesoFromMatandAXes2(euler1, euler2, S1, S2, S3, S4, S5, S6, S7, S8, S9, dimsym, False).deso
							If deso(m) < maxangle_filtre Then
								ng(1) = ng(1) + 1
								g(1) = g(1) + deso(m)
								Quat2(ng(1)) = EulToQuat(lo_EBSD.Phi1(numvoisx + i - 2 + 2, numvoisy + j - 2), lo_EBSD.Phi0(numvoisx + i - 2 + 2, numvoisy + j - 2), lo_EBSD.Phi2(numvoisx + i - 2 + 2, numvoisy + j - 2))
							End If
						End If
					Next
					' The ng check runs before the division, so a block with fewer than two
					' members is never compared and min and minposi keep the earlier block.
					If ng(1) > 0 AndAlso min > g(1) / ng(1) Then
						If ng(1) > 0 Then
							min = g(1) / ng(1)
							minposi = 2
						Else
							min = 1000
						End If
					End If

					g(2) = 0
					ng(2) = -1
					For m As Integer = 0 To 9 - 1
						numvoisx = Int(m Mod 3)
						numvoisy = Int(m / 3)

						' Block 3 shifts the window two rows down, so x runs i-2..i and y runs
						' j..j+2.
						If lo_EBSD.Phase(numvoisx + i - 2, numvoisy + j - 2 + 2) <> 0 Then
							euler2 = EULER1D(lo_EBSD.Phi1(numvoisx + i - 2, numvoisy + j - 2 + 2), lo_EBSD.Phi0(numvoisx + i - 2, numvoisy + j - 2 + 2), lo_EBSD.Phi2(numvoisx + i - 2, numvoisy + j - 2 + 2))
							deso(m) = DesoFromMatandAXes2(euler1, euler2, S1, S2, S3, S4, S5, S6, S7, S8, S9, dimsym, False).deso
							If deso(m) < maxangle_filtre Then
								ng(2) = ng(2) + 1
								g(2) = g(2) + deso(m)
								Quat3(ng(2)) = EulToQuat(lo_EBSD.Phi1(numvoisx + i - 2, numvoisy + j - 2 + 2), lo_EBSD.Phi0(numvoisx + i - 2, numvoisy + j - 2 + 2), lo_EBSD.Phi2(numvoisx + i - 2, numvoisy + j - 2 + 2))
							End If
						End If
					Next
					' The strict comparison means a tie keeps the block found earlier.
					If ng(2) > 0 AndAlso min > g(2) / ng(2) Then
						If ng(2) > 0 Then
							min = g(2) / ng(2)
							minposi = 3
						Else
							min = 1000
						End If
					End If

					g(3) = 0
					ng(3) = -1
					For m As Integer = 0 To 9 - 1
						numvoisx = Int(m Mod 3)
						numvoisy = Int(m / 3)

						' Block 4 covers x i..i+2 and y j..j+2. All four blocks share only the
						' pixel itself, while side-by-side blocks share a line of three cells.
						If lo_EBSD.Phase(numvoisx + i - 2 + 2, numvoisy + j - 2 + 2) <> 0 Then
							euler2 = EULER1D(lo_EBSD.Phi1(numvoisx + i - 2 + 2, numvoisy + j - 2 + 2), lo_EBSD.Phi0(numvoisx + i - 2 + 2, numvoisy + j - 2 + 2), lo_EBSD.Phi2(numvoisx + i - 2 + 2, numvoisy + j - 2 + 2))
							deso(m) = DesoFromMatandAXes2(euler1, euler2, S1, S2, S3, S4, S5, S6, S7, S8, S9, dimsym, False).deso
							If deso(m) < maxangle_filtre Then
								ng(3) = ng(3) + 1
								g(3) = g(3) + deso(m)
								Quat4(ng(3)) = EulToQuat(lo_EBSD.Phi1(numvoisx + i - 2 + 2, numvoisy + j - 2 + 2), lo_EBSD.Phi0(numvoisx + i - 2 + 2, numvoisy + j - 2 + 2), lo_EBSD.Phi2(numvoisx + i - 2 + 2, numvoisy + j - 2 + 2))
							End If
						End If
					Next
					If ng(3) > 0 AndAlso min > g(3) / ng(3) Then
						If ng(3) > 0 Then
							min = g(3) / ng(3)
							minposi = 4
						Else
							min = 1000
						End If
					End If

					Dim Angle As TripletEuler

					' minposi stays 0 when no block had two accepted cells, and the pixel then
					' keeps its angles. moyenneorientation is passed the block's last filled index
					' ng(n), not its count, together with the pixel's phase.
					If minposi > 0 Then
						Select Case minposi
							Case 1
								Angle = moyenneorientation(Quat1, ng(0), lo_EBSD.Phase(i, j))
							Case 2
								Angle = moyenneorientation(Quat2, ng(1), lo_EBSD.Phase(i, j))
							Case 3
								Angle = moyenneorientation(Quat3, ng(2), lo_EBSD.Phase(i, j))
							Case 4
								Angle = moyenneorientation(Quat4, ng(3), lo_EBSD.Phase(i, j))
						End Select

						lo_EBSD.Phi1(i, j) = Angle.fi1
						lo_EBSD.Phi0(i, j) = Angle.fi
						lo_EBSD.Phi2(i, j) = Angle.fi2
					End If
				End If
			Next
		Next

		Call fin_PGB()

	End Sub

End Class
