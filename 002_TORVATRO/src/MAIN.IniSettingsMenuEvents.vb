' Handles the events of the main launcher window: dragging the borderless form by its title-area
' controls, minimizing, closing, moving it to another monitor, and docking it as a 324-pixel-wide
' column on the current monitor. Section buttons grow one panel of FlowLayoutPanel1 and shrink the
' others, other buttons open module forms, and picture boxes and link labels pass web or mail
' addresses to Process.Start. EBSD, X-ray and CLMN settings are read from the current project file
' when it exists, or else from a general file for that type under mypath, and each section's
' default routine runs if reading throws. The handlers share state through form fields: leX and
' leY hold the drag offset, newpoint holds the computed position, screenbool is the monitor index,
' flaghover tracks hovering, and leresize marks the docked state, which turns dragging off until
' the dock button is pressed again.
Imports Flee.PublicTypes
Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Runtime.InteropServices

Partial Public Class MAIN
    Inherits System.Windows.Forms.Form


    Private Sub btn_help_support_MouseLeave(sender As Object, e As EventArgs) Handles btn_help_support.MouseLeave
        flaghover = False
    End Sub


    Private Sub Btn_Open_TORVATRO2_MouseHover(sender As Object, e As EventArgs) Handles Btn_Open_TORVATRO2.MouseHover
        flaghover = True
    End Sub


    ''' <summary>
    ''' flaghover is cleared on every leave, so the next MouseHover on any button that shares the
    ''' flag starts from False.
    ''' </summary>
    Private Sub Btn_Open_TORVATRO2_MouseLeave(sender As Object, e As EventArgs) Handles Btn_Open_TORVATRO2.MouseLeave
        If flaghover = True Then
        End If
        flaghover = False
    End Sub


    ''' <summary>
    ''' With no Handles clause, this handler and the next run only when attached with AddHandler;
    ''' together they show the hand cursor over the label and restore the default one.
    ''' </summary>
    Private Sub lbl_contributors_MouseHover(sender As Object, e As EventArgs)
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub lbl_contributors_MouseLeave(sender As Object, e As EventArgs)
        Me.Cursor = Cursors.Default
    End Sub


    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Links.IndexOf finds the clicked link's position so that this entry of the collection is
        ' marked Visited and drawn in the label's VisitedLinkColor; the address is then passed to
        ' Process.Start.
        LinkLabel2.Links(LinkLabel2.Links.IndexOf(e.Link)).Visited = True
        ' Navigate to a URL.
        System.Diagnostics.Process.Start("http://www.software-site.example/publications.html")

    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' Same pattern as the handler above: mark the clicked link visited, then open its address.
        LinkLabel4.Links(LinkLabel4.Links.IndexOf(e.Link)).Visited = True
        ' Navigate to a URL.
        System.Diagnostics.Process.Start("https://scholar.google.fr/citations?user=PROFILE_ID_1&hl=fr")
    End Sub

    Private Sub LinkLabel_clement_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_clement.LinkClicked
        LinkLabel_clement.Links(LinkLabel_clement.Links.IndexOf(e.Link)).Visited = True
        ' Navigate to a URL.
        System.Diagnostics.Process.Start("https://www.linkedin.com/in/member-profile-1/?locale=en_US")
    End Sub

    Private Sub LinkLabel_marc_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_marc.LinkClicked
        LinkLabel_marc.Links(LinkLabel_marc.Links.IndexOf(e.Link)).Visited = True
        ' Navigate to a URL.
        System.Diagnostics.Process.Start("https://scholar.google.fr/citations?user=PROFILE_ID_2&hl=fr")
    End Sub

    Private Sub LinkLabel5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_lorrania.LinkClicked
        LinkLabel_lorrania.Links(LinkLabel_lorrania.Links.IndexOf(e.Link)).Visited = True
        ' Navigate to a URL.
        System.Diagnostics.Process.Start("https://lab.university.example/fiche-membre/member-3/")
    End Sub

    Private Sub LinkLabel_bratavan_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_bratavan.LinkClicked
        LinkLabel_bratavan.Links(LinkLabel_bratavan.Links.IndexOf(e.Link)).Visited = True
        ' Navigate to a URL.
        System.Diagnostics.Process.Start("https://scholar.google.fr/citations?user=PROFILE_ID_3&hl")
    End Sub

    Private Sub LinkLabel_prirarex_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_prirarex.LinkClicked
        LinkLabel_prirarex.Links(LinkLabel_prirarex.Links.IndexOf(e.Link)).Visited = True
        ' Navigate to a URL.
        System.Diagnostics.Process.Start("https://scholar.google.fr/citations?user=PROFILE_ID_4&hl")
    End Sub

    Private Sub LinkLabel_Lanlera_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
    End Sub

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
    End Sub

    ''' <summary>
    ''' A mailto: address passed to Process.Start opens a new message in the mail program associated
    ''' with that scheme; the link is not marked visited here.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_contact.LinkClicked
        ' Navigate to a URL.
        System.Diagnostics.Process.Start("mailto:contact@software-site.example")
    End Sub

    ''' <summary>
    ''' Each of these picture boxes acts as a link; the hover and leave handlers below give it the
    ''' hand cursor.
    ''' </summary>
    Private Sub PB_selbevel_Click(sender As Object, e As EventArgs) Handles PB_selbevel.Click
        ' Navigate to a URL.
        System.Diagnostics.Process.Start("http://welcome.university.example/")
    End Sub

    Private Sub PB_UL_Click(sender As Object, e As EventArgs) Handles PB_UL.Click
        ' Navigate to a URL.
        System.Diagnostics.Process.Start("http://www.lab.university.example/?page=start&langue=eng")
    End Sub

    Private Sub PB_MELNOVEL_Click(sender As Object, e As EventArgs) Handles PB_MELNOVEL.Click
        ' Navigate to a URL.
        System.Diagnostics.Process.Start("http://www.research-agency.example/index.html")

    End Sub

    ''' <summary>
    ''' The cursor is set on the form itself, so child controls that do not set their own cursor
    ''' show the hand too; the matching MouseLeave handlers put back Cursors.Default.
    ''' </summary>
    Private Sub PB_selbevel_MouseHover(sender As Object, e As EventArgs) Handles PB_selbevel.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PB_UL_MouseHover(sender As Object, e As EventArgs) Handles PB_UL.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PB_MELNOVEL_MouseHover(sender As Object, e As EventArgs) Handles PB_MELNOVEL.MouseHover
        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub PB_MELNOVEL_MouseLeave(sender As Object, e As EventArgs) Handles PB_MELNOVEL.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PB_UL_MouseLeave(sender As Object, e As EventArgs) Handles PB_UL.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub PB_selbevel_MouseLeave(sender As Object, e As EventArgs) Handles PB_selbevel.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Moves the form while the left button is held over any of the listed title-area controls.
    ''' Control.MousePosition is in screen coordinates, unlike e.Location, which is relative to the
    ''' sender, so the same arithmetic works for every control. Example: form at (100,50) and a
    ''' press at screen point (130,60) give leX=30, leY=10; dragging to (200,90) moves the form to
    ''' (170,80), so the grabbed point stays under the pointer.
    ''' </summary>
    Private Sub Panel2_MouseMove(sender As Object, e As MouseEventArgs) Handles Panel2.MouseMove, Label1.MouseMove, lbl_version_licence.MouseMove, lbl_Analysis_tools.MouseMove, FlowLayoutPanel2.MouseMove, Panel_welcome.MouseMove, lbl_edition.MouseMove, PictureBox2.MouseMove, lbl_TORVATRO.MouseMove
        ' When docked (leresize True), dragging is off so the column stays at the working-area
        ' corner.
        If leresize = False AndAlso e.Button = MouseButtons.Left Then

            newpoint = Control.MousePosition
            newpoint.X = newpoint.X - leX
            newpoint.Y = newpoint.Y - leY
            Me.Location = newpoint
        End If

    End Sub

    ''' <summary>
    ''' Captures the offset between the pointer and the form's top-left corner on press; the
    ''' MouseMove handlers subtract it, so a press must come before any drag.
    ''' </summary>
    Private Sub Panel2_MouseDown(sender As Object, e As MouseEventArgs) Handles Panel2.MouseDown, Label1.MouseDown, lbl_version_licence.MouseDown, lbl_Analysis_tools.MouseDown, FlowLayoutPanel2.MouseDown, Panel_welcome.MouseDown, lbl_edition.MouseDown, PictureBox2.MouseDown, lbl_TORVATRO.MouseDown
        If leresize = False Then
            leX = Control.MousePosition.X - Me.Location.X
            leY = Control.MousePosition.Y - Me.Location.Y
        End If
    End Sub

    ''' <summary>
    ''' Same offset capture for presses on the form's own surface, which pairs with MAIN_MouseMove
    ''' below.
    ''' </summary>
    Private Sub MAIN_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        If leresize = False Then
            leX = Control.MousePosition.X - Me.Location.X
            leY = Control.MousePosition.Y - Me.Location.Y
        End If
    End Sub

    Private Sub MAIN_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If leresize = False AndAlso e.Button = MouseButtons.Left Then


            newpoint = Control.MousePosition
            newpoint.X = newpoint.X - leX
            newpoint.Y = newpoint.Y - leY
            Me.Location = newpoint
        End If
    End Sub

    ''' <summary>
    ''' Close raises FormClosing before the window goes; Dispose then frees the form's handle and
    ''' resources.
    ''' </summary>
    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs) Handles Btn_Small_Exit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs) Handles Btn_Small_mini.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Moves the form to the next monitor in Screen.AllScreens and wraps to the first. Example with
    ''' two monitors: screenbool goes 0 → 1, then 1 → 2, which is greater than Length-1 = 1, so it
    ''' resets to 0. The working-area height and width of the chosen screen are handed to
    ''' changescreen.
    ''' </summary>
    Private Sub Btn_Small_screen_Click(sender As Object, e As EventArgs) Handles Btn_Small_screen.Click
        Try
            screenbool = screenbool + 1
            If screenbool > Screen.AllScreens.Length - 1 Then
                screenbool = 0
            End If

            lescreen = Screen.AllScreens(screenbool)
            screenHeight = lescreen.WorkingArea.Height
            screenWidth = lescreen.WorkingArea.Width

            changescreen(screenHeight, screenWidth)
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Toggles docking. When undocked, the form goes to the top-left of the working area (the
    ''' monitor minus taskbars) of the screen showing Btn_Open_TORVATRO2, at full working-area
    ''' height and 324 px wide. Example: a secondary monitor whose working area is
    ''' (-1920,0,1920,1040) puts the form at (-1920,0) with size 324×1040. Both branches end with
    ''' the same geometry; the first one reads the size from PrimaryScreen, which is the current
    ''' screen in that case.
    ''' </summary>
    Private Sub Btn_Small_maxi_Click(sender As Object, e As EventArgs) Handles Btn_Small_maxi.Click
        If leresize = False Then
            ' The screen is the one holding Btn_Open_TORVATRO2, so the strip docks on whichever
            ' monitor currently shows the launcher.
            Dim currentScreen As Screen = Screen.FromControl(Btn_Open_TORVATRO2)

            If currentScreen.Primary Then
                screenWidth = Screen.PrimaryScreen.WorkingArea.Width
                screenHeight = Screen.PrimaryScreen.WorkingArea.Height
                Me.Location = New Point(currentScreen.WorkingArea.X, currentScreen.WorkingArea.Y)
                Me.Height = screenHeight
                Me.Width = 324
            Else

                screenWidth = currentScreen.WorkingArea.Width
                screenHeight = currentScreen.WorkingArea.Height

                Dim loc_X As Integer = currentScreen.WorkingArea.X
                Dim loc_Y As Integer = currentScreen.WorkingArea.Y

                Me.Location = New Point(loc_X, loc_Y)
                Me.Height = screenHeight
                Me.Width = 324

            End If

            ' The button icon and leresize record the docked state; leresize True blocks the drag
            ' handlers and sends the next click to the undock branch.
            Btn_Small_maxi.BackgroundImage = My.Resources.display_bleu
            leresize = True
        Else

            ' Undocking measures the full monitor Bounds, taskbar included, not the working area
            ' used when docking.
            screenHeight = Screen.FromControl(Me).Bounds.Size().Height
            screenWidth = Screen.FromControl(Me).Bounds.Size().Width

            ' Restoring Normal state first makes the size and position set below apply to the
            ' normal window.
            Me.WindowState = FormWindowState.Normal

            ' A form whose height is within 80 px of the monitor height is treated as still
            ' docked: on a 1080-px monitor, a docked height of 1040 differs by 40, so it shrinks
            ' to 940 and moves 40 px right and 40 px down. The width stays at 324.
            If Math.Abs(Me.Height - screenHeight) < 80 Then
                Me.Height = Me.Height - 100
                Me.Width = Me.Width
                Me.Location = New Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If

            Btn_Small_maxi.BackgroundImage = My.Resources.circle_up_bleu

            leresize = False
        End If

    End Sub

    ''' <summary>
    ''' With no Handles clause, this runs only when attached with AddHandler. It sizes the form so
    ''' that its bottom-right corner follows the pointer: form at (100,100) with pointer at
    ''' (600,500) gives 500×400.
    ''' </summary>
    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then

            newpoint = Control.MousePosition
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)


        End If
    End Sub

#Region "INIT"





    Private Sub btn_sav_general_Click(sender As Object, e As EventArgs)

        If TORVATRO_TYPE = "EBSD" Then

        End If
        If TORVATRO_TYPE = "EBSD" Then


        End If

    End Sub


    Private Sub fichier_ini_write_XRay(ini As StreamWriter, quoi As String)


    End Sub

    Private Sub fichier_ini_write_CLMN(ini As StreamWriter, quoi As String)


    End Sub

    Private Sub fichier_ini_read_EBSD(ini As StreamReader, quoi As String)

    End Sub

    Private Sub fichier_ini_read_XRay(ini As StreamReader, quoi As String)

    End Sub

    Private Sub fichier_ini_read_CLMN(ini As StreamReader, quoi As String)

    End Sub

    Private Sub fichier_ini_ebsd_default(fichier As String)

    End Sub


    Private Sub fichier_ini_XRay_default_2(fichier As String)


    End Sub

    Private Sub fichier_ini_Clmn_default(fichier As String)


    End Sub

    ''' <summary>
    ''' Loads the EBSD settings. The project file next to the current data is used when it exists,
    ''' otherwise init_general_EBSD under mypath. One StreamReader, kept in the shared inireader
    ''' field, is passed to every section call in the fixed order below.
    ''' </summary>
    Private Sub init_general_EBSD()

        Dim general_EBSD As String

        Try

            If File.Exists(DirName_TORVATRO & "\" & FileSansExt & ".proj.torvatro") Then
                general_EBSD = DirName_TORVATRO & "\" & FileSansExt & ".proj.torvatro"
            Else
                general_EBSD = mypath & "\init_general_EBSD"
            End If

            ' A missing or unreadable file throws here and goes straight to Catch, so no section
            ' is read from the file.
            inireader = New StreamReader(general_EBSD)

            fichier_ini_read_EBSD(inireader, "EBSD_Corrections")
            fichier_ini_read_EBSD(inireader, "EBSD_Orientations")
            fichier_ini_read_EBSD(inireader, "EBSD_Boundaries")
            fichier_ini_read_EBSD(inireader, "EBSD_BoundAdv")
            fichier_ini_read_EBSD(inireader, "EBSD_Grains")
            fichier_ini_read_EBSD(inireader, "EBSD_GrainsInt")
            fichier_ini_read_EBSD(inireader, "EBSD_GND")
            fichier_ini_read_EBSD(inireader, "EBSD_Miscellaneous")
            fichier_ini_read_EBSD(inireader, "EBSD_Statistics")
            fichier_ini_read_EBSD(inireader, "EBSD_Textures")
            fichier_ini_read_EBSD(inireader, "EBSD_Partitioning")
            fichier_ini_read_EBSD(inireader, "EBSD_Tools")
            ' The reader is closed only on this path, after all twelve section calls have
            ' returned.
            If inireader IsNot Nothing Then
                inireader.Close()
            End If

        Catch ex As Exception

            ' An exception at any point, including partway through the section reads, runs the
            ' default routine for all twelve sections, including those already read.
            fichier_ini_ebsd_default("EBSD_Corrections")
            fichier_ini_ebsd_default("EBSD_Orientations")
            fichier_ini_ebsd_default("EBSD_Boundaries")
            fichier_ini_ebsd_default("EBSD_BoundAdv")
            fichier_ini_ebsd_default("EBSD_Grains")
            fichier_ini_ebsd_default("EBSD_GrainsInt")
            fichier_ini_ebsd_default("EBSD_GND")
            fichier_ini_ebsd_default("EBSD_Miscellaneous")
            fichier_ini_ebsd_default("EBSD_Statistics")
            fichier_ini_ebsd_default("EBSD_Textures")
            fichier_ini_ebsd_default("EBSD_Partitioning")
            fichier_ini_ebsd_default("EBSD_Tools")


        End Try

    End Sub

    ''' <summary>
    ''' Loads the X-ray settings in the same way as init_general_EBSD: the project file if it
    ''' exists, otherwise init_general_XRAY, read through the shared inireader for five sections in
    ''' a fixed order.
    ''' </summary>
    Private Sub init_general_Xray()

        Dim general_Xray As String

        Try

            If File.Exists(DirName_TORVATRO & "\" & FileSansExt & ".proj.torvatro") Then
                general_Xray = DirName_TORVATRO & "\" & FileSansExt & ".proj.torvatro"
            Else
                general_Xray = mypath & "\init_general_XRAY"
            End If

            inireader = New StreamReader(general_Xray)


            fichier_ini_read_XRay(inireader, "XRAY_CorrectionsPF")
            fichier_ini_read_XRay(inireader, "XRAY_Adv_Corr")
            fichier_ini_read_XRay(inireader, "XRAY_Texture_Anal")
            fichier_ini_read_XRay(inireader, "XRAY_PlottingOptions")
            fichier_ini_read_XRay(inireader, "XRAY_Results")

            If inireader IsNot Nothing Then
                inireader.Close()
            End If
        Catch ex As Exception

            ' Any exception from opening or reading sends all five X-ray sections to their
            ' defaults.
            fichier_ini_XRay_default_2("XRAY_CorrectionsPF")
            fichier_ini_XRay_default_2("XRAY_Adv_Corr")
            fichier_ini_XRay_default_2("XRAY_Texture_Anal")
            fichier_ini_XRay_default_2("XRAY_PlottingOptions")
            fichier_ini_XRay_default_2("XRAY_Results")


        End Try

    End Sub

    ''' <summary>
    ''' Loads the CLMN settings in the same way, with the single CLMN_Plots section and
    ''' init_general_CLMN as the general file.
    ''' </summary>
    Private Sub init_general_Clmn()

        Dim general_Clmn As String

        Try

            If File.Exists(DirName_TORVATRO & "\" & FileSansExt & ".proj.torvatro") Then
                general_Clmn = DirName_TORVATRO & "\" & FileSansExt & ".proj.torvatro"
            Else
                general_Clmn = mypath & "\init_general_CLMN"
            End If

            inireader = New StreamReader(general_Clmn)

            fichier_ini_read_CLMN(inireader, "CLMN_Plots")


            If inireader IsNot Nothing Then
                inireader.Close()
            End If

        Catch ex As Exception
            ' Failure at any step applies the CLMN_Plots default.
            fichier_ini_Clmn_default("CLMN_Plots")

        End Try

    End Sub

    ''' <summary>
    ''' general_or_project picks the target: "general" writes init_general_EBSD under mypath and
    ''' "project" writes the project file. Any other value leaves the path Nothing, and the
    ''' StreamWriter constructor then throws ArgumentNullException, which is not caught here.
    ''' </summary>
    Private Sub save_general_EBSD(general_or_project As String)

        Dim general_EBSD As String

        Select Case general_or_project
            Case "general"
                general_EBSD = mypath & "\init_general_EBSD"
            Case "project"
                ' The EBSD, X-ray and CLMN settings all use this same project path, built from
                ' DirName_TORVATRO and FileSansExt.
                general_EBSD = DirName_TORVATRO & "\" & FileSansExt & ".proj.torvatro"
        End Select


        ' Opening a StreamWriter on a path truncates any existing file. Saving a project therefore
        ' replaces everything the .proj.torvatro file held, including the settings of the other
        ' analysis types.
        iniwriter = New StreamWriter(general_EBSD)
        '==============================================================================================================

        If iniwriter IsNot Nothing Then
            ' Closing the writer flushes its buffer and releases the file, so other code can open
            ' it afterwards.
            iniwriter.Close()
        End If

    End Sub

    ''' <summary>
    ''' Writes the X-ray settings to the general or project file, with the same path choice and the
    ''' same behavior on other argument values as save_general_EBSD.
    ''' </summary>
    Private Sub save_general_Xray(general_or_project As String)

        Dim general_Xray As String

        Select Case general_or_project
            Case "general"
                general_Xray = mypath & "\init_general_XRAY"
            Case "project"
                general_Xray = DirName_TORVATRO & "\" & FileSansExt & ".proj.torvatro"
        End Select


        iniwriter = New StreamWriter(general_Xray)
        '==============================================================================================================

        fichier_ini_write_XRay(iniwriter, "XRAY_CorrectionsPF")
        ' The sections are written in the same order that init_general_Xray reads them, and all go
        ' through the shared iniwriter.
        fichier_ini_write_XRay(iniwriter, "XRAY_Adv_Corr")
        fichier_ini_write_XRay(iniwriter, "XRAY_Texture_Anal")
        fichier_ini_write_XRay(iniwriter, "XRAY_PlottingOptions")
        fichier_ini_write_XRay(iniwriter, "XRAY_Results")


        If iniwriter IsNot Nothing Then
            iniwriter.Close()
        End If
    End Sub

#End Region

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Navigate to a URL.
        System.Diagnostics.Process.Start("https://www.youtube.com/watch?v=--LFl7DCZYs")
    End Sub

#Region "Main Windows"

#Region "button : user jalrotec/brilevo"

    Private Sub btn_detector_control_MouseHover(sender As Object, e As EventArgs) Handles btn_detector_control.MouseHover
        flaghover = True
    End Sub


    Private Sub btn_detector_control_MouseLeave(sender As Object, e As EventArgs) Handles btn_detector_control.MouseLeave

        If flaghover = True Then
        Else

        End If
        flaghover = False
    End Sub

    ''' <summary>
    ''' Works like an accordion: when the full version is active, Panel_control switches between its
    ''' collapsed height (Panel_main_size.Height) and 290 px, every other section panel is set to
    ''' the collapsed height, and Panel_save_param is hidden at 0. Otherwise an info dialog is
    ''' shown.
    ''' </summary>
    Private Sub btn_detector_control_Click(sender As Object, e As EventArgs) Handles btn_detector_control.Click

        If FULLVERSION Then

            ' A panel counts as expanded only when it is more than 1 px taller than the collapsed
            ' height; this tolerates a 1-px difference.
            If Panel_control.Height > Panel_main_size.Height + 1 Then
                Panel_control.Height = Panel_main_size.Height
            Else
                Panel_control.Height = 290
            End If
            Panel_Nospatial.Height = Panel_main_size.Height
            Panel_tools.Height = Panel_main_size.Height
            Panel_save_param.Height = 0

            Panel_Sim.Height = Panel_main_size.Height
            Panel_help.Height = Panel_main_size.Height
            Panel_Learning.Height = Panel_main_size.Height

            Dim nom As String = StrConv(NomUTILISATEUR & NomUTILISATEUR2, vbLowerCase)

            ' FlowLayoutPanel1's height is the sum of the launcher button, every section panel,
            ' btn_Custom_USER and 6 px for each of the nb_boutons_main buttons. Example: with a
            ' collapsed height of 30, expanding Panel_control to 290 adds 260 px to the total.
            FlowLayoutPanel1.Height = Btn_Open_TORVATRO2.Height + Panel_Learning.Height + Panel_Nospatial.Height + Panel_Sim.Height + Panel_tools.Height + Panel_help.Height + Panel_save_param.Height + Panel_control.Height + btn_Custom_USER.Height + nb_boutons_main * 6
        Else

            Dim result As System.Windows.Forms.DialogResult

            Dim txtS As String = "This module is only available for registered computers"

            ' MessageBox here is a form built with a text, two flags and a style string, and shown
            ' modally; the dialog result is not used further.
            Dim MyDialogMessage As New MessageBox(txtS, False, False, "info")
            result = MyDialogMessage.ShowDialog()
            If result = Windows.Forms.DialogResult.Yes OrElse result = Windows.Forms.DialogResult.No Then
            End If

        End If

    End Sub


    ''' <summary>
    ''' Orange is used through its default form instance. If creating or showing it throws, the info
    ''' dialog appears in its place.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles btn_orange.Click


        Try

            Orange.Show()

        Catch ex As Exception


            Dim result As System.Windows.Forms.DialogResult

            Dim txtS As String = "This module is dedicated to the instruments at the Brilevo University"

            Dim MyDialogMessage As New MessageBox(txtS, False, False, "info")
            result = MyDialogMessage.ShowDialog()
            If result = Windows.Forms.DialogResult.Yes OrElse result = Windows.Forms.DialogResult.No Then
            End If


        End Try

    End Sub


    ''' <summary>
    ''' Module_DEVICES__CTRL gates this device form and those of the handlers below; with the flag
    ''' off, each one shows the same modal info dialog.
    ''' </summary>
    Private Sub btn_pendule_Click(sender As Object, e As EventArgs) Handles btn_pendule.Click

        If Module_DEVICES__CTRL Then

            Pendule.Show()
        Else

            Dim result As System.Windows.Forms.DialogResult

            Dim txtS As String = "This module is only useful for the instruments at the Brilevo University"

            Dim MyDialogMessage As New MessageBox(txtS, False, False, "info")
            result = MyDialogMessage.ShowDialog()
            If result = Windows.Forms.DialogResult.Yes OrElse result = Windows.Forms.DialogResult.No Then
            End If

        End If


    End Sub

    Private Sub btn_nonos_Click(sender As Object, e As EventArgs) Handles btn_nonos.Click
        If Module_DEVICES__CTRL Then
            Traction.Show()
        Else

            Dim result As System.Windows.Forms.DialogResult

            Dim txtS As String = "This module is only useful for the instruments at the Brilevo University"

            Dim MyDialogMessage As New MessageBox(txtS, False, False, "info")
            result = MyDialogMessage.ShowDialog()
            If result = Windows.Forms.DialogResult.Yes OrElse result = Windows.Forms.DialogResult.No Then
            End If

        End If

    End Sub

    Private Sub btn_laminoir_Click(sender As Object, e As EventArgs) Handles btn_laminoir.Click
        If Module_DEVICES__CTRL Then

            Rolling.Show()
        Else

            Dim result As System.Windows.Forms.DialogResult

            Dim txtS As String = "This module is only useful for the instruments at the Brilevo University"

            Dim MyDialogMessage As New MessageBox(txtS, False, False, "info")
            result = MyDialogMessage.ShowDialog()
            If result = Windows.Forms.DialogResult.Yes OrElse result = Windows.Forms.DialogResult.No Then
            End If

        End If
    End Sub

    ''' <summary>
    ''' With no Handles clause, this handler runs only when attached with AddHandler.
    ''' </summary>
    Private Sub btn_hptt_Click(sender As Object, e As EventArgs)
        If Module_DEVICES__CTRL Then
            HPTT.Show()
        Else

            Dim result As System.Windows.Forms.DialogResult

            Dim txtS As String = "This module is only useful for the instruments at the Brilevo University"

            Dim MyDialogMessage As New MessageBox(txtS, False, False, "info")
            result = MyDialogMessage.ShowDialog()
            If result = Windows.Forms.DialogResult.Yes OrElse result = Windows.Forms.DialogResult.No Then
            End If

        End If
    End Sub

    Private Sub btn_ECAE_Click(sender As Object, e As EventArgs) Handles btn_ECAE.Click

        If Module_DEVICES__CTRL Then
            ECAE.Show()
        Else

            Dim result As System.Windows.Forms.DialogResult

            Dim txtS As String = "This module is only useful for the instruments at the Brilevo University"

            Dim MyDialogMessage As New MessageBox(txtS, False, False, "info")
            result = MyDialogMessage.ShowDialog()
            If result = Windows.Forms.DialogResult.Yes OrElse result = Windows.Forms.DialogResult.No Then
            End If

        End If

    End Sub

    Private Sub btn_Sheet_ecap_Click(sender As Object, e As EventArgs) Handles btn_Sheet_ecap.Click

        If Module_DEVICES__CTRL Then
            SHEET_ECAE.Show()
        Else

            Dim result As System.Windows.Forms.DialogResult

            Dim txtS As String = "This module is only useful for the instruments at the Brilevo University"

            Dim MyDialogMessage As New MessageBox(txtS, False, False, "info")
            result = MyDialogMessage.ShowDialog()
            If result = Windows.Forms.DialogResult.Yes OrElse result = Windows.Forms.DialogResult.No Then
            End If

        End If

    End Sub

#End Region


#Region "button"

    Private Sub btn_indexation_Click(sender As Object, e As EventArgs)

    End Sub


    ''' <summary>
    ''' The popup is sized to the animation before it is shown: the same width, and a height 11 px
    ''' more than the image (minus 14, plus 25). For example, a 200-px-tall image gives a 211-px
    ''' popup.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        GIFpopup.PictureBox66.Image = My.Resources.tenor
        GIFpopup.Height = My.Resources.tenor.Height - 14 + 25
        GIFpopup.Width = My.Resources.tenor.Width
        GIFpopup.lbl_message.Text = "Parallel Computation is running."


        GIFpopup.Show()

    End Sub


    Private Sub btn_TICTAC_Click(sender As Object, e As EventArgs) Handles btn_TICTAC.Click
        TicTacToe.Show()
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click


        ' Navigate to a URL.
        System.Diagnostics.Process.Start("http://www.software-site.example/")

    End Sub

#End Region

#Region "Help"

    ''' <summary>
    ''' Same accordion as btn_detector_control_Click, but for the help section, which expands to 175
    ''' px; Panel_control is collapsed with the others, and the list height is then recalculated
    ''' from all the sections.
    ''' </summary>
    Private Sub btn_help_support_Click(sender As Object, e As EventArgs) Handles btn_help_support.Click
        If Panel_help.Height > Panel_main_size.Height + 1 Then
            Panel_help.Height = Panel_main_size.Height
        Else
            Panel_help.Height = 175
        End If

        Panel_Nospatial.Height = Panel_main_size.Height
        Panel_tools.Height = Panel_main_size.Height
        Panel_save_param.Height = 0
        Panel_control.Height = Panel_main_size.Height
        Panel_Sim.Height = Panel_main_size.Height
        Panel_Learning.Height = Panel_main_size.Height

        Dim nom As String = StrConv(NomUTILISATEUR & NomUTILISATEUR2, vbLowerCase)

        FlowLayoutPanel1.Height = Btn_Open_TORVATRO2.Height + Panel_Learning.Height + Panel_Nospatial.Height + Panel_Sim.Height + Panel_tools.Height + Panel_help.Height + Panel_save_param.Height + Panel_control.Height + btn_Custom_USER.Height + nb_boutons_main * 6
    End Sub
    Private Sub btn_help_online_Click(sender As Object, e As EventArgs) Handles btn_help_online.Click

        ' Navigate to a URL.
        System.Diagnostics.Process.Start("http://www.software-site.example/help.html")
    End Sub
    Private Sub btn_help_reference_Click(sender As Object, e As EventArgs) Handles btn_help_reference.Click

        References.Show()


    End Sub
    ''' <summary>
    ''' Toggles the contributors panel between 25 px and 135 px; any height above 26 counts as open.
    ''' </summary>
    Private Sub btn_contributors_Click(sender As Object, e As EventArgs) Handles btn_contributors.Click

        If Panel_contributors.Height > 26 Then
            Panel_contributors.Height = 25
        Else
            Panel_contributors.Height = 135
        End If

    End Sub

    Private Sub btn_UL_Click(sender As Object, e As EventArgs)
        ' Navigate to a URL.
        System.Diagnostics.Process.Start("http://welcome.university.example/")

    End Sub

    Private Sub btn_selbevel_Click(sender As Object, e As EventArgs)

        ' Navigate to a URL.
        System.Diagnostics.Process.Start("http://www.lab.university.example/?page=start&langue=eng")
    End Sub

    Private Sub btn_melnovel_Click(sender As Object, e As EventArgs)

        ' Navigate to a URL.
        System.Diagnostics.Process.Start("https://www.research-agency.example/en")
    End Sub


    Private Sub btn_help_video_Click(sender As Object, e As EventArgs) Handles btn_help_video.Click

        Video.Show()

    End Sub
    Private Sub btn_help_data_Click(sender As Object, e As EventArgs) Handles btn_help_data.Click
        Data.Show()
    End Sub
    Private Sub btn_tab_per_Click(sender As Object, e As EventArgs) Handles btn_tab_per.Click

        Tableau_periodique.Show()
    End Sub

#End Region

#Region "Custom User"

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

    End Sub

    Private Sub btn_Custom_USER_Click(sender As Object, e As EventArgs) Handles btn_Custom_USER.Click

        ' Without Module_USER_JALROTEC the click does nothing and shows no message.
        If Module_USER_JALROTEC Then
            Jalrotec.Show()
        End If


    End Sub

    ''' <summary>
    ''' Clipboard.SetText throws ArgumentNullException when given Nothing or an empty string, and
    ''' this handler does not catch it.
    ''' </summary>
    Private Sub btn_copy_licence_Click(sender As Object, e As EventArgs) Handles btn_copy_licence.Click
        Clipboard.SetText(licence_number)
    End Sub

    Private Sub btn_copy_reference_Click(sender As Object, e As EventArgs) Handles btn_copy_reference.Click
        Clipboard.SetText(LBL_reference.Text)
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles btn_PUB.Click
        ' Navigate to a URL.

        System.Diagnostics.Process.Start("https://icotom20.sciencesconf.org/")
    End Sub

    Private Sub Button5_MouseHover(sender As Object, e As EventArgs) Handles btn_PUB.MouseHover

        Me.Cursor = Cursors.Hand
    End Sub

    Private Sub Button5_MouseLeave(sender As Object, e As EventArgs) Handles btn_PUB.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub


#End Region


#End Region



    ''' <summary>
    ''' Show opens each module form without blocking, so the launcher stays usable while the module
    ''' is open.
    ''' </summary>
    Private Sub btn_Optical_Microscopy_Click(sender As Object, e As EventArgs) Handles btn_Optical_Image_Analysis.Click
        Microscope_Optique.Show()
    End Sub

    Private Sub MAIN_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing


    End Sub

    ''' <summary>
    ''' Copies the chosen image to the fixed name LOGO_USER_file under mypath, whatever its original
    ''' extension, and then assigns LOGO_USER as the logo picture box's background.
    ''' </summary>
    Private Sub SelectLogoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectLogoToolStripMenuItem.Click
        Dim path As String
        ' The filter has a single entry that matches all four image extensions at once.
        OpenFileDialog_LOGO.Filter = "*.png, *.tiff, *.bmp, *.jpg|*.png;*.tiff;*.bmp;*.jpg"
        OpenFileDialog_LOGO.Multiselect = False
        OpenFileDialog_LOGO.Title = "Choose an image"
        If OpenFileDialog_LOGO.ShowDialog() = DialogResult.OK Then
            If OpenFileDialog_LOGO.FileName <> String.Empty Then
                path = OpenFileDialog_LOGO.FileName
                Try
                    ' The previous copy is deleted first because FileSystem.CopyFile does not
                    ' overwrite by default and would throw if the file were there; a failed
                    ' delete, for example when no logo exists yet, is ignored.
                    FileIO.FileSystem.DeleteFile(mypath & "\LOGO_USER_file")
                Catch ex As Exception

                End Try
                FileIO.FileSystem.CopyFile(path, mypath & "\LOGO_USER_file")
                PB_logo_entreprise.BackgroundImage = LOGO_USER
            End If
        End If
    End Sub

    Private Sub btn_plotter_Click(sender As Object, e As EventArgs) Handles btn_plotter.Click
        Plotter.Show()
    End Sub

    Private Sub btn_tuto_presentation_Click(sender As Object, e As EventArgs) Handles btn_tuto_presentation.Click
        Tutos_Presentations.Show()
    End Sub

    Private Sub btn_Optical_Microscopy_Click_1(sender As Object, e As EventArgs) Handles btn_Optical_Microscopy.Click
        Optical_Microscopy_Interface.Show()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Machine_TOOL.Show()
    End Sub

    Private Sub btn_ECCI_Click(sender As Object, e As EventArgs) Handles btn_ECCI.Click
        ECCI_Diffraction_Condition.Show()
    End Sub

    Private Sub btn_Internal_length_FFT_Click(sender As Object, e As EventArgs) Handles btn_Internal_length_FFT.Click
        Internal_Length_FFT_Images.Show()
    End Sub

    Private Sub btn_two_beams_Click(sender As Object, e As EventArgs) Handles btn_two_beams.Click
        TEM_Condition_2_Ondes.Show()
    End Sub
End Class
