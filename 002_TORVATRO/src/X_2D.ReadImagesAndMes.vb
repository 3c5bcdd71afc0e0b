' Loads detector images stored as TIFF and the pattern-list (MES) file into the shared state of
' X_2D: the detector description le_Detecteur, the current pattern Le_Cliche_Courant and the X-ray
' settings on Lo_X_2D. Read_Premier_Cliche must run first, because it sets the detector pixel
' counts. Read_Cliche returns at once while those counts are zero, and it rejects any later image
' whose size differs from them. Read_Cliche also reads a ".metadata" text file beside each TIFF to
' get the real exposure, then normalises the intensities by that exposure. Read_Mes looks only at
' the first line of the MES file to choose between the new and old parsers.
Option Explicit On
Imports System
Imports System.IO
Imports Accord.Video
Imports Accord.Video.FFMPEG
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports System.Threading.Thread
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.StartPanel
Imports System.Drawing.Imaging

Partial Public Class X_2D

    '====== La liste des clichés =====================================

    '====== Les intensités associées au cliché courant ou sélectionné ====================

    Function Read_Premier_Cliche(Nom_Fichier As String, MES_Existe As Boolean) As Boolean
        ' Opens the TIFF in binary mode and parses it with Read_LSB. It returns False after
        ' showing a dialog when the file is missing or cannot be opened, and returns False
        ' silently when parsing fails. On success it copies the image into Le_Cliche_Courant and
        ' sets the detector sizes.
        Dim FileNumero As Integer, Le_Fichier_CCD As X_2D_Fichier_TIFF, Mess As String = ""
        ' FreeFile gives an unused handle for the legacy VB file functions; once FileOpen
        ' succeeds, every exit path below closes it.
        FileNumero = FreeFile()
        Le_Fichier_CCD = New X_2D_Fichier_TIFF
        Try
            Read_Premier_Cliche = True
            If IO.File.Exists(Nom_Fichier) Then
                FileOpen(FileNumero, Nom_Fichier, OpenMode.Binary, OpenAccess.Read)

            Else
                Dim Resultat As Windows.Forms.DialogResult = (New MessageBox("File not found: " & Nom_Fichier, False, False, "echec")).ShowDialog()
                Read_Premier_Cliche = False
                Read_Premier_Cliche = Read_Premier_Cliche
                Exit Function
            End If
        Catch ex As Exception
            Mess = "Error when opening the file named: " & Nom_Fichier
            Mess = Mess & vbCrLf & ex.Message
            Dim Resultat As Windows.Forms.DialogResult = (New MessageBox(Mess, False, False, "echec")).ShowDialog()
            Read_Premier_Cliche = False
            Read_Premier_Cliche = Read_Premier_Cliche
            Exit Function
        End Try

        ' Read_LSB reads the header and the pixel array from the open handle; the file is closed
        ' before returning False so the handle is not left open.
        If Not Le_Fichier_CCD.Read_LSB(FileNumero) Then
            FileClose(FileNumero)
            Read_Premier_Cliche = False
            Read_Premier_Cliche = Read_Premier_Cliche
            Exit Function
        End If
        FileClose(FileNumero)

        ' With an MES file, only the sizes and bit depth come from the image, and the calibrated
        ' centre flows from le_Detecteur into the file object. Without one, the whole calibration
        ' (pixel size, distance, rotations, centre) and the goniometer angles are taken from the
        ' TIFF header.
        If MES_Existe Then

            le_Detecteur.NbpixX_CCD = Le_Fichier_CCD.NbpixX_CCD
            le_Detecteur.NbpixY_CCD = Le_Fichier_CCD.NbpixY_CCD
            le_Detecteur.Nb_Bit_Pixel = Le_Fichier_CCD.Nb_Bit_Pixel
            le_Detecteur.NbpixX_bin = le_Detecteur.NbpixX_CCD
            le_Detecteur.NbpixY_bin = le_Detecteur.NbpixY_CCD
            Le_Fichier_CCD.X_centre_bin = le_Detecteur.X_centre_mm_bin
            Le_Fichier_CCD.Y_centre_bin = le_Detecteur.Y_centre_mm_bin
            Le_Cliche_Courant.Nb_Pixel_X = Le_Fichier_CCD.NbpixX_CCD
            Le_Cliche_Courant.Nb_Pixel_Y = Le_Fichier_CCD.NbpixY_CCD
            Le_Cliche_Courant.Nb_Pixel_X_bin = Le_Cliche_Courant.Nb_Pixel_X
            Le_Cliche_Courant.Nb_Pixel_Y_bin = Le_Cliche_Courant.Nb_Pixel_Y
            ' Clone gives the current pattern its own array, separate from the temporary file
            ' object's.
            Le_Cliche_Courant.Intensite_CCD = Le_Fichier_CCD.Intensite_CCD.Clone()

            Xray_GV = Le_Fichier_CCD.Xray_GV
            Xray_GC = Le_Fichier_CCD.Xray_GC

        Else
            le_Detecteur.Temperature_CCD = Le_Fichier_CCD.Temperature_CCD
            le_Detecteur.rot1_deg = Le_Fichier_CCD.Alpha_CCD
            le_Detecteur.rot2_deg = Le_Fichier_CCD.Beta_CCD
            le_Detecteur.rot3_deg = Le_Fichier_CCD.Gamma_CCD
            le_Detecteur.pixel_size_X_mm = Le_Fichier_CCD.X_Pixel_Size_CCD
            le_Detecteur.pixel_size_Y_mm = Le_Fichier_CCD.Y_Pixel_Size_CCD

            le_Detecteur.Pixel_Size_X_mm_bin = Le_Fichier_CCD.X_Pixel_Size_CCD
            le_Detecteur.Pixel_Size_Y_mm_bin = Le_Fichier_CCD.Y_Pixel_Size_CCD

            le_Detecteur.Sample_Distance_mm = Le_Fichier_CCD.Distance_mm
            ' Distance in pixels is millimetres divided by the X pixel size, e.g. 100 mm / 0.1 mm
            ' = 1000 px. The binned and unbinned values are equal here because the binned pixel
            ' counts were just set to the raw counts.
            le_Detecteur.Sample_Distance_px_bin = (le_Detecteur.Sample_Distance_mm / le_Detecteur.pixel_size_X_mm)
            le_Detecteur.Sample_Distance_px = (le_Detecteur.Sample_Distance_mm / le_Detecteur.pixel_size_X_mm)

            le_Detecteur.NbpixX_CCD = Le_Fichier_CCD.NbpixX_CCD
            le_Detecteur.NbpixY_CCD = Le_Fichier_CCD.NbpixY_CCD
            le_Detecteur.Nb_Bit_Pixel = Le_Fichier_CCD.Nb_Bit_Pixel
            le_Detecteur.NbpixX_bin = le_Detecteur.NbpixX_CCD
            le_Detecteur.NbpixY_bin = le_Detecteur.NbpixY_CCD

            le_Detecteur.X_centre_mm_bin = Le_Fichier_CCD.X_centre_CCD
            le_Detecteur.Y_centre_mm_bin = Le_Fichier_CCD.Y_centre_CCD
            le_Detecteur.X_centre_CCD = Le_Fichier_CCD.X_centre_CCD
            le_Detecteur.Y_centre_CCD = Le_Fichier_CCD.Y_centre_CCD

            Le_Cliche_Courant.Nb_Pixel_X = Le_Fichier_CCD.NbpixX_CCD
            Le_Cliche_Courant.Nb_Pixel_Y = Le_Fichier_CCD.NbpixY_CCD
            Le_Cliche_Courant.Nb_Pixel_X_bin = Le_Cliche_Courant.Nb_Pixel_X
            Le_Cliche_Courant.Nb_Pixel_Y_bin = Le_Cliche_Courant.Nb_Pixel_Y
            Le_Cliche_Courant.Intensite_CCD = Le_Fichier_CCD.Intensite_CCD.Clone()

            Le_Cliche_Courant.Gonio_Theta = Le_Fichier_CCD.Theta_CCD
            Le_Cliche_Courant.Gonio_Deux_Theta = Le_Fichier_CCD.Omega_CCD
            Le_Cliche_Courant.Gonio_Khi = Le_Fichier_CCD.Xkhi_CCD
            Le_Cliche_Courant.Gonio_Phi = Le_Fichier_CCD.Phi_CCD
            Le_Cliche_Courant.Gonio_X_drive = Le_Fichier_CCD.X_Drive
            Le_Cliche_Courant.Gonio_Y_drive = Le_Fichier_CCD.Y_Drive
            Le_Cliche_Courant.Gonio_Z_drive = Le_Fichier_CCD.Z_Drive

            Lo_X_2D.Xray_GV = Le_Fichier_CCD.Xray_GV
            Lo_X_2D.Xray_GC = Le_Fichier_CCD.Xray_GC
        End If
        Read_Premier_Cliche = Read_Premier_Cliche
    End Function

    ''' <summary>
    ''' Loads pattern Num_Cliche into Le_Cliche_Courant and refreshes the detector state from its
    ''' TIFF header. It needs nonzero detector sizes and a non-null Les_Cliches, so
    ''' Read_Premier_Cliche must have run first. Every error path returns without changing the
    ''' current pattern.
    ''' </summary>
    Sub Read_Cliche(Num_Cliche As Integer, Nom_Fichier As String, MES_Existe As Boolean)

        ' Provisional count; it is recomputed from the actual image once the header has been read.
        Dim nbpix As Integer = le_Detecteur.NbpixX_CCD * le_Detecteur.NbpixY_CCD
        Dim Seuil_Autorise_Expo As Boolean
        Dim data As String  'ligne lue
        Dim nbmesData As Integer
        Dim expo As Single
        Dim Nombre_d_expo As Single
        Dim timeStamp As Double

        If (le_Detecteur.NbpixX_CCD = 0 Or le_Detecteur.NbpixY_CCD = 0 Or Les_Cliches Is Nothing) Then Exit Sub

        If Num_Cliche > NB_Cliches Then
            Dim Resultat As Windows.Forms.DialogResult = (New MessageBox(
                "Error when reading the *.TIF file: attempt to read a pattern beyong the end of the list.",
                False, False, "echec")).ShowDialog()
            Exit Sub
        End If

        ' The match ignores case, so a name containing ".TIF" or ".tif" is accepted; any other
        ' name falls through to the format error below.
        If InStr(Nom_Fichier, ".tif", CompareMethod.Text) > 0 Then

            ' The extension test above is a substring test, so ".tif" may appear anywhere in the
            ' name, not only at the end.
            Dim Le_Fichier_Detect As New X_2D_Fichier_TIFF
            Dim FileNumero As Integer = FreeFile()

            Try
                FileOpen(FileNumero, Nom_Fichier, OpenMode.Binary, OpenAccess.Read)
            Catch ex As Exception
                Dim Resultat As Windows.Forms.DialogResult = (New MessageBox("Error when opening the *.TIF file: " & Nom_Fichier, False, False, "echec")).ShowDialog()
                FileClose(FileNumero)
                Exit Sub
            End Try
            If Not Le_Fichier_Detect.Read_LSB(FileNumero) Then
                FileClose(FileNumero)
                Exit Sub
            End If
            FileClose(FileNumero)

            ' lecture du fichier metadata
            Seuil_Autorise_Expo = False
            ' The sidecar is the image name plus ".metadata". Up to 100 lines are scanned. Each
            ' line is split on space, comma, "=" and tab, and the second token is the value:
            ' "exposureTime=0.5" gives 0.5. If any step throws (missing file, unparsable number),
            ' Seuil_Autorise_Expo stays False and the exposure falls back to the MES list.
            Try
                FileOpen(FileNumero, Nom_Fichier & ".metadata", OpenMode.Input, OpenAccess.Read)

                While Not EOF(FileNumero) And nbmesData < 100
                    data = LineInput(FileNumero)
                    nbmesData += 1

                    If InStr(data, "exposureTime=") > 0 Then
                        expo = CSng((data.Split(New Char() {" "c, ","c, "="c, vbTab},
                                               StringSplitOptions.RemoveEmptyEntries))(1))
                    End If

                    If InStr(data, "summedExposures=") > 0 Then
                        Nombre_d_expo = CSng((data.Split(New Char() {" "c, ","c, "="c, vbTab},
                                               StringSplitOptions.RemoveEmptyEntries))(1))
                    End If

                    If InStr(data, "timeStamp=") > 0 Then
                        timeStamp = CDbl((data.Split(New Char() {" "c, ","c, "="c, vbTab},
                                               StringSplitOptions.RemoveEmptyEntries))(1))
                    End If

                End While
                ' Total exposure is the per-frame time multiplied by the number of summed frames,
                ' e.g. 0.5 × 4 = 2.0. If summedExposures is absent, the product is 0, and the
                ' intensities below are then copied without normalisation.
                Le_Fichier_Detect.Temps_Expo_CCD = expo * Nombre_d_expo

                FileClose(FileNumero)
                Seuil_Autorise_Expo = True
            Catch ex As Exception
                FileClose(FileNumero)
            End Try

            nbpix = Le_Fichier_Detect.NbpixX_CCD * Le_Fichier_Detect.NbpixY_CCD

            ' Every pattern in a series must match the first image's dimensions; otherwise it is
            ' refused before any state changes.
            If Le_Fichier_Detect.NbpixX_CCD <> le_Detecteur.NbpixX_CCD Or Le_Fichier_Detect.NbpixY_CCD <> le_Detecteur.NbpixY_CCD Then
                Dim Resultat As Windows.Forms.DialogResult = (New MessageBox("The size of the actual image differs from the first one.", False, False, "echec")).ShowDialog()
                Exit Sub
            End If

            With Le_Cliche_Courant
                ReDim .Intensite_CCD(0 To nbpix - 1)
                .Intensite_CCD = Le_Fichier_Detect.Intensite_CCD.Clone()
                .Detect_BgPedestral = Le_Fichier_Detect.BgPedestral_CCD
                ' With an MES file, angles, frame time and file name come from the list entry. The
                ' exposure comes from the metadata when it was read, else from the list. Without
                ' an MES file, angles and exposure come from the TIFF header and the time stamp is
                ' always 0.
                If MES_Existe Then
                    .Gonio_Theta = Les_Cliches(Num_Cliche).Gonio_Theta
                    .Gonio_Deux_Theta = Les_Cliches(Num_Cliche).Gonio_Deux_Theta
                    .Gonio_Khi = Les_Cliches(Num_Cliche).Gonio_Khi
                    .Gonio_Phi = Les_Cliches(Num_Cliche).Gonio_Phi
                    .time = Les_Cliches(Num_Cliche).time
                    If Seuil_Autorise_Expo Then
                        .Temps_Expo = Le_Fichier_Detect.Temps_Expo_CCD
                        .time_Stamp = timeStamp
                    Else
                        .Temps_Expo = Les_Cliches(Num_Cliche).Temps_Expo
                        .time_Stamp = 0
                    End If
                    .Image_description = Le_Fichier_Detect.Tag_Text
                    .Nom_Fichier = Les_Cliches(Num_Cliche).Nom_Fichier
                    .Nom_Fichier_Nb_Car = Les_Cliches(Num_Cliche).Nom_Fichier_Nb_Car
                    .Nb_Pixel_X = Le_Fichier_Detect.NbpixX_CCD
                    .Nb_Pixel_Y = Le_Fichier_Detect.NbpixY_CCD
                Else
                    .Gonio_Theta = Le_Fichier_Detect.Theta_CCD
                    .Gonio_Deux_Theta = Le_Fichier_Detect.Omega_CCD
                    .Gonio_Khi = Le_Fichier_Detect.Xkhi_CCD
                    .Gonio_Phi = Le_Fichier_Detect.Phi_CCD
                    .time = Le_Fichier_Detect.FrameTime_CCD
                    .Temps_Expo = Le_Fichier_Detect.Temps_Expo_CCD
                    .time_Stamp = 0
                    .Image_description = Le_Fichier_Detect.Tag_Text
                    .Nom_Fichier = Les_Cliches(Num_Cliche).Nom_Fichier
                    .Nom_Fichier_Nb_Car = Les_Cliches(Num_Cliche).Nom_Fichier_Nb_Car
                    .Nb_Pixel_X = Le_Fichier_Detect.NbpixX_CCD
                    .Nb_Pixel_Y = Le_Fichier_Detect.NbpixY_CCD
                End If

                ' The array is sized to the new image before the loop writes into it. In the
                ' zero-exposure case Clone replaces it anyway.
                ReDim .Intensite_CCD(0 To nbpix - 1)
                ' Intensities become counts per unit exposure, e.g. 1000 counts at 2.0 gives 500.
                ' A zero exposure keeps the raw counts, so there is no division by zero.
                If .Temps_Expo = 0 Then
                    .Intensite_CCD = Le_Fichier_Detect.Intensite_CCD.Clone()
                Else
                    For i = 0 To Le_Fichier_Detect.Intensite_CCD.Length - 1
                        .Intensite_CCD(i) = Le_Fichier_Detect.Intensite_CCD(i) / .Temps_Expo
                    Next
                End If


                .Detect_BgPedestral = Le_Fichier_Detect.BgPedestral_CCD

            End With

            ' The detector description is refreshed from every pattern, not just the first. The
            ' wavelength is taken from the image only when no MES file supplies it.
            With le_Detecteur
                .Temperature_CCD = Le_Fichier_Detect.Temperature_CCD

                .binning_X_CCD = Le_Fichier_Detect.binning_CCD_X
                .binning_Y_CCD = Le_Fichier_Detect.binning_CCD_Y

                .Flip_LR_CCD = Le_Fichier_Detect.Flip_LR_CCD
                .Flip_UD_CCD = Le_Fichier_Detect.Flip_UD_CCD
                .Rotate_CCD = Le_Fichier_Detect.Rotate_CCD

                .NbpixX_CCD = Le_Fichier_Detect.NbpixX_CCD
                .NbpixY_CCD = Le_Fichier_Detect.NbpixY_CCD

                Lo_X_2D.le_Detecteur.Nb_Bit_Pixel = Le_Fichier_Detect.Nb_Bit_Pixel

                Lo_X_2D.Xray_GV = Le_Fichier_Detect.Xray_GV
                Lo_X_2D.Xray_GC = Le_Fichier_Detect.Xray_GC
                If Not MES_Existe Then Lo_X_2D.Lambda = Le_Fichier_Detect.Lambda_CCD

            End With

        Else
            Dim Resultat As Windows.Forms.DialogResult = (New MessageBox("Attempt to read a file having an other format than TIFF.", False, False, "echec")).ShowDialog()
        End If

    End Sub


    ''' <summary>
    ''' Reads just the first line to detect the format: "#mesName" anywhere on it selects
    ''' Read_MES_New, otherwise Read_MES_Old. Both are given the path, not the handle.
    ''' </summary>
    Sub Read_Mes(DataFile_Mes As String)
        Dim FileNumero As Integer, Ligne_lue As String
        FileNumero = FreeFile()

        Try
            FileOpen(FileNumero, DataFile_Mes, OpenMode.Input, OpenAccess.Read)
        Catch ex As Exception
            Dim Resultat As Windows.Forms.DialogResult = (New MessageBox(ex.ToString & vbCr & "Unable to open the *.MES file: " & DataFile_Mes, False, False, "echec")).ShowDialog()
            Exit Sub
        End Try

        ' Finally closes the handle even when LineInput throws, for example on an empty file; that
        ' exception then leaves this method.
        Try
            Ligne_lue = LineInput(FileNumero)
        Finally
            FileClose(FileNumero)
        End Try

        If InStr(Ligne_lue, "#mesName") > 0 Then
            Read_MES_New(DataFile_Mes)
        Else
            Read_MES_Old(DataFile_Mes)
        End If

        FileClose(FileNumero)

    End Sub

End Class
