Public NotInheritable Class SplashScreen2

    Private Sub SplashScreen2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Copies the version from the main window's label on every load, so the designer text
        ' "Version 1.25" never reaches the screen.
        lbl_version_licence.Text = MAIN.lbl_version_licence.Text


    End Sub
    Private Sub Btn_Small_Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_Small_Exit.Click
        ' ControlBox is off, so this button is the only close control on the window.
        Me.Close()

    End Sub

    ''' <summary>
    ''' LinkColor and VisitedLinkColor are both DodgerBlue, so setting Visited does not change the
    ''' colour the user sees.
    ''' </summary>
    Private Sub LinkLabel_clement_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_clement.LinkClicked
        ' Change the color of the link text by setting LinkVisited 
        ' to True.
        LinkLabel_clement.Links(LinkLabel_clement.Links.IndexOf(e.Link)).Visited = True
        'Call the Process.Start method to open the default browser 
        'with a URL
        System.Diagnostics.Process.Start("https://people.example/lucas-bernard")
    End Sub

    ''' <summary>
    ''' This label shows a contributor's name but opens the publications page.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Change the color of the link text by setting LinkVisited 
        ' to True.
        LinkLabel2.Links(LinkLabel2.Links.IndexOf(e.Link)).Visited = True
        'Call the Process.Start method to open the default browser 
        'with a URL
        System.Diagnostics.Process.Start("http://www.diffraction-suite.example/publications.html")
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        ' Change the color of the link text by setting LinkVisited 
        ' to True.
        LinkLabel4.Links(LinkLabel4.Links.IndexOf(e.Link)).Visited = True
        'Call the Process.Start method to open the default browser 
        'with a URL
        System.Diagnostics.Process.Start("https://people.example/claude-durand")
    End Sub

    Private Sub LinkLabel_marc_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_marc.LinkClicked
        ' Change the color of the link text by setting LinkVisited 
        ' to True.
        LinkLabel_marc.Links(LinkLabel_marc.Links.IndexOf(e.Link)).Visited = True
        'Call the Process.Start method to open the default browser 
        'with a URL
        System.Diagnostics.Process.Start("https://people.example/louis-mercier")
    End Sub

    ''' <summary>
    ''' Handles LinkLabel_lorrania despite its name, so renaming that control means updating this
    ''' Handles clause.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_lorrania.LinkClicked
        ' Change the color of the link text by setting LinkVisited 
        ' to True.
        LinkLabel_lorrania.Links(LinkLabel_lorrania.Links.IndexOf(e.Link)).Visited = True
    End Sub


    ''' <summary>
    ''' LinkLabel_bratavan is hidden in the designer, so this runs only once it is made visible.
    ''' </summary>
    Private Sub LinkLabel_bratavan_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_bratavan.LinkClicked
        ' Change the color of the link text by setting LinkVisited 
        ' to True.
        LinkLabel_bratavan.Links(LinkLabel_bratavan.Links.IndexOf(e.Link)).Visited = True
        'Call the Process.Start method to open the default browser 
        'with a URL
        System.Diagnostics.Process.Start("https://people.example/henri-lambert")
    End Sub

    Private Sub PB_UL_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PB_UL.Click
        System.Diagnostics.Process.Start("http://www.lab.example/?page=start&langue=eng")

    End Sub

    ''' <summary>
    ''' PB_MELNOVEL, PB_selbevel and PB_UL are all hidden in the designer, so these click handlers
    ''' fire only once the pictures are shown.
    ''' </summary>
    Private Sub PB_MELNOVEL_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PB_MELNOVEL.Click
        System.Diagnostics.Process.Start("http://www.research-agency.example/index.html")

    End Sub

    Private Sub PB_selbevel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PB_selbevel.Click
        System.Diagnostics.Process.Start("http://www.university.example/en")
    End Sub

    ''' <summary>
    ''' LinkLabel_prirarex is hidden in the designer as well.
    ''' </summary>
    Private Sub LinkLabel_prirarex_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_prirarex.LinkClicked
        LinkLabel_prirarex.Links(LinkLabel_prirarex.Links.IndexOf(e.Link)).Visited = True
        'Call the Process.Start method to open the default browser 
        'with a URL
        System.Diagnostics.Process.Start("https://people.example/paul-girard")
    End Sub

End Class
