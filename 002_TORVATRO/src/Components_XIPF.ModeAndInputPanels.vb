' Handles the form's events that switch which input panels are shown and how the mode buttons
' look. The EBSD mode button recolours both mode buttons, shows the EBSD panel and resets the
' spread spinner. The Euler and Miller radio buttons and the fibre check box each call
' mets_les_bons_panel, which picks the orientation-entry panels from the current state of those
' three controls. A separate radio button switches the Miller fibre label between direction and
' plane indices.
Partial Public Class Components_XIPF
    Inherits System.Windows.Forms.Form

    ''''''''''''''
    '   Buttons  '
    ''''''''''''''

    ' EBSD mode
    Private Sub btn_Mode_EBSD_Click(sender As Object, e As EventArgs) Handles btn_Mode_EBSD.Click
        ' GreenYellow marks the active mode and DodgerBlue the inactive one.
        btn_Mode_ODF.ForeColor = Color.DodgerBlue
        btn_Mode_ODF.FlatAppearance.BorderColor = Color.DodgerBlue
        btn_Mode_EBSD.ForeColor = Color.GreenYellow
        btn_Mode_EBSD.FlatAppearance.BorderColor = Color.GreenYellow

        Panel_EBSD.Visible = True

        ' The range is set before Value, so 20 already lies inside 0–360 when it is assigned and
        ' cannot fall outside the spinner's bounds.
        NUD_Spread.Minimum = 0
        NUD_Spread.Maximum = 360
        NUD_Spread.Value = 20

        ' The nearest option is shown for EBSD and hidden for ORLI; for any other TORVATRO_TYPE its
        ' visibility stays as it was.
        If TORVATRO_TYPE = "EBSD" Then
            CB_nearest.Visible = True
        End If
        If TORVATRO_TYPE = "ORLI" Then
            CB_nearest.Visible = False
        End If

    End Sub

    ''''''''''''''''
    '   check box  '
    ''''''''''''''''

    Private Sub RB_Euler_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Euler.CheckedChanged
        ' Both radio buttons raise CheckedChanged on a switch, so this routine runs twice, but it
        ' only sets visibilities and gives the same result either way.
        mets_les_bons_panel()
    End Sub
    Private Sub RB_Miller_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Miller.CheckedChanged
        mets_les_bons_panel()
    End Sub
    Private Sub CB_fibre_CheckedChanged(sender As Object, e As EventArgs) Handles CB_fibre.CheckedChanged
        mets_les_bons_panel()
        ' Sample-symmetry choices are hidden while a fibre is being entered.
        If CB_fibre.Checked = True Then
            lbl_compo_sample_sym.Visible = False
            CB_SampleSymIdeal.Visible = False
        Else
            lbl_compo_sample_sym.Visible = True
            CB_SampleSymIdeal.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' If neither radio button is checked, no panel visibility changes.
    ''' </summary>
    Private Sub mets_les_bons_panel()
        'teste quel radio button est cliquer et met le bon panel
        If RB_Euler.Checked = True Then
            panel_euler.Visible = True
            If CB_fibre.Checked = True Then
                Panel_euler_fibre.Visible = True
            Else
                Panel_euler_fibre.Visible = False
            End If

            Panel_miller.Visible = False
            Panel_miller_fibre.Visible = False

        End If
        If RB_Miller.Checked = True Then
            panel_euler.Visible = False
            If CB_fibre.Checked = True Then
                Panel_miller.Visible = False
                Panel_miller_fibre.Visible = True
            Else
                Panel_miller.Visible = True
                Panel_miller_fibre.Visible = False
            End If
        End If
    End Sub

    Private Sub RB_mil_fibre_direction_CheckedChanged(sender As Object, e As EventArgs) Handles RB_mil_fibre_direction.CheckedChanged
        ' u, v, w are direction indices and h, k, l are plane indices.
        If RB_mil_fibre_direction.Checked = True Then
            Lbl_miller_fibre_indices.Text = "u, v, w"
        Else
            Lbl_miller_fibre_indices.Text = "h, k, l"
        End If
    End Sub

    Private Sub RB_fibre_Mil_CheckedChanged(sender As Object, e As EventArgs)
    End Sub

    ''''''''''''
    ' Lin k lab 
    '''''''''''
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        'fait en sorte que le lien devienne violac avec le visited true
        LinkLabel1.Links(LinkLabel1.Links.IndexOf(e.Link)).Visited = True
        System.Diagnostics.Process.Start(LinkLabel2.Text)
    End Sub

End Class
