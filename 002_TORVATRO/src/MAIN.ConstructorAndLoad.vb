' Sets up the main window at start-up and runs two scrolling-text routines. At load, each menu
' button gets a hover colour taken from a colour scale. The load then runs the registration check,
' builds the unlicensed mark when needed, initialises the controls, opens any file named on the
' command line and colours the menu panels. get_color_button_main reads the current settings of
' the Colorbars form each time it is called. The two timer routines scroll label text, one by
' dropping a leading character and the other by adding leading spaces.
Imports System.Drawing.Drawing2D ' 21/10/2011 NECESSAIRE POUR LES ROTATIONS
Imports System.Runtime.InteropServices
Imports System.Globalization

Partial Public Class MAIN
    Inherits System.Windows.Forms.Form

    Private nbclick As Integer = 0
    Dim screenbool As Integer = 0
    ''' <summary>
    ''' Read once, when the form is built, and not updated afterwards. The working area leaves out
    ''' the taskbar.
    ''' </summary>
    Dim screenWidth As Integer = Screen.PrimaryScreen.WorkingArea.Width
    Dim screenHeight As Integer = Screen.PrimaryScreen.WorkingArea.Height
    Dim nbzoomcount As Integer = 0 'Compte le nombre de fois qu'on a zoomé

    ''' <summary>
    ''' Uses the same colour as couleurfond, so shapes drawn with it blend into the background.
    ''' </summary>
    Dim Brush_instantplot As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(255, 38, 46, 54))
    Dim pen_instantplot As New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, 38, 46, 54), 3)
    Dim FSg As New Font("Arial", 14, FontStyle.Bold)
    Dim FS3 As New Font("symbol", 10, System.Drawing.FontStyle.Bold)
    Public couleurverte As Color = Color.FromArgb(255, 151, 192, 62)
    Public couleurfond As Color = Color.FromArgb(255, 38, 46, 54)
    Public couleurbleue As Color = Color.FromArgb(255, 93, 112, 130)
    Dim IsDragging As Boolean = False
    Dim backover As Color = Color.FromArgb(255, 58, 66, 74)
    Dim normalcol As Color = Color.DodgerBlue
    Dim newpoint As Point = New Point
    Dim newsize As Size = New Size
    Dim leresize As Boolean = True

    ''' <summary>
    ''' InitializeComponent must run first, because MAIN_Load uses the controls it creates.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Rebuilds the colour scale from the Colorbars form's current choices and stores it in
    ''' colorbar_bouton. It then reads that structure's colours and intervals and maps laval between
    ''' lemin and lemax onto them.
    ''' </summary>
    Private Function get_color_button_main(laval As Single, lemin As Single, lemax As Single) As Color
        ModulepublicDeclarations.colorbar_bouton = Public_Functions.Get_Colorbars_Structure(300, 100, "TORVATRO_COLORS_3", My.Forms.Colorbars.CB_colorbar_reverse.Checked, My.Forms.Colorbars.btn_color1.BackColor, My.Forms.Colorbars.btn_color2.BackColor, My.Forms.Colorbars.btn_monochrome.BackColor, "linear")
        Dim lescouleurs() As Color
        Dim lesintervals() As Single
        With ModulepublicDeclarations.colorbar_bouton
            ' Builds the structure again from the values just stored, and a third time on the next
            ' line, to get the intervals.
            lescouleurs = Public_Functions.Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).couleurs
            lesintervals = Public_Functions.Get_Colorbars_Structure(300, 100, .name, .Reverse, .custom_color1, .custom_color2, .mono_color, .progression_type).intervals
        End With
        Return Public_Functions.Map_colorbar(lemin, lemax, laval, lescouleurs, lesintervals, ModulepublicDeclarations.colorbar_bouton.progression_type)
    End Function

    Private Sub MAIN_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The buttons are numbered 1 to 12 inside the range -1 to 13, so no button sits at either
        ' end of the scale. For example, button 1 lies 2 units into the 14-unit span.
        Dim lemax As Single = 13
        Dim lemin As Single = -1
        Dim numbouton As Integer = 0
        numbouton += 1
        ' The order of these calls sets which colour each button gets. Inserting a button shifts
        ' every colour after it.
        Btn_Open_TORVATRO2.FlatAppearance.MouseOverBackColor = get_color_button_main(numbouton, lemin, lemax)
        numbouton += 1
        btn_Importdata.FlatAppearance.MouseOverBackColor = get_color_button_main(numbouton, lemin, lemax)
        numbouton += 1
        btn_tools.FlatAppearance.MouseOverBackColor = get_color_button_main(numbouton, lemin, lemax)
        numbouton += 1
        btn_simulations.FlatAppearance.MouseOverBackColor = get_color_button_main(numbouton, lemin, lemax)
        numbouton += 1
        btn_Learning.FlatAppearance.MouseOverBackColor = get_color_button_main(numbouton, lemin, lemax)
        numbouton += 1
        btn_help_data.FlatAppearance.MouseOverBackColor = get_color_button_main(numbouton, lemin, lemax)
        numbouton += 1
        btn_detector_control.FlatAppearance.MouseOverBackColor = get_color_button_main(numbouton, lemin, lemax)
        numbouton += 1
        btn_contributors.FlatAppearance.MouseOverBackColor = get_color_button_main(numbouton, lemin, lemax)
        numbouton += 1
        Btn_Small_update.FlatAppearance.MouseOverBackColor = get_color_button_main(numbouton, lemin, lemax)
        numbouton += 1
        Btn_Small_about.FlatAppearance.MouseOverBackColor = get_color_button_main(numbouton, lemin, lemax)
        numbouton += 1
        Btn_Small_map.FlatAppearance.MouseOverBackColor = get_color_button_main(numbouton, lemin, lemax)
        numbouton += 1
        Btn_Small_licence.FlatAppearance.MouseOverBackColor = get_color_button_main(numbouton, lemin, lemax)
        Dim lejour, lemois, lannee As Integer
        Dim fichier As String
        Try
            ' Any exception from easteregg is swallowed, so loading always continues.
            easteregg()
        Catch ex As Exception
        End Try
        ModulepublicDeclarations.saveparam = False
        Panel_save_param.Visible = False
        Panel_Unregistered.Height = 162
        panel_activated_module.Visible = True
        btn_Custom_USER.Visible = False
        ' A height of zero hides the button as well as making it invisible.
        btn_Custom_USER.Height = 0
        ModulepublicDeclarations.nb_boutons_main = 7
        ModulepublicDeclarations.mypath = Application.StartupPath
        ' Fixes number and text formatting to US English for the whole application.
        Application.CurrentCulture = New CultureInfo("EN-US")
        lejour = Now.Day
        lemois = Now.Month
        lannee = Now.Year
        ' The parts are not zero-padded, so a single-digit day or month gives a single digit.
        ModulepublicDeclarations.LADATE = lejour.ToString & "/" & lemois.ToString & "/" & lannee.ToString
        REGISTRATION_CHECK()
        ' The unlicensed edition's mark is ready before any tool draws a map, with or without data.
        If Not FULLVERSION Then faislemask()
        initcontrol()
        If Environment.GetCommandLineArgs().Length > 1 Then
            ' Index 0 is the program's own path, so index 1 is the first argument, which is opened
            ' as a file.
            fichier = Environment.GetCommandLineArgs()(1)
            OPEN_TORVATRO_FILE(fichier, Nothing)
        End If
        color_bouton_menu(Panel_Nospatial, btn_Importdata)
        color_picturebox_menu(Panel_Nospatial)
        color_bouton_menu(Panel_tools, btn_tools)
        color_picturebox_menu(Panel_tools)
        color_bouton_menu(Panel_Sim, btn_simulations)
        color_picturebox_menu(Panel_Sim)
        color_bouton_menu(Panel_Learning, btn_Learning)
        color_picturebox_menu(Panel_Learning)
        color_bouton_menu(Panel_help, btn_help_support)
        color_picturebox_menu(Panel_help)
        color_bouton_menu(Panel_control, btn_detector_control)
        color_picturebox_menu(Panel_control)
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' Drops the first character on each tick, so the text moves left. For example, "ABC"
        ' becomes "BC", then "C", then "".
        LBL_reg_from.Text = Mid(LBL_reg_from.Text, 2, Len(LBL_reg_from.Text))
        'Lorsque LBL_reg_from.Text = "" on remet le texte initial
        If LBL_reg_from.Text = "" Then
            ' Space(0) adds nothing, so the label simply goes back to IniCaption.
            LBL_reg_from.Text = Space(0) & IniCaption
        End If
    End Sub

    ''' <summary>
    ''' gb is the current scroll offset. gc records whether it has been set up.
    ''' </summary>
    Dim gb As Long
    Dim gc As Boolean
    Private Sub Timer2_Timer()
        Dim gd As String
        gd = "A. Martin and C. Durand, Analysis Tools for Electron and X-ray diffraction, TORVATRO-software, www.diffraction-tools.example, Université Exemple - Ville, 2017"
        If gc = False Then
            'On met en place et démarre les propriétés.
            gc = True
            ' On the first call, the offset starts at the text's length.
            gb = Len(gd)
        End If
        gb = gb + 1
        Dim lerot As String
        ' While gb is zero or more, the text gets gb leading spaces, so each call moves it one
        ' space to the right.
        If gb >= 0 Then
            lerot = Space(CInt(gb)) & gd
        Else
            ' A negative offset shows only the tail of the text, starting at position |gb|. Once
            ' gb is below minus the length, it starts again at the length.
            lerot = Mid(gd, CInt(Math.Abs(gb)))
            If gb < -Len(gd) Then
                gb = Len(gd)
            End If
        End If
        LBL_reference.Text = lerot
    End Sub
    ''' <summary>
    ''' Shared and read-only, so every instance of the form uses this one value.
    ''' </summary>
    Shared ReadOnly GUID_DEVINTERFACE_USB_DEVICE As Guid = New Guid("A5DCBF10-6530-11D2-901F-00C04FB951ED")


End Class
