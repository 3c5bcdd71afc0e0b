Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form

    Private WithEvents HR_EBSD_Process As Process = New Process

    ''' <summary>
    ''' Starts the hidden shell, hides the tab headers, keeps only the home page and positions the
    ''' window relative to the main interface.
    ''' </summary>
    Private Sub HR_EBSD_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Events are ignored so that values can be re-loaded without firing eventhandlers
        EventsOn = False

        'starts a console in a child process named CMD.EXE

        With HR_EBSD_Process.StartInfo 'Assign properties to the command process
            .FileName = "CMD.EXE"
            ' Stream redirection requires UseShellExecute to be False, otherwise Start throws.
            .UseShellExecute = False
            .CreateNoWindow = True
            .RedirectStandardInput = True
            .RedirectStandardOutput = True
            .RedirectStandardError = True
        End With
        HR_EBSD_Process.Start()


        ' Asynchronous reading can only begin after Start, and both redirected streams must be
        ' drained or the shell can block once a pipe buffer fills.
        HR_EBSD_Process.BeginErrorReadLine()
        HR_EBSD_Process.BeginOutputReadLine()

        Me.Size = New Size(1440, 810)

        Tab_Control_HR_EBSD.Appearance = TabAppearance.FlatButtons 'First initialize the 
        ' With FlatButtons and Fixed size mode, a 1-pixel header height hides the tab strip, so
        ' pages are switched through the menu buttons instead.
        Tab_Control_HR_EBSD.ItemSize = New Size(0, 1) 'tab control!
        Tab_Control_HR_EBSD.SizeMode = TabSizeMode.Fixed

        Btn_menu_Home.ForeColor = System.Drawing.Color.GreenYellow

        'Clean the tabs that are visible in the desinger (graphic)
        Tab_Control_HR_EBSD.TabPages.Clear()
        'Then insert them again
        Tab_Control_HR_EBSD.TabPages.Insert(0, TAB_Home)


        affiche_les_bons_boutons()
        Public_Functions.color_bouton_menu(FlowLayoutPanel10, 0) '0 correspond à l'onglet accueil

        'displays menu at the left of the screen
        Dim Local_Point As Point = My.Forms.EBSD_Interface.Location
        ' Places this window 20 pixels right of and below the main interface, e.g. an interface at
        ' (100, 50) puts this window at (120, 70).
        Local_Point.Offset(20, 20)
        Me.Location = Local_Point
        ' Handlers are re-enabled only after all initial values are set.
        EventsOn = True
        Tab_Control_HR_EBSD.SelectTab(TAB_Home)
    End Sub
End Class
