' Reads a tab-delimited HR-EBSD control file line by line and restores the form's analysis
' settings from it. It covers header and version checks, compute options, projection geometry,
' reference-frame Euler angles, pattern filtering and masks, DIC registration, optical distortion,
' the analysed area, per-grain reference points and per-phase materials. The file has no keys, so
' each value is found only by its position. Every ReadLine, including those whose text is
' discarded, keeps the reader aligned with the file's layout, and optional blocks are read only
' when an earlier flag or method name says they are present. Calibration, background and material
' files are loaded from the temporary analysis folder as their flags are met, and err stays True
' until the last phase is processed, so any early exit reports failure.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Accord.Math
Imports PureHDF
Imports System.Security.Cryptography
Imports Accord.Math.Win32
Partial Public Class HR_EBSD
    Inherits Form

#Region "SUB: Read control files"

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''''CONTROL FILE'''''''''CONTROL FILE'''''''''CONTROL FILE'''''''''CONTROL FILE
    '''''''''CONTROL FILE'''''''''CONTROL FILE'''''''''CONTROL FILE'''''''''CONTROL
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

    Private Sub HR_EBSD___Read_CTRL(fullpath As String, ByRef err As Boolean, analysis_type As String)

        ' err starts True and becomes False only at the very end. Early Exit Sub paths show their
        ' own message and skip the generic one at End_Of_Reading, while exceptions and the
        ' material GoTo reach it.
        err = True

        ' The reader is opened before the Try, so an exception raised while opening the path is
        ' not handled by this method's Catch. Every exit path below closes the reader explicitly.
        Dim StrmR As StreamReader = New StreamReader(fullpath)
        Try
            '___________________________________________________HEADER

            Dim line As String
            line = StrmR.ReadLine
            Dim Data() As String

            ' Split drops empty entries, so two adjacent tabs do not create an empty field and
            ' later indices shift left. A blank line gives an empty array, so Data(0) throws, and
            ' a ReadLine past end of file returns Nothing, so Split throws; both land in the outer
            ' Catch.
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)

            '''''''Header which identifies the generic nature of the file 
            If Data(0) <> "HREBSD" Then
                MsgBox___Fail_OK("CONTROL FILE: The header [#1] is not ""HREBSD"".")
                StrmR.Close()
                Exit Sub
            End If

            '''''''Header indicating that the file is a control file
            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)

            ' The first two lines are fixed markers. A mismatch shows its message, closes the
            ' reader and leaves with err still True.
            If Data(0) <> "CONTROL_FILE____" Then
                MsgBox___Fail_OK("CONTROL FILE: The header [#2] is not ""CONTROL_FILE____"".")
                StrmR.Close()
                Exit Sub
            End If

            '''''''Version of the whole TORVATRO software
            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)

            ' The text is parsed as Single and then rounded to Integer, so a decimal part is
            ' accepted. Version is kept because the phase and material section near the end
            ' changes its layout for specific values.
            Dim Version As Integer = CInt(CSng(Data(0)))
            ' If the version of TORVATRO is lower than the one used as limit of use of the routine (GV_EBSD.HREBSD_Version_OldestSupp) then leave
            If Version < GV_EBSD.HREBSD_Version_OldestSupp Then
                MsgBox___Fail_OK("CONTROL FILE: This version (""" & Data(0) & """) is no longer supported.")
                StrmR.Close()
                Exit Sub
            End If

            '''''''ID associated to the loaded EBSD data. Will serve for checking is it the match between the map opened and the control file
            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)

            ' A stored ID of zero is accepted for any opened map. Any other value must equal the
            ' ID of the loaded EBSD data, compared as Single.
            If Not CSng(Data(0)) = KIKU_CodeID And Not Data(0) = 0 Then
                MsgBox___Fail_OK("CONTROL FILE: Not associated to the opened data. Read file ID: """ & Data(0) & """ / Exepected: """ & KIKU_CodeID.ToString & """.")
                StrmR.Close()
                Exit Sub
            End If

            ' This line is consumed but not stored; reading it keeps the following lines in place.
            line = StrmR.ReadLine

            Dim TAB_Config_ComputerName As String = ""
            Dim TAB_Config_PCConfig As String = ""

            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            ' The computer name and the PC configuration each take only the first tab-separated
            ' field of their line.
            TAB_Config_ComputerName = Data(0)

            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            TAB_Config_PCConfig = Data(0)

            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            ' The line holds the used core count first and the total core count second. Like most
            ' numeric fields below, it is converted from text by Visual Basic's implicit
            ' conversion, which follows the current culture.
            Dim TAB_Config_NbCoresUsed As Integer = Data(0)
            Dim TAB_Config_NbCoresTot As Integer = Data(1)

            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            Dim TAB_Config_CmpAutoSave As Single = Data(0)

            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            Dim TAB_Config_Randomize As Boolean
            ' Three fields share one line: the randomize flag, the hide-console flag and the
            ' minimum task size. Only the exact text "1" gives True; any other text, including
            ' "true", gives False.
            If Data(0) = "1" Then TAB_Config_Randomize = True Else TAB_Config_Randomize = False

            Dim TAB_Config_HideConsole As Boolean
            If Data(1) = "1" Then TAB_Config_HideConsole = True Else TAB_Config_HideConsole = False

            Dim TAB_Config_MinTaskSize As Integer = Data(2)

            ' The computer values are always read so the layout stays aligned, but they are
            ' applied only for some analysis types. Displaying or resuming restores the machine
            ' description and the compute options, while starting from a previous analysis or
            ' recomputing takes only the compute options. Any other analysis_type applies none of
            ' them.
            Select Case analysis_type

                Case "DISPLAY_RESULTS", "RESUME_ANALYSIS"

                    TAB_Sol_PC_Name = TAB_Config_ComputerName
                    TAB_Sol_PC_Config = TAB_Config_PCConfig
                    TAB_Sol_PC_NbCoresTot = TAB_Config_NbCoresTot
                    TAB_Sol_PC_NbCoresUsed = TAB_Config_NbCoresUsed
                    TAB_Adv_Cmp_Randomize = TAB_Config_Randomize
                    TAB_Adv_Cmp_HideConsole = TAB_Config_HideConsole
                    TAB_Sol_Cmp_AutoSave = TAB_Config_CmpAutoSave
                    TAB_Adv_Cmp_MinTaskSize = TAB_Config_MinTaskSize

                Case "FROM_PREVIOUS__", "RECOMPUTING_SOL"
                    ' In "FROM_PREVIOUS__" case it is not important to read those informations because the older informatoni could be outdated.
                    TAB_Adv_Cmp_Randomize = TAB_Config_Randomize
                    TAB_Adv_Cmp_HideConsole = TAB_Config_HideConsole
                    TAB_Sol_Cmp_AutoSave = TAB_Config_CmpAutoSave
                    TAB_Adv_Cmp_MinTaskSize = TAB_Config_MinTaskSize

            End Select

            ' Four lines are skipped before the projection geometry line. Its fields are PCY, then
            ' PCX, then the detector distance, in that order.
            line = StrmR.ReadLine
            line = StrmR.ReadLine
            line = StrmR.ReadLine
            line = StrmR.ReadLine
            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            TAB_Config_PCY = Data(0)
            TAB_Config_PCX = Data(1)
            ' The distance is stored as an absolute value, so -0.7 in the file becomes 0.7.
            TAB_Config_DD = Math.Abs(CSng(Data(2)))

            ' The unit is set to pixels whatever the file contains.
            TAB_Config_AvrgProjGeom_Unit = "Pixel"

            '"LOAD VARYING PROJECTION GEOMETRY GMO" In TORVATRO global, this variable is called "TAB_Sol_VaryingProjGeom".'' Check if the file is found or not + take the main geometry of its geometry
            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            ' "1" means a calibration file name follows on the next line, and "0" means no extra
            ' line. Any other value reads no extra line and leaves TAB_Sol_VaryingProjGeom
            ' unchanged.
            If Data(0) = "1" Then '' A pattern center file has been loaded

                TAB_Sol_VaryingProjGeom = True

                line = StrmR.ReadLine
                Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)

                ' The stored name is relative to Path_Folder_HREMtmp, so the calibration file must
                ' already sit in the temporary analysis folder.
                Dim path_file As String = Path_Folder_HREMtmp & Data(0)
                If Directory___Check_if_File_Exist(path_file) Then

                    Dim CALI_X(2) As Single '' sum of all PCs
                    Dim CALI_PCx(0) As Single
                    Dim CALI_PCy(0) As Single
                    Dim CALI_DD(0) As Single

                    ' CALI_X receives the three global geometry values, which replace those read
                    ' from the projection line (index 0 PCx, 1 PCy, 2 DD). The per-pixel arrays go
                    ' in with one element, but the copy loop below indexes them up to the map
                    ' pixel count, so after this call each must hold at least that many entries.
                    HR_EBSD___Read_CALI(path_file, err, CALI_X, CALI_PCx, CALI_PCy, CALI_DD, True)
                    If err = True Then
                        MsgBox___Fail_OK("CONTROL FILE: an error occured while checking the calibration file.")
                        StrmR.Close()
                        Exit Sub
                    End If

                    TAB_Config_PCY = CALI_X(1)
                    TAB_Config_PCX = CALI_X(0)
                    TAB_Config_DD = CALI_X(2)

                    ' There is one entry per map pixel, indexed 0 to Map_NbpixX*Map_NbpixY-1. A
                    ' 200 by 150 map gives 30000 entries, indices 0 to 29999.
                    ReDim TAB_Config_PCx_Local(Map_NbpixX * Map_NbpixY - 1)
                    ReDim TAB_Config_PCy_Local(Map_NbpixX * Map_NbpixY - 1)
                    ReDim TAB_Config_DD__Local(Map_NbpixX * Map_NbpixY - 1)

                    For i = 0 To Map_NbpixX * Map_NbpixY - 1
                        TAB_Config_PCx_Local(i) = CALI_PCx(i)
                        TAB_Config_PCy_Local(i) = CALI_PCy(i)
                        TAB_Config_DD__Local(i) = CALI_DD(i)
                    Next

                    TAB_Sol_CaliFile_Loaded = True
                    TAB_Sol_CaliFile_Loaded_From_PrevAnalysis = True
                    ' err is set back to True after the successful calibration read, so it keeps
                    ' signalling failure until the final assignment and any later Exit Sub still
                    ' reports failure to the caller.
                    err = True
                Else
                    MsgBox___Fail_OK("CONTROL FILE: calibration file not found.")
                    StrmR.Close()
                    Exit Sub
                End If

            ElseIf Data(0) = "0" Then '' No pattern center file

                TAB_Sol_VaryingProjGeom = False

            End If

            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            ' The configuration name keeps the whole raw line, tabs included, rather than a split
            ' field.
            TAB_Config_ConfigurationName = line

            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            TAB_Config_SEMConfig = Data(0)

            'Configuration reference frame
            line = StrmR.ReadLine
            ' The configuration reference-frame line is consumed but none of its fields are
            ' stored.
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)

            'Crystal Reference Frame
            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            ' The line has five fields: the three Euler angles Phi1, phi and phi2, then the tilt
            ' angle and the tilt axis.
            TAB_Config_CS1_Euler.Phi1 = Data(0)
            TAB_Config_CS1_Euler.phi = Data(1)
            TAB_Config_CS1_Euler.phi2 = Data(2)
            TAB_Config_CS1_TiltAngle = Data(3)
            TAB_Config_CS1_TiltAxis = Data(4)


            'CS of the map
            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            ' The line has six fields: the three Euler angles, then the scan rotation, its
            ' direction and its offset.
            TAB_Config_Map_Euler.Phi1 = Data(0)
            TAB_Config_Map_Euler.phi = Data(1)
            TAB_Config_Map_Euler.phi2 = Data(2)
            TAB_Config_Map_ScanRot = Data(3)
            TAB_Config_Map_ScanRot_Direction = Data(4)
            TAB_Config_Map_ScanRot_Offset = Data(5)


            'Sample Reference Frame
            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            TAB_Config_CSd_Euler.Phi1 = Data(0)
            TAB_Config_CSd_Euler.phi = Data(1)
            TAB_Config_CSd_Euler.phi2 = Data(2)
            TAB_Config_CSd_TiltAngle = Data(3)
            TAB_Config_CSd_TiltAxis = Data(4)

            'CSc in case CS1 is not the output reference frame
            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            TAB_Config_Output_Frame = Data(0)
            ' For "CSC", one line follows with a sense field and three Euler angles, and then
            ' three more lines are skipped. For "CS1" or any other value no extra line is read,
            ' and the CSc angles keep whatever they held before.
            Select Case TAB_Config_Output_Frame
                Case "CS1"
                Case "CSC"
                    line = StrmR.ReadLine
                    Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                    TAB_Config_CSc_Euler_Sens = Data(0)
                    TAB_Config_CSc_Euler.Phi1 = Data(1)
                    TAB_Config_CSc_Euler.phi = Data(2)
                    TAB_Config_CSc_Euler.phi2 = Data(3)
                    line = StrmR.ReadLine
                    line = StrmR.ReadLine
                    line = StrmR.ReadLine
            End Select

            'CS#3 Reference frame after DICs search:
            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            TAB_Config_CS3_Euler.Phi1 = Data(0)
            TAB_Config_CS3_Euler.phi = Data(1)
            TAB_Config_CS3_Euler.phi2 = Data(2)

            ' The three lines after the CS3 angles are consumed but not stored.
            line = StrmR.ReadLine
            line = StrmR.ReadLine
            line = StrmR.ReadLine

            'Angles are not sorted when read as this: make them all positive. The function will take care of their negative equivalents.
            If TAB_Config_CS1_Euler.Phi1 < 0 Then TAB_Config_CS1_Euler.Phi1 += 360
            ' Negative angles are shifted into range: the first and third angles gain 360 and the
            ' middle one gains 180. For example, Phi1 = -30 becomes 330 and phi = -10 becomes 170.
            ' Each shift is applied once, so a value below -360 (or -180 for phi) stays negative.
            If TAB_Config_CS1_Euler.phi < 0 Then TAB_Config_CS1_Euler.phi += 180
            If TAB_Config_CS1_Euler.phi2 < 0 Then TAB_Config_CS1_Euler.phi2 += 360

            If TAB_Config_Map_Euler.Phi1 < 0 Then TAB_Config_Map_Euler.Phi1 += 360
            If TAB_Config_Map_Euler.phi < 0 Then TAB_Config_Map_Euler.phi += 180
            If TAB_Config_Map_Euler.phi2 < 0 Then TAB_Config_Map_Euler.phi2 += 360

            If TAB_Config_CSd_Euler.Phi1 < 0 Then TAB_Config_CSd_Euler.Phi1 += 360
            If TAB_Config_CSd_Euler.phi < 0 Then TAB_Config_CSd_Euler.phi += 180
            If TAB_Config_CSd_Euler.phi2 < 0 Then TAB_Config_CSd_Euler.phi2 += 360

            If TAB_Config_CSc_Euler.Phi1 < 0 Then TAB_Config_CSc_Euler.Phi1 += 360
            If TAB_Config_CSc_Euler.phi < 0 Then TAB_Config_CSc_Euler.phi += 180
            If TAB_Config_CSc_Euler.phi2 < 0 Then TAB_Config_CSc_Euler.phi2 += 360

            If TAB_Config_CS3_Euler.Phi1 < 0 Then TAB_Config_CS3_Euler.Phi1 += 360
            If TAB_Config_CS3_Euler.phi < 0 Then TAB_Config_CS3_Euler.phi += 180
            If TAB_Config_CS3_Euler.phi2 < 0 Then TAB_Config_CS3_Euler.phi2 += 360

            ' This is called only after all five frames have been read and shifted, so it sees
            ' their final angle values.
            TAB_Config___cmp_Transition_Matrices()


            'Apply transition matrices to compute other variables

            '___________________________________________________________TAB_Pattern

            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            ' The pattern-processing block below is present in the file only when this flag is
            ' "1"; with "0" the reader goes straight to the mask line. Any other value leaves the
            ' previous setting, which then decides whether the block is read.
            If Data(0) = "1" Then
                TAB_Pattern_Filter_Apply = True
            ElseIf Data(0) = "0" Then
                TAB_Pattern_Filter_Apply = False
            End If

            If TAB_Pattern_Filter_Apply = True Then


                line = StrmR.ReadLine
                Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                If Data(0) = "1" Then
                    TAB_Pattern_ImgBkgd_Apply = True


                    ' With the background flag at "1", the next line is consumed but its text is
                    ' not used. The background is always read from the fixed Fich_BKGD name in the
                    ' temporary folder.
                    line = StrmR.ReadLine
                    Dim Filename As String = Path_Folder_HREMtmp & Fich_BKGD

                    If Directory___Check_if_File_Exist(Filename) Then


                        TAB_Pattern_ImgBkgd_Sng1D = BKGD___Read_and_Return_Sng1D(Filename, 0, 0)

                        ' A Nothing result counts as a read failure and stops the load. After a
                        ' success, err is set back to True for the same reason as in the
                        ' calibration branch.
                        If TAB_Pattern_ImgBkgd_Sng1D Is Nothing Then
                            err = True
                        Else
                            err = False
                        End If


                        If err = True Then
                            MsgBox___Fail_OK("CONTROL FILE: error when reading the background file.")
                            StrmR.Close()
                            Exit Sub
                        End If

                        TAB_Pattern_ImgBkgd_Loaded = True
                        TAB_Pattern_ImgBkgd_Loaded_From_PrevAnalyis = True
                        err = True

                    Else
                        MsgBox___Fail_OK("CONTROL FILE: background file not found.")
                        StrmR.Close()
                        Exit Sub
                    End If


                ElseIf Data(0) = "0" Then
                    TAB_Pattern_ImgBkgd_Apply = False
                End If


                line = StrmR.ReadLine
                Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                If Data(0) = "1" Then
                    ' Like the other on/off flags here, only "1" or "0" changes the setting; other
                    ' text keeps the previous value.
                    TAB_Pattern_RemoveDeadPix = True
                ElseIf Data(0) = "0" Then
                    TAB_Pattern_RemoveDeadPix = False
                End If

                line = StrmR.ReadLine
                Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                ' Any text other than "NO_FILTERING" turns filtering on and is stored as the
                ' filter type. Only "HIGHPASSLOG_" and "FFT_BANDPASS" read a parameter line, so
                ' any other type reads no extra line.
                If Data(0) = "NO_FILTERING" Then
                    TAB_Pattern_FilterBkgd_Apply = False
                Else
                    TAB_Pattern_FilterBkgd_Apply = True
                    TAB_Pattern_FilterBkgd_Type = Data(0)
                End If

                If TAB_Pattern_FilterBkgd_Apply = True Then

                    Select Case TAB_Pattern_FilterBkgd_Type
                        Case "HIGHPASSLOG_"
                            line = StrmR.ReadLine
                            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            TAB_Pattern_HPL_Size = Data(0)

                        Case "FFT_BANDPASS"

                            line = StrmR.ReadLine
                            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            ' The field order is high frequency, low frequency, then the two
                            ' half-widths, high before low.
                            TAB_Pattern_FFT_Freq_High = Data(0)
                            TAB_Pattern_FFT_Freq_Low = Data(1)
                            TAB_Pattern_FFT_HWHM_High = Data(2)
                            TAB_Pattern_FFT_HWHM_Low = Data(3)

                    End Select

                End If


                line = StrmR.ReadLine
                Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                ' The median and Gaussian lines share one layout: a flag, then a count and a
                ' radius that are read only when the flag is "1".
                If Data(0) = "1" Then
                    TAB_Pattern_Median_Apply = True
                    TAB_Pattern_Median_Nb = Data(1)
                    TAB_Pattern_Median_Rd = Data(2)
                ElseIf Data(0) = "0" Then
                    TAB_Pattern_Median_Apply = False
                End If

                line = StrmR.ReadLine
                Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                If Data(0) = "1" Then
                    TAB_Pattern_Gaussian_Apply = True
                    TAB_Pattern_Gaussian_Nb = Data(1)
                    TAB_Pattern_Gaussian_Rd = Data(2)
                ElseIf Data(0) = "0" Then
                    TAB_Pattern_Gaussian_Apply = False
                End If

                '''''Patterns normalization
                line = StrmR.ReadLine
                Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                ' The normalization threshold line is read only inside the filtering block, so
                ' without filtering the stored threshold is left as it was.
                TAB_Pattern_NormThreshold = Data(0)

            End If

            'Check if a mask has been loaded
            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)

            ' Two flags share one line: the first turns on IB masking and the second RB masking,
            ' and either one turns on TAB_Pattern_Mask_Apply. All three are reset first, so "0 0"
            ' clears settings left by an earlier load.
            TAB_Pattern_Mask_Apply = False
            TAB_Pattern_Mask_IB = False
            If Data(0) = "1" Then
                TAB_Pattern_Mask_IB = True
                TAB_Pattern_Mask_Apply = True
            End If

            TAB_Pattern_Mask_RB = False
            If Data(1) = "1" Then
                TAB_Pattern_Mask_RB = True
                TAB_Pattern_Mask_Apply = True
            End If

            If TAB_Pattern_Mask_IB = True Then

                line = StrmR.ReadLine
                Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                TAB_Pattern_Mask_IB_Method = Data(0)

                ' Only "MASK_TKDOA" and "MASK_THRES" have a parameter line. The TKD line carries
                ' four fields and the threshold line carries a minimum and a maximum.
                Select Case TAB_Pattern_Mask_IB_Method

                    Case "MASK_TKDOA"
                        line = StrmR.ReadLine
                        Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                        TAB_Pattern_Mask_Adv_TKD_RawThr = Data(0)
                        TAB_Pattern_Mask_Adv_TKD_FiltThr = Data(1)
                        TAB_Pattern_Mask_Adv_TKD_PH_Thr = Data(2)
                        Dim TAB_Pattern_Mask_Adv_Thr_Iter As Single = Data(3)

                    Case "MASK_THRES"
                        line = StrmR.ReadLine
                        Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                        TAB_Pattern_Mask_Adv_Threshold_Min = Data(0)
                        TAB_Pattern_Mask_Adv_Threshold_Max = Data(1)

                End Select

            End If

            If TAB_Pattern_Mask_RB = True Then

                ' Read the number of agglomerations of pixels
                line = StrmR.ReadLine
                Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                ' The region count sets the grid's column count. One line per region then follows,
                ' with a name and four numbers written to rows 0 to 4 of that column, so the grid
                ' must already have at least five rows. A count of 2 reads two lines and fills
                ' columns 0 and 1.
                TAB_Pattern_Mask_RB_RegNb = Data(0)
                DataGrid_TAB_Pattern_Mask_RB.ColumnCount = TAB_Pattern_Mask_RB_RegNb

                For i = 0 To TAB_Pattern_Mask_RB_RegNb - 1
                    line = StrmR.ReadLine
                    Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                    DataGrid_TAB_Pattern_Mask_RB.Rows(0).Cells(i).Value = CStr(Data(0))
                    DataGrid_TAB_Pattern_Mask_RB.Rows(1).Cells(i).Value = CSng(Data(1))
                    DataGrid_TAB_Pattern_Mask_RB.Rows(2).Cells(i).Value = CSng(Data(2))
                    DataGrid_TAB_Pattern_Mask_RB.Rows(3).Cells(i).Value = CSng(Data(3))
                    DataGrid_TAB_Pattern_Mask_RB.Rows(4).Cells(i).Value = CSng(Data(4))
                Next

            End If
            '_________________________________________________________________
            '_______________________________________________________TAB_Analysis

            ' ""DIC Sub-Resolution""
            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            ' The sub-resolution interpolation setting takes the first field of its line.
            TAB_DIC_SR_Interp = Data(0)

            ' ""DIC initial Guess""
            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            ' The initial guess is stored Y first and X second, matching the field order in the
            ' file.
            TAB_DIC_SR_X0_Y = Data(0)
            TAB_DIC_SR_X0_X = Data(1)

            '''''''Registration algorithm
            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            TAB_DIC_IG_Method = Data(0)

            ' The cross-correlation block of ten lines is present only for the two FFT-based
            ' methods "FFT_FMT_CC" and "FFTCC_ONLY". Any other method reads none of them.
            If TAB_DIC_IG_Method = "FFT_FMT_CC" Or TAB_DIC_IG_Method = "FFTCC_ONLY" Then

                '''''CROSS-CORRELATION'''''

                line = StrmR.ReadLine
                Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                TAB_DIC_IGCC_HomoInit = Data(0)

                line = StrmR.ReadLine
                Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                TAB_DIC_IGCC_Size = Data(0)
                TAB_DIC_IGCC_SizeMin = Data(1)

                line = StrmR.ReadLine
                Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                ' The band-pass line holds a flag, then four values (high and low frequencies,
                ' high and low widths), which are read only when the flag is "1".
                If Data(0) = "1" Then
                    TAB_DIC_IGCC_BP_Apply = True
                    TAB_DIC_IGCC_BP_FHigh = Data(1)
                    TAB_DIC_IGCC_BP_F_Low = Data(2)
                    TAB_DIC_IGCC_BP_WHigh = Data(3)
                    TAB_DIC_IGCC_BP_W_Low = Data(4)
                ElseIf Data(0) = "0" Then
                    TAB_DIC_IGCC_BP_Apply = False
                End If


                line = StrmR.ReadLine
                Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                ' This line holds five FMT flags and then the angular range as the sixth field.
                ' Each flag is reset to False first, so only "1" turns it on.
                TAB_DIC_IGCC_FMT_XCFfit = False
                If Data(0) = "1" Then TAB_DIC_IGCC_FMT_XCFfit = True

                TAB_DIC_IGCC_FMT_XCFpo = False
                If Data(1) = "1" Then TAB_DIC_IGCC_FMT_XCFpo = True

                TAB_DIC_IGCC_FMT_LogPol = False
                If Data(2) = "1" Then TAB_DIC_IGCC_FMT_LogPol = True

                TAB_DIC_IGCC_FMT_RowAvg = False
                If Data(3) = "1" Then TAB_DIC_IGCC_FMT_RowAvg = True

                TAB_DIC_IGCC_FMT_Mask = False
                If Data(4) = "1" Then TAB_DIC_IGCC_FMT_Mask = True

                TAB_DIC_IGCC_FMT_AngRange = Data(5)


                line = StrmR.ReadLine
                Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                TAB_DIC_IGCC_FMT_WindowType = Data(0)

                line = StrmR.ReadLine
                Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                TAB_DIC_IGCC_FMT_WindowDim = Data(0)


                line = StrmR.ReadLine
                Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                ' The FT line holds only two flags, fit and peak option, handled the same way as
                ' the FMT flags.
                TAB_DIC_IGCC_FT_XCFfit = False
                If Data(0) = "1" Then TAB_DIC_IGCC_FT_XCFfit = True

                TAB_DIC_IGCC_FT_XCFpo = False
                If Data(1) = "1" Then TAB_DIC_IGCC_FT_XCFpo = True


                line = StrmR.ReadLine
                Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                TAB_DIC_IGCC_FT_WindowType = Data(0)

                line = StrmR.ReadLine
                Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                TAB_DIC_IGCC_FT_WindowDim = Data(0)

                line = StrmR.ReadLine
                Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                ' The XCF fit threshold comes first and its increment second.
                TAB_DIC_IGCC_FitXCF_Thr = Data(0)
                TAB_DIC_IGCC_FitXCF_Inc = Data(1)

            End If

            '''''''Registration algorithm _ Part 2
            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            TAB_DIC_SR_Algo = Data(0)

            ' Only "IC-GN" has parameters in the file: maximum iterations with the convergence
            ' criterion, then gradient method, error function, subset shape, and a size line. Any
            ' other algorithm name reads nothing further here.
            Select Case TAB_DIC_SR_Algo
                Case "IC-GN"

                    '''''DIC global parameters'''''
                    line = StrmR.ReadLine
                    Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                    TAB_DIC_SR_NbItMaxi = Data(0)

                    TAB_DIC_SR_ConvCrit = Data(1)

                    line = StrmR.ReadLine
                    Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                    TAB_DIC_SR_GradMeth = Data(0)

                    line = StrmR.ReadLine
                    Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                    TAB_DIC_SR_ErrorFct = Data(0)

                    line = StrmR.ReadLine
                    Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                    TAB_DIC_SR_Shape = Data(0)

                    line = StrmR.ReadLine
                    Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                    ' The first two fields of the size line mean height and width, or inner and
                    ' outer radius, depending on the shape. The third field is the exclude-mask
                    ' flag for every shape, so an unlisted shape still reads that flag.
                    Select Case TAB_DIC_SR_Shape
                        Case "RECTANGLE"
                            TAB_DIC_SR_Rect_H = Data(0)
                            TAB_DIC_SR_Rect_W = Data(1)
                        Case "ELLIPSE__"
                            TAB_DIC_SR_Ellipse_H = Data(0)
                            TAB_DIC_SR_Ellipse_W = Data(1)
                        Case "DONUT____"
                            TAB_DIC_SR_Donut_Rint = Data(0)
                            TAB_DIC_SR_Donut_Rext = Data(1)
                    End Select

                    TAB_DIC_SR_ExcludeMask = False
                    If Data(2) = "1" Then TAB_DIC_SR_ExcludeMask = True

            End Select

            '''''' OPTICAL DISTORTIONS CORRECTION

            '' the camera model
            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            TAB_DIC_OptDist_Model = Data(0)

            ' Only "BROWN_CONRADY_" has parameter lines: the optical centre (Y then X), then a
            ' radial line and a tangential line, each giving an order N followed by N
            ' coefficients. Other models read nothing.
            Select Case TAB_DIC_OptDist_Model
                Case "NO_CORRECTION_"

                Case "BROWN_CONRADY_"

                    line = StrmR.ReadLine
                    Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                    'optical center 
                    TAB_DIC_OptDist_Xopt_Y = Data(0)
                    TAB_DIC_OptDist_Xopt_X = Data(1)

                    line = StrmR.ReadLine
                    Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)

                    'order of radial distortion polynom
                    TAB_DIC_OptDist_BC_OrderRd = Data(0)
                    ' With order 3, the line "3 k1 k2 k3" fills Ki(0) to Ki(2) from Data(1) to
                    ' Data(3). The coefficient arrays are not resized here, so they must already
                    ' hold at least as many entries as the order read.
                    For i = 0 To TAB_DIC_OptDist_BC_OrderRd - 1
                        TAB_DIC_OptDist_BC_Ki(i) = Data(i + 1)
                    Next i

                    line = StrmR.ReadLine
                    Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                    'order of tangential distortion polynom
                    TAB_DIC_OptDist_BC_OrderTg = Data(0)
                    For i = 0 To TAB_DIC_OptDist_BC_OrderTg - 1
                        TAB_DIC_OptDist_BC_Pi(i) = Data(i + 1)
                    Next i

                Case Else
            End Select


            '''''''''Area definition

            'Define the AREA shape by which a list of grain will be defined on which resulting orientation must be average out
            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            ' The area method decides how many lines follow: none for "ALL_", a count and one
            ' grain per line for "LIST", a criterion and its thresholds for "CRIT", one line of
            ' four bounds for "RECT", and a vertex count with one X/Y line per vertex for "FREE".
            TAB_Map_Area_Method = Data(0)

            'Define the AREA shape by which a list of grain will be defined on which resulting orientation must be average out
            Select Case TAB_Map_Area_Method

                Case "ALL_"  'ALL THE SCANNED AREA

                Case "LIST"  'LIST OF GRAINS

                    line = StrmR.ReadLine
                    Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                    Dim Nbr_Grain_in_List As Integer = Data(0)

                    ' The list is cleared first so grains from an earlier load do not accumulate.
                    ' Entries are added in file order, duplicates included.
                    TAB_Map_Area_GrainList.Clear()
                    For i = 0 To Nbr_Grain_in_List - 1
                        line = StrmR.ReadLine
                        Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                        TAB_Map_Area_GrainList.Add(Data(0))
                    Next

                    TAB_Map_Area_GrainList_IsDefined = True

                    'Loading of the list is later done witht he TAB_MAP rooutine: 'TAB_Map___AnalyzedArea___Liste_des_Grains_LIST'' AS TAB_Map_Area_Method = "LIST"

                Case "CRIT"  'APPLY CRITERION ON A PARAMETER

                    line = StrmR.ReadLine
                    Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                    TAB_Map_Area_Crit = Data(0)

                    Select Case TAB_Map_Area_Crit
                        Case "SMALLER", "BIGGER_"
                            line = StrmR.ReadLine
                            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            TAB_Map_Area_Crit_Thr = Data(0)
                        Case "BETWEEN"
                            line = StrmR.ReadLine
                            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            TAB_Map_Area_Crit_Min = Data(0)
                            TAB_Map_Area_Crit_Max = Data(1)
                    End Select

                    ' For a criterion, the grain list is rebuilt at once from the thresholds just
                    ' read.
                    TAB_Map___AnalyzedArea___Liste_des_Grains_CRITERION()

                Case "RECT"

                    line = StrmR.ReadLine
                    Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                    ' Bounds are stored in file order Y1, Y2, X1, X2, and nothing here sorts them.
                    TAB_Map_Area_Rect_Y1 = Data(0)
                    TAB_Map_Area_Rect_Y2 = Data(1)
                    TAB_Map_Area_Rect_X1 = Data(2)
                    TAB_Map_Area_Rect_X2 = Data(3)

                Case "FREE"

                    line = StrmR.ReadLine
                    Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                    Dim Nbr_vertices As Integer = Data(0)

                    Dim TempPoint As PointF

                    ' Vertices are cleared first and then appended as X/Y points in file order.
                    TAB_Map_Area_FreeShape_Vertices.Clear()
                    For i = 0 To Nbr_vertices - 1
                        line = StrmR.ReadLine
                        Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                        Dim X As Single = Data(0)
                        Dim Y As Single = Data(1)
                        TempPoint.X = X
                        TempPoint.Y = Y
                        TAB_Map_Area_FreeShape_Vertices.Add(TempPoint)
                    Next

                    TAB_Map_Area_Free_IsDefined = True


            End Select
            '""Search Mode"  and "DICmode_LG"
            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            Dim Nb_Of_grains As Integer = Data(0)

            ' The grain count must equal the opened map's. A mismatch stops the load before the
            ' reference points, whose line count depends on it.
            If Nb_Of_grains <> Map_NbGrain Then
                MsgBox___Fail_OK("CONTROL FILE: the number of grain within the map indicated in the map differs from the actual one.")
                StrmR.Close()
                Exit Sub
            End If

            '''''''Reference points
            Dim patt_center_L As Point

            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            TAB_Map_Refs_Method = Data(0)

            ' For "AUTO" and "CUST", one X/Y line follows per grain and fills the default or
            ' custom table at index grain+1, so the file's first grain goes to entry 1. "UNIQ"
            ' reads one point line, then a line where only 0 or 1 changes the include-unindexed
            ' flag.
            Select Case TAB_Map_Refs_Method

                Case "AUTO"
                    For i_Grain = 0 To Nb_Of_grains - 1
                        line = StrmR.ReadLine
                        Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                        patt_center_L.X = Data(0)
                        patt_center_L.Y = Data(1)
                        Grain_Ref_Default(i_Grain + 1) = patt_center_L
                    Next

                Case "CUST"
                    For i_Grain = 0 To Nb_Of_grains - 1
                        line = StrmR.ReadLine
                        Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                        patt_center_L.X = Data(0)
                        patt_center_L.Y = Data(1)
                        Grain_Ref_Custom(i_Grain + 1) = patt_center_L
                    Next

                Case "UNIQ"
                    line = StrmR.ReadLine
                    Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                    TAB_Map_Refs_Uniq_X = Data(0)
                    TAB_Map_Refs_Uniq_Y = Data(1)

                    line = StrmR.ReadLine
                    Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                    Select Case CInt(Data(0))
                        Case 0
                            TAB_Map_Refs_Uniq_IncludeUnindexed = False
                        Case 1
                            TAB_Map_Refs_Uniq_IncludeUnindexed = True

                    End Select
            End Select

            ' This runs after every reference table has been filled from the file.
            Call HREBSD___Update_GV___Grain_Ref_HREBSD()

            '''___End of "Registration setting"

            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            TAB_Sol_Cmp_Framework = Data(0)

            line = StrmR.ReadLine
            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            TAB_Sol_Material_TractionFree = False
            ' Traction-free is on only when the first field is "1", and it is reset to False
            ' first.
            If Data(0) = "1" Then TAB_Sol_Material_TractionFree = True
            '''''''Phases index
            ReDim TAB_Sol_Material_PhaseNames(Map_NbPhase)
            ReDim TAB_Sol_Material_List_Names(Map_NbPhase)

            For id = 1 To Map_NbPhase
                ' Phase names come from the loaded EBSD data (zero-based) into the one-based
                ' array. Tabs are removed so a name can match a tab-split field of the control
                ' file, and an empty name becomes "Unnamed Phase 2" for the second phase.
                Dim CL_Nom As String = lo_EBSD.les_phases(id - 1).Nom
                CL_Nom = CL_Nom.Replace(vbTab, "")

                If CL_Nom = "" Then CL_Nom = "Unnamed Phase " & id.ToString
                TAB_Sol_Material_PhaseNames(id) = CL_Nom
            Next

            Dim NbPhase_PrevAnalysis As Integer = 1

            ' For the version value tested here, no phase-count line is present and the count
            ' stays 1. Only phase 1's material is then read and every other phase copies it below.
            ' For other versions, the count must equal the map's phase count.
            If Version <> 20210200 Then
                line = StrmR.ReadLine
                Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                NbPhase_PrevAnalysis = Data(0)

                If NbPhase_PrevAnalysis <> Map_NbPhase Then
                    MsgBox___Fail_OK("CONTROL FILE: the *.hrem file indicates " & NbPhase_PrevAnalysis & " phases, which differs from the *.ebsd.torvatro file (" & Map_NbPhase & ").")
                    StrmR.Close()

                    Exit Sub
                End If
            End If

            Dim MatID_PrevAnalysis As String = ""
            Dim MatFilename_with_Ext_PrevAnalysis As String = ""
            Dim MatFilename_strict__PrevAnalysis As String = ""
            Dim CL_MatProp As Structure_properties
            Dim tag_loaded As String = "_(Loaded)"
            For id = 1 To Map_NbPhase

                ' For each phase listed in the file, the loop reads a phase-name line (depending
                ' on Version), a material ID line and six skipped property lines. It then
                ' reconciles the material file with the material folder.
                If id <= NbPhase_PrevAnalysis Then

                    ' One version writes a phase-name line that is only consumed, and another
                    ' compares it with the map's name. The third known version has no such line,
                    ' and a Version not listed also reads no line here.
                    Select Case Version
                        Case 20210900
                            '''''''Material material
                            line = StrmR.ReadLine
                            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                        Case 20220200

                            line = StrmR.ReadLine
                            Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)

                            If Data(0) <> TAB_Sol_Material_PhaseNames(id) Then
                                ' A No answer keeps the name from the control file, and Yes leaves
                                ' the map's name in place.
                                If Not MsgBox___Warning_YesNo("Phase #" & id.ToString & " in your *.hrem file differs from information in the *.ebsd.torvatro file." & vbCrLf & vbCrLf & "*.hrem file: """ & Data(0) & """" & vbCrLf & "*.ebsd file: """ & TAB_Sol_Material_PhaseNames(id) & """" & vbCrLf & vbCrLf & "Do you want to replace it by the phase name from the *.ebsd.torvatro file?") Then

                                    TAB_Sol_Material_PhaseNames(id) = Data(0)

                                End If
                            End If

                        Case 20210200

                            ' Nothing to do

                    End Select

                    line = StrmR.ReadLine
                    Data = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)

                    MatID_PrevAnalysis = Data(0)

                    ' In the two older layouts, legacy display names are mapped to current
                    ' material IDs and unknown IDs are kept as they are. The material file is then
                    ' copied from the material folder into the temporary folder with overwrite,
                    ' and any failure of the lookup or copy is ignored, so the read below is what
                    ' reports a missing file.
                    Select Case Version

                        Case 20210200, 20210900

                            ' OLD VERSIONS: CONVERT OLD MAT NAME INTO NEW ONES
                            Select Case MatID_PrevAnalysis
                                Case "Iron (298K)"
                                    TAB_Sol_Material_List_Names(id) = "TORVATRO_Iron_Alpha_293"
                                Case "Aluminium (293K)"
                                    TAB_Sol_Material_List_Names(id) = "TORVATRO_Aluminium_293"
                                Case "GaN (298K)"
                                    TAB_Sol_Material_List_Names(id) = "TORVATRO_GaN_293"
                                Case "Silicon (298K)"
                                    TAB_Sol_Material_List_Names(id) = "TORVATRO_Silicon_293"
                                Case Else
                                    TAB_Sol_Material_List_Names(id) = MatID_PrevAnalysis
                            End Select

                            MatID_PrevAnalysis = TAB_Sol_Material_List_Names(id)

                            'Since one started from natural materials, they are present in the TORVATRO folder
                            'so we duplicate them into the present analysis folder. Since it is the name used with the keyword "Loading", there is no reason to not duplicate it and check if it exists
                            Try
                                MatFilename_with_Ext_PrevAnalysis = Material___Get_Filename_from_Material_Name(MatID_PrevAnalysis, True)

                                Directory___File_Copy_and_Rename(Path_Folder_Material, MatFilename_with_Ext_PrevAnalysis, Path_Folder_HREMtmp, "", True)

                            Catch ex As Exception

                            End Try

                        Case 20220200

                            TAB_Sol_Material_List_Names(id) = MatID_PrevAnalysis

                    End Select

                    '''''''Material elastic properties
                    line = StrmR.ReadLine
                    line = StrmR.ReadLine
                    line = StrmR.ReadLine
                    line = StrmR.ReadLine
                    line = StrmR.ReadLine
                    line = StrmR.ReadLine

                    ' The name with extension is used for file access. The strict name, without
                    ' extension, is the base for building alternative indexed names.
                    MatFilename_with_Ext_PrevAnalysis = Material___Get_Filename_from_Material_Name(MatID_PrevAnalysis, True)
                    MatFilename_strict__PrevAnalysis = Material___Get_Filename_from_Material_Name(MatID_PrevAnalysis, False)

                    ' READ its elastic constant
                    Try

                        ' The material file is read from the temporary folder. An exception stops
                        ' the load with a specific message, while a Nothing result jumps to
                        ' End_Of_Reading with err still True, so the generic message is shown and
                        ' the reader is closed.
                        CL_MatProp = Material___Read_File(Path_Folder_HREMtmp & MatFilename_with_Ext_PrevAnalysis, True)

                        If CL_MatProp Is Nothing Then
                            GoTo End_Of_Reading
                        End If

                    Catch ex As Exception
                        MsgBox___Fail_OK("CONTROL FILE: missing or corrupted material file """ & MatFilename_with_Ext_PrevAnalysis & """ in the loaded *.hrem.")
                        StrmR.Close()
                        Exit Sub
                    End Try

                    ' YesNoAdd records how the material matches the material folder: 1 means same
                    ' name and identical properties, 2 means no same-name file but another file
                    ' with the same properties, 3 means no match at all, and 4 means same name but
                    ' different or unreadable properties.
                    Dim YesNoAdd As Integer = 0
                    Dim NameToAdd As String = ""
                    Dim NameToAddStrict As String = ""
                    Dim ItsSimilarAlreadyExists As String = ""

                    If Directory___Check_if_File_Exist(Path_Folder_Material & MatFilename_with_Ext_PrevAnalysis) Then

                        'the material file exists in the TORVATRO/Material folder
                        ' Read it and check if the its properties are identical to those of the *.hrem
                        Try
                            Dim CL_MatProp_ref As Structure_properties
                            CL_MatProp_ref = Material___Read_File(Path_Folder_Material & MatFilename_with_Ext_PrevAnalysis, True)

                            If Material___Check_if_Properties_are_Identical(CL_MatProp_ref, CL_MatProp) Then
                                YesNoAdd = 1
                            Else
                                YesNoAdd = 4
                            End If
                        Catch ex As Exception
                            YesNoAdd = 4
                        End Try

                        If YesNoAdd = 4 Then

                            ' look if another index is awaible
                            Dim idx As Integer = 0

                            NameToAdd = MatFilename_with_Ext_PrevAnalysis
                            NameToAddStrict = MatFilename_strict__PrevAnalysis

                            ' This loop finds the first free indexed name. If "Steel" plus the
                            ' material extension exists, it tries "Steel_(1)", then "Steel_(2)",
                            ' and stops at the first that does not exist, with NameToAddStrict
                            ' holding the chosen name without extension.
                            While Directory___Check_if_File_Exist(Path_Folder_Material & NameToAdd)

                                idx += 1
                                NameToAddStrict = MatFilename_strict__PrevAnalysis & "_(" & idx.ToString & ")"
                                NameToAdd = NameToAddStrict & GV_EBSD.Ext_MTRX
                            End While

                        End If

                    Else
                        'search if a file having the same properties exists (regardless the given name)
                        ItsSimilarAlreadyExists = Material___Look_for_Material_having_same_Properties(CL_MatProp, Path_Folder_Material)

                        If ItsSimilarAlreadyExists = "" Then
                            YesNoAdd = 3
                        Else
                            YesNoAdd = 2
                        End If

                    End If

                    ' Cases 1 and 2 reuse an existing material file and copy nothing. Cases 3 and
                    ' 4 ask the user, then copy the file from the temporary folder into the
                    ' material folder with overwrite: on Yes under its own name (case 3) or the
                    ' free indexed name (case 4), and on No with "_(Loaded)" appended.
                    Select Case YesNoAdd

                        Case 1
                            NameToAdd = MatFilename_with_Ext_PrevAnalysis

                        Case 2
                            ' LOOK IF ANOTHER FILE HAVING THE SAME PROPERTIES ALREADY EXIST
                            NameToAdd = ItsSimilarAlreadyExists

                        Case 3
                            Dim rep As Boolean = MsgBox___YesNo("The *.hrem contains a material file """ & MatFilename_with_Ext_PrevAnalysis & """ which is not present in your TORVATRO directory. Click ""Yes"" to add it, otherwise it will appear temporarily With the tag ""loaded"".")

                            NameToAdd = MatFilename_with_Ext_PrevAnalysis
                            ' On No, the name becomes "Steel_(Loaded)" plus the material extension
                            ' when the file is "Steel".
                            If rep = False Then NameToAdd = MatFilename_strict__PrevAnalysis & tag_loaded & GV_EBSD.Ext_MTRX

                            Directory___File_Copy_and_Rename(Path_Folder_HREMtmp, MatFilename_with_Ext_PrevAnalysis, Path_Folder_Material, NameToAdd, True)

                        Case 4

                            Dim rep As Boolean = MsgBox___YesNo("CONTROL FILE: *.hrem contains """ & MatFilename_with_Ext_PrevAnalysis & """ which has the same name but different properties than the file aldready existing in your computer." & vbCrLf & "Click ""Yes"" to add it under the name """ & NameToAdd & """, otherwise it will temporary appeared in your list with the tag ""loaded"".")

                            If rep = False Then '' sinon on garde le nom actuel, et du coup on l'écrasera en terme d'index (même nom de materiau mais propriétés diffférentes c'ets normal vu qu'on ne peut pas avoir deux fois le même nom de matériau dans le dossier "Material")
                                ' The tag is appended to the indexed name found above, giving for
                                ' example "Steel_(1)_(Loaded)" plus the extension.
                                NameToAdd = NameToAddStrict & tag_loaded & GV_EBSD.Ext_MTRX
                            End If

                            Directory___File_Copy_and_Rename(Path_Folder_HREMtmp, MatFilename_with_Ext_PrevAnalysis, Path_Folder_Material, NameToAdd, True)

                    End Select

                    'DATA which matters for the 2nd (and more) iteration: file name and its properties
                    TAB_Sol_Material_List_Filename_with_Ext(id) = NameToAdd
                    TAB_Sol_Material_List_Names(id) = Material___Get_Material_Name_from_Filename(NameToAdd, True) ' it may happen that another material, than the one actually in the TORVATRO/material folder has been found (properties identical), and in this case, the filename It will be modified
                    TAB_Sol_Material_List_Propert(id) = CL_MatProp

                End If

                If id > NbPhase_PrevAnalysis Then

                    ' Phases beyond those listed in the file take phase 1's file, name and
                    ' properties. This works because phase 1 is always handled first in this same
                    ' loop.
                    TAB_Sol_Material_List_Filename_with_Ext(id) = TAB_Sol_Material_List_Filename_with_Ext(1)
                    TAB_Sol_Material_List_Names(id) = TAB_Sol_Material_List_Names(1)
                    TAB_Sol_Material_List_Propert(id) = TAB_Sol_Material_List_Propert(1)

                End If

            Next

            ' This is reached only when every section was read, and it is the one place where err
            ' becomes False.
            err = False

        Catch ex As Exception
            ' Any exception, such as a failed conversion, a missing field or reading past end of
            ' file, is caught here. It sets err and falls through to the generic message.
            err = True
        End Try

' The label is reached by normal completion, by the Catch and by the GoTo for an unreadable
' material. Early Exit Sub paths skip it because they have already shown a message and closed the
' reader.
End_Of_Reading:
        If err = True Then
            MsgBox___Fail_OK("CONTROL FILE: an error occured while reading.")
        End If

        ' The reader is closed for every path that reaches this label.
        StrmR.Close()

    End Sub

#End Region

End Class
