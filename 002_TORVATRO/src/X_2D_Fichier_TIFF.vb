''' <summary>
''' Loads and saves 2D detector images as uncompressed single-strip TIFF files through VB file
''' numbers, keeping size, pixel depth, instrument metadata and intensities in public fields.
''' Read_LSB is the entry point for reading. It checks the byte-order header and hands big-endian
''' files to Read_MSB, then walks the tag directory and reads text blocks from their offsets. It
''' parses instrument values out of the Artist text (or the description in Read_MSB) with the
''' Extract_*_Tag helpers, validates the dimensions and fills Intensite_CCD. Write builds
''' description and artist strings from the same fields through the Construit_Image_* functions so
''' the readers can parse a saved file back, while Write_2 writes a shorter header with no text
''' tags.
''' </summary>
Public Class X_2D_Fichier_TIFF
    ''' <summary>
    ''' Set by Read_LSB from the header: 1 for little-endian files, 0 for big-endian files, which
    ''' are then parsed by Read_MSB.
    ''' </summary>
    Public MSB_LSB As Integer
    Public Nb_Pixel_X As Integer
    Public Nb_pixel_Y As Integer
    Public binning As Integer
    Public d_binning As Integer
    Public binning_CCD_X As Integer, binning_CCD_Y As Integer
    Public NbpixX_CCD As Integer, NbpixY_CCD As Integer
    Public NbpixX_bin As Integer, NbpixY_bin As Integer ' nombre de pixel apres binning
    Public nbpixX As Integer, nbpixY As Integer
    ''' <summary>
    ''' Bits per sample from tag 258. It selects the pixel decoding branch in the readers (8, 16,
    ''' 32, and 326 in Read_LSB) and the encoding branch and strip byte count in Write and Write_2.
    ''' </summary>
    Public Nb_Bit_Pixel As Integer
    ''' <summary>
    ''' Fields ending in _CCD keep values as parsed from the header text, with angles in degrees.
    ''' The paired working fields (XKhi, Theta, Phi, omega) take a default when the text value is
    ''' out of range and are converted to radians by the readers.
    ''' </summary>
    Public Xkhi_CCD As Single, XKhi As Single
    Public Theta_CCD As Single, Theta As Single
    Public Phi_CCD As Single, Phi As Single
    Public Omega_CCD As Single, omega As Single
    Public Lambda_CCD As Single, lambda As Single
    Public X_Drive As Single, Y_Drive As Single, Z_Drive As Single, Shutter_CCD As Single
    Public OS_thth_CCD As Single, OS_th_CCD As Single, OS_phi_CCD As Single, OS_chi_CCD As Single, OS_X_CCD As Single, OS_Y_CCD As Single, OS_Z_CCD As Single
    Public Xray_GV As Integer, Xray_GC As Integer, Xray_Anode As String, Xray_Filtre As String
    Public Alpha_CCD As Single, Beta_CCD As Single, Gamma_CCD As Single
    ''' <summary>
    ''' Pixel_Size_X/Y are the working sizes, scaled by the binning factor in the readers.
    ''' X_/Y_Pixel_Size_CCD keep the raw pixSizeX/pixSizeY values, which Write puts back into the
    ''' header text.
    ''' </summary>
    Public X_Pixel_Size_CCD As Single, Pixel_Size_X As Single
    Public Y_Pixel_Size_CCD As Single, Pixel_Size_Y As Single
    Public Distance_CCD As Single, Distance_mm As Single, Distance_pix As Single
    Public Temperature_CCD As Single
    Public Temps_Expo_CCD As Single
    ''' <summary>
    ''' X_centre is the working beam centre, divided by the binning in Read_MSB. X_centre_CCD keeps
    ''' the Xcen value, possibly rescaled by the pixel size in Read_LSB, and is the value Write
    ''' stores.
    ''' </summary>
    Public X_centre_CCD As Single, X_centre As Single, X_centre_bin As Single
    Public Y_centre_CCD As Single, Y_centre As Single, Y_centre_bin As Single
    ''' <summary>
    ''' One Single per pixel in file order, sized NbpixX_CCD * NbpixY_CCD by the readers; Write
    ''' serialises it for 16- and 32-bit output.
    ''' </summary>
    Public Intensite_CCD() As Single
    ''' <summary>
    ''' Raw pixel bytes that Write_2 copies to the file unchanged for 8- and 16-bit images; the
    ''' caller fills it before the call.
    ''' </summary>
    Public Intensite_bytes() As Byte
    ''' <summary>
    ''' Largest and smallest intensity, computed from Intensite_CCD at the end of a successful read.
    ''' </summary>
    Public lemax As Single
    Public lemin As Single

    Public Calibration_File_CCD As String
    Public Optics_CCD As String
    Public date_CCD As String

    Public AcquisitionMode_CCD As String
    Public AutoAdjust_CCD As Integer
    Public Background_CCD As Integer
    Public BgAverage_CCD As Integer
    Public BgPedestral_CCD As Integer
    Public BrightPixel_CCD As Integer
    Public Clip_CCD As Integer
    Public ClockSpeedMode_CCD As Single
    Public Exposure_CCD As Integer
    Public Exposure_Units_CCD As String
    Public FlatField_CCD As Integer
    Public Flip_LR_CCD As Integer
    Public Flip_UD_CCD As Integer
    Public FrameNumber_CCD As Integer
    Public FrameTime_CCD As Integer
    Public RecordNumber_CCD As Integer
    Public RecordPath_CCD As String

    ''' <summary>
    ''' Each text tag keeps three fields: the decoded text, its byte count (the entry's count field)
    ''' and its zero-based offset in the file (the entry's value field). The reader loop fills count
    ''' and offset, and the text is read after the loop; Write computes all three before writing.
    ''' </summary>
    Public Description_Image As String
    Public Description_Image_NbCar As Integer
    Public Description_Image_Offset As Integer
    Public Nom_Logiciel As String
    Public Nom_Logiciel_NbCar As Integer
    Public Nom_Logiciel_Offset As Integer
    Public Nom_Scanner As String
    Public Nom_Scanner_NbCar As Integer
    Public Nom_Scanner_Offset As Integer
    Public Nom_Fab_Scanner As String
    Public Nom_Fab_Scanner_NbCar As Integer
    Public Nom_Fab_Scanner_Offset As Integer
    Public Nom_Artiste As String
    Public Nom_Artiste_NbCar As Integer
    Public Nom_Artiste_Offset As Integer
    Public Nom_Copyright As String
    Public Nom_Copyright_NbCar As Integer
    Public Nom_Copyright_Offset As Integer
    Public Nom_XMP As String
    Public Nom_XMP_NbCar As Integer
    Public Nom_XMP_offset As Integer
    Public OXFORD_Calibration As String
    Public OXFORD_Calibration_NbCar As Integer
    Public OXFORD_Calibration_offset As Integer
    Public Rotate_CCD As Integer

    ''' <summary>
    ''' Human-readable report built during a read: one line per recognised tag, then the text
    ''' blocks, then each comma- or tab-separated piece of the description.
    ''' </summary>
    Public Tag_Text As String
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Returns True when header, tags and pixels were read. It returns False after a bad header, a
    ''' refused unknown tag or any exception, each case having shown a message box.
    ''' </summary>
    Function Read_LSB(ByVal N_file As Integer) As Boolean
        Dim x As Integer
        Dim val_int(1) As Integer   ' 2 elements

        ' ecriture
        Dim profilB(5000) As Byte
        Dim salut As Byte

        Dim Intensite_int() As Integer
        Dim Intensite_short() As Short
        Dim Intensite_octets() As Byte
        ' Zero-based start of pixel data taken from tag 273; every FileGet of pixels uses Offset +
        ' 1.
        Dim Offset As Integer


        Dim nb_elt2 As Integer
        Dim val1 As Short, val2 As Short, val3 As Short
        Dim val4 As Integer



        Dim i As Integer
        Dim y, z As Integer
        Dim chaine As String
        Dim chaine2 As String
        Dim z_short As Short
        Dim tag_short As Short

        Dim member As Integer

        Dim ttt As DialogResult

        Try
            Read_LSB = True

            ' Reads four bytes from the current position, so N_file must be freshly opened.
            ' Little-endian header bytes 49 49 2A 00 read as an Integer give &H2A4949, while
            ' big-endian bytes 4D 4D 00 2A give &H2A004D4D.
            FileGet(N_file, x)

            If x = &H2A4949 Then
                MSB_LSB = 1    ' LSB first
            ElseIf x = &H2A004D4D Then
                MSB_LSB = 0     ' MSB first
                ' Big-endian files are parsed entirely by Read_MSB, and its result is returned
                ' unchanged.
                Read_LSB = Read_MSB(N_file)
                Read_LSB = Read_LSB
                Exit Function
            Else
                ' Neither byte-order mark matched, so the user is told and the read stops with
                ' False; the dialog answer does not change the outcome.
                ttt = New MessageBox("The *.TIF file is corrupted.", False, False, "echec").ShowDialog()
                If ttt = DialogResult.Yes Then

                ElseIf ttt = DialogResult.No Then

                End If
                Read_LSB = False
                Read_LSB = Read_LSB
                Exit Function

            End If
        Catch ex As Exception
            ' Any exception while reading the first four bytes ends the read with False after a
            ' message.
            ttt = New MessageBox("Error during reading tif file.", False, False, "info").ShowDialog()
            If ttt = DialogResult.Yes Then

            ElseIf ttt = DialogResult.No Then

            End If
            Read_LSB = False
            Read_LSB = Read_LSB
            Exit Function
        End Try
        Try
            ' adresse offset 
            FileGet(N_file, x, 5)   ' offset
            ' ATTENTION defaut !!!!
            If x < 8 Then
                ' An IFD offset below 8 would overlap the header. The message is shown and Offset
                ' is preset to 9, so pixel data still has a start position if no tag 273 is met,
                ' but the directory is still read at the offset found.
                ttt = New MessageBox("The header of the *.tiff file is smaler than expected, continue with default settings.", False, False, "info").ShowDialog()
                Offset = 9
                val3 = 0
            End If

            ' number of member
            FileGet(N_file, val3, x + 1)

            ' val3 is the entry count stored at the IFD start (position x + 1), and the loop runs
            ' once per entry.
            Tag_Text = "# Tags : " & val3.ToString & vbCrLf
            For i = 1 To val3



                ' Each IFD entry is 12 bytes after the two-byte count: tag (2), type (2), count
                ' (4) and value or offset (4). With the IFD at byte 8, entry 1 has its tag at
                ' position 11, type at 13, count at 15 and value at 19. The +1 turns zero-based
                ' TIFF offsets into FileGet's one-based positions.
                FileGet(N_file, tag_short, x + 3 + (i - 1) * 12)
                FileGet(N_file, z_short, x + 5 + (i - 1) * 12)
                FileGet(N_file, nb_elt2, x + 7 + (i - 1) * 12)
                ' Tag numbers are unsigned 16-bit values read into a Short, so values above 32767
                ' come back negative; 33432 reads as -32104, and adding 65536 restores it.
                If tag_short < 0 Then
                    y = tag_short + 65536
                Else
                    y = tag_short
                End If
                Select Case y

                    Case 256 ' widtht of the image in pixels
                        ' short...
                        Select Case z_short
                            ' Type 3 is an unsigned SHORT in the first two bytes of the value
                            ' field, and type 4 is a LONG filling all four. A SHORT width of 40000
                            ' reads as -25536 and is corrected to 40000.
                            Case 3
                                FileGet(N_file, val1, x + 11 + (i - 1) * 12)
                                If val1 < 0 Then
                                    val4 = val1 + 65536
                                Else
                                    val4 = val1
                                End If
                            Case 4
                                FileGet(N_file, val4, x + 11 + (i - 1) * 12)
                        End Select
                        NbpixX_CCD = val4

                        Tag_Text = Tag_Text & "# Pixels X: " & NbpixX_CCD.ToString & vbCrLf
                    Case 257 'length (=height) of the image in pixels
                        Select Case z_short
                            Case 3
                                FileGet(N_file, val1, x + 11 + (i - 1) * 12)
                                If val1 < 0 Then
                                    val4 = val1 + 65536
                                Else
                                    val4 = val1
                                End If
                            Case 4
                                FileGet(N_file, val4, x + 11 + (i - 1) * 12)
                        End Select
                        NbpixY_CCD = val4
                        Tag_Text = Tag_Text & "# Pixels Y: " & NbpixY_CCD.ToString & vbCrLf
                    ' Only the first two bytes of the value field are read, holding one sample's
                    ' bit count. The pixel-reading switch matches this value, including the 326
                    ' case.
                    Case 258 ' number of bits per component
                        FileGet(N_file, val1, x + 11 + (i - 1) * 12)
                        Nb_Bit_Pixel = val1
                        Tag_Text = Tag_Text & "# bits/pixel: " & Nb_Bit_Pixel.ToString & vbCrLf
                    Case 259 ' compression scheme
                        FileGet(N_file, val1, x + 11 + (i - 1) * 12)
                        Tag_Text = Tag_Text & "# data compression: " & val1.ToString & vbCrLf
                    Case 262 ' pixel composition
                        FileGet(N_file, val1, x + 11 + (i - 1) * 12)
                        Tag_Text = Tag_Text & "# Photometric Interpretationn: " & val1.ToString & vbCrLf

                    Case 266 ' = 1: normal =2 inverted 
                        FileGet(N_file, val1, x + 11 + (i - 1) * 12)
                        Tag_Text = Tag_Text & "# Byte Fill Order: " & val1.ToString & vbCrLf
                        ' A fill order of 2 is only reported; the pixel reading below does not
                        ' depend on it.
                        If val1 = 2 Then
                            MsgBox("Fill order is equal to 2")
                        End If

                    Case 269 ' Document name

                    Case 270 ' descriptive name of the image

                        ' For text tags the count field is the number of bytes and the value field
                        ' their offset. The text itself is read after the loop, once all offsets
                        ' are known.
                        Description_Image_NbCar = nb_elt2
                        FileGet(N_file, val4, x + 11 + (i - 1) * 12)
                        Description_Image_Offset = val4

                    Case 271 ' name of the product used to create the image = scanner 
                        Nom_Fab_Scanner_NbCar = nb_elt2
                        FileGet(N_file, val4, x + 11 + (i - 1) * 12)
                        Nom_Fab_Scanner_Offset = val4

                    Case 272 ' name of the scanner
                        Nom_Scanner_NbCar = nb_elt2
                        FileGet(N_file, val4, x + 11 + (i - 1) * 12)
                        Nom_Scanner_Offset = val4

                    Case 273 ' offset to the data  
                        ' The strip offset is taken as the single start of all pixel data, which
                        ' is read as one contiguous block from here.
                        FileGet(N_file, val4, x + 11 + (i - 1) * 12)
                        Offset = val4

                    Case 274 ' orientation of the original picture --> incorrect in TORVATRO file. 
                    Case 277 ' number of component

                    ' Rows per strip and the strip byte count are read into val4 but not kept; the
                    ' pixel data is taken as one block at Offset.
                    Case 278 ' number of rows in the image
                        Select Case z_short
                            Case 3
                                FileGet(N_file, val1, x + 11 + (i - 1) * 12)
                                If val1 < 0 Then
                                    val4 = val1 + 65536
                                Else
                                    val4 = val1
                                End If
                            Case 4
                                FileGet(N_file, val4, x + 11 + (i - 1) * 12)
                        End Select
                    Case 279 ' size of the image in byte
                        Select Case z_short
                            Case 3
                                FileGet(N_file, val1, x + 11 + (i - 1) * 12)
                                If val1 < 0 Then
                                    val4 = val1 + 65536
                                Else
                                    val4 = val1
                                End If
                            Case 4
                                FileGet(N_file, val4, x + 11 + (i - 1) * 12)
                        End Select

                    Case 305 ' software
                        Nom_Logiciel_NbCar = nb_elt2
                        FileGet(N_file, val4, x + 11 + (i - 1) * 12)
                        Nom_Logiciel_Offset = val4

                    Case 306 ' date time

                    Case 315 ' artist
                        Nom_Artiste_NbCar = nb_elt2
                        FileGet(N_file, val4, x + 11 + (i - 1) * 12)
                        Nom_Artiste_Offset = val4

                    Case 282 ' x resolution
                        val_int(0) = nb_elt2
                        FileGet(N_file, val_int(1), x + 11 + (i - 1) * 12)
                        Tag_Text = Tag_Text & "# X resolution: " & val_int(0).ToString & "/" & val_int(1).ToString & vbCrLf
                    Case 283 ' y resolution
                        val_int(0) = nb_elt2
                        FileGet(N_file, val_int(1), x + 11 + (i - 1) * 12)
                        Tag_Text = Tag_Text & "# Y resolution: " & val_int(0).ToString & "/" & val_int(1).ToString & vbCrLf
                    Case 284 ' planar configuration = 1  ou 2
                        FileGet(N_file, val1, x + 11 + (i - 1) * 12)
                        Tag_Text = Tag_Text & "# Planar configuration  = 1 or 2: " & val1.ToString & vbCrLf
                    Case 296 '  resolution unit: = 1 (none), = 2 (inch), =3 (cm)
                        FileGet(N_file, val1, x + 11 + (i - 1) * 12)
                        Tag_Text = Tag_Text & "# Resolution Unit  = 1 (none), = 2 (inch), = 3 (cm): " & val1.ToString & vbCrLf

                    Case 320 '  colormap
                    ' val2 keeps the TIFF SampleFormat value (1 unsigned, 2 signed, 3 float, 4
                    ' double). It is consulted only in the 32-bit branch when the software name is
                    ' not TORVATRO, and it stays 0 when the tag is absent.
                    Case 339 '  sample format

                        FileGet(N_file, val1, x + 11 + (i - 1) * 12)
                        val2 = val1

                    Case 700 ' XML 

                        Nom_XMP_NbCar = nb_elt2
                        FileGet(N_file, val4, x + 11 + (i - 1) * 12)
                        Nom_XMP_offset = val4
                    ' These tags are accepted silently so they do not trigger the unknown-tag
                    ' prompt.
                    Case 34665

                    Case 33560
                        FileGet(N_file, val4, x + 11 + (i - 1) * 12)
                    Case 36864 To 36880
                    Case 37120
                    Case 50838
                    Case 50839 ' RobotMetadataName

                    Case 51122 ' according OXFORD
                        OXFORD_Calibration_NbCar = nb_elt2
                        FileGet(N_file, val4, x + 11 + (i - 1) * 12)
                        OXFORD_Calibration_offset = val4

                    Case 65006 To 65027 ' special tag from Gatan (?)

                    Case 33432 'IPTC u-copyright

                        Nom_Copyright_NbCar = nb_elt2
                        FileGet(N_file, val4, x + 11 + (i - 1) * 12)
                        Nom_Copyright_Offset = val4

                    Case 254
                        FileGet(N_file, val4, x + 11 + (i - 1) * 12)

                        ' inconnu
                    Case Else
                        ' Any tag not listed asks the user. Yes carries on with the next entry; No
                        ' returns False at once, before the FileClose at the end of the method is
                        ' reached.
                        ttt = New MessageBox("Unidentified Tag in the *.tiff file : " & y.ToString & vbCrLf & "Try to continue?", False, False, "info").ShowDialog()
                        If ttt = DialogResult.Yes Then
                            FileGet(N_file, val4, x + 11 + (i - 1) * 12)    ' car poursuite possible
                        ElseIf ttt = DialogResult.No Then
                            Read_LSB = False
                            Read_LSB = Read_LSB
                            Exit Function

                        End If

                End Select

            Next

            ' init TORVATRO stuffs

            binning_CCD_X = 1 : binning_CCD_Y = 1 : Xkhi_CCD = 0 : Phi_CCD = 0
            ' Defaults used when the metadata text has no Binning entry. The centre defaults to
            ' the middle of the sensor in pixel-size units, e.g. 2048 pixels × 0.15 / 2 = 153.6.
            Theta_CCD = 20 : Omega_CCD = 40 : Distance_CCD = 208 : Distance_mm = 208 : Lambda_CCD = 0.178
            Pixel_Size_X = 0.15 : Pixel_Size_Y = 0.15 : X_Pixel_Size_CCD = 0.15 : Y_Pixel_Size_CCD = 0.15
            X_centre_CCD = NbpixX_CCD * X_Pixel_Size_CCD / 2
            Y_centre_CCD = NbpixY_CCD * Y_Pixel_Size_CCD / 2

            ' extraction de infos Base64 pour Oxford
            If OXFORD_Calibration_NbCar > 0 Then
                ' The calibration and XMP blocks are read whenever their count is positive, while
                ' the blocks below also need a positive offset. Reading position offset + i for i
                ' from 1 takes bytes from the zero-based offset onward, and each byte becomes one
                ' character through Chr.
                OXFORD_Calibration = ""

                For i = 1 To OXFORD_Calibration_NbCar
                    FileGet(N_file, salut, OXFORD_Calibration_offset + i)
                    OXFORD_Calibration = OXFORD_Calibration & Chr(salut)

                Next
                Tag_Text = Tag_Text & "# OXFORD_Calibration: " & OXFORD_Calibration & vbCrLf
            End If

            ' extraction de informations XMP
            If Nom_XMP_NbCar > 0 Then
                Nom_XMP = ""

                For i = 1 To Nom_XMP_NbCar
                    FileGet(N_file, salut, Nom_XMP_offset + i)
                    Nom_XMP = Nom_XMP & Chr(salut)

                Next
                Tag_Text = Tag_Text & "# XMP: " & Nom_XMP & vbCrLf
            End If

            ' Description image
            If Description_Image_NbCar > 0 And Description_Image_Offset > 0 Then
                Description_Image = ""

                For i = 1 To Description_Image_NbCar
                    FileGet(N_file, salut, Description_Image_Offset + i)
                    Description_Image = Description_Image & Chr(salut)

                Next
                Tag_Text = Tag_Text & "# Image description: " & Description_Image & vbCrLf
            End If

            ' Nom logiciel
            If Nom_Logiciel_NbCar > 0 And Nom_Logiciel_Offset > 0 Then
                Nom_Logiciel = ""

                For i = 1 To Nom_Logiciel_NbCar
                    FileGet(N_file, salut, Nom_Logiciel_Offset + i)
                    Nom_Logiciel = Nom_Logiciel & Chr(salut)

                Next
                Tag_Text = Tag_Text & "# Software name: " & Nom_Logiciel & vbCrLf
            End If

            ' Nom Artiste
            If Nom_Artiste_NbCar > 0 And Nom_Artiste_Offset > 0 Then
                Nom_Artiste = ""

                For i = 1 To Nom_Artiste_NbCar
                    FileGet(N_file, salut, Nom_Artiste_Offset + i)
                    Nom_Artiste = Nom_Artiste & Chr(salut)

                Next
                Tag_Text = Tag_Text & "# Artist: " & Nom_Artiste & vbCrLf
            End If

            ' Nom copyright
            If Nom_Copyright_NbCar > 0 And Nom_Copyright_Offset > 0 Then
                Nom_Copyright = ""

                For i = 1 To Nom_Copyright_NbCar
                    FileGet(N_file, salut, Nom_Copyright_Offset + i)
                    Nom_Copyright = Nom_Copyright & Chr(salut)

                Next
                Tag_Text = Tag_Text & "# Copyright: " & Nom_Copyright & vbCrLf
            End If

            ' extraction d'information importantes
            If Description_Image IsNot Nothing Then
                ' Each non-blank comma- or tab-separated piece of the description is added to the
                ' report on its own line.
                For Each lignes As String In Description_Image.Split(","c, ControlChars.Tab)
                    If lignes.Trim <> "" Then Tag_Text = Tag_Text & lignes & System.Environment.NewLine

                Next
            End If

            ' Instrument values are parsed from the Artist text that Construit_Image_Artiste
            ' writes. Without it chaine becomes a single space, whose length of 1 skips the
            ' parsing below.
            If Nom_Artiste IsNot Nothing Then
                chaine = Nom_Artiste
            Else
                chaine = " "
            End If

            chaine2 = "Binning:("
            z = Len(chaine)
            y = Len(chaine2)

            ' x is the one-based position of 'Binning:(' (0 when absent), so x + y points at the
            ' first character after the parenthesis.
            x = chaine.IndexOf(chaine2) + 1

            ' Binning digits are counted from just after 'Binning:('. The X factor is those
            ' digits, and the Y factor is what Val reads after skipping one more character. For
            ' '...Binning:(2, 2)...', member is 1, X is 2, and Val(' 2),...') gives 2 because Val
            ' skips spaces and stops at ')'.
            If z > 2 Then
                member = 0

                For i = x + y To z
                    nb_elt2 = Asc(Mid(chaine, i, 1))

                    If nb_elt2 > 47 And nb_elt2 < 58 Then
                        member = member + 1
                    Else : Exit For
                    End If
                Next i
                ' pas d'information presente donc prise en charge simple
                If member = 0 Then
                    ' Without binning digits every step below is skipped. Angles, distance, pixel
                    ' size and centre keep the defaults set after the tag loop, and the working
                    ' angle fields keep whatever they held.
                    binning_CCD_X = 1 : binning_CCD_Y = 1
                Else
                    binning_CCD_X = Mid(chaine, x + y, member)
                    binning_CCD_Y = CInt(Val(Mid(chaine, x + y + member + 1)))


                    ' Extract_Single_Tag returns -9999 for a missing key, so the ±9000 window
                    ' picks the default. Chi is stored as 90 minus the header value in both
                    ' fields, so Chi:0.15 gives 89.85.
                    Xkhi_CCD = Extract_Single_Tag(chaine, "Chi:")
                    If (Xkhi_CCD < -9000) Or (Xkhi_CCD > 9000) Then
                        XKhi = 0
                    Else
                        XKhi = 90 - Xkhi_CCD : Xkhi_CCD = XKhi
                    End If
                    Phi_CCD = Extract_Single_Tag(chaine, "Phi:")
                    If (Phi_CCD < -9000) Or (Phi_CCD > 9000) Then
                        Phi = 0
                    Else
                        Phi = Phi_CCD
                    End If


                    ' The leading comma keeps ',Theta:' from matching inside '2Theta:', which
                    ' appears earlier in the text and would otherwise be found first.
                    Theta_CCD = Extract_Single_Tag(chaine, ",Theta:")
                    If (Theta_CCD < -9000) Or (Theta_CCD > 9000) Then
                        Theta = 20
                    Else
                        Theta = Theta_CCD
                    End If

                    ' The 2Theta window rejects values at or below -20, so a header value of
                    ' exactly -20 falls back to 40 degrees.
                    Omega_CCD = Extract_Single_Tag(chaine, "2Theta:")
                    If (Omega_CCD <= (-20)) Or (Omega_CCD > 9000) Then
                        omega = 40
                    Else
                        omega = Omega_CCD
                    End If

                    ' mise en radians
                    XKhi = XKhi * Math.PI / 180.0#
                    ' Only the working angles are turned into radians; the _CCD fields keep
                    ' degrees and are what Write puts back into the text. For example, 40 degrees
                    ' becomes about 0.698 rad.
                    Phi = Phi * Math.PI / 180.0#
                    omega = omega * Math.PI / 180.0#
                    Theta = Theta * Math.PI / 180.0#


                    ' Drive positions, shutter and the OS_ values are stored as returned, so a
                    ' missing key leaves -9999 in the field.
                    X_Drive = Extract_Single_Tag(chaine, "X-Drive:")
                    Y_Drive = Extract_Single_Tag(chaine, "Y-Drive:")
                    Z_Drive = Extract_Single_Tag(chaine, "Z-Drive:")
                    Shutter_CCD = Extract_Single_Tag(chaine, "shutter:")


                    ' 'OS_th:' does not match inside 'OS_thth:' because the character after
                    ' 'OS_th' there is 't', not ':'.
                    OS_thth_CCD = Extract_Single_Tag(chaine, "OS_thth:")
                    OS_th_CCD = Extract_Single_Tag(chaine, "OS_th:")
                    OS_phi_CCD = Extract_Single_Tag(chaine, "OS_phi:")
                    OS_chi_CCD = Extract_Single_Tag(chaine, "OS_chi:")
                    OS_X_CCD = Extract_Single_Tag(chaine, "OS_x:")
                    OS_Y_CCD = Extract_Single_Tag(chaine, "OS_y:")
                    OS_Z_CCD = Extract_Single_Tag(chaine, "OS_z:")

                    Distance_CCD = Extract_Single_Tag(chaine, "dist:")
                    If (Distance_CCD < -9000) Or (Distance_CCD > 9000) Then
                        Distance_mm = 208
                    Else
                        Distance_mm = Distance_CCD
                    End If
                    ' Distance_pix divides by Pixel_Size_X as it stands here, before pixSizeX and
                    ' binning are applied below. With the default 0.15, 208 gives about 1386.7
                    ' pixels.
                    Distance_pix = Distance_mm / Pixel_Size_X


                    ' Out-of-range pixel sizes fall back to 0.081 in the working field, while the
                    ' raw value, even -9999, stays in X_Pixel_Size_CCD.
                    X_Pixel_Size_CCD = Extract_Single_Tag(chaine, "pixSizeX:")
                    If (X_Pixel_Size_CCD < -9000) Or (X_Pixel_Size_CCD > 9000) Then
                        Pixel_Size_X = 81 / 1000
                    Else
                        Pixel_Size_X = X_Pixel_Size_CCD
                    End If
                    Y_Pixel_Size_CCD = Extract_Single_Tag(chaine, "pixSizeY:")
                    If (Y_Pixel_Size_CCD < -9000) Or (Y_Pixel_Size_CCD > 9000) Then
                        Pixel_Size_Y = 81 / 1000
                    Else
                        Pixel_Size_Y = Y_Pixel_Size_CCD
                    End If

                    'en cas de binning différent en VERTICAL et HORIZONTAL

                    Select Case binning_CCD_X * binning_CCD_Y

                        ' The switch keys on the product of both factors. For example, 2x2 and 1x4
                        ' both give 4 and double both sizes, while a product not listed, such as
                        ' 2x1, leaves the sizes unchanged after the message.
                        Case 1
                            Pixel_Size_X = Pixel_Size_X ' aucun changement si binning 1x1
                            Pixel_Size_Y = Pixel_Size_Y
                        Case 4
                            Pixel_Size_X = Pixel_Size_X * 2 ' binning = 2x2
                            Pixel_Size_Y = Pixel_Size_Y * 2
                        Case 16
                            Pixel_Size_X = Pixel_Size_X * 4
                            Pixel_Size_Y = Pixel_Size_Y * 4
                        Case 64
                            Pixel_Size_X = Pixel_Size_X * 8
                            Pixel_Size_Y = Pixel_Size_Y * 8
                        Case 256
                            Pixel_Size_X = Pixel_Size_X * 16
                            Pixel_Size_Y = Pixel_Size_Y * 16

                        Case Else
                            ' pb avec le binning
                            MsgBox(" Pb with binning : " & binning_CCD_X.ToString & " X " & binning_CCD_Y.ToString)

                    End Select


                    ' A missing or non-positive Xcen gives a centre of 990 divided by the X
                    ' binning, e.g. 495 for 2x2; a valid value is used as is.
                    X_centre_CCD = Extract_Single_Tag(chaine, "Xcen:")
                    If (X_centre_CCD <= 0) Or (X_centre_CCD > 9000) Then
                        X_centre = 990 / binning_CCD_X
                    Else
                        X_centre = X_centre_CCD
                    End If

                    ' ATTENTION!!! making the correction of X_center as it came in unit of pixel, not in micrometers
                    If (X_centre_CCD / X_Pixel_Size_CCD > NbpixX_CCD) Then
                        ' A centre that would lie beyond the sensor width when divided by the
                        ' pixel size is multiplied by it instead. Xcen 518.5 with pixSizeX 0.081
                        ' and 1024 columns gives 6401 > 1024, so X_centre_CCD becomes about 42.0
                        ' while X_centre stays 518.5.
                        X_centre_CCD = X_centre_CCD * X_Pixel_Size_CCD
                    End If

                    Y_centre_CCD = Extract_Single_Tag(chaine, "Ycen:")
                    If (Y_centre_CCD <= 0) Or (Y_centre_CCD > 9000) Then
                        Y_centre = 1050 / binning_CCD_Y
                    Else
                        Y_centre = Y_centre_CCD
                    End If

                    ' ATTENTION!!! making the correction of Y_center as it came in unit of pixel, not in micrometers
                    If (Y_centre_CCD / Y_Pixel_Size_CCD > NbpixY_CCD) Then
                        Y_centre_CCD = Y_centre_CCD * Y_Pixel_Size_CCD
                    End If

                    Alpha_CCD = Extract_Single_Tag(chaine, "alpha:")
                    Beta_CCD = Extract_Single_Tag(chaine, "beta:")
                    Gamma_CCD = Extract_Single_Tag(chaine, "gamma:")

                    ' Without a Binning entry Lambda_CCD keeps the pre-loop 0.178. Here, an
                    ' invalid lambda key sets the working lambda to 1.54 and leaves the raw value
                    ' in Lambda_CCD.
                    Lambda_CCD = Extract_Single_Tag(chaine, "lambda:")
                    If (Lambda_CCD <= (-20)) Or (Lambda_CCD > 9000) Then
                        lambda = 1.54
                    Else
                        lambda = Lambda_CCD
                    End If

                    ' String values run to the next comma, so a value containing a comma is cut
                    ' there.
                    Calibration_File_CCD = Extract_String_Tag(chaine, "calibFilename:")

                    Xray_GC = Extract_Integer_Tag(chaine, "GC:")
                    Xray_GV = Extract_Integer_Tag(chaine, "GV:")

                    Optics_CCD = Extract_String_Tag(chaine, "optic:")
                    Xray_Filtre = Extract_String_Tag(chaine, "filtre:")
                    Xray_Anode = Extract_String_Tag(chaine, "anode:")


                    Temperature_CCD = Extract_Single_Tag(chaine, "Temperature:")
                    BgPedestral_CCD = Extract_Integer_Tag(chaine, "BgPedestal:")

                    Rotate_CCD = Extract_Integer_Tag(chaine, "Rotate:")
                    Flip_LR_CCD = Extract_Integer_Tag(chaine, "Fliplr:")
                    Flip_UD_CCD = Extract_Integer_Tag(chaine, "Flipud:")
                    ' The exposure number follows 'Exposure:(' and the unit is searched anywhere
                    ' in the text. 'Second' keeps the number, 'Millisec' divides it by 1000 (1500
                    ' gives 1.5), and any other unit sets 1.01.
                    i = Extract_Integer_Tag(chaine, "Exposure:(")
                    ' test units
                    If chaine.IndexOf("'Second')") > 0 Then
                        Temps_Expo_CCD = i

                    ElseIf chaine.IndexOf("'Millisec')") > 0 Then
                        Temps_Expo_CCD = i / 1000
                    Else
                        Temps_Expo_CCD = 1.01

                    End If
                End If




            End If


            ' The size check runs before the intensity array is allocated. Huge or non-positive
            ' dimensions raise InvalidDataException, which the Catch below turns into a message
            ' and False.
            If Not Dimensions_Image_Valides(N_file) Then
                Throw New System.IO.InvalidDataException("Image dimensions do not match the size of the file : " & NbpixX_CCD.ToString & " X " & NbpixY_CCD.ToString)
            End If
            ReDim Intensite_CCD(NbpixX_CCD * NbpixY_CCD - 1)


            Select Case Nb_Bit_Pixel

                Case 8 ' unsigned 1 byte integer
                    ' dimension tableau
                    ReDim Intensite_octets(NbpixX_CCD * NbpixY_CCD - 1)
                    ' One byte per pixel, read in a single block starting at Offset.
                    FileGet(N_file, Intensite_octets, Offset + 1)
                    For i = 0 To NbpixX_CCD * NbpixY_CCD - 1
                        Intensite_CCD(i) = Intensite_octets(i)
                    Next


                Case 16

                    ReDim Intensite_short(NbpixX_CCD * NbpixY_CCD - 1)
                    ' FileGet fills the Short array from consecutive little-endian byte pairs.
                    ' Negative values are shifted back to the unsigned range, e.g. -1 becomes
                    ' 65535.
                    FileGet(N_file, Intensite_short, Offset + 1)

                    For i = 0 To NbpixX_CCD * NbpixY_CCD - 1
                        If Intensite_short(i) < 0 Then
                            Intensite_CCD(i) = Intensite_short(i) + 65536
                        Else
                            Intensite_CCD(i) = Intensite_short(i)
                        End If

                    Next

                Case 32 ' single

                    ' Files whose Software text is exactly 'TORVATRO', as Write produces, are read
                    ' as raw Singles whatever their SampleFormat. Other files go by the
                    ' SampleFormat value kept in val2.
                    If Nom_Logiciel = "TORVATRO" Then
                        FileGet(N_file, Intensite_CCD, Offset + 1)
                    Else


                        ReDim Intensite_int(NbpixX_CCD * NbpixY_CCD - 1)

                        ' val2 - 1 maps SampleFormat 1 to 4 onto 0 to 3. With no tag 339, val2 is
                        ' 0, no branch runs and Intensite_CCD stays all zeros.
                        Select Case val2 - 1


                            Case 0 ' unsigned integer
                                MsgBox("unsigned 4 bytes integer is not forseen.")
                            Case 1 ' signed integer
                                FileGet(N_file, Intensite_int, Offset + 1)
                                For i = 0 To NbpixX_CCD * NbpixY_CCD - 1
                                    Intensite_CCD(i) = Intensite_int(i)


                                Next
                            Case 2 ' single float
                                FileGet(N_file, Intensite_CCD, Offset + 1)
                            Case 3 ' double
                        End Select

                    End If

                ' A bit depth of 326 is read as three bytes per pixel, keeping only the first byte
                ' of each triplet. compteur_pointeur starts at -3, so pixel 0 uses byte 0, pixel 1
                ' byte 3 and pixel 2 byte 6.
                Case 326

                    ReDim Intensite_octets(3 * NbpixX_CCD * NbpixY_CCD - 1)
                    FileGet(N_file, Intensite_octets, Offset + 1)
                    Dim compteur_pointeur As Integer = -3

                    For i = 0 To NbpixX_CCD * NbpixY_CCD - 1
                        compteur_pointeur = compteur_pointeur + 3
                        If Intensite_octets(compteur_pointeur) < 0 Then
                            Intensite_CCD(i) = Intensite_octets(compteur_pointeur) + 255
                        Else
                            Intensite_CCD(i) = Intensite_octets(compteur_pointeur)
                        End If
                    Next

            End Select

            ' FileClose runs on this success path only; the maximum and minimum are then taken
            ' over all pixels with PLINQ.
            FileClose(N_file)
            lemax = Intensite_CCD.AsParallel.Max
            lemin = Intensite_CCD.AsParallel.Min

        Catch ex As Exception
            ' Any exception after the header, including the dimension check, shows the full
            ' exception text and returns False.
            MsgBox("Error during reading tiff file : " & ex.ToString)
            Read_LSB = False

        End Try

        Read_LSB = Read_LSB



    End Function
    ''' <summary>
    ''' Parser for big-endian files, called by Read_LSB after it has seen the big-endian header.
    ''' Every multi-byte header value is read as bytes and assembled most significant byte first.
    ''' </summary>
    Function Read_MSB(ByVal N_file As Integer) As Boolean
        Try
            Read_MSB = True
            Dim x As Integer
            Dim y As Integer

            Dim val_int(1) As Integer

            ' ecriture
            Dim profilB(5000) As Byte
            Dim salut As Byte

            Dim Intensite_int() As Integer
            Dim Intensite_octets() As Byte
            Dim Offset As Integer


            Dim val1 As Short, val2 As Short
            Dim val4 As Integer


            Dim val_MSB(3) As Byte
            Dim val_MSB_2(1) As Byte

            Dim i As Integer
            Dim z As Integer
            Dim chaine As String
            Dim chaine2 As String

            Dim word1 As UShort, word2 As UShort, word3 As UShort, word4 As Integer

            Dim member As Integer
            Dim ttt As DialogResult

            ' Bytes 4 to 7 hold the IFD offset, e.g. bytes 00 00 00 08 give 8.
            FileGet(N_file, val_MSB, 5) ' IFF header = 8

            y = val_MSB(0) * 256 * 256 * 256 + val_MSB(1) * 256 * 256 + val_MSB(2) * 256 + val_MSB(3)

            ' ATTENTION positionnement non regle pour certains fichiers??
            If y < 8 Then
                ttt = New MessageBox("The header of the *.tiff file is smaler than expected, continue with default settings.", False, False, "info").ShowDialog()
                Offset = 9
                word1 = 0
            End If


            ' The entry count is a two-byte big-endian number at the IFD start; bytes 00 0E give
            ' 14.
            FileGet(N_file, val_MSB_2, y + 1)
            word1 = val_MSB_2(0) * 256 + val_MSB_2(1)


            Tag_Text = "# Tags : " & word1.ToString & vbCrLf

            For i = 1 To word1


                ' Same 12-byte entry layout as in Read_LSB. word2 is the tag, word3 the type and
                ' word4 the count, each assembled from bytes rather than read as a native integer.
                FileGet(N_file, val_MSB_2, y + 3 + (i - 1) * 12)
                word2 = val_MSB_2(0) * 256 + val_MSB_2(1)

                FileGet(N_file, val_MSB_2, y + 5 + (i - 1) * 12)
                word3 = val_MSB_2(0) * 256 + val_MSB_2(1)

                FileGet(N_file, val_MSB, y + 7 + (i - 1) * 12)
                word4 = val_MSB(0) * 256 * 256 * 256 + val_MSB(1) * 256 * 256 + val_MSB(2) * 256 + val_MSB(3)

                If word2 < 0 Then
                    z = word2 + 65536
                Else
                    z = word2
                End If
                ' Unlike Read_LSB, this Select has no arms for tags 33560, 34665 or 65006 to
                ' 65027, so those reach the unknown-tag prompt.
                Select Case z

                    Case 256 ' widtht of the image in pixels
                        ' short...
                        Select Case word3
                            ' A big-endian SHORT sits in the first two bytes of the value field,
                            ' so only two bytes are read for it; a LONG uses all four.
                            Case 3
                                FileGet(N_file, val_MSB_2, y + 11 + (i - 1) * 12)
                                val1 = val_MSB_2(0) * 256 + val_MSB_2(1)
                                If val1 < 0 Then
                                    val4 = val1 + 65536
                                Else
                                    val4 = val1
                                End If
                            Case 4
                                FileGet(N_file, val_MSB, y + 11 + (i - 1) * 12)
                                val4 = val_MSB(0) * 256 * 256 * 256 + val_MSB(1) * 256 * 256 + val_MSB(2) * 256 + val_MSB(3)

                        End Select
                        NbpixX_CCD = val4
                        Tag_Text = Tag_Text & "# Pixels X: " & NbpixX_CCD.ToString & vbCrLf
                    Case 257 'length (=height) of the image in pixels
                        Select Case word3
                            Case 3
                                FileGet(N_file, val_MSB_2, y + 11 + (i - 1) * 12)
                                val1 = val_MSB_2(0) * 256 + val_MSB_2(1)
                                If val1 < 0 Then
                                    val4 = val1 + 65536
                                Else
                                    val4 = val1
                                End If
                            Case 4
                                FileGet(N_file, val_MSB, y + 11 + (i - 1) * 12)
                                val4 = val_MSB(0) * 256 * 256 * 256 + val_MSB(1) * 256 * 256 + val_MSB(2) * 256 + val_MSB(3)

                        End Select
                        NbpixY_CCD = val4
                        Tag_Text = Tag_Text & "# Pixels Y: " & NbpixY_CCD.ToString & vbCrLf
                    Case 258 ' number of bits per component
                        FileGet(N_file, val_MSB_2, y + 11 + (i - 1) * 12)
                        val1 = val_MSB_2(0) * 256 + val_MSB_2(1)
                        Nb_Bit_Pixel = val1
                        Tag_Text = Tag_Text & "# bits/pixel: " & Nb_Bit_Pixel.ToString & vbCrLf
                    Case 259 ' compression scheme
                        FileGet(N_file, val_MSB_2, y + 11 + (i - 1) * 12)
                        val1 = val_MSB_2(0) * 256 + val_MSB_2(1)
                        Tag_Text = Tag_Text & "# data compression: " & val1.ToString & vbCrLf
                    Case 262 ' pixel composition
                        FileGet(N_file, val_MSB_2, y + 11 + (i - 1) * 12)
                        val1 = val_MSB_2(0) * 256 + val_MSB_2(1)
                        Tag_Text = Tag_Text & "# Photometric Interpretationn: " & val1.ToString & vbCrLf

                    Case 266 ' = 1: normal =2 inverted 
                        FileGet(N_file, val_MSB_2, y + 11 + (i - 1) * 12)
                        val1 = val_MSB_2(0) * 256 + val_MSB_2(1)
                        Tag_Text = Tag_Text & "# Byte Fill Order: " & val1.ToString & vbCrLf

                    Case 269 ' Document name

                    Case 270 ' descriptive name of the image
                        Description_Image_NbCar = word4
                        FileGet(N_file, val_MSB, y + 11 + (i - 1) * 12)
                        val4 = val_MSB(0) * 256 * 256 * 256 + val_MSB(1) * 256 * 256 + val_MSB(2) * 256 + val_MSB(3)
                        Description_Image_Offset = val4

                    Case 271 ' name of the product used to create the image = scanner 
                        Nom_Fab_Scanner_NbCar = word4
                        FileGet(N_file, val_MSB, y + 11 + (i - 1) * 12)
                        val4 = val_MSB(0) * 256 * 256 * 256 + val_MSB(1) * 256 * 256 + val_MSB(2) * 256 + val_MSB(3)
                        Nom_Fab_Scanner_Offset = val4

                    Case 272 ' name of the scanner
                        Nom_Scanner_NbCar = word4
                        FileGet(N_file, val_MSB, y + 11 + (i - 1) * 12)
                        val4 = val_MSB(0) * 256 * 256 * 256 + val_MSB(1) * 256 * 256 + val_MSB(2) * 256 + val_MSB(3)
                        Nom_Scanner_Offset = val4

                    Case 273 ' offset to the data
                        FileGet(N_file, val_MSB, y + 11 + (i - 1) * 12)
                        val4 = val_MSB(0) * 256 * 256 * 256 + val_MSB(1) * 256 * 256 + val_MSB(2) * 256 + val_MSB(3)
                        Offset = val4

                    Case 274 ' orientation
                    Case 277 ' number of component

                    Case 278 ' number of rows in the image
                        Select Case word3
                            Case 3
                                FileGet(N_file, val_MSB_2, y + 11 + (i - 1) * 12)
                                val1 = val_MSB_2(0) * 256 + val_MSB_2(1)
                                If val1 < 0 Then
                                    val4 = val1 + 65536
                                Else
                                    val4 = val1
                                End If
                            Case 4
                                FileGet(N_file, val_MSB, y + 11 + (i - 1) * 12)
                                val4 = val_MSB(0) * 256 * 256 * 256 + val_MSB(1) * 256 * 256 + val_MSB(2) * 256 + val_MSB(3)

                        End Select
                    Case 279 ' size of the image in byte
                        Select Case word3
                            Case 3
                                FileGet(N_file, val_MSB_2, y + 11 + (i - 1) * 12)
                                val1 = val_MSB_2(0) * 256 + val_MSB_2(1)
                                If val1 < 0 Then
                                    val4 = val1 + 65536
                                Else
                                    val4 = val1
                                End If
                            Case 4
                                FileGet(N_file, val_MSB, y + 11 + (i - 1) * 12)
                                val4 = val_MSB(0) * 256 * 256 * 256 + val_MSB(1) * 256 * 256 + val_MSB(2) * 256 + val_MSB(3)

                        End Select

                    Case 305 ' software
                        Nom_Logiciel_NbCar = word4
                        FileGet(N_file, val_MSB, y + 11 + (i - 1) * 12)
                        val4 = val_MSB(0) * 256 * 256 * 256 + val_MSB(1) * 256 * 256 + val_MSB(2) * 256 + val_MSB(3)
                        Nom_Logiciel_Offset = val4

                    Case 306 ' date time

                    Case 315 ' artist
                        Nom_Artiste_NbCar = word4
                        FileGet(N_file, val_MSB, y + 11 + (i - 1) * 12)
                        val4 = val_MSB(0) * 256 * 256 * 256 + val_MSB(1) * 256 * 256 + val_MSB(2) * 256 + val_MSB(3)
                        Nom_Artiste_Offset = val4

                    Case 282 ' x resolution
                        val_int(0) = word4
                        FileGet(N_file, val_MSB, y + 11 + (i - 1) * 12)
                        val_int(1) = val_MSB(0) * 256 * 256 * 256 + val_MSB(1) * 256 * 256 + val_MSB(2) * 256 + val_MSB(3)
                        Tag_Text = Tag_Text & "# X resolution: " & val_int(0).ToString & "/" & val_int(1).ToString & vbCrLf

                    Case 283 ' y resolution
                        val_int(0) = word4
                        FileGet(N_file, val_MSB, y + 11 + (i - 1) * 12)
                        val_int(1) = val_MSB(0) * 256 * 256 * 256 + val_MSB(1) * 256 * 256 + val_MSB(2) * 256 + val_MSB(3)
                        Tag_Text = Tag_Text & "# Y resolution: " & val_int(0).ToString & "/" & val_int(1).ToString & vbCrLf
                    Case 284 ' planar configuration = 1  ou 2
                        FileGet(N_file, val_MSB_2, y + 11 + (i - 1) * 12)
                        val1 = val_MSB_2(0) * 256 + val_MSB_2(1)
                        Tag_Text = Tag_Text & "# Planar configuration  = 1 or 2: " & val1.ToString & vbCrLf

                    Case 296 '  resolution unit: = 1 (none), = 2 (inch), =3 (cm)
                        FileGet(N_file, val_MSB_2, y + 11 + (i - 1) * 12)
                        val1 = val_MSB_2(0) * 256 + val_MSB_2(1)
                        Tag_Text = Tag_Text & "# Resolution Unit  = 1 (none), = 2 (inch), = 3 (cm): " & val1.ToString & vbCrLf

                    Case 320 '  colormap
                    Case 339 '  sample format

                        FileGet(N_file, val_MSB_2, y + 11 + (i - 1) * 12)
                        val1 = val_MSB_2(0) * 256 + val_MSB_2(1)
                        val2 = val1
                    Case 700 ' XML 
                        Nom_XMP_NbCar = word4
                        FileGet(N_file, val_MSB, y + 11 + (i - 1) * 12)
                        val4 = val_MSB(0) * 256 * 256 * 256 + val_MSB(1) * 256 * 256 + val_MSB(2) * 256 + val_MSB(3)
                        Nom_XMP_offset = val4

                    Case 37120
                    Case 50838
                    Case 50839 ' RobotMetadataName


                    Case 36864 To 36880
                    Case 51122 ' according OXFORD
                        OXFORD_Calibration_NbCar = word4
                        FileGet(N_file, val_MSB, y + 11 + (i - 1) * 12)
                        val4 = val_MSB(0) * 256 * 256 * 256 + val_MSB(1) * 256 * 256 + val_MSB(2) * 256 + val_MSB(3)
                        OXFORD_Calibration_offset = val4


                    Case 33432 'IPTC u-copyright
                        Nom_Copyright_NbCar = word4
                        FileGet(N_file, val_MSB, y + 11 + (i - 1) * 12)
                        val4 = val_MSB(0) * 256 * 256 * 256 + val_MSB(1) * 256 * 256 + val_MSB(2) * 256 + val_MSB(3)
                        Nom_Copyright_Offset = val4


                    Case 254

                    Case Else
                        ttt = New MessageBox("Unidentified Tag in the *.tiff file : " & z.ToString & vbCrLf & "Try to continue?", False, False, "info").ShowDialog()

                        If ttt = DialogResult.Yes Then
                            FileGet(N_file, val_MSB, y + 11 + (i - 1) * 12)

                        ElseIf ttt = DialogResult.No Then
                            Read_MSB = False
                            Read_MSB = Read_MSB
                            Exit Function


                        End If
                End Select

            Next

            ' init TORVATRO stuffs

            binning_CCD_X = 1 : binning_CCD_Y = 1 : Xkhi_CCD = 0 : Phi_CCD = 0
            ' Same defaults and text extraction as Read_LSB; the report lines written here lack
            ' the leading '#' that Read_LSB adds.
            Theta_CCD = 20 : Omega_CCD = 40 : Distance_CCD = 208 : Distance_mm = 208 : Lambda_CCD = 0.178
            Pixel_Size_X = 0.15 : Pixel_Size_Y = 0.15 : X_Pixel_Size_CCD = 0.15 : Y_Pixel_Size_CCD = 0.15
            X_centre_CCD = NbpixX_CCD * X_Pixel_Size_CCD / 2
            Y_centre_CCD = NbpixY_CCD * Y_Pixel_Size_CCD / 2


            ' extraction de infos Base64 pour Oxford
            If OXFORD_Calibration_NbCar > 0 Then
                OXFORD_Calibration = ""

                For i = 1 To OXFORD_Calibration_NbCar
                    FileGet(N_file, salut, OXFORD_Calibration_offset + i)
                    OXFORD_Calibration = OXFORD_Calibration & Chr(salut)

                Next
                Tag_Text = Tag_Text & " OXFORD_Calibration: " & OXFORD_Calibration & vbCrLf
            End If

            ' extraction de informations XMP
            If Nom_XMP_NbCar > 0 Then
                Nom_XMP = ""

                For i = 1 To Nom_XMP_NbCar
                    FileGet(N_file, salut, Nom_XMP_offset + i)
                    Nom_XMP = Nom_XMP & Chr(salut)

                Next
                Tag_Text = Tag_Text & " XMP: " & Nom_XMP & vbCrLf
            End If

            ' Description image
            If Description_Image_NbCar > 0 And Description_Image_Offset > 0 Then
                Description_Image = ""

                For i = 1 To Description_Image_NbCar
                    FileGet(N_file, salut, Description_Image_Offset + i)
                    Description_Image = Description_Image & Chr(salut)

                Next
                Tag_Text = Tag_Text & " Image description: " & Description_Image & vbCrLf
            End If


            ' Nom logiciel
            If Nom_Logiciel_NbCar > 0 And Nom_Logiciel_Offset > 0 Then
                Nom_Logiciel = ""

                For i = 1 To Nom_Logiciel_NbCar
                    FileGet(N_file, salut, Nom_Logiciel_Offset + i)
                    Nom_Logiciel = Nom_Logiciel & Chr(salut)

                Next
                Tag_Text = Tag_Text & " Software name: " & Nom_Logiciel & vbCrLf
            End If

            ' Nom Artiste
            If Nom_Artiste_NbCar > 0 And Nom_Artiste_Offset > 0 Then
                Nom_Artiste = ""

                For i = 1 To Nom_Artiste_NbCar
                    FileGet(N_file, salut, Nom_Artiste_Offset + i)
                    Nom_Artiste = Nom_Artiste & Chr(salut)

                Next
                Tag_Text = Tag_Text & " Artist: " & Nom_Artiste & vbCrLf
            End If

            ' Nom copyright
            If Nom_Copyright_NbCar > 0 And Nom_Copyright_Offset > 0 Then
                Nom_Copyright = ""

                For i = 1 To Nom_Copyright_NbCar
                    FileGet(N_file, salut, Nom_Copyright_Offset + i)
                    Nom_Copyright = Nom_Copyright & Chr(salut)

                Next
                Tag_Text = Tag_Text & " Copyright: " & Nom_Copyright & vbCrLf
            End If

            ' extraction d'information importantes
            If Description_Image IsNot Nothing Then
                For Each lignes As String In Description_Image.Split(","c, ControlChars.Tab)
                    If lignes.Trim <> "" Then Tag_Text = Tag_Text & lignes & System.Environment.NewLine

                Next
            End If

            If Nom_Artiste IsNot Nothing Then
                chaine = Nom_Artiste
            Else
                chaine = " "
            End If

            'IMPORTANT!
            If (chaine = " " Or chaine.Length < 50) And Description_Image IsNot Nothing Then
                ' If the Artist text is missing or shorter than 50 characters and a description
                ' exists, the description is parsed instead; Read_LSB always parses the Artist
                ' text.
                chaine = Description_Image
            End If

            ' Here y is the text length and z the marker length, the reverse of Read_LSB; the
            ' binning scan is otherwise the same.
            chaine2 = "Binning:("
            y = Len(chaine)
            z = Len(chaine2)

            x = chaine.IndexOf(chaine2) + 1

            If y > 2 Then
                member = 0

                For i = x + z To y
                    word4 = Asc(Mid(chaine, i, 1))

                    If word4 > 47 And word4 < 58 Then
                        member = member + 1
                    Else : Exit For
                    End If
                Next i
                ' pas d'information presente donc prise en charge simple
                If member = 0 Then
                    binning_CCD_X = 1 : binning_CCD_Y = 1
                Else
                    binning_CCD_X = Mid(chaine, x + z, member)
                    binning_CCD_Y = CInt(Val(Mid(chaine, x + z + member + 1)))


                    Xkhi_CCD = Extract_Single_Tag(chaine, "Chi:")
                    If (Xkhi_CCD < -9000) Or (Xkhi_CCD > 9000) Then
                        XKhi = 0
                    Else
                        XKhi = 90 - Xkhi_CCD : Xkhi_CCD = XKhi
                    End If
                    Phi_CCD = Extract_Single_Tag(chaine, "Phi:")
                    If (Phi_CCD < -9000) Or (Phi_CCD > 9000) Then
                        Phi = 0
                    Else
                        Phi = Phi_CCD
                    End If


                    Theta_CCD = Extract_Single_Tag(chaine, ",Theta:")
                    If (Theta_CCD < -9000) Or (Theta_CCD > 9000) Then
                        Theta = 20
                    Else
                        Theta = Theta_CCD
                    End If

                    Omega_CCD = Extract_Single_Tag(chaine, "2Theta:")
                    If (Omega_CCD <= (-20)) Or (Omega_CCD > 9000) Then
                        omega = 40
                    Else
                        omega = Omega_CCD
                    End If

                    ' mise en radians
                    XKhi = XKhi * Math.PI / 180.0#
                    Phi = Phi * Math.PI / 180.0#
                    omega = omega * Math.PI / 180.0#
                    Theta = Theta * Math.PI / 180.0#


                    X_Drive = Extract_Single_Tag(chaine, "X-Drive:")
                    Y_Drive = Extract_Single_Tag(chaine, "Y-Drive:")
                    Z_Drive = Extract_Single_Tag(chaine, "Z-Drive:")
                    Shutter_CCD = Extract_Single_Tag(chaine, "shutter:")


                    OS_thth_CCD = Extract_Single_Tag(chaine, "OS_thth:")
                    OS_th_CCD = Extract_Single_Tag(chaine, "OS_th:")
                    OS_phi_CCD = Extract_Single_Tag(chaine, "OS_phi:")
                    OS_chi_CCD = Extract_Single_Tag(chaine, "OS_chi:")
                    OS_X_CCD = Extract_Single_Tag(chaine, "OS_x:")
                    OS_Y_CCD = Extract_Single_Tag(chaine, "OS_y:")
                    OS_Z_CCD = Extract_Single_Tag(chaine, "OS_z:")

                    Distance_CCD = Extract_Single_Tag(chaine, "dist:")
                    If (Distance_CCD < -9000) Or (Distance_CCD > 9000) Then
                        Distance_mm = 208
                    Else
                        Distance_mm = Distance_CCD
                    End If
                    Distance_pix = Distance_mm / Pixel_Size_X

                    X_Pixel_Size_CCD = Extract_Single_Tag(chaine, "pixSizeX:")
                    If (X_Pixel_Size_CCD < -9000) Or (X_Pixel_Size_CCD > 9000) Then
                        Pixel_Size_X = 81 / 1000
                    Else
                        Pixel_Size_X = X_Pixel_Size_CCD
                    End If
                    Y_Pixel_Size_CCD = Extract_Single_Tag(chaine, "pixSizeY:")
                    If (Y_Pixel_Size_CCD < -9000) Or (Y_Pixel_Size_CCD > 9000) Then
                        Pixel_Size_Y = 81 / 1000
                    Else
                        Pixel_Size_Y = Y_Pixel_Size_CCD
                    End If

                    'en cas de binning différent en VERTICAL et HORIZONTAL

                    Select Case binning_CCD_X * binning_CCD_Y

                        Case 1
                            Pixel_Size_X = Pixel_Size_X ' aucun changement si binning 1x1
                            Pixel_Size_Y = Pixel_Size_Y
                        Case 4
                            Pixel_Size_X = Pixel_Size_X * 2 ' binning = 2x2
                            Pixel_Size_Y = Pixel_Size_Y * 2
                        Case 16
                            Pixel_Size_X = Pixel_Size_X * 4
                            Pixel_Size_Y = Pixel_Size_Y * 4
                        Case 64
                            Pixel_Size_X = Pixel_Size_X * 8
                            Pixel_Size_Y = Pixel_Size_Y * 8
                        Case 256
                            Pixel_Size_X = Pixel_Size_X * 16
                            Pixel_Size_Y = Pixel_Size_Y * 16

                        Case Else
                            ' pb avec le binning
                            MsgBox(" Pb with binning : " & binning_CCD_X.ToString & " X " & binning_CCD_Y.ToString)


                    End Select
                    ' A valid Xcen is divided by the X binning here, e.g. 1050 with 2x2 binning
                    ' gives 525. Read_LSB keeps it undivided and instead rescales X_centre_CCD by
                    ' the pixel size.
                    X_centre_CCD = Extract_Single_Tag(chaine, "Xcen:")
                    If (X_centre_CCD <= 0) Or (X_centre_CCD > 9000) Then
                        X_centre = 990 / binning_CCD_X
                    Else
                        X_centre = X_centre_CCD / binning_CCD_X
                    End If
                    Y_centre_CCD = Extract_Single_Tag(chaine, "Ycen:")
                    If (Y_centre_CCD <= 0) Or (Y_centre_CCD > 9000) Then
                        Y_centre = 1050 / binning_CCD_Y
                    Else
                        Y_centre = Y_centre_CCD / binning_CCD_Y
                    End If

                    Alpha_CCD = Extract_Single_Tag(chaine, "alpha:")
                    Beta_CCD = Extract_Single_Tag(chaine, "beta:")
                    Gamma_CCD = Extract_Single_Tag(chaine, "gamma:")

                    Lambda_CCD = Extract_Single_Tag(chaine, "lambda:")
                    If (Lambda_CCD <= (-20)) Or (Lambda_CCD > 9000) Then
                        lambda = 1.54
                    Else
                        lambda = Lambda_CCD
                    End If

                    Calibration_File_CCD = Extract_String_Tag(chaine, "calibFilename:")

                    Xray_GC = Extract_Integer_Tag(chaine, "GC:")
                    Xray_GV = Extract_Integer_Tag(chaine, "GV:")

                    Optics_CCD = Extract_String_Tag(chaine, "optic:")
                    Xray_Filtre = Extract_String_Tag(chaine, "filtre:")
                    Xray_Anode = Extract_String_Tag(chaine, "anode:")

                    Temperature_CCD = Extract_Single_Tag(chaine, "Temperature:")
                    BgPedestral_CCD = Extract_Integer_Tag(chaine, "BgPedestal:")

                    Rotate_CCD = Extract_Integer_Tag(chaine, "Rotate:")
                    Flip_LR_CCD = Extract_Integer_Tag(chaine, "Fliplr:")
                    Flip_UD_CCD = Extract_Integer_Tag(chaine, "Flipud:")

                    i = Extract_Integer_Tag(chaine, "Exposure:(")

                    ' test units
                    If chaine.IndexOf("'Second')") > 0 Then
                        Temps_Expo_CCD = i

                    ElseIf chaine.IndexOf("'Millisec')") > 0 Then
                        Temps_Expo_CCD = i / 1000
                    Else
                        Temps_Expo_CCD = 1.01

                    End If
                End If

            End If
            If Not Dimensions_Image_Valides(N_file) Then
                Throw New System.IO.InvalidDataException("Image dimensions do not match the size of the file : " & NbpixX_CCD.ToString & " X " & NbpixY_CCD.ToString)
            End If
            ReDim Intensite_CCD(NbpixX_CCD * NbpixY_CCD - 1)


            Select Case Nb_Bit_Pixel

                Case 8 ' unsigned 1 byte integer
                    ' dimension tableau
                    ReDim Intensite_octets(NbpixX_CCD * NbpixY_CCD - 1)
                    FileGet(N_file, Intensite_octets, Offset + 1)
                    For i = 0 To NbpixX_CCD * NbpixY_CCD - 1
                        Intensite_CCD(i) = Intensite_octets(i)
                    Next


                Case 16

                    ' 16-bit samples are rebuilt big-endian from byte pairs, e.g. bytes 01 02 give
                    ' 258. compteur_pointeur advances one pixel for every two bytes.
                    ReDim Intensite_octets(NbpixX_CCD * NbpixY_CCD * 2 - 1)
                    FileGet(N_file, Intensite_octets, Offset + 1)
                    Dim compteur_pointeur As Integer = -1

                    For i = 0 To NbpixX_CCD * NbpixY_CCD * 2 - 1 Step 2
                        compteur_pointeur = compteur_pointeur + 1
                        Intensite_CCD(compteur_pointeur) = Intensite_octets(i) * 256 + Intensite_octets(i + 1)


                    Next

                Case 32 ' single

                    If Nom_Logiciel = "TORVATRO" Then
                        FileGet(N_file, Intensite_CCD, Offset + 1)
                    Else


                        ReDim Intensite_int(NbpixX_CCD * NbpixY_CCD - 1)

                        Select Case val2 - 1

                            Case 0 ' unsigned integer
                                MsgBox("The reading of unsigned 4 bytes integer is not forseen.")
                            Case 1 ' signed integer
                                FileGet(N_file, Intensite_int, Offset + 1)
                                For i = 0 To NbpixX_CCD * NbpixY_CCD - 1
                                    Intensite_CCD(i) = Intensite_int(i)


                                Next
                            Case 2 ' single float
                                FileGet(N_file, Intensite_CCD, Offset + 1)
                            Case 3 ' double
                        End Select

                    End If

            End Select

            FileClose(N_file)
            lemax = Intensite_CCD.AsParallel.Max
            lemin = Intensite_CCD.AsParallel.Min

        Catch ex As Exception
            ' Any failure shows a fixed message without the exception text and returns False.
            MsgBox("Fatal error during reading tif file")
            Read_MSB = False

        End Try
        Read_MSB = Read_MSB


    End Function
    Sub Write(ByVal N_file As Integer)
        ' ecriture
        Dim profilB(5000) As Byte

        '1/ En tete de l'image : 8 octets
        Dim dword1 As Integer = 2771273 ' identifiant pour LSB = & H 2A 49 49 

        Dim Offset_IFD As Integer

        ' Written as an Integer, the header value gives bytes 49 49 2A 00, and the IFD offset 8
        ' follows it directly in the next four bytes.
        FilePut(N_file, dword1, -1)

        Offset_IFD = 8

        Dim val_dword1 As Integer

        Dim non_reserve As UShort

        Dim i As Integer


        FilePut(N_file, Offset_IFD, -1)

        ' ecriture des tags
        ' 2/ ecriture des tags ( IFD) dans l'ordre croissant
        non_reserve = 16 ' nombre de elements a definir

        ' The entry count is a UShort at zero-based byte 8, so the 16 entries fill bytes 10 to
        ' 201.
        FilePut(N_file, non_reserve, Offset_IFD + 1)


        ' Write fills the text fields and their counts and offsets itself, so after a call they
        ' describe the written file and not the last file read.
        Description_Image = Construit_Image_Description()
        Description_Image_NbCar = Description_Image.Length
        ' Bytes 202 to 205 (8 + 2 + 16 × 12 = 202) hold the next-IFD pointer, written as 0, so
        ' text data begins at 206.
        Description_Image_Offset = Offset_IFD + 6 + non_reserve * 12
        FilePut(N_file, 0, Offset_IFD + 3 + non_reserve * 12)

        Nom_Logiciel = Construit_Image_Logiciel()
        Nom_Logiciel_NbCar = Nom_Logiciel.Length
        ' Each text block takes len\4 + 1 four-byte words, always leaving at least one spare byte.
        ' A 300-character description at 206 puts the software name at 510, and the 8-character
        ' 'TORVATRO' then takes 12 bytes, putting the artist at 522.
        Nom_Logiciel_Offset = Description_Image_Offset + (Description_Image_NbCar \ 4 + 1) * 4

        Nom_Artiste = Construit_Image_Artiste()
        Nom_Artiste_NbCar = Nom_Artiste.Length
        Nom_Artiste_Offset = Nom_Logiciel_Offset + (Nom_Logiciel_NbCar \ 4 + 1) * 4

        Nom_Copyright = Construit_Image_Copyright()
        Nom_Copyright_NbCar = Nom_Copyright.Length
        Nom_Copyright_Offset = Nom_Artiste_Offset + (Nom_Artiste_NbCar \ 4 + 1) * 4


        Dim Offset_Resolution As Integer = Nom_Copyright_Offset + (Nom_Copyright_NbCar \ 4 + 1) * 4
        val_dword1 = Offset_Resolution + 16


        ' 2.1 

        Dim i_val As Integer
        Dim word1_val, word2_val As UShort
        Dim dword1_val, dword2_val As Integer

        ' 2.1 largeur de l'image
        i_val = 1
        ' Each entry is written as four fields at fixed places: tag, type, count and value. Type 4
        ' (LONG) with count 1 is used even for small values, which land in the low bytes of the
        ' four-byte field.
        word1_val = &H100
        word2_val = &H4
        dword2_val = NbpixX_CCD ' largeur currente de l'image
        dword1_val = 1

        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)

        '2.2. hauteur de l'image
        i_val = 2
        word1_val = &H101
        word2_val = &H4
        dword2_val = NbpixY_CCD
        dword1_val = 1

        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)

        ' 2.3 bits par pixel

        i_val = 3
        word1_val = &H102
        word2_val = &H4
        dword2_val = Nb_Bit_Pixel
        dword1_val = 1

        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)

        '2.4. no compression
        i_val = 4
        word1_val = &H103
        word2_val = &H4
        dword2_val = 1
        dword1_val = 1


        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)

        ' 2.5 Photometric interp
        i_val = 5
        word1_val = &H106
        word2_val = &H4
        dword2_val = 1
        dword1_val = 1


        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)


        ' 2.6 description de l'image
        ' determination de la longueur des characters
        i_val = 6
        word1_val = &H10E ' 270 decimal

        word2_val = &H2

        dword2_val = Description_Image_Offset
        dword1_val = Description_Image.Length
        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)


        '2.7 strip offset 
        i_val = 7
        word1_val = &H111 'decimal 273
        word2_val = &H4
        dword2_val = val_dword1
        dword1_val = 1
        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)

        ' 2.8 rowsperstrip

        i_val = 8
        word1_val = &H116
        word2_val = &H4
        dword2_val = NbpixY_CCD
        dword1_val = 1
        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)


        ' 2.9 Strip bytecount
        i_val = 9
        word1_val = &H117
        word2_val = &H4
        dword1_val = 1
        ' Byte count of the single strip, e.g. 1024 × 1024 × 16 / 8 = 2,097,152. The / division
        ' yields a Double that is converted back to Integer.
        dword2_val = NbpixX_CCD * NbpixY_CCD * Nb_Bit_Pixel / 8

        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)

        '2.10 resolution X
        i_val = 10
        ' The resolution is 600/1. Numerator and denominator are written at Offset_Resolution, and
        ' the entry's value field holds that offset; the Y pair follows 8 bytes later.
        word1_val = &H11A 'decimal 282
        word2_val = &H5
        Dim dword1_val_unsigned, dword2_val_unsigned As UInteger
        dword1_val_unsigned = 1
        dword2_val_unsigned = CUInt(Offset_Resolution)
        FilePut(N_file, 600, Offset_Resolution + 1)
        FilePut(N_file, 1, Offset_Resolution + 5)
        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val_unsigned, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val_unsigned, Offset_IFD + 11 + (i_val - 1) * 12)

        dword2_val = 1

        '2.11 resolution Y ( couche 2)
        i_val = 11
        word1_val = &H11B 'decimal 283 

        word2_val = &H5
        dword1_val_unsigned = 1
        dword2_val_unsigned = CUInt(Offset_Resolution + 8)
        FilePut(N_file, 600, Offset_Resolution + 9)
        FilePut(N_file, 1, Offset_Resolution + 13)
        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val_unsigned, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val_unsigned, Offset_IFD + 11 + (i_val - 1) * 12)

        dword2_val = 1


        ' 2.12 resolution unit
        i_val = 12
        ' Unit 3 declares the resolution per centimetre.
        word1_val = &H128 'decimal 296
        word2_val = &H4
        dword1_val = 1
        dword2_val = 3

        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)


        '2.13 certains logiciels

        i_val = 13
        word1_val = &H131 'decimal 305 
        word2_val = &H2
        dword2_val = Nom_Logiciel_Offset
        dword1_val = Nom_Logiciel_NbCar
        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)


        '2.14 auteurs

        i_val = 14
        word1_val = &H13B '315 decimal
        word2_val = &H2
        dword2_val = Nom_Artiste_Offset
        dword1_val = Nom_Artiste_NbCar
        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)


        ' 2.16 images copyright (written after 339: entries go in ascending tag order)

        i_val = 16
        word1_val = &H82B0 '33432 decimal
        word2_val = &H2
        dword2_val = Nom_Copyright_Offset
        dword1_val = Nom_Copyright_NbCar
        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)




        ' 2.15 format de l'image

        i_val = 15
        ' SampleFormat is written as type 1 (BYTE) with the value in the first byte of the field:
        ' 1 (unsigned) for 8 and 16 bits, 3 (float) for 32 bits, 4 otherwise. The readers ignore
        ' it for files whose Software text is TORVATRO.
        word1_val = &H153 '339 format echantillon

        word2_val = &H1 ' Byte
        Select Case Nb_Bit_Pixel
            Case 16
                dword2_val = 1

            Case 8
                dword2_val = 1


            Case 32
                dword2_val = 3

            Case Else
                dword2_val = 4


        End Select

        dword1_val = 1

        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)


        ' 3/ ecriture de la legende pour : description
        ' description image
        FilePut(N_file, Description_Image, Description_Image_Offset + 1, False)

        ' Nom logiciel
        FilePut(N_file, Nom_Logiciel, Nom_Logiciel_Offset + 1, False)


        ' Nom Artiste
        FilePut(N_file, Nom_Artiste, Nom_Artiste_Offset + 1, False)

        ' Nom copyright
        FilePut(N_file, Nom_Copyright, Nom_Copyright_Offset + 1, False)

        Dim max_I As Single

        Select Case Nb_Bit_Pixel
            Case 16
                Dim salut_4 As Integer
                ReDim profilB(2 * NbpixX_CCD * NbpixY_CCD - 1)
                ' 16-bit output rescales so the brightest pixel maps to 65534, clamping negatives
                ' at 0. I = 500 with max 1000 gives 32767, stored low byte first as 255 then 127.
                ' A maximum of zero or less is replaced by 1 to avoid dividing by zero.
                max_I = Intensite_CCD.Max
                If max_I <= 0 Then max_I = 1

                For i = 0 To 2 * NbpixX_CCD * NbpixY_CCD - 1 Step 2
                    ' i steps by 2 over bytes, so i / 2 is the pixel index.
                    salut_4 = Math.Max(0, CInt(65534 * Intensite_CCD(i / 2) / max_I))
                    profilB(i + 1) = salut_4 \ 256
                    profilB(i) = salut_4 Mod 256

                Next
                FilePut(N_file, profilB, val_dword1 + 1, False)

            Case 32
                ' 32-bit output writes the Single array as it is, matching the raw-Single read
                ' path used for TORVATRO files.
                FilePut(N_file, Intensite_CCD, val_dword1 + 1, False)

            Case 8

        End Select


        ' close files
        FileClose(N_file)


        '''' le fichier est ecrit avec les parametres

    End Sub
    ''' <summary>
    ''' Writes a shorter little-endian TIFF: a 13-entry IFD with no text tags and no SampleFormat
    ''' entry, the resolution rationals, then the pixels. 8- and 16-bit pixels come from
    ''' Intensite_bytes as already encoded by the caller, and 32-bit pixels from Intensite_CCD.
    ''' N_file is closed at the end.
    ''' </summary>
    Sub Write_2(ByVal N_file As Integer)

        ' ATTENTION TESTE TOUT SIMPLEMENT MAIS MARCHE 
        ' ecriture
        Dim profilB(5000) As Byte

        '1/ En tete de l'image : 8 octets
        Dim dword1 As Integer = 2771273 ' identifiant pour LSB = & H 2A 49 49 

        Dim Offset_IFD As Integer

        FilePut(N_file, dword1, -1)

        Offset_IFD = 8

        Dim non_reserve As UShort


        FilePut(N_file, Offset_IFD, -1)

        ' ecriture des tags
        ' 2/ ecriture des tags ( IFD) dans l'ordre croissant avec decalage de 2
        non_reserve = 13 ' nombre de elements a definir

        FilePut(N_file, non_reserve, Offset_IFD + 1)
        ' decalage pour laisser de la place

        Dim decal As Integer
        ' decal = 8 + 3 + 13 × 12 + 8 = 175 is used as the zero-based start of the resolution
        ' rationals. With 16 bytes for the two rationals, pixel data starts at 191.
        decal = Offset_IFD + 3 + non_reserve * 12 + 8
        Dim Offset_Resolution As Integer = decal
        decal = decal + 16

        ' 2.1 
        Dim i_val As Integer
        Dim word1_val, word2_val As UShort
        Dim dword1_val, dword2_val As Integer

        ' 2.1 type de sous-fichier
        i_val = 1
        ' NewSubfileType 0 marks a plain full-resolution image.
        word1_val = &HFE ' 254 décimal
        word2_val = &H4
        dword2_val = &H0
        dword1_val = 1

        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)

        ' 2.1 largeur de l'image
        i_val = 2
        word1_val = &H100
        word2_val = &H4
        dword1_val = 1
        dword2_val = NbpixX_CCD ' largeur currente de l'image

        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)


        '2.2. hauteur de l'image
        i_val = 3
        word1_val = &H101
        word2_val = &H4
        dword1_val = 1
        dword2_val = NbpixY_CCD

        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)


        ' 2.3 bits par pixel

        i_val = 4
        word1_val = &H102
        word2_val = &H4
        dword1_val = 1
        dword2_val = Nb_Bit_Pixel

        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)


        '2.4. no compression
        i_val = 5
        word1_val = &H103
        word2_val = &H4
        dword1_val = 1
        dword2_val = 1

        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)

        ' 2.5 Photometric interp
        i_val = 6
        word1_val = &H106
        word2_val = &H4
        dword1_val = 1
        dword2_val = 1

        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)

        '2.7 strip offset 
        i_val = 7
        word1_val = &H111 'decimal 273
        word2_val = &H4
        dword1_val = 1
        dword2_val = decal
        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)

        i_val = 8
        ' Samples per pixel, fixed at 1.
        word1_val = &H115 'decimal 277 

        word2_val = &H4
        dword2_val = 1
        dword1_val = 1

        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)


        ' 2.8 rowsperstrip

        i_val = 9
        word1_val = &H116
        word2_val = &H4
        dword1_val = 1
        dword2_val = NbpixY_CCD


        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)


        ' 2.9 Strip bytecount
        i_val = 10
        word1_val = &H117
        word2_val = &H4
        dword1_val = 1
        dword2_val = NbpixX_CCD * NbpixY_CCD * Nb_Bit_Pixel / 8


        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)


        '2.10 resolution X
        i_val = 11
        word1_val = &H11A 'decimal 282
        word2_val = &H5
        Dim dword1_val_unsigned, dword2_val_unsigned As UInteger
        dword1_val_unsigned = 1
        dword2_val_unsigned = CUInt(Offset_Resolution)
        FilePut(N_file, 600, Offset_Resolution + 1)
        FilePut(N_file, 1, Offset_Resolution + 5)
        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val_unsigned, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val_unsigned, Offset_IFD + 11 + (i_val - 1) * 12)

        dword2_val = 1

        '2.11 resolution Y ( couche 2)
        i_val = 12
        word1_val = &H11B 'decimal 283 

        word2_val = &H5
        dword1_val_unsigned = 1
        dword2_val_unsigned = CUInt(Offset_Resolution + 8)
        FilePut(N_file, 600, Offset_Resolution + 9)
        FilePut(N_file, 1, Offset_Resolution + 13)
        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val_unsigned, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val_unsigned, Offset_IFD + 11 + (i_val - 1) * 12)

        dword2_val = 1


        ' 2.12 resolution unit
        i_val = 13
        word1_val = &H128 'decimal 296
        word2_val = &H4
        dword1_val = 1
        ' Unit 2 declares the resolution per inch, unlike the 3 used by Write.
        dword2_val = 2

        FilePut(N_file, word1_val, Offset_IFD + 3 + (i_val - 1) * 12)
        FilePut(N_file, word2_val, Offset_IFD + 5 + (i_val - 1) * 12)
        FilePut(N_file, dword1_val, Offset_IFD + 7 + (i_val - 1) * 12)
        FilePut(N_file, dword2_val, Offset_IFD + 11 + (i_val - 1) * 12)


        '3. ecriture des intensites

        Select Case Nb_Bit_Pixel

            ' The strip byte count declares X × Y × bits / 8 bytes, so Intensite_bytes should hold
            ' that many bytes. Nothing here converts Intensite_CCD for these depths.
            Case 8
                FilePut(N_file, Intensite_bytes, decal + 1, False)

            Case 16

                FilePut(N_file, Intensite_bytes, decal + 1, False)

            Case 32

                FilePut(N_file, Intensite_CCD, decal + 1, False)

        End Select

        FileClose(N_file)

        '''' le fichier est ecrit avec les parametres


    End Sub
    ''' <summary>
    ''' Returns False for non-positive sizes and otherwise compares the pixel count with eight times
    ''' the file length; 1024 × 1024 pixels need at least 131,072 bytes. CLng keeps products such as
    ''' 50000 × 50000 from overflowing Integer.
    ''' </summary>
    Private Function Dimensions_Image_Valides(ByVal N_file As Integer) As Boolean
        ' chaque pixel occupe au moins un bit dans le fichier
        If NbpixX_CCD <= 0 Or NbpixY_CCD <= 0 Then Return False
        Return CLng(NbpixX_CCD) * CLng(NbpixY_CCD) <= 8L * LOF(N_file)
    End Function
    ''' <summary>
    ''' Finds the first occurrence of code and converts the run of digits, '-' and '.' right after
    ''' it with CSng. 'dist:208,pix' gives 208, and '3.25e+019' stops at 'e', giving 3.25. Returns
    ''' -9999 when code is absent or no such character follows, which callers test with their ±9000
    ''' windows.
    ''' </summary>
    Function Extract_Single_Tag(ByRef chaine As String, ByRef code As String) As Single
        ' extraction d'information importantes 

        Dim y, z As Long
        Dim nb_elt2 As Integer
        Dim member As Long
        Dim x As Integer

        y = Len(chaine)
        z = Len(code)
        ' IndexOf is zero-based, so +1 makes x a one-based Mid position, with 0 meaning not found.
        x = chaine.IndexOf(code) + 1

        If x > 0 Then
            member = 0

            ' The scan stops at the first other character, so a space after the colon, as in
            ' 'pixSizeX:  0.081', yields no characters and -9999.
            For i = x + z To y
                nb_elt2 = Asc(Mid(chaine, i, 1))

                If (nb_elt2 > 47 And nb_elt2 < 58) Or nb_elt2 = 45 Or nb_elt2 = 46 Then
                    member = member + 1
                Else
                    Exit For
                End If
            Next i

            If member > 0 Then
                Extract_Single_Tag = CSng(Mid(chaine, x + z, member))
            Else
                Extract_Single_Tag = -9999
            End If


        Else
            Extract_Single_Tag = -9999
        End If

        Extract_Single_Tag = Extract_Single_Tag

    End Function
    ''' <summary>
    ''' Same scan as Extract_Single_Tag except that '.' ends the number: 'GC:60.1201' gives 60 and
    ''' 'Fliplr:3.25e+019' gives 3. The text goes through CSng and is converted to Integer on
    ''' return, and -9999 marks a missing key or value.
    ''' </summary>
    Function Extract_Integer_Tag(ByRef chaine As String, ByRef code As String) As Integer
        ' extraction d'information importantes 

        Dim y, z As Long
        Dim nb_elt2 As Integer
        Dim member As Long
        Dim x As Integer

        y = Len(chaine)
        z = Len(code)
        x = chaine.IndexOf(code) + 1

        If x > 0 Then
            member = 0

            For i = x + z To y
                nb_elt2 = Asc(Mid(chaine, i, 1))

                If (nb_elt2 > 47 And nb_elt2 < 58) Or nb_elt2 = 45 Then
                    member = member + 1
                Else
                    Exit For
                End If
            Next i

            If member > 0 Then
                Extract_Integer_Tag = CSng(Mid(chaine, x + z, member))
            Else
                Extract_Integer_Tag = -9999
            End If


        Else
            Extract_Integer_Tag = -9999
        End If

        Extract_Integer_Tag = Extract_Integer_Tag

    End Function
    ''' <summary>
    ''' Returns everything after code up to the next comma or the end of the text: 'anode:Cu,filtre'
    ''' gives 'Cu', while 'optic:,' or a missing code gives an empty string. Values with commas,
    ''' such as the binning pair, would be cut, which is why the readers parse binning separately.
    ''' </summary>
    Function Extract_String_Tag(ByRef chaine As String, ByRef code As String) As String
        ' extraction d'information importantes 

        Dim y, z As Long
        Dim nb_elt2 As Integer
        Dim member As Long
        Dim x As Integer

        y = Len(chaine)
        z = Len(code)
        x = chaine.IndexOf(code) + 1

        If x > 0 Then
            member = 0

            For i = x + z To y
                nb_elt2 = Asc(Mid(chaine, i, 1))

                If nb_elt2 = Asc(",") Then
                    Exit For
                Else
                    member = member + 1


                End If
            Next i

            Extract_String_Tag = Mid(chaine, x + z, member)


        Else
            Extract_String_Tag = ""
        End If

        Extract_String_Tag = Extract_String_Tag

    End Function

    ''' <summary>
    ''' Builds the comma-separated key:value text that Write stores in the ImageDescription tag.
    ''' Numbers use the '0.###' format, so 20 prints as '20' and 2.3564 as '2.356'. This text has no
    ''' Binning entry, so Read_LSB, which parses the Artist text, takes no values from it.
    ''' </summary>
    Function Construit_Image_Description() As String
        ' ecriture TORVATRO IMAGE DESCRIPTION
        Dim chaine As String
        '  2Theta: -20.000, Phi: 0.0, Theta: 2.356, X-Drive: -0.553 , Y-Drive: -3.694 , Z-Drive: 0.000 , Temperature: 24.4, Shutter: 1.07 , Blur: 0, BrightPixel: -1, Clip: Off, Exposure: (5, 'Second'), XE: High, FrameNumber: 1, FrameSize: Full, FrameTime: 5000, RecordPath: FRAME DISK, RecordNumber: 1, disk_use: 0.5 , OS_thth: -20.000 , OS_chi: 0.15 , OS_phi: 0.00 , OS_th: 2.356 , OS_x: 9.67 , OS_y: 13.95 , OS_z: -0.235 ,  dist: 208 , pixSizeX:  0.081, pixSizeY:  0.081, Xcen:  518.5, Ycen:  518.5, alpha:  0.0,  beta:  0.0,  gamma: 0.0,  lambda: 1.54 ,  calibFilename: AVANTI_ __d208_ax518_ay518_Nz__bx0_cx-1.0_fx1.0_b0_c0_f0, GC: 60.1201, GV: 10.9621,  optic: , anode: Cu,  filtre: Ni, 
        'TORVATRO [2Theta:-20.000,Phi:0.0,Theta:2.356,X-Drive:-0.553,Y-Drive:-3.694,Z-Drive:0.000,Temperature:24.4,Shutter:1.07,Blur:0,RecordTag:2Theta:-20.000,Chi:0.15,Phi:0.00,Theta:2.356,X-Drive:9.67,Y-Drive:13.95,Z-Drive:-0.235,Temperature:,BgPedestal:,Fliplr:3.25e+019,Flipud:1,shutter:200,dist:208,pixSizeX:75,pixSizeY:75,Xcen:525,Ycen:519,alpha:0,beta:0.357,gamma:0.001,lambda:1.54,calibFilename:Cd__d208_ax525.0_ay519.0_Nz__bx0.0_cx-1.0_fx-1.0_b0_c0_f0]

        chaine = ""

        chaine = chaine & "2Theta:" & Omega_CCD.ToString("0.###") & _
            ",Chi:" & Xkhi_CCD.ToString("0.###") & _
            ",Phi:" & Phi_CCD.ToString("0.###") & _
            ",Theta:" & Theta_CCD.ToString("0.###") & _
            ",X-Drive:" & X_Drive.ToString("0.###") & _
            ",Y-Drive:" & Y_Drive.ToString("0.###") & _
            ",Z-Drive:" & Z_Drive.ToString("0.###") & _
            ",shutter:" & Shutter_CCD.ToString("0.###")

        chaine = chaine & ",OS_thth:" & OS_thth_CCD.ToString("0.###") & _
            ",OS_th:" & OS_th_CCD.ToString("0.###") & _
            ",OS_phi:" & OS_phi_CCD.ToString("0.###") & _
            ",OS_chi:" & OS_chi_CCD.ToString("0.###") & _
            ",OS_x:" & OS_X_CCD.ToString("0.###") & _
            ",OS_y:" & OS_Y_CCD.ToString("0.###") & _
            ",OS_z:" & OS_Z_CCD.ToString("0.###")


        chaine = chaine & ",dist:" & Distance_CCD.ToString("0.###") & _
        ",pixSizeX:" & X_Pixel_Size_CCD.ToString("0.###") & _
        ",pixSizeY:" & Y_Pixel_Size_CCD.ToString("0.###") & _
        ",Xcen:" & X_centre_CCD.ToString("0.###") & _
        ",Ycen:" & Y_centre_CCD.ToString("0.###") & _
        ",alpha:" & Alpha_CCD.ToString("0.###") & _
        ",beta:" & Beta_CCD.ToString("0.###") & _
          ",gamma:" & Gamma_CCD.ToString("0.###") & _
          ",lambda:" & Lambda_CCD.ToString("0.###") & _
        ",calibFilename:" & Calibration_File_CCD & _
        ",GC:" & Xray_GC.ToString & _
        ",GV:" & Xray_GV.ToString & _
        ",optic:" & Optics_CCD & ",filtre:" & Xray_Filtre & ",anode:" & Xray_Anode
        Return chaine


    End Function
    ''' <summary>
    ''' Builds the Artist text that Read_LSB parses back: 'TORVATRO [' and ',RecordTag:', then the
    ''' description's keys plus temperature, pedestal, binning, exposure and frame fields, closed by
    ''' ']'. The Binning entry is what lets the readers go on to parse the rest.
    ''' </summary>
    Function Construit_Image_Artiste() As String
        Dim chaine As String

        chaine = "TORVATRO ["

        ' Chi comes from Xkhi_CCD, which a read has already replaced by 90 minus the header value.
        ' Reading, writing and reading again therefore alternates: Chi:0.15 becomes 89.85 after
        ' one read, is written as Chi:89.85, and reads back as 0.15.
        chaine = chaine & ",RecordTag:" & "2Theta:" & Omega_CCD.ToString("0.###") & _
            ",Chi:" & Xkhi_CCD.ToString("0.###") & _
            ",Phi:" & Phi_CCD.ToString("0.###") & _
            ",Theta:" & Theta_CCD.ToString("0.###") & _
            ",X-Drive:" & X_Drive.ToString("0.###") & _
            ",Y-Drive:" & Y_Drive.ToString("0.###") & _
            ",Z-Drive:" & Z_Drive.ToString("0.###") & _
            ",shutter:" & Shutter_CCD.ToString("0.###")

        chaine = chaine & ",OS_thth:" & OS_thth_CCD.ToString("0.###") & _
            ",OS_th:" & OS_th_CCD.ToString("0.###") & _
            ",OS_phi:" & OS_phi_CCD.ToString("0.###") & _
            ",OS_chi:" & OS_chi_CCD.ToString("0.###") & _
            ",OS_x:" & OS_X_CCD.ToString("0.###") & _
            ",OS_y:" & OS_Y_CCD.ToString("0.###") & _
            ",OS_z:" & OS_Z_CCD.ToString("0.###")


        chaine = chaine & ",dist:" & Distance_CCD.ToString("0.###") & _
        ",pixSizeX:" & X_Pixel_Size_CCD.ToString("0.###") & _
        ",pixSizeY:" & Y_Pixel_Size_CCD.ToString("0.###") & _
        ",Xcen:" & X_centre_CCD.ToString("0.###") & _
        ",Ycen:" & Y_centre_CCD.ToString("0.###") & _
        ",alpha:" & Alpha_CCD.ToString("0.###") & _
        ",beta:" & Beta_CCD.ToString("0.###") & _
          ",gamma:" & Gamma_CCD.ToString("0.###") & _
          ",lambda:" & Lambda_CCD.ToString("0.###") & _
        ",calibFilename:" & Calibration_File_CCD & _
        ",GC:" & Xray_GC.ToString & _
        ",GV:" & Xray_GV.ToString & _
        ",optic:" & Optics_CCD & ",filtre:" & Xray_Filtre & ",anode:" & Xray_Anode

        chaine = chaine & ",Temperature:" & Temperature_CCD.ToString("0.###") & _
            ",BgPedestal:" & BgPedestral_CCD.ToString

        ' Written as '(2, 2)' for 2x2 binning; the reader takes the digits before the comma for X,
        ' and Val skips the space before the Y digits.
        chaine = chaine & ",Binning:" & "(" & binning_CCD_X.ToString & ", " & binning_CCD_Y.ToString & ")"

        chaine = chaine & ",BrightPixel:" & BrightPixel_CCD.ToString

        chaine = chaine & ",Clip:" & Clip_CCD.ToString
        ' The exposure is written as (value,'unit'). The readers recognise only 'Second' and
        ' 'Millisec', so any other Exposure_Units_CCD reads back as 1.01.
        chaine = chaine & ",Exposure:(" & Exposure_CCD.ToString & ",'" & Exposure_Units_CCD & "')" & _
        ",FlatField:" & FlatField_CCD.ToString & _
             "" & _
                     ",Fliplr:" & Flip_LR_CCD.ToString & _
                     ",Flipud:" & Flip_UD_CCD.ToString & _
                     ",FrameNumber:" & FrameNumber_CCD.ToString & _
                      ",FrameTime:" & FrameTime_CCD.ToString & _
                       ",RecordNumber:" & RecordNumber_CCD.ToString & ",RecordPath:" & RecordPath_CCD

        chaine = chaine & "]"
        Return chaine

    End Function
    ''' <summary>
    ''' The exact text 'TORVATRO' in the Software tag makes both readers load 32-bit pixels as raw
    ''' Singles.
    ''' </summary>
    Function Construit_Image_Logiciel() As String
        Construit_Image_Logiciel = "TORVATRO"

    End Function
    Function Construit_Image_Copyright() As String
        Construit_Image_Copyright = "Ahaha"

    End Function


End Class
