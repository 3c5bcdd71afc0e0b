' Finds and loads KIKU data files that sit next to an opened file, and runs the side menu: opening
' data files, folding and unfolding menu panels, and tinting menu controls along a colour bar. It
' also offers a download-and-reinstall update path. The two KIKU checks scan DirName_TORVATRO,
' which the open handler sets. They pass a matching file to lo_EBSD.Read_kiku2 on file number 66,
' with the read position just after the "KIKU" tag. The menu click handlers share one layout rule:
' the chosen panel toggles between Panel_main_size.Height and a fixed expanded height, the other
' panels are collapsed (Panel_save_param to zero), and FlowLayoutPanel1 is resized to the sum of
' all parts. Small helpers read hardware identifiers through WMI and fetch web pages over HTTP.
Imports PureHDF.VOL
Imports System.IO
Imports System.Management
Imports System.Net
Imports System.Text
Imports System.Runtime.InteropServices
Partial Class MAIN
    Inherits System.Windows.Forms.Form

    '###############################################################################################################################################################
    '============================================== LOAD ALL ACQUIRED DATA IF KIKU ============================================================================
    '###############################################################################################################################################################
    Public Sub check_if_kiku()
        ' The KIKU state is cleared first, so if no file in the folder passes both header checks
        ' the flags stay False and datafilefull_KIKU stays empty. Every file in the folder is
        ' tried, and unlike check_if_kiku_H5 the loop does not stop after a match.
        lo_EBSD.KIKU_flag = False
        flagkiku = False
        datafilefull_KIKU = ""
        Dim uneinfoexfoistipe() As String = Directory.GetFiles(DirName_TORVATRO)
        Dim i As Integer
        For i = 0 To UBound(uneinfoexfoistipe)
            Dim filename As String = uneinfoexfoistipe(i)
            ' Compares the last 14 characters in lower case, so "Scan.KIKU.TORVATRO" matches as well
            ' as "scan.kiku.torvatro".
            If StrConv(filename.Substring(filename.Length - 14, 14), VbStrConv.Lowercase) = ".kiku.torvatro" Then
                ' Closes any earlier use of file number 66 before reopening it. The file is opened
                ' read-only and shared, so other readers of it are not locked out.
                FileClose(66)
                FileOpen(66, filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
                Dim tampon(15) As Char
                Dim ligne As String = ""
                Dim rien As Char
                ' The first eight characters must spell the signature "ATEXFILE"; any other file
                ' is skipped without reading further.
                For j = 0 To 7
                    FileGet(66, rien)
                    ligne = ligne + CStr(rien)
                Next
                If ligne = "ATEXFILE" Then

                    ligne = ""
                    ' Reads 22 more characters but keeps only the last four (j = 18 to 21), which
                    ' must spell "KIKU". Read_kiku2 then gets number 66 with the read position
                    ' just after that tag.
                    For j = 0 To 21
                        FileGet(66, rien)
                        If j > 17 Then ligne = ligne + CStr(rien)
                    Next
                    If ligne = "KIKU" Then
                        lo_EBSD.Read_kiku2(66, filename)
                    End If
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Uses the same two header tests as check_if_kiku, but reads only the KIKU file that shares
    ''' the base name held in H5TORVATRO_File_Info. For example, if filename_sans_ext is "scan",
    ''' only a file named "scan.kiku.torvatro" in the folder is considered. The scan ends once
    ''' flagkiku is True after a read.
    ''' </summary>
    Public Sub check_if_kiku_H5()
        lo_EBSD.KIKU_flag = False
        flagkiku = False
        datafilefull_KIKU = ""
        Dim uneinfoexfoistipe() As String = Directory.GetFiles(DirName_TORVATRO)
        Dim i As Integer
        For i = 0 To UBound(uneinfoexfoistipe)
            Dim filename As String = uneinfoexfoistipe(i)
            ' Only the file named as the opened file's base name plus ".kiku.torvatro" is considered
            ' (the folder listed is the opened file's; its "\" separator is not Mono's).
            If Path.GetFileName(filename) = H5TORVATRO_File_Info.filename_sans_ext & ".kiku.torvatro" Then
                If StrConv(filename.Substring(filename.Length - 14, 14), VbStrConv.Lowercase) = ".kiku.torvatro" Then

                    FileClose(66)
                    FileOpen(66, filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
                    Dim tampon(15) As Char
                    Dim ligne As String = ""
                    Dim rien As Char
                    For j = 0 To 7
                        FileGet(66, rien)
                        ligne = ligne + CStr(rien)
                    Next
                    If ligne = "ATEXFILE" Then

                        ligne = ""
                        For j = 0 To 21
                            FileGet(66, rien)
                            If j > 17 Then ligne = ligne + CStr(rien)
                        Next
                        If ligne = "KIKU" Then
                            lo_EBSD.Read_kiku2(66, filename)
                        End If
                        ' flagkiku is tested after Read_kiku2 returns, so a read that leaves it
                        ' True ends the folder scan at once.
                        If flagkiku Then Exit For
                    End If
                End If
            End If
        Next
    End Sub

    Private Sub actualise_panel_info()
    End Sub
    '##############################################################################################################
    '########################## Change Screen Size ################################################
    '##############################################################################################################
    Public Sub changescreen(ByVal hauteur As Integer, ByVal largeur As Integer)
        ' A Manual start position lets the Location set next take effect instead of the default
        ' placement. The form moves to the top-left corner of lescreen and takes its height from
        ' hauteur and its width from screenWidth.
        StartPosition = FormStartPosition.Manual
        Location = lescreen.Bounds.Location
        Me.Height = hauteur
        Me.Width = screenWidth
    End Sub

    ''' <summary>
    ''' Bound to the ANSI entry point of msi.dll; a related product code is written into the
    ''' StringBuilder buffer passed as lpProductBuf.
    ''' </summary>
    Private Declare Function MsiEnumRelatedProducts Lib "msi" Alias "MsiEnumRelatedProductsA" _
    (ByVal lpUpgradeCode As String, ByVal dwReserved As Integer, ByVal iProductIndex As Integer, ByVal lpProductBuf As StringBuilder) As Integer
    ''' <summary>
    ''' Runs the update in three steps: find the Downloads folder, ask the user to confirm, then
    ''' download the installer there and open Programs and Features. The form is disposed and closed
    ''' at the end unless the user declines or the control panel cannot be started.
    ''' </summary>
    Private Sub callupdate()

        Dim chemin As String = ""

        ' Récupérer chemin du dossier téléchargement
        Try
            ' The Downloads folder is taken as a sub-folder of the user profile. If building that
            ' path throws, the user picks a folder instead, and cancelling that dialog leaves
            ' chemin empty.
            chemin = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Downloads")
        Catch ex As Exception
            FolderBrowserDialog1.ShowDialog()
            If FolderBrowserDialog1.SelectedPath <> String.Empty Then chemin = FolderBrowserDialog1.SelectedPath
        End Try

        ' With no folder there is nowhere to download to, so control jumps straight to sortie and
        ' the form is closed.
        If chemin = "" Then GoTo sortie

        ' The folder and file name are joined with "\", the Windows separator.
        Dim MSI_file As String = chemin & "\" & "TORVATRO_Setup.msi"
        Dim uep As DialogResult
        ' An installer of the same name from an earlier run is deleted first; a failure to delete
        ' is ignored, and the download below is told to overwrite in any case.
        Try
            If System.IO.File.Exists(MSI_file) = True Then
                System.IO.File.Delete(MSI_file)
            End If
        Catch ex As Exception

        End Try

        Dim msg_box As New MessageBox("1 - TORVATRO's latest version will be downloaded in your download directory." & vbCrLf &
                              "2 - The Programs and Features window will open, uninstall TORVATRO." & vbCrLf &
                              "3 - Run the TORVATRO_setup.msi file located in your Downlaods folder." & vbCrLf & vbCrLf &
                              "    Do you want to continue ?", False, True, "info")
        uep = msg_box.ShowDialog
        If uep = DialogResult.Yes Then

            ' The arguments after the destination are an empty user name and password, showUI True
            ' (a progress dialog), a connection timeout of &H186A0 = 100000 ms (100 s), and
            ' overwrite True.
            My.Computer.Network.DownloadFile(
            "https://downloads.example/ref/TORVATRO_Setup.msi",
            MSI_file, "", "", True, &H186A0, True)

            Try
                ' appwiz.cpl opens Programs and Features. If it cannot be started, the method
                ' returns and the form stays open.
                Process.Start("appwiz.cpl")
            Catch ex As Exception
                Exit Sub
            End Try

        ElseIf uep = DialogResult.No OrElse uep = DialogResult.Cancel Then
            ' Declining keeps the form open. Any result other than Yes, No or Cancel falls through
            ' to sortie like a completed update.
            Exit Sub
        End If

' Reached after a download and control-panel launch, or when no download folder was found. The
' form is disposed before Close is called.
sortie:
        Me.Dispose()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Toggles each panel on its own. A height above 51 counts as open and drops to 50, and 51 or
    ''' less opens the panel to its fixed height. For example, Panel_Sim goes 151, then 50, then 151
    ''' on successive calls.
    ''' </summary>
    Private Sub replipanel()
        If Panel_Nospatial.Height > 51 Then Panel_Nospatial.Height = 50 Else Panel_Nospatial.Height = 257
        If Panel_Sim.Height > 51 Then Panel_Sim.Height = 50 Else Panel_Sim.Height = 151
        If Panel_tools.Height > 51 Then Panel_tools.Height = 50 Else Panel_tools.Height = 151
        If Panel_save_param.Height > 51 Then Panel_save_param.Height = 50 Else Panel_save_param.Height = 153
        If Panel_control.Height > 51 Then Panel_control.Height = 50 Else Panel_control.Height = 257
        If Panel_help.Height > 51 Then Panel_help.Height = 50 Else Panel_help.Height = 151
    End Sub
    '#############################################################################################################################################
    '############################################ COLOR BUTTON ###########################################################################
    '#############################################################################################################################################
    Public Sub color_bouton_menu(ByVal lepanel As Panel, ByVal btn_titre As Button)

        ' Tints the buttons of lepanel from top to bottom along a colour bar, skipping btn_titre,
        ' unnamed buttons and hidden buttons. Any exception ends the tinting silently, and buttons
        ' already coloured keep their new colours.
        Try
            Dim buttons As New List(Of Button)
            ' The palette is built from "TORVATRO_COLORS_3" with the current reverse flag and custom
            ' colours from the Colorbars form, then queried again for its colours and interval
            ' bounds.
            colorbar_bouton = Get_Colorbars_Structure(300, 100, "TORVATRO_COLORS_3", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
            Dim couleurs() As Color = Get_Colorbars_Structure(300, 100, colorbar_bouton.name, colorbar_bouton.Reverse, colorbar_bouton.custom_color1, colorbar_bouton.custom_color2, colorbar_bouton.mono_color, colorbar_bouton.progression_type).couleurs
            Dim intervals() As Single = Get_Colorbars_Structure(300, 100, colorbar_bouton.name, colorbar_bouton.Reverse, colorbar_bouton.custom_color1, colorbar_bouton.custom_color2, colorbar_bouton.mono_color, colorbar_bouton.progression_type).intervals
            Dim k As Integer = 0

            ' Controls are handled late-bound as Object, so Name and Visible are looked up at run
            ' time. And evaluates all four tests even for controls that are not buttons, which
            ' every control can answer because each has Name and Visible.
            For Each ctl As Object In lepanel.Controls
                If TypeOf ctl Is Button And ctl.name <> btn_titre.Name And ctl.name <> "" And ctl.visible = True Then
                    buttons.Add(ctl)
                End If
            Next
            k = k - 1

            ' Sorting by Y makes the colour follow the vertical order on screen rather than the
            ' order of the Controls collection.
            buttons = buttons.OrderBy(Function(x) x.Location.Y).ToList()
            For i = 0 To buttons.Count - 1
                ' Index i is placed on a scale running from -0.5 to Count-1. With three buttons
                ' the scale is -0.5 to 2 and the buttons sit at 0, 1 and 2, so the top one is half
                ' a step above the low end.
                Dim couleur As Color = Map_colorbar(-0.5, buttons.Count - 1, i, couleurs, intervals, colorbar_bouton.progression_type)
                ' Each FromArgb(alpha, colour) keeps the RGB and replaces only alpha. The
                ' background is faint (24 of 255), the border stronger (64) and the hover colour
                ' opaque, all in the same hue.
                couleur = Color.FromArgb(24, couleur)
                buttons(i).BackColor = couleur
                buttons(i).ForeColor = Color.GhostWhite
                couleur = Color.FromArgb(64, couleur)
                buttons(i).FlatAppearance.BorderColor = couleur
                couleur = Color.FromArgb(255, couleur)
                buttons(i).FlatAppearance.MouseOverBackColor = couleur
            Next
        Catch ex As Exception
        End Try
    End Sub
    '#############################################################################################################################################
    '############################################ COLOR PICTURE BOX ##############################################################################
    '#############################################################################################################################################
    Public Sub color_picturebox_menu(ByVal lepanel As Panel)

        ' Works like color_bouton_menu but for picture boxes: no control is excluded by name apart
        ' from unnamed ones, only the background is set, and it uses an even fainter alpha of 12.
        Try
            Dim PictureBoxes As New List(Of PictureBox)
            colorbar_bouton = Get_Colorbars_Structure(300, 100, "TORVATRO_COLORS_3", Colorbars.CB_colorbar_reverse.Checked, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
            Dim couleurs() As Color = Get_Colorbars_Structure(300, 100, colorbar_bouton.name, colorbar_bouton.Reverse, colorbar_bouton.custom_color1, colorbar_bouton.custom_color2, colorbar_bouton.mono_color, colorbar_bouton.progression_type).couleurs
            Dim intervals() As Single = Get_Colorbars_Structure(300, 100, colorbar_bouton.name, colorbar_bouton.Reverse, colorbar_bouton.custom_color1, colorbar_bouton.custom_color2, colorbar_bouton.mono_color, colorbar_bouton.progression_type).intervals
            Dim k As Integer = 0

            For Each ctl As Object In lepanel.Controls
                If TypeOf ctl Is PictureBox And ctl.name <> "" And ctl.visible = True Then
                    PictureBoxes.Add(ctl)
                End If
            Next
            k = k - 1

            PictureBoxes = PictureBoxes.OrderBy(Function(x) x.Location.Y).ToList()
            For i = 0 To PictureBoxes.Count - 1
                Dim couleur As Color = Map_colorbar(-0.5, PictureBoxes.Count - 1, i, couleurs, intervals, colorbar_bouton.progression_type)
                couleur = Color.FromArgb(12, couleur)
                PictureBoxes(i).BackColor = couleur
            Next
        Catch ex As Exception
        End Try
    End Sub
    '##############################################################################################################
    '########################## Detect Serial Number of Computer   ################################################
    '##############################################################################################################
    Private Function SystemSerialNumber() As String

        ' Returns the serial numbers of every Win32_BaseBoard instance joined by ", ". It returns
        ' an empty string when the WMI moniker cannot be bound (WMI is reached through COM) or
        ' when no board is reported.
        Dim wmi As Object
        Dim MotherBoardSet As Object
        Dim Temp As String = vbNullString
        Dim SN As String = ""
        ' WMI is reached through COM, which exists on Windows only; elsewhere there is no serial.
        Try
            wmi = GetObject("WinMgmts:")
        Catch ex As Exception
            Return ""
        End Try
        MotherBoardSet = wmi.InstancesOf("Win32_BaseBoard")

        For Each WmiMotherBoard In MotherBoardSet
            SN &= ", " & WmiMotherBoard.SerialNumber
        Next
        ' Drops the leading ", " that the loop leaves: boards "A" and "B" give ", A, B", which
        ' becomes "A, B".
        If SN.Length > 0 Then SN = SN.Substring(2)

        Return SN

    End Function
    ''' <summary>
    ''' Returns the ProcessorId of every Win32_Processor, joined by ", " and trimmed the same way as
    ''' SystemSerialNumber. It returns an empty string if the WMI moniker cannot be bound.
    ''' </summary>
    Private Function CpuId() As String

        ' returnValue is only the host part of the moniker. "." names the local machine, giving
        ' winmgmts:{impersonationLevel=impersonate}!\\.\root\cimv2.
        Dim returnValue As String = "."
        Dim managClass As Object
        ' As for SystemSerialNumber: no WMI without COM, so no processor id.
        Try
            managClass = GetObject(("winmgmts:" _
                    + ("{impersonationLevel=impersonate}!\\" _
                    + (returnValue + "\root\cimv2"))))
        Catch ex As Exception
            Return ""
        End Try
        Dim colProcessorIDs As Object = managClass.ExecQuery("Select * from Win32_Processor")
        Dim ProcessorIDs As String = ""
        For Each objClass In colProcessorIDs
            ProcessorIDs = ProcessorIDs & ", " & objClass.ProcessorId
        Next
        If ProcessorIDs.Length > 0 Then ProcessorIDs = ProcessorIDs.Substring(2)
        Return ProcessorIDs
    End Function
    ''' <summary>
    ''' Sends a GET and reads the whole response body into one string with StreamReader's default
    ''' encoding detection. Network errors and error status codes come out of GetResponse as
    ''' exceptions.
    ''' </summary>
    Function Readhtml(ByVal url As String) As String
        Dim res As HttpWebResponse = CType(CType(WebRequest.Create(url), HttpWebRequest).GetResponse(), HttpWebResponse)
        Return New StreamReader(res.GetResponseStream()).ReadToEnd()
    End Function
    ''' <summary>
    ''' Works like Readhtml but returns the reader unread, so the caller reads the body at its own
    ''' pace and owns the reader and the response stream under it.
    ''' </summary>
    Function Streamhtml(ByVal url As String) As StreamReader
        Dim res As HttpWebResponse = CType(CType(WebRequest.Create(url), HttpWebRequest).GetResponse(), HttpWebResponse)
        Return New StreamReader(res.GetResponseStream())
    End Function
    Private Sub Navigate(ByVal address As String)
        If String.IsNullOrEmpty(address) Then Return
        If address.Equals("about:blank") Then Return
        If Not address.StartsWith("http://") And Not address.StartsWith("https://") Then
            address = "http://" & address
        End If
    End Sub
    Private Sub webBrowser1_Navigated(ByVal sender As Object, ByVal e As WebBrowserNavigatedEventArgs)
    End Sub
    Private Function getdpi() As Size
        Dim x As Graphics = Me.CreateGraphics()
        Dim vFactor As Integer = Int(x.DpiX)
        Dim hFactor As Integer = Int(x.DpiY)
        Return New Size(0, 0)
    End Function
    ''' <summary>
    ''' Opens one TORVATRO data file. It collapses the menu panels, lets the user pick a single
    ''' file, and stores the file's folder, full path and padded base name in shared fields. It then
    ''' hands the file to the H5 reader or to the classic reader.
    ''' </summary>
    Private Sub Btn_Open_TORVATRO_Click(sender As Object, e As EventArgs) Handles Btn_Open_TORVATRO2.Click

        Panel_Nospatial.Height = Panel_main_size.Height
        Panel_Sim.Height = Panel_main_size.Height
        Panel_tools.Height = Panel_main_size.Height
        Panel_save_param.Height = 0
        Panel_control.Height = Panel_main_size.Height
        Panel_help.Height = Panel_main_size.Height
        Panel_Learning.Height = Panel_main_size.Height

        Dim nom_util As String = StrConv(NomUTILISATEUR + NomUTILISATEUR2, VbStrConv.Lowercase)

        ' The flow panel is as tall as the open button, every panel and the custom button added
        ' together, plus 6 pixels for each of the nb_boutons_main main buttons.
        FlowLayoutPanel1.Height = Btn_Open_TORVATRO2.Height + Panel_Learning.Height + Panel_Nospatial.Height + Panel_Sim.Height + Panel_tools.Height + Panel_help.Height + Panel_save_param.Height + Panel_control.Height _
                                  + btn_Custom_USER.Height + nb_boutons_main * 6


        Dim chemin_Download As String = ""
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.Filter = "TORVATRO file format|*.ebsd.torvatro;*.kiku.torvatro;*.eb3d.torvatro;*orli.torvatro;*.xipf.torvatro;*.prof.torvatro;*.prof_fit.torvatro;*.x_2d.torvatro;*.codf.torvatro;*.pali.torvatro;*.patx.torvatro;*.rama.torvatro;*.opti.torvatro;*.h5atex;"
        Panel_Nospatial.Visible = True
        ' With DereferenceLinks False, choosing a shortcut returns the .lnk path itself rather
        ' than its target.
        OpenFileDialog1.DereferenceLinks = False
        OpenFileDialog1.AutoUpgradeEnabled = False

        Dim op As New DialogResult


        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then

            debut_PGB("Reading Data", 0, 0)

            ' When report_EBSD has no window handle, every other open form is closed before the
            ' new file is read. The list is copied with ToList first because closing a form
            ' changes OpenForms while it is being enumerated.
            If report_EBSD.IsHandleCreated = False Then
                Dim forms_a_fermer = (From form As Form In My.Application.OpenForms.Cast(Of Form)() Where form IsNot Me).ToList()
                forms_a_fermer.ForEach(Sub(form) form.Close())
            End If

            ' DirName_TORVATRO is the folder that check_if_kiku later scans, and
            ' datafilefull_TORVATRO is the path passed to the readers.
            DirName_TORVATRO = IO.Path.GetDirectoryName((OpenFileDialog1.FileNames(0)))
            datafilefull_TORVATRO = System.IO.Path.GetFullPath((OpenFileDialog1.FileNames(0)))
            ' Mid keeps the last 4 characters ("torvatro") for FileExtension_TORVATRO and the last 6 for
            ' fileext. For "a.ebsd.torvatro" fileext is "d.torvatro"; only ".h5atex" gives "h5atex".
            FileExtension_TORVATRO = Mid(datafilefull_TORVATRO, Len(datafilefull_TORVATRO) - 3, 4)
            Dim fileext As String = Mid(datafilefull_TORVATRO, Len(datafilefull_TORVATRO) - 5, 6)

            FileSansExt = System.IO.Path.GetFileNameWithoutExtension(OpenFileDialog1.FileNames(0))
            ' Pads the base name with underscores to at least eight characters: "ab" becomes
            ' "ab______", and a name of eight or more characters is kept as it is.
            Do Until FileSansExt.Length >= 8
                FileSansExt = FileSansExt + "_"
            Loop

            ' Only paths ending in "h5atex" go to the H5 reader. For every other file the form is
            ' narrowed to 324 pixels and the H5 unfold button is hidden before the classic reader
            ' runs.
            If fileext.ToLower = "h5atex" Then
                OPEN_H5TORVATRO_FILE(datafilefull_TORVATRO, Nothing)
            Else

                Me.Width = 324
                Btn_Open_TORVATRO2.Width = 300
                btn_unfold_h5.Visible = False
                OPEN_TORVATRO_FILE(datafilefull_TORVATRO, Nothing)
            End If
            ' Closes the progress display that debut_PGB opened before reading.
            fin_PGB()

        End If


    End Sub


    ''' <summary>
    ''' Toggles Panel_Nospatial: if it is taller than Panel_main_size.Height by more than one pixel
    ''' it collapses, otherwise it opens to 360. The other panels are collapsed and the flow panel
    ''' is resized with the same sum as in the open handler.
    ''' </summary>
    Private Sub btn_Importdata_Click(sender As Object, e As EventArgs) Handles btn_Importdata.Click
        If Panel_Nospatial.Height > Panel_main_size.Height + 1 Then
            Panel_Nospatial.Height = Panel_main_size.Height
        Else
            Panel_Nospatial.Height = 360
        End If
        Panel_Sim.Height = Panel_main_size.Height
        Panel_tools.Height = Panel_main_size.Height
        Panel_save_param.Height = 0
        Panel_control.Height = Panel_main_size.Height
        Panel_help.Height = Panel_main_size.Height
        Panel_Learning.Height = Panel_main_size.Height

        Dim nom_util As String = StrConv(NomUTILISATEUR + NomUTILISATEUR2, VbStrConv.Lowercase)

        FlowLayoutPanel1.Height = Btn_Open_TORVATRO2.Height + Panel_Learning.Height + Panel_Nospatial.Height + Panel_Sim.Height + Panel_tools.Height + Panel_help.Height + Panel_save_param.Height + Panel_control.Height _
                                  + btn_Custom_USER.Height + nb_boutons_main * 6
    End Sub

    ''' <summary>
    ''' Applies the same toggle to Panel_Sim, which opens to 220 while every other panel collapses.
    ''' </summary>
    Private Sub btn_simulations_Click(sender As Object, e As EventArgs) Handles btn_simulations.Click

        If Panel_Sim.Height > Panel_main_size.Height + 1 Then
            Panel_Sim.Height = Panel_main_size.Height
        Else
            Panel_Sim.Height = 220
        End If
        Panel_Nospatial.Height = Panel_main_size.Height
        Panel_tools.Height = Panel_main_size.Height
        Panel_save_param.Height = 0
        Panel_control.Height = Panel_main_size.Height
        Panel_help.Height = Panel_main_size.Height
        Panel_Learning.Height = Panel_main_size.Height

        Dim nom_util As String = StrConv(NomUTILISATEUR + NomUTILISATEUR2, VbStrConv.Lowercase)

        FlowLayoutPanel1.Height = Btn_Open_TORVATRO2.Height + Panel_Learning.Height + Panel_Nospatial.Height + Panel_Sim.Height + Panel_tools.Height + Panel_help.Height + Panel_save_param.Height + Panel_control.Height _
                                  + btn_Custom_USER.Height + nb_boutons_main * 6

    End Sub

    ''' <summary>
    ''' Applies the same toggle to Panel_tools, which opens to 475, its largest expanded height in
    ''' this menu.
    ''' </summary>
    Private Sub btn_tools_Click(sender As Object, e As EventArgs) Handles btn_tools.Click

        If Panel_tools.Height > Panel_main_size.Height + 1 Then
            Panel_tools.Height = Panel_main_size.Height
        Else
            Panel_tools.Height = 475
        End If
        Panel_Nospatial.Height = Panel_main_size.Height
        Panel_Sim.Height = Panel_main_size.Height
        Panel_save_param.Height = 0
        Panel_control.Height = Panel_main_size.Height
        Panel_help.Height = Panel_main_size.Height
        Panel_Learning.Height = Panel_main_size.Height

        Dim nom_util As String = StrConv(NomUTILISATEUR + NomUTILISATEUR2, VbStrConv.Lowercase)

        FlowLayoutPanel1.Height = Btn_Open_TORVATRO2.Height + Panel_Learning.Height + Panel_Nospatial.Height + Panel_Sim.Height + Panel_tools.Height + Panel_help.Height + Panel_save_param.Height + Panel_control.Height _
                                  + btn_Custom_USER.Height + nb_boutons_main * 6

    End Sub
    ''' <summary>
    ''' flagXRAYimport is set to "XR2D" before XRAY_Imports is shown, so the value is already in
    ''' place when that form opens.
    ''' </summary>
    Private Sub Btn_Open_XRD2D_Click(sender As Object, e As EventArgs)
        flagXRAYimport = "XR2D"
        XRAY_Imports.Show()
    End Sub
End Class
