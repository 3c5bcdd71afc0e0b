' Gathers, per crystal phase, the elastic and slip- or twin-mode data used by the viscoplastic
' setup, and mirrors it into the form's controls. SS_famille holds one deformation mode.
' mater_struct holds a whole phase: its per-mode arrays run parallel to name_mode and carry
' nmodesx entries. Choosing a phase number (1-based, so index Value - 1 into material,
' lo_EBSD.les_phases and list_SS_famille) reloads the controls. The module-level count nbcomp is
' kept equal to the rows shown in ListView1, so btn_remove always drops the newest mode from both
' list_SS_famille and the view together.
Partial Public Class FDDM_EVPFFT
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parameters of a single deformation mode; les_SS lists the individual systems that make up
    ''' the family.
    ''' </summary>
    Public Structure SS_famille
        Dim ID As Integer
        Dim name_mode As String
        Dim modex As Integer
        Dim nsmx As Integer
        Dim nrsx As Integer
        Dim gamd0x, twshx As Single
        Dim isectwx As Integer
        Dim tau0xf, tau0xb, tau1x, thet0, thet1 As Single
        Dim hselfx, hlatex, vel0, coefk0 As Single
        Dim eta, burgers, shmod As Single
        Dim les_SS() As String
    End Structure

    ''' <summary>
    ''' Whole-phase description; each per-mode array (name_mode, nrsx, tau0xf and the rest) is
    ''' indexed by mode 0 to nmodesx - 1, and les_SS is jagged with one string array per mode.
    ''' </summary>
    Public Structure mater_struct
        Dim ID As Integer
        Dim name_phase As String
        Dim cryststruc As String
        Dim nmodesx As Integer
        Dim nmodes As Integer
        Dim mode() As Integer
        Dim crystal_axes() As Single
        Dim mode_name() As String
        Dim gas_phase As Boolean
        ''' <summary>
        ''' Fourth-rank stiffness tensor indexed (i, j, k, l), each index 0 to 2; the phase view
        ''' reads only the entries it shows in its 6x6 text-box grid.
        ''' </summary>
        Dim CC(,,,) As Single
        ''' <summary>
        ''' The value 1 selects anisotropic elasticity in the view; any other value shows it as not
        ''' anisotropic.
        ''' </summary>
        Dim anisotrope As Integer
        Dim Young As Single
        Dim Poisson As Single
        Dim name_mode() As String
        Dim modex() As Integer
        Dim nsmx() As Integer
        Dim nrsx() As Integer
        Dim gamd0x() As Single
        Dim twshx() As Single
        Dim isectwx() As Integer
        Dim tau0xf() As Single
        Dim tau0xb() As Single
        Dim tau1x() As Single
        Dim thet0() As Single
        Dim thet1() As Single
        Dim hselfx() As Single
        Dim hlatex() As Single
        Dim vel0() As Single
        Dim coefk0() As Single
        Dim eta() As Single
        Dim burgers() As Single
        Dim shmod() As Single
        Dim les_SS()() As String
        Dim hardenning As String
        Dim KOCKS_param() As Single
    End Structure

    Private Delegate Sub AppendOutputTextDelegate(ByVal text As String)
#Region "comportement_phase"
    Private Sub btn_remove_Click(sender As Object, e As EventArgs) Handles btn_remove.Click
        ' With no mode left, nbcomp is 0 and the click does nothing, so it never asks for index
        ' -1.
        If nbcomp > 0 Then
            ' Both removals use nbcomp - 1, which only matches the last row while nbcomp equals
            ' the number of entries in the list and in ListView1.
            list_SS_famille(NUD_phase_material.Value - 1).RemoveAt(nbcomp - 1)
            ListView1.Items.RemoveAt(nbcomp - 1)
            nbcomp = nbcomp - 1
        End If
    End Sub
#End Region

#Region "phase_material"
    Private Sub NUD_phase_material_ValueChanged(sender As Object, e As EventArgs) Handles NUD_phase_material.ValueChanged
        ' The phase label comes from the EBSD phase list even when no material is defined yet, so
        ' that list must cover every index the spinner allows.
        lbl_phase_name.Text = lo_EBSD.les_phases(NUD_phase_material.Value - 1).Nom
        Try
            ' check_material tells whether this phase already has a stored material; if not, the
            ' else branch shows an empty mode list.
            If check_material(NUD_phase_material.Value - 1) = True Then

                If material(NUD_phase_material.Value - 1).gas_phase = True Then
                    CB_Gaz_phase.Checked = 1
                Else
                    CB_Gaz_phase.Checked = 0

                End If
                CB_Material.SelectedItem = material(NUD_phase_material.Value - 1).name_phase.ToString
                Combo_crystal_structure.SelectedItem = material(NUD_phase_material.Value - 1).cryststruc.ToString

                With material(NUD_phase_material.Value - 1)
                End With

                ' nbcomp is reset to the stored mode count so btn_remove keeps working on the rows
                ' listed just below.
                nbcomp = material(NUD_phase_material.Value - 1).nmodesx
                ListView1.Clear()
                For k = 0 To material(NUD_phase_material.Value - 1).nmodesx - 1
                    ListView1.Items.Add(material(NUD_phase_material.Value - 1).name_mode(k))
                Next
                ' Only mode 0's parameters are shown in the spinners; other modes keep their
                ' stored values but are not shown. A stored value outside a spinner's
                ' Minimum/Maximum throws, and the catch then ends the refresh early.
                NUD_strainrate_sens.Value = material(NUD_phase_material.Value - 1).nrsx(0)
                NUD_gamma0.Value = material(NUD_phase_material.Value - 1).gamd0x(0)
                NUD_strength.Value = material(NUD_phase_material.Value - 1).tau0xf(0)

                NUD_tau0xb.Value = material(NUD_phase_material.Value - 1).tau0xb(0)
                NUD_tau1x.Value = material(NUD_phase_material.Value - 1).tau1x(0)
                NUD_thet0.Value = material(NUD_phase_material.Value - 1).thet0(0)
                NUD_thet1.Value = material(NUD_phase_material.Value - 1).thet1(0)

                nud_q1.Value = material(NUD_phase_material.Value - 1).hselfx(0)
                nud_q2.Value = material(NUD_phase_material.Value - 1).hlatex(0)
                nud_q3.Value = material(NUD_phase_material.Value - 1).vel0(0)
                nud_q4.Value = material(NUD_phase_material.Value - 1).coefk0(0)

                NUD_eta.Value = material(NUD_phase_material.Value - 1).eta(0)
                NUD_Burgers.Value = material(NUD_phase_material.Value - 1).burgers(0)
                NUD_shmod.Value = material(NUD_phase_material.Value - 1).shmod(0)

                If material(NUD_phase_material.Value - 1).anisotrope = 1 Then
                    RB_mat_el_anisotrope.Checked = True
                Else
                    RB_mat_el_anisotrope.Checked = False
                End If
                ' Young and the CC entries are stored 1000 times larger than shown, so a stored
                ' 200000 shows as 200.
                TB_YOUNG.Text = (material(NUD_phase_material.Value - 1).Young / 1000).ToString
                TB_Poisson.Text = material(NUD_phase_material.Value - 1).Poisson.ToString
                ' The grid TB_velIJ shows CC(pair(I), pair(J)) / 1000, with index pairs 0→(0,0),
                ' 1→(1,1), 2→(2,2), 3→(1,2), 4→(0,2), 5→(0,1). For example, TB_vel34 shows
                ' CC(1,2,0,2).
                TB_vel00.Text = material(NUD_phase_material.Value - 1).CC(0, 0, 0, 0) / 1000
                TB_vel10.Text = material(NUD_phase_material.Value - 1).CC(1, 1, 0, 0) / 1000
                TB_vel20.Text = material(NUD_phase_material.Value - 1).CC(2, 2, 0, 0) / 1000
                TB_vel01.Text = material(NUD_phase_material.Value - 1).CC(0, 0, 1, 1) / 1000
                TB_vel11.Text = material(NUD_phase_material.Value - 1).CC(1, 1, 1, 1) / 1000
                TB_vel21.Text = material(NUD_phase_material.Value - 1).CC(2, 2, 1, 1) / 1000
                TB_vel02.Text = material(NUD_phase_material.Value - 1).CC(0, 0, 2, 2) / 1000
                TB_vel12.Text = material(NUD_phase_material.Value - 1).CC(1, 1, 2, 2) / 1000
                TB_vel22.Text = material(NUD_phase_material.Value - 1).CC(2, 2, 2, 2) / 1000
                TB_vel03.Text = material(NUD_phase_material.Value - 1).CC(0, 0, 1, 2) / 1000
                TB_vel04.Text = material(NUD_phase_material.Value - 1).CC(0, 0, 0, 2) / 1000
                TB_vel05.Text = material(NUD_phase_material.Value - 1).CC(0, 0, 0, 1) / 1000
                TB_vel13.Text = material(NUD_phase_material.Value - 1).CC(1, 1, 1, 2) / 1000
                TB_vel14.Text = material(NUD_phase_material.Value - 1).CC(1, 1, 0, 2) / 1000
                TB_vel15.Text = material(NUD_phase_material.Value - 1).CC(1, 1, 0, 1) / 1000
                TB_vel23.Text = material(NUD_phase_material.Value - 1).CC(2, 2, 1, 2) / 1000
                TB_vel24.Text = material(NUD_phase_material.Value - 1).CC(2, 2, 0, 2) / 1000
                TB_vel25.Text = material(NUD_phase_material.Value - 1).CC(2, 2, 0, 1) / 1000
                TB_vel30.Text = material(NUD_phase_material.Value - 1).CC(1, 2, 0, 0) / 1000
                TB_vel40.Text = material(NUD_phase_material.Value - 1).CC(0, 2, 0, 0) / 1000
                TB_vel50.Text = material(NUD_phase_material.Value - 1).CC(0, 1, 0, 0) / 1000
                TB_vel31.Text = material(NUD_phase_material.Value - 1).CC(1, 2, 1, 1) / 1000
                TB_vel41.Text = material(NUD_phase_material.Value - 1).CC(0, 2, 1, 1) / 1000
                TB_vel51.Text = material(NUD_phase_material.Value - 1).CC(0, 1, 1, 1) / 1000
                TB_vel32.Text = material(NUD_phase_material.Value - 1).CC(1, 2, 2, 2) / 1000
                TB_vel42.Text = material(NUD_phase_material.Value - 1).CC(0, 2, 2, 2) / 1000
                TB_vel52.Text = material(NUD_phase_material.Value - 1).CC(0, 1, 2, 2) / 1000
                TB_vel33.Text = material(NUD_phase_material.Value - 1).CC(1, 2, 1, 2) / 1000
                TB_vel43.Text = material(NUD_phase_material.Value - 1).CC(0, 2, 1, 2) / 1000
                TB_vel53.Text = material(NUD_phase_material.Value - 1).CC(0, 1, 1, 2) / 1000
                TB_vel34.Text = material(NUD_phase_material.Value - 1).CC(1, 2, 0, 2) / 1000
                TB_vel44.Text = material(NUD_phase_material.Value - 1).CC(0, 2, 0, 2) / 1000
                TB_vel54.Text = material(NUD_phase_material.Value - 1).CC(0, 1, 0, 2) / 1000
                TB_vel35.Text = material(NUD_phase_material.Value - 1).CC(1, 2, 0, 1) / 1000
                TB_vel45.Text = material(NUD_phase_material.Value - 1).CC(0, 2, 0, 1) / 1000
                TB_vel55.Text = material(NUD_phase_material.Value - 1).CC(0, 1, 0, 1) / 1000

                Label_lasym.Text = lo_EBSD.les_phases(NUD_phase_material.Value - 1).SystemCrist
                ' The mode combo box is refilled for this phase's crystal system first, so the
                ' loop below can look for the stored first mode among the new items.
                inti_combobox_SS(Label_lasym.Text)
                For Each element As Object In CB_Ideal.Items

                    ' Whichever item equals name_mode(0) becomes the selection; with no match, the
                    ' selection is left as it was after the refill.
                    If element = material(NUD_phase_material.Value - 1).name_mode(0) Then
                        CB_Ideal.SelectedItem = (element)
                    End If
                Next

            Else
                Label_lasym.Text = lo_EBSD.les_phases(NUD_phase_material.Value - 1).SystemCrist
                inti_combobox_SS(Label_lasym.Text)
                ' An undefined phase starts with no modes, so the counter and the list are cleared
                ' together.
                nbcomp = 0
                ListView1.Clear()
            End If
        Catch ex As Exception

        End Try


    End Sub
#End Region

#Region "Loading/ Saving  file"

#End Region

    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' The clicked link is marked visited, and the page is then opened in the default browser.
        LinkLabel3.Links(LinkLabel3.Links.IndexOf(e.Link)).Visited = True
        'Call the Process.Start method to open the default browser 
        'with a URL:
        System.Diagnostics.Process.Start("https://scholar.example/citations?user=author-profile")
    End Sub


End Class
