' Reads a bracket-sectioned, tab-separated settings text file line by line and copies its values
' into the shared param_scan record, then derives a few totals from them. The outer loop tokenizes
' each line and looks for a section header. On a header it reads a fixed number of following lines
' in a fixed order, one field per line. Each field is taken from a fixed token position, and a
' missing or malformed field is skipped. Pattern sections read a variable-length list into arrays
' of up to 41 entries. After the whole file is read, constants and pixel counts are filled in.
Partial Public Module Indexation_Module
    ''' <summary>
    ''' Opens FileName, fills param_scan from it, and closes the reader at the end. Nothing is reset
    ''' first, so any field the file does not supply keeps whatever param_scan held before the call.
    ''' </summary>
    Sub Open_Settings_nordif(ByVal FileName As String)
        Dim SR As System.IO.StreamReader
        Try
            SR = New System.IO.StreamReader(FileName)
        Catch ex As Exception
            Dim msg As String = "The file SETTINGS.TXT has to be in the same directory than the kiku.torvatro file."
            Dim result As DialogResult = New MessageBox(msg, True, True, "echec").ShowDialog()
            If (result = DialogResult.Yes) Then
            End If
            If (result = DialogResult.No) Then
            End If
            ' If the file cannot be opened, a dialog is shown and the method returns without
            ' reading anything or changing param_scan.
            Exit Sub
        End Try
        Dim line As String
        Dim Words() As String

        ' Each pass reads one line as a possible section header. Section bodies are consumed
        ' inside the Select, so the loop only resumes at the line after a section's last expected
        ' field.
        While (SR.EndOfStream = False)
            line = CStr(SR.ReadLine())
            ' Lines containing "Phase" (case-sensitive) are split on space, ']' and tab, so a
            ' header like "[Phase 1]" yields "[Phase" as its first token. All other lines are
            ' split on tab only, so headers with spaces such as "[Signal voltages]" stay one token
            ' and can match the Case labels exactly.
            If (InStr(line, "Phase", CompareMethod.Binary) <> 0) Then Words = line.Split((" ]" + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries) Else Words = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
            ' Blank lines and tab-only lines give no tokens and are skipped here.
            If (Words.Length > 0) Then
                Select Case Words(0)
                    Case "[NORDIF]"
                        Try
                            ' Field lines are split on comma, semicolon, space and tab, so a
                            ' two-word key pushes the value to index 2. For example, "Accelerating
                            ' voltage<TAB>20<TAB>kV" gives "Accelerating","voltage","20","kV", and
                            ' Words(2) is 20. A one-word key such as "Magnification<TAB>500" has
                            ' its value at index 1. If the line is short, the index throws, the
                            ' empty Catch swallows it, and the field is left unchanged. At end of
                            ' stream ReadLine returns Nothing and the Split call throws, which is
                            ' also swallowed.
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.NORDIF_Software_version = Words(2)
                        Catch ex As Exception
                        End Try

                    ' The section is read strictly by position: the seven lines after the header
                    ' must appear in exactly this order. Otherwise values land in the wrong fields
                    ' or fail to parse.
                    Case "[Microscope]"
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Microscope_Manufacturer = Words(1)
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            ' The model is built from two tokens joined by two spaces, because the
                            ' space separator splits a multi-word model name.
                            param_scan.Microscope_Model = Words(1) & "  " & Words(2)
                        Catch ex As Exception
                        End Try

                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            ' CSng parses with the current culture's decimal separator. A value
                            ' that does not parse throws and is swallowed, keeping the previous
                            ' magnification.
                            param_scan.Microscope_Magnification = CSng(Words(1))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Microscope_Scan_direction = Words(2)
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Microscope_Accelerating_voltage = CSng(Words(2))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Microscope_Working_distance = CSng(Words(2))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Microscope_Tilt_angle = CSng(Words(2))
                        Catch ex As Exception
                        End Try
                        ' The guard keeps the square root's argument positive and the divisor
                        ' nonzero. With voltage 20, 1000*20*(1+0.000979*20) = 20391.6, its square
                        ' root is about 142.80, 12.26/142.80 is about 0.08585, and times 10 gives
                        ' about 0.8585. If the voltage line failed to parse, Lambda keeps its
                        ' prior value.
                        If (param_scan.Microscope_Accelerating_voltage > 0) Then
                            param_scan.Acquisition_settings_Lambda = CSng(12.26 / Math.Sqrt(1000 * param_scan.Microscope_Accelerating_voltage * (1 + 0.000979 * param_scan.Microscope_Accelerating_voltage)) * 10)
                        End If

                    Case "[Signal voltages]"
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Signal_voltages_Minimum = CSng(Words(1))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Signal_voltages_Maximum = CSng(Words(1))
                        Catch ex As Exception
                        End Try

                    Case "[Deflection voltages]"
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Deflection_voltages_Minimum = CSng(Words(1))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Deflection_voltages_Maximum = CSng(Words(1))
                        Catch ex As Exception
                        End Try

                    Case "[Electron image]"
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Electron_image_Frame_rate = CSng(Words(2))
                        Catch ex As Exception
                        End Try
                        Try
                            ' "x" is added as a separator so a resolution written as "640x480"
                            ' splits into two numbers. For "Resolution<TAB>640x480", Words(1)=640
                            ' and Words(2)=480.
                            Words = SR.ReadLine().Split(("x,; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Electron_image_Resolution_X = CSng(Words(1))
                            param_scan.Electron_image_Resolution_Y = CSng(Words(2))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Electron_image_Rotation = CSng(Words(1))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            ' CBool accepts "True"/"False" or a number. Any other text throws and
                            ' leaves the flag unchanged.
                            param_scan.Electron_image_Flip_x_axis = CBool(Words(2))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Electron_image_Flip_y_axis = CBool(Words(2))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Electron_image_Calibration_factor = CSng(Words(2))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Electron_image_Tilt_axis = Words(2)
                        Catch ex As Exception
                        End Try

                    Case "[Aspect ratio]"
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Aspect_ratio_X = CSng(Words(1))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Aspect_ratio_Y = CSng(Words(1))
                        Catch ex As Exception
                        End Try

                    Case "[EBSD detector]"
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.EBSD_detector_Model = Words(1)
                        Catch ex As Exception
                            ' Unlike the other fields, a failed model read sets an empty string
                            ' rather than keeping the old value.
                            param_scan.EBSD_detector_Model = ""
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.EBSD_detector_Port_position = CSng(Words(2))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.EBSD_detector_Jumbo_frames = CBool(Words(2))
                        Catch ex As Exception
                        End Try
                        ' This width is fixed whenever the section is present and is not read from
                        ' the file.
                        param_scan.EBSD_detector_Width_mm = 25

                    Case "[Detector angles]"
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Detector_angles_Euler_1 = CSng(Words(2))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Detector_angles_Euler_2 = CSng(Words(2))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Detector_angles_Euler_3 = CSng(Words(2))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Detector_angles_Azimuthal = CSng(Words(1))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Detector_angles_Elevation = CSng(Words(1))
                        Catch ex As Exception
                        End Try

                    Case "[Acquisition settings]"
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Acquisition_settings_Frame_rate = CSng(Words(2))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split(("x,; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Acquisition_settings_Resolution_X = CSng(Words(1))
                            param_scan.Acquisition_settings_Resolution_Y = CSng(Words(2))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Acquisition_settings_Exposure_time = CSng(Words(2))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Acquisition_settings_Gain = CSng(Words(1))
                        Catch ex As Exception
                        End Try
                        ' DD is a fixed value set whenever this section is present, independent of
                        ' the file's lines.
                        param_scan.Acquisition_settings_DD = 16.5

                    Case "[Calibration settings]"
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Calibration_settings_Frame_rate = CSng(Words(2))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split(("x,; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Calibration_settings_Resolution_X = CSng(Words(1))
                            param_scan.Calibration_settings_Resolution_Y = CSng(Words(2))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Calibration_settings_Exposure_time = CSng(Words(2))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Calibration_settings_Gain = CSng(Words(1))
                        Catch ex As Exception
                        End Try

                    Case "[Specimen]"
                        Try
                            ' Space is not a separator here, so a specimen name containing spaces
                            ' survives as one token. "Name<TAB>my sample" gives Words(1) = "my
                            ' sample".
                            Words = SR.ReadLine().Split((",;" + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Specimen_Name = Words(1)
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((",;" + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.Specimen_Mounting = Words(1)
                        Catch ex As Exception
                        End Try

                    ' These Case labels have no body. The header line is accepted and nothing else
                    ' is read, so the section's following lines return to the outer loop, where
                    ' they match no header and are ignored. VB Case blocks do not fall through, so
                    ' "[Phase" does not run the "[Region of interest]" code.
                    Case "[Phase"
                    Case "[Region of interest]"
                        'ONLY ONE AREA 

                    Case "[Area]"
                        Try
                            ' Parentheses are added as separators so a value written inside
                            ' brackets becomes a bare token. Each of these four lines is read at
                            ' index 2.
                            Words = SR.ReadLine().Split(("(),; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.area_top = CSng(Words(2))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split(("(),; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.area_left = CSng(Words(2))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split(("(),; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.area_width = CSng(Words(2))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split(("(),; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.area_height = CSng(Words(2))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.area_step_size = CSng(Words(2))
                        Catch ex As Exception
                        End Try
                        Try
                            ' With "x" as a separator, token 3 is stored as the Y count and token
                            ' 4 as the X count. This is the reverse of the X-then-Y order used by
                            ' the other resolution reads. The two counts later multiply into
                            ' area_Nbpix.
                            Words = SR.ReadLine().Split(("x,; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            param_scan.area_NbpixY = CInt(Words(3))
                            param_scan.area_NbpixX = CInt(Words(4))
                        Catch ex As Exception
                        End Try
                        Try
                            Words = SR.ReadLine().Split((", ; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                            ' The scan time is kept as text, so no numeric parsing or culture
                            ' rules apply.
                            param_scan.area_scantime = Words(2)
                        Catch ex As Exception
                        End Try

                    Case "[Points of interest]"
                    Case "[Acquisition patterns]"
                        ' The arrays are sized for 41 entries (indices 0 to 40) and then trimmed
                        ' to the number actually parsed.
                        ReDim param_scan.Acquisition_patterns_position_X(40)
                        ReDim param_scan.Acquisition_patterns_position_Y(40)
                        ' The list has no count or terminator of its own. It ends at the first
                        ' line whose tokens 1 and 2 are not both numbers, or at end of stream.
                        For i As Integer = 0 To 40
                            Try
                                line = SR.ReadLine()
                                Words = line.Split(("(),; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Acquisition_patterns_position_X(i) = CSng(Words(1))
                                param_scan.Acquisition_patterns_position_Y(i) = CSng(Words(2))
                            Catch ex As Exception
                                ' On the first failure at index i, the arrays are cut to i
                                ' entries. A failure at i=0 gives ReDim Preserve(-1), which is an
                                ' empty array. The line that ended the list has already been
                                ' consumed here, so the outer loop never sees it, even if it is
                                ' the next section header. If all 41 lines parse, no trim happens,
                                ' and any further entries are read by the outer loop as ordinary
                                ' lines.
                                ReDim Preserve param_scan.Acquisition_patterns_position_X(i - 1)
                                ReDim Preserve param_scan.Acquisition_patterns_position_Y(i - 1)
                                Exit For
                            End Try
                        Next

                    Case "[Calibration patterns]"
                        ReDim param_scan.Calibration_patterns_position_X(40)
                        ReDim param_scan.Calibration_patterns_position_Y(40)
                        ReDim param_scan.Calibration_patterns_File_Name(40)
                        Dim ii As Integer
                        For ii = 0 To 40
                            Try
                                line = SR.ReadLine()
                                ' Each line is parsed twice. For "P01<TAB>(0.5,0.3)", the bracket
                                ' split gives "P01","0.5","0.3", so X=0.5 and Y=0.3. The tab-only
                                ' split then gives "P01" as the first field, which becomes
                                ' DirName_TORVATRO\P01.bmp.
                                Words = line.Split(("(),; " + vbTab).ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Calibration_patterns_position_X(ii) = CSng(Words(1))
                                param_scan.Calibration_patterns_position_Y(ii) = CSng(Words(2))

                                Words = line.Split({vbTab}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Calibration_patterns_File_Name(ii) = DirName_TORVATRO & "\" & Trim(Words(0).Replace(vbTab, "")) & ".bmp"
                            Catch ex As Exception
                                ' The three arrays are trimmed together, so they always stay the
                                ' same length and stay index-aligned. The same rules hold for a
                                ' zero-length result and a consumed terminator line as in the
                                ' acquisition list.
                                ReDim Preserve param_scan.Calibration_patterns_position_X(ii - 1)
                                ReDim Preserve param_scan.Calibration_patterns_position_Y(ii - 1)
                                ReDim Preserve param_scan.Calibration_patterns_File_Name(ii - 1)
                                Exit For
                            End Try
                        Next
                End Select
            End If
        End While
        ' These two values are fixed after reading and overwrite anything the file might imply.
        param_scan.Acquisition_settings_PC_X = 12
        param_scan.Acquisition_settings_PC_Y = 42
        ' The product is computed even if the Area section was missing, in which case it uses
        ' whatever counts param_scan already held, for example 0 from an unset field.
        param_scan.area_Nbpix = param_scan.area_NbpixX * param_scan.area_NbpixY
        ' The Single product is converted with CInt, which rounds half to even. For 640 by 480 the
        ' result is 307200.
        param_scan.Acquisition_settings_Nbpix = CInt(param_scan.Acquisition_settings_Resolution_X * param_scan.Acquisition_settings_Resolution_Y)
        SR.Close()
    End Sub

End Module
