' Two button handlers on the form run test computations. The first loads a bitmap into a float
' matrix and reduces it to the levels 0, 128 and 255. It then zeroes the EBSD orientation arrays
' and lowers the Euler angles on and next to every 0 or 128 pixel that touches a 255 pixel.
' Finally it writes the whole map through Distrib.write_torvatro_subset. The second builds 21
' fixed two-column points and clusters them with Accord's KMeans, taking the cluster count from
' NumericUpDown1.
Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class triangle_standart
    Inherits System.Windows.Forms.Form

    Private Structure lepoint
        Public lacouleur As Color
        Public lerect As RectangleF
        Public lasize As Single
        Public leflag As Boolean
    End Structure

    'Detecting boundaries for alpha particles
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' The matrix is indexed (x, y), and the loops below assume it spans at least 1200 by 700
        ' entries.
        Dim lamatrice As Single(,) = Public_Functions.readbitmap2(mypath & "\TORVATRO_microstructure.bmp")
        ' Quantises to three levels: below 128 becomes 0, exactly 128 stays, anything else becomes
        ' 255, so 100 gives 0 and 200 gives 255; the second test runs after the first, so a value
        ' just set to 0 is not pushed to 255.
        For i = 0 To 1199
            For j = 0 To 699
                If (lamatrice(i, j) < 128) Then lamatrice(i, j) = 0
                If (lamatrice(i, j) > 0 And lamatrice(i, j) <> 128) Then lamatrice(i, j) = 255
            Next
        Next
        ' Clears all three Euler angles and sets phase 1 over the same 1200 by 700 region, so the
        ' boundary pass starts from zero angles; lo_EBSD's arrays must be at least this large.
        For i = 0 To 1199
            For j = 0 To 699
                lo_EBSD.Phi1(i, j) = 0.0
                lo_EBSD.Phi0(i, j) = 0.0
                lo_EBSD.Phi2(i, j) = 0.0
                lo_EBSD.Phase(i, j) = 1
            Next
        Next
        For i = 0 To 1199
            For j = 0 To 699
                ' Only 0 and 128 pixels are candidates; each neighbour test that finds a 255
                ' neighbour overwrites this pixel's angles, so with several 255 neighbours the
                ' last matching test in the order +x, -x, +y, -y decides.
                If (lamatrice(i, j) = 128 Or lamatrice(i, j) = 0) Then
                    ' The bound i <= 1197 keeps i+2 within 0..1199. The pixel gets the neighbour's
                    ' angles minus one degree (π/180 rad), then the neighbour gets the pixel two
                    ' steps away minus half a degree. From zero angles, the pixel becomes -0.01745
                    ' rad and the neighbour -0.00873 rad, unless the two-away pixel was already
                    ' changed earlier in the scan.
                    If (i <= 1197 AndAlso lamatrice(i + 1, j) = 255) Then
                        lo_EBSD.Phi1(i, j) = lo_EBSD.Phi1(i + 1, j) - Math.PI / 180.0
                        lo_EBSD.Phi0(i, j) = lo_EBSD.Phi0(i + 1, j) - Math.PI / 180.0
                        lo_EBSD.Phi2(i, j) = lo_EBSD.Phi2(i + 1, j) - Math.PI / 180.0
                        lo_EBSD.Phi1(i + 1, j) = lo_EBSD.Phi1(i + 2, j) - 0.5 * Math.PI / 180.0
                        lo_EBSD.Phi0(i + 1, j) = lo_EBSD.Phi0(i + 2, j) - 0.5 * Math.PI / 180.0
                        lo_EBSD.Phi2(i + 1, j) = lo_EBSD.Phi2(i + 2, j) - 0.5 * Math.PI / 180.0
                    End If
                    ' Mirror of the +x case; i >= 2 keeps i-2 non-negative, so a candidate at i =
                    ' 1 is never updated from its left neighbour.
                    If (i >= 2 AndAlso lamatrice(i - 1, j) = 255) Then
                        lo_EBSD.Phi1(i, j) = lo_EBSD.Phi1(i - 1, j) - Math.PI / 180.0
                        lo_EBSD.Phi0(i, j) = lo_EBSD.Phi0(i - 1, j) - Math.PI / 180.0
                        lo_EBSD.Phi2(i, j) = lo_EBSD.Phi2(i - 1, j) - Math.PI / 180.0
                        lo_EBSD.Phi1(i - 1, j) = lo_EBSD.Phi1(i - 2, j) - 0.5 * Math.PI / 180.0
                        lo_EBSD.Phi0(i - 1, j) = lo_EBSD.Phi0(i - 2, j) - 0.5 * Math.PI / 180.0
                        lo_EBSD.Phi2(i - 1, j) = lo_EBSD.Phi2(i - 2, j) - 0.5 * Math.PI / 180.0
                    End If
                    ' Same step along y; j <= 697 keeps j+2 within 0..699.
                    If (j <= 697 AndAlso lamatrice(i, j + 1) = 255) Then
                        lo_EBSD.Phi1(i, j) = lo_EBSD.Phi1(i, j + 1) - Math.PI / 180.0
                        lo_EBSD.Phi0(i, j) = lo_EBSD.Phi0(i, j + 1) - Math.PI / 180.0
                        lo_EBSD.Phi2(i, j) = lo_EBSD.Phi2(i, j + 1) - Math.PI / 180.0
                        lo_EBSD.Phi1(i, j + 1) = lo_EBSD.Phi1(i, j + 2) - 0.5 * Math.PI / 180.0
                        lo_EBSD.Phi0(i, j + 1) = lo_EBSD.Phi0(i, j + 2) - 0.5 * Math.PI / 180.0
                        lo_EBSD.Phi2(i, j + 1) = lo_EBSD.Phi2(i, j + 2) - 0.5 * Math.PI / 180.0
                    End If
                    ' j >= 2 keeps j-2 non-negative; as the last test, this branch wins whenever
                    ' several neighbours are 255.
                    If (j >= 2 AndAlso lamatrice(i, j - 1) = 255) Then
                        lo_EBSD.Phi1(i, j) = lo_EBSD.Phi1(i, j - 1) - Math.PI / 180.0
                        lo_EBSD.Phi0(i, j) = lo_EBSD.Phi0(i, j - 1) - Math.PI / 180.0
                        lo_EBSD.Phi2(i, j) = lo_EBSD.Phi2(i, j - 1) - Math.PI / 180.0
                        lo_EBSD.Phi1(i, j - 1) = lo_EBSD.Phi1(i, j - 2) - 0.5 * Math.PI / 180.0
                        lo_EBSD.Phi0(i, j - 1) = lo_EBSD.Phi0(i, j - 2) - 0.5 * Math.PI / 180.0
                        lo_EBSD.Phi2(i, j - 1) = lo_EBSD.Phi2(i, j - 2) - 0.5 * Math.PI / 180.0
                    End If
                End If
            Next
        Next
        ' Every pixel gets flag 1, and the range passed below spans 0 to NbpixX and 0 to NbpixY,
        ' so the whole map goes to the writer with one uniform flag value.
        Dim myflag As Integer(,) = New Integer(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1) {}
        For i = 0 To lo_EBSD.NbpixX - 1
            For j = 0 To lo_EBSD.NbpixY - 1
                myflag(i, j) = 1
            Next
        Next
        Dim lename As String = DirName_TORVATRO & "\" & FileSansExt & "_TORVATRO.ebsd.torvatro"
        Distrib.write_torvatro_subset(myflag, 0, lo_EBSD.NbpixX, 0, lo_EBSD.NbpixY, lename, lo_EBSD.KIKU_flag, True, True, "")
    End Sub


    'Faire du KMeans
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim N As Integer = 21
        Dim i As Integer
        N = 21
        Dim input As Double()()
        ' ReDim Preserve on the still-empty jagged array only allocates N row slots; each row is
        ' sized to two columns inside the loop.
        ReDim Preserve input(N - 1)
        For i = 0 To N - 1
            ReDim Preserve input(i)(0 To 1) 'La MATRICE c'EST ICI !
            ' First-column values form three groups of differing density. Points 0 to 7 run from
            ' 1.25 to 2.13 at about 0.125 spacing. Points 8 to 14 run from 3.63 to 12.63 at 1.5
            ' spacing. Points 15 to 20 run from 12.73 to 13.23 at 0.1 spacing.
            If (i = 0) Then
                input(0)(0) = 1.25
            End If
            If (i = 1) Then
                input(1)(0) = 1.38
            End If
            If (i = 2) Then
                input(2)(0) = 1.5
            End If

            If (i = 3) Then
                input(3)(0) = 1.63
            End If
            If (i = 4) Then
                input(4)(0) = 1.75
            End If
            If (i = 5) Then
                input(5)(0) = 1.88
            End If
            If (i = 6) Then
                input(6)(0) = 2.0
            End If
            If (i = 7) Then
                input(7)(0) = 2.13
            End If
            If (i = 8) Then
                input(8)(0) = 3.63
            End If

            If (i = 9) Then
                input(9)(0) = 5.13
            End If
            If (i = 10) Then
                input(10)(0) = 6.63
            End If
            If (i = 11) Then
                input(11)(0) = 8.13
            End If
            If (i = 12) Then
                input(12)(0) = 9.63
            End If
            If (i = 13) Then
                input(13)(0) = 11.13
            End If
            If (i = 14) Then
                input(14)(0) = 12.63
            End If
            If (i = 15) Then
                input(15)(0) = 12.73
            End If
            If (i = 16) Then
                input(16)(0) = 12.83
            End If
            If (i = 17) Then
                input(17)(0) = 12.93
            End If
            If (i = 18) Then
                input(18)(0) = 13.03
            End If
            If (i = 19) Then
                input(19)(0) = 13.13
            End If
            If (i = 20) Then
                input(20)(0) = 13.23
            End If


            ' The second column is zero for every point, so the distances, and thus the clusters,
            ' depend only on the first column.
            If (i = 0) Then
                input(0)(1) = 0.0
            End If
            If (i = 1) Then
                input(1)(1) = 0.0
            End If
            If (i = 2) Then
                input(2)(1) = 0.0
            End If

            If (i = 3) Then
                input(3)(1) = 0.0
            End If
            If (i = 4) Then
                input(4)(1) = 0.0
            End If
            If (i = 5) Then
                input(5)(1) = 0.0
            End If
            If (i = 6) Then
                input(6)(1) = 0.0
            End If
            If (i = 7) Then
                input(7)(1) = 0.0
            End If
            If (i = 8) Then
                input(8)(1) = 0.0
            End If

            If (i = 9) Then
                input(9)(1) = 0.0
            End If
            If (i = 10) Then
                input(10)(1) = 0.0
            End If
            If (i = 11) Then
                input(11)(1) = 0.0
            End If
            If (i = 12) Then
                input(12)(1) = 0.0
            End If
            If (i = 13) Then
                input(13)(1) = 0.0
            End If
            If (i = 14) Then
                input(14)(1) = 0.0
            End If
            If (i = 15) Then
                input(15)(1) = 0.0
            End If
            If (i = 16) Then
                input(16)(1) = 0.0
            End If
            If (i = 17) Then
                input(17)(1) = 0.0
            End If
            If (i = 18) Then
                input(18)(1) = 0.0
            End If
            If (i = 19) Then
                input(19)(1) = 0.0
            End If
            If (i = 20) Then
                input(20)(1) = 0.0
            End If
        Next

        ' The cluster count is read from NumericUpDown1 and converted to Integer; Learn then fits
        ' the centroids to the 21 points.
        Dim kmeans As Accord.MachineLearning.KMeans = New Accord.MachineLearning.KMeans(Convert.ToInt32(NumericUpDown1.Value))
        Dim kmm As Accord.MachineLearning.KMeansClusterCollection = kmeans.Learn(input)
        ' Decide returns one cluster index per input row, in the same order as input.
        Dim labels = kmm.Decide(input)
    End Sub


End Class
