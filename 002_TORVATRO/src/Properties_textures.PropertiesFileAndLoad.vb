' Form logic for crystal property data and texture dataset loading. readpropini parses a
' properties INI file into per-material tensor arrays, stripping one trailing space from each line
' and then using Rempl to collapse runs of spaces. initval lists the parsed materials in
' CB_Material. The load button opens an *.h5atex file and reads it into the dataset object chosen
' in Combo_dataset_type. Rempl shares state with its callers through Engt (input) and Resu
' (output), so each call must set Engt and then read Resu before the next call.
Imports System.Data.SqlClient
Imports System.IO
Imports NationalInstruments.DAQmx
Imports System.IO.Ports
Imports System.Management
Imports NationalInstruments.Restricted
Imports System.Math
Imports NationalInstruments
Imports NationalInstruments.DAQmx.Task
Imports System.Threading.Thread
Imports Accord

Partial Public Class Properties_textures
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Each material block is one header line followed by exactly thirteen data lines: six for CC,
    ''' then one line each for ML, TE, TC, ER and PE. The header's first token is the material name
    ''' and its second token is the temperature. A header-position line whose first token is numeric
    ''' is skipped, because a new block starts only when IsNumeric(test(0)) is False. After the
    ''' loop, nbmat is one less than the number of blocks read.
    ''' </summary>
    Private Sub readpropini()
        Dim tl As String
        Dim fs1 As StreamReader
        Dim k As Integer
        fs1 = New StreamReader(mypath & "\INI_FILE_TORVATRO_properties.ini")
        Try
        ' Starting at -1 makes the first header raise nbmat to 0, so material indices run from 0
        ' to nbmat. If the file has no block, nbmat stays -1.
        nbmat = -1

        ' Only header lines read here advance the counter; the tensor lines read inside a block do
        ' not count toward the 1000 limit. Blank lines are skipped, and so is the end of stream,
        ' where ReadLine returns Nothing, which compares equal to "".
        For k = 1 To 1000
            tl = fs1.ReadLine()
            If tl = "endoffile" Then
                Exit For
            End If
            If tl = "" Then Continue For

            If Mid(tl, tl.Length, 1) = " " Then
                tl = Mid(tl, 1, tl.Length - 1)
            End If
            Engt = tl
            Rempl()
            tl = Resu
            Dim test() As String = tl.Split(" "c)

            If IsNumeric(test(0)) = False Then
                nbmat = nbmat + 1
                ' Only the last dimension of an array can change under ReDim Preserve. That is why
                ' the material index is the last index of every property array: each new block
                ' grows all of them by one slot and keeps the earlier materials.
                ReDim Preserve CC(2, 2, 2, 2, nbmat)
                ReDim Preserve ML(2, 2, nbmat)
                ReDim Preserve TE(2, 2, nbmat)
                ReDim Preserve TC(2, 2, nbmat)
                ReDim Preserve ER(2, 2, nbmat)
                ReDim Preserve PE(2, 5, nbmat)
                ReDim Preserve listmat(nbmat)
                ReDim Preserve temperature(nbmat)
                listmat(nbmat) = test(0)
                temperature(nbmat) = CSng(test(1))

                '******************************crystal elastic constants***********************************
                tl = fs1.ReadLine()
                If Mid(tl, tl.Length, 1) = " " Then
                    tl = Mid(tl, 1, tl.Length - 1)
                End If

                Engt = tl
                Rempl()
                tl = Resu
                Dim test7() As String = tl.Split(" "c)

                ' The six CC lines use the same column order: (0,0), (1,1), (2,2), (1,2), (0,2),
                ' (0,1). The row pair comes from the line's position: 00, 11, 22, 12, 02 and then
                ' 01. Only these 36 index combinations are filled; the other entries of the
                ' 3x3x3x3 slot are left as allocated.
                CC(0, 0, 0, 0, nbmat) = CSng(test7(0))
                CC(0, 0, 1, 1, nbmat) = CSng(test7(1))
                CC(0, 0, 2, 2, nbmat) = CSng(test7(2))
                CC(0, 0, 1, 2, nbmat) = CSng(test7(3))
                CC(0, 0, 0, 2, nbmat) = CSng(test7(4))
                CC(0, 0, 0, 1, nbmat) = CSng(test7(5))

                tl = fs1.ReadLine()
                If Mid(tl, tl.Length, 1) = " " Then
                    tl = Mid(tl, 1, tl.Length - 1)
                End If

                Engt = tl
                Rempl()
                tl = Resu
                Dim test8() As String = tl.Split(" "c)

                CC(1, 1, 0, 0, nbmat) = CSng(test8(0))
                CC(1, 1, 1, 1, nbmat) = CSng(test8(1))
                CC(1, 1, 2, 2, nbmat) = CSng(test8(2))
                CC(1, 1, 1, 2, nbmat) = CSng(test8(3))
                CC(1, 1, 0, 2, nbmat) = CSng(test8(4))
                CC(1, 1, 0, 1, nbmat) = CSng(test8(5))

                tl = fs1.ReadLine()
                If Mid(tl, tl.Length, 1) = " " Then
                    tl = Mid(tl, 1, tl.Length - 1)
                End If

                Engt = tl
                Rempl()
                tl = Resu
                Dim test9() As String = tl.Split(" "c)

                CC(2, 2, 0, 0, nbmat) = CSng(test9(0))
                CC(2, 2, 1, 1, nbmat) = CSng(test9(1))
                CC(2, 2, 2, 2, nbmat) = CSng(test9(2))
                CC(2, 2, 1, 2, nbmat) = CSng(test9(3))
                CC(2, 2, 0, 2, nbmat) = CSng(test9(4))
                CC(2, 2, 0, 1, nbmat) = CSng(test9(5))

                tl = fs1.ReadLine()
                If Mid(tl, tl.Length, 1) = " " Then
                    tl = Mid(tl, 1, tl.Length - 1)
                End If

                Engt = tl
                Rempl()
                tl = Resu
                Dim test10() As String = tl.Split(" "c)

                CC(1, 2, 0, 0, nbmat) = CSng(test10(0))
                CC(1, 2, 1, 1, nbmat) = CSng(test10(1))
                CC(1, 2, 2, 2, nbmat) = CSng(test10(2))
                CC(1, 2, 1, 2, nbmat) = CSng(test10(3))
                CC(1, 2, 0, 2, nbmat) = CSng(test10(4))
                CC(1, 2, 0, 1, nbmat) = CSng(test10(5))

                tl = fs1.ReadLine()
                If Mid(tl, tl.Length, 1) = " " Then
                    tl = Mid(tl, 1, tl.Length - 1)
                End If

                Engt = tl
                Rempl()
                tl = Resu
                Dim test26() As String = tl.Split(" "c)

                CC(0, 2, 0, 0, nbmat) = CSng(test26(0))
                CC(0, 2, 1, 1, nbmat) = CSng(test26(1))
                CC(0, 2, 2, 2, nbmat) = CSng(test26(2))
                CC(0, 2, 1, 2, nbmat) = CSng(test26(3))
                CC(0, 2, 0, 2, nbmat) = CSng(test26(4))
                CC(0, 2, 0, 1, nbmat) = CSng(test26(5))

                tl = fs1.ReadLine()
                If Mid(tl, tl.Length, 1) = " " Then
                    tl = Mid(tl, 1, tl.Length - 1)
                End If

                Engt = tl
                Rempl()
                tl = Resu
                Dim test27() As String = tl.Split(" "c)

                CC(0, 1, 0, 0, nbmat) = CSng(test27(0))
                CC(0, 1, 1, 1, nbmat) = CSng(test27(1))
                CC(0, 1, 2, 2, nbmat) = CSng(test27(2))
                CC(0, 1, 1, 2, nbmat) = CSng(test27(3))
                CC(0, 1, 0, 2, nbmat) = CSng(test27(4))
                CC(0, 1, 0, 1, nbmat) = CSng(test27(5))

                tl = fs1.ReadLine()
                If Mid(tl, tl.Length, 1) = " " Then
                    tl = Mid(tl, 1, tl.Length - 1)
                End If

                Engt = tl
                Rempl()
                tl = Resu
                Dim test2() As String = tl.Split(" "c)


                ' The nine values are stored row by row. For example, "1 2 3 4 5 6 7 8 9" gives
                ' ML(0,2)=3 and ML(2,0)=7. TE, TC and ER below use the same layout.
                ML(0, 0, nbmat) = CSng(test2(0))
                ML(0, 1, nbmat) = CSng(test2(1))
                ML(0, 2, nbmat) = CSng(test2(2))
                ML(1, 0, nbmat) = CSng(test2(3))
                ML(1, 1, nbmat) = CSng(test2(4))
                ML(1, 2, nbmat) = CSng(test2(5))
                ML(2, 0, nbmat) = CSng(test2(6))
                ML(2, 1, nbmat) = CSng(test2(7))
                ML(2, 2, nbmat) = CSng(test2(8))

                tl = fs1.ReadLine()
                If Mid(tl, tl.Length, 1) = " " Then
                    tl = Mid(tl, 1, tl.Length - 1)
                End If

                Engt = tl
                Rempl()
                tl = Resu
                Dim test3() As String = tl.Split(" "c)


                TE(0, 0, nbmat) = CSng(test3(0))
                TE(0, 1, nbmat) = CSng(test3(1))
                TE(0, 2, nbmat) = CSng(test3(2))
                TE(1, 0, nbmat) = CSng(test3(3))
                TE(1, 1, nbmat) = CSng(test3(4))
                TE(1, 2, nbmat) = CSng(test3(5))
                TE(2, 0, nbmat) = CSng(test3(6))
                TE(2, 1, nbmat) = CSng(test3(7))
                TE(2, 2, nbmat) = CSng(test3(8))

                tl = fs1.ReadLine()
                If Mid(tl, tl.Length, 1) = " " Then
                    tl = Mid(tl, 1, tl.Length - 1)
                End If

                Engt = tl
                Rempl()
                tl = Resu
                Dim test4() As String = tl.Split(" "c)

                TC(0, 0, nbmat) = CSng(test4(0))
                TC(0, 1, nbmat) = CSng(test4(1))
                TC(0, 2, nbmat) = CSng(test4(2))
                TC(1, 0, nbmat) = CSng(test4(3))
                TC(1, 1, nbmat) = CSng(test4(4))
                TC(1, 2, nbmat) = CSng(test4(5))
                TC(2, 0, nbmat) = CSng(test4(6))
                TC(2, 1, nbmat) = CSng(test4(7))
                TC(2, 2, nbmat) = CSng(test4(8))

                '******************************crystal electric permittivity****************************

                tl = fs1.ReadLine()
                If Mid(tl, tl.Length, 1) = " " Then
                    tl = Mid(tl, 1, tl.Length - 1)
                End If

                Engt = tl
                Rempl()
                tl = Resu
                Dim test5() As String = tl.Split(" "c)


                ER(0, 0, nbmat) = CSng(test5(0))
                ER(0, 1, nbmat) = CSng(test5(1))
                ER(0, 2, nbmat) = CSng(test5(2))
                ER(1, 0, nbmat) = CSng(test5(3))
                ER(1, 1, nbmat) = CSng(test5(4))
                ER(1, 2, nbmat) = CSng(test5(5))
                ER(2, 0, nbmat) = CSng(test5(6))
                ER(2, 1, nbmat) = CSng(test5(7))
                ER(2, 2, nbmat) = CSng(test5(8))

                '******************************crystal piezoelectric coefficients********************


                tl = fs1.ReadLine()
                If Mid(tl, tl.Length, 1) = " " Then
                    tl = Mid(tl, 1, tl.Length - 1)
                End If

                Engt = tl
                Rempl()
                tl = Resu
                Dim test6() As String = tl.Split(" "c)


                ' The PE line holds 18 values. The first nine fill columns 0 to 2 row by row, and
                ' the next nine fill columns 3 to 5 row by row, so test6(12) lands in PE(1,3).
                PE(0, 0, nbmat) = CSng(test6(0))
                PE(0, 1, nbmat) = CSng(test6(1))
                PE(0, 2, nbmat) = CSng(test6(2))
                PE(1, 0, nbmat) = CSng(test6(3))
                PE(1, 1, nbmat) = CSng(test6(4))
                PE(1, 2, nbmat) = CSng(test6(5))
                PE(2, 0, nbmat) = CSng(test6(6))
                PE(2, 1, nbmat) = CSng(test6(7))
                PE(2, 2, nbmat) = CSng(test6(8))

                PE(0, 3, nbmat) = CSng(test6(9))
                PE(0, 4, nbmat) = CSng(test6(10))
                PE(0, 5, nbmat) = CSng(test6(11))
                PE(1, 3, nbmat) = CSng(test6(12))
                PE(1, 4, nbmat) = CSng(test6(13))
                PE(1, 5, nbmat) = CSng(test6(14))
                PE(2, 3, nbmat) = CSng(test6(15))
                PE(2, 4, nbmat) = CSng(test6(16))
                PE(2, 5, nbmat) = CSng(test6(17))


            End If

        Next k
        Finally
            ' The Finally block closes the reader whether the loop ends at "endoffile", after 1000
            ' header iterations, or through an exception raised while parsing.
            fs1.Close()
        End Try
    End Sub

    ''' <summary>
    ''' This relies on readpropini having already filled listmat, temperature and nbmat. Both combo
    ''' boxes must contain at least one item, because Items(0) is read directly.
    ''' </summary>
    Private Sub initval()
        CB_Sample_Sym_properties.SelectedItem = CB_Sample_Sym_properties.Items(0)
        CB_method_properties.SelectedItem = CB_method_properties.Items(0)
        CB_SSSS.Visible = False

        Dim i As Integer
        CB_Material.Items.Clear()
        ' Each entry is first added as the integer index and then replaced by its display text. A
        ' material "Mat1" at 300 therefore appears as "Mat1 (300K)", and item i stays aligned with
        ' material index i.
        For i = 0 To nbmat
            CB_Material.Items.Add(i)
            CB_Material.Items.Item(i) = listmat(i) & " (" & temperature(i).ToString & "K)"
        Next


    End Sub
    ''' <summary>
    ''' A space is dropped when the next character is also a space, so only the last space of each
    ''' run survives. For example, with "1.0  2.0" the space at position 4 is followed by a space
    ''' and is skipped, while the space at position 5 is followed by "2" and is kept, giving "1.0
    ''' 2.0". Because of this, Split(" "c) in readpropini yields one token per value.
    ''' </summary>
    Private Sub Rempl()
        Dim i As Integer

        Resu = ""
        For i = 1 To Len(Engt)
            ' At the last character, Mid with i+1 returns an empty string, so a final single space
            ' is kept.
            If Mid(Engt, i, 1) = " " And Mid(Engt, i, 1) = Mid(Engt, i + 1, 1) Then
                Aig_Trv = 0
            Else
                Resu = Resu & Mid(Engt, i, 1)
            End If
        Next

    End Sub

    Private Sub Properties_textures_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' With flat buttons and a fixed item size of height 1, the tab headers are effectively
        ' hidden, so pages must be switched from code.
        Tab_Control_PROP_SIM.Appearance = TabAppearance.FlatButtons
        Tab_Control_PROP_SIM.ItemSize = New System.Drawing.Size(0, 1)
        Tab_Control_PROP_SIM.SizeMode = TabSizeMode.Fixed
        Btn_menu_Elastic.ForeColor = Color.GreenYellow
        color_bouton_menu(FlowLayoutPanel10, 0)
        Combo_dataset_type.SelectedItem = Combo_dataset_type.Items(0)
        init_CBox_list_materials_properties(CB_Material)

    End Sub

    Private Sub btn_data_prop_Click(sender As Object, e As EventArgs) Handles btn_data_prop.Click
        CB_Sample_Sym_properties.SelectedItem = CB_Sample_Sym_properties.Items(0)
        CB_method_properties.SelectedItem = CB_method_properties.Items(0)


        ' These numeric settings are reset to their defaults each time before a file is chosen.
        ' They are reset even if the dialog is then cancelled.
        NUD_rang_pair_properties.Value = 22
        NUD_rang_impair_properties.Value = 21
        NUD_Isotropic_Part_properties.Value = 0
        NUD_Gauss_properties.Value = 8
        NUD_Box_properties.Value = 5

        OpenFileDialog_properties.Title = "Open *.h5atex files"
        ' DirName_TORVATRO is updated below, so the dialog reopens in the folder of the last loaded
        ' file.
        OpenFileDialog_properties.InitialDirectory = DirName_TORVATRO
        OpenFileDialog_properties.Filter = "TORVATRO files (*.h5atex)|*.h5atex"


        If OpenFileDialog_properties.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If OpenFileDialog_properties.FileName <> String.Empty Then
                DirName_TORVATRO_properties = Path.GetDirectoryName(OpenFileDialog_properties.FileName)
                datafilefull_TORVATRO_properties = Path.GetFullPath(OpenFileDialog_properties.FileName)
                ' Mid starts three characters before the end, and only three characters remain, so
                ' this takes the last three characters of the full path. For example,
                ' "C:\d\a.h5atex" gives "tex".
                FileExtension_TORVATRO_properties = Mid(datafilefull_TORVATRO_properties, Len(datafilefull_TORVATRO_properties) - 2, 4)
                FileSansExt_properties = Path.GetFileNameWithoutExtension(OpenFileDialog_properties.FileName)

                ' The shared path fields must be set before the read, because Read_un_dataset_h5
                ' is passed datafilefull_TORVATRO.
                FileSansExt = FileSansExt_properties
                DirName_TORVATRO = DirName_TORVATRO_properties
                datafilefull_TORVATRO = datafilefull_TORVATRO_properties


                ' The case labels must match the combo box item text exactly. Any other item reads
                ' nothing and leaves the dataset objects unchanged.
                Select Case Combo_dataset_type.SelectedItem.ToString
                    Case "CLMN"
                        lecode_type_data = Combo_dataset_type.SelectedItem.ToString
                        TORVATRO_TYPE = Combo_dataset_type.SelectedItem.ToString
                        lo_odf_properties = New CLMN
                        ' The new CLMN instance is replaced straight away by the object that
                        ' Read_un_dataset_h5 returns. The same pattern is used in every case
                        ' below.
                        lo_odf_properties = Read_un_dataset_h5(datafilefull_TORVATRO, "CLMN")
                        NUD_phase_properties.Enabled = False

                    Case "ORLI"
                        lecode_type_data = Combo_dataset_type.SelectedItem.ToString
                        TORVATRO_TYPE = Combo_dataset_type.SelectedItem.ToString
                        lo_ORLI = New ORLI
                        lo_ORLI = Read_un_dataset_h5(datafilefull_TORVATRO, "ORLI")
                        NUD_phase_properties.Enabled = False

                    Case "EBSD"

                        lecode_type_data = Combo_dataset_type.SelectedItem.ToString
                        TORVATRO_TYPE = Combo_dataset_type.SelectedItem.ToString
                        lo_EBSD = New EBSD
                        ' For EBSD only, read_space_groupe and read_mackenzie are called before
                        ' the dataset is read.
                        read_space_groupe()
                        read_mackenzie()

                        lo_EBSD = Read_un_dataset_h5(datafilefull_TORVATRO, "EBSD")
                        ' Phase selection is enabled only for the EBSD and E_3D types, which
                        ' report Nbphase. It starts at phase 1 and is capped at the phase count of
                        ' the loaded dataset.
                        NUD_phase_properties.Enabled = True
                        NUD_phase_properties.Value = 1
                        NUD_phase_properties.Maximum = lo_EBSD.Nbphase

                    Case "E_3D"

                        lecode_type_data = Combo_dataset_type.SelectedItem.ToString
                        TORVATRO_TYPE = Combo_dataset_type.SelectedItem.ToString
                        lo_E_3D = New E_3D

                        lo_E_3D = Read_un_dataset_h5(datafilefull_TORVATRO, "E_3D")
                        NUD_phase_properties.Enabled = True
                        NUD_phase_properties.Value = 1
                        NUD_phase_properties.Maximum = lo_E_3D.Nbphase

                End Select
            End If
        End If
        ' This line runs whether or not the dialog was confirmed. After a cancel, it shows the
        ' previously stored path, which is empty if no file has been loaded yet.
        lbl_data1.Text = datafilefull_TORVATRO_properties

        FileClose(66)
        Exit Sub

    End Sub

End Class
