' Imports delimited text diffraction profiles, and inspects or converts binary RAW scan files into
' the program's PROF structure, which is then saved to HDF5. Read_PROF_DAT builds one PROF from
' one or several selected text files. Each file becomes a Scan holding its two-theta and intensity
' columns, a tube and wavelength preset chosen from the header's lambda value, and default fit and
' ROI settings. readHeader_Raw walks a RAW header field by field and reports the file's kind
' through its ByRef code. The two readprofil routines hand RAW conversion to PROF and
' Bruker_RAW_4, then save. Saving and RAW reading rely on the shared DataFileFullXray, DirNameXray
' and FileSansExtXray fields being filled before these routines run.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Math
Imports System.Runtime.InteropServices
Imports Accord.Math
Partial Public Class PROF_Imports
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Reads every file chosen in OpenFileDialogPROF into one shared PROF, one Scan per file, then
    ''' saves that PROF once. The header line count is read from TextBoxNbLineHeader and the maximum
    ''' row bound from Nb_Ligne_Max; both are reused for every file.
    ''' </summary>
    Private Sub Read_PROF_DAT()
        Dim all_PROF As New PROF
        ' Read_Structure is called on the fresh PROF before any field below is set, so the
        ' assignments that follow override any value it gives those same fields.
        Read_Structure(all_PROF)

        all_PROF.Avec_Strain = 0

        all_PROF.Origine_Data = "imported from text file" 'provenance de la donnée reference du fichier

        '=============================================================================================
        'Read Prof
        '=============================================================================================

        Dim pftext As StreamReader
        Dim iscan As Integer
        Dim i As Integer
        Dim itot As Integer
        Dim iligne As Long

        ' Only these five entries set the separator; any other selection leaves Separateur(0) with
        ' its previous value. Only element 0 is used by the split below.
        Select Case ComboBox1.SelectedItem
            Case "Space"
                Separateur(0) = " "
            Case "Tab"
                Separateur(0) = vbTab
            Case ";"
                Separateur(0) = ";"
            Case ":"
                Separateur(0) = ":"
            Case ","
                Separateur(0) = ","
        End Select

        ' si plusieurs fichiers sont choisis, on les compte, sinon nombre de fichier =1
        If OpenFileDialogPROF.Multiselect = True Then
            filenb = OpenFileDialogPROF.FileNames.Length
            If filenb > 0 Then
                For i = 0 To filenb - 1
                    DirNameXrayS(i) = Path.GetDirectoryName(OpenFileDialogPROF.FileNames(i))
                    DataFileFullXrayS(i) = Path.GetFullPath(OpenFileDialogPROF.FileNames(i))
                    FileExtensionXrayS(i) = Path.GetExtension(OpenFileDialogPROF.FileNames(i))
                    ' Mid from position 2 drops the leading dot, so ".txt" becomes "txt"; a name
                    ' without an extension gives an empty string.
                    FileExtensionXrayS(i) = Mid(FileExtensionXrayS(i), 2, Len(FileExtensionXrayS(i)))
                    FileSansExtXrayS(i) = Path.GetFileNameWithoutExtension(OpenFileDialogPROF.FileNames(i))
                Next
            End If
        Else
            filenb = 1
            DirNameXrayS(0) = Path.GetDirectoryName(OpenFileDialogPROF.FileNames(0))
            DataFileFullXrayS(0) = Path.GetFullPath(OpenFileDialogPROF.FileNames(0))
            FileExtensionXrayS(0) = Path.GetExtension(OpenFileDialogPROF.FileNames(0))
            FileExtensionXrayS(0) = Mid(FileExtensionXrayS(0), 2, Len(FileExtensionXrayS(0)))
            FileSansExtXrayS(0) = Path.GetFileNameWithoutExtension(OpenFileDialogPROF.FileNames(0))
        End If

        ' all_PROF is shared across iterations while the_Scan is new each time, so wavelength
        ' fields set from one file stay in place for the next file if its header has no lambda
        ' line.
        For iscan = 0 To filenb - 1
            Dim the_Scan As New Scan   'création du nouveau scan temporaire
            ' If any file cannot be opened the routine returns after the message, and nothing is
            ' saved, including scans already read from earlier files.
            Try
                pftext = New StreamReader(DataFileFullXrayS(iscan))

            Catch ex As Exception
                MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
                Exit Sub
            End Try

            Try
            ' Header lines are consumed here so the data loop starts at the first data row. A
            ' header line containing "lambda" is split on "=", and the text after the first "="
            ' becomes the mean wavelength; for example "lambda=1.5406" gives 1.5406.
            For i = 0 To CInt(TextBoxNbLineHeader.Text) - 1
                sline = Trim(pftext.ReadLine())

                If InStr(sline, "lambda") > 0 Then
                    words = sline.Split(New Char() {"="c})
                    all_PROF.Long_Onde_Moy = CSng(words(1))
                End If
            Next i

            'adapte le tube en fonctionde la longueur d'onde

            With all_PROF
                ' The mean wavelength picks a preset by inclusive range. For example, 1.5406 falls
                ' in 1.54 To 1.544 and gets tube letters "Cu" with Ka1 1.540592 and Ka2 1.544427.
                ' A value outside every range takes Case Else; the ratio is 0.5 in every branch.
                Select Case .Long_Onde_Moy
                    Case 1.54 To 1.544
                        .tube(0) = "C"
                        .tube(1) = "u"
                        .tube(2) = " "
                        .tube(3) = " "
                        .Long_Onde_Moy = .Long_Onde_Moy / 1.0
                        .Long_Onde_Ka1 = 1.540592
                        .Long_Onde_Ka2 = 1.544427
                        .Long_Onde_Kb = 1.392234
                        .Unite_Long_Onde(0) = "A"
                        .Unite_Long_Onde(1) = " "
                        .Unite_Long_Onde(2) = " "
                        .Unite_Long_Onde(3) = " "
                        .Ratio_Long_Onde = 0.5
                    Case 1.78 To 1.793
                        .tube(0) = "C"
                        .tube(1) = "o"
                        .tube(2) = " "
                        .tube(3) = " "
                        .Long_Onde_Moy = .Long_Onde_Moy / 1.0
                        .Long_Onde_Ka1 = 1.788965
                        .Long_Onde_Ka2 = 1.79285
                        .Long_Onde_Kb = 1.62079
                        .Unite_Long_Onde(0) = "A"
                        .Unite_Long_Onde(1) = " "
                        .Unite_Long_Onde(2) = " "
                        .Unite_Long_Onde(3) = " "
                        .Ratio_Long_Onde = 0.5
                    Case 1.93 To 1.94
                        .tube(0) = "F"
                        .tube(1) = "e"
                        .tube(2) = " "
                        .tube(3) = " "
                        .Long_Onde_Moy = .Long_Onde_Moy / 1.0
                        .Long_Onde_Ka1 = 1.936041
                        .Long_Onde_Ka2 = 1.939973
                        .Long_Onde_Kb = 1.756604
                        .Unite_Long_Onde(0) = "A"
                        .Unite_Long_Onde(1) = " "
                        .Unite_Long_Onde(2) = " "
                        .Unite_Long_Onde(3) = " "
                        .Ratio_Long_Onde = 0.5
                    Case 0.7 To 0.72
                        .tube(0) = "M"
                        .tube(1) = "o"
                        .tube(2) = " "
                        .tube(3) = " "
                        .Long_Onde_Moy = .Long_Onde_Moy / 1.0
                        .Long_Onde_Ka1 = 0.709317
                        .Long_Onde_Ka2 = 0.713607
                        .Long_Onde_Kb = 0.632303
                        .Unite_Long_Onde(0) = "A"
                        .Unite_Long_Onde(1) = " "
                        .Unite_Long_Onde(2) = " "
                        .Unite_Long_Onde(3) = " "
                        .Ratio_Long_Onde = 0.5
                    Case 2.28 To 2.295
                        .tube(0) = "C"
                        .tube(1) = "r"
                        .tube(2) = " "
                        .tube(3) = " "
                        .Long_Onde_Moy = .Long_Onde_Moy / 1.0
                        .Long_Onde_Ka1 = 2.2897
                        .Long_Onde_Ka2 = 2.293606
                        .Long_Onde_Kb = 2.08487
                        .Unite_Long_Onde(0) = "A"
                        .Unite_Long_Onde(1) = " "
                        .Unite_Long_Onde(2) = " "
                        .Unite_Long_Onde(3) = " "
                        .Ratio_Long_Onde = 0.5
                    ' Wavelengths outside all ranges get tube letters "Aa" and reuse the mean
                    ' value for Ka1, Ka2 and Kb, so all three line wavelengths are equal.
                    Case Else
                        .tube(0) = "A"
                        .tube(1) = "a"
                        .tube(2) = " "
                        .tube(3) = " "
                        .Long_Onde_Moy = .Long_Onde_Moy / 1.0
                        .Long_Onde_Ka1 = .Long_Onde_Moy
                        .Long_Onde_Ka2 = .Long_Onde_Moy
                        .Long_Onde_Kb = .Long_Onde_Moy
                        .Unite_Long_Onde(0) = "A"
                        .Unite_Long_Onde(1) = " "
                        .Unite_Long_Onde(2) = " "
                        .Unite_Long_Onde(3) = " "
                        .Ratio_Long_Onde = 0.5
                End Select
            End With

            ' Holds the number of scans processed so far, so after a complete loop it equals
            ' filenb.
            all_PROF.Nb_Scans = iscan + 1
            'remplace le numéro du scan actuel lui-meme et non pas par le numéro du prof


            all_PROF.Nb_Donnees_lu = Nb_Ligne_Max - CInt(TextBoxNbLineHeader.Text)  'stocke le nombre de lignes sans le header dans la structure
            ' Arrays are sized for the largest possible row count, Nb_Ligne_Max minus the header
            ' lines, and are trimmed once the real count is known.
            ReDim the_Scan.Deux_theta(Nb_Ligne_Max - CInt(TextBoxNbLineHeader.Text) - 1)
            ReDim the_Scan.X_intensTOUT(Nb_Ligne_Max - CInt(TextBoxNbLineHeader.Text) - 1)

            ' itot is the index of the last stored row; starting at -1 puts the first accepted row
            ' at index 0.
            itot = -1

            ' Past the end of the file ReadLine returns Nothing, which Trim turns into an empty
            ' string. Such lines yield no fields and are skipped instead of stopping the loop, and
            ' blank rows in the middle are skipped the same way without leaving gaps.
            For iligne = CInt(TextBoxNbLineHeader.Text) To Nb_Ligne_Max - 1
                sline = Trim(pftext.ReadLine())
                ' RemoveEmptyEntries makes a run of separators, such as several spaces, count as
                ' one. A row is kept only with at least two fields, and only the first two are
                ' used, as two-theta and intensity.
                words = sline.Split(New Char() {Separateur(0)}, System.StringSplitOptions.RemoveEmptyEntries)

                'vérifie que le reste du fichier ne soit pas vide
                If words.Length > 1 Then   ' si plus d'un element dans la ligne
                    itot = itot + 1
                    the_Scan.Deux_theta(itot) = CSng(words(0))
                    the_Scan.X_intensTOUT(itot) = CSng(words(1))
                End If
            Next iligne


            Finally
            ' on ferme le fichier
            pftext.Close()
            End Try


            'redimensionne le tableau en precisant que les indices debute a 0, comme en C++
            all_PROF.Nb_Donnees_lu = itot + 1 'ajuste le nombre de données lues/retirer non renseignées si on a un fichier avec taille constante

            ' Trims to the rows actually kept. For example, with Nb_Ligne_Max 1000, 2 header lines
            ' and 990 valid rows, the arrays start with 998 elements, itot ends at 989,
            ' Nb_Donnees_lu becomes 990, and the arrays keep indices 0 to 989.
            ReDim Preserve the_Scan.Deux_theta(all_PROF.Nb_Donnees_lu - 1)
            ReDim Preserve the_Scan.X_intensTOUT(all_PROF.Nb_Donnees_lu - 1)

            ' The scan keeps its own row count; all_PROF.Nb_Donnees_lu is overwritten for each
            ' file, so after the loop it holds the last file's count.
            the_Scan.Nb_Donnees_lu = all_PROF.Nb_Donnees_lu

            ' Background and calculated arrays get the same length as the data so their indices
            ' match one to one; they are only allocated here, not filled.
            ReDim the_Scan.BkGd_intens(the_Scan.Nb_Donnees_lu - 1)
            ReDim the_Scan.BkGd_2theta(the_Scan.Nb_Donnees_lu - 1)

            ReDim the_Scan.I_Calcul(the_Scan.Nb_Donnees_lu - 1)
            ReDim the_Scan.DeuxTheta_Calcul(the_Scan.Nb_Donnees_lu - 1)

            ReDim the_Scan.BkGd_intens(the_Scan.Nb_Donnees_lu - 1)
            ReDim the_Scan.BkGd_2theta(the_Scan.Nb_Donnees_lu - 1)

            ' Copies the tube and wavelength preset into the scan field by field, so each scan
            ' carries the values chosen while its own file was read.
            With the_Scan
                .tube(0) = all_PROF.tube(0)
                .tube(1) = all_PROF.tube(1)
                .tube(2) = all_PROF.tube(2)
                .tube(3) = all_PROF.tube(3)
                .Long_Onde_Moy = all_PROF.Long_Onde_Moy
                .Long_Onde_Ka1 = all_PROF.Long_Onde_Ka1
                .Long_Onde_Ka2 = all_PROF.Long_Onde_Ka2
                .Long_Onde_Kb = all_PROF.Long_Onde_Kb
                .Unite_Long_Onde(0) = all_PROF.Unite_Long_Onde(0)
                .Unite_Long_Onde(1) = all_PROF.Unite_Long_Onde(1)
                .Unite_Long_Onde(2) = all_PROF.Unite_Long_Onde(2)
                .Unite_Long_Onde(3) = all_PROF.Unite_Long_Onde(3)
                .Ratio_Long_Onde = all_PROF.Ratio_Long_Onde

                .Fit_Nb_Calls = 5000    'passer dans les valeur par default de fit_param
                .Fit_Loops = 5       'idem
                .Fit_Big_Loops = 5  'idem
                .Fit_precision = 0.00001 'idem

                ' Every phase slot, over the full length of Code_Phase and the second dimension of
                ' Fit_peak_deb, gets the same starting values: phase code 7, lattice deltas of
                ' 0.5, one plane per phase, and each peak window set two points in from each end
                ' of the data.
                Dim i_phase As Integer
                Dim Nbpic As Integer
                For i_phase = 0 To .Code_Phase.Length - 1 'initialise plusieurs variable a 0 pour les différentes phases
                    .Code_Phase(i_phase) = 7
                    .fit_delta_param_a(i_phase) = 0.5
                    .fit_delta_param_b(i_phase) = 0.5
                    .fit_delta_param_c(i_phase) = 0.5
                    .fit_delta_param_alpha(i_phase) = 0.5
                    .fit_delta_param_beta(i_phase) = 0.5
                    .fit_delta_param_gamma(i_phase) = 0.5
                    .fit_delta_fact_form(i_phase) = 0.002
                    .Fit_nb_planParPhase(i_phase) = 1
                    For Nbpic = 0 To .Fit_peak_deb.GetLength(1) - 1
                        ' These indices need at least three data rows. With 990 rows, each window
                        ' runs from Deux_theta(2) to Deux_theta(987).
                        .Fit_peak_deb(i_phase, Nbpic) = .Deux_theta(2)
                        .Fit_peak_fin(i_phase, Nbpic) = .Deux_theta(.Nb_Donnees_lu - 3)

                        .Fit_hkl(i_phase, Nbpic, 0) = 1
                        .Fit_hkl(i_phase, Nbpic, 1) = 1
                        .Fit_hkl(i_phase, Nbpic, 3) = 1
                        .Fit_FWHM(i_phase, Nbpic) = 2
                        .Fit_intens(i_phase, Nbpic) = 33
                        .fit_delta_FWHM(i_phase, Nbpic) = 50
                        .fit_delta_intens(i_phase, Nbpic) = 50

                    Next Nbpic
                Next i_phase

                ' After the loop's defaults, only one phase is declared active, and phase 0, peak
                ' 0 is written again with the same values.
                .Fit_nb_phase = 1
                .Code_Phase(0) = 7
                .fit_delta_param_a(0) = 0.5
                .fit_delta_param_b(0) = 0.5
                .fit_delta_param_c(0) = 0.5
                .fit_delta_param_alpha(0) = 0.5
                .fit_delta_param_beta(0) = 0.5
                .fit_delta_param_gamma(0) = 0.5
                .fit_delta_fact_form(0) = 0.002
                .Fit_nb_planParPhase(0) = 1
                .Fit_peak_deb(0, 0) = .Deux_theta(2)
                .Fit_peak_fin(0, 0) = .Deux_theta(.Nb_Donnees_lu - 3)
                .Fit_hkl(0, 0, 0) = 1
                .Fit_hkl(0, 0, 1) = 1
                .Fit_hkl(0, 0, 3) = 1
                .fit_delta_FWHM(0, 0) = 50
                .fit_delta_intens(0, 0) = 50


                ' The region of interest spans all data, from the first to the last angle. Its
                ' indices count from 1, so with 990 rows ROI_Indice_fin is 990 while the last
                ' array index is 989.
                .ROI_deb = .Deux_theta(0)   'passer dans les valeur par default de fit_param
                .ROI_fin = .Deux_theta(.Nb_Donnees_lu - 1)
                .ROI_Indice_debut = 1
                .ROI_Indice_fin = .Nb_Donnees_lu

                .Deux_theta_Offset = 0

            End With

            ' The scan is added only after its data, preset and defaults are all filled, so
            ' les_scans never holds a partly built scan from this loop.
            all_PROF.les_scans.Add(the_Scan)

        Next

        ' Runs once after all files are read, so it sees every scan in les_scans.
        all_PROF.Ajoute_Phases_Scans()
        Public_Functions.debut_PGB("Writing TORVATRO File", 0, 0)
        Dim FileFullNew As String
        FileFullNew = DirNameXray & "\" & FileSansExtXray & ".prof.torvatro"

        FileClose(55)

        ' The TORVATRO path fields are copied from DataFileFullXray, DirNameXray and
        ' FileSansExtXray, not from the per-file arrays filled above, before the PROF is written
        ' to HDF5.
        datafilefull_TORVATRO = DataFileFullXray
        DirName_TORVATRO = DirNameXray
        FileSansExt = FileSansExtXray


        ' The save runs inside the progress bar started above, which fin_PGB closes afterwards.
        TORVATRO_HDF5.Save_un_dataset_h5(all_PROF, True)
        Public_Functions.fin_PGB()


    End Sub

    ''' <summary>
    ''' Opens DataFileFullXray in binary mode and reads header fields in a fixed order. Each FileGet
    ''' advances the position by the size of its target variable, so the order and types of the
    ''' reads define the layout. Code_scan becomes -1 for a "RAW4.00" signature, 101 for "RAW H",
    ''' and for "RAW1.01" the last integer of the header; on errors a message is shown and Code_scan
    ''' is left unchanged.
    ''' </summary>
    Private Sub readHeader_Raw(ByRef Code_scan As Integer)
        'Routine obsolete, initialement utilisée pour les mesures au synchrotron

        Dim filenum As Integer
        Dim numbyte As Integer

        Dim VAR_Skip As Char
        Dim VAR_Char As Char
        Dim File_Status As Integer
        Dim Nb_Ranges As Integer
        Dim VAR_I4_1, VAR_I4_2, VAR_I4_3, VAR_I4_4, VAR_I4_5, VAR_I4_6, VAR_I4_7 As Integer
        Dim VAR_I4_8, VAR_I4_9, VAR_I4_10, VAR_I4_11, VAR_I4_12, VAR_I4_13, VAR_I4_14 As Integer
        Dim VAR_R4_1, VAR_R4_2, VAR_R4_3, VAR_R4_4, VAR_R4_5, VAR_R4_6, VAR_R4_7, VAR_R4_8 As Single
        Dim VAR_R8_1, VAR_R8_2, VAR_R8_3, VAR_R8_4, VAR_R8_5, VAR_R8_6, VAR_R8_7 As Double
        Dim VAR_R8_8, VAR_R8_9, VAR_R8_10, VAR_R8_11, VAR_R8_12, VAR_R8_13 As Double

        Dim VAR_C10(10) As Char
        Dim VAR_C59(59) As Char
        Dim VAR_C20(20) As Char
        Dim VAR_C161(161) As Char
        Dim VAR_C4(4) As Char
        Dim VAR_C71(71) As Char
        Dim VAR_C217(217) As Char
        Dim VAR_C3_2(3) As Char
        Dim VAR_C3_3(3) As Char
        Dim VAR_C42(42) As Char
        Dim VAR_C5(5) As Char
        Dim VAR_C5_2(5) As Char
        Dim VAR_C1(1) As Char
        Dim UnixTime(90) As Double
        Dim UnixTime_UTC(120) As Double

        Try
            filenum = FreeFile()
            Dim returnString As String
            ' The loop ends on the first successful open; a failed open is rethrown to the outer
            ' Catch, which jumps to the error message.
            Do
                Try
                    FileOpen(filenum, DataFileFullXray, OpenMode.Binary, OpenAccess.Read, OpenShare.Default)
                    Exit Do
                Catch ex As Exception
                    Throw
                End Try
            Loop

            ' Eight characters are read, but only the first seven form the signature compared
            ' below.
            For numbyte = 0 To 7
                FileGet(filenum, VAR_C10(numbyte))
            Next numbyte
            returnString = VAR_C10(0) & VAR_C10(1) & VAR_C10(2) & VAR_C10(3) & VAR_C10(4) & VAR_C10(5) & VAR_C10(6)

            If returnString = "RAW4.00" Then
                Code_scan = -1
                FileClose(filenum)
                Exit Sub

            ElseIf returnString <> "RAW1.01" Then

                ' Any other signature is checked again using only its first five characters.
                returnString = ""
                returnString = VAR_C10(0) & VAR_C10(1) & VAR_C10(2) & VAR_C10(3) & VAR_C10(4)
                If returnString <> "RAW H" Then
                    MsgBox("Pb during reading RAW file, incorrect version")
                    GoTo fin
                Else

                    Code_scan = 101
                    FileClose(filenum)
                    Exit Sub

                End If
            End If

            ' The status must be exactly 1 and at least one data range must be present; otherwise
            ' reading stops with a message.
            FileGet(filenum, File_Status)
            If File_Status <> 1 Then
                MsgBox("Pb during reading RAW file, incorrect File Status")
                GoTo fin
            End If

            FileGet(filenum, Nb_Ranges)
            If Nb_Ranges < 1 Then
                MsgBox("Pb during reading RAW file, less than one data range")
                GoTo fin
            End If

            ' These fixed-size text blocks are read only to move the position past them; of the
            ' text blocks, only the 60 characters read next are kept.
            For numbyte = 0 To 19
                FileGet(filenum, VAR_C20(numbyte))
            Next numbyte

            For numbyte = 0 To 71
                FileGet(filenum, VAR_C71(numbyte))
            Next numbyte

            For numbyte = 0 To 217
                FileGet(filenum, VAR_C217(numbyte))
            Next numbyte

            For numbyte = 0 To 59
                FileGet(filenum, VAR_C59(numbyte))
            Next numbyte

            ' The notes box is rebuilt character by character from the 60 characters just read,
            ' replacing its previous text.
            TB_JTEX_Notes.Text = ""
            For numbyte = 0 To 59
                TB_JTEX_Notes.Text = TB_JTEX_Notes.Text & VAR_C59(numbyte)
            Next numbyte

            For numbyte = 0 To 161
                FileGet(filenum, VAR_C161(numbyte))
            Next numbyte

            ' Integer and Single reads take four bytes each and Double reads eight, so these fixed
            ' sequences move the position by known amounts.
            FileGet(filenum, VAR_I4_1)
            FileGet(filenum, VAR_I4_2)
            FileGet(filenum, VAR_I4_3)
            FileGet(filenum, VAR_I4_4)
            FileGet(filenum, VAR_R4_1)
            FileGet(filenum, VAR_R4_2)
            FileGet(filenum, VAR_R4_3)

            FileGet(filenum, VAR_I4_5)
            FileGet(filenum, VAR_I4_6)
            FileGet(filenum, VAR_R4_4)
            FileGet(filenum, VAR_R4_5)
            FileGet(filenum, VAR_I4_7)
            FileGet(filenum, VAR_I4_8)
            FileGet(filenum, VAR_I4_9)
            FileGet(filenum, VAR_I4_10)

            For numbyte = 0 To 3
                FileGet(filenum, VAR_C4(numbyte))
            Next numbyte

            For numbyte = 0 To 3
                FileGet(filenum, VAR_C3_2(numbyte))
            Next numbyte
            FileGet(filenum, VAR_R8_1)
            FileGet(filenum, VAR_R8_2)
            FileGet(filenum, VAR_R8_3)
            FileGet(filenum, VAR_R8_4)
            FileGet(filenum, VAR_R8_5)

            For numbyte = 0 To 3
                FileGet(filenum, VAR_C3_3(numbyte))
            Next numbyte

            FileGet(filenum, VAR_R4_6)
            FileGet(filenum, VAR_R4_7)

            For numbyte = 0 To 42
                FileGet(filenum, VAR_C42(numbyte))
            Next numbyte
            FileGet(filenum, VAR_Char)

            Dim i_findscan As Integer = 1
            FileGet(filenum, VAR_I4_11)
            FileGet(filenum, VAR_I4_12)
            FileGet(filenum, VAR_R8_6)
            FileGet(filenum, VAR_R8_7)

            ' Only index 1 of the two time arrays is filled.
            FileGet(filenum, UnixTime(i_findscan))
            FileGet(filenum, UnixTime_UTC(i_findscan))


            FileGet(filenum, VAR_R8_8)
            FileGet(filenum, VAR_R8_9)
            FileGet(filenum, VAR_R8_10)      'par exemple 1444929690.5
            FileGet(filenum, VAR_R8_11)
            For numbyte = 0 To 5
                FileGet(filenum, VAR_C5(numbyte))   'COmmentaire 2 R et la lunc du controleur
            Next numbyte
            FileGet(filenum, VAR_C1(0))
            FileGet(filenum, VAR_C1(1))
            FileGet(filenum, VAR_R8_12)     'nb counter, "0" le premier
            For numbyte = 0 To 5
                FileGet(filenum, VAR_C5_2(numbyte))
            Next numbyte
            FileGet(filenum, VAR_C1(0))
            FileGet(filenum, VAR_C1(1))
            FileGet(filenum, VAR_I4_13)

            ' Single characters are read and discarded in runs to reach the next fields.
            For numbyte = 0 To 67
                FileGet(filenum, VAR_Skip)
            Next numbyte
            FileGet(filenum, VAR_I4_14)
            For numbyte = 0 To 3
                FileGet(filenum, VAR_Skip)
            Next numbyte
            FileGet(filenum, VAR_R8_13)
            For numbyte = 0 To 7
                FileGet(filenum, VAR_Skip)
            Next numbyte

            FileGet(filenum, VAR_R4_8)
            ' The loop variable is reused as the read target, so the integer read here becomes
            ' Code_scan for "RAW1.01" files.
            FileGet(filenum, numbyte)    'lu pour position dans le fichier méthode nb Step
            Code_scan = numbyte
            FileClose(filenum)
        Catch ex As Exception
            GoTo fin
        End Try

        Exit Sub

        'en cas d'erreur, quand le fichier n'est pas trouvé par exemple
fin:
        ' Every error path ends here: the message is shown and the file number is closed.
        MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", vbInformation, "TORVATRO")
        FileClose(filenum)
    End Sub

    ''' <summary>
    ''' Converts an older RAW file. The shared path fields are copied first, then PROF_to_TORVATRO
    ''' runs with type "raw", then the loaded label and panel are shown, then Read_Structure runs
    ''' and the PROF is saved to HDF5.
    ''' </summary>
    Private Sub readprofil_RAW()

        Dim Prof_rec As New PROF
        Dim TypeData As String
        TypeData = "raw"
        datafilefull_TORVATRO = DataFileFullXray
        DirName_TORVATRO = DirNameXray
        FileSansExt = FileSansExtXray
        Prof_rec.PROF_to_TORVATRO(TypeData)
        lbl_pfloaded.Text = "The scan file is converted in TORVATRO format"
        lbl_pfloaded.Visible = True
        Panel_xray_loaded.Visible = True
        Read_Structure(Prof_rec)
        TORVATRO_HDF5.Save_un_dataset_h5(Prof_rec, True)

    End Sub

    ''' <summary>
    ''' Converts a version 4 RAW file in stages: binary read, conversion to a profile, structure
    ''' read, TORVATRO conversion, then save. Each progress bar is closed before the next stage opens
    ''' its own.
    ''' </summary>
    Private Sub readprofil_RAW_V4()

        Dim Prof_rec As New PROF
        Dim TypeData As String

        TypeData = "raw_V4"
        datafilefull_TORVATRO = DataFileFullXray
        DirName_TORVATRO = DirNameXray
        FileSansExt = FileSansExtXray
        ' Bruker_RAW_4 holds the binary content between Read_bin and Convert_to_TORVATRO_Prof,
        ' whose result replaces the PROF created above.
        Dim Bruker_Raw As New Bruker_RAW_4
        Public_Functions.debut_PGB("Importing Profiles in progress", 0, 0)
        Bruker_Raw.Read_bin(DataFileFullXray)
        Public_Functions.fin_PGB()
        Public_Functions.debut_PGB("Converting Profiles in progress", 0, 0)
        Prof_rec = Bruker_Raw.Convert_to_TORVATRO_Prof()
        Public_Functions.fin_PGB()
        ' Here Read_Structure runs before PROF_to_TORVATRO, the reverse of the order in
        ' readprofil_RAW.
        Read_Structure(Prof_rec)
        Prof_rec.PROF_to_TORVATRO(TypeData)
        ' Avec_Strain is set after both conversion steps, so the saved value is 0 whatever those
        ' steps assign.
        Prof_rec.Avec_Strain = 0
        lbl_pfloaded.Text = "The scan file is converted in TORVATRO format"
        lbl_pfloaded.Visible = True
        Panel_xray_loaded.Visible = True
        Public_Functions.debut_PGB("Saving as h5atex file in progress", 0, 0)
        TORVATRO_HDF5.Save_un_dataset_h5(Prof_rec, True)
        Public_Functions.fin_PGB()

    End Sub

End Class
