' Loads material property blocks from a text file in the program folder into form-level arrays
' indexed by material, then lists the loaded materials in the CB_Material combo box. The refresh
' handler calls readpropini before initval, because initval reads the nbmat, listmat and
' temperature values that readpropini sets. Every line that is parsed goes through Rempl, which
' takes its input from the field Engt and leaves its result in the field Resu. A second handler
' opens the same file so the user can edit it.
Imports Accord.Math
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class EVP_FFT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parses the file into CC, ML, TE, TC, ER, PE, listmat and temperature, with the material
    ''' index as the last array dimension. Each block is a header line with a name and a
    ''' temperature, followed by eleven data lines.
    ''' </summary>
    Private Sub readpropini()
        Dim line As String
        Dim file As StreamReader

        ' The file is opened before the Try, so an open failure throws without reaching Finally. A
        ' parse error inside the Try still closes the file, but the error goes on to the caller.
        file = New StreamReader(mypath & "\INI_FILE_TORVATRO_properties.ini")
        Try
        ' Starting at -1 means the first header makes index 0, and nbmat ends as the last valid
        ' index. It stays -1 if the file has no blocks.
        nbmat = -1

        ' The counter counts loop passes, not file lines, because one pass over a header also
        ' reads that block's eleven data lines. Past the end of the file, ReadLine gives Nothing,
        ' which compares equal to "" and is skipped, so a file without "endoffile" just runs the
        ' loop to its limit.
        For i As Integer = 1 To 1000

            line = file.ReadLine()
            If (line = "endoffile") Then Exit For
            ' Only one trailing space is removed here; Rempl then collapses runs of inner spaces.
            If (line = "") Then Continue For

            'Supprime les espaces de fins
            If (Mid(line, line.Length, 1) = " ") Then line = Mid(line, 1, line.Length - 1)

            Engt = line
            Rempl()
            line = Resu
            Dim sp = line.Split(" "c)

            ' A line whose first token is numeric is ignored. Any other line is taken as a block
            ' header.
            If IsNumeric(sp(0)) = True Then
            Else
                nbmat = nbmat + 1

                ' ReDim Preserve can only resize the last dimension, which is why the material
                ' index is placed last in every array. New slots start at zero, so tensor
                ' components the file does not supply stay 0.
                ReDim Preserve CC(2, 2, 2, 2, nbmat)
                ReDim Preserve ML(2, 2, nbmat)
                ReDim Preserve TE(2, 2, nbmat)
                ReDim Preserve TC(2, 2, nbmat)
                ReDim Preserve ER(2, 2, nbmat)
                ReDim Preserve PE(2, 5, nbmat)
                ReDim Preserve listmat(nbmat)
                ReDim Preserve temperature(nbmat)

                listmat(nbmat) = sp(0)
                ' Example: the header "steel 300" gives listmat = "steel" and temperature = 300.
                temperature(nbmat) = CSng(sp(1))

                line = file.ReadLine()
                If (Mid(line, line.Length, 1) = " ") Then line = Mid(line, 1, line.Length - 1)
                Engt = line
                Rempl()
                line = Resu
                Dim sp1 = line.Split(" "c)
                ' The six stiffness lines are rows in the index-pair order (0,0), (1,1), (2,2),
                ' (1,2), (0,2), (0,1), and their six columns follow the same pair order. Only
                ' these pairs are filled; for example, CC(2,1,…) is never set.
                CC(0, 0, 0, 0, nbmat) = CSng(sp1(0))
                CC(0, 0, 1, 1, nbmat) = CSng(sp1(1))
                CC(0, 0, 2, 2, nbmat) = CSng(sp1(2))
                CC(0, 0, 1, 2, nbmat) = CSng(sp1(3))
                CC(0, 0, 0, 2, nbmat) = CSng(sp1(4))
                CC(0, 0, 0, 1, nbmat) = CSng(sp1(5))

                line = file.ReadLine()
                If (Mid(line, line.Length, 1) = " ") Then line = Mid(line, 1, line.Length - 1)
                Engt = line
                Rempl()
                line = Resu
                Dim sp2 = line.Split(" "c)
                CC(1, 1, 0, 0, nbmat) = CSng(sp2(0))
                CC(1, 1, 1, 1, nbmat) = CSng(sp2(1))
                CC(1, 1, 2, 2, nbmat) = CSng(sp2(2))
                CC(1, 1, 1, 2, nbmat) = CSng(sp2(3))
                CC(1, 1, 0, 2, nbmat) = CSng(sp2(4))
                CC(1, 1, 0, 1, nbmat) = CSng(sp2(5))

                line = file.ReadLine()
                If (Mid(line, line.Length, 1) = " ") Then line = Mid(line, 1, line.Length - 1)
                Engt = line
                Rempl()
                line = Resu
                Dim sp3 = line.Split(" "c)
                CC(2, 2, 0, 0, nbmat) = CSng(sp3(0))
                CC(2, 2, 1, 1, nbmat) = CSng(sp3(1))
                CC(2, 2, 2, 2, nbmat) = CSng(sp3(2))
                CC(2, 2, 1, 2, nbmat) = CSng(sp3(3))
                CC(2, 2, 0, 2, nbmat) = CSng(sp3(4))
                CC(2, 2, 0, 1, nbmat) = CSng(sp3(5))

                line = file.ReadLine()
                If (Mid(line, line.Length, 1) = " ") Then line = Mid(line, 1, line.Length - 1)
                Engt = line
                Rempl()
                line = Resu
                Dim sp4 = line.Split(" "c)
                CC(1, 2, 0, 0, nbmat) = CSng(sp4(0))
                CC(1, 2, 1, 1, nbmat) = CSng(sp4(1))
                CC(1, 2, 2, 2, nbmat) = CSng(sp4(2))
                CC(1, 2, 1, 2, nbmat) = CSng(sp4(3))
                CC(1, 2, 0, 2, nbmat) = CSng(sp4(4))
                CC(1, 2, 0, 1, nbmat) = CSng(sp4(5))

                line = file.ReadLine()
                If (Mid(line, line.Length, 1) = " ") Then line = Mid(line, 1, line.Length - 1)
                Engt = line
                Rempl()
                line = Resu
                Dim sp5 = line.Split(" "c)
                CC(0, 2, 0, 0, nbmat) = CSng(sp5(0))
                CC(0, 2, 1, 1, nbmat) = CSng(sp5(1))
                CC(0, 2, 2, 2, nbmat) = CSng(sp5(2))
                CC(0, 2, 1, 2, nbmat) = CSng(sp5(3))
                CC(0, 2, 0, 2, nbmat) = CSng(sp5(4))
                CC(0, 2, 0, 1, nbmat) = CSng(sp5(5))

                line = file.ReadLine()
                If (Mid(line, line.Length, 1) = " ") Then line = Mid(line, 1, line.Length - 1)
                Engt = line
                Rempl()
                line = Resu
                Dim sp6 = line.Split(" "c)
                CC(0, 1, 0, 0, nbmat) = CSng(sp6(0))
                CC(0, 1, 1, 1, nbmat) = CSng(sp6(1))
                CC(0, 1, 2, 2, nbmat) = CSng(sp6(2))
                CC(0, 1, 1, 2, nbmat) = CSng(sp6(3))
                CC(0, 1, 0, 2, nbmat) = CSng(sp6(4))
                CC(0, 1, 0, 1, nbmat) = CSng(sp6(5))
                Rem ---thermodependant constantes ci-dessous
                line = file.ReadLine()
                If (Mid(line, line.Length, 1) = " ") Then line = Mid(line, 1, line.Length - 1)
                Engt = line
                Rempl()
                line = Resu
                Dim sp7 = line.Split(" "c)
                ' ML, TE, TC and ER each take nine values in row-major order: the values fill
                ' (0,0), (0,1), (0,2), then row 1, then row 2.
                ML(0, 0, nbmat) = CSng(sp7(0))
                ML(0, 1, nbmat) = CSng(sp7(1))
                ML(0, 2, nbmat) = CSng(sp7(2))
                ML(1, 0, nbmat) = CSng(sp7(3))
                ML(1, 1, nbmat) = CSng(sp7(4))
                ML(1, 2, nbmat) = CSng(sp7(5))
                ML(2, 0, nbmat) = CSng(sp7(6))
                ML(2, 1, nbmat) = CSng(sp7(7))
                ML(2, 2, nbmat) = CSng(sp7(8))

                line = file.ReadLine()
                If (Mid(line, line.Length, 1) = " ") Then line = Mid(line, 1, line.Length - 1)
                Engt = line
                Rempl()
                line = Resu
                Dim sp8 = line.Split(" "c)
                TE(0, 0, nbmat) = CSng(sp8(0))
                TE(0, 1, nbmat) = CSng(sp8(1))
                TE(0, 2, nbmat) = CSng(sp8(2))
                TE(1, 0, nbmat) = CSng(sp8(3))
                TE(1, 1, nbmat) = CSng(sp8(4))
                TE(1, 2, nbmat) = CSng(sp8(5))
                TE(2, 0, nbmat) = CSng(sp8(6))
                TE(2, 1, nbmat) = CSng(sp8(7))
                TE(2, 2, nbmat) = CSng(sp8(8))

                line = file.ReadLine()
                If (Mid(line, line.Length, 1) = " ") Then line = Mid(line, 1, line.Length - 1)
                Engt = line
                Rempl()
                line = Resu
                Dim sp9 = line.Split(" "c)
                TC(0, 0, nbmat) = CSng(sp9(0))
                TC(0, 1, nbmat) = CSng(sp9(1))
                TC(0, 2, nbmat) = CSng(sp9(2))
                TC(1, 0, nbmat) = CSng(sp9(3))
                TC(1, 1, nbmat) = CSng(sp9(4))
                TC(1, 2, nbmat) = CSng(sp9(5))
                TC(2, 0, nbmat) = CSng(sp9(6))
                TC(2, 1, nbmat) = CSng(sp9(7))
                TC(2, 2, nbmat) = CSng(sp9(8))

                line = file.ReadLine()
                If (Mid(line, line.Length, 1) = " ") Then line = Mid(line, 1, line.Length - 1)
                Engt = line
                Rempl()
                line = Resu
                Dim sp10 = line.Split(" "c)
                ER(0, 0, nbmat) = CSng(sp10(0))
                ER(0, 1, nbmat) = CSng(sp10(1))
                ER(0, 2, nbmat) = CSng(sp10(2))
                ER(1, 0, nbmat) = CSng(sp10(3))
                ER(1, 1, nbmat) = CSng(sp10(4))
                ER(1, 2, nbmat) = CSng(sp10(5))
                ER(2, 0, nbmat) = CSng(sp10(6))
                ER(2, 1, nbmat) = CSng(sp10(7))
                ER(2, 2, nbmat) = CSng(sp10(8))

                line = file.ReadLine()
                If (Mid(line, line.Length, 1) = " ") Then line = Mid(line, 1, line.Length - 1)
                Engt = line
                Rempl()
                line = Resu
                Dim sp11 = line.Split(" "c)
                ' PE takes eighteen values. The first nine fill columns 0–2 row by row, and the
                ' last nine fill columns 3–5 row by row; for example, value index 12 goes to
                ' PE(1,3).
                PE(0, 0, nbmat) = CSng(sp11(0))
                PE(0, 1, nbmat) = CSng(sp11(1))
                PE(0, 2, nbmat) = CSng(sp11(2))
                PE(1, 0, nbmat) = CSng(sp11(3))
                PE(1, 1, nbmat) = CSng(sp11(4))
                PE(1, 2, nbmat) = CSng(sp11(5))
                PE(2, 0, nbmat) = CSng(sp11(6))
                PE(2, 1, nbmat) = CSng(sp11(7))
                PE(2, 2, nbmat) = CSng(sp11(8))
                PE(0, 3, nbmat) = CSng(sp11(9))
                PE(0, 4, nbmat) = CSng(sp11(10))
                PE(0, 5, nbmat) = CSng(sp11(11))
                PE(1, 3, nbmat) = CSng(sp11(12))
                PE(1, 4, nbmat) = CSng(sp11(13))
                PE(1, 5, nbmat) = CSng(sp11(14))
                PE(2, 3, nbmat) = CSng(sp11(15))
                PE(2, 4, nbmat) = CSng(sp11(16))
                PE(2, 5, nbmat) = CSng(sp11(17))

            End If
        Next
        Finally
        file.Close()
        End Try

    End Sub

    Private Sub btn_refresh_Click(sender As Object, e As EventArgs) Handles btn_refresh.Click
        ' The list is first filled by init_CBox_list_materials_properties and item 0 is selected.
        ' initval then clears it and refills it from the freshly read file.
        Call init_CBox_list_materials_properties(CB_Material)
        CB_Material.SelectedItem = CB_Material.Items(0)
        Call readpropini()
        Call initval()
    End Sub
    ''' <summary>
    ''' Rebuilds the combo box with one label per loaded material, in file order, so item k matches
    ''' array index k. With nbmat = -1 the box is left empty.
    ''' </summary>
    Private Sub initval()


        CB_Material.Items.Clear()

        For k As Integer = 0 To nbmat
            CB_Material.Items.Add(k)
            ' Adds a placeholder first, then overwrites it by index. Example: "steel" at 300 shows
            ' as "steel (300K)".
            CB_Material.Items(k) = listmat(k) & " (" & temperature(k).ToString & "K)"
        Next

    End Sub

    ''' <summary>
    ''' Copies Engt into Resu, dropping each space that is immediately followed by another space. A
    ''' run of spaces therefore shrinks to one, and the split in readpropini yields no empty tokens
    ''' between values.
    ''' </summary>
    Private Sub Rempl()
        Resu = ""
        Dim lon As Integer = Len(Engt)
        For ij As Integer = 1 To lon
            ' Example: "1.5···2.0" with three spaces drops the first two spaces and keeps the
            ' third, giving "1.5 2.0". At the last character, Mid returns "", so a final single
            ' space is kept.
            If Mid(Engt, ij, 1) = " " And Mid(Engt, ij, 1) = Mid(Engt, ij + 1, 1) Then
                ' Aig_Trv is set to 0 on every skipped space. Rempl does not read it.
                Aig_Trv = 0

            Else
                Resu = Resu & Mid(Engt, ij, 1)
            End If
        Next

    End Sub

    Private Sub btn_edit_Click(sender As Object, e As EventArgs) Handles btn_edit.Click
        Try
            ' Process.Start opens the file with whatever program the system associates with it.
            ' Any exception, including a missing association or a missing file, ends in the
            ' message box.
            Process.Start(mypath & "\INI_FILE_TORVATRO_properties.ini")
        Catch ex As Exception
            MsgBox("I can not find your txt file editor, go in the directory where ATOM is installed and open the file INI_FILE_TORVATRO_properties.ini manualy", MsgBoxStyle.OkOnly, "A T E X - Info")
        End Try


    End Sub

End Class
