' Writes a 2-D Single image to disk as a TIFF in two ways, renders a flat value array as a
' palette-coloured bitmap, and finds National Instruments DAQmx devices to fill the DAQ settings
' form. Save_TIF lays out by hand, at computed byte positions, a header, one 17-entry directory,
' four text fields, two resolution rationals and the raw pixels. Save_as_TIF instead fills a
' X_2D_Fichier_TIFF object with fixed acquisition values plus the pixels and passes it an open
' file number through Write. Faitunecarto scales values to 0..255 palette indices, colours them
' through a colour bar and enlarges the result. Lecture_device must run before Rempli_Canaux: it
' sets NI_Device_Present and Declaration.currentDevice, which Rempli_Canaux reads to enable panels
' and list the device's channels.
Partial Public Class Orange
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the file with FilePut at explicit positions, so the order of writes does not matter
    ''' but every position does: all offsets derive from Loc_tab_ifds, Nb_DE and the text lengths.
    ''' Adding or removing an entry means changing Nb_DE and every position after the directory
    ''' together. The ByRef parameters are never changed. Nb_Bit_Pixel goes into the header as
    ''' given, but pixels are written only for 32.
    ''' </summary>
    Private Sub Save_TIF(ByRef Nom_TIFF As String, ByRef Nb_Pix_X As Integer, ByRef Nb_Pix_Y As Integer, ByRef Nb_Bit_Pixel As Integer, ByRef le_tab_2D(,) As Single)


        Dim lun As Integer
        lun = FreeFile()
        ' Binary mode opens an existing file without truncating it, so deleting first keeps bytes
        ' of a longer earlier file from trailing after the new content.
        If System.IO.File.Exists(Nom_TIFF) Then System.IO.File.Delete(Nom_TIFF)
        FileOpen(lun, Nom_TIFF, OpenMode.Binary, OpenAccess.Write)

        Dim MAGIC As Integer
        MAGIC = 2771273
        ' The first four bytes of the file are this Integer as FilePut writes it; the next four
        ' hold the byte offset where the directory starts.
        FilePut(lun, MAGIC)
        Dim Loc_tab_ifds As Integer = 8
        FilePut(lun, Loc_tab_ifds)
        Dim Nb_DE As UShort
        Nb_DE = 17
        ' The 2-byte entry count goes at byte offset 8 (position 9), where the header says the
        ' directory starts; it must equal the number of entries written below, which is 17.
        FilePut(lun, Nb_DE, Loc_tab_ifds + 1)
        '-----du DE         code          type        nb     valeur
        '-----du Data
        Dim Texte_Description As String = "Kikuchi from TORVATRO"
        Dim l_Texte_Description As Integer = Texte_Description.Length
        ' FilePut positions are 1-based, while TIFF offsets are 0-based. Each Pos_ value is
        ' therefore the byte offset stored in a tag, and the matching write uses Pos + 1. Entry n
        ' starts at byte offset 10 + (n - 1) * 12, just after the 2-byte entry count at offset 8;
        ' the 4-byte next-directory offset follows the last entry, so with 17 entries
        ' Pos_Description is 218.
        Dim Pos_Description As Integer = Loc_tab_ifds + 6 + Nb_DE * 12
        Dim Texte_Acquireur As String = "TORVATRO"
        Dim l_Texte_Acquireur As Integer = Texte_Acquireur.Length
        ' Each text slot is rounded up to the next multiple of 4 strictly above its length, so a
        ' 4-character text still takes 8 bytes. With these texts: 21 -> 24, 8 -> 12, 12 -> 16, 12
        ' -> 16, which gives Pos_Acquireur 242, Pos_Algo 254 and Pos_Auteur 270. The two
        ' resolution rationals take the 16 bytes after the author text, so Pos_Data is 302.
        Dim Pos_Acquireur As Integer = Pos_Description + ((l_Texte_Description \ 4) + 1) * 4
        Dim Texte_Algo As String = "Univ Brilevo"
        Dim l_Texte_Algo As Integer = Texte_Algo.Length
        Dim Pos_Algo As Integer = Pos_Acquireur + ((l_Texte_Acquireur \ 4) + 1) * 4
        Dim Texte_Auteur As String = "Univ Brilevo"
        Dim l_Texte_Auteur As Integer = Texte_Auteur.Length
        Dim Pos_Auteur As Integer = Pos_Algo + ((l_Texte_Algo \ 4) + 1) * 4
        Dim Pos_Resolution As Integer = Pos_Auteur + ((l_Texte_Auteur \ 4) + 1) * 4
        Dim Pos_Data As Integer
        Pos_Data = Pos_Resolution + 16
        ' NDE numbers entries from 1 and is bumped after each one; the entries go in ascending tag
        ' order, so a new entry has to be slotted in at its tag's place and the later ones shifted
        ' down.
        Dim NDE As Integer = 1  ' index du DE
        Dim CodeDE As UShort
        Dim type_DE As UShort
        Dim valeur_DE As Integer
        Dim nb_valeurs_DE As Integer
        '*****nom *****
        CodeDE = 251
        type_DE = 4    ' Long
        valeur_DE = 0
        nb_valeurs_DE = 1  '1 valeur
        'Ecriture du DE
        FilePut(lun, CodeDE, Loc_tab_ifds + 3 + (NDE - 1) * 12)
        FilePut(lun, type_DE, Loc_tab_ifds + 5 + (NDE - 1) * 12)
        FilePut(lun, nb_valeurs_DE, Loc_tab_ifds + 7 + (NDE - 1) * 12)
        FilePut(lun, valeur_DE, Loc_tab_ifds + 11 + (NDE - 1) * 12)
        NDE = NDE + 1
        '***** L'image_width
        CodeDE = 256
        type_DE = 4    ' Long
        ' A single Long fits the 4-byte value slot, so width, height and the other plain numbers
        ' are stored inline rather than at an offset.
        valeur_DE = Nb_Pix_X
        nb_valeurs_DE = 1  '1 valeur
        'Ecriture du DE
        FilePut(lun, CodeDE, Loc_tab_ifds + 3 + (NDE - 1) * 12)
        FilePut(lun, type_DE, Loc_tab_ifds + 5 + (NDE - 1) * 12)
        FilePut(lun, nb_valeurs_DE, Loc_tab_ifds + 7 + (NDE - 1) * 12)
        FilePut(lun, valeur_DE, Loc_tab_ifds + 11 + (NDE - 1) * 12)
        NDE = NDE + 1
        '***** L'image_height
        CodeDE = 257
        type_DE = 4    ' Long
        valeur_DE = Nb_Pix_Y
        nb_valeurs_DE = 1  '1 valeur
        'Ecriture du DE
        FilePut(lun, CodeDE, Loc_tab_ifds + 3 + (NDE - 1) * 12)
        FilePut(lun, type_DE, Loc_tab_ifds + 5 + (NDE - 1) * 12)
        FilePut(lun, nb_valeurs_DE, Loc_tab_ifds + 7 + (NDE - 1) * 12)
        FilePut(lun, valeur_DE, Loc_tab_ifds + 11 + (NDE - 1) * 12)
        NDE = NDE + 1
        '***** 'bits_per_sample
        CodeDE = 258
        type_DE = 4    ' Long
        valeur_DE = Nb_Bit_Pixel
        nb_valeurs_DE = 1  '1 valeur
        'Ecriture du DE
        FilePut(lun, CodeDE, Loc_tab_ifds + 3 + (NDE - 1) * 12)
        FilePut(lun, type_DE, Loc_tab_ifds + 5 + (NDE - 1) * 12)
        FilePut(lun, nb_valeurs_DE, Loc_tab_ifds + 7 + (NDE - 1) * 12)
        FilePut(lun, valeur_DE, Loc_tab_ifds + 11 + (NDE - 1) * 12)
        NDE = NDE + 1
        '*****KIKUCHI.TORVATRO.ORANGE  compresion
        CodeDE = 259
        type_DE = 4   ' Long
        valeur_DE = 1
        nb_valeurs_DE = 1  '1 valeur
        'Ecriture du DE
        FilePut(lun, CodeDE, Loc_tab_ifds + 3 + (NDE - 1) * 12)
        FilePut(lun, type_DE, Loc_tab_ifds + 5 + (NDE - 1) * 12)
        FilePut(lun, nb_valeurs_DE, Loc_tab_ifds + 7 + (NDE - 1) * 12)
        FilePut(lun, valeur_DE, Loc_tab_ifds + 11 + (NDE - 1) * 12)
        NDE = NDE + 1
        '*****KIKUCHI.TORVATRO.ORANGE  photometric
        CodeDE = 262
        type_DE = 4   ' Long
        valeur_DE = 1
        nb_valeurs_DE = 1  '1 valeur
        'Ecriture du DE
        FilePut(lun, CodeDE, Loc_tab_ifds + 3 + (NDE - 1) * 12)
        FilePut(lun, type_DE, Loc_tab_ifds + 5 + (NDE - 1) * 12)
        FilePut(lun, nb_valeurs_DE, Loc_tab_ifds + 7 + (NDE - 1) * 12)
        FilePut(lun, valeur_DE, Loc_tab_ifds + 11 + (NDE - 1) * 12)
        NDE = NDE + 1
        '*****KIKUCHI.TORVATRO.ORANGE  Texte_Desciption
        CodeDE = 270
        type_DE = 2   ' Ascii
        ' For ASCII entries the value slot holds the byte offset of the text, not the text, and
        ' the count is its character length (21 here); the text itself is written after the whole
        ' directory.
        valeur_DE = Pos_Description ' en byte
        nb_valeurs_DE = Texte_Description.Length
        'Ecriture du DE
        FilePut(lun, CodeDE, Loc_tab_ifds + 3 + (NDE - 1) * 12)
        FilePut(lun, type_DE, Loc_tab_ifds + 5 + (NDE - 1) * 12)
        FilePut(lun, nb_valeurs_DE, Loc_tab_ifds + 7 + (NDE - 1) * 12)
        FilePut(lun, valeur_DE, Loc_tab_ifds + 11 + (NDE - 1) * 12)
        NDE = NDE + 1
        '*****KIKUCHI.TORVATRO.ORANGE  data
        CodeDE = 273
        type_DE = 4   ' Long
        valeur_DE = Pos_Data
        nb_valeurs_DE = 1  '1 valeur
        'Ecriture du DE
        FilePut(lun, CodeDE, Loc_tab_ifds + 3 + (NDE - 1) * 12)
        FilePut(lun, type_DE, Loc_tab_ifds + 5 + (NDE - 1) * 12)
        FilePut(lun, nb_valeurs_DE, Loc_tab_ifds + 7 + (NDE - 1) * 12)
        FilePut(lun, valeur_DE, Loc_tab_ifds + 11 + (NDE - 1) * 12)
        NDE = NDE + 1
        '*****KIKUCHI.TORVATRO.ORANGE  la norme TIFF ne fait pas la difference entre la carto 2D et 3D
        'TIFFTAG_ROWSPERSTRIP
        CodeDE = 278
        type_DE = 4   ' Long
        ' With rows per strip equal to the height, the whole image is one strip, so one strip
        ' offset (Pos_Data) and one byte count describe all the pixels.
        valeur_DE = Nb_Pix_Y
        nb_valeurs_DE = 1  '1 valeur
        'Ecriture du DE
        FilePut(lun, CodeDE, Loc_tab_ifds + 3 + (NDE - 1) * 12)
        FilePut(lun, type_DE, Loc_tab_ifds + 5 + (NDE - 1) * 12)
        FilePut(lun, nb_valeurs_DE, Loc_tab_ifds + 7 + (NDE - 1) * 12)
        FilePut(lun, valeur_DE, Loc_tab_ifds + 11 + (NDE - 1) * 12)
        NDE = NDE + 1
        '*****KIKUCHI.TORVATRO.ORANGE  la norme TIFF ne fait pas la difference entre la carto 2D et 3D
        'TIFFTAG_STRIP_BYTECOUNTS
        CodeDE = 279
        type_DE = 4   ' Long
        ' The product is formed in Integer arithmetic, then divided with floating-point / and
        ' converted back on assignment; for 100 x 100 pixels at 32 bits this gives 40000 bytes,
        ' the size of the Single array written at Pos_Data.
        valeur_DE = Nb_Pix_X * Nb_Pix_Y * Nb_Bit_Pixel / 8
        nb_valeurs_DE = 1  '1 valeur
        'Ecriture du DE
        FilePut(lun, CodeDE, Loc_tab_ifds + 3 + (NDE - 1) * 12)
        FilePut(lun, type_DE, Loc_tab_ifds + 5 + (NDE - 1) * 12)
        FilePut(lun, nb_valeurs_DE, Loc_tab_ifds + 7 + (NDE - 1) * 12)
        FilePut(lun, valeur_DE, Loc_tab_ifds + 11 + (NDE - 1) * 12)
        NDE = NDE + 1
        '***** X_ppu
        CodeDE = 282
        type_DE = 5    ' Rational
        ' A Rational is two 4-byte unsigned values, numerator then denominator, too big for the
        ' value slot, so the slot gets Pos_Resolution (286) and the pair 1 and 100 is written
        ' there; the Y entry uses the next 8 bytes, at 294.
        Dim valeur_DE1 As UInt32 = 1
        Dim valeur_DE2 As UInt32 = 100
        nb_valeurs_DE = 1  '1 valeur
        valeur_DE = Pos_Resolution ' en byte
        'Ecriture du DE
        FilePut(lun, CodeDE, Loc_tab_ifds + 3 + (NDE - 1) * 12)
        FilePut(lun, type_DE, Loc_tab_ifds + 5 + (NDE - 1) * 12)
        FilePut(lun, nb_valeurs_DE, Loc_tab_ifds + 7 + (NDE - 1) * 12)
        FilePut(lun, valeur_DE, Loc_tab_ifds + 11 + (NDE - 1) * 12)
        FilePut(lun, valeur_DE1, Pos_Resolution + 1)
        FilePut(lun, valeur_DE2, Pos_Resolution + 5)
        valeur_DE = 1
        NDE = NDE + 1
        '***** Y_ppu
        CodeDE = 283
        type_DE = 5    ' Rational
        valeur_DE1 = 1
        valeur_DE2 = 100
        nb_valeurs_DE = 1  '1 valeur
        valeur_DE = Pos_Resolution + 8 ' en byte
        'Ecriture du DE
        FilePut(lun, CodeDE, Loc_tab_ifds + 3 + (NDE - 1) * 12)
        FilePut(lun, type_DE, Loc_tab_ifds + 5 + (NDE - 1) * 12)
        FilePut(lun, nb_valeurs_DE, Loc_tab_ifds + 7 + (NDE - 1) * 12)
        FilePut(lun, valeur_DE, Loc_tab_ifds + 11 + (NDE - 1) * 12)
        FilePut(lun, valeur_DE1, Pos_Resolution + 9)
        FilePut(lun, valeur_DE2, Pos_Resolution + 13)
        valeur_DE = 1
        NDE = NDE + 1
        '*****KIKUCHI.TORVATRO.ORANGE  
        CodeDE = 296
        type_DE = 4   ' Long
        nb_valeurs_DE = 1  '1 valeur
        valeur_DE = 3
        'Ecriture du DE
        FilePut(lun, CodeDE, Loc_tab_ifds + 3 + (NDE - 1) * 12)
        FilePut(lun, type_DE, Loc_tab_ifds + 5 + (NDE - 1) * 12)
        FilePut(lun, nb_valeurs_DE, Loc_tab_ifds + 7 + (NDE - 1) * 12)
        FilePut(lun, valeur_DE, Loc_tab_ifds + 11 + (NDE - 1) * 12)
        NDE = NDE + 1
        '*****KIKUCHI.TORVATRO.ORANGE  Texte_Acquirition
        CodeDE = 305
        type_DE = 2   ' Ascii
        valeur_DE = Pos_Acquireur ' en byte
        nb_valeurs_DE = l_Texte_Acquireur
        'Ecriture du DE
        FilePut(lun, CodeDE, Loc_tab_ifds + 3 + (NDE - 1) * 12)
        FilePut(lun, type_DE, Loc_tab_ifds + 5 + (NDE - 1) * 12)
        FilePut(lun, nb_valeurs_DE, Loc_tab_ifds + 7 + (NDE - 1) * 12)
        FilePut(lun, valeur_DE, Loc_tab_ifds + 11 + (NDE - 1) * 12)
        NDE = NDE + 1
        '*****KIKUCHI.TORVATRO.ORANGE Texte_Artist
        CodeDE = 315
        type_DE = 2   ' Ascii
        valeur_DE = Pos_Algo ' en byte
        nb_valeurs_DE = l_Texte_Algo
        'Ecriture du DE
        FilePut(lun, CodeDE, Loc_tab_ifds + 3 + (NDE - 1) * 12)
        FilePut(lun, type_DE, Loc_tab_ifds + 5 + (NDE - 1) * 12)
        FilePut(lun, nb_valeurs_DE, Loc_tab_ifds + 7 + (NDE - 1) * 12)
        FilePut(lun, valeur_DE, Loc_tab_ifds + 11 + (NDE - 1) * 12)
        NDE = NDE + 1
        '*****KIKUCHI.TORVATRO.ORANGE  sample per pixel
        CodeDE = 339
        type_DE = 1   ' Byte
        ' The entry is typed Byte with count 1, so a reader takes only the first byte of the
        ' 4-byte value slot, which is the low byte of valeur_DE because FilePut stores an Integer
        ' low byte first. Depths 8 and 16 give 1, 32 gives 3, and any other depth gives 4.
        Select Case Nb_Bit_Pixel
            Case 16
                valeur_DE = 1 ' floating point already exist for tiff
            Case 8
                valeur_DE = 1
            Case 32
                valeur_DE = 3
            Case Else
                valeur_DE = 4
        End Select
        nb_valeurs_DE = 1  '4 octets
        'Ecriture du DE
        FilePut(lun, CodeDE, Loc_tab_ifds + 3 + (NDE - 1) * 12)
        FilePut(lun, type_DE, Loc_tab_ifds + 5 + (NDE - 1) * 12)
        FilePut(lun, nb_valeurs_DE, Loc_tab_ifds + 7 + (NDE - 1) * 12)
        FilePut(lun, valeur_DE, Loc_tab_ifds + 11 + (NDE - 1) * 12)
        NDE = NDE + 1
        '*****KIKUCHI.TORVATRO.ORANGE  Hosty
        CodeDE = 33432
        type_DE = 2   ' Ascii
        valeur_DE = Pos_Auteur ' en byte
        nb_valeurs_DE = l_Texte_Auteur
        'Ecriture du DE
        FilePut(lun, CodeDE, Loc_tab_ifds + 3 + (NDE - 1) * 12)
        FilePut(lun, type_DE, Loc_tab_ifds + 5 + (NDE - 1) * 12)
        FilePut(lun, nb_valeurs_DE, Loc_tab_ifds + 7 + (NDE - 1) * 12)
        FilePut(lun, valeur_DE, Loc_tab_ifds + 11 + (NDE - 1) * 12)
        NDE = NDE + 1
        'Ecriture des textes Description, Acquireur, Algo et Auteur
        FilePut(lun, Texte_Description, Pos_Description + 1, False)
        FilePut(lun, Texte_Acquireur, Pos_Acquireur + 1, False)
        FilePut(lun, Texte_Algo, Pos_Algo + 1, False)
        FilePut(lun, Texte_Auteur, Pos_Auteur + 1, False)
        'Ecriture du dataset
        Select Case Nb_Bit_Pixel
            Case 8
            Case 16
            Case 32
                FilePut(lun, le_tab_2D, Pos_Data + 1, False, False)
        End Select

        FileClose(lun)
    End Sub

    ''' <summary>
    ''' Hands the layout to X_2D_Fichier_TIFF: it fills that object with fixed instrument and
    ''' geometry values, the image size and a flattened copy of the pixels, then calls its Write on
    ''' an open file number. The depth is always set to 32. le_tab_2D must be at least Nb_Pix_X by
    ''' Nb_Pix_Y, or the copy loop raises an index error.
    ''' </summary>
    Private Sub Save_as_TIF(ByRef Nom_TIFF As String, ByRef Nb_Pix_X As Integer, ByRef Nb_Pix_Y As Integer, ByRef le_tab_2D(,) As Single)

        Dim MonFichier_TIFF As New X_2D_Fichier_TIFF

        Dim lun As Integer
        lun = FreeFile()

        ' Deleting first has the same reason as in Save_TIF: Binary mode would otherwise leave old
        ' trailing bytes.
        If System.IO.File.Exists(Nom_TIFF) Then System.IO.File.Delete(Nom_TIFF)
        FileOpen(lun, Nom_TIFF, OpenMode.Binary, OpenAccess.Write)

        With MonFichier_TIFF

            ' Apart from the size and pixel fields, every value set below is a constant, so each
            ' saved file carries the same metadata whatever the image.
            .Omega_CCD = 40       '=Sample_struct.StageTilt + Sample_struct.GonioTilt  (in deg)
            .Phi_CCD = 0
            .Xkhi_CCD = 0
            .Theta_CCD = 20            '=Stage_Eucentric_Height  (in deg)
            .X_Drive = 5.0 '=Sample_struct.XspecDriftCorrection * Scan_struct.Nx ' + Scan_struct.XCenter (in µm)
            .Y_Drive = 5.0 ' = Sample.YspecDriftCorrection * Scan.Ny ' + Scan.YCenter (in µm)
            .Z_Drive = 1            '=Sample_struct.StageEucentricHeight (in µm)
            .Shutter_CCD = 1     ' = Scan_struct.DwelltimeFrame*1000 (in ms)

            .OS_th_CCD = 0
            .OS_phi_CCD = 0
            .OS_chi_CCD = 0
            .OS_thth_CCD = 0
            .OS_X_CCD = 1
            .OS_Y_CCD = 1
            .OS_Z_CCD = 1

            .Distance_CCD = 250    ' = Scan_struct.WD (in mm)
            .X_Pixel_Size_CCD = 0.1  ' = Scan_struct.PixelSizeXum (in µm)
            .Y_Pixel_Size_CCD = 0.1 ' = Scan_struct.PixelSizeYum (in µm)

            .X_centre_CCD = 50
            .Y_centre_CCD = 51
            .Alpha_CCD = 0
            .Beta_CCD = 0
            .Gamma_CCD = 0
            .Lambda_CCD = 0.17

            .Calibration_File_CCD = "none"
            .Xray_GC = 30
            .Xray_GV = 40
            .Optics_CCD = "n"      '=Microscope_Properties.Objective si Orange
            .Xray_Filtre = "Fe"
            .Xray_Anode = "Cu"
            .Temperature_CCD = 20
            .BgPedestral_CCD = 0

            .binning_CCD_X = 1
            .binning_CCD_Y = 1
            .BrightPixel_CCD = 0
            .Clip_CCD = 0
            .Exposure_CCD = 1 ' = Scan_struct.DwelltimeFrame (in s)
            .Exposure_Units_CCD = "s"
            .FlatField_CCD = 0
            .Flip_LR_CCD = 0
            .Flip_UD_CCD = 0
            .FrameNumber_CCD = 1
            .FrameTime_CCD = 0
            .RecordNumber_CCD = 1
            .RecordPath_CCD = " "

            .d_binning = 250 ' = Scan_struct.WD (in mm)
            .Nb_Bit_Pixel = 32

            .Nb_Pixel_X = Nb_Pix_X '.Nb_Pixel_X = Scan_struct.Nx
            .Nb_pixel_Y = Nb_Pix_Y  '.Nb_pixel_Y = Scan_struct.Ny 

            .NbpixX_CCD = Nb_Pix_X  '.NbpixX_CCD = Scan_struct.Nx
            .NbpixY_CCD = Nb_Pix_Y   '.NbpixY_CCD = Scan_struct.Ny

            'Ajout des Vals dans Intensite_CCD
            ReDim .Intensite_CCD(.Nb_Pixel_X * .Nb_pixel_Y - 1)
            ' idx starts at -1 and is incremented before each store, so the flat index is x + y *
            ' Nb_Pix_X with x varying fastest; in a 3-pixel-wide image, (x 1, y 2) lands at 7. The
            ' ReDim gives exactly one slot per pixel visited.
            Dim idx As Integer = -1

            For y = 0 To Nb_Pix_Y - 1
                For x = 0 To Nb_Pix_X - 1
                    idx = idx + 1
                    .Intensite_CCD(idx) = le_tab_2D(x, y)
                Next x
            Next y

        End With

        'Ecriture de l'entête du fichier TIFF
        MonFichier_TIFF.Write(lun)
        ' The file number is released only after Write has finished with lun.
        FileClose(lun)

    End Sub

    'Creation de carto en mode niveaux de gris
    Private Function Faitunecarto(ByRef array() As Single, ByRef tailleX As Integer, ByRef tailleY As Integer, ByRef nbPixX As Integer, ByRef nbPixY As Integer, ByRef scaletype As Integer, ByVal lacouleurbar As une_colorbar, ByRef minscale As Single, ByRef maxscale As Single, ByRef nomcarto As String) As Bitmap

        ' Turns the row-major array of nbPixX by nbPixY values into an 8-bit indexed bitmap
        ' coloured by lacouleurbar, enlarges it to tailleX by tailleY and returns the enlargement.
        ' When nomcarto is not empty, the small indexed image is also saved there as BMP. Failures
        ' do not raise: they return a blank bitmap of the output size.
        Try


            Dim brect As Rectangle = New Rectangle(0, 0, nbPixX, nbPixY)
            Dim bmp As Bitmap = New Bitmap(nbPixX, nbPixY, Imaging.PixelFormat.Format8bppIndexed)
            ' LockBits exposes the raw index bytes; rows are Stride bytes apart, and Stride can
            ' exceed the width because rows are padded, so the buffer is Stride * Height rather
            ' than width * height.
            Dim bmpdata As Imaging.BitmapData = bmp.LockBits(brect, System.Drawing.Imaging.ImageLockMode.ReadWrite, bmp.PixelFormat)
            Dim ptr As IntPtr = bmpdata.Scan0
            Dim imagebytes As Integer = bmpdata.Stride * bmp.Height
            Dim rgbValues(imagebytes - 1) As Byte

            ' The current bytes are copied out first, so the row padding is written back unchanged
            ' by the final copy.
            System.Runtime.InteropServices.Marshal.Copy(ptr, rgbValues, 0, rgbValues.Length)

            'modification des couleurs de l'image
            Dim cp = bmp.Palette

            ' Get_Colorbars_Structure is called twice with identical arguments, once for the
            ' colours and once for the matching intervals; both arrays are passed to Map_colorbar.
            Dim lescouleurs() As Color = Get_Colorbars_Structure(300, 100, lacouleurbar.name, lacouleurbar.Reverse, lacouleurbar.custom_color1, lacouleurbar.custom_color2, lacouleurbar.mono_color, lacouleurbar.progression_type).couleurs
            Dim lesintervals() As Single = Get_Colorbars_Structure(300, 100, lacouleurbar.name, lacouleurbar.Reverse, lacouleurbar.custom_color1, lacouleurbar.custom_color2, lacouleurbar.mono_color, lacouleurbar.progression_type).intervals

            ' Each palette entry i (256 entries for 8-bit indexed) gets the colour Map_colorbar
            ' returns for i on a 0..255 scale, so a pixel byte of i later shows that colour.
            ' Palette returns a copy, which is why cp is assigned back to bmp.Palette after the
            ' loop.
            For i = 0 To cp.Entries.Count - 1
                cp.Entries(i) = Map_colorbar(0, 255, i, lescouleurs, lesintervals, lacouleurbar.progression_type)
            Next

            bmp.Palette = cp


            Dim valeur As Single
            Dim valeur2 As Byte

            ' j walks columns and i walks rows; the source index j + i * nbPixX assumes the array
            ' is stored row by row, while the destination index uses Stride to skip row padding.
            For j As Integer = 0 To nbPixX - 1
                For i As Integer = 0 To nbPixY - 1

                    ' Values below minscale clamp to 0, and what is left is scaled by 254.99999 /
                    ' maxscale and capped at 255, so maxscale is the span above minscale that
                    ' reaches the top colour. With minscale 10 and maxscale 200, a value of 90
                    ' gives 80 * 254.99999 / 200, about 102.0, stored as 102, and any value of 210
                    ' or more gives 255. A maxscale of 0 sends every pixel to 255.
                    valeur = Math.Max(array(j + i * nbPixX) - minscale, 0)
                    If maxscale = 0 Then
                        valeur = 255
                    Else
                        valeur = Math.Min((valeur * 254.99999) / maxscale, 255)
                    End If

                    ' The Single-to-Byte conversion rounds to the nearest whole number; the clamps
                    ' above keep it within 0..255.
                    valeur2 = valeur
                    rgbValues(j + i * bmpdata.Stride) = valeur2
                Next
            Next

            ' The indices reach the bitmap only through this copy back, which must come before
            ' UnlockBits and before bmp is drawn or saved.
            System.Runtime.InteropServices.Marshal.Copy(rgbValues, 0, ptr, rgbValues.Length)
            bmp.UnlockBits(bmpdata)
            bmpdata = Nothing
            rgbValues = Nothing
            ptr = Nothing

            ' The enlarged copy is 32-bit ARGB, so palette indices become real colours and the
            ' caller gets an image independent of bmp, which is disposed below.
            Dim bmpresult As New Bitmap(tailleX, tailleY, Imaging.PixelFormat.Format32bppArgb)

            bmpresult.SetResolution(bmp.HorizontalResolution, bmp.VerticalResolution)

            Dim graph As Graphics = Graphics.FromImage(bmpresult)
            ' Nearest-neighbour keeps each data pixel a solid block of its palette colour; a
            ' smoothing mode would blend the colours of neighbouring indices across block edges.
            graph.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
            graph.DrawImage(bmp, New Rectangle(0, 0, tailleX, tailleY), 0, 0, bmp.Width, bmp.Height, GraphicsUnit.Pixel)
            graph.Dispose()

            ' An empty nomcarto means no file is wanted; bmp is still disposed before returning.
            If nomcarto = "" Then
                bmp.Dispose()
                Return bmpresult
            End If

            ' Any existing file is removed first. The saved BMP is the nbPixX by nbPixY indexed
            ' image, not the enlarged bmpresult.
            If IO.File.Exists(nomcarto) = True Then
                Dim F As New IO.FileInfo(nomcarto)
                F.Delete()
            End If

            bmp.Save(nomcarto, Imaging.ImageFormat.Bmp)
            bmp.Dispose()


            Return bmpresult

        Catch ex As Exception

            ' Any exception above, such as an array shorter than nbPixX * nbPixY or a failed save,
            ' ends here with a new blank bitmap of the output size.
            Return New Bitmap(tailleX, tailleY, Imaging.PixelFormat.Format32bppArgb)

        End Try

    End Function

    'Recherche des devices NI connectés
    Private Sub Lecture_device()

        ' NI_Device_Present becomes true only when at least one device is listed; Rempli_Canaux
        ' depends on it and on Declaration.currentDevice, so this has to run first.
        NI_Device_Present = False
        Declaration.deviceList = NationalInstruments.DAQmx.DaqSystem.Local.Devices
        If Not IsNothing(Declaration.deviceList) Then
            ' Declaration.currentDevice is the loop variable, so after the loop it holds the last
            ' device. The combo box shows each device's product type, in the same order as
            ' deviceList, while the names stay in deviceList. Items are appended to whatever the
            ' combo box already holds.
            For Each Declaration.currentDevice In Declaration.deviceList
                Frm_NIDAQ_Orange.CmB_Devices.Items.Add(NationalInstruments.DAQmx.DaqSystem.Local.LoadDevice(Declaration.currentDevice).ProductType)
            Next

            If Frm_NIDAQ_Orange.CmB_Devices.Items.Count > 0 Then
                ' The first device is made current to match SelectedIndex 0, replacing the value
                ' the loop left behind.
                Declaration.currentDevice = Declaration.deviceList(0)
                Frm_NIDAQ_Orange.CmB_Devices.SelectedIndex = 0
                NI_Device_Present = True
            Else
                ' An empty device list gets the same message, disabled combo box and false flag as
                ' a null one.
                Dim Message_Echec As New MessageBox("No device connected, the control of the microscope will be impossible.", False, False, "echec")
                Message_Echec.ShowDialog()
                Frm_NIDAQ_Orange.CmB_Devices.Enabled = False
                NI_Device_Present = False

            End If
        Else
            'Lancement d'un message déclarant la non connexion d'un device
            Dim Message_Echec As New MessageBox("No device connected, the control of the microscope will be impossible.", False, False, "echec")
            Message_Echec.ShowDialog()
            Frm_NIDAQ_Orange.CmB_Devices.Enabled = False
            NI_Device_Present = False

        End If

    End Sub

    ''' <summary>
    ''' Sets every NI panel from NI_Device_Present, then looks up the current device again and fills
    ''' the input, output and digital-line combo boxes. Each list is filled in its own Try, so a
    ''' failure in one does not stop the others. A swallowed exception can leave that combo box
    ''' already cleared while its panel stays enabled.
    ''' </summary>
    Public Sub Rempli_Canaux()

        If NI_Device_Present = False Then
            Frm_NIDAQ_Orange.Panel_Device.Enabled = False


            Frm_NIDAQ_Orange.Panel_Analog_Out.Enabled = False

            Frm_NIDAQ_Orange.Panel_Digital_Out.Enabled = False
            Frm_NIDAQ_Orange.Panel_Analog_Input.Enabled = False

            Frm_NIDAQ_Orange.Panel_Test_NI.Enabled = False
        Else
            Frm_NIDAQ_Orange.Panel_Device.Enabled = True


            Frm_NIDAQ_Orange.Panel_Analog_Out.Enabled = True

            Frm_NIDAQ_Orange.Panel_Digital_Out.Enabled = True
            Frm_NIDAQ_Orange.Panel_Analog_Input.Enabled = True

            Frm_NIDAQ_Orange.Panel_Test_NI.Enabled = True

            Try
                Frm_NIDAQ_Orange.CmB_Physical_Input_Channel.Items.Clear() 'Clean the comboboxes

                ' The device is looked up by the name held in Declaration.currentDevice; an empty
                ' channel list disables only the analog input panel.
                Frm_NIDAQ_Orange.CmB_Physical_Input_Channel.Items.AddRange(NationalInstruments.DAQmx.DaqSystem.Local.LoadDevice(Declaration.currentDevice).AIPhysicalChannels)
                If Frm_NIDAQ_Orange.CmB_Physical_Input_Channel.Items.Count > 0 Then
                    Frm_NIDAQ_Orange.CmB_Physical_Input_Channel.SelectedIndex = 0
                Else
                    Frm_NIDAQ_Orange.Panel_Analog_Input.Enabled = False
                End If
            Catch ex As Exception

            End Try

            Try
                Frm_NIDAQ_Orange.CmB_Physical_Out_Channel_X.Items.Clear() 'Clean the comboboxes
                ' X and Y draw from the same analog output channel list; X defaults to the first
                ' channel.
                Frm_NIDAQ_Orange.CmB_Physical_Out_Channel_X.Items.AddRange(NationalInstruments.DAQmx.DaqSystem.Local.LoadDevice(Declaration.currentDevice).AOPhysicalChannels)
                If Frm_NIDAQ_Orange.CmB_Physical_Out_Channel_X.Items.Count > 0 Then
                    Frm_NIDAQ_Orange.CmB_Physical_Out_Channel_X.SelectedIndex = 0
                Else
                    Frm_NIDAQ_Orange.Panel_Analog_Out.Enabled = False
                End If
            Catch ex As Exception

            End Try

            Try
                Frm_NIDAQ_Orange.CmB_Physical_Out_Channel_Y.Items.Clear() 'Clean the comboboxes
                Frm_NIDAQ_Orange.CmB_Physical_Out_Channel_Y.Items.AddRange(NationalInstruments.DAQmx.DaqSystem.Local.LoadDevice(Declaration.currentDevice).AOPhysicalChannels)
                ' Y defaults to the second channel, so a device with fewer than two analog outputs
                ' disables the whole analog output panel even though X was filled; with one
                ' channel, X shows it and the panel still goes grey.
                If Frm_NIDAQ_Orange.CmB_Physical_Out_Channel_Y.Items.Count > 1 Then
                    Frm_NIDAQ_Orange.CmB_Physical_Out_Channel_Y.SelectedIndex = 1
                Else
                    Frm_NIDAQ_Orange.Panel_Analog_Out.Enabled = False
                End If
            Catch ex As Exception

            End Try


            Try
                Frm_NIDAQ_Orange.CmB_Physical_Digital_Out.Items.Clear() 'Clean the comboboxes

                ' DOLines lists individual digital output lines rather than ports; an empty list
                ' disables the digital output panel.
                Frm_NIDAQ_Orange.CmB_Physical_Digital_Out.Items.AddRange(NationalInstruments.DAQmx.DaqSystem.Local.LoadDevice(Declaration.currentDevice).DOLines)
                If Frm_NIDAQ_Orange.CmB_Physical_Digital_Out.Items.Count > 0 Then
                    Frm_NIDAQ_Orange.CmB_Physical_Digital_Out.SelectedIndex = 0
                Else
                    Frm_NIDAQ_Orange.Panel_Digital_Out.Enabled = False
                End If
            Catch ex As Exception

            End Try

        End If
    End Sub

End Class
