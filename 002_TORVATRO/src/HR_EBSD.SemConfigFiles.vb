' Keeps named SEM setups in a plain-text file at Path_Folder_ATEXexe & Fich_INIconfig and moves
' them between that file, the TAB_Config fields and the configuration combo box. RefreshList reads
' and checks the whole file and, if every block passes, fills CBox_TAB_Config_ConfigurationName
' with the setup names; ReadConfig then finds one block by name and copies its 17 fields into the
' TAB_Config fields; Save_New_Config goes the other way, rewriting the file with the current
' TAB_Config fields appended as a new block before "endoffile". All three use the same layout: an
' 8-line header, a name line plus a tab-separated parameter line per block, and a closing
' "endoffile". Save_New_Config and ReadConfig apply the same token mapping in opposite directions.
' Save_New_Config and ReadConfig set err True first and clear it only on success, RefreshList does
' the same once the file is open, and message boxes appear only when show_msg is True, except for
' the not-found message in ReadConfig.
Imports System.IO

Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists the setups in the settings file and checks it. The file has an 8-line header, then a
    ''' two-line block per setup (name line, then a tab-separated line of 17 parameters), and ends
    ''' with a line "endoffile". Parsing stops at the first problem found, so at most one message is
    ''' shown per block.
    ''' </summary>
    Private Sub TAB_Config___SEMconfig_File___RefreshList(ByRef err As Boolean, Optional show_msg As Boolean = True)
        ' Declared outside the Try so the Catch can close the reader when an exception comes after
        ' it was opened; it stays Nothing if opening the file fails.
        Dim config_file As StreamReader = Nothing
        ' If the file cannot be opened, the exception comes before err is set below, so err keeps
        ' whatever value the caller passed in.
        Try
            ' read the config file
            config_file = New StreamReader(Path_Folder_ATEXexe & Fich_INIconfig)
            ' err only becomes False when "endoffile" is reached with every block before it valid.
            err = True
            Dim ligne As String = ""
            ' Names are gathered here first and copied to the combo box only after the whole file
            ' has been read and checked.
            Dim config_names As New List(Of String)
            Dim stop_read As Boolean = False
            ' Counts the lines read so far, so after each ReadLine it holds that line's 1-based
            ' number for the messages.
            Dim ln_count As Integer = 0
            'read header
            'line 1
            ligne = config_file.ReadLine
            ln_count += 1
            ' The match is exact and case-sensitive. Reading goes on to the line-8 check even
            ' after this fails, so both header messages can appear.
            If ligne <> "SEMconfig" Then
                If show_msg = True Then
                    MsgBox___Fail_OK("An Error occured While importing your SEM configurations. Incorrect header, ""SEMconfig"" expected at line 1. Please check your """ & Fich_INIconfig & """ In the directory where TORVATRO Is installed.")
                End If
                ' Setting stop_read skips the block loop but not the remaining header reads below.
                stop_read = True
            End If
            'lines 2-7
            ligne = config_file.ReadLine
            ln_count += 1
            ligne = config_file.ReadLine
            ln_count += 1
            ligne = config_file.ReadLine
            ln_count += 1
            ligne = config_file.ReadLine
            ln_count += 1
            ligne = config_file.ReadLine
            ln_count += 1
            ligne = config_file.ReadLine
            ln_count += 1
            'line 8
            ligne = config_file.ReadLine
            ln_count += 1
            ' LCase makes this check case-insensitive, so "Header End" passes. A file shorter than
            ' eight lines fails here too, because ReadLine returns Nothing and VB compares Nothing
            ' as an empty string.
            If LCase(ligne) <> "header end" Then
                If show_msg = True Then
                    MsgBox___Fail_OK("An Error occured While importing your SEM configurations. Incorrect header (8 lines expected, 1St:  ""SEMconfig"", 2-7th: comments, 8th: ""header end""). Please check your """ & Fich_INIconfig & """ in the directory where TORVATRO Is installed.")
                End If
                stop_read = True
            End If


            While stop_read = False
                ligne = config_file.ReadLine
                ln_count += 1
                ' If the file ends without "endoffile", ReadLine returns Nothing. That Nothing is
                ' added as a name, and splitting the missing parameter line then throws, so the
                ' run ends in the Catch with err still True.
                If ligne = "endoffile" Then
                    stop_read = True
                    ' Success needs this line; any text after it is never read.
                    err = False
                Else
                    'read configuration names
                    config_names.Add(ligne)
                    'read configuration parameters
                    Dim line_param As String = config_file.ReadLine
                    ' A name line is never checked, so an empty line or a repeated name is
                    ' accepted as a setup name.
                    ln_count += 1
                    ' RemoveEmptyEntries merges consecutive tabs, so empty fields are not counted.
                    ' Only tabs separate fields; spaces stay inside a field.
                    Dim args() As String = line_param.Split(New String() {vbTab}, StringSplitOptions.RemoveEmptyEntries)
                    ' Field order, shared with Save_New_Config and ReadConfig: 0 geometry type,
                    ' 1-3 CS1 Euler, 4 CS1 tilt axis, 5-7 map Euler, 8 scan rotation direction, 9
                    ' scan rotation offset, 10-12 CSd Euler, 13 CSd tilt axis, 14-16 CS3 Euler.
                    ' ln_count here is the number of the parameter line.
                    If args.Count <> 17 Then
                        If show_msg = True Then
                            MsgBox___Fail_OK("An error occured while importing your SEM configurations. Wrong number of parameters at line " & ln_count.ToString & " (17 expected / " & args.Count.ToString & " detected). Please check your """ & Fich_INIconfig & """ in the directory where TORVATRO Is installed.")
                        End If
                        err = True
                        stop_read = True
                    Else
                        ' msg and msg_end wrap the specific text of whichever check fails below.
                        Dim msg As String = "An error occured while importing your SEM configurations. "
                        Dim msg_end As String = " Please check your """ & Fich_INIconfig & """ in the directory where TORVATRO Is installed."
                        ' Checks run from field 0 upward and stop at the first failure. The
                        ' numbers in the messages are 1-based, so args(i) is reported as parameter
                        ' #i+1.
                        If args(0) <> "EBSD" And args(0) <> "OATKD" And args(0) <> "TKD" Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #1 at line " & ln_count.ToString & " has To be ""EBSD"", ""TKD"" Or ""OATKD""." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf IsNumeric(args(1)) = False Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #2 at line " & ln_count.ToString & " Is Not a number." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf CSng(args(1)) < 0 Or CSng(args(1)) > 360 Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #2 at line " & ln_count.ToString & " has to be in range  [0, 360]." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf IsNumeric(args(2)) = False Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #3 at line " & ln_count.ToString & " Is Not a number." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf CSng(args(2)) < 0 Or CSng(args(2)) > 180 Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #3 at line " & ln_count.ToString & " has to be in range  [0, 180]." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf IsNumeric(args(3)) = False Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #4 at line " & ln_count.ToString & " Is Not a number." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf CSng(args(3)) < 0 Or CSng(args(3)) > 360 Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #4 at line " & ln_count.ToString & " has to be in range  [0, 360]." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf args(4) <> "X" And args(4) <> "Y" And args(4) <> "Z" And args(4) <> "-X" And args(4) <> "-Y" And args(4) <> "-Z" Then
                            If show_msg = True Then
                                MsgBox___Fail_OK("An Error occured While importing your SEM configurations. Parameter #5 at line " & ln_count.ToString & " has To be ""X"", ""-X"", ""Y"", ""-Y"", ""Z"" Or ""-Z""." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf IsNumeric(args(5)) = False Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #6 at line " & ln_count.ToString & " Is Not a number." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf CSng(args(5)) < 0 Or CSng(args(5)) > 360 Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #6 at line " & ln_count.ToString & " has to be in range  [0, 360]." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf IsNumeric(args(6)) = False Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #7 at line " & ln_count.ToString & " Is Not a number." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf CSng(args(6)) < 0 Or CSng(args(6)) > 180 Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #7 at line " & ln_count.ToString & " has to be in range  [0, 180]." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf IsNumeric(args(7)) = False Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #8 at line " & ln_count.ToString & " Is Not a number." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf CSng(args(7)) < 0 Or CSng(args(7)) > 360 Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #8 at line " & ln_count.ToString & " has to be in range  [0, 360]." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf args(8) <> "1" And args(8) <> "-1" Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #9 at line " & ln_count.ToString & " has To be ""-1"" Or ""1""." & msg_end)
                            End If
                            err = True
                            stop_read = True

                        ElseIf IsNumeric(args(9)) = False Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #10 at line " & ln_count.ToString & " Is Not a number." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf CSng(args(9)) < -360 Or CSng(args(9)) > 360 Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #10 at line " & ln_count.ToString & " has to be in range  [-360, 360]." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf IsNumeric(args(10)) = False Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #11 at line " & ln_count.ToString & " Is Not a number." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf CSng(args(10)) < 0 Or CSng(args(10)) > 360 Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #11 at line " & ln_count.ToString & " has to be in range  [0, 360]." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf IsNumeric(args(11)) = False Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #12 at line " & ln_count.ToString & " Is Not a number." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf CSng(args(11)) < 0 Or CSng(args(11)) > 180 Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #12 at line " & ln_count.ToString & " has to be in range  [0, 180]." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf IsNumeric(args(12)) = False Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #13 at line " & ln_count.ToString & " Is Not a number." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf CSng(args(12)) < 0 Or CSng(args(12)) > 360 Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #13 at line " & ln_count.ToString & " has to be in range  [0, 360]." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf args(13) <> "X" And args(13) <> "Y" And args(13) <> "Z" And args(13) <> "-X" And args(13) <> "-Y" And args(13) <> "-Z" Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #14 at line " & ln_count.ToString & " has To be ""X"", ""-X"", ""Y"", ""-Y"", ""Z"" Or ""-Z""." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf IsNumeric(args(14)) = False Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #15 at line " & ln_count.ToString & " Is Not a number." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf CSng(args(14)) < 0 Or CSng(args(14)) > 360 Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #15 at line " & ln_count.ToString & " has to be in range  [0, 360]." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf IsNumeric(args(15)) = False Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #16 at line " & ln_count.ToString & " Is Not a number." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf CSng(args(15)) < 0 Or CSng(args(15)) > 180 Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #16 at line " & ln_count.ToString & " has to be in range  [0, 180]." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf IsNumeric(args(16)) = False Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #17 at line " & ln_count.ToString & " Is Not a number." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        ElseIf CSng(args(16)) < 0 Or CSng(args(16)) > 360 Then
                            If show_msg = True Then
                                MsgBox___Fail_OK(msg & "Parameter #17 at line " & ln_count.ToString & " has to be in range  [0, 360]." & msg_end)
                            End If
                            err = True
                            stop_read = True
                        End If
                    End If
                End If
            End While

            ' Closed on the normal path; the Catch closes it when an exception cuts the read
            ' short.
            config_file.Close()

            ' The list is emptied before err is tested, so any validation failure leaves the combo
            ' box empty. An exception skips this line, so the combo box keeps its previous
            ' content.
            CBox_TAB_Config_ConfigurationName.Items.Clear()
            If err = False Then
                ' A valid header followed directly by "endoffile" gets here with err False, so the
                ' caller sees success even though this message reports no setups.
                If config_names.Count = 0 Then
                    If show_msg = True Then
                        MsgBox___Fail_OK("An Error occured While importing your SEM configurations. No configuration found. Please check your """ & Fich_INIconfig & """ in the directory where TORVATRO Is installed.")
                    End If
                Else
                    ' Names go in file order, so combo box positions follow block order; a name
                    ' repeated in the file appears that many times.
                    For Each nom In config_names
                        CBox_TAB_Config_ConfigurationName.Items.Add(nom)
                    Next
                    If show_msg = True Then
                        MsgBox___Success_OK("Your list Of SEM configurations have been successfully.")
                    End If
                End If
            End If

        Catch ex As Exception
            ' Covers a missing file as well as parse failures; the reader is closed only if it was
            ' opened.
            If config_file IsNot Nothing Then config_file.Close()
            If show_msg = True Then
                MsgBox___Fail_OK("An Error occured While importing your SEM configurations. Please check your """ & Fich_INIconfig & """ in the directory where TORVATRO Is installed.")
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Appends the current setup to the settings file under new_config_name. The name is ByRef and
    ''' returns the name actually used. The header and existing blocks are copied without being
    ''' checked.
    ''' </summary>
    Private Sub TAB_Config___SEMconfig_File___Save_New_Config(ByRef err As Boolean, ByRef new_config_name As String, Optional show_msg As Boolean = True)
        Try
            ' Set before any file work, so every exception path leaves err True.
            err = True

            ' Holds each line as read, and Nothing once the end of the file is passed.
            Dim repeat_STR As String

            'read the file config and store it memory
            Dim repeat_int As Integer = -1
            Dim stop_read As Boolean = False
            ' The whole file is held in memory because it is deleted and written again from this
            ' list.
            Dim config_file_STR As New List(Of String)
            Dim config_file_r_B As New StreamReader(Path_Folder_ATEXexe & Fich_INIconfig)
            ' The line that ends the loop ("endoffile" or the Nothing returned at end of file) is
            ' stored too, and is removed just below.
            While (stop_read = False)
                repeat_STR = config_file_r_B.ReadLine
                ' Tracks the index of the last stored line, which after the loop is the stop line
                ' removed below.
                repeat_int += 1
                config_file_STR.Add(repeat_STR)
                ' Stops at the first "endoffile" or at end of file; lines after "endoffile" are
                ' neither stored nor written back.
                If repeat_STR = "endoffile" Or repeat_STR Is Nothing Then
                    stop_read = True
                End If
            End While
            ' Closed before the file is deleted and rewritten below, so the delete does not meet
            ' this reader's open handle.
            config_file_r_B.Close()
            'delete "endoffile" string (will be added later)
            config_file_STR.RemoveAt(repeat_int)
            repeat_int -= 1

            'if config already exist get a new name for configuration name
            If new_config_name = "" Or config_file_STR.Contains(new_config_name) = True Then
                ' Contains compares whole lines, so a name equal to any stored line, header or
                ' parameter line included, counts as taken. A name "SEMconfig" is replaced, and an
                ' empty name becomes the first free "New configuration #n".
                repeat_int = 1
                stop_read = False
                While stop_read = False
                    ' Takes the smallest n from 1 up that is not already a line. With "#1" and
                    ' "#2" present, the new name is "New configuration #3".
                    new_config_name = "New configuration #" & repeat_int.ToString
                    If config_file_STR.Contains(new_config_name) = True Then
                        repeat_int += 1
                    Else
                        stop_read = True
                    End If
                End While
            End If

            ' appen the new config to memory config variable
            System.IO.File.Delete(Path_Folder_ATEXexe & Fich_INIconfig)
            ' A new file is created at the same path; its content is the stored lines, then the
            ' new block, then "endoffile".
            Dim config_file_w_B As New StreamWriter(Path_Folder_ATEXexe & Fich_INIconfig)
            ' Writes the header and existing blocks back in their original order.
            For Each repeat_config_STR In config_file_STR
                config_file_w_B.WriteLine(repeat_config_STR)
            Next repeat_config_STR
            ' The name line comes first and the parameter line second, the order in which
            ' RefreshList and ReadConfig read a block.
            config_file_w_B.WriteLine(new_config_name)

            ' add new config
            Dim line_param As String = ""
            'SEM Config
            Select Case TAB_Config_SEMConfig
                ' Internal codes are padded with underscores to six characters; the file holds the
                ' short tokens that RefreshList accepts.
                Case Is = "EBSD__" : line_param = "EBSD"
                Case Is = "TKD___" : line_param = "TKD"
                Case Is = "TKDOA_" : line_param = "OATKD"
            End Select
            'X1 Euler
            line_param += vbTab & TAB_Config_CS1_Euler.phi1.ToString & vbTab & TAB_Config_CS1_Euler.phi.ToString & vbTab & TAB_Config_CS1_Euler.phi2.ToString
            'X1 Tilt Axis
            Select Case TAB_Config_CS1_TiltAxis
                ' Internal axis codes end in 1 for CS1; only the sign and the letter are written,
                ' as field 4.
                Case Is = "X1" : line_param += vbTab & "X"
                Case Is = "Y1" : line_param += vbTab & "Y"
                Case Is = "Z1" : line_param += vbTab & "Z"
                Case Is = "-X1" : line_param += vbTab & "-X"
                Case Is = "-Y1" : line_param += vbTab & "-Y"
                Case Is = "-Z1" : line_param += vbTab & "-Z"
            End Select
            'Tmap Euler
            line_param += vbTab & TAB_Config_Map_Euler.phi1.ToString & vbTab & TAB_Config_Map_Euler.phi.ToString & vbTab & TAB_Config_Map_Euler.phi2.ToString
            'ScanRot Direction / Offset
            line_param += vbTab & TAB_Config_Map_ScanRot_Direction.ToString & vbTab & TAB_Config_Map_ScanRot_Offset.ToString
            'Xd Euler
            line_param += vbTab & TAB_Config_CSd_Euler.phi1.ToString & vbTab & TAB_Config_CSd_Euler.phi.ToString & vbTab & TAB_Config_CSd_Euler.phi2.ToString
            'Xd Tilt Axis
            Select Case TAB_Config_CSd_TiltAxis
                ' Same mapping for CSd, whose codes end in d; written as field 13.
                Case Is = "Xd" : line_param += vbTab & "X"
                Case Is = "Yd" : line_param += vbTab & "Y"
                Case Is = "Zd" : line_param += vbTab & "Z"
                Case Is = "-Xd" : line_param += vbTab & "-X"
                Case Is = "-Yd" : line_param += vbTab & "-Y"
                Case Is = "-Zd" : line_param += vbTab & "-Z"
            End Select
            'X3 Euler
            line_param += vbTab & TAB_Config_CS3_Euler.phi1.ToString & vbTab & TAB_Config_CS3_Euler.phi.ToString & vbTab & TAB_Config_CS3_Euler.phi2.ToString
            'write line_param
            config_file_w_B.WriteLine(line_param)

            'write end of file
            config_file_w_B.WriteLine("endoffile")
            'close file
            config_file_w_B.Close()

            ' Cleared only after the writer is closed, so err False means the full file, ending in
            ' "endoffile", was written.
            err = False
            If show_msg = True Then
                MsgBox___Success_OK("The configuration was successfully saved under the name: """ & new_config_name & """. You can rename it by editing your configuration file.")
            End If

        Catch ex As Exception
            ' A failure while reading happens before the delete, so in that case the file on disk
            ' is left as it was.
            err = True
            If show_msg = True Then
                MsgBox___Fail_OK("An error occured while importing your SEM configurations. Please check your ""I" & Fich_INIconfig & """ in the directory where TORVATRO Is installed.")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Loads the parameters of the block named selected_config into the TAB_Config fields. The
    ''' header is skipped without being checked, so this depends on the file having passed
    ''' RefreshList.
    ''' </summary>
    Private Sub TAB_Config___SEMconfig_File___ReadConfig(ByRef err As Boolean, ByVal selected_config As String, Optional show_msg As Boolean = True)
        ' Set before the Try, so err stays True for a missing name and for any exception.
        err = True
        Dim config_file As StreamReader = Nothing

        Try
            ' read the config file and get the parameters of the selected config
            config_file = New StreamReader(Path_Folder_ATEXexe & Fich_INIconfig)
            Dim line_param As String
            'read header
            config_file.ReadLine()
            ' Together with the call above, eight calls skip the header without looking at its
            ' content.
            config_file.ReadLine()
            config_file.ReadLine()
            config_file.ReadLine()
            config_file.ReadLine()
            config_file.ReadLine()
            config_file.ReadLine()
            config_file.ReadLine()


            ' Each pass reads a name line and, unless the file has ended, the parameter line that
            ' follows it.
            Dim stop_read As Boolean = False
            'read configuration names
            While stop_read = False
                'read configuration name
                Dim nom As String = config_file.ReadLine

                ' The not-found message is shown even when show_msg is False.
                If nom = "endoffile" Or nom Is Nothing Then
                    stop_read = True
                    err = True
                    MsgBox___OK("The configuration called """ & selected_config & """ cannot be found.")
                Else
                    'read configuration parameters
                    line_param = config_file.ReadLine
                End If


                'decode configuration parameteres
                If nom = selected_config Then
                    ' Split exactly as in RefreshList, so the indexes below follow the field order
                    ' listed there.
                    Dim args() As String = line_param.Split(New String() {vbTab}, StringSplitOptions.RemoveEmptyEntries)

                    'SEM Config name
                    Select Case args(0)
                        ' Maps file tokens back to the internal codes, the reverse of the mapping
                        ' in Save_New_Config.
                        Case Is = "EBSD" : TAB_Config_SEMConfig = "EBSD__"
                        Case Is = "TKD" : TAB_Config_SEMConfig = "TKD___"
                        Case Is = "OATKD" : TAB_Config_SEMConfig = "TKDOA_"
                    End Select
                    'CS1 Euler angles
                    TAB_Config_CS1_Euler.phi1 = args(1)
                    TAB_Config_CS1_Euler.phi = args(2)
                    ' Fields are assigned without range checks here; the only ranges applied are
                    ' those RefreshList enforces.
                    TAB_Config_CS1_Euler.phi2 = CSng(args(3))
                    'CS1 Tilt Axis
                    Select Case args(4)
                        ' A token outside these six leaves TAB_Config_CS1_TiltAxis at its previous
                        ' value.
                        Case Is = "X" : TAB_Config_CS1_TiltAxis = "X1"
                        Case Is = "Y" : TAB_Config_CS1_TiltAxis = "Y1"
                        Case Is = "Z" : TAB_Config_CS1_TiltAxis = "Z1"
                        Case Is = "-X" : TAB_Config_CS1_TiltAxis = "-X1"
                        Case Is = "-Y" : TAB_Config_CS1_TiltAxis = "-Y1"
                        Case Is = "-Z" : TAB_Config_CS1_TiltAxis = "-Z1"
                    End Select
                    'Map Euler
                    TAB_Config_Map_Euler.phi1 = args(5)
                    TAB_Config_Map_Euler.phi = args(6)
                    TAB_Config_Map_Euler.phi2 = args(7)
                    ' Field 8 holds "1" or "-1" and is stored as a number.
                    TAB_Config_Map_ScanRot_Direction = args(8)
                    ' The offset may be negative, down to -360, as RefreshList allows.
                    TAB_Config_Map_ScanRot_Offset = args(9)
                    'CSd Euler
                    TAB_Config_CSd_Euler.phi1 = args(10)
                    TAB_Config_CSd_Euler.phi = args(11)
                    TAB_Config_CSd_Euler.phi2 = args(12)
                    'CSd Tilt Axis
                    Select Case args(13)
                        ' An unknown token likewise leaves TAB_Config_CSd_TiltAxis unchanged.
                        Case Is = "X" : TAB_Config_CSd_TiltAxis = "Xd"
                        Case Is = "Y" : TAB_Config_CSd_TiltAxis = "Yd"
                        Case Is = "Z" : TAB_Config_CSd_TiltAxis = "Zd"
                        Case Is = "-X" : TAB_Config_CSd_TiltAxis = "-Xd"
                        Case Is = "-Y" : TAB_Config_CSd_TiltAxis = "-Yd"
                        Case Is = "-Z" : TAB_Config_CSd_TiltAxis = "-Zd"
                    End Select
                    'CS3=Xm Euler
                    TAB_Config_CS3_Euler.phi1 = args(14)
                    TAB_Config_CS3_Euler.phi = args(15)
                    TAB_Config_CS3_Euler.phi2 = args(16)

                    ' The first block with a matching name wins; with a repeated name, later
                    ' blocks are never loaded.
                    err = False
                    stop_read = True
                End If
            End While
            ' Reached after a match or after the end-of-file exit.
            config_file.Close()
        Catch ex As Exception
            ' An exception here, such as a block with fewer than 17 fields, leaves err True, and
            ' fields assigned before it keep their new values.
            If config_file IsNot Nothing Then config_file.Close()
            If show_msg = True Then
                MsgBox___Fail_OK("An error occured while reading your SEM configurations. Please check your """ & Fich_INIconfig & """ in the directory where TORVATRO Is installed.")
            End If
        End Try
    End Sub
End Class
