' Converts a map of diffraction patterns, stored in one of several acquisition formats, into the
' program's binary pattern store, with optional per-pixel calibration output and RAW or TIFF
' exports of each pattern. Lecture_Patterns_2 works in three stages chosen by ConstructorCode and
' FileType. First it estimates the source size and compares it with free disk space. Then it reads
' the pattern width, height and bytes per pixel and builds a row-major index of which map pixels
' hold a pattern. Finally it writes a header and copies each indexed pattern in that same order.
' The index array and the count m tie the stages together, because the copy stage reads exactly
' the pixels whose index entry is non-zero.
Option Strict Off
Option Explicit On
Imports Accord
Imports Accord.Math
Imports Accord.Math.Geometry
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Math
Imports Accord.Video
Imports Accord.Video.FFMPEG
Imports System.Data.OleDb
Imports PureHDF

Partial Public Class import_patterns
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the selected source file or folder according to ConstructorCode and FileType and
    ''' indexes the available patterns. It then writes the kiku.torvatro file, the calibration file and
    ''' RAW/TIFF exports as the Kiku_File, Cali_File, Export_Raw and Export_Tiff flags ask. Returns
    ''' False when disk space runs short, nothing is to be written, the 8/16-bit check fails or the
    ''' H5OINA check fails.
    ''' </summary>
    Private Function Lecture_Patterns_2(selectedfile_fullpath As String) As Boolean
        ' BUT : Selon le constructeur, lire les données pour les importer dans le fichier *.kiku.torvatro (fichier de stockage de TORVATRO)


        'Kiku_W, Kiku_H = taille de la figure de Kikuchi complète '
        '             if H5oxford:: 60x60
        '            if EDAX::    161x161
        '           if bruker bcf: variable
        'longueur : integer longueur d'un pattern

        Dim Kiku_W, Kiku_H, NbOctPix As Integer
        ' Byte length of one pattern as reported by the Bruker reader, including the nboffset
        ' leading bytes; only the BCF branches set or use it.
        Dim longueur As Integer
        Dim i, m, compteur As Integer
        Dim unfichier As MOD_Image.RAW_Kiku
        Dim fichiertiff As MOD_Image.Fichier_TIFF
        Dim EnTetebrut As MOD_Image.H5_entete
        Dim PatternBmp As MOD_Image.Fichier_BMP
        Dim patternfor_BCF As Integer
        Dim free_space As Decimal
        Dim patternpre As String
        Dim GB_estim As Decimal
        Dim writer As BinaryWriter
        ' One entry per map pixel in row-major order, i = y * Map_NbPixX + x. An entry holds the
        ' 1-based rank of that pixel among the patterns found, or 0 when none was found. For
        ' example, on a 3x2 map with (1,0) missing it becomes 1,0,2,3,4,5 and m ends at 5.
        Dim indice_coormap(Map_NbPixX * Map_NbPixY - 1) As Integer
        Dim un_marqueur As New MapInfo
        ' Number of bytes dropped from the front of each Bruker pattern buffer before the pixel
        ' data; the same value is subtracted when deciding between 8 and 16 bits.
        Dim nboffset As Integer = 17
        Dim PCX_BCF, PCY_BCF, DD_BCF As Single
        Dim dataBytesBCF() As Byte
        Dim un_marqueur_UPx As Declaration_indexation.entete_UPx
        un_marqueur_UPx = Nothing
        Dim calibrations As Indexation_Module.structure_calibration
        calibrations = Nothing
        Dim failure_Occurs As Boolean = False
        Dim compteur_import As Integer

        ' Compared below with GB_estim; the failure message reports both in Go.
        free_space = free_space_on_harddisk()

        'Récupération de certaines informations 
        Select Case ConstructorCode
            ' Folder-based sources are sized by the whole folder holding the selected file,
            ' because their patterns sit one per file; single-file sources use that file's length.
            ' 1073741824 is 2^30, so both ways divide bytes by the same amount; e.g. 3,221,225,472
            ' bytes gives 3.000.
            Case "SELBEVEL__"
                Select Case FileType
                    Case "BMP", "RAW", "TIF", "TIFF", "TXT"
                        ' CreateObject returns an Object whose GetFolder and Size members bind
                        ' late, which Option Strict Off allows.
                        Dim key = CreateObject("Scripting.FileSystemObject")
                        Dim dir = MOD_File_and_Directory.Directory___Get_Folder_from_Fullpath(selectedfile_fullpath)
                        Dim UneFolder = key.GetFolder(dir)
                        GB_estim = UneFolder.Size / 1073741824
                    ' DAT and wildcard types leave GB_estim at 0, so the space check below passes
                    ' for them.
                    Case "DAT", "*"
                End Select
            Case "BRUKER"
                Select Case FileType
                    Case "BCF"
                        Dim file_BCF As New System.IO.FileInfo(selectedfile_fullpath)
                        GB_estim = file_BCF.Length / (2 ^ 30)
                End Select
            Case "OXFORD"
                Select Case FileType
                    Case "TIF", "TIFF"
                        Dim key = CreateObject("Scripting.FileSystemObject")
                        Dim dir = MOD_File_and_Directory.Directory___Get_Folder_from_Fullpath(selectedfile_fullpath)
                        Dim UneFolder = key.GetFolder(dir)
                        GB_estim = UneFolder.Size / 1073741824
                    Case "H5", "h5"

                        Dim key = CreateObject("Scripting.FileSystemObject")
                        Dim dir = MOD_File_and_Directory.Directory___Get_Folder_from_Fullpath(selectedfile_fullpath)
                        Dim UneFolder = key.GetFolder(dir)
                        GB_estim = UneFolder.Size / 1073741824
                End Select
            Case "EDAX__"
                Select Case FileType
                    Case "up1", "UP1"
                        Dim file_UP1 As New System.IO.FileInfo(selectedfile_fullpath)
                        GB_estim = file_UP1.Length / (2 ^ 30)
                    Case "up2", "UP2"
                        Dim file_UP2 As New System.IO.FileInfo(selectedfile_fullpath)
                        GB_estim = file_UP2.Length / (2 ^ 30)
                End Select
            ' Codes with no size branch, like this one, keep GB_estim at 0.
            Case "BCF"
            Case "NTNU__"
                Select Case FileType
                    Case "DAT"
                        'Fichier setting.txt 
                        Dim file_paramscan As New System.IO.FileInfo(selectedfile_fullpath)
                        GB_estim = file_paramscan.Length / (2 ^ 30)
                End Select
        End Select
        ' The check comes before any file is opened or written, so returning False here leaves
        ' nothing behind.
        If GB_estim > free_space Then
            MOD_Interface.MsgBox___Fail_OK("There is not enough place on your hard disk to save the *.kiku.torvatro file." & vbCrLf &
                "Required: " & GB_estim.ToString("F3") & " Go." & vbCrLf & "Available: " & free_space.ToString("F3") & " Go.")
            Lecture_Patterns_2 = False
            Exit Function
        End If

        ' Each loop below resets this to -1 and increments it before use, so progress indices
        ' start at 0.
        compteur_import = -1
        debut_PGB("Initializing", 0, 0)

        'Recherche de Kiku_W, Kiku_H
        Select Case ConstructorCode

            ' Second stage: find pattern width, height and bytes per pixel, then fill
            ' indice_coormap and count the patterns into m.
            Case "SELBEVEL__"

                Select Case FileType

                    Case "BMP"
                        ' BMP patterns are always treated as 1 byte per pixel.
                        PatternBmp = MOD_Image.Img___Read_BMP(selectedfile_fullpath)
                        Kiku_W = PatternBmp.X_pixel
                        Kiku_H = PatternBmp.Y_pixel
                        NbOctPix = 1


                    Case "RAW"  'certainement qques lignes à modifier
                        ' RAW files carry no size here; width, height and depth come from the
                        ' SELBEVEL settings and are handed to the reader through unfichier.
                        Kiku_W = SELBEVEL_Kiku_W
                        Kiku_H = SELBEVEL_Kiku_H
                        NbOctPix = SELBEVEL_Kiku_PixOct


                        unfichier.W = Kiku_W
                        unfichier.H = Kiku_H
                        unfichier.pixoct = NbOctPix

                        ' Reads the selected file and sets unfichier.calib_present. This single
                        ' file decides for the whole map whether a calibration file can be
                        ' produced.
                        Img___RAW_Read___Try_Calib(selectedfile_fullpath, unfichier)

                        ' Turning Cali_File off here makes every later calibration step, from
                        ' array allocation to Calibration___Write_File, skip itself.
                        If Cali_File = True And unfichier.calib_present = False Then
                            MsgBox___Warning_OK("No calibration found in the *.raw files. The calibration file (*.cali.torvatro) won't be created.")
                            Cali_File = False
                            GUI_Update___Options()
                        End If

                        ' Jumping to Sortieprovisoire leaves the function without assigning its
                        ' result, so it returns the Boolean default False.
                        If Cali_File = False And Kiku_File = False Then
                            MsgBox___Fail_OK("There is no file to create. Please, select at least *the *.kiku.torvatro file.")
                            GoTo Sortieprovisoire
                        End If

                    Case "TIF", "TIFF"
                        fichiertiff = Img___Read_TIFF_not_oxford(selectedfile_fullpath)
                        Kiku_W = fichiertiff.NbpixX_CCD
                        Kiku_H = fichiertiff.NbpixY_CCD
                        NbOctPix = fichiertiff.Nb_Oct_Pixel

                End Select

                'lecture dans les fichiers de kikuchi pour déterminer la matrice de numéros de patterns
                patternpre = generate_prefix_of_the_pattern_fullpath(selectedfile_fullpath, SELBEVEL_Filename_Format)
                ' Walks the map row by row and tests whether the file for each (x, y) exists. Each
                ' existing file gets the next rank in indice_coormap and missing ones keep 0, so m
                ' is the count of files actually present.
                i = -1
                compteur = 0
                For y = 0 To Map_NbPixY - 1
                    For x = 0 To Map_NbPixX - 1
                        i += 1
                        active_PGB(i, lo_EBSD.nbpix - 1, 0, 0)
                        Dim pattern0 As String = generate_pattern_fullpath(x, y, SELBEVEL_Filename_Format, FileType, patternpre, Map_NbPixX * Map_NbPixY - 1, False)
                        If Directory___Check_if_File_Exist(pattern0) = True Then
                            compteur += 1
                            indice_coormap(i) = compteur
                        End If
                    Next
                Next

                ' Only the SELBEVEL and Oxford TIFF branches leave holes in the index; every other
                ' branch ranks every pixel.
                m = compteur


            Case "BRUKER"
                Select Case FileType
                    Case "BCF"
                        ' Closes any Bruker file still open before loading the selected one.
                        EBSDCloseFile()

                        ' A non-zero erreur skips the whole block, leaving width, height, bytes
                        ' per pixel and m at 0, so the copy stage reads no pattern.
                        Dim erreur = EBSDLoadFile(str2char(selectedfile_fullpath)) 'ouvre un fichier
                        If (erreur = 0) Then
                            ' The EBSP map information supplies the pattern width and height.
                            EBSDGetMapInfoData(un_marqueur, MapInfoTypeID.eEbsdMapInfoType_EBSP)
                            Kiku_W = un_marqueur.EBSPWidth
                            Kiku_H = un_marqueur.EBSPHeight

                            Dim premier_machin As Integer = 0

                            i = -1
                            compteur = 0
                            For y = 0 To Map_NbPixY - 1
                                active_PGB(i, Map_NbPixX * Map_NbPixY - 1, 0, 0)
                                For x = 0 To Map_NbPixX - 1
                                    i += 1
                                    ' This call passes a null buffer and serves only as a probe. A
                                    ' zero return marks the pixel as present, and the size left in
                                    ' premier_machin goes to longueur. The length from the last
                                    ' successful pixel is the one used for every pattern in the
                                    ' copy stage.
                                    erreur = EBSDGetPatternFromPosition(x, y, IntPtr.Zero, premier_machin, PCX_BCF, PCY_BCF, DD_BCF)
                                    If erreur = 0 Then
                                        longueur = premier_machin
                                        compteur += 1
                                        indice_coormap(i) = compteur
                                    End If
                                Next
                            Next
                            m = compteur

                            ' Pixel bytes equal the reported length minus the leading offset; e.g.
                            ' for 160x160 patterns, 25617 gives 25600 = 160*160, so 8-bit, and
                            ' 51217 gives 51200 = 2*160*160, so 16-bit. Any other size aborts with
                            ' a False result.
                            patternfor_BCF = longueur - nboffset
                            If patternfor_BCF = Kiku_W * Kiku_H Then
                                NbOctPix = 1
                            ElseIf patternfor_BCF = (2 * Kiku_W * Kiku_H) Then
                                NbOctPix = 2
                            Else
                                MsgBox___Fail_OK("IMPORT BCF: error, neither 8 nor 16-bits.")
                                GoTo Sortieprovisoire
                            End If


                        End If
                        ' The file is closed after probing and reopened in the copy stage.
                        EBSDCloseFile()
                End Select
            Case "OXFORD"
                Select Case FileType
                    Case "TIF", "TIFF"
                        fichiertiff = Img___Read_TIFF(selectedfile_fullpath)
                        Kiku_W = fichiertiff.NbpixX_CCD
                        Kiku_H = fichiertiff.NbpixY_CCD
                        NbOctPix = fichiertiff.Nb_Oct_Pixel

                        ' The calibration text of the selected TIFF gives the lens field of view.
                        ' PixelSize = field of view / Kiku_W is kept at class level, because the
                        ' copy stage uses it to convert each pattern's centre to pixels; e.g. 30
                        ' mm over 600 pixels gives 0.05.
                        Dim calib = Calibration_Oxford___Extract_from_Tiff(fichiertiff.gros_text)
                        Oxford_LensFieldOfView = calib.lens_field_of_view_mm
                        PixelSize = Oxford_LensFieldOfView / Kiku_W
                        patternpre = generate_prefix_of_the_pattern_fullpath(selectedfile_fullpath, Oxford_Filename_Format)
                        compteur = 0
                        i = -1
                        For y = 0 To Map_NbPixY - 1
                            For x = 0 To Map_NbPixX - 1
                                i += 1
                                active_PGB(i, Map_NbPixX * Map_NbPixY - 1, 0, 0)
                                Dim pattern0 As String = generate_pattern_fullpath(x, y, Oxford_Filename_Format, FileType, patternpre, Map_NbPixX * Map_NbPixY - 1, True)
                                If Directory___Check_if_File_Exist(pattern0) = True Then
                                    compteur += 1
                                    indice_coormap(i) = compteur
                                End If
                            Next
                        Next
                        m = compteur

                    Case "H5", "h5" 'Fichiers fusionnés
                        ' In a merged H5 file the header gives the pattern size and depth, plus
                        ' shift_kiku, the position where the copy stage starts reading patterns.
                        EnTetebrut = Img___Read_H5(selectedfile_fullpath)
                        Kiku_W = EnTetebrut.NX_kiku
                        Kiku_H = EnTetebrut.NY_kiku
                        NbOctPix = EnTetebrut.pix_oct
                        ' Every pixel is counted as present, so indice_coormap becomes 1..N and m
                        ' = Map_NbPixX * Map_NbPixY.
                        compteur = 0
                        For y = 0 To Map_NbPixY - 1
                            For x = 0 To Map_NbPixX - 1
                                compteur += 1
                                indice_coormap(compteur - 1) = compteur
                            Next
                        Next
                        m = compteur

                    Case "H5oina", "H5OINA", "h5oina"
                        ' Only width and height come from the header; the depth comes from the
                        ' check below.
                        EnTetebrut = Public_Function_H5Pinvoke.Img___Read_H5oina(selectedfile_fullpath)
                        Kiku_W = EnTetebrut.NX_kiku
                        Kiku_H = EnTetebrut.NY_kiku


                        ' The check returns the bytes per pixel, or a negative value when it
                        ' fails. In that case the function returns False after a message, before
                        ' any output file is created.
                        NbOctPix = Public_Function_H5Pinvoke.H5OINA_check_unprocessed(selectedfile_fullpath, Kiku_W, Kiku_H)
                        If NbOctPix < 0 Then
                            Dim result3 As DialogResult
                            result3 = (New MessageBox("There is no Lumenera camera connected.", False, False, "echec")).ShowDialog()
                            If Not (result3 = Windows.Forms.DialogResult.Yes OrElse result3 = Windows.Forms.DialogResult.No) Then
                            End If

                            Return False
                        End If
                        compteur = 0
                        For y = 0 To Map_NbPixY - 1
                            For x = 0 To Map_NbPixX - 1
                                compteur += 1
                                indice_coormap(compteur - 1) = compteur
                            Next
                        Next
                        m = compteur

                    Case "EBSP"
                        ' For EBSP and UEBSP the pattern size comes from the numeric controls on
                        ' the form and the depth from the SELBEVEL setting, not from the file.
                        Kiku_W = NUD_SELBEVEL_Kiku_W.Value
                        Kiku_H = NUD_SELBEVEL_Kiku_H.Value
                        NbOctPix = SELBEVEL_Kiku_PixOct
                        compteur = 0
                        For y = 0 To Map_NbPixY - 1
                            For x = 0 To Map_NbPixX - 1

                                compteur += 1
                                indice_coormap(compteur - 1) = compteur
                            Next
                        Next
                        m = compteur

                    Case "UEBSP"
                        Kiku_W = NUD_SELBEVEL_Kiku_W.Value
                        Kiku_H = NUD_SELBEVEL_Kiku_H.Value
                        NbOctPix = SELBEVEL_Kiku_PixOct
                        compteur = 0
                        For y = 0 To Map_NbPixY - 1
                            For x = 0 To Map_NbPixX - 1

                                compteur += 1
                                indice_coormap(compteur - 1) = compteur
                            Next
                        Next
                        m = compteur
                End Select

            Case "EDAX__"
                ' The UPx header gives the pattern size and premier_machin, the position the copy
                ' stage seeks to before reading patterns.
                un_marqueur_UPx = read_entete_UPx(selectedfile_fullpath)
                Kiku_W = un_marqueur_UPx.nbpixX_kiku
                Kiku_H = un_marqueur_UPx.nbpixY_kiku

                compteur = 0
                For y = 0 To Map_NbPixY - 1
                    For x = 0 To Map_NbPixX - 1
                        compteur += 1
                        indice_coormap(compteur - 1) = compteur
                    Next
                Next


                ' Depth follows the extension. A type other than the four spellings listed leaves
                ' NbOctPix at 0.
                Select Case FileType
                    Case "UP1", "up1"
                        NbOctPix = 1

                    Case "UP2", "up2"
                        NbOctPix = 2

                End Select

            Case "NTNU__"

                Select Case FileType
                    Case "DAT"
                        'Fichier setting.txt 
                        Dim setting As Declaration_indexation.Acquisition
                        ' Pattern size comes from setting.txt in the same folder as the selected
                        ' file; the patterns are read as 1 byte per pixel.
                        setting = Indexation_Module.Open_Settings_nordif_paramscan(Directory___Get_Folder_from_Fullpath(selectedfile_fullpath) & "\" & "setting.txt")
                        Kiku_W = setting.Acquisition_settings_Resolution_X
                        Kiku_H = setting.Acquisition_settings_Resolution_Y
                        NbOctPix = 1

                        compteur = 0
                        For y = 0 To Map_NbPixY - 1
                            For x = 0 To Map_NbPixX - 1
                                compteur += 1
                                indice_coormap(compteur - 1) = compteur
                            Next
                        Next


                End Select
        End Select

        fin_PGB()
        ' This assignment is what sets m for the EDAX and NTNU branches, which do not set it
        ' themselves; for the others it repeats the same value.
        m = compteur


        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        '' ENREGISTREMENT DU FICHIER .kiku.torvatro ''
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'écriture dans le fichier binaire de stockage 
        lo_EBSD.Constructeur_cliches = ConstructorCode
        ' The scan results are stored on lo_EBSD, which supplies the header values written below.
        ' KIKU_coormap is given the indice_coormap array itself.
        lo_EBSD.Configuration_cliches = SEM_Config
        lo_EBSD.KIKU_largeur = Kiku_W
        lo_EBSD.KIKU_hauteur = Kiku_H
        lo_EBSD.KIKU_pixoct = NbOctPix
        lo_EBSD.KIKU_coormap = indice_coormap
        lo_EBSD.KIKU_Number = m

        If Kiku_File = True Then
            debut_PGB("Writing kiku.torvatro File", 0, 0)

            ' FileMode.Create replaces any existing file at KIKU_fullpath.
            writer = New BinaryWriter(File.Open(KIKU_fullpath, FileMode.Create))

            Dim pointer_klik As Long
            pointer_klik = 0

            Dim str As String
            str = "ATEXFILE"
            ' The header fields are written in a fixed order that readers of the kiku.torvatro file
            ' follow; reordering or inserting a field breaks the layout.
            ' BinaryWriter.Write(String) prefixes each string with its length.
            writer.Write(str)
            ' pointer_klik only adds the fixed increments written beside each field. With these
            ' constants it always ends at 70, whatever the map size, and that value is written as
            ' an 8-byte Long after the index.
            pointer_klik += 8

            str = "CODE_TORVATRO_DEB KIKU"
            writer.Write(str)
            pointer_klik += 18

            writer.Write(lo_EBSD.lecodefichier)
            pointer_klik += (4)
            writer.Write(lo_EBSD.Constructeur_cliches)
            pointer_klik += (6)
            writer.Write(lo_EBSD.Configuration_cliches)
            pointer_klik += (6)

            writer.Write(lo_EBSD.KIKU_largeur)
            pointer_klik += (4)
            writer.Write(lo_EBSD.KIKU_hauteur)
            pointer_klik += (4)
            writer.Write(lo_EBSD.KIKU_pixoct)
            pointer_klik += (4)
            writer.Write(lo_EBSD.KIKU_Number)
            pointer_klik += (4)
            ' The map pixel count is written just before the index, and equals its number of
            ' entries.
            writer.Write(Map_NbPixX * Map_NbPixY)
            pointer_klik += (4)
            ' The Integer index is copied as raw bytes, 4 per entry; e.g. a 100x80 map gives 8000
            ' entries and 32000 bytes.
            Dim bytes(lo_EBSD.KIKU_coormap.Length * 4 - 1) As Byte
            Buffer.BlockCopy(lo_EBSD.KIKU_coormap, 0, bytes, 0, bytes.Length)
            writer.Write(bytes)
            pointer_klik += (8)
            writer.Write(pointer_klik)
        End If

        'début du After code La lecture est faite dans la boucle

        If Kiku_File = True Then
            ' The progress title reflects the first requested output among pattern store, exports
            ' and calibration.
            debut_PGB("Importing patterns", 0, 0)
        ElseIf Kiku_File = False And (Export_Raw = True Or Export_Tiff = True) Then
            debut_PGB("Exporting patterns", 0, 0)
        ElseIf Kiku_File = False And Export_Raw = False And Export_Tiff = False And Cali_File = True Then
            debut_PGB("Generation *.cali.torvatro", 0, 0)
        End If

        If Cali_File = True Then
            ' Calibration arrays are indexed (x, y) and are allocated only when requested; every
            ' write to them below is guarded by Cali_File.
            ReDim calibrations.PCX_pix(Map_NbPixX - 1, Map_NbPixY - 1)
            ReDim calibrations.PCY_pix(Map_NbPixX - 1, Map_NbPixY - 1)
            ReDim calibrations.DD_pix(Map_NbPixX - 1, Map_NbPixY - 1)
        End If

        Dim Name_folder_raw As String = ""
        Dim Name_folder_tiff As String = ""

        If Export_Raw = True Then
            ' Export folders sit next to the TORVATRO file, named after it with _RAW or _TIFF
            ' appended.
            Name_folder_raw = TORVATRO_File_Info.folder & "\" & TORVATRO_File_Info.filename_sans_ext & "_RAW"
        End If

        ' When an export flag is off its folder name stays empty and is never used, since every
        ' export call is guarded by the same flag.
        If Export_Tiff = True Then
            Name_folder_tiff = TORVATRO_File_Info.folder & "\" & TORVATRO_File_Info.filename_sans_ext & "_TIFF"
        End If

        Select Case ConstructorCode
            Case "SELBEVEL__"
                Select Case FileType
                    Case "BMP"
                        Dim fichierBMP As MOD_Image.Fichier_BMP
                        ' Third stage: copy every pattern whose index entry is non-zero, in the
                        ' same row-major order used to rank it, so the n-th pattern written has
                        ' rank n.
                        patternpre = generate_prefix_of_the_pattern_fullpath(selectedfile_fullpath, SELBEVEL_Filename_Format)
                        i = -1
                        compteur_import = -1
                        For y = 0 To Map_NbPixY - 1
                            For x = 0 To Map_NbPixX - 1
                                i += 1
                                ' Only ranked pixels are read, so compteur_import runs from 0 to
                                ' m-1, which is the range given to the progress bar.
                                If indice_coormap(i) > 0 Then
                                    compteur_import += 1
                                    active_PGB(compteur_import, m - 1, 0, 0)

                                    'la lecture est faite ici
                                    Dim PathToBMP = generate_pattern_fullpath(x, y, SELBEVEL_Filename_Format, FileType, patternpre, Map_NbPixX * Map_NbPixY - 1, True)
                                    fichierBMP = Img___Read_BMP(PathToBMP)

                                    ' The BMP intensities are appended to file number 55.
                                    FilePut(55, fichierBMP.intens)

                                End If
                            Next
                        Next

                    Case "RAW"  'certainement qques lignes à modifier
                        patternpre = generate_prefix_of_the_pattern_fullpath(selectedfile_fullpath, SELBEVEL_Filename_Format)
                        i = -1
                        compteur_import = -1
                        For y = 0 To Map_NbPixY - 1
                            For x = 0 To Map_NbPixX - 1
                                i += 1
                                If indice_coormap(i) <> 0 Then
                                    compteur_import += 1
                                    active_PGB(compteur_import, m - 1, 0, 0)
                                    Dim PathToBMP = generate_pattern_fullpath(x, y, SELBEVEL_Filename_Format, FileType, patternpre, Map_NbPixX * Map_NbPixY - 1, True)
                                    ' Fills unfichier.les_bytes with the pixel data and
                                    ' unfichier.calib with three values, taken in order as PCX,
                                    ' PCY and DD.
                                    Img___RAW_Read(PathToBMP, unfichier)
                                    If Kiku_File = True Then
                                        FilePut(55, unfichier.les_bytes)
                                    End If

                                    If Cali_File = True Then
                                        calibrations.PCX_pix(x, y) = unfichier.calib(0)
                                        calibrations.PCY_pix(x, y) = unfichier.calib(1)
                                        calibrations.DD_pix(x, y) = unfichier.calib(2)
                                    End If
                                End If
                            Next
                        Next

                        If Cali_File = True Then
                            ' The calibration file is written once, after the whole map, with the
                            ' pattern count m.
                            Calibration___Write_File(calibrations, m)
                        End If


                    Case "TIF", "TIFF"
                        Dim tiff_pattern As New MOD_Image.Fichier_TIFF
                        i = -1
                        compteur_import = -1
                        For y = 0 To Map_NbPixY - 1
                            For x = 0 To Map_NbPixX - 1
                                i += 1
                                If indice_coormap(i) > 0 Then
                                    compteur_import += 1
                                    active_PGB(compteur_import, m - 1, 0, 0)
                                    'lecture dans le fichier tiff
                                    Dim PathToTIFF = generate_pattern_fullpath(x, y, SELBEVEL_Filename_Format, FileType, patternpre, Map_NbPixX * Map_NbPixY - 1, False)
                                    ' Each pattern file is reread in full, and only its
                                    ' intensities are appended.
                                    tiff_pattern = Img___Read_TIFF_not_oxford(PathToTIFF)
                                    If Kiku_File = True Then
                                        FilePut(55, tiff_pattern.Intensite_lu)
                                    End If
                                End If
                            Next
                        Next

                        If Cali_File = True Then
                            Calibration___Write_File(calibrations, m)
                        End If


                End Select
            Case "BRUKER"
                Select Case FileType
                    Case "BCF"

                        ' One buffer, sized to the pixel bytes found while probing, is reused for
                        ' every pattern.
                        ReDim dataBytesBCF(patternfor_BCF - 1)
                        EBSDCloseFile()

                        ' Reopens the file closed at the end of probing; the pattern positions are
                        ' asked again below.
                        EBSDLoadFile(str2char(selectedfile_fullpath))
                        compteur_import = -1
                        i = -1
                        For y = 0 To Map_NbPixY - 1
                            For x = 0 To Map_NbPixX - 1
                                i += 1
                                If indice_coormap(i) > 0 Then
                                    compteur_import += 1
                                    active_PGB(compteur_import, m - 1, 0, 0)
                                    ' An unmanaged buffer of longueur bytes receives the pattern.
                                    ' It is copied into a managed array and freed in the same
                                    ' iteration, so no unmanaged memory outlives one pixel.
                                    Dim pp As IntPtr = Marshal.AllocHGlobal(longueur)
                                    Dim pattern_brut(longueur - 1) As Byte ' ici, AS Byte car sinon copy déconne 
                                    EBSDGetPatternFromPosition(x, y, pp, longueur, PCX_BCF, PCY_BCF, DD_BCF)
                                    Marshal.Copy(pp, pattern_brut, 0, longueur)   'la copie est faite ici
                                    Marshal.FreeHGlobal(pp)
                                    ' Drops the first nboffset bytes and keeps patternfor_BCF
                                    ' pixel bytes, the same split used in the 8/16-bit check.
                                    Buffer.BlockCopy(pattern_brut, nboffset, dataBytesBCF, 0, patternfor_BCF)

                                    ' Bruker gives the pattern centre and detector distance for
                                    ' each pattern alongside its pixels, so they are stored
                                    ' straight into the (x, y) cell.
                                    If Cali_File = True Then
                                        calibrations.PCX_pix(x, y) = PCX_BCF
                                        calibrations.PCY_pix(x, y) = PCY_BCF
                                        calibrations.DD_pix(x, y) = DD_BCF
                                    End If

                                    If Kiku_File = True Then

                                        FilePut(55, dataBytesBCF)
                                    End If
                                    If Export_Raw = True Then
                                        ' Names encode the depth, size and map position; e.g.
                                        ' name_16bits_160x160_3_7.raw for a 16-bit 160x160 pattern
                                        ' at x=3, y=7.
                                        Img___RAW_Write___EXPLICIT(Name_folder_raw & "\" & TORVATRO_File_Info.filename_sans_ext & "_" & (NbOctPix * 8).ToString & "bits_" & Kiku_W.ToString & "x" & Kiku_H.ToString & "_" & x.ToString & "_" & y.ToString & ".raw", dataBytesBCF, PCX_BCF, PCY_BCF, DD_BCF)
                                    End If
                                    If Export_Tiff = True Then
                                        Img___Save_Bytes1D_to_TIFF(Name_folder_tiff & "\" & TORVATRO_File_Info.filename_sans_ext & "_" & (NbOctPix * 8).ToString & "bits_" & Kiku_W.ToString & "x" & Kiku_H.ToString & "_" & x.ToString & "_" & y.ToString & ".tiff", dataBytesBCF, NbOctPix, Kiku_W, Kiku_H)
                                    End If
                                End If
                            Next
                        Next

                        EBSDCloseFile()


                        If Cali_File = True Then
                            Calibration___Write_File(calibrations, m)
                        End If
                End Select

            Case "OXFORD"
                Select Case FileType
                    Case "H5", "h5"
                        ' FreeFile supplies an unused file number, opened read-only and shared.
                        Dim F As Integer = FreeFile()
                        FileOpen(F, selectedfile_fullpath, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
                        Dim pointer As Long = EnTetebrut.shift_kiku
                        Dim unbyte_bidon As Byte
                        ' This one-byte read only positions the file. Binary FileGet positions are
                        ' 1-based, so later reads without a position start at shift_kiku + 1. Each
                        ' FileGet(F, les_bytes) then takes the next W*H*NbOctPix bytes, so
                        ' patterns must lie back to back in map order.
                        FileGet(F, unbyte_bidon, pointer)
                        Dim les_bytes(Kiku_W * Kiku_H * NbOctPix - 1) As Byte
                        i = -1
                        compteur_import = -1
                        For yy = 0 To Map_NbPixY - 1
                            For xx = 0 To Map_NbPixX - 1
                                i += 1
                                ' For H5 every entry is non-zero, so every pixel is read in turn
                                ' and the file position stays in step with the map.
                                If indice_coormap(i) <> 0 Then
                                    compteur_import += 1

                                    active_PGB(compteur_import, m - 1, 0, 0)
                                    FileGet(F, les_bytes)
                                    If Kiku_File = True Then
                                        FilePut(55, les_bytes)
                                    End If

                                    If Export_Raw = True Then
                                        Img___RAW_Write___EXPLICIT(Name_folder_raw & "\" & TORVATRO_File_Info.filename_sans_ext & "_" & (NbOctPix * 8).ToString & "bits_" & Kiku_W.ToString & "x" & Kiku_H.ToString & "_" & xx.ToString & "_" & yy.ToString & ".raw", les_bytes, 0, 0, 0)
                                    End If

                                    If Export_Tiff = True Then
                                        Img___Save_Bytes1D_to_TIFF(Name_folder_tiff & "\" & TORVATRO_File_Info.filename_sans_ext & "_" & (NbOctPix * 8).ToString & "bits_" & Kiku_W.ToString & "x" & Kiku_H.ToString & "_" & xx.ToString & "_" & yy.ToString & ".tiff", les_bytes, NbOctPix, Kiku_W, Kiku_H)
                                    End If
                                End If
                            Next
                        Next
                        FileClose(F)

                    Case "TIF", "TIFF"
                        Dim tiff_pattern As New MOD_Image.Fichier_TIFF
                        Dim calib As New calibration_oxford
                        i = -1
                        compteur_import = -1
                        For y = 0 To Map_NbPixY - 1
                            For x = 0 To Map_NbPixX - 1
                                i += 1
                                If indice_coormap(i) > 0 Then
                                    compteur_import += 1
                                    active_PGB(compteur_import, m - 1, 0, 0)
                                    'lecture dans le fichier tiff
                                    Dim PathToTIFF = generate_pattern_fullpath(x, y, Oxford_Filename_Format, FileType, patternpre, Map_NbPixX * Map_NbPixY - 1, True)
                                    ' Each TIFF carries its own calibration text, so the pattern
                                    ' centre is extracted per pixel rather than once.
                                    tiff_pattern = Img___Read_TIFF(PathToTIFF)

                                    'extraire la calibration 
                                    calib = Calibration_Oxford___Extract_from_Tiff(tiff_pattern.gros_text)

                                    'convertir la calibration en pixels V-SEM
                                    If Cali_File = True Then
                                        ' Because PixelSize = field of view / Kiku_W, the factor
                                        ' field of view / PixelSize equals Kiku_W. So PCX =
                                        ' PC_X_pu*Kiku_W, PCY = Kiku_H - PC_Y_pu*Kiku_W with y
                                        ' measured from the other edge, and DD = PC_DD_pu*Kiku_W.
                                        ' E.g. 640x480 with 0.5, 0.3 and 0.6 gives 320, 288 and
                                        ' 384.
                                        calibrations.PCX_pix(x, y) = calib.PC_X_pu * Oxford_LensFieldOfView / PixelSize
                                        calibrations.PCY_pix(x, y) = Kiku_H - calib.PC_Y_pu * Oxford_LensFieldOfView / PixelSize
                                        calibrations.DD_pix(x, y) = calib.PC_DD_pu * Oxford_LensFieldOfView / PixelSize
                                    End If
                                    If Kiku_File = True Then
                                        FilePut(55, tiff_pattern.Intensite_lu)
                                    End If
                                End If
                            Next
                        Next

                        If Cali_File = True Then
                            Calibration___Write_File(calibrations, m)
                        End If

                    Case "H5oina", "H5OINA", "h5oina"
                        ' Registers PureHDF's LZF filter so datasets compressed with LZF can be
                        ' decoded when read.
                        PureHDF.Filters.H5Filter.Register(New PureHDF.Filters.LzfFilter())
                        Dim fichier_h5 = H5File.OpenRead(selectedfile_fullpath)
                        active_PGB(compteur_import, m - 1, 0, 0)
                        i = -1
                        compteur_import = -1
                        For y = 0 To Map_NbPixY - 1
                            For x = 0 To Map_NbPixX - 1
                                i += 1
                                ' The hyperslab picks one pattern, element i, out of a 3-D dataset
                                ' laid out as pattern, row, column, with block size 1 x Kiku_H x
                                ' Kiku_W.
                                Dim starts() As ULong = {CULng(i), 0UL, 0UL}
                                Dim blocks() As ULong = {1UL, CULng(Kiku_H), CULng(Kiku_W)}
                                Dim selection As New PureHDF.Selections.HyperslabSelection(3, starts, blocks)
                                If indice_coormap(i) > 0 Then
                                    compteur_import += 1
                                    active_PGB(compteur_import, m - 1, 0, 0)
                                    If Kiku_File = True Then
                                        ' The depth found by the H5OINA check selects the dataset:
                                        ' 8-bit reads Processed Patterns as bytes, otherwise
                                        ' Unprocessed Patterns are read as Short and copied as 2
                                        ' bytes each. Both go through writer, the stream that
                                        ' holds the header.
                                        If lo_EBSD.KIKU_pixoct = 1 Then
                                            Dim pattern8 As Byte() = fichier_h5.Dataset("/1/EBSD/Data/Processed Patterns").Read(Of Byte())(selection)
                                            Dim bytes8(pattern8.Length - 1) As Byte
                                            Buffer.BlockCopy(pattern8, 0, bytes8, 0, bytes8.Length)
                                            writer.Write(bytes8)
                                        Else
                                            Dim pattern16 As Short() = fichier_h5.Dataset("/1/EBSD/Data/Unprocessed Patterns").Read(Of Short())(selection)
                                            Dim bytes16(pattern16.Length * 2 - 1) As Byte
                                            Buffer.BlockCopy(pattern16, 0, bytes16, 0, bytes16.Length)
                                            writer.Write(bytes16)
                                        End If
                                    End If
                                End If
                            Next
                        Next

                        If Cali_File = True Then
                            ' The calibration datasets are read whole and indexed by i in the same
                            ' row-major order as the patterns.
                            Dim PCX As Single() = fichier_h5.Dataset("/1/EBSD/Data/Pattern Center X").Read(Of Single())()
                            Dim PCY As Single() = fichier_h5.Dataset("/1/EBSD/Data/Pattern Center Y").Read(Of Single())()
                            Dim DD As Single() = fichier_h5.Dataset("/1/EBSD/Data/Detector Distance").Read(Of Single())()
                            i = -1
                            For y = 0 To Map_NbPixY - 1
                                For x = 0 To Map_NbPixX - 1
                                    i += 1
                                    calibrations.PCX_pix(x, y) = PCX(i)
                                    calibrations.PCY_pix(x, y) = PCY(i)
                                    calibrations.DD_pix(x, y) = DD(i)
                                Next
                            Next
                            Calibration___Write_File(calibrations, m)
                        End If
                        ' Releases the HDF5 file once patterns and calibration have been read.
                        fichier_h5.Dispose()
                        fichier_h5 = Nothing

                    Case "EBSP"
                        'valable pour un format "static background"
                        Dim F As Integer = FreeFile()
                        FileOpen(F, selectedfile_fullpath, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
                        Dim pointer As Long
                        ' The static background starts at the fixed position 1082 and is always
                        ' Kiku_W*Kiku_H*2 bytes long.
                        pointer = 1082

                        Dim buffer(Kiku_W * Kiku_H * 2 - 1) As Byte
                        ' The background is always read at 2 bytes per pixel, whatever NbOctPix
                        ' is, and saved as a 16-bit TIFF next to the TORVATRO file.
                        FileGet(F, buffer, pointer)
                        Img___Save_Bytes1D_to_TIFF(DirName_TORVATRO & "\" & FileSansExt.Substring(0, FileSansExt.Length) & "_static_background.tiff", buffer, 2, Kiku_W, Kiku_H)

                        'c'est parti pour valider l'en-tête : cela revient à mettre une valeur dans le fichier

                        Dim buffer_kiku(Kiku_W * Kiku_H * NbOctPix - 1) As Byte
                        i = -1
                        compteur_import = -1
                        ' The first pattern follows the background plus 17 bytes, and each later
                        ' one the previous pattern plus 34 bytes. E.g. W=H=100 at 1 byte per pixel
                        ' gives 1082+20000+17 = 21099, then 21099+10000+34 = 31133.
                        pointer = pointer + (Kiku_W * Kiku_H * 2 + 17)
                        For y = 0 To Map_NbPixY - 1
                            For x = 0 To Map_NbPixX - 1
                                i += 1
                                If indice_coormap(i) <> 0 Then
                                    compteur_import += 1
                                    active_PGB(compteur_import, m - 1, 0, 0)
                                    ' Every read passes an explicit position, so the order of
                                    ' reads does not move the file pointer that matters.
                                    FileGet(F, buffer_kiku, pointer)
                                    pointer = pointer + (Kiku_W * Kiku_H * NbOctPix + 34)   'taille pattern + BCRLF
                                    If Kiku_File = True Then
                                        FilePut(55, buffer_kiku)
                                    End If

                                    If Export_Raw = True Then
                                        Img___RAW_Write___EXPLICIT(Name_folder_raw & "\" & TORVATRO_File_Info.filename_sans_ext & "_" & (NbOctPix * 8).ToString & "bits_" & Kiku_W.ToString & "x" & Kiku_H.ToString & "_" & x.ToString & "_" & y.ToString & ".raw", buffer_kiku, 0, 0, 0)
                                    End If

                                    If Export_Tiff = True Then
                                        Img___Save_Bytes1D_to_TIFF(Name_folder_tiff & "\" & TORVATRO_File_Info.filename_sans_ext & "_" & (NbOctPix * 8).ToString & "bits_" & Kiku_W.ToString & "x" & Kiku_H.ToString & "_" & x.ToString & "_" & y.ToString & ".tiff", buffer_kiku, NbOctPix, Kiku_W, Kiku_H)
                                    End If
                                End If
                            Next
                        Next
                        FileClose(F)

                    Case "UEBSP"
                        'valable pour un format "static background"
                        Dim F As Integer = FreeFile()
                        FileOpen(F, selectedfile_fullpath, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
                        Dim pointer As Long
                        pointer = 1082

                        ' Same layout as EBSP, except that the gap after the background is 16
                        ' bytes, so the first pattern sits one byte earlier; 21098 in the example
                        ' above.
                        Dim buffer(Kiku_W * Kiku_H * 2 - 1) As Byte
                        FileGet(F, buffer, pointer)
                        Img___Save_Bytes1D_to_TIFF(DirName_TORVATRO & "\" & FileSansExt.Substring(0, FileSansExt.Length) & "_static_background.tiff", buffer, 2, Kiku_W, Kiku_H)

                        Dim buffer_kiku(Kiku_W * Kiku_H * NbOctPix - 1) As Byte
                        i = -1
                        compteur_import = -1
                        pointer = pointer + (Kiku_W * Kiku_H * 2 + 16)
                        For y = 0 To Map_NbPixY - 1
                            For x = 0 To Map_NbPixX - 1
                                i += 1
                                If indice_coormap(i) <> 0 Then
                                    compteur_import += 1
                                    active_PGB(compteur_import, m - 1, 0, 0)
                                    FileGet(F, buffer_kiku, pointer)
                                    pointer = pointer + (Kiku_W * Kiku_H * NbOctPix + 34)   'taille pattern + BCRLF
                                    If Kiku_File = True Then
                                        FilePut(55, buffer_kiku)
                                    End If

                                    If Export_Raw = True Then
                                        Img___RAW_Write___EXPLICIT(Name_folder_raw & "\" & TORVATRO_File_Info.filename_sans_ext & "_" & (NbOctPix * 8).ToString & "bits_" & Kiku_W.ToString & "x" & Kiku_H.ToString & "_" & x.ToString & "_" & y.ToString & ".raw", buffer_kiku, 0, 0, 0)
                                    End If

                                    If Export_Tiff = True Then
                                        Img___Save_Bytes1D_to_TIFF(Name_folder_tiff & "\" & TORVATRO_File_Info.filename_sans_ext & "_" & (NbOctPix * 8).ToString & "bits_" & Kiku_W.ToString & "x" & Kiku_H.ToString & "_" & x.ToString & "_" & y.ToString & ".tiff", buffer_kiku, NbOctPix, Kiku_W, Kiku_H)
                                    End If
                                End If
                            Next
                        Next
                        FileClose(F)
                End Select

            Case "EDAX__"
                'lecture dans l'entête officielle des clichés
                Dim F As Integer = FreeFile()
                Dim les_bytes(Kiku_W * Kiku_H * NbOctPix - 1) As Byte
                Dim bidon_byte As Byte
                FileOpen(F, selectedfile_fullpath, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
                ' The dummy read sits one byte before the pattern data's read start, which depends
                ' on depth. For UP1 it is read at premier_machin-1, so patterns start at
                ' premier_machin; for UP2 it is read at premier_machin, so they start at
                ' premier_machin+1.
                FileGet(F, bidon_byte, un_marqueur_UPx.premier_machin - (2 - NbOctPix))
                'lecture du fichier
                i = -1
                compteur_import = -1
                For y = 0 To Map_NbPixY - 1
                    For x = 0 To Map_NbPixX - 1
                        i += 1
                        If indice_coormap(i) <> 0 Then
                            compteur_import += 1
                            active_PGB(compteur_import, m - 1, 0, 0)
                            ' Patterns are read back to back with no position, which relies on
                            ' every index entry being non-zero, as the EDAX index is.
                            FileGet(F, les_bytes)

                            If Kiku_File = True Then
                                FilePut(55, les_bytes)
                            End If

                            If Export_Raw = True Then
                                Img___RAW_Write___EXPLICIT(Name_folder_raw & "\" & TORVATRO_File_Info.filename_sans_ext & "_" & (NbOctPix * 8).ToString & "bits_" & Kiku_W.ToString & "x" & Kiku_H.ToString & "_" & x.ToString & "_" & y.ToString & ".raw", les_bytes, 0, 0, 0)
                            End If

                            If Export_Tiff = True Then
                                Img___Save_Bytes1D_to_TIFF(Name_folder_tiff & "\" & TORVATRO_File_Info.filename_sans_ext & "_" & (NbOctPix * 8).ToString & "bits_" & Kiku_W.ToString & "x" & Kiku_H.ToString & "_" & x.ToString & "_" & y.ToString & ".tiff", les_bytes, NbOctPix, Kiku_W, Kiku_H)
                            End If
                        End If
                    Next
                Next
                FileClose(F)

            Case "NTNU__"
                Select Case FileType
                    Case "DAT"
                        ' The whole map is read in one buffer from the start of the file; e.g.
                        ' 100x100 pixels of 60x60 8-bit patterns needs 36,000,000 bytes at once.
                        Dim lesbytes(Map_NbPixX * Map_NbPixY * Kiku_W * Kiku_H * NbOctPix - 1) As Byte
                        Dim F As Integer = FreeFile()
                        FileOpen(F, selectedfile_fullpath, OpenMode.Binary) 'ouvre un seul gros fichier 
                        FileGet(F, lesbytes)
                        ' The bytes are appended in file order, which must already be the
                        ' row-major map order for the index to match.
                        If Kiku_File = True Then
                            FilePut(55, lesbytes)
                        End If
                        FileClose(F)
                End Select

        End Select

        fin_PGB()

        ' Trailer strings follow the pattern data; Close flushes them and releases the file.
        If Kiku_File = True Then

            Dim str As String
            str = "CODE_TORVATRO_FIN KIKU"
            writer.Write(str)

            str = "ENDOFFILE_ATEXFILE"
            writer.Write(str)

            writer.Close()

        End If

        ' True is set only when every stage has run; the earlier exits through Sortieprovisoire
        ' keep the default False.
        Lecture_Patterns_2 = True

Sortieprovisoire:

    End Function

End Class
