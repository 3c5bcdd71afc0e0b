' Loads detector images from TIFF, BMP, raw dump and HDF5 files into byte or Single arrays, writes
' raw and TIFF files, rescales intensity ranges and runs smoothing filters on Single images. TIFF
' is read in two ways: by walking the header and IFD with 1-based FileGet positions
' (Img___Read_TIFF and its variant), or through GDI+ with a grey conversion. BMP has two separate
' parsers, and Img___Read_File_to_Sng1D picks a reader from the file extension and turns the bytes
' into Single values. On the processing side, ImgProcessing___BinningBasedFilter chains binning,
' Gaussian convolution (kernel plus border padding), bilinear resampling and a second convolution,
' then divides the image in place by the resulting background. No state is shared between calls:
' the FileOpen-based routines take a number from FreeFile and close it before a normal return, and
' several routines hand back their input array itself, not a copy, when there is nothing to do.
Imports System
Imports System.IO
Imports System.Math
Imports HDF5DotNet
Imports System.IO.Compression
Imports System.Threading
Imports System.Drawing.Imaging

Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Imports System.Drawing
Imports System.Reflection


Module MOD_Image

#Region "Types"

    ''' <summary>
    ''' Describes one raw frame. The caller sets W, H and pixoct before Img___RAW_Read so les_bytes
    ''' can be sized to W*H*pixoct bytes, and calib_present decides whether three Single values
    ''' follow the pixels in the file. Example: 640 x 480 at 2 bytes per pixel gives 614,400 pixel
    ''' bytes, plus 12 more bytes when calibration is present.
    ''' </summary>
    Public Structure RAW_Kiku
        Dim les_bytes() As Byte
        Dim H As Integer
        Dim W As Integer
        Dim pixoct As Integer
        Dim calib_present As Boolean
        ''' <summary>
        ''' Three Single values (indices 0 to 2) stored right after the pixel bytes; the readers
        ''' size it with ReDim calib(2) whether or not the file carries them.
        ''' </summary>
        Dim calib() As Single
    End Structure

    ''' <summary>
    ''' Filled by the two IFD parsers and by LireTIFF. It mixes decoded result fields with scratch
    ''' values (Data_Value, Data_Value_short, Tag_Id, Data_Type, Data_Count) that the tag loop
    ''' overwrites on every entry, so after a read only the named result fields describe the image.
    ''' </summary>
    Public Structure Fichier_TIFF
        ''' <summary>
        ''' Holds the literal strings "BIG ENDIAN" or "LITTLE ENDIAN" from the parsers, or "II" from
        ''' LireTIFF, and stays Nothing if the first byte is neither 'M' nor 'I'; callers compare it
        ''' to "BIG ENDIAN" verbatim, so every other value means no byte swap.
        ''' </summary>
        Dim TIFF_endian As String
        Dim Id_TIFF As Integer
        Dim Data_Count As Integer
        Dim Data_Value As Integer
        Dim I4_dummy As Integer
        Dim Nb_blabla As Integer
        Dim Offset As Integer
        ''' <summary>
        ''' Unsigned form of the 16-bit Tag_Id, which is what the Select in the parsers compares
        ''' against.
        ''' </summary>
        Dim Tag_Id_I4 As Integer
        Dim Nb_Tag As Short
        Dim Tag_Id As Short
        Dim Data_Type As Short
        ''' <summary>
        ''' Pixel bytes in file order, Nb_Oct_Pixel * NbpixX_CCD * NbpixY_CCD long for the IFD
        ''' parsers; LireTIFF stores one grey byte per pixel here instead.
        ''' </summary>
        Dim Intensite_lu() As Byte
        Dim ii As Integer
        Dim iii As Integer
        Dim j As Integer
        Dim jj As Integer
        Dim jjj As Integer
        Dim Som As Integer
        Dim car1 As String
        Dim Blabla() As Byte
        Dim Nb_Bit_Pixel As Integer
        ''' <summary>
        ''' Bytes per pixel derived from tag 258 as Nb_Bit_Pixel / 8, rounded half to even by the
        ''' Integer assignment.
        ''' </summary>
        Dim Nb_Oct_Pixel As Integer
        Dim N_file As Integer
        Dim Data_Value_byte As Byte
        Dim Data_Value_short As Short
        Dim Tag_Text As String
        Dim NbpixX_CCD As Integer
        Dim NbpixY_CCD As Integer
        Dim Description_Image As String
        ''' <summary>
        ''' Each *_NbCar and *_Offset pair holds a string's byte count and its file offset taken
        ''' from the IFD entry; the text itself is not loaded, so a caller must seek to the offset
        ''' to read it.
        ''' </summary>
        Dim Description_Image_NbCar As Integer
        Dim Description_Image_Offset As Integer
        Dim Nom_Logiciel As String
        Dim Nom_Logiciel_NbCar As Integer
        Dim Nom_Logiciel_Offset As Integer
        Dim Nom_Artiste As String
        Dim Nom_Artiste_NbCar As Integer
        Dim Nom_Artiste_Offset As Integer
        Dim Nom_Copyright As String
        Dim Nom_Copyright_NbCar As Integer
        Dim Nom_Copyright_Offset As Integer
        ''' <summary>
        ''' Every character found after the pixel block up to end of file, filled only by
        ''' Img___Read_TIFF; Nb_blabla holds the number of reads minus one.
        ''' </summary>
        Dim gros_text As String
    End Structure

    ''' <summary>
    ''' Header fields of a BMP file in file order (signature, file size, reserved, pixel data
    ''' offset, header size, width, height, planes, bits per pixel, compression, image size,
    ''' resolutions, palette counts), followed by the palette and the grey result. nb_pixel holds
    ''' the bit depth, not a pixel count.
    ''' </summary>
    Public Structure Fichier_BMP
        Dim txt() As Char
        Dim taille As Integer
        Dim vide As Integer
        Dim offset As Integer
        Dim taille_h As Integer
        Dim X_pixel As Integer
        Dim Y_pixel As Integer
        Dim Nb_Plan As Short
        Dim nb_pixel As Short
        Dim code_compression As Integer
        Dim Taille_Image As Integer
        Dim nb_Xpixel_m As Integer
        Dim nb_Ypixel_m As Integer
        Dim nb_couleur As Integer
        Dim nb_couleur_util As Integer
        ''' <summary>
        ''' The two readers lay this out differently: Img___Read_BMP uses a (4, 256) array indexed
        ''' from 1, while LireBMP uses (3, count - 1) indexed from 0 in blue, green, red, alpha
        ''' order.
        ''' </summary>
        Dim couleur(,) As Byte
        ''' <summary>
        ''' One grey byte per pixel, X_pixel * |Y_pixel| entries, stored row after row.
        ''' </summary>
        Dim intens() As Byte
    End Structure
    ''' <summary>
    ''' Summary of an HDF5 acquisition built by Img___Read_H5: frame count and frame size from the
    ''' dataset dimensions, a guessed sample width, and the number of file bytes not taken by
    ''' samples.
    ''' </summary>
    Public Structure H5_entete
        Dim NX_kiku As Integer
        Dim NY_kiku As Integer
        Dim Nb_kiku As Integer
        Dim pix_oct As Integer
        ''' <summary>
        ''' Long because it is a difference of file sizes: filesize minus Nb_kiku * NX_kiku *
        ''' NY_kiku * pix_oct.
        ''' </summary>
        Dim shift_kiku As Long
    End Structure

    Public Structure Image_BMP_24b
        Dim bmType As Integer
        Dim bmWidth As Integer
        Dim bmHeight As Integer
        Dim bmWidthBytes As Integer
        Dim bmPlanes As Integer
        Dim bmBitsPixel As Integer
        Dim bmBits As Integer
    End Structure


#End Region

#Region "I/O"

    ''' <summary>
    ''' Copies the first pixoct * NbpixX * NbpixY bytes of intensite into an X_2D_Fichier_TIFF
    ''' object, then has its Write_2 write the file through the handle opened here. intensite must
    ''' hold at least that many bytes or the copy loop raises. Example: 512 x 512 at 2 bytes copies
    ''' 524,288 bytes and sets Nb_Bit_Pixel to 16.
    ''' </summary>
    Public Sub Img___Save_Bytes1D_to_TIFF(ByVal Nom_TIFF As String, ByVal intensite() As Byte,
                                          ByVal pixoct As Integer, ByVal NbpixX As Integer, ByVal NbpixY As Integer)

        Dim Elem_Fichier_TIFF As New X_2D_Fichier_TIFF

        Dim num_lecture As Integer
        num_lecture = FreeFile()
        ' The old file is deleted first because Binary-mode FileOpen does not truncate an existing
        ' file, so a smaller image written over a larger one would keep stale bytes at its end.
        If System.IO.File.Exists(Nom_TIFF) Then System.IO.File.Delete(Nom_TIFF)
        FileOpen(num_lecture, Nom_TIFF, OpenMode.Binary, OpenAccess.Write)
        With Elem_Fichier_TIFF
            ' Bit depth is derived from byte depth (pixoct 2 gives 16); the CCD size fields repeat
            ' the pixel counts so both sets agree.
            .Nb_Bit_Pixel = pixoct * 8
            .Nb_Pixel_X = NbpixX
            .Nb_pixel_Y = NbpixY
            .NbpixX_CCD = NbpixX
            .NbpixY_CCD = NbpixY
            ReDim .Intensite_bytes(pixoct * .Nb_Pixel_X * .Nb_pixel_Y - 1)
            For i = 0 To pixoct * .Nb_Pixel_X * .Nb_pixel_Y - 1
                .Intensite_bytes(i) = intensite(i)
            Next i
        End With

        ' Write_2 takes the file number rather than a path, so the handle must be open before the
        ' call and is closed right after it.
        Elem_Fichier_TIFF.Write_2(num_lecture)
        FileClose(num_lecture)

    End Sub
    ''' <summary>
    ''' Parses the TIFF header and IFD and returns the raw pixel bytes in file order. Header fields
    ''' are read in the file's byte order; for the pixels it is only recorded in TIFF_endian, and
    ''' Img___Read_File_to_Sng1D swaps the pixel bytes when it sees "BIG ENDIAN". Strings such as
    ''' the description, software and artist are not read: only their length (Data_Count) and file
    ''' offset are stored.
    ''' </summary>
    Public Function Img___Read_TIFF(ByVal lefichier As String) As Fichier_TIFF
        '***************************
        '   DESCRIPTION DES TAGS
        '   lecture successive
        '***************************
        '   254: new subfile type: ????? (ento = 0)
        '   256 : nb pix in x ->  => CCD_BIN       
        '   257 : nb pix in y ->  => CCD_BIN
        '   258 : bits per pixel -> => CCD RESOL+sign
        '   259 : data compression -> => CCD RESOL
        '   262 : photometric interpretation: ????? (ento = 1)
        '   269 : document name 269 -> sautee
        '   270 : Image description -> text
        '   273 : strip offset : Data_Value(ento) = offset : numero de l octet ou commence les donnees
        '   274 : orientation -> 274
        '   277 : samples per pixel (ento = 1 -> monochrome) -> samples per pixel (binning ?)
        '   278 : rows per strip -> yo for Oxford
        '   279 : strip byte counts -> => CCD RESOL+sign
        '   282 : X resolution -> Resolution_x
        '   283 : Y resolution -> Resolution_y
        '   284 : planar configuration
        '   296 : Resolution UNIT -> Resolution_Unit
        '   305 : Software -> aspect
        '   306 : Creation Time
        '   296 : Resolution_Unit : None/inch/cm
        '   315 : Auteur
        '   320 : Palette Color Map -> palette_color_map
        '   332 : InkSet
        '   33432 : Auteur Oxford -> => nom auteur oxford
        ' Tags non lus
        '   700 : XML_Packet
        '   339 : SampleFormat
        '   36864...36880 : tags pour EXIF??? -> exif_tags

        Dim Elem_Fichier_TIFF As New Fichier_TIFF

        ' FreeFile picks an unused VB file number; the two Throw statements and the normal return
        ' each close it first.
        Dim num_lecture As Integer
        num_lecture = FreeFile()
        ' OpenShare.Shared lets other processes keep the file open during the read. FileGet
        ' positions are 1-based, which is why every byte offset taken from the file gets + 1
        ' below.
        FileOpen(num_lecture, lefichier, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

        '**********************************
        '   LECTURE DU HEADER
        '**********************************
        Dim car As Char
        ' Byte 0 is the order mark: 'M' for big-endian ("MM") and 'I' for little-endian ("II");
        ' any other byte leaves TIFF_endian Nothing and the parse proceeds as little-endian.
        FileGet(num_lecture, car)
        If car = "M" Then
            Elem_Fichier_TIFF.TIFF_endian = "BIG ENDIAN"
        End If
        If car = "I" Then
            Elem_Fichier_TIFF.TIFF_endian = "LITTLE ENDIAN"
        End If

        ' The next read passes an explicit position, so these three reads only step past the order
        ' mark and version field and do not decide where it lands.
        FileGet(num_lecture, car)
        FileGet(num_lecture, car)
        FileGet(num_lecture, car)
        '**********************************

        Dim Offset_First_IFD As Integer
        ' 1-based position 5 means bytes 4 to 7, where the header stores the offset of the first
        ' IFD. FileGet decodes it little-endian, hence the swap for "MM" files: bytes 00 00 00 08
        ' read as 134217728 and swap back to 8.
        FileGet(num_lecture, Offset_First_IFD, 5)
        Dim big_endian As Boolean = (Elem_Fichier_TIFF.TIFF_endian = "BIG ENDIAN")
        If big_endian Then Offset_First_IFD = TIFF___Swap_Int(Offset_First_IFD)
        ' An IFD offset below 8 would overlap the 8-byte header, so the tags are skipped. With
        ' Nb_Tag 0 the dimensions stay 0, the image size computes to 0 and Intensite_lu becomes an
        ' empty array.
        If Offset_First_IFD < 8 Then
            Dim msg As String
            msg = "The header of the *.tiff file is smaler than expected, continue with default settings."
            Dim mssage_utilisateur As New MessageBox(msg, False, False, "info")
            ' Both answers lead to the same default path; the dialog only informs the user.
            Select Case mssage_utilisateur.ShowDialog
                Case DialogResult.Yes
                Case DialogResult.No
            End Select
            Elem_Fichier_TIFF.Offset = 9 'It starts from 8 so I put it 9
            Elem_Fichier_TIFF.Nb_Tag = 0
        End If

        '       lectures des tags
        If Offset_First_IFD >= 8 Then FileGet(num_lecture, Elem_Fichier_TIFF.Nb_Tag, Offset_First_IFD + 1)
        ' The entry count is a 16-bit value stored at the IFD offset itself (1-based position
        ' Offset_First_IFD + 1) and is swapped for "MM" files.
        If big_endian Then Elem_Fichier_TIFF.Nb_Tag = TIFF___Swap_Short(Elem_Fichier_TIFF.Nb_Tag)
        ' Tag_Text collects a readable summary: one CRLF-terminated line per reported tag,
        ' starting with the count.
        Elem_Fichier_TIFF.Tag_Text = "# Tags : " & CStr(Elem_Fichier_TIFF.Nb_Tag) & vbCr & vbLf
        Dim pos_fleche As Integer
        pos_fleche = 0

        ' Each IFD entry is 12 bytes: tag (2), type (2), count (4), then a 4-byte value or offset,
        ' so entry ii starts 2 + (ii - 1) * 12 bytes after the IFD offset. Example with the IFD at
        ' 8, third entry: tag at 1-based position 8 + 2 + 1 + 24 = 35, type at 37, count at 39,
        ' value at 43.
        For ii = 1 To Elem_Fichier_TIFF.Nb_Tag
            FileGet(num_lecture, Elem_Fichier_TIFF.Tag_Id, Offset_First_IFD + 2 + 1 + (ii - 1) * 12 + pos_fleche)
            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Type, Offset_First_IFD + 4 + 1 + (ii - 1) * 12 + pos_fleche)
            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Count, Offset_First_IFD + 6 + 1 + (ii - 1) * 12 + pos_fleche)
            ' Tag, type and count are swapped together so the Select below compares real tag
            ' numbers for "MM" files.
            If big_endian Then
                Elem_Fichier_TIFF.Tag_Id = TIFF___Swap_Short(Elem_Fichier_TIFF.Tag_Id)
                Elem_Fichier_TIFF.Data_Type = TIFF___Swap_Short(Elem_Fichier_TIFF.Data_Type)
                Elem_Fichier_TIFF.Data_Count = TIFF___Swap_Int(Elem_Fichier_TIFF.Data_Count)
            End If
            ' Short holds tag numbers only up to 32767, so adding 65536 restores the unsigned
            ' value: 37120 arrives as -28416, and 33432 arrives as -32104.
            If Elem_Fichier_TIFF.Tag_Id < 0 Then
                Elem_Fichier_TIFF.Tag_Id_I4 = Elem_Fichier_TIFF.Tag_Id + 65536
            Else
                Elem_Fichier_TIFF.Tag_Id_I4 = Elem_Fichier_TIFF.Tag_Id
            End If

            ' Only tags that feed a result field or Tag_Text are decoded. The listed empty cases
            ' and any tag not listed do nothing, so unknown tags never stop the parse.
            Select Case Elem_Fichier_TIFF.Tag_Id_I4
                Case 254
                    '**************************************
                    'TAG 254 : New Subfile Type
                    '**************************************
                    Select Case Elem_Fichier_TIFF.Data_Type
                        Case 3
                            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value_short, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                            If Elem_Fichier_TIFF.Data_Value_short < 0 Then
                                Elem_Fichier_TIFF.Data_Value = Elem_Fichier_TIFF.Data_Value_short + 65536
                            Else
                                Elem_Fichier_TIFF.Data_Value = Elem_Fichier_TIFF.Data_Value_short
                            End If
                        Case 4
                            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    End Select

                Case 255
                    '**************************************
                    'TAG 255 : Old Subfile Type
                    '**************************************

                Case 256
                    '**************************************
                    'TAG 256 : Pixels X
                    '**************************************
                    Select Case Elem_Fichier_TIFF.Data_Type
                        ' Type 3 is SHORT and type 4 is LONG. A SHORT sits in the first two bytes
                        ' of the 4-byte value field, so both are read from the same position and
                        ' the SHORT is widened as unsigned: a width of 40000 reads as -25536 and
                        ' becomes 40000 again.
                        Case 3
                            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value_short, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                            If big_endian Then Elem_Fichier_TIFF.Data_Value_short = TIFF___Swap_Short(Elem_Fichier_TIFF.Data_Value_short)
                            If Elem_Fichier_TIFF.Data_Value_short < 0 Then
                                Elem_Fichier_TIFF.Data_Value = Elem_Fichier_TIFF.Data_Value_short + 65536
                            Else
                                Elem_Fichier_TIFF.Data_Value = Elem_Fichier_TIFF.Data_Value_short
                            End If
                        Case 4
                            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                            If big_endian Then Elem_Fichier_TIFF.Data_Value = TIFF___Swap_Int(Elem_Fichier_TIFF.Data_Value)
                    End Select
                    ' NbpixX_CCD takes whatever Data_Value holds after the type switch; for a type
                    ' other than 3 or 4 that is still the value left by an earlier entry.
                    Elem_Fichier_TIFF.NbpixX_CCD = Elem_Fichier_TIFF.Data_Value
                    Elem_Fichier_TIFF.Tag_Text = Elem_Fichier_TIFF.Tag_Text & "# Pixels X: " & Elem_Fichier_TIFF.NbpixX_CCD.ToString & vbCr & vbLf

                Case 257
                    '**************************************
                    '   Pixels Y
                    '**************************************
                    Select Case Elem_Fichier_TIFF.Data_Type
                        Case 3
                            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value_short, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                            If big_endian Then Elem_Fichier_TIFF.Data_Value_short = TIFF___Swap_Short(Elem_Fichier_TIFF.Data_Value_short)
                            If Elem_Fichier_TIFF.Data_Value_short < 0 Then
                                Elem_Fichier_TIFF.Data_Value = Elem_Fichier_TIFF.Data_Value_short + 65536
                            Else
                                Elem_Fichier_TIFF.Data_Value = Elem_Fichier_TIFF.Data_Value_short
                            End If
                        Case 4
                            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                            If big_endian Then Elem_Fichier_TIFF.Data_Value = TIFF___Swap_Int(Elem_Fichier_TIFF.Data_Value)
                    End Select
                    Elem_Fichier_TIFF.NbpixY_CCD = Elem_Fichier_TIFF.Data_Value
                    Elem_Fichier_TIFF.Tag_Text = Elem_Fichier_TIFF.Tag_Text & "# Pixels Y: " & Elem_Fichier_TIFF.NbpixY_CCD.ToString & vbCr & vbLf

                Case 258
                    '**************************************
                    '   BITS PER PIXEL
                    '**************************************
                    'Data_Type = 3 (WORD , 2 octets) donc donnees a 2 octets
                    FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value_short, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    If big_endian Then Elem_Fichier_TIFF.Data_Value_short = TIFF___Swap_Short(Elem_Fichier_TIFF.Data_Value_short)
                    ' The value is taken straight from the entry's value field as a 16-bit number.
                    Elem_Fichier_TIFF.Nb_Bit_Pixel = Elem_Fichier_TIFF.Data_Value_short
                    Elem_Fichier_TIFF.Tag_Text = Elem_Fichier_TIFF.Tag_Text & "# bits/pixel: " & Elem_Fichier_TIFF.Nb_Bit_Pixel.ToString & vbCr & vbLf
                    ' Assigning the Double quotient to an Integer rounds half to even: 8 gives 1,
                    ' 16 gives 2, 12 gives 2 (1.5), and 4 gives 0 (0.5).
                    Elem_Fichier_TIFF.Nb_Oct_Pixel = Elem_Fichier_TIFF.Nb_Bit_Pixel / 8

                Case 259
                    '**************************************
                    '   COMPRESSION
                    '**************************************
                    'tiff donnees non compressees : data compression := 1
                    FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value_short, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    ' Compression is only reported in Tag_Text; the pixel bytes are read as they
                    ' are, whatever the value.
                    If big_endian Then Elem_Fichier_TIFF.Data_Value_short = TIFF___Swap_Short(Elem_Fichier_TIFF.Data_Value_short)
                    Elem_Fichier_TIFF.Tag_Text = Elem_Fichier_TIFF.Tag_Text & "# data compression: " & Elem_Fichier_TIFF.Data_Value_short.ToString & vbCr & vbLf
                Case 262
                    '**************************************
                    '   Photometric Interpretation
                    '**************************************
                    'Photometric Interpretation  = 1 (black minimale ) : 4 affichage donnees monochromes
                    FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value_short, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    ' Reported in Tag_Text only; it does not change how the pixels are read.
                    If big_endian Then Elem_Fichier_TIFF.Data_Value_short = TIFF___Swap_Short(Elem_Fichier_TIFF.Data_Value_short)
                    Elem_Fichier_TIFF.Tag_Text = Elem_Fichier_TIFF.Tag_Text & "# Photometric Interpretationn: " & Elem_Fichier_TIFF.Data_Value_short.ToString & vbCr & vbLf

                Case 266
                    '**************************************
                    '   Fill Order
                    '**************************************
                    'Fill Order 1 : all padding bits before bit 8 in the byte
                    'Fill Order 2 : all padding bits after bit 8 in the byte

                Case 269
                    '**************************************
                    '   Document Name
                    '**************************************

                Case 270
                    '**************************************
                    '   Image description
                    '**************************************
                    Elem_Fichier_TIFF.Description_Image_NbCar = Elem_Fichier_TIFF.Data_Count
                    ' For this text tag the value field holds the string's file offset;
                    ' Data_Count, read before the Select, gives its length.
                    FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    If big_endian Then Elem_Fichier_TIFF.Data_Value = TIFF___Swap_Int(Elem_Fichier_TIFF.Data_Value)
                    Elem_Fichier_TIFF.Description_Image_Offset = Elem_Fichier_TIFF.Data_Value


                Case 273
                    '**************************************
                    '   STRIP OFFSET
                    '**************************************
                    'Strip Offset, Data Type = 4 (LONG , 4 octets), .Data_Value(i) represente le Offset: position de l octet ou commence l'image (pour donnees non compressees)
                    FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    ' The value field is read as one LONG and used as the 0-based start of the
                    ' pixel block; the pixel read below adds 1 for FileGet.
                    If big_endian Then Elem_Fichier_TIFF.Data_Value = TIFF___Swap_Int(Elem_Fichier_TIFF.Data_Value)
                    Elem_Fichier_TIFF.Offset = Elem_Fichier_TIFF.Data_Value

                Case 274
                    '**************************************
                    '   Orientation
                    '**************************************

                Case 277
                    '**************************************
                    '   Samples Per Pixel
                    '**************************************
                    Select Case Elem_Fichier_TIFF.Data_Type
                        Case 3
                            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value_short, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                            If Elem_Fichier_TIFF.Data_Value_short < 0 Then
                                Elem_Fichier_TIFF.Data_Value = Elem_Fichier_TIFF.Data_Value_short + 65536
                            Else
                                Elem_Fichier_TIFF.Data_Value = Elem_Fichier_TIFF.Data_Value_short
                            End If
                        Case 4
                            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    End Select
                    '   samples per pixel: doit etre = 1 pour les mono ?

                Case 278
                    '   	rows per strip = 16 (# of rows in each strip)
                Case 279
                    'strip byte counts -> => CCD RESOL
                Case 282
                    '   X resolution
                    Select Case Elem_Fichier_TIFF.Data_Type
                        ' Type 5 is RATIONAL, whose value field holds an offset to the numerator
                        ' and denominator; only that offset lands in the scratch Data_Value, and
                        ' no result field keeps it.
                        Case 5
                            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    End Select

                Case 283
                    '   Y resolution
                    Select Case Elem_Fichier_TIFF.Data_Type
                        Case 5
                            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    End Select
                Case 284
                    '   planar configuration
                Case 296
                    '   Resolution Unit
                    FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value_short, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    ' Reported in Tag_Text, with the meaning of values 1 to 3 spelled out in the
                    ' label.
                    If big_endian Then Elem_Fichier_TIFF.Data_Value_short = TIFF___Swap_Short(Elem_Fichier_TIFF.Data_Value_short)
                    Elem_Fichier_TIFF.Tag_Text = Elem_Fichier_TIFF.Tag_Text & "# Resolution Unit  = 1 (none), = 2 (inch), = 3 (cm)): " & Elem_Fichier_TIFF.Data_Value_short.ToString & vbCr & vbLf
                Case 305
                    '**************************************
                    '   Nom du logiciel Oxford
                    '**************************************
                    Elem_Fichier_TIFF.Nom_Logiciel_NbCar = Elem_Fichier_TIFF.Data_Count
                    ' Same pattern as tag 270: the length comes from Data_Count and the file
                    ' offset from the value field.
                    FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    If big_endian Then Elem_Fichier_TIFF.Data_Value = TIFF___Swap_Int(Elem_Fichier_TIFF.Data_Value)
                    Elem_Fichier_TIFF.Nom_Logiciel_Offset = Elem_Fichier_TIFF.Data_Value

                Case 306
                    '**************************************
                    '   Time 
                    '**************************************
                    'date <_> heure 

                Case 315
                    '**************************************
                    '   Nom de l'artiste/auteur
                    '**************************************
                    Elem_Fichier_TIFF.Nom_Artiste_NbCar = Elem_Fichier_TIFF.Data_Count
                    FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    If big_endian Then Elem_Fichier_TIFF.Data_Value = TIFF___Swap_Int(Elem_Fichier_TIFF.Data_Value)
                    Elem_Fichier_TIFF.Nom_Artiste_Offset = Elem_Fichier_TIFF.Data_Value

                Case 320
                    ' palette color map : tableau de couleurs
                Case 332
                    '   InkSet (expected)
                Case 339
                    '   SampleFormat
                Case 700
                    '   XML packet
                    FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                ' 33432 exceeds 32767, so it matches only through Tag_Id_I4 after the +65536
                ' correction; its text is located by count and offset like tags 270, 305 and 315.
                Case 33432 ' -> 33432 : Auteur Oxford
                    '**************************************
                    '   Nom du constructeur/auteur
                    '**************************************
                    Elem_Fichier_TIFF.Nom_Copyright_NbCar = Elem_Fichier_TIFF.Data_Count
                    FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    If big_endian Then Elem_Fichier_TIFF.Data_Value = TIFF___Swap_Int(Elem_Fichier_TIFF.Data_Value)
                    Elem_Fichier_TIFF.Nom_Copyright_Offset = Elem_Fichier_TIFF.Data_Value

                ' The EXIF range and the cases after it are recognised so they fall into no-op
                ' branches; 51122 reads its value into the scratch Data_Value, which no named
                ' result field keeps.
                Case 36864 To 36880
                    'Tags pour EXIF

                Case 37120
                    '    subfile displayed as thumbnail
                Case 51122
                    '    private tag??
                    FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
            End Select

        Next ii

        Dim Taille_Image As Long
        ' The product is formed in Long so that, for example, 2 bytes x 40000 x 40000 = 3.2e9 does
        ' not overflow Integer before it is compared with the file length.
        Taille_Image = CLng(Elem_Fichier_TIFF.Nb_Oct_Pixel) * Elem_Fichier_TIFF.NbpixX_CCD * Elem_Fichier_TIFF.NbpixY_CCD
        ' The test rejects negative sizes and blocks larger than the whole file; it compares
        ' against the full length, not the bytes after Offset, and leaves a block that runs past
        ' the end to the read below and its retry.
        If Elem_Fichier_TIFF.Nb_Oct_Pixel < 0 OrElse Elem_Fichier_TIFF.NbpixX_CCD < 0 OrElse Elem_Fichier_TIFF.NbpixY_CCD < 0 OrElse Taille_Image > LOF(num_lecture) Then
            FileClose(num_lecture)
            Throw New InvalidDataException("The image size in the *.tiff header does not match the file.")
        End If

        ' At most two attempts are made. The first reads at the strip offset; if FileGet throws,
        ' the second reads once more from byte 8, just after the header. A second failure closes
        ' the file and rethrows.
        Do
            '*********************************
            ' LECTURE DE L'IMAGE (en 1 byte)
            '*********************************
            ReDim Elem_Fichier_TIFF.Intensite_lu(Taille_Image - 1)
            Try
                ' With a byte array argument FileGet reads Intensite_lu.Length bytes starting at
                ' 1-based position Offset + 1.
                FileGet(num_lecture, Elem_Fichier_TIFF.Intensite_lu, Elem_Fichier_TIFF.Offset + 1, , )

                Exit Do
            Catch ex As Exception
                ' If the fallback position has already failed there is nothing left to try, so the
                ' handle is closed before the exception propagates.
                If Elem_Fichier_TIFF.Offset = 8 Then
                    FileClose(num_lecture)
                    Throw
                End If
                ' Moving to byte 8 overwrites the tag 273 value, so Offset in the result is the
                ' position actually used for the pixels.
                Elem_Fichier_TIFF.Offset = 8
            End Try
        Loop


        '**************************************
        '   Blabla a la fin du fichier
        '**************************************
        Dim Pos_fin As Long
        ' Pos_fin is the 0-based byte just past the pixel block. Reading at Pos_fin + Cpt with Cpt
        ' starting at 1 lands on that byte first, because FileGet positions are 1-based.
        Pos_fin = Elem_Fichier_TIFF.Offset + Elem_Fichier_TIFF.Nb_Oct_Pixel * Elem_Fichier_TIFF.NbpixX_CCD * Elem_Fichier_TIFF.NbpixY_CCD

        Dim Cpt As Integer
        Cpt = 0

        Dim car1 As Char
        Elem_Fichier_TIFF.gros_text = ""
        ' Reads single characters after the pixel block until the handle reports EOF, appending
        ' each to gros_text.
        While Not EOF(num_lecture)
            Cpt = Cpt + 1
            FileGet(num_lecture, car1, Pos_fin + Cpt)
            Elem_Fichier_TIFF.gros_text = Elem_Fichier_TIFF.gros_text & car1
        End While
        ' With no trailing data the loop may not run at all, in which case the value is -1.
        Elem_Fichier_TIFF.Nb_blabla = Cpt - 1


        FileClose(num_lecture)

        Return Elem_Fichier_TIFF


    End Function

    ''' <summary>
    ''' Same header parsing, IFD walk, size check and two-attempt pixel read as Img___Read_TIFF. It
    ''' differs in two ways: it does not collect the text after the pixel block, so gros_text and
    ''' Nb_blabla stay unset, and its tag 51122 branch reads nothing.
    ''' </summary>
    Public Function Img___Read_TIFF_not_oxford(ByVal lefichier As String) As Fichier_TIFF
        '***************************
        '   DESCRIPTION DES TAGS
        '   lecture successive
        '***************************
        '   254: new subfile type: ????? (ento = 0)
        '   256 : nb pix in x ->  => CCD_BIN       
        '   257 : nb pix in y ->  => CCD_BIN
        '   258 : bits per pixel -> => CCD RESOL+sign
        '   259 : data compression -> => CCD RESOL
        '   262 : photometric interpretation: ????? (ento = 1)
        '   269 : document name 269 -> sautee
        '   270 : Image description -> text
        '   273 : strip offset : Data_Value(ento) = offset : numero de l octet ou commence les donnees
        '   274 : orientation -> 274
        '   277 : samples per pixel (ento = 1 -> monochrome) -> samples per pixel (binning ?)
        '   278 : rows per strip -> yo for Oxford
        '   279 : strip byte counts -> => CCD RESOL+sign
        '   282 : X resolution -> Resolution_x
        '   283 : Y resolution -> Resolution_y
        '   284 : planar configuration
        '   296 : Resolution UNIT -> Resolution_Unit
        '   305 : Software -> aspect
        '   306 : Creation Time
        '   296 : Resolution_Unit : None/inch/cm
        '   315 : Auteur
        '   320 : Palette Color Map -> palette_color_map
        '   332 : InkSet
        '   33432 : Auteur Oxford -> => nom auteur oxford
        ' Tags non lus
        '   700 : XML_Packet
        '   339 : SampleFormat
        '   36864...36880 : tags pour EXIF??? -> exif_tags
        '************************************************************************************
        '   STRUCTURE DU FICHIER TIF : Lecture et ecriture tag par tag
        '   1 Fichier .tif              1 Image    palette color map
        '   N Image                     N tag
        '   1 A entete de longueur LPE  
        '   N tag de longueur LPtag  
        '   
        '   1 Fichier .tif
        '   1 Image 'tif
        '   1 Header       Seul tag tif (2o)

        Dim Elem_Fichier_TIFF As New Fichier_TIFF

        Dim num_lecture As Integer
        num_lecture = FreeFile()
        FileOpen(num_lecture, lefichier, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

        '**********************************
        '   LECTURE DU HEADER
        '**********************************
        Dim car As Char
        FileGet(num_lecture, car)
        If car = "M" Then
            Elem_Fichier_TIFF.TIFF_endian = "BIG ENDIAN"
        End If
        If car = "I" Then
            Elem_Fichier_TIFF.TIFF_endian = "LITTLE ENDIAN"
        End If

        FileGet(num_lecture, car)
        FileGet(num_lecture, car)
        FileGet(num_lecture, car)
        '**********************************

        Dim Offset_First_IFD As Integer
        ' Reads the first IFD offset from bytes 4 to 7 and swaps it for "MM" files, exactly as the
        ' parser above does.
        FileGet(num_lecture, Offset_First_IFD, 5)
        Dim big_endian As Boolean = (Elem_Fichier_TIFF.TIFF_endian = "BIG ENDIAN")
        If big_endian Then Offset_First_IFD = TIFF___Swap_Int(Offset_First_IFD)
        If Offset_First_IFD < 8 Then
            Dim msg As String
            msg = "The header of the *.tiff file is smaler than expected, continue with default settings."
            Dim mssage_utilisateur As New MessageBox(msg, False, False, "info")
            Select Case mssage_utilisateur.ShowDialog
                Case DialogResult.Yes
                Case DialogResult.No
            End Select
            Elem_Fichier_TIFF.Offset = 9 'Il commance a partire de 8 donc je lui met un 9 comme ca ca marche
            Elem_Fichier_TIFF.Nb_Tag = 0
        End If

        '       lectures des tags
        If Offset_First_IFD >= 8 Then FileGet(num_lecture, Elem_Fichier_TIFF.Nb_Tag, Offset_First_IFD + 1)
        If big_endian Then Elem_Fichier_TIFF.Nb_Tag = TIFF___Swap_Short(Elem_Fichier_TIFF.Nb_Tag)
        Elem_Fichier_TIFF.Tag_Text = "# Tags : " & CStr(Elem_Fichier_TIFF.Nb_Tag) & vbCr & vbLf
        Dim pos_fleche As Integer
        pos_fleche = 0

        ' Walks Nb_Tag entries of 12 bytes each. A count of 0, including the short-header case,
        ' skips the loop, and so does a negative count from a corrupt file, since the For only
        ' counts upward.
        For ii = 1 To Elem_Fichier_TIFF.Nb_Tag
            FileGet(num_lecture, Elem_Fichier_TIFF.Tag_Id, Offset_First_IFD + 2 + 1 + (ii - 1) * 12 + pos_fleche)
            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Type, Offset_First_IFD + 4 + 1 + (ii - 1) * 12 + pos_fleche)
            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Count, Offset_First_IFD + 6 + 1 + (ii - 1) * 12 + pos_fleche)
            If big_endian Then
                Elem_Fichier_TIFF.Tag_Id = TIFF___Swap_Short(Elem_Fichier_TIFF.Tag_Id)
                Elem_Fichier_TIFF.Data_Type = TIFF___Swap_Short(Elem_Fichier_TIFF.Data_Type)
                Elem_Fichier_TIFF.Data_Count = TIFF___Swap_Int(Elem_Fichier_TIFF.Data_Count)
            End If
            If Elem_Fichier_TIFF.Tag_Id < 0 Then
                Elem_Fichier_TIFF.Tag_Id_I4 = Elem_Fichier_TIFF.Tag_Id + 65536
            Else
                Elem_Fichier_TIFF.Tag_Id_I4 = Elem_Fichier_TIFF.Tag_Id
            End If

            Select Case Elem_Fichier_TIFF.Tag_Id_I4
                Case 254
                    '**************************************
                    'TAG 254 : New Subfile Type
                    '**************************************
                    Select Case Elem_Fichier_TIFF.Data_Type
                        Case 3
                            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value_short, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                            If Elem_Fichier_TIFF.Data_Value_short < 0 Then
                                Elem_Fichier_TIFF.Data_Value = Elem_Fichier_TIFF.Data_Value_short + 65536
                            Else
                                Elem_Fichier_TIFF.Data_Value = Elem_Fichier_TIFF.Data_Value_short
                            End If
                        Case 4
                            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    End Select

                Case 255
                    '**************************************
                    'TAG 255 : Old Subfile Type
                    '**************************************

                Case 256
                    '**************************************
                    'TAG 256 : Pixels X
                    '**************************************
                    Select Case Elem_Fichier_TIFF.Data_Type
                        Case 3
                            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value_short, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                            If big_endian Then Elem_Fichier_TIFF.Data_Value_short = TIFF___Swap_Short(Elem_Fichier_TIFF.Data_Value_short)
                            If Elem_Fichier_TIFF.Data_Value_short < 0 Then
                                Elem_Fichier_TIFF.Data_Value = Elem_Fichier_TIFF.Data_Value_short + 65536
                            Else
                                Elem_Fichier_TIFF.Data_Value = Elem_Fichier_TIFF.Data_Value_short
                            End If
                        Case 4
                            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                            If big_endian Then Elem_Fichier_TIFF.Data_Value = TIFF___Swap_Int(Elem_Fichier_TIFF.Data_Value)
                    End Select
                    Elem_Fichier_TIFF.NbpixX_CCD = Elem_Fichier_TIFF.Data_Value
                    Elem_Fichier_TIFF.Tag_Text = Elem_Fichier_TIFF.Tag_Text & "# Pixels X: " & Elem_Fichier_TIFF.NbpixX_CCD.ToString & vbCr & vbLf

                Case 257
                    '**************************************
                    '   Pixels Y
                    '**************************************
                    Select Case Elem_Fichier_TIFF.Data_Type
                        Case 3
                            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value_short, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                            If big_endian Then Elem_Fichier_TIFF.Data_Value_short = TIFF___Swap_Short(Elem_Fichier_TIFF.Data_Value_short)
                            If Elem_Fichier_TIFF.Data_Value_short < 0 Then
                                Elem_Fichier_TIFF.Data_Value = Elem_Fichier_TIFF.Data_Value_short + 65536
                            Else
                                Elem_Fichier_TIFF.Data_Value = Elem_Fichier_TIFF.Data_Value_short
                            End If
                        Case 4
                            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                            If big_endian Then Elem_Fichier_TIFF.Data_Value = TIFF___Swap_Int(Elem_Fichier_TIFF.Data_Value)
                    End Select
                    Elem_Fichier_TIFF.NbpixY_CCD = Elem_Fichier_TIFF.Data_Value
                    Elem_Fichier_TIFF.Tag_Text = Elem_Fichier_TIFF.Tag_Text & "# Pixels Y: " & Elem_Fichier_TIFF.NbpixY_CCD.ToString & vbCr & vbLf

                Case 258
                    '**************************************
                    '   BITS PER PIXEL
                    '**************************************
                    'Data_Type = 3 (WORD , 2 octets) donc donnees a 2 octets
                    FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value_short, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    If big_endian Then Elem_Fichier_TIFF.Data_Value_short = TIFF___Swap_Short(Elem_Fichier_TIFF.Data_Value_short)
                    Elem_Fichier_TIFF.Nb_Bit_Pixel = Elem_Fichier_TIFF.Data_Value_short
                    Elem_Fichier_TIFF.Tag_Text = Elem_Fichier_TIFF.Tag_Text & "# bits/pixel: " & Elem_Fichier_TIFF.Nb_Bit_Pixel.ToString & vbCr & vbLf
                    ' With 32 bits per pixel this gives 4 bytes, and the size check below then
                    ' multiplies by 4.
                    Elem_Fichier_TIFF.Nb_Oct_Pixel = Elem_Fichier_TIFF.Nb_Bit_Pixel / 8

                Case 259
                    '**************************************
                    '   COMPRESSION
                    '**************************************
                    'tiff donnees non compressees : data compression := 1
                    FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value_short, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    If big_endian Then Elem_Fichier_TIFF.Data_Value_short = TIFF___Swap_Short(Elem_Fichier_TIFF.Data_Value_short)
                    Elem_Fichier_TIFF.Tag_Text = Elem_Fichier_TIFF.Tag_Text & "# data compression: " & Elem_Fichier_TIFF.Data_Value_short.ToString & vbCr & vbLf
                Case 262
                    '**************************************
                    '   Photometric Interpretation
                    '**************************************
                    'Photometric Interpretation  = 1 (black minimale ) : 4 affichage donnees monochromes
                    FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value_short, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    If big_endian Then Elem_Fichier_TIFF.Data_Value_short = TIFF___Swap_Short(Elem_Fichier_TIFF.Data_Value_short)
                    Elem_Fichier_TIFF.Tag_Text = Elem_Fichier_TIFF.Tag_Text & "# Photometric Interpretationn: " & Elem_Fichier_TIFF.Data_Value_short.ToString & vbCr & vbLf

                Case 266
                    '**************************************
                    '   Fill Order
                    '**************************************
                    'Fill Order 1 : all padding bits before bit 8 in the byte
                    'Fill Order 2 : all padding bits after bit 8 in the byte

                Case 269
                    '**************************************
                    '   Document Name
                    '**************************************

                Case 270
                    '**************************************
                    '   Image description
                    '**************************************
                    Elem_Fichier_TIFF.Description_Image_NbCar = Elem_Fichier_TIFF.Data_Count
                    FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    If big_endian Then Elem_Fichier_TIFF.Data_Value = TIFF___Swap_Int(Elem_Fichier_TIFF.Data_Value)
                    Elem_Fichier_TIFF.Description_Image_Offset = Elem_Fichier_TIFF.Data_Value


                Case 273
                    '**************************************
                    '   STRIP OFFSET
                    '**************************************
                    'Strip Offset, Data Type = 4 (LONG , 4 octets), .Data_Value(i) represente le Offset: position de l octet ou commence l'image (pour donnees non compressees)
                    FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    If big_endian Then Elem_Fichier_TIFF.Data_Value = TIFF___Swap_Int(Elem_Fichier_TIFF.Data_Value)
                    Elem_Fichier_TIFF.Offset = Elem_Fichier_TIFF.Data_Value

                Case 274
                    '**************************************
                    '   Orientation
                    '**************************************

                Case 277
                    '**************************************
                    '   Samples Per Pixel
                    '**************************************
                    Select Case Elem_Fichier_TIFF.Data_Type
                        Case 3
                            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value_short, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                            If Elem_Fichier_TIFF.Data_Value_short < 0 Then
                                Elem_Fichier_TIFF.Data_Value = Elem_Fichier_TIFF.Data_Value_short + 65536
                            Else
                                Elem_Fichier_TIFF.Data_Value = Elem_Fichier_TIFF.Data_Value_short
                            End If
                        Case 4
                            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    End Select
                    '   samples per pixel: doit etre = 1 pour les mono ?

                Case 278
                    '   	rows per strip = 16 (# of rows in each strip)
                Case 279
                    'strip byte counts -> => CCD RESOL
                Case 282
                    '   X resolution
                    Select Case Elem_Fichier_TIFF.Data_Type
                        Case 5
                            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    End Select

                Case 283
                    '   Y resolution
                    Select Case Elem_Fichier_TIFF.Data_Type
                        Case 5
                            FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    End Select
                Case 284
                    '   planar configuration
                Case 296
                    '   Resolution Unit
                    FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value_short, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    If big_endian Then Elem_Fichier_TIFF.Data_Value_short = TIFF___Swap_Short(Elem_Fichier_TIFF.Data_Value_short)
                    Elem_Fichier_TIFF.Tag_Text = Elem_Fichier_TIFF.Tag_Text & "# Resolution Unit  = 1 (none), = 2 (inch), = 3 (cm)): " & Elem_Fichier_TIFF.Data_Value_short.ToString & vbCr & vbLf
                Case 305
                    '**************************************
                    '   Nom du logiciel Oxford
                    '**************************************
                    Elem_Fichier_TIFF.Nom_Logiciel_NbCar = Elem_Fichier_TIFF.Data_Count
                    FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    If big_endian Then Elem_Fichier_TIFF.Data_Value = TIFF___Swap_Int(Elem_Fichier_TIFF.Data_Value)
                    Elem_Fichier_TIFF.Nom_Logiciel_Offset = Elem_Fichier_TIFF.Data_Value

                Case 306
                    '**************************************
                    '   Time 
                    '**************************************
                    'date <_> heure 

                Case 315
                    '**************************************
                    '   Nom de l'artiste/auteur
                    '**************************************
                    Elem_Fichier_TIFF.Nom_Artiste_NbCar = Elem_Fichier_TIFF.Data_Count
                    FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    If big_endian Then Elem_Fichier_TIFF.Data_Value = TIFF___Swap_Int(Elem_Fichier_TIFF.Data_Value)
                    Elem_Fichier_TIFF.Nom_Artiste_Offset = Elem_Fichier_TIFF.Data_Value
                    ' ' nom de l'operateur

                Case 320
                    ' palette color map : tableau de couleurs
                Case 332
                    '   InkSet (expected)
                Case 339
                    '   SampleFormat
                Case 700
                    '   XML packet
                    FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                Case 33432 ' -> 33432 : Auteur Oxford
                    '**************************************
                    '   Nom du constructeur/auteur
                    '**************************************
                    Elem_Fichier_TIFF.Nom_Copyright_NbCar = Elem_Fichier_TIFF.Data_Count
                    FileGet(num_lecture, Elem_Fichier_TIFF.Data_Value, Offset_First_IFD + 8 + 2 + 1 + (ii - 1) * 12)
                    If big_endian Then Elem_Fichier_TIFF.Data_Value = TIFF___Swap_Int(Elem_Fichier_TIFF.Data_Value)
                    Elem_Fichier_TIFF.Nom_Copyright_Offset = Elem_Fichier_TIFF.Data_Value

                Case 36864 To 36880
                    'Tags pour EXIF

                Case 37120
                    '    subfile displayed as thumbnail
                Case 51122
                    '    private tag??
            End Select

        Next ii

        Dim Taille_Image As Long
        Taille_Image = CLng(Elem_Fichier_TIFF.Nb_Oct_Pixel) * Elem_Fichier_TIFF.NbpixX_CCD * Elem_Fichier_TIFF.NbpixY_CCD
        ' A header whose dimensions exceed the file length stops here with InvalidDataException
        ' before any buffer is allocated from it.
        If Elem_Fichier_TIFF.Nb_Oct_Pixel < 0 OrElse Elem_Fichier_TIFF.NbpixX_CCD < 0 OrElse Elem_Fichier_TIFF.NbpixY_CCD < 0 OrElse Taille_Image > LOF(num_lecture) Then
            FileClose(num_lecture)
            Throw New InvalidDataException("The image size in the *.tiff header does not match the file.")
        End If

        Do
            '*********************************
            ' LECTURE DE L'IMAGE (en 1 byte)
            '*********************************
            ReDim Elem_Fichier_TIFF.Intensite_lu(Taille_Image - 1)
            Try
                FileGet(num_lecture, Elem_Fichier_TIFF.Intensite_lu, Elem_Fichier_TIFF.Offset + 1, , )

                Exit Do
            Catch ex As Exception
                If Elem_Fichier_TIFF.Offset = 8 Then
                    FileClose(num_lecture)
                    Throw
                End If
                ' The second attempt reads the same Taille_Image bytes from 1-based position 9.
                Elem_Fichier_TIFF.Offset = 8
            End Try
        Loop


        ' The read ends here; unlike Img___Read_TIFF, nothing after the pixel block is inspected.
        FileClose(num_lecture)

        Return Elem_Fichier_TIFF


    End Function

    ''' <summary>
    ''' Reverses the byte order of a 16-bit value read from a big-endian file.
    ''' </summary>
    Private Function TIFF___Swap_Short(ByVal v As Short) As Short
        ' Example: an "MM" count of 8 arrives as 2048 (0x0800) and comes back as 8.
        Dim b() As Byte = BitConverter.GetBytes(v)
        Array.Reverse(b)
        Return BitConverter.ToInt16(b, 0)
    End Function

    ''' <summary>
    ''' Reverses the byte order of a 32-bit value read from a big-endian file.
    ''' </summary>
    Private Function TIFF___Swap_Int(ByVal v As Integer) As Integer
        ' Example: 0x08000000 (134217728) becomes 8; reversing all four bytes works for negative
        ' values too.
        Dim b() As Byte = BitConverter.GetBytes(v)
        Array.Reverse(b)
        Return BitConverter.ToInt32(b, 0)
    End Function

    ' 3/ Fonction pour lire un fichier TIFF en tableau de bytes
    Function ReadTiffAsByteArray(ByVal filePath As String) As Byte()
        ' Load the TIFF image into a Bitmap object
        Using bmp As New Bitmap(filePath)

            ' Lock the bitmap data for reading
            Dim rect As New Rectangle(0, 0, bmp.Width, bmp.Height)
            ' Asking LockBits for Format24bppRgb makes GDI+ convert any source format, so the loop
            ' can assume 3 bytes per pixel stored in blue, green, red order.
            Dim bmpData As BitmapData = bmp.LockBits(rect, Drawing.Imaging.ImageLockMode.ReadOnly, System.Drawing.Imaging.PixelFormat.Format24bppRgb)

            ' Compute the size of the byte array
            Dim stride As Integer = bmpData.Stride
            ' Stride is the row length in bytes, padded to a multiple of 4: a width of 10 gives 30
            ' pixel bytes and a stride of 32.
            Dim size As Integer = stride * bmp.Height

            ' Copy the bitmap data into a byte array
            Dim bytes(size - 1) As Byte
            ' The locked buffer is copied whole, padding included, so the loop below indexes rows
            ' by stride and not by width * 3.
            Marshal.Copy(bmpData.Scan0, bytes, 0, size)

            ' Unlock the bitmap data
            bmp.UnlockBits(bmpData)

            ' Convert the color image to grayscale
            Dim grayBytes(bmp.Width * bmp.Height - 1) As Byte
            Dim index As Integer = 0
            For y As Integer = 0 To bmp.Height - 1
                Dim rowStart As Integer = y * stride
                For x As Integer = 0 To bmp.Width - 1
                    Dim colorStart As Integer = rowStart + x * 3
                    Dim blue As Byte = bytes(colorStart)
                    Dim green As Byte = bytes(colorStart + 1)
                    Dim red As Byte = bytes(colorStart + 2)

                    ' Compute the grayscale value using a luminance formula
                    Dim gray As Byte = CByte(0.299 * red + 0.587 * green + 0.114 * blue)

                    ' Store the gray value in the output array
                    grayBytes(index) = gray
                    ' index advances once per pixel, so grayBytes holds width * height bytes in
                    ' top-to-bottom row order with the stride padding dropped.
                    index += 1
                Next
            Next

            ' Return the grayscale byte array
            Return grayBytes

        End Using
    End Function

    ''  2_a Fonction pour lire un fichier TIFF en class Fichier_TIFF
    Function LireTIFF(ByVal filePath As String) As Fichier_TIFF

        ' Built from GDI+ decoding rather than tag parsing, so only size, depth, grey pixels and a
        ' few identifying fields are set; the string offsets, Offset and Tag_Text stay empty.
        Dim img1 As New Fichier_TIFF

        ' Créer un objet Bitmap à partir du fichier TIFF
        Using bmp As New Bitmap(filePath)

            ' Obtenir les dimensions du fichier TIFF
            img1.NbpixX_CCD = bmp.Width
            img1.NbpixY_CCD = bmp.Height

            ' Déterminer le nombre de bits par pixel
            img1.Nb_Bit_Pixel = Image.GetPixelFormatSize(bmp.PixelFormat)
            ' Intensite_lu below holds one grey byte per pixel whatever the source depth.
            img1.Nb_Oct_Pixel = 1
            ' Créer un BitmapData pour accéder aux données de l'image
            Dim rect As New Rectangle(0, 0, bmp.Width, bmp.Height)
            ' Same 24-bit lock as ReadTiffAsByteArray; the source depth recorded above does not
            ' change the conversion.
            Dim bmpData As BitmapData = bmp.LockBits(rect, Drawing.Imaging.ImageLockMode.ReadOnly, System.Drawing.Imaging.PixelFormat.Format24bppRgb)

            ' Obtenir le nombre de bytes par ligne
            Dim stride As Integer = bmpData.Stride

            ' Copier les données de l'image dans un tableau de bytes
            Dim size As Integer = stride * bmp.Height
            Dim bytes(size - 1) As Byte
            Marshal.Copy(bmpData.Scan0, bytes, 0, size)

            ' Déverrouiller le BitmapData
            bmp.UnlockBits(bmpData)

            ' Créer un tableau de bytes pour chaque pixel
            Dim grayBytes(bmp.Width * bmp.Height - 1) As Byte
            Dim index As Integer = 0
            For y As Integer = 0 To bmp.Height - 1
                Dim rowStart As Integer = y * stride
                For x As Integer = 0 To bmp.Width - 1
                    Dim colorStart As Integer = rowStart + x * 3
                    Dim blue As Byte = bytes(colorStart)
                    Dim green As Byte = bytes(colorStart + 1)
                    Dim red As Byte = bytes(colorStart + 2)

                    ' The weights 0.299, 0.587 and 0.114 sum to 1, so the result stays within 0 to
                    ' 255 and CByte, which rounds, cannot overflow. A pure green pixel gives
                    ' 149.685, stored as 150.
                    Dim gray As Byte = CByte(0.299 * red + 0.587 * green + 0.114 * blue)
                    grayBytes(index) = gray
                    index += 1
                Next
            Next
            ' Intensite_lu receives width * height grey bytes, which matches Nb_Oct_Pixel 1.
            img1.Intensite_lu = grayBytes
            ' Data_Count here is the pixel count, not the per-entry count it holds in the tag
            ' parsers.
            img1.Data_Count = grayBytes.Length
            ' 42 is the TIFF version number found in every TIFF header.
            img1.Id_TIFF = 42
            ' "II" is not the "BIG ENDIAN" string tested by Img___Read_File_to_Sng1D, so a result
            ' from this function is never byte-swapped there.
            img1.TIFF_endian = "II"

        End Using
        Return img1
    End Function

    ''' <summary>
    ''' Reads a headerless raw frame whose size the caller has already put in le_kiku (W, H,
    ''' pixoct). The trailing calibration is read only when le_kiku.calib_present is already True,
    ''' and results come back through the ByRef structure.
    ''' </summary>
    Function Img___RAW_Read(ByVal fullpath As String, ByRef le_kiku As RAW_Kiku)
        ' This size decides how many bytes the next FileGet consumes: 1024 x 1024 x 2 reads
        ' 2,097,152 bytes, and a requested calibration then comes from the following 12 bytes.
        ReDim le_kiku.les_bytes(le_kiku.W * le_kiku.H * le_kiku.pixoct - 1)
        ReDim le_kiku.calib(2)

        Dim N_file As Integer
        N_file = FreeFile()

        FileOpen(N_file, fullpath, OpenMode.Binary)

        ' No positions are passed, so each FileGet continues where the last stopped and the three
        ' Singles come straight after the pixels.
        FileGet(N_file, le_kiku.les_bytes)
        If le_kiku.calib_present Then
            FileGet(N_file, le_kiku.calib(0))
            FileGet(N_file, le_kiku.calib(1))
            FileGet(N_file, le_kiku.calib(2))
        End If
        FileClose(N_file)

    End Function

    ''' <summary>
    ''' Same read as Img___RAW_Read, but instead of trusting calib_present it sets the flag: True if
    ''' three Singles could be read after the pixel bytes, False if FileGet threw.
    ''' </summary>
    Function Img___RAW_Read___Try_Calib(ByVal fullpath As String, ByRef le_kiku As RAW_Kiku)
        ReDim le_kiku.les_bytes(le_kiku.W * le_kiku.H * le_kiku.pixoct - 1)
        ReDim le_kiku.calib(2)

        Dim N_file As Integer
        N_file = FreeFile()

        FileOpen(N_file, fullpath, OpenMode.Binary)

        FileGet(N_file, le_kiku.les_bytes)
        Try
            FileGet(N_file, le_kiku.calib(0))
            FileGet(N_file, le_kiku.calib(1))
            FileGet(N_file, le_kiku.calib(2))
            ' The flag is set only after all three reads succeed; a failure on the second or third
            ' read leaves the earlier calib entries filled but the flag False.
            le_kiku.calib_present = True
        Catch ex As Exception
            le_kiku.calib_present = False
        End Try
        FileClose(N_file)

    End Function

    ''' <summary>
    ''' Writes les_bytes and then, when calib_present is set, the three calib Singles, in the order
    ''' the two RAW readers read them back.
    ''' </summary>
    Function Img___RAW_Write(ByVal fullpath As String, ByVal le_kiku As RAW_Kiku)
        Dim N_file As Integer
        N_file = FreeFile()

        ' Deleting the old file first keeps a shorter frame from inheriting a previous file's
        ' tail, which Img___RAW_Read___Try_Calib would otherwise read as calibration.
        If System.IO.File.Exists(fullpath) Then System.IO.File.Delete(fullpath)
        FileOpen(N_file, fullpath, OpenMode.Binary)
        ' FilePut of an array writes no length descriptor by default, so the file length is
        ' exactly W * H * pixoct, plus 12 with calibration.
        FilePut(N_file, le_kiku.les_bytes)
        If le_kiku.calib_present Then
            FilePut(N_file, le_kiku.calib(0))
            FilePut(N_file, le_kiku.calib(1))
            FilePut(N_file, le_kiku.calib(2))
        End If
        FileClose(N_file)

    End Function

    ''' <summary>
    ''' Writes caller-supplied bytes followed by three Single coordinates. Example: (512.3, 480.0,
    ''' 0) writes no trailer, so the file holds only the pixel bytes and a later Try_Calib read
    ''' finds no calibration after them.
    ''' </summary>
    Function Img___RAW_Write___EXPLICIT(ByVal fullpath As String, ByVal les_bytes() As Byte, Optional ByVal pcx_in_pix As Single = 0, Optional ByVal pcy_in_pix As Single = 0, Optional ByVal pcz_in_pix As Single = 0)
        Dim N_file As Integer
        N_file = FreeFile()

        If System.IO.File.Exists(fullpath) Then System.IO.File.Delete(fullpath)
        FileOpen(N_file, fullpath, OpenMode.Binary)
        FilePut(N_file, les_bytes)
        If Not (pcx_in_pix = 0 Or pcy_in_pix = 0 Or pcz_in_pix = 0) Then 'Pas de <> = sinon le seul cas ou c'est faux c'est quand ils sont tous differents de zeros
            FilePut(N_file, pcx_in_pix)
            FilePut(N_file, pcy_in_pix)
            FilePut(N_file, pcz_in_pix)
        End If
        FileClose(N_file)

    End Function

    ''' <summary>
    ''' Dumps the array with no header or dimensions; a reader must already know width, height and
    ''' bytes per pixel, as Img___RAW_Read expects in its le_kiku argument.
    ''' </summary>
    Public Sub Img___Save_Bytes1D_to_RAW(ByVal Nom_RAW As String, ByVal data() As Byte)
        Dim num_file As Integer
        num_file = FreeFile()
        FileOpen(num_file, Nom_RAW, OpenMode.Binary, OpenAccess.Write)
        FilePut(num_file, data)
        FileClose(num_file)
    End Sub

    ''' <summary>
    ''' Same as the byte version, at 4 bytes per Single and with no header.
    ''' </summary>
    Public Sub Img___Save_Sng1D_to_RAW(ByVal Nom_RAW As String, ByVal data() As Single)
        Dim num_file As Integer
        num_file = FreeFile()
        FileOpen(num_file, Nom_RAW, OpenMode.Binary, OpenAccess.Write)
        FilePut(num_file, data)
        FileClose(num_file)
    End Sub

    ''' <summary>
    ''' A 2-D array is written element by element with no dimensions, so the reader must supply both
    ''' sizes; a W x H Single array takes W * H * 4 bytes.
    ''' </summary>
    Public Sub Img___Save_Sng2D_to_RAW(ByVal Nom_RAW As String, ByVal data(,) As Single)
        Dim num_file As Integer
        num_file = FreeFile()
        FileOpen(num_file, Nom_RAW, OpenMode.Binary, OpenAccess.Write)
        FilePut(num_file, data)
        FileClose(num_file)
    End Sub

    ''' <summary>
    ''' Writes 4 bytes per Int32 with no header; the 2-D version below does the same for a matrix.
    ''' </summary>
    Public Sub Img___Save_Int1D_to_RAW(ByVal Nom_RAW As String, ByVal data() As Int32)
        Dim num_file As Integer
        num_file = FreeFile()
        FileOpen(num_file, Nom_RAW, OpenMode.Binary, OpenAccess.Write)
        FilePut(num_file, data)
        FileClose(num_file)
    End Sub
    Public Sub Img___Save_Int2D_to_RAW(ByVal Nom_RAW As String, ByVal data(,) As Int32)
        Dim num_file As Integer
        num_file = FreeFile()
        FileOpen(num_file, Nom_RAW, OpenMode.Binary, OpenAccess.Write)
        FilePut(num_file, data)
        FileClose(num_file)
    End Sub

    ''' <summary>
    ''' Reads a BMP with sequential FileGet calls and returns one grey byte per pixel, top row
    ''' first. The 8-bit path copies palette indices, the 24-bit path keeps the first byte of each
    ''' pixel and the 32-bit path averages the first three. Any exception inside shows an error
    ''' dialog and returns whatever was filled so far.
    ''' </summary>
    Function Img___Read_BMP(ByVal lefichier As String) As Fichier_BMP
        '------------------------------------------------------------
        'Prérrequis : vide (ou rien)
        '------------------------------------------------------------
        '

        Dim Elem_Fichier_BMP As Fichier_BMP
        Dim num_lecture As Integer
        Dim img_tmp() As Byte = Nothing

        '******************************************************
        ' LECTURE DU HEADER DU FICHIER BMP --- treat as binary
        '******************************************************
        Try
            ' txt receives the two signature characters; couleur is pre-sized for the 8-bit path,
            ' whose loop writes indices 1 to nb_couleur.
            ReDim Elem_Fichier_BMP.txt(1) 'txt(0 to 1)
            ReDim Elem_Fichier_BMP.couleur(4, 256) 'couleur(0 to 4,0 to 256)----- on assume que la profondeur de couleur est 8 bits
            num_lecture = FreeFile()
            FileOpen(num_lecture, lefichier, OpenMode.Binary, access:=OpenAccess.Read, Share:=OpenShare.Shared)

            ' The reads below follow the 54-byte header layout in order; no position is passed, so
            ' each continues where the previous one stopped.
            FileGet(num_lecture, Elem_Fichier_BMP.txt(0))
            FileGet(num_lecture, Elem_Fichier_BMP.txt(1))
            FileGet(num_lecture, Elem_Fichier_BMP.taille)
            FileGet(num_lecture, Elem_Fichier_BMP.vide)
            FileGet(num_lecture, Elem_Fichier_BMP.offset)
            FileGet(num_lecture, Elem_Fichier_BMP.taille_h)
            FileGet(num_lecture, Elem_Fichier_BMP.X_pixel)
            FileGet(num_lecture, Elem_Fichier_BMP.Y_pixel)
            FileGet(num_lecture, Elem_Fichier_BMP.Nb_Plan)
            FileGet(num_lecture, Elem_Fichier_BMP.nb_pixel)
            FileGet(num_lecture, Elem_Fichier_BMP.code_compression)
            FileGet(num_lecture, Elem_Fichier_BMP.Taille_Image)
            FileGet(num_lecture, Elem_Fichier_BMP.nb_Xpixel_m)
            FileGet(num_lecture, Elem_Fichier_BMP.nb_Ypixel_m)
            FileGet(num_lecture, Elem_Fichier_BMP.nb_couleur)
            FileGet(num_lecture, Elem_Fichier_BMP.nb_couleur_util)

            ' Rejects negative sizes and pixel counts larger than the file before any buffer is
            ' sized from them; the Long product avoids overflow, e.g. 50000 x 50000 = 2.5e9.
            If Elem_Fichier_BMP.X_pixel < 0 OrElse Elem_Fichier_BMP.Y_pixel < 0 OrElse CLng(Elem_Fichier_BMP.X_pixel) * Elem_Fichier_BMP.Y_pixel > LOF(num_lecture) Then
                Throw New InvalidDataException("The image size in the BMP header does not match the file.")
            End If

            '*********************************
            ' LECTURE DE L'IMAGE EN NIVEAU DE GRIS A PENSER POUR RGB
            ' Construction de l'image C
            '*********************************
            Dim i_dst As Long
            Dim i_src As Long

            ' nb_pixel is the bits-per-pixel field. Each branch fills img_tmp with one byte per
            ' pixel in stored row order, and step 4 then flips the rows.
            Select Case Elem_Fichier_BMP.nb_pixel
                Case Is = 8
                    'sauf qu il va falloir inverser, les shifts depasent de 3 octets ...
                    For i = 1 To Elem_Fichier_BMP.nb_couleur
                        ' Four bytes are read per palette entry right after the header; the branch
                        ' then seeks to the header's pixel offset, so it lands on the pixels
                        ' whatever the palette length.
                        FileGet(num_lecture, Elem_Fichier_BMP.couleur(1, i)) ' rouge
                        FileGet(num_lecture, Elem_Fichier_BMP.couleur(2, i)) ' vert
                        FileGet(num_lecture, Elem_Fichier_BMP.couleur(3, i)) ' bleu
                        FileGet(num_lecture, Elem_Fichier_BMP.couleur(4, i)) ' sao
                    Next i

                    '3) Lecture de l'image
                    ReDim Elem_Fichier_BMP.intens(Elem_Fichier_BMP.X_pixel * Elem_Fichier_BMP.Y_pixel - 1)
                    ReDim img_tmp(Elem_Fichier_BMP.X_pixel * Elem_Fichier_BMP.Y_pixel - 1)
                    ' Each row is padded to a multiple of 4 bytes; only the first X_pixel bytes are pixels.
                    Dim Padding As Integer
                    ' Example: width 10 gives 10 Mod 4 = 2, so padding is 2 and each stored row is
                    ' 12 bytes; width 12 needs no padding.
                    If Elem_Fichier_BMP.X_pixel Mod 4 = 0 Then Padding = 0 Else Padding = 4 - Elem_Fichier_BMP.X_pixel Mod 4
                    Dim iml() As Byte
                    ReDim iml((Elem_Fichier_BMP.X_pixel + Padding) * Elem_Fichier_BMP.Y_pixel - 1)
                    ' Seek is 1-based, so offset + 1 is the first pixel byte of the file.
                    Seek(num_lecture, Elem_Fichier_BMP.offset + 1)
                    FileGet(num_lecture, iml)
                    For j = 0 To Elem_Fichier_BMP.Y_pixel - 1
                        ' Copies the X_pixel data bytes of stored row j into row j of img_tmp and
                        ' drops the padding; the values are palette indices, copied unchanged.
                        Array.Copy(iml, j * (Elem_Fichier_BMP.X_pixel + Padding), img_tmp, j * Elem_Fichier_BMP.X_pixel, Elem_Fichier_BMP.X_pixel)
                    Next j

                Case Is = 24
                    ' Mod binds more loosely than *, so the test below is (X_pixel * 3) Mod 4:
                    ' width 10 gives 30 Mod 4 = 2, padding 2 and 32-byte rows.
                    Dim Padding As Integer
                    '   NB total de pixel par lignes
                    If Elem_Fichier_BMP.X_pixel * 3 Mod 4 = 0 Then Padding = 0 Else Padding = 4 - Elem_Fichier_BMP.X_pixel * 3 Mod 4
                    Dim iml() As Byte
                    ReDim iml((Elem_Fichier_BMP.X_pixel * 3 + Padding) * Elem_Fichier_BMP.Y_pixel - 1)
                    ReDim Elem_Fichier_BMP.intens(Elem_Fichier_BMP.X_pixel * Elem_Fichier_BMP.Y_pixel * 1 - 1) 'prendre ici comme hypothese 3 octets par pixels (r,v,b : 4eme octet a priori = sao 

                    ReDim img_tmp(Elem_Fichier_BMP.X_pixel * Elem_Fichier_BMP.Y_pixel * 1 - 1)
                    ' There is no Seek in this branch: reading continues from the position reached
                    ' after the 54 header bytes.
                    FileGet(num_lecture, iml)

                    i_dst = -1
                    For j = 0 To Elem_Fichier_BMP.Y_pixel - 1
                        ' Steps through each row 3 bytes at a time and keeps the first byte of
                        ' each pixel; i_src skips padding through the padded row length. Example
                        ' with width 10: row 2, pixel 1 reads iml(2 * 32 + 3) = iml(67).
                        For i = 0 To Elem_Fichier_BMP.X_pixel * 3 - 1 Step 3
                            i_dst = i_dst + 1
                            i_src = j * (Elem_Fichier_BMP.X_pixel * 3 + Padding) + i
                            img_tmp(i_dst) = iml(i_src)
                        Next i
                    Next j

                Case Is = 32
                    Dim iml() As Byte
                    ' A 32-bit row is 4 * X_pixel bytes, always a multiple of 4, so no padding
                    ' term appears.
                    ReDim iml(Elem_Fichier_BMP.X_pixel * 4 * Elem_Fichier_BMP.Y_pixel - 1)
                    ReDim img_tmp(Elem_Fichier_BMP.X_pixel * Elem_Fichier_BMP.Y_pixel * 1 - 1)
                    ReDim Elem_Fichier_BMP.intens(Elem_Fichier_BMP.X_pixel * Elem_Fichier_BMP.Y_pixel * 1 - 1) 'prendre ici comme hypothese 3 octets par pixels (r,v,b : 4eme octet a priori = sao 

                    FileGet(num_lecture, iml)

                    i_dst = -1
                    For j = 0 To Elem_Fichier_BMP.Y_pixel - 1
                        For i = 0 To Elem_Fichier_BMP.X_pixel * 4 - 1 Step 4
                            i_dst = i_dst + 1
                            i_src = j * (Elem_Fichier_BMP.X_pixel * 4) + i
                            ' CInt widens the first byte so the three-byte sum cannot overflow
                            ' Byte, and the Double quotient is rounded when stored: 30, 60 and 91
                            ' sum to 181, and 181 / 3 = 60.33 is stored as 60.
                            img_tmp(i_dst) = (CInt(iml(i_src + 0)) + iml(i_src + 1) + iml(i_src + 2)) / 3
                        Next i
                    Next j

                Case Else
                    Dim msg As String
                    msg = "TORVATRO could not read the BMP file (the bit/pixel parameter is wrong)."

                    Dim code_message1 As New MessageBox(msg, False, False, "echec")       'Creation de la fenetre de Dialogue On Choisi le titre le message et ses deux boutons
                    Select Case code_message1.ShowDialog       'Affichage du dialogue
                        Case DialogResult.Yes
                        Case DialogResult.No
                    End Select
            End Select

            '4) on remplie l'image a l'envers
            i_dst = -1
            ' BMP stores rows bottom-up, so output row j takes stored row Y_pixel - 1 - j: with
            ' Y_pixel 3, output rows 0, 1 and 2 come from stored rows 2, 1 and 0.
            For j = 0 To Elem_Fichier_BMP.Y_pixel - 1
                For i = 0 To Elem_Fichier_BMP.X_pixel - 1
                    i_dst = i_dst + 1
                    i_src = (Elem_Fichier_BMP.Y_pixel - 1 - j) * (Elem_Fichier_BMP.X_pixel * 1) + i
                    Elem_Fichier_BMP.intens(i_dst) = img_tmp(i_src)
                Next i
            Next j


            FileClose(num_lecture)

            Return Elem_Fichier_BMP

        Catch
            Dim msg As String

            msg = "A severe error occurs during reading the BMP file."
            Dim code_message1 As New MessageBox(msg, False, False, "echec")       'Creation de la fenetre de Dialogue On Choisi le titre le message et ses deux boutons
            Select Case code_message1.ShowDialog       'Affichage du dialogue
                Case DialogResult.Yes
                Case DialogResult.No
            End Select
            ' The file is closed on this path too, and the returned structure may be only partly
            ' filled.
            FileClose(num_lecture)
            Return Elem_Fichier_BMP
        End Try
    End Function

    ' 4_a Fonction pout lire un fichier BMP as fichier_BMP
    Function LireBMP(ByVal filePath As String) As Fichier_BMP
        ' Second BMP reader, built on FileStream and BinaryReader. It checks header sizes against
        ' the file, reads the palette into couleur, and converts 24- and 32-bit pixels to grey
        ' with luminance weights. Rows stay in stored order, and negative heights are handled
        ' through Math.Abs.
        Dim img1 As New Fichier_BMP
        Using fs As New FileStream(filePath, FileMode.Open, FileAccess.Read)
            ' ASCII encoding makes ReadChars(2) consume exactly two bytes for the signature; the
            ' numeric reads are little-endian, as the BMP layout requires.
            Using br As New BinaryReader(fs, Text.Encoding.ASCII)

                ' Lire l'en-tête BMP
                img1.txt = br.ReadChars(2)
                img1.taille = br.ReadInt32()
                img1.vide = br.ReadInt32()
                img1.offset = br.ReadInt32()
                img1.taille_h = br.ReadInt32()
                img1.X_pixel = br.ReadInt32()
                img1.Y_pixel = br.ReadInt32()
                img1.Nb_Plan = br.ReadInt16()
                img1.nb_pixel = br.ReadInt16()
                img1.code_compression = br.ReadInt32()
                img1.Taille_Image = br.ReadInt32()
                img1.nb_Xpixel_m = br.ReadInt32()
                img1.nb_Ypixel_m = br.ReadInt32()
                img1.nb_couleur = br.ReadInt32()
                img1.nb_couleur_util = br.ReadInt32()

                ' A negative height is accepted here through Abs, since top-down BMPs store their
                ' height that way; only the width must be non-negative.
                If img1.X_pixel < 0 OrElse CLng(img1.X_pixel) * Math.Abs(CLng(img1.Y_pixel)) > fs.Length Then
                    Throw New InvalidDataException("The image size in the BMP header does not match the file.")
                End If

                ' Lire la palette de couleurs si présente
                If img1.nb_pixel <= 8 Then
                    Dim nbCouleurs As Integer
                    ' A colour count of 0 means the full palette for the depth: 8 bits give 2^8 =
                    ' 256 entries and 4 bits give 16.
                    If img1.nb_couleur = 0 Then
                        nbCouleurs = CInt(Math.Pow(2, img1.nb_pixel))
                    Else
                        nbCouleurs = img1.nb_couleur
                    End If
                    ' Each entry takes 4 bytes, so a palette that could not fit in the file is
                    ' rejected before couleur is allocated.
                    If nbCouleurs < 0 OrElse CLng(nbCouleurs) * 4 > fs.Length Then
                        Throw New InvalidDataException("The palette size in the BMP header does not match the file.")
                    End If
                    ReDim img1.couleur(3, nbCouleurs - 1)
                    For i = 0 To nbCouleurs - 1
                        img1.couleur(0, i) = br.ReadByte() ' Bleu
                        img1.couleur(1, i) = br.ReadByte() ' Vert
                        img1.couleur(2, i) = br.ReadByte() ' Rouge
                        img1.couleur(3, i) = br.ReadByte() ' Alpha
                    Next
                End If

                ' Lire les données de l'image
                fs.Seek(img1.offset, SeekOrigin.Begin)
                ' After the seek just above to the header's pixel offset, reads start at the first
                ' pixel byte whatever the palette or header length.
                Dim data() As Byte
                If img1.Taille_Image > 0 Then
                    ' The read is capped at the bytes remaining, so a truncated file gives a
                    ' shorter data array here instead of an exception.
                    data = br.ReadBytes(CInt(Math.Min(CLng(img1.Taille_Image), Math.Max(0L, fs.Length - fs.Position))))
                Else
                    ' Taille inconnue (compression), on lit tout le reste
                    ' Calcul du padding
                    Dim bytesPerPixel As Integer = img1.nb_pixel \ 8
                    Dim rowSize As Integer = ((img1.X_pixel * bytesPerPixel + 3) \ 4) * 4 ' arrondi au multiple de 4
                    data = br.ReadBytes(rowSize * Math.Abs(img1.Y_pixel))
                End If

                ' Traitement des pixels
                Dim nbPixels As Integer = img1.X_pixel * Math.Abs(img1.Y_pixel)
                ' One byte per pixel; a width or height of 0 makes intens an empty array.
                ReDim img1.intens(nbPixels - 1)

                If img1.nb_pixel = 24 Then
                    ' Calcul du padding (BMP aligne les lignes sur des multiples de 4 octets)
                    Dim rowSize As Integer = ((img1.X_pixel * 3 + 3) \ 4) * 4
                    ' rowStart indexes data by the padded row length, so padding bytes are
                    ' skipped; each pixel is read in blue, green, red order.
                    Dim index As Integer = 0
                    For y As Integer = 0 To Math.Abs(img1.Y_pixel) - 1
                        Dim rowStart As Integer = y * rowSize
                        For x As Integer = 0 To img1.X_pixel - 1
                            Dim b As Byte = data(rowStart + x * 3)
                            Dim g As Byte = data(rowStart + x * 3 + 1)
                            Dim r As Byte = data(rowStart + x * 3 + 2)
                            ' A pixel with red 255, green 0 and blue 0 gives 76.245, stored as 76.
                            img1.intens(index) = CByte(0.299 * r + 0.587 * g + 0.114 * b)
                            index += 1
                        Next
                    Next
                ElseIf img1.nb_pixel = 32 Then
                    ' 32 bits/pixel, sans padding (aligné)
                    Dim rowSize As Integer = img1.X_pixel * 4
                    ' The fourth byte of each 32-bit pixel is ignored.
                    Dim index As Integer = 0
                    For y As Integer = 0 To Math.Abs(img1.Y_pixel) - 1
                        Dim rowStart As Integer = y * rowSize
                        For x As Integer = 0 To img1.X_pixel - 1
                            Dim b As Byte = data(rowStart + x * 4)
                            Dim g As Byte = data(rowStart + x * 4 + 1)
                            Dim r As Byte = data(rowStart + x * 4 + 2)
                            img1.intens(index) = CByte(0.299 * r + 0.587 * g + 0.114 * b)
                            index += 1
                        Next
                    Next
                ElseIf img1.nb_pixel = 8 Then
                    ' 8 bits/pixel (palette ou niveaux de gris)
                    Dim rowSize As Integer = ((img1.X_pixel + 3) \ 4) * 4
                    ' Stored rows are padded to a multiple of 4 bytes (width 10 gives 12), and
                    ' only X_pixel bytes per row are kept. A row starting past the end of data
                    ' stops the loop, leaving the rest of intens at 0; the bytes are palette
                    ' indices copied unchanged.
                    For y As Integer = 0 To Math.Abs(img1.Y_pixel) - 1
                        If y * rowSize >= data.Length Then Exit For
                        ' Math.Min trims the last row when data ends inside it.
                        Array.Copy(data, y * rowSize, img1.intens, y * img1.X_pixel, Math.Min(img1.X_pixel, data.Length - y * rowSize))
                    Next
                Else
                    ' Depths other than 8, 24 and 32 throw here, and the Using blocks close the
                    ' reader and stream on the way out.
                    Throw New NotSupportedException("Format BMP non supporté : " & img1.nb_pixel & " bits/pixel")
                End If
            End Using
        End Using
        Return img1
    End Function

    ''' <summary>
    ''' Opens an HDF5 file read-only and takes the dimensions of the dataset at /t0/channel0 as
    ''' frames, rows and columns. It then guesses the bytes per sample by comparing the sample count
    ''' with the file size.
    ''' </summary>
    Function Img___Read_H5(ByVal lefichier As String) As H5_entete

        Dim H5_entete As _
            New H5_entete

        Dim plistID As New H5PropertyListId(Nothing)
        ' HDF5 needs to be initialized at the start of your program.
        ' Note: It is called implicitly, when you use some HDF5 constructs
        H5.Open()
        Dim fileID As H5FileId = H5F.open(lefichier, H5F.OpenMode.ACC_RDONLY)
        Dim datasetID = H5D.open(fileID, "/t0/channel0")

        Dim dimension() As Long
        ' getSimpleExtentDims returns one Long per dimension; the code below expects at least
        ' three, in the order frames, Y, X.
        dimension = H5S.getSimpleExtentDims(H5D.getSpace(datasetID))
        Dim datatypeID As H5DataTypeId = H5D.getType(datasetID)

        H5_entete.Nb_kiku = dimension(0)
        H5_entete.NX_kiku = dimension(2)
        H5_entete.NY_kiku = dimension(1)

        Dim filename As IO.FileInfo
        Dim filesize As Long
        filename = New IO.FileInfo(lefichier)
        filesize = filename.Length
        ' If the samples would fill more than 80% of the file at one byte each, they are taken as
        ' 1 byte, otherwise 2. Example: 100 frames of 512 x 512 give 26,214,400 samples; a
        ' 30,000,000-byte file gives 24,000,000 < 26,214,400, so 1 byte, while a 55,000,000-byte
        ' file gives 44,000,000, so 2 bytes.
        If filesize * 0.8 < CLng(H5_entete.Nb_kiku) * H5_entete.NX_kiku * H5_entete.NY_kiku Then
            H5_entete.pix_oct = 1
        Else
            H5_entete.pix_oct = 2
        End If

        ' The bytes not taken by samples under that guess: with the 55,000,000-byte example this
        ' is 55,000,000 - 52,428,800 = 2,571,200.
        H5_entete.shift_kiku = filesize - (CLng(H5_entete.Nb_kiku) * H5_entete.NX_kiku * H5_entete.NY_kiku * H5_entete.pix_oct)

        H5F.close(fileID)
        H5.Close()

        Return H5_entete

    End Function

    ''' <summary>
    ''' Chooses a reader from the dialog's extension and hands back W, H and pixoct ByRef, together
    ''' with a Single array built by Pattern___Convert_Xbits_to_Sng1D. TIFF goes through the IFD
    ''' parser Img___Read_TIFF and BMP through LireBMP. Any other spelling of the extension, such as
    ''' ".Tif", returns with all ByRef outputs unchanged.
    ''' </summary>
    Sub Img___Read_File_to_Sng1D(ByRef dialog_info As OpenDialogInfo, ByRef img_sng1D() As Single, ByRef W As Integer, ByRef H As Integer, ByRef pixoct As Integer)
        Dim ext = dialog_info.extension_avec_pt
        Dim fullpath = dialog_info.fullpath

        If ext = ".tiff" OrElse ext = ".tif" OrElse ext = ".TIFF" OrElse ext = ".TIF" Then

            ' ### Open Tiff file
            Dim img_TIFF As New Fichier_TIFF
            ' InvalidDataException from an inconsistent TIFF header is not caught here, so it
            ' reaches the caller.
            img_TIFF = Img___Read_TIFF(fullpath)
            W = img_TIFF.NbpixX_CCD
            H = img_TIFF.NbpixY_CCD
            pixoct = img_TIFF.Nb_Oct_Pixel

            Dim les_bytes() As Byte = img_TIFF.Intensite_lu
            ' The pixel bytes are still in file order, so for "MM" files they are swapped per
            ' pixoct-byte group before conversion.
            If img_TIFF.TIFF_endian = "BIG ENDIAN" Then
                Call BitConverter___Swap_from_Big_to_Little_Endian(les_bytes, pixoct)
            End If
            img_sng1D = Pattern___Convert_Xbits_to_Sng1D(les_bytes, pixoct)
            ' Every value equal to 0 or NaN among the first W * H becomes 1; the loop relies on
            ' the converted array having at least W * H entries.
            For i = 0 To W * H - 1
                If img_sng1D(i) = 0 Or Single.IsNaN(img_sng1D(i)) Then
                    img_sng1D(i) = 1
                End If
            Next

        ElseIf ext = ".bmp" OrElse ext = ".BMP" Then

            Dim img_BMP As New Fichier_BMP
            img_BMP = LireBMP(fullpath)
            W = img_BMP.X_pixel
            ' Y_pixel is taken as stored, so a top-down BMP hands the caller a negative H.
            H = img_BMP.Y_pixel
            ' LireBMP returns one grey byte per pixel.
            pixoct = 1
            ' The BMP branch skips the 0/NaN replacement applied to TIFF.
            img_sng1D = Pattern___Convert_Xbits_to_Sng1D(img_BMP.intens, pixoct)
        Else
            Exit Sub
        End If

    End Sub

#End Region   

#Region "Rescaling"
    ''' <summary>
    ''' Maps the input range [min, max] linearly onto [borne_inf, borne_sup] and returns a new
    ''' array, and a constant image maps entirely to borne_inf. Example: values 10 to 50 into 0 to
    ''' 255 give a factor of 255 / 40 = 6.375, so 30 becomes 20 * 6.375 = 127.5, floored to 127.
    ''' </summary>
    Function ImgProcessing___Rescale_Intens_UInt1D(ByRef img_uint_1D() As UInteger,
                                                   borne_inf As UInteger, borne_sup As UInteger, Optional ByVal rescale_only_if_outside_bounds As Boolean = False) As UInteger()

        Dim taille_1D As UInteger
        taille_1D = img_uint_1D.Length
        Dim min_int As UInteger
        Dim max_int As UInteger
        ' Min and Max come from LINQ, which throws on an empty array.
        min_int = img_uint_1D.Min
        max_int = img_uint_1D.Max

        ' The early return needs both the flag and data already inside the bounds, and it returns
        ' the input instance itself: data from 10 to 50 with bounds 0 to 255 comes back untouched
        ' when the flag is set.
        If rescale_only_if_outside_bounds = True And borne_inf <= min_int And max_int <= borne_sup Then
            Return img_uint_1D
        End If

        Dim facteur_multi As Single
        Dim new_val As Single
        Dim Intensscaled_1D(taille_1D - 1) As UInteger

        If max_int <> min_int Then
            facteur_multi = (borne_sup - borne_inf) / (max_int - min_int)
            For i = 0 To taille_1D - 1
                ' Subtracting min_int first keeps the UInteger difference non-negative; the Single
                ' product carries about 7 significant digits, so values above 2^24 can lose low
                ' bits.
                new_val = CSng(img_uint_1D(i) - min_int) * facteur_multi + borne_inf
                ' Floor drops the fractional part, and the Min against UInteger.MaxValue caps any
                ' overshoot before the implicit conversion back to UInteger.
                Intensscaled_1D(i) = Math.Min(Math.Floor(new_val), UInteger.MaxValue)
            Next
        Else
            For i = 0 To taille_1D - 1
                Intensscaled_1D(i) = borne_inf
            Next
        End If

        Return Intensscaled_1D
    End Function

    ''' <summary>
    ''' Same linear mapping in Single arithmetic, without flooring. A constant image maps to
    ''' borne_inf, and the optional early return hands back the input array itself. Example: -1 to 3
    ''' mapped into 0 to 1 gives a factor of 0.25, so 1 becomes 0.5.
    ''' </summary>
    Function ImgProcessing___Rescale_Intens_Sng1D(ByRef img_sng_1D() As Single,
                                                  borne_inf As Single, borne_sup As Single, Optional ByVal rescale_only_if_outside_bounds As Boolean = False) As Single()

        Dim taille_1D As UInteger
        taille_1D = img_sng_1D.Length
        Dim min_int As Single
        Dim max_int As Single
        min_int = img_sng_1D.Min
        max_int = img_sng_1D.Max

        If rescale_only_if_outside_bounds = True And borne_inf <= min_int And max_int <= borne_sup Then
            Return img_sng_1D
        End If

        Dim facteur_multi As Single
        Dim Intensscaled_1D(taille_1D - 1) As Single


        If max_int <> min_int Then
            facteur_multi = (borne_sup - borne_inf) / (max_int - min_int)
            For i = 0 To taille_1D - 1
                Intensscaled_1D(i) = (img_sng_1D(i) - min_int) * facteur_multi + borne_inf
            Next
        Else
            For i = 0 To taille_1D - 1
                Intensscaled_1D(i) = borne_inf
            Next
        End If

        Return Intensscaled_1D
    End Function

    ''' <summary>
    ''' Double version of the same mapping. The loop uses the factor recomputed inside the max
    ''' &lt;&gt; min branch, so a constant image maps to borne_inf and no zero-range quotient
    ''' reaches the output.
    ''' </summary>
    Function ImgProcessing___Rescale_Intens_Dble1D(ByRef img_dble_1D() As Double, borne_inf As Double, borne_sup As Double, Optional ByVal rescale_only_if_outside_bounds As Boolean = False) As Double()

        Dim taille_1D As UInteger
        taille_1D = img_dble_1D.Length
        Dim min_int As Double
        Dim max_int As Double
        min_int = img_dble_1D.Min
        max_int = img_dble_1D.Max
        Dim facteur_multi As Double
        facteur_multi = (borne_sup - borne_inf) / (max_int - min_int)

        If rescale_only_if_outside_bounds = True And borne_inf <= min_int And max_int <= borne_sup Then
            Return img_dble_1D
        End If

        Dim Intensscaled_1D(taille_1D - 1) As Double

        If max_int <> min_int Then
            facteur_multi = (borne_sup - borne_inf) / (max_int - min_int)
            For i = 0 To taille_1D - 1
                Intensscaled_1D(i) = (img_dble_1D(i) - min_int) * facteur_multi + borne_inf
            Next
        Else
            For i = 0 To taille_1D - 1
                Intensscaled_1D(i) = borne_inf
            Next
        End If

        Return Intensscaled_1D
    End Function

    ''' <summary>
    ''' Two-dimensional UInteger rescale. Min and max come from the Public_Functions helpers, the
    ''' output keeps the input's dimensions (index 0 as x, index 1 as y), and the early return again
    ''' gives back the input array itself.
    ''' </summary>
    Function ImgProcessing___Rescale_Intens_UInt2D(ByRef img_uint_2D(,) As UInteger,
                                                   borne_inf As UInteger, borne_sup As UInteger, Optional ByVal rescale_only_if_outside_bounds As Boolean = False) As UInteger(,)

        Dim Nx As UInteger
        Dim Ny As UInteger
        Nx = img_uint_2D.GetLength(0)
        Ny = img_uint_2D.GetLength(1)
        Dim min_int As UInteger
        Dim max_int As UInteger
        min_int = Public_Functions.Minifromarray_UInt(img_uint_2D)
        max_int = Public_Functions.Maxifromarray_UInt(img_uint_2D)

        If rescale_only_if_outside_bounds = True And borne_inf <= min_int And max_int <= borne_sup Then
            Return img_uint_2D
        End If

        Dim facteur_multi As Single
        Dim new_val As Single
        Dim Intensscaled_2D(Nx - 1, Ny - 1) As UInteger

        If max_int <> min_int Then
            facteur_multi = (borne_sup - borne_inf) / (max_int - min_int)
            For J = 0 To Ny - 1
                For i = 0 To Nx - 1
                    ' Same formula and flooring as the 1-D UInteger version, applied at each (i,
                    ' J).
                    new_val = CSng(img_uint_2D(i, J) - min_int) * facteur_multi + borne_inf
                    Intensscaled_2D(i, J) = Math.Min(Math.Floor(new_val), UInteger.MaxValue)
                Next
            Next
        Else
            For J = 0 To Ny - 1
                For i = 0 To Nx - 1
                    Intensscaled_2D(i, J) = borne_inf
                Next
            Next
        End If

        Return Intensscaled_2D
    End Function

    ''' <summary>
    ''' Single 2-D rescale with the same rules: range from the Public_Functions min/max helpers,
    ''' equal min and max mapped to borne_inf, and an optional early return of the input instance.
    ''' </summary>
    Function ImgProcessing___Rescale_Intens_Sng2D(ByRef img_sng_2D(,) As Single,
                                                  borne_inf As Single, borne_sup As Single, Optional ByVal rescale_only_if_outside_bounds As Boolean = False) As Single(,)

        Dim Nx As UInteger
        Dim Ny As UInteger
        Nx = img_sng_2D.GetLength(0)
        Ny = img_sng_2D.GetLength(1)
        Dim min_int As Single
        Dim max_int As Single
        min_int = Public_Functions.Minifromarray(img_sng_2D)
        max_int = Public_Functions.Maxifromarray(img_sng_2D)

        If rescale_only_if_outside_bounds = True And borne_inf <= min_int And max_int <= borne_sup Then
            Return img_sng_2D
        End If

        Dim facteur_multi As Single
        Dim Intensscaled_2D(Nx - 1, Ny - 1) As Single

        If max_int <> min_int Then
            facteur_multi = (borne_sup - borne_inf) / (max_int - min_int)
            For J = 0 To Ny - 1
                For i = 0 To Nx - 1
                    Intensscaled_2D(i, J) = (img_sng_2D(i, J) - min_int) * facteur_multi + borne_inf
                Next
            Next
        Else
            For J = 0 To Ny - 1
                For i = 0 To Nx - 1
                    Intensscaled_2D(i, J) = borne_inf
                Next
            Next
        End If

        Return Intensscaled_2D
    End Function

    ''' <summary>
    ''' Double 2-D rescale; the loop uses the factor recomputed inside the max &lt;&gt; min branch,
    ''' and a constant image maps to borne_inf.
    ''' </summary>
    Function ImgProcessing___Rescale_Intens_Dble2D(ByRef img_dble_2D(,) As Double, borne_inf As Double, borne_sup As Double, Optional ByVal rescale_only_if_outside_bounds As Boolean = False) As Double(,)

        Dim Nx As UInteger
        Dim Ny As UInteger
        Nx = img_dble_2D.GetLength(0)
        Ny = img_dble_2D.GetLength(1)
        Dim min_int As Double
        Dim max_int As Double
        min_int = Public_Functions.Minifromarray_Dble(img_dble_2D)
        max_int = Public_Functions.Maxifromarray_Dble(img_dble_2D)
        Dim facteur_multi As Double
        facteur_multi = (borne_sup - borne_inf) / (max_int - min_int)

        If rescale_only_if_outside_bounds = True And borne_inf <= min_int And max_int <= borne_sup Then
            Return img_dble_2D
        End If

        Dim Intensscaled_2D(Nx - 1, Ny - 1) As Double

        If max_int <> min_int Then
            facteur_multi = (borne_sup - borne_inf) / (max_int - min_int)
            For J = 0 To Ny - 1
                For i = 0 To Nx - 1
                    Intensscaled_2D(i, J) = (img_dble_2D(i, J) - min_int) * facteur_multi + borne_inf
                Next
            Next
        Else
            For J = 0 To Ny - 1
                For i = 0 To Nx - 1
                    Intensscaled_2D(i, J) = borne_inf
                Next
            Next
        End If

        Return Intensscaled_2D
    End Function

#End Region

#Region "Filtering"

    ''' <summary>
    ''' Flattens slow intensity variations by dividing the image in place by a smoothed background.
    ''' The background comes from binning (averaging binning x binning blocks), blurring the small
    ''' image, scaling it back to W x H with 3-point bilinear interpolation and blurring again. A
    ''' binning of 1 or less leaves the image untouched. Example: 1000 x 1000 with binning 4 blurs a
    ''' 250 x 250 image at radius 10 and the full-size one at radius 2.
    ''' </summary>
    Sub ImgProcessing___BinningBasedFilter(ByRef img_sng_2D(,) As Single,
                                           W As Integer, H As Integer,
                                           binning As Integer)
        If binning <= 1 Then Exit Sub

        ' 1- bin the image
        Dim img_ss_bin = ImgProcessing___Binning_Sng2D(img_sng_2D, W, H, binning)
        ' Binning_Sng2D returns the input itself when W or H is not a multiple of binning. Cloning
        ' keeps the in-place Gaussian pass below from overwriting img_sng_2D, which step 5 still
        ' needs as the numerator.
        If img_ss_bin Is img_sng_2D Then img_ss_bin = CType(img_sng_2D.Clone(), Single(,))
        ' 2- Gaussian filtering with proper gassian kernel
        Dim nx = img_ss_bin.GetLength(0)
        Dim ny = img_ss_bin.GetLength(1)
        ' Example: a 250 x 250 binned image gives CInt(12.5) = 12 (rounded to even), which the cap
        ' reduces to 10. A binned side of 10 pixels or fewer is raised to radius 1.
        Dim radimg = System.Math.Max(System.Math.Min(CInt(System.Math.Min(img_ss_bin.GetLength(0), img_ss_bin.GetLength(1)) * 0.05), 10), 1) 'max radius=10

        ' The filter writes its result into img_ss_bin, passed ByRef, so its return value is not
        ' needed.
        ImgProcessing___GaussianFiltering___apply_Sng2D(img_ss_bin, nx, ny, radimg, "STD")

        ' 3 - rescale back to original size
        Dim imgflt As Single(,)
        ' The resampler uses one step, W0 / W, for both axes. That step fits here because the
        ' height ratio is the same: 1 / binning after binning, or 1 for the unbinned clone.
        imgflt = ImgProcessing___RescaleImage_Sng2D(img_ss_bin, W, H, "BILINEAR_3PTS")
        ' 4- Gaussian filtering with proper gaussian kernel
        Dim radbin = System.Math.Min(binning / 2, 10)
        ' radbin is binning / 2 capped at 10, passed as an Integer radius that rounds half to
        ' even: binning 2 gives 1, 3 gives 1.5 and so 2, and 5 gives 2.5 and so 2.
        ImgProcessing___GaussianFiltering___apply_Sng2D(imgflt, W, H, radbin, "STD")
        ' 5- divide
        Dim denom As Single
        For j = 0 To H - 1
            For i = 0 To W - 1
                denom = imgflt(i, j)
                ' Pixels whose background is exactly 0 keep their value; every other pixel is
                ' replaced by its ratio to the background.
                If denom <> 0 Then
                    img_sng_2D(i, j) = img_sng_2D(i, j) / denom
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Returns a (2r + 1) x (2r + 1) Gaussian kernel whose weights sum to 1. The exponent uses -1 /
    ''' (2 pi r^2), i.e. exp(-d^2 / (2 pi r^2)) for distance d from the centre, a standard deviation
    ''' of r * sqrt(pi). Example for r = 1: centre 1, edges 0.853, corners 0.727, sum 7.32, so the
    ''' normalised weights are 0.137, 0.117 and 0.099.
    ''' </summary>
    Function ImgProcessing___GaussianFiltering___cmp_Kernel(radius As Integer) As Single(,)

        Dim l As Integer = 2 * radius
        Dim kernel(l, l) As Single
        Dim radius2 As Single = radius ^ 2
        Dim betta As Single = -1 / (2 * Math.PI * radius2)
        Dim r2_y As Single
        Dim r2_x As Single
        Dim sum_kernel As Single

        sum_kernel = 0
        For j = 0 To l
            r2_y = (j - radius) ^ 2
            For i = 0 To l
                r2_x = (i - radius) ^ 2
                ' Math.Exp returns a Double, narrowed to Single on assignment; the sum is
                ' accumulated in Single too.
                kernel(i, j) = Math.Exp((r2_x + r2_y) * betta)
                sum_kernel = sum_kernel + kernel(i, j)
            Next
        Next
        For j = 0 To l
            For i = 0 To l
                ' Normalising keeps the filter from changing mean brightness: a constant image
                ' stays constant after convolution.
                kernel(i, j) = kernel(i, j) / sum_kernel
            Next
        Next

        Return kernel

    End Function

    ''' <summary>
    ''' Convolves img with the kernel over a border-repeated copy, writes the result back into img
    ''' (ByRef) and returns that same array. "STD" stores the weighted mean and "DIV" stores the
    ''' centre value divided by it; any other code leaves img unchanged. A Nothing kernel is
    ''' computed from radius and, being ByRef, is handed back to a caller that passed a variable, so
    ''' later calls can reuse it.
    ''' </summary>
    Function ImgProcessing___GaussianFiltering___apply_Sng2D(ByRef img(,) As Single, W As Integer, H As Integer, radius As Integer, code_bkgd As String, Optional ByRef gaussian_kernel(,) As Single = Nothing) As Single(,)

        If gaussian_kernel Is Nothing Then
            gaussian_kernel = ImgProcessing___GaussianFiltering___cmp_Kernel(radius)
        End If
        ' Padding by radius on every side makes img_pad (W + 2r) x (H + 2r), so img_pad(x + i, y +
        ' j) with i and j in 0 to 2r stays in range for every output pixel. Since every read comes
        ' from this copy, overwriting img in the loop does not affect later pixels.
        Dim img_pad(,) As Single = ImgProcessing___Padding_Sng2D(img, W, H, radius, "REPEAT_BORDERS")
        Dim Num As Single

        Select Case code_bkgd

            Case Is = "STD"
                For y = 0 To H - 1
                    For x = 0 To W - 1
                        Num = 0
                        For j = 0 To 2 * radius
                            For i = 0 To 2 * radius
                                Num = Num + (img_pad(x + i, y + j) * gaussian_kernel(i, j))
                            Next
                        Next
                        img(x, y) = Num
                    Next
                Next

            Case Is = "DIV"
                Dim yy As Integer
                Dim xx As Integer
                For y = 0 To H - 1
                    ' yy and xx locate the unpadded pixel (x, y) inside img_pad, where the image
                    ' sits shifted by radius.
                    yy = y + radius
                    For x = 0 To W - 1
                        xx = x + radius
                        Num = 0
                        For j = 0 To 2 * radius
                            For i = 0 To 2 * radius
                                Num = Num + (img_pad(x + i, y + j) * gaussian_kernel(i, j))
                            Next
                        Next
                        ' The pixel is divided by its local mean: 120 where the weighted mean is
                        ' 100 becomes 1.2, while a zero mean gives infinity or NaN in Single
                        ' arithmetic.
                        img(x, y) = img_pad(xx, yy) / Num
                    Next
                Next

        End Select

        Return img

    End Function

    ''' <summary>
    ''' Standardises img in place to (value - mean) / std, clamps the result to [-threshold,
    ''' threshold] and returns the same array. Example with mean 100, std 20 and threshold 3: 130
    ''' becomes 1.5, and 200 becomes 5, clipped to 3. A zero standard deviation sets the scale to 0,
    ''' so every pixel becomes 0.
    ''' </summary>
    Function ImgProcessing___ZeroNoramliseIntens___Sng2D(ByRef img(,) As Single, W As Integer, H As Integer, Optional threshold As Single = 3) As Single(,)
        ' The statistics result is read with the mean at index 0 and the standard deviation at
        ' index 1.
        Dim stat = Stat___Avrg_and_StdDev_sng2D(img)
        Dim mean = stat(0)
        Dim std = stat(1)
        If std = 0 Then
            std = 0
        Else
            ' std is replaced by its reciprocal so the loop multiplies instead of dividing for
            ' each pixel.
            std = 1 / std
        End If
        Dim val As Single
        For j = 0 To H - 1
            For i = 0 To W - 1
                val = img(i, j)
                img(i, j) = Math.Max(-threshold, Math.Min((val - mean) * std, threshold))
            Next
        Next
        Return img
    End Function

    ''' <summary>
    ''' Returns a new (W + 2*bord) x (H + 2*bord) array with img copied to the centre and the margin
    ''' filled by one of two rules, leaving the input unchanged. "REPEAT_BORDERS" copies the nearest
    ''' edge pixel outward, "SYMMETRIC" mirrors interior pixels across the edge, and bord 0 gives a
    ''' plain copy.
    ''' </summary>
    Function ImgProcessing___Padding_Sng2D(img(,) As Single, W As Integer, H As Integer, bord As Integer, code_padding As String) As Single(,)
        ' code_padding = "SYMMETRIC" or  "REPEAT_BORDERS"


        '0) analyse preliminaire:
        Dim W_pad As Integer
        Dim H_pad As Integer
        W_pad = W + 2 * bord
        H_pad = H + 2 * bord

        '2) creation de l'image zero padded et copie de img sur img_padded[bord to W_pad - bord]
        Dim img_pad(,) As Single
        ' ReDim zero-fills, so with any other code_padding the margin stays 0.
        ReDim img_pad(W_pad - 1, H_pad - 1)
        For x = 0 To W - 1
            For y = 0 To H - 1
                img_pad(x + bord, y + bord) = img(x, y)
            Next
        Next


        Select Case code_padding

            Case Is = "REPEAT_BORDERS"

                'remplissage top et bottom (les centres)
                Dim val0 As Single
                Dim val1 As Single
                Dim val2 As Single
                Dim val3 As Single
                ' The left and right margins of each interior row take that row's first and last
                ' pixel. Example W = 3, bord = 2: the image fills columns 2 to 4, columns 0 and 1
                ' copy column 2, and columns 5 and 6 copy column 4.
                For y = bord To bord + H - 1
                    val0 = img_pad(bord, y)
                    val1 = img_pad(W - 1 + bord, y)
                    For x = 0 To bord - 1
                        img_pad(x, y) = val0
                        img_pad(W_pad - 1 - x, y) = val1
                    Next
                Next

                'remplissage left and right
                For x = bord To bord + W - 1
                    val0 = img_pad(x, bord)
                    val1 = img_pad(x, H - 1 + bord)
                    For y = 0 To bord - 1
                        img_pad(x, y) = val0
                        img_pad(x, H_pad - 1 - y) = val1
                    Next
                Next


                'remplissage left corners
                val0 = img_pad(bord, bord)
                val1 = img_pad(bord + W - 1, bord)
                val2 = img_pad(bord, bord + H - 1)
                val3 = img_pad(bord + W - 1, bord + H - 1)
                ' Each bord x bord corner block takes the single image corner pixel nearest to it.
                For x = 0 To bord - 1
                    For y = 0 To bord - 1
                        img_pad(x, y) = val0
                        img_pad(x + bord + W, y) = val1
                        img_pad(x, y + bord + H) = val2
                        img_pad(x + bord + W, y + bord + H) = val3
                    Next
                Next

            Case Is = "SYMMETRIC"

                Dim W2bord As Integer
                W2bord = 2 * bord

                'remplissage top and bottom (les centres)
                For y = bord To bord + H - 1
                    ' Mirrors without repeating the edge: column x takes column 2*bord - x, so
                    ' with bord 2 column 0 copies column 4 and column 1 copies column 3, both
                    ' reflected across edge column 2. On the right, column W_pad - 1 - x copies
                    ' column W - 1 + x, reflected across column W + bord - 1.
                    For x = 0 To bord - 1
                        img_pad(x, y) = img_pad(W2bord - x, y) 'OK
                        img_pad(W_pad - 1 - x, y) = img_pad(W - 1 + x, y) 'OK
                    Next
                Next

                'remplissage left and right
                For x = bord To bord + W - 1
                    ' Same reflection vertically: the top margin mirrors across row bord through
                    ' row 2*bord - y.
                    For y = 0 To bord - 1
                        img_pad(x, y) = img_pad(x, W2bord - y) 'OK
                        ' The bottom margin mirrors across row H + bord - 1: row H_pad - 1 - y
                        ' copies row H - 1 + y.
                        img_pad(x, H_pad - 1 - y) = img_pad(x, H - 1 + y)
                    Next
                Next


                'remplissage corner (left and right)
                For x = 0 To bord - 1
                    ' Each corner block is copied, with x and y reversed, from positions that the
                    ' image copy or the side-margin loops above have already filled; each of the
                    ' four lines uses its own offsets.
                    For y = 0 To bord - 1
                        img_pad(x, y) = img_pad(W2bord - 1 - x, W2bord - 1 - y)
                        img_pad(W + bord + x, y) = img_pad(W + W2bord - 1 - x, W2bord - 1 - y)
                        img_pad(x, H + bord + y) = img_pad(W2bord - x, H + bord - 1 - y)
                        img_pad(W + bord + x, H + bord + y) = img_pad(W + bord - 1 - x, H + bord - 1 - y)
                    Next
                Next

        End Select

        Return img_pad
    End Function


    ''' <summary>
    ''' Double copy of ImgProcessing___Padding_Sng2D with the same margin rules and output size;
    ''' only the element type and the copy loop order (rows outer) differ.
    ''' </summary>
    Function ImgProcessing___Padding_Dble2D(img(,) As Double, W As Integer, H As Integer, bord As Integer, code_padding As String) As Double(,)
        ' code_padding = "SYMMETRIC" or  "REPEAT_BORDERS"


        '0) analyse preliminaire:
        Dim W_pad As Integer
        Dim H_pad As Integer
        W_pad = W + 2 * bord
        H_pad = H + 2 * bord

        '2) creation de l'image zero padded et copie de img sur img_padded[bord to W_pad - bord]
        Dim img_pad(,) As Double
        ReDim img_pad(W_pad - 1, H_pad - 1)
        For y = 0 To H - 1
            For x = 0 To W - 1
                img_pad(x + bord, y + bord) = img(x, y)
            Next
        Next

        Select Case code_padding

            Case Is = "REPEAT_BORDERS"

                'remplissage top et bottom (les centres)
                Dim val0 As Double
                Dim val1 As Double
                Dim val2 As Double
                Dim val3 As Double
                For y = bord To bord + H - 1
                    val0 = img_pad(bord, y)
                    val1 = img_pad(W - 1 + bord, y)
                    For x = 0 To bord - 1
                        img_pad(x, y) = val0
                        img_pad(W_pad - 1 - x, y) = val1
                    Next
                Next

                'remplissage left and right
                For x = bord To bord + W - 1
                    val0 = img_pad(x, bord)
                    val1 = img_pad(x, H - 1 + bord)
                    For y = 0 To bord - 1
                        img_pad(x, y) = val0
                        img_pad(x, H_pad - 1 - y) = val1
                    Next
                Next


                'remplissage left corners
                val0 = img_pad(bord, bord)
                val1 = img_pad(bord + W - 1, bord)
                val2 = img_pad(bord, bord + H - 1)
                val3 = img_pad(bord + W - 1, bord + H - 1)
                For x = 0 To bord - 1
                    For y = 0 To bord - 1
                        img_pad(x, y) = val0
                        img_pad(x + bord + W, y) = val1
                        img_pad(x, y + bord + H) = val2
                        img_pad(x + bord + W, y + bord + H) = val3
                    Next
                Next

            Case Is = "SYMMETRIC"

                Dim W2bord As Integer
                W2bord = 2 * bord

                'remplissage top and bottom (les centres)
                For y = bord To bord + H - 1
                    ' Same reflection as the Single version: with bord 3, columns 0, 1 and 2 copy
                    ' columns 6, 5 and 4 across edge column 3.
                    For x = 0 To bord - 1
                        img_pad(x, y) = img_pad(W2bord - x, y) 'OK
                        img_pad(W_pad - 1 - x, y) = img_pad(W - 1 + x, y) 'OK
                    Next
                Next

                'remplissage left and right
                For x = bord To bord + W - 1
                    For y = 0 To bord - 1
                        img_pad(x, y) = img_pad(x, W2bord - y) 'OK
                        img_pad(x, H_pad - 1 - y) = img_pad(x, H - 1 + y)
                    Next
                Next


                'remplissage corner (left and right)
                For x = 0 To bord - 1
                    For y = 0 To bord - 1
                        img_pad(x, y) = img_pad(W2bord - 1 - x, W2bord - 1 - y)
                        img_pad(W + bord + x, y) = img_pad(W + W2bord - 1 - x, W2bord - 1 - y)
                        img_pad(x, H + bord + y) = img_pad(W2bord - x, H + bord - 1 - y)
                        img_pad(W + bord + x, H + bord + y) = img_pad(W + bord - 1 - x, H + bord - 1 - y)
                    Next
                Next

        End Select

        Return img_pad
    End Function


    ''' <summary>
    ''' Averages non-overlapping binning x binning blocks into a (W / binning) x (H / binning)
    ''' array. If either side is not a multiple of binning, or binning is 1, the input array itself
    ''' is returned, and callers must check for that. Example: W = H = 1000 with binning 4 gives 250
    ''' x 250, each value the mean of 16 pixels (sum x 0.0625).
    ''' </summary>
    Function ImgProcessing___Binning_Sng2D(ByVal img(,) As Single, W As Integer, H As Integer, binning As Integer) As Single(,)


        'analyse preliminaire:
        If H Mod binning <> 0 Or W Mod binning <> 0 Or binning = 1 Then
            Return img
        End If

        Dim Wb As Integer
        Dim Hb As Integer
        ' The Mod test above ensures exact division, so assigning the Double W / binning to an
        ' Integer loses nothing.
        Wb = W / binning
        Hb = H / binning


        Dim img_bin(Wb - 1, Hb - 1) As Single
        Dim somme As Single
        Dim invnbpixels As Single
        ' Multiplying by this reciprocal replaces a division per block; for binning 4 it is
        ' exactly 0.0625.
        invnbpixels = 1 / (binning * binning)

        'Regroupement: le plus simple car multiple entier
        For y = 0 To Hb - 1
            For x = 0 To Wb - 1
                somme = 0
                For i = 0 To binning - 1
                    For j = 0 To binning - 1
                        ' i runs along x and j along y inside the block that starts at (x *
                        ' binning, y * binning).
                        somme = somme + img(x * binning + i, y * binning + j)
                    Next
                Next
                img_bin(x, y) = somme * invnbpixels
            Next
        Next

        Return img_bin

    End Function

    ''' <summary>
    ''' Resamples img_sng_2D to W_new x H_new by evaluating an interpolation helper at scaled source
    ''' positions. Output pixel (i, j) samples the source at (i * s, j * s), with s = W0 / W_new on
    ''' both axes, so the height is scaled by the width ratio. Example: 250 x 250 to 1000 x 1000
    ''' gives s = 0.25, and output pixel (8, 4) samples source position (2, 1).
    ''' </summary>
    Function ImgProcessing___RescaleImage_Sng2D(ByVal img_sng_2D(,) As Single, W_new As Integer, H_new As Integer,
                                          Optional ByVal code_interpolation As String = "BILINEAR_4PTS") As Single(,)

        Dim W0 As Integer
        W0 = img_sng_2D.GetLength(0)
        Dim H0 As Integer
        H0 = img_sng_2D.GetLength(1)
        'Ici on reconstruit la taille du balayage vers l'original FOVSAMPLES
        'ce qui correspond aux emplacements en pixels
        Dim step_x As Single '=dimx_original/FOVSAMPLES, FOVSAMPLES = resolution en pixels suivant x
        Dim step_y As Single '=dimx_original/FOVSAMPLES, FOVSAMPLES = resolution en pixels suivant x

        Dim img_out(W_new - 1, H_new - 1) As Single
        Dim x0 As Single
        Dim y0 As Single
        Dim step_emb As Single
        ' Single quotient of the two widths; for 250 to 1000 it is 0.25, so the last output column
        ' 999 samples x = 249.75.
        step_emb = W0 / W_new
        '-----------------------
        Select Case code_interpolation

            Case Is = "BILINEAR_4PTS"
                For j = 0 To H_new - 1
                    y0 = j * step_emb
                    For i = 0 To W_new - 1 'On reconstitue les x=0,xmax exactement
                        x0 = i * step_emb
                        img_out(i, j) = Interpolation_Bilinear_4pts(img_sng_2D, x0, y0) 'retourne 0 si hors champs
                    Next i
                Next j

            Case Is = "BILINEAR_3PTS"
                For j = 0 To H_new - 1
                    y0 = j * step_emb
                    For i = 0 To W_new - 1 'On reconstitue les x=0,xmax exactement
                        x0 = i * step_emb
                        ' Same sampling grid as the 4-point case, only with a different helper;
                        ' ImgProcessing___BinningBasedFilter requests this code.
                        img_out(i, j) = Interpolation_Bilinear_3pts(img_sng_2D, x0, y0) 'retourne 0 si hors champs
                    Next i
                Next j

            Case Is = "BICUBIC"

        End Select
        Return img_out

    End Function

#End Region

End Module
