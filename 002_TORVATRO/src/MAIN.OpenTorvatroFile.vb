Imports System.Runtime.Serialization.Formatters
Imports Accord.Math
Imports TORVATRO.MAIN
Imports LiveCharts.Wpf.Charts.Base
Imports HDF5DotNet
Partial Public Class MAIN
    Public Sub OPEN_TORVATRO_FILE(lefile As String, Optional typeatex As String = Nothing)

        If flag_report_batch = False Then
            ' Closes every open form except this main window, so viewers from a previous file do
            ' not stay on screen. Batch report mode keeps them.
            Dim form_list = My.Application.OpenForms.Cast(Of System.Windows.Forms.Form).Except(New System.Windows.Forms.Form() {Me}).ToList()
            form_list.ForEach(Sub(form) form.Close())
        End If

        'find name of file, its directory
        DirName_TORVATRO = System.IO.Path.GetDirectoryName(lefile)
        datafilefull_TORVATRO = System.IO.Path.GetFullPath(lefile)
        ' Mid is 1-based, so this keeps the last 4 characters, for example "s1.ebsd.torvatro" gives
        ' "torvatro".
        FileExtension_TORVATRO = Mid(datafilefull_TORVATRO, Len(datafilefull_TORVATRO) - 3, 4)
        'found as well the root name used for writing files
        FileSansExt = System.IO.Path.GetFileNameWithoutExtension(lefile)

        ' Runs before the Try, so a full path shorter than 14 characters throws to the caller. The
        ' test ignores case.
        If (StrConv(datafilefull_TORVATRO.Substring(datafilefull_TORVATRO.Length - 14, 14), vbLowerCase) = ".kiku.torvatro") Then

            ' A kiku file is opened through its sibling, for example "D:\m\s1.kiku.torvatro" becomes
            ' "D:\m\s1.ebsd.torvatro". Both suffixes are 14 characters, so the directory and base name
            ' are kept.
            datafilefull_TORVATRO = datafilefull_TORVATRO.Substring(0, datafilefull_TORVATRO.Length - 14) + ".ebsd.torvatro"

            FileSansExt = FileSansExt.Substring(0, FileSansExt.Length) + ".ebsd"
            lefile = datafilefull_TORVATRO
        End If
        TORVATRO_File_Info = Extract_OpenDialogInfo_from_fullpath(datafilefull_TORVATRO, 5)
        ' The kiku path is built by swapping the last 14 characters. It names a real sibling only
        ' when the path ends in a 14-character suffix such as ".ebsd.torvatro".
        KIKU_File_Info = Extract_OpenDialogInfo_from_fullpath(datafilefull_TORVATRO.Substring(0, datafilefull_TORVATRO.Length - 14) + ".kiku.torvatro", 5)

        ' Pads the name to at least 8 characters so the later Length - 5 cuts stay valid, for
        ' example "ab.ebsd" becomes "ab_.ebsd".
        While FileSansExt.Length() < 8
            FileSansExt = FileSansExt.Insert(If(FileSansExt.Length >= 5, FileSansExt.Length - 5, FileSansExt.Length), New String("_"c, 8 - FileSansExt.Length))
        End While

        'ouverteure du fichier en lecture seulement et gestion des erreurs

        Dim ebsd_section_read As Boolean = False
        Try
            ' FileOpen throws if file number 66 is still open from an earlier call, so it is
            ' closed first.
            FileClose(66)
            FileOpen(66, lefile, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)

            Dim buffer(15) As Char
            Dim le_type As String = ""
            Dim compteur, conteur As Integer
            Dim typechar As Char
            'Lecture du header du fichier
            For compteur = 0 To 7
                FileGet(66, typechar)
                le_type = le_type & typechar
            Next compteur

            'Lecture EOF et comparaison
            If le_type <> "ATEXFILE" Then
                MsgBox("The file is not an TORVATRO file", , "A T E X - Info")
                GoTo fin_update
            End If

            ' Each section is a 22-character header, then the section data, then a 31-character
            ' trailer. The loop stops when the trailer ends in "ENDOFFILE" or the file runs out.
            Do While le_type <> "ENDOFFILE" And Not EOF(66)
                le_type = ""
                ' Characters 0 to 17 are skipped. Characters 18 to 21 form the 4-character tag,
                ' such as "EBSD" or "ORLI".
                For conteur = 0 To 21
                    FileGet(66, typechar)
                    If conteur > 17 Then le_type = le_type & typechar
                Next conteur

                ' A non-null typeatex replaces every tag read from the file, so each section goes
                ' to the old EBSD reader. The retry in the Catch relies on this.
                If typeatex IsNot Nothing Then
                    le_type = "EBSD_old"
                End If

                Dim testatex As DialogResult
                Select Case le_type
                    Case "OPTI"
                        Microscope_Optique.Close()

                        TORVATRO_TYPE = le_type
                        lo_OPTI = New OPTI
                        lo_OPTI.Read_bin(66)
                        ' Drops a 5-character suffix, for example "s1.ebsd" becomes "s1".
                        FileSansExt = FileSansExt.Substring(0, FileSansExt.Length - 5)

                        ' Yes converts to H5, No opens the matching viewer, and Cancel leaves the
                        ' data loaded with no window shown.
                        testatex = New MessageBox("Your old TORVATRO file will be converted to the NEW format H5TORVATRO", False, False, "info").ShowDialog()

                        If testatex = DialogResult.Yes Then  '' il veut sauver en h5


                            'on dois creer un file un pF qui contient les un izmage et un param
                            Save_un_dataset_h5(lo_OPTI, True)

                        ElseIf testatex = DialogResult.No Then
                            Microscope_Optique.Show()
                        ElseIf testatex = DialogResult.Cancel Then

                        End If

                    Case "XIPF"
                        XRAY_PF.Close()


                        TORVATRO_TYPE = le_type
                        lo_XIPF = New XIPF
                        lo_XIPF.Read_XIPF(66)
                        lo_EXPF = New EXPF
                        lo_EXPF.List_PF = New List(Of Pole_Figure)

                        ' Each pole figure is tagged with origin, sample and phase, then listed in
                        ' lo_EXPF. Nb_Pole_Fig is kept equal to the list count.
                        For Each lo_PF As Pole_Figure In lo_XIPF.Les_figure_pole
                            lo_PF.Origine_Data = "Pole Figures"
                            lo_PF.Sample = Nom_Fichier
                            lo_PF.la_phase = lo_XIPF.Lo_Sample.la_Phase
                            lo_EXPF.List_PF.Add(lo_PF)

                        Next
                        lo_EXPF.la_phase = lo_XIPF.Lo_Sample.la_Phase
                        lo_EXPF.Nb_Pole_Fig = lo_EXPF.List_PF.Count
                        FileSansExt = FileSansExt.Substring(0, FileSansExt.Length - 5)


                        testatex = New MessageBox("Your old TORVATRO file will be converted to the NEW format H5TORVATRO", False, False, "info").ShowDialog()

                        If testatex = DialogResult.Yes Then  '' il veut sauver en h5


                            'on dois creer un file un pF qui contient les un izmage et un param
                            Save_un_dataset_h5(lo_XIPF, True)

                        ElseIf testatex = DialogResult.No Then
                            XRAY_PF.Show()
                        ElseIf testatex = DialogResult.Cancel Then

                        End If


                    ' This type is not loaded. Exit Sub returns before fin_update, so the file is
                    ' closed here and the panel setup below is skipped.
                    Case "X_2D"
                        Dim testdata As DialogResult = New MessageBox("Please re-import your raw data", False, False, "info").ShowDialog()
                        If testdata = DialogResult.Yes Then
                        ElseIf testdata = DialogResult.No Then
                        End If
                        FileClose(66)
                        Exit Sub

                    Case "X2DX"

                    Case "PROF"
                        Dim testdata As DialogResult = New MessageBox("Please re-import your raw data", False, False, "info").ShowDialog()
                        If testdata = DialogResult.Yes Then
                        ElseIf testdata = DialogResult.No Then
                        End If

                        FileClose(66)
                        Exit Sub

                    Case "PALI"

                    Case "RAMA"
                        TORVATRO_TYPE = le_type
                        lo_RAMA = New RAMA
                        lo_RAMA.Readatex_Raman(66)

                        FileSansExt = FileSansExt.Substring(0, FileSansExt.Length - 5)

                        'convwersion h5
                        testatex = New MessageBox("Your old TORVATRO file will be converted to the NEW format H5TORVATRO", False, False, "info").ShowDialog()

                        If testatex = DialogResult.Yes Then  '' il veut sauver en h5


                            'on dois creer un file un pF qui contient les un izmage et un param
                            Save_un_dataset_h5(lo_RAMA, True)

                        ElseIf testatex = DialogResult.No Then
                            Raman_Form.Show()
                        ElseIf testatex = DialogResult.Cancel Then

                        End If


                    Case "E_3D"
                        read_space_groupe()
                        EBSD3D.Close()
                        lo_E_3D = New E_3D
                        lo_E_3D.read_E_3D(66)
                        TORVATRO_TYPE = le_type
                        FileSansExt = FileSansExt.Substring(0, FileSansExt.Length - 5)

                        testatex = New MessageBox("Your old TORVATRO file will be converted to the NEW format H5TORVATRO", False, False, "info").ShowDialog()

                        If testatex = DialogResult.Yes Then  '' il veut sauver en h5

                            Dim nn As String = System.IO.Path.GetFileName(datafilefull_TORVATRO)
                            lo_EBSD.Project_label = nn
                            If nn.Length > 14 Then
                                lo_EBSD.Project_label = nn.Substring(0, nn.Length - 14)
                            End If


                            'on dois creer un file un pF qui contient les un izmage et un param
                            Save_un_dataset_h5(lo_E_3D, True)

                        ElseIf testatex = DialogResult.No Then
                            EBSD3D.Show()
                        ElseIf testatex = DialogResult.Cancel Then

                        End If



                    Case "EBSD"
                        TORVATRO_TYPE = "EBSD"
                        ebsd_section_read = True
                        N_Step_G = 15
                        I_Step_G = 1
                        debut_PGB("Reading Data", I_Step_G, N_Step_G)

                        If flag_report_batch = False Then
                            EBSD_Interface.Close()
                        End If

                        lo_EBSD = New EBSD 'initialisation de l'objet

                        read_space_groupe() 'lecture de la liste des groupes
                        read_mackenzie() 'lecture de la loi de mackenzie LA DEMANDER uniquement pour Fe et Fe-Si

                        active_PGB(10, 100, I_Step_G, N_Step_G)

                        lo_EBSD.Read_EBSD2(66, True)


                        ' Runs after reading and before the H5 save, so the saved dataset and the
                        ' viewer both get the data as faislemask leaves it.
                        If FULLVERSION = False Then
                            faislemask()
                        End If ' on applique le mask de la version étudiante pour limiter les données chargées pour des questions darhivage

                        check_if_kiku()

                        lo_EBSD.UserName = NomUTILISATEUR & " " & NomUTILISATEUR2
                        FileSansExt = FileSansExt.Substring(0, FileSansExt.Length - 5)

                        testatex = New MessageBox("Your old TORVATRO file will be converted to the NEW format H5TORVATRO", False, False, "info").ShowDialog()

                        If testatex = DialogResult.Yes Then  '' il veut sauver en h5

                            ' The label is the file name without its 14-character suffix, for
                            ' example "s1.ebsd.torvatro" gives "s1". Names of 14 characters or fewer
                            ' are kept whole.
                            Dim nn As String = System.IO.Path.GetFileName(datafilefull_TORVATRO)
                            lo_EBSD.Project_label = nn
                            If nn.Length > 14 Then
                                lo_EBSD.Project_label = nn.Substring(0, nn.Length - 14)
                            End If


                            'on dois creer un file un pF qui contient les un izmage et un param
                            Save_un_dataset_h5(lo_EBSD, True)


                        ElseIf testatex = DialogResult.No Then
                            If flag_report_batch = False Then
                                EBSD_Interface.Show()

                            End If
                            ' The position is set even in batch mode, when the window is not
                            ' shown.
                            EBSD_Interface.Location = New Point(Me.Size.Width + 20, 20)

                        ElseIf testatex = DialogResult.Cancel Then

                        End If


                    ' The data is read with the newer reader, but the type is stored as "EBSD".
                    ' This lets the post-load block and the Catch retry treat it like EBSD.
                    Case "EBS3"
                        TORVATRO_TYPE = "EBSD"
                        ebsd_section_read = True
                        N_Step_G = 15
                        I_Step_G = 1
                        debut_PGB("Reading Data", I_Step_G, N_Step_G)

                        If flag_report_batch = False Then
                            EBSD_Interface.Close()
                        End If
                        lo_EBSD = New EBSD 'initialisation de l'objet

                        read_space_groupe() 'lecture de la liste des groupes
                        read_mackenzie() 'lecture de la loi de mackenzie LA DEMANDER uniquement pour Fe et Fe-Si

                        active_PGB(10, 100, I_Step_G, N_Step_G)

                        lo_EBSD.Read_EBSD3(66, True)

                        If FULLVERSION = False Then
                            faislemask()
                        End If ' on applique le mask de la version étudiante pour limiter les données chargées pour des questions darhivage
                        check_if_kiku()
                        lo_EBSD.UserName = NomUTILISATEUR & " " & NomUTILISATEUR2
                        FileSansExt = FileSansExt.Substring(0, FileSansExt.Length - 5)

                        testatex = New MessageBox("Your old TORVATRO file will be converted to the NEW format H5TORVATRO", False, False, "info").ShowDialog()

                        If testatex = DialogResult.Yes Then  '' il veut sauver en h5

                            Dim nn As String = System.IO.Path.GetFileName(datafilefull_TORVATRO)
                            lo_EBSD.Project_label = nn
                            If nn.Length > 14 Then
                                lo_EBSD.Project_label = nn.Substring(0, nn.Length - 14)
                            End If


                            'on dois creer un file un pF qui contient les un izmage et un param
                            Save_un_dataset_h5(lo_EBSD, True)


                        ElseIf testatex = DialogResult.No Then
                            If flag_report_batch = False Then
                                EBSD_Interface.Show()

                            End If
                            EBSD_Interface.Location = New Point(Me.Size.Width + 20, 20)

                        ElseIf testatex = DialogResult.Cancel Then

                        End If

                    ' Sets TORVATRO_TYPE to "EBSD" so the post-load Select runs the EBSD block. Unlike
                    ' EBSD, the window is closed even in batch mode.
                    Case "EBSD_old"
                        TORVATRO_TYPE = "EBSD"
                        N_Step_G = 15
                        I_Step_G = 1
                        debut_PGB("Reading Data", I_Step_G, N_Step_G)
                        EBSD_Interface.Close()
                        lo_EBSD = New EBSD 'initialisation de l'objet

                        read_space_groupe() 'lecture de la liste des groupes
                        read_mackenzie() 'lecture de la loi de mackenzie LA DEMANDER uniquement pour Fe et Fe-Si

                        active_PGB(10, 100, I_Step_G, N_Step_G)
                        lo_EBSD.Read_EBSD(66)
                        If FULLVERSION = False Then
                            faislemask()
                        End If ' on applique le mask de la version étudiante pour limiter les données chargées pour des questions darhivage

                        check_if_kiku()
                        lo_EBSD.UserName = NomUTILISATEUR & " " & NomUTILISATEUR2
                        FileSansExt = FileSansExt.Substring(0, FileSansExt.Length - 5)

                        testatex = New MessageBox("Your old TORVATRO file will be converted to the NEW format H5TORVATRO", False, False, "info").ShowDialog()

                        If testatex = DialogResult.Yes Then  '' il veut sauver en h5

                            Dim nn As String = System.IO.Path.GetFileName(datafilefull_TORVATRO)
                            lo_EBSD.Project_label = nn
                            If nn.Length > 14 Then
                                lo_EBSD.Project_label = nn.Substring(0, nn.Length - 14)
                            End If


                            'on dois creer un file un pF qui contient les un image et un param
                            Save_un_dataset_h5(lo_EBSD, True)

                        ElseIf testatex = DialogResult.No Then
                            EBSD_Interface.Show()
                            EBSD_Interface.Location = New Point(Me.Size.Width + 20, 20)

                        ElseIf testatex = DialogResult.Cancel Then

                        End If

                    Case "GRLI"

                    Case "ORLI"
                        ORIENTATION_LIST.Close()
                        lo_ORLI = New ORLI
                        lo_ORLI.read_orli(66)
                        TORVATRO_TYPE = le_type

                        FileSansExt = FileSansExt.Substring(0, FileSansExt.Length - 5)

                        testatex = New MessageBox("Your old TORVATRO file will be converted to the NEW format H5TORVATRO", False, False, "info").ShowDialog()

                        If testatex = DialogResult.Yes Then  '' il veut sauver en h5


                            'on dois creer un file un pF qui contient les un izmage et un param
                            Save_un_dataset_h5(lo_ORLI, True)

                        ElseIf testatex = DialogResult.No Then
                            ORIENTATION_LIST.Show()
                        ElseIf testatex = DialogResult.Cancel Then

                        End If


                    Case "VPSC"
                        ORIENTATION_LIST.Close()
                        lo_VPSC = New VPSC
                        lo_VPSC.Read_MORL(66)
                        TORVATRO_TYPE = le_type
                        FileSansExt = FileSansExt.Substring(0, FileSansExt.Length - 5)

                        testatex = New MessageBox("Your old TORVATRO file will be converted to the NEW format H5TORVATRO", False, False, "info").ShowDialog()

                        If testatex = DialogResult.Yes Then  '' il veut sauver en h5


                            'on dois creer un file un pF qui contient les un izmage et un param
                            Save_un_dataset_h5(lo_VPSC, True)

                        ElseIf testatex = DialogResult.No Then
                            ORIENTATION_LIST.Show()
                        ElseIf testatex = DialogResult.Cancel Then

                        End If

                    Case "CLMN"
                        ODF_CLMN.Close()
                        lo_CLMN = New CLMN
                        lo_CLMN.read_bin(66)
                        TORVATRO_TYPE = le_type
                        FileSansExt = FileSansExt.Substring(0, FileSansExt.Length - 5)

                        testatex = New MessageBox("Your old TORVATRO file will be converted to the NEW format H5TORVATRO", False, False, "info").ShowDialog()

                        If testatex = DialogResult.Yes Then  '' il veut sauver en h5


                            'on dois creer un file un pF qui contient les un izmage et un param
                            Save_un_dataset_h5(lo_CLMN, True)

                        ElseIf testatex = DialogResult.No Then
                            ODF_CLMN.Show()
                        ElseIf testatex = DialogResult.Cancel Then

                        End If

                    Case "FILE"
                        ' A "FILE" tag or an unknown tag ends parsing and goes straight to
                        ' cleanup.
                        GoTo fin_update

                    Case Else
                        GoTo fin_update
                End Select

123:            le_type = ""
                ' Trailer: characters 0 to 21 are skipped and the last 9 (22 to 30) are kept.
                ' "ENDOFFILE" is exactly 9 characters long.
                For icar As Integer = 0 To 30
                    FileGet(66, typechar)
                    If icar > 21 Then le_type = le_type & typechar
                Next icar

            Loop

' Reached on normal end, on a bad header, or on a stop tag. TORVATRO_TYPE is not reset here, so after
' a bad header the block below runs for the previously loaded type.
fin_update:
            FileClose(66)
            'Ajout pour gerer l'affichage des paramètres en fonction du type d'torvatro
            If saveparam = True Then Panel_save_param.Visible = True
            ' Relies on the implicit conversion of 1 to True.
            Panel_Nospatial.Visible = 1

            Select Case TORVATRO_TYPE
                Case "XIPF"

                Case "X_2D"

                Case "X2DX"

                Case "PROF"

                Case "PALI"

                Case "RAMA"
                    Raman_Form.resize_la_map()

                Case "E_3D"

                Case "EBSD"
                    ' A failure while drawing the legend is ignored so that the array setup below
                    ' still runs.
                    Try
                        EBSD_Interface.Legende(map_BC, 1, New Bitmap(10, 10, System.Drawing.Imaging.PixelFormat.Format32bppArgb))
                    Catch ex As Exception
                    End Try
                    If EVP_FFT.IsHandleCreated Then
                        EVP_FFT.BringToFront()
                    End If
                    EBSD_Interface.resize_lap_map()

                    ' Any per-pixel array the reader left unset is allocated at map size with
                    ' default values, so later code can index every pixel. For example, NbpixX =
                    ' 200 and NbpixY = 150 give indices 0 to 199 by 0 to 149. Arrays that are
                    ' already filled are left untouched.
                    If lo_EBSD.X Is Nothing Then ReDim lo_EBSD.X(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
                    If lo_EBSD.Y Is Nothing Then ReDim lo_EBSD.Y(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
                    If lo_EBSD.BAND Is Nothing Then ReDim lo_EBSD.BAND(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
                    If lo_EBSD.PCX Is Nothing Then ReDim lo_EBSD.PCX(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
                    If lo_EBSD.PCY Is Nothing Then ReDim lo_EBSD.PCY(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
                    If lo_EBSD.BEAMX Is Nothing Then ReDim lo_EBSD.BEAMX(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
                    If lo_EBSD.BEAMY Is Nothing Then ReDim lo_EBSD.BEAMY(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
                    If lo_EBSD.DD Is Nothing Then ReDim lo_EBSD.DD(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
                    If lo_EBSD.MAD Is Nothing Then ReDim lo_EBSD.MAD(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
                    If lo_EBSD.BC Is Nothing Then ReDim lo_EBSD.BC(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
                    If lo_EBSD.BS Is Nothing Then ReDim lo_EBSD.BS(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
                    If lo_EBSD.FSDTopo Is Nothing Then ReDim lo_EBSD.FSDTopo(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
                    If lo_EBSD.FSDcolorR Is Nothing Then ReDim lo_EBSD.FSDcolorR(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
                    If lo_EBSD.FSDcolorG Is Nothing Then ReDim lo_EBSD.FSDcolorG(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
                    If lo_EBSD.FSDcolorB Is Nothing Then ReDim lo_EBSD.FSDcolorB(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
                    If lo_EBSD.FSD Is Nothing Then ReDim lo_EBSD.FSD(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
                    If lo_EBSD.SQ Is Nothing Then ReDim lo_EBSD.SQ(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
                    If lo_EBSD.PQ Is Nothing Then ReDim lo_EBSD.PQ(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
                    If lo_EBSD.IQPQ Is Nothing Then ReDim lo_EBSD.IQPQ(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
                    If lo_EBSD.MEC Is Nothing Then ReDim lo_EBSD.MEC(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
                    If lo_EBSD.IndFit Is Nothing Then ReDim lo_EBSD.IndFit(lo_EBSD.NbpixX - 1, lo_EBSD.NbpixY - 1)
                    ' These four get 1-element placeholders, not map-sized arrays.
                    If lo_EBSD.coefs Is Nothing Then ReDim lo_EBSD.coefs(0)
                    If lo_EBSD.SemImage Is Nothing Then ReDim lo_EBSD.SemImage(0, 0)
                    If lo_EBSD.StaticBackground_PROC Is Nothing Then ReDim lo_EBSD.StaticBackground_PROC(0, 0)
                    If lo_EBSD.StaticBackground_UPROC Is Nothing Then ReDim lo_EBSD.StaticBackground_UPROC(0, 0)

                Case "GRLI"

                Case "ORLI"

                Case "CLMN"

            End Select

        Catch ex As Exception
            ' Reached when any read throws. An EBSD or EBS3 failure is retried once through the
            ' old EBSD reader. The nested call reads no EBSD or EBS3 section, so a second failure
            ' falls through to the message and does not recurse again. TORVATRO_TYPE goes back to
            ' "EBSD" after the retry.
            Dim bb As Boolean = True
            If TORVATRO_TYPE = "EBSD" And ebsd_section_read Then
                FileClose(66)
                TORVATRO_TYPE = "EBSD_old"
                OPEN_TORVATRO_FILE(lefile, TORVATRO_TYPE)
                TORVATRO_TYPE = "EBSD"
                bb = False
            End If
            ' TORVATRO_TYPE holds whatever was assigned before the throw. XIPF assigns it before
            ' reading, but CLMN assigns it only after read_bin. These types close the file and
            ' show no message.
            If TORVATRO_TYPE = "CLMN" Or TORVATRO_TYPE = "XIPF" Then
                FileClose(66)
                bb = False
            End If
            ' Only failures not handled above show the incompatibility message.
            If bb Then
                FileClose(66)
                Dim testdata As DialogResult = New MessageBox("The TORVATRO file is not compatible with the current version of TORVATRO" & vbCrLf & "You need to re-import your data with this version", False, False, "info").ShowDialog()
                If testdata = DialogResult.Yes Then
                ElseIf testdata = DialogResult.No Then
                End If
                fin_PGB()
            End If
            fin_PGB()
        End Try
    End Sub

End Class
