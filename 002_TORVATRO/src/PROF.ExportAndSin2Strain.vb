' Exports a profile's data and computes residual strain and stress from fitted peak positions.
' write_bin_un_scan_Zones appends one binary record to a file the caller has already opened. That
' record holds markers, the instrument header, phases, one chosen scan, the sum and the fit.
' write_ASCII and write_JSON each create their own text file, the first from La_Somme and the
' second from the header, the phases and every scan. Savitzky_Golay fills I_Smooth from one scan's
' intensities. Calcul_Strain dispatches to Calcul_Strain_Sin2, which groups scans by φ, regresses
' strain against sin²χ for each group, calls Calcul_Strain_Complete_sin2 to solve all six stress
' components by least squares when there are more than six scans, and stores every result in
' Les_Strains.
Partial Public Class PROF

    ''' <summary>
    ''' Appends one record to the file already open as Num_Fichier. Fields are written in a fixed
    ''' order with no tags, so a reader must read the same types in the same sequence. le_scan picks
    ''' which entry of les_scans is written, and that scan's Phases supply the atom records.
    ''' </summary>
    Public Sub write_bin_un_scan_Zones(Num_Fichier As Integer, le_scan As Integer)
        Dim i As Integer
        Dim Un_char As Char
        Dim MyChar As String
        '-- type TORVATRO---------------------
        MyChar = "ATEXFILE"
        FilePut(Num_Fichier, MyChar, , False)
        MyChar = "CODE_TORVATRO_DEB PROF"
        FilePut(Num_Fichier, MyChar, , False)
        MyChar = "ATX"
        FilePut(Num_Fichier, MyChar, , False)

        '-- Headers --------------------------
        FilePut(Num_Fichier, type_scan)
        FilePut(Num_Fichier, type_gonio)
        FilePut(Num_Fichier, type_optics)
        FilePut(Num_Fichier, type_detector)

        FilePut(Num_Fichier, Num_Manip)
        ' The four runs below write 90, 10, 10 and 240 copies of "x", 350 filler characters in
        ' all, whatever the data, so the tube field always comes after the same number of
        ' characters.
        Un_char = "x"
        For i = 0 To 89
            FilePut(Num_Fichier, Un_char)
        Next i

        For i = 0 To 9
            FilePut(Num_Fichier, Un_char)
        Next i
        For i = 0 To 9
            FilePut(Num_Fichier, Un_char)
        Next i
        For i = 0 To 239
            FilePut(Num_Fichier, Un_char)
        Next i

        ' Every element of tube is written, so the array's length is part of the record layout.
        For i = 0 To tube.Length - 1
            FilePut(Num_Fichier, tube(i))
        Next

        FilePut(Num_Fichier, Long_Onde_Moy)
        FilePut(Num_Fichier, Long_Onde_Ka1)
        FilePut(Num_Fichier, Long_Onde_Ka2)
        FilePut(Num_Fichier, Long_Onde_Kb)
        FilePut(Num_Fichier, Ratio_Long_Onde)
        ' A unit longer than four characters is replaced in the field itself by "A" plus three
        ' spaces, so this record and any later export see the new value. A unit of four characters
        ' or fewer is written unchanged, so the number of characters written follows its length.
        ' Example: a six-character unit becomes the four characters "A   ".
        If Unite_Long_Onde.Length > 4 Then
            ReDim Unite_Long_Onde(3)
            Unite_Long_Onde(0) = "A"
            Unite_Long_Onde(1) = " "
            Unite_Long_Onde(2) = " "
            Unite_Long_Onde(3) = " "
            For i = 0 To Unite_Long_Onde.Length - 1
                FilePut(Num_Fichier, Unite_Long_Onde(i))
            Next
        Else
            For i = 0 To Unite_Long_Onde.Length - 1
                FilePut(Num_Fichier, Unite_Long_Onde(i))
            Next
        End If

        ' The count written comes from Nb_Phases, while the loop writes the chosen scan's Phases,
        ' so the two must agree for a reader that loops on the count.
        FilePut(Num_Fichier, Nb_Phases)
        For Each Une_Phase In les_scans(le_scan).Phases
            Une_Phase.Write_Atomes(Num_Fichier)
        Next
        FilePut(Num_Fichier, Rayon_gonio)
        FilePut(Num_Fichier, X_gonio)
        FilePut(Num_Fichier, Y_gonio)
        FilePut(Num_Fichier, Z_gonio)
        FilePut(Num_Fichier, Osc_X_gonio)
        FilePut(Num_Fichier, Osc_Y_gonio)
        FilePut(Num_Fichier, Osc_Z_gonio)
        ' An Integer 1 is written just before the scan data, and a reader expects it at this
        ' position.
        Dim byte_un As Integer = 1
        FilePut(Num_Fichier, byte_un)

        '--------------------------------------------------------------
        '--Ecriture du le scan correspondant à la zone sélectionnée---
        '-------------------------------------------------------------
        les_scans(le_scan).write_bin(Num_Fichier)
        '--BIN-------- La somme ---------------------------------------
        La_Somme.write_bin(Num_Fichier)

        '--------------Le Fit ----------------------------------------
        Le_Fit.write_bin(Num_Fichier)

        '-- type TORVATRO---------------------
        MyChar = "CODE_TORVATRO_FIN PROF"
        ' The closing markers mirror the opening ones. The selected scan, La_Somme and Le_Fit have
        ' been written before them, in that order.
        FilePut(Num_Fichier, MyChar, , False)
        MyChar = "ENDOFFILE_ATEXFILE"
        FilePut(Num_Fichier, MyChar, , False) 'fin du type TORVATRO
    End Sub
    ''' <summary>
    ''' Writes La_Somme point by point to a new text file, overwriting any existing one, after
    ''' star-prefixed header lines. The point count comes from this object's Nb_Donnees_lu, not from
    ''' the sum. At least one point is needed because the last point is written separately.
    ''' </summary>
    Public Sub write_ASCII(Nom_Fichier As String)
        Dim j As Integer
        Dim Mon_fichier_en_cours_ASCII = New System.IO.StreamWriter(Nom_Fichier)

        Mon_fichier_en_cours_ASCII.WriteLine("* Main header ")
        Mon_fichier_en_cours_ASCII.WriteLine("* scan type   " & CStr(type_scan))
        Mon_fichier_en_cours_ASCII.WriteLine("* goniometer  " & CStr(type_gonio))
        Mon_fichier_en_cours_ASCII.WriteLine("* optics      " & CStr(type_optics))
        Mon_fichier_en_cours_ASCII.WriteLine("* detector    " & CStr(type_detector))
        Mon_fichier_en_cours_ASCII.WriteLine("* Sample      ")
        Mon_fichier_en_cours_ASCII.WriteLine("* scan        " & CStr(Num_Manip))

        ' All points but the last end with a comma, and the last one is written alone after the
        ' loop without it. 2θ is rounded to three decimals with Math.Round. Example: index 0, 2θ
        ' 12.3456 and intensity 100 give "0"{"x"12.346,"y":100},.
        For j = 0 To Nb_Donnees_lu - 2
            Mon_fichier_en_cours_ASCII.WriteLine(CStr(Chr(34)) + j.ToString + CStr(Chr(34)) + "{" & CStr(Chr(34)) & "x" & CStr(Chr(34)) + Math.Round(La_Somme.Deux_theta(j), 3).ToString + "," + CStr(Chr(34)) + "y" + CStr(Chr(34)) + ":" + La_Somme.X_intensTOUT(j).ToString + "},")
        Next
        j = Nb_Donnees_lu - 1
        Mon_fichier_en_cours_ASCII.WriteLine(CStr(Chr(34)) + j.ToString + CStr(Chr(34)) + "{" & CStr(Chr(34)) & "x" & CStr(Chr(34)) + Math.Round(La_Somme.Deux_theta(j), 3).ToString + "," + CStr(Chr(34)) + "y" + CStr(Chr(34)) + ":" + La_Somme.X_intensTOUT(j).ToString + "}")
        ' The closing brace goes on its own line after the last point.
        Mon_fichier_en_cours_ASCII.WriteLine("}")
        Mon_fichier_en_cours_ASCII.Close()
        Mon_fichier_en_cours_ASCII.Dispose()
    End Sub
    ''' <summary>
    ''' Builds JSON by string concatenation into a new file. It first writes a "Main header" object
    ''' with instrument, sample, wavelength, tube and goniometer fields and the phase lattice
    ''' parameters. It then writes a "scans" array filled by each scan's own write_JSON. At least
    ''' one phase and one scan are needed, since the last of each is written separately.
    ''' </summary>
    Public Sub write_JSON(Nom_Fichier As String)
        Dim i As Integer
        ' Chr(44) is a comma and Chr(34), used throughout, is a double quote. Every field line
        ' except the last in each object ends with coma.
        Dim coma As String = CStr(Chr(44))
        Dim Mon_fichier_en_cours_JSON = New System.IO.StreamWriter(Nom_Fichier)

        Mon_fichier_en_cours_JSON.WriteLine("{" & CStr(Chr(34)) + "Main header" + CStr(Chr(34)) + ":{")
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "scan type" + CStr(Chr(34)) + ":" + CStr(type_scan) + coma)
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "goniometer" + CStr(Chr(34)) + ":" + CStr(type_gonio) + coma)
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "optics" + CStr(Chr(34)) + ":" + CStr(type_optics) + coma)
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "detector" + CStr(Chr(34)) + ":" + CStr(type_detector) + coma)
        ' Char arrays are turned into strings with New String and placed between quotes as they
        ' are.
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "Sample" + CStr(Chr(34)) + ":" + CStr(Chr(34)) + New String(Commentaires) + CStr(Chr(34)) + coma)
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "Date" + CStr(Chr(34)) + ":" + CStr(Chr(34)) + New String(Datte) + CStr(Chr(34)) + coma)
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "Time" + CStr(Chr(34)) + ":" + CStr(Chr(34)) + New String(Heure) + CStr(Chr(34)) + coma)
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "Sample" + CStr(Chr(34)) + ":" + CStr(Chr(34)) + New String(Echantillon) + CStr(Chr(34)) + coma)
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "Lambda" + CStr(Chr(34)) + ":" + Long_Onde_Moy.ToString + coma)
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "Lambda_Ka1" + CStr(Chr(34)) + ":" + Long_Onde_Ka1.ToString + coma)
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "Lambda_Ka2" + CStr(Chr(34)) + ":" + Long_Onde_Ka2.ToString + coma)
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "Lambda_Kb" + CStr(Chr(34)) + ":" + Long_Onde_Kb.ToString + coma)
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "Ka1_Ka2 ration" + CStr(Chr(34)) + ":" + Ratio_Long_Onde.ToString + coma)
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "Units" + CStr(Chr(34)) + ":" + CStr(Chr(34)) + New String(Unite_Long_Onde) + CStr(Chr(34)) + coma)
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "Voltage" + CStr(Chr(34)) + ":" + kV.ToString + coma)
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "Current" + CStr(Chr(34)) + ":" + mA.ToString + coma)

        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "Phases" + CStr(Chr(34)) + ":[")

        ' The loop writes phases 0 to Count-2, each followed by a comma, and the last phase is
        ' written after the loop without one. Example: three phases give two lines ending in "},"
        ' and one ending in "}".
        For i = 1 To les_Phases.Count - 1
            Dim UnePhase As Structure_Phase = les_Phases(i - 1)
            Mon_fichier_en_cours_JSON.WriteLine("{" + CStr(Chr(34)) + "a" + CStr(Chr(34)) + ":" + UnePhase.latt_a.ToString + coma + CStr(Chr(34)) + "b" + CStr(Chr(34)) + ":" + UnePhase.Latt_b.ToString + coma + CStr(Chr(34)) + "c" + CStr(Chr(34)) + ":" + UnePhase.latt_c.ToString + coma + CStr(Chr(34)) + "alpha" + CStr(Chr(34)) + ":" + UnePhase.latt_al.ToString + coma + CStr(Chr(34)) + "beta" + CStr(Chr(34)) + ":" + UnePhase.latt_be.ToString + coma + CStr(Chr(34)) + "gamma" + CStr(Chr(34)) + ":" + UnePhase.latt_ga.ToString + "}" + coma)
        Next
        i = les_Phases.Count
        Dim UnePhase1 As Structure_Phase = les_Phases(i - 1)
        Mon_fichier_en_cours_JSON.WriteLine("{" + CStr(Chr(34)) + "a" + CStr(Chr(34)) + ":" + UnePhase1.latt_a.ToString + coma + CStr(Chr(34)) + "b" + CStr(Chr(34)) + ":" + UnePhase1.Latt_b.ToString + coma + CStr(Chr(34)) + "c" + CStr(Chr(34)) + ":" + UnePhase1.latt_c.ToString + coma + CStr(Chr(34)) + "alpha" + CStr(Chr(34)) + ":" + UnePhase1.latt_al.ToString + coma + CStr(Chr(34)) + "beta" + CStr(Chr(34)) + ":" + UnePhase1.latt_be.ToString + coma + CStr(Chr(34)) + "gamma" + CStr(Chr(34)) + ":" + UnePhase1.latt_ga.ToString + "}")
        ' Closes the phase array. The goniometer fields follow inside the same header object, and
        ' only the last of them has no comma.
        Mon_fichier_en_cours_JSON.WriteLine("]" + coma)
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "Gonio Radius" + CStr(Chr(34)) + ":" + Rayon_gonio.ToString + coma)
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "Gonio X" + CStr(Chr(34)) + ":" + X_gonio.ToString + coma)
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "Gonio Y" + CStr(Chr(34)) + ":" + Y_gonio.ToString + coma)
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "Gonio Z" + CStr(Chr(34)) + ":" + Z_gonio.ToString + coma)
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "Gonio Osc. X" + CStr(Chr(34)) + ":" + Osc_X_gonio.ToString + coma)
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "Gonio Osc. Y" + CStr(Chr(34)) + ":" + Osc_Y_gonio.ToString + coma)
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "Gonio Osc. Z" + CStr(Chr(34)) + ":" + Osc_Z_gonio.ToString)
        ' Closes "Main header" and opens the "scans" array.
        Mon_fichier_en_cours_JSON.WriteLine("}" + coma)
        Mon_fichier_en_cours_JSON.WriteLine(CStr(Chr(34)) + "scans" + CStr(Chr(34)) + ":[")

        ' Dernier is False for every scan but the last, so each scan's writer can tell whether it
        ' writes the final array element. With a single scan the loop is skipped and only the True
        ' call runs.
        Dim Dernier As Boolean = False
        For i = 0 To les_scans.Count - 2
            les_scans(i).write_JSON(Mon_fichier_en_cours_JSON, Dernier)
        Next
        Dernier = True
        i = les_scans.Count - 1
        les_scans(i).write_JSON(Mon_fichier_en_cours_JSON, Dernier)
        ' Closes the scans array and then the outer object.
        Mon_fichier_en_cours_JSON.WriteLine("]}")
        Mon_fichier_en_cours_JSON.Close()
        Mon_fichier_en_cours_JSON.Dispose()
    End Sub

    ''' <summary>
    ''' Smooths the intensities of les_scans(le_scan) into I_Smooth with fixed Savitzky-Golay
    ''' coefficients. I_Smooth is resized, and so zeroed, before any check, so it is reset even when
    ''' a check rejects the input and the method returns early.
    ''' </summary>
    Public Sub Savitzky_Golay(le_scan As Integer, degree As Integer, Largeur As Integer)
        ReDim I_Smooth(les_scans(le_scan).Nb_Donnees_lu - 1)

        Dim Pt_Deb As Integer, n As Integer
        Dim Val_a(1, 9) As Single, Norm As Single
        '-- Vérifie les variables fournies -----------------------------
        Select Case degree
            Case 2, 3
                Pt_Deb = 0
            Case 4, 5
                Pt_Deb = 1
            Case Else
                MsgBox("The degree of the Savitzky-Golay smoothing Is out of range.")
                Exit Sub
        End Select

        ' Only the odd widths 5, 7 and 9 pass, one for each coefficient set below.
        If Largeur < 5 Or Largeur > 9 Or Largeur Mod 2 = 0 Then
            MsgBox("The width of the Savitzky-Golay smoothing Is out of range.")
            Exit Sub
        End If

        If (le_scan < 0 Or le_scan > Nb_Scans) Then
            MsgBox("The scan number Is out of range.")
            Exit Sub
        End If
        '------------------------------------------------------------------------
        '--Ajuste les coéfficient de lissage au degree et à la largeur fournies--
        '-------------Remplacer par un calcul si Largeur > 9 ---------------------
        Select Case Largeur
            ' Each row stores the window weights in columns 0 to Largeur-1 and their normaliser in
            ' column 9. The weights sum to the normaliser, so a constant signal comes out
            ' unchanged: for width 5, row 0, -3+12+17+12-3 = 35. Row 1 at width 5 has a single
            ' weight of 1 over 1, so degree 4 or 5 at that width just copies the centre point.
            Case 5
                Val_a(0, 0) = -3 : Val_a(0, 1) = 12 : Val_a(0, 2) = 17 : Val_a(0, 3) = 12
                Val_a(0, 4) = -3 : Val_a(0, 9) = 35
                Val_a(1, 2) = 1 : Val_a(1, 9) = 1
            Case 7
                Val_a(0, 0) = -2 : Val_a(0, 1) = 3 : Val_a(0, 2) = 6 : Val_a(0, 3) = 7
                Val_a(0, 4) = 6 : Val_a(0, 5) = 3 : Val_a(0, 6) = -2 : Val_a(0, 9) = 21

                Val_a(1, 0) = 5 : Val_a(1, 1) = -30 : Val_a(1, 2) = 75 : Val_a(1, 3) = 131
                Val_a(1, 4) = 75 : Val_a(1, 5) = -30 : Val_a(1, 6) = 5 : Val_a(1, 9) = 231
            Case 9
                Val_a(0, 0) = -21 : Val_a(0, 1) = 14 : Val_a(0, 2) = 39 : Val_a(0, 3) = 54
                Val_a(0, 4) = 59 : Val_a(0, 5) = 54 : Val_a(0, 6) = 39 : Val_a(0, 7) = 14
                Val_a(0, 8) = -21 : Val_a(0, 9) = 231

                Val_a(1, 0) = 15 : Val_a(1, 1) = -55 : Val_a(1, 2) = 30 : Val_a(1, 3) = 135
                Val_a(1, 4) = 179 : Val_a(1, 5) = 135 : Val_a(1, 6) = 30 : Val_a(1, 7) = -55
                Val_a(1, 8) = 15 : Val_a(1, 9) = 429
        End Select
        '----------------------------------------------
        '--Effectue le lissage ------------------------
        n = Largeur \ 2
        ' The window spans n = Largeur \ 2 points on each side, so only indices n to count-1-n are
        ' smoothed, and the first and last n entries of I_Smooth stay zero. Example: width 7 on
        ' 100 points gives n = 3 and smooths indices 3 to 96.
        For i = n To les_scans(le_scan).Nb_Donnees_lu - 1 - n
            Norm = 0
            For j = -n To n
                Norm = Norm + les_scans(le_scan).X_intensTOUT(i + j) * Val_a(Pt_Deb, j + n)
            Next
            ' Dividing by column 9 turns the weighted sum back to the intensity scale.
            I_Smooth(i) = Norm / Val_a(Pt_Deb, 9)
        Next
    End Sub
    ''' <summary>
    ''' Checks the scan index, that both Kα wavelengths are at least 1, and that code is 1, showing
    ''' a message for each failed check. Only the scan index check ends the method early.
    ''' </summary>
    Public Sub Rachinger(le_scan As Integer, code As Integer)
        '-- Verifie les variables fournies -----------------------------
        If (le_scan < 0 Or le_scan > Nb_Scans) Then
            MsgBox("The scan number Is out of range.")
            Exit Sub
        End If

        If Long_Onde_Ka1 < 1 Or Long_Onde_Ka2 < 1 Then
            MsgBox("The K alpha2 stripping procedure failed because the K alpha1/2 wavelength Is Not set.")
        End If

        Select Case code
            Case 1
            Case Else
                MsgBox("The K alpha2 stripping code Is out of range.")
        End Select
    End Sub
    ''' <summary>
    ''' Checks the scan index and accepts codes 0, 1 and 2. Any other code shows a message and
    ''' returns.
    ''' </summary>
    Public Sub Trouve_pic(le_scan As Integer, code As Integer)
        '-- Verifie les variables fournies -----------------------------
        If (le_scan < 0 Or le_scan > Nb_Scans) Then
            MsgBox("The scan number Is out of range.")
            Exit Sub
        End If
        Select Case code
            Case 0
            Case 1
            Case 2
            Case Else
                MsgBox("The code setting the peak maximum localization Is out of range.")
                Exit Sub
        End Select
    End Sub

    ''' <summary>
    ''' le_code 1 selects the sin²ψ calculation and 2 the cos α one. Any other code, including 3,
    ''' leaves Les_Strains unchanged.
    ''' </summary>
    Public Sub Calcul_Strain(le_code As Integer)
        Select Case le_code
            Case 1 'Sin2 psi method
                Calcul_Strain_Sin2()
            Case 2 'Cos alpha method term by terme
                Calcul_Strain_Cos_Alpha()
            Case 3 'Cos alpha method grouping terms
        End Select
    End Sub
    ''' <summary>
    ''' Computes a strain regression and a stress for each φ from every scan's fitted peak, for the
    ''' phase and plane chosen in Les_Strains. The result arrays are resized here, so each call
    ''' replaces the previous results.
    ''' </summary>
    Private Sub Calcul_Strain_Sin2()

        Dim Nb_ele_Phi() As Integer, a_un_theta As Single
        Dim Phase As Single = Les_Strains.Quelle_Phase ' pour la contrainte
        Dim Plan As Integer = Les_Strains.Quel_Plan
        ' The distinct φ and χ values set the array sizes, with one column per φ and one row per
        ' χ.
        Dim STP As IEnumerable(Of Single) = phi.Distinct
        Dim STS As IEnumerable(Of Single) = khi.Distinct
        With Les_Strains
            .Nb_Phi = STP.Count
            .Nb_Khi = STS.Count
            ReDim .Regress_Lin_a(0 To .Nb_Phi - 1)
            ReDim .Regress_Lin_b(0 To .Nb_Phi - 1)
            ReDim .Regress_Lin_corr(0 To .Nb_Phi - 1)
            ReDim .Epsilon(0 To .Nb_Khi - 1, 0 To .Nb_Phi - 1)
            ReDim .Phi(0 To .Nb_Phi - 1)
            ReDim .Khi(0 To .Nb_Khi - 1, 0 To .Nb_Phi - 1)

            ReDim .Dtheta_sin2(0 To .Nb_Khi - 1, 0 To .Nb_Phi - 1)
            ReDim .FWHM_sin2(0 To .Nb_Khi - 1, 0 To .Nb_Phi - 1)
            ReDim .Intens_sin2(0 To .Nb_Khi - 1, 0 To .Nb_Phi - 1)
            ReDim .Rwp_sin2(0 To .Nb_Khi - 1, 0 To .Nb_Phi - 1)
            ReDim .Rp_sin2(0 To .Nb_Khi - 1, 0 To .Nb_Phi - 1)
            ReDim .theta_sin2(0 To .Nb_Khi - 1, 0 To .Nb_Phi - 1)
            ReDim .sigma_sin2(0 To .Nb_Phi - 1)

            ReDim Nb_ele_Phi(0 To .Nb_Phi - 1)
        End With

        ' The mean wavelength divided by 10 is what Fonct_Dtheta receives for every scan.
        a_un_theta = CSng(Long_Onde_Moy / 10.0)
        ' For each distinct φ, every scan with that φ fills the next row j, so rows follow the
        ' order of les_scans, not χ order. This assumes no φ group holds more scans than there are
        ' distinct χ values, since j indexes the Nb_Khi rows.
        For i = 0 To Les_Strains.Nb_Phi - 1
            Dim j As Integer = -1
            For Each Un_Scan In les_scans
                If Un_Scan.Phi = STP(i) Then
                    j = j + 1
                    With Les_Strains
                        .FWHM_sin2(j, i) = Un_Scan.Fit_FWHM(CInt(Phase), Plan)
                        .Rwp_sin2(j, i) = Un_Scan.Fit_Wrp_bas
                        .Rp_sin2(j, i) = Un_Scan.Fit_Wrp
                        .Dtheta_sin2(j, i) = Un_Scan.Fit_param_a(CInt(Phase))
                        .Intens_sin2(j, i) = Un_Scan.Fit_intens(CInt(Phase), Plan)
                        ' θ is half of what Fonct_Dtheta returns from the scan's fitted lattice
                        ' parameters, phase code and the hkl of the chosen plane, all for the
                        ' chosen phase.
                        .theta_sin2(j, i) = CSng(0.5 * Fonct_Dtheta(a_un_theta, Un_Scan.Fit_param_a(CInt(Phase)), Un_Scan.Fit_param_b(CInt(Phase)), Un_Scan.Fit_param_c(CInt(Phase)), Un_Scan.Fit_param_alpha(CInt(Phase)), Un_Scan.Fit_param_beta(CInt(Phase)), Un_Scan.Fit_param_gamma(CInt(Phase)), Un_Scan.Code_Phase(CInt(Phase)), Un_Scan.Fit_hkl(CInt(Phase), Plan, 0), Un_Scan.Fit_hkl(CInt(Phase), Plan, 1), Un_Scan.Fit_hkl(CInt(Phase), Plan, 3)))
                        .Khi(j, i) = Un_Scan.Khi
                        .Phi(i) = Un_Scan.Phi
                    End With
                End If
            Next
            ' Nb_ele_Phi holds the last row index used, which is one less than the group's scan
            ' count, or -1 for a φ that no scan matched. The loops below run from 0 to
            ' Nb_ele_Phi(i) inclusive.
            Nb_ele_Phi(i) = j
        Next

        With Les_Strains
            Dim iii As Single = 0
            Dim Nbde_val As Integer = 0

            ' Averages θ over every filled cell of every φ group, then multiplies by rad, the same
            ' factor applied before each Math.Sin here. Theta_Moyen is therefore on the scale
            ' Math.Sin expects, while theta_sin2 keeps the raw scale. Example: values 39.9 and
            ' 40.1 average to 40 before that factor.
            For i = 0 To .Nb_Phi - 1
                For j = 0 To Nb_ele_Phi(i)
                    iii = iii + .theta_sin2(j, i)
                    Nbde_val = Nbde_val + 1
                Next
            Next
            iii = iii / Nbde_val * rad
            .Theta_Moyen = iii
            ' Quel_Theta_0 = 0 takes the mean as the unstrained reference, and 1 takes Theta_lu,
            ' which goes straight into Math.Sin and so must already be on that scale. Any other
            ' value keeps the previous Theta_0.
            Select Case .Quel_Theta_0
                Case 0
                    .Theta_0 = .Theta_Moyen
                Case 1
                    .Theta_0 = .Theta_lu
            End Select
        End With
        '------------------------------------------
        For i = 0 To STP.Count - 1
            ' For each φ group, strains come from θ, then a least-squares line of ε against sin²χ
            ' is fitted, and its slope gives sigma_sin2 = 1000·E/(1+ν)·slope. Example: E = 200, ν
            ' = 0.3 and slope 0.002 give 307.7.
            With Les_Strains
                Dim Sum_sin2khi As Single = 0, Sum_Epsilon As Single = 0, Sum_Epsilon_Khi As Single = 0, Sum_sin4khi As Single = 0, Sum_Epsilon_2 As Single = 0
                Dim Nb_de_Valeurs As Integer
                Dim sin2_k(0 To Nb_ele_Phi(i)) As Single
                For j = 0 To Nb_ele_Phi(i)
                    ' Strain is ln(sin θ0 / sin θ). Example: θ0 = 40° and θ = 39.9° give
                    ' ln(0.64279/0.64145) ≈ 0.00208, so a peak at lower θ yields positive strain.
                    .Epsilon(j, i) = Math.Log(Math.Sin(.Theta_0) / Math.Sin(.theta_sin2(j, i) * rad))
                    sin2_k(j) = CSng(Math.Sin(.Khi(j, i) * rad) * Math.Sin(.Khi(j, i) * rad))
                Next
                ' Accumulates the sums for the regression over the group's Nb_ele_Phi(i)+1 points.
                For j = 0 To Nb_ele_Phi(i)
                    Sum_sin2khi = Sum_sin2khi + sin2_k(j)
                    Sum_sin4khi = Sum_sin4khi + sin2_k(j) * sin2_k(j)
                    Sum_Epsilon = Sum_Epsilon + .Epsilon(j, i)
                    Sum_Epsilon_2 = Sum_Epsilon_2 + .Epsilon(j, i) * .Epsilon(j, i)
                    Sum_Epsilon_Khi = Sum_Epsilon_Khi + sin2_k(j) * .Epsilon(j, i)
                Next
                ' With x = sin²χ and y = ε, the slope is (Σx·Σy − n·Σxy)/((Σx)² − n·Σx²) and the
                ' intercept is (Σy − slope·Σx)/n. Example: points (0, 0.001) and (0.5, 0.002) give
                ' slope −0.0005/−0.25 = 0.002 and intercept 0.001. If every χ in the group gives
                ' the same sin²χ, the denominator is zero.
                Nb_de_Valeurs = Nb_ele_Phi(i) + 1
                '--------------------------------------------------------------
                'Calculs de la régression linéaire
                .Regress_Lin_a(i) = CSng((Sum_sin2khi * Sum_Epsilon - Nb_de_Valeurs * Sum_Epsilon_Khi) / (Sum_sin2khi * Sum_sin2khi - Nb_de_Valeurs * Sum_sin4khi))
                .Regress_Lin_b(i) = (Sum_Epsilon - .Regress_Lin_a(i) * Sum_sin2khi) / Nb_de_Valeurs
                ' The correlation reuses the slope numerator and divides it by the square root of
                ' the product of the spreads of sin²χ and ε.
                .Regress_Lin_corr(i) = CSng((Sum_sin2khi * Sum_Epsilon - Nb_de_Valeurs * Sum_Epsilon_Khi) / Math.Sqrt((Nb_de_Valeurs * Sum_sin4khi - Sum_sin2khi * Sum_sin2khi) *
                                         (Nb_de_Valeurs * Sum_Epsilon_2 - Sum_Epsilon * Sum_Epsilon)))
                '--------------------------------------------------------------
                'Calcul de la contrainte
                .sigma_sin2(i) = 1000 * .Elas_Isotrop_E / (1 + .Elas_Isotrop_Nu) * .Regress_Lin_a(i)
            End With
        Next


        ' The full tensor has six unknowns, so it is solved only when there are at least seven
        ' scans.
        If Nb_Scans > 6 Then
            Calcul_Strain_Complete_sin2()
        End If
    End Sub

    ''' <summary>
    ''' Fits all six stress components at once. Each (φ, χ) cell gives one row of Q, then the normal
    ''' equations QᵀQ·x = Qᵀε are built and solved, and x times 1000·E is stored in
    ''' Les_Strains.Sigma.
    ''' </summary>
    Private Sub Calcul_Strain_Complete_sin2()
        Dim fctch_1 As Single
        Dim A As Double
        Dim B As Double
        Dim Bt(,) As Double
        Dim Coeff(,) As Double
        Dim Varia_cov_inv_sin(,) As Double
        Dim Mat_Q(,) As Double
        Dim Vect_Q_norm(,) As Double, Vect_Q_norm_inv(,) As Double
        Dim Cov_psi_phi() As Double
        Dim Vect_Aver_Eps() As Double
        Dim Sigma_vect() As Double
        '-----------------------------------------------------
        Dim Ratio As Single
        Dim Nb_de_tour_boucle As Integer
        Dim Nb_de_val As Integer
        Dim Psi_1 As Single
        Dim Psi_2 As Single
        Dim Psi_3 As Single
        With Les_Strains
            Ratio = 1 + .Elas_Isotrop_Nu
            ' Q gets one row per scan, but the fill loops below walk Nb_Phi × Nb_Khi cells, so the
            ' grid is expected to hold exactly Nb_Scans cells.
            Nb_de_val = Nb_Scans
        End With

        ReDim Mat_Q(0 To Nb_de_val - 1, 0 To 5), Bt(5, 0 To Nb_de_val - 1), Varia_cov_inv_sin(5, 5)
        ReDim Coeff(5, 5), Vect_Q_norm(6, 6)
        ReDim Vect_Q_norm_inv(6, 6)
        ReDim Cov_psi_phi(0 To Nb_de_val - 1)
        ReDim Vect_Aver_Eps(5)
        ReDim Sigma_vect(5)
        Nb_de_tour_boucle = -1
        With Les_Strains
            For i = 0 To .Nb_Phi - 1
                ' Here Psi_1 and Psi_2 hold cos φ and sin φ, Psi_3 holds sin χ, and fctch_1 is
                ' sin²χ.
                Psi_2 = CSng(Math.Sin(.Phi(i) * rad))
                Psi_1 = CSng(Math.Cos(.Phi(i) * rad))
                For j = 0 To .Nb_Khi - 1
                    Psi_3 = CSng(Math.Sin(.Khi(j, i) * rad))
                    fctch_1 = Psi_3 * Psi_3
                    Nb_de_tour_boucle = Nb_de_tour_boucle + 1
                    ' The columns multiply σ11, σ22, σ33, σ12, σ13 and σ23 in ε =
                    ' (1+ν)(σ11cos²φsin²χ + σ22sin²φsin²χ + σ33cos²χ + σ12sin2φsin²χ + (σ13cosφ +
                    ' σ23sinφ)sin2χ) − ν(σ11+σ22+σ33), with 1/E left out. Column 2 is Ratio −
                    ' Ratio·sin²χ − ν, which equals (1+ν)cos²χ − ν.
                    Mat_Q(Nb_de_tour_boucle, 0) = Ratio * Psi_1 * Psi_1 * fctch_1 - .Elas_Isotrop_Nu
                    Mat_Q(Nb_de_tour_boucle, 1) = Ratio * Psi_2 * Psi_2 * fctch_1 - .Elas_Isotrop_Nu
                    Mat_Q(Nb_de_tour_boucle, 2) = -Ratio * fctch_1 + Ratio - .Elas_Isotrop_Nu
                    Mat_Q(Nb_de_tour_boucle, 3) = Ratio * Math.Sin(2.0F * .Phi(i) * rad) * fctch_1
                    Mat_Q(Nb_de_tour_boucle, 4) = Ratio * Psi_1 * Math.Sin(2.0F * .Khi(j, i) * rad)
                    Mat_Q(Nb_de_tour_boucle, 5) = Ratio * Psi_2 * Math.Sin(2.0F * .Khi(j, i) * rad)

                Next
            Next

            ' Bt is the transpose of Q, and Varia_cov_inv_sin becomes the 6×6 product QᵀQ.
            For I1 = 0 To Nb_de_val - 1
                For j = 0 To 5
                    Bt(j, I1) = Mat_Q(I1, j)
                Next
            Next
            For nn = 0 To 5
                For nnn = 0 To 5
                    A = 0.0
                    For I1 = 0 To Nb_de_val - 1
                        A = A + Bt(nn, I1) * Mat_Q(I1, nnn)
                    Next
                    Varia_cov_inv_sin(nn, nnn) = A
                Next
            Next

            ' Builds Qᵀε, walking ε in the same φ-major, χ-minor order that filled Q's rows, so
            ' each strain meets its own row.
            For j = 0 To 5
                B = 0.0
                Nb_de_tour_boucle = -1
                For k = 0 To .Nb_Phi - 1
                    For l = 0 To .Nb_Khi - 1
                        Nb_de_tour_boucle = Nb_de_tour_boucle + 1
                        B = B + Bt(j, Nb_de_tour_boucle) * .Epsilon(l, k)
                    Next
                Next
                Vect_Aver_Eps(j) = B
            Next
        End With

        ' QᵀQ is copied into a 7×7 array at indices 1 to 6, with (0,0) set to 1. This is the
        ' layout passed to inversemat2 with size 5, and its result is read back from the same
        ' indices.
        Vect_Q_norm(0, 0) = 1.0
        For i = 0 To 5
            For j = 0 To 5
                Vect_Q_norm(i + 1, j + 1) = Varia_cov_inv_sin(i, j)
            Next
        Next

        Vect_Q_norm_inv = Public_Functions.inversemat2(Vect_Q_norm, 5)
        For i = 0 To 5
            For j = 0 To 5
                Coeff(i, j) = Vect_Q_norm_inv(i + 1, j + 1)
            Next
        Next

        ' Coeff times Qᵀε gives the least-squares solution when Coeff is the inverse of QᵀQ.
        For i = 0 To 5
            B = 0.0
            For j = 0 To 5
                B = B + Coeff(i, j) * Vect_Aver_Eps(j)
            Next
            Sigma_vect(i) = B
        Next
        ' Q leaves out 1/E, so the solution is σ/E. Multiplying by 1000·E gives the same scale as
        ' sigma_sin2, and the off-diagonal terms are mirrored so Sigma is symmetric.
        With Les_Strains
            .Sigma(0, 0) = CSng(1000 * .Elas_Isotrop_E * Sigma_vect(0))
            .Sigma(1, 1) = CSng(1000 * .Elas_Isotrop_E * Sigma_vect(1))
            .Sigma(2, 2) = CSng(1000 * .Elas_Isotrop_E * Sigma_vect(2))
            .Sigma(0, 1) = CSng(1000 * .Elas_Isotrop_E * Sigma_vect(3))
            .Sigma(1, 0) = .Sigma(0, 1)
            .Sigma(0, 2) = CSng(1000 * .Elas_Isotrop_E * Sigma_vect(4))
            .Sigma(2, 0) = .Sigma(0, 2)
            .Sigma(1, 2) = CSng(1000 * .Elas_Isotrop_E * Sigma_vect(5))
            .Sigma(2, 1) = .Sigma(1, 2)
        End With
    End Sub

End Class
