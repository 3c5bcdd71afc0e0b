' Builds image-like maps from the stored diffraction patterns of a scan, redraws the orientation
' map when a display option changes, and handles aborting the progress bar. FSD visits every scan
' point that lo_EBSD.KIKU_coormap marks as positive and has integre_FSD sum three bands of each
' pattern into the shared Intens_Integree_FSD array. It then stretches those sums into colour and
' grey images. Bruit_de_Fond averages a sample of the same patterns into BdF_1D. Each long loop is
' wrapped in debut_PGB_indexation, active_PGB_indexation and fin_PGB_indexation, and the abort
' buttons call fin_PGB_indexation directly after raising the shared abort flag.
Partial Public Class Indexation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Times NbIter passes that fill a 1000 by 1000 Single array and shows the elapsed seconds,
    ''' followed by 500 divided by that time rounded to two decimals.
    ''' </summary>
    Public Sub btntestdll()
        Dim NAXIS1 As Integer = 3
        Dim NAXIS2 As Integer = 2
        Dim NAXISa1 As Integer = 4
        Dim NAXISa2 As Integer = 5
        Dim MAp(NAXIS1 * NAXIS2 - 1) As Integer
        Dim MAp2(NAXISa1 * NAXISa2 - 1) As Integer
        Dim TOD(NAXIS1 * NAXIS2 - 1) As Single
        Dim toDS(NAXISa1 * NAXISa2 - 1) As Single
        Dim i As Integer, j As Integer
        Dim NbIter As Integer = 1000
        NAXIS1 = 1000
        NAXIS2 = 1000

        ' NAXIS1 and NAXIS2 were reassigned just above, so this array is 1000 by 1000 and not 3 by
        ' 2.
        Dim big_map(NAXIS1 - 1, NAXIS2 - 1) As Single

        ' LE CHRONO EST AUSSI HAUT QUE POSSIBLE 	XXXXXXXXXXXXXXXXXXXX	START											XXXXXXXXXXXXXXXXXXXX	START	
        Dim chrono_prise_image As Stopwatch = New Stopwatch
        chrono_prise_image.Start()

        For k = 0 To NbIter - 1 Step 1
            For i = 0 To NAXIS1 - 1 'width
                For j = 0 To NAXIS2 - 1 'height
                    big_map(i, j) = k
                Next ' row
            Next ' col
        Next ' NbIter

        chrono_prise_image.Stop()
        Label_temps.Text = chrono_prise_image.Elapsed.TotalSeconds & " secondes - " & Math.Round(500 / chrono_prise_image.Elapsed.TotalSeconds, 2).ToString

    End Sub

    Private Sub Btn_advanced_Click(sender As Object, e As EventArgs) Handles btn_advanced.Click


    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button that loses the check as well as the one that gains it,
    ''' so the redraw is done only when this button is checked. The Refresh comes first and repaints
    ''' the picture box before the points are drawn again.
    ''' </summary>
    Private Sub RB_IPF_Z_CheckedChanged(sender As Object, e As EventArgs) Handles RB_IPF_Z.CheckedChanged
        PB_Carto.Refresh()
        If RB_IPF_Z.Checked Then
            ' The upper bounds are exclusive here: points run from min to max - 1 on each axis.
            For Y = NUD_Y_min.Value To NUD_Y_max.Value - 1
                For X = NUD_X_min.Value To NUD_X_max.Value - 1
                    Trace_Carto(X, Y, Les_resultats.phase(X, Y), Les_resultats.Phi1(X, Y), Les_resultats.Phi0(X, Y), Les_resultats.Phi2(X, Y), Les_resultats)
                Next
            Next
        End If
    End Sub

    Private Sub RB_IPF_Y_CheckedChanged(sender As Object, e As EventArgs) Handles RB_IPF_Y.CheckedChanged
        PB_Carto.Refresh()
        If RB_IPF_Y.Checked Then
            For Y = NUD_Y_min.Value To NUD_Y_max.Value - 1
                For X = NUD_X_min.Value To NUD_X_max.Value - 1
                    Trace_Carto(X, Y, Les_resultats.phase(X, Y), Les_resultats.Phi1(X, Y), Les_resultats.Phi0(X, Y), Les_resultats.Phi2(X, Y), Les_resultats)
                Next
            Next
        End If
    End Sub

    Private Sub RB_IPF_X_CheckedChanged(sender As Object, e As EventArgs) Handles RB_IPF_X.CheckedChanged
        PB_Carto.Refresh()
        If RB_IPF_X.Checked Then
            For Y = NUD_Y_min.Value To NUD_Y_max.Value - 1
                For X = NUD_X_min.Value To NUD_X_max.Value - 1
                    Trace_Carto(X, Y, Les_resultats.phase(X, Y), Les_resultats.Phi1(X, Y), Les_resultats.Phi0(X, Y), Les_resultats.Phi2(X, Y), Les_resultats)
                Next
            Next
        End If
    End Sub


    Private Sub Form_Unload(Cancel As Integer)

    End Sub

    Private Sub Btn_abort_Click(sender As Object, e As EventArgs) Handles btn_abort.Click
        ' The flag is raised before the progress bar is closed so that a running loop that tests
        ' abort can stop.
        abort = True
        fin_PGB_indexation()
    End Sub

    Private Sub Btn_abort2_Click(sender As Object, e As EventArgs) Handles btn_abort2.Click
        abort = True
        fin_PGB_indexation()
    End Sub


    ''' <summary>
    ''' Builds a virtual forward-scatter image. The three band sums of each pattern become three
    ''' colour channels, each stretched around its own mean and spread.
    ''' </summary>
    Private Sub FSD(lefichier As String)

        ' The last dimension holds the three column bands filled by integre_FSD. ReDim clears the
        ' array, so points skipped below keep 0 in all bands.
        ReDim Intens_Integree_FSD(param_scan.area_NbpixX - 1, param_scan.area_NbpixY - 1, 2)
        Dim Valeur_point As Integer

        Dim Lecture_Pattern(Largeur - 1, Hauteur - 1) As Single

        Dim Color_Array(,) As Color
        Dim Color_Array_NB(,) As Color

        Dim Color_Array_R(,) As Single
        Dim Color_Array_G(,) As Single
        Dim Color_Array_B(,) As Single

        Dim Seuil_max As Single
        Dim Seuil_min As Single

        debut_PGB_indexation("Making Virtuel FSD")
        For Y_image = 0 To param_scan.area_NbpixY - 1
            active_PGB_indexation(Y_image, param_scan.area_NbpixY - 1)
            For X_image = 0 To param_scan.area_NbpixX - 1
                'on lit tous les patterns
                'Le fichier EBSD.loe nous dis quels sont les spots qui sont bon et on récupère seulement les bon
                Valeur_point = Y_image * param_scan.area_NbpixX + X_image
                ' Points are numbered row by row. With area_NbpixX = 200, the point X = 5, Y = 3
                ' is index 605. Only points whose KIKU_coormap entry is positive are read and
                ' integrated.
                If lo_EBSD.KIKU_coormap(Valeur_point) > 0 Then
                    ' The returned array replaces the one declared above, so that array's size
                    ' does not limit the pattern that is read.
                    Lecture_Pattern = Pattern___Sng2D_from_BinaryFile(Valeur_point)
                    integre_FSD(Lecture_Pattern, X_image, Y_image)
                End If
            Next
        Next

        ReDim Color_Array(param_scan.area_NbpixX - 1, param_scan.area_NbpixY - 1)
        ReDim Color_Array_NB(param_scan.area_NbpixX - 1, param_scan.area_NbpixY - 1)
        ReDim Color_Array_R(param_scan.area_NbpixX - 1, param_scan.area_NbpixY - 1)
        ReDim Color_Array_G(param_scan.area_NbpixX - 1, param_scan.area_NbpixY - 1)
        ReDim Color_Array_B(param_scan.area_NbpixX - 1, param_scan.area_NbpixY - 1)

        Seuil_max = 0
        Seuil_min = 10 ^ 26
        Dim X As Double

        Dim Moyenne_R As Double
        Dim Moyenne_G As Double
        Dim Moyenne_B As Double
        Dim Moyenne2_R As Double
        Dim Moyenne2_G As Double
        Dim Moyenne2_B As Double

        Dim Ecart_type_R As Single
        Dim Ecart_type_G As Single
        Dim Ecart_type_B As Single
        Dim surfaceimage As Single
        Dim color4 As Integer

        ' surfaceimage is the total number of scan points. It divides each band sum and then the
        ' accumulated totals, so the mean and spread are those of sum / point count.
        surfaceimage = param_scan.area_Nbpix

        Moyenne_R = 0.0
        Moyenne_G = 0.0
        Moyenne_B = 0.0
        Moyenne2_R = 0.0
        Moyenne2_G = 0.0
        Moyenne2_B = 0.0

        For X_image = 0 To param_scan.area_NbpixX - 1
            For Y_image = 0 To param_scan.area_NbpixY - 1
                ' Moyenne accumulates the plain values and Moyenne2 their squares, so one pass is
                ' enough to get both the mean and the spread.
                X = Intens_Integree_FSD(X_image, Y_image, 0) / surfaceimage
                Moyenne_R = Moyenne_R + X
                Moyenne2_R = Moyenne2_R + X * X
                X = Intens_Integree_FSD(X_image, Y_image, 1) / surfaceimage
                Moyenne_G = Moyenne_G + X
                Moyenne2_G = Moyenne2_G + X * X
                X = Intens_Integree_FSD(X_image, Y_image, 2) / surfaceimage
                Moyenne_B = Moyenne_B + X
                Moyenne2_B = Moyenne2_B + X * X
            Next
        Next
        Moyenne_R = Moyenne_R / surfaceimage
        Moyenne_G = Moyenne_G / surfaceimage
        Moyenne_B = Moyenne_B / surfaceimage
        ' Sample standard deviation from the running sums: sqrt((sum of x² - N·mean²) / (N - 1)).
        Ecart_type_R = Math.Sqrt((Moyenne2_R - surfaceimage * Moyenne_R * Moyenne_R) / (surfaceimage - 1))
        Ecart_type_G = Math.Sqrt((Moyenne2_G - surfaceimage * Moyenne_G * Moyenne_G) / (surfaceimage - 1))
        Ecart_type_B = Math.Sqrt((Moyenne2_B - surfaceimage * Moyenne_B * Moyenne_B) / (surfaceimage - 1))

        For X_image = 0 To param_scan.area_NbpixX - 1
            For Y_image = 0 To param_scan.area_NbpixY - 1
                Color_Array_R(X_image, Y_image) = Intens_Integree_FSD(X_image, Y_image, 0) / surfaceimage
                Color_Array_G(X_image, Y_image) = Intens_Integree_FSD(X_image, Y_image, 1) / surfaceimage
                Color_Array_B(X_image, Y_image) = Intens_Integree_FSD(X_image, Y_image, 2) / surfaceimage

                ' A point whose three bands are all zero stays 0 in every channel and so comes out
                ' black.
                If Color_Array_B(X_image, Y_image) <> 0 OrElse Color_Array_G(X_image, Y_image) <> 0 OrElse Color_Array_R(X_image, Y_image) <> 0 Then
                    'c'est le R
                    Seuil_max = Moyenne_R + 2 * Ecart_type_R
                    ' The display range is mean ± 2σ, mapped linearly to 0..255 and clamped. For
                    ' example, with mean 100 and σ 10 the range is 80..120. A value of 110 gives
                    ' (110 - 80) / 40 × 255 = 191.25, and a value of 130 clamps to 255.
                    Seuil_min = Moyenne_R - 2 * Ecart_type_R
                    ' When the spread is zero the band is left as sum / point count and is not
                    ' rescaled.
                    If Seuil_max - Seuil_min > 0 Then
                        Color_Array_R(X_image, Y_image) = Math.Min(Math.Max(((Color_Array_R(X_image, Y_image) - Seuil_min) / (Seuil_max - Seuil_min)) * 255, 0), 255)
                    End If

                    Seuil_max = Moyenne_G + 2 * Ecart_type_G
                    Seuil_min = Moyenne_G - 2 * Ecart_type_G
                    If Seuil_max - Seuil_min > 0 Then
                        Color_Array_G(X_image, Y_image) = Math.Min(Math.Max(((Color_Array_G(X_image, Y_image) - Seuil_min) / (Seuil_max - Seuil_min)) * 255, 0), 255)
                    End If

                    Seuil_max = Moyenne_B + 2 * Ecart_type_B
                    Seuil_min = Moyenne_B - 2 * Ecart_type_B
                    If Seuil_max - Seuil_min > 0 Then
                        Color_Array_B(X_image, Y_image) = Math.Min(Math.Max(((Color_Array_B(X_image, Y_image) - Seuil_min) / (Seuil_max - Seuil_min)) * 255, 0), 255)
                    End If
                End If

            Next
        Next

        For X_image = 0 To param_scan.area_NbpixX - 1
            For Y_image = 0 To param_scan.area_NbpixY - 1
                ' Color.FromArgb takes alpha, red, green, blue in that order, so band 2 goes to
                ' red, band 1 to green and band 0 to blue.
                Color_Array(X_image, Y_image) = Color.FromArgb(255, Color_Array_B(X_image, Y_image), Color_Array_G(X_image, Y_image), Color_Array_R(X_image, Y_image))
                ' The grey level is the mean of the three stretched channels, capped at 255.
                color4 = Math.Min((Color_Array_B(X_image, Y_image) + Color_Array_G(X_image, Y_image) + Color_Array_R(X_image, Y_image)) / 3, 255)
                Color_Array_NB(X_image, Y_image) = Color.FromArgb(255, color4, color4, color4)
            Next
        Next

        ' The colour map and the grey map are each passed a bitmap path built from DirName and
        ' FileSansExt, with suffixes _FSD and _FSD_BW.
        limageFSD = faitunemapcolor(Color_Array, 1, DirName & "\" & FileSansExt & "_FSD.bmp")
        limageFSD_NB = faitunemapcolor(Color_Array_NB, 1, DirName & "\" & FileSansExt & "_FSD_BW.bmp")

        fin_PGB_indexation()
    End Sub

    ''' <summary>
    ''' Averages a sample of the patterns pixel by pixel into BdF_1D. The sample is capped at about
    ''' 5000 visited points however large the scan is.
    ''' </summary>
    Public Sub Bruit_de_Fond(Nom_Fichier As String)

        Dim NbPoint_Acq As Integer
        Dim Lecture_Pattern(Largeur * Hauteur - 1) As Single
        Dim Rapport_valeur As Integer

        Dim Nbpix As Single

        ReDim BdF_1D(Largeur * Hauteur - 1)

        NbPoint_Acq = 0
        Rapport_valeur = 1

        If param_scan.area_Nbpix < 5000 Then
            Rapport_valeur = 1
        Else
            ' Integer division gives the step. For 12000 points the step is 2, so 6000 points are
            ' visited.
            Rapport_valeur = param_scan.area_Nbpix \ 5000
        End If


        debut_PGB_indexation("Making Background")
        For Nbpix = 0 To param_scan.area_Nbpix - 1 Step Rapport_valeur
            active_PGB_indexation(Nbpix, param_scan.area_Nbpix - 1)
            ' Only points with a positive KIKU_coormap entry are added, and NbPoint_Acq counts
            ' them so that the division below averages over the patterns actually read.
            If lo_EBSD.KIKU_coormap(Nbpix) > 0 Then
                NbPoint_Acq = NbPoint_Acq + 1
                Lecture_Pattern = Pattern___Sng1D_from_BinaryFile(Nbpix)

                For donnee_patttern = 0 To Largeur * Hauteur - 1
                    BdF_1D(donnee_patttern) = BdF_1D(donnee_patttern) + Lecture_Pattern(donnee_patttern)
                Next donnee_patttern

            End If
        Next Nbpix
        For donnee_patttern = 0 To Largeur * Hauteur - 1
            BdF_1D(donnee_patttern) = BdF_1D(donnee_patttern) / NbPoint_Acq
        Next donnee_patttern
        Dim ValDDP As Double = 0
        Dim i As Integer, j As Integer

        ' Scans the averaged background for its brightest pixel. It keeps the first one found when
        ' there are ties, because the test is a strict greater-than.
        For donnee_patttern = 0 To Largeur * Hauteur - 1
            If BdF_1D(donnee_patttern) > ValDDP Then
                ValDDP = BdF_1D(donnee_patttern)
                ' The index is row-major with row width Largeur. With Largeur = 640, index 1300
                ' gives row i = 2 and column j = 20.
                i = Int(donnee_patttern / Largeur)
                j = Int(donnee_patttern Mod Largeur)
            End If
        Next donnee_patttern
        fin_PGB_indexation()
    End Sub

    ''' <summary>
    ''' Splits the top third of the pattern into three equal column bands and stores each band's sum
    ''' in one of the three slots for this scan point. The first index of intens is the column and
    ''' the second is the row.
    ''' </summary>
    Private Sub integre_FSD(ByRef intens(,) As Single, X_image As Integer, Y_image As Integer)

        Dim i As Integer, j As Integer
        Dim Nbpix_L As Integer, Nbpix_C As Integer
        Dim Integrale_FSD(2) As Integer
        Dim Somme_FSD As Single
        Dim debut_ligne As Integer

        'IL VAUT MIEUX NON MAX
        debut_ligne = 0


        ' Assigning the division to an Integer rounds it, so Hauteur = 101 gives 34 rows. Int on
        ' the next line floors instead, so Largeur = 640 gives 213 columns per band, covering
        ' columns 0..638.
        Nbpix_L = Hauteur / 3
        Nbpix_C = Int(Largeur / 3)

        For j = 1 To 3

            Somme_FSD = 0
            ' debut_ligne is 0, so the summed rows are 0 to Nbpix_L - 1, which is the top band of
            ' the pattern.
            For i = 0 + debut_ligne To Nbpix_L - 1 + debut_ligne
                For k = (j - 1) * Nbpix_C To j * Nbpix_C - 1
                    Somme_FSD = Somme_FSD + intens(k, i)
                Next k
            Next i
            ' Band j is stored in slot j - 1, and this overwrites whatever that point held before.
            Intens_Integree_FSD(X_image, Y_image, j - 1) = Somme_FSD
        Next j
    End Sub


    Private Sub Nud_Num_Pattern_Calib_ValueChanged(sender As Object, e As EventArgs) Handles Nud_Num_Pattern_Calib.ValueChanged

    End Sub


End Class
