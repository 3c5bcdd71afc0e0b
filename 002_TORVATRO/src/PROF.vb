' Loads diffraction scan data into PROF from several file formats and writes it back out as a
' DT2-style binary file. PROF_to_TORVATRO picks a reader from a type string, using the fixed file
' number 54 for the DT2, RAW and DAT readers, and in most branches then calls Ajoute_Phases_Scans
' and clears Avec_Strain. TORVATRO_to_DT2 checks the 33-byte header of the current data file,
' strips it, and copies the rest to a .jjf file beside it. Ecrit_DT2 writes the shared public
' fields in a fixed order: header texts, angles, calibration, khi/phi and the les_scans
' intensities. Those fields must be filled before it is called, and khi, phi and les_scans must
' hold at least Nb_Scans entries.
Option Strict Off
Option Explicit On

Imports System.IO
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Accord.Video

Partial Public Class PROF
    'type_scan
    'type_gonio =1 gonio type BRUKER
    '           =2 gonio type JJ
    '           =3 VieuxJJ(json + t?l?phone pr?hensile)
    'type_optics =0 ? Configuration originelle à Focus Linéaire de 0.4mm ^
    '               >0 ? Configuration minifocus, et nb correspond à la largeur du focus experimental en cm
    'type_detector =1 ? van der Wal 
    '              =2 ? PIXCEL
    '              =3 ? X2D CCD, NE PAS UTILISER
    '              =4 ? X2D Pixcel écoulement libre
    '              =5 ? X2D Pixcel 1 pas d'écoulement libre
    '              =6 ? X2D Pixcel 2 pas d'écoulement libre (au dela de 5x2theta, facteur 2 par Rice)

    Public type_scan, type_gonio, type_optics, type_detector As Integer
    Public Pas_Regulier As Boolean
    Public laMethode As Integer
    ''' <summary>
    ''' The five Char arrays are fixed-width text fields of 10, 90, 10, 10 and 240 characters.
    ''' Ecrit_DT2 writes exactly those widths, so resizing one changes the DT2 record layout.
    ''' </summary>
    Public Entete(9), Commentaires(89), Datte(9), Heure(9), Echantillon(239) As Char, User, Origine_Data As String
    Public Num_Manip, Nb_Phases As Integer
    Public Theta_Lu_R4 As Single
    ''' <summary>
    ''' Four-character tube code. Ecrit_DT2 overwrites it from Long_Onde_Moy when the wavelength
    ''' falls in a known band; otherwise it is written as it stands.
    ''' </summary>
    Public tube(3) As Char
    Public Pas2theta, Deux_theta_Ini, Deux_theta_Fin, Temps_PPas As Single
    Public Rayon_gonio As Single
    Public X_gonio, Y_gonio, Z_gonio, Osc_X_gonio, Osc_Y_gonio, Osc_Z_gonio As Single
    Public Theta_Pulstec, Z_Pulstec, Phi_Pulstec As Single
    Public largColl, hautColl As Single
    Public kV, mA As Integer
    ''' <summary>
    ''' This default falls in Ecrit_DT2's 1.54 to 1.544 band, so an unchanged value writes the tube
    ''' code "Cu  ".
    ''' </summary>
    Public Long_Onde_Moy As Double = 1.540598
    Public Long_Onde_Ka1, Long_Onde_Ka2, Long_Onde_Kb, Long_Onde_Used, Ratio_Long_Onde, Ratio_Long_Onde_Beta As Double
    Public Unite_Long_Onde(3) As Char
    Public Nb_Scans, le_scan_marque As Integer
    ''' <summary>
    ''' Indexed from 0 per scan. Ecrit_DT2 reads khi(i_scan - 1) and phi(i_scan - 1), so both need
    ''' at least Nb_Scans elements.
    ''' </summary>
    Public khi(), phi() As Single
    Public DTheta_FDP(3, 9) As Single
    Public Theta_Lu As Double 'theta lu dans le fichier (9/07/07 ouistiti! changement de type pour avoir plus de decimales important pour conversion deg 2 rad)
    Public Deux_theta(), I_Smooth() As Single
    Public Code_Calibration, Degre_Calibration As Integer
    ''' <summary>
    ''' Thirteen coefficients (0 to 12). Ecrit_DT2 writes all of them after Degre_Calibration,
    ''' whatever the degree is.
    ''' </summary>
    Public Coef_Calibration(12) As Double
    ''' <summary>
    ''' Points per scan. Ecrit_DT2 uses it for every scan's block sizes and copies this many
    ''' intensities from each scan.
    ''' </summary>
    Public Nb_Donnees_lu As Long
    Public ROI_deb, ROI_fin As Integer
    Public BIN_X() As Single
    Public BIN_Y() As Single
    Public les_Phases As New List(Of Structure_Phase) 'les_Phases() As Structure_Phase
    ''' <summary>
    ''' Ecrit_DT2 takes scan i from les_scans(i - 1) and reads its X_intensTOUT values.
    ''' </summary>
    Public les_scans As New List(Of Scan)
    Public La_Somme As New Scan
    Public Le_Fit As New Scan

    Public Avec_Strain As Integer
    Public Les_Strains As New Strain

    Public Fich_MES_Index() As Long
    Public Fich_MES_Nom() As String

    Public Le_detecteur_2D As X_2D.Detecteur_X_2D
    Public NB_Zones As Integer

    Private Scanning_mode As String
    Private X_Intens_Net() As Single
    Private Som_Intens_carre As Single
    Private PULSETEC_xm, PULSETEC_ym As Single
    Private PULSETEC_Rayon_min, PULSETEC_Rayon_max As Double
    Private PULSETEC_Rayon_min_rech(), PULSETEC_Rayon_max_rech() As Double
    Private PULSETEC_Nb_Phases As Integer
    Private PULSETEC_Param_a(), PULSETEC_2Theta(), PULSETEC_2Eta(), PULSETEC_dhkl() As Double
    Private PULSETEC_hkl(,) As Integer
    Private PULSETEC_Module_E(), PULSETEC_Module_Poisson(), PULSETEC_Sigma_Y_cst() As Double
    Private PULSETEC_Gamma_min, PULSETEC_Gamma_max As Double
    Private PULSETEC_Tube As String
    Private PULSETEC_Distance, PULSETEC_Distance_Opt, PULSETEC_Incidence_Angle, PULSETEC_Alpha_Offset As Single
    Private PULSETEC_Theta(), PULSETEC_Z_pulstec(), PULSETEC_Xgonio(), PULSETEC_Ygonio(), PULSETEC_Zgonio(), PULSETEC_Phi() As Single
    Private PULSETEC_Osc_Theta(), PULSETEC_Osc_Z_pulstec(), PULSETEC_Osc_Xgonio(), PULSETEC_Osc_Ygonio(), PULSETEC_Osc_Zgonio(), PULSETEC_Osc_Phi() As Single
    Public PULSETEC_Data_Set As Integer
    Public PULSETEC_Coeff_Calib() As Double

    Public Sub UXD_TO_TORVATRO()


    End Sub
    ''' <summary>
    ''' Dispatches on letype, which must match one of the listed spellings exactly; an unmatched
    ''' value does nothing. The file-reading branches open and close the file named by
    ''' datafilefull_TORVATRO around their reader.
    ''' </summary>
    Public Sub PROF_to_TORVATRO(letype As String)
        Dim I_MULT As Boolean

        Select Case letype
            Case "dt2", "DT2"
                debut_PGB("Reading DT2 File", 0, 0)
                ' File number 54 is fixed rather than taken from FreeFile, so it must not already
                ' be open when this runs. readDT2 and readRAW receive that number and read from
                ' its current position.
                FileOpen(54, datafilefull_TORVATRO, OpenMode.Binary)

                readDT2(54)
                Ajoute_Phases_Scans()
                FileClose(54)
                Avec_Strain = 0
            Case "raw", "RAW"
                debut_PGB("Reading RAW File", 0, 0)
                FileOpen(54, datafilefull_TORVATRO, OpenMode.Binary)

                readRAW(54)
                Ajoute_Phases_Scans()
                FileClose(54)
                Avec_Strain = 0
            Case "raw_V4", "RAW_V4"
                ' These branches open no file here. They only call Ajoute_Phases_Scans on whatever
                ' is already loaded and clear Avec_Strain.
                Ajoute_Phases_Scans()
                Avec_Strain = 0
            Case "uxd", "UXD"
                ' UXD only clears Avec_Strain; neither a reader nor Ajoute_Phases_Scans is called.
                Avec_Strain = 0
            Case "RAS", "ras"
                Ajoute_Phases_Scans()
                Avec_Strain = 0
            Case "dat"
                debut_PGB("Reading DAT File", 0, 0)
                ' Opened in Input (text) mode, unlike the binary DT2 and RAW branches, so ReadDAT
                ' gets a sequential text handle on number 54.
                FileOpen(54, datafilefull_TORVATRO, OpenMode.Input)
                ReadDAT(54)
                Ajoute_Phases_Scans()
                FileClose(54)
                Avec_Strain = 0

            Case "PULSETEC_CSV"
                debut_PGB("Reading CSV File", 0, 0)
                ReadPULSETEC(datafilefull_TORVATRO)
                ' Avec_Strain is left unchanged here, unlike the DT2, RAW and DAT branches.
                Ajoute_Phases_Scans()

            Case "PULSETEC_ASTS"
                debut_PGB("Reading ASTS File", 0, 0)
                ReadPULSETEC_ASTS(datafilefull_TORVATRO, I_MULT)
                ' When I_MULT is True after the reader returns, the sub exits at once, so fin_PGB
                ' is not called on that path.
                If I_MULT Then
                    Exit Sub
                End If
                fin_PGB()

            Case "PULSETEC_MES"
                debut_PGB("Reading MES File", 0, 0)
                ReadPULSETEC_MES(datafilefull_TORVATRO, I_MULT)
                If I_MULT Then
                    Exit Sub
                End If
                fin_PGB()

            Case "PANALYTICAL_XRDML"
                debut_PGB("Reading XRDML File", 0, 0)
                Dim Ict_marquee_kappa_phi = False 'ok oui phi non kappa!
                read_Panalitycal_XRDML(datafilefull_TORVATRO, Ict_marquee_kappa_phi)
                fin_PGB()
                ' Phases and scans are added, and Avec_Strain cleared, only when the XRDML reader
                ' sets this flag to True.
                If (Ict_marquee_kappa_phi) Then
                    Ajoute_Phases_Scans()
                    Avec_Strain = 0
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Produces DirName_TORVATRO\FileSansExt.jjf holding the input file's bytes after its 33-byte
    ''' header. The header is first checked byte by byte through FileGet, and the body is copied
    ''' through a FileStream only if all three tags match.
    ''' </summary>
    Public Sub TORVATRO_to_DT2()
        Dim inputfich, outputfich As String
        Dim Num_Data, Num_Ind As Integer
        Dim bytedata As Byte
        Dim chr3 As String
        Dim i As Integer
        Dim Tof As Integer

        Try
            ' Removes a .jjf left from an earlier run. Any exception is caught and ignored, so a
            ' failure here does not stop the conversion.
            Dim Junk As New FileInfo(DirName_TORVATRO & "\" & FileSansExt & ".jjf")
            Junk.Delete()
        Catch ex As Exception

        End Try

        inputfich = datafilefull_TORVATRO
        outputfich = DirName_TORVATRO & "\" & FileSansExt & ".jjf"

        debut_PGB("Writing temporary Data File", 0, 0)
        Num_Ind = FreeFile()
        ' Opening in Binary mode creates the .jjf, so it exists, empty, even when a header check
        ' below rejects the input.
        FileOpen(Num_Ind, outputfich, OpenMode.Binary)

        Num_Data = FreeFile()
        FileOpen(Num_Data, inputfich, OpenMode.Binary)

        chr3 = ""
        For i = 0 To 7
            FileGet(Num_Data, bytedata)
            chr3 = chr3 & Chr(bytedata)
        Next
        ' Each check reads the next bytes from the current position. The three reads must
        ' therefore stay in this order: 8 bytes, then 22, then 3.
        If chr3 <> "ATEXFILE" Then
            MsgBox("Wrong file type in 'TORVATRO_to_dt2' routine, please contact the TORVATRO team.")
            FileClose(Num_Data, Num_Ind)
            fin_PGB()
            Exit Sub
        End If

        chr3 = ""
        For i = 0 To 21
            FileGet(Num_Data, bytedata)
            chr3 = chr3 & Chr(bytedata)
        Next
        If chr3 <> "CODE_TORVATRO_DEB PROF" Then
            MsgBox("Wrong file type in 'TORVATRO_to_dt2' routine, please contact the TORVATRO team.")
            FileClose(Num_Data, Num_Ind)
            fin_PGB()
            Exit Sub
        End If

        chr3 = ""
        For i = 0 To 2
            FileGet(Num_Data, bytedata)
            chr3 = chr3 & Chr(bytedata)
        Next
        ' Either "DT2" or "RAW" is accepted, and the body is copied the same way for both.
        If chr3 <> "DT2" And chr3 <> "RAW" Then
            MsgBox("Wrong file type in 'TORVATRO_to_dt2' routine, please contact the TORVATRO team.")
            FileClose(Num_Data, Num_Ind)
            fin_PGB()
            Exit Sub
        End If
        ''''''''''''''''fin de controle de la structure du fichier out

        FileClose(Num_Data)

        Try
            Using fsr As New FileStream(inputfich, FileMode.Open, FileAccess.Read)
                ' The buffer is sized for the whole file, header included, and is trimmed after
                ' the loop to the bytes actually kept.
                Dim los_data(0 To fsr.Length - 1) As Byte
                Tof = fsr.Length
                ' The header checked above is 8 + 22 + 3 = 33 bytes ("ATEXFILE", "CODE_TORVATRO_DEB
                ' PROF", then "DT2" or "RAW"). This offset must change if those tags change.
                Dim offset As Integer = 33
                Dim intoffset As Integer
                Dim lu As Integer = 0
                ' Reads the header into the start of the buffer. The body reads below start at
                ' index 0 again and overwrite it.
                intoffset = fsr.Read(los_data, 0, offset)
                Tof = Tof - offset
                ' Read may return fewer bytes than asked, so this loops until the body is used up
                ' or Read returns 0. Example: a 1033-byte file leaves Tof = 1000 after the header,
                ' and one full Read fills indices 0 to 999, giving lu = 1000 and Tof = 0.
                While Tof > 0
                    intoffset = fsr.Read(los_data, lu, Tof)
                    If intoffset = 0 Then
                        Exit While
                    End If
                    offset += intoffset
                    lu += intoffset
                    Tof -= intoffset
                End While
                ' Drops the unused tail; in the example above the 1033-element buffer becomes 1000
                ' elements. A file of exactly 33 bytes leaves lu = 0 and an empty array.
                ReDim Preserve los_data(0 To lu - 1)
                Tof = los_data.Length
                ' Writes the body at the start of the newly created .jjf, so the output is the
                ' input minus its header.
                FilePut(Num_Ind, los_data)

            End Using
        Catch ex As FileNotFoundException
            ' Only a missing input file is caught here. Its message goes to the console, and the
            ' .jjf is still closed below.
            Console.WriteLine(ex.Message)
        End Try

        FileClose(Num_Ind)
        fin_PGB()

    End Sub

    Public Sub RAW_to_TORVATRO()


    End Sub
    ''' <summary>
    ''' Writes the shared fields to Nom_Fichier as a binary file: a file header (Entete, Nb_Scans
    ''' and a zero) followed by one fixed-layout block per scan. Each FilePut advances the write
    ''' position by the size of its value, so the order and types of the fields (Integer, Single,
    ''' Double, Char) define the layout and must not change.
    ''' </summary>
    Public Sub Ecrit_DT2(ByVal Nom_Fichier As String)
        Dim Long3 As Integer
        Dim Num_Fich As Integer
        Dim i_Type As Integer
        Dim d1, d2, d3 As Integer
        Dim Intens As Single
        Dim i_Espace As Integer
        Dim i_0 As Integer
        Dim c_espace As Char
        Dim c_espace3(9) As Char
        Dim c_espace4(11) As Char
        Dim myvar3 As Single
        Dim myvar4 As Double
        Dim myvar5 As Integer
        Dim imyvar3 As Integer
        Dim theta_lu_ancien As Single
        Dim x_theta(), x2_theta() As Single
        Dim Num_Manip_ancien As Integer
        Dim Deux_theta_Ini_V2 As Double, Deux_theta_Fin_V2 As Double

        Num_Fich = FreeFile()

        ' i_Type stays 0, so the calibration branch further down is the one that gets written.
        i_Type = 0
        ' 592 is written as every scan's first-header pointer, and the other pointer values are
        ' derived from it.
        myvar5 = 592
        d2 = 0 '4 pour avoir un bloc scan de 1024 et 0 pour 512
        Deux_theta_Ini_V2 = Deux_theta_Ini
        Deux_theta_Fin_V2 = Deux_theta_Fin

        FileOpen(Num_Fich, Nom_Fichier, OpenMode.Binary)
        For i_espace = 0 To 9
            FilePut(Num_Fich, Entete(i_espace))
        Next i_espace
        FilePut(Num_Fich, Nb_Scans)
        imyvar3 = 0
        FilePut(Num_Fich, imyvar3) 'nombre de scan par number of scans per block (for 1024 bloc scan size)
        For i_scan = 1 To Nb_Scans
            FilePut(Num_Fich, i_scan)
            FilePut(Num_Fich, myvar5) 'Block pointer: 1st scan header
            ' Example: with Nb_Donnees_lu = 1000, d1 = 592 + 4000 = 4592 and d3 = 4592 + 272 =
            ' 4864. Nothing here depends on i_scan, so every scan gets the same values.
            d1 = myvar5 + (4 * Nb_Donnees_lu)
            FilePut(Num_Fich, d1) 'Block pointer: last word in file
            FilePut(Num_Fich, d2) 'Block pointer: 1st scan intensity data warning integer on 16bits
            d3 = d1 + 272 '      'size of 1st scan plus header on disc file
            FilePut(Num_Fich, d3) 'size of 1st scan plus header on disc file, words (previous and next scan block indexes not included)
            FilePut(Num_Fich, Num_Manip)
            For i_espace = 0 To 89
                FilePut(Num_Fich, Commentaires(i_espace))
            Next i_espace
            For i_espace = 0 To 9
                FilePut(Num_Fich, Datte(i_espace))
            Next i_espace
            For i_espace = 0 To 9
                FilePut(Num_Fich, Heure(i_espace))
            Next i_espace
            For i_espace = 0 To 239
                FilePut(Num_Fich, Echantillon(i_espace))
            Next i_espace

            ' Theta_Lu is a Double but is stored here as a Single, so the file loses any precision
            ' beyond Single.
            myvar3 = Theta_Lu
            FilePut(Num_Fich, myvar3)
            myvar3 = 0
            FilePut(Num_Fich, myvar3)
            ' Counts such as Nb_Donnees_lu - 1 pass through the Single variable, so they appear in
            ' the file as 4-byte floats, not integers.
            myvar3 = (Nb_Donnees_lu - 1)          'flag for enabling intensity data points greater than 65535
            FilePut(Num_Fich, myvar3)
            imyvar3 = 0
            FilePut(Num_Fich, imyvar3)
            FilePut(Num_Fich, imyvar3)
            myvar3 = Temps_PPas
            FilePut(Num_Fich, myvar3)
            c_espace = "s"
            FilePut(Num_Fich, c_espace)
            c_espace = " "
            FilePut(Num_Fich, c_espace)
            myvar3 = Theta_Lu
            FilePut(Num_Fich, myvar3)
            myvar3 = Deux_theta_Ini
            FilePut(Num_Fich, myvar3)
            myvar3 = Deux_theta_Fin
            FilePut(Num_Fich, myvar3)
            myvar3 = Pas2theta
            FilePut(Num_Fich, myvar3)

            ' Scan numbers start at 1 while khi, phi and les_scans are 0-based, hence the - 1.
            myvar3 = khi(i_scan - 1)  'PHI 'definir si l'on met Phi ou Chi meme si c'est khi partout
            FilePut(Num_Fich, myvar3)
            myvar3 = phi(i_scan - 1)   'Omega
            FilePut(Num_Fich, myvar3)
            imyvar3 = 0
            FilePut(Num_Fich, imyvar3)
            myvar3 = Nb_Donnees_lu - 1
            FilePut(Num_Fich, myvar3)
            imyvar3 = 1
            FilePut(Num_Fich, imyvar3) 'range(scan) = 1
            imyvar3 = Nb_Donnees_lu + 1
            FilePut(Num_Fich, imyvar3) 'number of points +1
            imyvar3 = Nb_Donnees_lu
            FilePut(Num_Fich, imyvar3) 'number of points
            ' The collimator sizes are written straight from their Single fields, 4 bytes each.
            FilePut(Num_Fich, largColl)
            FilePut(Num_Fich, hautColl)
            myvar3 = Nb_Donnees_lu - 1
            FilePut(Num_Fich, myvar3)
            myvar3 = Nb_Donnees_lu - 1
            FilePut(Num_Fich, myvar3)
            myvar3 = Nb_Donnees_lu - 1
            FilePut(Num_Fich, myvar3)
            imyvar3 = 0
            FilePut(Num_Fich, imyvar3)
            FilePut(Num_Fich, imyvar3)
            FilePut(Num_Fich, imyvar3)
            FilePut(Num_Fich, imyvar3)
            ' c_espace3 and c_espace4 are never assigned, so these loops write default Char values
            ' as fixed-width filler.
            For i_espace = 0 To 9
                FilePut(Num_Fich, c_espace3(i_espace))
            Next i_espace
            imyvar3 = 0
            FilePut(Num_Fich, imyvar3)
            For i_espace = 0 To 9
                FilePut(Num_Fich, c_espace3(i_espace))
            Next i_espace
            imyvar3 = 0
            FilePut(Num_Fich, imyvar3)
            For i_espace = 0 To 9                    '************ Attention le theta lu dans angle_lu ***************
                FilePut(Num_Fich, c_espace3(i_espace))
            Next i_espace
            imyvar3 = 0
            FilePut(Num_Fich, imyvar3) '******************************
            FilePut(Num_Fich, kV)
            FilePut(Num_Fich, mA)

            myvar4 = Long_Onde_Moy '14 decembre 2009
            ' Picks the tube code from the wavelength band; the second group repeats the same
            ' bands scaled by 100. Example: 1.540598 falls in 1.54 to 1.544 and writes "Cu  ". A
            ' value outside every band leaves tube as it was.
            If myvar4 >= 1.54 AndAlso myvar4 <= 1.544 Then
                tube(0) = "C"
                tube(1) = "u"
                tube(2) = " "
                tube(3) = " "
            ElseIf myvar4 >= 1.78 AndAlso myvar4 <= 1.789 Then
                tube(0) = "C"
                tube(1) = "o"
                tube(2) = " "
                tube(3) = " "
            ElseIf myvar4 >= 1.93 AndAlso myvar4 <= 1.94 Then
                tube(0) = "F"
                tube(1) = "e"
                tube(2) = " "
                tube(3) = " "
            ElseIf myvar4 >= 0.7 AndAlso myvar4 <= 0.714 Then
                tube(0) = "M"
                tube(1) = "o"
                tube(2) = " "
                tube(3) = " "
            ElseIf myvar4 >= 2.28 AndAlso myvar4 <= 2.29 Then
                tube(0) = "C"
                tube(1) = "r"
                tube(2) = " "
                tube(3) = " "
            ElseIf myvar4 >= 154 AndAlso myvar4 <= 154.4 Then
                tube(0) = "C"
                tube(1) = "u"
                tube(2) = " "
                tube(3) = " "
            ElseIf myvar4 >= 178 AndAlso myvar4 <= 178.9 Then
                tube(0) = "C"
                tube(1) = "o"
                tube(2) = " "
                tube(3) = " "
            ElseIf myvar4 >= 193 AndAlso myvar4 <= 194 Then
                tube(0) = "F"
                tube(1) = "e"
                tube(2) = " "
                tube(3) = " "
            ElseIf myvar4 >= 70 AndAlso myvar4 <= 71.4 Then
                tube(0) = "M"
                tube(1) = "o"
                tube(2) = " "
                tube(3) = " "
            ElseIf myvar4 >= 228 AndAlso myvar4 <= 229 Then
                tube(0) = "C"
                tube(1) = "r"
                tube(2) = " "
                tube(3) = " "
            End If
            For i_espace = 0 To 3
                FilePut(Num_Fich, tube(i_espace))
            Next i_espace

            myvar3 = 1
            FilePut(Num_Fich, myvar3)
            FilePut(Num_Fich, Rayon_gonio)
            c_espace = " "
            For i_espace = 0 To 61
                FilePut(Num_Fich, c_espace)
            Next i_espace
            ' Rebuilt for each scan. The intensities are copied into a Single array of exactly
            ' Nb_Donnees_lu points, so the block size matches the pointers written above.
            ReDim x_theta(0 To Nb_Donnees_lu - 1)

            For i_theta = 0 To Nb_Donnees_lu - 1
                x_theta(i_theta) = les_scans(i_scan - 1).X_intensTOUT(i_theta)
            Next i_theta
            FilePut(Num_Fich, x_theta)

            For i_espace = 0 To 11
                FilePut(Num_Fich, c_espace4(i_espace))
            Next i_espace 'un espace de 11 qui devrait contenir d4
            If i_Type = 0 Then
                ' Writes the degree, the 13 coefficients and the two angle limits.
                ' Deux_theta_Ini_V2 and Deux_theta_Fin_V2 were copied as Doubles at the start, so
                ' the limits keep Double precision here, while the earlier copies went out as
                ' Single.
                FilePut(Num_Fich, Degre_Calibration)
                For i_espace = 0 To 12
                    FilePut(Num_Fich, Coef_Calibration(i_espace))
                Next i_espace
                FilePut(Num_Fich, Deux_theta_Ini_V2)
                FilePut(Num_Fich, Deux_theta_Fin_V2)
            Else
                imyvar3 = 0
                FilePut(66, imyvar3)
                For i_espace = 1 To 30
                    FilePut(Num_Fich, myvar3)
                Next i_espace
            End If
            c_espace = " "
            For i_espace = 0 To 139
                FilePut(Num_Fich, c_espace)
            Next i_espace
            imyvar3 = 0
            ' A zero ends the scan block, and the next scan's block starts right after it.
            FilePut(Num_Fich, imyvar3) 'checksum
        Next i_scan
        FileClose(Num_Fich)
    End Sub

    Public Sub ReadDAT(Num_Fich As Integer)
        Dim i, j As Integer
        Dim stemp, stemp2 As String
        Dim Npas As Integer
    End Sub

End Class 'PROF
