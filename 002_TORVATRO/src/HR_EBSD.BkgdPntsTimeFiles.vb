' Reads and writes the files that pass data between this form and an external analysis process: a
' binary background image, a tab-separated text list of points to analyze, a binary array of
' timing integers and a space-separated progress file. The binary files are written with FilePut
' and read back field by field in the same order, so the header tags, version, width and height
' must stay in step between writer and reader. Readers flag failure by returning Nothing or
' leaving err True, and all but the progress reader also show MsgBox___Fail_OK. The point-list
' writer samples form state (lo_EBSD, Pix_PhaseID and three CS1 maps) at each reference and point.
Option Explicit On

Partial Public Class HR_EBSD
    Inherits Form


    'These maps are results from TextureComponent subroutine.
    'It is not reccommended to compute these maps in subroutine such as 'IPF image acriveMAP
    'To reduce the subroutine execution time, save these maps in dedicated variables

    Public Sub BKGD___Write(ByVal fullpath As String, ByVal w As Integer, ByVal h As Integer, ByVal img_sng1D() As Single)
        Dim fileNumber As Integer = FreeFile()
        FileOpen(fileNumber, fullpath, OpenMode.Binary)
        'HEADER___________________________________________________________________________________________
        FilePut(fileNumber, "HREBSD", , False)
        FilePut(fileNumber, "BACKGROUND_IMAGE", , False)
        ' The reader rejects a file whose version is below HREBSD_Version_OldestSupp.
        FilePut(fileNumber, HREBSD_Version)

        ' Width comes before height; the reader allocates w*h Singles from them, so img_sng1D is
        ' expected to hold w*h values (640 x 480 gives 307200).
        FilePut(fileNumber, w)
        FilePut(fileNumber, h)

        ' The array is written without its dimension descriptor, so only raw values follow the
        ' header and the size is known only through w and h.
        FilePut(fileNumber, img_sng1D, , False, False) 'False To not specifiy the amount of data put, True to write a dynamic array with its dimension

        FileClose(fileNumber)
    End Sub

    ''' <summary>
    ''' On a bad tag, an old version or a size mismatch, a message is shown and Nothing is returned,
    ''' so callers must test the result before use.
    ''' </summary>
    Public Function BKGD___Read_and_Return_Sng1D(ByVal fullpath As String, Optional ByVal check_kiku_W As Integer = 0, Optional ByVal check_kiku_H As Integer = 0) As Single()
        Dim s() As Single = Nothing
        Dim ch As Char
        Dim fileNumber As Integer = FreeFile()
        Dim version As Integer

        Try
            FileOpen(fileNumber, fullpath, OpenMode.Binary)

            'HEADER___________________________________________________________________________________________
            Dim Chaine_String As String = ""
            For cpt = 0 To 5
                FileGet(fileNumber, ch)
                Chaine_String = Chaine_String & ch
            Next
            If Not Chaine_String = "HREBSD" Then
                MsgBox___Fail_OK("BACKGROUND FILE: This is not a background file." & vbCrLf & "Header [#1] is """ & Chaine_String & """ instead of ""HREBSD"".")
                FileClose(fileNumber)
                Exit Function
            End If

            Chaine_String = ""
            For cpt = 0 To 15
                FileGet(fileNumber, ch)
                Chaine_String = Chaine_String & ch
            Next
            If Not Chaine_String = "BACKGROUND_IMAGE" Then
                MsgBox___Fail_OK("BACKGROUND FILE: This is not a background file." & vbCrLf & "Header [#2] is """ & Chaine_String & """ instead of ""BACKGROUND_IMAGE"".")
                FileClose(fileNumber)
                Exit Function
            End If

            FileGet(fileNumber, version)
            If version < HREBSD_Version_OldestSupp Then
                MsgBox___Fail_OK("BACKGROUND FILE: obsolete." & vbCrLf & "Version """ & version.ToString & """ is no longer supporter.")
                FileClose(fileNumber)
                Exit Function
            End If

            Dim w, h As Integer
            FileGet(fileNumber, w)
            FileGet(fileNumber, h)

            ' The size check runs only when the product of the expected sizes is positive: the
            ' defaults 0 and 0 give 0 and skip it, while 640 and 480 are checked and a 640 x 512
            ' file is refused.
            If (Not (check_kiku_W * check_kiku_H <= 0)) AndAlso (Not w = check_kiku_W Or Not h = check_kiku_H) Then
                MsgBox___Fail_OK("BACKGROUND FILE: The image size differs from the expected one.")
                FileClose(fileNumber)
                Exit Function
            End If

            ' Sizing the array here makes FileGet fill exactly w*h values, because the file
            ' carries no array descriptor; with w or h equal to 0 the upper bound is -1 and the
            ' array is empty.
            ReDim s(w * h - 1)
            FileGet(fileNumber, s, , False, False) 'False To not specifiy the amount of data put, True to write a dynamic array with its dimension
            FileClose(fileNumber)
        Catch ex As Exception
            FileClose(fileNumber)
            MsgBox___Fail_OK("BACKGROUND FILE: an error occured while reading.")
        End Try
        Return s
    End Function

    Private Function HR_EBSD___Check_BKGD(ByVal fullpath As String) As Boolean
        ' Passing the form's Kiku_W and Kiku_H turns on the size check whenever both are positive.
        Dim s() As Single = BKGD___Read_and_Return_Sng1D(fullpath, Me.Kiku_W, Me.Kiku_H)
        Return False
    End Function




    'POINTS____________________________________________________________________________________________
    'This file is made to save the coordinates of the points to be analyzed in the further process.
    Private Sub HR_EBSD___Write_PNTS(ByVal fullpath As String, ByVal list_of_grain_ID As List(Of Integer), ByVal list_of_ref As List(Of Point), ByVal list_of_list_of_pts_per_ref As List(Of List(Of Point)),
                                        ByVal nb_pts_total As Integer, ByVal nb_tasks As Integer)
        Dim ux As Boolean = True
        ' list_of_ref and list_of_list_of_pts_per_ref are indexed with the same r, so both must
        ' hold at least as many entries as list_of_grain_ID.
        Dim nb_ref As Integer = list_of_grain_ID.Count
        Dim independant_ref As Boolean = False
        ' A grain ID of 0 in the first slot marks a single reference defined independently of
        ' grains; an empty list makes this index throw.
        If list_of_grain_ID(0) = 0 Then independant_ref = True

        ' The StreamWriter creates or overwrites the file; each header line is a value, a tab and
        ' a quoted note, and the header reader keeps only the first tab field.
        Dim oFile As System.IO.StreamWriter
        oFile = New System.IO.StreamWriter(fullpath)
        'HEADER___________________________________________________________________________________________
        oFile.WriteLine("HREBSD")
        oFile.WriteLine("ANALYZED_POINTS_")
        ' These two count lines are the third and fourth lines, the ones
        ' HR_EBSD___Read_PNTS_Header parses.
        oFile.WriteLine(nb_pts_total.ToString & vbTab & "'Total number of point in the analysis")
        oFile.WriteLine(nb_tasks.ToString & vbTab & "'Total number of tasks")
        ' In the independent case the reference count is written as 1 rather than nb_ref.
        If independant_ref Then
            If (Not independant_ref = 0) Then
                oFile.WriteLine(1.ToString & vbTab & "'A unique reference defined independantly from the grains")
            End If
        Else
            oFile.WriteLine(nb_ref.ToString & vbTab & "'Number of references / NB: Each ref. is related to a given grain")
        End If

        Dim list_of_pts As New List(Of Point)
        For r = 0 To nb_ref - 1
            If independant_ref Then
                If independant_ref = ux Then oFile.WriteLine(0.ToString & vbTab & "'No grain ID (independant reference)")
            Else
                oFile.WriteLine(list_of_grain_ID(r).ToString & vbTab & "'Grain ID")
            End If

            Dim Ref_X As Single = list_of_ref(r).X
            Dim Ref_Y As Single = list_of_ref(r).Y
            Dim ref_phase As Single = Me.Pix_PhaseID(Ref_X, Ref_Y)

            Dim Ref_Phi0 As Single = lo_EBSD.Phi0(Ref_X, Ref_Y)
            Dim Ref_Phi1 As Single = lo_EBSD.Phi1(Ref_X, Ref_Y)
            Dim Ref_Phi2 As Single = lo_EBSD.Phi2(Ref_X, Ref_Y)
            ' A reference has no W values of its own here, so three zeros keep its line the same
            ' width as the layout named in its note.
            Dim Ref_w1 As Single = 0
            Dim Ref_w2 As Single = 0
            Dim Ref_w3 As Single = 0

            Dim str As String = Ref_X.ToString & vbTab & Ref_Y.ToString & vbTab & ref_phase.ToString
            str = str & vbTab & Ref_Phi0.ToString & vbTab & Ref_Phi1.ToString & vbTab & Ref_Phi2.ToString
            str = str & vbTab & Ref_w1.ToString & vbTab & Ref_w2.ToString & vbTab & Ref_w3.ToString
            oFile.WriteLine(str & vbTab & "'Reference X,Y (start 0), phase number, Phi1, Phi, Phi2, 0, 0, 0 [rad]")

            ' Each reference block is a point count line followed by one uncommented line per
            ' point.
            list_of_pts = list_of_list_of_pts_per_ref(r)
            Dim nb_pts As Integer = list_of_pts.Count
            oFile.WriteLine(nb_pts.ToString & vbTab & "'Number of associated points followed by their X, Y, phi1, phi, phi2, W1, W2, W3 in CS1 according to indexing  [rad]")

            For i = 0 To nb_pts - 1
                Dim pt_X As Single = list_of_pts(i).X
                Dim pt_Y As Single = list_of_pts(i).Y
                Dim pt_phi0 As Single = lo_EBSD.Phi0(pt_X, pt_Y)
                Dim pt_phi1 As Single = lo_EBSD.Phi1(pt_X, pt_Y)
                Dim pt_phi2 As Single = lo_EBSD.Phi2(pt_X, pt_Y)
                ' W1, W2 and W3 are taken from the W32, W13 and W21 maps in that order, so the
                ' file columns follow this pairing.
                Dim pt_w1 As Single = Map___W32_Index_CS1.lesdonneesdelamap(pt_X, pt_Y)
                Dim pt_w2 As Single = Map___W13_Index_CS1.lesdonneesdelamap(pt_X, pt_Y)
                Dim pt_w3 As Single = Map___W21_Index_CS1.lesdonneesdelamap(pt_X, pt_Y)

                ' Point lines carry eight tab-separated values and no trailing note.
                Dim str2 As String = pt_X.ToString & vbTab & pt_Y.ToString
                str2 = str2 & vbTab & pt_phi0.ToString & vbTab & pt_phi1.ToString & vbTab & pt_phi2.ToString
                str2 = str2 & vbTab & pt_w1.ToString & vbTab & pt_w2.ToString & vbTab & pt_w3.ToString

                oFile.WriteLine(str2)
            Next
        Next
        ' Closing flushes the buffered text to disk.
        oFile.Close()

    End Sub

    Private Sub HR_EBSD___Read_PNTS_Header(ByVal fullpath As String, ByRef err As Boolean, ByRef nbpts_to_analyze As Integer, ByRef nb_of_tasks As Integer)
        ' err starts True so any early exit leaves it set; only a complete header parse clears it.
        err = True
        Dim fileNumber As Integer = FreeFile()
        Dim oFile As System.IO.StreamReader = New System.IO.StreamReader(fullpath)
        Try
            'HEADER___________________________________________________________________________________________
            Dim str_in_line() As String
            ' Splitting on tabs with empty entries removed leaves the value in field 0 and drops
            ' the note after it.
            str_in_line = oFile.ReadLine.Split(vbTab.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            If Not str_in_line(0) = "HREBSD" Then MsgBox___Fail_OK("POINTLIST FILE: The header [#1] is not ""HREBSD"".") : oFile.Close() : Exit Sub
            str_in_line = oFile.ReadLine.Split(vbTab.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            If Not str_in_line(0) = "ANALYZED_POINTS_" Then MsgBox___Fail_OK("POINTLIST FILE: The header [#2] is not ""ANALYZED_POINTS_"".") : oFile.Close() : Exit Sub
            str_in_line = oFile.ReadLine.Split(vbTab.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            ' A non-numeric first field makes CInt throw and lands in the Catch with err True.
            nbpts_to_analyze = CInt(str_in_line(0))
            str_in_line = oFile.ReadLine.Split(vbTab.ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            nb_of_tasks = CInt(str_in_line(0))
            oFile.Close()
            err = False
        Catch ex As Exception
            err = True
            oFile.Close()
            FileClose(fileNumber)
            MsgBox___Fail_OK("POINTLIST FILE: an error occured while reading the header.")
        End Try
    End Sub

    'TIME_______________________________________________________________________________________________
    Private Sub HR_EBSD___Read_TIME(ByVal fullpath As String, ByRef err As Boolean, ByRef cmp_time() As Integer)
        ' err stays True unless the whole read finishes.
        err = True
        Dim fileNumber As Integer = FreeFile()
        Try
            FileOpen(fileNumber, fullpath, OpenMode.Binary)

            'DATA________________
            FileGet(fileNumber, cmp_time, , False, False)

            FileClose(fileNumber)
            err = False
        Catch ex As Exception
            FileClose(fileNumber)
            MsgBox___Fail_OK("TIME FILE: error while reading.")
            err = True
        End Try
    End Sub

    'PRG__________________________________________________________________________________________________
    'This file is used as buffer to exchange information relative to the progression of the analysis
    'while the treatment is in realtime progress. (Read by -Read_PRG- and write by the external exec.

    Private Sub HR_EBSD___Read_PRG_Core(ByVal fullpath As String, ByRef err As Boolean, ByRef task_ID As Integer, ByRef task_pts_treated As Integer, ByRef task_size As Integer, ByRef prevtasks_pts_treated As Integer, ByRef prevtasks_nb As Integer, ByRef prevtasks_IDlist As List(Of Integer))
        ' Unlike the other readers this one shows no message and reports failure only through err,
        ' since the external program may be rewriting the file while it is read.
        err = True
        Dim oFile As System.IO.StreamReader = New System.IO.StreamReader(fullpath)
        Dim str_in_line() As String
        Try
            'HEADER___________________________________________________________________________________________
            str_in_line = oFile.ReadLine.Split(" ".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            ' A task ID of -1 means no current task: the treated/size line is then absent, and
            ' task_pts_treated and task_size keep the values passed in.
            task_ID = CInt(str_in_line(0))
            If Not task_ID = -1 Then
                str_in_line = oFile.ReadLine.Split(" ".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                task_pts_treated = CInt(str_in_line(0))
                ' Fields 0 and 2 are used and field 1 is skipped, so a line like "120 of 500"
                ' gives 120 treated out of 500.
                task_size = CInt(str_in_line(2))
            End If

            str_in_line = oFile.ReadLine.Split(" ".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            prevtasks_pts_treated = CInt(str_in_line(0))
            str_in_line = oFile.ReadLine.Split(" ".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
            ' prevtasks_nb lines follow, each holding one task ID in its first field.
            prevtasks_nb = CInt(str_in_line(0))
            For i = 0 To prevtasks_nb - 1
                str_in_line = oFile.ReadLine.Split(" ".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                Dim num As Integer = CInt(str_in_line(0))
                ' IDs are appended to the caller's list, which must already exist and is not
                ' cleared here, so repeated calls accumulate entries.
                prevtasks_IDlist.Add(num)
            Next
            oFile.Close()
            err = False
        Catch ex As Exception
            ' Values and list entries read before the failure are left in place, so callers should
            ' ignore them when err is True.
            oFile.Close()
            err = True
        End Try
    End Sub

    Private Sub HR_EBSD___Write_TIME(ByVal fullpath As String, ByVal cmp_time() As Integer)
        Dim fileNumber As Integer = FreeFile()
        ' Integers are written raw without a dimension descriptor, so the reader must know the
        ' element count in advance.
        FileOpen(fileNumber, fullpath, OpenMode.Binary)

        'DATA________________
        FilePut(fileNumber, cmp_time, , False, False)

        FileClose(fileNumber)
    End Sub

End Class
