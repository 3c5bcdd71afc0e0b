' Reads a plain-text settings file divided into bracketed section headers and fills one
' Declaration_indexation.Acquisition record with microscope, detector, scan-area and
' pattern-position settings. One StreamReader is shared by the outer line loop and every section
' branch. The outer loop only recognises headers, and each branch then pulls its own fixed number
' of following lines in a fixed order, so the field lines must follow their header in exactly that
' sequence. Each field read sits in its own Try, so a missing or malformed value leaves that field
' unchanged and parsing carries on. After the last line, a few constants are stored and pixel
' counts are derived from the parsed sizes before the record is returned.
Imports PureHDF
Imports PureHDF.Filters
Imports System.IO

Partial Public Module Indexation_Module

    ''' <summary>
    ''' Takes the path of the settings file. A missing or unreadable file makes the StreamReader
    ''' constructor throw straight to the caller, because no Try surrounds it. Sections may come in
    ''' any order, and a section absent from the file leaves its fields as the new Acquisition holds
    ''' them.
    ''' </summary>
    Public Function Open_Settings_nordif_paramscan(ByVal FileName As String) As Declaration_indexation.Acquisition
        Dim reader As New IO.StreamReader(FileName)
        Dim contents As String
        Dim array_string() As String

        ' A single record is filled in place. If a section header appears twice, its later lines
        ' overwrite the values read earlier.
        Dim acq As New Declaration_indexation.Acquisition
        ' EndOfStream is checked only here. Inside a branch, ReadLine can return Nothing at the
        ' end of the file, and calling Split on it throws an exception that the surrounding Try
        ' absorbs.
        Do Until reader.EndOfStream
            contents = reader.ReadLine
            ' A header such as "[Phase 1]" carries a number, so splitting on spaces and "]"
            ' reduces it to "[Phase" for the Select Case. InStr searches the whole line, so any
            ' line containing Phase is split this way.
            If InStr(contents, "Phase") <> 0 Then
                array_string = contents.Split({" "c, "]"c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
            Else
                ' Other lines split only on tabs, which keeps multi-word headers such as "[Signal
                ' voltages]" whole as the first token.
                array_string = contents.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            End If
            ' A blank or tab-only line gives an empty array and is skipped.
            If array_string.Length > 0 Then
                ' Only a header line can match a Case. Field lines reaching this point, such as
                ' those of ignored sections, match nothing and are passed over.
                Select Case array_string(0)
                    Case "[NORDIF]"
                        Try
                            ' Field lines split on commas, semicolons, spaces and tabs, so each
                            ' word of the label becomes its own token. The index therefore skips
                            ' the label words: index 1 follows a one-word label and index 2
                            ' follows a two-word label.
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.NORDIF_Software_version = array_string(2)
                        Catch ex As Exception
                        End Try
                    Case "[Microscope]"
                        Try
                            ' The seven lines after the header are consumed in this order whether
                            ' or not each one parses. A failed conversion still uses up its line,
                            ' so the fields that follow stay aligned.
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Microscope_Manufacturer = array_string(1)

                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            ' Spaces split the model name, so only its first two words are kept,
                            ' rejoined with two spaces. A one-word model raises an index error and
                            ' the field is left unset.
                            acq.Microscope_Model = array_string(1) + "  " + array_string(2)

                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            ' CSng parses with the current culture's number format. A value whose
                            ' decimal separator does not match it throws, the exception is
                            ' swallowed, and the field keeps its previous value.
                            acq.Microscope_Magnification = CSng(array_string(1))
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Microscope_Scan_direction = array_string(2)
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Microscope_Accelerating_voltage = CSng(array_string(2))
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Microscope_Working_distance = CSng(array_string(2))
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Microscope_Tilt_angle = CSng(array_string(2))
                        Catch ex As Exception
                        End Try
                        ' The voltage is taken in kV (multiplied by 1000), and 0.000979 per kV is
                        ' the relativistic correction. Example: 20 kV gives 12.26 / Sqrt(20000 *
                        ' 1.01958) * 10 ≈ 0.8585. It is skipped when the voltage is not positive,
                        ' so Lambda then keeps its previous value.
                        If acq.Microscope_Accelerating_voltage > 0 Then
                            acq.Acquisition_settings_Lambda = 12.26 / Math.Sqrt(1000 * acq.Microscope_Accelerating_voltage * (1 + 0.000979 * acq.Microscope_Accelerating_voltage)) * 10
                        End If
                    Case "[Signal voltages]"
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            ' Both voltage lines take the token after a one-word label; for
                            ' example, "Minimum<tab>0.5" splits to Minimum, 0.5, giving 0.5.
                            acq.Signal_voltages_Minimum = CSng(array_string(1))
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Signal_voltages_Maximum = CSng(array_string(1))
                        Catch ex As Exception
                        End Try
                    Case "[Deflection voltages]"
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Deflection_voltages_Minimum = CSng(array_string(1))
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Deflection_voltages_Maximum = CSng(array_string(1))
                        Catch ex As Exception
                        End Try
                    Case "[Electron image]"
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Electron_image_Frame_rate = CSng(array_string(2))
                        Catch ex As Exception
                        End Try
                        Try
                            ' Adding "x" as a separator turns a value such as 640x480 into two
                            ' tokens, so indexes 1 and 2 give X and Y. A lowercase x inside the
                            ' label would also split it and shift both indexes.
                            array_string = reader.ReadLine.Split({"x"c, ","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Electron_image_Resolution_X = CSng(array_string(1))
                            acq.Electron_image_Resolution_Y = CSng(array_string(2))
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Electron_image_Rotation = CSng(array_string(1))
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            ' CBool on a string accepts True or False in any case, or a numeric
                            ' string where non-zero means True. Other text throws, and the flag
                            ' keeps its previous value.
                            acq.Electron_image_Flip_x_axis = CBool(array_string(2))
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Electron_image_Flip_y_axis = CBool(array_string(2))
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Electron_image_Calibration_factor = CSng(array_string(2))
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Electron_image_Tilt_axis = array_string(2)

                        Catch ex As Exception
                        End Try
                    Case "[Aspect ratio]"
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Aspect_ratio_X = CSng(array_string(1))

                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Aspect_ratio_Y = CSng(array_string(1))

                        Catch ex As Exception
                        End Try
                    Case "[EBSD detector]"
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            ' This is the only field with a fallback: a failed read sets the model
                            ' to an empty string instead of leaving it as it was.
                            acq.EBSD_detector_Model = array_string(1)
                        Catch ex As Exception
                            acq.EBSD_detector_Model = ""
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.EBSD_detector_Port_position = CSng(array_string(2))

                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.EBSD_detector_Jumbo_frames = CBool(array_string(2))

                        Catch ex As Exception
                        End Try
                        ' The width is fixed at 25 whenever this header is met, whatever the file
                        ' contains. It is not set if the section is absent.
                        acq.EBSD_detector_Width_mm = 25
                    Case "[Detector angles]"
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Detector_angles_Euler_1 = CSng(array_string(2))

                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Detector_angles_Euler_2 = CSng(array_string(2))
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Detector_angles_Euler_3 = CSng(array_string(2))

                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            ' Azimuthal and Elevation take index 1 while the Euler angles take
                            ' index 2, so these labels are expected to be one word shorter.
                            acq.Detector_angles_Azimuthal = CSng(array_string(1))

                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Detector_angles_Elevation = CSng(array_string(1))

                        Catch ex As Exception
                        End Try
                    Case "[Acquisition settings]"
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Acquisition_settings_Frame_rate = CSng(array_string(2))
                        Catch ex As Exception
                        End Try
                        Try
                            ' As in the electron-image block, the x separator splits the
                            ' resolution pair into indexes 1 and 2. The Nbpix product after the
                            ' loop depends on both.
                            array_string = reader.ReadLine.Split({"x"c, ","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Acquisition_settings_Resolution_X = CSng(array_string(1))
                            acq.Acquisition_settings_Resolution_Y = CSng(array_string(2))
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Acquisition_settings_Exposure_time = CSng(array_string(2))
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Acquisition_settings_Gain = CSng(array_string(1))
                        Catch ex As Exception
                        End Try
                        ' DD is a constant set each time this section is met, not a value read
                        ' from the file.
                        acq.Acquisition_settings_DD = 16.5
                    Case "[Calibration settings]"
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Calibration_settings_Frame_rate = CSng(array_string(2))
                        Catch ex As Exception
                        End Try
                        Try
                            ' Same layout as the acquisition resolution; a line missing either
                            ' number leaves both fields untouched if the index error comes first.
                            array_string = reader.ReadLine.Split({"x"c, ","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Calibration_settings_Resolution_X = CSng(array_string(1))
                            acq.Calibration_settings_Resolution_Y = CSng(array_string(2))
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Calibration_settings_Exposure_time = CSng(array_string(2))
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Calibration_settings_Gain = CSng(array_string(1))
                        Catch ex As Exception
                        End Try
                    Case "[Specimen]"
                        Try
                            ' Spaces are not separators here, so a specimen name or mounting text
                            ' that contains spaces stays whole at index 1.
                            array_string = reader.ReadLine.Split({","c, ";"c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Specimen_Name = array_string(1)
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.Specimen_Mounting = array_string(1)
                        Catch ex As Exception
                        End Try

                    ' Phase, Region of interest and Points of interest sections read nothing here.
                    ' Their body lines fall back to the outer loop, which ignores them unless one
                    ' begins with a known header.
                    Case "[Phase"
                        'Do nothing
                    Case "[Region of interest]"
                        'Do nothing
                    Case "[Area]"
                        Try
                            ' Area lines also split on parentheses, so a parenthesised value still
                            ' comes out as a bare number at index 2.
                            array_string = reader.ReadLine.Split({"("c, ")"c, ","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.area_top = CSng(array_string(2))
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({"("c, ")"c, ","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.area_left = CSng(array_string(2))
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({"("c, ")"c, ","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.area_width = CSng(array_string(2))
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({"("c, ")"c, ","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.area_height = CSng(array_string(2))
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            acq.area_step_size = CSng(array_string(2))
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({"x"c, ","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            ' With the x split, the fourth token goes to NbpixY and the fifth to
                            ' NbpixX, so Y is read first. A line with fewer than five tokens
                            ' leaves both unchanged.
                            acq.area_NbpixY = CInt(array_string(3))
                            acq.area_NbpixX = CInt(array_string(4))
                        Catch ex As Exception
                        End Try
                        Try
                            array_string = reader.ReadLine.Split({","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                            ' The scan time is assigned from the raw third token without an
                            ' explicit numeric conversion.
                            acq.area_scantime = array_string(2)
                        Catch ex As Exception
                        End Try
                    Case "[Points of interest]"
                        'Do nothing
                    Case "[Acquisition patterns]"
                        ' ReDim to 40 gives 41 slots (0 to 40), so at most 41 points are read. The
                        ' loop stops at the first line that fails to parse, such as a blank line,
                        ' a following header or the end of the file.
                        ReDim acq.Acquisition_patterns_position_X(40)
                        ReDim acq.Acquisition_patterns_position_Y(40)
                        For i = 0 To 40
                            Try
                                contents = reader.ReadLine
                                array_string = contents.Split({"("c, ")"c, ","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                acq.Acquisition_patterns_position_X(i) = CSng(array_string(1))
                                acq.Acquisition_patterns_position_Y(i) = CSng(array_string(2))
                            Catch ex As Exception
                                ' The arrays are trimmed to the i points read successfully. For
                                ' example, a failure at i = 3 gives bound 2, which is three
                                ' elements, and a failure at i = 0 gives bound -1, an empty array.
                                ' The failing line has already been consumed, so the outer loop
                                ' never examines it; if it was the next header, that section is
                                ' not parsed.
                                ReDim Preserve acq.Acquisition_patterns_position_X(i - 1)
                                ReDim Preserve acq.Acquisition_patterns_position_Y(i - 1)
                                Exit For
                            End Try
                        Next
                    Case "[Calibration patterns]"
                        ' The third array holds a file name for each calibration point and is kept
                        ' the same length as the two position arrays, so one index refers to the
                        ' same pattern in all three.
                        ReDim acq.Calibration_patterns_position_X(40)
                        ReDim acq.Calibration_patterns_position_Y(40)
                        ReDim acq.Calibration_patterns_File_Name(40)
                        For i = 0 To 40
                            Try
                                contents = reader.ReadLine
                                array_string = contents.Split({"("c, ")"c, ","c, ";"c, " "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                acq.Calibration_patterns_position_X(i) = CSng(array_string(1))
                                acq.Calibration_patterns_position_Y(i) = CSng(array_string(2))
                                ' The file name is the first tab-separated field, so it may
                                ' contain spaces. It is joined to DirName_TORVATRO with a ".bmp"
                                ' extension.
                                array_string = contents.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                acq.Calibration_patterns_File_Name(i) = DirName_TORVATRO + "\" + Trim(array_string(0).Replace(vbTab, "")) + ".bmp"
                            Catch ex As Exception
                                ' All three arrays are cut at the same bound. A failure while
                                ' building the file name, after the positions were stored, still
                                ' drops that whole point.
                                ReDim Preserve acq.Calibration_patterns_position_X(i - 1)
                                ReDim Preserve acq.Calibration_patterns_position_Y(i - 1)
                                ReDim Preserve acq.Calibration_patterns_File_Name(i - 1)
                                Exit For
                            End Try
                        Next
                End Select
            End If
        Loop
        ' PC_X and PC_Y are set to these constants after parsing, so nothing in the file changes
        ' them.
        acq.Acquisition_settings_PC_X = 12.0
        acq.Acquisition_settings_PC_Y = 42.0
        ' The product uses the last values read, so NbpixX 200 and NbpixY 150 give 30000. If the
        ' area line never parsed, both factors keep whatever the record held before.
        acq.area_Nbpix = acq.area_NbpixX * acq.area_NbpixY
        ' Both factors are Single resolutions, so 640 by 480 gives 307200. A missing Acquisition
        ' settings section leaves the product built from the record's initial values.
        acq.Acquisition_settings_Nbpix = acq.Acquisition_settings_Resolution_X * acq.Acquisition_settings_Resolution_Y
        ' The reader is closed only on this normal path, releasing the file before the record is
        ' returned.
        reader.Close()
        Return acq

    End Function

End Module
