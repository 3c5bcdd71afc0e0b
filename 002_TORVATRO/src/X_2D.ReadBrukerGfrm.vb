' Reads one binary detector frame made of fixed 80-byte ASCII header records followed by packed
' pixel intensities, and loads it into the shared current-image, detector and parameter objects of
' X_2D. Read_GFRM checks each header record for its expected keyword and takes geometry, exposure,
' wavelength and size values from selected records. It then decodes the pixel block according to
' the bytes-per-pixel value, replacing marker pixels with values from an overflow table that
' follows the pixels. Finally it fills derived detector values, writes the frame to a TIFF through
' Save_to_TIFF and appends a record of it to Les_Cliches. Option Strict Off lets InStr's integer
' result serve directly as a condition near the end.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Public Class X_2D

    ''' <summary>
    ''' Nom_Fichier is the full path that is opened for reading. Nom_sans_dir only builds the output
    ''' TIFF name and the stored image name, both suffixed with the NUMBER header value. A missing
    ''' keyword or an inconsistent size ends at Erreur_lecture with a message. A runtime exception
    ''' inside the main Try closes the file and is rethrown to the caller.
    ''' </summary>
    Public Sub Read_GFRM(Nom_Fichier As String, Nom_sans_dir As String)

        Dim AR(8) As Char
        Dim a, i, j As Integer
        Dim NOVER64 As Integer '   nb pixels hors char << 64 
        Dim NOVERFLOW As Integer
        Dim MAXXY As Boolean
        Dim MATRIX As Integer 'Transformer la matrice --> *.GFRM file '0:record data as taken (normal) 1= inverse the x elements in each row.
        Dim NPIXELB As Integer
        Dim NCOLS As Integer
        Dim NROWS As Integer
        Dim phd As Integer
        Dim RANGE As Integer
        ' These are one-byte buffers: FileGet into a Byte consumes exactly one byte, which is how
        ' every header character and each byte of a four-byte overflow value is read.
        Dim ZbRevers1, ZbRevers2, ZbRevers3, ZbRevers4 As Byte
        Dim Unit1 As Integer
        ' This is spelled Compt_error further down. VB names are case-insensitive, so both
        ' spellings are this same counter of overflow markers met so far.
        Dim compt_error As Integer


        Dim Strng As String
        ' Raw pixel buffers by NPIXELB are OVERFLO for 1 byte, Intens_64 for 2 bytes and Intens_32
        ' for 4 bytes. Intens_5 and Intens_5long receive the overflow table whose entries replace
        ' marker pixels.
        Dim Intens_64() As Short
        Dim Intens_32() As Integer
        Dim Intens_5() As Short
        Dim Intens_5long() As Integer
        Dim OVERFLO() As Byte

        ' Bounds 0 to 100 give 101 slots. Either version branch stores at most 96 records (indices
        ' 0 to 95), so the index stays in range.
        Dim Tableau_descriptions(100) As String
        Dim Index_description As Integer
        Dim indice_max_description As Integer
        ' FreeFile supplies an unused file number. After a successful open, the success path, the
        ' Catch block and the Erreur_lecture block each close this number.
        Unit1 = FreeFile()

        Try
            ' Read access with shared mode lets the file stay open elsewhere. The open is
            ' guarded here; a failure shows the message and leaves before any field is touched.
            FileOpen(Unit1, Nom_Fichier, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
        Catch ExcepCharger_GFRM As Exception
            Dim message2 As String
            message2 = ExcepCharger_GFRM.ToString & vbCr & "Unable to open the *.GFRM file: " & Nom_Fichier
            ' The exception text and the path are shown in the application's MessageBox dialog,
            ' and the dialog result is not used.
            Dim _res As MessageBox = New MessageBox(message2, False, False, "echec")
            Dim _ret As DialogResult = _res.ShowDialog()

            ' Leaving here skips the Erreur_lecture block at the end, so only this one message is
            ' shown.
            Exit Sub

        End Try

        Dim ligne As String

        ' Everything from the first header byte to the image registration runs inside this Try. A
        ' parse or I/O exception, such as CInt on a non-numeric token or a token index past the
        ' end of a split record, then closes the file before propagating.
        Try
        '1ere  ligne
        ligne = ""
        ' Every header record is exactly 80 bytes, read one byte at a time and turned into
        ' characters by Chr. Each record advances the file position by 80, so records must be
        ' consumed in file order.
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i


        Index_description = 0
        ' Each record is kept verbatim so that the whole header can be attached to the image as
        ' its description later.
        Tableau_descriptions(Index_description) = ligne

        ' InStr returns a 1-based position or 0, so < 1 means the keyword appears nowhere in the
        ' record. The check therefore confirms the record sequence, not that the keyword sits at
        ' the record start.
        If InStr(ligne, "FORMAT :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "VERSION:") < 1 Then GoTo Erreur_lecture

        ' Splitting on comma, colon, tab and space with empty entries removed leaves the keyword
        ' in words(0) and the values from words(1). For example, a record beginning "VERSION:  9"
        ' gives {VERSION, 9} and versiongfrm = 9. That value later selects the header tail and the
        ' overflow-table layout.
        Dim words As String() = ligne.Split(New Char() {","c, ":"c, ControlChars.Tab, " "c},
            StringSplitOptions.RemoveEmptyEntries)
        Dim versiongfrm As Integer = CInt(words(1))
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        ' Records whose content is not needed are still read in full and checked, which keeps the
        ' 80-byte alignment for the records that follow.
        If InStr(ligne, "HDRBLKS:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "TYPE   :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "SITE   :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "MODEL  :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "USER   :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "SAMPLE :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "SETNAME:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "RUN    :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "SAMPNUM:") < 1 Then GoTo Erreur_lecture
        ' Eight consecutive records must all carry the TITLE keyword; they are stored like the
        ' others but not parsed.
        For j = 1 To 8
            ligne = ""
            For i = 0 To 79
                FileGet(Unit1, ZbRevers1)
                ligne = ligne & Chr(ZbRevers1)
            Next i
            Index_description += 1
            Tableau_descriptions(Index_description) = ligne
            If InStr(ligne, "TITLE  :") < 1 Then GoTo Erreur_lecture
        Next j
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "NCOUNTS:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "NOVERFL:") < 1 Then GoTo Erreur_lecture

        ' When the first value is negative, the count comes from the third value instead.
        ' "NOVERFL:-1 5 7" splits to {NOVERFL, -1, 5, 7} and gives NOVERFLOW = 7, while
        ' "NOVERFL:12" gives 12. NOVERFLOW sizes the overflow table read after the pixels.
        words = ligne.Split(New Char() {","c, ":"c, ControlChars.Tab, " "c},
            StringSplitOptions.RemoveEmptyEntries)
        If CInt(words(1)) < 0 Then
            NOVERFLOW = CInt(words(3))
        Else
            NOVERFLOW = CInt(words(1))
        End If

        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "MINIMUM:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "MAXIMUM:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "NONTIME:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "NLATE  :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "FILENAM:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "CREATED:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "CUMULAT:") < 1 Then GoTo Erreur_lecture
        words = ligne.Split(New Char() {","c, ":"c, ControlChars.Tab, " "c},
            StringSplitOptions.RemoveEmptyEntries)
        ' The first value is the exposure time. Zero is replaced by 1 so the stored exposure time
        ' is never zero, and time receives the same value.
        Le_Cliche_Courant.Temps_Expo = CType(words(1), Single)
        If Le_Cliche_Courant.Temps_Expo = 0 Then Le_Cliche_Courant.Temps_Expo = 1
        Le_Cliche_Courant.time = Le_Cliche_Courant.Temps_Expo
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "ELAPSDR:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "ELAPSDA:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "OSCILLA:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "NSTEPS :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "RANGE  :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "START  :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "INCREME:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "NUMBER :") < 1 Then GoTo Erreur_lecture
        words = ligne.Split(New Char() {","c, ":"c, ControlChars.Tab, " "c},
            StringSplitOptions.RemoveEmptyEntries)
        ' RANGE holds the first value of the NUMBER record, not of the RANGE record. It serves
        ' only as the suffix of the output TIFF name.
        RANGE = CInt(words(1))
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "NFRAMES:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "ANGLES :") < 1 Then GoTo Erreur_lecture
        words = ligne.Split(New Char() {","c, ":"c, ControlChars.Tab, " "c},
            StringSplitOptions.RemoveEmptyEntries)
        ' Four angles are expected in order after the keyword. A record with fewer values raises
        ' an index exception, which the outer Catch handles.
        Le_Cliche_Courant.Gonio_Deux_Theta = CType(words(1), Single)
        Le_Cliche_Courant.Gonio_Theta = CType(words(2), Single)
        Le_Cliche_Courant.Gonio_Phi = CType(words(3), Single)
        Le_Cliche_Courant.Gonio_Khi = CType(words(4), Single)
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "NOVER64:") < 1 Then GoTo Erreur_lecture
        words = ligne.Split(New Char() {","c, ":"c, ControlChars.Tab, " "c},
            StringSplitOptions.RemoveEmptyEntries)
        ' A positive value only triggers an informational message; the decoding below does not use
        ' NOVER64.
        NOVER64 = CInt(words(1))
        If NOVER64 > 0 Then MsgBox("Nb over 64 :" & NOVER64)


        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "NPIXELB:") < 1 Then GoTo Erreur_lecture
        words = ligne.Split(New Char() {","c, ":"c, ControlChars.Tab, " "c},
            StringSplitOptions.RemoveEmptyEntries)
        ' NPIXELB chooses the decoding branch, and only 1, 2 and 4 are decoded.
        NPIXELB = CInt(words(1)) ' nb of bytes per pixel

        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "NROWS  :") < 1 Then GoTo Erreur_lecture

        words = ligne.Split(New Char() {","c, ":"c, ControlChars.Tab, " "c},
            StringSplitOptions.RemoveEmptyEntries)
        ' The image is treated as unbinned, so the raw and binned row counts are all NROWS. The
        ' intensity array is later sized from NbpixY_CCD times NbpixX_CCD, which therefore matches
        ' the pixel block.
        NROWS = CInt(words(1)) ' nb of rows
        le_Detecteur.NbpixY_CCD = NROWS
        le_Detecteur.binning_Y_CCD = 1
        le_Detecteur.NbpixY_bin = NROWS
        Le_Cliche_Courant.Nb_Pixel_Y = NROWS
        Le_Cliche_Courant.Nb_Pixel_Y_bin = NROWS

        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "NCOLS  :") < 1 Then GoTo Erreur_lecture

        words = ligne.Split(New Char() {","c, ":"c, ControlChars.Tab, " "c},
            StringSplitOptions.RemoveEmptyEntries)
        ' Columns mirror the row handling: binning 1 and identical raw and binned counts.
        NCOLS = CInt(words(1)) ' nb of columns
        le_Detecteur.NbpixX_CCD = NCOLS
        le_Detecteur.binning_X_CCD = 1
        le_Detecteur.NbpixX_bin = NCOLS
        Le_Cliche_Courant.Nb_Pixel_X = NCOLS
        Le_Cliche_Courant.Nb_Pixel_X_bin = NCOLS

        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "WORDORD:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "LONGORD:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "TARGET :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "SOURCEK:") < 1 Then GoTo Erreur_lecture
        words = ligne.Split(New Char() {","c, ":"c, ControlChars.Tab, " "c},
            StringSplitOptions.RemoveEmptyEntries)
        ' CInt rounds the first value of SOURCEK to an integer for Xray_GV; SOURCEM below is
        ' handled the same way for Xray_GC.
        Xray_GV = CInt(words(1))

        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "SOURCEM:") < 1 Then GoTo Erreur_lecture
        words = ligne.Split(New Char() {","c, ":"c, ControlChars.Tab, " "c},
            StringSplitOptions.RemoveEmptyEntries)
        Xray_GC = CInt(words(1))
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "FILTER :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "CELL   :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "CELL   :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "MATRIX :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "MATRIX :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "LOWTEMP:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "ZOOM   :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "CENTER :") < 1 Then GoTo Erreur_lecture
        words = ligne.Split(New Char() {","c, ":"c, ControlChars.Tab, " "c},
            StringSplitOptions.RemoveEmptyEntries)
        ' The beam centre is stored in pixels here. It is converted to millimetres near the end,
        ' once the pixel size is final.
        le_Detecteur.X_centre_CCD = CType(words(1), Single)
        le_Detecteur.Y_centre_CCD = CType(words(2), Single)
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "DISTANC:") < 1 Then GoTo Erreur_lecture
        words = ligne.Split(New Char() {","c, ":"c, ControlChars.Tab, " "c},
            StringSplitOptions.RemoveEmptyEntries)
        ' The header distance is multiplied by 10 into Sample_Distance_mm, so 6.0 becomes 60.0. It
        ' is divided by the pixel size later to give the distance in pixels.
        le_Detecteur.Sample_Distance_mm = CType(words(1), Double) * 10.0

        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "TRAILER:") < 1 Then GoTo Erreur_lecture

        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "COMPRES:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "LINEAR :") < 1 Then GoTo Erreur_lecture

        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "PHD    :") < 1 Then GoTo Erreur_lecture
        words = ligne.Split(New Char() {","c, ":"c, ControlChars.Tab, " "c},
            StringSplitOptions.RemoveEmptyEntries)
        ' These first pixel sizes can be replaced three ways: by the DETTYPE record, by a version
        ' default when not positive, or by a model-specific size near the end.
        le_Detecteur.pixel_size_X_mm = CType(words(1), Single)
        le_Detecteur.pixel_size_Y_mm = CType(words(2), Single)


        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "PREAMP :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "CORRECT:") < 1 Then GoTo Erreur_lecture

        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "WARPFIL:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "WAVELEN:") < 1 Then GoTo Erreur_lecture

        words = ligne.Split(New Char() {","c, ":"c, ControlChars.Tab, " "c},
            StringSplitOptions.RemoveEmptyEntries)
        ' The value is divided by 10 into Lambda, so 1.5418 in the header is stored as 0.15418.
        Lambda = CType(words(1), Single) / 10
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "MAXXY  :") < 1 Then GoTo Erreur_lecture

        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "AXIS   :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "ENDING :") < 1 Then GoTo Erreur_lecture


        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "DETPAR :") < 1 Then GoTo Erreur_lecture

        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "DETPAR :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "LUT    :") < 1 Then GoTo Erreur_lecture

        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "DISPLIM:") < 1 Then GoTo Erreur_lecture

        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "PROGRAM:") < 1 Then GoTo Erreur_lecture

        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "ROTATE :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "BITMASK:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "OCTMASK:") < 1 Then GoTo Erreur_lecture

        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "OCTMASK:") < 1 Then GoTo Erreur_lecture

        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "ESDCELL:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "ESDCELL:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "DETTYPE:") < 1 Then GoTo Erreur_lecture
        'on en deduit le modele 'ajoute 26/2/2020
        words = ligne.Split(New Char() {","c, ":"c, ControlChars.Tab, " "c},
            StringSplitOptions.RemoveEmptyEntries)
        ' modele keeps words(1) of DETTYPE for the model checks at the end. When the token at
        ' index 4 contains PIXPERCM, the token at index 5 is a pixel density and both sizes become
        ' 10 divided by it (50 gives 0.2), overriding the PHD sizes.
        Dim modele As String
        modele = words(1)
        If (InStr(words(4), "PIXPERCM") > 0) Then
            le_Detecteur.pixel_size_X_mm = CType(10 / CType(words(5), Single), Single)
            le_Detecteur.pixel_size_Y_mm = CType(10 / CType(words(5), Single), Single)

        End If


        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "NEXP   :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "CCDPARM:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "CHEM   :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "MORPH  :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "CCOLOR :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "CSIZE  :") < 1 Then GoTo Erreur_lecture

        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "DNSMET :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "DARK   :") < 1 Then GoTo Erreur_lecture

        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "AUTORNG:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "ZEROADJ:") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "XTRANS :") < 1 Then GoTo Erreur_lecture

        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "HKL&XY :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "AXES2  :") < 1 Then GoTo Erreur_lecture
        ligne = ""
        For i = 0 To 79
            FileGet(Unit1, ZbRevers1)
            ligne = ligne & Chr(ZbRevers1)
        Next i
        Index_description += 1
        Tableau_descriptions(Index_description) = ligne
        If InStr(ligne, "ENDING2:") < 1 Then GoTo Erreur_lecture

        'On lit la fin de header
        If versiongfrm <= 8 Then

            ' Both branches consume three more records, so the header totals 96 records, or 7680
            ' bytes, before the pixel data. Version 8 or lower skips these records unread and
            ' unchecked. Newer versions validate and store FILTER2, LEPTOS and the CFR/HDR/IMG
            ' record.
            For j = 0 To 2
                For i = 0 To 79
                    FileGet(Unit1, ZbRevers1)
                Next i
            Next j
        Else
            ligne = ""
            For i = 0 To 79
                FileGet(Unit1, ZbRevers1)
                ligne = ligne & Chr(ZbRevers1)
            Next i
            Index_description += 1
            Tableau_descriptions(Index_description) = ligne
            If InStr(ligne, "FILTER2:") < 1 Then GoTo Erreur_lecture

            ligne = ""
            For i = 0 To 79
                FileGet(Unit1, ZbRevers1)
                ligne = ligne & Chr(ZbRevers1)
            Next i
            Index_description += 1
            Tableau_descriptions(Index_description) = ligne
            If InStr(ligne, "LEPTOS :") < 1 Then GoTo Erreur_lecture
            ligne = ""
            For i = 0 To 79
                FileGet(Unit1, ZbRevers1)
                ligne = ligne & Chr(ZbRevers1)
            Next i
            Index_description += 1
            Tableau_descriptions(Index_description) = ligne
            If InStr(ligne, "CFR: HDR: IMG:") < 1 Then GoTo Erreur_lecture

        End If
        ' Each stored record is prefixed with a carriage return, so the description starts with
        ' one and holds one line per header record.
        Le_Cliche_Courant.Image_description = ""
        For j = 0 To Index_description
            Le_Cliche_Courant.Image_description += vbCr & Tableau_descriptions(j)
        Next j
        'Puis de donnees
        If NPIXELB = 1 OrElse NPIXELB = 2 OrElse NPIXELB = 4 Then
            ' The pixel count is computed in Long, so a large NCOLS*NROWS cannot overflow before
            ' it is compared with Integer.MaxValue.
            Dim Nb_Pixels As Long = CLng(NCOLS) * CLng(NROWS)
            ' This rejects non-positive dimensions, a negative overflow count and images too large
            ' to index with Integer, all before any array is allocated.
            If NCOLS < 1 OrElse NROWS < 1 OrElse NOVERFLOW < 0 OrElse Nb_Pixels > Integer.MaxValue Then GoTo Erreur_lecture
            Dim Taille_Overflow As Long
            ' Bytes per overflow entry are 16-character text fields for version 8 or lower. Newer
            ' versions use 2 bytes for 1-byte pixels and 4 bytes for wider pixels.
            If versiongfrm <= 8 Then
                Taille_Overflow = 16
            ElseIf NPIXELB = 1 Then
                Taille_Overflow = 2
            Else
                Taille_Overflow = 4
            End If
            ' Seek is 1-based, so LOF - Seek + 1 is the number of unread bytes. For 1024 x 1024
            ' two-byte pixels with 10 overflows in version 9, 2,097,152 + 40 = 2,097,192 bytes are
            ' needed. A file of 2,104,872 bytes positioned at 7681 has exactly that many left.
            If Nb_Pixels * NPIXELB + CLng(NOVERFLOW) * Taille_Overflow > LOF(Unit1) - Seek(Unit1) + 1 Then GoTo Erreur_lecture
        End If
        ' There is no Case Else: any NPIXELB other than 1, 2 or 4 reads no pixels and leaves
        ' Intensite_CCD as it was before this call.
        Select Case NPIXELB
            Case 1


                ' The destination array is sized from the detector counts set above, which equal
                ' NROWS and NCOLS, so index i is the same pixel in source and destination.
                ReDim OVERFLO(NCOLS * NROWS - 1)
                ReDim Intens_64(NCOLS * NROWS - 1)
                ReDim Intens_5(NOVERFLOW - 1)
                ReDim Le_Cliche_Courant.Intensite_CCD(le_Detecteur.NbpixY_CCD * le_Detecteur.NbpixX_CCD - 1)
                ' FileGet on a Byte array fills it completely, consuming NCOLS*NROWS bytes in file
                ' order.
                FileGet(Unit1, OVERFLO) 'on lit les intensités

                If versiongfrm <= 8 Then
                    ' Old versions store each overflow as a 16-byte text field whose first token
                    ' is the value, so the text is parsed rather than read as binary.
                    For i = 0 To NOVERFLOW - 1
                        ligne = ""
                        For j = 0 To 15
                            FileGet(Unit1, ZbRevers1)
                            ligne = ligne & Chr(ZbRevers1)
                        Next j
                        words = ligne.Split(New Char() {","c, ":"c, ControlChars.Tab, " "c},
                                            StringSplitOptions.RemoveEmptyEntries)
                        Intens_5(i) = CType(words(0), Short)
                    Next i
                Else
                    ' Newer versions store 2-byte overflow entries, which are read straight into
                    ' the Short array, NOVERFLOW of them in all.
                    FileGet(Unit1, Intens_5)
                End If


                ' Starting at -1 makes the first marker use entry 0 of the table. After the loop,
                ' Compt_error + 1 is the number of markers found.
                Compt_error = -1
                For i = 0 To (NCOLS * NROWS - 1)
                    ' A byte of 255 is an overflow marker, and the n-th marker in pixel order
                    ' takes the n-th table entry. More markers than entries jumps to the error
                    ' exit instead of reading past the table.
                    If OVERFLO(i) = 255 Then
                        Compt_error += 1
                        If Compt_error >= NOVERFLOW Then GoTo Erreur_lecture
                        ' And &HFFFF widens the Short to Integer and keeps its low 16 bits, so a
                        ' stored -25536 becomes 40000 and values up to 65535 come through intact.
                        Le_Cliche_Courant.Intensite_CCD(i) = Intens_5(Compt_error) And &HFFFF
                    Else

                        Le_Cliche_Courant.Intensite_CCD(i) = OVERFLO(i)

                    End If
                Next i
                ' Fewer markers than table entries is only reported; the decoded image is kept.
                If Compt_error + 1 <> NOVERFLOW Then MsgBox("Nb Overflow and data do not match : " & NOVERFLOW.ToString & " / " & (Compt_error + 1).ToString)

            Case 2

                ' Two-byte pixels are read as signed Shorts and reinterpreted as unsigned below.
                ' Overflow values need up to 32 bits, hence the Integer table.
                ReDim Intens_64(NCOLS * NROWS - 1)
                ReDim Intens_5long(NOVERFLOW - 1)
                ReDim Le_Cliche_Courant.Intensite_CCD(le_Detecteur.NbpixY_CCD * le_Detecteur.NbpixX_CCD - 1)

                FileGet(Unit1, Intens_64) 'on lit les intensités
                If versiongfrm <= 8 Then
                    For i = 0 To NOVERFLOW - 1
                        ligne = ""
                        For j = 0 To 15
                            FileGet(Unit1, ZbRevers1)
                            ligne = ligne & Chr(ZbRevers1)
                        Next j
                        words = ligne.Split(New Char() {","c, ":"c, ControlChars.Tab, " "c},
                                            StringSplitOptions.RemoveEmptyEntries)
                        Intens_5long(i) = CType(words(0), Integer)
                    Next i
                Else

                    ' Each newer-version overflow is four bytes, least significant first: bytes
                    ' 64, 66, 15, 0 give 64 + 66*256 + 15*65536 = 1,000,000. The 256.0F literal
                    ' makes the sum a Single before it is stored as Integer.
                    For i = 0 To (NOVERFLOW - 1)
                        FileGet(Unit1, ZbRevers1)
                        FileGet(Unit1, ZbRevers2)
                        FileGet(Unit1, ZbRevers3)
                        FileGet(Unit1, ZbRevers4)
                        Intens_5long(i) = ZbRevers4 * 256.0F * 256 * 256 + ZbRevers3 * 256 * 256 + ZbRevers2 * 256 + ZbRevers1
                    Next i
                End If

                Compt_error = -1
                For i = 0 To (NCOLS * NROWS - 1)
                    ' The pattern FFFF, which is -1 as a Short, marks an overflow. It is resolved
                    ' from the table in order of appearance, with the same bound check as in the
                    ' 1-byte case.
                    If Intens_64(i) = -1 Then       'c'est un debordement
                        Compt_error += 1
                        If Compt_error >= NOVERFLOW Then GoTo Erreur_lecture
                        Le_Cliche_Courant.Intensite_CCD(i) = Intens_5long(Compt_error)
                    ElseIf Intens_64(i) < 0 Then
                        ' Other negative Shorts are values above 32767 stored as unsigned. Adding
                        ' 65536 restores them, so -2 becomes 65534.
                        Le_Cliche_Courant.Intensite_CCD(i) = CType(65536 + Intens_64(i), Single)
                    Else
                        Le_Cliche_Courant.Intensite_CCD(i) = CType(Intens_64(i), Single)
                    End If
                Next i
                If Compt_error + 1 <> NOVERFLOW Then MsgBox("Nb Overflow and data do not match : " & NOVERFLOW.ToString & " / " & (Compt_error + 1).ToString)

                Compt_error = -1
                For i = 0 To (NCOLS * NROWS - 1)
                    If Intens_64(i) = 0 Then
                        Compt_error += 1
                    End If
                Next i

            Case 4

                ' In this branch all 4-byte values, both direct pixels and overflow entries, are
                ' divided by 1000, and the user is told before reading.
                MsgBox("The data are stored in 4bytes in the *.grfm file" & vbCrLf &
                       "and they will be divided by 1000 after reading.")

                ReDim Intens_32(NCOLS * NROWS - 1)
                ReDim Intens_5long(NOVERFLOW - 1)
                ReDim Le_Cliche_Courant.Intensite_CCD(le_Detecteur.NbpixY_CCD * le_Detecteur.NbpixX_CCD - 1)
                ' One call reads NCOLS*NROWS four-byte Integers. The overflow table follows, as
                ' text for old versions and otherwise as four little-endian bytes summed in Single
                ' arithmetic, as in the 2-byte case.
                FileGet(Unit1, Intens_32) 'on lit les intensités
                If versiongfrm <= 8 Then
                    For i = 0 To NOVERFLOW - 1
                        ligne = ""
                        For j = 0 To 15
                            FileGet(Unit1, ZbRevers1)
                            ligne = ligne & Chr(ZbRevers1)
                        Next j
                        words = ligne.Split(New Char() {","c, ":"c, ControlChars.Tab, " "c},
                                            StringSplitOptions.RemoveEmptyEntries)
                        Intens_5long(i) = CType(words(0), Integer)
                    Next i
                Else

                    For i = 0 To (NOVERFLOW - 1)
                        FileGet(Unit1, ZbRevers1)
                        FileGet(Unit1, ZbRevers2)
                        FileGet(Unit1, ZbRevers3)
                        FileGet(Unit1, ZbRevers4)
                        ' on values >128
                        Intens_5long(i) = ZbRevers4 * 256.0F * 256 * 256 + ZbRevers3 * 256 * 256 + ZbRevers2 * 256 + ZbRevers1
                    Next i
                End If

                Compt_error = -1
                For i = 0 To (NCOLS * NROWS - 1)
                    ' -1 marks an overflow, and the table value is divided by 1000, so an entry of
                    ' 5,000,000 becomes 5000.
                    If Intens_32(i) = -1 Then       'c'est un debordement
                        Compt_error += 1
                        If Compt_error >= NOVERFLOW Then GoTo Erreur_lecture
                        Le_Cliche_Courant.Intensite_CCD(i) = CType(Intens_5long(Compt_error), Single) / 1000.0
                    ElseIf Intens_32(i) < 0 Then
                        ' Other negative Integers are taken as unsigned 32-bit values:
                        ' -1,294,967,296 + 4,294,967,296 = 3,000,000,000, stored as 3,000,000
                        ' after division by 1000 in Single precision.
                        Le_Cliche_Courant.Intensite_CCD(i) = CType((CType(4294967296.0!, Single) + CType(Intens_32(i), Single)) / 1000.0, Single)
                    Else
                        Le_Cliche_Courant.Intensite_CCD(i) = CType(Intens_32(i), Single) / 1000.0
                    End If
                Next i
                If Compt_error + 1 <> NOVERFLOW Then MsgBox("Nb Overflow and data do not match : " & NOVERFLOW.ToString & " / " & (Compt_error + 1).ToString)

        End Select
        ' The file is closed once the pixels are decoded; what follows only derives values and
        ' writes the TIFF.
        FileClose(Unit1)
        Les_Parametres.Binning = 1
        ' This sets the default integration window at 5 either side of the goniometer 2-theta in
        ' 0.02 steps, so 30 gives 25 to 35.
        Les_Parametres.Dtheta_Inf = Le_Cliche_Courant.Gonio_Deux_Theta - 5
        Les_Parametres.Dtheta_Sup = Le_Cliche_Courant.Gonio_Deux_Theta + 5
        Les_Parametres.Dtheta_Step = 0.02
        ' The gamma range is fixed at 85 to 95 with a 0.5 step, whatever the header holds.
        Les_Parametres.Gamma_Inf = 85
        Les_Parametres.Gamma_Sup = 95
        Les_Parametres.Gamma_Step = 0.5
        ' Values the header does not supply are set explicitly, so these fields never keep what a
        ' previously loaded image left in the shared object.
        With Le_Cliche_Courant
            .Gonio_X_drive = 0.0
            .Gonio_Y_drive = 0.0
            .Gonio_Z_drive = 0.0
            .Detect_BgPedestral = 0.0
            .Nb_Frames = 1

        End With

        With le_Detecteur
            .rot1_deg = 0
            .rot2_deg = 0
            .rot3_deg = 0
            ' The detector is marked 32 bits per pixel whatever NPIXELB was.
            .Nb_Bit_Pixel = 32

            ' A size that is zero or negative, from PHD with no PIXPERCM override, falls back to
            ' 0.21 for version 8 or lower and to 0.068359375 for newer versions.
            If .pixel_size_X_mm <= 0 Then
                If versiongfrm <= 8 Then
                    .pixel_size_X_mm = 0.21
                    .pixel_size_Y_mm = 0.21
                Else
                    .pixel_size_X_mm = 0.068359375
                    .pixel_size_Y_mm = 0.068359375
                End If

            End If
            ' Two model strings from DETTYPE force fixed pixel sizes, overriding every earlier
            ' source. InStr's position is non-zero exactly when the string occurs, which Option
            ' Strict Off accepts as True.
            If InStr(modele, "PXC-V500") Then
                .pixel_size_X_mm = 0.068359375
                .pixel_size_Y_mm = 0.068359375
            End If
            If InStr(modele, "Eiger2R") Then
                .pixel_size_X_mm = 0.075
                .pixel_size_Y_mm = 0.075
            End If
            ' Binning is 1, so the binned sizes equal the raw ones.
            .Pixel_Size_X_mm_bin = .pixel_size_X_mm
            .Pixel_Size_Y_mm_bin = .pixel_size_Y_mm
            ' The distance in pixels uses the X pixel size: 60 mm over 0.075 mm gives 800 pixels.
            .Sample_Distance_px = .Sample_Distance_mm / .pixel_size_X_mm
            .Sample_Distance_px_bin = .Sample_Distance_mm / .pixel_size_X_mm

            .binning_X_CCD = 1
            .binning_Y_CCD = 1

            ' The centre is converted from pixels to millimetres after the pixel size is final:
            ' 512 pixels of 0.068359375 mm give 35 mm. Dividing by binning 1 leaves the binned
            ' values equal.
            .X_centre_mm = .X_centre_CCD * .pixel_size_X_mm
            .Y_centre_mm = .Y_centre_CCD * .pixel_size_Y_mm
            .X_centre_mm_bin = .X_centre_mm / .binning_X_CCD
            .Y_centre_mm_bin = .Y_centre_mm / .binning_Y_CCD

        End With

        ' Output goes to Dirname with the NUMBER value appended: Nom_sans_dir "scan" and 3 give
        ' Dirname\scan_3.tif. Save_to_TIFF receives the same number.
        Dim Nom_Complet As String = Dirname & "\" & Nom_sans_dir & "_" & RANGE.ToString & ".tif"
        Save_to_TIFF(Nom_Complet, RANGE)         'creation du cliche 2D -> *.tif

        ' The frame's record is built and appended only after Save_to_TIFF returns, so a throwing
        ' save leaves Les_Cliches unchanged.
        Dim intensity_image As New X_2D_Image_detecteur
        intensity_image.Gonio_Deux_Theta = Le_Cliche_Courant.Gonio_Deux_Theta
        intensity_image.Gonio_Theta = Le_Cliche_Courant.Gonio_Theta
        intensity_image.Gonio_Phi = Le_Cliche_Courant.Gonio_Phi
        intensity_image.Gonio_Khi = Le_Cliche_Courant.Gonio_Khi
        intensity_image.time = Le_Cliche_Courant.time
        intensity_image.Nom_Fichier = Nom_sans_dir & "_" & RANGE.ToString & ".tif"
        ' indice takes the value NB_Cliches will have after the increment a few lines below, and
        ' the record is added in that same order.
        intensity_image.indice = NB_Cliches + 1
        intensity_image.Nb_Frames = Le_Cliche_Courant.Nb_Frames
        intensity_image.Nb_Pixel_X = Le_Cliche_Courant.Nb_Pixel_X
        intensity_image.Nb_Pixel_X_bin = Le_Cliche_Courant.Nb_Pixel_X_bin
        intensity_image.Nb_Pixel_Y = Le_Cliche_Courant.Nb_Pixel_Y
        intensity_image.Nb_Pixel_Y_bin = Le_Cliche_Courant.Nb_Pixel_Y_bin
        NB_Cliches += 1
        Les_Cliches.Add(intensity_image)

        ' The success path leaves here, so the error block after End Try is reached only by GoTo
        ' Erreur_lecture.
        Exit Sub
        Catch ExcepLecture_GFRM As Exception
            ' The file is closed and the same exception is rethrown, leaving any message to the
            ' caller.
            FileClose(Unit1)
            Throw
        End Try

' This is the target of every failed keyword or size check. VB allows the jump out of the Try
' block, and the block shows a generic message before closing the file.
Erreur_lecture:
9999:
        Dim message As String
        message = "Erreur during reading data file."
        Dim _res6 As MessageBox

        _res6 = New MessageBox(message, False, False, "echec")

        Dim _ret6 As DialogResult = _res6.ShowDialog()
        ' Reached only through GoTo from inside the Try, before the normal FileClose, so Unit1 is
        ' still open here.
        FileClose(Unit1)


    End Sub


End Class
