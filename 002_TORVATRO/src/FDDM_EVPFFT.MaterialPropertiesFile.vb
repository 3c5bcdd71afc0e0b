' Loads material property tensors from a space-separated properties file into per-material arrays
' on the form, lists the materials in a combo box and opens the file in an external program for
' editing. On refresh, the list is initialised, readpropini parses the file and initval rebuilds
' CB_Material from nbmat, listmat and temperature, so the parse must finish before the list is
' rebuilt. Every line read is passed through Rempl, which talks to its caller only through the
' shared fields Engt and Resu. The arrays keep the material index as their last dimension so they
' can grow with ReDim Preserve as blocks are found.
Imports System.Data.Odbc
Imports System.IO
Imports Accord.Statistics
Imports Accord.Math
Imports System.Management
Imports Accord.MachineLearning.VectorMachines
Imports Accord.Math.Optimization.Losses
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports System.Speech

Imports Accord
Imports Accord.Imaging.Filters
Imports Accord.Video
Imports Accord.Video.FFMPEG
Imports System.Drawing.Imaging
Imports Accord.Video.DirectShow
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic

Partial Public Class FDDM_EVPFFT
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads every material block from the properties file into the parallel arrays, indexed 0 to
    ''' nbmat. A block is a header line whose first token is not numeric, giving the name and then
    ''' the temperature. It is followed by exactly eleven data lines: six for CC, then one each for
    ''' ML, TE, TC, ER and PE. Reading stops at a line reading exactly endoffile; empty lines and
    ''' the end of the file are skipped.
    ''' </summary>
    Private Sub readpropini()
        ' The Using block closes the reader even when a conversion or index error escapes partway
        ' through a block.
        Using sr As StreamReader = New StreamReader(mypath & "\INI_FILE_TORVATRO_properties.ini")
        Dim numline As Integer
        Dim line As String
        ' Starting at -1 makes the first header index 0; with no header at all nbmat stays -1 and
        ' initval adds no items.
        nbmat = -1
        ' The cap counts loop passes only: the eleven data lines read inside a block do not
        ' advance numline, so the file itself can be longer than 1000 lines.
        For numline = 1 To 1000
            line = sr.ReadLine
            If line = "endoffile" Then
                Exit For
            End If
            ' At end of file ReadLine returns Nothing, which VB compares equal to "", so it is
            ' skipped like an empty line.
            If line = "" Then Continue For
            ' Only one trailing space is removed here; Rempl then collapses the remaining runs,
            ' e.g. "1.0   2.0 " becomes "1.0   2.0" and then "1.0 2.0".
            If (Mid(line, line.Length, 1) = " ") Then
                line = Mid(line, 1, line.Length - 1)
            End If
            ' Engt must be set just before Rempl and Resu read right after it, since both are
            ' shared fields that the next call overwrites.
            Engt = line
            Rempl()
            line = Resu
            Dim mats() As String = line.Split(" ")
            ' Outside a block, a line whose first token is numeric is passed over without being
            ' read.
            If Not (IsNumeric(mats(0))) Then
                nbmat = nbmat + 1
                ' The material index must stay the last dimension because ReDim Preserve can only
                ' resize the last one; elements added for the new material start at zero.
                ReDim Preserve CC(2, 2, 2, 2, nbmat)
                ReDim Preserve ML(2, 2, nbmat)
                ReDim Preserve TE(2, 2, nbmat)
                ReDim Preserve TC(2, 2, nbmat)
                ReDim Preserve ER(2, 2, nbmat)
                ReDim Preserve PE(2, 5, nbmat)
                ReDim Preserve listmat(nbmat)
                ReDim Preserve temperature(nbmat)
                listmat(nbmat) = mats(0)
                ' The header must have at least two tokens; the second is stored as the
                ' temperature.
                temperature(nbmat) = mats(1)
                ' Data lines skip the empty check, so each of the eleven must be present and
                ' non-empty: Mid with start 0 or Length on Nothing throws and ends the read.
                line = sr.ReadLine
                If (Mid(line, line.Length, 1) = " ") Then
                    line = Mid(line, 1, line.Length - 1)
                End If
                Engt = line
                Rempl()
                line = Resu
                Dim str() As String = line.Split(" ")
                ' Each of the six CC lines fixes the first index pair in the order 00, 11, 22, 12,
                ' 02, 01, and its six values fill the second pair in that same order; only these
                ' pairs are written, so entries such as CC(1,0,0,0) keep their zero. CSng parses
                ' with the current culture's number format.
                CC(0, 0, 0, 0, nbmat) = CSng(str(0))
                CC(0, 0, 1, 1, nbmat) = CSng(str(1))
                CC(0, 0, 2, 2, nbmat) = CSng(str(2))
                CC(0, 0, 1, 2, nbmat) = CSng(str(3))
                CC(0, 0, 0, 2, nbmat) = CSng(str(4))
                CC(0, 0, 0, 1, nbmat) = CSng(str(5))
                'Next tensor
                line = sr.ReadLine
                If (Mid(line, line.Length, 1) = " ") Then
                    line = Mid(line, 1, line.Length - 1)
                End If
                Engt = line
                Rempl()
                line = Resu
                str = line.Split(" ")
                CC(1, 1, 0, 0, nbmat) = CSng(str(0))
                CC(1, 1, 1, 1, nbmat) = CSng(str(1))
                CC(1, 1, 2, 2, nbmat) = CSng(str(2))
                CC(1, 1, 1, 2, nbmat) = CSng(str(3))
                CC(1, 1, 0, 2, nbmat) = CSng(str(4))
                CC(1, 1, 0, 1, nbmat) = CSng(str(5))
                'Next tensor
                line = sr.ReadLine
                If (Mid(line, line.Length, 1) = " ") Then
                    line = Mid(line, 1, line.Length - 1)
                End If
                Engt = line
                Rempl()
                line = Resu
                str = line.Split(" ")
                CC(2, 2, 0, 0, nbmat) = CSng(str(0))
                CC(2, 2, 1, 1, nbmat) = CSng(str(1))
                CC(2, 2, 2, 2, nbmat) = CSng(str(2))
                CC(2, 2, 1, 2, nbmat) = CSng(str(3))
                CC(2, 2, 0, 2, nbmat) = CSng(str(4))
                CC(2, 2, 0, 1, nbmat) = CSng(str(5))
                'Next tensor
                line = sr.ReadLine
                If (Mid(line, line.Length, 1) = " ") Then
                    line = Mid(line, 1, line.Length - 1)
                End If
                Engt = line
                Rempl()
                line = Resu
                str = line.Split(" ")
                CC(1, 2, 0, 0, nbmat) = CSng(str(0))
                CC(1, 2, 1, 1, nbmat) = CSng(str(1))
                CC(1, 2, 2, 2, nbmat) = CSng(str(2))
                CC(1, 2, 1, 2, nbmat) = CSng(str(3))
                CC(1, 2, 0, 2, nbmat) = CSng(str(4))
                CC(1, 2, 0, 1, nbmat) = CSng(str(5))
                'Next tensor
                line = sr.ReadLine
                If (Mid(line, line.Length, 1) = " ") Then
                    line = Mid(line, 1, line.Length - 1)
                End If
                Engt = line
                Rempl()
                line = Resu
                str = line.Split(" ")
                CC(0, 2, 0, 0, nbmat) = CSng(str(0))
                CC(0, 2, 1, 1, nbmat) = CSng(str(1))
                CC(0, 2, 2, 2, nbmat) = CSng(str(2))
                CC(0, 2, 1, 2, nbmat) = CSng(str(3))
                CC(0, 2, 0, 2, nbmat) = CSng(str(4))
                CC(0, 2, 0, 1, nbmat) = CSng(str(5))
                'Next tensor
                line = sr.ReadLine
                If (Mid(line, line.Length, 1) = " ") Then
                    line = Mid(line, 1, line.Length - 1)
                End If
                Engt = line
                Rempl()
                line = Resu
                str = line.Split(" ")
                CC(0, 1, 0, 0, nbmat) = CSng(str(0))
                CC(0, 1, 1, 1, nbmat) = CSng(str(1))
                CC(0, 1, 2, 2, nbmat) = CSng(str(2))
                CC(0, 1, 1, 2, nbmat) = CSng(str(3))
                CC(0, 1, 0, 2, nbmat) = CSng(str(4))
                CC(0, 1, 0, 1, nbmat) = CSng(str(5))
                'Next tensor ML
                line = sr.ReadLine
                If (Mid(line, line.Length, 1) = " ") Then
                    line = Mid(line, 1, line.Length - 1)
                End If
                Engt = line
                Rempl()
                line = Resu
                Dim str2() As String = line.Split(" ")
                ' Nine values fill the 3x3 tensor row by row, e.g. str2(3) goes to ML(1,0) and
                ' str2(8) to ML(2,2).
                ML(0, 0, nbmat) = CSng(str2(0))
                ML(0, 1, nbmat) = CSng(str2(1))
                ML(0, 2, nbmat) = CSng(str2(2))
                ML(1, 0, nbmat) = CSng(str2(3))
                ML(1, 1, nbmat) = CSng(str2(4))
                ML(1, 2, nbmat) = CSng(str2(5))
                ML(2, 0, nbmat) = CSng(str2(6))
                ML(2, 1, nbmat) = CSng(str2(7))
                ML(2, 2, nbmat) = CSng(str2(8))
                'Next tensor TE
                line = sr.ReadLine
                If (Mid(line, line.Length, 1) = " ") Then
                    line = Mid(line, 1, line.Length - 1)
                End If
                Engt = line
                Rempl()
                line = Resu
                Dim str1() As String = line.Split(" ")
                ' TE follows the same nine-value, row-by-row layout as ML.
                TE(0, 0, nbmat) = CSng(str1(0))
                TE(0, 1, nbmat) = CSng(str1(1))
                TE(0, 2, nbmat) = CSng(str1(2))
                TE(1, 0, nbmat) = CSng(str1(3))
                TE(1, 1, nbmat) = CSng(str1(4))
                TE(1, 2, nbmat) = CSng(str1(5))
                TE(2, 0, nbmat) = CSng(str1(6))
                TE(2, 1, nbmat) = CSng(str1(7))
                TE(2, 2, nbmat) = CSng(str1(8))
                'Next tensor TC
                line = sr.ReadLine
                If (Mid(line, line.Length, 1) = " ") Then
                    line = Mid(line, 1, line.Length - 1)
                End If
                Engt = line
                Rempl()
                line = Resu
                Dim str3() As String = line.Split(" ")
                ' TC uses the same row-by-row layout.
                TC(0, 0, nbmat) = CSng(str3(0))
                TC(0, 1, nbmat) = CSng(str3(1))
                TC(0, 2, nbmat) = CSng(str3(2))
                TC(1, 0, nbmat) = CSng(str3(3))
                TC(1, 1, nbmat) = CSng(str3(4))
                TC(1, 2, nbmat) = CSng(str3(5))
                TC(2, 0, nbmat) = CSng(str3(6))
                TC(2, 1, nbmat) = CSng(str3(7))
                TC(2, 2, nbmat) = CSng(str3(8))
                'Next tensor ER
                line = sr.ReadLine
                If (Mid(line, line.Length, 1) = " ") Then
                    line = Mid(line, 1, line.Length - 1)
                End If
                Engt = line
                Rempl()
                line = Resu
                Dim str4() As String = line.Split(" ")
                ' ER uses the same row-by-row layout.
                ER(0, 0, nbmat) = CSng(str4(0))
                ER(0, 1, nbmat) = CSng(str4(1))
                ER(0, 2, nbmat) = CSng(str4(2))
                ER(1, 0, nbmat) = CSng(str4(3))
                ER(1, 1, nbmat) = CSng(str4(4))
                ER(1, 2, nbmat) = CSng(str4(5))
                ER(2, 0, nbmat) = CSng(str4(6))
                ER(2, 1, nbmat) = CSng(str4(7))
                ER(2, 2, nbmat) = CSng(str4(8))
                'Next tensor PE
                line = sr.ReadLine
                If (Mid(line, line.Length, 1) = " ") Then
                    line = Mid(line, 1, line.Length - 1)
                End If
                Engt = line
                Rempl()
                line = Resu
                Dim str5() As String = line.Split(" ")
                ' PE takes eighteen values: the first nine fill columns 0 to 2 row by row, the
                ' next nine fill columns 3 to 5 row by row, so str5(9) goes to PE(0,3) and
                ' str5(12) to PE(1,3) rather than following one full six-column row after another.
                PE(0, 0, nbmat) = CSng(str5(0))
                PE(0, 1, nbmat) = CSng(str5(1))
                PE(0, 2, nbmat) = CSng(str5(2))
                PE(1, 0, nbmat) = CSng(str5(3))
                PE(1, 1, nbmat) = CSng(str5(4))
                PE(1, 2, nbmat) = CSng(str5(5))
                PE(2, 0, nbmat) = CSng(str5(6))
                PE(2, 1, nbmat) = CSng(str5(7))
                PE(2, 2, nbmat) = CSng(str5(8))
                PE(0, 3, nbmat) = CSng(str5(9))
                PE(0, 4, nbmat) = CSng(str5(10))
                PE(0, 5, nbmat) = CSng(str5(11))
                PE(1, 3, nbmat) = CSng(str5(12))
                PE(1, 4, nbmat) = CSng(str5(13))
                PE(1, 5, nbmat) = CSng(str5(14))
                PE(2, 3, nbmat) = CSng(str5(15))
                PE(2, 4, nbmat) = CSng(str5(16))
                PE(2, 5, nbmat) = CSng(str5(17))
            End If
        Next numline
        End Using
    End Sub


    Private Sub btn_refresh_Click(sender As Object, e As EventArgs) Handles btn_refresh.Click
        'system refresh
        init_CBox_list_materials_properties(CB_Material)
        ' readpropini must run before initval, which reads nbmat, listmat and temperature to build
        ' the list.
        readpropini()
        initval()
        ' The first item is selected only when initval has filled the list.
        If CB_Material.Items.Count > 0 Then CB_Material.SelectedItem = CB_Material.Items(0)
    End Sub

    ''' <summary>
    ''' Item positions match material indices, so a selected index in CB_Material addresses the same
    ''' slot in CC, ML, TE, TC, ER and PE.
    ''' </summary>
    Private Sub initval()
        ' Clearing first keeps a refresh from appending to the previous list.
        CB_Material.Items.Clear()
        For i = 0 To nbmat
            CB_Material.Items.Add(i)
            ' The placeholder added above is replaced by its label; a material "A" at temperature
            ' 300 shows as "A (300K)".
            CB_Material.Items.Item(i) = listmat(i) + " (" + (temperature(i).ToString) + "K)"
        Next
    End Sub


    Private Sub btn_edit_Click(sender As Object, e As EventArgs) Handles btn_edit.Click
        Try
            ' Passing a file path to Process.Start opens it with the program associated with its
            ' extension; any exception from that call leads to the message below.
            Process.Start(mypath & "\INI_FILE_TORVATRO_properties.ini")
        Catch ex As Exception
            MsgBox("I can not find your txt file editor, go in the directory where " & "ATOM" & " is installed and open the file INI_FILE_TORVATRO_properties.ini manualy", vbOKOnly, "A T E X - Info")
        End Try
    End Sub
    ''' <summary>
    ''' Collapses each run of spaces in Engt to a single space and writes the result to Resu. A
    ''' space is dropped when the next character is also a space, so the last space of each run is
    ''' kept: "a   b" gives "a b". A leading run still leaves one space, which makes Split yield an
    ''' empty first token. An empty Engt gives an empty Resu.
    ''' </summary>
    Private Sub Rempl()
        Dim i As Integer
        Resu = ""
        For i = 1 To Len(Engt)
            ' At the last character Mid past the end returns "", so a final space is never equal
            ' to its successor and is kept.
            If (Mid(Engt, i, 1) = " " And Mid(Engt, i, 1) = Mid(Engt, i + 1, 1)) Then
                Aig_Trv = 0
            Else
                Resu = Resu & Mid(Engt, i, 1)
            End If
        Next
    End Sub


End Class
