' Profile scans (UXD, DT2, RAW) picked in the pole-figure import window: read as in PROF_Imports,
' with the window's phase as the sample's single phase.
Partial Public Class XRAY_Imports
    Inherits System.Windows.Forms.Form

    Private Sub readprofil_UDX()
        Dim fichiertraitement, valeurlue As String
        Dim i, j, reponse, theta_lu, nbvalue As Integer
        Dim indicateurdefin As String

        Try
            ' FreeFile supplies an unused file number, shared by the LineInput and Input calls
            ' below and closed on both the normal and the error path.
            reponse = FreeFile()

            ' A failed FileOpen is passed to the outer Catch, which reports it.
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
                ' theta_lu keeps the largest pair count of any range read so far; the count of a
                ' range is picked up at the start of the next pass, after the Continue Do at 300
                ' or before the line read that ends the file.
                If nbvalue > theta_lu Then
                    theta_lu = nbvalue
                End If

                Try
                    valeurlue = LineInput(reponse)
                Catch ex As Exception
                    Exit Do
                End Try

                indicateurdefin = Mid(valeurlue, 1, 1)

                fichiertraitement = Mid(valeurlue, 1, 9)

                ' Values follow the keyword and its separator, so "_STEPSIZE=0.02" gives Mid(…,
                ' 11) = "0.02".
                If Mid(valeurlue, 1, 9) = "_STEPSIZE" Then
                    uxd_thetastep = CSng(Mid(valeurlue, 11))
                End If
                If Mid(valeurlue, 1, 6) = "_START" Then
                    uxd_thetastart = CSng(Mid(valeurlue, 8))
                End If
                If Mid(valeurlue, 1, 4) = "_KHI" Then
                    ' j counts _KHI lines, so each range's khi goes to slot j-1, and a _PHI that
                    ' follows it fills the same slot.
                    j = j + 1
                    uxd_khi(j - 1) = CSng(Mid(valeurlue, 6))
                End If
                If Mid(valeurlue, 1, 4) = "_PHI" Then

                    uxd_phi(j - 1) = CSng(Mid(valeurlue, 6))
                End If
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

                ' The _2THETACOUNTS header jumps straight to the data reading, past the test at
                ' 285 that would otherwise skip it as a keyword line. An empty line ends the file
                ' reading, even if ranges follow it.
                If valeurlue = "_2THETACOUNTS" Then
                    GoTo pasexplorer
                ElseIf valeurlue = "" Then
                    Exit Do
                End If

prochaine_range:
                ' Keyword, comment (";") and "(" lines carry no counts; any other line starts a
                ' new range i.
                If indicateurdefin = "_" Or indicateurdefin = ";" Or indicateurdefin = "(" Then
                    Continue Do
                End If
pasexplorer:
                i = i + 1

                nbvalue = 0
                Dim k As Integer
                ' At most 462 (2theta, counts) pairs per range; the first Input that fails ends
                ' the range and returns to line reading.
                For k = 0 To 461

                    Try
                        Input(reponse, XTET(k))
                        Input(reponse, PROF(k, i))
                        nbvalue = nbvalue + 1
                    Catch ex As Exception
                        Continue Do
                    End Try


                Next k

            Loop

            FileClose(reponse)
            i = i

            ' The number of ranges read and the longest range size are stored for writejtxdt2.
            uxd_nbranges = i
            uxd_nbdonnees_lu = theta_lu



            writejtxdt2()

        Catch ex As Exception
            MsgBox("The file could not be properly read, please check the format or contact the TORVATRO team", MsgBoxStyle.Information, "TORVATRO")
            FileClose(reponse)
        End Try

    End Sub


    Private Sub readprofil_DT2()
        readprofil_to_TORVATRO("dt2")
    End Sub

    Private Sub readprofil_RAW()
        readprofil_to_TORVATRO("raw")
    End Sub

    ''' <summary>
    ''' Converts the picked scan file (letype "dt2" or "raw") into a TORVATRO profile and saves it,
    ''' the phase chosen in this window standing as the profile's phase.
    ''' </summary>
    Private Sub readprofil_to_TORVATRO(ByVal letype As String)
        ' The new profile gets the window's phase as its only phase, and Nb_Phases is set to match
        ' the list (1).
        Dim LE_PROF As New PROF
        LE_PROF.les_Phases.Clear()
        LE_PROF.les_Phases.Add(Lo_XIPF_imported.Lo_Sample.la_Phase)
        LE_PROF.Nb_Phases = LE_PROF.les_Phases.Count

        ' The shared path and name variables are set from this window's file before the conversion
        ' and the save run.
        datafilefull_TORVATRO = DataFileFullXray
        DirName_TORVATRO = DirNameXray
        FileSansExt = FileSansExtXray

        Call LE_PROF.PROF_to_TORVATRO(letype)

        lbl_pfloaded.Text = "The scan file is converted in TORVATRO format"
        lbl_pfloaded.Visible = True
        Panel_xray_loaded.Visible = True

        Call TORVATRO_HDF5.Save_un_dataset_h5(LE_PROF, True)
    End Sub

End Class
