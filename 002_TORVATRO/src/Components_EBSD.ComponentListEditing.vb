' Manages the form's list of texture components. Each component is a slot at the same index across
' the shared PRM_comp_* arrays, counted by nbcomp and mirrored by the ListView item at that index.
' Adding appends a slot to the arrays, fills it from the form, and rolls the arrays back if any
' field fails to convert; removing drops the last slot. Modify and rotate rewrite the focused slot
' in place, with rotation going from Euler angles to a matrix and back, and then rebuild that
' item's label from the arrays. Recoloring reassigns colors by list index and pushes them to the
' chart's first series.
Imports TORVATRO.Public_Functions
Imports TORVATRO.ModulepublicDeclarations
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Environment
Imports System.Collections.Concurrent


Partial Public Class Components_EBSD
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rotates component id's orientation by the angle in degrees from RotationAngle about the axis
    ''' in the three axis boxes. It then overwrites the component's Euler angles and the Miller
    ''' indices derived from them. The axis boxes are disabled while it runs and re-enabled before
    ''' each of its three returns.
    ''' </summary>
    Private Sub Rot_Comp(ByVal id As Integer)
        TBRotAx1.Enabled = False
        TBRotAx2.Enabled = False
        TBRotAx3.Enabled = False
        Dim rot_ang, rot_ax1, rot_ax2, rot_ax3, phi1, PHI, phi2 As Single
        Dim axes(2, 2) As Single
        Dim g(2, 2) As Single, g_rot(2, 2) As Single
        Dim rot_euler As ModulepublicDeclarations.TripletEuler


        ' These text-to-Single conversions use the current culture. Empty or non-numeric text
        ' throws here, and the component is left untouched.
        Try
            rot_ang = RotationAngle.Text
            rot_ax1 = TBRotAx1.Text
            rot_ax2 = TBRotAx2.Text
            rot_ax3 = TBRotAx3.Text
        Catch ex As Exception
            MsgBox("Check the rotation angle and axis please", MsgBoxStyle.Information, "A T E X - Info")
            TBRotAx1.Enabled = True
            TBRotAx2.Enabled = True
            TBRotAx3.Enabled = True
            Exit Sub
        End Try
        ' Angles of 1e-6 degrees or less in magnitude count as no rotation and nothing is
        ' recomputed, so a zero axis is only rejected when there is a real angle.
        If Math.Abs(rot_ang) > 0.000001 Then
            If rot_ax1 = 0 And rot_ax2 = 0 And rot_ax3 = 0 Then
                MsgBox("Check the rotation axis please", MsgBoxStyle.Information, "A T E X - Info")
                TBRotAx1.Enabled = True
                TBRotAx2.Enabled = True
                TBRotAx3.Enabled = True
                Exit Sub
            End If

            ' Normalizes the axis to unit length. For example, (1, 1, 0) has length about 1.4142
            ' and becomes about (0.7071, 0.7071, 0). The zero-axis check above keeps ht from being
            ' zero.
            Dim ht As Single
            ht = Math.Sqrt(rot_ax1 * rot_ax1 + rot_ax2 * rot_ax2 + rot_ax3 * rot_ax3)
            rot_ax1 = rot_ax1 / ht
            rot_ax2 = rot_ax2 / ht
            rot_ax3 = rot_ax3 / ht

            ' Stored Euler angles are in degrees, while the matrix helpers receive radians.
            phi1 = PRM_comp_eul(0, id) * Math.PI / 180
            PHI = PRM_comp_eul(1, id) * Math.PI / 180
            phi2 = PRM_comp_eul(2, id) * Math.PI / 180
            rot_ang = rot_ang * Math.PI / 180

            axes = Public_Functions.ROTW(rot_ax1, rot_ax2, rot_ax3, rot_ang)

            g = Public_Functions.EULER(phi1, PHI, phi2)

            ' Computes g_rot = axes · gᵀ: element (k, i) sums axes(k, j) · g(i, j), so g enters
            ' transposed through its index order rather than through an explicit transpose.
            For k = 0 To 2
                For i = 0 To 2
                    g_rot(k, i) = 0
                    For j = 0 To 2
                        g_rot(k, i) = g_rot(k, i) + axes(k, j) * g(i, j)
                    Next j
                Next i
            Next k
            rot_euler = Public_Functions.MatToEul(g_rot)

            ' Writes the rotated orientation back in degrees, replacing the component's previous
            ' Euler angles.
            PRM_comp_eul(0, id) = rot_euler.fi1 * 180 / Math.PI
            PRM_comp_eul(1, id) = rot_euler.fi * 180 / Math.PI
            PRM_comp_eul(2, id) = rot_euler.fi2 * 180 / Math.PI

            ' Reads the just-stored degrees back as radians, so hkl and uvw are derived from
            ' exactly the values the list shows.
            phi1 = PRM_comp_eul(0, id) * Math.PI / 180
            PHI = PRM_comp_eul(1, id) * Math.PI / 180
            phi2 = PRM_comp_eul(2, id) * Math.PI / 180
            ' hkl is (sin φ2 sin Φ, cos φ2 sin Φ, cos Φ) and uvw is the matching direction triple,
            ' each scaled by 100 and rounded by CInt with ties to even. For example, Euler (0, 0,
            ' 0) gives hkl (0, 0, 100) and uvw (100, 0, 0), while Φ = 90° with φ1 = φ2 = 0 gives
            ' hkl (0, 100, 0).
            PRM_comp_hkl(0, id) = CInt(Math.Sin(phi2) * Math.Sin(PHI) * 100)
            PRM_comp_hkl(1, id) = CInt(Math.Cos(phi2) * Math.Sin(PHI) * 100)
            PRM_comp_hkl(2, id) = CInt(Math.Cos(PHI) * 100)
            PRM_comp_uvw(0, id) = CInt((Math.Cos(phi1) * Math.Cos(phi2) - Math.Sin(phi1) * Math.Sin(phi2) * Math.Cos(PHI)) * 100)
            PRM_comp_uvw(1, id) = CInt((-Math.Cos(phi1) * Math.Sin(phi2) - Math.Sin(phi1) * Math.Cos(phi2) * Math.Cos(PHI)) * 100)
            PRM_comp_uvw(2, id) = CInt(Math.Sin(phi1) * Math.Sin(PHI) * 100)

        End If
        TBRotAx1.Enabled = True
        TBRotAx2.Enabled = True
        TBRotAx3.Enabled = True

    End Sub
    ''' <summary>
    ''' Appends one component built from the form's current values, but only when the Euler, Miller
    ''' or single mode is selected; otherwise it does nothing. The parallel arrays grow by one first
    ''' so index nbcomp - 1 can be written. The try block then either fills that slot and adds a
    ''' ListView item, or shrinks the arrays back.
    ''' </summary>
    Public Sub vazy_components()
        If RB_Euler.Checked = True Or RB_Miller.Checked = True Or RB_single.Checked = True Then
            nbcomp = nbcomp + 1
            ' ReDim Preserve can only change the last dimension of the 2-D arrays, which is why
            ' the component index is always the second subscript.
            ReDim Preserve PRM_comp_color(nbcomp - 1)
            ReDim Preserve PRM_comp_name(nbcomp - 1)
            ReDim Preserve PRM_comp_uvw(2, nbcomp - 1)
            ReDim Preserve PRM_comp_hkl(2, nbcomp - 1)
            ReDim Preserve PRM_comp_eul(2, nbcomp - 1)
            ReDim Preserve PRM_comp_fibre(nbcomp - 1)
            ReDim Preserve PRM_comp_phase(nbcomp - 1)
            ReDim Preserve prm_comp_check(nbcomp - 1)
            ReDim Preserve PRM_comp_misor(nbcomp - 1)
            ReDim Preserve PRM_comp_milfibre(nbcomp - 1)
            ReDim Preserve PRM_comp_eulmax(2, nbcomp - 1)
            ReDim Preserve PRM_comp_sample_sim(nbcomp - 1)
            ReDim Preserve PRM_comp_uvw_or_hkl(2, nbcomp - 1)
            ReDim Preserve PRM_comp_axe_XYZ(2, nbcomp - 1)
            Try
            ' The active mode's actualise routine runs before any textbox is read, so the values
            ' stored below are the box contents after it returns.
            If RB_Euler.Checked = True Then
                actualiseMiller()
            ElseIf RB_Miller.Checked = True Then
                actualiseEuler()
            End If

            PRM_comp_color(nbcomp - 1) = Btn_color.BackColor

            PRM_comp_name(nbcomp - 1) = TB_NAME.Text
            PRM_comp_phase(nbcomp - 1) = Me.NUDPhase.Value
            prm_comp_check(nbcomp - 1) = True
            PRM_comp_misor(nbcomp - 1) = Me.NUD_Spread.Value
            ' SelectedItem is Nothing when no symmetry is chosen; ToString then throws, and the
            ' catch rolls the slot back.
            PRM_comp_sample_sim(nbcomp - 1) = Me.CB_SampleSymIdeal.SelectedItem.ToString
            ' Only the flag for the active mode is written here. The other flag, and both flags in
            ' single mode, keep the False that ReDim gives new elements.
            If CB_fibre.Checked = True Then
                If RB_Miller.Checked = True Then
                    PRM_comp_milfibre(nbcomp - 1) = True
                End If
                If RB_Euler.Checked = True Then
                    PRM_comp_fibre(nbcomp - 1) = True
                End If
            Else
                If RB_Miller.Checked = True Then
                    PRM_comp_milfibre(nbcomp - 1) = False

                End If
                If RB_Euler.Checked = True Then
                    PRM_comp_fibre(nbcomp - 1) = False
                End If
            End If

            ' Each assignment converts text to the array's numeric type. Any non-numeric box
            ' throws and triggers the rollback in the catch.
            PRM_comp_uvw(0, nbcomp - 1) = TB_Mu.Text
            PRM_comp_uvw(1, nbcomp - 1) = TB_Mv.Text
            PRM_comp_uvw(2, nbcomp - 1) = TB_Mw.Text

            PRM_comp_hkl(0, nbcomp - 1) = TB_Mh.Text
            PRM_comp_hkl(1, nbcomp - 1) = TB_Mk.Text
            PRM_comp_hkl(2, nbcomp - 1) = TB_Ml.Text

            PRM_comp_eul(0, nbcomp - 1) = TB_P1.Text
            PRM_comp_eul(1, nbcomp - 1) = TB_P0.Text
            PRM_comp_eul(2, nbcomp - 1) = TB_P2.Text

            ' For an Euler fibre, the three max boxes give the upper end of each angle range, and
            ' they are stored only in this case.
            If CB_fibre.Checked = True And RB_Euler.Checked = True Then
                PRM_comp_eulmax(0, nbcomp - 1) = TB_P1max.Text
                PRM_comp_eulmax(1, nbcomp - 1) = TB_P0max.Text
                PRM_comp_eulmax(2, nbcomp - 1) = TB_P2max.Text
            End If
            ' Default label layout: name: [u v w](h k l) (φ1, Φ, φ2), with the angles rounded to 2
            ' decimals, followed by spread, "Ph." phase and sample symmetry.
            lastring = PRM_comp_name(nbcomp - 1).ToString & ": [" & PRM_comp_uvw(0, nbcomp - 1).ToString & " " & PRM_comp_uvw(1, nbcomp - 1).ToString _
                & " " & PRM_comp_uvw(2, nbcomp - 1).ToString & "](" & PRM_comp_hkl(0, nbcomp - 1).ToString & " " & PRM_comp_hkl(1, nbcomp - 1).ToString _
                & " " & PRM_comp_hkl(2, nbcomp - 1).ToString & ") (" & Math.Round(PRM_comp_eul(0, nbcomp - 1), 2).ToString & ", " _
                & Math.Round(PRM_comp_eul(1, nbcomp - 1), 2).ToString & ", " & Math.Round(PRM_comp_eul(2, nbcomp - 1), 2).ToString & ") " _
                & PRM_comp_misor(nbcomp - 1).ToString & " Ph. " & PRM_comp_phase(nbcomp - 1).ToString & " " & PRM_comp_sample_sim(nbcomp - 1)
            ' For an Euler fibre, the label is replaced so each angle shows as min-max, for
            ' example 0-90 for an angle stored as 0 with a max of 90.
            If CB_fibre.Checked = True And RB_Euler.Checked = True Then
                Me.lastring = PRM_comp_name(nbcomp - 1).ToString & ": [" & PRM_comp_uvw(0, nbcomp - 1).ToString & " " & PRM_comp_uvw(1, nbcomp - 1).ToString _
                & " " & PRM_comp_uvw(2, nbcomp - 1).ToString & "](" & PRM_comp_hkl(0, nbcomp - 1).ToString & " " & PRM_comp_hkl(1, nbcomp - 1).ToString _
                & " " & PRM_comp_hkl(2, nbcomp - 1).ToString & ") (" & Math.Round(PRM_comp_eul(0, nbcomp - 1), 2).ToString & "-" & Math.Round(PRM_comp_eulmax(0, nbcomp - 1), 2).ToString _
                & ", " & Math.Round(PRM_comp_eul(1, nbcomp - 1), 2).ToString & "-" & Math.Round(PRM_comp_eulmax(1, nbcomp - 1), 2).ToString _
                & ", " & Math.Round(PRM_comp_eul(2, nbcomp - 1), 2).ToString & "-" & Math.Round(PRM_comp_eulmax(2, nbcomp - 1), 2).ToString _
                & ") " & PRM_comp_misor(nbcomp - 1).ToString & " Ph. " & PRM_comp_phase(nbcomp - 1).ToString & " " & PRM_comp_sample_sim(nbcomp - 1)

            End If

            ' For a Miller fibre, the label is built from the raw fibre and sample-axis text and
            ' replaces the labels built above. Square brackets mark a direction and parentheses a
            ' plane; // marks parallel and _|_ marks the other case.
            If CB_fibre.Checked = True And RB_Miller.Checked = True Then
                ReDim Preserve PRM_comp_uvw_or_hkl(2, nbcomp - 1)
                ReDim Preserve PRM_comp_axe_XYZ(2, nbcomp - 1)
                PRM_comp_uvw_or_hkl(0, nbcomp - 1) = TB_hu_fibre.Text
                PRM_comp_uvw_or_hkl(1, nbcomp - 1) = TB_kv_fibre.Text
                PRM_comp_uvw_or_hkl(2, nbcomp - 1) = TB_lw_fibre.Text

                PRM_comp_axe_XYZ(0, nbcomp - 1) = TB_SA_X.Text
                PRM_comp_axe_XYZ(1, nbcomp - 1) = TB_SA_Y.Text
                PRM_comp_axe_XYZ(2, nbcomp - 1) = TB_SA_Z.Text
                If RB_mil_fibre_direction.Checked = True Then
                    If RB_parallele.Checked = True Then
                        lastring = PRM_comp_name(nbcomp - 1).ToString & ": [" & TB_hu_fibre.Text & " " & TB_kv_fibre.Text _
                & " " & TB_lw_fibre.Text & "] // [" & TB_SA_X.Text & " " & TB_SA_Y.Text _
                & " " & TB_SA_Z.Text & "] " & PRM_comp_misor(nbcomp - 1).ToString & " Ph. " & PRM_comp_phase(nbcomp - 1).ToString & " " & PRM_comp_sample_sim(nbcomp - 1)

                    Else
                        lastring = PRM_comp_name(nbcomp - 1).ToString & ": [" & TB_hu_fibre.Text & " " & TB_kv_fibre.Text _
                & " " & TB_lw_fibre.Text & "] _|_ [" & TB_SA_X.Text & " " & TB_SA_Y.Text _
                & " " & TB_SA_Z.Text & "] " & PRM_comp_misor(nbcomp - 1).ToString & " Ph. " & PRM_comp_phase(nbcomp - 1).ToString & " " & PRM_comp_sample_sim(nbcomp - 1)

                    End If
                End If
                If RB_mil_fibre_plane.Checked = True Then
                    If RB_parallele.Checked = True Then
                        lastring = PRM_comp_name(nbcomp - 1).ToString & ": (" & TB_hu_fibre.Text & " " & TB_kv_fibre.Text _
                & " " & TB_lw_fibre.Text & ") // [" & TB_SA_X.Text & " " & TB_SA_Y.Text _
                & " " & TB_SA_Z.Text & "] " & PRM_comp_misor(nbcomp - 1).ToString & " Ph. " & PRM_comp_phase(nbcomp - 1).ToString & " " & PRM_comp_sample_sim(nbcomp - 1)

                    Else
                        lastring = PRM_comp_name(nbcomp - 1).ToString & ": (" & TB_hu_fibre.Text & " " & TB_kv_fibre.Text _
                & " " & TB_lw_fibre.Text & ") _|_ [" & TB_SA_X.Text & " " & TB_SA_Y.Text _
                & " " & TB_SA_Z.Text & "] " & PRM_comp_misor(nbcomp - 1).ToString & " Ph. " & PRM_comp_phase(nbcomp - 1).ToString & " " & PRM_comp_sample_sim(nbcomp - 1)

                    End If
                End If


            End If

            Catch ex As Exception
                ' Rollback undoes the increment and trims the arrays back to the previous count.
                ' When nbcomp returns to 0, the upper bound becomes -1, which yields empty arrays.
                nbcomp = nbcomp - 1
                ReDim Preserve PRM_comp_color(nbcomp - 1)
                ReDim Preserve PRM_comp_name(nbcomp - 1)
                ReDim Preserve PRM_comp_uvw(2, nbcomp - 1)
                ReDim Preserve PRM_comp_hkl(2, nbcomp - 1)
                ReDim Preserve PRM_comp_eul(2, nbcomp - 1)
                ReDim Preserve PRM_comp_fibre(nbcomp - 1)
                ReDim Preserve PRM_comp_phase(nbcomp - 1)
                ReDim Preserve prm_comp_check(nbcomp - 1)
                ReDim Preserve PRM_comp_misor(nbcomp - 1)
                ReDim Preserve PRM_comp_milfibre(nbcomp - 1)
                ReDim Preserve PRM_comp_eulmax(2, nbcomp - 1)
                ReDim Preserve PRM_comp_sample_sim(nbcomp - 1)
                ReDim Preserve PRM_comp_uvw_or_hkl(2, nbcomp - 1)
                ReDim Preserve PRM_comp_axe_XYZ(2, nbcomp - 1)
                MsgBox("Check the component values please", MsgBoxStyle.Information, "A T E X - Info")
                Exit Sub
            End Try

            ' The new item lands at index nbcomp - 1 only because ListView items stay aligned
            ' one-to-one with array slots, and the Items(nbcomp - 1) lookups below rely on that.
            ListView_compo_ebsd.Items.Add(lastring)
            ListView_compo_ebsd.Items(nbcomp - 1).ForeColor = Btn_color.BackColor
            ListView_compo_ebsd.Items(nbcomp - 1).Checked = True
            ' Builds a Texture_Component from the form controls rather than from the arrays. It
            ' gets a fixed bullet symbol, and both fibre flags are set to False whatever the fibre
            ' checkbox says.
            Dim texturecomponent As New Texture_Component
            texturecomponent.Couleur = Btn_color.BackColor
            texturecomponent.Nom = TB_NAME.Text
            texturecomponent.Symbole = "•"
            texturecomponent.Fibre = False
            texturecomponent.Num_Phase = Me.NUDPhase.Value
            texturecomponent.Checked = True
            texturecomponent.Spread = Me.NUD_Spread.Value
            texturecomponent.Miller_Fibre = False
            texturecomponent.uvw(0) = TB_Mu.Text
            texturecomponent.uvw(1) = TB_Mv.Text
            texturecomponent.uvw(2) = TB_Mw.Text
            texturecomponent.hkl(0) = TB_Mh.Text
            texturecomponent.hkl(1) = TB_Mk.Text
            texturecomponent.hkl(2) = TB_Ml.Text
            texturecomponent.Euler(0) = TB_P1.Text
            texturecomponent.Euler(1) = TB_P0.Text
            texturecomponent.Euler(2) = TB_P2.Text
            texturecomponent.Component_Sample_Symmetry = Me.CB_SampleSymIdeal.SelectedItem

        End If


    End Sub

    Private Sub btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Add.Click
        vazy_components()

    End Sub

    ''' <summary>
    ''' Removes the last component whatever is selected. nbcomp drops by one, the arrays listed are
    ''' trimmed, and any exception is swallowed.
    ''' </summary>
    Private Sub btn_remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_remove.Click
        Try
            If nbcomp > 0 Then
                nbcomp = nbcomp - 1
                ReDim Preserve PRM_comp_color(nbcomp - 1)
                ReDim Preserve PRM_comp_name(nbcomp - 1)
                ReDim Preserve PRM_comp_uvw(2, nbcomp - 1)
                ReDim Preserve PRM_comp_hkl(2, nbcomp - 1)
                ReDim Preserve PRM_comp_eul(2, nbcomp - 1)
                ReDim Preserve PRM_comp_phase(nbcomp - 1)
                ReDim Preserve PRM_comp_misor(nbcomp - 1)
                ReDim Preserve PRM_comp_eulmax(2, nbcomp - 1)
                ReDim Preserve PRM_comp_fibre(nbcomp - 1)
                ReDim Preserve PRM_comp_milfibre(nbcomp - 1)
                ReDim Preserve PRM_comp_uvw_or_hkl(2, nbcomp - 1)
                ReDim Preserve PRM_comp_axe_XYZ(2, nbcomp - 1)
                ' Items.Item(nbcomp) is the former last item, because nbcomp has already been
                ' decremented.
                ListView_compo_ebsd.Items.Remove(ListView_compo_ebsd.Items.Item(nbcomp))
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Gives every component a color from jetcolorbarold, using its index within the range 0 to nb
    ''' - 1, and applies that color to the list item text.
    ''' </summary>
    Private Sub Btn_Compcolor_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Compcolor.Click
        Dim lvi As ListViewItem
        Dim nb, k As Integer
        nb = ListView_compo_ebsd.Items.Count

        For Each lvi In ListView_compo_ebsd.Items
            PRM_comp_color(lvi.Index) = jetcolorbarold(0, nb - 1, lvi.Index)
            ListView_compo_ebsd.Items(lvi.Index).ForeColor = PRM_comp_color(lvi.Index)
        Next
        Try
            If Chart1.Series(0) IsNot Nothing Then
                k = 0
                ' Chart points are matched to checked items by order: the k-th checked item colors
                ' point k - 1, so the series must hold one point per checked component in list
                ' order. A missing series or point throws, and the exception is ignored.
                For Each lvi In ListView_compo_ebsd.CheckedItems
                    k = k + 1
                    Chart1.Series(0).Points.ElementAt(k - 1).Color = PRM_comp_color(lvi.Index)
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Overwrites the focused component with the form's values and rebuilds its label in the
    ''' default non-fibre layout. With no focused item, nothing happens.
    ''' </summary>
    Private Sub Btn_Modify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Modify.Click
        If ListView_compo_ebsd.FocusedItem Is Nothing Then
        Else
            ' The focused item's index doubles as the component index, because list items and
            ' array slots stay aligned.
            Dim id As Integer = ListView_compo_ebsd.FocusedItem.Index
            PRM_comp_color(id) = Btn_color.BackColor
            PRM_comp_name(id) = TB_NAME.Text
            PRM_comp_phase(id) = Me.NUDPhase.Value
            PRM_comp_misor(id) = Me.NUD_Spread.Value
            If RB_Euler.Checked = True Then
                actualiseMiller()
            ElseIf RB_Miller.Checked = True Then
                actualiseEuler()
            End If

            PRM_comp_uvw(0, id) = TB_Mu.Text
            PRM_comp_uvw(1, id) = TB_Mv.Text
            PRM_comp_uvw(2, id) = TB_Mw.Text

            PRM_comp_hkl(0, id) = TB_Mh.Text
            PRM_comp_hkl(1, id) = TB_Mk.Text
            PRM_comp_hkl(2, id) = TB_Ml.Text

            PRM_comp_eul(0, id) = TB_P1.Text
            PRM_comp_eul(1, id) = TB_P0.Text
            PRM_comp_eul(2, id) = TB_P2.Text

            lastring = PRM_comp_name(id).ToString & ": [" & PRM_comp_uvw(0, id).ToString & " " & PRM_comp_uvw(1, id).ToString _
               & " " & PRM_comp_uvw(2, id).ToString & "](" & PRM_comp_hkl(0, id).ToString & " " & PRM_comp_hkl(1, id).ToString _
               & " " & PRM_comp_hkl(2, id).ToString & ") (" & Math.Round(PRM_comp_eul(0, id), 2).ToString & ", " _
               & Math.Round(PRM_comp_eul(1, id), 2).ToString & ", " & Math.Round(PRM_comp_eul(2, id), 2).ToString & ") " _
               & PRM_comp_misor(id).ToString & " Ph. " & PRM_comp_phase(id).ToString & " " & PRM_comp_sample_sim(id)
            ' Only the existing item's text and color change, so its checked state is kept.
            ListView_compo_ebsd.Items(id).Text = lastring
            ListView_compo_ebsd.Items(id).ForeColor = PRM_comp_color(id)
        End If
    End Sub

    ''' <summary>
    ''' Rotates the focused component and rebuilds its label from the arrays. If Rot_Comp returns
    ''' early, the label is rebuilt from the unchanged values.
    ''' </summary>
    Private Sub Btn_Rot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Rot.Click
        If ListView_compo_ebsd.FocusedItem Is Nothing Then
        Else
            Dim id As Integer = ListView_compo_ebsd.FocusedItem.Index
            Rot_Comp(id)
            lastring = PRM_comp_name(id).ToString & ": [" & PRM_comp_uvw(0, id).ToString & " " & PRM_comp_uvw(1, id).ToString _
               & " " & PRM_comp_uvw(2, id).ToString & "](" & PRM_comp_hkl(0, id).ToString & " " & PRM_comp_hkl(1, id).ToString _
               & " " & PRM_comp_hkl(2, id).ToString & ") (" & Math.Round(PRM_comp_eul(0, id), 2).ToString & ", " _
               & Math.Round(PRM_comp_eul(1, id), 2).ToString & ", " & Math.Round(PRM_comp_eul(2, id), 2).ToString & ") " _
               & PRM_comp_misor(id).ToString & " Ph. " & PRM_comp_phase(id).ToString & " " & PRM_comp_sample_sim(id)
            ListView_compo_ebsd.Items(id).Text = lastring
            ListView_compo_ebsd.Items(id).ForeColor = PRM_comp_color(id)
        End If


    End Sub

End Class
