Imports System.IO

Partial Public Class PROF

    ' ===========================================================
    ' ======   Variables de la classe début
    ' ===========================================================
    '
    ' Variables liées à la calibration extérieure (lue par le logiciel EVALCAL)
    '======================
    '
    '   VAR UTILES
    ' ======================


    ' ===========================================================
    ' ======   Variables de la classe fin
    ' ===========================================================


    ''' <summary>
    ''' Walks the calibration block at the start of the binary file in a fixed order: I4, I2, 9 R8,
    ''' I4, text, I4, 300 R8, I2, 7 R8, I2, text, optional tube text, then 30 R8. Only PULSETEC_Tube
    ''' is kept and everything else is discarded. The file position after the call depends on every
    ''' read matching the file layout.
    ''' </summary>
    Private Sub ReadPULSETEC_SAI_CalibCoeff(Num_Fichier As Integer)
        ''
        ''   Lecture de la calibration qui se trouve au début du fichier avec extention .SAI.
        ''   Les coefficients se trouve mélangés avec les références sur le four.
        ''

        ''
        ''   Pour le moment j'essaye juste de réussir à tout lire.
        ''

        Dim empty3 As Byte() = New Byte(2) {}
        Dim empty As Integer
        Dim empty2 As Short
        Dim empty5() As Double
        Dim empty1 As String

        FileGet(Num_Fichier, empty)
        FileGet(Num_Fichier, empty2)
        ' FileGet fills an array with as many values as it currently holds, so each ReDim sets how
        ' much is read. Upper bound 8 means 9 Doubles (72 bytes), and 299 means 300 Doubles (2400
        ' bytes). The reads are sequential, so any change to a bound or to the order shifts every
        ' read after it.
        ReDim empty5(8)
        FileGet(Num_Fichier, empty5)
        FileGet(Num_Fichier, empty)
        empty1 = Read_PULSETEC_String(Num_Fichier)
        FileGet(Num_Fichier, empty)
        ReDim empty5(299)
        FileGet(Num_Fichier, empty5)
        FileGet(Num_Fichier, empty2)
        ReDim empty5(6)
        FileGet(Num_Fichier, empty5)
        FileGet(Num_Fichier, empty2)
        empty1 = Read_PULSETEC_String(Num_Fichier)

        ' A tube-name text is read only when the previous text holds one of these two codes.
        ' Otherwise nothing is read here, and the 30 Doubles start right after the previous text.
        If InStr(empty1, "E0104000183") > 0 Or InStr(empty1, "E0104000220") > 0 Then
            PULSETEC_Tube = Read_PULSETEC_String(Num_Fichier)
        Else
            MsgBox("Cannot find code for Xray tube in File, 'Cr' is taken by default.")
            PULSETEC_Tube = "Cr"
        End If
        ReDim empty5(29)
        FileGet(Num_Fichier, empty5)


    End Sub ''''  ReadPULSETEC_SAI_CalibCoeff

    Private Sub ReadPULSETEC_SAI_CalibCoeff_Log(Num_Fichier As Integer)
        ''
        ''   Lecture de la calibration qui se trouve au début du fichier avec extention .SAI.
        ''   Les coefficients se trouve mélangés avec les références sur le four.
        ''   Cette routine réécrit en clair ce qui se trouve dans le fichier binaire afin
        ''   de pouvoir lire le log et identifier la signification de chaque longue série
        ''   de nombre
        Dim cpt_ligne As Integer
        Dim sw As StreamWriter
        Dim Nb_coeff As Integer
        Dim Nb_Coeff_Calib_Total As Integer

        ''
        ''   Fichier qui contient la réécriture du binaire
        sw = New StreamWriter("Pulstec_log_CalibCoeff.txt")
        Try

        ''''
        ''''   Variables temporaires pour lever les paramètres en vue du log
        Dim empty3 As Byte() = New Byte(2) {}
        Dim empty As Integer
        Dim empty2 As Short
        Dim empty5() As Double
        Dim empty6() As Double
        Dim empty0 As Double
        Dim empty1 As String

        cpt_ligne = 0
        ''''
        ''''   Lecture des paramètres et Log
        ''''
        FileGet(Num_Fichier, empty)
        FileGet(Num_Fichier, empty2)
        sw.WriteLine(cpt_ligne.ToString + " I4 " + empty.ToString)
        cpt_ligne = cpt_ligne + 1
        sw.WriteLine(cpt_ligne.ToString + " I2 " + empty2.ToString)
        cpt_ligne = cpt_ligne + 1

        ' Seven Doubles, the first four being Ay, Ax, By and Bx of Yc = Ay * R + By and Xc = Ax *
        ' R + Bx. The array is public so the calibration read can be checked.
        ReDim PULSETEC_Coeff_Calib(6)
        FileGet(Num_Fichier, PULSETEC_Coeff_Calib)
        sw.WriteLine(cpt_ligne.ToString + " R8 " + PULSETEC_Coeff_Calib(0).ToString + " Ay dans Yc = Ay * R + By")
        cpt_ligne = cpt_ligne + 1
        sw.WriteLine(cpt_ligne.ToString + " R8 " + PULSETEC_Coeff_Calib(1).ToString + " Ax dans Xc = Ax * R + Bx")
        cpt_ligne = cpt_ligne + 1
        sw.WriteLine(cpt_ligne.ToString + " R8 " + PULSETEC_Coeff_Calib(2).ToString + " By")
        cpt_ligne = cpt_ligne + 1
        sw.WriteLine(cpt_ligne.ToString + " R8 " + PULSETEC_Coeff_Calib(3).ToString + " Bx")
        cpt_ligne = cpt_ligne + 1

        For i As Integer = 4 To PULSETEC_Coeff_Calib.Length - 1
            sw.WriteLine(cpt_ligne.ToString + " R8 " + PULSETEC_Coeff_Calib(i).ToString)
            cpt_ligne = cpt_ligne + 1
        Next
        sw.WriteLine(cpt_ligne.ToString + " I4 " + empty.ToString)
        cpt_ligne = cpt_ligne + 1
        ''
        ''   Les coefficients de calibration sont ici et je les mets de suite dans le bon ordre
        ''
        Coef_Calibration(0) = PULSETEC_Coeff_Calib(1)
        Coef_Calibration(1) = PULSETEC_Coeff_Calib(3)
        Coef_Calibration(2) = PULSETEC_Coeff_Calib(0)
        Coef_Calibration(3) = PULSETEC_Coeff_Calib(2)


        FileGet(Num_Fichier, empty)
        Nb_coeff = empty
        ' Each of the Nb_coeff entries is read as one Double, one Integer and one Short (14
        ' bytes). A count of zero or less reads nothing.
        sw.WriteLine(cpt_ligne.ToString + " I4 " + empty.ToString + " Nb de triplet :(R8,I4,I4) ")
        cpt_ligne = cpt_ligne + 1
        For i As Integer = 1 To Nb_coeff
            FileGet(Num_Fichier, empty0)
            FileGet(Num_Fichier, empty)
            FileGet(Num_Fichier, empty2)
            sw.WriteLine(cpt_ligne.ToString + " R8 " + empty0.ToString)
            cpt_ligne = cpt_ligne + 1
            sw.WriteLine(cpt_ligne.ToString + " I4 " + empty.ToString)
            cpt_ligne = cpt_ligne + 1
            sw.WriteLine(cpt_ligne.ToString + " I4 " + empty2.ToString)
            cpt_ligne = cpt_ligne + 1
        Next

        FileGet(Num_Fichier, empty0)
        sw.WriteLine(cpt_ligne.ToString + " R8 " + empty0.ToString)
        cpt_ligne = cpt_ligne + 1
        FileGet(Num_Fichier, empty0)
        sw.WriteLine(cpt_ligne.ToString + " R8 " + empty0.ToString)
        cpt_ligne = cpt_ligne + 1

        ''
        ''  Routine qui lit un code binaire associé à un texte
        ''  pour définir un texte
        empty1 = Read_PULSETEC_String(Num_Fichier)
        sw.WriteLine(cpt_ligne.ToString + " Str " + empty1)
        cpt_ligne = cpt_ligne + 1

        FileGet(Num_Fichier, empty)
        ' The count is of triplets, so 10 gives 30 Doubles. A count of 0 gives an empty array, and
        ' nothing is read.
        Nb_Coeff_Calib_Total = empty * 3
        sw.WriteLine(cpt_ligne.ToString + " I4 " + empty.ToString + " Nb de coeff. suivants ")
        cpt_ligne = cpt_ligne + 1
        ReDim empty5(Nb_Coeff_Calib_Total - 1)
        FileGet(Num_Fichier, empty5)

        For i As Integer = 0 To empty5.Length - 1
            sw.WriteLine(cpt_ligne.ToString + " R8 " + empty5(i).ToString)
            cpt_ligne = cpt_ligne + 1
        Next
        FileGet(Num_Fichier, empty2)
        sw.WriteLine(cpt_ligne.ToString + " I2 " + empty2.ToString)
        cpt_ligne = cpt_ligne + 1

        ReDim empty6(3)
        FileGet(Num_Fichier, empty6)
        For i As Integer = 0 To empty6.Length - 1
            sw.WriteLine(cpt_ligne.ToString + " R8 " + empty6(i).ToString)
            cpt_ligne = cpt_ligne + 1
        Next
        FileGet(Num_Fichier, empty2)
        sw.WriteLine(cpt_ligne.ToString + " I2 " + empty2.ToString)
        cpt_ligne = cpt_ligne + 1

        FileGet(Num_Fichier, empty0)
        sw.WriteLine(cpt_ligne.ToString + " R8 " + empty0.ToString)
        cpt_ligne = cpt_ligne + 1
        FileGet(Num_Fichier, empty0)
        sw.WriteLine(cpt_ligne.ToString + " R8 " + empty0.ToString)
        cpt_ligne = cpt_ligne + 1
        FileGet(Num_Fichier, empty0)
        sw.WriteLine(cpt_ligne.ToString + " R8 " + empty0.ToString)
        cpt_ligne = cpt_ligne + 1


        empty1 = Read_PULSETEC_String(Num_Fichier)
        sw.WriteLine(cpt_ligne.ToString + " Str " + empty1)
        cpt_ligne = cpt_ligne + 1

        If InStr(empty1, "E0104000183") > 0 Or InStr(empty1, "E0104000220") > 0 Then
            PULSETEC_Tube = Read_PULSETEC_String(Num_Fichier)
        Else
            MsgBox("Cannot find code for Xray tube in File, 'Cr' is taken by default.")
            PULSETEC_Tube = "Cr"
        End If
        ReDim empty5(29)
        FileGet(Num_Fichier, empty5)

        For i As Integer = 0 To empty5.Length - 1
            sw.WriteLine(cpt_ligne.ToString + " R8 " + empty5(i).ToString)
            cpt_ligne = cpt_ligne + 1
        Next
        ''''
        ''''  Fermeture du fichier log
        ''''
        Finally
            sw.Close()
        End Try

    End Sub ''''  ReadPULSETEC_SAI_CalibCoeff_Log


    '' for the moment no information about the X-Ray tube
    ''
    Private Sub ReadPULSETEC_TXT(Nom_Fichier As String)
        '' Read the file containing monitoring values
        Dim objReader As System.IO.StreamReader
        Dim cpt_ligne As Integer
        Dim ligne As String
        Dim data_line_fromFile(1000) As String
        Dim Nb_Data_lines_fromFile As Integer
        Dim line_values() As String

        Dim line_w() As String
        Dim line_w_val() As String
        Try
            ' Two passes are made because the line count is needed to size line_w before the lines
            ' are stored.
            objReader = New System.IO.StreamReader(Nom_Fichier)
            cpt_ligne = 0
            Do
                ligne = objReader.ReadLine

                cpt_ligne = cpt_ligne + 1
            Loop While (Not (ligne Is Nothing Or objReader.EndOfStream))
            Nb_Data_lines_fromFile = cpt_ligne
            objReader.Close()
        Catch ex As Exception
            MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", vbInformation, "TORVATRO")
        End Try

        ReDim line_w(Nb_Data_lines_fromFile - 1)
        Try
            objReader = New System.IO.StreamReader(Nom_Fichier)
            For cpt_ligne = 0 To Nb_Data_lines_fromFile - 1
                line_w(cpt_ligne) = objReader.ReadLine()
            Next
            objReader.Close()
        Catch ex As Exception
            MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", vbInformation, "TORVATRO")
            Exit Sub
        End Try

        cpt_ligne = 0
        Do
            cpt_ligne = cpt_ligne + 1
        Loop While line_w(Nb_Data_lines_fromFile - cpt_ligne) Is Nothing
        Nb_Data_lines_fromFile = Nb_Data_lines_fromFile - cpt_ligne + 1

        For cpt_ligne = 0 To Nb_Data_lines_fromFile - 1
            If InStr(line_w(cpt_ligne), "ExecIrradiationXray , HV_MONITOR") > 0 Then
                line_w_val = line_w(cpt_ligne).Split({":"c, ControlChars.Tab, "="c}, StringSplitOptions.RemoveEmptyEntries)
                ' Field 5 after splitting on ':', Tab and '=' holds the value, and its first
                ' space-separated token is parsed. For example, 39.6 becomes kV = 40, with CInt
                ' rounding to the nearest integer.
                line_values = line_w_val(5).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                kV = CInt(CSng(line_values(0)))
            End If
            If InStr(line_w(cpt_ligne), "ExecIrradiationXray , BEAM_CURRENT") > 0 Then
                line_w_val = line_w(cpt_ligne).Split({":"c, ControlChars.Tab, "="c}, StringSplitOptions.RemoveEmptyEntries)
                line_values = line_w_val(5).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                mA = CInt(CSng(line_values(0)))
            End If
            If InStr(line_w(cpt_ligne), "CalcProvisionalSampleLength , Calc IPL") > 0 Then
                line_w_val = line_w(cpt_ligne).Split({":"c, ControlChars.Tab, "="c}, StringSplitOptions.RemoveEmptyEntries)
                ' The text is converted to Single implicitly using the current culture's decimal
                ' separator.
                PULSETEC_Distance = line_w_val(5)
            End If
            If InStr(line_w(cpt_ligne), "ExecDataCorrect , Sample Length") > 0 Then
                line_w_val = line_w(cpt_ligne).Split({":"c, ControlChars.Tab, "="c}, StringSplitOptions.RemoveEmptyEntries)
                PULSETEC_Distance_Opt = line_w_val(5)
            End If
            If InStr(line_w(cpt_ligne), "ExecDataCorrect , Sample Angle") > 0 Then
                line_w_val = line_w(cpt_ligne).Split({":"c, ControlChars.Tab, "="c}, StringSplitOptions.RemoveEmptyEntries)
                PULSETEC_Incidence_Angle = line_w_val(5)
            End If
            If InStr(line_w(cpt_ligne), "ExecDataCorrect , Alpha Angle Offset") > 0 Then
                line_w_val = line_w(cpt_ligne).Split({":"c, ControlChars.Tab, "="c}, StringSplitOptions.RemoveEmptyEntries)
                PULSETEC_Alpha_Offset = line_w_val(5)
            End If
        Next

    End Sub ''''  ReadPULSETEC_TXT

    Private Function Read_PULSETEC_String(Num_Fich As Integer) As String
        ''''
        ''''   Routine qui lit un texte dans un fichier binaire de Pulstec 
        ''''   Mais je ne suis pas sûr que c'est général.
        ''''   Pour le moment cela semble fonctionner.
        ''''    Les trois premiers bytes indiquent le code pour dire que c'est un texte.
        ''''    Le quatrième byte indique la longueur de la chaine qui se trouve
        ''''    apres. Les lettre sont forcément unicode avec deux types codages. La 
        ''''    subtilité est qu'on lit le texte en lisant les lettres par paire mais
        ''''    uniquement une seule sort. Il y a donc un paset à faire 
        Dim longueur As Byte
        Dim empty As Char
        Dim empty2 As Byte
        Dim Chaine As String = ""
        Dim bytes615 As Byte() = New Byte(2) {}
        Dim Ent255 As Byte = 255
        Dim Ent254 As Byte = 254
        Dim Ent255_Fin As Byte = 255

        FileGet(Num_Fich, bytes615)
        ' A text must start with the three bytes 255, 254, 255. If they are missing, "?" is
        ' returned with those three bytes already consumed and no length byte read.
        If bytes615(0) = Ent255 AndAlso bytes615(1) = Ent254 AndAlso bytes615(2) = Ent255_Fin Then
            ' The length is a single Byte, so a text holds at most 255 letters.
            FileGet(Num_Fich, longueur)
        Else
            MsgBox("The file is supposed to contain a text here.")
            Chaine = "?"
            Return Chaine
        End If

        ' Each letter takes a Char read that is kept and a Byte read that is dropped. Both reads
        ' are needed, or every later letter and every later FileGet is misaligned.
        For i As Integer = 0 To longueur - 1
            FileGet(Num_Fich, empty)
            FileGet(Num_Fich, empty2)
            Chaine = Chaine & empty
        Next
        Return Chaine

    End Function ''''Read_PULSETEC_String

    ''''=============================================================================
    ''''
    ''''   Fin Routines spécifiques à la lecture de fichiers avec format un peu particulier
    ''''
    ''''   Format PULSTEC
    ''''
    ''''
    ''''=============================================================================
    ''''=============================================================================
    ''''
    ''''   Read only part                    Read only part
    ''''
    ''''   Les lectures de fichiers
    ''''
    ''''
    ''''=============================================================================


    Public Sub ReadPULSETEC(Nom_Fichier As String)
        ''''=========================================================
        ''''
        ''''   Lecture des données d'un fichier Pulstec .TXT et remplir
        ''''   les champs de PROF (suivant mes choix), lesquels normalement
        ''''   servent partout.
        ''''=========================================================

        ''
        '' Read the file containing 2theta and counts
        Dim objStreamReader As System.IO.StreamReader
        Dim cpt_ligne As Integer
        Dim ligne As String
        Dim data_file_lines(10000) As String
        Dim mon_w() As String
        Dim Angle_Incidence As Single
        Dim Distance_Echantillon As Single
        Dim monitor_value As Single

        ''
        '' Address by variable all characters
        Dim Label_Titre() As Char = New Char(9) {}

        ''
        ''
        '' Read the file containing 2theta and counts

        Dim Scan_Angles As Scan = New Scan

        objStreamReader = New System.IO.StreamReader(Nom_Fichier)

        '' Read first the useful informations provided by PULSETEC
        ''

        cpt_ligne = 0
        ' InStr on Nothing returns 0. If no line holds "Profile", the loop keeps reading past the
        ' end until the 10001-line cap, and the Split after it then fails on Nothing.
        Do
            ligne = objStreamReader.ReadLine

            If InStr(ligne, "Sample distance(Monitor)") > 0 Then
                mon_w = ligne.Split({","c, ControlChars.Tab, ControlChars.Quote}, StringSplitOptions.RemoveEmptyEntries)
                monitor_value = mon_w(1).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)(0)
            End If
            If InStr(ligne, "Sample distance(Analysis)") > 0 Then
                mon_w = ligne.Split({","c}, StringSplitOptions.RemoveEmptyEntries)
                mon_w = ligne.Split({","c, ControlChars.Tab, ControlChars.Quote}, StringSplitOptions.RemoveEmptyEntries)
                Distance_Echantillon = mon_w(1).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)(0)
            End If
            If InStr(ligne, "X-ray incidence angle") > 0 Then
                mon_w = ligne.Split({","c}, StringSplitOptions.RemoveEmptyEntries)
                mon_w = ligne.Split({","c, ControlChars.Tab, ControlChars.Quote}, StringSplitOptions.RemoveEmptyEntries)
                Angle_Incidence = mon_w(1).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)(0)
            End If

            ' The value checks come before this exit, so a line matching both a value label and
            ' "Profile" is still parsed.
            If InStr(ligne, "Profile") > 0 Then
                ''''  we Exit the loop when the line 'Profile' is reach.
                Exit Do
            End If
            cpt_ligne = cpt_ligne + 1
        Loop While cpt_ligne <= 10000

        ''
        ''  read from this position the angular values in the 2 line 
        ''
        ligne = objStreamReader.ReadLine
        ligne = objStreamReader.ReadLine
        mon_w = ligne.Split({","c}, StringSplitOptions.RemoveEmptyEntries)

        ' The row is split on ',' only, and its last two fields are left out of the point count.
        Scan_Angles.Nb_Donnees_lu = mon_w.Count - 2

        '' Get the last 2theta value
        ''
        ligne = mon_w((Scan_Angles.Nb_Donnees_lu - 1))
        mon_w = ligne.Split({" "c, ControlChars.Quote}, StringSplitOptions.RemoveEmptyEntries)
        Dim rayoinX As Single = CType(mon_w(0), Single)


        ReDim Scan_Angles.Deux_theta(Scan_Angles.Nb_Donnees_lu - 1)
        ReDim Scan_Angles.X_intensTOUT(Scan_Angles.Nb_Donnees_lu - 1)

        ligne = objStreamReader.ReadLine
        mon_w = ligne.Split({","c, ControlChars.Tab, ControlChars.Quote}, StringSplitOptions.RemoveEmptyEntries)

        ' The angles are stored in reverse, so index 0 gets the last field. With 5 points,
        ' mon_w(0) goes to Deux_theta(4). The intensities are reversed the same way, so each one
        ' stays paired with its angle.
        For cpt_ligne = 0 To Scan_Angles.Nb_Donnees_lu - 1
            ''''   SAI file give a angle from the beam direction while Fityk takes angles between the beam and the sample plane.
            Scan_Angles.Deux_theta(Scan_Angles.Nb_Donnees_lu - 1 - cpt_ligne) = mon_w(cpt_ligne)
        Next
        Scan_Angles.Deux_theta_Fin = Scan_Angles.Deux_theta(Scan_Angles.Nb_Donnees_lu - 1)
        Scan_Angles.Deux_theta_Ini = Scan_Angles.Deux_theta(0)
        Scan_Angles.Pas_Regulier = False
        ' This is the mean step. For example, 150 to 160 over 101 points gives 0.1. Pas_Regulier
        ' is False because individual steps may differ. With a single point, the Single division
        ' by zero gives NaN or Infinity rather than an error.
        Scan_Angles.Pas2theta = (Scan_Angles.Deux_theta_Fin - Scan_Angles.Deux_theta_Ini) / (Scan_Angles.Nb_Donnees_lu - 1)

        '' Dans  SAI la distance entre la source et l'échantillon n'est pas donné par la machine
        ''
        If Distance_Echantillon < 1.0 Then
            ' Used when the analysis distance is missing (left at 0) or below 1. The angle is the
            ' last field of the angle row in degrees. For example, rayoinX = 50 and 150 degrees
            ' give 50 / tan(30 degrees) = 86.6.
            Distance_Echantillon = rayoinX / Math.Tan(Math.PI - CType(mon_w((Scan_Angles.Nb_Donnees_lu - 1)), Single) * Math.PI / 180.0)
        End If

        ''
        ''
        ''  Reading data from this particulatr file
        ''

        For cpt_ligne = 0 To 9999
            ligne = objStreamReader.ReadLine
            If ligne Is Nothing Then Exit For
            mon_w = ligne.Split({","c, ControlChars.Tab, ControlChars.Quote}, StringSplitOptions.RemoveEmptyEntries)
            If mon_w.Count < 2 Then
                Exit For
            Else
                data_file_lines(cpt_ligne) = ligne
            End If
        Next
        ' Row 0 stays in the buffer but never becomes a scan. For example, rows 0 to 3 read and
        ' then a short line give Nb_Scans = 3, using rows 1 to 3. If all 10000 rows are read,
        ' Nb_Scans is 9999.
        objStreamReader.Close()
        Nb_Scans = cpt_ligne - 1

        ReDim khi(Nb_Scans - 1)
        ReDim phi(Nb_Scans - 1)
        For cpt_scan As Integer = 1 To Nb_Scans

            '' afficher progress bar
            If cpt_scan Mod 10 = 0 Then active_PGB(cpt_scan, Nb_Scans, 0, 0)


            Dim les_scans1 As Scan = New Scan

            With les_scans1
                '' Code_Calibration = 6 means that diffractogramme is allready corrected (detector efficiency transmission)
                ''
                .Code_Calibration = 0
                .Num_Manip = 1001
                .Commentaires(0) = "I"c
                .Commentaires(1) = "m"c
                .Commentaires(2) = "p"c
                .Commentaires(3) = "o"c
                .Commentaires(4) = "r"c
                .Commentaires(5) = "t"c
                .Datte(0) = "D"c
                .Datte(1) = "a"c
                .Datte(2) = "t"c
                .Datte(3) = "e"c
                .Heure(0) = "H"c
                .Heure(1) = "o"c
                .Heure(2) = "u"c
                .Heure(3) = "r"c
                .Echantillon(0) = "S"c
                .Echantillon(1) = "a"c
                .Echantillon(2) = "m"c
                .Echantillon(3) = "p"c
                .Echantillon(4) = "l"c
                .Echantillon(5) = "e"c
                .Theta_Lu_R4 = 0.0
                .Theta_Lu = CDbl(.Theta_Lu_R4)
                .largColl = 0.3
                .hautColl = 0.3
                .kV = 40
                .mA = 5
                .tube(0) = "C"c           '' 'Cr"
                .tube(1) = "r"c           '' 'Cr"
                .Unite_Long_Onde(0) = "A"c           '' 'A"
                .Unite_Long_Onde(1) = " "c
                .Unite_Long_Onde(2) = " "c
                .Unite_Long_Onde(3) = " "c
                .Long_Onde_Ka1 = 2.289721352
                .Long_Onde_Ka2 = 2.293623043
                .Long_Onde_Kb = 2.084883911
                .Long_Onde_Moy = 2.29102044
                .Ratio_Long_Onde = 0.5
                .Ratio_Long_Onde_Beta = 0.3
                .Temps_PPas = 1.0
                .Vitesse = 1.0
                .Rayon_gonio = Distance_Echantillon
                .Khi = Angle_Incidence
                ' Every scan gets the same incidence angle, read once from the file header.
                khi(cpt_scan - 1) = .Khi             ''  .Khi as reading of more than one SAI file

                '' Ne me sert à rien peut être
                ''
                .Nb_Donnees_lu = Scan_Angles.Nb_Donnees_lu
                .Deux_theta_Fin = Scan_Angles.Deux_theta_Fin
                .Deux_theta_Ini = Scan_Angles.Deux_theta_Ini
                .Pas_Regulier = False
                .Pas2theta = (.Deux_theta_Fin - .Deux_theta_Ini) / (.Nb_Donnees_lu - 1)

                ReDim .X_intensTOUT(.Nb_Donnees_lu - 1)
                ReDim .Deux_theta(.Nb_Donnees_lu - 1)
                '' Les deux valeurs de présence en bout de ligne pas prises en compte
                ''

                mon_w = data_file_lines(cpt_scan).Split({","c, ControlChars.Tab, ControlChars.Quote}, StringSplitOptions.RemoveEmptyEntries)
                For cpt_ligne = 0 To .Nb_Donnees_lu - 1
                    '' Les deux valeurs de présence en bout de ligne pas prises en compte
                    ''

                    ''''   SAI file give a angle from the beam direction while Fityk takes angles between the beam and the sample plane.
                    .X_intensTOUT(.Nb_Donnees_lu - 1 - cpt_ligne) = CType(mon_w(cpt_ligne + 1), Single) / 1000

                Next
                ''
                ''  Let just copy the angles data from previous scan
                .Deux_theta = CType(Scan_Angles.Deux_theta.Clone(), Single())

                .Nom_Fichier_Calibration(0) = " "c
            End With  ''''' of scan 

            les_scans1.BkGd_intens = New Single(les_scans1.Nb_Donnees_lu - 1) {}
            les_scans1.BkGd_2theta = New Single(les_scans1.Nb_Donnees_lu - 1) {}

            ''''    Array containing intensities calculated by the Fityk Part of PROF
            les_scans1.I_Calcul = New Single(les_scans1.Nb_Donnees_lu - 1) {}
            les_scans1.DeuxTheta_Calcul = New Single(les_scans1.Nb_Donnees_lu - 1) {}

            ''Again information that the scan is fine
            les_scans1.BkGd_intens = New Single(les_scans1.Nb_Donnees_lu - 1) {}
            les_scans1.BkGd_2theta = New Single(les_scans1.Nb_Donnees_lu - 1) {}


            ''''  Data to reset pics for later use with Fityk            
            ''''   Values read to be used for Fityk (Phases already in PHS file, to quit after reading them ==> wr)
            ''''
            With les_scans1
                ''''  All the default types of scans
                ''''
                .type_scan = 101
                .type_gonio = 101
                .type_optics = 101
                .type_detector = 101

                '' Data for curve fit with Fityk
                .Fit_Nb_Calls = 5000
                .Fit_Loops = 5
                .Fit_Big_Loops = 5
                .Fit_precision = 0.00001

                ''''   New variables to fix the peak to be fitted
                ''''
                ''''  The first phase
                For id_phase As Integer = 0 To .Code_Phase.Length - 1
                    .Code_Phase(id_phase) = 7
                    .fit_delta_param_a(id_phase) = 0.5
                    .fit_delta_param_b(id_phase) = 0.5
                    .fit_delta_param_c(id_phase) = 0.5
                    .fit_delta_param_alpha(id_phase) = 0.5
                    .fit_delta_param_beta(id_phase) = 0.5
                    .fit_delta_param_gamma(id_phase) = 0.5
                    .fit_delta_fact_form(id_phase) = 0.0001
                    .Fit_fact_form(id_phase) = 2.2
                    .Fit_nb_planParPhase(id_phase) = 1
                    For id_pl As Integer = 0 To .Fit_peak_deb.GetLength(1) - 1
                        ''''  The second phase
                        .Fit_peak_deb(id_phase, id_pl) = .Deux_theta(2)
                        .Fit_peak_fin(id_phase, id_pl) = .Deux_theta(.Nb_Donnees_lu - 3)
                        .Fit_hkl(id_phase, id_pl, 0) = 2
                        .Fit_hkl(id_phase, id_pl, 1) = 1
                        .Fit_hkl(id_phase, id_pl, 3) = 1
                        .Fit_FWHM(id_phase, id_pl) = 2.0
                        .Fit_intens(id_phase, id_pl) = 33.0
                        .fit_delta_FWHM(id_phase, id_pl) = 50.0
                        .fit_delta_intens(id_phase, id_pl) = 50.0
                    Next
                Next
                ' les_Phases must not be Nothing, and its count must not exceed the size of the
                ' per-phase fit arrays.
                .Fit_nb_phase = les_Phases.Count
                For id_phase As Integer = 0 To .Fit_nb_phase - 1
                    .fit_delta_param_a(id_phase) = 0.5
                    .fit_delta_param_b(id_phase) = 0.5
                    .fit_delta_param_c(id_phase) = 0.5
                    .fit_delta_param_alpha(id_phase) = 0.5
                    .fit_delta_param_beta(id_phase) = 0.5
                    .fit_delta_param_gamma(id_phase) = 0.5
                    .fit_delta_fact_form(id_phase) = 0.0001

                    .Fit_param_a(id_phase) = les_Phases(id_phase).latt_a
                    .Fit_param_b(id_phase) = les_Phases(id_phase).Latt_b
                    .Fit_param_c(id_phase) = les_Phases(id_phase).latt_c
                    .Fit_param_alpha(id_phase) = les_Phases(id_phase).latt_al
                    .Fit_param_beta(id_phase) = les_Phases(id_phase).latt_be
                    .Fit_param_gamma(id_phase) = les_Phases(id_phase).latt_ga

                    ' The phase code is derived from the lattice parameters, replacing the default
                    ' 7 set above.
                    .Code_Phase(id_phase) = les_scans1.detectCode(les_Phases(id_phase).latt_a, les_Phases(id_phase).Latt_b, les_Phases(id_phase).latt_c, les_Phases(id_phase).latt_al, les_Phases(id_phase).latt_be, les_Phases(id_phase).latt_ga)
                    .Fit_nb_planParPhase(id_phase) = 1

                    ''''   Setting nb_plan at 1 for the moment
                    For id_pl As Integer = 0 To 0
                        .Fit_peak_deb(id_phase, id_pl) = .Deux_theta(2)
                        .Fit_peak_fin(id_phase, id_pl) = .Deux_theta(.Nb_Donnees_lu - 3)
                        .Fit_hkl(id_phase, id_pl, 0) = 2
                        .Fit_hkl(id_phase, id_pl, 1) = 1
                        .Fit_hkl(id_phase, id_pl, 3) = 1
                        .fit_delta_FWHM(id_phase, id_pl) = 50.0
                        .fit_delta_intens(id_phase, id_pl) = 50.0
                    Next
                    .Phases.Add(les_Phases(id_phase))
                Next

                .ROI_deb = .Deux_theta(0)
                .ROI_fin = .Deux_theta(.Nb_Donnees_lu - 1)
                ' The ROI indices are 1-based and cover the whole scan, from 1 to Nb_Donnees_lu.
                .ROI_Indice_debut = 1
                .ROI_Indice_fin = .Nb_Donnees_lu

                .Deux_theta_Offset = 0.0 '' 2 degrees needed for SAI as I remember curerntly.

                ''''  No Need to propagate the crystallographic data
                ''''
            End With


            les_scans.Add(les_scans1)

        Next  ''''''    Of scan from this particular file

        ''''
        ''''  Transfer from the first scan the common table PROF values
        ''''

        ''''====   Et maintenant je récupère un lot de données pour la fonction 
        ''''   PROF quand au moins un fichier est lu et chargé.
        ''''
        ReDim La_Somme.X_intensTOUT(Nb_Donnees_lu - 1)
        ReDim La_Somme.Deux_theta(Nb_Donnees_lu - 1)

        ' les_scans(0) is the first scan in the list. It belongs to this file only if the list was
        ' empty before the call. With no scans at all, this index fails.
        Dim mon_scan = les_scans(0)
        Num_Manip = mon_scan.Num_Manip
        ' These fixed lengths (90, 10, 10, 240, 4, 4) match the field sizes. Both the scan arrays
        ' and the PROF arrays must be at least this long.
        For i As Integer = 0 To 89
            Commentaires(i) = mon_scan.Commentaires(i)
        Next
        For i As Integer = 0 To 9
            Datte(i) = mon_scan.Datte(i)
        Next
        For i As Integer = 0 To 9
            Heure(i) = mon_scan.Heure(i)
        Next
        For i As Integer = 0 To 239
            Echantillon(i) = mon_scan.Echantillon(i)
        Next
        For i As Integer = 0 To 3
            tube(i) = mon_scan.tube(i)
        Next
        For i As Integer = 0 To 3
            Unite_Long_Onde(i) = mon_scan.Unite_Long_Onde(i)
        Next

        Long_Onde_Moy = mon_scan.Long_Onde_Moy
        Long_Onde_Ka1 = mon_scan.Long_Onde_Ka1
        Long_Onde_Ka2 = mon_scan.Long_Onde_Ka2
        Long_Onde_Kb = mon_scan.Long_Onde_Kb
        Ratio_Long_Onde = mon_scan.Ratio_Long_Onde
        Ratio_Long_Onde_Beta = mon_scan.Ratio_Long_Onde_Beta
        Theta_Lu_R4 = mon_scan.Theta_Lu_R4
        Theta_Lu = mon_scan.Theta_Lu

        ''  Seems too big value for Rayon_Gonio reading the GUI
        Rayon_gonio = mon_scan.Rayon_gonio

        type_scan = mon_scan.type_scan
        type_gonio = mon_scan.type_gonio
        type_optics = mon_scan.type_optics
        type_detector = mon_scan.type_detector

    End Sub
End Class
