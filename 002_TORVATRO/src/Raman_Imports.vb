' Shows a Windows Forms dialog for importing a spectrum file into a new dataset. The user picks a
' source button, loads one data file, optionally adds a background image, and then writes
' everything out through Save_un_dataset_h5. Each source button first calls backbtn to reset the
' form, then sets letype and the open-file filter. The load handler uses letype to read the file
' into a fresh RAMA held in the shared lo_RAMA. The load button's GreenYellow colour is the only
' record that data was loaded, so the create handler checks that colour before saving.
Imports System.IO

Public Class Raman_Imports
    ''' <summary>
    ''' Holds the chosen source key, such as "HORIBA" or "RRUFF", and is reset to an empty string by
    ''' backbtn; the load handler compares it with exact uppercase literals.
    ''' </summary>
    Dim letype As String
    ''' <summary>
    ''' Holds a wildcard pattern built from the file-type combo, for example "*.TXT", and is used as
    ''' both the description and the pattern of the dialog filter.
    ''' </summary>
    Dim SelectedEXT As String
    Dim DirName_RAMAN As String
    Dim DataFileFull_RAMAN As String
    Dim FileExtension_RAMAN As String
    Dim FileSansExt_RAMAN As String
    Private Sub Raman_Imports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts the form small enough to show only the source buttons; each source handler raises
        ' the height to 514 to reveal the load panel.
        Me.Size = New Size(583, 115)
    End Sub
    Private Sub btn_Horiba_Click(sender As Object, e As EventArgs) Handles btn_Horiba.Click
        ' Resetting first clears every combo, so the Add below always creates item 0 as the only
        ' entry. That is why Items(0) can then be overwritten and selected safely.
        backbtn()
        btn_Horiba.FlatAppearance.BorderColor = System.Drawing.Color.GhostWhite
        ' The string "1" is converted to an Integer implicitly when it is assigned to BorderSize.
        btn_Horiba.FlatAppearance.BorderSize = "1"
        btn_Horiba.BackColor = Color.GreenYellow
        letype = "HORIBA"
        CB_filetypePF.Visible = True
        btn_load_data_file.Visible = True
        lbl_PF.Visible = True
        ' The placeholder 0 is added only to create slot 0, which the next line replaces with the
        ' extension text.
        CB_filetypePF.Items.Add(0)
        CB_filetypePF.Items(0) = "TXT"
        CB_filetypePF.SelectedItem = CB_filetypePF.Items(0)
        SelectedEXT = "*." + CB_filetypePF.SelectedItem.ToString
        OpenFileDialogRAMAN.Filter = SelectedEXT + "|" + SelectedEXT
        OpenFileDialogRAMAN.Multiselect = False
        Me.Height = 514
        Panel_load_file_xray.Visible = True
    End Sub

    Private Sub btn_Pana_Click(sender As Object, e As EventArgs) Handles btn_Pana.Click
        backbtn()
        btn_Pana.FlatAppearance.BorderColor = System.Drawing.Color.GhostWhite
        btn_Pana.FlatAppearance.BorderSize = "1"
        btn_Pana.BackColor = Color.GreenYellow
        letype = "PANALYTICAL"
        CB_filetypePF.Visible = True
        btn_load_data_file.Visible = True
        lbl_PF.Visible = True
        CB_filetypePF.Items.Add(0)
        CB_filetypePF.Items(0) = "XRDML"
        CB_filetypePF.SelectedItem = CB_filetypePF.Items(0)
        SelectedEXT = "*." + CB_filetypePF.SelectedItem.ToString
        OpenFileDialogRAMAN.Filter = SelectedEXT + "|" + SelectedEXT
        ' This source allows picking several files in the dialog, but the load handler only reads
        ' FileName, which is the first selection.
        OpenFileDialogRAMAN.Multiselect = True
        Me.Height = 514
        Panel_load_file_xray.Visible = True
    End Sub

    Private Sub btn_BRUKER_Click(sender As Object, e As EventArgs) Handles btn_BRUKER.Click
        backbtn()
        btn_BRUKER.FlatAppearance.BorderColor = System.Drawing.Color.GhostWhite
        btn_BRUKER.FlatAppearance.BorderSize = "1"
        btn_BRUKER.BackColor = Color.GreenYellow
        letype = "BRUKER_GFRM"
        CB_filetypePF.Visible = True
        btn_load_data_file.Visible = True
        lbl_PF.Visible = True
        CB_filetypePF.Items.Add(0)
        CB_filetypePF.Items(0) = "GFRM"
        CB_filetypePF.SelectedItem = CB_filetypePF.Items(0)
        SelectedEXT = "*." + CB_filetypePF.SelectedItem.ToString
        OpenFileDialogRAMAN.Filter = SelectedEXT + "|" + SelectedEXT
        OpenFileDialogRAMAN.Multiselect = True
        Me.Height = 514
        Panel_load_file_xray.Visible = True

    End Sub

    Private Sub Btn_RUFF_Click(sender As Object, e As EventArgs) Handles Btn_RUFF.Click
        backbtn()
        Btn_RUFF.FlatAppearance.BorderColor = System.Drawing.Color.GhostWhite
        Btn_RUFF.FlatAppearance.BorderSize = "1"
        Btn_RUFF.BackColor = Color.GreenYellow
        letype = "RRUFF"
        CB_filetypePF.Visible = True
        btn_load_data_file.Visible = True
        lbl_PF.Visible = True
        CB_filetypePF.Items.Add(0)
        CB_filetypePF.Items(0) = "TXT"
        CB_filetypePF.SelectedItem = CB_filetypePF.Items(0)
        SelectedEXT = "*." + CB_filetypePF.SelectedItem.ToString
        OpenFileDialogRAMAN.Filter = SelectedEXT + "|" + SelectedEXT
        OpenFileDialogRAMAN.Multiselect = False
        Me.Height = 514
        Panel_load_file_xray.Visible = True
    End Sub

    Private Sub btn_Renishaw_Click(sender As Object, e As EventArgs) Handles btn_Renishaw.Click
        backbtn()
        btn_Renishaw.FlatAppearance.BorderColor = System.Drawing.Color.GhostWhite
        btn_Renishaw.FlatAppearance.BorderSize = "1"
        btn_Renishaw.BackColor = Color.GreenYellow
        letype = "RENISHAW"
        CB_filetypePF.Visible = True
        btn_load_data_file.Visible = True
        lbl_PF.Visible = True
        CB_filetypePF.Items.Add(0)
        CB_filetypePF.Items(0) = "TXT"
        CB_filetypePF.SelectedItem = CB_filetypePF.Items(0)
        SelectedEXT = "*." + CB_filetypePF.SelectedItem.ToString
        OpenFileDialogRAMAN.Filter = SelectedEXT + "|" + SelectedEXT
        OpenFileDialogRAMAN.Multiselect = False
        Me.Height = 514
        Panel_load_file_xray.Visible = True
    End Sub

    Private Sub btn_add_carto_Click(sender As Object, e As EventArgs) Handles btn_add_carto.Click
        ' The filter's description shows the extensions separated by commas, while the pattern
        ' part needs them separated by semicolons.
        OpenFileDialogADDMAP.Filter = "*.bmp, *.jpg, *.png, *.tif, *.tiff|*.bmp;*.jpg;*.png;*.tif;*.tiff"
        If OpenFileDialogADDMAP.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim NewIndex As Integer
            ' Each chosen image appends one entry to four parallel arrays, sized from
            ' DirNameADDMAP alone. On the first pick the array is Nothing, so NewIndex is 1 and
            ' ReDim gives one slot at index 0. On the second pick the length is 1, so NewIndex is
            ' 2 and slot 1 is filled.
            If DirNameADDMAP Is Nothing Then
                NewIndex = 1
            Else
                NewIndex = DirNameADDMAP.Length + 1
            End If
            ReDim Preserve DirNameADDMAP(NewIndex - 1)
            ReDim Preserve datafilefullADDMAP(NewIndex - 1)
            ReDim Preserve FileExtensionADDMAP(NewIndex - 1)
            ReDim Preserve FileSansExtADDMAP(NewIndex - 1)
            DirNameADDMAP(NewIndex - 1) = Path.GetDirectoryName(OpenFileDialogADDMAP.FileName)
            datafilefullADDMAP(NewIndex - 1) = Path.GetFullPath(OpenFileDialogADDMAP.FileName)
            ' Extension of the path without the dot: "map.png" gives "png" and "map.tiff" gives "tiff".
            FileExtensionADDMAP(NewIndex - 1) = Mid(Path.GetExtension(datafilefullADDMAP(NewIndex - 1)), 2)
            FileSansExtADDMAP(NewIndex - 1) = Path.GetFileNameWithoutExtension(OpenFileDialogADDMAP.FileName)
            ' Only the most recent image is shown in PB_bkg_image, and that image is what the
            ' create handler later saves.
            AutosizeImage_EBSDmap(Image.FromFile(datafilefullADDMAP(NewIndex - 1)), PB_bkg_image, PictureBoxSizeMode.CenterImage)
            PB_bkg_image.BorderStyle = BorderStyle.None
            btn_add_carto.BackColor = Color.GreenYellow
            btn_add_carto.ForeColor = Color.FromArgb(255, 38, 46, 54)
        Else
            ' A cancelled dialog restores the "not done" colours, but the previously shown image
            ' stays in the picture box.
            btn_add_carto.BackColor = Color.DodgerBlue
            btn_add_carto.ForeColor = Color.GhostWhite
        End If
    End Sub

    Private Sub Btn_Thermo_Click(sender As Object, e As EventArgs) Handles Btn_Thermo.Click
        backbtn()
        Btn_Thermo.FlatAppearance.BorderColor = System.Drawing.Color.GhostWhite
        Btn_Thermo.FlatAppearance.BorderSize = "1"
        Btn_Thermo.BackColor = Color.GreenYellow
        letype = "THERMO"
        CB_filetypePF.Visible = True
        btn_load_data_file.Visible = True
        lbl_PF.Visible = True
        CB_filetypePF.Items.Add(0)
        CB_filetypePF.Items(0) = "TXT"
        CB_filetypePF.SelectedItem = CB_filetypePF.Items(0)
        SelectedEXT = "*." + CB_filetypePF.SelectedItem.ToString
        OpenFileDialogRAMAN.Filter = SelectedEXT + "|" + SelectedEXT
        OpenFileDialogRAMAN.Multiselect = False
        Me.Height = 514
        Panel_load_file_xray.Visible = True
    End Sub

    Private Sub btn_create_torvatro_file_Click(sender As Object, e As EventArgs) Handles btn_create_torvatro_file.Click
        ' The flag is cleared on every click, so an image from an earlier run is never marked
        ' present unless the picture box still holds one.
        lo_RAMA.image_video_presente = 0
        ' The GreenYellow colour is set only after a load completes. Because backbtn turns the
        ' button blue again, choosing another source forces a new load before saving.
        If btn_load_data_file.BackColor = Color.GreenYellow Then
            If PB_bkg_image.Image IsNot Nothing Then
                lo_RAMA.image_video_presente = 1
                lo_RAMA.image_video = PB_bkg_image.Image
            End If
            write_le_fichier_torvatro()
        Else
            Dim MsgboxReply As Windows.Forms.DialogResult
            MsgboxReply = New MessageBox("Please first load data", False, False, "info").ShowDialog
            If MsgboxReply = Windows.Forms.DialogResult.Yes Or MsgboxReply = Windows.Forms.DialogResult.No Then
            End If
        End If
    End Sub

    ''' <summary>
    ''' Restores the form to its no-source-selected state. It hides all three loader groups, clears
    ''' their combos, resets button colours and clears the background image. Every source handler
    ''' depends on this clearing so that its combo receives a single item at index 0.
    ''' </summary>
    Private Sub backbtn()
        Panel_load_file_xray.Visible = False
        btn_Horiba.BackColor = Color.WhiteSmoke
        btn_BRUKER.BackColor = Color.WhiteSmoke
        btn_Pana.BackColor = Color.WhiteSmoke
        btn_Renishaw.BackColor = Color.WhiteSmoke
        Btn_RUFF.BackColor = Color.WhiteSmoke
        btn_Horiba.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(255, 93, 112, 130)
        btn_BRUKER.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(255, 93, 112, 130)
        btn_Pana.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(255, 93, 112, 130)
        Btn_Thermo.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(255, 93, 112, 130)
        btn_Renishaw.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(255, 93, 112, 130)
        Btn_RUFF.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(255, 93, 112, 130)
        btn_Horiba.FlatAppearance.BorderSize = "1"
        btn_BRUKER.FlatAppearance.BorderSize = "1"
        btn_Pana.FlatAppearance.BorderSize = "1"
        Btn_Thermo.FlatAppearance.BorderSize = "1"
        btn_Renishaw.FlatAppearance.BorderSize = "1"
        Btn_RUFF.FlatAppearance.BorderSize = "1"
        letype = ""
        CB_filetypePF.Visible = False
        btn_load_data_file.Visible = False
        lbl_PF.Visible = False
        CB_filetypeCR.Visible = False
        btn_load_corr_file.Visible = False
        lbl_CR.Visible = False
        CB_filetypeDF.Visible = False
        btn_load_defuck_file.Visible = False
        lbl_DF.Visible = False
        CB_filetypeCR.Items.Clear()
        CB_filetypePF.Items.Clear()
        CB_filetypeDF.Items.Clear()
        ' Turning the load button blue here also cancels the data-loaded state that the create
        ' handler tests.
        btn_load_data_file.BackColor = Color.DodgerBlue
        btn_add_carto.BackColor = Color.DodgerBlue
        btn_add_carto.ForeColor = Color.GhostWhite
        btn_load_data_file.ForeColor = Color.GhostWhite
        PB_bkg_image.Image = Nothing

    End Sub
    Private Sub btn_load_data_file_Click(sender As Object, e As EventArgs) Handles btn_load_data_file.Click
        Dim ext_spec As String = ""
        ' The filter is rebuilt from the combo's current selection, so a selection with no item
        ' would fail at ToString. Each source handler fills and selects item 0 before this button
        ' becomes visible.
        SelectedEXT = "*." + CB_filetypePF.SelectedItem.ToString
        OpenFileDialogRAMAN.Filter = SelectedEXT + "|" + SelectedEXT
        OpenFileDialogRAMAN.Title = "Import your Raman data."
        If OpenFileDialogRAMAN.ShowDialog() = DialogResult.OK Then
            If OpenFileDialogRAMAN.FileName <> String.Empty Then
                DirName_RAMAN = Path.GetDirectoryName(OpenFileDialogRAMAN.FileName)
                DataFileFull_RAMAN = Path.GetFullPath(OpenFileDialogRAMAN.FileName)
                ' Takes the last three characters of the full path as the extension. For example,
                ' "C:\d\s.txt" has length 10, so Mid(…, 8, 3) gives "txt". A file ending in
                ' ".xrdml" would give "dml".
                FileExtension_RAMAN = Mid(DataFileFull_RAMAN, Len(DataFileFull_RAMAN) - 2, 3)
                FileSansExt_RAMAN = Path.GetFileNameWithoutExtension(OpenFileDialogRAMAN.FileName)

                FileExtension_RAMAN = StrConv(FileExtension_RAMAN, VbStrConv.Lowercase)
                ext_spec = FileExtension_RAMAN.ToLower()

                ' The shared lo_RAMA is replaced before reading, so any earlier dataset is dropped
                ' even if this import fails.
                lo_RAMA = New RAMA

                Me.Cursor = Cursors.WaitCursor
                debut_PGB("Reading file.", 0, 0)
                ' An import runs only for a "txt" extension combined with the HORIBA or RRUFF
                ' source. For any other combination, no reader is called, yet execution still
                ' reaches the lines that mark the load as done.
                If ext_spec = "txt" Then
                    If letype = "HORIBA" Then
                        ' When a reader returns False, the cursor and progress display are
                        ' restored first, then the whole dialog is closed and disposed, and Exit
                        ' Sub skips the success colouring.
                        If Not lo_RAMA.import_RAMAN_HORIBA_txt(DataFileFull_RAMAN) Then
                            Me.Cursor = Cursors.Default
                            fin_PGB()
                            Me.Close()
                            Me.Dispose()
                            Exit Sub
                        End If
                    End If
                    If letype = "RRUFF" Then
                        If Not lo_RAMA.Import_RRUFF_txt(DataFileFull_RAMAN) Then
                            Me.Cursor = Cursors.Default
                            fin_PGB()
                            Me.Close()
                            Me.Dispose()
                            Exit Sub
                        End If
                    End If
                End If

                Me.Cursor = Cursors.Default
                fin_PGB()
                btn_load_data_file.BackColor = Color.GreenYellow
                btn_load_data_file.ForeColor = Color.FromArgb(255, 38, 46, 54)
            Else
                btn_load_data_file.BackColor = Color.DodgerBlue
                btn_load_data_file.ForeColor = Color.GhostWhite
            End If
        End If

    End Sub

    Private Sub write_le_fichier_torvatro()
        ' The shared FileSansExt is set to the loaded file's base name before the save call runs,
        ' so the save sees this import's name and not a value left from earlier work.
        FileSansExt = FileSansExt_RAMAN
        Save_un_dataset_h5(lo_RAMA, True)
    End Sub
End Class
