' Prepares the pole figure form from the current sample phase: it sets the colour-channel list for
' the data source, builds a default set of reflections for the phase's crystal symmetry and gives
' every display control a starting value. initval_Figure_Poles works in a fixed order: colour
' channels per TORVATRO_TYPE, removal of earlier "REC" figures, space group lookup, one new figure
' per default reflection, the reflection grid, then colour bars, contour levels, projection
' choices and the direct projection step size. Data is shared with the rest of the class through
' Lo_xipf_trace (its figure list, NBpolefigure and Lo_Sample.la_Phase), les_spaces_groupes and
' Texturex_Succes. A symmetry with no case, or an error not caught by the inner handlers, closes
' the form with Texturex_Succes set to False.
Partial Public Class Pole_Figures
    Inherits Form

    ''' <summary>
    ''' Needs Lo_xipf_trace with a sample phase whose Spatial_Grp is a 1-based index into
    ''' les_spaces_groupes; a Spatial_Grp of 0 or one past the table ends in the outer Catch.
    ''' </summary>
    Public Sub initval_Figure_Poles()
        Try
            ' Starting view: stereographic projection and azimuth and inclination steps of 1.
            RBtn_Stereo.Checked = True
            NUD_azi.Value = 1
            NUD_inc.Value = 1

            ' Errors in the per-type setup are ignored so the reflection setup still runs. An
            ' unmatched TORVATRO_TYPE leaves the colour-channel list as it was.
            Try
                ' For CLMN data the trace takes its ODF from lo_CLMN, and the sample is given that
                ' ODF's phase, so later steps that read Lo_Sample.la_Phase see the CLMN phase.
                If TORVATRO_TYPE = "CLMN" Then
                    Lo_xipf_trace.l_ODF = lo_CLMN
                    Lo_xipf_trace.Lo_Sample.la_Phase = lo_CLMN.la_phase
                    ' These reads run before any list is rebuilt, so if the phase is missing they
                    ' throw and the inner Catch skips the rest of this branch.
                    Dim aa1 As Integer = Lo_xipf_trace.l_ODF.la_phase.SystemCrist
                    Dim aa2 As Integer = Lo_xipf_trace.Lo_Sample.la_Phase.Laue_Grp

                End If

                If TORVATRO_TYPE = "EBSD" Then
                    Dim aa1 As Integer = Lo_xipf_trace.Lo_Sample.la_Phase.SystemCrist
                    Dim aa2 As Integer = Lo_xipf_trace.Lo_Sample.la_Phase.Laue_Grp

                    ' The list is cleared first so that calling this method again does not append
                    ' a second copy of the entries.
                    CB_colorchannel.Items.Clear()
                    CB_colorchannel.Items.Add("Current Map")
                    CB_colorchannel.Items.Add("Phi1")
                    CB_colorchannel.Items.Add("Phi")
                    CB_colorchannel.Items.Add("Phi2")
                    CB_colorchannel.Items.Add("Vol. Fraction")
                    CB_colorchannel.Items.Add("Channel 1")
                    CB_colorchannel.Items.Add("Channel 2")
                    CB_colorchannel.Items.Add("Channel 3")
                    CB_colorchannel.Items.Add("Channel 4")
                    CB_colorchannel.Items.Add("Channel 5")
                    ' Index 0 is "Current Map" in the EBSD and E_3D lists.
                    CB_colorchannel.SelectedItem = CB_colorchannel.Items(0)
                End If

                If TORVATRO_TYPE = "E_3D" Then
                    Dim aa1 As Integer = Lo_xipf_trace.Lo_Sample.la_Phase.SystemCrist
                    Dim aa2 As Integer = Lo_xipf_trace.Lo_Sample.la_Phase.Laue_Grp

                    CB_colorchannel.Items.Clear()
                    CB_colorchannel.Items.Add("Current Map")
                    CB_colorchannel.Items.Add("Phi1")
                    CB_colorchannel.Items.Add("Phi")
                    CB_colorchannel.Items.Add("Phi2")
                    CB_colorchannel.Items.Add("Vol. Fraction")
                    CB_colorchannel.Items.Add("Channel 1")
                    CB_colorchannel.Items.Add("Channel 2")
                    CB_colorchannel.Items.Add("Channel 3")
                    CB_colorchannel.Items.Add("Channel 4")
                    CB_colorchannel.Items.Add("Channel 5")
                    CB_colorchannel.SelectedItem = CB_colorchannel.Items(0)
                End If

                ' ORLI has no "Current Map" entry, so every entry sits one place lower than in the
                ' EBSD list.
                If TORVATRO_TYPE = "ORLI" Then
                    Dim aa1 As Integer = Lo_xipf_trace.Lo_Sample.la_Phase.SystemCrist
                    Dim aa2 As Integer = Lo_xipf_trace.Lo_Sample.la_Phase.Laue_Grp

                    CB_colorchannel.Items.Clear()
                    CB_colorchannel.Items.Add("Phi1")
                    CB_colorchannel.Items.Add("Phi")
                    CB_colorchannel.Items.Add("Phi2")
                    CB_colorchannel.Items.Add("Vol. Fraction")
                    CB_colorchannel.Items.Add("Channel 1")
                    CB_colorchannel.Items.Add("Channel 2")
                    CB_colorchannel.Items.Add("Channel 3")
                    CB_colorchannel.Items.Add("Channel 4")
                    CB_colorchannel.Items.Add("Channel 5")
                    ' With "Current Map" absent, index 3 is "Vol. Fraction".
                    CB_colorchannel.SelectedItem = CB_colorchannel.Items(3)
                End If

                If TORVATRO_TYPE = "VPSC" Then
                    Dim aa1 As Integer = Lo_xipf_trace.Lo_Sample.la_Phase.SystemCrist
                    Dim aa2 As Integer = Lo_xipf_trace.Lo_Sample.la_Phase.Laue_Grp

                    CB_colorchannel.Items.Clear()
                    CB_colorchannel.Items.Add("Phi1")
                    CB_colorchannel.Items.Add("Phi")
                    CB_colorchannel.Items.Add("Phi2")
                    CB_colorchannel.Items.Add("Vol. Fraction")
                    ' VPSC keeps the three angles and "Vol. Fraction" but replaces the five
                    ' numbered channels with its own quantities; index 3 is still "Vol. Fraction".
                    CB_colorchannel.Items.Add("Taylor_Factor")
                    CB_colorchannel.Items.Add("Plastic_Power")
                    CB_colorchannel.Items.Add("Omega_1")
                    CB_colorchannel.Items.Add("Omega_2")
                    CB_colorchannel.Items.Add("Omega_3")
                    CB_colorchannel.SelectedItem = CB_colorchannel.Items(3)

                End If

            Catch ex As Exception

            End Try

            ' Figures of type "REC" from an earlier call are removed before new ones are added.
            ' The loop runs backwards so RemoveAt never shifts an entry not yet checked: with 5
            ' figures it tests indexes 4, 3, 2, 1, 0 in turn.
            For ipf = Lo_xipf_trace.Les_figure_pole.Count To 1 Step -1
                If Lo_xipf_trace.Les_figure_pole(ipf - 1).PF_Type = "REC" Then Lo_xipf_trace.Les_figure_pole.RemoveAt(ipf - 1)

            Next

            Try

                ' Or evaluates both sides, so an empty table still indexes into it and throws;
                ' that exception, like a table that is Nothing, ends in the Catch, which reloads
                ' the table as well. The table is reloaded too when the entry for this space group
                ' has an empty SYM.
                If les_spaces_groupes.Length < 1 Or les_spaces_groupes(Lo_xipf_trace.Lo_Sample.la_Phase.Spatial_Grp - 1).SYM.Length < 1 Then
                    read_space_groupe()
                End If

            Catch ex As Exception
                read_space_groupe()
            End Try

            ' The crystal system of the phase is overwritten with the lattice stored for its space
            ' group, so it always matches the table just checked.
            Lo_xipf_trace.Lo_Sample.la_Phase.SystemCrist = les_spaces_groupes(Lo_xipf_trace.Lo_Sample.la_Phase.Spatial_Grp - 1).Reseau

            ' The SYM code of the space group picks how many figures to create and their default
            ' reflections; each supported case appends NBpolefigure new figures, all typed "REC".
            Select Case les_spaces_groupes(Lo_xipf_trace.Lo_Sample.la_Phase.Spatial_Grp - 1).SYM
                Case "O" ' Laue groupe m3m : Rectangular
                    ' NBpolefigure takes its value from the spin box, so the control and the trace
                    ' hold the same count.
                    NUDNbPole.Value = 4
                    Lo_xipf_trace.NBpolefigure = NUDNbPole.Value

                    ' Each new Pole_Figure is appended after any figures that were not of type
                    ' "REC".
                    For ipoles = 0 To Lo_xipf_trace.NBpolefigure - 1
                        Dim lapole As New Pole_Figure
                        lapole.PF_Type = "REC"
                        Lo_xipf_trace.Les_figure_pole.Add(lapole)
                    Next


                    With Lo_xipf_trace

                        ' Item(0) onwards addresses the list from its start, so these writes reach
                        ' the new figures only when the removal loop left the list empty. Only hkl
                        ' indexes 0, 1 and 3 are written here, and only those three are shown in
                        ' the grid; the cubic defaults are 111, 100, 110 and 112.
                        .Les_figure_pole.Item(0).hkl(0) = 1
                        .Les_figure_pole.Item(0).hkl(1) = 1
                        .Les_figure_pole.Item(0).hkl(3) = 1

                        .Les_figure_pole.Item(1).hkl(0) = 1
                        .Les_figure_pole.Item(1).hkl(1) = 0
                        .Les_figure_pole.Item(1).hkl(3) = 0

                        .Les_figure_pole.Item(2).hkl(0) = 1
                        .Les_figure_pole.Item(2).hkl(1) = 1
                        .Les_figure_pole.Item(2).hkl(3) = 0

                        .Les_figure_pole.Item(3).hkl(0) = 1
                        .Les_figure_pole.Item(3).hkl(1) = 1
                        .Les_figure_pole.Item(3).hkl(3) = 2

                    End With

                ' The "T" group has no default set: the user is told, and the form closes before
                ' any figure is added.
                Case "T" ' Laue groupe m-3 : Not implemented

                    Dim msgboxaction As DialogResult
                    Dim message As String = "This crystal symmetry ""T"" is not yet implemented in TORVATRO pole figure calculation."
                    Dim Yes As Boolean = False, cancel As Boolean = False
                    Dim msgbox_CloseWindow As New MessageBox(message, Yes, cancel, "echec")
                    msgboxaction = msgbox_CloseWindow.ShowDialog

                    ' Texturex_Succes = False tells the caller that setup failed; Exit Sub stops
                    ' the rest of the setup from running on the closing form.
                    Texturex_Succes = False
                    Close()
                    Exit Sub

                ' Both hexagonal groups 6/mmm and 6/m get six figures, with the same defaults 100,
                ' 002, 101, 110, 103 and 112 in the three shown indexes.
                Case "D6" ' Laue groupe 6/mmm    : Hexagonal

                    NUDNbPole.Value = 6
                    Lo_xipf_trace.NBpolefigure = NUDNbPole.Value

                    For ipoles = 0 To Lo_xipf_trace.NBpolefigure - 1
                        Dim lapole As New Pole_Figure
                        lapole.PF_Type = "REC"
                        Lo_xipf_trace.Les_figure_pole.Add(lapole)
                    Next

                    With Lo_xipf_trace

                        .Les_figure_pole.Item(0).hkl(0) = 1
                        .Les_figure_pole.Item(0).hkl(1) = 0
                        .Les_figure_pole.Item(0).hkl(3) = 0

                        .Les_figure_pole.Item(1).hkl(0) = 0
                        .Les_figure_pole.Item(1).hkl(1) = 0
                        .Les_figure_pole.Item(1).hkl(3) = 2

                        .Les_figure_pole.Item(2).hkl(0) = 1
                        .Les_figure_pole.Item(2).hkl(1) = 0
                        .Les_figure_pole.Item(2).hkl(3) = 1


                        .Les_figure_pole.Item(3).hkl(0) = 1
                        .Les_figure_pole.Item(3).hkl(1) = 1
                        .Les_figure_pole.Item(3).hkl(3) = 0

                        .Les_figure_pole.Item(4).hkl(0) = 1
                        .Les_figure_pole.Item(4).hkl(1) = 0
                        .Les_figure_pole.Item(4).hkl(3) = 3

                        .Les_figure_pole.Item(5).hkl(0) = 1
                        .Les_figure_pole.Item(5).hkl(1) = 1
                        .Les_figure_pole.Item(5).hkl(3) = 2

                    End With

                Case "C6" ' Laue groupe 6/m      : Hexagonal

                    NUDNbPole.Value = 6
                    Lo_xipf_trace.NBpolefigure = NUDNbPole.Value

                    For ipoles = 0 To Lo_xipf_trace.NBpolefigure - 1
                        Dim lapole As New Pole_Figure
                        lapole.PF_Type = "REC"
                        Lo_xipf_trace.Les_figure_pole.Add(lapole)
                    Next

                    With Lo_xipf_trace

                        .Les_figure_pole.Item(0).hkl(0) = 1
                        .Les_figure_pole.Item(0).hkl(1) = 0
                        .Les_figure_pole.Item(0).hkl(3) = 0

                        .Les_figure_pole.Item(1).hkl(0) = 0
                        .Les_figure_pole.Item(1).hkl(1) = 0
                        .Les_figure_pole.Item(1).hkl(3) = 2


                        .Les_figure_pole.Item(2).hkl(0) = 1
                        .Les_figure_pole.Item(2).hkl(1) = 0
                        .Les_figure_pole.Item(2).hkl(3) = 1

                        .Les_figure_pole.Item(3).hkl(0) = 1
                        .Les_figure_pole.Item(3).hkl(1) = 1
                        .Les_figure_pole.Item(3).hkl(3) = 0

                        .Les_figure_pole.Item(4).hkl(0) = 1
                        .Les_figure_pole.Item(4).hkl(1) = 0
                        .Les_figure_pole.Item(4).hkl(3) = 3

                        .Les_figure_pole.Item(5).hkl(0) = 1
                        .Les_figure_pole.Item(5).hkl(1) = 1
                        .Les_figure_pole.Item(5).hkl(3) = 2

                    End With

                ' Both trigonal groups get four figures, starting with 001 and followed by 100,
                ' 110 and 112.
                Case "D3" ' Laue groupe 3m1      : Hexagonal
                    NUDNbPole.Value = 4
                    Lo_xipf_trace.NBpolefigure = NUDNbPole.Value

                    For ipoles = 0 To Lo_xipf_trace.NBpolefigure - 1
                        Dim lapole As New Pole_Figure
                        lapole.PF_Type = "REC"
                        Lo_xipf_trace.Les_figure_pole.Add(lapole)
                    Next

                    With Lo_xipf_trace

                        .Les_figure_pole.Item(0).hkl(0) = 0
                        .Les_figure_pole.Item(0).hkl(1) = 0
                        .Les_figure_pole.Item(0).hkl(3) = 1

                        .Les_figure_pole.Item(1).hkl(0) = 1
                        .Les_figure_pole.Item(1).hkl(1) = 0
                        .Les_figure_pole.Item(1).hkl(3) = 0

                        .Les_figure_pole.Item(2).hkl(0) = 1
                        .Les_figure_pole.Item(2).hkl(1) = 1
                        .Les_figure_pole.Item(2).hkl(3) = 0

                        .Les_figure_pole.Item(3).hkl(0) = 1
                        .Les_figure_pole.Item(3).hkl(1) = 1
                        .Les_figure_pole.Item(3).hkl(3) = 2

                    End With


                Case "C3" ' Laue groupe -3       : Hexagonal
                    NUDNbPole.Value = 4
                    Lo_xipf_trace.NBpolefigure = NUDNbPole.Value

                    For ipoles = 0 To Lo_xipf_trace.NBpolefigure - 1
                        Dim lapole As New Pole_Figure
                        lapole.PF_Type = "REC"
                        Lo_xipf_trace.Les_figure_pole.Add(lapole)
                    Next

                    With Lo_xipf_trace

                        .Les_figure_pole.Item(0).hkl(0) = 0
                        .Les_figure_pole.Item(0).hkl(1) = 0
                        .Les_figure_pole.Item(0).hkl(3) = 1

                        .Les_figure_pole.Item(1).hkl(0) = 1
                        .Les_figure_pole.Item(1).hkl(1) = 0
                        .Les_figure_pole.Item(1).hkl(3) = 0

                        .Les_figure_pole.Item(2).hkl(0) = 1
                        .Les_figure_pole.Item(2).hkl(1) = 1
                        .Les_figure_pole.Item(2).hkl(3) = 0

                        .Les_figure_pole.Item(3).hkl(0) = 1
                        .Les_figure_pole.Item(3).hkl(1) = 1
                        .Les_figure_pole.Item(3).hkl(3) = 2

                    End With

                ' The tetragonal groups, like the cubic group and 2/m, get 111, 100, 110 and 112.
                Case "D4" ' Laue groupe 4/mmm    : Rectangular
                    NUDNbPole.Value = 4
                    Lo_xipf_trace.NBpolefigure = NUDNbPole.Value

                    For ipoles = 0 To Lo_xipf_trace.NBpolefigure - 1
                        Dim lapole As New Pole_Figure
                        lapole.PF_Type = "REC"
                        Lo_xipf_trace.Les_figure_pole.Add(lapole)
                    Next


                    With Lo_xipf_trace

                        .Les_figure_pole.Item(0).hkl(0) = 1
                        .Les_figure_pole.Item(0).hkl(1) = 1
                        .Les_figure_pole.Item(0).hkl(3) = 1

                        .Les_figure_pole.Item(1).hkl(0) = 1
                        .Les_figure_pole.Item(1).hkl(1) = 0
                        .Les_figure_pole.Item(1).hkl(3) = 0

                        .Les_figure_pole.Item(2).hkl(0) = 1
                        .Les_figure_pole.Item(2).hkl(1) = 1
                        .Les_figure_pole.Item(2).hkl(3) = 0

                        .Les_figure_pole.Item(3).hkl(0) = 1
                        .Les_figure_pole.Item(3).hkl(1) = 1
                        .Les_figure_pole.Item(3).hkl(3) = 2

                    End With

                Case "C4" ' Laue groupe 4/m      : Rectangular
                    NUDNbPole.Value = 4
                    Lo_xipf_trace.NBpolefigure = NUDNbPole.Value

                    For ipoles = 0 To Lo_xipf_trace.NBpolefigure - 1
                        Dim lapole As New Pole_Figure
                        lapole.PF_Type = "REC"
                        Lo_xipf_trace.Les_figure_pole.Add(lapole)
                    Next


                    With Lo_xipf_trace

                        .Les_figure_pole.Item(0).hkl(0) = 1
                        .Les_figure_pole.Item(0).hkl(1) = 1
                        .Les_figure_pole.Item(0).hkl(3) = 1

                        .Les_figure_pole.Item(1).hkl(0) = 1
                        .Les_figure_pole.Item(1).hkl(1) = 0
                        .Les_figure_pole.Item(1).hkl(3) = 0

                        .Les_figure_pole.Item(2).hkl(0) = 1
                        .Les_figure_pole.Item(2).hkl(1) = 1
                        .Les_figure_pole.Item(2).hkl(3) = 0

                        .Les_figure_pole.Item(3).hkl(0) = 1
                        .Les_figure_pole.Item(3).hkl(1) = 1
                        .Les_figure_pole.Item(3).hkl(3) = 2

                    End With

                ' For mmm the first figure is 111 and the other three are the three axes 100, 010
                ' and 001.
                Case "D2" ' Laue groupe mmm      : Rectangular
                    NUDNbPole.Value = 4
                    Lo_xipf_trace.NBpolefigure = NUDNbPole.Value

                    For ipoles = 0 To Lo_xipf_trace.NBpolefigure - 1
                        Dim lapole As New Pole_Figure
                        lapole.PF_Type = "REC"
                        Lo_xipf_trace.Les_figure_pole.Add(lapole)
                    Next


                    With Lo_xipf_trace

                        .Les_figure_pole.Item(0).hkl(0) = 1
                        .Les_figure_pole.Item(0).hkl(1) = 1
                        .Les_figure_pole.Item(0).hkl(3) = 1

                        .Les_figure_pole.Item(1).hkl(0) = 1
                        .Les_figure_pole.Item(1).hkl(1) = 0
                        .Les_figure_pole.Item(1).hkl(3) = 0

                        .Les_figure_pole.Item(2).hkl(0) = 0
                        .Les_figure_pole.Item(2).hkl(1) = 1
                        .Les_figure_pole.Item(2).hkl(3) = 0

                        .Les_figure_pole.Item(3).hkl(0) = 0
                        .Les_figure_pole.Item(3).hkl(1) = 0
                        .Les_figure_pole.Item(3).hkl(3) = 1

                    End With

                Case "C2" ' Laue groupe 2/m      : Rectangular
                    NUDNbPole.Value = 4
                    Lo_xipf_trace.NBpolefigure = NUDNbPole.Value

                    For ipoles = 0 To Lo_xipf_trace.NBpolefigure - 1
                        Dim lapole As New Pole_Figure
                        lapole.PF_Type = "REC"
                        Lo_xipf_trace.Les_figure_pole.Add(lapole)
                    Next


                    With Lo_xipf_trace

                        .Les_figure_pole.Item(0).hkl(0) = 1
                        .Les_figure_pole.Item(0).hkl(1) = 1
                        .Les_figure_pole.Item(0).hkl(3) = 1

                        .Les_figure_pole.Item(1).hkl(0) = 1
                        .Les_figure_pole.Item(1).hkl(1) = 0
                        .Les_figure_pole.Item(1).hkl(3) = 0

                        .Les_figure_pole.Item(2).hkl(0) = 1
                        .Les_figure_pole.Item(2).hkl(1) = 1
                        .Les_figure_pole.Item(2).hkl(3) = 0

                        .Les_figure_pole.Item(3).hkl(0) = 1
                        .Les_figure_pole.Item(3).hkl(1) = 1
                        .Les_figure_pole.Item(3).hkl(3) = 2


                    End With

                ' For the triclinic group only the three axes are used, and the direct projection
                ' is chosen at once.
                Case "C1" ' Laue groupe -1       : Triclinic

                    ' This is the only branch that sets Texturex_Succes to True; the other
                    ' supported branches leave it as it was.
                    Texturex_Succes = True

                    RB_DirProj.Checked = True

                    NUDNbPole.Value = 3
                    Lo_xipf_trace.NBpolefigure = NUDNbPole.Value

                    For ipoles = 0 To Lo_xipf_trace.NBpolefigure - 1
                        Dim lapole As New Pole_Figure
                        lapole.PF_Type = "REC"
                        Lo_xipf_trace.Les_figure_pole.Add(lapole)
                    Next


                    With Lo_xipf_trace

                        .Les_figure_pole.Item(0).hkl(0) = 1
                        .Les_figure_pole.Item(0).hkl(1) = 0
                        .Les_figure_pole.Item(0).hkl(3) = 0

                        .Les_figure_pole.Item(1).hkl(0) = 0
                        .Les_figure_pole.Item(1).hkl(1) = 1
                        .Les_figure_pole.Item(1).hkl(3) = 0

                        .Les_figure_pole.Item(2).hkl(0) = 0
                        .Les_figure_pole.Item(2).hkl(1) = 0
                        .Les_figure_pole.Item(2).hkl(3) = 1

                    End With


                ' Any other SYM code is reported through the custom MessageBox and again through
                ' MsgBox, then the form closes without adding figures.
                Case Else

                    Dim msgboxaction As DialogResult
                    Dim message As String = "This crystal symmetry " & les_spaces_groupes(Lo_xipf_trace.Lo_Sample.la_Phase.Spatial_Grp - 1).SYM & " is not yet implemented in TORVATRO pole figure calculation."
                    Dim Yes As Boolean = False, cancel As Boolean = False
                    Dim msgbox_CloseWindow As New MessageBox(message, Yes, cancel, "echec")
                    msgboxaction = msgbox_CloseWindow.ShowDialog

                    MsgBox("This crystal symmetry " & les_spaces_groupes(Lo_xipf_trace.Lo_Sample.la_Phase.Spatial_Grp - 1).SYM & " is not yet implemented in TORVATRO pole figure calculation.")
                    Texturex_Succes = False
                    Close()
                    ' The textures panel on the EBSD interface is enabled again before leaving, so
                    ' that the user can retry from there; the "T" branch does not do this.
                    EBSD_Interface.Panel_Textures.Enabled = True
                    Exit Sub

            End Select

            ' One column per figure and three rows, one for each hkl index shown. With six
            ' hexagonal figures the columns are headed "# 1" to "# 6", each 30 pixels wide and not
            ' sortable, so their order stays that of Les_figure_pole.
            With DataGridView_PoleFig
                .RowCount = 3
                .ColumnCount = Lo_xipf_trace.NBpolefigure
                For imap = 0 To Lo_xipf_trace.NBpolefigure - 1
                    .Columns(imap).HeaderText = "# " & (imap + 1).ToString
                    .Columns(imap).Width = 30
                    .Columns(imap).SortMode = DataGridViewColumnSortMode.NotSortable

                    ' Rows 0, 1 and 2 show hkl(0), hkl(1) and hkl(3) in that order; index 2 has no
                    ' row.
                    .Rows(0).Cells(imap).Value = Lo_xipf_trace.Les_figure_pole(imap).hkl(0)
                    .Rows(1).Cells(imap).Value = Lo_xipf_trace.Les_figure_pole(imap).hkl(1)
                    .Rows(2).Cells(imap).Value = Lo_xipf_trace.Les_figure_pole(imap).hkl(3)

                    ' Each first-row cell is selected in turn, which marks the whole first row
                    ' once the loop ends.
                    .Rows(0).Cells(imap).Selected = True

                Next

            End With
            ' CtrlGrid_Pole_Fig runs only after the grid has been filled from the new figures.
            CtrlGrid_Pole_Fig()

            ' Display toggles: no Wulff net, but axes, reference system and colour bar are shown,
            ' and the contours are filled with lines of thickness 1.
            ToolStripBtn_Wulf.Checked = False
            ToolStripBtn_axes.Checked = True

            ToolStripBtn_RefSys.Checked = True
            ToolStripBtn_axes.Checked = True
            ToolStripBtn_colorbar.Checked = True
            CB_Filled.Checked = True
            NUD_LineThick.Value = 1


            ' The pole figure and direct projection colour bars share the "TORVATRO_EXT" scale. The
            ' levels bar is black and white, with the boolean flag set to True. All three use a
            ' 300 x 100 size and the colours currently chosen on the Colorbars form.
            colorbar_PoleFig = Get_Colorbars_Structure(300, 100, "TORVATRO_EXT", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
            ' Each bar's horizontal image is stretched over its button, so a 300 x 100 image fits
            ' any button size.
            btn_colorbar_PoleFig.BackgroundImage = colorbar_PoleFig.Image_Colorbar_H
            btn_colorbar_PoleFig.BackgroundImageLayout = ImageLayout.Stretch

            colorbar_PoleFig_Levels = Get_Colorbars_Structure(300, 100, "BLACKANDWHITE", True, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
            btn_colorbar_PoleFig_Levels.BackgroundImage = colorbar_PoleFig_Levels.Image_Colorbar_H
            btn_colorbar_PoleFig_Levels.BackgroundImageLayout = ImageLayout.Stretch

            colorbar_PoleFig_DirectProj = Get_Colorbars_Structure(300, 100, "TORVATRO_EXT", False, Colorbars.btn_color1.BackColor, Colorbars.btn_color2.BackColor, Colorbars.btn_monochrome.BackColor, "linear")
            btn_colorbar_PoleFig_Direct_Proj.BackgroundImage = colorbar_PoleFig_DirectProj.Image_Colorbar_H
            btn_colorbar_PoleFig_Direct_Proj.BackgroundImageLayout = ImageLayout.Stretch

            ' The default contours are 12 levels between 0.7 and 4.0. actualiselevel receives
            ' these values together with the current increment and the first texture evolution
            ' choice, and actualise_Panel_levels is called with the same limits, so the levels
            ' panel matches the spin boxes.
            NUD_nblevel.Value = 12
            NUD_maxlevel.Value = 4.0
            NUD_minlevel.Value = 0.7
            CB_evol_Textures.SelectedItem = CB_evol_Textures.Items(0)
            actualiselevel(NUD_nblevel.Value, NUD_maxlevel.Value, NUD_minlevel.Value, NUD_Increment.Value, CB_evol_Textures.SelectedItem)
            actualise_Panel_levels(NUD_maxlevel.Value, NUD_minlevel.Value)

            ' Texture components are hidden at first, with a default symbol size of 8.
            ToolStrip_Compo.Checked = False
            CB_ShowCompo_Only.Checked = False
            NUD_compsize.Value = 8

            RB_Points.Checked = True

            ' The ODF choice is enabled first so that only the triclinic check below can disable
            ' it.
            RB_ODF.Enabled = True
            ' The direct projection starts checked when EBSD data has been selected, and cleared
            ' otherwise.
            If Lo_xipf_trace.Data_Selected_EBSD = True Then
                RB_DirProj.Checked = True
            Else
                RB_DirProj.Checked = False
            End If

            ' This test reads the SYM of the phase itself, not the table entry used above. For
            ' "C1" the direct projection is forced on and the ODF choice is turned off, whatever
            ' the EBSD selection gave.
            If Lo_xipf_trace.Lo_Sample.la_Phase.SYM = "C1" Then
                RB_DirProj.Checked = True
                RB_ODF.Enabled = False
            End If

            ' Default marker size for the direct projection.
            NUD_directSize.Value = 4
            ' This runs after the per-type choices above. Types other than ORLI and VPSC start on
            ' the first entry; ORLI and VPSC keep the "Vol. Fraction" picked earlier, if their
            ' choice above was reached.
            If CB_colorchannel.SelectedIndex < 0 OrElse (TORVATRO_TYPE <> "ORLI" AndAlso TORVATRO_TYPE <> "VPSC") Then
                CB_colorchannel.SelectedItem = CB_colorchannel.Items(0)
            End If

            ' A step size stored on the trace from an earlier call is reused when it is at least
            ' 1; Math.Max keeps the value at 1 or more.
            If Lo_xipf_trace.DirProj_Stepsize >= 1 Then
                NUD_DirtProj_StepSize.Value = Math.Max(1, Lo_xipf_trace.DirProj_Stepsize)
            Else
                If lo_EBSD IsNot Nothing Then
                    ' Without a stored step size, the step grows with the number of pixels so that
                    ' large maps plot fewer points. For example, 50,000 pixels falls in 10000 To
                    ' 100000 and gives a step of 10; exactly 100,000 also gives 10, while 100,001
                    ' gives 100. A count of zero or less falls in Is < 1000 and gives 1.
                    Select Case lo_EBSD.nbpix
                        Case Is < 1000
                            NUD_DirtProj_StepSize.Value = 1
                        Case 1000 To 9999
                            NUD_DirtProj_StepSize.Value = 2
                        Case 10000 To 100000
                            NUD_DirtProj_StepSize.Value = 10
                        Case Is > 100000
                            NUD_DirtProj_StepSize.Value = 100
                    End Select
                Else
                    ' With no EBSD data every point is used.
                    NUD_DirtProj_StepSize.Value = 1
                End If

            End If
            ' The local value label starts empty until the user picks a point.
            lbl_localval.Text = ""

            ' Taille_Initiale is the last step, after every control has been filled.
            Taille_Initiale()
        Catch ex As Exception
            ' Any error during setup disposes and closes the form, so a partly initialised window
            ' is never left open; Load then stops, as for an unsupported symmetry.
            Texturex_Succes = False
            MyBase.Dispose()
            Me.Close()
        End Try

    End Sub

End Class
