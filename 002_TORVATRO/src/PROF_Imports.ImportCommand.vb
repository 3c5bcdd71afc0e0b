' Checks the chosen columns and copies the separator, header line count, column numbers and angle
' unit into shared fields. It then runs Read_PROF_DAT and closes the form. Ctrl_NUD must run
' first, because its flags decide whether the import goes ahead.
Partial Public Class PROF_Imports
    Private Sub Ctrl_NUD()
        ' Equal column numbers flag an error, so the import does not run.
        If NUD_Khi.Value <> NUD_Intens.Value Then
            NUD_Khi.BackColor = Color.DodgerBlue
            NUD_Intens.BackColor = Color.DodgerBlue
            err_Import_crm = 0
            Import_crm_OK = True
        Else
            NUD_Khi.BackColor = Color.Red
            NUD_Intens.BackColor = Color.Red
            err_Import_crm = 1
            Import_crm_OK = False
        End If

    End Sub
    Private Sub Btn_Import_XRAY_Click(sender As Object, e As EventArgs) Handles Btn_Import_XRAY.Click

        Ctrl_NUD()

        ' Ctrl_NUD sets both flags together, so either test alone stops an import whose two
        ' columns are the same.
        If err_Import_crm > 0 Or Import_crm_OK = False Then Exit Sub

        ' An item not listed here leaves Separateur(0) with its previous value.
        Select Case (ComboBox1.SelectedItem.ToString())

            Case "Tab"
                Separateur(0) = vbTab
            Case ","
                Separateur(0) = ","
            Case " "
                Separateur(0) = " "
            Case "/"
                Separateur(0) = "/"
            Case ";"
                Separateur(0) = ";"
            Case ":"
                Separateur(0) = ":"
        End Select


        If IsNumeric(TextBoxNbLineHeader.Text) = False Then
            Nb_Header(0) = 0
        Else
            ' Converting through CSng lets decimal text through, so "2.6" becomes 3 header lines;
            ' text that is not numeric gives 0.
            Nb_Header(0) = CInt(CSng(TextBoxNbLineHeader.Text))
        End If
        Colonne_Khi_crm = NUD_Khi.Value
        Colonne_Intens_crm = NUD_Intens.Value

        If RdBtonRadian.Checked = True Then
            radians_crm = 1
        Else
            radians_crm = 0
        End If

        Panel3.Visible = False

        ' Read_PROF_DAT comes after the fields above are set.
        Read_PROF_DAT()

        btn_load_data_file.Enabled = True

        Panel7.Visible = False

        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub CB_filetypePF_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_filetypePF.SelectedIndexChanged

    End Sub
End Class
