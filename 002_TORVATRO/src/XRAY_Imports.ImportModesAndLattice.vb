' Sets up the import screen's acquisition modes, checks and fills the lattice-parameter fields,
' and turns the delimited-text import settings into class-level fields. Each mode button records a
' mode string in letype, fills CB_filetypePF with that mode's extensions and builds the open-file
' filter from the first one before showing the load panel. The lattice text boxes are
' range-checked on every edit. CB_Structure fills them with presets, and the phase dialog passes
' them to and from Lo_XIPF_imported.Lo_Sample.la_Phase. The import button checks the column
' choices, stores the separator, header, column and angle settings, then calls readPF_txt.
Imports System.IO
Imports NationalInstruments
Imports System.Data.SqlClient
Partial Public Class XRAY_Imports
    Inherits System.Windows.Forms.Form

    'Variable for file
    'Variable for Control Datagrid and form's entries and other buttons
    'XIPF file varaibles
    '
    '

    Private Sub btn_phikhi_Click(sender As Object, e As EventArgs) Handles btn_phikhi.Click
        ' backbtn runs first so the button styling and panel changes below are applied on top of
        ' it.
        backbtn()
        'set the button borders and color
        btn_phikhi.FlatAppearance.BorderColor = Color.GhostWhite
        btn_phikhi.FlatAppearance.BorderSize = "1"
        btn_phikhi.BackColor = Color.GreenYellow

        letype = "PHIKHI"
        CB_filetypePF.Visible = True
        btn_load_data_file.Visible = True
        lbl_PF.Visible = True
        ' Three placeholder items are added and then overwritten with extension names. The
        ' selected name then becomes the file pattern, so "CRM" gives the filter "*.CRM|*.CRM", a
        ' display text and pattern pair.
        CB_filetypePF.Items.Add(0)
        CB_filetypePF.Items.Add(1)
        CB_filetypePF.Items.Add(2)
        CB_filetypePF.Items(0) = "CRM"
        CB_filetypePF.Items(1) = "TXT"
        CB_filetypePF.Items(2) = "LST"
        CB_filetypePF.SelectedItem = CB_filetypePF.Items(0)
        SelectedEXT = "*." & CB_filetypePF.SelectedItem.ToString
        OpenFileDialogXRAY.Filter = SelectedEXT & "|" & SelectedEXT
        ' The form is widened to 1110 so the load panel shown at the end of the handler fits on
        ' screen.
        Me.Width = 1110
        ' phikhiflag is True only in this mode. The profile and 2D handlers set it to False, and
        ' the neutron handler leaves it as it was.
        phikhiflag = True

        'hide Khi_Min and Khimax
        Lbl_Khi_Max.Visible = False
        Lbl_Khi_Min.Visible = False
        TB_Khi_Max.Visible = False
        TB_Khi_Min.Visible = False

        Panel_load_file_xray.Visible = True
    End Sub
    Private Sub Btn_Neutron_Click(sender As Object, e As EventArgs) Handles Btn_Neutron.Click
        backbtn()
        'set the button borders and color
        Btn_Neutron.FlatAppearance.BorderColor = Color.GhostWhite
        Btn_Neutron.FlatAppearance.BorderSize = "1"
        Btn_Neutron.BackColor = Color.GreenYellow

        ' Only two extensions are offered here, so the combo gets two items and the filter starts
        ' as "*.LLB|*.LLB".
        letype = "NEUTRON"

        CB_filetypePF.Visible = True
        btn_load_data_file.Visible = True
        lbl_PF.Visible = True
        CB_filetypePF.Items.Add(0)
        CB_filetypePF.Items.Add(1)
        CB_filetypePF.Items(0) = "LLB"
        CB_filetypePF.Items(1) = "POL"
        CB_filetypePF.SelectedItem = CB_filetypePF.Items(0)
        SelectedEXT = "*." & CB_filetypePF.SelectedItem.ToString
        OpenFileDialogXRAY.Filter = SelectedEXT & "|" & SelectedEXT
        Me.Width = 1110

        'hide Khi_Min and Khimax
        Lbl_Khi_Max.Visible = False
        Lbl_Khi_Min.Visible = False
        TB_Khi_Max.Visible = False
        TB_Khi_Min.Visible = False

        Panel_load_file_xray.Visible = True
    End Sub
    Private Sub btn_profiles_Click(sender As Object, e As EventArgs) Handles btn_profiles.Click
        backbtn()

        'set the button borders and color
        btn_profiles.FlatAppearance.BorderColor = Color.GhostWhite
        btn_profiles.FlatAppearance.BorderSize = "1"
        btn_profiles.BackColor = Color.GreenYellow

        ' The profile mode offers three extensions, with DT2 preselected for the open-file filter.
        letype = "PROFIL"

        CB_filetypePF.Visible = True
        btn_load_data_file.Visible = True
        lbl_PF.Visible = True
        CB_filetypePF.Items.Add(0)
        CB_filetypePF.Items.Add(1)
        CB_filetypePF.Items.Add(2)
        CB_filetypePF.Items(0) = "DT2"
        CB_filetypePF.Items(1) = "RAW"
        CB_filetypePF.Items(2) = "UXD"
        CB_filetypePF.SelectedItem = CB_filetypePF.Items(0)
        SelectedEXT = "*." & CB_filetypePF.SelectedItem.ToString
        OpenFileDialogXRAY.Filter = SelectedEXT & "|" & SelectedEXT
        Me.Width = 1110
        phikhiflag = False
        'hide Khi_Min and Khimax
        Lbl_Khi_Max.Visible = False
        Lbl_Khi_Min.Visible = False
        TB_Khi_Max.Visible = False
        TB_Khi_Min.Visible = False

        Panel_load_file_xray.Visible = True

    End Sub

    Private Sub btn_2D_Click(sender As Object, e As EventArgs) Handles btn_2D.Click
        backbtn()

        'set the button borders and color
        btn_2D.FlatAppearance.BorderColor = Color.GhostWhite
        btn_2D.FlatAppearance.BorderSize = "1"
        btn_2D.BackColor = Color.GreenYellow

        ' The 2D detector mode offers two extensions, with MES preselected.
        letype = "DETECT2D"

        CB_filetypePF.Visible = True
        btn_load_data_file.Visible = True
        lbl_PF.Visible = True
        CB_filetypePF.Items.Add(0)
        CB_filetypePF.Items.Add(1)
        CB_filetypePF.Items(0) = "MES"
        CB_filetypePF.Items(1) = "TIF"
        CB_filetypePF.SelectedItem = CB_filetypePF.Items(0)
        SelectedEXT = "*." & CB_filetypePF.SelectedItem.ToString
        OpenFileDialogXRAY.Filter = SelectedEXT & "|" & SelectedEXT
        Me.Width = 1110
        phikhiflag = False
        'hide Khi_Min and Khimax
        Lbl_Khi_Max.Visible = False
        Lbl_Khi_Min.Visible = False
        TB_Khi_Max.Visible = False
        TB_Khi_Min.Visible = False

        Panel_load_file_xray.Visible = True

    End Sub
    Private Sub btn_SYNC_Click(sender As Object, e As EventArgs) Handles btn_SYNC.Click
        ' This button only shows an information message and changes no state.
        MsgBox("This functionnality will be available in the version 3", vbInformation, "JTEX")
    End Sub

    ''' <summary>
    ''' Colors leTB blue and returns True when its trimmed text is numeric and lies within borneinf
    ''' to bornesup inclusive; otherwise it colors it orange-red and returns False. For example,
    ''' "12.5" in 0.001–1000 passes, while "0" or "abc" fails. letext is not read, because the text
    ''' is taken from leTB itself.
    ''' </summary>
    Private Function checkTB(letext As String, borneinf As Single, bornesup As Single, leTB As TextBox) As Boolean
        Dim lavaleur As String = leTB.Text.ToString
        lavaleur = Trim(lavaleur)
        If IsNumeric(lavaleur) = False Or lavaleur = "" Then
            leTB.BackColor = Color.OrangeRed
            checkTB = False
        Else
            ' Both bounds are inclusive: a value exactly equal to borneinf or bornesup passes.
            If Val(lavaleur) < borneinf Or Val(lavaleur) > bornesup Then
                leTB.BackColor = Color.OrangeRed
                checkTB = False
            Else
                leTB.BackColor = Color.DodgerBlue
                checkTB = True
            End If
        End If
    End Function
    Private Sub TB_a_TextChanged(sender As Object, e As EventArgs) Handles TB_a.TextChanged
        ' The lengths a, b and c must lie in 0.001–1000. The callers ignore the Boolean result and
        ' only use the coloring.
        checkTB(TB_a.Text, 0.001, 1000, TB_a)
    End Sub
    Private Sub TB_b_TextChanged(sender As Object, e As EventArgs) Handles TB_b.TextChanged
        checkTB(TB_b.Text, 0.001, 1000, TB_b)
    End Sub
    Private Sub TB_c_TextChanged(sender As Object, e As EventArgs) Handles TB_c.TextChanged
        checkTB(TB_c.Text, 0.001, 1000, TB_c)
    End Sub
    Private Sub TB_al_TextChanged(sender As Object, e As EventArgs) Handles TB_al.TextChanged
        ' The angles alpha, beta and gamma must lie in 0.01–360.
        checkTB(TB_al.Text, 0.01, 360, TB_al)
    End Sub
    Private Sub TB_be_TextChanged(sender As Object, e As EventArgs) Handles TB_be.TextChanged
        checkTB(TB_be.Text, 0.01, 360, TB_be)
    End Sub
    Private Sub TB_ga_TextChanged(sender As Object, e As EventArgs) Handles TB_ga.TextChanged
        checkTB(TB_ga.Text, 0.01, 360, TB_ga)
    End Sub
    ''' <summary>
    ''' Fills the six lattice fields with the fixed values of the chosen crystal system. A field
    ''' left blank is one the user must type, and because the TextChanged checks reject "", it turns
    ''' orange-red at once. Hexagonal, for example, sets a=b=1, alpha=beta=90 and gamma=120 and
    ''' leaves c blank. An unlisted system leaves the fields untouched.
    ''' </summary>
    Private Sub CB_Structure_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CB_Structure.SelectedIndexChanged

        Select Case CB_Structure.SelectedItem.ToString
            Case "Cubic"
                TB_a.Text = "1"
                TB_b.Text = "1"
                TB_c.Text = "1"
                TB_al.Text = "90"
                TB_be.Text = "90"
                TB_ga.Text = "90"
            Case "Hexagonal"
                TB_a.Text = "1"
                TB_b.Text = "1"
                TB_c.Text = ""
                TB_al.Text = "90"
                TB_be.Text = "90"
                TB_ga.Text = "120"
            Case "Tetragonal"
                TB_a.Text = "1"
                TB_b.Text = "1"
                TB_c.Text = ""
                TB_al.Text = "90"
                TB_be.Text = "90"
                TB_ga.Text = "90"
            Case "Orthorhombic"
                TB_a.Text = ""
                TB_b.Text = ""
                TB_c.Text = ""
                TB_al.Text = "90"
                TB_be.Text = "90"
                TB_ga.Text = "90"
            Case "Monoclinic"
                TB_a.Text = ""
                TB_b.Text = ""
                TB_c.Text = ""
                TB_al.Text = "90"
                TB_be.Text = ""
                TB_ga.Text = "90"
            Case "Triclinic"
                TB_a.Text = ""
                TB_b.Text = ""
                TB_c.Text = ""
                TB_al.Text = ""
                TB_be.Text = ""
                TB_ga.Text = ""
            Case Else
                Exit Select
        End Select

    End Sub

#Region "Tools"
    Private Sub XRAYimport_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        'Clear the variables and memory
        GC.Collect()
        MyBase.Dispose()
    End Sub
    ''' <summary>
    ''' Collapses runs of spaces in Engt into resu by dropping any space that is followed by another
    ''' space, so "a   b" becomes "a b". On the last character, Mid past the end returns "", so a
    ''' trailing single space is kept.
    ''' </summary>
    Private Sub Rempl()
        resu = ""
        For ib = 1 To Len(Engt)
            If Mid(Engt, ib, 1) = " " And Mid(Engt, ib, 1) = Mid(Engt, ib + 1, 1) Then
                Aig_Trv = 0
            Else
                resu = resu + Mid(Engt, ib, 1)
            End If
        Next ib
    End Sub
    ''' <summary>
    ''' Replaces tabs, semicolons and commas in sline with spaces, changing the caller's string
    ''' through ByRef, so "1,2;3" becomes "1 2 3".
    ''' </summary>
    Private Sub RemplTab(ByRef sline As String)
        For ib = 1 To Len(sline)
            If Mid(sline, ib, 1) = Chr(9) Then
                Mid(sline, ib, 1) = " "
            End If

            If Mid(sline, ib, 1) = ";" Then
                Mid(sline, ib, 1) = " "
            End If

            If Mid(sline, ib, 1) = "," Then
                Mid(sline, ib, 1) = " "
            End If
        Next ib
    End Sub
#End Region
    ''' <summary>
    ''' Copies the six lattice fields into the sample's phase, opens phases_test modally, then
    ''' writes the edited phase back and refreshes the fields.
    ''' </summary>
    Private Sub Btn_phase_adv_Click(sender As Object, e As EventArgs) Handles Btn_phase_adv.Click
        numero_phase_courante = 1
        With Lo_XIPF_imported.Lo_Sample.la_Phase
            Try
                ' Each field is converted on its own, and a blank or non-numeric entry stores 0
                ' instead of stopping the handler.
                .latt_a = CType(TB_a.Text, Single)
            Catch ex As Exception
                .latt_a = 0
            End Try
            Try
                .Latt_b = CType(TB_b.Text, Single)
            Catch ex As Exception
                .Latt_b = 0
            End Try
            Try
                .latt_c = CType(TB_c.Text, Single)
            Catch ex As Exception
                .latt_c = 0
            End Try
            Try
                .latt_al = CType(TB_al.Text, Single)
            Catch ex As Exception
                .latt_al = 0
            End Try
            Try
                .latt_be = CType(TB_be.Text, Single)
            Catch ex As Exception
                .latt_be = 0
            End Try
            Try
                .latt_ga = CType(TB_ga.Text, Single)
            Catch ex As Exception
                .latt_ga = 0
            End Try
        End With

        la_phase_courante = Lo_XIPF_imported.Lo_Sample.la_Phase
        ' When no space group is set (below 1), one is derived from the phase's crystal system
        ' before the dialog opens.
        If Lo_XIPF_imported.Lo_Sample.la_Phase.Spatial_Grp < 1 Then la_phase_courante.space_group_from_Laue(Lo_XIPF_imported.Lo_Sample.la_Phase.SystemCrist)

        phases_test.ShowDialog()

        Lo_XIPF_imported.Lo_Sample.la_Phase = la_phase_courante
        ' Setting the structure fires CB_Structure_SelectedIndexChanged, which refills the fields
        ' with presets. The assignments that follow must stay after this line so the phase's own
        ' values overwrite those presets.
        CB_Structure.SelectedItem = la_phase_courante.Laue_from_SpcGrp(la_phase_courante.Spatial_Grp)
        TB_a.Text = la_phase_courante.latt_a
        TB_b.Text = la_phase_courante.Latt_b
        TB_c.Text = la_phase_courante.latt_c
        TB_al.Text = la_phase_courante.latt_al
        TB_be.Text = la_phase_courante.latt_be
        TB_ga.Text = la_phase_courante.latt_ga

    End Sub

#Region "Automatic modifications Datagrid CTRL"
    ''' <summary>
    ''' Checks the first three columns (h, k, l) of every grid row. A non-numeric cell turns
    ''' orange-red, and a row whose h²+k²+l² is below 0.001 has all three cells turned orange-red.
    ''' For example, 0 0 0 gives 0 and is rejected, while 1 -1 0 gives 2 and passes. Any error
    ''' disables Btn_importxray, and an empty grid leaves errhkl at 0, which enables the button.
    ''' </summary>
    Private Sub CtrlDataGridXRAYimport()
        'ctrl numeric human to numeric human and also contrl the h^k^l # 000
        Dim valeur As String
        Dim somme As Single
        errhkl = 0
        Try
            'parcours tout le datagridview un by one ligne par ligne
            If DataGridView1.ColumnCount = 0 Or DataGridView1.RowCount = 0 Then
            Else
                For i = 0 To DataGridView1.RowCount - 1
                    somme = 0
                    For j = 0 To 2 'ne selectionne que les colonnes hkl
                        'récupère l'élément de la position
                        valeur = DataGridView1.Rows(i).Cells(j).Value
                        'ctrl si c'est un nombre reel ou pas sinon cell red
                        If IsNumeric(valeur) = False Then
                            errhkl = 1
                            DataGridView1.Rows(i).Cells(j).Style.BackColor = Color.OrangeRed
                        Else
                            DataGridView1.Rows(i).Cells(j).Style.BackColor = Color.DodgerBlue
                            ' Only numeric cells add to the sum, so a row with no numeric cell
                            ' also sums to 0 and gets all three cells flagged.
                            somme = somme + valeur * valeur
                        End If
                    Next
                    If somme < 0.001 Then
                        errhkl = 1
                        DataGridView1.Rows(i).Cells(0).Style.BackColor = Color.OrangeRed
                        DataGridView1.Rows(i).Cells(1).Style.BackColor = Color.OrangeRed
                        DataGridView1.Rows(i).Cells(2).Style.BackColor = Color.OrangeRed

                    End If
                Next i
            End If
        Catch ex As Exception
            MsgBox("Error" & ex.ToString, MsgBoxStyle.OkOnly, "Error")
        End Try

        If errhkl = 1 Then
            Btn_importxray.Enabled = False
        Else
            If errhkl = 0 Then
                Btn_importxray.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Marks the column choices valid only when Khi, Phi and Intensity all name different columns,
    ''' for example 1, 2 and 3. When any two are equal, nothing is changed, so err_Import_crm and
    ''' Import_crm_OK keep their earlier values.
    ''' </summary>
    Private Sub Ctrl_NUD()
        'Numeric up/down controls for xray imported
        If NUD_Khi.Value <> NUD_Phi.Value And NUD_Khi.Value <> NUD_Intens.Value And NUD_Phi.Value <> NUD_Intens.Value Then
            NUD_Khi.BackColor = Color.DodgerBlue
            NUD_Phi.BackColor = Color.DodgerBlue
            NUD_Intens.BackColor = Color.DodgerBlue
            err_Import_crm = 0
            Import_crm_OK = True
        End If
    End Sub
#End Region
    Private Sub Btn_Import_XRAY_Click(sender As Object, e As EventArgs) Handles Btn_Import_XRAY.Click
        Ctrl_NUD()
        ' The import stops unless the column choices have been accepted.
        If err_Import_crm > 0 Or Import_crm_OK = False Then
            Exit Sub
        End If

        'Separatatur caracters
        Select Case ComboBox1.SelectedItem.ToString
            ' "Tab" is stored as character 9. An unlisted choice leaves Separateur(0) with its
            ' previous value.
            Case "Tab"
                Separateur(0) = Chr(9)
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
            Case Else
                'nothing
        End Select
        'Updating TextBox for Number_Header
        If IsNumeric(TextBoxNbLineHeader.Text) = False Then
            ' A non-numeric header count becomes 0, which means no header lines are skipped.
            Nb_Header(0) = 0
        Else
            Nb_Header(0) = CSng(TextBoxNbLineHeader.Text)
        End If

        'updating the variable fromNUD : Codify the values for each colum (imagine always in the same order : Khi Phi Intens)
        Colonne_Khi_crm = NUD_Khi.Value '1
        Colonne_Phi_crm = NUD_Phi.Value '2
        Colonne_Intens_crm = NUD_Intens.Value '3

        'Updating RdBtn
        If RdBtonRadian.Checked = True Then
            radians_crm = 1
        Else
            radians_crm = 0
        End If
        If Chk_Box_90_Khi.Checked = True Then
            Khi_90_crm = 1
        Else
            Khi_90_crm = 0
        End If

        'hide the panel
        Panel3.Visible = False
        'Load txt data file
        readPF_txt()
        'So I can reload modify the parameters and reload file apres
        btn_load_data_file.Enabled = True
        Panel7.Visible = False
    End Sub
    ''' <summary>
    ''' Shows the header count, line count and file name for the selected tab. The counts are read
    ''' at index tab+1 and the file name at index tab, so the arrays use different starting
    ''' positions.
    ''' </summary>
    Private Sub TabControl1_Selected(ByVal sender As Object, ByVal e As TabControlEventArgs) Handles TabControl1.Selected
        Dim indextab As Integer
        indextab = TabControl1.SelectedIndex
        TextBoxNbLineHeader.Text = Nb_Header(indextab + 1)
        Lbl_Nb_Lignes.Text = "Lines # : " & Nb_ligne(indextab + 1).ToString
        Label14.Text = "File : " & DataFileFullXrayS(indextab).ToString
    End Sub
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        'Change the link colour after it has been clicked
        LinkLabel1.Links(LinkLabel1.Links.IndexOf(e.Link)).Visited = True
        'load pdf file in a variable
        Dim myPDF As String = "http://www.docs-site.example/ref/Memo_Rx.pdf"
        'Localtion of the document.
        Process.Start(myPDF)
    End Sub
End Class
