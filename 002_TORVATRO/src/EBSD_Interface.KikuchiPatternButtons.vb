' Click handlers for the Kikuchi-pattern buttons that gate each feature behind global flags and
' open the matching window or an information dialog. Several handlers run MAIN.check_if_kiku_H5
' and then read the shared flagkiku to decide whether patterns are available. The
' cross-correlation and pattern-correction handlers also require a module flag together with
' FULLVERSION, and then a passing checkspecialchar on datafilefull_TORVATRO. The file-dialog
' handler fills the shared KIKU path arrays from the user's selection and then sets
' FlagKikuchiFile.
Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    Private Sub btn_compo_Click(sender As Object, e As EventArgs) Handles btn_compo.Click
        If FULLVERSION Then
            ' Parameters are read with the "texture" key and the data is prepared before
            ' Components_XIPF opens, so the window starts with both steps done.
            ODF_CLMN.Read_Param_CLMN("texture")
            ODF_CLMN.Prepare_data_CLM()
            Components_XIPF.Show()

        Else
            Dim Messagetoprint = "This function is only activated for registered users"
            Dim resultsubROI As DialogResult
            Dim FlagYN = False
            Dim Flagwarning = False
            ' MessageBox here is a project class built from the text, two False flags and the
            ' "info" kind, and shown modally. Neither branch acts on its result, so the dialog
            ' only informs the user.
            Dim MsgBox As New MessageBox(Messagetoprint, FlagYN, Flagwarning, "info")
            resultsubROI = MsgBox.ShowDialog()
            If resultsubROI = vbYes Then
            ElseIf resultsubROI = vbNo Then
            End If
        End If
    End Sub

    Private Sub btn_load_kiku_Click(sender As Object, e As EventArgs) Handles btn_load_kiku.Click
        ' ShowDialog is modal, so the main form waits until the import window closes.
        import_patterns.ShowDialog()
    End Sub

    Private Sub btn_show_patterns_Click(sender As Object, e As EventArgs) Handles btn_show_patterns.Click
        MAIN.check_if_kiku_H5()
        ' flagkiku is read only after MAIN.check_if_kiku_H5 has run on this click.
        If flagkiku Then
            ShowKiku.Show()
        Else
            Dim Messagetoprint = "Please first load the kikuchi patterns to create a *.kiku.torvatro file"
            Dim resultsubROI As DialogResult
            Dim FlagYN = False
            Dim Flagwarning = False
            Dim MsgBox As New MessageBox(Messagetoprint, FlagYN, Flagwarning, "info")
            resultsubROI = MsgBox.ShowDialog()
            If resultsubROI = vbYes Then
            ElseIf resultsubROI = vbNo Then
            End If
        End If
    End Sub

    Private Sub btn_cross_corr_Click(sender As Object, e As EventArgs) Handles btn_cross_corr.Click
        ' Both the module flag and FULLVERSION must be True, and And evaluates both sides.
        If Module_HREBSD__HRTKD And FULLVERSION Then
            MAIN.check_if_kiku_H5()
            If flagkiku Then
                ' When checkspecialchar returns False, the handler leaves without opening HR_EBSD
                ' and without showing a message of its own.
                If checkspecialchar(datafilefull_TORVATRO) Then
                    HR_EBSD.Show()
                Else
                    Exit Sub
                End If
            Else
                Dim Messagetoprint = "Please first load the kikuchi patterns to create a *.kiku.torvatro file"
                Dim resultsubROI As DialogResult
                Dim FlagYN = False
                Dim Flagwarning = False
                Dim MsgBox As New MessageBox(Messagetoprint, FlagYN, Flagwarning, "info")
                resultsubROI = MsgBox.ShowDialog()
                If resultsubROI = vbYes Then
                ElseIf resultsubROI = vbNo Then
                    Exit Sub
                End If
            End If
        Else
            Dim Messagetoprint = "This module is only available with on request" + vbCrLf + "contact us: contact@vendor.example"
            Dim resultsubROI As DialogResult
            Dim FlagYN = False
            Dim Flagwarning = False
            Dim MsgBox As New MessageBox(Messagetoprint, FlagYN, Flagwarning, "info")
            resultsubROI = MsgBox.ShowDialog()
            If resultsubROI = vbYes Then
            ElseIf resultsubROI = vbNo Then
            End If
        End If
    End Sub

    Private Sub OpenFileDialogKikuchi_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialogKikuchi.FileOk
        Dim a As Integer
        ' With no files selected the count is 0, so each ReDim gives an empty array (upper bound
        ' -1) and the loop does not run.
        nbfileKIKU = OpenFileDialogKikuchi.FileNames.Length
        ReDim DirNameKIKU(nbfileKIKU - 1)
        ReDim DataFileFullKIKU(nbfileKIKU - 1)
        ReDim FileExtensionKIKU(nbfileKIKU - 1)
        ReDim FileSansExtKIKU(nbfileKIKU - 1)
        For a = 0 To nbfileKIKU - 1
            DirNameKIKU(a) = System.IO.Path.GetDirectoryName(OpenFileDialogKikuchi.FileNames(a))
            DataFileFullKIKU(a) = System.IO.Path.GetFullPath(OpenFileDialogKikuchi.FileNames(a))
            ' Takes the last three characters of the full path. For "a.tif" (length 5) Mid starts
            ' at 3 and gives "tif". For "scan.h5" (length 7) it starts at 5 and gives ".h5", dot
            ' included.
            FileExtensionKIKU(a) = Mid(DataFileFullKIKU(a), Len(DataFileFullKIKU(a)) - 2, 3)
            FileSansExtKIKU(a) = System.IO.Path.GetFileNameWithoutExtension(OpenFileDialogKikuchi.FileNames(a))
        Next
        ' The flag is set only after all four arrays are filled for every selected file.
        FlagKikuchiFile = True
    End Sub

    Private Sub btn_pattern_correction_Click(sender As Object, e As EventArgs) Handles btn_pattern_correction.Click
        ' This gate uses Module_EBSD_ADVANCED in place of the HR module flag. Otherwise it mirrors
        ' the cross-correlation handler.
        If Module_EBSD_ADVANCED And FULLVERSION Then
            MAIN.check_if_kiku_H5()
            If flagkiku Then
                If checkspecialchar(datafilefull_TORVATRO) Then
                    PatternAnal.Show()
                Else
                    Exit Sub
                End If
            Else
                Dim Messagetoprint = "Please first load the kikuchi patterns to create a *.kiku.torvatro file"
                Dim resultsubROI As DialogResult
                Dim FlagYN = False
                Dim Flagwarning = False
                Dim MsgBox As New MessageBox(Messagetoprint, FlagYN, Flagwarning, "info")
                resultsubROI = MsgBox.ShowDialog()
                If resultsubROI = vbYes Then
                ElseIf resultsubROI = vbNo Then
                    Exit Sub
                End If
            End If
        Else
            Dim Messagetoprint = "This module is only available with an TORVATRO dongle" + vbCrLf + "contact us: contact@vendor.example"
            Dim resultsubROI As DialogResult
            Dim FlagYN = False
            Dim Flagwarning = False
            Dim MsgBox As New MessageBox(Messagetoprint, FlagYN, Flagwarning, "info")
            resultsubROI = MsgBox.ShowDialog()
            If resultsubROI = vbYes Then
            ElseIf resultsubROI = vbNo Then
            End If
        End If
    End Sub

    Private Sub CB_CSL_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_CSL.SelectedIndexChanged
        ' The CSL list is refreshed on every selection change, including changes made in code.
        update_csl()
    End Sub
End Class
