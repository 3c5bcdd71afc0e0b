' Each handler switches the import form to one instrument source. It marks its own button, stores
' a source tag in letype, fills CB_filetypePF with that source's file extensions and builds the
' open-dialog filter from the first one into SelectedEXT. Then it shrinks the form, hides the Khi
' range inputs and shows the file-loading panel. backbtn is called first in every handler, before
' any new state is set. letype and SelectedEXT are form fields shared with the loading code, so
' the button clicked last decides how files are read.
Partial Public Class X2_D_Imports
    Inherits System.Windows.Forms.Form

    Private Sub btn_SYNC_Click(sender As Object, e As EventArgs) Handles btn_SYNC.Click
        backbtn()
        btn_SYNC.FlatAppearance.BorderColor = Color.GhostWhite
        ' The string "1" is converted implicitly to the integer border width.
        btn_SYNC.FlatAppearance.BorderSize = "1"
        btn_SYNC.BackColor = Color.GreenYellow
        ' Only this neutron handler also shows btn_load_data_directory, so directory loading is
        ' offered for this source alone.
        letype = "NEUTRON"
        Me.btn_load_data_directory.Visible = True
        Me.CB_filetypePF.Visible = True
        Me.btn_load_data_file.Visible = True
        Me.lbl_PF.Visible = True
        ' The two Add calls create list entries so that indices 0 and 1 exist; the next two lines
        ' overwrite them with the extension names.
        Me.CB_filetypePF.Items.Add(0)
        Me.CB_filetypePF.Items.Add(1)
        Me.CB_filetypePF.Items(0) = "DAT"
        Me.CB_filetypePF.Items(1) = "TIF"
        Me.CB_filetypePF.SelectedItem = CB_filetypePF.Items(0)
        ' With "DAT" selected this gives "*.DAT", and the filter below becomes "*.DAT|*.DAT", with
        ' the same text as description and pattern.
        SelectedEXT = "*." & (Me.CB_filetypePF.SelectedItem.ToString)
        Me.OpenFileDialogXRAY.Filter = SelectedEXT & "|" & SelectedEXT
        ' Multiselect lets one dialog pass return several files of the chosen extension.
        Me.OpenFileDialogXRAY.Multiselect = True
        ' A fixed height of 161 compacts the form to the loading panel, with the Khi fields
        ' hidden.
        Me.Height = 161
        Lbl_Khi_Max.Visible = False
        Lbl_Khi_Min.Visible = False
        TB_Khi_Max.Visible = False
        TB_Khi_Min.Visible = False

        Panel_load_file_xray.Visible = True

    End Sub
    Private Sub Btn_PulsTec_Click(sender As Object, e As EventArgs) Handles Btn_PulsTec.Click
        backbtn()
        Me.Btn_PulsTec.FlatAppearance.BorderColor = Color.GhostWhite
        Me.Btn_PulsTec.FlatAppearance.BorderSize = "1"
        Me.Btn_PulsTec.BackColor = Color.GreenYellow
        letype = "PULSTEC"
        Me.CB_filetypePF.Visible = True
        Me.btn_load_data_file.Visible = True
        Me.lbl_PF.Visible = True
        ' Two entries are set up as in the neutron handler, here ASTS and CSV, and ASTS is the
        ' default.
        Me.CB_filetypePF.Items.Add(0)
        Me.CB_filetypePF.Items.Add(1)
        Me.CB_filetypePF.Items(0) = "ASTS"
        Me.CB_filetypePF.Items(1) = "CSV"
        Me.CB_filetypePF.SelectedItem = CB_filetypePF.Items(0)
        SelectedEXT = "*." & (Me.CB_filetypePF.SelectedItem.ToString)
        Me.OpenFileDialogXRAY.Filter = SelectedEXT & "|" & SelectedEXT
        Me.OpenFileDialogXRAY.Multiselect = True
        Me.Height = 161
        Lbl_Khi_Max.Visible = False
        Lbl_Khi_Min.Visible = False
        TB_Khi_Max.Visible = False
        TB_Khi_Min.Visible = False

        Panel_load_file_xray.Visible = True
    End Sub

    Private Sub Btn_Diamond_Click(sender As Object, e As EventArgs) Handles Btn_Diamond.Click
        backbtn()
        Me.Btn_Diamond.FlatAppearance.BorderColor = Color.GhostWhite
        Me.Btn_Diamond.FlatAppearance.BorderSize = "1"
        Me.Btn_Diamond.BackColor = Color.GreenYellow
        letype = "DIAMOND"
        Me.CB_filetypePF.Visible = True
        Me.btn_load_data_file.Visible = True
        Me.lbl_PF.Visible = True
        ' This source has a single extension, so only index 0 is created and filled.
        Me.CB_filetypePF.Items.Add(0)
        Me.CB_filetypePF.Items(0) = "CBF"
        Me.CB_filetypePF.SelectedItem = CB_filetypePF.Items(0)
        SelectedEXT = "*." & (Me.CB_filetypePF.SelectedItem.ToString)
        Me.OpenFileDialogXRAY.Filter = SelectedEXT & "|" & SelectedEXT
        Me.OpenFileDialogXRAY.Multiselect = True
        Me.Height = 161
        Lbl_Khi_Max.Visible = False
        Lbl_Khi_Min.Visible = False
        TB_Khi_Max.Visible = False
        TB_Khi_Min.Visible = False

        Panel_load_file_xray.Visible = True
    End Sub

    Private Sub btn_BRUKER_Click(sender As Object, e As EventArgs) Handles btn_BRUKER.Click
        backbtn()
        Me.btn_BRUKER.FlatAppearance.BorderColor = Color.GhostWhite
        Me.btn_BRUKER.FlatAppearance.BorderSize = "1"
        Me.btn_BRUKER.BackColor = Color.GreenYellow
        ' The tag is BRUKER_GFRM rather than a bare instrument name; code that reads letype must
        ' match this exact string.
        letype = "BRUKER_GFRM"
        Me.CB_filetypePF.Visible = True
        Me.btn_load_data_file.Visible = True
        Me.lbl_PF.Visible = True
        Me.CB_filetypePF.Items.Add(0)
        Me.CB_filetypePF.Items(0) = "GFRM"
        Me.CB_filetypePF.SelectedItem = CB_filetypePF.Items(0)
        SelectedEXT = "*." & (Me.CB_filetypePF.SelectedItem.ToString)
        Me.OpenFileDialogXRAY.Filter = SelectedEXT & "|" & SelectedEXT
        Me.OpenFileDialogXRAY.Multiselect = True
        Me.Height = 161
        Lbl_Khi_Max.Visible = False
        Lbl_Khi_Min.Visible = False
        TB_Khi_Max.Visible = False
        TB_Khi_Min.Visible = False

        Panel_load_file_xray.Visible = True
    End Sub

    Private Sub btn_Pana_Click(sender As Object, e As EventArgs) Handles btn_Pana.Click
        backbtn()
        Me.btn_Pana.FlatAppearance.BorderColor = Color.GhostWhite
        Me.btn_Pana.FlatAppearance.BorderSize = "1"
        Me.btn_Pana.BackColor = Color.GreenYellow
        letype = "PANALYTICAL"
        Me.CB_filetypePF.Visible = True
        Me.btn_load_data_file.Visible = True
        Me.lbl_PF.Visible = True
        Me.CB_filetypePF.Items.Add(0)
        Me.CB_filetypePF.Items(0) = "XRDML"
        Me.CB_filetypePF.SelectedItem = CB_filetypePF.Items(0)
        ' XRDML is the only choice here, so the filter is fixed at "*.XRDML|*.XRDML" unless the
        ' combo selection is changed later.
        SelectedEXT = "*." & (Me.CB_filetypePF.SelectedItem.ToString)
        Me.OpenFileDialogXRAY.Filter = SelectedEXT & "|" & SelectedEXT
        Me.OpenFileDialogXRAY.Multiselect = True

        Me.Height = 161
        Lbl_Khi_Max.Visible = False
        Lbl_Khi_Min.Visible = False
        TB_Khi_Max.Visible = False
        TB_Khi_Min.Visible = False

        ' The panel is shown last, after the extension, filter and height are already set.
        Panel_load_file_xray.Visible = True

    End Sub

End Class
