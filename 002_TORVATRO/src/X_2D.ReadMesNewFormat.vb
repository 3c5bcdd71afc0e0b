' Reads a measurement description file into the detector geometry, wavelength, comment arrays,
' image list, phases and processing parameters of this object. The counting pass finds how many
' image rows sit between six header lines and an optional '#Parameter' marker. The parsing pass
' then fills le_Detecteur, Lambda and Les_Cliches, followed by the phase, pole-figure and
' integration sections, each of which falls back to built-in defaults when its tag is absent.
' Binned pixel sizes and the binned distance are first set equal to the raw ones and are rescaled
' only after the binning factor is known. A missing header tag shows a message and returns early,
' while an exception raised during parsing closes the file and is rethrown.
Partial Public Class X_2D
    ' On peut avoir plusieurs phases : Les_Phases(i as integer) peut donc varier de 0 à Nb_Phases-1
    ''' <summary>
    ''' Loads a *.MES file into this object in two passes. The first pass counts lines to size the
    ''' image list, and the second parses the file. Only Les_Cliches is cleared first. Les_Phases
    ''' receives Add calls without being cleared, so phases are appended to any already present.
    ''' </summary>
    Public Sub Read_MES_New(ByVal DataFile_Mes As String)
        Dim ligne_lue As String
        Dim ifich, i, icompt, jdebut, num_phase As Integer
        Dim valeur As String()
        Dim My_New_Images As X_2D_Image_detecteur
        Dim my_Phase As Structure_Phase
        Dim Max_nb_champs As Integer
        Dim il_y_a_Phi As Boolean
        ' One file number serves both passes, so the counting pass must close it before the second
        ' open.
        ifich = FreeFile()
        ReDim valeur(0 To 100)
        'Réextraction des paramètres
        FileClose(ifich)
        ' If the file cannot be opened, the exception text and path are shown and the method
        ' returns with this object unchanged. Both dialog answers lead to the same exit.
        Try
            FileOpen(ifich, DataFile_Mes, OpenMode.Input, OpenAccess.Read)
        Catch ex As Exception
            Dim errormessage As String
            errormessage = ex.ToString & vbCr & "Unable to open the *.MES file: " & DataFile_Mes
            Dim my_Mbox As New MessageBox(errormessage, False, False, "echec")
            Dim myRep3 As DialogResult = my_Mbox.ShowDialog()
            If myRep3 = Windows.Forms.DialogResult.Yes Then
                ' Rien
            ElseIf myRep3 = Windows.Forms.DialogResult.No Then
                ' Rien
            End If
            Exit Sub
        End Try
        ' Max_nb_champs is bumped before every read, so it ends as the number of lines read minus
        ' one. Reading stops right after the '#Parameter' line or at the last line.
        Max_nb_champs = -1
        jdebut = -1
        Do
            Max_nb_champs = Max_nb_champs + 1
            ligne_lue = LineInput(ifich)
            If Mid(ligne_lue, 1, 1) = "#" Then jdebut = jdebut + 1
            If EOF(ifich) Or InStr(ligne_lue, "#Parameter") > 0 Then Exit Do
        Loop
        FileClose(ifich)

        ' Six header lines precede the image rows. With three rows followed by '#Parameter', ten
        ' lines are read, Max_nb_champs is 9, and 9 - 6 gives 3. With no marker, nine lines are
        ' read, Max_nb_champs is 8, and 8 - 5 gives 3.
        If InStr(ligne_lue, "#Parameter") > 0 Then
            NB_Cliches = Max_nb_champs - 6
        Else
            NB_Cliches = Max_nb_champs - 5
        End If
        ' The reopen sits before the Try, so only failures after it reach the closing Catch.
        FileOpen(ifich, DataFile_Mes, OpenMode.Input, OpenAccess.Read)
        Try
        le_Detecteur.header_1 = LineInput(ifich)
        ' If either header tag is missing, the file is closed and the method returns before
        ' Les_Cliches is touched. header_1 has already been overwritten, and NB_Cliches already
        ' holds the count from the counting pass.
        If Mid(le_Detecteur.header_1, 1, 8) <> "#mesName" Then
            FileClose(ifich)
            Dim errormessage As String
            errormessage = "A severe error occured during reading the *.MES file, the '#mesName' tag is missing. "
            Dim my_Mbox As New MessageBox(errormessage, False, False, "echec")
            Dim myRep3 As DialogResult = my_Mbox.ShowDialog()
            If myRep3 = Windows.Forms.DialogResult.Yes Then
                ' Rien
            ElseIf myRep3 = Windows.Forms.DialogResult.No Then
                ' Rien
            End If
            Exit Sub
        End If

        le_Detecteur.header_1 = LineInput(ifich)
        If Mid(le_Detecteur.header_1, 1, 12) <> "#Calibration" Then
            FileClose(ifich)
            Dim errormessage As String
            errormessage = "A severe error occured during reading the *.MES file, the '#Calibration' tag is missing. "
            Dim my_Mbox As New MessageBox(errormessage, False, False, "echec")
            Dim myRep3 As DialogResult = my_Mbox.ShowDialog()
            If myRep3 = Windows.Forms.DialogResult.Yes Then
                ' Rien
            ElseIf myRep3 = Windows.Forms.DialogResult.No Then
                ' Rien
            End If
            Exit Sub
        End If
        le_Detecteur.header_2 = LineInput(ifich)
        ligne_lue = LineInput(ifich)
        ' The fourth line needs nine numbers separated by spaces, commas or tabs, with empty
        ' tokens dropped. They are the X and Y pixel sizes, the sample distance, the centre X and
        ' Y, three rotations and the wavelength. Fewer tokens raise an index error into the Catch.
        valeur = ligne_lue.Split(New Char() {" ", ",", vbTab}, StringSplitOptions.RemoveEmptyEntries)
        le_Detecteur.pixel_size_X_mm = CSng(valeur(0))
        le_Detecteur.pixel_size_Y_mm = CSng(valeur(1))
        ' valeurs de pixel sizes avec binning :
        le_Detecteur.Pixel_Size_X_mm_bin = le_Detecteur.pixel_size_X_mm
        le_Detecteur.Pixel_Size_Y_mm_bin = le_Detecteur.pixel_size_Y_mm

        le_Detecteur.Sample_Distance_mm = CSng(valeur(2))
        ' The distance in pixels divides by the X pixel size only, so 100 mm over 0.1 mm pixels
        ' gives 1000 px. A zero pixel size gives Infinity rather than an exception, because this
        ' is Single division.
        le_Detecteur.Sample_Distance_px_bin = le_Detecteur.Sample_Distance_mm / le_Detecteur.pixel_size_X_mm
        le_Detecteur.Sample_Distance_px = le_Detecteur.Sample_Distance_mm / le_Detecteur.pixel_size_X_mm
        le_Detecteur.X_centre_CCD = CSng(valeur(3))
        le_Detecteur.Y_centre_CCD = CSng(valeur(4))
        ' The centre is copied unchanged into both the binned and unbinned fields, and binning
        ' never rescales it in this method.
        le_Detecteur.X_centre_mm_bin = le_Detecteur.X_centre_CCD
        le_Detecteur.Y_centre_mm_bin = le_Detecteur.Y_centre_CCD
        le_Detecteur.X_centre_mm = le_Detecteur.X_centre_CCD
        le_Detecteur.Y_centre_mm = le_Detecteur.Y_centre_CCD
        le_Detecteur.rot1_deg = CSng(valeur(5))
        le_Detecteur.rot2_deg = CSng(valeur(6))
        le_Detecteur.rot3_deg = CSng(valeur(7))
        Lambda = CSng(valeur(8))
        ligne_lue = LineInput(ifich)
        ' Each character goes into its own element, so Commentaire_1 and Commentaire_2 must have
        ' room for the whole line.
        For i = 0 To ligne_lue.Length - 1
            Commentaire_1(i) = Mid(ligne_lue, i + 1, 1)
        Next i
        ligne_lue = LineInput(ifich)
        For i = 0 To ligne_lue.Length - 1
            Commentaire_2(i) = Mid(ligne_lue, i + 1, 1)
        Next i

        ' The sixth line doubles as the image-table header and needs at least five tokens. InStr
        ' searches inside "Phi" and "Chi", so the swap applies when the fourth token occurs within
        ' "Phi" (such as "Phi" itself) and the fifth within "Chi". When it applies, the fourth and
        ' fifth image columns are read as Phi and Khi.
        valeur = ligne_lue.Split(New Char() {" ", ",", vbTab}, StringSplitOptions.RemoveEmptyEntries)
        il_y_a_Phi = True
        If InStr("Phi", valeur(3)) > 0 And InStr("Chi", valeur(4)) > 0 Then il_y_a_Phi = False

        ' The loop runs the counted number of times and consumes one line per iteration, whatever
        ' that line contains.
        Les_Cliches.Clear()
        For icompt = 1 To NB_Cliches
            ligne_lue = LineInput(ifich)
            valeur = ligne_lue.Split(New Char() {" ", ",", vbTab}, StringSplitOptions.RemoveEmptyEntries)
            My_New_Images = New X_2D_Image_detecteur
            ' A 17-token row holds the index, two-theta, theta, the Khi/Phi pair, Z, X and Y
            ' drives, seven offsets ending z, x, y, the exposure time and the file name. The file
            ' name is the last token, so a name containing a separator changes the count and the
            ' row is skipped.
            If valeur.Length = 17 Then
                My_New_Images.indice = CInt(valeur(0))
                My_New_Images.Gonio_Deux_Theta = CSng(valeur(1))
                My_New_Images.Gonio_Theta = CSng(valeur(2))
                If il_y_a_Phi Then
                    My_New_Images.Gonio_Khi = CSng(valeur(3))
                    My_New_Images.Gonio_Phi = CSng(valeur(4))
                Else
                    My_New_Images.Gonio_Khi = CSng(valeur(4))
                    My_New_Images.Gonio_Phi = CSng(valeur(3))
                End If
                My_New_Images.Gonio_Z_drive = CSng(valeur(5))
                My_New_Images.Gonio_X_drive = CSng(valeur(6))
                My_New_Images.Gonio_Y_drive = CSng(valeur(7))
                My_New_Images.Gonio_Os_thth = CSng(valeur(8))
                My_New_Images.Gonio_Os_th = CSng(valeur(9))
                My_New_Images.Gonio_Os_Khi = CSng(valeur(10))
                My_New_Images.Gonio_Os_Phi = CSng(valeur(11))
                My_New_Images.Gonio_Os_z = CSng(valeur(12))
                My_New_Images.Gonio_Os_x = CSng(valeur(13))
                My_New_Images.Gonio_Os_y = CSng(valeur(14))
                My_New_Images.Temps_Expo = CSng(valeur(15))
                My_New_Images.Nom_Fichier = valeur(16)
            End If
            ' In an 18-token row the drives come in X, Y, Z order, the exposure and frame count
            ' precede the offsets, and the offsets end x, y, z.
            If valeur.Length = 18 Then
                My_New_Images.indice = CInt(valeur(0))
                My_New_Images.Gonio_Deux_Theta = CSng(valeur(1))
                My_New_Images.Gonio_Theta = CSng(valeur(2))
                If il_y_a_Phi Then
                    My_New_Images.Gonio_Khi = CSng(valeur(3))
                    My_New_Images.Gonio_Phi = CSng(valeur(4))
                Else
                    My_New_Images.Gonio_Khi = CSng(valeur(4))
                    My_New_Images.Gonio_Phi = CSng(valeur(3))
                End If
                My_New_Images.Gonio_X_drive = CSng(valeur(5))
                My_New_Images.Gonio_Y_drive = CSng(valeur(6))
                My_New_Images.Gonio_Z_drive = CSng(valeur(7))
                My_New_Images.Temps_Expo = CSng(valeur(8))
                My_New_Images.Nb_Frames = CSng(valeur(9))
                My_New_Images.Gonio_Os_thth = CSng(valeur(10))
                My_New_Images.Gonio_Os_th = CSng(valeur(11))
                My_New_Images.Gonio_Os_Khi = CSng(valeur(12))
                My_New_Images.Gonio_Os_Phi = CSng(valeur(13))
                My_New_Images.Gonio_Os_x = CSng(valeur(14))
                My_New_Images.Gonio_Os_y = CSng(valeur(15))
                My_New_Images.Gonio_Os_z = CSng(valeur(16))
                My_New_Images.Nom_Fichier = valeur(17)
            End If
            ' Only rows that matched one of the layouts are shifted and added. No
            ' wrap is applied, so 10 becomes 190 and 200 becomes 380.
            If valeur.Length = 17 Or valeur.Length = 18 Then
                My_New_Images.Gonio_Phi = My_New_Images.Gonio_Phi + 180
                Les_Cliches.Add(My_New_Images)
            End If
        Next
        ' The count now covers only the rows that were kept, which can be fewer than the lines
        ' counted.
        NB_Cliches = Les_Cliches.Count
        ' A file that ends after the image table leaves the phases, parameters and Extended_MES
        ' exactly as they were before the call.
        If EOF(ifich) Then
            FileClose(ifich)
            Exit Sub
        End If
        ligne_lue = LineInput(ifich)
        ' This method only ever sets Extended_MES to True, so the value from an earlier load
        ' survives a file without '#Parameter'.
        If InStr(ligne_lue, "#Parameter") > 0 Then
            Extended_MES = True
            '--- lecture des paramètres de phases et FDP lus dans le MES
            ligne_lue = LineInput(ifich)
            If InStr(ligne_lue, "#Phase") > 0 Then
                ligne_lue = LineInput(ifich)
                ' These sections split on single spaces and keep empty tokens, so a doubled or
                ' leading space yields an empty token that makes CInt or CSng throw. After the
                ' count, one line is skipped, and then Nb_Phases lines each give a, b, c and three
                ' angles.
                valeur = ligne_lue.Split(New Char() {" "})
                Nb_Phases = CInt(valeur(0))
                ligne_lue = LineInput(ifich)
                For num_phase = 0 To Nb_Phases - 1
                    my_Phase = New Structure_Phase
                    ligne_lue = LineInput(ifich)
                    valeur = ligne_lue.Split(New Char() {" "})
                    my_Phase.latt_a = CSng(valeur(0))
                    my_Phase.Latt_b = CSng(valeur(1))
                    my_Phase.latt_c = CSng(valeur(2))
                    my_Phase.latt_al = CSng(valeur(3))
                    my_Phase.latt_be = CSng(valeur(4))
                    my_Phase.latt_ga = CSng(valeur(5))
                    '--- déduction du système cristallin
                    my_Phase.SystemCrist = Public_Functions.detectsym(my_Phase.latt_a, my_Phase.Latt_b, my_Phase.latt_c, my_Phase.latt_al, my_Phase.latt_be, my_Phase.latt_ga)

                    Les_Phases.Add(my_Phase)
                Next num_phase


            Else
                'défaut cubic
                Nb_Phases = 1
                my_Phase = New Structure_Phase
                my_Phase.Set_Phase_to_default_Cubic()
                Les_Phases.Add(my_Phase)
            End If

            With Les_Parametres
                ligne_lue = LineInput(ifich)
                ' This block holds a count, one skipped line, then one line per pole figure with a
                ' theta range, h k l, a gamma range, a phase number and an RGB colour with fixed
                ' alpha 255. Here num_phase indexes pole figures, the FDP_ arrays must hold FDP_Nb
                ' entries, and each colour value must fit 0 to 255 or CByte throws.
                If InStr(ligne_lue, "#Pole figures") > 0 Then
                    ligne_lue = LineInput(ifich)
                    valeur = ligne_lue.Split(New Char() {" "})
                    .FDP_Nb = CInt(valeur(0))
                    ligne_lue = LineInput(ifich)
                    For num_phase = 0 To .FDP_Nb - 1
                        ligne_lue = LineInput(ifich)

                        valeur = ligne_lue.Split(New Char() {" "})
                        .FDP_thetai(num_phase) = CSng(valeur(0))
                        .FDP_thetaf(num_phase) = CSng(valeur(1))
                        .FDP_Xh(num_phase) = CInt(valeur(2))
                        .FDP_Xk(num_phase) = CInt(valeur(3))
                        .FDP_Xl(num_phase) = CInt(valeur(4))
                        .FDP_Gamma_inf(num_phase) = CSng(valeur(5))
                        .FDP_Gamma_sup(num_phase) = CSng(valeur(6))

                        .FDP_picPhase(num_phase) = CInt(valeur(7))
                        .FDP_couleurdroites(num_phase) = Color.FromArgb(255, CByte(valeur(8)), CByte(valeur(9)), CByte(valeur(10)))
                    Next num_phase
                Else
                    '---- parameters values, if not part of the *.MES file, loaded by defaults :
                    .FDP_Nb = 1
                    ' The default is a single pole figure at index 0 with theta 45 to 47, indices
                    ' 1 1 1, gamma 85 to 95, phase 1 and opaque red.
                    num_phase = .FDP_Nb - 1
                    .FDP_thetai(num_phase) = 45
                    .FDP_thetaf(num_phase) = 47
                    .FDP_Xh(num_phase) = 1
                    .FDP_Xk(num_phase) = 1
                    .FDP_Xl(num_phase) = 1
                    .FDP_Gamma_inf(num_phase) = 85
                    .FDP_Gamma_sup(num_phase) = 95
                    .FDP_picPhase(num_phase) = 1
                    .FDP_couleurdroites(num_phase) = Color.FromArgb(255, 255, 0, 0)
                End If

                ligne_lue = LineInput(ifich)
                ' After one skipped line come the binning, border mask and output format. After
                ' another skipped line come the gamma range and step, the Dtheta range and step,
                ' and the integration method.
                If InStr(ligne_lue, "#Integration Zone") > 0 Then

                    ligne_lue = LineInput(ifich)
                    ligne_lue = LineInput(ifich)
                    valeur = ligne_lue.Split(New Char() {" "})
                    .Binning = CInt(valeur(0))
                    .Masque_bord = CInt(valeur(1)) '--- ex: 50 => on exclut tous les pixel 50px a partir du bord
                    .Output_Format = CInt(valeur(2))

                    ligne_lue = LineInput(ifich)
                    ligne_lue = LineInput(ifich)
                    valeur = ligne_lue.Split(New Char() {" "})
                    .Gamma_Inf = CSng(valeur(0))
                    .Gamma_Sup = CSng(valeur(1))
                    .Gamma_Step = CSng(valeur(2))
                    .Dtheta_Inf = CSng(valeur(3))
                    .Dtheta_Sup = CSng(valeur(4))
                    .Dtheta_Step = CSng(valeur(5))
                    .Integration_Method = CInt(valeur(6))
                Else

                    '--- default integration parameters:

                    .Binning = 1
                    ' The fallback uses binning 1, no border mask, gamma 85 to 95 in steps of 5,
                    ' and Dtheta 47 to 85 in steps of 0.1.
                    .Masque_bord = 0 '--- ex: 50 => on exclut tous les pixel 50px a partir du bord

                    .Output_Format = 1
                    .Gamma_Inf = 85
                    .Gamma_Sup = 95
                    .Gamma_Step = 5
                    .Dtheta_Inf = 47
                    .Dtheta_Sup = 85
                    .Dtheta_Step = 0.1
                    .Integration_Method = 1

                End If
                ' A binning of zero is forced to 1 so the distance below does not divide by zero,
                ' while negative values pass through.
                If .Binning = 0 Then .Binning = 1
                ' valeurs de pixel sizes avec binning :
                le_Detecteur.Pixel_Size_X_mm_bin = le_Detecteur.pixel_size_X_mm * .Binning
                le_Detecteur.Pixel_Size_Y_mm_bin = le_Detecteur.pixel_size_Y_mm * .Binning
                ' With 0.1 mm pixels, a 100 mm distance and binning 2, the binned pixel becomes
                ' 0.2 mm and the binned distance 500 px.
                le_Detecteur.Sample_Distance_px_bin = le_Detecteur.Sample_Distance_mm / le_Detecteur.pixel_size_X_mm / .Binning
                le_Detecteur.X_centre_mm_bin = le_Detecteur.X_centre_CCD
                le_Detecteur.Y_centre_mm_bin = le_Detecteur.Y_centre_CCD
            End With

        Else
            '#parameter n'existe pas
            Nb_Phases = 1
            ' Without '#Parameter', the line just read is discarded and the same defaults as the
            ' per-section fallbacks are applied.
            my_Phase = New Structure_Phase
            my_Phase.Set_Phase_to_default_Cubic()
            Les_Phases.Add(my_Phase)
            With Les_Parametres

                .FDP_Nb = 1
                num_phase = .FDP_Nb - 1
                .FDP_thetai(num_phase) = 45
                .FDP_thetaf(num_phase) = 47
                .FDP_Xh(num_phase) = 1
                .FDP_Xk(num_phase) = 1
                .FDP_Xl(num_phase) = 1
                .FDP_Gamma_inf(num_phase) = 85
                .FDP_Gamma_sup(num_phase) = 95
                .FDP_picPhase(num_phase) = 1
                .FDP_couleurdroites(num_phase) = Color.FromArgb(255, 255, 0, 0)

                '--- default integration parameters:
                .Binning = 1
                .Masque_bord = 0 '--- ex: 50 => on exclut tous les pixel 50px a partir du bord

                .Output_Format = 1
                .Gamma_Inf = 85
                .Gamma_Sup = 95
                .Gamma_Step = 5
                .Dtheta_Inf = 47
                .Dtheta_Sup = 85
                .Dtheta_Step = 0.1
                .Integration_Method = 1
                ' Binning was just set to 1, so the binned sizes and distance below come out equal
                ' to the raw values.
                If .Binning = 0 Then .Binning = 1


                ' valeurs de pixel sizes avec binning :
                le_Detecteur.Pixel_Size_X_mm_bin = le_Detecteur.pixel_size_X_mm * .Binning
                le_Detecteur.Pixel_Size_Y_mm_bin = le_Detecteur.pixel_size_Y_mm * .Binning
                le_Detecteur.Sample_Distance_px_bin = le_Detecteur.Sample_Distance_mm / le_Detecteur.pixel_size_X_mm / .Binning
                le_Detecteur.X_centre_mm_bin = le_Detecteur.X_centre_CCD
                le_Detecteur.Y_centre_mm_bin = le_Detecteur.Y_centre_CCD
            End With

        End If

        ' A normal exit closes the file here, and the Catch closes it on any failure before
        ' rethrowing the same exception to the caller.
        FileClose(ifich)
        Catch
            FileClose(ifich)
            Throw
        End Try
    End Sub


End Class
