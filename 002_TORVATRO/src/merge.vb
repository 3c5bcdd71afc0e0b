' Loads two orientation datasets from HDF5 files into two slots and combines them into one saved
' dataset. Each load button picks a file, records its folder and base name, and reads its "ORLI"
' dataset into the slot's fields, raising that slot's flag. The merge button needs both slots
' flagged and all six lattice parameters equal. It then rescales each slot's volume fractions and
' appends slot 2's orientations after slot 1's in a new ORLI that is saved. A second branch merges
' two XIPF objects with user weights and writes a .xipf.torvatro file, and mixed or missing inputs
' only raise an error dialog.
Imports System.IO
Public Class MERGE
    '/////////////////////////Variables // 
    Dim data_DirNameMERG1 As String
    ''' <summary>
    ''' Slot 1 file details, filled by btn_load_merge1_Click_1 before readjtxmerg(1) runs; its
    ''' folder and base name also build the XIPF output path.
    ''' </summary>
    Dim data_DataFileFullMERG1 As String
    Dim data_FileExtensionMERG1 As String
    Dim data_FileSansExtMERG1 As String

    ''' <summary>
    ''' Slot 2 counterparts; only the base name of slot 2 reaches the output name, since the output
    ''' folder always comes from slot 1.
    ''' </summary>
    Dim data_DirNameMERG2 As String
    Dim data_DataFileFullMERG2 As String
    Dim data_FileExtensionMERG2 As String
    Dim data_FileSansExtMERG2 As String

    Dim MRG1_codejtx As Integer
    Dim MRG2_codejtx As Integer

    ''' <summary>
    ''' Orientation count of each slot; it bounds every loop over that slot, and slot 1's count is
    ''' the offset where slot 2's entries start in the merged arrays.
    ''' </summary>
    Dim MRG1_nbpoint As Integer
    Dim MRG2_nbpoint As Integer

    ''' <summary>
    ''' Parallel per-orientation arrays: index i of each array describes the same orientation.
    ''' </summary>
    Dim MRG1_phi1() As Single
    Dim MRG2_phi1() As Single
    Dim MRG1_phi0() As Single
    Dim MRG2_phi0() As Single
    Dim MRG1_phi2() As Single
    Dim MRG2_phi2() As Single
    Dim MRG1_volfrac() As Single
    Dim MRG2_volfrac() As Single
    Dim MRG1_C1() As Single
    Dim MRG2_C1() As Single
    Dim MRG1_C2() As Single
    Dim MRG2_C2() As Single
    Dim MRG1_C3() As Single
    Dim MRG2_C3() As Single
    Dim MRG1_C4() As Single
    Dim MRG2_C4() As Single
    Dim MRG1_C5() As Single
    Dim MRG2_C5() As Single
    ''' <summary>
    ''' Holds 140 characters; the merge assigns a string into it, which Visual Basic converts to a
    ''' character array.
    ''' </summary>
    Dim MRG1_notes(139) As Char
    Dim MRG2_notes(139) As Char

    ''' <summary>
    ''' Lattice parameters of slot 1; the merge goes ahead only when all six equal slot 2's exactly.
    ''' </summary>
    Dim MRG1_a As Single
    Dim MRG1_b As Single
    Dim MRG1_c As Single
    Dim MRG1_alpha As Single
    Dim MRG1_beta As Single
    Dim MRG1_gamma As Single

    Dim MRG2_a As Single
    Dim MRG2_b As Single
    Dim MRG2_c As Single
    Dim MRG2_alpha As Single
    Dim MRG2_beta As Single
    Dim MRG2_gamma As Single

    ''' <summary>
    ''' readjtx marks a slot whose ORLI read succeeded; every read attempt clears readxipf, and
    ''' btn_merge_Click picks its branch from these four flags.
    ''' </summary>
    Private readjtx1 As Boolean
    Private readjtx2 As Boolean
    Private readxipf1 As Boolean
    Private readxipf2 As Boolean
    Dim data_x As Integer = 0

    ''' <summary>
    ''' The loaded ORLI objects; slot 1's laphase is reused as the phase of the merged result.
    ''' </summary>
    Dim lo_ORLI_merg1 As ORLI
    Dim lo_ORLI_merg2 As ORLI
    ''' <summary>
    ''' XIPF inputs handed to Merge_2_XIPF.
    ''' </summary>
    Dim lo_xipf_merge1 As XIPF
    Dim lo_xipf_merge2 As XIPF


    ''' <summary>
    ''' lequel picks the slot. Any exception while reading or copying clears both flags of that
    ''' slot, so the merge refuses it, and no message is shown.
    ''' </summary>
    Private Sub readjtxmerg(ByVal lequel As Integer)

        Select Case lequel
            Case 1
                Try

                    ' If the read throws, control jumps to Catch before the label or any slot
                    ' field changes.
                    lo_ORLI_merg1 = TORVATRO_HDF5.Read_un_dataset_h5(data_DataFileFullMERG1, "ORLI")
                    lbl_load_merge1.Text = data_DataFileFullMERG1
                    MRG1_nbpoint = lo_ORLI_merg1.nbpoint_orli
                    MRG1_a = lo_ORLI_merg1.laphase.latt_a
                    MRG1_b = lo_ORLI_merg1.laphase.Latt_b
                    MRG1_c = lo_ORLI_merg1.laphase.latt_c
                    MRG1_alpha = lo_ORLI_merg1.laphase.latt_al
                    MRG1_beta = lo_ORLI_merg1.laphase.latt_be
                    MRG1_gamma = lo_ORLI_merg1.laphase.latt_ga

                    ReDim MRG1_phi1(MRG1_nbpoint - 1)
                    ReDim MRG1_phi0(MRG1_nbpoint - 1)
                    ReDim MRG1_phi2(MRG1_nbpoint - 1)
                    ReDim MRG1_volfrac(MRG1_nbpoint - 1)
                    ReDim MRG1_C1(MRG1_nbpoint - 1)
                    ReDim MRG1_C2(MRG1_nbpoint - 1)
                    ReDim MRG1_C3(MRG1_nbpoint - 1)
                    ReDim MRG1_C4(MRG1_nbpoint - 1)
                    ReDim MRG1_C5(MRG1_nbpoint - 1)

                    ' Arrays are reference types, so these assignments share lo_ORLI_merg1's
                    ' arrays instead of copying them; the in-place rescaling in btn_merge_Click
                    ' therefore changes them, and a later merge without reloading starts from the
                    ' rescaled values.
                    MRG1_phi1 = lo_ORLI_merg1.phi1
                    MRG1_phi0 = lo_ORLI_merg1.phi0
                    MRG1_phi2 = lo_ORLI_merg1.phi2
                    MRG1_volfrac = lo_ORLI_merg1.volfrac
                    MRG1_C1 = lo_ORLI_merg1.C1
                    MRG1_C2 = lo_ORLI_merg1.C2
                    MRG1_C3 = lo_ORLI_merg1.C3
                    MRG1_C4 = lo_ORLI_merg1.C4
                    MRG1_C5 = lo_ORLI_merg1.C5
                    ' Clearing readxipf1 keeps the slot marked as one kind only.
                    readjtx1 = True
                    readxipf1 = False

                Catch ex As Exception
                    'The data set is invalid or corrupted
                    readjtx1 = False
                    readxipf1 = False

                End Try


            Case 2
                Try

                    ' Same steps as slot 1, writing the MRG2 fields and flags.
                    lo_ORLI_merg2 = TORVATRO_HDF5.Read_un_dataset_h5(data_DataFileFullMERG2, "ORLI")
                    lbl_load_merge2.Text = data_DataFileFullMERG2
                    lbl_load_merge2.Text = data_DataFileFullMERG2
                    MRG2_nbpoint = lo_ORLI_merg2.nbpoint_orli
                    MRG2_a = lo_ORLI_merg2.laphase.latt_a
                    MRG2_b = lo_ORLI_merg2.laphase.Latt_b
                    MRG2_c = lo_ORLI_merg2.laphase.latt_c
                    MRG2_alpha = lo_ORLI_merg2.laphase.latt_al
                    MRG2_beta = lo_ORLI_merg2.laphase.latt_be
                    MRG2_gamma = lo_ORLI_merg2.laphase.latt_ga

                    ReDim MRG2_phi1(MRG2_nbpoint - 1)
                    ReDim MRG2_phi0(MRG2_nbpoint - 1)
                    ReDim MRG2_phi2(MRG2_nbpoint - 1)
                    ReDim MRG2_volfrac(MRG2_nbpoint - 1)
                    ReDim MRG2_C1(MRG2_nbpoint - 1)
                    ReDim MRG2_C2(MRG2_nbpoint - 1)
                    ReDim MRG2_C3(MRG2_nbpoint - 1)
                    ReDim MRG2_C4(MRG2_nbpoint - 1)
                    ReDim MRG2_C5(MRG2_nbpoint - 1)

                    MRG2_phi1 = lo_ORLI_merg2.phi1
                    MRG2_phi0 = lo_ORLI_merg2.phi0
                    MRG2_phi2 = lo_ORLI_merg2.phi2
                    MRG2_volfrac = lo_ORLI_merg2.volfrac
                    MRG2_C1 = lo_ORLI_merg2.C1
                    MRG2_C2 = lo_ORLI_merg2.C2
                    MRG2_C3 = lo_ORLI_merg2.C3
                    MRG2_C4 = lo_ORLI_merg2.C4
                    MRG2_C5 = lo_ORLI_merg2.C5
                    readjtx2 = True
                    readxipf2 = False

                Catch ex As Exception
                    FileClose(66)
                    readjtx2 = False
                    readxipf2 = False

                End Try

            ' Any other lequel value leaves all fields and flags untouched.
            Case Else
                Exit Select
        End Select


    End Sub

    Private Sub btn_merge_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_merge.Click

        Dim Maxvolfrac1 As Single
        Dim Maxvolfrac2 As Single
        Dim MaxMaxvolfrac As Single
        Dim mrg_nbpoint As Integer
        Dim lo_ORLI_mrg As ORLI

        Dim res As DialogResult
        Dim FromCode As Boolean
        Dim ShowCheckbox As Boolean
        Dim NoOrConfirm As Boolean

        ' The ORLI branch is tested first; only when the slots are not both ORLI does the XIPF
        ' pair get checked.
        If readjtx1 And readjtx2 Then


            ' Single values are compared exactly, so 4.05 against 4.0500001 counts as a different
            ' phase and leads to the error dialog.
            If MRG1_a = MRG2_a And MRG1_b = MRG2_b And MRG1_c = MRG2_c And MRG1_alpha = MRG2_alpha And MRG1_beta = MRG2_beta And MRG1_gamma = MRG2_gamma Then

                ' Gets the two base names joined by " && ".
                MRG1_notes = Nothing
                MRG1_notes = data_FileSansExtMERG1 + " && " + data_FileSansExtMERG2

                MaxMaxvolfrac = 1
                ' Each slot is divided by its own value from Maxifromarray1D. For volfrac {2, 4}
                ' with 4 returned, the slot becomes {0.5, 1}.
                Maxvolfrac1 = Maxifromarray1D(MRG1_volfrac)
                Maxvolfrac2 = Maxifromarray1D(MRG2_volfrac)

                For x1 = 0 To MRG1_nbpoint - 1
                    ' Single division by zero gives Infinity or NaN rather than an exception, so a
                    ' divisor of 0 silently fills the slot with those values.
                    MRG1_volfrac(x1) = MRG1_volfrac(x1) / Maxvolfrac1
                Next

                For x1 = 0 To MRG2_nbpoint - 1
                    MRG2_volfrac(x1) = MRG2_volfrac(x1) / Maxvolfrac2
                Next

                ' The factor applies only above 1; a value of 1 or less leaves the slot as
                ' normalized. With {0.5, 1} and a factor of 3, the slot becomes {1.5, 3}.
                If NUD_MRG_Data1.Value > 1 Then
                    MaxMaxvolfrac = NUD_MRG_Data1.Value
                    For x1 = 0 To MRG1_nbpoint - 1
                        MRG1_volfrac(x1) = MRG1_volfrac(x1) * MaxMaxvolfrac
                    Next

                End If
                If NUD_MRG_Data2.Value > 1 Then
                    MaxMaxvolfrac = NUD_MRG_Data2.Value
                    For x1 = 0 To MRG2_nbpoint - 1
                        MRG2_volfrac(x1) = MRG2_volfrac(x1) * MaxMaxvolfrac
                    Next

                End If

                Dim orlifilenameauto As String = data_DirNameMERG1 + "\" + data_FileSansExtMERG1 + "_" + data_FileSansExtMERG2 + ".orli.torvatro"

                debut_PGB("Writing orli.torvatro File", 0, 0)   'openning /closing progress bar

                ' The merged list holds every orientation of both slots, with none removed, so an
                ' orientation present in both files appears twice.
                mrg_nbpoint = MRG1_nbpoint + MRG2_nbpoint
                lo_ORLI_mrg = New ORLI
                lo_ORLI_mrg.nbpoint_orli = mrg_nbpoint

                ReDim lo_ORLI_mrg.phi1(mrg_nbpoint - 1)
                ReDim lo_ORLI_mrg.phi0(mrg_nbpoint - 1)
                ReDim lo_ORLI_mrg.phi2(mrg_nbpoint - 1)
                ReDim lo_ORLI_mrg.volfrac(mrg_nbpoint - 1)
                ReDim lo_ORLI_mrg.C1(mrg_nbpoint - 1)
                ReDim lo_ORLI_mrg.C2(mrg_nbpoint - 1)
                ReDim lo_ORLI_mrg.C3(mrg_nbpoint - 1)
                ReDim lo_ORLI_mrg.C4(mrg_nbpoint - 1)
                ReDim lo_ORLI_mrg.C5(mrg_nbpoint - 1)


                lo_ORLI_mrg.laphase = New Structure_Phase

                ' The lattice parameters matched above, so slot 1's phase stands for both; any
                ' other content of laphase comes only from slot 1.
                lo_ORLI_mrg.laphase = lo_ORLI_merg1.laphase

                ' Slot 1 fills indices 0 to MRG1_nbpoint - 1 of the merged arrays.
                For j_1 = 0 To MRG1_nbpoint - 1

                    lo_ORLI_mrg.phi1(j_1) = MRG1_phi1(j_1)
                    lo_ORLI_mrg.phi0(j_1) = MRG1_phi0(j_1)
                    lo_ORLI_mrg.phi2(j_1) = MRG1_phi2(j_1)
                    lo_ORLI_mrg.volfrac(j_1) = MRG1_volfrac(j_1)
                    lo_ORLI_mrg.C1(j_1) = MRG1_C1(j_1)
                    lo_ORLI_mrg.C2(j_1) = MRG1_C2(j_1)
                    lo_ORLI_mrg.C3(j_1) = MRG1_C3(j_1)
                    lo_ORLI_mrg.C4(j_1) = MRG1_C4(j_1)
                    lo_ORLI_mrg.C5(j_1) = MRG1_C5(j_1)
                Next

                ' Slot 2 follows directly: with 3 points in slot 1 and 2 in slot 2, slot 2's
                ' entries 0 and 1 land at indices 3 and 4 of the 5-entry arrays.
                For j_1 = 0 To MRG2_nbpoint - 1

                    lo_ORLI_mrg.phi1(j_1 + MRG1_nbpoint) = MRG2_phi1(j_1)
                    lo_ORLI_mrg.phi0(j_1 + MRG1_nbpoint) = MRG2_phi0(j_1)
                    lo_ORLI_mrg.phi2(j_1 + MRG1_nbpoint) = MRG2_phi2(j_1)
                    lo_ORLI_mrg.volfrac(j_1 + MRG1_nbpoint) = MRG2_volfrac(j_1)
                    lo_ORLI_mrg.C1(j_1 + MRG1_nbpoint) = MRG2_C1(j_1)
                    lo_ORLI_mrg.C2(j_1 + MRG1_nbpoint) = MRG2_C2(j_1)
                    lo_ORLI_mrg.C3(j_1 + MRG1_nbpoint) = MRG2_C3(j_1)
                    lo_ORLI_mrg.C4(j_1 + MRG1_nbpoint) = MRG2_C4(j_1)
                    lo_ORLI_mrg.C5(j_1 + MRG1_nbpoint) = MRG2_C5(j_1)
                Next

                ' The call receives only the merged object and True, with no file name.
                TORVATRO_HDF5.Save_un_dataset_h5(lo_ORLI_mrg, True)

                fin_PGB()   'openning /closing progress bar


            Else
                ' Reached when any lattice parameter differs; both dialog results are ignored.
                Dim message_merge As String = "I can't merge data coming from different materials or phases."
                FromCode = False
                ShowCheckbox = False
                Dim message1 As New MessageBox(message_merge, FromCode, ShowCheckbox, "echec")
                res = DialogResult.OK
                res = message1.ShowDialog()
                If res = DialogResult.Yes Then


                ElseIf res = DialogResult.No Then


                End If

            End If

        Else
            If readxipf1 And readxipf2 Then

                Dim coefmerge1 As Single
                Dim coefmerge2 As Single
                ' Decimal values from the controls become Single weights, used as given, including
                ' values of 1 or less, unlike the ORLI branch.
                coefmerge1 = NUD_MRG_Data1.Value
                coefmerge2 = NUD_MRG_Data2.Value

                lo_XIPF = New XIPF()
                ' NoOrConfirm starts False, so the file is written only if Merge_2_XIPF sets it to
                ' True through its argument.
                lo_XIPF.Merge_2_XIPF(lo_xipf_merge1, lo_xipf_merge2, coefmerge1, coefmerge2, NoOrConfirm)

                If NoOrConfirm = True Then


                    debut_PGB("Writing xipf.torvatro File", 0, 0)
                    ' The output goes to dataset 1's folder, named from both file names; loading
                    ' a.h5atex and b.h5atex gives a_b.xipf.torvatro.
                    Dim Dataxipffile As String = data_DirNameMERG1 + "\" + data_FileSansExtMERG1 + "_" + data_FileSansExtMERG2 + ".xipf.torvatro"

                    ' Writes the merged object held in lo_XIPF to the path built above.
                    lo_XIPF.Save_As_TORVATRO(Dataxipffile)

                    fin_PGB()
                    Dim myString As String = Dataxipffile + " file has been created in your working directory, you can now open it"   'first part of the message
                    ShowCheckbox = True
                    FromCode = True
                    Dim message2 As New MessageBox(myString, ShowCheckbox, FromCode, "succes")
                    res = DialogResult.OK
                    res = message2.ShowDialog()

                    ' Yes opens the new file through MAIN.OPEN_TORVATRO_FILE; any other result
                    ' only closes the dialog.
                    If res = DialogResult.Yes Then
                        MAIN.OPEN_TORVATRO_FILE(Dataxipffile, Nothing)

                    ElseIf res = DialogResult.No Then


                    End If
                End If

            Else
                ' Reached whenever the slots are not both ORLI or both XIPF, for example when only
                ' one file was loaded or a read failed.
                Dim message_ss As String = "The merge function failed, the data sets are not of the same kind." + vbCrLf + "Both files have to be either '*.orli.torvatro' or '*.xipf.torvatro'" + vbCrLf + "Mixure of both types is not possible."

                FromCode = False
                ShowCheckbox = False
                Dim MSGsavingParafailled As New MessageBox(message_ss, FromCode, ShowCheckbox, "echec")
                res = DialogResult.OK
                res = MSGsavingParafailled.ShowDialog()

                If res = DialogResult.Yes Then


                ElseIf res = DialogResult.No Then


                End If


            End If

        End If


    End Sub

#Region "Move"                                     'Functionality to move interface form anywhere in the screen

    ' 'gestion du déplacement de la fenetre
    Dim leX As Integer
    Dim leY As Integer

    ''' <summary>
    ''' Stores the cursor's offset from the form corner. Form at (100, 50) and press at (130, 60)
    ''' gives an offset of (30, 10).
    ''' </summary>
    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' With the left button held, the form keeps that offset: a cursor at (200, 200) puts the
        ' form at (170, 190).
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X = newpoint.X - leX
            newpoint.Y = newpoint.Y - leY
            Me.Location = newpoint
        End If
    End Sub

#End Region

#Region "Resize"
    ''' <summary>
    ''' newpoint is shared with the Move region, which rebuilds it on every drag step.
    ''' </summary>
    Dim newpoint As Point
    Dim newsize As Size = New Size

    Dim leW, leH As Integer
    Dim leresize As Boolean

    ''' <summary>
    ''' Closes the form, then releases its resources.
    ''' </summary>
    Private Sub Btn_Small_Exit_Click(ByVal sender As Object, ByVal e As EventArgs)

        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub Btn_Small_mini_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.WindowState = FormWindowState.Minimized ' On minimise

    End Sub

#End Region

    ''' <summary>
    ''' Loads slot 1. A cancelled dialog keeps the slot's previous data and flags.
    ''' </summary>
    Private Sub btn_load_merge1_Click_1(sender As Object, e As EventArgs) Handles btn_load_merge1.Click

        data_x = 1

        OpenFileDialog_merge.Title = "Open orientation list file (*.h5atex)"
        OpenFileDialog_merge.InitialDirectory = DirName_TORVATRO
        OpenFileDialog_merge.Filter = "TORVATRO files (*.h5atex)|*.h5atex"

        If OpenFileDialog_merge.ShowDialog() = Windows.Forms.DialogResult.OK Then

            data_DirNameMERG1 = Path.GetDirectoryName(OpenFileDialog_merge.FileName)
            data_DataFileFullMERG1 = Path.GetFullPath(OpenFileDialog_merge.FileName)
            ' Mid starts three characters from the end, so only three characters come back:
            ' "C:\d\a.h5atex" gives "tex".
            data_FileExtensionMERG1 = Mid(data_DataFileFullMERG1, Len(data_DataFileFullMERG1) - 2, 4)
            data_FileSansExtMERG1 = Path.GetFileNameWithoutExtension(OpenFileDialog_merge.FileName)
            ' Updates the program-wide path to the most recently chosen file, so other code that
            ' reads datafilefull_TORVATRO sees it.
            datafilefull_TORVATRO = data_DataFileFullMERG1

            readjtxmerg(1)
        End If

    End Sub

    ''' <summary>
    ''' Same as the slot 1 loader, but fills slot 2 and calls readjtxmerg(2).
    ''' </summary>
    Private Sub btn_load_merge2_Click_1(sender As Object, e As EventArgs) Handles btn_load_merge2.Click

        data_x = 2

        OpenFileDialog_merge.Title = "Open orientation list file (*.h5atex)"
        OpenFileDialog_merge.InitialDirectory = DirName_TORVATRO
        OpenFileDialog_merge.Filter = "TORVATRO files (*.h5atex)|*.h5atex"


        If OpenFileDialog_merge.ShowDialog() = Windows.Forms.DialogResult.OK Then

            data_DirNameMERG2 = Path.GetDirectoryName(OpenFileDialog_merge.FileName)
            data_DataFileFullMERG2 = Path.GetFullPath(OpenFileDialog_merge.FileName)
            data_FileExtensionMERG2 = Mid(data_DataFileFullMERG2, Len(data_DataFileFullMERG2) - 2, 4)
            data_FileSansExtMERG2 = Path.GetFileNameWithoutExtension(OpenFileDialog_merge.FileName)
            datafilefull_TORVATRO = data_DataFileFullMERG2

            readjtxmerg(2)
        End If

    End Sub

End Class
