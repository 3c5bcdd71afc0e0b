' Turns an image into a filtered map of sums along pixel lines. correction_fond subtracts the
' background BdF_1D, stretches the result to 0–255 and blacks out the corners. seuillage_kiku
' zeroes dark pixels. radon sums the corrected pattern kiku_corr over precomputed pixel lists into
' a theta-by-rho map, and radon_filtre convolves that map with a 9×9 kernel. Every array is flat
' and row-major and lives in module-level state (NB_Theta, Nb_Rho, Largeur, Hauteur and the map
' arrays), so radon must run before radon_filtre. Two binary routines save and reload data behind
' a five-value header.
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports System.Windows.Interop
Imports Accord.MachineLearning
Imports Accord.Math.Optimization
Imports System.Math
Imports Accord.Math
Imports System.Windows
Imports System.Drawing
Imports System.Windows.Forms
Partial Public Module Indexation_Module


    ''' <summary>
    ''' Returns a new array and leaves image_brut untouched. The input must have
    ''' Acquisition_settings_Resolution_X × Acquisition_settings_Resolution_Y pixels stored row by
    ''' row with x varying fastest, and BdF_1D must be at least that long.
    ''' </summary>
    Function correction_fond(ByVal image_brut() As Double) As Array

        Dim i, k As Integer
        Dim j As Long
        Dim y, x As Single
        Dim image_corr() As Double
        Dim Pmax, Pmin, d1 As Double
        k = image_brut.Length
        ReDim image_corr(k - 1)
        For i = 0 To k - 1
            ' Subtracts the stored background image pixel by pixel at the same flat index.
            image_corr(i) = image_brut(i) - BdF_1D(i)
        Next i
        Pmin = image_corr.AsParallel().Min()
        Pmax = image_corr.AsParallel().Max()
        ' Maps the corrected range linearly onto 0–255. For example, with Pmin = -20 and Pmax =
        ' 80, d1 = 2.55, so a pixel of 30 becomes (30 + 20) × 2.55 = 127.5.
        d1 = 255 / (Pmax - Pmin)
        For i = 0 To k - 1
            image_corr(i) = (image_corr(i) - Pmin) * d1
        Next i
        ' j starts at -1 so that the first increment gives index 0, matching the row-major order
        ' used above.
        j = -1
        For y = 0 To param_scan.Acquisition_settings_Resolution_Y - 1
            For x = 0 To param_scan.Acquisition_settings_Resolution_X - 1
                j = j + 1
                ' Zeroes every pixel outside the ellipse with semi-axes X/2 and Y/2 centred on the
                ' image. For a 100×100 image the limit is 100·100/4 = 2500 = 50², so the corner
                ' pixel (0,0), at squared distance 5000, is cleared and the centre is kept.
                If (y - param_scan.Acquisition_settings_Resolution_Y / 2) ^ 2 + (x - param_scan.Acquisition_settings_Resolution_X / 2) ^ 2 > param_scan.Acquisition_settings_Resolution_Y * param_scan.Acquisition_settings_Resolution_X / 4 Then image_corr(j) = 0
            Next x
        Next y
        correction_fond = image_corr

    End Function
    ''' <summary>
    ''' Hard threshold over the first Largeur × Hauteur pixels. Values below 128 become 0 and all
    ''' others are copied unchanged, so 127 → 0 and 128 → 128. Any pixels beyond that count stay 0
    ''' in the returned array.
    ''' </summary>
    Function seuillage_kiku(ByVal image_brut() As Double) As Array

        Dim i, k As Integer
        Dim image_corr() As Double
        ReDim image_corr(image_brut.Length - 1)

        Dim s As Long = -1
        s = -1
        For i = 0 To Hauteur - 1
            For k = 0 To Largeur - 1
                s = s + 1
                If image_brut(s) < 128 Then
                    image_corr(s) = 0
                Else
                    image_corr(s) = image_brut(s)
                End If
            Next k
        Next i
        seuillage_kiku = image_corr
    End Function

    ''' <summary>
    ''' Saves kiku_corr as Single values after a header of NB_Theta, Nb_Rho, Largeur, Hauteur and a
    ''' fixed marker of 1. Lecture_Radon_binaire reads those same five header fields back in this
    ''' order.
    ''' </summary>
    Sub Ecrit_Kikuchi_binaire(ByVal Nom_Fich As String)
        Dim i As Integer
        Dim image(Largeur * Hauteur - 1) As Single
        Dim indice As Integer = 1
        For i = 0 To Largeur * Hauteur - 1
            image(i) = kiku_corr(i)
        Next i
        Try
            ' VB file number 33 is fixed, so this routine and anything else using number 33 must
            ' not have a file open at the same time. If the open fails, nothing is written.
            FileOpen(33, mypath & "\" & Nom_Fich, OpenMode.Binary)
        Catch ex As Exception
            MsgBox(" Erreur creation fichier 'TORVATRO_Radon.bin'")
            Exit Sub
        End Try
        ' The order of these FilePut calls is the file format; changing it breaks every reader of
        ' the file.
        FilePut(33, NB_Theta)
        FilePut(33, Nb_Rho)
        FilePut(33, Largeur)
        FilePut(33, Hauteur)
        FilePut(33, indice)
        FilePut(33, image)
        FileClose(33)
    End Sub
    ''' <summary>
    ''' Reloads a map written with the five-value header and fills Hough_trans_2D indexed (theta,
    ''' rho).
    ''' </summary>
    Sub Lecture_Radon_binaire(ByVal Nom_Fich As String)

        Dim i, j, k As Integer
        Dim image() As Single
        Try
            FileOpen(34, mypath & "\" & Nom_Fich, OpenMode.Binary)
        Catch ex As Exception
            MsgBox(" Erreur lecture fichier 'TORVATRO_Radon.bin'")
            Exit Sub
        End Try
        ' Reading straight into the module variables replaces the current sizes, so any arrays
        ' sized from the old values no longer match after this call.
        FileGet(34, NB_Theta)
        FileGet(34, Nb_Rho)
        FileGet(34, Largeur)
        FileGet(34, Hauteur)
        ' k only consumes the fifth header field so the stream position is correct; its value is
        ' discarded when k becomes the loop counter below.
        FileGet(34, k)
        ReDim Hough_trans_2D(NB_Theta - 1, Nb_Rho - 1)
        ' The body length comes from the theta and rho counts just read, NB_Theta × Nb_Rho Single
        ' values.
        ReDim image(NB_Theta * Nb_Rho - 1)
        FileGet(34, image)
        FileClose(34)
        k = -1
        ' Unpacks theta-major: flat index k = j·Nb_Rho + i.
        For j = 0 To NB_Theta - 1
            For i = 0 To Nb_Rho - 1
                k = k + 1
                Hough_trans_2D(j, i) = image(k)
            Next i
        Next j
    End Sub

    ''' <summary>
    ''' Builds the map by summing kiku_corr over the pixel list stored for each (theta, rho) cell,
    ''' at flat index k = j·Nb_Rho + i.
    ''' </summary>
    Sub radon()
        Dim i, j, k As Integer
        ' ReDim clears both arrays, so each call restarts the sums from zero instead of adding to
        ' a previous result.
        ReDim Hough_trans_1D(Nb_Rho * NB_Theta - 1)
        ReDim Hough_trans_2D(NB_Theta - 1, Nb_Rho - 1)
        k = -1
        For j = 0 To NB_Theta - 1
            For i = 0 To Nb_Rho - 1
                k = k + 1
                ' The upper bound is inclusive, so NB_Indices_Hough_1D(k) holds the last valid
                ' column of Indices_Hough_1D rather than a count.
                For l = 0 To NB_Indices_Hough_1D(k)
                    Hough_trans_1D(k) = Hough_trans_1D(k) + kiku_corr(Indices_Hough_1D(k, l))
                Next l
                ' Hough_trans_2D takes the raw sums here, before the row patches below, which only
                ' change Hough_trans_1D.
                Hough_trans_2D(j, i) = Hough_trans_1D(k)
            Next i
        Next j
        ' Replaces selected theta rows of Hough_trans_1D with copies or averages of neighbouring
        ' rows. With NB_Theta = 181 the patched rows are 0, 45, 90, 136 and 180, because Int(45.5)
        ' = 45, Int(90.5) = 90 and Int(136.5) = 136.
        k = -1
        For j = 0 To NB_Theta - 1
            For i = 0 To Nb_Rho - 1
                k = k + 1
                ' Row 0 copies row 1. This is done in place, and row 1 is not yet changed at this
                ' point.
                If j = 0 Then Hough_trans_1D(k) = Hough_trans_1D((j + 1) * Nb_Rho + i)
                If j = Int((NB_Theta - 1) / 4 + 0.5) Then Hough_trans_1D(k) = (Hough_trans_1D((j + 1) * Nb_Rho + i) + Hough_trans_1D((j - 1) * Nb_Rho + i)) / 2
                If j = Int((NB_Theta - 1) / 2 + 0.5) Then Hough_trans_1D(k) = (Hough_trans_1D((j + 1) * Nb_Rho + i) + Hough_trans_1D((j - 1) * Nb_Rho + i)) / 2
                If j = Int((NB_Theta - 1) * 3 / 4 + 0.5 + 1) Then Hough_trans_1D(k) = (Hough_trans_1D((j + 1) * Nb_Rho + i) + Hough_trans_1D((j - 1) * Nb_Rho + i)) / 2
                ' The last row copies the row before it. When Nb_Theta is 181, that row was last
                ' patched at 136, so it still holds its raw value here.
                If j = NB_Theta - 1 Then Hough_trans_1D(k) = Hough_trans_1D((j - 1) * Nb_Rho + i)
            Next i
        Next j
    End Sub

    ''' <summary>
    ''' Fills the 81 weights of a 9×9 kernel row by row, with index = (theta offset + 4)·9 + (rho
    ''' offset + 4). The kernel is symmetric in both directions. Its rows sum to -7, 3, 3, 4, -6, 4,
    ''' 3, 3, -7, a total of 0, so a constant map gives a zero response. Positive weights form a
    ''' band about three samples wide in rho with negative flanks.
    ''' </summary>
    Sub init_filtre_radon()
        Filtre_BF_81(0) = -10
        Filtre_BF_81(1) = -1
        Filtre_BF_81(2) = 3
        Filtre_BF_81(3) = 3
        Filtre_BF_81(4) = 3
        Filtre_BF_81(5) = 3
        Filtre_BF_81(6) = 3
        Filtre_BF_81(7) = -1
        Filtre_BF_81(8) = -10
        Filtre_BF_81(9) = -15
        Filtre_BF_81(10) = -6
        Filtre_BF_81(11) = 6
        Filtre_BF_81(12) = 11
        Filtre_BF_81(13) = 11
        Filtre_BF_81(14) = 11
        Filtre_BF_81(15) = 6
        Filtre_BF_81(16) = -6
        Filtre_BF_81(17) = -15
        Filtre_BF_81(18) = -22
        Filtre_BF_81(19) = -13
        Filtre_BF_81(20) = 4
        Filtre_BF_81(21) = 19
        Filtre_BF_81(22) = 27
        Filtre_BF_81(23) = 19
        Filtre_BF_81(24) = 4
        Filtre_BF_81(25) = -13
        Filtre_BF_81(26) = -22
        Filtre_BF_81(27) = -22
        Filtre_BF_81(28) = -22
        Filtre_BF_81(29) = -3
        Filtre_BF_81(30) = 28
        Filtre_BF_81(31) = 42
        Filtre_BF_81(32) = 28
        Filtre_BF_81(33) = -3
        Filtre_BF_81(34) = -22
        Filtre_BF_81(35) = -22
        Filtre_BF_81(36) = -22
        Filtre_BF_81(37) = -22
        Filtre_BF_81(38) = -22
        Filtre_BF_81(39) = 42
        Filtre_BF_81(40) = 42
        Filtre_BF_81(41) = 42
        Filtre_BF_81(42) = -22
        Filtre_BF_81(43) = -22
        Filtre_BF_81(44) = -22
        Filtre_BF_81(45) = -22
        Filtre_BF_81(46) = -22
        Filtre_BF_81(47) = -3
        Filtre_BF_81(48) = 28
        Filtre_BF_81(49) = 42
        Filtre_BF_81(50) = 28
        Filtre_BF_81(51) = -3
        Filtre_BF_81(52) = -22
        Filtre_BF_81(53) = -22
        Filtre_BF_81(54) = -22
        Filtre_BF_81(55) = -13
        Filtre_BF_81(56) = 4
        Filtre_BF_81(57) = 19
        Filtre_BF_81(58) = 27
        Filtre_BF_81(59) = 19
        Filtre_BF_81(60) = 4
        Filtre_BF_81(61) = -13
        Filtre_BF_81(62) = -22
        Filtre_BF_81(63) = -15
        Filtre_BF_81(64) = -6
        Filtre_BF_81(65) = 6
        Filtre_BF_81(66) = 11
        Filtre_BF_81(67) = 11
        Filtre_BF_81(68) = 11
        Filtre_BF_81(69) = 6
        Filtre_BF_81(70) = -6
        Filtre_BF_81(71) = -15
        Filtre_BF_81(72) = -10
        Filtre_BF_81(73) = -1
        Filtre_BF_81(74) = 3
        Filtre_BF_81(75) = 3
        Filtre_BF_81(76) = 3
        Filtre_BF_81(77) = 3
        Filtre_BF_81(78) = 3
        Filtre_BF_81(79) = -1
        Filtre_BF_81(80) = -10
    End Sub
    ''' <summary>
    ''' Needs Hough_trans_1D from radon. It convolves it with the kernel, shifts the result to a
    ''' minimum of 0, and stores it in the filtered arrays and back into Hough_trans_1D.
    ''' </summary>
    Sub radon_filtre()
        Dim i, m, k As Integer
        Dim p As Double
        init_filtre_radon()
        ' ReDim zeroes both filtered arrays, so the four-sample border that the convolution skips
        ' stays 0 until the shift below.
        ReDim Hough_trans_filtre_2D(NB_Theta - 1, Nb_Rho - 1)
        ReDim Hough_trans_filtre_1D(NB_Theta * Nb_Rho - 1)
        ' The loop runs exactly once.
        For k = 1 To 1
            Dim pmin As Double
            ' Only cells with four neighbours on every side are filtered, so every index m ±
            ' 4·Nb_Rho ± 4 stays inside the array.
            For j = 0 + 4 To NB_Theta - 1 - 4
                For i = 0 + 4 To Nb_Rho - 1 - 4
                    m = i + j * Nb_Rho
                    ' p starts from the freshly cleared entry, which is 0.
                    p = Hough_trans_filtre_1D(m)
                    ' Each group of nine lines covers one theta offset from -4 to +4, reading rho
                    ' offsets -4 to +4. Because the kernel is symmetric, this correlation gives
                    ' the same result as a convolution.
                    p = p + Hough_trans_1D(m - 4 * Nb_Rho - 4) * Filtre_BF_81(0)
                    p = p + Hough_trans_1D(m - 4 * Nb_Rho - 3) * Filtre_BF_81(1)
                    p = p + Hough_trans_1D(m - 4 * Nb_Rho - 2) * Filtre_BF_81(2)
                    p = p + Hough_trans_1D(m - 4 * Nb_Rho - 1) * Filtre_BF_81(3)
                    p = p + Hough_trans_1D(m - 4 * Nb_Rho - 0) * Filtre_BF_81(4)
                    p = p + Hough_trans_1D(m - 4 * Nb_Rho + 1) * Filtre_BF_81(5)
                    p = p + Hough_trans_1D(m - 4 * Nb_Rho + 2) * Filtre_BF_81(6)
                    p = p + Hough_trans_1D(m - 4 * Nb_Rho + 3) * Filtre_BF_81(7)
                    p = p + Hough_trans_1D(m - 4 * Nb_Rho + 4) * Filtre_BF_81(8)

                    p = p + Hough_trans_1D(m - 3 * Nb_Rho - 4) * Filtre_BF_81(9)
                    p = p + Hough_trans_1D(m - 3 * Nb_Rho - 3) * Filtre_BF_81(10)
                    p = p + Hough_trans_1D(m - 3 * Nb_Rho - 2) * Filtre_BF_81(11)
                    p = p + Hough_trans_1D(m - 3 * Nb_Rho - 1) * Filtre_BF_81(12)
                    p = p + Hough_trans_1D(m - 3 * Nb_Rho - 0) * Filtre_BF_81(13)
                    p = p + Hough_trans_1D(m - 3 * Nb_Rho + 1) * Filtre_BF_81(14)
                    p = p + Hough_trans_1D(m - 3 * Nb_Rho + 2) * Filtre_BF_81(15)
                    p = p + Hough_trans_1D(m - 3 * Nb_Rho + 3) * Filtre_BF_81(16)
                    p = p + Hough_trans_1D(m - 3 * Nb_Rho + 4) * Filtre_BF_81(17)

                    p = p + Hough_trans_1D(m - 2 * Nb_Rho - 4) * Filtre_BF_81(18)
                    p = p + Hough_trans_1D(m - 2 * Nb_Rho - 3) * Filtre_BF_81(19)
                    p = p + Hough_trans_1D(m - 2 * Nb_Rho - 2) * Filtre_BF_81(20)
                    p = p + Hough_trans_1D(m - 2 * Nb_Rho - 1) * Filtre_BF_81(21)
                    p = p + Hough_trans_1D(m - 2 * Nb_Rho - 0) * Filtre_BF_81(22)
                    p = p + Hough_trans_1D(m - 2 * Nb_Rho + 1) * Filtre_BF_81(23)
                    p = p + Hough_trans_1D(m - 2 * Nb_Rho + 2) * Filtre_BF_81(24)
                    p = p + Hough_trans_1D(m - 2 * Nb_Rho + 3) * Filtre_BF_81(25)
                    p = p + Hough_trans_1D(m - 2 * Nb_Rho + 4) * Filtre_BF_81(26)

                    p = p + Hough_trans_1D(m - 1 * Nb_Rho - 4) * Filtre_BF_81(27)
                    p = p + Hough_trans_1D(m - 1 * Nb_Rho - 3) * Filtre_BF_81(28)
                    p = p + Hough_trans_1D(m - 1 * Nb_Rho - 2) * Filtre_BF_81(29)
                    p = p + Hough_trans_1D(m - 1 * Nb_Rho - 1) * Filtre_BF_81(30)
                    p = p + Hough_trans_1D(m - 1 * Nb_Rho - 0) * Filtre_BF_81(31)
                    p = p + Hough_trans_1D(m - 1 * Nb_Rho + 1) * Filtre_BF_81(32)
                    p = p + Hough_trans_1D(m - 1 * Nb_Rho + 2) * Filtre_BF_81(33)
                    p = p + Hough_trans_1D(m - 1 * Nb_Rho + 3) * Filtre_BF_81(34)
                    p = p + Hough_trans_1D(m - 1 * Nb_Rho + 4) * Filtre_BF_81(35)

                    p = p + Hough_trans_1D(m - 0 * Nb_Rho - 4) * Filtre_BF_81(36)
                    p = p + Hough_trans_1D(m - 0 * Nb_Rho - 3) * Filtre_BF_81(37)
                    p = p + Hough_trans_1D(m - 0 * Nb_Rho - 2) * Filtre_BF_81(38)
                    p = p + Hough_trans_1D(m - 0 * Nb_Rho - 1) * Filtre_BF_81(39)
                    p = p + Hough_trans_1D(m - 0 * Nb_Rho - 0) * Filtre_BF_81(40)
                    p = p + Hough_trans_1D(m - 0 * Nb_Rho + 1) * Filtre_BF_81(41)
                    p = p + Hough_trans_1D(m - 0 * Nb_Rho + 2) * Filtre_BF_81(42)
                    p = p + Hough_trans_1D(m - 0 * Nb_Rho + 3) * Filtre_BF_81(43)
                    p = p + Hough_trans_1D(m - 0 * Nb_Rho + 4) * Filtre_BF_81(44)

                    p = p + Hough_trans_1D(m + 1 * Nb_Rho - 4) * Filtre_BF_81(45)
                    p = p + Hough_trans_1D(m + 1 * Nb_Rho - 3) * Filtre_BF_81(46)
                    p = p + Hough_trans_1D(m + 1 * Nb_Rho - 2) * Filtre_BF_81(47)
                    p = p + Hough_trans_1D(m + 1 * Nb_Rho - 1) * Filtre_BF_81(48)
                    p = p + Hough_trans_1D(m + 1 * Nb_Rho - 0) * Filtre_BF_81(49)
                    p = p + Hough_trans_1D(m + 1 * Nb_Rho + 1) * Filtre_BF_81(50)
                    p = p + Hough_trans_1D(m + 1 * Nb_Rho + 2) * Filtre_BF_81(51)
                    p = p + Hough_trans_1D(m + 1 * Nb_Rho + 3) * Filtre_BF_81(52)
                    p = p + Hough_trans_1D(m + 1 * Nb_Rho + 4) * Filtre_BF_81(53)

                    p = p + Hough_trans_1D(m + 2 * Nb_Rho - 4) * Filtre_BF_81(54)
                    p = p + Hough_trans_1D(m + 2 * Nb_Rho - 3) * Filtre_BF_81(55)
                    p = p + Hough_trans_1D(m + 2 * Nb_Rho - 2) * Filtre_BF_81(56)
                    p = p + Hough_trans_1D(m + 2 * Nb_Rho - 1) * Filtre_BF_81(57)
                    p = p + Hough_trans_1D(m + 2 * Nb_Rho - 0) * Filtre_BF_81(58)
                    p = p + Hough_trans_1D(m + 2 * Nb_Rho + 1) * Filtre_BF_81(59)
                    p = p + Hough_trans_1D(m + 2 * Nb_Rho + 2) * Filtre_BF_81(60)
                    p = p + Hough_trans_1D(m + 2 * Nb_Rho + 3) * Filtre_BF_81(61)
                    p = p + Hough_trans_1D(m + 2 * Nb_Rho + 4) * Filtre_BF_81(62)

                    p = p + Hough_trans_1D(m + 3 * Nb_Rho - 4) * Filtre_BF_81(63)
                    p = p + Hough_trans_1D(m + 3 * Nb_Rho - 3) * Filtre_BF_81(64)
                    p = p + Hough_trans_1D(m + 3 * Nb_Rho - 2) * Filtre_BF_81(65)
                    p = p + Hough_trans_1D(m + 3 * Nb_Rho - 1) * Filtre_BF_81(66)
                    p = p + Hough_trans_1D(m + 3 * Nb_Rho - 0) * Filtre_BF_81(67)
                    p = p + Hough_trans_1D(m + 3 * Nb_Rho + 1) * Filtre_BF_81(68)
                    p = p + Hough_trans_1D(m + 3 * Nb_Rho + 2) * Filtre_BF_81(69)
                    p = p + Hough_trans_1D(m + 3 * Nb_Rho + 3) * Filtre_BF_81(70)
                    p = p + Hough_trans_1D(m + 3 * Nb_Rho + 4) * Filtre_BF_81(71)

                    p = p + Hough_trans_1D(m + 4 * Nb_Rho - 4) * Filtre_BF_81(72)
                    p = p + Hough_trans_1D(m + 4 * Nb_Rho - 3) * Filtre_BF_81(73)
                    p = p + Hough_trans_1D(m + 4 * Nb_Rho - 2) * Filtre_BF_81(74)
                    p = p + Hough_trans_1D(m + 4 * Nb_Rho - 1) * Filtre_BF_81(75)
                    p = p + Hough_trans_1D(m + 4 * Nb_Rho - 0) * Filtre_BF_81(76)
                    p = p + Hough_trans_1D(m + 4 * Nb_Rho + 1) * Filtre_BF_81(77)
                    p = p + Hough_trans_1D(m + 4 * Nb_Rho + 2) * Filtre_BF_81(78)
                    p = p + Hough_trans_1D(m + 4 * Nb_Rho + 3) * Filtre_BF_81(79)
                    p = p + Hough_trans_1D(m + 4 * Nb_Rho + 4) * Filtre_BF_81(80)
                    Hough_trans_filtre_1D(m) = p
                Next i
            Next j
            ' The zero border takes part in the minimum, so pmin ≤ 0 and the shift only raises
            ' values. If the interior minimum is -50, pmin = -50, the border becomes 50 and the
            ' lowest cell becomes 0.
            pmin = Hough_trans_filtre_1D.AsParallel().Min()
            m = -1
            For j = 0 To NB_Theta - 1
                For i = 0 To Nb_Rho - 1
                    m = m + 1
                    Hough_trans_filtre_1D(m) = Hough_trans_filtre_1D(m) - pmin
                    Hough_trans_filtre_2D(j, i) = Hough_trans_filtre_1D(m)
                Next i
            Next j
            m = -1
            For j = 0 To NB_Theta - 1
                For i = 0 To Nb_Rho - 1
                    m = m + 1
                    ' Overwrites the raw sums, so code reading Hough_trans_1D afterwards sees
                    ' filtered data and a second call filters again. Hough_trans_2D still holds
                    ' the unpatched sums from radon.
                    Hough_trans_1D(m) = Hough_trans_filtre_1D(m)
                Next i
            Next j
        Next k
    End Sub


End Module
