' Previews the header of an EBSD data file and fills the import form from it, mainly through
' read_TXT_header. The method first shows the top lines in TextBox2 and sets FichierType to 5 when
' the file starts with a NORDIF tag. For type 5 it reopens the file and reads each bracketed
' section into param_scan, then creates one default column per phase in DGW_Phases. For type 0 it
' clears the map fields and sets TablVal, ErrCol and ErrVal so the user must type the values in.
' Last, it builds LEBSD's phase array from the grid columns, so the grid has to be filled before
' that step.
Partial Public Class EBSD_Imports
    Inherits System.Windows.Forms.Form

    Public Sub read_TXT_header(filefull As String, filedir As String, filesansext As String)

        Dim line As Integer
        Dim test As Integer
        Dim comptPhase As Integer
        Dim b() As String
        Dim nb_phase As Integer


        ' init_control_import runs before any line is read, so the preview and the fields filled
        ' below start from whatever state it sets up.
        init_control_import(datafilefull_TORVATRO, DirName_TORVATRO, filesansext)


        ' This first reader is only for the text preview. It is closed after the loop, and a new
        ' reader is opened later to parse from the start of the file.
        Dim objReader As New System.IO.StreamReader(filefull)
        ' FichierType stays 0 unless the first line starts with "[NORDIF]". The later branches
        ' test this value to choose between parsing the header and asking the user for values.
        FichierType = 0


        line = 0
        ' Shows at most 500 lines. When the file has fewer lines, ReadLine returns Nothing, the
        ' Split call throws, and the Catch ends the loop, so reaching the end of the file needs no
        ' separate check.
        For linecount As Integer = 1 To 500
            Try
                sline = objReader.ReadLine()
                b = sline.Split(New Char() {CChar(" ")})
                ' DoEvents lets the form repaint while lines are added to the preview box one at a
                ' time.
                System.Windows.Forms.Application.DoEvents()
                If linecount = 1 Then
                    ' Math.Min keeps Substring in range when the first token has fewer than 8
                    ' characters. For example, an empty first line gives "" and does not match,
                    ' while "[NORDIF]" sets type 5.
                    If b(0).Substring(0, Math.Min(b(0).Length, 8)) = "[NORDIF]" Then
                        FichierType = 5
                    End If
                End If
                If test = 1 Then
                    line = line + 1
                End If
                ' Only the preview text is cut to 100 characters. Parsing reopens the file and
                ' reads the full lines.
                If sline.Length > 100 Then
                    sline = Mid(sline, 1, 100)
                End If
                ' Pads the line number to three digits: 7 becomes "007", 42 becomes "042", and 123
                ' gets no padding.
                EditZero = ""
                If linecount < 10 Then
                    EditZero = "00"
                End If
                If linecount > 9 And linecount < 100 Then
                    EditZero = "0"
                End If
                TextBox2.Text = TextBox2.Text & EditZero & CStr(linecount) & " :     " & sline & vbCrLf
                If line = 30 Then
                    Exit For
                End If
                ' Types 0 and 3 stop the preview after 50 lines. A NORDIF file keeps going up to
                ' the 500-line limit.
                If (FichierType = 0 Or FichierType = 3) And linecount = 50 Then
                    Exit For
                End If
            Catch exc As Exception
                Exit For
            End Try
        Next


        TextBox1.ReadOnly = True
        TextBox2.ReadOnly = True
        objReader.Close()

        Label17.Text = "Input File: " & datafilefull_TORVATRO
        Label2.Text = "Output File: " & FileDeSortie
        Label2.Visible = True
        Btn_noisered.Visible = True


        ' The separator is read here from the combo box. Item 1 maps to a tab, item 2 to a space,
        ' and any other item is used as its own text. Setting the selection to item 2 later in the
        ' NORDIF branch does not change the value stored here.
        separator = CB_separator.SelectedItem
        If CB_separator.SelectedItem = CB_separator.Items(1) Then
            separator = vbTab
        End If

        If CB_separator.SelectedItem = CB_separator.Items(2) Then
            separator = " "
        End If

        If FichierType = 5 Then  '.hdr nordif
            ' Opens a new reader so parsing starts at the first line again. The preview reader was
            ' already closed, and its position would have been somewhere in the middle of the
            ' file.
            objReader = New System.IO.StreamReader(filefull)

            nb_phase = 0
            ' read all lines
            Dim line_read As String
            ' Each line is checked against the section tags below. A matching section reads its
            ' own fixed number of following lines directly from objReader, so those lines never
            ' come back to this loop.
            While Not objReader.EndOfStream
                line_read = objReader.ReadLine()
                ' InStr returns a position, and any nonzero position counts as True. The match is
                ' case-sensitive, so every line that contains "Phase" adds one to nb_phase.
                If InStr(line_read, "Phase", CompareMethod.Binary) Then
                    ' Splitting on space and ']' turns a header such as "[Phase 1]" into the first
                    ' token "[Phase", which is the value the Case below matches.
                    b = line_read.Split(New Char() {CChar(" "), CChar("]"), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                    nb_phase += 1
                Else
                    ' Other lines are split on tab only. This keeps section names that contain
                    ' spaces, such as "[Electron image]", in one token.
                    b = line_read.Split(New Char() {CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                End If

                If b.Length > 0 Then
                    Select Case b(0)
                        Case "[NORDIF]"
                            'Next line contains Software, version
                            Try
                                ' Every field line is split on comma, semicolon, space and tab,
                                ' with empty entries removed, and the value is then taken by
                                ' position. For example, "Key, A B" gives Key, A, B, so b(2) is
                                ' "B". Each field has its own Try: a short or non-numeric line
                                ' leaves that field as it was, and the next field still reads the
                                ' next line.
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.NORDIF_Software_version = b(2)
                            Catch ex As Exception
                            End Try

                        Case "[Microscope]" 'the next lines contain the values for Manufacturer, Model, magnification, scan direction, voltage, working distance and tilt angle
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Microscope_Manufacturer = b(1)
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                ' The model is built from the second and third tokens, joined with
                                ' two spaces.
                                param_scan.Microscope_Model = b(1) & "  " & b(2)
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Microscope_Magnification = CSng(b(1))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Microscope_Scan_direction = b(2)
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Microscope_Accelerating_voltage = CSng(b(2))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Microscope_Working_distance = CSng(b(2))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Microscope_Tilt_angle = CSng(b(2))
                            Catch ex As Exception
                            End Try

                            ' For example, a voltage of 20 gives 1000 × 20 × (1 + 0.000979 × 20) =
                            ' 20391.6. Its square root is about 142.80, 12.26 / 142.80 is about
                            ' 0.0859, and multiplying by 10 gives about 0.859. If the voltage line
                            ' failed to parse, the previous voltage value is used here.
                            param_scan.Acquisition_settings_Lambda = CSng(12.26 / Math.Sqrt(1000.0F * param_scan.Microscope_Accelerating_voltage * (1.0 + 0.000979 * param_scan.Microscope_Accelerating_voltage)) * 10) 'electron wavelength in Angstrom = 12.26/sqrt(AccelVoltage*(1+0.000979*AccelVoltage))*10
                            ' The le_ variables receive the values just parsed, so they only
                            ' change when a "[Microscope]" section is present. The tilt axis is
                            ' always set to 1, whatever the file says.
                            le_Tension = param_scan.Microscope_Accelerating_voltage
                            le_WorkingDistance = param_scan.Microscope_Working_distance
                            le_Magnification = param_scan.Microscope_Magnification
                            le_TiltAngle = param_scan.Microscope_Tilt_angle
                            le_TiltAxis = 1

                        Case "[Signal voltages]" ' the next 2 lines contain the values for min and max signal voltages
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Signal_voltages_Minimum = CSng(b(1))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Signal_voltages_Maximum = CSng(b(1))
                            Catch ex As Exception
                            End Try

                        Case "[Deflection voltages]" ' the next 2 lines contain the values for min and max deflection voltages
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Deflection_voltages_Minimum = CSng(b(1))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Deflection_voltages_Maximum = CSng(b(1))
                            Catch ex As Exception
                            End Try

                        Case "[Electron image]" ' the next lines contain the values for Frame rate, resolution, rotation, flip X and Y axis, calibration factor and tilt axis
                            Try 'Frame rate
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Electron_image_Frame_rate = CSng(b(2))
                            Catch ex As Exception
                            End Try
                            Try ' resolution in x and y
                                ' Adding 'x' to the separators splits a value such as 480x480 into
                                ' two numbers. A line like "Resolution<tab>480x480" gives
                                ' Resolution, 480, 480, so X is b(1) and Y is b(2).
                                b = objReader.ReadLine().Split(New Char() {CChar("x"), CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Electron_image_Resolution_X = CSng(b(1))
                                param_scan.Electron_image_Resolution_Y = CSng(b(2))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Electron_image_Rotation = CSng(b(1))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                ' CBool must be able to convert the third token. If it cannot, the
                                ' exception is caught and the flag keeps its previous value.
                                param_scan.Electron_image_Flip_x_axis = CBool(b(2))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Electron_image_Flip_y_axis = CBool(b(2))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Electron_image_Calibration_factor = CSng(b(2))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Electron_image_Tilt_axis = b(2)
                            Catch ex As Exception
                            End Try

                        Case "[Aspect ratio]"
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Aspect_ratio_X = CSng(b(1))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Aspect_ratio_Y = CSng(b(1))
                            Catch ex As Exception
                            End Try

                        Case "[EBSD detector]"  ' the next 3 lines contain the values for detector model, port position, and Jumbo frames Enable
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.EBSD_detector_Model = b(1)
                            Catch ex As Exception
                                ' The detector model is the only field in this method that is
                                ' reset to an empty string when its line fails. Every other field
                                ' keeps its earlier value.
                                param_scan.EBSD_detector_Model = ""
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.EBSD_detector_Port_position = CSng(b(2))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.EBSD_detector_Jumbo_frames = CBool(b(2))
                            Catch ex As Exception
                            End Try
                            param_scan.EBSD_detector_Width_mm = 25  ' this value is a rough estimate for CY 1920x1200 detector

                        Case "[Detector angles]" ' the next 5 lines contain the values for the 3 Euler angles, azimuthal and elevation angles
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Detector_angles_Euler_1 = CSng(b(2))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Detector_angles_Euler_2 = CSng(b(2))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Detector_angles_Euler_3 = CSng(b(2))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Detector_angles_Azimuthal = CSng(b(1))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Detector_angles_Elevation = CSng(b(1))
                            Catch ex As Exception
                            End Try
                        Case "[Acquisition settings]" 'the next 4 lines contain the value for Frame rate, resolution, exposure time and gain
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Acquisition_settings_Frame_rate = CSng(b(2))
                            Catch ex As Exception
                            End Try
                            Try
                                ' Same 'x' split as the electron image resolution. The two numbers
                                ' are multiplied below to give Acquisition_settings_Nbpix.
                                b = objReader.ReadLine().Split(New Char() {CChar("x"), CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Acquisition_settings_Resolution_X = CSng(b(1))
                                param_scan.Acquisition_settings_Resolution_Y = CSng(b(2))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Acquisition_settings_Exposure_time = CSng(b(2))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Acquisition_settings_Gain = CSng(b(1))
                            Catch ex As Exception
                            End Try
                            ' The DD value is fixed here and is not read from the file.
                            param_scan.Acquisition_settings_DD = 16.5

                        Case "[Calibration settings]"
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Calibration_settings_Frame_rate = CSng(b(2))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar("x"), CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Calibration_settings_Resolution_X = CSng(b(1))
                                param_scan.Calibration_settings_Resolution_Y = CSng(b(2))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Calibration_settings_Exposure_time = CSng(b(2))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Calibration_settings_Gain = CSng(b(1))
                            Catch ex As Exception
                            End Try

                        Case "[Specimen]" 'the next 2 lines contain the values for specimen name and mounting
                            Try
                                ' Space is not a separator here, so a specimen name or mounting
                                ' text that contains spaces stays in one token.
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Specimen_Name = b(1)
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.Specimen_Mounting = b(1)
                            Catch ex As Exception
                            End Try

                        ' This case and the empty cases below consume nothing. The lines after
                        ' these headers return to the outer loop as ordinary lines and are ignored
                        ' there unless one of them matches a section tag.
                        Case "[Phase"

                        Case "[Region of interest]"

                        Case "[Area]" ' the next lines contain the values for the EBSD map area : top corner, left corner, size in mm, and number of pixels in x and y
                            Try
                                ' Parentheses are separators too, so coordinates written in
                                ' brackets split into separate tokens. Each value is taken from
                                ' the third token of its line.
                                b = objReader.ReadLine().Split(New Char() {CChar("("), CChar(")"), CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.area_top = CSng(b(2))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar("("), CChar(")"), CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.area_left = CSng(b(2))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar("("), CChar(")"), CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.area_width = CSng(b(2))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar("("), CChar(")"), CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.area_height = CSng(b(2))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.area_step_size = CSng(b(2))
                            Catch ex As Exception
                            End Try
                            Try
                                ' The count line is split on 'x' as well. The fourth token is
                                ' stored as the Y count and the fifth as the X count, so the words
                                ' before the numbers decide which tokens are used.
                                b = objReader.ReadLine().Split(New Char() {CChar("x"), CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.area_NbpixY = CInt(b(3))
                                param_scan.area_NbpixX = CInt(b(4))
                            Catch ex As Exception
                            End Try
                            Try
                                b = objReader.ReadLine().Split(New Char() {CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                param_scan.area_scantime = b(2)
                            Catch ex As Exception
                            End Try

                        Case "[Points of interest]"

                        Case "[Acquisition patterns]" ' the next lines contain the values for the position of patterns
                            ' Up to 41 positions are kept (indices 0 to 40). The first line that
                            ' fails to parse, including the end of the file, shrinks both arrays
                            ' to ii entries. If ii is 0, ReDim Preserve to -1 leaves empty arrays.
                            ' The line that ends the list has already been read here, so the
                            ' Select never sees it.
                            ReDim param_scan.Acquisition_patterns_position_X(40)
                            ReDim param_scan.Acquisition_patterns_position_Y(40)
                            For ii = 0 To 40
                                Try
                                    line_read = objReader.ReadLine()
                                    b = line_read.Split(New Char() {CChar("("), CChar(")"), CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                    param_scan.Acquisition_patterns_position_X(ii) = CSng(b(1))
                                    param_scan.Acquisition_patterns_position_Y(ii) = CSng(b(2))
                                Catch exc As Exception
                                    ' This is ii - 1 because the upper bound is one less than the
                                    ' number of entries already stored. For example, failing at ii
                                    ' = 3 keeps indices 0 to 2.
                                    ReDim Preserve param_scan.Acquisition_patterns_position_X(ii - 1)
                                    ReDim Preserve param_scan.Acquisition_patterns_position_Y(ii - 1)
                                    Exit For
                                End Try
                            Next

                        Case "[Calibration patterns]"
                            ' Works like the acquisition list, but also stores a file name for
                            ' each position. All three arrays are cut to the same length when a
                            ' line fails.
                            ReDim param_scan.Calibration_patterns_position_X(40)
                            ReDim param_scan.Calibration_patterns_position_Y(40)
                            ReDim param_scan.Calibration_patterns_File_Name(40)

                            For ii = 0 To 40
                                Try
                                    line_read = objReader.ReadLine()
                                    b = line_read.Split(New Char() {CChar("("), CChar(")"), CChar(","), CChar(";"), CChar(" "), CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                    param_scan.Calibration_patterns_position_X(ii) = CSng(b(1))
                                    param_scan.Calibration_patterns_position_Y(ii) = CSng(b(2))
                                    b = line_read.Split(New Char() {CChar(vbTab)}, StringSplitOptions.RemoveEmptyEntries)
                                    ' The second split is on tab only. The first tab-separated
                                    ' field, trimmed, is the file name, placed in DirName_TORVATRO
                                    ' with ".bmp" appended.
                                    param_scan.Calibration_patterns_File_Name(ii) = DirName_TORVATRO & "\" & Trim(b(0).Replace(vbTab, "")) & ".bmp"
                                Catch exc As Exception
                                    ReDim Preserve param_scan.Calibration_patterns_position_X(ii - 1)
                                    ReDim Preserve param_scan.Calibration_patterns_position_Y(ii - 1)
                                    ReDim Preserve param_scan.Calibration_patterns_File_Name(ii - 1)
                                    Exit For
                                End Try
                            Next

                    End Select
                End If
            End While

            ' The pattern-centre values are fixed here and are not parsed from the header.
            param_scan.Acquisition_settings_PC_X = 12
            param_scan.Acquisition_settings_PC_Y = 42

            ' For example, 200 × 150 pixels gives area_Nbpix = 30000. If the count line never
            ' parsed, the stored counts are used as they were.
            param_scan.area_Nbpix = param_scan.area_NbpixX * param_scan.area_NbpixY
            param_scan.Acquisition_settings_Nbpix = CInt(param_scan.Acquisition_settings_Resolution_X * param_scan.Acquisition_settings_Resolution_Y)
            objReader.Close()

            ' The header-line count is set to 0 and the separator selection to space, because all
            ' NORDIF settings come from the header parse rather than from column options.
            TextBoxNbLineHeader.Text = "0"

            TBoxNbPhase.Text = nb_phase.ToString
            CB_separator.SelectedItem = CB_separator.Items(2)
            TBoxNbX.Text = param_scan.area_NbpixX
            TBoxNbY.Text = param_scan.area_NbpixY
            ' The same step size is used for both X and Y because only one step value is parsed.
            TBoxStepX.Text = param_scan.area_step_size
            TBoxStepY.Text = param_scan.area_step_size


            ' Creates one grid column for each phase line counted. Rows 0 to 8 must already exist,
            ' because they are indexed directly below.
            DGW_Phases.ColumnCount = nb_phase
            Dim dbtnCell As New DataGridViewButtonCell()
            dbtnCell.FlatStyle = FlatStyle.Flat
            dbtnCell.Style.ForeColor = Color.GhostWhite
            dbtnCell.Style.BackColor = Color.DodgerBlue
            For i As Integer = 0 To nb_phase - 1 ' Default phase initialization
                ' Str puts a leading space before positive numbers, so the first header reads "#
                ' 1".
                DGW_Phases.Columns(i).HeaderText = "#" & Str(i + 1)
                DGW_Phases.Columns(i).Width = 70
                ' Default phase: lattice lengths 1, 1, 1, angles 90, 90, 90, space group 222 and a
                ' placeholder name. The phase array built at the end of the method reads these
                ' same rows.
                DGW_Phases.Rows(0).Cells(i).Value = 1
                DGW_Phases.Rows(1).Cells(i).Value = 1
                DGW_Phases.Rows(2).Cells(i).Value = 1
                DGW_Phases.Rows(3).Cells(i).Value = 90
                DGW_Phases.Rows(4).Cells(i).Value = 90
                DGW_Phases.Rows(5).Cells(i).Value = 90
                DGW_Phases.Rows(6).Cells(i).Value = 222
                DGW_Phases.Rows(7).Cells(i).Value = "Default phasis"
                ' A clone is assigned in each column, so every column has its own button cell and
                ' they do not share one instance.
                DGW_Phases.Item(i, 8) = dbtnCell.Clone
                DGW_Phases.Rows(8).Cells(i).Value = "modify..."
            Next

            ' Any exception from CtrlPhase or CtrlTable is discarded, so the method continues with
            ' the rest of the form setup.
            Try
                CtrlPhase()
                CtrlTable()
            Catch exc As Exception
            End Try
            NUDPhase.Value = 1
        End If


        lbl_columns_selection.Text = "Columns Selection"
        lbl_columns_selection.ForeColor = Color.GhostWhite
        ' Type 0 means the file has no recognised header, so every map value has to be entered by
        ' hand. Type 3 gets neither the NORDIF parse nor this reset.
        If FichierType = 0 Then
            lbl_columns_selection.Text = "Columns Selection: You need at least 4 columns (phase, Euler1, Euler2, Euler3) in your data file "
            lbl_columns_selection.ForeColor = Color.GreenYellow

            ' With NbCol at 1, every column selector is limited to column 1 until the real column
            ' count is known.
            NbCol = 1

            NUDPhase.Maximum = NbCol
            NUDEuler1.Maximum = NbCol
            NUDEuler2.Maximum = NbCol
            NUDEuler3.Maximum = NbCol
            NUDMAD.Maximum = NbCol
            NUDBC.Maximum = NbCol
            NUDBS.Maximum = NbCol
            RdBtonDegre.Checked = True

            TBoxNbX.Text = ""
            ' The box has just been emptied, so this test always holds. Indices 0 to 5 of TablVal
            ' flag, in order, X count, Y count, X step, Y step, phase count and header lines.
            If Not IsNumeric(TBoxNbX.Text) Or TBoxNbX.Text = "" Then TablVal(0) = 1
            TBoxNbY.Text = ""
            If Not IsNumeric(TBoxNbY.Text) Or TBoxNbY.Text = "" Then TablVal(1) = 1
            TBoxStepX.Text = ""
            If Not IsNumeric(TBoxStepX.Text) Or TBoxStepX.Text = "" Then TablVal(2) = 1
            TBoxStepY.Text = ""
            If Not IsNumeric(TBoxStepY.Text) Or TBoxStepY.Text = "" Then TablVal(3) = 1
            TBoxNbPhase.Text = ""
            If Not IsNumeric(TBoxNbPhase.Text) Or TBoxNbPhase.Text = "" Then TablVal(4) = 1
            TextBoxNbLineHeader.Text = ""
            If Not IsNumeric(TextBoxNbLineHeader.Text) Or TextBoxNbLineHeader.Text = "" Then TablVal(5) = 1

            TBoxNbX.BackColor = Color.OrangeRed
            TBoxNbY.BackColor = Color.OrangeRed
            TBoxStepX.BackColor = Color.OrangeRed
            TBoxStepY.BackColor = Color.OrangeRed
            TBoxNbPhase.BackColor = Color.OrangeRed
            NUDPhase.BackColor = Color.OrangeRed
            NUDEuler1.BackColor = Color.OrangeRed
            NUDEuler2.BackColor = Color.OrangeRed
            NUDEuler3.BackColor = Color.OrangeRed
            NUDMAD.BackColor = Color.OrangeRed
            NUDBC.BackColor = Color.OrangeRed
            NUDBS.BackColor = Color.OrangeRed
            TextBoxNbLineHeader.BackColor = Color.OrangeRed
            ' Setting ErrCol and ErrVal to 1 here makes the check below disable Btn_noisered for
            ' type 0 files.
            ErrCol = 1
            ErrVal = 1
        End If

        Panel6.Visible = True
        Panel17.Visible = True
        TextBox1.Visible = True

        Labelphaseinfo.Visible = True
        DGW_Phases.Visible = True

        ' The phase grid is hidden while no phase count is entered, which is always the case after
        ' the type 0 reset above.
        If TBoxNbPhase.Text = "" Then
            DGW_Phases.Visible = False
        End If

        ' The button is enabled only when all three error flags are zero.
        If ErrCol = 0 And ErrVal = 0 And ErrPhase = 0 Then
            Btn_noisered.Enabled = True
        Else
            Btn_noisered.Enabled = False
        End If
        With LEBSD
            '--------------- Lecture et Indexage des phases --------------
            '---------------------------------------------------------------
            'MAJ du Nombre de phase

            .Nbphase = NbPhase
            ' The array is sized from NbPhase, which is a different name from the local nb_phase.
            ' When NbPhase is 0, ReDim to -1 gives an empty array and the loop does not run.
            ReDim .les_phases(NbPhase - 1)
            For i As Integer = 0 To NbPhase - 1
                .les_phases(i) = New Structure_Phase()
                ' Grid rows 0 to 6 map, in order, to a, b, c, alpha, beta, gamma and the space
                ' group. The values are taken from the cells and converted when assigned.
                .les_phases(i).latt_a = DGW_Phases.Rows(0).Cells(i).Value
                .les_phases(i).Latt_b = DGW_Phases.Rows(1).Cells(i).Value
                .les_phases(i).latt_c = DGW_Phases.Rows(2).Cells(i).Value
                .les_phases(i).latt_al = DGW_Phases.Rows(3).Cells(i).Value
                .les_phases(i).latt_be = DGW_Phases.Rows(4).Cells(i).Value
                .les_phases(i).latt_ga = DGW_Phases.Rows(5).Cells(i).Value
                .les_phases(i).Spatial_Grp = DGW_Phases.Rows(6).Cells(i).Value
                .les_phases(i).Laue_Grp = comptPhase

                ' The case labels are strings, so the integer index is compared with them after
                ' conversion. Index 2 gives yellow, and any index of 7 or more gives DodgerBlue.
                Select Case i
                    Case "0"
                        .les_phases(i).couleur = Color.Red
                    Case "1"
                        .les_phases(i).couleur = Color.Blue
                    Case "2"
                        .les_phases(i).couleur = Color.Yellow
                    Case "3"
                        .les_phases(i).couleur = Color.Green
                    Case "4"
                        .les_phases(i).couleur = Color.Orange
                    Case "5"
                        .les_phases(i).couleur = Color.Cyan
                    Case "6"
                        .les_phases(i).couleur = Color.Magenta
                    Case Else
                        .les_phases(i).couleur = Color.DodgerBlue
                End Select
                ' The name is padded or cut to exactly 30 characters. For example, "Default
                ' phasis" has 14 characters, so 16 spaces are added to it.
                Dim name As String = DGW_Phases.Rows(7).Cells(i).Value.ToString
                'Name is limited to 30 caracters (more will make a crash)
                If name.Length > 30 Then
                    name = name.Substring(0, 30)
                Else
                    For jj As Integer = name.Length To 29
                        name += " "
                    Next
                End If

                .les_phases(i).Nom = name
                .flagposatom = 0

                Dim nbatom As Integer = 1
                If .flagposatom = 1 Then
                    .les_phases(i).NbAtome = nbatom
                    ReDim .les_phases(i).symbol(nbatom - 1)
                    ReDim .les_phases(i).NomAtome(nbatom - 1)
                    ReDim .les_phases(i).wyckoff_multi(nbatom - 1)
                    ReDim .les_phases(i).wyckoff_letter(nbatom - 1)
                    ReDim .les_phases(i).Coord_X(nbatom - 1)
                    ReDim .les_phases(i).Coord_Y(nbatom - 1)
                    ReDim .les_phases(i).Coord_Z(nbatom - 1)
                    ReDim .les_phases(i).Occupancy(nbatom - 1)
                    ReDim .les_phases(i).atome_couleur(nbatom - 1)
                    For j As Integer = 0 To nbatom - 1
                        .les_phases(i).symbol(j) = "Cu"
                        Dim nameB As String = "Cu de ta mere"
                        'Name is limited to 10 caracters (more will make a crash)
                        If nameB.Length > 10 Then
                            nameB = nameB.Substring(0, 9)
                        Else
                            For jj As Integer = nameB.Length To 9
                                nameB = name & " "
                            Next
                        End If
                        .les_phases(i).NomAtome(j) = nameB
                        .les_phases(i).wyckoff_multi(j) = 18
                        .les_phases(i).wyckoff_letter(j) = "f"

                        .les_phases(i).Coord_X(j) = 4
                        .les_phases(i).Coord_Y(j) = 4
                        .les_phases(i).Coord_Z(j) = 4
                        .les_phases(i).Occupancy(j) = 0.5


                        .les_phases(i).atome_couleur(j) = Color.FromArgb(255, 255, 255, 255)

                        Select Case j
                            Case "0"
                                .les_phases(i).atome_couleur(j) = Color.Yellow
                            Case "1"
                                .les_phases(i).atome_couleur(j) = Color.Cyan
                            Case "2"
                                .les_phases(i).atome_couleur(j) = Color.Magenta
                            Case "3"
                                .les_phases(i).atome_couleur(j) = Color.Orange
                            Case "4"
                                .les_phases(i).atome_couleur(j) = Color.Red
                            Case "5"
                                .les_phases(i).atome_couleur(j) = Color.Blue
                            Case "6"
                                .les_phases(i).atome_couleur(j) = Color.Green
                            Case Else
                                .les_phases(i).atome_couleur(j) = Color.DodgerBlue
                        End Select
                    Next
                End If
            Next
        End With
    End Sub

End Class
