' Loads an old-format MES measurement description into the shared state of the partial X_2D class:
' detector calibration, wavelength, two comment lines, one detector-image entry per data row, and
' optionally phases, pole-figure and integration settings. Read_MES_Old reads the file twice: a
' first pass counts lines up to the "#Parameter" tag to know how many image rows follow the
' header, then the file is reopened and parsed in strict line order. Results go into le_Detecteur,
' Lambda, Commentaire_1, Commentaire_2, Les_Cliches, Les_Phases, Les_Parametres, Extended_MES and
' NB_Cliches. Missing optional sections are replaced by fixed defaults.
Imports System.Drawing.Imaging
Imports System.Threading.Thread

Imports Accord.Math


Partial Public Class X_2D


    ''' <summary>
    ''' Expects five header lines (two header lines, the calibration values, two comment lines),
    ''' then image rows, then an optional "#Parameter" block. An open failure or a missing
    ''' "#Calibration" tag shows a message and returns, while a parse failure after the reopen
    ''' propagates to the caller.
    ''' </summary>
    Public Sub Read_MES_Old(DataFile_Mes As String)
        ' Open file
        Dim numero_fichier As Integer = FreeFile()
        Try
            ' If the open fails, the handler below returns before any field of the class is
            ' touched.
            FileOpen(numero_fichier, DataFile_Mes, OpenMode.Input, OpenAccess.Read)
        Catch ex As Exception
            Dim txt0 As String = ex.ToString & Chr(13) & "Unable to open the *.MES file: " & DataFile_Mes
            Dim r_win As New MessageBox(txt0, False, False, "echec")
            Dim result = r_win.ShowDialog()
            If result = Windows.Forms.DialogResult.Yes Then
            ElseIf result = Windows.Forms.DialogResult.No Then
            End If
            Exit Sub
        End Try

        ' Reading MES file
        Dim line As String
        Dim tag As String() = New String(100) {}
        Dim i, hh, tt As Integer
        Dim new_cliche As X_2D_Image_detecteur
        Dim new_phase As Structure_Phase
        Dim swap_chi_phi As Boolean

        tt = -1
        ' hh starts at -1, so after the loop it equals the number of lines read minus one. The
        ' loop stops at end of file or at the first line containing "#Parameter".
        hh = -1
        Do
            hh = hh + 1
            line = LineInput(numero_fichier)
            If Mid(line, 1, 1) = "#" Then
                tt = tt + 1
            End If
        Loop Until EOF(numero_fichier) Or InStr(line, "#Parameter") > 0


        FileClose(numero_fichier)

        ' Worked example: with three image rows and a "#Parameter" block, the loop reads 5 header
        ' lines, 3 rows and the tag line, giving hh = 8 and 8 - 5 = 3. Without the block it reads
        ' 8 lines, giving hh = 7 and 7 - 4 = 3.
        If InStr(line, "#Parameter") > 0 Then NB_Cliches = hh - 5 Else NB_Cliches = hh - 4

        ' Reopening with the same file number restarts reading at the first line for the real
        ' parse.
        FileOpen(numero_fichier, DataFile_Mes, OpenMode.Input, OpenAccess.Read)
        ' From here on, any exception (bad number, missing token, reading past the end) is caught
        ' at the bottom, which closes the file and rethrows.
        Try
        le_Detecteur.header_1 = LineInput(numero_fichier)
        ' Only the first 12 characters of the first line are compared, so text after
        ' "#Calibration" is allowed.
        If Mid(New String(le_Detecteur.header_1), 1, 12) <> "#Calibration" Then
            Dim txt0 As String = "A severe error occured during reading *.MES file, the '#Calibration' tag is missing. "
            Dim r_win As New MessageBox(txt0, False, False, "echec")
            Dim result = r_win.ShowDialog()
            If result = Windows.Forms.DialogResult.Yes Then
            ElseIf result = Windows.Forms.DialogResult.No Then
            End If
            FileClose(numero_fichier)
            Exit Sub
        End If
        le_Detecteur.header_2 = LineInput(numero_fichier)

        ' reading DEtector calibration......
        line = LineInput(numero_fichier)
        ' The line is split on spaces, commas and tabs with empty entries dropped, so repeated
        ' separators are harmless. At least nine values are needed, and CSng parses them with the
        ' current culture's decimal separator.
        tag = line.Split(New Char() {" ", ",", Chr(9)}, StringSplitOptions.RemoveEmptyEntries)

        le_Detecteur.pixel_size_X_mm = CSng(tag(0))
        le_Detecteur.pixel_size_Y_mm = CSng(tag(1))
        le_Detecteur.Pixel_Size_X_mm_bin = le_Detecteur.pixel_size_X_mm
        le_Detecteur.Pixel_Size_Y_mm_bin = le_Detecteur.pixel_size_Y_mm

        le_Detecteur.Sample_Distance_mm = CSng(tag(2))
        ' Distance in pixels is millimetres divided by the X pixel size, e.g. 100 mm / 0.1 mm =
        ' 1000 px. The binned value is rescaled once the binning is known.
        le_Detecteur.Sample_Distance_px_bin = le_Detecteur.Sample_Distance_mm / le_Detecteur.pixel_size_X_mm
        le_Detecteur.Sample_Distance_px = le_Detecteur.Sample_Distance_mm / le_Detecteur.pixel_size_X_mm

        le_Detecteur.X_centre_CCD = CSng(tag(3))
        le_Detecteur.Y_centre_CCD = CSng(tag(4))

        ' The centre is copied unchanged into all four centre fields, and binning never scales it.
        le_Detecteur.X_centre_mm_bin = le_Detecteur.X_centre_CCD
        le_Detecteur.Y_centre_mm_bin = le_Detecteur.Y_centre_CCD
        le_Detecteur.X_centre_mm = le_Detecteur.X_centre_CCD
        le_Detecteur.Y_centre_mm = le_Detecteur.Y_centre_CCD

        le_Detecteur.rot1_deg = CSng(tag(5))
        le_Detecteur.rot2_deg = CSng(tag(6))
        le_Detecteur.rot3_deg = CSng(tag(7))

        Lambda = CSng(tag(8))

        line = LineInput(numero_fichier)
        ' Each character of the first comment line is copied into Commentaire_1, so that array
        ' must be at least as long as the line.
        For i = 0 To line.Length - 1
            Commentaire_1(i) = CChar(Mid(line, i + 1, 1))
        Next i
        line = LineInput(numero_fichier)
        For i = 0 To line.Length - 1
            Commentaire_2(i) = CChar(Mid(line, i + 1, 1))
        Next i

        ' The second comment line also acts as the column header, and its fourth and fifth tokens
        ' decide the chi/phi column order.
        tag = line.Split(New Char() {" ", ",", Chr(9)}, StringSplitOptions.RemoveEmptyEntries)
        swap_chi_phi = True

        ' InStr searches for the token inside "Phi" or "Chi", so the match is case-sensitive and a
        ' token must be a substring of those words. With "Phi" then "Chi", column 3 goes to
        ' Gonio_Phi and column 4 to Gonio_Khi. Otherwise column 3 is read as chi.
        If InStr("Phi", tag(3)) > 0 And InStr("Chi", tag(4)) > 0 Then swap_chi_phi = False


        ' Previous images are discarded, but exactly NB_Cliches lines are then consumed as image
        ' rows.
        Les_Cliches.Clear()
        For i = 1 To NB_Cliches
            line = LineInput(numero_fichier)  'Spectra 
            tag = line.Split(New Char() {" ", ",", Chr(9)}, StringSplitOptions.RemoveEmptyEntries)
            new_cliche = New X_2D_Image_detecteur()

            ' 18 tokens include Nb_Frames at index 9, and 17 tokens omit it. A row with any other
            ' count is not added. The file name is the last token, so it cannot contain spaces,
            ' commas or tabs.
            If tag.Length = 18 Then

                new_cliche.indice = CInt(tag(0))
                new_cliche.Gonio_Deux_Theta = CSng(tag(1))
                new_cliche.Gonio_Theta = CSng(tag(2))
                If swap_chi_phi = True Then
                    new_cliche.Gonio_Khi = CSng(tag(3))
                    new_cliche.Gonio_Phi = CSng(tag(4))
                Else
                    new_cliche.Gonio_Khi = CSng(tag(4))
                    new_cliche.Gonio_Phi = CSng(tag(3))
                End If
                new_cliche.Gonio_X_drive = CSng(tag(5))
                new_cliche.Gonio_Y_drive = CSng(tag(6))
                new_cliche.Gonio_Z_drive = CSng(tag(7))
                new_cliche.Temps_Expo = CSng(tag(8))
                new_cliche.Nb_Frames = CInt(tag(9))
                new_cliche.Gonio_Os_thth = CSng(tag(10))
                new_cliche.Gonio_Os_th = CSng(tag(11))
                new_cliche.Gonio_Os_Phi = CSng(tag(12))
                new_cliche.Gonio_Os_Khi = CSng(tag(13))
                new_cliche.Gonio_Os_x = CSng(tag(14))
                new_cliche.Gonio_Os_y = CSng(tag(15))
                new_cliche.Gonio_Os_z = CSng(tag(16))
                new_cliche.Nom_Fichier = CStr(tag(17))
            End If

            ' This layout has no frame count, so Nb_Frames is not assigned and every later field
            ' moves down one index.
            If tag.Length = 17 Then

                new_cliche.indice = CInt(tag(0))
                new_cliche.Gonio_Deux_Theta = CSng(tag(1))
                new_cliche.Gonio_Theta = CSng(tag(2))
                If swap_chi_phi = True Then
                    new_cliche.Gonio_Khi = CSng(tag(3))
                    new_cliche.Gonio_Phi = CSng(tag(4))
                Else
                    new_cliche.Gonio_Khi = CSng(tag(4))
                    new_cliche.Gonio_Phi = CSng(tag(3))
                End If
                new_cliche.Gonio_X_drive = CSng(tag(5))
                new_cliche.Gonio_Y_drive = CSng(tag(6))
                new_cliche.Gonio_Z_drive = CSng(tag(7))
                new_cliche.Temps_Expo = CSng(tag(8))

                new_cliche.Gonio_Os_thth = CSng(tag(9))
                new_cliche.Gonio_Os_th = CSng(tag(10))
                new_cliche.Gonio_Os_Phi = CSng(tag(11))
                new_cliche.Gonio_Os_Khi = CSng(tag(12))
                new_cliche.Gonio_Os_x = CSng(tag(13))
                new_cliche.Gonio_Os_y = CSng(tag(14))
                new_cliche.Gonio_Os_z = CSng(tag(15))
                new_cliche.Nom_Fichier = CStr(tag(16))
            End If

            ' Only rows that matched one of the layouts are shifted by 180 degrees and added.
            ' The result is not wrapped, so 270 becomes 450.
            If tag.Length = 17 Or tag.Length = 18 Then
                new_cliche.Gonio_Phi = new_cliche.Gonio_Phi + 180
                Les_Cliches.Add(new_cliche)
            End If
        Next i
        ' The count is reset to the rows actually added, so rows with other token counts reduce
        ' it.
        NB_Cliches = Les_Cliches.Count

        ' A file ending after the image rows stops here. Phases, parameters and Extended_MES are
        ' not set, and the binned detector values keep the unbinned copies made above.
        If EOF(numero_fichier) Then
            FileClose(numero_fichier)
            Exit Sub
        End If

        line = LineInput(numero_fichier)

        ' If the counting pass stopped at "#Parameter", this is that same line.
        If InStr(line, "#Parameter") > 0 Then


            Extended_MES = True
            'Lern phases
            line = LineInput(numero_fichier)  '#Phases
            If InStr(line, "#Phase") > 0 Then
                line = LineInput(numero_fichier)  '1 Noms de phases
                ' Only single spaces separate these values, so doubled spaces or tabs produce
                ' empty tokens and shift the fields.
                tag = line.Split(New Char() {" "})
                Nb_Phases = CInt(tag(0))
                ' This line is a column header and is skipped.
                line = LineInput(numero_fichier)  '#a: greata b: a c: c Al: al Be: be Ga: ga
                For i = 0 To Nb_Phases - 1
                    new_phase = New Structure_Phase()
                    line = LineInput(numero_fichier)
                    tag = line.Split(New Char() {" "})

                    new_phase.latt_a = CSng(tag(0))
                    new_phase.Latt_b = CSng(tag(1))
                    new_phase.latt_c = CSng(tag(2))
                    new_phase.latt_al = CSng(tag(3))
                    new_phase.latt_be = CSng(tag(4))
                    new_phase.latt_ga = CSng(tag(5))
                    ' The crystal system is computed from the six lattice values that were just
                    ' read.
                    new_phase.SystemCrist = detectsym(new_phase.latt_a, new_phase.Latt_b, new_phase.latt_c, new_phase.latt_al, new_phase.latt_be, new_phase.latt_ga)
                    Les_Phases.Add(new_phase)
                Next i
            Else
                ' Without a phase header, one default cubic phase is used.
                Nb_Phases = 1
                new_phase = New Structure_Phase()
                new_phase.Set_Phase_to_default_Cubic()
                Les_Phases.Add(new_phase)
            End If


            With Les_Parametres
                line = LineInput(numero_fichier)
                If InStr(line, "#Pole figures") > 0 Then
                    line = LineInput(numero_fichier)  '#Voir le calcul des DFDP
                    ' The pole-figure section is a count line, one skipped header line, and then
                    ' one row of eleven space-separated values per pole figure.
                    tag = line.Split(New Char() {" "})
                    .FDP_Nb = CInt(tag(0))
                    line = LineInput(numero_fichier)  '# Theta_i ;Theta_f : définit les conditions de Bragg
                    For i = 0 To .FDP_Nb - 1
                        line = LineInput(numero_fichier)  '20.00 # Xh/20 Xk/02 Xl/22 ;intégration réduite: Xh Xk Xl
                        tag = line.Split(New Char() {" "})

                        .FDP_thetai(i) = CSng(tag(0))
                        .FDP_thetaf(i) = CSng(tag(1))
                        .FDP_Xh(i) = CInt(tag(2))
                        .FDP_Xk(i) = CInt(tag(3))
                        .FDP_Xl(i) = CInt(tag(4))
                        .FDP_Gamma_Inf(i) = CSng(tag(5)) '85.0000 # Gamma_inf, Gamma_sup: intervalle de longitude pour les noeuds=Gamma_sup-Gamma_Inf+1
                        .FDP_Gamma_sup(i) = CSng(tag(6)) '95.0000
                        .FDP_PicPhase(i) = CInt(tag(7))
                        ' Tokens 8 to 10 are the red, green and blue bytes, with the alpha fixed
                        ' at 255. CByte throws on values outside 0 to 255, which ends the read
                        ' through the catch below.
                        .FDP_couleurdroites(i) = Color.FromArgb(255, CByte(tag(8)), CByte(tag(9)), CByte(tag(10)))
                    Next i

                Else
                    ' Default is a single pole figure stored at index 0.
                    .FDP_Nb = 1
                    i = .FDP_Nb - 1
                    .FDP_thetai(i) = 45.0F
                    .FDP_thetaf(i) = 47.0F
                    .FDP_Xh(i) = 1
                    .FDP_Xk(i) = 1
                    .FDP_Xl(i) = 1
                    .FDP_Gamma_Inf(i) = 85
                    .FDP_Gamma_sup(i) = 95
                    .FDP_PicPhase(i) = 1
                    .FDP_couleurdroites(i) = Color.FromArgb(255, 255, 0, 0)
                End If

                line = LineInput(numero_fichier)
                If InStr(line, "#Integration Zone") > 0 Then

                    ' The integration block is a skipped header line, a line with binning, edge
                    ' mask and output format, a skipped correction line, then seven range and
                    ' method values.
                    line = LineInput(numero_fichier)  '#Zone d'integration : Data corr: Gam inf sup step: Dth inf sup step
                    line = LineInput(numero_fichier)  '15.     
                    tag = line.Split(New Char() {" "})
                    .Binning = CInt(tag(0))
                    .Masque_bord = CInt(tag(1))
                    .Output_Format = CInt(tag(2))
                    line = LineInput(numero_fichier)  '0 Correction Debye_Scherrer (0/1)
                    line = LineInput(numero_fichier)  '30.0000 # Gamma_Inf, Gamma_Sup, Gamma_step	
                    tag = line.Split(New Char() {" "})
                    .Gamma_Inf = CSng(tag(0))
                    .Gamma_Sup = CSng(tag(1))
                    .Gamma_Step = CSng(tag(2))
                    .Dtheta_Inf = CSng(tag(3))
                    .Dtheta_Sup = CSng(tag(4))
                    .Dtheta_Step = CSng(tag(5))
                    .Integration_Method = CInt(tag(6))
                Else
                    .Binning = 1
                    .Masque_bord = 0
                    .Output_Format = 1
                    .Gamma_Inf = 85.0F
                    .Gamma_Sup = 95.0F
                    .Gamma_Step = 5.0F
                    .Dtheta_Inf = 47.0F
                    .Dtheta_Sup = 85.0F
                    .Dtheta_Step = 0.1F
                    .Integration_Method = 1
                End If

                ' A binning of 0 would turn the distance below into a division by zero, so it is
                ' forced to 1.
                If .Binning = 0 Then .Binning = 1
                ' Worked example with binning 2 and 0.1 mm pixels: the binned pixel size is 0.2
                ' mm, and a 100 mm distance becomes 100 / 0.1 / 2 = 500 px.
                le_Detecteur.Pixel_Size_X_mm_bin = le_Detecteur.pixel_size_X_mm * .Binning
                le_Detecteur.Pixel_Size_Y_mm_bin = le_Detecteur.pixel_size_Y_mm * .Binning
                le_Detecteur.Sample_Distance_px_bin = le_Detecteur.Sample_Distance_mm / le_Detecteur.pixel_size_X_mm / .Binning
                le_Detecteur.X_centre_mm_bin = le_Detecteur.X_centre_CCD
                le_Detecteur.Y_centre_mm_bin = le_Detecteur.Y_centre_CCD
            End With
        Else
            ' Without a "#Parameter" line, the same defaults as the fallback branches above are
            ' applied and Extended_MES is left unchanged.
            Nb_Phases = 1
            new_phase = New Structure_Phase()
            new_phase.Set_Phase_to_default_Cubic()
            Les_Phases.Add(new_phase)

            With Les_Parametres
                .FDP_Nb = 1
                i = .FDP_Nb - 1
                .FDP_thetai(i) = 45.0F
                .FDP_thetaf(i) = 47.0F
                .FDP_Xh(i) = 1
                .FDP_Xk(i) = 1
                .FDP_Xl(i) = 1
                .FDP_Gamma_Inf(i) = 85
                .FDP_Gamma_sup(i) = 95
                .FDP_PicPhase(i) = 1
                .FDP_couleurdroites(i) = Color.FromArgb(255, 255, 0, 0)

                .Binning = 1
                .Masque_bord = 0
                .Output_Format = 1
                .Gamma_Inf = 85.0F
                .Gamma_Sup = 95.0F
                .Gamma_Step = 5.0F
                .Dtheta_Inf = 47.0F
                .Dtheta_Sup = 85.0F
                .Dtheta_Step = 0.1F
                .Integration_Method = 1

                If .Binning = 0 Then .Binning = 1
                le_Detecteur.Pixel_Size_X_mm_bin = le_Detecteur.pixel_size_X_mm * .Binning
                le_Detecteur.Pixel_Size_Y_mm_bin = le_Detecteur.pixel_size_Y_mm * .Binning
                le_Detecteur.Sample_Distance_px_bin = le_Detecteur.Sample_Distance_mm / le_Detecteur.pixel_size_X_mm / .Binning
                le_Detecteur.X_centre_mm_bin = le_Detecteur.X_centre_CCD
                le_Detecteur.Y_centre_mm_bin = le_Detecteur.Y_centre_CCD
            End With
        End If
        ' Normal completion closes the file here.
        FileClose(numero_fichier)
        Catch
            FileClose(numero_fichier)
            Throw
        End Try
    End Sub


End Class
