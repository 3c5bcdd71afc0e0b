' Handles the confirmed file-open dialog for X-ray diffraction profile imports by recording the
' directory, full path, extension and base name of the picked file, and of every picked file when
' multiselect is on. It then dispatches on the lowercased extension of the primary file to a
' format reader, and many branches close and dispose the form afterwards. The readers work through
' shared class fields, so the path fields must be filled before any reader runs. readprofil_UDX
' parses an underscore-headed text scan into header values and count tables, then calls
' writejtxdt2. readprofil_DT2 fills a PROF object, converts it and saves it as HDF5.
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.InteropServices
Imports Accord.Video
Imports PureHDF

Partial Public Class PROF_Imports
    Inherits System.Windows.Forms.Form


#Region "Diffraction XRAY - Profils"
    Private Sub OpenFileDialogPROF_FileOk(sender As Object, e As CancelEventArgs) Handles OpenFileDialogPROF.FileOk
        DirNameXray = Path.GetDirectoryName(OpenFileDialogPROF.FileName)
        DataFileFullXray = Path.GetFullPath(OpenFileDialogPROF.FileName)
        FileExtensionXray = Path.GetExtension(OpenFileDialogPROF.FileName)
        ' Mid from position 2 drops the leading dot, so ".dt2" becomes "dt2". Mid also accepts a
        ' length past the end, and an empty extension stays empty.
        FileExtensionXray = Mid(FileExtensionXray, 2, Len(FileExtensionXray))
        FileSansExtXray = Path.GetFileNameWithoutExtension(OpenFileDialogPROF.FileName)

        Try
            ' Clears the background-channel flag before every import so a previous background load
            ' does not carry over.
            XRY_Canal_BkG = False
            If OpenFileDialogPROF.Multiselect = True Then
                Dim i As Integer
                filenb = OpenFileDialogPROF.FileNames.Length
                ReDim DirNameXrayS(filenb - 1)
                ReDim DataFileFullXrayS(filenb - 1)
                ReDim FileExtensionXrayS(filenb - 1)
                ReDim FileSansExtXrayS(filenb - 1)

                ' For these instrument types the selection must match the expected pole-figure
                ' count, unless that count is 0. For example, with NBpolefigure = 4 and 3 files
                ' picked, the message is shown and nothing is read.
                If (letype = "PANA" And panaflag > 1) Or (letype = "RIGAKU" And panaflag > 1) Or (letype = "SYNC_DESY") Then


                    If filenb = NBpolefigure Or NBpolefigure = 0 Then
                        For i = 0 To filenb - 1
                            DirNameXrayS(i) = Path.GetDirectoryName(OpenFileDialogPROF.FileNames(i))
                            DataFileFullXrayS(i) = Path.GetFullPath(OpenFileDialogPROF.FileNames(i))
                            FileExtensionXrayS(i) = Mid(Path.GetExtension(OpenFileDialogPROF.FileNames(i)), 2)
                            FileSansExtXrayS(i) = Path.GetFileNameWithoutExtension(OpenFileDialogPROF.FileNames(i))
                        Next i
                    Else
                        MsgBox("The number of selected files is not correct, you need " & NBpolefigure.ToString & " Files", MsgBoxStyle.Information, "TORVATRO")
                        Exit Sub
                    End If

                Else
                    For i = 0 To filenb - 1
                        DirNameXrayS(i) = Path.GetDirectoryName(OpenFileDialogPROF.FileNames(i))
                        DataFileFullXrayS(i) = Path.GetFullPath(OpenFileDialogPROF.FileNames(i))
                        FileExtensionXrayS(i) = Path.GetExtension(OpenFileDialogPROF.FileNames(i))
                        FileExtensionXrayS(i) = Mid(FileExtensionXrayS(i), 2, Len(FileExtensionXrayS(i)))
                        FileSansExtXrayS(i) = Path.GetFileNameWithoutExtension(OpenFileDialogPROF.FileNames(i))
                    Next i
                End If

            End If

            ' From here on, extension comparisons see lowercase text, so "DT2" arrives as "dt2".
            FileExtensionXray = StrConv(FileExtensionXray, vbLowerCase)

            ' Only the extension of OpenFileDialogPROF.FileName picks the reader, even when
            ' several files were selected.
            Select Case FileExtensionXray
                Case "DT2", "dt2", "Dt2"


                    ' The wait cursor covers only the read. The form is closed and disposed once
                    ' the conversion and save have finished.
                    Me.Cursor = Cursors.WaitCursor
                    readprofil_DT2()
                    Me.Cursor = Cursors.Default
                    Me.Close()
                    Me.Dispose()

                Case "DAT", "dat", "Dat"
                    Try_read_texte_simple()

                Case "PTX", "ptx", "Ptx"


                Case "RRW", "rrw", "Rrw"


                Case "hpf", "tcf"

                Case "ras"
                    ' Here the form is closed and disposed before read_rigaku_RAS runs, unlike the
                    ' other branches that read first.
                    Me.Close()
                    Me.Dispose()
                    read_rigaku_RAS()

                Case "xpa"

                Case "asc"

                    If panaflag = 1 Then


                    ElseIf panaflag = 3 Then


                    End If
                Case "nja"

                Case "csv"
                    ' A csv file is read only when letype is PULSETEC. For any other type nothing
                    ' happens and the form stays open.
                    If letype = "PULSETEC" Then
                        Read_PulseTec_CSV()
                        Me.Close()
                        Me.Dispose()
                    End If

                Case "asts", "ascd"
                    Read_Pulsetec_ASTS()
                    Me.Close()
                    Me.Dispose()
                Case "mes"
                    Read_Pulsetec_MES()
                    Me.Close()
                    Me.Dispose()
                Case "xrdml"
                    read_Panalytical_xrdml()
                    Me.Close()
                    Me.Dispose()
                Case "txt"


                Case "lst"


                Case "gpol"

                Case "uxd"

                Case "raw"
                    'lecture du header 
                    Me.Close()
                    Me.Dispose()
                    ' codeScan starts at 0, and the Select below branches on its value after
                    ' readHeader_Raw has read the file header.
                    Dim codeScan As Integer
                    readHeader_Raw(codeScan)
                    ' -1 selects the V4 reader, and 0, 1, 129 and 130 select the classic reader. 5
                    ' means phi-scans. 2, 3, 4 and any other value fall through to the
                    ' unsupported-scan message.
                    Select Case codeScan

                        Case Is = -1
                            readprofil_RAW_V4()
                            Exit Sub
                        Case 0, 1, 129, 130
                            readprofil_RAW()
                            Exit Sub
                        Case 5
                            Dim messageBox1 As New MessageBox("This file contains Phi-scans, try to open it via the pole figure import", False, False, "echec")
                            ' The dialog result is not used, because each outcome simply leads to
                            ' Exit Sub.
                            Select Case messageBox1.ShowDialog
                                Case DialogResult.Yes
                                Case DialogResult.No
                                Case DialogResult.Cancel
                            End Select
                            Exit Sub
                        Case 2, 3, 4
                            GoTo finTraitement
                    End Select
finTraitement:
                    Dim messageBox2 As New MessageBox("Not supported scan type in the RAW file : code scan = " & codeScan.ToString, False, False, "echec")
                    Select Case messageBox2.ShowDialog
                        Case DialogResult.Yes
                        Case DialogResult.No
                        Case DialogResult.Cancel
                    End Select
                    Exit Sub
                Case "tif"
                    Me.Cursor = Cursors.WaitCursor
                    Me.Cursor = Cursors.Default
                    Me.Close()
                    Me.Dispose()
                Case "ge5"
                    Me.Close()
                    Me.Dispose()
                Case "chi", "CHI"
                    Try_read_data_DESY()
            End Select

        Catch ex As Exception
            ' Any exception from the path handling or from a reader ends up here, and its message
            ' is shown to the user.
            MsgBox("Pb de lecture des fichiers : " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the file line by line. Lines starting with "_", ";" or "(" are treated as headers or
    ''' comments, and other lines begin a range of angle/count pairs. The range count and the
    ''' largest point count are then stored before writejtxdt2.
    ''' </summary>
    Private Sub readprofil_UDX()
        Dim fichiertraitement, valeurlue As String
        Dim i, j, reponse, theta_lu, nbvalue As Integer
        Dim indicateurdefin As String

        Try
            ' FreeFile returns an unused file number, which every later Input, LineInput and
            ' FileClose call uses.
            reponse = FreeFile()

            ' Opens the file once. A failed FileOpen is passed to the outer handler.
            Do While True
                Try
                    FileOpen(reponse, DataFileFullXray, OpenMode.Input, OpenAccess.Read)
                    Exit Do
                Catch ex As Exception
                    Throw
                End Try
            Loop


            i = 0
            j = 0
            theta_lu = 0
            Do

                indicateurdefin = "_"
                valeurlue = ""
                ' theta_lu keeps the largest point count of any range read so far. For example,
                ' ranges of 400 and then 350 points leave it at 400.
                If nbvalue > theta_lu Then
                    theta_lu = nbvalue
                End If

                Try
                    ' LineInput throws at end of file, and that ends the loop.
                    valeurlue = LineInput(reponse)
                Catch ex As Exception
                    Exit Do
                End Try

                indicateurdefin = Mid(valeurlue, 1, 1)

                fichiertraitement = Mid(valeurlue, 1, 9)

                ' The value starts after the 9-character key and one separator. For example,
                ' "_STEPSIZE=0.02" yields 0.02.
                If Mid(valeurlue, 1, 9) = "_STEPSIZE" Then
                    uxd_thetastep = CSng(Mid(valeurlue, 11))
                End If
                If Mid(valeurlue, 1, 6) = "_START" Then
                    uxd_thetastart = CSng(Mid(valeurlue, 8))
                End If
                ' Each _KHI line advances the range index j. A following _PHI line is stored in
                ' the same slot j-1, so _PHI is expected after its _KHI.
                If Mid(valeurlue, 1, 4) = "_KHI" Then
                    j = j + 1
                    uxd_khi(j - 1) = CSng(Mid(valeurlue, 6))
                End If
                If Mid(valeurlue, 1, 4) = "_PHI" Then

                    uxd_phi(j - 1) = CSng(Mid(valeurlue, 6))
                End If
                ' The trailing "=" keeps this test from matching the "_2THETACOUNTS" marker.
                If Mid(valeurlue, 1, 8) = "_2THETA=" Then
                    uxd_Dtheta = CSng(Mid(valeurlue, 9))
                End If
                If Mid(valeurlue, 1, 6) = "_ANODE" Then
                    uxd_anode(0) = CChar(Mid(valeurlue, 9, 1))
                    uxd_anode(1) = CChar(Mid(valeurlue, 10, 1))
                End If
                If Mid(valeurlue, 1, 6) = "_THETA" Then
                    uxd_thetalu = CSng(Mid(valeurlue, 8))
                End If

                ' The counts marker goes straight to data reading. An empty line ends parsing.
                If valeurlue = "_2THETACOUNTS" Then
                    GoTo pasexplorer
                ElseIf valeurlue = "" Then
                    Exit Do
                End If

prochaine_range:
                If indicateurdefin = "_" Or indicateurdefin = ";" Or indicateurdefin = "(" Then
                    Continue Do
                End If
pasexplorer:
                ' i counts ranges and is incremented before use, so ranges are stored from PROF
                ' column 1.
                i = i + 1

                nbvalue = 0
                Dim k As Integer
                ' At most 462 pairs are read per range. XTET is overwritten by each range, while
                ' the intensities go into column i of PROF.
                For k = 0 To 461

                    Try
                        Input(reponse, XTET(k))
                        Input(reponse, PROF(k, i))
                        nbvalue = nbvalue + 1
                    Catch ex As Exception
                        ' A failed Input, such as text in the next header or the end of the file,
                        ' ends this range and returns to the loop top, where theta_lu is updated.
                        Continue Do
                    End Try


                Next k

            Loop

            FileClose(reponse)
            i = i

            ' Gives writejtxdt2 the number of ranges and the maximum points per range.
            uxd_nbranges = i
            uxd_nbdonnees_lu = theta_lu



            writejtxdt2()

        Catch ex As Exception
            MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            ' The file number is also closed when parsing fails, so it is not left open.
            FileClose(reponse)
        End Try

    End Sub


    ''' <summary>
    ''' Read_Structure is called on a new PROF object. The picked file's paths are then copied into
    ''' the TORVATRO fields, the object is converted with type "dt2", and the result is saved with
    ''' Save_un_dataset_h5.
    ''' </summary>
    Private Sub readprofil_DT2()
        Dim LE_PROF As New PROF
        ' This local letype hides the letype used by the dispatcher, so the conversion always
        ' receives "dt2".
        Dim letype As String = "dt2"

        Call Read_Structure(LE_PROF)

        ' Copies the picked file's paths into the TORVATRO fields before the conversion and save
        ' calls.
        datafilefull_TORVATRO = DataFileFullXray
        DirName_TORVATRO = DirNameXray
        FileSansExt = FileSansExtXray

        Call LE_PROF.PROF_to_TORVATRO(letype)

        lbl_pfloaded.Text = "The scan file is converted in TORVATRO format"
        lbl_pfloaded.Visible = True
        Panel_xray_loaded.Visible = True


        ' The save runs only after the conversion and after the labels have been updated.
        Call Save_un_dataset_h5(LE_PROF, True)

    End Sub

#End Region

End Class
