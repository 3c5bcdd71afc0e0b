' Holds a set of Raman spectra and runs a correction chain on one of them at a time. Spectra sit
' in les_Prof_Raman with their y arrays sized to Nb_schift, and indice_profile_courant selects the
' one Correction works on. Correction runs a fixed sequence: a background method writes y_profile
' minus a background into y_profile_Cor, a smoothing method rewrites y_profile_Cor in place, and a
' Savitzky-Golay derivative reads y_profile_Cor into y_profile_Deriv or y_profile_Deriv2. Each
' stage is picked by a string and parameters in Les_Corr_Raman. Read_bin_Profile and
' Write_bin_Profile move one profile through a file opened by number, in matching field order.
Option Explicit On

Public Class RAMA_2

    ''' <summary>
    ''' One spectrum and its processed versions. y_profile is the input to every background method,
    ''' y_profile_Cor receives the background-corrected and then smoothed values, and
    ''' y_profile_Deriv and y_profile_Deriv2 receive derivatives of y_profile_Cor. Arrays are
    ''' reference types, so the copy of this structure returned by les_Prof_Raman(i) still points at
    ''' the stored arrays; that is why the correction methods can write elements through
    ''' les_Prof_Raman(i) and have the change kept.
    ''' </summary>
    Public Structure Profile_Raman
        Dim x_position As single
        Dim y_position As single
        Dim x_profile() As single
        Dim y_profile_orig() As single
        Dim y_profile() As single
        Dim y_profile_sum_int() As single
        Dim y_profile_Cor() As single
        Dim y_profile_Deriv() As single
        Dim y_profile_Deriv2() As single
        Dim Fit_Nb_Peak As Integer
        Dim Fit_Pic_Courant As Integer
        Dim Fit_Color() As Color
        Dim Fit_Rwp() As single
        Dim Fit_Rp() As single
        Dim Fit_Intens() As single
        Dim Fit_Wave_Num() As single
        Dim Fit_Wave_Num_Largeur() As single
        Dim Fit_FWHM() As single
        Dim Fit_Fact_Form() As single
        Dim Fit_Delta_Intens() As single
        Dim Fit_Delta_Wave_Num() As single
        Dim Fit_Delta_FWHM() As single
        Dim Fit_Delta_Fact_Form() As single
    End Structure

    ''' <summary>
    ''' Selects and parameterises the three correction stages: Bkg is None, Piedestal, Rolling_Ball
    ''' or Local_Min, Smooth is None, Local_Med or Sav_Goll, and Derive is Sav_Goll. Bkg_param(0) is
    ''' the pedestal height, the local-min half width or the rolling-ball block size, and
    ''' Bkg_param(1) the ball radius; Smooth_param(0) is the median window or the fit degree and
    ''' Smooth_param(1) the fit window; Derive_param holds order, degree and window. Any other
    ''' string makes Correction skip that stage.
    ''' </summary>
    Public Structure Corrections_Raman
        Dim Bkg As String
        Dim Bkg_param() As Single
        Dim Smooth As String
        Dim Smooth_param() As Single
        Dim Derive As String
        Dim Derive_param() As Single
    End Structure

    Public Structure Mask_Raman
        Dim Mask() As Integer
    End Structure


    Public Nom_Fichier As String
    Public Comment As String
    Public NbpixX As Integer
    Public NbpixY As Integer
    Public Nbpix As Integer
    Public stepX As Single
    Public stepY As Single
    Public leminX As Single
    Public lemaxX As Single
    Public leminY As Single
    Public lemaxY As Single
    ''' <summary>
    ''' Number of points in a profile, one value shared by all profiles; each Read_bin_Profile call
    ''' overwrites it, and every correction loop uses it as its bound.
    ''' </summary>
    Public Nb_schift As Integer
    ''' <summary>
    ''' Spacing between points on the x axis; derivative results are divided by it once for the
    ''' first and twice for the second derivative, turning per-point values into per-x-unit values.
    ''' </summary>
    Public Pas_Shift As Single
    Public Le_min_min As Single
    Public Le_max_max As Single
    Public X_ram() As Single
    Public Y_ram() As Single
    ''' <summary>
    ''' Index into les_Prof_Raman of the profile that Correction and all its stages read and write;
    ''' it must be set before Correction is called.
    ''' </summary>
    Public indice_profile_courant As Integer
    ''' <summary>
    ''' Profiles are reached by index, and the correction methods write into their arrays in place.
    ''' </summary>
    Public les_Prof_Raman As New List(Of Profile_Raman)
    Public le_Prof_Courant As Profile_Raman
    Public le_Prof_Somme As Profile_Raman
    Public Les_Corr_Raman As Corrections_Raman
    Public Le_Mask_Raman As Mask_Raman

    ''' <summary>
    ''' Savitzky-Golay smoothing weights for degree 2 (also used for 3) and degree 4 (also used for
    ''' 5), windows of 5, 7 or 9 points. The last entry of each array is the divisor and equals the
    ''' sum of the weights, for example -3 + 12 + 17 + 12 - 3 = 35, so a constant signal comes back
    ''' unchanged.
    ''' </summary>
    Private Kernel_Sav_Gol_2_5() As Single = {-3, 12, 17, 12, -3, 35}
    Private Kernel_Sav_Gol_2_7() As Single = {-2, 3, 6, 7, 6, 3, -2, 21}
    Private Kernel_Sav_Gol_2_9() As Single = {-21, 14, 39, 54, 59, 54, 39, 14, -21, 231}
    Private Kernel_Sav_Gol_4_7() As Single = {5, -30, 75, 131, 75, -30, 5, 231}
    Private Kernel_Sav_Gol_4_9() As Single = {15, -55, 30, 135, 179, 135, 30, -55, 15, 429}

    ''' <summary>
    ''' First-derivative weights with the divisor last; the weights sum to zero, so a constant
    ''' offset gives a zero slope. For y equal to the point index, the degree-2, 5-point kernel
    ''' gives (4 + 1 + 0 + 1 + 4) / 10 = 1 per point.
    ''' </summary>
    Private Kernel_Sav_Gol_Deriv_2_5() As Single = {-2, -1, 0, 1, 2, 10}
    Private Kernel_Sav_Gol_Deriv_2_7() As Single = {-3, -2, -1, 0, 1, 2, 3, 28}
    Private Kernel_Sav_Gol_Deriv_2_9() As Single = {-4, -3, -2, -1, 0, 1, 2, 3, 4, 60}
    Private Kernel_Sav_Gol_Deriv_4_5() As Single = {1, -8, 0, 8, -1, 12}
    Private Kernel_Sav_Gol_Deriv_4_7() As Single = {22, -67, -58, 0, 58, 67, -22, 252}
    Private Kernel_Sav_Gol_Deriv_4_9() As Single = {86, -142, -193, -126, 0, 126, 193, 142, -86, 1188}


    ''' <summary>
    ''' Second-derivative weights with the divisor last, again summing to zero. For y = k², the
    ''' degree-2, 5-point kernel gives (8 - 1 + 0 - 1 + 8) / 7 = 2, the second derivative of k².
    ''' </summary>
    Private Kernel_Sav_Gol_Deriv2_2_5() As Single = {2, -1, -2, -1, 2, 7}
    Private Kernel_Sav_Gol_Deriv2_2_7() As Single = {5, 0, -3, -4, -3, 0, 5, 42}
    Private Kernel_Sav_Gol_Deriv2_2_9() As Single = {28, 7, -8, -17, -20, -17, -8, 7, 28, 462}
    Private Kernel_Sav_Gol_Deriv2_4_5() As Single = {-3, 48, -90, 48, -3, 36}
    Private Kernel_Sav_Gol_Deriv2_4_7() As Single = {-117, 603, -171, -630, -171, 603, -117, 1188}
    Private Kernel_Sav_Gol_Deriv2_4_9() As Single = {-4158, 12243, 4983, -6963, -12210, -6963, 4983, 12243, -4158, 56628}

    ''' <summary>
    ''' Reads one profile, field by field, in exactly the order Write_bin_Profile writes them; a
    ''' change to either method must be mirrored in the other, or every later field is read into the
    ''' wrong place.
    ''' </summary>
    Private Sub Read_bin_Profile(ByRef Num_Fich As Integer, ByRef prf_ram As Profile_Raman)

        FileGetObject(Num_Fich, prf_ram.x_position)
        FileGetObject(Num_Fich, prf_ram.y_position)
        ' The point count goes into the class-wide Nb_schift, so the last profile read sets the
        ' length that all correction loops assume.
        FileGetObject(Num_Fich, Nb_schift)

        ' The seven y arrays are sized from the count just read, before they are filled.
        ReDim prf_ram.x_profile(0 To Nb_schift - 1)
        ReDim prf_ram.y_profile_orig(0 To Nb_schift - 1)
        ReDim prf_ram.y_profile(0 To Nb_schift - 1)
        ReDim prf_ram.y_profile_sum_int(0 To Nb_schift - 1)
        ReDim prf_ram.y_profile_Cor(0 To Nb_schift - 1)
        ReDim prf_ram.y_profile_Deriv(0 To Nb_schift - 1)
        ReDim prf_ram.y_profile_Deriv2(0 To Nb_schift - 1)

        FileGetObject(Num_Fich, prf_ram.x_profile)
        FileGetObject(Num_Fich, prf_ram.y_profile_orig)
        FileGetObject(Num_Fich, prf_ram.y_profile)
        FileGetObject(Num_Fich, prf_ram.y_profile_sum_int)
        FileGetObject(Num_Fich, prf_ram.y_profile_Cor)
        FileGetObject(Num_Fich, prf_ram.y_profile_Deriv)
        FileGetObject(Num_Fich, prf_ram.y_profile_Deriv2)
        FileGetObject(Num_Fich, prf_ram.Fit_Nb_Peak)
        FileGetObject(Num_Fich, prf_ram.Fit_Color)
        FileGetObject(Num_Fich, prf_ram.Fit_Rwp)
        FileGetObject(Num_Fich, prf_ram.Fit_Rp)
        FileGetObject(Num_Fich, prf_ram.Fit_Intens)
        FileGetObject(Num_Fich, prf_ram.Fit_Wave_Num)
        FileGetObject(Num_Fich, prf_ram.Fit_Wave_Num_Largeur)
        FileGetObject(Num_Fich, prf_ram.Fit_FWHM)
        FileGetObject(Num_Fich, prf_ram.Fit_Fact_Form)
        FileGetObject(Num_Fich, prf_ram.Fit_Delta_Intens)
        FileGetObject(Num_Fich, prf_ram.Fit_Delta_Wave_Num)
        FileGetObject(Num_Fich, prf_ram.Fit_Delta_FWHM)
        FileGetObject(Num_Fich, prf_ram.Fit_Delta_Fact_Form)
    End Sub

    ''' <summary>
    ''' Writes one profile in the layout Read_bin_Profile expects.
    ''' </summary>
    Private Sub Write_bin_Profile(ByRef Num_Fich As Integer, ByRef prf_ram As Profile_Raman)

        FilePutObject(Num_Fich, prf_ram.x_position)
        FilePutObject(Num_Fich, prf_ram.y_position)
        ' The class-wide Nb_schift is written, not the length of this profile's arrays; the two
        ' must agree for Read_bin_Profile to size the arrays to match the data that follows.
        FilePutObject(Num_Fich, Nb_schift)

        FilePutObject(Num_Fich, prf_ram.x_profile)
        FilePutObject(Num_Fich, prf_ram.y_profile_orig)
        FilePutObject(Num_Fich, prf_ram.y_profile)
        FilePutObject(Num_Fich, prf_ram.y_profile_sum_int)
        FilePutObject(Num_Fich, prf_ram.y_profile_Cor)
        FilePutObject(Num_Fich, prf_ram.y_profile_Deriv)
        FilePutObject(Num_Fich, prf_ram.y_profile_Deriv2)
        FilePutObject(Num_Fich, prf_ram.Fit_Nb_Peak)
        FilePutObject(Num_Fich, prf_ram.Fit_Color)
        FilePutObject(Num_Fich, prf_ram.Fit_Rwp)
        FilePutObject(Num_Fich, prf_ram.Fit_Rp)
        FilePutObject(Num_Fich, prf_ram.Fit_Intens)
        FilePutObject(Num_Fich, prf_ram.Fit_Wave_Num)
        FilePutObject(Num_Fich, prf_ram.Fit_Wave_Num_Largeur)
        FilePutObject(Num_Fich, prf_ram.Fit_FWHM)
        FilePutObject(Num_Fich, prf_ram.Fit_Fact_Form)
        FilePutObject(Num_Fich, prf_ram.Fit_Delta_Intens)
        FilePutObject(Num_Fich, prf_ram.Fit_Delta_Wave_Num)
        FilePutObject(Num_Fich, prf_ram.Fit_Delta_FWHM)
        FilePutObject(Num_Fich, prf_ram.Fit_Delta_Fact_Form)
    End Sub

    ''' <summary>
    ''' Runs the three stages on the current profile. The order matters: only the background stage
    ''' fills y_profile_Cor from y_profile, smoothing then rewrites y_profile_Cor in place, and the
    ''' derivative reads the smoothed y_profile_Cor.
    ''' </summary>
    Public Sub Correction()

        ' An unknown Bkg value leaves y_profile_Cor holding whatever it held before, and the later
        ' stages work on that.
        Select Case Les_Corr_Raman.Bkg
            Case "None"
                Back_Ground_None()
            Case "Piedestal"
                Back_Ground_Piedestal()
            Case "Rolling_Ball"
                Back_Ground_Roll_Ball()
            Case "Local_Min"
                Back_Ground_Local_Min()
        End Select

        Select Case Les_Corr_Raman.Smooth
            Case "None"
                Smooth_None()
            Case "Local_Med"
                Smooth_Med()
            Case "Sav_Goll"
                Smooth_Sav_Gol()
        End Select

        ' Derive_param(0) picks the order, 1 for the first derivative and 2 for the second; any
        ' other value, or a Derive other than Sav_Goll, leaves both derivative arrays untouched.
        Select Case Les_Corr_Raman.Derive
            Case "Sav_Goll"
                Select Case Les_Corr_Raman.Derive_param(0)
                    Case 1
                        Derive_Sav_Gol()
                    Case 2
                        Derive2_Sav_Gol()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Estimates a background by lowering a circular arc (the ball) under the profile and subtracts
    ''' it into y_profile_Cor. The profile can first be averaged in blocks of Bkg_param(0) points,
    ''' with the radius divided by the same factor. Nodes are then found on the reduced profile by
    ''' three passes (interior, left edge, right edge) and linearly interpolated back to full
    ''' resolution before the subtraction.
    ''' </summary>
    Private Sub Back_Ground_Roll_Ball()
        ' adapte de Fiji
        Dim l_i, a_i, b_i As Integer
        Dim a, b As Integer
        Dim i As Integer
        Dim k, d, z, zmin, yb, value As Single
        Dim half_ball As Integer
        Dim floatingBackground() As Single
        Dim halfway As Single
        Dim index As Integer
        Dim Piedestal As Single
        Dim ball_radius As Integer
        Dim Array_X_Ball() As Integer
        Dim Array_Y_Ball_Int() As Single
        Dim Loc_Prof() As Single
        Dim Nodes_Array() As Single
        Dim Intval As Integer
        Dim Nb_Intervals As Integer
        Dim Cpt As Integer
        Dim compteur As Integer
        Dim px, py, pz, pa As Single
        Dim pl As Integer
        Dim prof_courant As Integer
        Dim ball_Smooth As Single
        Dim Pas_Moyen As Single

        prof_courant = indice_profile_courant

        ' Bkg_param is Single, so assigning it to an Integer rounds to the nearest whole number,
        ' with halves going to the even one.
        ball_radius = Les_Corr_Raman.Bkg_param(1)

        ReDim Array_X_Ball(0 To ball_radius)
        ' The array gets 2 * ball_radius + 1 slots, enough for offsets of up to half_ball on each
        ' side, since half_ball is never larger than a non-negative radius.
        ReDim Array_Y_Ball_Int(ball_radius * 2)

        halfway = ball_radius * ball_radius
        zmin = Single.MaxValue

        Cpt = Nb_schift
        ReDim floatingBackground(0 To Cpt - 1)

        ' Nb_Intervals is the averaging block size; 0 or 1 keeps every point.
        Nb_Intervals = Les_Corr_Raman.Bkg_param(0)

        Select Case Nb_Intervals
            Case 0, 1
                ball_Smooth = ball_radius
                halfway = ball_Smooth * ball_Smooth
                half_ball = ball_Smooth
                ReDim Nodes_Array(0 To Cpt - 1)
                ReDim Loc_Prof(0 To Cpt - 1)
                For index = 0 To Cpt - 1
                    Loc_Prof(index) = les_Prof_Raman(prof_courant).y_profile(index)
                Next
            Case 2
                ' Pairs are averaged, so Cpt becomes Nb_schift \ 2 and a trailing odd point is
                ' dropped. The radius is halved, so 25 becomes 12.5, and half_ball rounds to 12.
                Cpt \= 2
                ball_Smooth = ball_radius / 2
                halfway = ball_Smooth * ball_Smooth
                half_ball = ball_Smooth
                ReDim Nodes_Array(0 To Cpt - 1)
                ReDim Loc_Prof(0 To Cpt - 1)
                compteur = -1
                For index = 0 To Nb_schift - 2 Step 2
                    compteur += 1
                    value = les_Prof_Raman(prof_courant).y_profile(index) + les_Prof_Raman(prof_courant).y_profile(index + 1)
                    Loc_Prof(compteur) = value / 2
                Next
            Case Is > 2
                ' Blocks of Nb_Intervals points are averaged. With 1000 points and blocks of 3,
                ' Cpt is 333 and the loop below visits index 0, 3, ... 996, the last block
                ' covering points 996 to 998, so point 999 is left out.
                Cpt \= Nb_Intervals
                ball_Smooth = ball_radius / Nb_Intervals
                halfway = ball_Smooth * ball_Smooth
                half_ball = ball_Smooth
                ReDim Nodes_Array(0 To Cpt - 1)
                ReDim Loc_Prof(0 To Cpt - 1)
                compteur = -1
                For index = 0 To Nb_schift - Nb_Intervals Step Nb_Intervals
                    compteur += 1
                    value = 0
                    For pl = 0 To Nb_Intervals - 1
                        value += les_Prof_Raman(prof_courant).y_profile(index + pl)
                    Next
                    Loc_Prof(compteur) = value / Nb_Intervals
                Next
            ' Negative block sizes land here and are treated as no averaging.
            Case Else
                ball_Smooth = ball_radius
                halfway = ball_Smooth * ball_Smooth
                half_ball = ball_Smooth
                ReDim Nodes_Array(0 To Cpt - 1)
                ReDim Loc_Prof(0 To Cpt - 1)
                For index = 0 To Cpt - 1
                    Loc_Prof(index) = les_Prof_Raman(prof_courant).y_profile(index)
                Next
        End Select


        ' A zero radius only subtracts the lowest value of the possibly averaged profile from
        ' every full-resolution point; without averaging, the lowest point ends at zero.
        If ball_radius = 0 Then
            Piedestal = Accord.Math.Matrix.Min(Loc_Prof)
            For index = 0 To Nb_schift - 1
                les_Prof_Raman(prof_courant).y_profile_Cor(index) = les_Prof_Raman(prof_courant).y_profile(index) - Piedestal
            Next
            Exit Sub
        End If

        'Compute average step
        Pas_Moyen = (Accord.Math.Matrix.Max(les_Prof_Raman(prof_courant).x_profile) - Accord.Math.Matrix.Min(les_Prof_Raman(prof_courant).x_profile)) / Nb_schift

        ' create upper profile values ball basis
        For a = -half_ball To half_ball
            ' Ball heights for offsets -half_ball to half_ball follow the circle sqrt(r² - a²),
            ' scaled by the average x step. Where r² - a² <= 0 the entry becomes -2, so the > -1
            ' tests below skip it: with half_ball 10 and r² = 100 only the two outer offsets are
            ' skipped, and offset 6 gets height 8 * Pas_Moyen.
            k = halfway - a * a
            If k <= 0 Then
                Array_Y_Ball_Int(a + half_ball) = -2
            Else
                Array_Y_Ball_Int(a + half_ball) = System.Math.Sqrt(k) * Pas_Moyen
            End If
        Next

        '********************** Pass 1 *****************************

        For l_i = half_ball To Cpt - half_ball - 1
            ' Pass 1 covers nodes whose whole ball fits inside the reduced profile. z starts at
            ' Single.MaxValue so any valid point replaces it, and yb stays 0 if no point
            ' qualifies.
            z = zmin
            yb = 0
            For i = 0 To half_ball * 2
                value = Array_Y_Ball_Int(i)
                If value > -1 Then
                    b = l_i + i - half_ball
                    ' Contact points are limited to indices 1 to Cpt - 2, so the first and last
                    ' points of the reduced profile are never used as contacts.
                    If b < Cpt - 1 And b > 0 Then
                        ' d is the profile value minus the ball height at that offset; the offset
                        ' with the smallest d is where the ball, lowered onto the profile, touches
                        ' first.
                        d = Loc_Prof(b) - value
                        If d < z Then
                            z = d
                            ' The node keeps the raw profile value at the contact point, not d and
                            ' not the height of the ball's centre.
                            yb = Loc_Prof(b)
                        End If
                    End If
                End If
            Next

            Nodes_Array(l_i) = yb
        Next

        ' ********** Pass 2 ****************

        For a_i = 0 To half_ball - 1
            ' Pass 2 repeats the search for the first half_ball nodes, where part of the ball lies
            ' before index 0; those offsets are skipped.
            l_i = a_i
            z = zmin
            yb = 0
            For i = 0 To half_ball * 2
                value = Array_Y_Ball_Int(i)
                If l_i + i - half_ball < 0 Then Continue For
                If value > -1 Then
                    b = l_i + i - half_ball
                    If b < Cpt - 1 And b > 0 Then
                        d = Loc_Prof(l_i + i - half_ball) - value
                        If d < z Then
                            z = d
                            yb = Loc_Prof(b)
                        End If
                    End If
                End If
            Next
            Nodes_Array(a_i) = yb
        Next

        '****** Pass 3 ***********

        For b_i = Cpt - half_ball To Cpt - 1
            ' Pass 3 does the same for the last half_ball nodes, skipping offsets past the end of
            ' the reduced profile.
            l_i = b_i
            z = zmin
            yb = 0
            For i = 0 To half_ball * 2
                value = Array_Y_Ball_Int(i)
                If l_i + i - half_ball > Cpt - 1 Then Continue For
                If value > -1 Then
                    b = l_i + i - half_ball
                    If b < Cpt - 1 And b > 0 Then
                        d = Loc_Prof(l_i + i - half_ball) - value
                        If d < z Then
                            z = d
                            yb = Loc_Prof(b)
                        End If
                    End If
                End If
            Next
            Nodes_Array(b_i) = yb
        Next

        ' ******Interpolate*********

        If Nb_Intervals >= 2 Then
            ' There is one node per block, and each full-resolution point is placed between node
            ' Intval and the next one at the fraction pl / Nb_Intervals.
            pa = Nb_Intervals
            For compteur = 0 To Nb_schift - 1
                ' The clamp to Cpt * Nb_Intervals - Nb_Intervals - 1 keeps Intval at most Cpt - 2,
                ' so Intval + 1 is still a valid node. With blocks of 2 and Cpt = 500, point 999
                ' clamps to 997, Intval is 498 and pl is 1, which gives the midpoint of nodes 498
                ' and 499.
                Intval = Microsoft.VisualBasic.Int(Math.Min(compteur, Cpt * Nb_Intervals - Nb_Intervals - 1) / Nb_Intervals)
                pl = compteur Mod Nb_Intervals
                px = pl
                py = Nodes_Array(Intval + 1) - Nodes_Array(Intval)
                pz = px * py / pa
                floatingBackground(compteur) = Nodes_Array(Intval) + pz
            Next
        Else
            ' Without averaging there is one node per point, so the nodes are used as the
            ' background directly.
            floatingBackground = Nodes_Array.Clone
        End If

        '******** Subtract the interpolated background *****
        For Cpt = 0 To Nb_schift - 1
            ' The loop reuses Cpt as its counter, so Cpt no longer holds the node count. Results
            ' can be negative where the profile dips below the interpolated background.
            les_Prof_Raman(prof_courant).y_profile_Cor(Cpt) = les_Prof_Raman(prof_courant).y_profile(Cpt) - floatingBackground(Cpt)
        Next


    End Sub

    ''' <summary>
    ''' Copies y_profile into y_profile_Cor unchanged; the smoothing and derivative stages read only
    ''' y_profile_Cor, so this copy is what feeds them.
    ''' </summary>
    Private Sub Back_Ground_None()
        Dim x_i As Integer
        Dim prof_courant As Integer

        prof_courant = indice_profile_courant

        For x_i = 0 To Nb_schift - 1
            les_Prof_Raman(prof_courant).y_profile_Cor(x_i) = les_Prof_Raman(prof_courant).y_profile(x_i)
        Next
    End Sub

    ''' <summary>
    ''' Subtracts the fixed height Bkg_param(0) from every point, so points below that height come
    ''' out negative.
    ''' </summary>
    Private Sub Back_Ground_Piedestal()
        Dim x_i As Integer
        Dim prof_courant As Integer
        Dim H_Piedestal As Single


        prof_courant = indice_profile_courant
        H_Piedestal = Les_Corr_Raman.Bkg_param(0)
        For x_i = 0 To Nb_schift - 1
            les_Prof_Raman(prof_courant).y_profile_Cor(x_i) = les_Prof_Raman(prof_courant).y_profile(x_i) - H_Piedestal
        Next

    End Sub

    ''' <summary>
    ''' Subtracts from each point the minimum of y_profile over a window around it, with
    ''' Bkg_param(0) as the half width h. Each window contains its own point, so every value written
    ''' is zero or positive, and h = 0 turns every point into 0.
    ''' </summary>
    Private Sub Back_Ground_Local_Min()
        Dim prof_courant, h_local_min As Integer
        Dim x_i As Integer
        Dim i As Integer
        Dim min_local As Single


        prof_courant = indice_profile_courant
        h_local_min = Les_Corr_Raman.Bkg_param(0)
        ' For the first points the window runs forward, from x_i to x_i + h. The next loop
        ' recomputes points h onward with a centred window of 2h + 1 points, cut short at the last
        ' point, so only points 0 to h - 1 keep the forward result. With h = 2, point 1 uses
        ' points 1..3 and point 10 uses points 8..12.
        For x_i = 0 To Nb_schift - 1 - h_local_min
            min_local = les_Prof_Raman(prof_courant).y_profile(x_i)
            ' The forward window stays in range because x_i stops at Nb_schift - 1 - h.
            For i = x_i To x_i + h_local_min
                If min_local > les_Prof_Raman(prof_courant).y_profile(i) Then
                    min_local = les_Prof_Raman(prof_courant).y_profile(i)
                End If
            Next
            les_Prof_Raman(prof_courant).y_profile_Cor(x_i) = les_Prof_Raman(prof_courant).y_profile(x_i) - min_local
        Next
        For x_i = h_local_min To Nb_schift - 1
            min_local = les_Prof_Raman(prof_courant).y_profile(x_i)
            ' The lower bound x_i - h never drops below 0, because x_i starts at h.
            For i = x_i - h_local_min To Math.Min(x_i + h_local_min, Nb_schift - 1)
                If min_local > les_Prof_Raman(prof_courant).y_profile(i) Then
                    min_local = les_Prof_Raman(prof_courant).y_profile(i)
                End If
            Next
            les_Prof_Raman(prof_courant).y_profile_Cor(x_i) = les_Prof_Raman(prof_courant).y_profile(x_i) - min_local
        Next
    End Sub

    Private Sub Smooth_None()


    End Sub

    ''' <summary>
    ''' Median filter applied in place on y_profile_Cor, with a window of Smooth_param(0) points
    ''' rounded up to an odd count: both 4 and 5 give h_shift_med = 2 and a 5-point window. The
    ''' first and last h_shift_med points keep their values, and a window of 0 or less does nothing.
    ''' </summary>
    Private Sub Smooth_Med()
        Dim x_i, compteur, prof_courant, h_smooth_med, h_shift_med As Integer
        Dim temp_arr(), source_arr() As Single

        prof_courant = indice_profile_courant
        h_smooth_med = Les_Corr_Raman.Smooth_param(0)
        h_shift_med = Microsoft.VisualBasic.Int(h_smooth_med / 2)

        If h_smooth_med > 0 Then
            ' temp_arr holds exactly 2 * h_shift_med + 1 values whether the length is even (0 to
            ' h) or odd (0 to h - 1), and after sorting, its middle element at index h_shift_med
            ' is the median.
            If (Microsoft.VisualBasic.Int(h_smooth_med / 2) * 2) = h_smooth_med Then
                ReDim temp_arr(0 To h_smooth_med)
            Else
                ReDim temp_arr(0 To h_smooth_med - 1)
            End If


            ' Windows read from this copy, so points already filtered do not feed into later
            ' windows.
            source_arr = les_Prof_Raman(prof_courant).y_profile_Cor.Clone

            For x_i = h_shift_med To Nb_schift - 1 - h_shift_med
                compteur = -1
                For i = x_i - h_shift_med To x_i + h_shift_med
                    compteur += 1
                    temp_arr(compteur) = source_arr(i)
                Next
                Array.Sort(of single)(temp_arr)
                 les_Prof_Raman(prof_courant).y_profile_Cor(x_i) = temp_arr(h_shift_med)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Smooths y_profile_Cor in place. Smooth_param(0) picks the degree and Smooth_param(1) the
    ''' window length; a window spans 2 * h + 1 points with h = Int(length / 2), and the first and
    ''' last h points keep their values. Degrees 2 to 5 act only on window lengths that have a
    ''' kernel (5, 7, 9 for degrees 2 and 3; 7, 9 for degrees 4 and 5), and any other combination
    ''' leaves y_profile_Cor as it was.
    ''' </summary>
    Private Sub Smooth_Sav_Gol()
        Dim x_i, prof_courant, h_smooth_sav_gol, l_smooth_sav_gol, h_shift_sav_gol, compteur As Integer
        Dim temp_value As Single
        Dim temp_arr() As Single
        Dim Ct1, Ct0, Di, val_1, val_2, si As Single


        prof_courant = indice_profile_courant
        h_smooth_sav_gol = Les_Corr_Raman.Smooth_param(0)
        l_smooth_sav_gol = Les_Corr_Raman.Smooth_param(1)
        h_shift_sav_gol = Microsoft.VisualBasic.Int(l_smooth_sav_gol / 2)

        Select Case h_smooth_sav_gol
            Case 0
                ' Degree 0 is a plain moving average, where compteur + 1 is the point count, 5 for
                ' a 5-point window.
                temp_arr = les_Prof_Raman(prof_courant).y_profile_Cor.Clone
                For x_i = h_shift_sav_gol To Nb_schift - 1 - h_shift_sav_gol
                    temp_value = 0
                    compteur = -1
                    For i = x_i - h_shift_sav_gol To x_i + h_shift_sav_gol
                        compteur += 1
                        temp_value += temp_arr(i)
                    Next
                    les_Prof_Raman(prof_courant).y_profile_Cor(x_i) = temp_value / (compteur + 1)
                Next
            Case 1
                temp_arr = les_Prof_Raman(prof_courant).y_profile_Cor.Clone
                l_smooth_sav_gol = 2 * h_shift_sav_gol + 1 ' an even length still sums 2 * h + 1 points
                ' Ct1 and Ct0 are the sums of k and k² for k = 0 to n - 1, matching compteur in
                ' the loop below; for n = 5 they are 10 and 30.
                Ct1 = l_smooth_sav_gol * (l_smooth_sav_gol - 1) / 2
                Ct0 = 1 / 3 * l_smooth_sav_gol ^ 3 - 1 / 2 * l_smooth_sav_gol ^ 2 + 1 / 6 * l_smooth_sav_gol
                For x_i = h_shift_sav_gol To Nb_schift - 1 - h_shift_sav_gol
                    compteur = -1
                    val_1 = 0
                    val_2 = 0
                    For i = x_i - h_shift_sav_gol To x_i + h_shift_sav_gol
                        compteur += 1
                        val_1 += temp_arr(i)
                        val_2 += temp_arr(i) * compteur
                    Next
                    ' Di is the least-squares slope of the window against k, written with
                    ' numerator and denominator both negated; si is the intercept.
                    Di = (Ct1 * val_1 - l_smooth_sav_gol * val_2) / (Ct1 * Ct1 - l_smooth_sav_gol * Ct0)
                    si = (val_1 - Di * Ct1) / l_smooth_sav_gol
                    ' The fitted line is evaluated at k = h, which is the mean of k, so the result
                    ' equals the window mean that degree 0 gives.
                    les_Prof_Raman(prof_courant).y_profile_Cor(x_i) = Di * h_shift_sav_gol + si
                Next
            Case 2, 3
                temp_arr = les_Prof_Raman(prof_courant).y_profile_Cor.Clone
                ' Kernel weights are applied by window position compteur, and the total is divided
                ' by the kernel's last entry.
                Select Case l_smooth_sav_gol
                    Case 5
                        For x_i = h_shift_sav_gol To Nb_schift - 1 - h_shift_sav_gol
                            temp_value = 0
                            compteur = -1
                            For i = x_i - h_shift_sav_gol To x_i + h_shift_sav_gol
                                compteur += 1
                                temp_value += temp_arr(i) * Kernel_Sav_Gol_2_5(compteur)
                            Next
                            les_Prof_Raman(prof_courant).y_profile_Cor(x_i) = temp_value / Kernel_Sav_Gol_2_5(5)
                        Next
                    Case 7
                        For x_i = h_shift_sav_gol To Nb_schift - 1 - h_shift_sav_gol
                            temp_value = 0
                            compteur = -1
                            For i = x_i - h_shift_sav_gol To x_i + h_shift_sav_gol
                                compteur += 1
                                temp_value += temp_arr(i) * Kernel_Sav_Gol_2_7(compteur)
                            Next
                            les_Prof_Raman(prof_courant).y_profile_Cor(x_i) = temp_value / Kernel_Sav_Gol_2_7(7)
                        Next
                    Case 9
                        For x_i = h_shift_sav_gol To Nb_schift - 1 - h_shift_sav_gol
                            temp_value = 0
                            compteur = -1
                            For i = x_i - h_shift_sav_gol To x_i + h_shift_sav_gol
                                compteur += 1
                                temp_value += temp_arr(i) * Kernel_Sav_Gol_2_9(compteur)
                            Next
                            les_Prof_Raman(prof_courant).y_profile_Cor(x_i) = temp_value / Kernel_Sav_Gol_2_9(9)
                        Next
                End Select
            Case 4, 5

                temp_arr = les_Prof_Raman(prof_courant).y_profile_Cor.Clone
                ' Degrees 4 and 5 have no 5-point kernel, so a 5-point window leaves the profile
                ' unchanged here.
                Select Case l_smooth_sav_gol
                    Case 7
                        For x_i = h_shift_sav_gol To Nb_schift - 1 - h_shift_sav_gol
                            temp_value = 0
                            compteur = -1
                            For i = x_i - h_shift_sav_gol To x_i + h_shift_sav_gol
                                compteur += 1
                                temp_value += temp_arr(i) * Kernel_Sav_Gol_4_7(compteur)
                            Next
                            les_Prof_Raman(prof_courant).y_profile_Cor(x_i) = temp_value / Kernel_Sav_Gol_4_7(7)
                        Next
                    Case 9
                        For x_i = h_shift_sav_gol To Nb_schift - 1 - h_shift_sav_gol
                            temp_value = 0
                            compteur = -1
                            For i = x_i - h_shift_sav_gol To x_i + h_shift_sav_gol
                                compteur += 1
                                temp_value += temp_arr(i) * Kernel_Sav_Gol_4_9(compteur)
                            Next
                            les_Prof_Raman(prof_courant).y_profile_Cor(x_i) = temp_value / Kernel_Sav_Gol_4_9(9)
                        Next
                End Select
        End Select

    End Sub

    Private Sub Smooth_Kernel()

    End Sub

    ''' <summary>
    ''' First derivative of y_profile_Cor into y_profile_Deriv. Derive_param(1) picks the degree and
    ''' Derive_param(2) the window length. Interior points get the fitted slope or kernel result
    ''' divided by Pas_Shift, and the first and last h points then copy the nearest computed value:
    ''' with 100 points and a 5-point window, points 2 to 97 are computed, 0 and 1 copy point 2, and
    ''' 98 and 99 copy point 97.
    ''' </summary>
    Private Sub Derive_Sav_Gol()
        Dim compteur, x_i, prof_courant, l_derive_sav_gol, h_shift_sav_gol, degree As Integer
        Dim temp_value As Single
        Dim temp_arr() As Single
        Dim Ct1, Ct0, val_1, val_2 As Single


        prof_courant = indice_profile_courant
        degree = Les_Corr_Raman.Derive_param(1)
        l_derive_sav_gol = Les_Corr_Raman.Derive_param(2)
        h_shift_sav_gol = Microsoft.VisualBasic.Int(l_derive_sav_gol / 2)

        Select Case degree
            Case 1

                temp_arr = les_Prof_Raman(prof_courant).y_profile_Cor.Clone
                ' Degree 1 fits a line with compteur running 1 to n, so Ct1 and Ct0 are the sums
                ' of k and k² for k = 1 to n, with n taken as the window length itself: 15 and 55
                ' for n = 5.
                Ct1 = l_derive_sav_gol * (l_derive_sav_gol + 1) / 2
                Ct0 = 1 / 3 * l_derive_sav_gol ^ 3 + 1 / 2 * l_derive_sav_gol ^ 2 + 1 / 6 * l_derive_sav_gol
                For x_i = h_shift_sav_gol To Nb_schift - 1 - h_shift_sav_gol
                    compteur = 0
                    val_1 = 0
                    val_2 = 0
                    For i = x_i - h_shift_sav_gol To x_i + h_shift_sav_gol
                        compteur += 1
                        val_1 += temp_arr(i)
                        val_2 += temp_arr(i) * compteur
                    Next
                    ' The least-squares slope per point, written with both parts negated, is
                    ' divided by Pas_Shift to give a slope per x unit.
                    les_Prof_Raman(prof_courant).y_profile_Deriv(x_i) = (Ct1 * val_1 - l_derive_sav_gol * val_2) / (Ct1 * Ct1 - l_derive_sav_gol * Ct0) / Pas_Shift
                Next
                For x_i = 0 To h_shift_sav_gol - 1
                    les_Prof_Raman(prof_courant).y_profile_Deriv(x_i) = les_Prof_Raman(prof_courant).y_profile_Deriv(h_shift_sav_gol)
                Next
                For x_i = Nb_schift - h_shift_sav_gol To Nb_schift - 1
                    les_Prof_Raman(prof_courant).y_profile_Deriv(x_i) = les_Prof_Raman(prof_courant).y_profile_Deriv(Nb_schift - 1 - h_shift_sav_gol)
                Next
            Case 2, 3

                temp_arr = les_Prof_Raman(prof_courant).y_profile_Cor.Clone
                ' Only 5, 7 and 9 point windows have kernels; another length computes nothing, yet
                ' the edge copies below still run on the array's previous contents.
                Select Case l_derive_sav_gol
                    Case 5
                        For x_i = h_shift_sav_gol To Nb_schift - 1 - h_shift_sav_gol
                            temp_value = 0
                            compteur = -1
                            For i = x_i - h_shift_sav_gol To x_i + h_shift_sav_gol
                                compteur += 1
                                temp_value += temp_arr(i) * Kernel_Sav_Gol_Deriv_2_5(compteur)
                            Next
                            ' The sum is divided by the kernel's divisor and by Pas_Shift; for y
                            ' rising by 1 per point and Pas_Shift 2, the result is 0.5.
                            les_Prof_Raman(prof_courant).y_profile_Deriv(x_i) = temp_value / Kernel_Sav_Gol_Deriv_2_5(5) / Pas_Shift
                        Next
                    Case 7
                        For x_i = h_shift_sav_gol To Nb_schift - 1 - h_shift_sav_gol
                            temp_value = 0
                            compteur = -1
                            For i = x_i - h_shift_sav_gol To x_i + h_shift_sav_gol
                                compteur += 1
                                temp_value += temp_arr(i) * Kernel_Sav_Gol_Deriv_2_7(compteur)
                            Next
                            les_Prof_Raman(prof_courant).y_profile_Deriv(x_i) = temp_value / Kernel_Sav_Gol_Deriv_2_7(7) / Pas_Shift
                        Next
                    Case 9
                        For x_i = h_shift_sav_gol To Nb_schift - 1 - h_shift_sav_gol
                            temp_value = 0
                            compteur = -1
                            For i = x_i - h_shift_sav_gol To x_i + h_shift_sav_gol
                                compteur += 1
                                temp_value += temp_arr(i) * Kernel_Sav_Gol_Deriv_2_9(compteur)
                            Next
                            les_Prof_Raman(prof_courant).y_profile_Deriv(x_i) = temp_value / Kernel_Sav_Gol_Deriv_2_9(9) / Pas_Shift
                        Next
                End Select
                ' Edge points repeat the first and last computed derivative instead of using a
                ' truncated window.
                For x_i = 0 To h_shift_sav_gol - 1
                    les_Prof_Raman(prof_courant).y_profile_Deriv(x_i) = les_Prof_Raman(prof_courant).y_profile_Deriv(h_shift_sav_gol)
                Next
                For x_i = Nb_schift - h_shift_sav_gol To Nb_schift - 1
                    les_Prof_Raman(prof_courant).y_profile_Deriv(x_i) = les_Prof_Raman(prof_courant).y_profile_Deriv(Nb_schift - 1 - h_shift_sav_gol)
                Next
            ' Degrees 4 and 5 use the higher-order kernels, with the same 5, 7 and 9 point choices
            ' and the same edge copies.
            Case 4, 5

                temp_arr = les_Prof_Raman(prof_courant).y_profile_Cor.Clone
                Select Case l_derive_sav_gol
                    Case 5
                        For x_i = h_shift_sav_gol To Nb_schift - 1 - h_shift_sav_gol
                            temp_value = 0
                            compteur = -1
                            For i = x_i - h_shift_sav_gol To x_i + h_shift_sav_gol
                                compteur += 1
                                temp_value += temp_arr(i) * Kernel_Sav_Gol_Deriv_4_5(compteur)
                            Next
                            les_Prof_Raman(prof_courant).y_profile_Deriv(x_i) = temp_value / Kernel_Sav_Gol_Deriv_4_5(5) / Pas_Shift
                        Next
                    Case 7
                        For x_i = h_shift_sav_gol To Nb_schift - 1 - h_shift_sav_gol
                            temp_value = 0
                            compteur = -1
                            For i = x_i - h_shift_sav_gol To x_i + h_shift_sav_gol
                                compteur += 1
                                temp_value += temp_arr(i) * Kernel_Sav_Gol_Deriv_4_7(compteur)
                            Next
                            les_Prof_Raman(prof_courant).y_profile_Deriv(x_i) = temp_value / Kernel_Sav_Gol_Deriv_4_7(7) / Pas_Shift
                        Next
                    Case 9
                        For x_i = h_shift_sav_gol To Nb_schift - 1 - h_shift_sav_gol
                            temp_value = 0
                            compteur = -1
                            For i = x_i - h_shift_sav_gol To x_i + h_shift_sav_gol
                                compteur += 1
                                temp_value += temp_arr(i) * Kernel_Sav_Gol_Deriv_4_9(compteur)
                            Next
                            les_Prof_Raman(prof_courant).y_profile_Deriv(x_i) = temp_value / Kernel_Sav_Gol_Deriv_4_9(9) / Pas_Shift
                        Next
                End Select
                For x_i = 0 To h_shift_sav_gol - 1
                    les_Prof_Raman(prof_courant).y_profile_Deriv(x_i) = les_Prof_Raman(prof_courant).y_profile_Deriv(h_shift_sav_gol)
                Next
                For x_i = Nb_schift - h_shift_sav_gol To Nb_schift - 1
                    les_Prof_Raman(prof_courant).y_profile_Deriv(x_i) = les_Prof_Raman(prof_courant).y_profile_Deriv(Nb_schift - 1 - h_shift_sav_gol)
                Next
        End Select

    End Sub

    ''' <summary>
    ''' Second derivative of y_profile_Cor into y_profile_Deriv2, built like Derive_Sav_Gol but with
    ''' second-derivative kernels and a division by Pas_Shift squared. Only degrees 2 to 5 have a
    ''' case, so degree 1 leaves y_profile_Deriv2 unchanged.
    ''' </summary>
    Private Sub Derive2_Sav_Gol()
        Dim compteur, x_i, prof_courant, l_derive_sav_gol, h_shift_sav_gol, degree As Integer
        Dim temp_value As Single
        Dim temp_arr() As Single

        prof_courant = indice_profile_courant
        degree = Les_Corr_Raman.Derive_param(1)
        l_derive_sav_gol = Les_Corr_Raman.Derive_param(2)
        h_shift_sav_gol = Microsoft.VisualBasic.Int(l_derive_sav_gol / 2)

        Select Case degree
            Case 2, 3
                temp_arr = les_Prof_Raman(prof_courant).y_profile_Cor.Clone
                Select Case l_derive_sav_gol
                    Case 5
                        For x_i = h_shift_sav_gol To Nb_schift - 1 - h_shift_sav_gol
                            temp_value = 0
                            compteur = -1
                            For i = x_i - h_shift_sav_gol To x_i + h_shift_sav_gol
                                compteur += 1
                                temp_value += temp_arr(i) * Kernel_Sav_Gol_Deriv2_2_5(compteur)
                            Next
                            ' For y = k² the kernel gives 2 per point squared; dividing twice by a
                            ' Pas_Shift of 0.5 gives 8 per x unit squared.
                            les_Prof_Raman(prof_courant).y_profile_Deriv2(x_i) = temp_value / Kernel_Sav_Gol_Deriv2_2_5(5) / Pas_Shift / Pas_Shift
                        Next
                    Case 7
                        For x_i = h_shift_sav_gol To Nb_schift - 1 - h_shift_sav_gol
                            temp_value = 0
                            compteur = -1
                            For i = x_i - h_shift_sav_gol To x_i + h_shift_sav_gol
                                compteur += 1
                                temp_value += temp_arr(i) * Kernel_Sav_Gol_Deriv2_2_7(compteur)
                            Next
                            les_Prof_Raman(prof_courant).y_profile_Deriv2(x_i) = temp_value / Kernel_Sav_Gol_Deriv2_2_7(7) / Pas_Shift / Pas_Shift
                        Next
                    Case 9
                        For x_i = h_shift_sav_gol To Nb_schift - 1 - h_shift_sav_gol
                            temp_value = 0
                            compteur = -1
                            For i = x_i - h_shift_sav_gol To x_i + h_shift_sav_gol
                                compteur += 1
                                temp_value += temp_arr(i) * Kernel_Sav_Gol_Deriv2_2_9(compteur)
                            Next
                            les_Prof_Raman(prof_courant).y_profile_Deriv2(x_i) = temp_value / Kernel_Sav_Gol_Deriv2_2_9(9) / Pas_Shift / Pas_Shift
                        Next
                End Select
                ' Edges copy the nearest computed value, as in Derive_Sav_Gol.
                For x_i = 0 To h_shift_sav_gol - 1
                    les_Prof_Raman(prof_courant).y_profile_Deriv2(x_i) = les_Prof_Raman(prof_courant).y_profile_Deriv2(h_shift_sav_gol)
                Next
                For x_i = Nb_schift - h_shift_sav_gol To Nb_schift - 1
                    les_Prof_Raman(prof_courant).y_profile_Deriv2(x_i) = les_Prof_Raman(prof_courant).y_profile_Deriv2(Nb_schift - 1 - h_shift_sav_gol)
                Next
            Case 4, 5

                temp_arr = les_Prof_Raman(prof_courant).y_profile_Cor.Clone
                Select Case l_derive_sav_gol
                    Case 5
                        For x_i = h_shift_sav_gol To Nb_schift - 1 - h_shift_sav_gol
                            temp_value = 0
                            compteur = -1
                            For i = x_i - h_shift_sav_gol To x_i + h_shift_sav_gol
                                compteur += 1
                                temp_value += temp_arr(i) * Kernel_Sav_Gol_Deriv2_4_5(compteur)
                            Next
                            les_Prof_Raman(prof_courant).y_profile_Deriv2(x_i) = temp_value / Kernel_Sav_Gol_Deriv2_4_5(5) / Pas_Shift / Pas_Shift
                        Next
                    Case 7
                        For x_i = h_shift_sav_gol To Nb_schift - 1 - h_shift_sav_gol
                            temp_value = 0
                            compteur = -1
                            For i = x_i - h_shift_sav_gol To x_i + h_shift_sav_gol
                                compteur += 1
                                temp_value += temp_arr(i) * Kernel_Sav_Gol_Deriv2_4_7(compteur)
                            Next
                            les_Prof_Raman(prof_courant).y_profile_Deriv2(x_i) = temp_value / Kernel_Sav_Gol_Deriv2_4_7(7) / Pas_Shift / Pas_Shift
                        Next
                    Case 9
                        For x_i = h_shift_sav_gol To Nb_schift - 1 - h_shift_sav_gol
                            temp_value = 0
                            compteur = -1
                            For i = x_i - h_shift_sav_gol To x_i + h_shift_sav_gol
                                compteur += 1
                                temp_value += temp_arr(i) * Kernel_Sav_Gol_Deriv2_4_9(compteur)
                            Next
                            les_Prof_Raman(prof_courant).y_profile_Deriv2(x_i) = temp_value / Kernel_Sav_Gol_Deriv2_4_9(9) / Pas_Shift / Pas_Shift
                        Next
                End Select
                For x_i = 0 To h_shift_sav_gol - 1
                    les_Prof_Raman(prof_courant).y_profile_Deriv2(x_i) = les_Prof_Raman(prof_courant).y_profile_Deriv2(h_shift_sav_gol)
                Next
                For x_i = Nb_schift - h_shift_sav_gol To Nb_schift - 1
                    les_Prof_Raman(prof_courant).y_profile_Deriv2(x_i) = les_Prof_Raman(prof_courant).y_profile_Deriv2(Nb_schift - 1 - h_shift_sav_gol)
                Next
        End Select

    End Sub

End Class
