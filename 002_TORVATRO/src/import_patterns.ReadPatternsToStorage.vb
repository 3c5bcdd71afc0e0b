' Imports a map of patterns from one vendor file or folder into a binary *.kiku.torvatro file, and
' can also write a *.cali.torvatro calibration file and per-pattern RAW or TIFF exports.
' Lecture_Patterns works in three passes, each chosen by the shared ConstructorCode and FileType.
' The first estimates the source size and checks it against free disk space. The second finds the
' pattern width, height and bytes per pixel and builds the position table indexation. The third
' reads each present pattern in row-major map order and appends it to the file opened under number
' 55, right after a header that holds the same table. Map_NbPixX, Map_NbPixY, Kiku_File,
' Cali_File, Export_Raw, Export_Tiff and lo_EBSD are shared state read throughout, and the
' function also sets lo_EBSD and the Oxford calibration globals as it goes.
Imports System.Timers
Imports System.Windows.Threading
Imports System.Runtime.InteropServices
Imports System.Windows
Imports System.Drawing
Imports System.Windows.Forms
Imports Accord
Imports Accord.Math
Imports Accord.Statistics
Imports Accord.Math.Geometry
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports OxyPlot
Imports OxyPlot.Series
Imports OxyPlot.WindowsForms
Imports NationalInstruments.DAQmx
Imports NationalInstruments.UI
Imports NationalInstruments.UI.WindowsForms
Imports Tiff
Imports Accord.Imaging
Imports Accord.Math.Optimization
Imports LiveCharts
Imports LiveCharts.Wpf
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Core
Imports System.Threading.Thread
Imports HDF5DotNet
Imports System.Runtime.InteropServices.ComTypes
Imports Accord.Math.Wavelets
Imports Accord.Video.FFMPEG
Imports System.Media
Imports LumeneraSDK = Lumenera.Api
Imports System.Management
Imports PureHDF

Partial Public Class import_patterns 'nommage impose pour le bon fonctionement des parties
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after the last pass finishes; the early exits (too little disk space, no
    ''' output left to write, an unknown BCF bit depth, a negative H5OINA check) return False after
    ''' showing a message. Map positions are walked with i over Map_NbPixY outside and j over
    ''' Map_NbPixX inside, so position (j, i) sits at index i * Map_NbPixX + j in indexation and in
    ''' the datasets read by index. Example: on a 4-wide map, (j=1, i=2) is index 9.
    ''' </summary>
    Private Function Lecture_Patterns(selectedfile_fullpath As String) As Boolean

        ' Set first so that every early Return below hands back False without setting it again.
        Lecture_Patterns = False

        'determining the size of a BCF file
        Dim size_of_file_decimal As Decimal
        ' One entry per map position in row-major order: 0 where no pattern was found, otherwise
        ' the 1-based rank of that pattern among the found ones. Example: a 3x2 map missing only
        ' (j=1, i=0) gives {1, 0, 2, 3, 4, 5}. The third pass reads only nonzero entries, and the
        ' array is written unchanged into the kiku header.
        Dim indexation(Map_NbPixX * Map_NbPixY - 1) As Integer
        Dim mapdata As New MapInfo
        ' Bytes in front of the image in each buffer EBSDGetPatternFromPosition returns; both BCF
        ' passes take them off, first to infer the pixel depth and then when copying the image
        ' out.
        Dim OffsetHdrEntry As Integer = 17
        Dim entete_up As entete_UPx
        Dim kiku As RAW_Kiku
        Dim FichierHdf5 As H5_entete
        ' Pattern width, height and bytes per pixel; they size every read buffer of the third
        ' pass, appear in export file names and go into the header.
        Dim kiku_w, kiku_h, kiku_pixoct As Integer
        Dim nptsX As Integer
        ' Count of patterns found in the second pass; it becomes nptsX and lo_EBSD.KIKU_Number.
        Dim number_of_success_import As Integer
        ' Running row-major map index, started at -1 so that the first increment inside the loops
        ' gives 0.
        Dim total_check As Integer
        Dim prefix_filename As String
        ' lData is the length of one BCF pattern buffer as reported by the library;
        ' givesize_of_BCF is that length less OffsetHdrEntry, the image bytes alone.
        Dim lData, givesize_of_BCF As Integer
        Dim x_cor, y_cor, dd As Single
        Dim x_cor_ref, y_cor_ref, dd_ref As Single

        'test if there is enough place for writing the patterns in the *.kiku.torvatro file
        '------------------------------------------------------------------------------
        Dim available_space As Decimal = free_space_on_harddisk()
        ' Sizes are divided by 1073741824 (2^30) to give gigabytes, the unit the message below
        ' shows for both figures. Folder-based inputs measure the whole folder holding the
        ' selected file through Scripting.FileSystemObject, while single-file inputs use
        ' FileInfo.Length. Combinations with no branch here leave size_of_file_decimal at 0, so
        ' the space test cannot stop them.
        Select Case ConstructorCode

            ' SELBEVEL --------------------------------------------------------
            Case "SELBEVEL__"

                Select Case FileType

                    Case "BMP", "TIFF", "TIF", "RAW", "TXT"
                        Dim oFSO1 As Object
                        ' Late-bound COM object; GetFolder(...).Size adds up all files in the
                        ' folder, not only the pattern files of this map.
                        oFSO1 = CreateObject("Scripting.FileSystemObject")
                        Dim RepertoireSource1 As String = Directory___Get_Folder_from_Fullpath(selectedfile_fullpath)
                        Dim myfolder1 As Object = oFSO1.GetFolder(RepertoireSource1)
                        size_of_file_decimal = CType(myfolder1.Size / 1073741824, Decimal)

                    ' DAT and "*" set no size, so the disk test compares 0 with the free space.
                    Case "DAT"

                    Case "*"

                End Select

            ' BRUKER ------------------------------------------------------
            Case "BRUKER"

                Select Case FileType
                    Case "BCF"
                        ' A BCF map is one file, so its own length is the estimate.
                        Dim taille_ As New FileInfo(selectedfile_fullpath)
                        size_of_file_decimal = CDec(taille_.Length / 1073741824)
                End Select

            ' OXFORD ------------------------------------------------------
            Case "OXFORD"

                Select Case FileType
                    Case "TIF", "TIFF"
                        Dim oFSO1 As Object
                        oFSO1 = CreateObject("Scripting.FileSystemObject")
                        Dim RepertoireSource1 As String = Directory___Get_Folder_from_Fullpath(selectedfile_fullpath)
                        Dim myfolder1 As Object = oFSO1.GetFolder(RepertoireSource1)
                        size_of_file_decimal = CType(myfolder1.Size / 1073741824, Decimal)

                    ' H5 is measured like the TIFF series: the whole folder, not just the selected
                    ' file.
                    Case "h5", "H5"
                        Dim oFSO1 As Object
                        oFSO1 = CreateObject("Scripting.FileSystemObject")
                        Dim RepertoireSource1 As String = Directory___Get_Folder_from_Fullpath(selectedfile_fullpath)
                        Dim myfolder1 As Object = oFSO1.GetFolder(RepertoireSource1)
                        size_of_file_decimal = CType(myfolder1.Size / 1073741824, Decimal)

                    Case Else
                End Select

            ' EDAX --------------------------------------------------------
            Case "EDAX__"
                Select Case FileType
                    ' UP1 and UP2 each hold the whole map in one file, measured by their own
                    ' length.
                    Case "up1", "UP1"
                        Dim taille_ As New FileInfo(selectedfile_fullpath)
                        size_of_file_decimal = CDec(taille_.Length / 1073741824)

                    Case "up2", "UP2"
                        Dim taille_ As New FileInfo(selectedfile_fullpath)
                        size_of_file_decimal = CDec(taille_.Length / 1073741824)

                    Case Else
                End Select

            ' A ConstructorCode of "BCF" sets no size and so is never stopped by the space test.
            Case "BCF"

            ' NTNU ---------------------------------------------------------
            Case "NTNU__"
                Select Case FileType
                    Case "DAT"
                        ' The DAT file holds every pattern of the map, so its length is the
                        ' estimate.
                        Dim taille_ As New FileInfo(selectedfile_fullpath)
                        size_of_file_decimal = CDec(taille_.Length / 1073741824)
                End Select
        End Select

        ' informing the user of the space needed
        If (size_of_file_decimal > available_space) Then
            ' Example: a 5.25 GB folder with 3.1 GB free shows "Required: 5.250 Go." and
            ' "Available: 3.100 Go." and stops before any output file is opened.
            MsgBox___Fail_OK("There is not enough place on your hard disk to save the *.kiku.torvatro file." + vbCrLf + "Required: " + size_of_file_decimal.ToString("F3") + " Go." + vbCrLf + "Available: " + available_space.ToString("F3") + " Go.")
            Lecture_Patterns = False
            Return Lecture_Patterns
        End If


        '---------------------------------------------
        ' extraction of the patterns
        '---------------------------------------------

        ' initialization
        Dim report_unprocessing As Integer = -1

        'init the PGB
        '------------
        debut_PGB("Initializing", 0, 0)


        ' Second pass. Folder-based sources (SELBEVEL series, OXFORD TIF) probe the expected file
        ' of each position and leave 0 for missing ones; BCF asks the library about each position;
        ' the other single-file sources mark every position present, numbering them 1 to
        ' Map_NbPixX * Map_NbPixY.
        Select Case (ConstructorCode)

            Case "SELBEVEL__"
                ' determining the size of the patterns
                Select Case FileType
                    Case "BMP"
                        ' The selected BMP is read only for its size; BMP patterns are stored at
                        ' one byte per pixel.
                        Dim pattern_bmp As Fichier_BMP
                        pattern_bmp = Img___Read_BMP(selectedfile_fullpath)
                        kiku_w = pattern_bmp.X_pixel
                        kiku_h = pattern_bmp.Y_pixel
                        kiku_pixoct = 1
                    Case "RAW"
                        ' RAW width, height and depth come from the SELBEVEL settings, not from
                        ' the file itself.
                        kiku_w = SELBEVEL_Kiku_W
                        kiku_h = SELBEVEL_Kiku_H
                        kiku_pixoct = SELBEVEL_Kiku_PixOct
                        kiku.W = kiku_h
                        kiku.H = kiku_w
                        kiku.pixoct = kiku_pixoct
                        ' Reads the selected RAW file once with kiku's size and depth filled in
                        ' above; it sets kiku.calib_present, which decides whether a calibration
                        ' file can still be made.
                        Img___RAW_Read___Try_Calib(selectedfile_fullpath, kiku)
                        ' A requested calibration file is dropped when the RAW files carry no
                        ' calibration, and the options panel is refreshed so it shows the change;
                        ' the import then goes on with the other outputs.
                        If (Cali_File And Not kiku.calib_present) Then
                            MsgBox___Warning_OK("No calibration found in the *.raw files. The calibration file (*.cali.torvatro) won't be created.")
                            Cali_File = False
                            GUI_Update___Options()
                        End If
                        ' Stops with False when neither the kiku nor the calibration file remains
                        ' selected; RAW export alone does not keep this branch going.
                        If (Not Cali_File And Not Kiku_File) Then
                            MsgBox___Fail_OK("There is no file to create. Please, select at least *the *.kiku.torvatro file.")
                            Return Lecture_Patterns
                        End If
                    Case "TIFF", "TIF"
                        Dim pattern_tif As Fichier_TIFF
                        ' The selected TIFF gives the size and depth assumed for every file of the
                        ' series.
                        pattern_tif = Img___Read_TIFF_not_oxford(selectedfile_fullpath)
                        kiku_w = pattern_tif.NbpixX_CCD
                        kiku_h = pattern_tif.NbpixY_CCD
                        kiku_pixoct = pattern_tif.Nb_Oct_Pixel
                End Select

                ' The prefix is built once here, and the SELBEVEL second pass reuses it.
                prefix_filename = generate_prefix_of_the_pattern_fullpath(selectedfile_fullpath, SELBEVEL_Filename_Format)
                ' Probe the file of every map position; a missing file leaves 0 in indexation and
                ' is skipped without error in the third pass.
                total_check = -1
                number_of_success_import = 0
                For i As Integer = 0 To Map_NbPixY - 1
                    For j As Integer = 0 To Map_NbPixX - 1
                        total_check = total_check + 1
                        ' Progress here is shown against lo_EBSD.nbpix - 1 positions.
                        active_PGB(total_check, lo_EBSD.nbpix - 1, 0, 0)

                        If (Directory___Check_if_File_Exist(generate_pattern_fullpath(j, i, SELBEVEL_Filename_Format, FileType, prefix_filename, Map_NbPixX * Map_NbPixY - 1, False))) Then
                            number_of_success_import = number_of_success_import + 1
                            indexation(total_check) = number_of_success_import
                        End If

                    Next j
                Next i
                ' nptsX is set again from number_of_success_import after the second pass, so this
                ' assignment does not decide the final value.
                nptsX = number_of_success_import

            Case "BRUKER"

                Select Case FileType

                    Case "Hdf5", "HDF5"
                        ' The HDF5 header gives the size and depth; no position is probed, all are
                        ' taken as present.
                        FichierHdf5 = Img___Read_HDF5(selectedfile_fullpath)

                        ' initiliazing the kiku info
                        kiku_w = FichierHdf5.NX_kiku
                        kiku_h = FichierHdf5.NY_kiku
                        kiku_pixoct = FichierHdf5.pix_oct

                        number_of_success_import = 0
                        'adding the list kiku if necessary
                        For i As Integer = 0 To Map_NbPixY - 1
                            For j As Integer = 0 To Map_NbPixX - 1
                                number_of_success_import = number_of_success_import + 1
                                ' number_of_success_import - 1 equals the row-major index here
                                ' because no position is skipped, so the table becomes 1, 2, 3 ...
                                ' N.
                                indexation(number_of_success_import - 1) = number_of_success_import
                            Next j
                        Next i
                        nptsX = number_of_success_import

                    Case "BCF"
                        'get the number of patterns
                        Call EBSDCloseFile()
                        ' Any file the library still holds is closed before loading; a return of 0
                        ' is taken as success, and on any other value width, height and depth stay
                        ' 0 and no position is counted.
                        If (EBSDLoadFile(str2char(selectedfile_fullpath)) = 0) Then
                            ' Fills mapdata, whose EBSPWidth and EBSPHeight give the pattern size.
                            EBSDGetMapInfoData(mapdata, 116)
                            kiku_w = mapdata.EBSPWidth
                            kiku_h = mapdata.EBSPHeight
                            Dim lData_read As Integer = 0
                            total_check = -1
                            number_of_success_import = 0
                            For i As Integer = 0 To Map_NbPixY - 1
                                active_PGB(total_check, Map_NbPixX * Map_NbPixY - 1, 0, 0)
                                For j As Integer = 0 To Map_NbPixX - 1
                                    total_check = total_check + 1

                                    ' With IntPtr.Zero as buffer the call only reports the length:
                                    ' on a 0 return lData_read gets the buffer size and the
                                    ' position counts as present. lData keeps the last length
                                    ' seen, and the third pass uses that one length for every
                                    ' pattern.
                                    If (EBSDGetPatternFromPosition(j, i, IntPtr.Zero, lData_read, x_cor, y_cor, dd) = 0) Then
                                        lData = lData_read
                                        number_of_success_import = number_of_success_import + 1
                                        indexation(total_check) = number_of_success_import
                                    End If
                                Next j
                            Next i
                            nptsX = number_of_success_import
                            ' The depth is inferred from the image byte count. Example: for
                            ' 160x120 patterns w * h = 19200, so lData 19217 leaves 19200 bytes
                            ' and 1 byte per pixel, lData 38417 leaves 38400 and 2 bytes per
                            ' pixel, and any other length stops the import.
                            givesize_of_BCF = lData - OffsetHdrEntry
                            If givesize_of_BCF = kiku_w * kiku_h Then
                                kiku_pixoct = 1
                            ElseIf givesize_of_BCF = 2 * kiku_w * kiku_h Then
                                kiku_pixoct = 2
                            Else
                                MsgBox___Fail_OK("IMPORT BCF: error, neither 8 nor 16-bits.")
                                Return Lecture_Patterns
                            End If
                        End If
                        ' Closed here and loaded again at the start of the BCF branch of the third
                        ' pass.
                        Call EBSDCloseFile()


                End Select

            Case "OXFORD"

                Select Case FileType
                    ' The Oxford H5 header gives size, depth and shift_kiku, the byte position the
                    ' third pass starts its pattern reads from; every position is marked present.
                    Case "H5", "h5"
                        'get the number of patterns
                        FichierHdf5 = Img___Read_H5(selectedfile_fullpath)

                        'init kiku dimension and potential calibrations
                        kiku_w = FichierHdf5.NX_kiku
                        kiku_h = FichierHdf5.NY_kiku
                        kiku_pixoct = FichierHdf5.pix_oct

                        number_of_success_import = 0
                        For i As Integer = 0 To Map_NbPixY - 1
                            For j As Integer = 0 To Map_NbPixX - 1
                                number_of_success_import = number_of_success_import + 1
                                indexation(number_of_success_import - 1) = number_of_success_import
                            Next j
                        Next i
                        nptsX = number_of_success_import

                    Case "TIF", "TIFF"
                        'get the number of patterns
                        Dim FichierTiff As New Fichier_TIFF
                        ' Img___Read_TIFF also returns gros_text, the text the calibration of the
                        ' selected file is taken from.
                        FichierTiff = Img___Read_TIFF(selectedfile_fullpath)

                        'init kiku dimension and potential calibrations
                        kiku_w = FichierTiff.NbpixX_CCD
                        kiku_h = FichierTiff.NbpixY_CCD
                        kiku_pixoct = FichierTiff.Nb_Oct_Pixel

                        ' The selected file's calibration sets the shared Oxford_LensFieldOfView
                        ' and PixelSize = field of view / pattern width, which the third pass
                        ' reuses to turn each file's pattern centre into pixels. Example: 30 mm
                        ' over 640 pixels gives 0.046875 mm per pixel.
                        Dim calib_ As calibration_oxford
                        calib_ = Calibration_Oxford___Extract_from_Tiff(FichierTiff.gros_text)
                        Oxford_LensFieldOfView = calib_.lens_field_of_view_mm
                        PixelSize = Oxford_LensFieldOfView / kiku_w

                        ' This prefix is the one the OXFORD TIF branch of the third pass also
                        ' uses, since that branch does not rebuild it.
                        prefix_filename = generate_prefix_of_the_pattern_fullpath(selectedfile_fullpath, Oxford_Filename_Format)
                        number_of_success_import = 0
                        total_check = -1
                        For i As Integer = 0 To Map_NbPixY - 1
                            For j As Integer = 0 To Map_NbPixX - 1
                                total_check = total_check + 1
                                active_PGB(total_check, Map_NbPixX * Map_NbPixY - 1, 0, 0)
                                If (Directory___Check_if_File_Exist(generate_pattern_fullpath(j, i, Oxford_Filename_Format, FileType, prefix_filename, Map_NbPixX * Map_NbPixY - 1, True))) Then
                                    number_of_success_import = number_of_success_import + 1
                                    indexation(total_check) = number_of_success_import
                                End If

                            Next j
                        Next i
                        nptsX = number_of_success_import

                    Case "H5oina", "H5OINA"

                        'get the number of patterns
                        FichierHdf5 = Img___Read_H5oina(selectedfile_fullpath)
                        kiku_w = FichierHdf5.NX_kiku
                        kiku_h = FichierHdf5.NY_kiku

                        ' H5OINA_check_unprocessed supplies the depth; a negative result stops the
                        ' import here, before the kiku file is opened.
                        kiku_pixoct = H5OINA_check_unprocessed(selectedfile_fullpath, kiku_w, kiku_h)

                        If (kiku_pixoct < 0) Then
                            Dim DialogResult As DialogResult
                            ' Whichever button closes the dialog, the import ends with False.
                            DialogResult = New MessageBox("There is no Lumenera camera connected.", False, False, "echec").ShowDialog()
                            If DialogResult = Windows.Forms.DialogResult.Yes Then
                            ElseIf DialogResult = Windows.Forms.DialogResult.No Then
                            Else
                                ' Clicked the nothing
                            End If
                            Lecture_Patterns = False
                            Return Lecture_Patterns

                        Else

                            number_of_success_import = 0
                            For i As Integer = 0 To Map_NbPixY - 1
                                For j As Integer = 0 To Map_NbPixX - 1
                                    number_of_success_import = number_of_success_import + 1
                                    indexation(number_of_success_import - 1) = number_of_success_import
                                Next j
                            Next i
                            nptsX = number_of_success_import
                        End If

                    Case "EBSP"

                        ' EBSP and UEBSP sizes come from the SELBEVEL width and height controls on
                        ' the form and the SELBEVEL depth setting, not from the file; every
                        ' position is marked present.
                        kiku_w = CInt(NUD_SELBEVEL_Kiku_W.Value)
                        kiku_h = CInt(NUD_SELBEVEL_Kiku_H.Value)
                        kiku_pixoct = SELBEVEL_Kiku_PixOct
                        number_of_success_import = 0
                        'adding the list kiku if necessary
                        For i As Integer = 0 To Map_NbPixY - 1
                            For j As Integer = 0 To Map_NbPixX - 1
                                number_of_success_import = number_of_success_import + 1
                                indexation(number_of_success_import - 1) = number_of_success_import
                            Next j
                        Next i
                        nptsX = number_of_success_import

                    Case "UEBSP"

                        kiku_w = CInt(NUD_SELBEVEL_Kiku_W.Value)
                        kiku_h = CInt(NUD_SELBEVEL_Kiku_H.Value)
                        kiku_pixoct = SELBEVEL_Kiku_PixOct
                        number_of_success_import = 0
                        'adding the list kiku if necessary
                        For i As Integer = 0 To Map_NbPixY - 1
                            For j As Integer = 0 To Map_NbPixX - 1
                                number_of_success_import = number_of_success_import + 1
                                indexation(number_of_success_import - 1) = number_of_success_import
                            Next j
                        Next i
                        nptsX = number_of_success_import

                End Select

            ' The UP header gives the pattern size and premier_machin, which the third pass uses
            ' to place its first read, so entete_up is kept from here to there; every position is
            ' marked present.
            Case "EDAX__"

                ' reading kiku dimensions
                entete_up = read_entete_UPx(selectedfile_fullpath)
                kiku_w = entete_up.nbpixX_kiku
                kiku_h = entete_up.nbpixY_kiku
                number_of_success_import = 0
                For i As Integer = 0 To Map_NbPixY - 1
                    For j As Integer = 0 To Map_NbPixX - 1
                        number_of_success_import = number_of_success_import + 1
                        indexation(number_of_success_import - 1) = number_of_success_import
                    Next j
                Next i

                ' defining the pixel size
                Select Case FileType
                    ' Depth follows the extension: UP1 gives 1 byte per pixel and UP2 gives 2; any
                    ' other extension leaves it at 0.
                    Case "UP1", "up1"
                        kiku_pixoct = 1
                    Case "UP2", "up2"
                        kiku_pixoct = 2
                End Select

            Case "NTNU__"
                Select Case FileType
                    Case "DAT"
                        ' reading kiku dimensios
                        Dim kiku_param As Acquisition
                        ' Width and height are read from setting.txt in the folder of the DAT
                        ' file; depth is fixed at 1 byte per pixel and every position is marked
                        ' present.
                        kiku_param = Open_Settings_nordif_paramscan(Directory___Get_Folder_from_Fullpath(selectedfile_fullpath) + "\setting.txt")
                        kiku_w = CInt(kiku_param.Acquisition_settings_Resolution_X)
                        kiku_h = CInt(kiku_param.Acquisition_settings_Resolution_Y)
                        kiku_pixoct = 1
                        number_of_success_import = 0
                        For i As Integer = 0 To Map_NbPixY - 1
                            For j As Integer = 0 To Map_NbPixX - 1
                                number_of_success_import = number_of_success_import + 1
                                indexation(number_of_success_import - 1) = number_of_success_import
                            Next j
                        Next i
                End Select

        End Select


        'update the PGB
        '--------------
        fin_PGB()

        'filling the TORVATRO file structure 
        '---------------------------------
        nptsX = number_of_success_import
        ' lo_EBSD now holds the map description that the header writes out; KIKU_coormap takes the
        ' indexation array itself.
        lo_EBSD.Constructeur_cliches = ConstructorCode
        lo_EBSD.Configuration_cliches = SEM_Config
        lo_EBSD.KIKU_largeur = kiku_w
        lo_EBSD.KIKU_hauteur = kiku_h
        lo_EBSD.KIKU_pixoct = kiku_pixoct
        lo_EBSD.KIKU_coormap = indexation
        lo_EBSD.KIKU_Number = nptsX

        'save the kiku.torvatro file
        'if indexation() > 0 then this the *.kiku.torvatro file or the *.indexed.torvatro file
        '----------------------------------------------------------------------------
        If (Kiku_File) Then
            ' The header goes through file number 55 to KIKU_fullpath, and that number stays open
            ' until the closing text is written after the third pass.
            debut_PGB("Writing kiku.torvatro File", 0, 0)

            ' Closing number 55 first keeps FileOpen from failing when that number is still open
            ' from an earlier run; number 66 is the pattern file MAIN.check_if_kiku leaves open, which
            ' would lock the file being overwritten.
            FileClose(55)
            FileClose(66)
            FileOpen(55, KIKU_fullpath, OpenMode.Binary)
            ' adresses counts the header bytes as they are written. Strings count as their
            ' character count and Integers as 4 bytes. The section code is read back whole (its last
            ' four characters spell KIKU) and each configuration string as the 6 characters readers
            ' take, so the maker's code is cut to six ("SELBEVEL__" gives "SELBEV").
            Dim adresses As Long = 0
            Dim texte As String = ""

            ' write the code_torvatro_deb
            texte = "ATEXFILE"
            ' Opening text of the file; the matching ENDOFFILE_ATEXFILE is written after the last
            ' pattern.
            FilePut(55, texte)
            adresses = adresses + 8 'ajouter 8 pour le passage à la ligne suivant

            texte = "CODE_TORVATRO_DEB KIKU" 'on va écrire le texte suivant à la fin du fichier
            FilePut(55, texte)
            adresses = adresses + 22

            ' Counted as 4 bytes, so lecodefichier has to keep a 4-byte type for the running byte
            ' count to stay right.
            FilePut(55, lo_EBSD.lecodefichier)
            adresses = adresses + 4 'ajouter 4 pour les 4 octets du long lecodefichier

            FilePut(55, lo_EBSD.Constructeur_cliches.Substring(0, 6))
            adresses = adresses + 6

            FilePut(55, lo_EBSD.Configuration_cliches)
            adresses = adresses + 6

            FilePut(55, lo_EBSD.KIKU_largeur)
            adresses = adresses + 4 'ajouter 4 pour les 4 octets du long

            FilePut(55, lo_EBSD.KIKU_hauteur)
            adresses = adresses + 4

            FilePut(55, lo_EBSD.KIKU_pixoct)
            adresses = adresses + 4

            ' Count of stored patterns, then the total number of map positions; the two differ
            ' whenever positions are missing, because the table always has Map_NbPixX * Map_NbPixY
            ' entries while only KIKU_Number patterns follow it.
            FilePut(55, lo_EBSD.KIKU_Number)
            adresses = adresses + 4

            FilePut(55, Map_NbPixX * Map_NbPixY)
            adresses = adresses + 4

            ' Written with ArrayIsDynamic False, so no array descriptor comes first and the table
            ' takes exactly 4 bytes per map position, as the count on the next line assumes.
            FilePut(55, lo_EBSD.KIKU_coormap, -1, False)
            adresses = adresses + 4 * (Map_NbPixX * Map_NbPixY)
            ' The extra 8 bytes cover the Long address written next. For a 100x50 map: 66 fixed
            ' bytes plus 20000 for the table plus 8 gives 20074, which is the number of bytes in
            ' front of the first pattern.
            adresses = adresses + 8


            'Ecrire l'adresse kiku
            'on va passer à la ligne suivante à la fin du fichier
            FilePut(55, adresses)
        End If

        ' determining the maximum number of loops
        If (Kiku_File) Then
            ' Only the progress bar label depends on the outputs chosen; with no output selected
            ' no label is set.
            debut_PGB("Importing patterns", 0, 0)
        ElseIf (Not Kiku_File And (Export_Raw Or Export_Tiff)) Then
            debut_PGB("Exporting patterns", 0, 0)
        ElseIf (Not Kiku_File And Not (Export_Raw Or Export_Tiff) And Cali_File) Then
            debut_PGB("Generation *.cali.torvatro", 0, 0)
        End If

        ' initiliazing the filing of PC calibrations
        Dim calibration_torvatro As New structure_calibration
        If (Cali_File) Then
            ' Calibration arrays are indexed (j, i), column then row, and sized for the whole map;
            ' entries of positions with no pattern stay 0.
            ReDim calibration_torvatro.PCX_pix(Map_NbPixX - 1, Map_NbPixY - 1)
            ReDim calibration_torvatro.PCY_pix(Map_NbPixX - 1, Map_NbPixY - 1)
            ReDim calibration_torvatro.DD_pix(Map_NbPixX - 1, Map_NbPixY - 1)
        End If

        'defining the output directory of full images
        Dim RAW_output_folder As String = ""
        Dim TIFF_output_folder As String = ""

        If (Export_Raw) Then
            ' Exports go to <folder>\<name>_RAW and <folder>\<name>_TIFF, named after the output
            ' file; these strings stay empty when the export is off.
            RAW_output_folder = TORVATRO_File_Info.folder + "\" + TORVATRO_File_Info.filename_sans_ext + "_RAW"
        End If

        If (Export_Tiff) Then
            TIFF_output_folder = TORVATRO_File_Info.folder + "\" + TORVATRO_File_Info.filename_sans_ext + "_TIFF"
        End If

        ' Third pass: every pattern whose indexation entry is nonzero is read and appended to file
        ' 55 after the header, so the patterns follow the table in row-major order.
        ' report_unprocessing counts processed patterns from 0 and drives the progress bar up to
        ' nptsX - 1.
        Select Case (ConstructorCode)

            Case "SELBEVEL__"
                Select Case FileType

                    ' extracting patterns present in BMP or TXT file
                    Case "BMP"
                        Dim pattern_bmp As New Fichier_BMP
                        prefix_filename = generate_prefix_of_the_pattern_fullpath(selectedfile_fullpath, SELBEVEL_Filename_Format)

                        total_check = -1
                        report_unprocessing = -1
                        For i As Integer = 0 To Map_NbPixY - 1
                            For j As Integer = 0 To Map_NbPixX - 1
                                total_check = total_check + 1
                                ' A positive entry means the file was found in the second pass;
                                ' reading any other position would fail on a missing file.
                                If (indexation(total_check) > 0) Then

                                    report_unprocessing = report_unprocessing + 1
                                    active_PGB(report_unprocessing, nptsX - 1, 0, 0)

                                    'read a pattern
                                    '-------------
                                    pattern_bmp = Img___Read_BMP(generate_pattern_fullpath(j, i, SELBEVEL_Filename_Format, FileType, prefix_filename, Map_NbPixX * Map_NbPixY - 1, True))

                                    ' write the pattern inside the torvatro file
                                    FilePut(55, pattern_bmp.intens, -1, False)
                                End If
                            Next j
                        Next i

                    Case "RAW"

                        ' extracting patterns present in RAW file format

                        'read and save a pattern
                        '------------------------
                        prefix_filename = generate_prefix_of_the_pattern_fullpath(selectedfile_fullpath, SELBEVEL_Filename_Format)
                        total_check = -1
                        report_unprocessing = -1

                        For i As Integer = 0 To Map_NbPixY - 1
                            For j As Integer = 0 To Map_NbPixX - 1
                                total_check = total_check + 1
                                If (indexation(total_check) <> 0) Then
                                    report_unprocessing = report_unprocessing + 1
                                    active_PGB(report_unprocessing, nptsX - 1, 0, 0)
                                    ' Img___RAW_Read fills kiku.les_bytes with the pattern and
                                    ' kiku.calib with three values, stored here as pattern centre
                                    ' X, Y and distance.
                                    Img___RAW_Read(generate_pattern_fullpath(j, i, SELBEVEL_Filename_Format, FileType, prefix_filename, Map_NbPixX * Map_NbPixY - 1, True), kiku)
                                    If (Kiku_File) Then FilePut(55, kiku.les_bytes, -1, False) ' write the pattern inside the torvatro file
                                    If (Cali_File) Then
                                        calibration_torvatro.PCX_pix(j, i) = kiku.calib(0)
                                        calibration_torvatro.PCY_pix(j, i) = kiku.calib(1)
                                        calibration_torvatro.DD_pix(j, i) = kiku.calib(2)
                                    End If

                                End If
                            Next j
                        Next i

                        ' The calibration file is written once, after the whole map, from the
                        ' arrays filled above; nptsX tells it how many patterns were imported.
                        If (Cali_File) Then Calibration___Write_File(calibration_torvatro, nptsX)

                    Case "TIFF", "TIF"

                        ' extracting patterns present in TIFF file format

                        'read and save a pattern
                        '------------------------
                        Dim pattern_tiff As New Fichier_TIFF
                        total_check = -1
                        report_unprocessing = -1

                        For i As Integer = 0 To Map_NbPixY - 1
                            For j As Integer = 0 To Map_NbPixX - 1
                                total_check = total_check + 1
                                If (indexation(total_check) > 0) Then
                                    report_unprocessing = report_unprocessing + 1
                                    active_PGB(report_unprocessing, nptsX - 1, 0, 0)
                                    ' prefix_filename here is the one built in the second pass.
                                    pattern_tiff = Img___Read_TIFF_not_oxford(generate_pattern_fullpath(j, i, SELBEVEL_Filename_Format, FileType, prefix_filename, Map_NbPixX * Map_NbPixY - 1, False))
                                    If (Kiku_File) Then FilePut(55, pattern_tiff.Intensite_lu, -1, False) ' write the pattern inside the torvatro file
                                End If
                            Next j
                        Next i

                        If (Cali_File) Then Calibration___Write_File(calibration_torvatro, nptsX)

                End Select

            Case "BRUKER"

                Select Case FileType

                    Case "HDF5", "Hdf5", "hdf5"
                        ' read_patterns_hdf5 is handed file number 55 with the map and pattern
                        ' sizes, so the pattern writing of this branch happens inside that call.
                        read_patterns_hdf5(55, Map_NbPixX, Map_NbPixY, kiku_w, kiku_h, kiku_pixoct, selectedfile_fullpath)

                        ' saving pcs
                        If (Cali_File) Then
                            For i As Integer = 0 To Map_NbPixY - 1
                                For j As Integer = 0 To Map_NbPixX - 1
                                    calibration_torvatro.PCX_pix(j, i) = lo_EBSD.PCX(j, i)
                                    calibration_torvatro.PCY_pix(j, i) = lo_EBSD.PCX(j, i)
                                    calibration_torvatro.DD_pix(j, i) = lo_EBSD.DD(j, i)
                                Next j
                            Next i
                            Calibration___Write_File(calibration_torvatro, nptsX)
                        End If

                    Case "BCF"
                        ' One image-sized buffer is reused for all patterns; its length comes from
                        ' the single lData found in the second pass.
                        Dim string_to_write(givesize_of_BCF - 1) As Byte
                        Dim ByteBuffer() As Byte
                        Call EBSDCloseFile()
                        ' Reloaded because the second pass closed the library file.
                        Call EBSDLoadFile(str2char(selectedfile_fullpath))
                        report_unprocessing = -1
                        total_check = -1
                        For i As Integer = 0 To Map_NbPixY - 1
                            For j As Integer = 0 To Map_NbPixX - 1
                                total_check = total_check + 1
                                If (indexation(total_check) > 0) Then
                                    report_unprocessing = report_unprocessing + 1
                                    active_PGB(report_unprocessing, nptsX - 1, 0, 0)
                                    ' AllocHGlobal gives lData bytes of unmanaged memory for the
                                    ' library to fill; the bytes are copied into the managed
                                    ' ByteBuffer and the memory freed before the next position.
                                    Dim adr_3 As IntPtr = Marshal.AllocHGlobal(lData) ' Allocate a managed byte array
                                    ReDim ByteBuffer(lData - 1)

                                    EBSDGetPatternFromPosition(j, i, adr_3, lData, x_cor_ref, y_cor_ref, dd_ref)
                                    Marshal.Copy(adr_3, ByteBuffer, 0, lData)
                                    Marshal.FreeHGlobal(adr_3)
                                    ' Copies givesize_of_BCF bytes starting after the
                                    ' OffsetHdrEntry header bytes, so only the image is written
                                    ' and exported.
                                    Buffer.BlockCopy(ByteBuffer, OffsetHdrEntry, string_to_write, 0, givesize_of_BCF)
                                    If (Cali_File) Then
                                        calibration_torvatro.PCX_pix(j, i) = x_cor_ref
                                        calibration_torvatro.PCY_pix(j, i) = y_cor_ref
                                        calibration_torvatro.DD_pix(j, i) = dd_ref
                                    End If

                                    ' Export names carry depth, size and position: with 2 bytes
                                    ' per pixel, 160x120 patterns and (j=3, i=5) the RAW file is
                                    ' <name>_16bits_160x120_3_5.raw in the _RAW folder, and the
                                    ' TIFF takes the same stem with .tiff.
                                    If (Kiku_File) Then FilePut(55, string_to_write, -1, False) ' write the pattern inside the torvatro file

                                    ' export a .raw file
                                    If (Export_Raw) Then MOD_Image.Img___RAW_Write___EXPLICIT(RAW_output_folder + "\" + TORVATRO_File_Info.filename_sans_ext + "_" + (kiku_pixoct * 8).ToString + "bits_" + kiku_w.ToString + "x" + kiku_h.ToString + "_" + j.ToString + "_" + i.ToString + ".raw", string_to_write, x_cor_ref, y_cor_ref, dd_ref)

                                    ' export a tiff file
                                    If (Export_Tiff) Then MOD_Image.Img___Save_Bytes1D_to_TIFF(TIFF_output_folder + "\" + TORVATRO_File_Info.filename_sans_ext + "_" + (kiku_pixoct * 8).ToString + "bits_" + kiku_w.ToString + "x" + kiku_h.ToString + "_" + j.ToString + "_" + i.ToString + ".tiff", string_to_write, kiku_pixoct, kiku_w, kiku_h)

                                End If
                            Next j
                        Next i
                        Call EBSDCloseFile()

                        If (Cali_File) Then Calibration___Write_File(calibration_torvatro, nptsX)
                End Select

            Case "OXFORD"

                Select Case FileType
                    Case "h5", "H5"

                        ' FreeFile gives an unused number so this read handle does not collide
                        ' with 55.
                        Dim file_h5 As Integer = FreeFile()
                        FileOpen(file_h5, selectedfile_fullpath, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
                        Dim OctetSsg As Byte
                        ' Reading one byte at 1-based position shift_kiku moves the pointer just
                        ' past it; the FileGet calls below give no position, so patterns are read
                        ' back to back from the next byte on.
                        FileGet(file_h5, OctetSsg, FichierHdf5.shift_kiku)
                        ' One pattern's worth of bytes: width * height * depth, e.g. 640 * 480 * 2
                        ' = 614400.
                        Dim Les_octets(kiku_w * kiku_h * kiku_pixoct - 1) As Byte

                        total_check = -1
                        report_unprocessing = -1
                        For i As Integer = 0 To Map_NbPixY - 1
                            For j As Integer = 0 To Map_NbPixX - 1
                                total_check = total_check + 1
                                ' All H5 positions were marked present in the second pass, so each
                                ' sequential read lines up with the position (j, i) it is stored
                                ' under.
                                If (indexation(total_check) <> 0) Then

                                    report_unprocessing = report_unprocessing + 1
                                    active_PGB(report_unprocessing, nptsX - 1, 0, 0)

                                    ' read pattern
                                    '---------------
                                    FileGet(file_h5, Les_octets) 'lecture de chaque pixel de l'image 8bit
                                    If (Kiku_File) Then FilePut(55, Les_octets, -1, False) ' write the pattern inside the torvatro file
                                    ' RAW exports from this branch carry 0 for the three
                                    ' calibration values.
                                    If (Export_Raw) Then Img___RAW_Write___EXPLICIT(RAW_output_folder + "\" + TORVATRO_File_Info.filename_sans_ext + "_" + (kiku_pixoct * 8).ToString + "bits_" + kiku_w.ToString + "x" + kiku_h.ToString + "_" + j.ToString + "_" + i.ToString() + ".raw", Les_octets, 0, 0, 0)
                                    If (Export_Tiff) Then Img___Save_Bytes1D_to_TIFF(TIFF_output_folder + "\" + TORVATRO_File_Info.filename_sans_ext + "_" + (kiku_pixoct * 8).ToString + "bits_" + kiku_w.ToString + "x" + kiku_h.ToString + "_" + j.ToString + "_" + i.ToString + ".tiff", Les_octets, kiku_pixoct, kiku_w, kiku_h)

                                End If
                            Next j
                        Next i
                        FileClose(file_h5)

                    Case "TIF", "TIFF"

                        Dim fichiertiff2 As New Fichier_TIFF
                        Dim calib_ As calibration_oxford
                        total_check = -1
                        report_unprocessing = -1
                        For i As Integer = 0 To Map_NbPixY - 1 ' lecture de tous les fichiers tif
                            For j As Integer = 0 To Map_NbPixX - 1
                                total_check = total_check + 1
                                If (indexation(total_check) > 0) Then
                                    report_unprocessing = report_unprocessing + 1
                                    active_PGB(report_unprocessing, nptsX - 1, 0, 0)
                                    ' Each position's own TIFF is read, using the prefix from the
                                    ' second pass, and its calibration extracted from its text.
                                    fichiertiff2 = Img___Read_TIFF(generate_pattern_fullpath(j, i, Oxford_Filename_Format, FileType, prefix_filename, Map_NbPixX * Map_NbPixY - 1, True))
                                    calib_ = Calibration_Oxford___Extract_from_Tiff(fichiertiff2.gros_text)

                                    If (Cali_File) Then
                                        ' Oxford_LensFieldOfView / PixelSize equals kiku_w, so
                                        ' centre and distance are scaled by the pattern width and
                                        ' Y is flipped against kiku_h. Example: 640x480 patterns
                                        ' with PC_X_pu 0.5, PC_Y_pu 0.4 and PC_DD_pu 0.6 give 320,
                                        ' 480 - 256 = 224 and 384 pixels.
                                        calibration_torvatro.PCX_pix(j, i) = calib_.PC_X_pu * Oxford_LensFieldOfView / PixelSize
                                        calibration_torvatro.PCY_pix(j, i) = kiku_h - calib_.PC_Y_pu * Oxford_LensFieldOfView / PixelSize
                                        calibration_torvatro.DD_pix(j, i) = calib_.PC_DD_pu * Oxford_LensFieldOfView / PixelSize
                                    End If

                                    If (Kiku_File) Then FilePut(55, fichiertiff2.Intensite_lu, -1, False) ' write the pattern inside the torvatro file
                                End If
                            Next j
                        Next i

                        If (Cali_File) Then Calibration___Write_File(calibration_torvatro, nptsX)

                    Case "H5oina", "H5OINA", "h5oina"

                        ' Registers the PureHDF LZF filter so LZF-compressed datasets can be
                        ' decoded; it runs on each pass through this branch.
                        PureHDF.Filters.H5Filter.Register(New PureHDF.Filters.LzfFilter())
                        Dim file As PureHDF.VOL.Native.NativeFile = PureHDF.H5File.OpenRead(selectedfile_fullpath)
                        active_PGB(report_unprocessing, nptsX - 1, 0, 0)
                        total_check = -1
                        report_unprocessing = -1
                        For i As Integer = 0 To Map_NbPixY - 1
                            For j As Integer = 0 To Map_NbPixX - 1
                                total_check = total_check + 1
                                ' The hyperslab starts at entry total_check of the first dimension
                                ' and takes 1 x kiku_h x kiku_w, so the dataset is read as
                                ' [pattern, row, column] with patterns in the same row-major map
                                ' order.
                                Dim coordinate As ULong() = {CULng(total_check), 0, 0}
                                Dim dimension As ULong() = {1, CULng(kiku_h), CULng(kiku_w)}
                                Dim mySelection As PureHDF.Selections.HyperslabSelection = New PureHDF.Selections.HyperslabSelection(3, coordinate, dimension)
                                If (indexation(total_check) > 0) Then
                                    report_unprocessing = report_unprocessing + 1
                                    active_PGB(report_unprocessing, nptsX - 1, 0, 0)
                                    ' The depth from the second pass picks the dataset: 1 byte per
                                    ' pixel reads the processed patterns as bytes, any other value
                                    ' reads the unprocessed ones as Int16, which FilePut writes at
                                    ' 2 bytes each.
                                    If (lo_EBSD.KIKU_pixoct = 1) Then
                                        Dim current As Byte() = file.Dataset("/1/EBSD/Data/Processed Patterns").Read(Of Byte())(mySelection)
                                        FilePut(55, current, -1, False)
                                    Else
                                        Dim current As Int16() = file.Dataset("/1/EBSD/Data/Unprocessed Patterns").Read(Of Int16())(mySelection)
                                        FilePut(55, current, -1, False)
                                    End If
                                End If
                            Next j
                        Next i


                        'coordinates
                        If (Cali_File) Then
                            ' The three calibration datasets are read whole and walked with aa2 in
                            ' the same row-major order as the map loops.
                            Dim PCX As Single() = file.Dataset("/1/EBSD/Data/Pattern Center X").Read(Of Single())()
                            Dim PCY As Single() = file.Dataset("/1/EBSD/Data/Pattern Center Y").Read(Of Single())()
                            Dim DD_ As Single() = file.Dataset("/1/EBSD/Data/Detector Distance").Read(Of Single())()
                            Dim aa2 As Integer
                            aa2 = -1
                            Oxford_LensFieldOfView = lo_EBSD.Lens_Field_View
                            ' As in the TIF branch, Oxford_LensFieldOfView / PixelSize reduces to
                            ' lo_EBSD.Pattern_Width, so values are scaled by that width and Y is
                            ' flipped against kiku_h.
                            PixelSize = Oxford_LensFieldOfView / lo_EBSD.Pattern_Width
                            For i As Integer = 0 To Map_NbPixY - 1
                                For j As Integer = 0 To Map_NbPixX - 1
                                    aa2 = aa2 + 1
                                    calibration_torvatro.PCX_pix(j, i) = PCX(aa2) * Oxford_LensFieldOfView / PixelSize
                                    calibration_torvatro.PCY_pix(j, i) = kiku_h - PCY(aa2) * Oxford_LensFieldOfView / PixelSize
                                    calibration_torvatro.DD_pix(j, i) = DD_(aa2) * Oxford_LensFieldOfView / PixelSize
                                Next
                            Next
                            Calibration___Write_File(calibration_torvatro, nptsX)
                        End If
                        ' Disposing closes the HDF5 file opened at the start of this branch.
                        file.Dispose()
                        file = Nothing

                    Case "EBSP"

                        ' reading a background the "ups" file
                        '------------------------------------
                        Dim file_ebsp As Integer = FreeFile()
                        FileOpen(file_ebsp, selectedfile_fullpath, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
                        ' FileGet positions are 1-based byte positions.
                        Dim position_in_file As Long = 1082 ' lecture du background à l'adresse 1082
                        ' The background block is read at 2 bytes per pixel, w * h * 2 bytes,
                        ' whatever kiku_pixoct is, and saved as a 16-bit TIFF in DirName_TORVATRO.
                        Dim Les_octets_static(kiku_w * kiku_h * 2 - 1) As Byte
                        FileGet(file_ebsp, Les_octets_static, position_in_file)
                        ' FileSansExt.Substring(0, FileSansExt.Length) is the whole name.
                        Img___Save_Bytes1D_to_TIFF(DirName_TORVATRO + "\" + FileSansExt.Substring(0, FileSansExt.Length) + "_static_background.tiff", Les_octets_static, 2, kiku_w, kiku_h)


                        ' f lecture des patterns
                        '------------------------
                        Dim Les_octets(kiku_w * kiku_h * kiku_pixoct - 1) As Byte
                        total_check = -1
                        report_unprocessing = -1
                        ' The first pattern starts 17 bytes after the background ends, and each
                        ' later one 34 bytes after the previous pattern. Example: 100x100 patterns
                        ' at 1 byte per pixel put the background at 1082 to 21081, the first
                        ' pattern at 21099 and the second at 21099 + 34 + 10000 = 31133.
                        position_in_file = position_in_file + kiku_w * kiku_h * 2 + 17 ' lecture du 1er kiku
                        For i As Integer = 0 To Map_NbPixY - 1
                            For j As Integer = 0 To Map_NbPixX - 1
                                total_check = total_check + 1
                                If (indexation(total_check) <> 0) Then

                                    ' reading a patterns
                                    '--------------------
                                    report_unprocessing = report_unprocessing + 1
                                    active_PGB(report_unprocessing, nptsX - 1, 0, 0)
                                    FileGet(file_ebsp, Les_octets, position_in_file)   'lecture de chaque pixel de l'image 8bit
                                    ' The position moves on only for present positions; since the
                                    ' second pass marks every EBSP position present, the stride
                                    ' stays in step with the file.
                                    position_in_file = position_in_file + 34 + kiku_w * kiku_h * kiku_pixoct ' lectur du kiku suivant

                                    'writing the raw pattern
                                    '------------------------
                                    If (Kiku_File) Then FilePut(55, Les_octets, -1, False) ' write the pattern inside the torvatro file
                                    If (Export_Raw) Then MOD_Image.Img___RAW_Write___EXPLICIT(RAW_output_folder + "\" + TORVATRO_File_Info.filename_sans_ext + "_" + (kiku_pixoct * 8).ToString + "bits_" + kiku_w.ToString + "x" + kiku_h.ToString + "_" + j.ToString + "_" + i.ToString() + ".raw", Les_octets, 0, 0, 0)
                                    If (Export_Tiff) Then MOD_Image.Img___Save_Bytes1D_to_TIFF(TIFF_output_folder + "\" + TORVATRO_File_Info.filename_sans_ext + "_" + (kiku_pixoct * 8).ToString + "bits_" + kiku_w.ToString + "x" + kiku_h.ToString + "_" + j.ToString + "_" + i.ToString + ".tiff", Les_octets, kiku_pixoct, kiku_w, kiku_h)

                                End If
                            Next j
                        Next i

                        ' closing reading the "ups" file
                        '-------------------------------
                        FileClose(file_ebsp)

                    Case "UEBSP"

                        ' reading a background the "ups" file
                        '------------------------------------
                        Dim file_uebsp As Integer = FreeFile()
                        FileOpen(file_uebsp, selectedfile_fullpath, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
                        Dim position_in_file As Long = 1082 ' lecture du background à l'adresse 1082
                        Dim Les_octets_static(kiku_w * kiku_h * 2 - 1) As Byte
                        FileGet(file_uebsp, Les_octets_static, position_in_file)
                        Img___Save_Bytes1D_to_TIFF(DirName_TORVATRO + "\" + FileSansExt.Substring(0, FileSansExt.Length) + "_static_background.tiff", Les_octets_static, 2, kiku_w, kiku_h)

                        'reading the patterns
                        '--------------------------------------
                        Dim Les_octets(kiku_w * kiku_h * kiku_pixoct - 1) As Byte
                        total_check = -1
                        report_unprocessing = -1
                        ' Same layout as EBSP except that the first pattern starts 16 bytes, not
                        ' 17, after the background; the 34-byte step between patterns is the same.
                        position_in_file = position_in_file + kiku_w * kiku_h * 2 + 16 ' lecture du 1er kiku

                        For i As Integer = 0 To Map_NbPixY - 1
                            For j As Integer = 0 To Map_NbPixX - 1
                                total_check = total_check + 1
                                If (indexation(total_check) <> 0) Then

                                    report_unprocessing = report_unprocessing + 1
                                    active_PGB(report_unprocessing, nptsX - 1, 0, 0)
                                    FileGet(file_uebsp, Les_octets, position_in_file)   'lecture de chaque pixel de la cible
                                    position_in_file = position_in_file + 34 + kiku_w * kiku_h * kiku_pixoct ' lectur du kiku suivant

                                    ' writing the raw pattern
                                    '------------------------
                                    If (Kiku_File) Then FilePut(55, Les_octets, -1, False) ' write the pattern inside the torvatro file
                                    If (Export_Raw) Then MOD_Image.Img___RAW_Write___EXPLICIT(RAW_output_folder + "\" + TORVATRO_File_Info.filename_sans_ext + "_" + (kiku_pixoct * 8).ToString + "bits_" + kiku_w.ToString + "x" + kiku_h.ToString + "_" + j.ToString + "_" + i.ToString() + ".raw", Les_octets, 0, 0, 0)
                                    If (Export_Tiff) Then MOD_Image.Img___Save_Bytes1D_to_TIFF(TIFF_output_folder + "\" + TORVATRO_File_Info.filename_sans_ext + "_" + (kiku_pixoct * 8).ToString + "bits_" + kiku_w.ToString + "x" + kiku_h.ToString + "_" + j.ToString + "_" + i.ToString + ".tiff", Les_octets, kiku_pixoct, kiku_w, kiku_h)

                                End If
                            Next j
                        Next i
                        FileClose(file_uebsp)

                End Select

            Case "EDAX__"

                ' reading the patterns of the "ups" file
                '---------------------------------------
                Dim file_ups As Integer = FreeFile()
                ' One pattern's bytes: width * height * depth from the UP header and extension.
                Dim Les_octets(kiku_w * kiku_h * kiku_pixoct - 1) As Byte
                FileOpen(file_ups, selectedfile_fullpath, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
                Dim first_byte As Byte
                ' Reading one byte at premier_machin - (2 - kiku_pixoct) sets the pointer; the
                ' reads below give no position, so the first pattern starts at the next byte:
                ' 1-based premier_machin + 1 for UP2 and premier_machin for UP1.
                FileGet(file_ups, first_byte, entete_up.premier_machin - (2 - kiku_pixoct))
                total_check = -1
                report_unprocessing = -1
                For i As Integer = 0 To Map_NbPixY - 1
                    For j As Integer = 0 To Map_NbPixX - 1
                        total_check = total_check + 1
                        If (indexation(total_check) <> 0) Then

                            report_unprocessing = report_unprocessing + 1
                            active_PGB(report_unprocessing, nptsX - 1, 0, 0)
                            FileGet(file_ups, Les_octets)

                            ' writing the raw pattern
                            '------------------------
                            If (Kiku_File) Then FilePut(55, Les_octets, -1, False) ' write the pattern inside the torvatro file
                            If (Export_Raw) Then MOD_Image.Img___RAW_Write___EXPLICIT(RAW_output_folder + "\" + TORVATRO_File_Info.filename_sans_ext + "_" + (kiku_pixoct * 8).ToString + "bits_" + kiku_w.ToString + "x" + kiku_h.ToString + "_" + j.ToString + "_" + i.ToString() + ".raw", Les_octets, 0, 0, 0)
                            If (Export_Tiff) Then MOD_Image.Img___Save_Bytes1D_to_TIFF(TIFF_output_folder + "\" + TORVATRO_File_Info.filename_sans_ext + "_" + (kiku_pixoct * 8).ToString + "bits_" + kiku_w.ToString + "x" + kiku_h.ToString + "_" + j.ToString + "_" + i.ToString + ".tiff", Les_octets, kiku_pixoct, kiku_w, kiku_h)

                        End If
                    Next j
                Next i
                FileClose(file_ups)

            ' NTNU
            '------
            Case "NTNU__"
                Select Case FileType
                    Case "DAT"
                        ' The whole map is copied with one read and one write: width * height *
                        ' depth bytes per pattern times the number of positions, taken from the
                        ' start of the DAT file. Example: a 10x10 map of 120x120 patterns at 1
                        ' byte per pixel is 1440000 bytes.
                        Dim NTNU_pattern_size As Integer = Map_NbPixX * Map_NbPixY * kiku_w * kiku_h * kiku_pixoct
                        Dim img_to_get(NTNU_pattern_size - 1) As Byte
                        Dim fs As Integer = FreeFile()
                        FileOpen(fs, selectedfile_fullpath, OpenMode.Binary)
                        ' With ArrayIsDynamic False no descriptor is read, so the bytes fill the
                        ' array as they lie in the file, starting where the freshly opened file
                        ' begins.
                        FileGet(fs, img_to_get, -1, False, False)
                        FilePut(55, img_to_get, -1, False)
                        FileClose(fs)
                End Select

        End Select

        'update the PGB
        '--------------
        fin_PGB()

        ' The closing text goes after the last pattern, and only here is number 55 closed.
        If (Kiku_File) Then
            ' fin du fichier KIKU
            '---------------------

            Dim texte As String = ""
            ' Matches the CODE_TORVATRO_DEB KIKU text of the header, with ENDOFFILE_ATEXFILE as
            ' the last text of the file.
            texte = "CODE_TORVATRO_FIN KIKU" 'on va écrire le texte à la fin du fichier
            FilePut(55, texte)

            texte = "ENDOFFILE_ATEXFILE"
            FilePut(55, texte)

            'close the kiku_file()
            FileClose(55)
        End If

        ' Reached only when all three passes have run without an early exit.
        Lecture_Patterns = True

    End Function

End Class
