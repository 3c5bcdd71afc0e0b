Partial Public Class XRAY_Imports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Instrument buttons of the pole-figure panel: the button is highlighted, letype names the
    ''' instrument for btn_load_data_file and the readers, and the file-type lists offer that
    ''' instrument's formats (the first one starts the dialog filter), as btn_phikhi does.
    ''' </summary>
    Private Sub choix_constructeur(lebouton As Button, untype As String, ParamArray les_ext() As String)
        backbtn()
        lebouton.FlatAppearance.BorderColor = Color.GhostWhite
        lebouton.FlatAppearance.BorderSize = "1"
        lebouton.BackColor = Color.GreenYellow

        letype = untype
        For Each CB As ComboBox In {CB_filetypePF, CB_filetypeCR, CB_filetypeDF}
            CB.Items.Clear()
            CB.Items.AddRange(les_ext)
            CB.SelectedItem = CB.Items(0)
        Next
        CB_filetypePF.Visible = True
        btn_load_data_file.Visible = True
        lbl_PF.Visible = True
        SelectedEXT = "*." & CB_filetypePF.SelectedItem.ToString
        OpenFileDialogXRAY.Filter = SelectedEXT & "|" & SelectedEXT
        Me.Width = 1110
        phikhiflag = False

        Lbl_Khi_Max.Visible = False
        Lbl_Khi_Min.Visible = False
        TB_Khi_Max.Visible = False
        TB_Khi_Min.Visible = False

        Panel_load_file_xray.Visible = True
    End Sub

    Private Sub btn_BRUKER_Click(sender As Object, e As EventArgs) Handles btn_BRUKER.Click
        choix_constructeur(btn_BRUKER, "BRUKER", "RAW", "GPOL", "RRW", "TXT", "DAT", "PTX")
    End Sub

    Private Sub btn_RIGAKU_Click(sender As Object, e As EventArgs) Handles btn_RIGAKU.Click
        choix_constructeur(btn_RIGAKU, "RIGAKU", "RAS", "ASC", "TXT", "XPA")
    End Sub

    Private Sub btn_Pana_Click(sender As Object, e As EventArgs) Handles btn_Pana.Click
        choix_constructeur(btn_Pana, "PANA", "XRDML", "CSV")
    End Sub

    Private Sub btn_SEIFERT_Click(sender As Object, e As EventArgs) Handles btn_SEIFERT.Click
        choix_constructeur(btn_SEIFERT, "SEIFERT", "NJA")
    End Sub

    Private Sub btn_ResMat_Click(sender As Object, e As EventArgs) Handles btn_ResMat.Click
        choix_constructeur(btn_ResMat, "RESMAT", "FP2", "FAS", "HPF", "EPF", "TCF")
    End Sub

    ''' <summary>
    ''' KU Velvitec plf files carry no khi range: the Khi min and max boxes are shown for it.
    ''' </summary>
    Private Sub btn_KU_Velvitec_Click(sender As Object, e As EventArgs) Handles btn_KU_Velvitec.Click
        choix_constructeur(btn_KU_Velvitec, "KU", "PLF", "PVH")
        Lbl_Khi_Max.Visible = True
        Lbl_Khi_Min.Visible = True
        TB_Khi_Max.Visible = True
        TB_Khi_Min.Visible = True
    End Sub

    Private Sub btn_LABOTEX_Click(sender As Object, e As EventArgs) Handles btn_LABOTEX.Click
        choix_constructeur(btn_LABOTEX, "LABOTEX", "PPF", "POW")
    End Sub

End Class
