Imports System.IO
Imports Accord.Math
Imports Accord.MachineLearning

Public Class RAMA


    ''' <summary>
    ''' Only DeepClone reads or writes this field in the code here; the importers take a parameter
    ''' of the same name that hides it, so importing a file does not set it.
    ''' </summary>
    Public Nom_Fichier As String
    Public Comment As String
    ''' <summary>
    ''' Number of distinct X positions (the length of X_ram); NbpixY is the same for Y. The
    ''' importers set both from X_ram and Y_ram.
    ''' </summary>
    Public NbpixX As Integer
    Public NbpixY As Integer
    ''' <summary>
    ''' Number of spectra, that is the row count of y_profile_orig and y_profile; most loops over
    ''' pixels run from 0 to Nbpix - 1.
    ''' </summary>
    Public Nbpix As Integer
    ''' <summary>
    ''' Spacing between the first two distinct positions, taken as an absolute value; for a single
    ''' spectrum both steps are 0.
    ''' </summary>
    Public stepX As Single
    Public stepY As Single
    ''' <summary>
    ''' First and last entries of X_ram and Y_ram, so they are the extremes only when those arrays
    ''' come out in sorted order.
    ''' </summary>
    Public leminX As Single
    Public lemaxX As Single
    Public leminY As Single
    Public lemaxY As Single
    ''' <summary>
    ''' Only written and read when image_video_presente is 1; it is stored in the file as a string
    ''' of a given length.
    ''' </summary>
    Public image_video As Image
    Public image_video_presente As Integer = 0 'si =1 alors c'est que c'est dispo sini = 0, c'est que c'est pas preente
    Public x_position_Length As Integer
    Public y_position_Length As Integer
    Public x_profile_Length As Integer
    Public y_profile_orig_nbpointmap As Integer
    Public y_profile_orig_nbschift As Integer

    ''' <summary>
    ''' Positions of each spectrum, index-aligned with the rows of y_profile_orig: x_position(i) and
    ''' y_position(i) belong to row i.
    ''' </summary>
    Public x_position() As Single
    Public y_position() As Single
    ''' <summary>
    ''' Shift axis, Nb_schift values; it is the column axis of every profile array and the abscissa
    ''' used by the fit and the polynomial background.
    ''' </summary>
    Public x_profile() As Single 'premiere colonne du fichier
    ''' <summary>
    ''' Raw intensities indexed (pixel, shift). No normalisation or correction changes this array;
    ''' every normalisation rebuilds y_profile from it.
    ''' </summary>
    Public y_profile_orig(,) As Single   ' On va les concerver pour Si on change l'intégration 
    ''' <summary>
    ''' Normalised intensities with the same shape as y_profile_orig; the correction chain reads row
    ''' indice_profile_courant from here.
    ''' </summary>
    Public y_profile(,) As Single
    Public y_profile_Cor_tous(,) As Single 'contient toutes les corrections utilisées
    ''' <summary>
    ''' Sum over all shifts of each raw row in y_profile_orig, recomputed by every normalisation; a
    ''' sum of exactly 0 marks a pixel that the normalisations fill with 0.01.
    ''' </summary>
    Public y_profile_sum_int() As Single 'on somme le signal. Attention dans le cas de deux mots cela provient des données corrigées, pas du signal original
    ''' <summary>
    ''' Corrected spectrum of the current pixel, Nb_schift values; reallocated by each background
    ''' routine and then rewritten in place by the spike and smoothing steps.
    ''' </summary>
    Public y_profile_Cor() As Single   ' Signal corrigé.
    ''' <summary>
    ''' First and second derivatives of y_profile_Cor per shift unit; the routines divide the kernel
    ''' sum by Pas_Shift once or twice.
    ''' </summary>
    Public y_profile_Deriv() As Single   ' Signal première derivée.
    Public y_profile_Deriv2() As Single   ' Signal seconde derivée.
    ''' <summary>
    ''' Model profile and its shift axis over the fit window, both of length Fit_Indice_Sup -
    ''' Fit_Indice_Inf, filled by Calcul_Profile.
    ''' </summary>
    Public y_profile_Fit() As Single
    Public x_profile_Fit() As Single
    ''' <summary>
    ''' Mean normalised spectrum: for each shift, the sum of y_profile over all pixels divided by
    ''' Nbpix, zero-sum pixels included with their 0.01 values.
    ''' </summary>
    Public y_somme() As Single  ' moyenne
    ''' <summary>
    ''' Smallest and largest normalised values; most normalisations skip zero-sum pixels when
    ''' collecting them, and Normalisation_Max_Max fixes the maximum at 10000.
    ''' </summary>
    Public Le_min_min As Single
    Public Le_max_max As Single

    ''' <summary>
    ''' Count of spikes replaced by the last wavelet or k-means spike routine; those routines reset
    ''' it to 0 before counting.
    ''' </summary>
    Public Spikes_presents As Single
    ''' <summary>
    ''' Distinct positions. The text importer fills them with Accord's Matrix.Distinct and the
    ''' single-spectrum importer with Unique_Values; Readatex_Raman sizes them from NbpixX and
    ''' NbpixY.
    ''' </summary>
    Public X_ram() As Single
    Public Y_ram() As Single
    ''' <summary>
    ''' Row of y_profile that the background routines copy into y_profile_Cor; it must lie in 0 ..
    ''' Nbpix - 1.
    ''' </summary>
    Public indice_profile_courant As Integer
    ''' <summary>
    ''' Number of points on the shift axis, i.e. the column count of the profile arrays and the
    ''' length of x_profile.
    ''' </summary>
    Public Nb_schift As Integer 'pour la création du raman
    ''' <summary>
    ''' Mean spacing of the shift axis, (last shift - first shift) / Nb_schift; the derivative
    ''' routines divide by it to move from per-point to per-shift-unit slopes.
    ''' </summary>
    Public Pas_Shift As Single


    ''' <summary>
    ''' Number of peaks; every Fit_ array below is sized Fit_Nb_Peak and shares the peak index.
    ''' </summary>
    Public Fit_Nb_Peak As Integer   ' On va les concerver pour Si on change l'intégration 
    Public Fit_Pic_Courant As Integer   ' On va les concerver pour Si on change l'intégration 
    Public Fit_Color() As Color
    Public Fit_Rwp() As Single
    Public Fit_Rp() As Single
    Public Fit_Intens() As Single
    ''' <summary>
    ''' Peak centre on the shift axis; a peak whose value is 0 or less is left out of the model and
    ''' out of the fit update.
    ''' </summary>
    Public Fit_Wave_Num() As Single
    ''' <summary>
    ''' Full width of the window in which the fitter first varies the centre, i.e. ±half of this
    ''' around Fit_Wave_Num.
    ''' </summary>
    Public Fit_Wave_Num_Largeur() As Single
    ''' <summary>
    ''' Width parameter of the peak shape: at a distance of Fit_FWHM from the centre with
    ''' Fit_Fact_Form 1, the peak falls to half its height.
    ''' </summary>
    Public Fit_FWHM() As Single
    Public Fit_Fact_Form() As Single
    Public Fit_Delta_Intens() As Single
    Public Fit_Delta_Wave_Num() As Single
    Public Fit_Delta_FWHM() As Single
    Public Fit_Delta_Fact_Form() As Single
    ''' <summary>
    ''' Fit window as a half-open range of shift indices, Fit_Indice_Inf included and Fit_Indice_Sup
    ''' excluded.
    ''' </summary>
    Public Fit_Indice_Inf As Integer
    Public Fit_Indice_Sup As Integer


    ''' <summary>
    ''' Method code read by Normalisation_Profile; each *_param array holds the numeric settings of
    ''' the method named in the string before it.
    ''' </summary>
    Public Normalisation As String
    Public Normalisation_param() As Single
    ''' <summary>
    ''' Code read by Correction for the background step; Correction_Spike, Correction_Smooth and
    ''' Derive select the later steps in the same way.
    ''' </summary>
    Public Correction_Bkg As String
    Public Correction_Bkg_param() As Single
    Public Correction_Spike As String
    Public Correction_Spike_param() As Single
    Public Correction_Smooth As String
    Public Correction_Smooth_param() As Single
    Public Derive As String
    Public Derive_param() As Single


    ''' <summary>
    ''' Savitzky-Golay smoothing kernels named by polynomial order and width; the final element is
    ''' the divisor, equal to the sum of the weights, so a constant signal comes out unchanged (2_5:
    ''' -3+12+17+12-3 = 35).
    ''' </summary>
    Dim Kernel_Sav_Gol_2_5() As Single = New Single() {-3, 12, 17, 12, -3, 35}
    Dim Kernel_Sav_Gol_2_7() As Single = New Single() {-2, 3, 6, 7, 6, 3, -2, 21}
    Dim Kernel_Sav_Gol_2_9() As Single = New Single() {-21, 14, 39, 54, 59, 54, 39, 14, -21, 231}

    Dim Kernel_Sav_Gol_4_7() As Single = New Single() {5, -30, 75, 131, 75, -30, 5, 231}
    Dim Kernel_Sav_Gol_4_9() As Single = New Single() {15, -55, 30, 135, 179, 135, 30, -55, 15, 429}

    ''' <summary>
    ''' First-derivative kernels; the final element is the divisor. For 2_5 the weights -2..2 over
    ''' 10 give slope 1 for the samples 0,1,2,3,4 (-1+3+8 = 10).
    ''' </summary>
    Dim Kernel_Sav_Gol_Deriv_2_5() As Single = New Single() {-2, -1, 0, 1, 2, 10}
    Dim Kernel_Sav_Gol_Deriv_2_7() As Single = New Single() {-3, -2, -1, 0, 1, 2, 3, 28}
    Dim Kernel_Sav_Gol_Deriv_2_9() As Single = New Single() {-4, -3, -2, -1, 0, 1, 2, 3, 4, 60}

    Dim Kernel_Sav_Gol_Deriv_4_5() As Single = New Single() {1, -8, 0, 8, -1, 12}
    Dim Kernel_Sav_Gol_Deriv_4_7() As Single = New Single() {22, -67, -58, 0, 58, 67, -22, 252}
    Dim Kernel_Sav_Gol_Deriv_4_9() As Single = New Single() {86, -142, -193, -126, 0, 126, 193, 142, -86, 1188}

    ''' <summary>
    ''' Second-derivative kernels; the weights sum to 0, so a constant gives 0. For 2_5 the samples
    ''' 4,1,0,1,4 of k² give (8-1-1+8)/7 = 2.
    ''' </summary>
    Dim Kernel_Sav_Gol_Deriv2_2_5() As Single = New Single() {2, -1, -2, -1, 2, 7}
    Dim Kernel_Sav_Gol_Deriv2_2_7() As Single = New Single() {5, 0, -3, -4, -3, 0, 5, 42}
    Dim Kernel_Sav_Gol_Deriv2_2_9() As Single = New Single() {28, 7, -8, -17, -20, -17, -8, 7, 28, 462}

    Dim Kernel_Sav_Gol_Deriv2_4_5() As Single = New Single() {-3, 48, -90, 48, -3, 36}
    Dim Kernel_Sav_Gol_Deriv2_4_7() As Single = New Single() {-117, 603, -171, -630, -171, 603, -117, 1188}
    Dim Kernel_Sav_Gol_Deriv2_4_9() As Single = New Single() {-4158, 12243, 4983, -6963, -12210, -6963, 4983, 12243, -4158, 56628}


    '*****************************************************************************************************************************
    Sub Writeatex_Raman(ByVal lefile As String)
        ' Saves the map in the TORVATRO binary format. The file carries no field names, so the field
        ' order must match Readatex_Raman exactly.
        Dim I_F As Integer
        ' The write order below is the file layout: header text, comment, grid, positions, shift
        ' axis, raw intensities, distinct positions, optional image, fit flag, end markers.
        Dim Var_String As String
        I_F = FreeFile()
        ' Binary mode: the values are written in sequence without field names, so any change here
        ' needs the same change in Readatex_Raman.
        FileOpen(I_F, lefile, OpenMode.Binary)
        Var_String = "ATEXFILE"
        FilePut(I_F, Var_String)
        'Debut du raman
        Var_String = "CODE_TORVATRO_DEB RAMA"
        FilePut(I_F, Var_String)
        ' A Nothing comment compares equal to an empty string in Visual Basic, so both get the
        ' default text.
        If Comment = vbNullString Then Comment = "Comment: "
        FilePutObject(I_F, Comment)
        FilePutObject(I_F, NbpixX)
        FilePutObject(I_F, NbpixY)
        FilePutObject(I_F, stepX)
        FilePutObject(I_F, stepY)
        FilePutObject(I_F, leminX)
        FilePutObject(I_F, lemaxX)
        FilePutObject(I_F, leminY)
        FilePutObject(I_F, lemaxY)

        ' Each array is preceded by its length so the reader can size the array before reading
        ' into it; the arrays must not be Nothing at this point.
        FilePutObject(I_F, Nbpix)
        FilePutObject(I_F, x_position.Length)
        FilePutObject(I_F, x_position)
        FilePutObject(I_F, y_position.Length)
        FilePutObject(I_F, y_position)

        FilePutObject(I_F, Nb_schift)
        FilePutObject(I_F, x_profile.Length)
        FilePutObject(I_F, x_profile)

        ' Both dimensions go first, (pixels, shifts), so the reader can size the 2-D array.
        FilePutObject(I_F, y_profile_orig.GetLength(0))
        FilePutObject(I_F, y_profile_orig.GetLength(1))
        FilePutObject(I_F, y_profile_orig)

        ' No lengths are written for these two arrays; the reader sizes them from NbpixX and
        ' NbpixY, so their lengths must equal those counts.
        FilePutObject(I_F, X_ram)
        FilePutObject(I_F, Y_ram)

        ' The flag decides whether a length-prefixed image string follows; the reader tests the
        ' same flag before reading it.
        FilePutObject(I_F, image_video_presente)
        If image_video_presente = 1 Then
            Dim result As String = ImageToString(image_video)
            Dim length As Integer = result.Length
            ' The string length goes first because the reader allocates a string of that length
            ' and FileGet reads exactly that many characters.
            FilePutObject(I_F, length)
            FilePut(I_F, result)
        End If

        '  Fit
        Dim Fit_Done As Boolean = False
        ' Always written as False, so the fit results and correction settings that Readatex_Raman
        ' reads after a True flag are not written by this routine.
        FilePutObject(I_F, Fit_Done)

        'Fin du RAMAN
        Var_String = "CODE_TORVATRO_FIN RAMA"
        ' Closing markers that the reading side is expected to check.
        FilePut(I_F, Var_String)
        Var_String = "ENDOFFILE_ATEXFILE"
        FilePut(I_F, Var_String)
        FileClose(I_F)
    End Sub

    '*****************************************************************************************************************************
    Sub Readatex_Raman(ByRef Num_Fich As Integer)
        ' Reads the body written by Writeatex_Raman from an open file. The caller has already read
        ' the file tag and the "CODE_TORVATRO_DEB RAMA" marker, so the first field is Comment.
        Dim i_temp As Integer
        ' The fields are read in the same order Writeatex_Raman writes them; each array is sized
        ' from the length that precedes it before being read into.
        Dim j_temp As Integer
        Dim Fit_Done As Boolean
        Dim Length_String As Integer
        FileGetObject(Num_Fich, Comment)
        FileGetObject(Num_Fich, NbpixX)
        FileGetObject(Num_Fich, NbpixY)
        FileGetObject(Num_Fich, stepX)
        FileGetObject(Num_Fich, stepY)
        FileGetObject(Num_Fich, leminX)
        FileGetObject(Num_Fich, lemaxX)
        FileGetObject(Num_Fich, leminY)
        FileGetObject(Num_Fich, lemaxY)

        FileGetObject(Num_Fich, Nbpix)
        ' The length stored before each position array sets its size.
        FileGetObject(Num_Fich, i_temp)
        ReDim x_position(i_temp - 1)
        FileGetObject(Num_Fich, x_position)
        FileGetObject(Num_Fich, i_temp)
        ReDim y_position(i_temp - 1)
        FileGetObject(Num_Fich, y_position)

        FileGetObject(Num_Fich, Nb_schift)
        FileGetObject(Num_Fich, i_temp)
        ' The stored length of x_profile takes precedence over the stored Nb_schift.
        If i_temp <> Nb_schift Then Nb_schift = i_temp
        ReDim x_profile(0 To Nb_schift - 1)
        FileGetObject(Num_Fich, x_profile)

        FileGetObject(Num_Fich, i_temp)
        FileGetObject(Num_Fich, j_temp)
        ReDim y_profile_orig(0 To i_temp - 1, 0 To j_temp - 1)
        FileGetObject(Num_Fich, y_profile_orig)
        ' Sized from the grid counts because the file holds no length for these arrays; NbpixY is
        ' at least 1 here so the array never ends up empty.
        ReDim X_ram(0 To NbpixX - 1)
        ReDim Y_ram(0 To Math.Max(NbpixY, 1) - 1)
        FileGetObject(Num_Fich, X_ram)
        FileGetObject(Num_Fich, Y_ram)
        ' Not stored in the file. Example: a 1000-point axis from 100 to 1099 gives (1099 - 100) /
        ' 1000 = 0.999.
        Pas_Shift = (x_profile(Nb_schift - 1) - x_profile(0)) / Nb_schift


        ' Integral normalisation is applied whatever Normalisation holds, since that code is not
        ' read from the file; the sums accumulate in Double.
        ReDim y_profile_sum_int(Nbpix - 1)
        For i_temp = 0 To Nbpix - 1
            Dim Somme As Double = y_profile_orig(i_temp, 0)
            For j_temp = 1 To Nb_schift - 1
                Somme += y_profile_orig(i_temp, j_temp)
            Next
            y_profile_sum_int(i_temp) = Somme
        Next
        Le_max_max = Single.MinValue
        Le_min_min = Single.MaxValue
        ReDim y_profile(0 To Nbpix - 1, 0 To Nb_schift - 1)
        For i_temp = 0 To Nbpix - 1
            For j_temp = 0 To Nb_schift - 1
                ' Zero-sum pixels become 0.01 everywhere and stay out of the range. Otherwise each
                ' row is scaled to sum to 10000: raw 1 and 3 give 2500 and 7500.
                If y_profile_sum_int(i_temp) = 0.0! Then
                    y_profile(i_temp, j_temp) = 0.01!
                Else
                    y_profile(i_temp, j_temp) = y_profile_orig(i_temp, j_temp) / y_profile_sum_int(i_temp) * 100 * 100
                    Le_max_max = Math.Max(Le_max_max, y_profile(i_temp, j_temp))
                    Le_min_min = Math.Min(Le_min_min, y_profile(i_temp, j_temp))
                End If

            Next
        Next
        ' Mean spectrum over all pixels, taken after normalisation.
        ReDim y_somme(Nb_schift - 1)
        Dim Somme2 As Double
        For j_temp = 0 To Nb_schift - 1
            Somme2 = 0.0
            For i_temp = 0 To Nbpix - 1
                Somme2 += y_profile(i_temp, j_temp)
            Next
            y_somme(j_temp) = Somme2 / Nbpix
        Next

        '       Avant il n'y avait que les résultats. Le profil est deja dans le fichier
        Try 'A partis d'ici, les paramètres du raman ont été sauvés. Pour contourner un bug recherche le 12 06 07

            ' Everything from here on is optional: if the file ends or a read fails, the Catch
            ' returns quietly and keeps what has been read.
            FileGetObject(Num_Fich, image_video_presente)
            If image_video_presente = 1 Then
                FileGetObject(Num_Fich, Length_String)
                ' Reading into a string of this many spaces makes FileGet read that many
                ' characters.
                Dim result2 As String = New String(" ", Length_String)
                FileGet(Num_Fich, result2)
                image_video = StringToImage(result2)
            End If

            FileGetObject(Num_Fich, Fit_Done)
            ' Without a stored fit the read ends here, leaving the fit and correction fields as
            ' they were.
            If Not Fit_Done Then Exit Sub

            ' Every fit array is sized to the stored peak count before reading; Fit_Color is sized
            ' but gets no stored values.
            FileGetObject(Num_Fich, Fit_Nb_Peak)
            ReDim Fit_Color(Fit_Nb_Peak - 1)
            ReDim Fit_Rwp(Fit_Nb_Peak - 1)
            ReDim Fit_Rp(Fit_Nb_Peak - 1)
            ReDim Fit_Intens(Fit_Nb_Peak - 1)
            ReDim Fit_Wave_Num(Fit_Nb_Peak - 1)
            ReDim Fit_Wave_Num_Largeur(Fit_Nb_Peak - 1)
            ReDim Fit_FWHM(Fit_Nb_Peak - 1)
            ReDim Fit_Fact_Form(Fit_Nb_Peak - 1)
            ReDim Fit_Delta_Intens(Fit_Nb_Peak - 1)
            ReDim Fit_Delta_Wave_Num(Fit_Nb_Peak - 1)
            ReDim Fit_Delta_FWHM(Fit_Nb_Peak - 1)
            ReDim Fit_Delta_Fact_Form(Fit_Nb_Peak - 1)
            FileGetObject(Num_Fich, Fit_Rwp)
            FileGetObject(Num_Fich, Fit_Rp)
            FileGetObject(Num_Fich, Fit_Intens)
            FileGetObject(Num_Fich, Fit_Wave_Num)
            FileGetObject(Num_Fich, Fit_Wave_Num_Largeur)
            FileGetObject(Num_Fich, Fit_FWHM)
            FileGetObject(Num_Fich, Fit_Fact_Form)
            FileGetObject(Num_Fich, Fit_Delta_Intens)
            FileGetObject(Num_Fich, Fit_Delta_Wave_Num)
            FileGetObject(Num_Fich, Fit_Delta_FWHM)
            FileGetObject(Num_Fich, Fit_Delta_Fact_Form)

            '***This parameters have been added in october 2022, Earlier New raman where created with the following correction paraetters de fault parameters were taken
            'If the old data are read, then comment line here 
            FileGetObject(Num_Fich, Correction_Bkg)
            FileGetObject(Num_Fich, i_temp)
            ReDim Correction_Bkg_param(0 To i_temp - 1)
            FileGetObject(Num_Fich, Correction_Bkg_param)

            FileGetObject(Num_Fich, Correction_Smooth)
            FileGetObject(Num_Fich, i_temp)
            ReDim Correction_Smooth_param(0 To i_temp)
            FileGetObject(Num_Fich, Correction_Smooth_param)

            FileGetObject(Num_Fich, Derive)
            FileGetObject(Num_Fich, i_temp)
            ReDim Derive_param(0 To i_temp)
            FileGetObject(Num_Fich, Derive_param)
            '**********

        Catch ex As Exception
            ' Any read error ends the load without a message.
            Exit Sub
        End Try

    End Sub

    '*****************************************************************************************************************************
    Sub import_RAMAN_txt(ByRef Nom_Fichier As String)
        ' The first five lines are joined into one string to detect the format.
        Dim str_firstline As String
        Dim inputFile As New StreamReader(Nom_Fichier)
        Dim count As Integer
        count = 0
        Do
            str_firstline += inputFile.ReadLine()
            count += 1
        Loop Until count > 4
        inputFile.Close()
        ' Both the "##" marker and the literal RRUFFID must appear in those lines to choose the
        ' single-spectrum import; any other file goes to the tab-separated map import. Neither
        ' result is returned.
        If InStr(str_firstline, "##") > 0 And InStr(str_firstline, "RRUFFID") > 0 Then
            Import_RRUFF_txt(Nom_Fichier)
        Else
            import_RAMAN_HORIBA_txt(Nom_Fichier)
        End If

    End Sub


    '************************************************************************************************************************************
    Function import_RAMAN_HORIBA_txt(ByRef Nom_Fichier As String) As Boolean
        'Used by HORIBA labspecT
        Dim str3 As String
        ' Layout expected: a header line of shift values, then one line per spectrum with optional
        ' coordinates followed by Nb_schift intensities, all tab-separated.
        Dim str_t() As String
        Dim count As Integer
        Dim Somme As Double
        ' Split on tabs with empty entries removed, so repeated tabs act as one separator and
        ' leading tabs yield no token.
        Dim separator() As Char = {vbTab}
        Dim inputFile As StreamReader = Nothing
        Try
            inputFile = New StreamReader(Nom_Fichier)
            Dim str_firstline As String = inputFile.ReadLine
            ' A header starting with two tabs means that each data line begins with two coordinate
            ' columns; otherwise it begins with one.
            Dim coord_Exist As Boolean = False
            'test si on a les coordonnées
            If Mid(str_firstline, 1, 2) = vbTab & vbTab Then coord_Exist = True
            'Lit et compte le nombre de schift :
            str_t = str_firstline.Split(separator, StringSplitOptions.RemoveEmptyEntries)
            ' The header tokens, leading tabs excluded, give the number of shifts; fewer than 10
            ' is taken as a wrong format.
            Nb_schift = Linq.Enumerable.Count(str_t)
            If Nb_schift < 10 Then
                Dim message As String = "Unexpected file format, it is supposed to be an HORIBA text file."
                Dim r1 As DialogResult
                r1 = New MessageBox(message, False, False, "echec").ShowDialog

                inputFile.Close()
                Return False
            End If
            'Lit les shifts
            ReDim x_profile(0 To Nb_schift - 1)
            ' Strings are converted to Single with the current culture, so the decimal separator
            ' must match it; a failed conversion throws into the Catch.
            For i_temp As Integer = 0 To Nb_schift - 1
                x_profile(i_temp) = str_t(i_temp)
            Next
            Pas_Shift = (x_profile(Nb_schift - 1) - x_profile(0)) / Nb_schift

            'désigne les raman
            count = 0
            ' First pass only counts lines: every line after the header is taken as a spectrum, so
            ' each of them must be a full data row.
            Do While Not inputFile.EndOfStream
                str3 = inputFile.ReadLine()
                count += 1
            Loop
            Nbpix = count
            ReDim x_position(0 To Nbpix - 1)
            ReDim y_position(0 To Nbpix - 1)
            ReDim y_profile_orig(0 To Nbpix - 1, 0 To Nb_schift - 1)
            ReDim y_profile(0 To Nbpix - 1, 0 To Nb_schift - 1)
            ReDim y_somme(0 To Nb_schift - 1)


            ' The file is reopened so the second pass starts again at the top; the header line is
            ' skipped.
            inputFile.Close()
            inputFile = New StreamReader(Nom_Fichier)
            str3 = inputFile.ReadLine()
            If coord_Exist Then
                ' With coordinates, column 0 is stored as Y and column 1 as X, and the intensities
                ' start at column 2.
                For i_temp = 0 To Nbpix - 1
                    str_t = inputFile.ReadLine().Split(separator, StringSplitOptions.RemoveEmptyEntries)
                    x_position(i_temp) = str_t(1)
                    y_position(i_temp) = str_t(0)
                    For j_temp = 0 To Nb_schift - 1
                        y_profile_orig(i_temp, j_temp) = str_t(j_temp + 2)
                    Next
                Next
            Else
                ' Without coordinates, Y is 0 for every spectrum and the intensities start at
                ' column 1.
                For i_temp = 0 To Nbpix - 1
                    str_t = inputFile.ReadLine().Split(separator, StringSplitOptions.RemoveEmptyEntries)
                    x_position(i_temp) = str_t(0)
                    y_position(i_temp) = 0
                    For j_temp = 0 To Nb_schift - 1
                        y_profile_orig(i_temp, j_temp) = str_t(j_temp + 1)
                    Next
                Next
            End If
            inputFile.Close()

            ' Accord's Matrix.Distinct gives the distinct positions that set the grid size below.
            X_ram = Matrix.Distinct(x_position)
            Y_ram = Matrix.Distinct(y_position)

            ' Same integral normalisation as Normalisation_Integral: each non-zero row is scaled
            ' to sum to 10000.
            ReDim y_profile_sum_int(0 To Nbpix - 1)

            For i_temp = 0 To Nbpix - 1
                Somme = y_profile_orig(i_temp, 0)
                For j_temp = 1 To Nb_schift - 1
                    Somme += y_profile_orig(i_temp, j_temp)
                Next
                y_profile_sum_int(i_temp) = Somme
            Next
            '***********************************************************************************************
            Le_max_max = Single.MinValue
            Le_min_min = Single.MaxValue
            Normalisation = "Integral"
            For i_temp = 0 To Nbpix - 1
                For j_temp = 0 To Nb_schift - 1
                    If y_profile_sum_int(i_temp) = 0.0! Then
                        y_profile(i_temp, j_temp) = 0.01!
                    Else
                        y_profile(i_temp, j_temp) = y_profile_orig(i_temp, j_temp) / y_profile_sum_int(i_temp) * 100 * 100
                        Le_max_max = Math.Max(Le_max_max, y_profile(i_temp, j_temp))
                        Le_min_min = Math.Min(Le_min_min, y_profile(i_temp, j_temp))
                    End If

                Next
            Next
            For j_temp = 0 To Nb_schift - 1
                Dim Somme2 As Double = 0.0
                For i_temp = 0 To Nbpix - 1
                    Somme2 += y_profile(i_temp, j_temp)
                Next
                y_somme(j_temp) = Somme2 / Nbpix
            Next


            'y_profile_sum_int: Normalisation
            NbpixX = Linq.Enumerable.Count(X_ram)
            NbpixY = Linq.Enumerable.Count(Y_ram)
            leminX = X_ram(0)
            leminY = Y_ram(0)
            lemaxX = X_ram(X_ram.Length - 1)
            lemaxY = Y_ram(Y_ram.Length - 1)
            ' Needs at least two distinct X values; with only one, X_ram(1) throws and the Catch
            ' returns False.
            stepX = Math.Abs(X_ram(1) - X_ram(0))
            If coord_Exist Then
                ' Without coordinates every Y is 0, leaving one distinct Y value, so the Y step
                ' copies the X step.
                stepY = Math.Abs(Y_ram(1) - Y_ram(0))
            Else
                stepY = stepX
            End If

            Comment = "Imported by TORVATRO-software from HORIBA text file"


            ' One placeholder peak with all parameters 1 and "None" corrections, so the fit and
            ' correction code find sized arrays and known codes.
            Fit_Nb_Peak = 1
            ReDim Fit_Color(Fit_Nb_Peak - 1)
            ReDim Fit_Rwp(Fit_Nb_Peak - 1)
            ReDim Fit_Rp(Fit_Nb_Peak - 1)
            ReDim Fit_Intens(Fit_Nb_Peak - 1)
            ReDim Fit_Wave_Num(Fit_Nb_Peak - 1)
            ReDim Fit_Wave_Num_Largeur(Fit_Nb_Peak - 1)
            ReDim Fit_FWHM(Fit_Nb_Peak - 1)
            ReDim Fit_Fact_Form(Fit_Nb_Peak - 1)
            ReDim Fit_Delta_Intens(Fit_Nb_Peak - 1)
            ReDim Fit_Delta_Wave_Num(Fit_Nb_Peak - 1)
            ReDim Fit_Delta_FWHM(Fit_Nb_Peak - 1)
            ReDim Fit_Delta_Fact_Form(Fit_Nb_Peak - 1)

            Fit_Color(0) = Color.OrangeRed
            Fit_Rwp(0) = 1
            Fit_Rp(0) = 1
            Fit_Intens(0) = 1
            Fit_Wave_Num(0) = 1
            Fit_Wave_Num_Largeur(0) = 1
            Fit_FWHM(0) = 1
            Fit_Fact_Form(0) = 1
            Fit_Delta_Intens(0) = 1
            Fit_Delta_Wave_Num(0) = 1
            Fit_Delta_FWHM(0) = 1
            Fit_Delta_Fact_Form(0) = 1

            Correction_Bkg = "None"
            ReDim Correction_Bkg_param(0)
            Correction_Bkg_param(0) = 1

            Correction_Smooth = "None"
            ReDim Correction_Smooth_param(0)
            Correction_Smooth_param(0) = 1


            Derive = "None"
            ReDim Derive_param(0)
            Derive_param(0) = 1

            Return True

        Catch ex As Exception
            ' Any failure closes the reader, shows a message and returns False; fields set before
            ' the failure keep their new values.
            If inputFile IsNot Nothing Then inputFile.Close()
            MsgBox("An error occured during reading of the datat file.", vbCritical, "Raman: reading error")
            Return False
        End Try

    End Function

    '************************************************************************************************************************************

    Function Import_RRUFF_txt(ByRef Nom_Fichier As String) As Boolean
        ' Layout expected: lines starting with "##", then one shift and intensity per line, then a
        ' line containing "##END".
        Dim str3 As String
        Dim str_t() As String
        ' Stores the header lines; i indexes it, so the header may hold at most 21 lines before
        ' the index runs out and the Catch returns False.
        Dim str_t2(20) As String
        Dim str_Continue As String
        Dim Somme As Double
        ' Data lines are split on any of these characters, so a comma cannot serve as a decimal
        ' separator.
        Dim separator() As Char = {";", vbTab, " ", ":", "/", ","}

        Dim inputFile As StreamReader = Nothing
        Try
            inputFile = New StreamReader(Nom_Fichier)
            str_Continue = inputFile.ReadLine()
            Dim i As Integer
            i = 0
            str_t2(i) = str_Continue
            ' Reads until a line not starting with "##"; with headers H1..H3 and then D1, i ends
            ' at 3, the number of header lines, and D1 has already been read.
            Do While Not inputFile.EndOfStream And Mid(str_Continue, 1, 2) = "##" 'on est toujours dans la partie commentaire
                str_Continue = inputFile.ReadLine()
                i += 1
                str_t2(i) = str_Continue
            Loop
            ' Rejects a file that ends inside the header or whose first line is not a header line
            ' (i = 0).
            If inputFile.EndOfStream Or i <= 0 Then
                Dim message As String = "Unexpected file format, it is supposed to be a RRUFF text file."
                Dim r1 As DialogResult
                r1 = New MessageBox(message, False, False, "echec").ShowDialog

                inputFile.Close()
                Return False
            End If
            ' Second pass counts data lines: starting from D1 it reads until the "##END" line, so
            ' k2 equals the number of data lines when that line is present.
            Dim Total_Comment As Integer = i
            Dim k2 As Integer
            'Lit le nombre de lignes de données
            k2 = 0
            Do While Not inputFile.EndOfStream And (Mid(str_Continue, 1, 2) <> "##")
                str_Continue = inputFile.ReadLine()
                k2 += 1
            Loop
            Nb_schift = k2
            inputFile.Close()
            inputFile = New StreamReader(Nom_Fichier)
            ' The file is reopened and the header lines are skipped so the next ReadLine returns
            ' D1.
            For i = 0 To Total_Comment - 1  'On se débarrasse des commentaires
                str_Continue = inputFile.ReadLine()
            Next
            ' One spectrum, stored as a map with a single pixel.
            Nbpix = 1
            ReDim x_profile(0 To Nb_schift - 1)
            ReDim y_somme(0 To Nb_schift - 1)
            ReDim x_position(0 To Nbpix - 1)
            ReDim y_position(0 To Nbpix - 1)
            ReDim y_profile_orig(0 To Nbpix - 1, 0 To Nb_schift - 1)
            ReDim y_profile(0 To Nbpix - 1, 0 To Nb_schift - 1)


            ' First token is the shift and the second the intensity; any further tokens are
            ' ignored.
            For i = 0 To Nb_schift - 1
                str_Continue = inputFile.ReadLine()
                str_t = str_Continue.Split(separator, StringSplitOptions.RemoveEmptyEntries)
                x_profile(i) = str_t(0)
                y_profile_orig(0, i) = str_t(1)
            Next
            ' The line after the data must contain "##END", otherwise the import stops with False.
            str_Continue = inputFile.ReadLine()
            If InStr(str_Continue, "##END") = 0 Then  'Il faudrait avoir ##END en fin du fichier
                MsgBox("Should finish with ''##END='' ")
                inputFile.Close()
                Return False
            End If
            inputFile.Close()
            ' Same mean spacing formula as the other loaders.
            Pas_Shift = (x_profile(Nb_schift - 1) - x_profile(0)) / Nb_schift

            ' The single zero position gives one-element arrays {0}.
            X_ram = Unique_Values(x_position)
            Y_ram = Unique_Values(y_position)

            ReDim y_profile_sum_int(0 To Nbpix - 1)

            ' Integral normalisation of the single row: it sums to 10000 unless the raw sum is 0,
            ' which gives 0.01 everywhere.
            Somme = y_profile_orig(0, 0)
            For i = 1 To Nb_schift - 1
                Somme += y_profile_orig(0, i)
            Next
            y_profile_sum_int(0) = Somme
            Le_max_max = Single.MinValue
            Le_min_min = Single.MaxValue
            For i = 0 To Nb_schift - 1
                If y_profile_sum_int(0) = 0.0! Then
                    y_profile(0, i) = 0.01!
                Else
                    y_profile(0, i) = y_profile_orig(0, i) / y_profile_sum_int(0) * 100 * 100
                    Le_max_max = Math.Max(Le_max_max, y_profile(0, i))
                    Le_min_min = Math.Min(Le_min_min, y_profile(0, i))
                End If
            Next

            ' With one pixel the mean spectrum is the profile itself.
            For i = 0 To Nb_schift - 1
                y_somme(i) = y_profile(0, i) 'Normalement divisé par le nombre de pixel, mais ici vaut 1
            Next
            '***********************************************************************************************


            NbpixX = 1
            ' One spectrum is a 1 x 1 map (Nbpix = NbpixX * NbpixY); zero steps mark it as no grid.
            NbpixY = 1
            leminX = 0
            leminY = 0
            lemaxX = 1
            lemaxY = 0
            stepX = 0
            stepY = 0

            Comment = "Imported by TORVATRO-software from RRUFF text file"

            ' Same placeholder peak and "None" corrections as the map import.
            Fit_Nb_Peak = 1
            ReDim Fit_Color(Fit_Nb_Peak - 1)
            ReDim Fit_Rwp(Fit_Nb_Peak - 1)
            ReDim Fit_Rp(Fit_Nb_Peak - 1)
            ReDim Fit_Intens(Fit_Nb_Peak - 1)
            ReDim Fit_Wave_Num(Fit_Nb_Peak - 1)
            ReDim Fit_Wave_Num_Largeur(Fit_Nb_Peak - 1)
            ReDim Fit_FWHM(Fit_Nb_Peak - 1)
            ReDim Fit_Fact_Form(Fit_Nb_Peak - 1)
            ReDim Fit_Delta_Intens(Fit_Nb_Peak - 1)
            ReDim Fit_Delta_Wave_Num(Fit_Nb_Peak - 1)
            ReDim Fit_Delta_FWHM(Fit_Nb_Peak - 1)
            ReDim Fit_Delta_Fact_Form(Fit_Nb_Peak - 1)

            Fit_Color(0) = Color.OrangeRed
            Fit_Rwp(0) = 1
            Fit_Rp(0) = 1
            Fit_Intens(0) = 1
            Fit_Wave_Num(0) = 1
            Fit_Wave_Num_Largeur(0) = 1
            Fit_FWHM(0) = 1
            Fit_Fact_Form(0) = 1
            Fit_Delta_Intens(0) = 1
            Fit_Delta_Wave_Num(0) = 1
            Fit_Delta_FWHM(0) = 1
            Fit_Delta_Fact_Form(0) = 1

            Correction_Bkg = "None"
            ReDim Correction_Bkg_param(0)
            Correction_Bkg_param(0) = 1

            Correction_Smooth = "None"
            ReDim Correction_Smooth_param(0)
            Correction_Smooth_param(0) = 1


            Derive = "None"
            ReDim Derive_param(0)
            Derive_param(0) = 1

            Return True

        Catch ex As Exception
            If inputFile IsNot Nothing Then inputFile.Close()
            MsgBox("An error occured during reading of the datat file.", vbCritical, "Raman: reading error")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Builds a new object with copies of the arrays so that changes to the copy do not reach this
    ''' one; image_video, image_video_presente and Spikes_presents are not copied.
    ''' </summary>
    Function DeepClone() As RAMA
        Dim Cloned As RAMA

        Try
            ' Arrays that are copied without a Nothing check must exist; otherwise the exception
            ' shows a message and Nothing is returned.
            Cloned = New RAMA

            With Cloned
                .Nom_Fichier = Nom_Fichier
                .Comment = Comment
                .NbpixX = NbpixX
                .NbpixY = NbpixY
                .Nbpix = Nbpix
                .stepX = stepX
                .stepY = stepY
                .leminX = leminX
                .lemaxX = lemaxX
                .leminY = leminY
                .lemaxY = lemaxY

                ' Clone of a Single or Color array copies the values, so the copy is independent.
                .x_position = x_position.Clone
                .y_position = y_position.Clone
                .x_profile = x_profile.Clone
                ' The 2-D arrays are rebuilt with bounds from Nbpix and Nb_schift, so those counts
                ' must match the source arrays.
                ReDim .y_profile_orig(Nbpix - 1, Nb_schift - 1)
                ReDim .y_profile(Nbpix - 1, Nb_schift - 1)
                For i = 0 To Nbpix - 1
                    For j = 0 To Nb_schift - 1
                        .y_profile_orig(i, j) = y_profile_orig(i, j)
                        .y_profile(i, j) = y_profile(i, j)
                    Next
                Next

                .y_profile_sum_int = y_profile_sum_int.Clone
                ' These three are cloned only when y_profile_Cor, y_profile_Deriv and
                ' y_profile_Deriv2 exist.
                If y_profile_Cor IsNot Nothing Then .y_profile_Cor = y_profile_Cor.Clone
                If y_profile_Deriv IsNot Nothing Then .y_profile_Deriv = y_profile_Deriv.Clone
                If y_profile_Deriv2 IsNot Nothing Then .y_profile_Deriv2 = y_profile_Deriv2.Clone
                If y_profile_Fit IsNot Nothing Then .y_profile_Fit = y_profile_Fit.Clone
                If x_profile_Fit IsNot Nothing Then .x_profile_Fit = x_profile_Fit.Clone
                ' The mean spectrum, value range and distinct positions copy across as they are,
                ' so the clone needs no renormalisation.
                .y_somme = y_somme.Clone
                .Le_min_min = Le_min_min
                .Le_max_max = Le_max_max

                .X_ram = X_ram.Clone
                .Y_ram = Y_ram.Clone
                .indice_profile_courant = indice_profile_courant
                .Nb_schift = Nb_schift
                .Pas_Shift = Pas_Shift

                .Fit_Nb_Peak = Fit_Nb_Peak
                .Fit_Pic_Courant = Fit_Pic_Courant
                ' Fit arrays must all exist here; they are cloned without checks.
                .Fit_Color = Fit_Color.Clone
                .Fit_Rwp = Fit_Rwp.Clone
                .Fit_Rp = Fit_Rp.Clone
                .Fit_Intens = Fit_Intens.Clone
                .Fit_Wave_Num = Fit_Wave_Num.Clone
                .Fit_Wave_Num_Largeur = Fit_Wave_Num_Largeur.Clone
                .Fit_FWHM = Fit_FWHM.Clone
                .Fit_Fact_Form = Fit_Fact_Form.Clone
                .Fit_Delta_Intens = Fit_Delta_Intens.Clone
                .Fit_Delta_Wave_Num = Fit_Delta_Wave_Num.Clone
                .Fit_Delta_FWHM = Fit_Delta_FWHM.Clone
                .Fit_Delta_Fact_Form = Fit_Delta_Fact_Form.Clone
                .Fit_Indice_Inf = Fit_Indice_Inf
                .Fit_Indice_Sup = Fit_Indice_Sup
                .Normalisation = Normalisation
                If Normalisation_param IsNot Nothing Then .Normalisation_param = Normalisation_param.Clone
                .Correction_Bkg = Correction_Bkg
                If Correction_Bkg_param IsNot Nothing Then .Correction_Bkg_param = Correction_Bkg_param.Clone
                .Correction_Spike = Correction_Spike
                If Correction_Spike_param IsNot Nothing Then .Correction_Spike_param = Correction_Spike_param.Clone
                .Correction_Smooth = Correction_Smooth
                If Correction_Smooth_param IsNot Nothing Then .Correction_Smooth_param = Correction_Smooth_param.Clone
                .Derive = Derive
                If Derive_param IsNot Nothing Then .Derive_param = Derive_param.Clone
            End With

            Return Cloned
        Catch ex As Exception
            Dim r1 As DialogResult
            r1 = New MessageBox("Something went wrong during copying Raman data. Please contact the TORVATRO team.", False, True, "echec").ShowDialog

            Return Nothing

        End Try

    End Function

    'Permet de créer un array a partir d'un array de départ
    Function Unique_Values(the_array() As Single) As Single()
        ' Empty input returns Nothing. The result keeps values in order of first appearance and
        ' starts from the first element: {3, 1, 3, 2} gives {3, 1, 2}.
        If the_array.Count = 0 Then Exit Function
        Dim temp_array() As Single
        Dim count_uniq As Integer
        count_uniq = 0
        ReDim temp_array(0)
        temp_array = {the_array(0)}
        For Each the_item As Single In the_array
            If Array.IndexOf(temp_array, the_item) = -1 Then
                count_uniq += 1
                ReDim Preserve temp_array(count_uniq)
                temp_array(count_uniq) = the_item
            End If
        Next
        Return temp_array
    End Function


    ''' <summary>
    ''' Rebuilds y_profile, y_profile_sum_int, y_somme and the value range from y_profile_orig;
    ''' y_profile and y_somme must already have their sizes, as only y_profile_sum_int is
    ''' reallocated.
    ''' </summary>
    Sub Normalisation_Profile()
        Select Case Normalisation
            Case "None"
                Normalisation_None()
            Case "Integral"
                Normalisation_Integral()
            Case "Maximum"
                Normalisation_Maximum()
            Case "MaxMax"
                Normalisation_Max_Max()
            Case "Variance"
                Normalisation_Variance()
            Case Else
                MsgBox("Normalisation Code non reconnu")
        End Select
    End Sub

    ''' <summary>
    ''' Copies the raw values unchanged; the range covers every value because no zero-sum test is
    ''' made.
    ''' </summary>
    Private Sub Normalisation_None()
        Dim i_temp As Integer
        Dim j_temp As Integer
        ReDim y_profile_sum_int(Nbpix - 1)
        For i_temp = 0 To Nbpix - 1
            Dim Somme As Double = y_profile_orig(i_temp, 0)
            For j_temp = 1 To Nb_schift - 1
                Somme += y_profile_orig(i_temp, j_temp)
            Next
            y_profile_sum_int(i_temp) = Somme
        Next

        Le_max_max = Single.MinValue
        Le_min_min = Single.MaxValue
        For i_temp = 0 To Nbpix - 1
            For j_temp = 0 To Nb_schift - 1
                y_profile(i_temp, j_temp) = y_profile_orig(i_temp, j_temp)
                Le_max_max = Math.Max(Le_max_max, y_profile(i_temp, j_temp))
                Le_min_min = Math.Min(Le_min_min, y_profile(i_temp, j_temp))
            Next

        Next
        Dim Somme2 As Double
        For j_temp = 0 To Nb_schift - 1
            Somme2 = 0.0
            For i_temp = 0 To Nbpix - 1
                Somme2 += y_profile(i_temp, j_temp)
            Next
            y_somme(j_temp) = Somme2 / Nbpix
        Next

    End Sub


    ''' <summary>
    ''' Scales each row to sum to 10000 (raw 1, 3 gives 2500, 7500); zero-sum rows become 0.01 and
    ''' stay out of the range.
    ''' </summary>
    Private Sub Normalisation_Integral()
        Dim i_temp As Integer
        Dim j_temp As Integer
        ReDim y_profile_sum_int(Nbpix - 1)
        For i_temp = 0 To Nbpix - 1
            Dim Somme As Double = y_profile_orig(i_temp, 0)
            For j_temp = 1 To Nb_schift - 1
                Somme += y_profile_orig(i_temp, j_temp)
            Next
            y_profile_sum_int(i_temp) = Somme
        Next

        Le_max_max = Single.MinValue
        Le_min_min = Single.MaxValue
        For i_temp = 0 To Nbpix - 1
            For j_temp = 0 To Nb_schift - 1
                If y_profile_sum_int(i_temp) = 0.0! Then
                    y_profile(i_temp, j_temp) = 0.01!
                Else
                    y_profile(i_temp, j_temp) = y_profile_orig(i_temp, j_temp) / y_profile_sum_int(i_temp) * 100 * 100
                    Le_max_max = Math.Max(Le_max_max, y_profile(i_temp, j_temp))
                    Le_min_min = Math.Min(Le_min_min, y_profile(i_temp, j_temp))
                End If
            Next
        Next
        Dim Somme2 As Double
        For j_temp = 0 To Nb_schift - 1
            Somme2 = 0.0
            For i_temp = 0 To Nbpix - 1
                Somme2 += y_profile(i_temp, j_temp)
            Next
            y_somme(j_temp) = Somme2 / Nbpix
        Next
    End Sub

    ''' <summary>
    ''' Divides each row by its own maximum and multiplies by 10000, so the peak becomes 10000: raw
    ''' 2, 5, 10 give 2000, 5000, 10000.
    ''' </summary>
    Private Sub Normalisation_Maximum()
        Dim i_temp As Integer
        Dim j_temp As Integer
        ReDim y_profile_sum_int(Nbpix - 1)
        Dim max_array(Nbpix - 1) As Single


        ' The maximum starts at 0 and is taken over columns 1 onward; only the zero-sum test, not
        ' the maximum, decides the 0.01 fill.
        For i_temp = 0 To Nbpix - 1
            Dim Somme As Double = y_profile_orig(i_temp, 0)
            max_array(i_temp) = 0
            For j_temp = 1 To Nb_schift - 1
                Somme += y_profile_orig(i_temp, j_temp)
                If y_profile_orig(i_temp, j_temp) > max_array(i_temp) Then
                    max_array(i_temp) = y_profile_orig(i_temp, j_temp)
                End If
            Next
            y_profile_sum_int(i_temp) = Somme
        Next
        Le_max_max = Single.MinValue
        Le_min_min = Single.MaxValue
        For i_temp = 0 To Nbpix - 1
            For j_temp = 0 To Nb_schift - 1
                If y_profile_sum_int(i_temp) = 0.0! Then
                    y_profile(i_temp, j_temp) = 0.01!
                Else
                    y_profile(i_temp, j_temp) = y_profile_orig(i_temp, j_temp) / max_array(i_temp) * 100 * 100
                    Le_max_max = Math.Max(Le_max_max, y_profile(i_temp, j_temp))
                    Le_min_min = Math.Min(Le_min_min, y_profile(i_temp, j_temp))
                End If
            Next
        Next
        Dim Somme2 As Double
        For j_temp = 0 To Nb_schift - 1
            Somme2 = 0.0
            For i_temp = 0 To Nbpix - 1
                Somme2 += y_profile(i_temp, j_temp)
            Next
            y_somme(j_temp) = Somme2 / Nbpix
        Next
    End Sub

    ''' <summary>
    ''' Divides every row by one global maximum, keeping the relative heights between pixels; the
    ''' maximum and minimum are taken over columns 1 onward.
    ''' </summary>
    Private Sub Normalisation_Max_Max()
        Dim i_temp As Integer
        Dim j_temp As Integer
        ReDim y_profile_sum_int(Nbpix - 1)
        Dim max_array(Nbpix - 1) As Single
        Dim min_array(Nbpix - 1) As Single

        For i_temp = 0 To Nbpix - 1
            Dim Somme As Double = y_profile_orig(i_temp, 0)
            max_array(i_temp) = Single.MinValue
            min_array(i_temp) = Single.MaxValue
            For j_temp = 1 To Nb_schift - 1
                Somme += y_profile_orig(i_temp, j_temp)
                If y_profile_orig(i_temp, j_temp) > max_array(i_temp) Then
                    max_array(i_temp) = y_profile_orig(i_temp, j_temp)
                End If
                If y_profile_orig(i_temp, j_temp) < min_array(i_temp) Then
                    min_array(i_temp) = y_profile_orig(i_temp, j_temp)
                End If
            Next
            y_profile_sum_int(i_temp) = Somme
        Next
        ' Accord's Matrix.Max and Matrix.Min reduce the per-row extremes to global ones.
        Le_max_max = Matrix.Max(max_array)
        Le_min_min = Matrix.Min(min_array)

        For i_temp = 0 To Nbpix - 1
            For j_temp = 0 To Nb_schift - 1
                If y_profile_sum_int(i_temp) = 0.0! Then
                    y_profile(i_temp, j_temp) = 0.01!
                Else
                    y_profile(i_temp, j_temp) = y_profile_orig(i_temp, j_temp) / Le_max_max * 100 * 100
                End If
            Next
        Next
        ' The minimum is rescaled like the data and the maximum is set to 10000: a global maximum
        ' of 200 and minimum of 20 give 1000 and 10000.
        Le_min_min = Le_min_min / Le_max_max * 100 * 100
        Le_max_max = 10000


        Dim Somme2 As Double
        For j_temp = 0 To Nb_schift - 1
            Somme2 = 0.0
            For i_temp = 0 To Nbpix - 1
                Somme2 += y_profile(i_temp, j_temp)
            Next
            y_somme(j_temp) = Somme2 / Nbpix
        Next
    End Sub


    ''' <summary>
    ''' Standard score times 100 for each row, using the population deviation: raw 1, 2, 3 have mean
    ''' 2 and deviation 0.8165, giving -122.5, 0 and 122.5.
    ''' </summary>
    Private Sub Normalisation_Variance()
        ReDim y_profile_sum_int(Nbpix - 1)
        For i_temp = 0 To Nbpix - 1
            Dim Somme As Double = y_profile_orig(i_temp, 0)
            For j_temp = 1 To Nb_schift - 1
                Somme += y_profile_orig(i_temp, j_temp)
            Next
            y_profile_sum_int(i_temp) = Somme
        Next

        Le_max_max = Single.MinValue
        Le_min_min = Single.MaxValue
        For i_temp = 0 To Nbpix - 1
            Dim VarSp, MoyenSp As Double
            MoyenSp = y_profile_sum_int(i_temp) / Nb_schift
            VarSp = 0
            For j_temp = 0 To Nb_schift - 1
                VarSp += (y_profile_orig(i_temp, j_temp) - MoyenSp) ^ 2
            Next
            VarSp = Math.Sqrt(VarSp / Nb_schift)
            For j_temp = 0 To Nb_schift - 1
                ' A zero sum or a zero deviation (a flat row) gives 0.01 everywhere and keeps the
                ' row out of the range.
                If y_profile_sum_int(i_temp) = 0.0! Or VarSp = 0.0 Then
                    y_profile(i_temp, j_temp) = 0.01!
                Else
                    y_profile(i_temp, j_temp) = (y_profile_orig(i_temp, j_temp) - MoyenSp) / VarSp * 100

                    Le_max_max = Math.Max(Le_max_max, y_profile(i_temp, j_temp))
                    Le_min_min = Math.Min(Le_min_min, y_profile(i_temp, j_temp))
                End If
            Next
        Next
        Dim Somme2 As Double
        For j_temp = 0 To Nb_schift - 1
            Somme2 = 0.0
            For i_temp = 0 To Nbpix - 1
                Somme2 += y_profile(i_temp, j_temp)
            Next
            y_somme(j_temp) = Somme2 / Nbpix
        Next

    End Sub

    ''' <summary>
    ''' Runs the chain on row indice_profile_courant in a fixed order: background, spike, smoothing,
    ''' derivative. An unknown code shows a message and the chain continues.
    ''' </summary>
    Sub Correction()
        ' Every background routine reallocates y_profile_Cor from y_profile, so this step must
        ' come before the steps that rewrite it.
        Select Case Correction_Bkg
            Case "None"
                Back_Ground_None()
            Case "Piedestal"
                Back_Ground_Piedestal()
            Case "Rolling_Ball"
                Back_Ground_Roll_Ball()
            Case "Local_Min"
                Back_Ground_Local_Min()
            Case "Lieber_Mahadevan"
                Back_Ground_Lieber_Mahadevan()
            Case Else
                MsgBox("Bkg Code non reconnu")
        End Select

        Select Case Correction_Spike
            Case "None"
                Spike_None()
            Case "First_Derive"
                Spike_First_Derive()
            Case "Med_Filter"
                Spike_Median_Filter()
            Case "Z_score"
                Spike_Modif_Z_score()
            Case "Wavelets"
                Spike_Wavelets()
            Case "Lag_Wavelets"
                Spike_Lag_Wavelets()
            Case "K_means"
                Spike_Kmeans()
            Case Else
                MsgBox("Spike Code non reconnu")
        End Select

        Select Case Correction_Smooth
            Case "None"
                Smooth_None()
            Case "Local_Med"
                Smooth_Med()
            Case "Sav_Goll"
                Smooth_Sav_Gol()
            Case Else
                MsgBox("Smooth Code non reconnu")
        End Select

        ' Derive_param(0) picks the first (1) or second (2) derivative; passing two zeros makes
        ' the routines read order and width from Derive_param(1) and Derive_param(2). "None"
        ' leaves the previous derivative arrays as they were.
        Select Case Derive
            Case "Sav_Goll"
                Select Case Derive_param(0)
                    Case 1
                        Dim a, b As Integer
                        a = 0
                        b = 0
                        Derive_Sav_Gol(a, b)
                    Case 2
                        Dim a, b As Integer
                        b = 0
                        a = 0

                        Derive2_Sav_Gol(b, a)
                End Select
            Case "None"
            Case Else
                MsgBox("Derive Code non reconnu")
        End Select

    End Sub

    ''' <summary>
    ''' Copies the current normalised row without subtracting anything.
    ''' </summary>
    Private Sub Back_Ground_None()
        Dim I_Profile As Integer
        I_Profile = indice_profile_courant
        ReDim y_profile_Cor(Nb_schift - 1)
        For j_temp = 0 To Nb_schift - 1
            y_profile_Cor(j_temp) = y_profile(I_Profile, j_temp)
        Next
    End Sub

    ''' <summary>
    ''' Subtracts the constant Correction_Bkg_param(0) from every point.
    ''' </summary>
    Private Sub Back_Ground_Piedestal()
        Dim I_Profile As Integer
        Dim Piedestal As Single

        I_Profile = indice_profile_courant
        Piedestal = Correction_Bkg_param(0)
        ReDim y_profile_Cor(Nb_schift - 1)
        For j_temp = 0 To Nb_schift - 1
            y_profile_Cor(j_temp) = y_profile(I_Profile, j_temp) - Piedestal
        Next
    End Sub

    ''' <summary>
    ''' Subtracts from each point the minimum within ±Correction_Bkg_param(0) points; for a
    ''' half-width of 1 around values 5, 3, 4, the middle point becomes 0.
    ''' </summary>
    Private Sub Back_Ground_Local_Min()
        Dim I_Profile As Integer
        Dim pas As Integer
        Dim j_temp As Integer
        Dim val_min As Single

        I_Profile = indice_profile_courant
        pas = Correction_Bkg_param(0)
        ReDim y_profile_Cor(Nb_schift - 1)
        ' The first and last pas points are not visited and keep the 0 from the ReDim.
        For j_temp = pas To Nb_schift - 1 - pas
            val_min = y_profile(I_Profile, j_temp)
            For i_temp = j_temp - pas To j_temp + pas
                If (val_min > y_profile(I_Profile, i_temp)) Then val_min = y_profile(I_Profile, i_temp)
            Next
            y_profile_Cor(j_temp) = y_profile(I_Profile, j_temp) - val_min
        Next
    End Sub

    ''' <summary>
    ''' Rolling-ball baseline: Correction_Bkg_param(1) is the radius in points and
    ''' Correction_Bkg_param(0) the binning factor; the profile may be averaged in bins, a half
    ''' ellipse is slid under it, and the baseline is interpolated back to full length before
    ''' subtraction.
    ''' </summary>
    Private Sub Back_Ground_Roll_Ball()
        'Roling Ball
        Dim I_Profile As Integer
        Dim Rayon As Integer
        Dim Rayon2 As Integer
        Dim Max_Sqrt_temp As Single
        Dim currentval_temp As Single
        Dim Pas, Nb_pixel_X As Integer
        Dim Kernal_X_index() As Integer
        Dim Kernal_Y() As Single
        Dim curval_temp As Single
        Dim Min_temp As Single
        Dim Indice_min_temp As Single
        Dim Indixe1_temp As Integer
        Dim somme As Single
        Dim pixel_under As Single

        I_Profile = indice_profile_courant
        Rayon = Correction_Bkg_param(1)

        Max_Sqrt_temp = Rayon * Rayon
        ReDim Kernal_X_index(0 To Rayon)
        ReDim Kernal_Y(0 To 2 * Rayon)

        Min_temp = Single.MaxValue

        Pas = Correction_Bkg_param(0)
        Nb_pixel_X = Nb_schift
        Dim y_profile_temp() As Single
        Dim y_profile_Bkg(Nb_pixel_X - 1) As Single
        Dim y_profile_CorTemp() As Single

        ' The radius shrinks by the same binning factor; dividing gives a Double that Visual Basic
        ' rounds to even when stored in an Integer, so a radius of 5 with bins of 2 gives 2, and 7
        ' gives 4.
        Select Case Pas
            Case 0, 1
                Max_Sqrt_temp = Rayon * Rayon
                Rayon2 = Rayon
                ReDim y_profile_temp(Nb_pixel_X - 1)
                ReDim y_profile_CorTemp(Nb_pixel_X - 1)

                For i_temp = 0 To Nb_pixel_X - 1
                    y_profile_CorTemp(i_temp) = y_profile(I_Profile, i_temp)
                Next i_temp

            ' Bins of two points are averaged, and the point count is halved with integer
            ' division, so an odd last point is dropped.
            Case 2
                Max_Sqrt_temp = Rayon / 2 * Rayon / 2
                Rayon2 = Rayon / 2
                Nb_pixel_X = Nb_pixel_X \ 2
                ReDim y_profile_temp(Nb_pixel_X - 1)
                ReDim y_profile_CorTemp(Nb_pixel_X - 1)
                Dim i_temp_TMP As Integer
                Dim Somme_TMP As Single
                i_temp_TMP = -1
                For i_temp = 0 To Nb_schift - 2 Step 2
                    i_temp_TMP += 1
                    Somme_TMP = y_profile(I_Profile, i_temp) + y_profile(I_Profile, i_temp + 1)
                    y_profile_CorTemp(i_temp_TMP) = Somme_TMP / 2
                Next
            ' Bins of Pas points are averaged; leftover points past the last full bin are not
            ' used.
            Case Is > 2
                Max_Sqrt_temp = Rayon / Pas * Rayon / Pas
                Rayon2 = Rayon / Pas

                Nb_pixel_X = Nb_pixel_X \ Pas
                ReDim y_profile_temp(Nb_pixel_X - 1)
                ReDim y_profile_CorTemp(Nb_pixel_X - 1)
                Dim i_temp_TMP As Integer
                Dim Somme_TMP As Single
                i_temp_TMP = -1
                For i_temp = 0 To Nb_schift - Pas Step Pas
                    i_temp_TMP += 1
                    Somme_TMP = 0
                    For j_temp = 0 To Pas - 1
                        Somme_TMP += y_profile(I_Profile, i_temp + j_temp)
                    Next
                    y_profile_CorTemp(i_temp_TMP) = Somme_TMP / Pas
                Next
            ' A negative factor is handled like no binning.
            Case Else
                Max_Sqrt_temp = Rayon * Rayon
                Rayon2 = Rayon
                ReDim y_profile_temp(Nb_pixel_X - 1)
                ReDim y_profile_CorTemp(Nb_pixel_X - 1)

                For i_temp = 0 To Nb_pixel_X - 1
                    y_profile_CorTemp(i_temp) = y_profile(I_Profile, i_temp)
                Next i_temp

        End Select
        'Calcul la ligne de base

        '  ****************************************************************************

        If Rayon = 0 Then
            ' With radius 0 the baseline is a constant, the minimum of the (possibly binned)
            ' profile.
            Dim ybase_temp As Single
            ybase_temp = Matrix.Min(y_profile_CorTemp)
            ReDim y_profile_Cor(x_profile.Length - 1)
            For j_temp = 0 To x_profile.Length - 1
                y_profile_Cor(j_temp) = y_profile(I_Profile, j_temp) - ybase_temp
            Next
            Exit Sub
        Else
            'Cacul la demi largeur du pic principal pour le calcul du Bkg
            Dim dx As Single
            ' Mean spacing of the shift axis, used to scale the ellipse heights into intensity
            ' units.
            dx = Matrix.Max(x_profile) - Matrix.Min(x_profile)
            dx = dx / Nb_schift


            'Calcul de l'elipse
            '        ******** ******** ******** ******** ******** ******** ********
            For x = -Rayon2 To Rayon2
                ' Heights of the half ellipse: for Rayon2 = 2 and dx = 1, offsets 0, ±1 give 2 and
                ' 1.732; at ±2 the value is 0, which is not above 0 and is marked -2 so the > -1
                ' test skips it.
                curval_temp = Max_Sqrt_temp - x * x
                If curval_temp > 0.0! Then
                    Kernal_Y(x + Rayon2) = Math.Sqrt(curval_temp) * dx
                Else
                    Kernal_Y(x + Rayon2) = -2
                End If
            Next

            'Applique l'élipse dans la zone centrale

            For i_temp = Rayon2 To Nb_pixel_X - Rayon2 - 1
                ' For each position, the kernel point that minimises profile minus ellipse height
                ' is where the ball touches; the profile value there, not the ball height, becomes
                ' the baseline point.
                Min_temp = Single.MaxValue
                Indice_min_temp = 0
                For j_temp = 0 To Rayon2 * 2
                    Indixe1_temp = j_temp + i_temp - Rayon2
                    ' Only kernel points strictly inside the profile, indices 1 .. Nb_pixel_X - 2,
                    ' take part, so both end points are never touch points.
                    If Kernal_Y(j_temp) > -1 AndAlso Indixe1_temp < Nb_pixel_X - 1 AndAlso Indixe1_temp > 0 Then
                        somme = y_profile_CorTemp(Indixe1_temp) - Kernal_Y(j_temp)
                        If somme < Min_temp Then
                            Min_temp = somme
                            Indice_min_temp = y_profile_CorTemp(Indixe1_temp)
                        End If
                    End If
                Next
                y_profile_temp(i_temp) = Indice_min_temp
            Next

            '     ******** ******** ******** ******** ******** ******** ********
            ' Applique l'elipse sur les bors droit

            For i_temp = 0 To Rayon2 - 1
                ' Covers the first Rayon2 positions; only kernel points landing inside the profile
                ' count, so the ball is truncated at this end.
                Min_temp = Single.MaxValue
                Indice_min_temp = 0
                For j_temp = 0 To Rayon2 * 2
                    Indixe1_temp = j_temp + i_temp - Rayon2
                    If Indixe1_temp < 0 Then
                        If Kernal_Y(j_temp) > -1 AndAlso Indixe1_temp < Nb_pixel_X - 1 AndAlso Indixe1_temp > 0 Then
                            somme = y_profile_CorTemp(Math.Abs(Indixe1_temp)) - Kernal_Y(j_temp)
                            If somme < Min_temp Then
                                Min_temp = somme
                                Indice_min_temp = y_profile_CorTemp(Math.Abs(Indixe1_temp))
                            End If
                        End If
                    Else
                        If Kernal_Y(j_temp) > -1 AndAlso Indixe1_temp < Nb_pixel_X - 1 AndAlso Indixe1_temp > 0 Then
                            somme = y_profile_CorTemp(j_temp + i_temp - Rayon2) - Kernal_Y(j_temp)
                            If somme < Min_temp Then
                                Min_temp = somme
                                Indice_min_temp = y_profile_CorTemp(Indixe1_temp)
                            End If
                        End If
                    End If
                Next
                y_profile_temp(i_temp) = Indice_min_temp
            Next

            '     ******** ******** ******** ******** ******** ******** ********
            ' Applique l'elipse sur les bors gauche

            For i_temp = Nb_pixel_X - Rayon2 To Nb_pixel_X - 1
                ' Covers the last Rayon2 positions with the same inside-the-profile test,
                ' truncating the ball at the other end.
                Min_temp = Single.MaxValue
                Indice_min_temp = 0
                For j_temp = 0 To Rayon2 * 2
                    Indixe1_temp = j_temp + i_temp - Rayon2
                    If Indixe1_temp > Nb_pixel_X - 1 Then
                        If Kernal_Y(j_temp) > -1 AndAlso Indixe1_temp < Nb_pixel_X - 1 AndAlso Indixe1_temp > 0 Then
                            somme = y_profile_CorTemp(Indixe1_temp - Nb_pixel_X + 1) - Kernal_Y(j_temp)
                            If somme < Min_temp Then
                                Min_temp = somme
                                Indice_min_temp = y_profile_CorTemp(j_temp + i_temp - Rayon2 - Nb_pixel_X + 1)
                            End If
                        End If
                    Else
                        If Kernal_Y(j_temp) > -1 AndAlso Indixe1_temp < Nb_pixel_X - 1 AndAlso Indixe1_temp > 0 Then
                            somme = y_profile_CorTemp(j_temp + i_temp - Rayon2) - Kernal_Y(j_temp)
                            If somme < Min_temp Then
                                Min_temp = somme
                                Indice_min_temp = y_profile_CorTemp(Indixe1_temp)
                            End If
                        End If
                    End If
                Next
                y_profile_temp(i_temp) = Indice_min_temp
            Next
        End If

        '  ****************************************************************************
        Dim xpas As Single
        Dim prevpos As Integer
        Dim pos As Integer
        Dim coef1 As Single
        Dim A As Single
        ' With binning, each full-resolution point interpolates linearly between two binned
        ' baseline points. Pas = 2, i = 5 gives prevpos 2 and pos 1, so half-way between bins 2
        ' and 3.
        If Pas >= 2 Then
            xpas = Pas
            For i_temp = 0 To x_profile.Length - 1
                ' The clamp keeps prevpos at most Nb_pixel_X - 2, so prevpos + 1 stays a valid
                ' bin.
                prevpos = Int(Math.Min(i_temp, Nb_pixel_X * Pas - Pas - 1) / Pas)
                pos = i_temp Mod Pas
                coef1 = pos
                A = y_profile_temp(prevpos + 1) - y_profile_temp(prevpos)
                y_profile_Bkg(i_temp) = y_profile_temp(prevpos) + A * coef1 / xpas
            Next
        Else
            ' Without binning the baseline already has one value per point.
            y_profile_Bkg = y_profile_temp.Clone
        End If
        ReDim y_profile_Cor(x_profile.Length - 1)
        For j_temp = 0 To x_profile.Length - 1
            y_profile_Cor(j_temp) = y_profile(I_Profile, j_temp) - y_profile_Bkg(j_temp)
        Next
        Exit Sub
    End Sub

    ''' <summary>
    ''' Iterative polynomial baseline: Correction_Bkg_param(0) is the polynomial degree, (1) the
    ''' number of passes and (2) the binning factor.
    ''' </summary>
    Private Sub Back_Ground_Lieber_Mahadevan()
        Dim I_Profile, nb As Integer
        Dim window As Integer
        Dim obf_scan As Integer
        Dim deg_obf As Integer
        Dim pts1 As Integer
        Dim x As Single
        Dim Somme1, Somme2 As Single
        Dim y_orig() As Single
        Dim y_data() As Single
        Dim x_data() As Single
        Dim coef() As Double
        Dim listValues As List(Of Drawing.PointF)
        Dim val As Single

        I_Profile = indice_profile_courant
        window = Correction_Bkg_param(0)
        obf_scan = Correction_Bkg_param(1)
        deg_obf = Correction_Bkg_param(2)
        ' Binning averages both x and y over groups, so the polynomial is fitted on fewer,
        ' smoother points.
        Select Case deg_obf   'en fin de compte on va utiliser le lissage de savintzgol (inutile de le faire en V) 
            Case 0, 1  'Le lissage considère les grpes de pixel par 1
                pts1 = Nb_schift
                ReDim y_orig(pts1 - 1)
                ReDim y_data(pts1 - 1)
                ReDim x_data(pts1 - 1)
                x_data = x_profile.Clone
                For i_temp = 0 To pts1 - 1
                    y_data(i_temp) = y_profile(I_Profile, i_temp)
                Next
            Case 2
                pts1 = Nb_schift \ 2
                ReDim y_orig(pts1 - 1)
                ReDim y_data(pts1 - 1)
                ReDim x_data(pts1 - 1)
                Dim ii As Integer
                Dim Sommetot As Single
                ii = -1
                For i_temp = 0 To Nb_schift - 2 Step 2
                    ii += 1
                    Sommetot = y_profile(I_Profile, i_temp) + y_profile(I_Profile, i_temp + 1)
                    y_data(ii) = Sommetot / 2
                    x_data(ii) = (x_profile(i_temp) + x_profile(i_temp + 1)) / 2
                Next
            ' Groups of deg_obf points are averaged; points after the last full group are left
            ' out.
            Case Is >= 3 'Le lissage considère les grpes de pixel par deg_obf
                Dim iii As Integer
                pts1 = Nb_schift \ deg_obf
                ReDim y_orig(0 To pts1 - 1)
                ReDim y_data(0 To pts1 - 1)
                ReDim x_data(0 To pts1 - 1)
                Dim Somme As Single
                Dim Somme_x As Single
                iii = -1
                For i_temp = 0 To Nb_schift - deg_obf Step deg_obf
                    iii += 1
                    Somme = 0
                    Somme_x = 0
                    For j_temp = 0 To deg_obf - 1
                        Somme += y_profile(I_Profile, i_temp + j_temp)
                        Somme_x += x_profile(i_temp + j_temp)
                    Next
                    y_data(iii) = Somme / deg_obf
                    x_data(iii) = Somme_x / deg_obf
                Next
            ' Zero or negative factors use the full-resolution data.
            Case Else
                pts1 = Nb_schift
                ReDim y_orig(pts1 - 1)
                ReDim y_data(pts1 - 1)
                ReDim x_data(pts1 - 1)
                x_data = x_profile.Clone
                For i_temp = 0 To pts1 - 1
                    y_data(i_temp) = y_profile(I_Profile, i_temp)
                Next
        End Select
        listValues = New List(Of Drawing.PointF)
        ReDim coef(window)
        y_orig = y_data.Clone
        ' On each pass the polynomial is refitted and every point is clipped to min(fit,
        ' original), so the peaks sink towards the curve while the points below it stay; repeated
        ' passes pull the curve down to the baseline.
        For l_temp = 0 To obf_scan - 1
            'utiliser formule N3-4 p 56 du livre Numerical Method in C
            listValues = New List(Of Drawing.PointF)
            For i_temp = 0 To pts1 - 1
                listValues.Add(New PointF(x_data(i_temp), y_data(i_temp)))
            Next
            ' The coefficients are evaluated as coef(window - k) times x to the power k, so
            ' coef(0) multiplies the highest power.
            coef = Public_Functions.fitpoly(listValues, window, listValues.Count)
            For i_temp = 0 To pts1 - 1
                val = 0
                For k_temp = 0 To window
                    val = val + coef(window - k_temp) * x_data(i_temp) ^ k_temp
                Next
                y_data(i_temp) = Math.Min(val, y_orig(i_temp)) 'ici blocage des Ecart négatifs
            Next
        Next

        ' The last pass's polynomial is evaluated on the full shift axis and subtracted; with 0
        ' passes coef is all zeros and nothing is subtracted.
        ReDim y_profile_Cor(Nb_schift - 1)
        nb = Nb_schift - 1

        For j_temp = 0 To nb
            val = 0
            For k_temp = 0 To window
                val = val + coef(window - k_temp) * x_profile(j_temp) ^ k_temp
            Next
            y_profile_Cor(j_temp) = y_profile(I_Profile, j_temp) - val
        Next

    End Sub

    ''' <summary>
    ''' No spike removal; y_profile_Cor is left as the background step produced it.
    ''' </summary>
    Private Sub Spike_None()
        Dim I_Profile As Integer
        I_Profile = indice_profile_courant
    End Sub

    ''' <summary>
    ''' Fills y_profile_Deriv with a 5-point quadratic derivative, then applies a median filter of
    ''' width Correction_Spike_param(0) to y_profile_Cor.
    ''' </summary>
    Private Sub Spike_First_Derive()
        Dim I_Profile As Integer
        I_Profile = indice_profile_courant
        Dim taille As Integer
        Dim pas As Integer
        taille = Correction_Spike_param(0)
        Dim current_index As Integer
        pas = Int(taille / 2)
        Dim min As Single


        ' The window reads from this copy, so the medians come from the unfiltered values.
        Dim y_profile_Cor2() As Single = y_profile_Cor.Clone
        Dim min_array() As Single
        Derive_Sav_Gol(2, 5)
        If taille > 0 Then

            ' The window holds 2 * pas + 1 values: an even width 4 gives 5, an odd width 5 gives
            ' 5.
            If Int(taille / 2) * 2 = taille Then
                ReDim min_array(taille)
            Else
                ReDim min_array(taille - 1)
            End If
            For k_temp = pas To Nb_schift - 1 - pas
                current_index = -1
                For l_temp = k_temp - pas To k_temp + pas
                    current_index += 1
                    min_array(current_index) = y_profile_Cor2(l_temp)
                Next
                Array.Sort(min_array)
                ' The middle of the sorted window is the median: the window 1, 50, 2 sorts to 1,
                ' 2, 50, giving 2. The first and last pas points are kept.
                y_profile_Cor(k_temp) = min_array(pas)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Median filter of width 5 that replaces a point only when its deviation from the local
    ''' median, relative to its own value, exceeds Correction_Spike_param(1).
    ''' </summary>
    Private Sub Spike_Median_Filter()
        Dim I_Profile As Integer
        I_Profile = indice_profile_courant
        Dim taille As Integer
        taille = 5
        Dim pas As Integer
        pas = Int(taille / 2)
        Dim current_index As Integer
        Dim threshold As Double
        threshold = Correction_Spike_param(1)

        Dim y_profile_Cor2() As Single = y_profile_Cor.Clone
        Dim min_array() As Single
        If taille > 0 Then
            If (taille \ 2) * 2 = taille Then
                ReDim min_array(taille)
            Else
                ReDim min_array(taille - 1)
            End If
            For k_temp = pas To Nb_schift - 1 - pas
                current_index = -1
                For l_temp = k_temp - pas To k_temp + pas
                    current_index += 1
                    min_array(current_index) = y_profile_Cor2(l_temp)
                Next
                Array.Sort(min_array)
                ' A value of 100 with median 20 gives 80 / 100 = 0.8, which is replaced for a
                ' threshold of 0.5; a negative value gives a negative ratio and is never replaced.
                If Math.Abs(y_profile_Cor2(k_temp) - min_array(pas)) / y_profile_Cor2(k_temp) > threshold Then
                    y_profile_Cor(k_temp) = min_array(pas)
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' Modified z-score on first differences: differences far from their median, measured in units
    ''' of the median absolute deviation, mark spikes.
    ''' </summary>
    Private Sub Spike_Modif_Z_score()
        Dim I_Profile As Integer
        Dim threshold As Integer
        I_Profile = indice_profile_courant

        ' The threshold is stored in an Integer, so it is rounded: 3.5 becomes 4.
        threshold = Correction_Spike_param(1)
        Dim y_profile_Cor2() As Single = y_profile_Cor.Clone

        ' spec(i) is y(i+1) - y(i); the last entry repeats the one before so the array keeps
        ' Nb_schift values.
        Dim spec(Nb_schift - 1) As Double
        For i_temp = 0 To Nb_schift - 1 - 1
            spec(i_temp) = y_profile_Cor2(i_temp + 1) - y_profile_Cor2(i_temp)
        Next i_temp
        spec(Nb_schift - 1) = spec(Nb_schift - 1 - 1)

        Dim moyenne As Double
        moyenne = spec.Average()
        Dim Somme As Double
        Somme = spec.Sum

        Dim CarreteSamme, VarSp As Double
        For i_temp = 0 To Nb_schift - 1
            CarreteSamme += spec(i_temp) * spec(i_temp)

        Next
        VarSp = Math.Sqrt((CarreteSamme - Somme * Somme / Nb_schift) / (Nb_schift - 1))
        Dim spec2 As Double()
        spec2 = spec.Clone
        ' The element at Nb_schift \ 2 of the sorted copy is used as the median of the
        ' differences, and the same index of the sorted absolute deviations as the median absolute
        ' deviation.
        Vector.Sort(spec2, 0)
        Dim mediane As Double
        mediane = spec2(Nb_schift \ 2)

        spec2 = spec.Clone
        For j_temp = 0 To Nb_schift - 1
            spec2(j_temp) = Math.Abs(spec2(j_temp) - mediane)
        Next
        Vector.Sort(spec2, 0)
        Dim medianedeviation As Double
        medianedeviation = spec2(Nb_schift \ 2)

        For j_temp = 0 To Nb_schift - 1
            ' 0.6745 scales the median absolute deviation to a standard deviation for normal data;
            ' a score above the threshold marks index j.
            If (Math.Abs(0.6745 * (spec(j_temp) - mediane) / medianedeviation) > threshold) Then
                ' The marked point becomes the mean of the three points before it, or of points
                ' j+3..j+5 near the start; as this rewrites y_profile_Cor in place, a replaced
                ' value can feed later replacements.
                If j_temp > 3 Then
                    y_profile_Cor(j_temp) = (y_profile_Cor(j_temp - 3) + y_profile_Cor(j_temp - 2) + y_profile_Cor(j_temp - 1)) / 3
                Else
                    y_profile_Cor(j_temp) = (y_profile_Cor(j_temp + 3) + y_profile_Cor(j_temp + 4) + y_profile_Cor(j_temp + 5)) / 3
                End If

            End If
        Next
    End Sub


    ''' <summary>
    ''' Spike removal in the Haar wavelet domain: Correction_Spike_param(0) is passed to Accord's
    ''' Haar constructor and Correction_Spike_param(1) is the threshold in standard deviations.
    ''' </summary>
    Private Sub Spike_Wavelets()
        Spikes_presents = 0
        Dim y_profile_Cor_Temp(Nb_schift - 1) As Double
        Dim WT As New Accord.Math.Wavelets.Haar((Correction_Spike_param(0)))
        Dim standdev As Double
        For i_temp = 0 To Nb_schift - 1
            y_profile_Cor_Temp(i_temp) = y_profile_Cor(i_temp)
        Next i_temp

        ' The transform runs in place on a Double copy; the upper half of the array is then taken
        ' as the detail coefficients.
        WT.Forward(y_profile_Cor_Temp)
        Dim tablo3(Nb_schift \ 2 - 1) As Double
        Array.Copy(y_profile_Cor_Temp, Nb_schift \ 2, tablo3, 0, Nb_schift \ 2)
        Dim moyenneh As Double
        moyenneh = tablo3.Average()
        Dim Sommeh As Double
        Sommeh = tablo3.Sum
        Dim VarSp, CarreteSammeh As Double
        For i_temp = 0 To Nb_schift \ 2 - 1
            CarreteSammeh += tablo3(i_temp) * tablo3(i_temp)

        Next
        ' Sample standard deviation of the detail half from its sum and sum of squares.
        standdev = Math.Sqrt((CarreteSammeh - Sommeh * Sommeh / (Nb_schift \ 2)) / (Nb_schift \ 2 - 1))
        ' A detail more than Correction_Spike_param(1) deviations from its mean marks a spike:
        ' with a mean of 0, a deviation of 2 and a threshold of 3, a detail of 7 qualifies.
        For i_temp = Nb_schift \ 2 To Nb_schift - 1
            If Math.Abs(y_profile_Cor_Temp(i_temp) - moyenneh) > Correction_Spike_param(1) * standdev Then
                ' Only coefficients at least 5 places into the upper half are treated, so the
                ' approximation indices 5, 4 and 3 below the partner exist.
                If i_temp - Nb_schift \ 2 > 4 Then 'fait passer si(standdev<0.036, si =0.05 alorsOK)

                    'Il faut vérifier si c est un up/down ou un down/up
                    If Math.Abs(y_profile_Cor_Temp(i_temp - Nb_schift \ 2) - y_profile_Cor_Temp(i_temp - Nb_schift \ 2 + 1)) / y_profile_Cor_Temp(i_temp - Nb_schift \ 2) < 0.2 Then
                        'Correction d'un spike up/down
                        y_profile_Cor_Temp(i_temp) = 0
                        ' The detail is set to 0 and the matching approximation coefficient
                        ' becomes the mean of the coefficients 5, 4 and 3 places before it.
                        y_profile_Cor_Temp(i_temp - Nb_schift \ 2) = (y_profile_Cor_Temp(i_temp - Nb_schift \ 2 - 5) + y_profile_Cor_Temp(i_temp - Nb_schift \ 2 - 4) + y_profile_Cor_Temp(i_temp - Nb_schift \ 2 - 3)) / 3
                        ' In this case the next coefficient pair is treated as well, and the loop
                        ' index is advanced so the pair is not visited again.
                        If i_temp < Nb_schift - 1 Then
                            i_temp = i_temp + 1
                            y_profile_Cor_Temp(i_temp) = 0
                            y_profile_Cor_Temp(i_temp - Nb_schift \ 2) = (y_profile_Cor_Temp(i_temp - Nb_schift \ 2 - 5) + y_profile_Cor_Temp(i_temp - Nb_schift \ 2 - 4) + y_profile_Cor_Temp(i_temp - Nb_schift \ 2 - 3)) / 3
                        End If
                        Spikes_presents += 1
                    Else
                        'Correction d'un spike down/up
                        y_profile_Cor_Temp(i_temp) = 0
                        y_profile_Cor_Temp(i_temp - Nb_schift \ 2) = (y_profile_Cor_Temp(i_temp - Nb_schift \ 2 - 5) + y_profile_Cor_Temp(i_temp - Nb_schift \ 2 - 4) + y_profile_Cor_Temp(i_temp - Nb_schift \ 2 - 3)) / 3
                        Spikes_presents += 1
                    End If
                End If
            End If
        Next

        ' Accord's Haar.IWT inverts the modified coefficients in place, and the result overwrites
        ' y_profile_Cor.
        Accord.Math.Wavelets.Haar.IWT(y_profile_Cor_Temp)
        For i_temp = 0 To y_profile_Cor.Count - 1
            y_profile_Cor(i_temp) = y_profile_Cor_Temp(i_temp)
        Next i_temp

    End Sub

    ''' <summary>
    ''' Spike detection on absolute first differences through a Haar transform; marked regions are
    ''' replaced by running medians of 7 points.
    ''' </summary>
    Private Sub Spike_Lag_Wavelets()
        Dim ystandard() As Single
        Dim ystandard_Double(Nb_schift - 1) As Double
        Dim ystandard_Double_wt(Nb_schift - 1) As Double
        Dim Sommeb, Somme4b, moyenneb, VarSpb As Double
        Dim nf2 As Integer
        Spikes_presents = 0
        ystandard = y_profile_Cor.Clone
        ' Absolute differences between neighbours; the last entry repeats the one before.
        For i_temp = 0 To Nb_schift - 1 - 1
            ystandard_Double(i_temp) = Math.Abs(ystandard(i_temp + 1) - ystandard(i_temp))
        Next
        ystandard_Double(Nb_schift - 1) = ystandard_Double(Nb_schift - 1 - 1)

        Dim window As New Accord.Math.Wavelets.Haar((Correction_Spike_param(0)))
        ystandard_Double_wt = ystandard_Double.Clone
        window.Forward(ystandard_Double_wt)
        Dim tableau4(Nb_schift \ 2 - 1) As Double
        Array.Copy(ystandard_Double_wt, Nb_schift \ 2, tableau4, 0, Nb_schift \ 2)
        Dim moyennea As Double
        moyennea = tableau4.Average()
        Dim Sommea As Double
        Sommea = tableau4.Sum
        Dim VarSpa, CarreteSamme As Double
        For i_temp = 0 To Nb_schift \ 2 - 1
            CarreteSamme += tableau4(i_temp) * tableau4(i_temp)

        Next
        VarSpa = Math.Sqrt((CarreteSamme - Sommea * Sommea / (Nb_schift \ 2)) / (Nb_schift \ 2 - 1))
        ' The noise level comes from successive differences of the detail coefficients, which are
        ' less affected by a single large coefficient than the plain deviation.
        For i_temp = 0 To Nb_schift \ 2 - 1 - 1
            Somme4b += (tableau4(i_temp + 1) - tableau4(i_temp)) ^ 2
        Next i_temp
        VarSpb = Math.Sqrt(Somme4b / 2 / (Nb_schift \ 2 - 1 - 2))

        ' Median windows hold 2 * nf2 + 1 = 7 points and the median sits at index nf2.
        nf2 = 3
        Dim tableau_temp(nf2 * 2) As Double
        Dim Index_temp As Integer
        Index_temp = -2
        For i_temp = 0 To Nb_schift \ 2 - 1
            Index_temp += 2
            ' Detail coefficient i covers spectrum index 2i; the bounds keep the 7-point windows
            ' for points Index_temp .. Index_temp + 4 inside the array.
            If Index_temp > 4 And Index_temp + 4 + nf2 < Nb_schift - 1 Then
                ' A detail above Correction_Spike_param(1) times the noise level marks a spike:
                ' the five points from Index_temp become running medians.
                If Math.Abs(tableau4(i_temp)) > Correction_Spike_param(1) * VarSpb Then
                    For j_temp = 0 To 4
                        Dim k2 As Integer
                        k2 = -1
                        For m_temp = Index_temp + j_temp - nf2 To Index_temp + j_temp + nf2
                            k2 += 1
                            tableau_temp(k2) = y_profile_Cor(m_temp)
                        Next
                        ' As the medians are written back in place, later windows in the same
                        ' region already see the smoothed values.
                        Array.Sort(tableau_temp)
                        y_profile_Cor(Index_temp + j_temp) = tableau_temp(nf2)
                    Next
                    Spikes_presents += 1
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clusters the absolute first differences into two groups with Accord's KMeans; a group
    ''' holding under 5% of the points is taken as spikes.
    ''' </summary>
    Private Sub Spike_Kmeans()
        Dim kmeans As Accord.MachineLearning.KMeansClusterCollection = Nothing
        Dim lables() As Integer
        Dim data(Nb_schift - 1)() As Double
        Dim z_score() As Single
        Spikes_presents = 0
        Dim ystandard_Double() As Double

        ReDim z_score(Nb_schift - 1)
        For j_temp = 0 To Nb_schift - 1
            z_score(j_temp) = y_profile_Cor(j_temp)
        Next
        ReDim ystandard_Double(Nb_schift - 1)
        For i_temp = 0 To Nb_schift - 1 - 1
            ystandard_Double(i_temp) = Math.Abs(z_score(i_temp + 1) - z_score(i_temp))
        Next
        ystandard_Double(Nb_schift - 1) = ystandard_Double(Nb_schift - 1 - 1)

        ' A fixed seed makes the clustering, and so the correction, repeat exactly on the same
        ' data.
        Accord.Math.Random.Generator.Seed = 1


        ' Correction_Spike_param(1) sets the number of passes; each pass reclusters the
        ' differences as changed by the previous pass.
        For k As Single = 1 To Correction_Spike_param(1)
            ReDim Preserve data(Nb_schift - 1)
            For i = 0 To Nb_schift - 1
                ReDim Preserve data(i)(0 To 1)
                data(i)(0) = (Math.Abs(ystandard_Double(i)))
                data(i)(1) = 0
            Next


            ' Each point is (difference, 0), so only the difference magnitude separates the
            ' clusters.
            kmeans = (New KMeans(2)).Learn(data)
            lables = kmeans.Decide(data)
            Dim cluster_smallest As Integer
            cluster_smallest = 0
            Dim clul_mimim As Double
            ' The cluster with the smallest proportion of points is the spike candidate.
            clul_mimim = kmeans.Proportions(0)
            For j_temp = 1 To kmeans.Count - 1
                If kmeans.Proportions(j_temp) < clul_mimim Then
                    clul_mimim = kmeans.Proportions(j_temp)
                    cluster_smallest = j_temp
                End If
            Next
            ' Example: 30 of 1000 points is 3%, under 5%, so those points are corrected; 80 of
            ' 1000 is 8% and nothing is changed.
            If kmeans.Proportions(cluster_smallest) < 0.05 Then
                For j_temp = 0 To Nb_schift - 1
                    ' Points j - 1, j and j + 1 are replaced by means of three earlier points, in
                    ' both the differences and the spectrum copy; the first five points are never
                    ' changed.
                    If lables(j_temp) = cluster_smallest And j_temp > 4 Then
                        ystandard_Double(j_temp - 1) = (ystandard_Double(j_temp - 5) + ystandard_Double(j_temp - 4) + ystandard_Double(j_temp - 3)) / 3
                        z_score(j_temp - 1) = (z_score(j_temp - 5) + z_score(j_temp - 4) + z_score(j_temp - 3)) / 3
                        ystandard_Double(j_temp) = (ystandard_Double(j_temp - 4) + ystandard_Double(j_temp - 3) + ystandard_Double(j_temp - 2)) / 3
                        z_score(j_temp) = (z_score(j_temp - 4) + z_score(j_temp - 3) + z_score(j_temp - 2)) / 3
                        If j_temp < Nb_schift - 1 Then
                            ystandard_Double(j_temp + 1) = (ystandard_Double(j_temp - 3) + ystandard_Double(j_temp - 2) + ystandard_Double(j_temp - 1)) / 3
                            z_score(j_temp + 1) = (z_score(j_temp - 3) + z_score(j_temp - 2) + z_score(j_temp - 1)) / 3
                        End If
                        Spikes_presents += 1
                    End If
                Next
            End If

        Next

        ' The corrected copy replaces y_profile_Cor.
        For i_temp = 0 To Nb_schift - 1
            y_profile_Cor(i_temp) = z_score(i_temp)
        Next
    End Sub

    Private Sub Smooth_None()
    End Sub

    ''' <summary>
    ''' Median filter of width Correction_Smooth_param(0); a width of 0 or less leaves the profile
    ''' unchanged, and the first and last pas points are never changed.
    ''' </summary>
    Private Sub Smooth_Med()
        Dim I_Profile As Integer
        Dim taille As Integer
        Dim pas As Integer
        Dim current_index As Integer
        Dim min_array() As Single
        Dim y_profile_Cor2() As Single
        I_Profile = indice_profile_courant
        taille = Correction_Smooth_param(0)
        pas = Int(taille / 2)
        If taille > 0 Then
            If Int(taille / 2) * 2 = taille Then
                ReDim min_array(taille)
            Else
                ReDim min_array(taille - 1)
            End If
            y_profile_Cor2 = y_profile_Cor.Clone
            For k_temp = pas To Nb_schift - 1 - pas
                current_index = -1
                For l_temp = k_temp - pas To k_temp + pas
                    current_index += 1
                    min_array(current_index) = y_profile_Cor2(l_temp)
                Next l_temp
                Array.Sort(min_array)
                y_profile_Cor(k_temp) = min_array(pas)
            Next k_temp
        End If
    End Sub

    ''' <summary>
    ''' Correction_Smooth_param(0) is the polynomial order and Correction_Smooth_param(1) the window
    ''' width; the first and last pas points are never changed.
    ''' </summary>
    Private Sub Smooth_Sav_Gol()
        Dim I_Profile As Integer
        Dim taille As Integer
        Dim poly_temp As Integer
        Dim pas As Integer
        Dim somme As Single
        Dim current_index As Integer
        Dim y_profile_Cor2() As Single
        Dim max1 As Single
        Dim num1 As Single
        Dim num2, num12, num22 As Single
        Dim pente As Single

        I_Profile = indice_profile_courant
        poly_temp = Correction_Smooth_param(0)
        taille = Correction_Smooth_param(1)
        pas = Int(taille / 2)

        Select Case poly_temp
            Case 0 'moyenne simple
                ' Order 0 is a plain moving average divided by the number of points summed.
                y_profile_Cor2 = y_profile_Cor.Clone
                For k_temp = pas To Nb_schift - 1 - pas
                    somme = 0
                    current_index = -1
                    For l_temp = k_temp - pas To k_temp + pas
                        current_index += 1
                        somme += y_profile_Cor2(l_temp)
                    Next
                    ' current_index + 1 is the number of points summed, 2 * pas + 1.
                    y_profile_Cor(k_temp) = somme / (current_index + 1)
                Next
                Exit Sub
            Case 1 'Savitgol ordre 1
                y_profile_Cor2 = y_profile_Cor.Clone
                taille = 2 * pas + 1 ' an even width still sums 2 * pas + 1 points
                ' max1 is the sum of k and num12 the sum of k² for k = 0 .. taille - 1 (for 3
                ' points: 3 and 5).
                max1 = taille * (taille - 1) / 2
                num12 = taille * taille * taille / 3 - taille * taille / 2 + taille / 6
                For k_temp = pas To Nb_schift - 1 - pas
                    current_index = -1
                    num1 = 0 : num2 = 0
                    For l_temp = k_temp - pas To k_temp + pas
                        current_index += 1
                        num1 += y_profile_Cor2(l_temp)
                        num2 += y_profile_Cor2(l_temp) * current_index
                    Next
                    ' Least-squares line over the window, evaluated at the centre: for 1, 2, 6 the
                    ' slope is 2.5 and the intercept 0.5, giving 3.0 at k = 1, the plain mean of
                    ' the window.
                    pente = (max1 * num1 - taille * num2) / (max1 * max1 - taille * num12)
                    num22 = (num1 - pente * max1) / taille
                    y_profile_Cor(k_temp) = pente * pas + num22
                Next
                Exit Sub
            ' Orders 2 and 3 share the same smoothing kernels; only widths 5, 7 and 9 are handled.
            Case 2, 3 'poly2 et 3
                y_profile_Cor2 = y_profile_Cor.Clone
                Select Case taille
                    Case 5
                        For k_temp = pas To Nb_schift - 1 - pas
                            somme = 0
                            current_index = -1
                            For l_temp = k_temp - pas To k_temp + pas
                                current_index += 1
                                somme += y_profile_Cor2(l_temp) * Kernel_Sav_Gol_2_5(current_index)
                            Next
                            y_profile_Cor(k_temp) = somme / Kernel_Sav_Gol_2_5(5)
                        Next
                    Case 7
                        For k_temp = pas To Nb_schift - 1 - pas
                            somme = 0
                            current_index = -1
                            For l_temp = k_temp - pas To k_temp + pas
                                current_index += 1
                                somme += y_profile_Cor2(l_temp) * Kernel_Sav_Gol_2_7(current_index)
                            Next
                            y_profile_Cor(k_temp) = somme / Kernel_Sav_Gol_2_7(7)
                        Next
                    Case 9
                        For k_temp = pas To Nb_schift - 1 - pas
                            somme = 0
                            current_index = -1
                            For l_temp = k_temp - pas To k_temp + pas
                                current_index += 1
                                somme += y_profile_Cor2(l_temp) * Kernel_Sav_Gol_2_9(current_index)
                            Next
                            y_profile_Cor(k_temp) = somme / Kernel_Sav_Gol_2_9(9)
                        Next
                    ' Any other width leaves the profile unchanged.
                    Case Else
                        Exit Sub
                End Select
            ' Orders 4 and 5 share kernels and handle widths 7 and 9; orders with no case here
            ' leave the profile unchanged.
            Case 4, 5 'poly 4 et 5
                y_profile_Cor2 = y_profile_Cor.Clone
                Select Case taille
                    Case 7
                        For k_temp = pas To Nb_schift - 1 - pas
                            somme = 0
                            current_index = -1
                            For l_temp = k_temp - pas To k_temp + pas
                                current_index += 1
                                somme += y_profile_Cor2(l_temp) * Kernel_Sav_Gol_4_7(current_index)
                            Next
                            y_profile_Cor(k_temp) = somme / Kernel_Sav_Gol_4_7(7)
                        Next
                    Case 9
                        For k_temp = pas To Nb_schift - 1 - pas
                            somme = 0
                            current_index = -1
                            For l_temp = k_temp - pas To k_temp + pas
                                current_index += 1
                                somme += y_profile_Cor2(l_temp) * Kernel_Sav_Gol_4_9(current_index)
                            Next
                            y_profile_Cor(k_temp) = somme / Kernel_Sav_Gol_4_9(9)
                        Next
                    Case Else
                        Exit Sub
                End Select
        End Select
    End Sub


    Private Sub Smooth_Kernel()
    End Sub

    ''' <summary>
    ''' Writes the first derivative of y_profile_Cor into y_profile_Deriv; two zero arguments mean
    ''' that order and width come from Derive_param(1) and Derive_param(2).
    ''' </summary>
    Private Sub Derive_Sav_Gol(Optional ByRef Deriv_deg As Integer = 0, Optional ByRef Deriv_Size As Integer = 0)
        Dim I_Profile As Integer
        Dim taille As Integer
        Dim pas As Integer
        Dim poly_temp As Integer
        Dim somme As Single
        Dim current_index As Integer
        Dim y_profile_Cor2() As Single
        I_Profile = indice_profile_courant
        ReDim y_profile_Deriv(Nb_schift - 1)

        If Deriv_deg = 0 And Deriv_Size = 0 Then
            poly_temp = Derive_param(1)
            taille = Derive_param(2)
        Else
            poly_temp = Deriv_deg
            taille = Deriv_Size
        End If
        pas = Int(taille / 2)
        Select Case poly_temp
            ' Slope of a least-squares line over window indices 1 .. taille: for 2, 4, 6 the sums
            ' are 6, 14, 12 and 28, giving 2 per point, or 4 per shift unit when Pas_Shift is 0.5.
            Case 1
                y_profile_Cor2 = y_profile_Cor.Clone
                Dim max1 As Single
                Dim num1 As Single
                Dim num2, num12, num22 As Single
                max1 = taille * (taille + 1) / 2
                num12 = taille * taille * taille / 3 + taille * taille / 2 + taille / 6
                For k_temp = pas To Nb_schift - 1 - pas
                    current_index = 0
                    num1 = 0 : num2 = 0
                    For l_temp = k_temp - pas To k_temp + pas
                        current_index += 1
                        num1 += y_profile_Cor2(l_temp)
                        num2 += y_profile_Cor2(l_temp) * current_index
                    Next
                    num22 = (max1 * num1 - taille * num2) / (max1 * max1 - taille * num12)
                    y_profile_Deriv(k_temp) = num22 / Pas_Shift
                Next
                ' The first and last pas points copy the nearest computed value, so the derivative
                ' has no empty edges.
                For i_temp = 0 To pas - 1
                    y_profile_Deriv(i_temp) = y_profile_Deriv(pas)
                Next
                For i_temp = Nb_schift - pas To Nb_schift - 1
                    y_profile_Deriv(i_temp) = y_profile_Deriv(Nb_schift - 1 - pas)
                Next
                Exit Sub
            ' Kernel sum over the window divided by the kernel divisor and by Pas_Shift; a width
            ' with no kernel leaves zeros that the edge copy spreads.
            Case 2, 3
                y_profile_Cor2 = y_profile_Cor.Clone
                Select Case taille
                    Case 5
                        For k_temp = pas To Nb_schift - 1 - pas
                            somme = 0
                            current_index = -1
                            For l_temp = k_temp - pas To k_temp + pas
                                current_index += 1
                                somme += y_profile_Cor2(l_temp) * Kernel_Sav_Gol_Deriv_2_5(current_index)
                            Next
                            y_profile_Deriv(k_temp) = somme / Kernel_Sav_Gol_Deriv_2_5(5) / Pas_Shift
                        Next
                    Case 7
                        For k_temp = pas To Nb_schift - 1 - pas
                            somme = 0
                            current_index = -1
                            For l_temp = k_temp - pas To k_temp + pas
                                current_index += 1
                                somme += y_profile_Cor2(l_temp) * Kernel_Sav_Gol_Deriv_2_7(current_index)
                            Next
                            y_profile_Deriv(k_temp) = somme / Kernel_Sav_Gol_Deriv_2_7(7) / Pas_Shift
                        Next
                    Case 9
                        For k_temp = pas To Nb_schift - 1 - pas
                            somme = 0
                            current_index = -1
                            For l_temp = k_temp - pas To k_temp + pas
                                current_index += 1
                                somme += y_profile_Cor2(l_temp) * Kernel_Sav_Gol_Deriv_2_9(current_index)
                            Next
                            y_profile_Deriv(k_temp) = somme / Kernel_Sav_Gol_Deriv_2_9(9) / Pas_Shift
                        Next
                End Select
                For i_temp = 0 To pas - 1
                    y_profile_Deriv(i_temp) = y_profile_Deriv(pas)
                Next
                For i_temp = Nb_schift - pas To Nb_schift - 1
                    y_profile_Deriv(i_temp) = y_profile_Deriv(Nb_schift - 1 - pas)
                Next
            Case 4, 5
                y_profile_Cor2 = y_profile_Cor.Clone
                Select Case taille
                    Case 5
                        For k_temp = pas To Nb_schift - 1 - pas
                            somme = 0
                            current_index = -1
                            For l_temp = k_temp - pas To k_temp + pas
                                current_index += 1
                                somme += y_profile_Cor2(l_temp) * Kernel_Sav_Gol_Deriv_4_5(current_index)
                            Next
                            y_profile_Deriv(k_temp) = somme / Kernel_Sav_Gol_Deriv_4_5(5) / Pas_Shift
                        Next
                    Case 7
                        For k_temp = pas To Nb_schift - 1 - pas
                            somme = 0
                            current_index = -1
                            For l_temp = k_temp - pas To k_temp + pas
                                current_index += 1
                                somme += y_profile_Cor2(l_temp) * Kernel_Sav_Gol_Deriv_4_7(current_index)
                            Next
                            y_profile_Deriv(k_temp) = somme / Kernel_Sav_Gol_Deriv_4_7(7) / Pas_Shift
                        Next
                    Case 9
                        For k_temp = pas To Nb_schift - 1 - pas
                            somme = 0
                            current_index = -1
                            For l_temp = k_temp - pas To k_temp + pas
                                current_index += 1
                                somme += y_profile_Cor2(l_temp) * Kernel_Sav_Gol_Deriv_4_9(current_index)
                            Next
                            y_profile_Deriv(k_temp) = somme / Kernel_Sav_Gol_Deriv_4_9(9) / Pas_Shift
                        Next
                End Select
                For i_temp = 0 To pas - 1
                    y_profile_Deriv(i_temp) = y_profile_Deriv(pas)
                Next
                For i_temp = Nb_schift - pas To Nb_schift - 1
                    y_profile_Deriv(i_temp) = y_profile_Deriv(Nb_schift - 1 - pas)
                Next
            ' Any other order gives an all-zero derivative except 0.1 at index 0.
            Case Else
                For i_temp = 0 To Nb_schift - 1
                    y_profile_Deriv(i_temp) = 0
                Next
                y_profile_Deriv(0) = 0.1
        End Select



    End Sub

    ''' <summary>
    ''' Writes the second derivative of y_profile_Cor into y_profile_Deriv2, with the same parameter
    ''' rule as Derive_Sav_Gol; the kernel sum is divided by Pas_Shift twice.
    ''' </summary>
    Private Sub Derive2_Sav_Gol(Optional ByRef Deriv_deg As Integer = 0, Optional ByRef Deriv_Size As Integer = 0)
        Dim I_Profile As Integer
        Dim taille As Integer
        Dim pas As Integer
        Dim poly_temp As Integer
        Dim somme As Single
        Dim current_index As Integer
        Dim y_profile_Cor2() As Single
        I_Profile = indice_profile_courant
        ReDim y_profile_Deriv2(Nb_schift - 1)

        If Deriv_deg = 0 And Deriv_Size = 0 Then
            poly_temp = Derive_param(1)
            taille = Derive_param(2)
        Else
            poly_temp = Deriv_deg
            taille = Deriv_Size
        End If
        pas = Int(taille / 2)
        Select Case poly_temp
            ' Only orders 2 to 5 with widths 5, 7 or 9 produce values; the edges copy the nearest
            ' computed point.
            Case 2, 3
                y_profile_Cor2 = y_profile_Cor.Clone
                Select Case taille
                    Case 5
                        For k_temp = pas To Nb_schift - 1 - pas
                            somme = 0
                            current_index = -1
                            For l_temp = k_temp - pas To k_temp + pas
                                current_index += 1
                                somme += y_profile_Cor2(l_temp) * Kernel_Sav_Gol_Deriv2_2_5(current_index)
                            Next
                            y_profile_Deriv2(k_temp) = somme / Kernel_Sav_Gol_Deriv2_2_5(5) / Pas_Shift / Pas_Shift
                        Next
                    Case 7
                        For k_temp = pas To Nb_schift - 1 - pas
                            somme = 0
                            current_index = -1
                            For l_temp = k_temp - pas To k_temp + pas
                                current_index += 1
                                somme += y_profile_Cor2(l_temp) * Kernel_Sav_Gol_Deriv2_2_7(current_index)
                            Next
                            y_profile_Deriv2(k_temp) = somme / Kernel_Sav_Gol_Deriv2_2_7(7) / Pas_Shift / Pas_Shift
                        Next
                    Case 9
                        For k_temp = pas To Nb_schift - 1 - pas
                            somme = 0
                            current_index = -1
                            For l_temp = k_temp - pas To k_temp + pas
                                current_index += 1
                                somme += y_profile_Cor2(l_temp) * Kernel_Sav_Gol_Deriv2_2_9(current_index)
                            Next
                            y_profile_Deriv2(k_temp) = somme / Kernel_Sav_Gol_Deriv2_2_9(9) / Pas_Shift / Pas_Shift
                        Next
                End Select
                For i_temp = 0 To pas - 1
                    y_profile_Deriv2(i_temp) = y_profile_Deriv2(pas)
                Next
                For i_temp = Nb_schift - pas To Nb_schift - 1
                    y_profile_Deriv2(i_temp) = y_profile_Deriv2(Nb_schift - 1 - pas)
                Next
            Case 4, 5
                y_profile_Cor2 = y_profile_Cor.Clone
                Select Case taille
                    Case 5
                        For k_temp = pas To Nb_schift - 1 - pas
                            somme = 0
                            current_index = -1
                            For l_temp = k_temp - pas To k_temp + pas
                                current_index += 1
                                somme += y_profile_Cor2(l_temp) * Kernel_Sav_Gol_Deriv2_4_5(current_index)
                            Next
                            y_profile_Deriv2(k_temp) = somme / Kernel_Sav_Gol_Deriv2_4_5(5) / Pas_Shift / Pas_Shift
                        Next
                    Case 7
                        For k_temp = pas To Nb_schift - 1 - pas
                            somme = 0
                            current_index = -1
                            For l_temp = k_temp - pas To k_temp + pas
                                current_index += 1
                                somme += y_profile_Cor2(l_temp) * Kernel_Sav_Gol_Deriv2_4_7(current_index)
                            Next
                            y_profile_Deriv2(k_temp) = somme / Kernel_Sav_Gol_Deriv2_4_7(7) / Pas_Shift / Pas_Shift
                        Next
                    Case 9
                        For k_temp = pas To Nb_schift - 1 - pas
                            somme = 0
                            current_index = -1
                            For l_temp = k_temp - pas To k_temp + pas
                                current_index += 1
                                somme += y_profile_Cor2(l_temp) * Kernel_Sav_Gol_Deriv2_4_9(current_index)
                            Next
                            y_profile_Deriv2(k_temp) = somme / Kernel_Sav_Gol_Deriv2_4_9(9) / Pas_Shift / Pas_Shift
                        Next
                End Select
                For i_temp = 0 To pas - 1
                    y_profile_Deriv2(i_temp) = y_profile_Deriv2(pas)
                Next
                For i_temp = Nb_schift - pas To Nb_schift - 1
                    y_profile_Deriv2(i_temp) = y_profile_Deriv2(Nb_schift - 1 - pas)
                Next
            ' Any other order gives zeros except 0.1 at index 0.
            Case Else
                For i_temp = 0 To Nb_schift - 1
                    y_profile_Deriv2(i_temp) = 0
                Next
                y_profile_Deriv2(0) = 0.1
        End Select


    End Sub


    ''' <summary>
    ''' Builds the model over the fit window as a sum of peaks of Pearson VII shape, Intens * (1 +
    ''' v²)^(-Fact_Form) with v = (x - centre) / FWHM; at the centre a peak equals its intensity.
    ''' </summary>
    Sub Calcul_Profile()
        Dim i1, imin, imax As Integer
        Dim s1, Varray As Single
        imin = Fit_Indice_Inf
        imax = Fit_Indice_Sup
        ' Both arrays are reallocated, so the sum starts from zero; Fit_Indice_Sup must exceed
        ' Fit_Indice_Inf and be at most Nb_schift.
        ReDim y_profile_Fit(imax - imin - 1)
        ReDim x_profile_Fit(imax - imin - 1)
        'Cré un x temp
        i1 = -1
        For k_temp = imin To imax - 1
            i1 += 1
            x_profile_Fit(i1) = x_profile(k_temp)
        Next
        ' From here the indices are relative to the window start.
        imin = 0
        imax = i1 + 1
        For k_temp = 0 To Fit_Nb_Peak - 1
            If Fit_Wave_Num(k_temp) > 0.0 Then
                For i_temp = imin To imax - 1
                    ' With Fact_Form 1, a point one FWHM from the centre gives v = 1 and half the
                    ' intensity.
                    Varray = (x_profile_Fit(i_temp) - Fit_Wave_Num(k_temp)) / Fit_FWHM(k_temp)
                    y_profile_Fit(i_temp) += Fit_Intens(k_temp) * (1 + Varray * Varray) ^ (-Fit_Fact_Form(k_temp))
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fits the Fit_Nb_Peak peaks over the fit window: intensity, position, width and shape of each
    ''' peak are searched by Dichotomie around the current values (the position within its
    ''' Fit_Wave_Num_Largeur, the others between 0 and twice their value), then Fit_Rp holds the
    ''' residual and the fitted profile is recomputed.
    ''' </summary>
    Sub Calcul_Profile_Fit()
        ' Builds x_profile_Fit first, as Calcul_RP evaluates the model on it.
        Calcul_Profile()
        ' Four parameters per peak in the order intensity, centre, width, shape; lower bounds not
        ' set stay 0.
        Dim Param(4 * Fit_Nb_Peak - 1), Param_inf(4 * Fit_Nb_Peak - 1), Param_sup(4 * Fit_Nb_Peak - 1) As Double
        For k_temp = 0 To Fit_Nb_Peak - 1
            ' Dichotomie only uses upper minus lower bound as the initial search span around the
            ' current value: intensity, width and shape vary by ±their own value, the centre by
            ' ±half of Fit_Wave_Num_Largeur.
            Param(4 * k_temp) = Fit_Intens(k_temp) : Param_sup(4 * k_temp) = 2 * Fit_Intens(k_temp)
            Param(4 * k_temp + 1) = Fit_Wave_Num(k_temp)
            Param_inf(4 * k_temp + 1) = Fit_Wave_Num(k_temp) - Fit_Wave_Num_Largeur(k_temp) / 2
            Param_sup(4 * k_temp + 1) = Fit_Wave_Num(k_temp) + Fit_Wave_Num_Largeur(k_temp) / 2
            Param(4 * k_temp + 2) = Fit_FWHM(k_temp) : Param_sup(4 * k_temp + 2) = 2 * Fit_FWHM(k_temp)
            Param(4 * k_temp + 3) = Fit_Fact_Form(k_temp) : Param_sup(4 * k_temp + 3) = 2 * Fit_Fact_Form(k_temp)
        Next
        ' Param is passed ByRef and replaced by the best set found.
        Dichotomie(Param, Param_inf, Param_sup)
        For k_temp = 0 To Fit_Nb_Peak - 1
            ' Peaks with a centre of 0 or less keep their old values, matching their exclusion
            ' from the model.
            If Fit_Wave_Num(k_temp) > 0.0 Then
                Fit_Intens(k_temp) = CSng(Param(4 * k_temp))
                Fit_Wave_Num(k_temp) = CSng(Param(4 * k_temp + 1))
                Fit_FWHM(k_temp) = CSng(Param(4 * k_temp + 2))
                Fit_Fact_Form(k_temp) = CSng(Param(4 * k_temp + 3))
            End If
        Next
        ' One residual for the whole fit is stored in every peak's slot.
        Dim Rp As Single = CSng(Calcul_RP(Param))
        For k_temp = 0 To Fit_Nb_Peak - 1
            Fit_Rp(k_temp) = Rp
        Next
        ' Recomputes the model with the fitted parameters.
        Calcul_Profile()
    End Sub

    ''' <summary>
    ''' Test of the routines: writes the synthetic spectra of Genere_Profile.
    ''' </summary>
    Sub test_les_routines()
        Genere_Profile()
    End Sub

    ''' <summary>
    ''' Relative residual of a parameter set: square root of the sum of squared residuals over the
    ''' sum of squared data in the fit window; data 10, 20 against model 9, 22 gives sqrt(5 / 500) =
    ''' 0.1.
    ''' </summary>
    Function Calcul_RP(ByRef Param() As Double) As Double
        Dim y_calcul() As Double
        Dim Rendement_temp As Double
        Dim Somme1, Somme2 As Double
        Dim condit As Integer
        Dim Intens, Wave_Num, FWHM, Fact_Form, Varray As Double
        'Создаим переменную
        ReDim y_calcul(ModulepublicDeclarations.lo_RAMA.x_profile_Fit.Length - 1)
        'Начинаем
        condit = -1
        ' Param holds four values per peak, read in the same order Calcul_Profile_Fit packs them.
        For j_temp = 0 To Fit_Nb_Peak - 1
            condit += 1
            Intens = Param(condit)

            condit += 1
            Wave_Num = Param(condit)

            condit += 1
            FWHM = Param(condit)

            condit += 1
            Fact_Form = Param(condit)
            ' The peak model is evaluated on this object's x_profile_Fit, while the window length
            ' and the data come from ModulepublicDeclarations.lo_RAMA, so both must describe the
            ' same window.
            If Fit_Wave_Num(j_temp) > 0.0 Then
                For i_temp = 0 To ModulepublicDeclarations.lo_RAMA.x_profile_Fit.Length - 1
                    Varray = (x_profile_Fit(i_temp) - Wave_Num) / FWHM   'Текущая длина волны - длина волны пика делить на полуширину
                    y_calcul(i_temp) += Intens * (1 + Varray * Varray) ^ (-Fact_Form)    'Добавляем пик в общую сумму для каждой длины волны
                Next
            End If
        Next

        ' Data index i maps to y_profile_Cor(i + Fit_Indice_Inf), the first point of the window.
        For i_temp = 0 To ModulepublicDeclarations.lo_RAMA.x_profile_Fit.Length - 1
            Varray = ModulepublicDeclarations.lo_RAMA.y_profile_Cor(i_temp + ModulepublicDeclarations.lo_RAMA.Fit_Indice_Inf)
            Somme1 += (Varray * Varray)
            Somme2 += ((Varray - y_calcul(i_temp)) ^ 2)
        Next
        ' Data that are all zero give 100000 instead of a division by zero.
        If Somme1 <> 0.0 Then
            Rendement_temp = Math.Sqrt(Somme2 / Somme1)
        Else
            Rendement_temp = 100000
        End If
        Return Rendement_temp
    End Function


    ''' <summary>
    ''' Variant where each residual is divided by its data value before squaring, so every point
    ''' weighs by its relative error; the same division by the sum of squared data follows.
    ''' </summary>
    Function Calcul_RP_Bas(ByRef Param() As Double) As Double
        Dim y_calcul() As Double
        Dim Rendement_temp As Double
        Dim Somme1, Somme2 As Double
        Dim condit As Integer
        Dim Intens, Wave_Num, FWHM, Fact_Form, Varray As Double
        ReDim y_calcul(ModulepublicDeclarations.lo_RAMA.x_profile_Fit.Length - 1)
        condit = -1
        For j_temp = 0 To Fit_Nb_Peak - 1
            condit += 1
            Intens = Param(condit)

            condit += 1
            Wave_Num = Param(condit)

            condit += 1
            FWHM = Param(condit)

            condit += 1
            Fact_Form = Param(condit)
            If Fit_Wave_Num(j_temp) > 0.0 Then
                For i_temp = 0 To ModulepublicDeclarations.lo_RAMA.x_profile_Fit.Length - 1
                    Varray = (x_profile_Fit(i_temp) - Wave_Num) / FWHM
                    y_calcul(i_temp) += Intens * (1 + Varray * Varray) ^ (-Fact_Form)
                Next
            End If
        Next

        For i_temp = 0 To ModulepublicDeclarations.lo_RAMA.x_profile_Fit.Length - 1
            Varray = ModulepublicDeclarations.lo_RAMA.y_profile_Cor(i_temp + ModulepublicDeclarations.lo_RAMA.Fit_Indice_Inf)
            Somme1 += (Varray * Varray)
            Somme2 += ((Varray - y_calcul(i_temp)) / Varray) ^ 2 'Вычисление СКО - Сумма квадратов разности точек сигнала и суммы вычесленных пиков для каждой точки рассчета
        Next
        If Somme1 <> 0.0 Then
            Rendement_temp = Math.Sqrt(Somme2 / Somme1)
        Else
            Rendement_temp = 100000
        End If
        Return Rendement_temp
    End Function


    ''' <summary>
    ''' Random search: trial sets are drawn uniformly in Param ± half the span and scored by
    ''' Calcul_RP, first once around the start, then in rounds whose span halves after each round
    ''' without improvement.
    ''' </summary>
    Private Sub Dichotomie(ByRef Param() As Double, ByRef Param_inf() As Double, ByRef Param_sup() As Double)
        Dim Dimin As Integer
        Dim NbLimit As Integer
        Dim TestByLoop As Integer
        Dim step1, dist, Comp1, Compmin As Double
        Dim Seuil As Double

        Dim Pas_initial() As Double
        Dim test_temp() As Double
        Dim Min_temp() As Double
        Dim Comp_temp() As Double

        Dimin = Param.Length
        NbLimit = 5000
        Seuil = 0.0001
        ReDim Pas_initial(0 To Dimin - 1)
        ReDim test_temp(0 To Dimin - 1)
        ReDim Min_temp(0 To Dimin - 1)
        ReDim Comp_temp(0 To Dimin - 1)

        ' At most 20 refinement rounds of 5001 trials each, after a first round of 5001 trials.
        TestByLoop = 20
        For i_temp = 0 To Dimin - 1
            Pas_initial(i_temp) = Param_sup(i_temp) - Param_inf(i_temp)
        Next i_temp


        ' The first round always replaces Param with its best trial, even when that trial scores
        ' worse than Param itself.
        Compmin = Double.MaxValue
        For i_temp = 0 To NbLimit
            For j_temp = 0 To Dimin - 1
                ' 0.5 - Rnd() lies in (-0.5, 0.5], so each value moves by at most half its span;
                ' after the first round the bounds are no longer enforced.
                test_temp(j_temp) = Param(j_temp) + (0.5 - Rnd()) * Pas_initial(j_temp)
            Next j_temp
            Comp1 = Calcul_RP(test_temp)
            If Compmin > Comp1 Then
                Compmin = Comp1
                For j_temp = 0 To Dimin - 1
                    Min_temp(j_temp) = test_temp(j_temp)
                Next j_temp
            End If
        Next i_temp
        ' Param is ByRef, so the caller sees this new array.
        Param = Min_temp.Clone


        dist = Double.MaxValue
        Dim boucletemp As Integer
        boucletemp = 0

        ' Runs until a round's best is within 0.0001 of the best so far or 20 rounds pass; an
        ' improving round sets dist equal to Compmin, so the loop also ends right after an
        ' improvement.
        Do While Math.Abs(Compmin - dist) > Seuil And boucletemp < TestByLoop
            boucletemp += 1
            dist = Double.MaxValue
            For i_temp = 0 To NbLimit
                For j_temp = 0 To Dimin - 1
                    test_temp(j_temp) = Param(j_temp) + (0.5 - Rnd()) * Pas_initial(j_temp)
                Next j_temp
                Comp1 = Calcul_RP(test_temp)
                If dist > Comp1 Then
                    dist = Comp1
                    For j_temp = 0 To Dimin - 1
                        Comp_temp(j_temp) = test_temp(j_temp)
                    Next j_temp
                End If
            Next i_temp
            ' A better round moves the search centre to its best trial; otherwise all spans halve
            ' to search more finely.
            If dist < Compmin Then
                Param = Comp_temp.Clone
                Min_temp = Comp_temp.Clone
                Compmin = dist
            Else
                For j_temp = 0 To Dimin - 1
                    Pas_initial(j_temp) = Pas_initial(j_temp) / 2
                Next j_temp
            End If
        Loop

        ' Returns the best set found, copied into Param.
        For i_temp = 0 To Dimin - 1
            Param(i_temp) = Min_temp(i_temp)
        Next
    End Sub

    ''' <summary>
    ''' 10(p0 + 1)² + p1², smallest (0) at (-1, 0); at (0, 0) it gives 10.
    ''' </summary>
    Function Calcul_FCT(ByRef Param() As Double) As Double

        Return 10 * (Param(0) + 1) ^ 2 + Param(1) ^ 2
    End Function

    ''' <summary>
    ''' Gradient of Calcul_FCT: at (0, 0) it is (20, 0).
    ''' </summary>
    Function Grad_Calcul_FCT(ByRef Param() As Double) As Double()
        Dim value(Param.Length - 1) As Double

        value(0) = 20 * (Param(0) + 1)
        value(1) = 2 * Param(1)

        Return value
    End Function
    ''' <summary>
    ''' Negative sum of the first two parameters.
    ''' </summary>
    Function Calcul_FCT_2(ByRef Param() As Double) As Double

        Return -Param(0) - Param(1)
    End Function



    ''' <summary>
    ''' Writes synthetic single-peak spectra to PCA_test.txt under DirName_TORVATRO, in the coordinate
    ''' layout import_RAMAN_HORIBA_txt reads. The first column is the row within a group and the
    ''' second the group number.
    ''' </summary>
    Sub Genere_Profile()
        Dim OutputFile_temp As StreamWriter
        Dim Info_String As String 'A,agg = 0, 1, 2, 3
        Dim t As Single
        Dim taille, nbpic As Integer
        Dim j_temp, agg_temp, i3, i4, z As Integer
        Dim jndex1, jndex2 As Integer
        Dim wn1, wn2, wn3, wn4, fact_form1, fact_form2, fact_form3, fact_form4 As Single
        Dim dint1, dint2, dint3, dint4 As Single
        Dim pasWN_min1, pasWN_min2, pasWN_min3, pasWN_min4 As Single

        Dim pasWN_max1, pasWN_max2, pasWN_max3, pasWN_max4 As Single
        Dim slope_Noise(1) As Single
        Dim wn As Single
        Dim wn_array() As Single
        Dim y_calcul() As Single
        Dim x_array() As Single
        Dim y_array() As Single
        Dim size_array() As Single
        Dim shape_array() As Single
        Dim somme As Double
        Dim sigma_Noise, offset_Noise, ds_var, value As Single


        ' 500 points on a shift axis from 1000 to 1998 in steps of 2, 10 spectra per group.
        jndex1 = 0 : jndex2 = 499
        z = 10
        nbpic = 1

        ReDim wn_array(0 To jndex2 - jndex1)
        ReDim y_calcul(0 To jndex2 - jndex1)

        For i3 = jndex1 To jndex2
            wn_array(i3) = 1000 + i3 * 2
        Next


        ReDim x_array(0 To nbpic - 1)
        ReDim y_array(0 To nbpic - 1)
        ReDim size_array(0 To nbpic - 1)
        ReDim shape_array(0 To nbpic - 1)


        ' Overwrites PCA_test.txt in that directory without asking.
        OutputFile_temp = New StreamWriter(DirName_TORVATRO & "\PCA_test.txt")

        ' Two leading tabs tell import_RAMAN_HORIBA_txt that coordinate columns follow on each
        ' line.
        Info_String = vbTab & vbTab

        For i3 = jndex1 To jndex2 - 1
            Info_String = Info_String & wn_array(i3).ToString & vbTab
        Next
        Info_String = Info_String & wn_array(jndex2).ToString
        OutputFile_temp.WriteLine((Info_String))

        ' First set of groups: centre 1250, width 10, height 85, shape 1.3, with the centre drawn
        ' within ±2.5 per spectrum.
        x_array(0) = 1250
        y_array(0) = 10
        size_array(0) = 85
        shape_array(0) = 1.3
        offset_Noise = 5
        slope_Noise(0) = 0
        slope_Noise(1) = 0
        sigma_Noise = 0
        ' Groups 0 to 6; with the other two sets this gives 16 groups of 10, 160 spectra in all.
        For agg_temp = 0 To 6
            For j_temp = 0 To z - 1
                ReDim y_calcul(0 To jndex2 - jndex1)
                For k_temp = 0 To nbpic - 1
                    ' Each spectrum gets its own random centre; with sigma_Noise and slope_Noise
                    ' at 0, no width or intensity noise is added.
                    t = x_array(k_temp) + (0.5 - Rnd()) * offset_Noise
                    For i3 = jndex1 To jndex2
                        wn = (wn_array(i3) - t) / (y_array(k_temp) + (0.5 - Rnd()) * sigma_Noise)
                        y_calcul(i3) += size_array(k_temp) * (1 + wn * wn) ^ (-shape_array(k_temp))
                    Next
                Next
                ' Row within the group, then group number; the importer reads these as Y and X,
                ' giving a grid of 16 X by 10 Y.
                Info_String = j_temp.ToString & vbTab & agg_temp.ToString & vbTab


                ' Values are written with the current culture, as the importer parses them with
                ' it.
                For i3 = jndex1 To jndex2 - 1
                    somme = (y_calcul(i3) + slope_Noise(0) + (0.5 - Rnd()) * slope_Noise(1))
                    Info_String = Info_String & somme.ToString & vbTab
                Next
                Info_String = Info_String & y_calcul(jndex2).ToString
                OutputFile_temp.WriteLine(Info_String)
            Next
        Next

        ' Groups 7 to 9: centre 1500 drawn within ±20, width 15, height 65.
        x_array(0) = 1500
        y_array(0) = 15
        size_array(0) = 65
        shape_array(0) = 1.3
        offset_Noise = 40
        slope_Noise(0) = 0
        slope_Noise(1) = 0
        sigma_Noise = 0
        For agg_temp = 7 To 9
            For j_temp = 0 To z - 1
                ReDim y_calcul(0 To jndex2 - jndex1)
                For k_temp = 0 To nbpic - 1
                    t = x_array(k_temp) + (0.5 - Rnd()) * offset_Noise
                    For i3 = jndex1 To jndex2
                        wn = (wn_array(i3) - t) / (y_array(k_temp) + (0.5 - Rnd()) * sigma_Noise)
                        y_calcul(i3) += size_array(k_temp) * (1 + wn * wn) ^ (-shape_array(k_temp))
                    Next
                Next
                Info_String = j_temp.ToString & vbTab & agg_temp.ToString & vbTab


                For i3 = jndex1 To jndex2 - 1
                    somme = (y_calcul(i3) + slope_Noise(0) + (0.5 - Rnd()) * slope_Noise(1))
                    Info_String = Info_String & somme.ToString & vbTab
                Next
                Info_String = Info_String & y_calcul(jndex2).ToString
                OutputFile_temp.WriteLine(Info_String)
            Next
        Next

        ' Groups 10 to 15: centre 1750 drawn within ±50, width 8, height 95.
        x_array(0) = 1750
        y_array(0) = 8
        size_array(0) = 95
        shape_array(0) = 1.3
        offset_Noise = 100
        slope_Noise(0) = 0
        slope_Noise(1) = 0
        sigma_Noise = 0
        For agg_temp = 10 To 15
            For j_temp = 0 To z - 1
                ReDim y_calcul(0 To jndex2 - jndex1)
                For k_temp = 0 To nbpic - 1
                    t = x_array(k_temp) + (0.5 - Rnd()) * offset_Noise
                    For i3 = jndex1 To jndex2
                        wn = (wn_array(i3) - t) / (y_array(k_temp) + (0.5 - Rnd()) * sigma_Noise)
                        y_calcul(i3) += size_array(k_temp) * (1 + wn * wn) ^ (-shape_array(k_temp))
                    Next
                Next
                Info_String = j_temp.ToString & vbTab & agg_temp.ToString & vbTab


                For i3 = jndex1 To jndex2 - 1
                    somme = (y_calcul(i3) + slope_Noise(0) + (0.5 - Rnd()) * slope_Noise(1))
                    Info_String = Info_String & somme.ToString & vbTab
                Next
                Info_String = Info_String & y_calcul(jndex2).ToString
                OutputFile_temp.WriteLine(Info_String)
            Next
        Next
        ' Closing the writer flushes the buffered text to the file.
        OutputFile_temp.Close()

    End Sub


End Class
