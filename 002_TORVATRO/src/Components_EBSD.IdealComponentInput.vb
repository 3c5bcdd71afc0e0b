' Lets the user define one texture component on the EBSD components form. Picking a named ideal
' component in CB_Ideal fills the label box and the three angle boxes TB_P1, TB_P0 and TB_P2, sets
' the reference-frame and citation display through refsyslink, then calls actualiseMiller. Each
' box's TextChanged handler runs checkTB and, through allFieldsValid, keeps btn_Add enabled only
' while all nine numeric boxes pass and the label is non-empty. The Euler and Miller radio
' buttons, together with CB_fibre, decide which input panels are visible. Selecting an entry in
' ListView_compo_ebsd loads that component's stored values from the PRM_comp_* arrays back into
' the same boxes, which runs the same validation again.
Imports System.Drawing.Drawing2D
Imports System.Management
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Imaging
Imports Accord.Math

Partial Public Class Components_EBSD
    Inherits Form

    ''' <summary>
    ''' Fills the label and angle boxes for the chosen preset, then sets the display group with
    ''' refsyslink. The order matters: the item text is written to TB_NAME before the Select, and
    ''' only some cases overwrite it afterwards.
    ''' </summary>
    Private Sub CB_Ideal_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles CB_Ideal.SelectedIndexChanged
        ' Switches to Euler input first, so the panel holding the angle boxes about to be filled
        ' is the visible one.
        RB_Euler.Checked = True
        ' TB_NAME_TextChanged cuts this to two characters. Cases that set no name keep that
        ' result, so "S1" stays "S1" and "A" stays "A". For "Brass" the name goes "Brass", then
        ' "Br", then "Bs". An item that matches no Case leaves the angle boxes and the reference
        ' display unchanged, but actualiseMiller still runs.
        TB_NAME.Text = CB_Ideal.SelectedItem
        Select Case CStr(CB_Ideal.SelectedItem)
            Case "Cube"
                TB_NAME.Text = "Cb"
                ' Numbers are converted to text with the current culture. Each assignment raises
                ' that box's TextChanged handler, so btn_Add is re-evaluated after every box.
                ' Between assignments, some boxes still hold the previous preset's values. Only
                ' the state after the last box reflects the new preset.
                TB_P1.Text = 0
                TB_P0.Text = 0
                TB_P2.Text = 0
                ' Cube through Taylor share display group 4: RD along X, TD along Y, ND along Z,
                ' and sample symmetry item 4.
                refsyslink(4)
            Case "Goss"
                TB_NAME.Text = "Gs"
                TB_P1.Text = 0
                TB_P0.Text = 45
                TB_P2.Text = 90
                refsyslink(4)
            Case "Brass"
                TB_NAME.Text = "Bs"
                TB_P1.Text = 35.26
                TB_P0.Text = 45
                TB_P2.Text = 90
                refsyslink(4)
            Case "Copper"
                TB_NAME.Text = "Cu"
                TB_P1.Text = 90
                TB_P0.Text = 35.26
                TB_P2.Text = 45
                refsyslink(4)
            Case "S1"
                TB_P1.Text = 56.79
                TB_P0.Text = 29.21
                TB_P2.Text = 63.43
                refsyslink(4)
            Case "S2"
                TB_P1.Text = -46.91
                TB_P0.Text = 36.7
                TB_P2.Text = 26.57
                refsyslink(4)
            Case "S3"
                TB_P1.Text = 58.98
                TB_P0.Text = 36.7
                TB_P2.Text = 63.43
                refsyslink(4)
            Case "Taylor"
                TB_NAME.Text = "Ty"
                TB_P1.Text = 90
                TB_P0.Text = 27.27
                TB_P2.Text = 45
                refsyslink(4)

            ' Group 7 only hides the frame text and citation. The sample symmetry and the second
            ' link text stay as the previous selection left them.
            Case "RotGoss"
                TB_NAME.Text = "RG"
                TB_P1.Text = 0
                TB_P0.Text = 0
                TB_P2.Text = 45
                refsyslink(7)
            Case "RotBrass"
                TB_NAME.Text = "RB"
                TB_P1.Text = 0
                TB_P0.Text = 90
                TB_P2.Text = 45
                refsyslink(7)

            ' The Alpha, Gamma and Zeta presets use group 5, which has the same frame axes and
            ' symmetry item as group 4 but a different citation.
            Case "Alpha1"
                TB_NAME.Text = "a1"
                TB_P1.Text = 45
                TB_P0.Text = 0
                TB_P2.Text = 0
                refsyslink(5)
            Case "Alpha2"
                TB_NAME.Text = "a2"
                TB_P1.Text = 51
                TB_P0.Text = 66
                TB_P2.Text = 43
                refsyslink(5)
            Case "Alpha3"
                TB_NAME.Text = "a3"
                TB_P1.Text = 60
                TB_P0.Text = 55
                TB_P2.Text = 45
                refsyslink(5)
            Case "Gamma1"
                TB_NAME.Text = "g1"
                TB_P1.Text = 90
                TB_P0.Text = 55
                TB_P2.Text = 45
                refsyslink(5)
            Case "Gamma2"
                TB_NAME.Text = "g2"
                TB_P1.Text = 90
                TB_P0.Text = 63
                TB_P2.Text = 45
                refsyslink(5)
            Case "Zeta"
                TB_NAME.Text = "z"
                TB_P1.Text = 0
                TB_P0.Text = 90
                TB_P2.Text = 45
                refsyslink(5)

            ' The presets from here to B use group 1: SD along X, ND along Y, TD along Z, and
            ' sample symmetry item 0.
            Case "A1*"
                TB_NAME.Text = "A1"
                TB_P1.Text = 35.26
                TB_P0.Text = 45
                TB_P2.Text = 0
                refsyslink(1)
            Case "A2*"
                TB_NAME.Text = "A2"
                TB_P1.Text = 144.74
                TB_P0.Text = 45
                TB_P2.Text = 0
                refsyslink(1)
            Case "Abar"
                TB_NAME.Text = "Ab"
                TB_P1.Text = 180
                TB_P0.Text = 35.26
                TB_P2.Text = 45
                refsyslink(1)
            Case "A"
                TB_P1.Text = 0
                TB_P0.Text = 35.26
                TB_P2.Text = 45
                refsyslink(1)
            Case "C"
                TB_P1.Text = 90
                TB_P0.Text = 45
                TB_P2.Text = 0
                refsyslink(1)
            Case "Bbar"
                TB_NAME.Text = "Bb"
                TB_P1.Text = 180
                TB_P0.Text = 54.74
                TB_P2.Text = 45
                refsyslink(1)
            Case "B"
                TB_P1.Text = 0
                TB_P0.Text = 54.74
                TB_P2.Text = 45
                refsyslink(1)
            ' The D, E, F, J and T presets use group 2, which has group 1's frame and symmetry
            ' with a different citation.
            Case "D1"
                TB_P1.Text = 125.26
                TB_P0.Text = 45
                TB_P2.Text = 0
                refsyslink(2)
            Case "D2"
                TB_P1.Text = 54.74
                TB_P0.Text = 45
                TB_P2.Text = 0
                refsyslink(2)
            Case "E1"
                TB_P1.Text = 39.2
                TB_P0.Text = 65.9
                TB_P2.Text = 26.6
                refsyslink(2)
            Case "E2"
                TB_P1.Text = 90
                TB_P0.Text = 35.26
                TB_P2.Text = 45
                refsyslink(2)
            Case "F"
                TB_P1.Text = 180
                TB_P0.Text = 45
                TB_P2.Text = 0
                refsyslink(2)
            Case "J1"
                TB_P1.Text = 30
                TB_P0.Text = 54.74
                TB_P2.Text = 45
                refsyslink(2)
            Case "J2"
                TB_P1.Text = 90
                TB_P0.Text = 54.74
                TB_P2.Text = 45
                refsyslink(2)
            Case "T"
                TB_P1.Text = 46.5
                TB_P0.Text = 55.3
                TB_P2.Text = 17.1
                refsyslink(2)
            ' The RH presets use group 6: RD along X, ND along Y, TD along Z, and symmetry item 4.
            Case "RH1"
                TB_NAME.Text = "H1"
                TB_P1.Text = 24
                TB_P0.Text = 90
                TB_P2.Text = 30
                refsyslink(6)
            Case "RH2"
                TB_NAME.Text = "H2"
                TB_P1.Text = 156
                TB_P0.Text = 90
                TB_P2.Text = 30
                refsyslink(6)
        End Select
        ' Runs once the angle boxes hold their final values, for every selection, including items
        ' that matched no Case.
        actualiseMiller()
    End Sub

    ''' <summary>
    ''' Writing the shortened text raises this event again. The second pass sees at most two
    ''' characters and stops, so the truncation cannot recurse further.
    ''' </summary>
    Private Sub TB_NAME_TextChanged(sender As Object, e As EventArgs) Handles TB_NAME.TextChanged
        If TB_NAME.Text.Length > 2 Then
            TB_NAME.Text = TB_NAME.Text.Substring(0, 2)
        End If

        ' An empty label disables Add. A non-empty one re-enables it only if every angle and index
        ' box passes its check.
        If TB_NAME.Text = "" Then
            TB_NAME.BackColor = Color.OrangeRed
            btn_Add.Enabled = False
        Else
            TB_NAME.BackColor = Color.DodgerBlue
            btn_Add.Enabled = allFieldsValid()
        End If


    End Sub


    ''' <summary>
    ''' List mode enables the component list and shows the rotation control. Leaving it disables and
    ''' hides them again.
    ''' </summary>
    Private Sub RB_list_CheckedChanged(sender As Object, e As EventArgs) Handles RB_list.CheckedChanged
        If RB_list.Checked Then
            CB_Components.Enabled = True
            lbl_ECAE_rot.Visible = True
            NUD_rot_ECAE.Visible = True
        Else
            CB_Components.Enabled = False
            lbl_ECAE_rot.Visible = False
            NUD_rot_ECAE.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The preset combo box can be used only while single-component mode is checked.
    ''' </summary>
    Private Sub RB_single_CheckedChanged(sender As Object, e As EventArgs) Handles RB_single.CheckedChanged
        If RB_single.Checked Then
            CB_Ideal.Enabled = True
        Else
            CB_Ideal.Enabled = False
        End If
    End Sub

    Private Sub TB_Mh_TextChanged(sender As Object, e As EventArgs) Handles TB_Mh.TextChanged
        ' btn_Add is enabled only while every box, and the label, holds a valid value.
        If checkTB(TB_Mh.Text, -10000, 10000, sender) Then
            btn_Add.Enabled = allFieldsValid()
        Else
            btn_Add.Enabled = False
        End If
    End Sub

    Private Sub TB_Mk_TextChanged(sender As Object, e As EventArgs) Handles TB_Mk.TextChanged
        If checkTB(TB_Mk.Text, -10000, 10000, sender) Then
            btn_Add.Enabled = allFieldsValid()
        Else
            btn_Add.Enabled = False
        End If
    End Sub

    Private Sub TB_Ml_TextChanged(sender As Object, e As EventArgs) Handles TB_Ml.TextChanged
        If checkTB(TB_Ml.Text, -10000, 10000, sender) Then
            btn_Add.Enabled = allFieldsValid()
        Else
            btn_Add.Enabled = False
        End If
    End Sub

    Private Sub TB_Mu_TextChanged(sender As Object, e As EventArgs) Handles TB_Mu.TextChanged
        If checkTB(TB_Mu.Text, -10000, 10000, sender) Then
            btn_Add.Enabled = allFieldsValid()
        Else
            btn_Add.Enabled = False
        End If
    End Sub

    Private Sub TB_Mv_TextChanged(sender As Object, e As EventArgs) Handles TB_Mv.TextChanged
        If checkTB(TB_Mv.Text, -10000, 10000, sender) Then
            btn_Add.Enabled = allFieldsValid()
        Else
            btn_Add.Enabled = False
        End If
    End Sub

    Private Sub TB_Mw_TextChanged(sender As Object, e As EventArgs) Handles TB_Mw.TextChanged
        If checkTB(TB_Mw.Text, -10000, 10000, sender) Then
            btn_Add.Enabled = allFieldsValid()
        Else
            btn_Add.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The angle boxes use the same bounds, -10000 to 10000, as the index boxes. No tighter angle
    ''' range is enforced here.
    ''' </summary>
    Private Sub TB_P1_TextChanged(sender As Object, e As EventArgs) Handles TB_P1.TextChanged
        If checkTB(TB_P1.Text, -10000, 10000, sender) Then
            btn_Add.Enabled = allFieldsValid()
        Else
            btn_Add.Enabled = False
        End If
    End Sub

    Private Sub TB_P0_TextChanged(sender As Object, e As EventArgs) Handles TB_P0.TextChanged
        If checkTB(TB_P0.Text, -10000, 10000, sender) Then
            btn_Add.Enabled = allFieldsValid()
        Else
            btn_Add.Enabled = False
        End If
    End Sub

    Private Sub TB_P2_TextChanged(sender As Object, e As EventArgs) Handles TB_P2.TextChanged
        If checkTB(TB_P2.Text, -10000, 10000, sender) Then
            btn_Add.Enabled = allFieldsValid()
        Else
            btn_Add.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Checks the boxes in the listed order and returns False at the first one that fails checkTB.
    ''' Each box is passed as the sender, so every box is rechecked, not just the one whose event
    ''' fired. The label is tested last.
    ''' </summary>
    Private Function allFieldsValid() As Boolean
        For Each tb As TextBox In {TB_Mh, TB_Mk, TB_Ml, TB_Mu, TB_Mv, TB_Mw, TB_P1, TB_P0, TB_P2}
            If Not checkTB(tb.Text, -10000, 10000, tb) Then Return False
        Next
        Return TB_NAME.Text <> ""
    End Function

    ''' <summary>
    ''' This handler and RB_Miller_CheckedChanged have identical bodies. Switching between the two
    ''' radio buttons raises CheckedChanged on both, so the layout is computed twice from the
    ''' current checks, and the same result comes out either way. Toggling CB_fibre alone does not
    ''' reach this code.
    ''' </summary>
    Private Sub RB_Euler_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Euler.CheckedChanged
        If RB_Euler.Checked Then
            panel_euler.Visible = True
            If CB_fibre.Checked Then
                Panel_euler_fibre.Visible = True
            Else
                Panel_euler_fibre.Visible = False
            End If
            Panel_miller.Visible = False
            Panel_miller_fibre.Visible = False
        End If
        ' In Miller mode the fibre checkbox chooses between the plain and fibre Miller panels;
        ' exactly one of the two is shown.
        If RB_Miller.Checked Then
            panel_euler.Visible = False
            If CB_fibre.Checked Then
                Panel_miller.Visible = False
                Panel_miller_fibre.Visible = True
            Else
                Panel_miller.Visible = True
                Panel_miller_fibre.Visible = False
            End If
        End If
    End Sub

    Private Sub RB_Miller_CheckedChanged(sender As Object, e As EventArgs) Handles RB_Miller.CheckedChanged
        If RB_Euler.Checked Then
            panel_euler.Visible = True
            If CB_fibre.Checked Then
                Panel_euler_fibre.Visible = True
            Else
                Panel_euler_fibre.Visible = False
            End If
            Panel_miller.Visible = False
            Panel_miller_fibre.Visible = False
        End If
        If RB_Miller.Checked Then
            panel_euler.Visible = False
            If CB_fibre.Checked Then
                Panel_miller.Visible = False
                Panel_miller_fibre.Visible = True
            Else
                Panel_miller.Visible = True
                Panel_miller_fibre.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Codes 1 to 6 write the sample frame axes to TB_ref, the citation to LinkLabel1 and the
    ''' document location to LinkLabel2, then show TB_ref and LinkLabel1. LinkLabel2's visibility is
    ''' not changed here. Codes 1 to 3 select sample symmetry item 0 and codes 4 to 6 select item 4,
    ''' so CB_SampleSymIdeal must hold at least five items. Any value outside 1 to 7 changes
    ''' nothing.
    ''' </summary>
    Private Sub refsyslink(codeid As Integer)
        Select Case codeid
            Case 1
                TB_ref.Text = "SD||X - TD||Z - ND||Y"
                LinkLabel1.Text = "L. S. Tóth, P. Gilormini, J. J. Jonas" & vbCr & "Acta Metallurgica 1988, 36, pp.3077-3091"
                LinkLabel2.Text = "http://www.texture-docs.example/help/tgj88.pdf"
                LinkLabel1.Visible = True
                TB_ref.Visible = True
                ' Selecting the object at index 0 has the same effect as setting SelectedIndex to
                ' 0.
                CB_SampleSymIdeal.SelectedItem = CB_SampleSymIdeal.Items.Item(0)
            Case 2
                TB_ref.Text = "SD||X - TD||Z - ND||Y"
                LinkLabel1.Text = "J. Baczynski, J. J. Jonas" & vbCr & "Acta Materialia 1996, 44, pp.4273-4288"
                LinkLabel2.Text = "http://www.texture-docs.example/help/bj96.pdf"
                LinkLabel1.Visible = True
                TB_ref.Visible = True
                CB_SampleSymIdeal.SelectedItem = CB_SampleSymIdeal.Items.Item(0)
            Case 3
                TB_ref.Text = "SD||X - TD||Z - ND||Y"
                LinkLabel1.Text = "B. Nordara, L. S. Tóth, K. W. Neale" & vbCr & "Acta Materialia 2007, 55, pp.2695-2705"
                LinkLabel2.Text = "http://www.texture-docs.example/help/btn07a.pdf"
                LinkLabel1.Visible = True
                TB_ref.Visible = True
                CB_SampleSymIdeal.SelectedItem = CB_SampleSymIdeal.Items.Item(0)
            Case 4
                TB_ref.Text = "RD||X - TD||Y - ND||Z"
                LinkLabel1.Text = "Y. Zhou, K. W. Neale, L. S. Tóth" & vbCr & "Acta Metallurgica 1991, 11, pp.2921-2930"
                LinkLabel2.Text = "http://www.texture-docs.example/help/znt91.pdf"
                LinkLabel1.Visible = True
                TB_ref.Visible = True
                CB_SampleSymIdeal.SelectedItem = CB_SampleSymIdeal.Items.Item(4)
            Case 5
                TB_ref.Text = "RD||X - TD||Y - ND||Z"
                LinkLabel1.Text = "M. Hölscher, D. Raabe, K. Lücke" & vbCr & "Steel Research 1991, 62, pp.567-575"
                LinkLabel2.Text = "http://www.texture-docs.example/help/hrl91.pdf"
                LinkLabel1.Visible = True
                TB_ref.Visible = True
                CB_SampleSymIdeal.SelectedItem = CB_SampleSymIdeal.Items.Item(4)
            Case 6
                TB_ref.Text = "RD||X - TD||Z - ND||Y"
                LinkLabel1.Text = "B. Nordara, S. Biswas, D. I. Kim, L. S. Tóth, S. Suwas" & vbCr & "Acta Materialia 2009, 57, pp.5061-5077"
                LinkLabel2.Text = "http://www.texture-docs.example/help/bbk09.pdf"
                LinkLabel1.Visible = True
                TB_ref.Visible = True
                CB_SampleSymIdeal.SelectedItem = CB_SampleSymIdeal.Items.Item(4)
            ' Hiding leaves TB_ref, LinkLabel2 and the symmetry choice holding their previous
            ' values.
            Case 7 'bunge 2 angles
                LinkLabel1.Visible = False
                TB_ref.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' ItemSelectionChanged is raised both when an item is selected and when it is deselected, so
    ''' deselecting an entry also reloads its values. The index is checked only against
    ''' PRM_comp_color; the other PRM_comp_* arrays must be at least as long.
    ''' </summary>
    Private Sub ListView1_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListView_compo_ebsd.ItemSelectionChanged
        Dim i As Integer = e.ItemIndex
        ' With three stored colours, index 3 or higher loads nothing.
        If i < PRM_comp_color.Length Then
            ' Switches to Euler input before loading, matching the preset handler, so the angle
            ' panel is the one shown.
            RB_Euler.Checked = True
            Btn_color.BackColor = PRM_comp_color(i)
            ' Stored names longer than two characters are cut down by TB_NAME_TextChanged.
            TB_NAME.Text = PRM_comp_name(i).ToString
            ' NumericUpDown.Value throws ArgumentOutOfRangeException when the value lies outside
            ' Minimum to Maximum, so the stored phase and spread must fit the controls' ranges.
            NUDPhase.Value = PRM_comp_phase(i)

            NUD_Spread.Value = PRM_comp_misor(i)
            ' The index and angle arrays are two-dimensional: the first index, 0 to 2, picks the
            ' vector component and the second picks the stored component. Each assignment raises
            ' that box's validation handler, so btn_Add reflects the loaded values once the last
            ' box is written.
            TB_Mu.Text = PRM_comp_uvw(0, i).ToString
            TB_Mv.Text = PRM_comp_uvw(1, i).ToString
            TB_Mw.Text = PRM_comp_uvw(2, i).ToString
            TB_Mh.Text = PRM_comp_hkl(0, i).ToString
            TB_Mk.Text = PRM_comp_hkl(1, i).ToString
            TB_Ml.Text = PRM_comp_hkl(2, i).ToString
            TB_P1.Text = PRM_comp_eul(0, i).ToString
            TB_P0.Text = PRM_comp_eul(1, i).ToString
            TB_P2.Text = PRM_comp_eul(2, i).ToString
        End If
    End Sub

End Class
