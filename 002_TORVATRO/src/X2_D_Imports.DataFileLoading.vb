' Imports 2D detector data picked in a file dialog and hands it to the Detect2D form through the
' shared Lo_X_2D object. The click handler first records each selected file's folder, full path,
' three-letter extension tail and bare name. These go into the single-file fields and, when the
' dialog allows multiple selection, into the parallel S_2D arrays. It then branches on that tail
' and on letype. Some paths only set Lo_X_2D's folder, name and extension; others read every file
' into Lo_X_2D and write .MES and .x_2d.torvatro files beside the first one. Lo_X_2D is set up
' before Detect2D.Show, and most paths then close and dispose this form, with debut_PGB,
' active_PGB and fin_PGB driving a progress bar around the slow steps.
Partial Public Class X2_D_Imports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks for 2D detector files of the type chosen in CB_filetypePF, then acts on their extension
    ''' and letype. Some paths only pass file names to Lo_X_2D. Others read every file and write
    ''' .MES and .x_2d.torvatro files first. Most paths end by showing Detect2D and closing this form.
    ''' </summary>
    Private Sub btn_load_data_file_Click(sender As Object, e As EventArgs) Handles btn_load_data_file.Click
        Dim ext As String = ""
        Dim fichier_mes As String = ""
        ' Flag_Multi_Rebin is passed to the XRDML reader and to the message dialog; it starts
        ' False like any Boolean and is set False again before each dialog.
        Dim Flag_Multi_Rebin As Boolean


        ' The combo entry becomes both the label and the pattern of the filter, so choosing "cbf"
        ' gives "*.cbf|*.cbf" and only that type is listed.
        SelectedEXT = "*." & CB_filetypePF.SelectedItem.ToString
        Me.OpenFileDialogXRAY.Filter = SelectedEXT & "|" & SelectedEXT
        Me.OpenFileDialogXRAY.Title = "Import your 2D dectector data."

        If Me.OpenFileDialogXRAY.ShowDialog() = DialogResult.OK Then
            If Me.OpenFileDialogXRAY.FileName = String.Empty Then Exit Sub

            ' This tests the dialog's Multiselect setting, not how many files were picked. The
            ' S_2D arrays are filled only when it is on. The single-file fields are always filled,
            ' from the first selected file when it is on.
            If Me.OpenFileDialogXRAY.Multiselect Then
                Dim idFich As Integer
                ' filenb is shared with the branches below, which read it again from FileNames
                ' before their own loops.
                filenb = Me.OpenFileDialogXRAY.FileNames.Length
                ' ReDim without Preserve drops entries from an earlier import, so the four arrays
                ' hold exactly filenb entries in selection order.
                ReDim DirNameXrayS_2D(filenb - 1)
                ReDim DataFileFullXrayS_2D(filenb - 1)
                ReDim FileExtensionXrayS_2D(filenb - 1)
                ReDim FileSansExtXrayS_2D(filenb - 1)
                ' The progress bar is used here only for more than 20 files; this loop passes 1 to
                ' filenb to active_PGB, while the conversion loops below pass 0 to filenb-1.
                If filenb > 20 Then debut_PGB("Reading file names", 0, 0)
                For idFich = 0 To filenb - 1
                    DirNameXrayS_2D(idFich) = System.IO.Path.GetDirectoryName(Me.OpenFileDialogXRAY.FileNames(idFich))
                    DataFileFullXrayS_2D(idFich) = System.IO.Path.GetFullPath(Me.OpenFileDialogXRAY.FileNames(idFich))
                    ' The last three characters are taken as the extension, so "scan.gfrm" gives
                    ' "frm" and "scan.xrdml" gives "dml". The Case labels below match on these
                    ' three-letter tails. The extension is lower-cased in this branch too, so "CBF"
                    ' gives "cbf".
                    FileExtensionXrayS_2D(idFich) = Mid(DataFileFullXrayS_2D(idFich), Len(DataFileFullXrayS_2D(idFich)) - 2, 3).ToLower
                    FileSansExtXrayS_2D(idFich) = System.IO.Path.GetFileNameWithoutExtension(Me.OpenFileDialogXRAY.FileNames(idFich))
                    ' ext is overwritten on each pass, so the Select Case below is chosen by the
                    ' last selected file's tail, while every other field used below comes from
                    ' index 0.
                    ext = FileExtensionXrayS_2D(idFich)
                    If filenb > 20 Then active_PGB(idFich + 1, filenb, 0, 0)
                Next idFich
                ' Copying element 0 into the single-file fields lets code that reads either set
                ' see the first selected file.
                DirNameXray_2D = DirNameXrayS_2D(0)
                DataFileFullXray_2D = DataFileFullXrayS_2D(0)
                FileExtensionXray_2D = FileExtensionXrayS_2D(0)
                FileSansExtXray_2D = FileSansExtXrayS_2D(0)
            Else
                DirNameXray_2D = System.IO.Path.GetDirectoryName(Me.OpenFileDialogXRAY.FileName)
                DataFileFullXray_2D = System.IO.Path.GetFullPath(Me.OpenFileDialogXRAY.FileName)
                ' Same three-character tail as the multi-select loop, e.g. "C:\d\img.TIF" gives
                ' "TIF", which the next lines lower to "tif".
                FileExtensionXray_2D = Mid(DataFileFullXray_2D, Len(DataFileFullXray_2D) - 2, 3)
                FileSansExtXray_2D = System.IO.Path.GetFileNameWithoutExtension(Me.OpenFileDialogXRAY.FileName)
                FileExtensionXray_2D = StrConv(FileExtensionXray_2D, vbLowerCase)
                ext = FileExtensionXray_2D.ToLower  'useful if file extension contain capital letter 
            End If

            ' There is no Case Else: an unmatched tail, or a matched tail whose letype test fails,
            ' leaves this form open with nothing loaded.
            Select Case ext
                Case "mes"
                    ' The mes path reads nothing here; it gives a fresh X_2D the folder, extension
                    ' and bare name, and turns off Auto_Redraw before Detect2D is shown.
                    Lo_X_2D = New X_2D()

                    Cursor = Cursors.WaitCursor
                    ' The progress bar is opened before and closed after Detect2D.Show, so it
                    ' stays up while Detect2D loads.
                    debut_PGB("Reading file.", 0, 0)
                    Lo_X_2D.Dirname = DirNameXray_2D
                    Lo_X_2D.FileName_Ext = FileExtensionXray_2D
                    Lo_X_2D.FileName_Sans_Ext = FileSansExtXray_2D
                    Lo_X_2D.Auto_Redraw = False

                    Detect2D.Show()
                    Detect2D.WindowState = FormWindowState.Normal

                    Cursor = Cursors.Default
                    fin_PGB()
                    Me.Close()
                    Me.Dispose()

                Case "tif"
                    Lo_X_2D = New X_2D()

                    Cursor = Cursors.WaitCursor
                    debut_PGB("Reading file.", 0, 0)
                    ' Only DETECT2D and NEUTRON do anything in the tif case; for any other letype
                    ' the new X_2D is made and nothing more happens.
                    If letype = "DETECT2D" Then
                        Lo_X_2D.Dirname = DirNameXray_2D
                        Lo_X_2D.FileName_Sans_Ext = FileSansExtXray_2D
                        Lo_X_2D.Les_Cliches.Clear()
                        Lo_X_2D.NB_Cliches = 0
                        ' Mid from Len(folder)+2 skips the folder and its separator: "C:\d\a.tif"
                        ' with folder "C:\d" (4 characters) starts at character 6 and gives
                        ' "a.tif", the name stored relative to Dirname.
                        Dim fichier_courant As String = Mid(DataFileFullXray_2D, Len(DirNameXray_2D) + 2)
                        Dim Lcliche As New X_2D_Image_detecteur
                        Lcliche.Nom_Fichier = fichier_courant
                        Lo_X_2D.Les_Cliches.Add(Lcliche)
                        Lo_X_2D.NB_Cliches = 1
                        Lo_X_2D.FileName_Ext = "tif"

                        ' Flag_Calcul_Auto is cleared before Show, and flag_sort is tested after
                        ' Show returns; when it is set, Detect2D is closed again at once.
                        Detect2D.Flag_Calcul_Auto = False
                        Detect2D.Show()
                        Detect2D.WindowState = FormWindowState.Normal
                        If Detect2D.flag_sort Then Detect2D.Close()

                        Me.Close()
                        Me.Dispose()
                    End If

                    ' The neutron path lists the tif files as images without reading their
                    ' content; Detect2D receives only names.
                    If letype = "NEUTRON" Then
                        If Me.OpenFileDialogXRAY.Multiselect Then
                            filenb = Me.OpenFileDialogXRAY.FileNames.Length
                            debut_PGB("Reading and converting data", 0, 0)
                            Lo_X_2D.Dirname = DirNameXrayS_2D(0)
                            Lo_X_2D.FileName_Ext = "tif"
                            Lo_X_2D.FileName_Sans_Ext = FileSansExtXrayS_2D(0)
                            Lo_X_2D.Auto_Redraw = False
                            If Lo_X_2D IsNot Nothing Then Lo_X_2D.Les_Cliches.Clear() : Lo_X_2D.NB_Cliches = 0
                            ' Images are added in selection order, each named relative to its own
                            ' folder.
                            For idFich As Integer = 0 To filenb - 1
                                Dim fichier_courant As String = Mid(DataFileFullXrayS_2D(idFich), Len(DirNameXrayS_2D(idFich)) + 2)
                                Dim Lcliche As New X_2D_Image_detecteur
                                Lcliche.Nom_Fichier = fichier_courant
                                Lo_X_2D.Les_Cliches.Add(Lcliche)
                                ' Unlike the name loop above, this passes the zero-based index to
                                ' active_PGB.
                                active_PGB(idFich, filenb, 0, 0)
                            Next idFich
                            ' NB_Cliches is taken from the list so it matches the number of files
                            ' added.
                            Lo_X_2D.NB_Cliches = Lo_X_2D.Les_Cliches.Count

                            fin_PGB()
                            Detect2D.Show()
                            Detect2D.WindowState = FormWindowState.Normal
                            Me.Close()
                            Me.Dispose()
                        Else
                            ' With one file, FileName_Ext comes from the picked file's tail
                            ' instead of the fixed "tif" used above.
                            Lo_X_2D.Dirname = DirNameXray_2D
                            Lo_X_2D.FileName_Ext = FileExtensionXray_2D
                            Lo_X_2D.FileName_Sans_Ext = FileSansExtXray_2D
                            If Lo_X_2D IsNot Nothing Then Lo_X_2D.Les_Cliches.Clear() : Lo_X_2D.NB_Cliches = 0
                            Dim fichier_courant As String = Mid(DataFileFullXray_2D, Len(DirNameXray_2D) + 2)
                            Dim Lcliche As New X_2D_Image_detecteur
                            Lcliche.Nom_Fichier = fichier_courant
                            Lo_X_2D.Les_Cliches.Add(Lcliche)
                            Lo_X_2D.NB_Cliches = 1

                            Detect2D.Show()
                            Detect2D.WindowState = FormWindowState.Normal
                            Me.Close()
                            Me.Dispose()
                        End If
                    End If

                ' Lo_X_2D is not touched, so Detect2D works on whatever Lo_X_2D held before this
                ' click.
                Case "ge5"
                    Detect2D.Show()
                    Detect2D.WindowState = FormWindowState.Normal
                    Me.Close()
                    Me.Dispose()

                Case "dat"

                    ' A fresh X_2D with zero images is made before the reader adds the converted
                    ' ones.
                    Lo_X_2D = New X_2D
                    Lo_X_2D.NB_Cliches = 0
                    Lo_X_2D.Les_Cliches.Clear()
                    If Me.OpenFileDialogXRAY.Multiselect Then
                        ' Dropping the last 4 characters removes ".dat", so "C:\d\run1.dat" gives
                        ' "C:\d\run1.MES", next to the first selected file.
                        fichier_mes = Mid(DataFileFullXrayS_2D(0), 1, Len(DataFileFullXrayS_2D(0)) - 4) & ".MES"
                        filenb = Me.OpenFileDialogXRAY.FileNames.Length
                        debut_PGB("Reading and converting data", 0, 0)
                        Lo_X_2D.Dirname = DirNameXrayS_2D(0)
                        ' FileName_Ext is "torvatro" while reading and writing; it becomes "mes"
                        ' after the dialog so Detect2D is pointed at the .MES file.
                        Lo_X_2D.FileName_Ext = "torvatro"
                        Lo_X_2D.FileName_Sans_Ext = FileSansExtXrayS_2D(0)
                        For idFich As Integer = 0 To filenb - 1
                            Dim fichier_courant As String = Mid(DataFileFullXrayS_2D(idFich), Len(DirNameXrayS_2D(idFich)) + 2)
                            ' Every file is read into the same Lo_X_2D, using its full path and
                            ' its name relative to its folder.
                            Lo_X_2D.read_Neutron_Munich_dat(DataFileFullXrayS_2D(idFich), fichier_courant)
                            active_PGB(idFich, filenb, 0, 0)
                        Next idFich
                        ' Extended_MES is cleared before each Write_MES in every conversion path.
                        Lo_X_2D.Extended_MES = False
                        Lo_X_2D.Write_MES(fichier_mes)
                        ' fichier_mes is reused for the .x_2d.torvatro path, and this is the path the
                        ' message dialog below shows.
                        fichier_mes = Mid(DataFileFullXrayS_2D(0), 1, Len(DataFileFullXrayS_2D(0)) - 4) & ".x_2d.torvatro"
                        Dim idFichier As Integer = FreeFile()
                        ' Deleting first makes the binary write start from an empty file instead
                        ' of writing over the start of an older one; File.Delete does not fail
                        ' when the file is absent.
                        System.IO.File.Delete(fichier_mes)
                        ' The FreeFile number is opened, handed to Write_X_2D and closed right
                        ' after, so no handle is kept.
                        FileOpen(idFichier, fichier_mes, OpenMode.Binary)
                        Lo_X_2D.Write_X_2D(idFichier)
                        FileClose(idFichier)

                        fin_PGB()
                    Else
                        ' A single .dat file is not read or converted; only its names are set, and
                        ' Exit Sub skips the dialog and the renaming below, which use the S_2D
                        ' arrays.
                        Lo_X_2D.Dirname = DirNameXray_2D
                        Lo_X_2D.FileName_Ext = FileExtensionXray_2D
                        Lo_X_2D.FileName_Sans_Ext = FileSansExtXray_2D
                        Detect2D.Show()
                        Detect2D.WindowState = FormWindowState.Normal

                        Me.Close()
                        Me.Dispose()
                        Exit Sub
                    End If
                    Dim messagee_write As String = "All the data sets are converted to *.TIF files, now opening the *.MES file : " & fichier_mes
                    Dim rep_yn As DialogResult
                    Flag_Multi_Rebin = False
                    Dim Flag_choix_rebin As Boolean = False
                    ' The dialog is shown modally, so Detect2D appears only after the user
                    ' dismisses it.
                    rep_yn = (New MessageBox(messagee_write, Flag_Multi_Rebin, Flag_choix_rebin, "info")).ShowDialog
                    If rep_yn = DialogResult.Yes Or rep_yn = DialogResult.No Then
                    End If
                    ' Lo_X_2D is pointed at the .MES written above, in the first file's folder
                    ' under its bare name.
                    Lo_X_2D.Dirname = DirNameXrayS_2D(0)
                    Lo_X_2D.FileName_Ext = "mes"
                    Lo_X_2D.FileName_Sans_Ext = FileSansExtXrayS_2D(0)

                    Detect2D.Flag_Calcul_Auto = False
                    ' flag_sort is True only while Detect2D.Show runs and is reset to False right
                    ' after.
                    Detect2D.flag_sort = True
                    Detect2D.Show()
                    Detect2D.WindowState = FormWindowState.Normal
                    Detect2D.flag_sort = False
                    Me.Close()
                    Me.Dispose()

                ' Of these labels only "csv" and "sts" can equal a three-character tail; PULSTEC
                ' gets a message, any other letype nothing, and this form stays open.
                Case "csv", "asts", "sts"
                    If letype = "PULSTEC" Then
                        MsgBox("This version of TORVATRO is not able to read the data files from PulseTec")
                    End If

                ' All three spellings are listed; both branches lower-case the extension, so
                ' "cbf" is the one reached.
                Case "cbf", "CBF", "Cbf"

                    ' Same flow as the dat case, with read_Diamond_CBF as the reader.
                    Lo_X_2D = New X_2D
                    Lo_X_2D.NB_Cliches = 0
                    Lo_X_2D.Les_Cliches.Clear()
                    If Me.OpenFileDialogXRAY.Multiselect Then
                        ' Dropping the last 4 characters removes ".cbf", so "C:\d\s.cbf" gives
                        ' "C:\d\s.MES".
                        fichier_mes = Mid(DataFileFullXrayS_2D(0), 1, Len(DataFileFullXrayS_2D(0)) - 4) & ".MES"
                        filenb = Me.OpenFileDialogXRAY.FileNames.Length
                        debut_PGB("Reading and converting data", 0, 0)
                        Lo_X_2D.Dirname = DirNameXrayS_2D(0)
                        Lo_X_2D.FileName_Ext = "torvatro"
                        Lo_X_2D.FileName_Sans_Ext = FileSansExtXrayS_2D(0)
                        For idFich As Integer = 0 To filenb - 1
                            Dim fichier_courant As String = Mid(DataFileFullXrayS_2D(idFich), Len(DirNameXrayS_2D(idFich)) + 2)
                            Lo_X_2D.read_Diamond_CBF(DataFileFullXrayS_2D(idFich), fichier_courant)
                            active_PGB(idFich, filenb, 0, 0)
                        Next idFich
                        Lo_X_2D.Extended_MES = False
                        Lo_X_2D.Write_MES(fichier_mes)

                        fichier_mes = Mid(DataFileFullXrayS_2D(0), 1, Len(DataFileFullXrayS_2D(0)) - 4) & ".x_2d.torvatro"
                        Dim idFichier As Integer = FreeFile()
                        System.IO.File.Delete(fichier_mes)
                        FileOpen(idFichier, fichier_mes, OpenMode.Binary)
                        Lo_X_2D.Write_X_2D(idFichier)
                        FileClose(idFichier)
                        fin_PGB()
                    Else
                        Lo_X_2D.Dirname = DirNameXray_2D
                        Lo_X_2D.FileName_Ext = FileExtensionXray_2D
                        Lo_X_2D.FileName_Sans_Ext = FileSansExtXray_2D
                        Detect2D.Show()
                        Detect2D.WindowState = FormWindowState.Normal
                        Me.Close()
                        Me.Dispose()
                        Exit Sub
                    End If
                    Dim messagee_write As String = "All the data sets are converted to *.TIF files, now opening the *.MES file : " & fichier_mes
                    Dim rep_yn As DialogResult
                    Dim Flag_choix_rebin As Boolean = False
                    ' A separate local flag, False here, is passed to the dialog in place of
                    ' Flag_Multi_Rebin.
                    Dim Flag_Multi_Rebin_Diamond As Boolean = False

                    rep_yn = (New MessageBox(messagee_write, Flag_Multi_Rebin_Diamond, Flag_choix_rebin, "info")).ShowDialog
                    If rep_yn = DialogResult.Yes Or rep_yn = DialogResult.No Then
                    End If
                    Lo_X_2D.Dirname = DirNameXrayS_2D(0)
                    Lo_X_2D.FileName_Ext = "mes"
                    Lo_X_2D.FileName_Sans_Ext = FileSansExtXrayS_2D(0)

                    Detect2D.Flag_Calcul_Auto = False
                    Detect2D.flag_sort = True

                    Detect2D.Show()
                    Detect2D.WindowState = FormWindowState.Normal

                    Detect2D.flag_sort = False
                    Me.Close()
                    Me.Dispose()

                ' Only "frm" can equal the three-character tail, and the case runs only when
                ' letype is BRUKER_GFRM.
                Case "gfrm", "frm"
                    If letype = "BRUKER_GFRM" Then
                        Lo_X_2D = New X_2D
                        Lo_X_2D.NB_Cliches = 0
                        Lo_X_2D.Les_Cliches.Clear()

                        If Me.OpenFileDialogXRAY.Multiselect Then
                            filenb = Me.OpenFileDialogXRAY.FileNames.Length
                            debut_PGB("Reading and converting data", 0, 0)
                            Lo_X_2D.Dirname = DirNameXrayS_2D(0)
                            Lo_X_2D.FileName_Ext = "torvatro"
                            ' Spaces become underscores in the stored name and in each image name,
                            ' so "my scan" gives "my_scan".
                            Lo_X_2D.FileName_Sans_Ext = FileSansExtXrayS_2D(0).Replace(" ", "_")

                            For idFich As Integer = 0 To filenb - 1
                                ' Read_GFRM gets each file's full path and its underscored name
                                ' without extension.
                                Dim fichier_courant As String = FileSansExtXrayS_2D(idFich).Replace(" ", "_")
                                Lo_X_2D.Read_GFRM(DataFileFullXrayS_2D(idFich), fichier_courant)
                                active_PGB(idFich, filenb, 0, 0)
                            Next idFich
                            ' The multi-select gfrm path writes no .MES or .x_2d.torvatro file,
                            ' and fichier_mes keeps its starting value for the dialog below.
                            fin_PGB()
                        Else
                            Lo_X_2D.Dirname = DirNameXray_2D
                            Lo_X_2D.FileName_Ext = "torvatro"
                            Lo_X_2D.FileName_Sans_Ext = FileSansExtXray_2D
                            Dim fichier_courant As String = Mid(DataFileFullXray_2D, Len(DirNameXray_2D) + 2)
                            ' fichier_courant keeps the extension, so "my scan.gfrm" becomes
                            ' "my_scan.gfrm" and the .MES path below is "C:\d/my_scan.gfrm.MES",
                            ' joined with a forward slash.
                            Dim fichier_courant2 As String = fichier_courant.Replace(" ", "_")

                            Lo_X_2D.Read_GFRM(DataFileFullXray_2D, fichier_courant2)

                            fichier_mes = Lo_X_2D.Dirname & "/" & fichier_courant2 & ".MES"
                            Lo_X_2D.Extended_MES = False
                            Lo_X_2D.Write_MES(fichier_mes)

                            ' Dropping the last 5 characters removes ".gfrm", so "C:\d\s.gfrm"
                            ' gives "C:\d\s.x_2d.torvatro".
                            fichier_mes = Mid(DataFileFullXray_2D, 1, Len(DataFileFullXray_2D) - 5) & ".x_2d.torvatro"

                            Dim idFichier As Integer = FreeFile()
                            System.IO.File.Delete(fichier_mes)
                            FileOpen(idFichier, fichier_mes, OpenMode.Binary)
                            Lo_X_2D.Write_X_2D(idFichier)
                            FileClose(idFichier)
                        End If

                        Dim messagee_write As String = "All the data sets are converted to *.TIF files, now opening the *.MES file : " & fichier_mes
                        Flag_Multi_Rebin = False
                        Dim Flag_choix_rebin As Boolean = False
                        Dim rep_yn As DialogResult
                        rep_yn = (New MessageBox(messagee_write, Flag_Multi_Rebin, Flag_choix_rebin, "info")).ShowDialog
                        If rep_yn = DialogResult.Yes Or rep_yn = DialogResult.No Then
                        End If

                        ' Unlike the other conversion paths, this one saves the dataset with
                        ' Save_un_dataset_h5 and leaves FileName_Ext as "h5atex" when Detect2D is
                        ' shown.
                        Lo_X_2D.FileName_Ext = "h5atex"
                        Call Save_un_dataset_h5(Lo_X_2D, True)

                        Detect2D.Flag_Calcul_Auto = False
                        Detect2D.flag_sort = True
                        Detect2D.Show()
                        Detect2D.WindowState = FormWindowState.Normal

                        Detect2D.flag_sort = False
                        Me.Close()
                        Me.Dispose()
                    End If

                ' Only "dml" can equal the three-character tail, and the case runs only when
                ' letype is PANALYTICAL.
                Case "xdrml", "dml"
                    If letype = "PANALYTICAL" Then

                        Lo_X_2D = New X_2D
                        ' One X_2D_Pana_XRDML reader is reused for every selected file.
                        Dim monXRDML As X_2D_Pana_XRDML = New X_2D_Pana_XRDML
                        Lo_X_2D.NB_Cliches = 0
                        Lo_X_2D.Les_Cliches.Clear()

                        If Me.OpenFileDialogXRAY.Multiselect Then
                            filenb = Me.OpenFileDialogXRAY.FileNames.Length
                            debut_PGB("Reading and converting data", 0, 0)
                            Lo_X_2D.Dirname = DirNameXrayS_2D(0)
                            Lo_X_2D.FileName_Ext = "torvatro"
                            Lo_X_2D.FileName_Sans_Ext = FileSansExtXrayS_2D(0).Replace(" ", "_")
                            For idFich As Integer = 0 To filenb - 1
                                Dim fichier_courant As String = FileSansExtXrayS_2D(idFich).Replace(" ", "_")
                                ' TIFF names are built from the first file's underscored name and
                                ' the selection index: "my scan" gives "my_scan_0.tif",
                                ' "my_scan_1.tif" and so on, in the first file's folder.
                                Dim fic_courant_TIF As String = Lo_X_2D.FileName_Sans_Ext & "_" & idFich.ToString & ".tif"
                                Dim fic_courant_TIF_full_path As String = Lo_X_2D.Dirname & "\" & fic_courant_TIF

                                ' Each file is read, added to Lo_X_2D as image idFich and saved as
                                ' a TIFF in that order; Convert_to_X2D then runs once after all
                                ' files.
                                monXRDML.Read_XRDML(DataFileFullXrayS_2D(idFich), fichier_courant, Flag_Multi_Rebin)
                                monXRDML.Cliche_Add_to_X2D(Lo_X_2D, idFich, fic_courant_TIF, Flag_Multi_Rebin)
                                monXRDML.Save_to_TIFF(fic_courant_TIF_full_path, idFich)
                                active_PGB(idFich, filenb, 0, 0)
                            Next idFich
                            monXRDML.Convert_to_X2D(Lo_X_2D, Flag_Multi_Rebin)

                            Dim fichier_courant2 As String = Mid(DataFileFullXrayS_2D(0), Len(DirNameXrayS_2D(0)) + 2).Replace(" ", "_")

                            ' Both output files take the underscored first name and a backslash
                            ' separator, e.g. "C:\d\my_scan.MES".
                            fichier_mes = Lo_X_2D.Dirname & "\" & Lo_X_2D.FileName_Sans_Ext & ".MES"
                            Lo_X_2D.Extended_MES = False
                            ' NB_Cliches is set from the list before Write_MES, so the written
                            ' count matches the images that Cliche_Add_to_X2D added.
                            Lo_X_2D.NB_Cliches = Lo_X_2D.Les_Cliches.Count
                            Lo_X_2D.Write_MES(fichier_mes)

                            fichier_mes = Lo_X_2D.Dirname & "\" & Lo_X_2D.FileName_Sans_Ext & ".x_2d.torvatro"
                            Dim idFichier As Integer = FreeFile()
                            System.IO.File.Delete(fichier_mes)
                            FileOpen(idFichier, fichier_mes, OpenMode.Binary)
                            Lo_X_2D.Write_X_2D(idFichier)
                            FileClose(idFichier)

                            fin_PGB()
                        Else
                            Lo_X_2D.Dirname = DirNameXray_2D
                            Lo_X_2D.FileName_Ext = "torvatro"
                            Lo_X_2D.FileName_Sans_Ext = FileSansExtXray_2D
                            Dim fichier_courant As String = Mid(DataFileFullXray_2D, Len(DirNameXray_2D) + 2)
                            Dim fichier_courant2 As String = fichier_courant.Replace(" ", "_")

                            ' With one file, only Read_XRDML runs; no image is added to Lo_X_2D
                            ' and no TIFF is saved before Write_MES and Write_X_2D.
                            monXRDML.Read_XRDML(DataFileFullXray_2D, fichier_courant2, Flag_Multi_Rebin)
                            fichier_mes = Lo_X_2D.Dirname & "/" & fichier_courant2 & ".MES"
                            Lo_X_2D.Extended_MES = False
                            Lo_X_2D.Write_MES(fichier_mes)
                            ' Dropping the last 6 characters removes ".xrdml", so "C:\d\s.xrdml"
                            ' gives "C:\d\s.x_2d.torvatro".
                            fichier_mes = Mid(DataFileFullXray_2D, 1, Len(DataFileFullXray_2D) - 6) & ".x_2d.torvatro"

                            Dim idFichier As Integer = FreeFile()
                            System.IO.File.Delete(fichier_mes)
                            FileOpen(idFichier, fichier_mes, OpenMode.Binary)
                            Lo_X_2D.Write_X_2D(idFichier)
                            FileClose(idFichier)
                        End If

                        Dim messagee_write As String = "All the data sets are converted to *.TIF files, now opening the *.MES file : " & fichier_mes
                        Flag_Multi_Rebin = False
                        Dim Flag_choix_rebin As Boolean = False
                        Dim rep_yn As DialogResult
                        rep_yn = (New MessageBox(messagee_write, Flag_Multi_Rebin, Flag_choix_rebin, "info")).ShowDialog
                        If rep_yn = DialogResult.Yes Or rep_yn = DialogResult.No Then
                        End If

                        ' Only the extension changes; Dirname and FileName_Sans_Ext already hold
                        ' the first file's folder and name (underscored when several files were
                        ' picked).
                        Lo_X_2D.FileName_Ext = "mes"
                        Detect2D.Flag_Calcul_Auto = False
                        Detect2D.flag_sort = True
                        Detect2D.Show()
                        Detect2D.WindowState = FormWindowState.Normal
                        Detect2D.flag_sort = False
                        Me.Close()
                        Me.Dispose()
                    End If
            End Select
        End If
    End Sub


End Class
