' Loads one CBF detector image into the shared X_2D state. read_Diamond_CBF splits the file into
' an ASCII header and binary data at the CBF binary marker, and pulls exposure, wavelength,
' goniometer angles, distance and image size from the header through Extract_Single_CBF_Header. It
' fills le_Detecteur, Le_Cliche_Courant and Les_Parametres with those values plus fixed detector
' settings, then decodes the byte-offset compressed pixels into Le_Cliche_Courant.Intensite_CCD.
' The image is then written with Save_to_TIFF and recorded in Les_Cliches. The header must be read
' first, because its pixel counts size the array and the bounds check.
Imports Accord.Math
Imports Accord.Math.Optimization
Imports System.Math
Imports System.IO
Imports System.IO.Compression
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Size
Imports System.Speech.Synthesis
Imports Microsoft.VisualBasic.Devices
Imports Microsoft.Win32
Imports Accord.Imaging
Imports Accord.Video.FFMPEG
Imports System.Runtime.Serialization.Formatters.Binary
Imports WpfControlLibrary3D
Imports Accord.Diagnostics
Imports TORVATRO.WaitDialogForm
Imports System.Runtime.InteropServices
Imports PureHDF
Imports PureHDF.Filters
Imports PureHDF.Selections
Imports PureHDF.VOL
Imports PureHDF.VOL.Native

Partial Public Class X_2D

    Public Sub read_Diamond_CBF(ByRef Nom_fihier As String, ByRef Nom_sans_dir As String)

        Dim Zo(5000) As Byte
        Dim i, j, index_header As Integer
        Dim k, debut_data As Long
        Dim nom_out, Header_Char, Header_Char_R As String
        Dim Header_marq As String = ""
        Dim Header_end As String = ""
        Dim Separateurs() As Char = {" "c, "("c, ")"c, Chr(0)}
        Separateurs(3) = ";"c

        Dim TabResult() As Byte
        Dim oldcolor, newcolor As Single

        Dim cpteur As Integer
        Dim fichierNum As Integer

        Dim x2 As Integer = 1400
        fichierNum = FreeFile()
        Try

            FileOpen(fichierNum, Nom_fihier, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared, -1)
            FileClose(fichierNum)
            Dim tempfile As New FileInfo(Nom_fihier)
            Dim NB_img As Long = tempfile.Length
        Catch ex As Exception
        End Try
        ' The whole file is held in memory; the header scan and the pixel decoding both index into
        ' this one array.
        TabResult = File.ReadAllBytes(Nom_fihier)
        'si header trop grand ....
        Header_Char = ""
        ' index_header starts at -1 and is raised before each test, so it always equals i when the
        ' loop stops.
        index_header = -1
        i = 0
        Do
            index_header = index_header + 1
            If i + 3 >= TabResult.Length Then Exit Do
            ' These four bytes are the CBF binary-section marker; every byte before it is copied
            ' into Header_Char as text.
            If TabResult(i) = 12 And TabResult(i + 1) = 26 And TabResult(i + 2) = 4 And TabResult(i + 3) = 213 Then
                Exit Do ' "FOUND"
            End If

            Header_Char = Header_Char + Chr(TabResult(i))
            i = i + 1
        Loop While i <= 5000

        ' A marker at offset 5000 or later, or none within the first 5001 offsets, aborts here; a
        ' marker found at i = 4999 gives index_header 4999 and passes.
        If index_header >= 5000 Then
            MsgBox("The header is larger than 5000 bytes")
            Exit Sub
        Else
            ' Pixel data begins right after the four marker bytes.
            debut_data = index_header + 4
        End If

        Header_Char_R = "# Exposure_time "
        Le_Cliche_Courant.Temps_Expo = Extract_Single_CBF_Header(Header_Char, Header_Char_R, 1.0F)

        Header_Char_R = "# Wavelength "
        ' The value is divided by 10, so the 1.54 default is stored as 0.154.
        Lambda = Extract_Single_CBF_Header(Header_Char, Header_Char_R, 1.54F) / 10.0F

        Header_Char_R = "# Chi "
        Le_Cliche_Courant.Gonio_Khi = Extract_Single_CBF_Header(Header_Char, Header_Char_R, 0.0F)
        Header_Char_R = "# Phi "
        Le_Cliche_Courant.Gonio_Phi = Extract_Single_CBF_Header(Header_Char, Header_Char_R, 0.0F)
        Header_Char_R = "# Omega "
        Le_Cliche_Courant.Gonio_Deux_Theta = Extract_Single_CBF_Header(Header_Char, Header_Char_R, 0.0F)
        Header_Char_R = "# Detector_distance "
        ' The header value is multiplied by 1000, so a value of 0.2 becomes 200 mm.
        le_Detecteur.Sample_Distance_mm = 1000.0F * Extract_Single_CBF_Header(Header_Char, Header_Char_R, 1.0F)

        Header_Char_R = "X-Binary-Size-Fastest-Dimension: "
        le_Detecteur.NbpixX_CCD = Extract_Single_CBF_Header(Header_Char, Header_Char_R, 1024.0F)
        Header_Char_R = "X-Binary-Size-Second-Dimension: "
        le_Detecteur.NbpixY_CCD = Extract_Single_CBF_Header(Header_Char, Header_Char_R, 1024.0F)

        Les_Parametres.Binning = 1
        le_Detecteur.Nb_Bit_Pixel = 32
        Xray_GC = 40 ' e.g Diamond I08 30 nov 2021  'be better if defined from CBF header
        Xray_GV = 25
        le_Detecteur.rot1_deg = 0.0F
        le_Detecteur.rot2_deg = 0.0F
        le_Detecteur.rot3_deg = 0.0F
        Le_Cliche_Courant.Gonio_Theta = 0.0F
        Le_Cliche_Courant.Gonio_X_drive = 0.0F
        Le_Cliche_Courant.Gonio_Y_drive = 0.0F
        Le_Cliche_Courant.Gonio_Z_drive = 0.0F
        Le_Cliche_Courant.Detect_BgPedestral = 0
        Le_Cliche_Courant.Nb_Frames = 1

        Les_Parametres.Binning = 1
        With le_Detecteur
            ' Pixel size is fixed at 0.172 mm and binning at 1, so the binned and unbinned values
            ' match.
            .pixel_size_X_mm = 0.172F
            .pixel_size_Y_mm = 0.172F
            .Pixel_Size_X_mm_bin = .pixel_size_X_mm
            .Pixel_Size_Y_mm_bin = .pixel_size_Y_mm

            ' For example, 200 mm / 0.172 mm gives about 1162.8 px.
            .Sample_Distance_px = .Sample_Distance_mm / .pixel_size_X_mm
            .Sample_Distance_px_bin = .Sample_Distance_mm / .pixel_size_X_mm

            .binning_X_CCD = 1
            .binning_Y_CCD = 1

            ' The centre is put at the image middle; 1475 px × 0.172 / 2 gives 126.85 mm.
            .X_centre_mm = .NbpixX_CCD * .pixel_size_X_mm / 2
            .Y_centre_mm = .NbpixY_CCD * .pixel_size_Y_mm / 2
            .X_centre_mm_bin = .NbpixX_CCD * .pixel_size_X_mm / 2 / .binning_X_CCD
            .Y_centre_mm_bin = .NbpixY_CCD * .pixel_size_Y_mm / 2 / .binning_Y_CCD
        End With

        Dim nb_pixels As Long = CLng(le_Detecteur.NbpixY_CCD) * CLng(le_Detecteur.NbpixX_CCD)
        ' Every pixel takes at least one compressed byte, so a file with fewer data bytes than
        ' pixels cannot hold the declared image.
        If le_Detecteur.NbpixX_CCD < 1 Or le_Detecteur.NbpixY_CCD < 1 Or nb_pixels > TabResult.Length - debut_data Then
            MsgBox("The image size in the header does not match the data")
            Exit Sub
        End If

        ReDim Le_Cliche_Courant.Intensite_CCD(le_Detecteur.NbpixY_CCD * le_Detecteur.NbpixX_CCD - 1)

        ' The first pixel is decoded apart because it has no previous value: its delta is added to
        ' zero.
        k = debut_data
        If TabResult(k) = 128 Then
            If k + 2 < TabResult.Length Then
                ' Byte 128 escapes to a little-endian 16-bit delta; for example, 128, 16, 39 gives
                ' 16 + 39 × 256 = 10000.
                newcolor = TabResult(k + 1) + TabResult(k + 2) * 256.0F
                ' A 16-bit value of 32768 escapes again to a signed 32-bit delta in the next four
                ' bytes.
                If newcolor = 32768 Then
                    If k + 6 < TabResult.Length Then
                        newcolor = TabResult(k + 3) + TabResult(k + 4) * 256.0F + TabResult(k + 5) * 256.0F * 256.0F + TabResult(k + 6) * 256.0F * 256.0F * 256.0F
                        If newcolor > 2147483647 Then newcolor = newcolor - 4294967296
                    Else
                        newcolor = 0
                    End If
                    ' With the k + 3 below, this skips 7 bytes in all after a 32-bit escape.
                    k = k + 4
                ElseIf newcolor > 32767 Then
                    newcolor = newcolor - 65536
                End If
                Le_Cliche_Courant.Intensite_CCD(0) = newcolor
            End If
            k = k + 3
        Else
            ' Bytes 129 to 255 are negative deltas; 254 gives -2.
            If TabResult(k) > 128 Then
                Le_Cliche_Courant.Intensite_CCD(0) = -256 + TabResult(k)
            Else
                Le_Cliche_Courant.Intensite_CCD(0) = TabResult(k)
            End If
            k = k + 1
        End If

        ' Each later pixel is the previous pixel plus a delta read as in the first-pixel case.
        For cpteur = 1 To le_Detecteur.NbpixY_CCD * le_Detecteur.NbpixX_CCD - 1
            ' If the data runs out, the loop stops and the remaining pixels keep the defaults from
            ' the ReDim.
            If k >= TabResult.Length Then Exit For
            oldcolor = Le_Cliche_Courant.Intensite_CCD(cpteur - 1)
            If TabResult(k) = 128 Then
                If k + 2 >= TabResult.Length Then Exit For
                newcolor = TabResult(k + 1) + TabResult(k + 2) * 256.0F
                k = k + 3
                ' k has already moved past the 16-bit field, so a 32-bit delta is read from the
                ' new k.
                If newcolor > 32767 Then
                    If newcolor = 32768 Then
                        If k + 3 >= TabResult.Length Then Exit For
                        Dim newcolor2 As Single = TabResult(k) + TabResult(k + 1) * 256.0F + TabResult(k + 2) * 256.0F * 256.0F + TabResult(k + 3) * 256.0F * 256.0F * 256.0F
                        k = k + 4
                        ' Values above 2147483647 are turned into negative deltas by subtracting
                        ' 4294967296.
                        If newcolor2 > 2147483647 Then
                            Le_Cliche_Courant.Intensite_CCD(cpteur) = oldcolor - 4294967296 + newcolor2
                        Else
                            Le_Cliche_Courant.Intensite_CCD(cpteur) = oldcolor + newcolor2
                        End If
                    Else
                        ' A 16-bit value from 32769 to 65535 is a negative delta; 65534 gives -2.
                        Le_Cliche_Courant.Intensite_CCD(cpteur) = oldcolor - 65536 + newcolor
                    End If
                Else
                    Le_Cliche_Courant.Intensite_CCD(cpteur) = oldcolor + newcolor
                End If
            Else
                ' This is a one-byte delta; byte 128 never reaches here because it was handled as
                ' the escape above.
                If TabResult(k) > 128 Then
                    Le_Cliche_Courant.Intensite_CCD(cpteur) = oldcolor - 256 + TabResult(k)
                Else
                    Le_Cliche_Courant.Intensite_CCD(cpteur) = oldcolor + TabResult(k)
                End If
                k = k + 1
            End If
        Next

        ' The last four characters, taken as the extension, are dropped. j is never set, so it
        ' keeps 0 and names end in "_0.tif".
        nom_out = Mid(Nom_fihier, 1, Len(Nom_fihier) - 4) + "_" + j.ToString + ".tif"

        Save_to_TIFF(nom_out, j)
        Dim Cliche As New X_2D_Image_detecteur
        Cliche.Gonio_Deux_Theta = Le_Cliche_Courant.Gonio_Deux_Theta
        Cliche.Gonio_Theta = Le_Cliche_Courant.Gonio_Theta
        Cliche.Gonio_Phi = Le_Cliche_Courant.Gonio_Phi
        Cliche.Gonio_Khi = Le_Cliche_Courant.Gonio_Khi
        Cliche.time = Le_Cliche_Courant.time
        Cliche.Nom_Fichier = Mid(Nom_sans_dir, 1, Len(Nom_sans_dir) - 4) + "_" + j.ToString + ".tif"
        ' indice is 1-based and follows the count before the increment.
        Cliche.indice = NB_Cliches + 1
        Cliche.Nb_Frames = Le_Cliche_Courant.Nb_Frames
        NB_Cliches = NB_Cliches + 1
        Les_Cliches.Add(Cliche)

    End Sub

    ''' <summary>
    ''' Returns the number that follows the first occurrence of code in chaine, or Val_Defaut when
    ''' code is absent or no number follows it.
    ''' </summary>
    Public Function Extract_Single_CBF_Header(ByRef chaine As String, ByRef code As String, ByRef Val_Defaut As Single) As Single
        Dim Long_s, Long_code, longval As Long
        Dim k As Integer
        Dim ch As Integer

        Long_s = Len(chaine)
        Long_code = Len(code)
        ' IndexOf is 0-based, so adding 1 gives the 1-based position used by Mid$, and -1 (not
        ' found) becomes 0.
        k = chaine.IndexOf(code) + 1
        If k > 0 Then
            longval = 0
            ' The scan starts on the first character after code; for "# Wavelength 0.9763 A" it
            ' reads "0.9763" and stops at the space.
            For i As Long = k + Long_code To Long_s
                ch = Asc(Mid$(chaine, i, 1))
                ' Only digits, '-' and '.' are read, so "5e-05" gives 5. If no such character
                ' follows code, Val_Defaut is returned.
                If Not ((ch > 47 And ch < 58) Or ch = 45 Or ch = 46) Then Exit For
                longval = longval + 1
            Next i
            If longval > 0 Then
                ' Only the characters counted in longval are converted to Single.
                Extract_Single_CBF_Header = CSng(Mid$(chaine, k + Long_code, longval))
            Else
                Extract_Single_CBF_Header = Val_Defaut
            End If
        Else
            Extract_Single_CBF_Header = Val_Defaut
        End If
        Extract_Single_CBF_Header = Extract_Single_CBF_Header
    End Function
End Class
