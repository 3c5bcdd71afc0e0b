' Builds the export tab's report and re-indexed-data features of the HR_EBSD form. Checkbox and
' textbox handlers copy user choices into the TAB_Exp_RPT_* fields, and TAB_Exp___Update_GUI___RPT
' pushes those fields back to the controls, with EventsOn switched off so the handlers do not fire
' again. The report button runs RPT___Generation_Rapport___MAIN, which prepares a report folder,
' copies the Word template into it and hands off to RPT___Write_Word. The re-indexing button
' composes each pixel's reference-grain orientation with its measured rotation and saves the
' result as a new dataset, restoring the in-memory dataset afterwards.
Partial Public Class HR_EBSD
    Inherits Form

    ''' <summary>
    ''' Refreshes the controls from the stored report settings. It clears EventsOn first because
    ''' setting Checked and Text raises the change handlers, which would otherwise write back and
    ''' call this method again.
    ''' </summary>
    Private Sub TAB_Exp___Update_GUI___RPT()
        EventsOn = False

        TB_TAB_Exp_RPT_Name.Text = TAB_Exp_RPT_Name

        If TAB_Exp_RPT_Img = True Then
            CB_TAB_Exp_RPT_Img.Checked = True
        Else
            CB_TAB_Exp_RPT_Img.Checked = False
        End If

        If TAB_Exp_RPT_Pdf = True Then
            CB_TAB_Exp_RPT_Pdf.Checked = True
        Else
            CB_TAB_Exp_RPT_Pdf.Checked = False
        End If

        If TAB_Exp_RPT_Wrd = True Then
            CB_TAB_Exp_RPT_Wrd.Checked = True
        Else
            CB_TAB_Exp_RPT_Wrd.Checked = False
        End If

        ' The counter starts at -1, so it ends at 0 with one format selected and at 1 with two.
        ' For example, Img and Pdf checked gives -1+1+1 = 1, so Zip is enabled; Pdf alone gives 0,
        ' so Zip is disabled. Zipping is offered only when at least two output formats are chosen.
        Dim car As Integer = -1
        If TAB_Exp_RPT_Img = True Then car += 1
        If TAB_Exp_RPT_Pdf = True Then car += 1
        If TAB_Exp_RPT_Wrd = True Then car += 1

        If car > 0 Then
            CB_TAB_Exp_RPT_Zip.Enabled = True
        Else
            ' The stored Zip flag is forced off along with the control, so a zip choice made
            ' earlier cannot survive after the formats that allowed it are unchecked.
            CB_TAB_Exp_RPT_Zip.Enabled = False
            TAB_Exp_RPT_Zip = False
        End If

        If TAB_Exp_RPT_Zip = True Then
            CB_TAB_Exp_RPT_Zip.Checked = True
        Else
            CB_TAB_Exp_RPT_Zip.Checked = False
        End If

        EventsOn = True
    End Sub

    Private Sub Btn_TAB_Exp_WriteReport_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Exp_WriteReport.Click
        If EventsOn = False Then Exit Sub

        RPT___Generation_Rapport___MAIN()
    End Sub

    ''' <summary>
    ''' Checks each edit of the report name. The name later becomes a folder name and the base of
    ''' the ".docx" and ".zip" file names, which is why path separators, wildcards and dots are
    ''' refused. An empty name passes the check.
    ''' </summary>
    Private Sub TB_TAB_Exp_RPT_Name_TextChanged(sender As Object, e As EventArgs) Handles TB_TAB_Exp_RPT_Name.TextChanged
        If EventsOn = False Then Exit Sub

        Dim str As String = TB_TAB_Exp_RPT_Name.Text

        ' The flag is True when a forbidden character is found, and the first match ends the
        ' chain.
        Dim is_ok As Boolean = False
        If str.Contains("/") Then
            is_ok = True
        ElseIf str.Contains("\") Then
            is_ok = True
        ElseIf str.Contains("<") Then
            is_ok = True
        ElseIf str.Contains(">") Then
            is_ok = True
        ElseIf str.Contains("*") Then
            is_ok = True
        ElseIf str.Contains(".") Then
            is_ok = True
        ElseIf str.Contains(":") Then
            is_ok = True
        ElseIf str.Contains(";") Then
            is_ok = True
        ElseIf str.Contains("|") Then
            is_ok = True
        ElseIf str.Contains(",") Then
            is_ok = True
        ElseIf str.Contains("?") Then
            is_ok = True
        ElseIf str.Contains("""") Then
            is_ok = True
        End If

        If is_ok Then
            Call MsgBox___OK("The name must Not contains any of the following characters:" & vbCrLf & "/ \ <> * . : ; | , ? """)
            ' Putting back the last accepted name raises TextChanged again. That stored value
            ' passes the check and is simply reassigned.
            TB_TAB_Exp_RPT_Name.Text = TAB_Exp_RPT_Name
        Else
            TAB_Exp_RPT_Name = str
        End If
    End Sub

    ''' <summary>
    ''' Each format checkbox stores its state and then re-runs the GUI update, because the number of
    ''' selected formats decides whether Zip is enabled.
    ''' </summary>
    Private Sub CB_TAB_Exp_RPT_Pdf_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Exp_RPT_Pdf.CheckedChanged
        If EventsOn = False Then Exit Sub

        If CB_TAB_Exp_RPT_Pdf.Checked = True Then
            TAB_Exp_RPT_Pdf = True
        Else
            TAB_Exp_RPT_Pdf = False
        End If
        Call TAB_Exp___Update_GUI___RPT()
    End Sub
    Private Sub CB_TAB_Exp_RPT_Wrd_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Exp_RPT_Wrd.CheckedChanged
        If EventsOn = False Then Exit Sub

        If CB_TAB_Exp_RPT_Wrd.Checked = True Then
            TAB_Exp_RPT_Wrd = True
        Else
            TAB_Exp_RPT_Wrd = False
        End If
        Call TAB_Exp___Update_GUI___RPT()
    End Sub

    Private Sub CB_TAB_Exp_RPT_Img_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Exp_RPT_Img.CheckedChanged
        If EventsOn = False Then Exit Sub

        If CB_TAB_Exp_RPT_Img.Checked = True Then
            TAB_Exp_RPT_Img = True
        Else
            TAB_Exp_RPT_Img = False
        End If
        Call TAB_Exp___Update_GUI___RPT()
    End Sub

    ''' <summary>
    ''' Only the stored flag changes here. No refresh is needed because Zip affects no other
    ''' control.
    ''' </summary>
    Private Sub CB_TAB_Exp_RPT_Zip_CheckedChanged(sender As Object, e As EventArgs) Handles CB_TAB_Exp_RPT_Zip.CheckedChanged
        If EventsOn = False Then Exit Sub

        If CB_TAB_Exp_RPT_Zip.Checked = True Then
            TAB_Exp_RPT_Zip = True
        Else
            TAB_Exp_RPT_Zip = False
        End If
    End Sub

    Private Sub Btn_TAB_Exp_Reindexing_Click(sender As Object, e As EventArgs) Handles Btn_TAB_Exp_Reindexing.Click
        If EventsOn = False Then Exit Sub
        Call TAB_Exp___Reindexing_Loaded_Data()

    End Sub

    ''' <summary>
    ''' Writes a copy of the loaded dataset whose Euler angles are replaced per pixel by the
    ''' reference grain orientation composed with the measured patch rotation. It asks for an output
    ''' name, builds a grain-ID map, computes new angle maps, swaps them into lo_EBSD, saves, and
    ''' then restores the original angles and labels.
    ''' </summary>
    Private Sub TAB_Exp___Reindexing_Loaded_Data()

        Dim all_done As Boolean = False
        Dim dlg_save As OpenDialogInfo

        ' Keeps reopening the save dialog until a path with the Ext_EBSD extension is chosen. A
        ' cancelled dialog returns Nothing, and the user is asked whether to stop; answering No
        ' shows the dialog again.
        Do While all_done = False
            dlg_save = Directory___SaveFileDialog(SaveFileDialog_HR_EBSD,
                                                  KIKU_File_Info.folder,
                                                  "Define the re-indexed output file (*" & Ext_EBSD & "). Save As...",
                                                  Ext_EBSD,
                                                  Nothing)

            If dlg_save.fullpath Is Nothing Then
                If MsgBox___YesNo("Do you want to cancel?") = True Then
                    Exit Sub
                End If

            ElseIf dlg_save.extension_avec_pt <> Ext_EBSD Then
                Call MsgBox___OK("You have To keep the " & Ext_EBSD &
                                 " extension." & vbCrLf &
                                 "Please simply enter """ & dlg_save.filename_sans_ext & """ Or """ &
                                 dlg_save.filename_sans_ext & Ext_EBSD & """.")

            Else
                all_done = True

            End If
        Loop

        Call debut_PGB("Re-indexing TORVATRO File", 0, 0)

        Dim iter_TPGB As Integer = -1
        ' The total is 5 plus one step per map row. Counting the increments gives five before the
        ' main loop, Map_NbpixY inside it and one after it, and iter_TPGB starts at -1. For
        ' Map_NbpixY = 100, iterations is 105 and the final call reaches exactly 105.
        Dim iterations As Integer = 2 * 2 + Map_NbpixY + 1


        iter_TPGB += 1
        Call active_PGB(iter_TPGB, iterations, 0, 0)

        'On va transformer les cartes de rotation en ANGLEs
        Dim unit As String = ""
        ' The three rotation maps are converted before their values are read in the pixel loop
        ' below as Rot_Wij_rad.
        Call Mappings___convert_angles(Map___W32_______CS1, unit)
        Call Mappings___convert_angles(Map___W13_______CS1, unit)
        Call Mappings___convert_angles(Map___W21_______CS1, unit)


        iter_TPGB += 1
        Call active_PGB(iter_TPGB, iterations, 0, 0)


        iter_TPGB += 1
        Call active_PGB(iter_TPGB, iterations, 0, 0)


        ' Refreshes Grain_Ref_HREBSD, which the pixel loop indexes by grain ID to find each
        ' grain's reference pixel.
        Call HREBSD___Update_GV___Grain_Ref_HREBSD()

        'on cree une carte local Grain_ID qui sera utilisée pour re-indexer la cartes des angles d orientation
        Dim Grain_ID(,) As Integer = New Integer(Map_NbpixX - 1, Map_NbpixY - 1) {}

        ' AUTO and CUST take the per-pixel grain IDs, so each grain uses its own reference. UNIQ
        ' maps every pixel to grain 1, so the whole map shares one reference. Any other method
        ' value leaves the array at its default of zeros, so every pixel is skipped below.
        Select Case TAB_Map_Refs_Method
            Case "AUTO", "CUST"
                For y As Integer = 0 To Map_NbpixY - 1
                    For x As Integer = 0 To Map_NbpixX - 1

                        Grain_ID(x, y) = Pix_GrainID(x, y)

                    Next
                Next
            Case "UNIQ"
                For y As Integer = 0 To Map_NbpixY - 1
                    For x As Integer = 0 To Map_NbpixX - 1

                        Grain_ID(x, y) = 1

                    Next
                Next
        End Select


        iter_TPGB += 1
        Call active_PGB(iter_TPGB, iterations, 0, 0)


        ' Zero is the skip marker. Pixels outside the analysis therefore get no new orientation
        ' and keep the default 0 in the new angle maps.
        For x As Integer = 0 To Map_NbpixX - 1
            For y As Integer = 0 To Map_NbpixY - 1
                If Pix_BelongToAnalysis(x, y) = False Then
                    Grain_ID(x, y) = 0
                End If
            Next
        Next

        iter_TPGB += 1
        Call active_PGB(iter_TPGB, iterations, 0, 0)


        Dim Rot_y As Integer
        Dim Rot_z As Integer

        Dim rotmat_Grain_ref(,) As Double = New Double(2, 2) {}
        Dim rotmat_patch(,) As Double = New Double(2, 2) {}
        Dim rotmat_final(,) As Double = New Double(2, 2) {}

        Dim Rot_Wij_rad(2) As Double
        Dim euler_grain_ref As Str_Euler
        Dim euler_final As Str_Euler
        euler_grain_ref.unit = "rad"
        euler_final.unit = "rad"

        Dim Map_newEuler_Phi1(,) As Single = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        Dim Map_newEuler_Phi0(,) As Single = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        Dim Map_newEuler_Phi2(,) As Single = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}


        ' Rot_z runs over rows and Rot_y over columns, matching the (x, y) indexing used by the
        ' maps. The progress bar advances once per row.
        For Rot_z = 0 To Map_NbpixY - 1
            iter_TPGB += 1
            Call active_PGB(iter_TPGB, iterations, 0, 0)

            For Rot_y = 0 To Map_NbpixX - 1

                If Grain_ID(Rot_y, Rot_z) <> 0 Then
                    ' The grain's reference pixel coordinates select which stored Euler angles
                    ' serve as the reference orientation for every pixel of that grain.
                    Dim Pix_X As Integer = Grain_Ref_HREBSD(Grain_ID(Rot_y, Rot_z)).X
                    Dim Pix_Y As Integer = Grain_Ref_HREBSD(Grain_ID(Rot_y, Rot_z)).Y

                    euler_grain_ref.phi1 = lo_EBSD.Phi1(Pix_X, Pix_Y)
                    euler_grain_ref.phi = lo_EBSD.Phi0(Pix_X, Pix_Y)
                    euler_grain_ref.phi2 = lo_EBSD.Phi2(Pix_X, Pix_Y)

                    rotmat_Grain_ref = Euler_to_RotMat(euler_grain_ref)


                    Rot_Wij_rad(0) = Map___W32_______CS1.lesdonneesdelamap(Rot_y, Rot_z)
                    Rot_Wij_rad(1) = Map___W13_______CS1.lesdonneesdelamap(Rot_y, Rot_z)
                    Rot_Wij_rad(2) = Map___W21_______CS1.lesdonneesdelamap(Rot_y, Rot_z)

                    rotmat_patch = Wij_rad_to_RotMat(Rot_Wij_rad)


                    ' The reference rotation matrix is multiplied by the patch rotation built from
                    ' the three W components, in that order, and the product is converted back to
                    ' Euler angles in radians.
                    euler_final = RotMat_to_Euler(MatrixMUL_Dbl(rotmat_Grain_ref, rotmat_patch), "rad")

                    Map_newEuler_Phi1(Rot_y, Rot_z) = euler_final.phi1
                    Map_newEuler_Phi0(Rot_y, Rot_z) = euler_final.phi
                    Map_newEuler_Phi2(Rot_y, Rot_z) = euler_final.phi2

                End If
            Next
        Next

        ' The current angles are copied aside before the new ones are written into lo_EBSD,
        ' because Save_un_dataset_h5 saves lo_EBSD itself rather than separate arrays.
        Dim Map_sauv_Phi1(,) As Single = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        Dim Map_sauv_Phi0(,) As Single = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}
        Dim Map_sauv_Phi2(,) As Single = New Single(Map_NbpixX - 1, Map_NbpixY - 1) {}

        For x As Integer = 0 To Map_NbpixX - 1
            For y As Integer = 0 To Map_NbpixY - 1

                Map_sauv_Phi1(x, y) = lo_EBSD.Phi1(x, y)
                Map_sauv_Phi0(x, y) = lo_EBSD.Phi0(x, y)
                Map_sauv_Phi2(x, y) = lo_EBSD.Phi2(x, y)

                lo_EBSD.Phi1(x, y) = Map_newEuler_Phi1(x, y)
                lo_EBSD.Phi0(x, y) = Map_newEuler_Phi0(x, y)
                lo_EBSD.Phi2(x, y) = Map_newEuler_Phi2(x, y)

            Next
        Next

        ' The user name and project label are swapped the same way, so only the saved file carries
        ' the re-indexed labels.
        Dim sauv_UserName = lo_EBSD.UserName
        Dim sauv_Project_label = lo_EBSD.Project_label
        lo_EBSD.UserName = NomUTILISATEUR & " " & NomUTILISATEUR2
        lo_EBSD.Project_label = "RE INDEXED DATA"

        Call Save_un_dataset_h5(lo_EBSD, True)

        lo_EBSD.UserName = sauv_UserName
        lo_EBSD.Project_label = sauv_Project_label

        ' Putting the original angles back leaves the loaded dataset as it was before this method
        ' ran.
        For x As Integer = 0 To Map_NbpixX - 1
            For y As Integer = 0 To Map_NbpixY - 1

                lo_EBSD.Phi1(x, y) = Map_sauv_Phi1(x, y)
                lo_EBSD.Phi0(x, y) = Map_sauv_Phi0(x, y)
                lo_EBSD.Phi2(x, y) = Map_sauv_Phi2(x, y)

            Next
        Next

        iter_TPGB += 1
        Call active_PGB(iter_TPGB, iterations, 0, 0)

        Call MsgBox___Success_OK("The file " & dlg_save.fullpath &
                         " has been created in your working directory.")
        Call fin_PGB()

    End Sub

    ''' <summary>
    ''' Creates the report. It picks a parent folder, resolves a free or overwritten subfolder named
    ''' after the report, creates the folder (plus Images when image export is on) and the temp
    ''' folder, copies the Word template in as &lt;name&gt;.docx, and calls RPT___Write_Word. Each
    ''' failure sets num_of_error and jumps to ERROR_report_dir, which shows the matching message.
    ''' </summary>
    Private Sub RPT___Generation_Rapport___MAIN()
        Dim success As Boolean = True
        Dim num_of_error As Integer = 0
        Dim folder As String

        Dim report_name = TAB_Exp_RPT_Name
        Dim report_path As String = ""
        Dim extension As String = ".docx"

        Try

            folder = Directory___FolderBrowserDialog(FolderBrowserDialog_HREBSD,
                                                     "Select the folder where the report will be created",
                                                     TORVATRO_File_Info.folder)
            ' An empty string from the folder dialog is treated as a cancel, so the method returns
            ' without a message.
            If folder = "" Then Exit Sub

            ' The path is built by plain concatenation, so the selected folder value has to end
            ' with a separator for the report to land in a subfolder.
            report_path = folder & report_name & "\"

            If IO.Directory.Exists(report_path) = True Then
                Dim reponse As Boolean = MsgBox___YesNo("A report folder named """ & report_name & """ already exists. Do you want to overwrite it?")

                If reponse = True Then
                    Try
                        ' The recursive delete removes the old report folder and everything in it
                        ' before a new one is created under the same name.
                        Call IO.Directory.Delete(report_path, True)
                    Catch ex As Exception
                        num_of_error = 1
                        GoTo ERROR_report_dir
                    End Try
                Else
                    ' Finds the first free numbered variant. If "Rpt" and "Rpt_1" both exist, the
                    ' loop stops at "Rpt_2", and that becomes the report name for the template
                    ' file and the zip.
                    Dim car As Integer = 1
                    Dim new_report_name = report_name & "_" & car.ToString
                    report_path = folder & new_report_name & "\"
                    Do While IO.Directory.Exists(report_path) = True
                        car += 1
                        new_report_name = report_name & "_" & car.ToString
                        report_path = folder & new_report_name & "\"
                    Loop
                    report_name = new_report_name
                    reponse = MsgBox___YesNo("Create another report folder named """ & report_name & """ instead?")
                    If reponse = False Then
                        num_of_error = 2
                        GoTo ERROR_report_dir
                    End If
                End If
            End If

            ' RPT_DirName and RPT_DirName_image are shared with the report-writing code, so they
            ' are set before the template is copied and written.
            RPT_DirName = report_path
            RPT_DirName_image = report_path & "Images\"
            Try
                Call IO.Directory.CreateDirectory(RPT_DirName)
                If TAB_Exp_RPT_Img = True Then Call IO.Directory.CreateDirectory(RPT_DirName_image)
            Catch ex As Exception
                num_of_error = 8
                GoTo ERROR_report_dir
            End Try

            Try
                If My.Computer.FileSystem.FileExists(Path_Folder_tmp) = False Then
                    IO.Directory.CreateDirectory(Path_Folder_tmp)
                End If
            Catch ex As Exception
                num_of_error = 3
                GoTo ERROR_report_dir
            End Try

            If IO.File.Exists(Path_Folder_ATEXexe & RPT_Fich_WordTemplate) = False Then
                num_of_error = 5
                GoTo ERROR_report_dir
            End If

            Try
                ' The template is copied from the executable's folder into the report folder under
                ' the report name, so the original template is never opened for writing.
                Call Directory___File_Copy_and_Rename(Path_Folder_ATEXexe, RPT_Fich_WordTemplate, report_path, report_name & extension, True)

            Catch ex As Exception
                num_of_error = 6
                GoTo ERROR_report_dir
            End Try

            ' The OpenDialogInfo for the copied .docx is rebuilt from its full path, using the
            ' extension length to split off ".docx".
            Dim word_template_info As OpenDialogInfo = Extract_OpenDialogInfo_from_fullpath(report_path & report_name & extension, extension.Length)
            RPT___Write_Word(word_template_info, success)

            ' When RPT___Write_Word leaves this flag True, the report folder is deleted and the
            ' method returns before the zip and success steps.
            If success = True Then
                Call Directory___Delete_Folder(report_path, success)
                Exit Sub
            End If

            If TAB_Exp_RPT_Zip = True Then
                Dim zipfile_path As String = folder & report_name & ".zip"
                If Directory___Check_if_File_Exist(zipfile_path) = True Then
                    ' ZipFile.CreateFromDirectory throws if the destination file already exists,
                    ' so an older archive with the same name is removed first.
                    IO.File.Delete(zipfile_path)
                End If
                ' The archive is written next to the report folder, in the selected parent folder,
                ' not inside it.
                IO.Compression.ZipFile.CreateFromDirectory(report_path, zipfile_path)
            End If

            Call MsgBox___Success_OK("Your report Is over.")

            success = False

        Catch ex As Exception
            ' Any exception not caught by an inner handler falls back to code 0, which shows the
            ' generic message.
            num_of_error = 0
            GoTo ERROR_report_dir
        End Try

        Exit Sub

ERROR_report_dir:

        ' Codes 0 to 8 match the GoTo sites above; each one names the step that failed and, where
        ' useful, the path involved.
        Select Case num_of_error
            Case 0
                Call MsgBox___Fail_OK("REPORT: A error occured.")
            Case 1
                Call MsgBox___Fail_OK("REPORT: Unable to clear existing report folder: " & report_path)
            Case 2
                Call MsgBox___Fail_OK("REPORT: Please Enter another (non-existing) report name in the textbox And try again.")
            Case 3
                Call MsgBox___Fail_OK("REPORT: Unable to create tmp folder of the HR-EBSD module.")
            Case 5
                Call MsgBox___Fail_OK("REPORT: Word template missing in TORVATRO.exe's directory. Expected path: " &
                                      Path_Folder_ATEXexe & RPT_Fich_WordTemplate)
            Case 6
                Call MsgBox___Fail_OK("REPORT: Unable to copy MS Word template: " &
                                      Path_Folder_ATEXexe & RPT_Fich_WordTemplate)
            Case 8
                Call MsgBox___Fail_OK("REPORT: Unable to create report folder in the selected directory")

        End Select

    End Sub

    ''' <summary>
    ''' Starts Word through late-bound COM and opens the given file, retrying on failure. err begins
    ''' True and is cleared only by a successful open. Because car runs from 0 to car_max inclusive,
    ''' there are at most 11 attempts, and a missing file also uses one attempt on each pass.
    ''' </summary>
    Private Sub RPT___Open_Word_File(word_file_info As OpenDialogInfo, ByRef err As Boolean)
        err = True
        Dim car As Integer = 0
        Dim car_max As Integer = 10
        Dim success As Boolean = False

        Do While (success = False) And (car <= car_max)
            If IO.File.Exists(word_file_info.fullpath) Then
                Try
                    RPT_WordApp = Nothing
                    RPT_WordApp = CreateObject("Word.Application")
                    RPT_WordApp.Visible = True
                    ' Word is made visible before the document opens. RPT_WordDoc is then
                    ' reassigned through GetObject on the same path.
                    RPT_WordDoc = RPT_WordApp.Documents.Open(word_file_info.fullpath)
                    RPT_WordDoc = GetObject(word_file_info.fullpath)
                    success = True
                    err = False
                Catch ex As Exception
                    Try
                        ' A failed attempt quits the Word instance it started, ignoring any error
                        ' from Quit, so a failed attempt does not leave that instance running
                        ' before the next try.
                        If RPT_WordApp IsNot Nothing Then RPT_WordApp.Quit()
                    Catch
                    End Try
                    RPT_WordApp = Nothing
                    car = car + 1
                End Try
            Else
                car = car + 1
            End If
        Loop

    End Sub

    ''' <summary>
    ''' Appends every selected result map to the open report, in a fixed order of sections. Each
    ''' section first records its number in num_etape_rpt, so if an exception occurs the failure
    ''' message reports the last section reached, for example "Code: 2.2".
    ''' </summary>
    Private Sub RPT___Ajoutes_toutes_les_cartes(ByRef err As Boolean)
        err = True
        Dim num_etape_rpt As Single

        Try

            ' The placeholder map titled "blank" fills the unused cells of the 3x3 grids passed to
            ' REPORT_ajout_map_matrix.
            Dim Matrice3x3_vide As New MAP
            Matrice3x3_vide.titre = "blank"

            'ajout de la carte desorientation
            If TAB_Res_Plot_Deso_______ And TAB_Res_Plot_Deso_IND___ Then

                num_etape_rpt = 1.1
                Call REPORT_ajout_compare_deux_cartes(Map___Deso_________, Map___Deso_Indexing, True, 300)

            ElseIf TAB_Res_Plot_Deso_______ And Not TAB_Res_Plot_Deso_IND___ Then

                num_etape_rpt = 1.2
                Call REPORT_ajout_une_map_CC(Map___Deso_________, True, 300)

            ElseIf Not TAB_Res_Plot_Deso_______ And TAB_Res_Plot_Deso_IND___ Then

                num_etape_rpt = 1.3
                Call REPORT_ajout_une_map_CC(Map___Deso_Indexing, True, 300)

            End If

            'ajout des matrices Eij et/ou Wij dans CS1
            If TAB_Res_Plot_Wij_____CS1 And TAB_Res_Plot_Eij_____CS1 Then

                num_etape_rpt = 2.1
                ' Arguments fill the grid row by row (11, 12, 13 / 21, 22, 23 / 31, 32, 33).
                ' Strains take the diagonal and upper triangle, and the rotations W21, W13 and W32
                ' take the lower cells (2,1), (3,1) and (3,2).
                Call REPORT_ajout_map_matrix(Map___E11_______CS1, Map___E12_______CS1, Map___E13_______CS1,
                                             Map___W21_______CS1, Map___E22_______CS1, Map___E23_______CS1,
                                             Map___W13_______CS1, Map___W32_______CS1, Map___E33_______CS1,
                                             "Elastic strains and rotation in CS1", True, 150)

            ElseIf TAB_Res_Plot_Wij_____CS1 And Not TAB_Res_Plot_Eij_____CS1 Then

                num_etape_rpt = 2.2
                ' Rotations alone are added as three separate single maps instead of a grid.
                Call REPORT_ajout_une_map_CC(Map___W32_______CS1, True, 300)
                Call REPORT_ajout_une_map_CC(Map___W13_______CS1, True, 300)
                Call REPORT_ajout_une_map_CC(Map___W21_______CS1, True, 300)

            ElseIf Not TAB_Res_Plot_Wij_____CS1 And TAB_Res_Plot_Eij_____CS1 Then

                num_etape_rpt = 2.3
                ' Strains alone keep the same grid layout, with blanks where the rotations would
                ' sit.
                Call REPORT_ajout_map_matrix(Map___E11_______CS1, Map___E12_______CS1, Map___E13_______CS1,
                                             Matrice3x3_vide, Map___E22_______CS1, Map___E23_______CS1,
                                             Matrice3x3_vide, Matrice3x3_vide, Map___E33_______CS1,
                                             "Elastic strains and rotation in CS1", True, 150)

            End If


            'ajout des matrices Eij et/ou Wij dans CSc
            If TAB_Res_Plot_Wij_____CSc And TAB_Res_Plot_Eij_____CSc Then

                num_etape_rpt = 4
                Call REPORT_ajout_map_matrix(Map___E11_______CSc, Map___E12_______CSc, Map___E13_______CSc,
                                             Map___W21_______CSc, Map___E22_______CSc, Map___E23_______CSc,
                                             Map___W13_______CSc, Map___W32_______CSc, Map___E33_______CSc,
                                             "Elastic strains and rotation in CSc", True, 150)

            End If
            If TAB_Res_Plot_Wij_____CSc And Not TAB_Res_Plot_Eij_____CSc Then

                num_etape_rpt = 5
                Call REPORT_ajout_une_map_CC(Map___W32_______CSc, True, 300)
                Call REPORT_ajout_une_map_CC(Map___W13_______CSc, True, 300)
                Call REPORT_ajout_une_map_CC(Map___W21_______CSc, True, 300)


            End If

            If Not TAB_Res_Plot_Wij_____CSc And TAB_Res_Plot_Eij_____CSc Then

                num_etape_rpt = 6
                Call REPORT_ajout_map_matrix(Map___E11_______CSc, Map___E12_______CSc, Map___E13_______CSc,
                                             Matrice3x3_vide, Map___E22_______CSc, Map___E23_______CSc,
                                             Matrice3x3_vide, Matrice3x3_vide, Map___E33_______CSc,
                                             "Elastic strains and rotation in CSc", True, 150)

            End If

            'ajout des tenseurs des stress
            If TAB_Res_Plot_Sij_____CS1 Then

                num_etape_rpt = 7
                ' Only the diagonal and upper triangle are given for stresses; the lower cells are
                ' blank.
                Call REPORT_ajout_map_matrix(Map___S11_______CS1, Map___S12_______CS1, Map___S13_______CS1,
                                             Matrice3x3_vide, Map___S22_______CS1, Map___S23_______CS1,
                                             Matrice3x3_vide, Matrice3x3_vide, Map___S33_______CS1,
                                             "Stresses in CS1", True, 150)

            End If
            If TAB_Res_Plot_Sij_____CSc Then

                num_etape_rpt = 8
                Call REPORT_ajout_map_matrix(Map___S11_______CSc, Map___S12_______CSc, Map___S13_______CSc,
                                             Matrice3x3_vide, Map___S22_______CSc, Map___S23_______CSc,
                                             Matrice3x3_vide, Matrice3x3_vide, Map___S33_______CSc,
                                             "Stresses in CSc", True, 150)

            End If
            If TAB_Res_Plot_Sij_____CS2 Then

                num_etape_rpt = 9
                Call REPORT_ajout_map_matrix(Map___S11_______CS2, Map___S12_______CS2, Map___S13_______CS2,
                                             Matrice3x3_vide, Map___S22_______CS2, Map___S23_______CS2,
                                             Matrice3x3_vide, Matrice3x3_vide, Map___S33_______CS2,
                                             "Stresses in CS2", True, 150)

            End If

            'ajout du Equivalent Von Mises strain et du Equivalent Von Mises stress
            If TAB_Res_Plot_EeqVM______ Or TAB_Res_Plot_SeqVM______ Then
                num_etape_rpt = 10

                If TAB_Res_Plot_EeqVM______ And TAB_Res_Plot_SeqVM______ Then
                    Call REPORT_ajout_compare_deux_cartes(Map___EVM__________, Map___SVM__________, True, 300)
                End If
                If TAB_Res_Plot_EeqVM______ And Not TAB_Res_Plot_SeqVM______ Then
                    Call REPORT_ajout_une_map_CC(Map___EVM__________, True, 300)
                End If

                If Not TAB_Res_Plot_EeqVM______ And TAB_Res_Plot_SeqVM______ Then
                    Call REPORT_ajout_une_map_CC(Map___SVM__________, True, 300)
                End If
            End If

            'ajout du GND sum dans CS1
            If TAB_Res_Plot_GND_____CS1 Then

                num_etape_rpt = 11
                ' Each GND section adds the norm map, then the component grid with (1,1), (2,2),
                ' (3,1) and (3,2) blank, then the norm compared with the indexing norm.
                Call REPORT_ajout_une_map_CC(Map__anorm_Total___, True, 300)
                Call REPORT_ajout_map_matrix(Matrice3x3_vide, Map__a12_Total__CS1, Map__a13_Total__CS1,
                                             Map__a21_Total__CS1, Matrice3x3_vide, Map__a23_Total__CS1,
                                             Matrice3x3_vide, Matrice3x3_vide, Map__a33_Total__CS1,
                                             "GND total in CS1", True, 150)
                Call REPORT_ajout_compare_deux_cartes(Map__anorm_Total___, Map__anorm_Indexing, True, 300)

            End If
            'ajout du GND des kappa dans CS1
            If TAB_Res_Plot_GNDcurv_CS1 Then
                num_etape_rpt = 12
                Call REPORT_ajout_une_map_CC(Map__anorm_Kappa___, True, 300)
                Call REPORT_ajout_map_matrix(Matrice3x3_vide, Map__a12_Kappa__CS1, Map__a13_Kappa__CS1,
                                             Map__a21_Kappa__CS1, Matrice3x3_vide, Map__a23_Kappa__CS1,
                                             Matrice3x3_vide, Matrice3x3_vide, Map__a33_Kappa__CS1,
                                             "GND curvature only in CS1", True, 150)
                Call REPORT_ajout_compare_deux_cartes(Map__anorm_Kappa___, Map__anorm_Indexing, True, 300)
            End If

            'ajout du "curl" du petit e courbure dans CS1
            If TAB_Res_Plot_GNDcurl_CS1 Then
                num_etape_rpt = 13
                Call REPORT_ajout_une_map_CC(Map__a13_CurlE__CS1, True, 300)
                Call REPORT_ajout_une_map_CC(Map__a23_CurlE__CS1, True, 300)
                Call REPORT_ajout_une_map_CC(Map__a33_CurlE__CS1, True, 300)
            End If

            'ajout du GND sum dans CSc
            If TAB_Res_Plot_GND_____CSc Then
                num_etape_rpt = 14
                ' Map__anorm_Total___ is the same norm map the CS1 block adds, so it appears twice
                ' when both frames are selected.
                Call REPORT_ajout_une_map_CC(Map__anorm_Total___, True, 300)
                Call REPORT_ajout_map_matrix(Matrice3x3_vide, Map__a12_Total__CSc, Map__a13_Total__CSc,
                                             Map__a21_Total__CSc, Matrice3x3_vide, Map__a23_Total__CSc,
                                             Matrice3x3_vide, Matrice3x3_vide, Map__a33_Total__CSc,
                                             "GND total in CSc", True, 150)
                Call REPORT_ajout_compare_deux_cartes(Map__anorm_Total___, Map__anorm_Indexing, True, 300)
            End If

            'ajout du GND des kappa dans CSc
            If TAB_Res_Plot_GNDcurv_CSc Then
                num_etape_rpt = 15
                Call REPORT_ajout_une_map_CC(Map__anorm_Kappa___, True, 300)
                Call REPORT_ajout_map_matrix(Matrice3x3_vide, Map__a12_Kappa__CSc, Map__a13_Kappa__CSc,
                                             Map__a21_Kappa__CSc, Matrice3x3_vide, Map__a23_Kappa__CSc,
                                             Matrice3x3_vide, Matrice3x3_vide, Map__a33_Kappa__CSc,
                                             "GND curvature only in CSc", True, 150)
                Call REPORT_ajout_compare_deux_cartes(Map__anorm_Kappa___, Map__anorm_Indexing, True, 300)
            End If

            'ajout du "curl" du petit e courbure dans CSc
            If TAB_Res_Plot_GNDcurl_CSc Then
                num_etape_rpt = 16
                Call REPORT_ajout_une_map_CC(Map__a13_CurlE__CSc, True, 300)
                Call REPORT_ajout_une_map_CC(Map__a23_CurlE__CSc, True, 300)
                Call REPORT_ajout_une_map_CC(Map__a33_CurlE__CSc, True, 300)
            End If

            'ajout du contrainte hydrostatique
            If TAB_Res_Plot_Shydrostat_ Then
                num_etape_rpt = 17
            End If

            'ajout du densite d energie
            If TAB_Res_Plot_EnergyDensi Then
                num_etape_rpt = 18
                Call REPORT_ajout_une_map_CC(Map___EnergyDensity, True, 300)
            End If

            'ajout du nb d itérations
            If TAB_Res_Plot_ICGN_NbIter Then
                num_etape_rpt = 19
                Call REPORT_ajout_une_map_CC(Map__ICGN_SR_NbIter, True, 300)
            End If

            'ajout des résutls ICGN
            If TAB_Res_Plot_ICGN_RsdFin Then
                num_etape_rpt = 20
                Call REPORT_ajout_compare_deux_cartes(Map__ICGN_SR_RsdAvg, Map__ICGN_SR_RsdDev, True, 300)
            End If

            'ajout des résutls OCT
            If TAB_Res_Plot_ICGN_RsdIni Then
                num_etape_rpt = 21
                Call REPORT_ajout_compare_deux_cartes(Map__ICGN_IG_RsdAvg, Map__ICGN_IG_RsdDev, True, 300)
            End If

            'ajout du Wij_CS1_Indexing
            If TAB_Res_Plot_Wij_____CS1 And TAB_Res_Plot_Wij_IND_CS1 Then
                num_etape_rpt = 22
                Call REPORT_ajout_compare_deux_cartes(Map___W32_______CS1, Map___W32_Index_CS1, True, 300)
                Call REPORT_ajout_compare_deux_cartes(Map___W13_______CS1, Map___W13_Index_CS1, True, 300)
                Call REPORT_ajout_compare_deux_cartes(Map___W21_______CS1, Map___W21_Index_CS1, True, 300)

            End If

            num_etape_rpt = -1

            err = False
        Catch ex As Exception
            err = True
            ' On failure err is set True and the message shows the recorded section number.
            Call MsgBox___Fail_OK("REPORT: An error occured while adding maps to report. Code: " & num_etape_rpt.ToString)
        End Try
    End Sub


End Class
