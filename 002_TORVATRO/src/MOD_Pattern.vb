Module MOD_Pattern

    ''' <summary>
    ''' Builds a displayable 8-bit bitmap of the pattern belonging to map pixel lepix. The raw bytes
    ''' are read at that pattern's offset, and deeper samples are scaled down to 0..255. The bitmap
    ''' itself comes from BMP_8bits_from_8bits_image, with color_code passed through unchanged and
    ''' defaulting to "GRAYSCALE".
    ''' </summary>
    Function Pattern___BMP_8bits_from_BinaryFile(ByVal lepix As Integer, Optional ByVal color_code As String = "GRAYSCALE") As Bitmap
        ' The start offset and geometry are read from lo_EBSD on every call, so changing them
        ' between calls changes which bytes are read. KIKU_Shift is the byte position of pattern
        ' 1, KIKU_pixoct the bytes per pixel, and KIKU_largeur by KIKU_hauteur the pattern size in
        ' pixels.
        Dim KIKU_Shift As Long = lo_EBSD.KIKU_Shift
        Dim KIKU_pixoct As Integer = lo_EBSD.KIKU_pixoct
        Dim KIKU_largeur As Integer = lo_EBSD.KIKU_largeur
        Dim KIKU_hauteur As Integer = lo_EBSD.KIKU_hauteur

        ' The map pixel index is turned into the 1-based pattern number that the offset
        ' computation expects.
        Dim kikikuID As Integer = lo_EBSD.KIKU_coormap(lepix)

        Dim kikiku_BYTESxbits As Byte() = Pattern___Xbits_from_BinaryFile(KIKU_Shift, kikikuID, KIKU_pixoct, KIKU_largeur, KIKU_hauteur)

        ' With 2 or 4 bytes per pixel the values are scaled linearly to 0..255 with truncation.
        ' 1-byte data already fits a byte and is passed on as it is.
        If KIKU_pixoct > 1 Then kikiku_BYTESxbits = Pattern___Convert_Xbits_to_8bits(kikiku_BYTESxbits, KIKU_pixoct)

        Return BMP_8bits_from_8bits_image(kikiku_BYTESxbits, KIKU_largeur, KIKU_hauteur, color_code)
    End Function


    '************************************************************************************************************


    Function Pattern___Xbits_from_BinaryFile(ByVal offset_premier_cliche As Long, ByVal kikuID As Integer, ByVal pixoct As Integer, ByVal img_W As Integer, ByVal img_H As Integer) As Byte()
        ' Reads one pattern's raw bytes using explicit parameters instead of lo_EBSD values. The
        ' result holds pixoct*img_W*img_H bytes in file order, still undecoded.
        Return Pattern___BinaryFile_read(Pattern___BinaryFile_cmp_offset(kikuID, offset_premier_cliche, pixoct, img_W, img_H), pixoct, img_W, img_H)
    End Function
    ''' <summary>
    ''' Uses the same read path as the bitmap function but decodes to a flat Integer array, one
    ''' entry per pixel in file order. See Pattern___Convert_Xbits_to_Int1D for the shift applied to
    ''' 4-byte pixels.
    ''' </summary>
    Function Pattern___Int1D_from_BinaryFile(ByVal lepix As Integer) As Integer()
        Dim KIKU_Shift As Long = lo_EBSD.KIKU_Shift
        Dim KIKU_pixoct As Integer = lo_EBSD.KIKU_pixoct
        Dim KIKU_largeur As Integer = lo_EBSD.KIKU_largeur
        Dim KIKU_hauteur As Integer = lo_EBSD.KIKU_hauteur

        Dim kikiku_BYTESxbits As Byte() = Pattern___BinaryFile_read(Pattern___BinaryFile_cmp_offset(lo_EBSD.KIKU_coormap(lepix), KIKU_Shift, KIKU_pixoct, KIKU_largeur, KIKU_hauteur), KIKU_pixoct, KIKU_largeur, KIKU_hauteur)

        Return Pattern___Convert_Xbits_to_Int1D(kikiku_BYTESxbits, KIKU_pixoct)
    End Function
    ''' <summary>
    ''' Reads the pattern for map pixel lepix and decodes it to a flat Single array, one entry per
    ''' pixel in file order.
    ''' </summary>
    Function Pattern___Sng1D_from_BinaryFile(ByVal lepix As Integer) As Single()
        Dim KIKU_Shift As Long = lo_EBSD.KIKU_Shift
        Dim KIKU_pixoct As Integer = lo_EBSD.KIKU_pixoct
        Dim KIKU_largeur As Integer = lo_EBSD.KIKU_largeur
        Dim KIKU_hauteur As Integer = lo_EBSD.KIKU_hauteur

        Dim kikiku_BYTESxbits As Byte() = Pattern___BinaryFile_read(Pattern___BinaryFile_cmp_offset(lo_EBSD.KIKU_coormap(lepix), KIKU_Shift, KIKU_pixoct, KIKU_largeur, KIKU_hauteur), KIKU_pixoct, KIKU_largeur, KIKU_hauteur)

        Return Pattern___Convert_Xbits_to_Sng1D(kikiku_BYTESxbits, KIKU_pixoct)
    End Function
    ''' <summary>
    ''' Reads the pattern for map pixel lepix and decodes it to a Single array indexed (x, y), with
    ''' x running across KIKU_largeur and y across KIKU_hauteur.
    ''' </summary>
    Function Pattern___Sng2D_from_BinaryFile(ByVal lepix As Integer) As Single(,)
        Dim KIKU_Shift As Long = lo_EBSD.KIKU_Shift
        Dim KIKU_pixoct As Integer = lo_EBSD.KIKU_pixoct
        Dim KIKU_largeur As Integer = lo_EBSD.KIKU_largeur
        Dim KIKU_hauteur As Integer = lo_EBSD.KIKU_hauteur

        Dim kikiku_BYTESxbits As Byte() = Pattern___BinaryFile_read(Pattern___BinaryFile_cmp_offset(lo_EBSD.KIKU_coormap(lepix), KIKU_Shift, KIKU_pixoct, KIKU_largeur, KIKU_hauteur), KIKU_pixoct, KIKU_largeur, KIKU_hauteur)

        Return Pattern___Convert_Xbits_to_Sng2D(kikiku_BYTESxbits, KIKU_pixoct, KIKU_largeur, KIKU_hauteur)
    End Function

    ''' <summary>
    ''' Decodes to a flat Single array with an explicit start offset, pattern number and geometry,
    ''' so it does not depend on lo_EBSD. kikuID is 1-based, as in Pattern___BinaryFile_cmp_offset.
    ''' </summary>
    Function Pattern___Sng1D_from_BinaryFile_EXPLICIT(ByVal offset_first_img As Long, ByVal kikuID As Integer, ByVal pixoct As Integer, ByVal img_W As Integer, ByVal img_H As Integer) As Single()
        Return Pattern___Convert_Xbits_to_Sng1D(Pattern___BinaryFile_read(Pattern___BinaryFile_cmp_offset(kikuID, offset_first_img, pixoct, img_W, img_H), pixoct, img_W, img_H), pixoct)
    End Function
    ''' <summary>
    ''' Reads the pattern for map pixel lepix and decodes it to a flat Double array. Double holds
    ''' every 4-byte unsigned value exactly.
    ''' </summary>
    Function Pattern___Dble1D_from_BinaryFile(ByVal lepix As Integer) As Double()
        Dim KIKU_Shift As Long = lo_EBSD.KIKU_Shift
        Dim KIKU_pixoct As Integer = lo_EBSD.KIKU_pixoct
        Dim KIKU_largeur As Integer = lo_EBSD.KIKU_largeur
        Dim KIKU_hauteur As Integer = lo_EBSD.KIKU_hauteur

        Dim kikiku_BYTESxbits As Byte() = Pattern___BinaryFile_read(Pattern___BinaryFile_cmp_offset(lo_EBSD.KIKU_coormap(lepix), KIKU_Shift, KIKU_pixoct, KIKU_largeur, KIKU_hauteur), KIKU_pixoct, KIKU_largeur, KIKU_hauteur)

        Return Pattern___Convert_Xbits_to_Dble1D(kikiku_BYTESxbits, KIKU_pixoct)
    End Function
    ''' <summary>
    ''' Returns the (x, y) Single array for an explicitly given offset, pattern number and geometry,
    ''' independent of lo_EBSD.
    ''' </summary>
    Function Pattern___Sng2D_from_BinaryFile_EXPLICIT(ByVal offset_first_img As Long, ByVal kikuID As Integer, ByVal pixoct As Integer, ByVal img_W As Integer, ByVal img_H As Integer) As Single(,)
        Return Pattern___Convert_Xbits_to_Sng2D(Pattern___BinaryFile_read(Pattern___BinaryFile_cmp_offset(kikuID, offset_first_img, pixoct, img_W, img_H), pixoct, img_W, img_H), pixoct, img_W, img_H)
    End Function
    ''' <summary>
    ''' Reads the pattern for map pixel lepix and decodes it to an Integer array indexed (x, y).
    ''' 4-byte pixels are shifted into the signed range as in the 1D Integer decoder.
    ''' </summary>
    Function Pattern___Int2D_from_BinaryFile(ByVal lepix As Integer) As Integer(,)
        Dim KIKU_Shift As Long = lo_EBSD.KIKU_Shift
        Dim KIKU_pixoct As Integer = lo_EBSD.KIKU_pixoct
        Dim KIKU_largeur As Integer = lo_EBSD.KIKU_largeur
        Dim KIKU_hauteur As Integer = lo_EBSD.KIKU_hauteur

        Dim kikiku_BYTESxbits As Byte() = Pattern___BinaryFile_read(Pattern___BinaryFile_cmp_offset(lo_EBSD.KIKU_coormap(lepix), KIKU_Shift, KIKU_pixoct, KIKU_largeur, KIKU_hauteur), KIKU_pixoct, KIKU_largeur, KIKU_hauteur)

        Return Pattern___Convert_Xbits_to_Int2D(kikiku_BYTESxbits, KIKU_pixoct, KIKU_largeur, KIKU_hauteur)
    End Function


    '*************************************************************************************************
    Private Function Pattern___BinaryFile_cmp_offset(ByVal kikuID As Integer, ByVal offset_premier_cliche As Long, ByVal pix_oct As Integer, ByVal kik_W As Integer, ByVal kik_H As Integer) As Long
        ' kikuID is 1-based: pattern 1 starts at offset_premier_cliche, and each later pattern
        ' lies pix_oct*kik_W*kik_H bytes further on. Doing the multiplication in Double keeps the
        ' product of pattern number and pattern size out of Integer arithmetic before the sum is
        ' brought back to Long. Example: offset 1000, kikuID 3, 2 bytes per pixel and 100 by 80
        ' pixels give 1000 + 2*2*8000 = 33000.
        Return CLng(offset_premier_cliche + CDbl(kikuID - 1) * CDbl(pix_oct) * (kik_W * kik_H))
    End Function

    ''' <summary>
    ''' Reads exactly one pattern by allocating pixoct*W*H bytes and letting FileGet fill the whole
    ''' array from byte offset leshift of the file named by datafilefull_KIKU. The file is opened
    ''' read-only with shared access on a fresh FreeFile handle. It is closed in Finally, so the
    ''' handle is released even when the read throws.
    ''' </summary>
    Private Function Pattern___BinaryFile_read(ByVal leshift As Long, ByVal pixoct As Integer, ByVal W As Integer, ByVal H As Integer) As Byte()
        Dim img_bytes_1D As Byte() = New Byte(pixoct * W * H - 1) {}

        Dim tmpfile As Integer = FreeFile()
        FileOpen(tmpfile, datafilefull_KIKU, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

        Try
            'Do not forget to add 1 (byte) when reading a bin file to be consistent with the IO Get file index format
            FileGet(tmpfile, img_bytes_1D, leshift + 1)
        Finally
            FileClose(tmpfile)
        End Try

        Return img_bytes_1D
    End Function

    '*************************************************************************************************
    Function Pattern___Convert_Xbits_to_UInt1D(ByVal img_bytes_1D As Byte(), ByVal pixoct As Integer) As UInteger()
        ' Decodes unsigned pixels of pixoct bytes each, low byte first. Only 1, 2 and 4 are
        ' handled; any other pixoct matches no Case and leaves the output all zeros. The output
        ' length is nbytes/pixoct converted by CUInt, and pixel_mem starts at -1 so that the first
        ' write lands at index 0.
        Dim ijk As Long
        Dim nbytes As UInteger = img_bytes_1D.Length
        Dim npix As UInteger = CUInt(nbytes / pixoct)
        Dim pixel_mem As Integer = -1

        Dim img_UInt_1D As UInteger() = New UInteger(npix - 1) {}

        Select Case pixoct
            Case 1
                For ijk = 0 To nbytes - 1 Step pixoct
                    pixel_mem += 1
                    img_UInt_1D(pixel_mem) = img_bytes_1D(ijk)
                Next ijk
            Case 2
                For ijk = 0 To nbytes - 1 Step pixoct
                    pixel_mem += 1
                    ' The 2^8 factor is a Double, so the sum is formed in Double and cannot
                    ' overflow before CUInt. For example, bytes 52 and 18 give 52 + 256*18 = 4660.
                    img_UInt_1D(pixel_mem) = CUInt(img_bytes_1D(ijk) + 2 ^ 8 * img_bytes_1D(ijk + 1))
                Next ijk
            Case 4
                For ijk = 0 To nbytes - 1 Step pixoct
                    pixel_mem += 1
                    ' Four bytes combine the same way with weights 1, 2^8, 2^16 and 2^24. All
                    ' bytes at 255 give 4294967295, the UInteger maximum.
                    img_UInt_1D(pixel_mem) = CUInt(img_bytes_1D(ijk) + 2 ^ 8 * img_bytes_1D(ijk + 1) + 2 ^ 16 * img_bytes_1D(ijk + 2) + 2 ^ 24 * img_bytes_1D(ijk + 3))
                Next ijk
        End Select

        Return img_UInt_1D
    End Function
    ''' <summary>
    ''' Decodes pixels of 1, 2 or 4 little-endian bytes into Integer, one entry per pixel in file
    ''' order. An unmatched pixoct leaves zeros.
    ''' </summary>
    Function Pattern___Convert_Xbits_to_Int1D(ByVal img_bytes_1D As Byte(), ByVal pixoct As Integer) As Integer()
        Dim ijk As Long
        Dim nbytes As UInteger = img_bytes_1D.Length
        Dim npix As UInteger = CUInt(nbytes / pixoct)
        Dim pixel_mem As Integer = -1
        Dim caststore As UInteger

        Dim img_Int_1D As Integer() = New Integer(npix - 1) {}

        Select Case pixoct
            Case 1
                For ijk = 0 To nbytes - 1 Step pixoct
                    pixel_mem += 1
                    img_Int_1D(pixel_mem) = img_bytes_1D(ijk)
                Next ijk
            Case 2
                For ijk = 0 To nbytes - 1 Step pixoct
                    pixel_mem += 1
                    img_Int_1D(pixel_mem) = CInt(img_bytes_1D(ijk) + 2 ^ 8 * img_bytes_1D(ijk + 1))
                Next ijk
            Case 4
                For ijk = 0 To nbytes - 1 Step pixoct
                    pixel_mem += 1
                    caststore = CUInt(img_bytes_1D(ijk) + 2 ^ 8 * img_bytes_1D(ijk + 1) + 2 ^ 16 * img_bytes_1D(ijk + 2) + 2 ^ 24 * img_bytes_1D(ijk + 3))
                    ' Subtracting 2^31 maps 0..4294967295 onto -2147483648..2147483647 so that
                    ' every 4-byte value fits an Integer. The 1- and 2-byte cases above are stored
                    ' without this shift.
                    img_Int_1D(pixel_mem) = caststore - 2 ^ 31
                Next ijk
        End Select

        Return img_Int_1D
    End Function

    ''' <summary>
    ''' Decodes into UShort, storing 1- and 2-byte values directly and reducing 4-byte values to 16
    ''' bits by division.
    ''' </summary>
    Function Pattern___Convert_Xbits_to_UShort1D(ByVal img_bytes_1D As Byte(), ByVal pixoct As Integer) As UShort()

        Dim ijk As Long
        Dim nbytes As UInteger = img_bytes_1D.Length
        Dim npix As UInteger = CUInt(nbytes / pixoct)
        Dim pixel_mem As Integer = -1
        Dim caststore As UInteger

        Dim img_UShort_1D As UShort() = New UShort(npix - 1) {}

        Select Case pixoct
            Case 1
                For ijk = 0 To nbytes - 1 Step pixoct
                    pixel_mem += 1
                    img_UShort_1D(pixel_mem) = img_bytes_1D(ijk)
                Next ijk
            Case 2
                For ijk = 0 To nbytes - 1 Step pixoct
                    pixel_mem += 1
                    img_UShort_1D(pixel_mem) = CInt(img_bytes_1D(ijk) + 2 ^ 8 * img_bytes_1D(ijk + 1))
                Next ijk
            Case 4
                For ijk = 0 To nbytes - 1 Step pixoct
                    pixel_mem += 1
                    caststore = CUInt(img_bytes_1D(ijk) + 2 ^ 8 * img_bytes_1D(ijk + 1) + 2 ^ 16 * img_bytes_1D(ijk + 2) + 2 ^ 24 * img_bytes_1D(ijk + 3))
                    ' Dividing by 2^16+1 = 65537 maps the 32-bit range onto 16 bits with the top
                    ' landing exactly at 65535, since 4294967295/65537 = 65535. Math.Round rounds
                    ' to the nearest whole number, sending halves to even by default.
                    caststore = Math.Round(caststore / (2 ^ 16 + 1), 0) '16bits accuracy  
                    img_UShort_1D(pixel_mem) = caststore
                Next ijk
        End Select

        Return img_UShort_1D
    End Function
    ''' <summary>
    ''' Decodes into Short by shifting unsigned values down by 2^15 so that they fit the signed
    ''' 16-bit range.
    ''' </summary>
    Function Pattern___Convert_Xbits_to_Short1D(ByVal img_bytes_1D As Byte(), ByVal pixoct As Integer) As Short()
        Dim ijk As Long
        Dim nbytes As UInteger = img_bytes_1D.Length
        Dim npix As UInteger = CUInt(nbytes / pixoct)
        Dim pixel_mem As Integer = -1
        Dim caststore As UInteger

        Dim img_Short_1D As Short() = New Short(npix - 1) {}

        Select Case pixoct
            Case 1
                For ijk = 0 To nbytes - 1 Step pixoct
                    pixel_mem += 1
                    ' 1-byte values are stored without the 2^15 shift, so they stay at 0..255.
                    img_Short_1D(pixel_mem) = img_bytes_1D(ijk)
                Next ijk
            Case 2
                For ijk = 0 To nbytes - 1 Step pixoct
                    pixel_mem += 1
                    ' Subtracting 2^15 moves the 2-byte range onto Short: 0 becomes -32768 and
                    ' 65535 becomes 32767.
                    img_Short_1D(pixel_mem) = CInt(img_bytes_1D(ijk) + 2 ^ 8 * img_bytes_1D(ijk + 1) - 2 ^ 15)
                Next ijk
            Case 4
                For ijk = 0 To nbytes - 1 Step pixoct
                    pixel_mem += 1
                    caststore = CUInt(img_bytes_1D(ijk) + 2 ^ 8 * img_bytes_1D(ijk + 1) + 2 ^ 16 * img_bytes_1D(ijk + 2) + 2 ^ 24 * img_bytes_1D(ijk + 3))
                    ' First reduces to 0..65535 as the UShort decoder does, then applies the same
                    ' 2^15 shift.
                    caststore = Math.Round(caststore / (2 ^ 16 + 1), 0) '16bits accuracy  
                    img_Short_1D(pixel_mem) = caststore - 2 ^ 15
                Next ijk
        End Select

        Return img_Short_1D
    End Function

    ''' <summary>
    ''' Decodes into Single with no shift or scaling, so each value keeps its raw magnitude.
    ''' </summary>
    Function Pattern___Convert_Xbits_to_Sng1D(ByVal img_bytes_1D As Byte(), ByVal pixoct As Integer) As Single()
        Dim ijk As Long
        Dim nbytes As UInteger = img_bytes_1D.Length
        Dim npix As UInteger = CUInt(nbytes / pixoct)
        Dim pixel_mem As Integer = -1
        Dim caststore As UInteger

        Dim img_Sng_1D As Single() = New Single(npix - 1) {}

        Select Case pixoct
            Case 1
                For ijk = 0 To nbytes - 1 Step pixoct
                    pixel_mem += 1
                    img_Sng_1D(pixel_mem) = img_bytes_1D(ijk)
                Next ijk
            Case 2
                For ijk = 0 To nbytes - 1 Step pixoct
                    pixel_mem += 1
                    img_Sng_1D(pixel_mem) = CInt(img_bytes_1D(ijk) + 2 ^ 8 * img_bytes_1D(ijk + 1))
                Next ijk
            Case 4
                For ijk = 0 To nbytes - 1 Step pixoct
                    pixel_mem += 1
                    caststore = CUInt(img_bytes_1D(ijk) + 2 ^ 8 * img_bytes_1D(ijk + 1) + 2 ^ 16 * img_bytes_1D(ijk + 2) + 2 ^ 24 * img_bytes_1D(ijk + 3))
                    ' Single represents every integer exactly only up to 2^24 = 16777216. Larger
                    ' 4-byte values are stored as the nearest representable Single.
                    img_Sng_1D(pixel_mem) = caststore
                Next ijk
        End Select

        Return img_Sng_1D
    End Function
    ''' <summary>
    ''' Decodes into Double with no shift or scaling. Double holds every value up to 4294967295
    ''' exactly.
    ''' </summary>
    Function Pattern___Convert_Xbits_to_Dble1D(ByVal img_bytes_1D As Byte(), ByVal pixoct As Integer) As Double()
        Dim ijk As Long
        Dim nbytes As UInteger = img_bytes_1D.Length
        Dim npix As UInteger = CUInt(nbytes / pixoct)
        Dim pixel_mem As Integer = -1
        Dim caststore As UInteger

        Dim img_Dble_1D As Double() = New Double(npix - 1) {}

        Select Case pixoct
            Case 1
                For ijk = 0 To nbytes - 1 Step pixoct
                    pixel_mem += 1
                    img_Dble_1D(pixel_mem) = img_bytes_1D(ijk)
                Next ijk
            Case 2
                For ijk = 0 To nbytes - 1 Step pixoct
                    pixel_mem += 1
                    img_Dble_1D(pixel_mem) = CInt(img_bytes_1D(ijk) + 2 ^ 8 * img_bytes_1D(ijk + 1))
                Next ijk
            Case 4
                For ijk = 0 To nbytes - 1 Step pixoct
                    pixel_mem += 1
                    caststore = CUInt(img_bytes_1D(ijk) + 2 ^ 8 * img_bytes_1D(ijk + 1) + 2 ^ 16 * img_bytes_1D(ijk + 2) + 2 ^ 24 * img_bytes_1D(ijk + 3))
                    img_Dble_1D(pixel_mem) = caststore
                Next ijk
        End Select

        Return img_Dble_1D
    End Function

    '*************************************************************************************************
    Function Pattern___Convert_Xbits_to_UInt2D(ByVal img_bytes_1D As Byte(), ByVal pixoct As Integer, ByVal W As Integer, ByVal H As Integer) As UInteger(,)
        ' Decodes into an array dimensioned (W, H), whose first index j is the column and second
        ' index i the row. Bytes are consumed row by row with j fastest, which is the order the
        ' 2D_to_Xbits functions write back. pixel_mem starts at -pixoct and grows by pixoct, so it
        ' is always the byte offset of the current pixel: with W = 3 and pixoct = 2, pixel (1, 2)
        ' starts at (2*3+1)*2 = 14. The buffer must hold at least pixoct*W*H bytes.
        Dim nbytes As Integer = img_bytes_1D.Length
        Dim pixel_mem As Integer = -pixoct

        Dim img_UInt_2D As UInteger(,) = New UInteger(W - 1, H - 1) {}

        Select Case pixoct
            Case 1
                For i As Integer = 0 To H - 1
                    For j As Integer = 0 To W - 1
                        pixel_mem += pixoct
                        img_UInt_2D(j, i) = img_bytes_1D(pixel_mem)
                    Next j
                Next i
            Case 2
                For i As Integer = 0 To H - 1
                    For j As Integer = 0 To W - 1
                        pixel_mem += pixoct
                        img_UInt_2D(j, i) = CUInt(img_bytes_1D(pixel_mem) + 2 ^ 8 * img_bytes_1D(pixel_mem + 1))
                    Next j
                Next i
            Case 4
                For i As Integer = 0 To H - 1
                    For j As Integer = 0 To W - 1
                        pixel_mem += pixoct
                        img_UInt_2D(j, i) = CUInt(img_bytes_1D(pixel_mem) + 2 ^ 8 * img_bytes_1D(pixel_mem + 1) + 2 ^ 16 * img_bytes_1D(pixel_mem + 2) + 2 ^ 24 * img_bytes_1D(pixel_mem + 3))
                    Next j
                Next i
        End Select

        Return img_UInt_2D
    End Function

    ''' <summary>
    ''' Produces the 2D Integer version using the same row-by-row traversal. Only 4-byte pixels are
    ''' shifted by 2^31; 1- and 2-byte pixels keep their unsigned values.
    ''' </summary>
    Function Pattern___Convert_Xbits_to_Int2D(ByVal img_bytes_1D As Byte(), ByVal pixoct As Integer, ByVal W As Integer, ByVal H As Integer) As Integer(,)
        Dim nbytes As Integer = img_bytes_1D.Length
        Dim pixel_mem As Integer = -pixoct
        Dim caststore As UInteger

        Dim img_Int_2D As Integer(,) = New Integer(W - 1, H - 1) {}

        Select Case pixoct
            Case 1
                For i As Integer = 0 To H - 1
                    For j As Integer = 0 To W - 1
                        pixel_mem += pixoct
                        img_Int_2D(j, i) = img_bytes_1D(pixel_mem)
                    Next j
                Next i
            Case 2
                For i As Integer = 0 To H - 1
                    For j As Integer = 0 To W - 1
                        pixel_mem += pixoct
                        img_Int_2D(j, i) = CInt(img_bytes_1D(pixel_mem) + 2 ^ 8 * img_bytes_1D(pixel_mem + 1))
                    Next j
                Next i
            Case 4
                For i As Integer = 0 To H - 1
                    For j As Integer = 0 To W - 1
                        pixel_mem += pixoct
                        caststore = CUInt(img_bytes_1D(pixel_mem) + 2 ^ 8 * img_bytes_1D(pixel_mem + 1) + 2 ^ 16 * img_bytes_1D(pixel_mem + 2) + 2 ^ 24 * img_bytes_1D(pixel_mem + 3))
                        ' The 2^31 shift maps 0 to -2147483648 and 4294967295 to 2147483647,
                        ' matching the 1D decoder.
                        img_Int_2D(j, i) = caststore - 2 ^ 31
                    Next j
                Next i
        End Select

        Return img_Int_2D
    End Function

    ''' <summary>
    ''' Produces the 2D UShort version using the same traversal. 4-byte pixels are divided by 65537
    ''' and rounded, so 4294967295 becomes 65535.
    ''' </summary>
    Function Pattern___Convert_Xbits_to_UShort2D(ByVal img_bytes_1D As Byte(), ByVal pixoct As Integer, ByVal W As Integer, ByVal H As Integer) As UShort(,)
        Dim nbytes As Integer = img_bytes_1D.Length
        Dim pixel_mem As Integer = -pixoct
        Dim caststore As UInteger

        Dim img_UShort_2D As UShort(,) = New UShort(W - 1, H - 1) {}

        Select Case pixoct
            Case 1
                For i As Integer = 0 To H - 1
                    For j As Integer = 0 To W - 1
                        pixel_mem += pixoct
                        img_UShort_2D(j, i) = img_bytes_1D(pixel_mem)
                    Next j
                Next i
            Case 2
                For i As Integer = 0 To H - 1
                    For j As Integer = 0 To W - 1
                        pixel_mem += pixoct
                        img_UShort_2D(j, i) = CInt(img_bytes_1D(pixel_mem) + 2 ^ 8 * img_bytes_1D(pixel_mem + 1))
                    Next j
                Next i
            Case 4
                For i As Integer = 0 To H - 1
                    For j As Integer = 0 To W - 1
                        pixel_mem += pixoct
                        caststore = CUInt(img_bytes_1D(pixel_mem) + 2 ^ 8 * img_bytes_1D(pixel_mem + 1) + 2 ^ 16 * img_bytes_1D(pixel_mem + 2) + 2 ^ 24 * img_bytes_1D(pixel_mem + 3))
                        caststore = Math.Round(caststore / (2 ^ 16 + 1), 0) '16bits accuracy  
                        img_UShort_2D(j, i) = caststore
                    Next j
                Next i
        End Select

        Return img_UShort_2D
    End Function
    ''' <summary>
    ''' Produces the 2D Short version using the same traversal. 2- and 4-byte pixels end up shifted
    ''' by -2^15, while 1-byte pixels are stored unshifted.
    ''' </summary>
    Function Pattern___Convert_Xbits_to_Short2D(ByVal img_bytes_1D As Byte(), ByVal pixoct As Integer, ByVal W As Integer, ByVal H As Integer) As Short(,)
        Dim nbytes As Integer = img_bytes_1D.Length
        Dim pixel_mem As Integer = -pixoct
        Dim caststore As UInteger

        Dim img_Short_2D As Short(,) = New Short(W - 1, H - 1) {}

        Select Case pixoct
            Case 1
                For i As Integer = 0 To H - 1
                    For j As Integer = 0 To W - 1
                        pixel_mem += pixoct
                        img_Short_2D(j, i) = img_bytes_1D(pixel_mem)
                    Next j
                Next i
            Case 2
                For i As Integer = 0 To H - 1
                    For j As Integer = 0 To W - 1
                        pixel_mem += pixoct
                        img_Short_2D(j, i) = CInt(img_bytes_1D(pixel_mem) + 2 ^ 8 * img_bytes_1D(pixel_mem + 1) - 2 ^ 15)
                    Next j
                Next i
            Case 4
                For i As Integer = 0 To H - 1
                    For j As Integer = 0 To W - 1
                        pixel_mem += pixoct
                        caststore = CUInt(img_bytes_1D(pixel_mem) + 2 ^ 8 * img_bytes_1D(pixel_mem + 1) + 2 ^ 16 * img_bytes_1D(pixel_mem + 2) + 2 ^ 24 * img_bytes_1D(pixel_mem + 3))
                        caststore = Math.Round(caststore / (2 ^ 16 + 1), 0) '16bits accuracy  
                        img_Short_2D(j, i) = caststore - 2 ^ 15
                    Next j
                Next i
        End Select

        Return img_Short_2D
    End Function

    ''' <summary>
    ''' Produces the 2D Single version with raw magnitudes. As in the 1D case, 4-byte values above
    ''' 2^24 are rounded to the nearest Single.
    ''' </summary>
    Function Pattern___Convert_Xbits_to_Sng2D(ByVal img_bytes_1D As Byte(), ByVal pixoct As Integer, ByVal W As Integer, ByVal H As Integer) As Single(,)
        Dim nbytes As Integer = img_bytes_1D.Length
        Dim pixel_mem As Integer = -pixoct
        Dim caststore As UInteger

        Dim img_Sng_2D As Single(,) = New Single(W - 1, H - 1) {}

        Select Case pixoct
            Case 1
                For i As Integer = 0 To H - 1
                    For j As Integer = 0 To W - 1
                        pixel_mem += pixoct
                        img_Sng_2D(j, i) = img_bytes_1D(pixel_mem)
                    Next j
                Next i
            Case 2
                For i As Integer = 0 To H - 1
                    For j As Integer = 0 To W - 1
                        pixel_mem += pixoct
                        img_Sng_2D(j, i) = CInt(img_bytes_1D(pixel_mem) + 2 ^ 8 * img_bytes_1D(pixel_mem + 1))
                    Next j
                Next i
            Case 4
                For i As Integer = 0 To H - 1
                    For j As Integer = 0 To W - 1
                        pixel_mem += pixoct
                        caststore = CUInt(img_bytes_1D(pixel_mem) + 2 ^ 8 * img_bytes_1D(pixel_mem + 1) + 2 ^ 16 * img_bytes_1D(pixel_mem + 2) + 2 ^ 24 * img_bytes_1D(pixel_mem + 3))
                        img_Sng_2D(j, i) = caststore
                    Next j
                Next i
        End Select

        Return img_Sng_2D
    End Function
    ''' <summary>
    ''' Produces the 2D Double version with raw magnitudes, which are exact for every 4-byte value.
    ''' </summary>
    Function Pattern___Convert_Xbits_to_Dble2D(ByVal img_bytes_1D As Byte(), ByVal pixoct As Integer, ByVal W As Integer, ByVal H As Integer) As Double(,)
        Dim nbytes As Integer = img_bytes_1D.Length
        Dim pixel_mem As Integer = -pixoct
        Dim caststore As UInteger

        Dim img_Dble_2D As Double(,) = New Double(W - 1, H - 1) {}

        Select Case pixoct
            Case 1
                For i As Integer = 0 To H - 1
                    For j As Integer = 0 To W - 1
                        pixel_mem += pixoct
                        img_Dble_2D(j, i) = img_bytes_1D(pixel_mem)
                    Next j
                Next i
            Case 2
                For i As Integer = 0 To H - 1
                    For j As Integer = 0 To W - 1
                        pixel_mem += pixoct
                        img_Dble_2D(j, i) = CInt(img_bytes_1D(pixel_mem) + 2 ^ 8 * img_bytes_1D(pixel_mem + 1))
                    Next j
                Next i
            Case 4
                For i As Integer = 0 To H - 1
                    For j As Integer = 0 To W - 1
                        pixel_mem += pixoct
                        caststore = CUInt(img_bytes_1D(pixel_mem) + 2 ^ 8 * img_bytes_1D(pixel_mem + 1) + 2 ^ 16 * img_bytes_1D(pixel_mem + 2) + 2 ^ 24 * img_bytes_1D(pixel_mem + 3))
                        img_Dble_2D(j, i) = caststore
                    Next j
                Next i
        End Select

        Return img_Dble_2D
    End Function


    '*************************************************************************************************
    Function Pattern___Convert_Xbits_to_8bits(ByVal img_bytes_1D As Byte(), ByVal pixoct As Integer) As Byte()
        ' Narrows 2- or 4-byte pixels to one byte each by linear scaling with truncation. With
        ' pixoct 1 the same array object is returned, not a copy. A pixoct other than 1, 2 or 4
        ' gives an all-zero result.
        If pixoct = 1 Then
            Return img_bytes_1D
        End If

        Dim ijk As Long
        Dim nbytes As UInteger = img_bytes_1D.Length
        Dim npix As UInteger = CUInt(nbytes / pixoct)
        Dim pixel_mem As Integer = -1
        Dim scale_factor As Integer = 2 ^ 8 - 1
        Dim caststore As UInteger

        Dim img_out_1D As Byte() = New Byte(npix - 1) {}

        Select Case pixoct
            Case 2
                For ijk = 0 To nbytes - 1 Step pixoct
                    pixel_mem += 1
                    caststore = CUInt(img_bytes_1D(ijk) + 2 ^ 8 * img_bytes_1D(ijk + 1))
                    ' UInteger times Integer is evaluated as Long, and \ divides integrally. So
                    ' 65535 maps to 255 and 32768 maps to 32768*255\65535 = 127.
                    img_out_1D(pixel_mem) = caststore * scale_factor \ (2 ^ 16 - 1) 'truncation
                Next ijk
            Case 4
                For ijk = 0 To nbytes - 1 Step pixoct
                    pixel_mem += 1
                    caststore = CUInt(img_bytes_1D(ijk) + 2 ^ 8 * img_bytes_1D(ijk + 1) + 2 ^ 16 * img_bytes_1D(ijk + 2) + 2 ^ 24 * img_bytes_1D(ijk + 3))
                    ' Products reach at most about 1.1e12, which still fits in Long. 2147483648
                    ' maps to 127 and 4294967295 maps to 255.
                    img_out_1D(pixel_mem) = caststore * scale_factor \ (2 ^ 32 - 1) 'truncation
                Next ijk
        End Select

        Return img_out_1D
    End Function
    ''' <summary>
    ''' Converts to 16 bits, two bytes per pixel with the low byte first. With pixoct 2 the input
    ''' array itself is returned. A pixoct other than 1, 2 or 4 gives zeros.
    ''' </summary>
    Function Pattern___Convert_Xbits_to_16bits(ByVal img_bytes_1D As Byte(), ByVal pixoct As Integer) As Byte()
        If pixoct = 2 Then
            Return img_bytes_1D
        End If


        Dim out_bytes_per_pix As Integer = 2 'output = 16 bits

        Dim in_nbytes As UInteger = img_bytes_1D.Length
        Dim in_npix As UInteger = CUInt(in_nbytes / pixoct)

        Dim out_nbytes As Integer = in_npix * out_bytes_per_pix
        Dim out_max_val As Integer = 2 ^ 16 - 1

        Dim out_pixel_mem As Integer = -out_bytes_per_pix
        Dim img_out_1D As Byte() = New Byte(out_nbytes - 1) {}

        Select Case pixoct
            Case 1
                For ijk As Long = 0 To in_nbytes - 1 Step pixoct
                    out_pixel_mem += out_bytes_per_pix

                    ' 1-byte values are widened, not scaled: 200 stays 200 out of a possible
                    ' 65535.
                    img_out_1D(out_pixel_mem) = img_bytes_1D(ijk)
                    img_out_1D(out_pixel_mem + 1) = 0 '2*256
                Next ijk

            Case 4
                Dim caststore As UInteger
                Dim tmp1 As Integer
                Dim tmp2 As Integer

                For ijk As Long = 0 To in_nbytes - 1 Step pixoct 'ijk = enumerate all 32bits
                    out_pixel_mem += out_bytes_per_pix

                    ' Scales the 32-bit value into 0..65535 by integer division, so 4294967295
                    ' becomes 65535 and small values fall to 0.
                    caststore = CUInt(img_bytes_1D(ijk) + 2 ^ 8 * img_bytes_1D(ijk + 1) + 2 ^ 16 * img_bytes_1D(ijk + 2) + 2 ^ 24 * img_bytes_1D(ijk + 3)) * out_max_val \ (2 ^ 32 - 1) '1/256 truncation = 2^8*caststore

                    ' tmp1 is the high byte and tmp2 the low byte of the 16-bit result: 4660
                    ' splits into 18 and 52, and 65535 into 255 and 255.
                    tmp1 = caststore \ 2 ^ 8
                    tmp2 = caststore - 2 ^ 8 * tmp1

                    img_out_1D(out_pixel_mem) = tmp2
                    img_out_1D(out_pixel_mem + 1) = tmp1
                Next ijk
        End Select

        Return img_out_1D
    End Function
    ''' <summary>
    ''' Converts to 32 bits by zero-extension only, keeping each value's magnitude unchanged. With
    ''' pixoct 4 the input array itself is returned.
    ''' </summary>
    Function Pattern___Convert_Xbits_to_32bits(ByVal img_bytes_1D As Byte(), ByVal pixoct As Integer) As Byte()
        If pixoct = 4 Then
            Return img_bytes_1D
        End If

        Dim out_bytes_per_pix As Integer = 4 'output = 32 bits

        Dim in_nbytes As UInteger = img_bytes_1D.Length
        Dim in_npix As UInteger = CUInt(in_nbytes / pixoct)

        Dim out_nbytes As Integer = in_npix * out_bytes_per_pix

        Dim out_pixel_mem As Integer = -out_bytes_per_pix
        Dim img_out_1D As Byte() = New Byte(out_nbytes - 1) {}

        Select Case pixoct
            Case 1
                For ijk As Long = 0 To in_nbytes - 1 Step pixoct
                    out_pixel_mem += out_bytes_per_pix

                    img_out_1D(out_pixel_mem) = img_bytes_1D(ijk)
                    img_out_1D(out_pixel_mem + 1) = 0 '2*256
                    img_out_1D(out_pixel_mem + 2) = 0 '3*256
                    img_out_1D(out_pixel_mem + 3) = 0 '4*256
                Next ijk


            Case 2
                For ijk As Long = 0 To in_nbytes - 1 Step pixoct
                    out_pixel_mem += out_bytes_per_pix

                    img_out_1D(out_pixel_mem) = img_bytes_1D(ijk)
                    img_out_1D(out_pixel_mem + 1) = img_bytes_1D(ijk + 1) '2*256
                    img_out_1D(out_pixel_mem + 2) = 0 '3*256
                    img_out_1D(out_pixel_mem + 3) = 0 '4*256
                Next ijk
        End Select

        Return img_out_1D
    End Function

    '*************************************************************************************************
    Function Pattern___Convert_UInt1D_to_Xbits(ByVal img_UInt_1D As UInteger(), ByVal pixoct As Integer) As Byte()
        ' Encodes unsigned values at pixoct bytes per pixel. Intensities are first rescaled by
        ' ImgProcessing___Rescale_Intens_UInt1D into 0..2^(8*pixoct)-1, that is 255, 65535 or
        ' 4294967295, and each value is then written in turn. The result holds npix*pixoct bytes.
        Dim lminxbits As UInteger = 0
        Dim lmaxxbits As UInteger = 2 ^ (8 * pixoct) - 1

        Dim npix As Integer = img_UInt_1D.Length
        Dim img_UInt_1D_rescaled As UInteger() = ImgProcessing___Rescale_Intens_UInt1D(img_UInt_1D, lminxbits, lmaxxbits, True)


        Dim ijk As Integer = -pixoct
        Dim img_bytes_1D As Byte() = New Byte(CUInt(npix * pixoct) - 1) {}

        For pix As Integer = 0 To npix - 1
            ijk += pixoct
            ' BitConverter.GetBytes yields all four bytes of the UInteger in host order, and only
            ' the first pixoct of them are copied. On a little-endian host these are the low-order
            ' bytes, so the rescaled value has to fit in pixoct bytes.
            Array.Copy(BitConverter.GetBytes(img_UInt_1D_rescaled(pix)), 0, img_bytes_1D, ijk, pixoct)
        Next pix

        If pixoct > 1 And BitConverter.IsLittleEndian = False Then 'Big endian bytes must be swapped
            BitConverter___Swap_from_Big_to_Little_Endian(img_bytes_1D, pixoct)
        Else
            'little-endian : no need to change the order of bytes, they are already in correct order
        End If

        Return img_bytes_1D
    End Function
    ''' <summary>
    ''' Adding 2^31 moves signed values into the unsigned range before encoding: -2147483648 becomes
    ''' 0 and 0 becomes 2147483648. The UInteger buffer then goes through the same rescale and
    ''' packing.
    ''' </summary>
    Function Pattern___Convert_Int1D_to_Xbits(ByVal img_Int_1D As Integer(), ByVal pixoct As Integer) As Byte()
        Dim npix As Integer = img_Int_1D.Length
        Dim nbytes_tot As UInteger = npix * pixoct

        Dim img_UInt_1D As UInteger() = New UInteger(npix - 1) {}
        For i As Integer = 0 To npix - 1
            img_UInt_1D(i) = img_Int_1D(i) + 2 ^ 31
        Next i

        Return Pattern___Convert_UInt1D_to_Xbits(img_UInt_1D, pixoct)
    End Function
    ''' <summary>
    ''' Widens each value to UInteger with no offset, then encodes through the UInteger path.
    ''' </summary>
    Function Pattern___Convert_UShort1D_to_Xbits(ByVal img_UShort_1D As UShort(), ByVal pixoct As Integer) As Byte()
        Dim npix As Integer = img_UShort_1D.Length
        Dim nbytes_tot As UInteger = npix * pixoct

        Dim img_UInt_1D As UInteger() = New UInteger(npix - 1) {}
        For i As Integer = 0 To npix - 1
            img_UInt_1D(i) = img_UShort_1D(i)
        Next i

        Return Pattern___Convert_UInt1D_to_Xbits(img_UInt_1D, pixoct)
    End Function
    ''' <summary>
    ''' Adding 2^15 maps -32768 to 0 and 32767 to 65535 before the unsigned rescale and packing.
    ''' </summary>
    Function Pattern___Convert_Short1D_to_Xbits(ByVal img_Short_1D As Short(), ByVal pixoct As Integer) As Byte()
        Dim npix As Integer = img_Short_1D.Length
        Dim nbytes_tot As UInteger = npix * pixoct

        Dim img_UInt_1D As UInteger() = New UInteger(npix - 1) {}
        For i As Integer = 0 To npix - 1
            img_UInt_1D(i) = img_Short_1D(i) + 2 ^ 15
        Next i

        Return Pattern___Convert_UInt1D_to_Xbits(img_UInt_1D, pixoct)
    End Function
    ''' <summary>
    ''' Encodes Single values by rescaling them into 0..2^(8*pixoct)-1, flooring, capping and
    ''' converting with CUInt, then copying the low pixoct bytes.
    ''' </summary>
    Function Pattern___Convert_Sng1D_to_Xbits(ByVal img_Sng_1D As Single(), ByVal pixoct As Integer) As Byte()
        Dim lminxbits As Single = 0
        Dim lmaxxbits As Single = 2 ^ (8 * pixoct) - 1

        Dim npix As Integer = img_Sng_1D.Length
        Dim img_UInt_1D_rescaled As Single() = ImgProcessing___Rescale_Intens_Sng1D(img_Sng_1D, lminxbits, lmaxxbits, True)


        Dim ijk As Integer = -pixoct
        Dim img_bytes_1D As Byte() = New Byte(CUInt(npix * pixoct) - 1) {}

        For pix As Integer = 0 To npix - 1
            ijk += pixoct
            ' Example with pixoct 2: a rescaled 1234.7 floors to 1234 and is written as bytes 210
            ' and 4, since 4*256 + 210 = 1234. Math.Min caps the value at 2^32-1 before CUInt,
            ' because the Single limit 2^32-1 is itself stored as 4294967296.
            Array.Copy(BitConverter.GetBytes(CUInt(Math.Min(Math.Floor(img_UInt_1D_rescaled(pix)), 2 ^ 32 - 1))), 0, img_bytes_1D, ijk, pixoct) ' truncation by 1/256
        Next pix

        If pixoct > 1 And BitConverter.IsLittleEndian = False Then 'Big endian bytes must be swapped
            BitConverter___Swap_from_Big_to_Little_Endian(img_bytes_1D, pixoct)
        Else
            'little-endian : no need to change the order of bytes, they are already in correct order
        End If

        Return img_bytes_1D
    End Function
    ''' <summary>
    ''' Follows the same steps as the Single encoder for Double input. The limits are held in
    ''' Single, so the same cap before CUInt is needed.
    ''' </summary>
    Function Pattern___Convert_Dble1D_to_Xbits(ByVal img_Dble_1D As Double(), ByVal pixoct As Integer) As Byte()
        Dim lminxbits As Single = 0
        Dim lmaxxbits As Single = 2 ^ (8 * pixoct) - 1

        Dim npix As Integer = img_Dble_1D.Length
        Dim img_UInt_1D_rescaled As Double() = ImgProcessing___Rescale_Intens_Dble1D(img_Dble_1D, lminxbits, lmaxxbits, True)


        Dim ijk As Integer = -pixoct
        Dim img_bytes_1D As Byte() = New Byte(CUInt(npix * pixoct) - 1) {}

        For pix As Integer = 0 To npix - 1
            ijk += pixoct
            Array.Copy(BitConverter.GetBytes(CUInt(Math.Min(Math.Floor(img_UInt_1D_rescaled(pix)), 2 ^ 32 - 1))), 0, img_bytes_1D, ijk, pixoct) ' truncation by 1/256
        Next pix

        If pixoct > 1 And BitConverter.IsLittleEndian = False Then 'Big endian bytes must be swapped
            BitConverter___Swap_from_Big_to_Little_Endian(img_bytes_1D, pixoct)
        Else
            'little-endian : no need to change the order of bytes, they are already in correct order
        End If

        Return img_bytes_1D
    End Function

    '*************************************************************************************************
    Function Pattern___Convert_UInt2D_to_Xbits(ByVal img_UInt_2D As UInteger(,), ByVal W As Integer, ByVal H As Integer, ByVal pixoct As Integer) As Byte()
        ' Flattens an (x, y) array row by row with x fastest, which is the order the 2D decoders
        ' read. The result is encoded through the 1D version. W and H must be the array's first
        ' and second dimension sizes, and the flat buffer is sized from the array's total Length.
        Dim img_UInt_1D As UInteger() = New UInteger(img_UInt_2D.Length - 1) {}
        Dim i As Integer = -1
        For ii As Integer = 0 To H - 1
            For jj As Integer = 0 To W - 1
                i += 1
                img_UInt_1D(i) = img_UInt_2D(jj, ii)
            Next jj
        Next ii


        Return Pattern___Convert_UInt1D_to_Xbits(img_UInt_1D, pixoct)
    End Function
    ''' <summary>
    ''' Flattens the (x, y) Integer array in row order and encodes it through the Integer path,
    ''' which shifts values by 2^31 before rescaling.
    ''' </summary>
    Function Pattern___Convert_Int2D_to_Xbits(ByVal img_Int_2D As Integer(,), ByVal W As Integer, ByVal H As Integer, ByVal pixoct As Integer) As Byte()
        Dim img_Int_1D As Integer() = New Integer(img_Int_2D.Length - 1) {}
        Dim i As Integer = -1
        For ii As Integer = 0 To H - 1
            For jj As Integer = 0 To W - 1
                i += 1
                img_Int_1D(i) = img_Int_2D(jj, ii)
            Next jj
        Next ii


        Return Pattern___Convert_Int1D_to_Xbits(img_Int_1D, pixoct)
    End Function
    ''' <summary>
    ''' Flattens the (x, y) UShort array in row order and encodes it through the UShort path.
    ''' </summary>
    Function Pattern___Convert_UShort2D_to_Xbits(ByVal img_UShort_2D As UShort(,), ByVal W As Integer, ByVal H As Integer, ByVal pixoct As Integer) As Byte()
        Dim img_UShort_1D As UShort() = New UShort(img_UShort_2D.Length - 1) {}
        Dim i As Integer = -1
        For ii As Integer = 0 To H - 1
            For jj As Integer = 0 To W - 1
                i += 1
                img_UShort_1D(i) = img_UShort_2D(jj, ii)
            Next jj
        Next ii


        Return Pattern___Convert_UShort1D_to_Xbits(img_UShort_1D, pixoct)
    End Function
    ''' <summary>
    ''' Flattens the (x, y) Short array in row order and encodes it through the Short path, which
    ''' shifts values by 2^15.
    ''' </summary>
    Function Pattern___Convert_Short2D_to_Xbits(ByVal img_Short_2D As Short(,), ByVal W As Integer, ByVal H As Integer, ByVal pixoct As Integer) As Byte()
        Dim img_Short_1D As Short() = New Short(img_Short_2D.Length - 1) {}
        Dim i As Integer = -1
        For ii As Integer = 0 To H - 1
            For jj As Integer = 0 To W - 1
                i += 1
                img_Short_1D(i) = img_Short_2D(jj, ii)
            Next jj
        Next ii


        Return Pattern___Convert_Short1D_to_Xbits(img_Short_1D, pixoct)
    End Function
    ''' <summary>
    ''' Flattens the (x, y) Single array in row order and encodes it through the Single path with
    ''' its floor and cap.
    ''' </summary>
    Function Pattern___Convert_Sng2D_to_Xbits(ByVal img_sng_2D As Single(,), ByVal W As Integer, ByVal H As Integer, ByVal pixoct As Integer) As Byte()
        Dim img_sng_1D As Single() = New Single(img_sng_2D.Length - 1) {}
        Dim i As Integer = -1
        For ii As Integer = 0 To H - 1
            For jj As Integer = 0 To W - 1
                i += 1
                img_sng_1D(i) = img_sng_2D(jj, ii)
            Next jj
        Next ii


        Return Pattern___Convert_Sng1D_to_Xbits(img_sng_1D, pixoct)
    End Function
    ''' <summary>
    ''' Flattens the (x, y) Double array in row order and encodes it through the Double path.
    ''' </summary>
    Function Pattern___Convert_Dble2D_to_Xbits(ByVal img_dble_2D As Double(,), ByVal W As Integer, ByVal H As Integer, ByVal pixoct As Integer) As Byte()
        Dim img_dble_1D As Double() = New Double(img_dble_2D.Length - 1) {}
        Dim i As Integer = -1
        For ii As Integer = 0 To H - 1
            For jj As Integer = 0 To W - 1
                i += 1
                img_dble_1D(i) = img_dble_2D(jj, ii)
            Next jj
        Next ii


        Return Pattern___Convert_Dble1D_to_Xbits(img_dble_1D, pixoct)
    End Function

    '*************************************************************************************************
    Private Sub Pattern_Convert_DEBUG_and_TEST()
    End Sub

End Module
