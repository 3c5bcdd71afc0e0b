' Fills a single-precision 3D volume with one chosen per-voxel quantity and handles the controls
' of the 3D view, the window chrome, grain detection and the texture tools. loadlesdata_EB3D
' visits every voxel in plane, row, column order and keeps a running linear index for the
' per-voxel GND arrays. A tree node click only records the map name in currentmap_EB3D, and the
' draw, redraw and X-position handlers pass that name to plot3D. leX/leY and newpoint carry the
' drag offset between mouse handlers, and leresize remembers which way the maximise button
' toggles.
Imports System.Math

Partial Public Class EBSD3D
    Inherits System.Windows.Forms.Form

#Region "forms routines"

    ''' <summary>
    ''' Reallocates the volume on each call, indexed (column, row, plane), so it starts at zero.
    ''' Keys carry a leading space. Any key not listed falls to Case Else and loads band contrast.
    ''' Keys whose Case is empty leave their voxels at 0.
    ''' </summary>
    Friend Sub loadlesdata_EB3D(ByVal laquantite As String)
        lesdata_EB3D = New Single(lo_E_3D.NbpixX - 1, lo_E_3D.NbpixY - 1, lo_E_3D.NbpixZ - 1) {}
        ' Starts at -1 and is raised before use, so the first voxel reads entry 0. Because X is
        ' innermost, voxel (c, r, p) reads entry c + r*NbpixX + p*NbpixX*NbpixY. With NbpixX=4 and
        ' NbpixY=3, voxel (1,2,1) reads 1+8+12=21. The gnd arrays therefore need
        ' NbpixX*NbpixY*NbpixZ entries.
        Dim idgrain As Integer = -1
        For numplan As Integer = 0 To lo_E_3D.NbpixZ - 1
            For numrow As Integer = 0 To lo_E_3D.NbpixY - 1
                For numcol As Integer = 0 To lo_E_3D.NbpixX - 1
                    idgrain += 1

                    Select Case laquantite
                        Case " Euler"
                            ' Scales each angle by 360 and averages the three. For F1=90, F0=45,
                            ' F2=135 this gives (0.25+0.125+0.375)/3 = 0.25.
                            lesdata_EB3D(numcol, numrow, numplan) = (lo_E_3D.lepixEuler(numcol, numrow, numplan).F1 / 360 + lo_E_3D.lepixEuler(numcol, numrow, numplan).F0 / 360 + lo_E_3D.lepixEuler(numcol, numrow, numplan).F2 / 360) / 3
                        Case " Phase"
                            lesdata_EB3D(numcol, numrow, numplan) = lo_E_3D.lepixEuler(numcol, numrow, numplan).PH 'PH
                        Case " Phi1"
                            lesdata_EB3D(numcol, numrow, numplan) = lo_E_3D.lepixEuler(numcol, numrow, numplan).F1 'F1
                        Case " Phi"
                            lesdata_EB3D(numcol, numrow, numplan) = lo_E_3D.lepixEuler(numcol, numrow, numplan).F0 'F0
                        Case " Phi2"
                            lesdata_EB3D(numcol, numrow, numplan) = lo_E_3D.lepixEuler(numcol, numrow, numplan).F2 'F2
                        Case " Band Contrast"
                            lesdata_EB3D(numcol, numrow, numplan) = lo_E_3D.lepixBCBSMA(numcol, numrow, numplan).BC ' BC
                        Case " Band Slope"
                            lesdata_EB3D(numcol, numrow, numplan) = lo_E_3D.lepixBCBSMA(numcol, numrow, numplan).BS
                        Case " MAD"
                            lesdata_EB3D(numcol, numrow, numplan) = lo_E_3D.lepixBCBSMA(numcol, numrow, numplan).MA
                        Case " IPF"
                            ' Leaves the sub on the very first voxel, so the whole freshly
                            ' allocated volume stays at zero.
                            Exit Sub

                        ' Empty cases assign nothing, so every voxel keeps the default 0 of the
                        ' new array.
                        Case " Disorientation"
                        Case " Deso From Gravity Centres"

                        Case " a11"
                            lesdata_EB3D(numcol, numrow, numplan) = gnd11(idgrain)

                        Case " a12"
                            lesdata_EB3D(numcol, numrow, numplan) = gnd12(idgrain)
                        Case " a13"
                            lesdata_EB3D(numcol, numrow, numplan) = gnd13(idgrain)
                        Case " a21"
                            lesdata_EB3D(numcol, numrow, numplan) = gnd21(idgrain)
                        Case " a22"
                            lesdata_EB3D(numcol, numrow, numplan) = gnd22(idgrain)

                        Case " a23"
                            lesdata_EB3D(numcol, numrow, numplan) = gnd23(idgrain)

                        Case " a31"
                            lesdata_EB3D(numcol, numrow, numplan) = gnd31(idgrain)
                        Case " a32"
                            lesdata_EB3D(numcol, numrow, numplan) = gnd32(idgrain)
                        Case " a33"
                            lesdata_EB3D(numcol, numrow, numplan) = gnd33(idgrain)

                        Case " ||a||"
                            lesdata_EB3D(numcol, numrow, numplan) = normgnd3D(idgrain)
                        Case " |a|"

                            lesdata_EB3D(numcol, numrow, numplan) = totalgnd3D(idgrain)
                        Case " GND11Crys"
                        Case " GND12Crys"
                        Case " GND13Crys"
                        Case " GND21Crys"
                        Case " GND22Crys"
                        Case " GND23Crys"
                        Case " GND31Crys"
                        Case " GND32Crys"
                        Case " GND33Crys"
                        Case " Size"
                        Case " Number of Neighbors"
                        Case " Grains Disorientations"
                        Case " Int. Disor. Grav. Center"
                        Case " Int. Disor. Average"

                        ' Unrecognised keys, including one without the leading space, give the
                        ' same result as " Band Contrast".
                        Case Else
                            lesdata_EB3D(numcol, numrow, numplan) = lo_E_3D.lepixBCBSMA(numcol, numrow, numplan).BC ' BC
                    End Select


                Next
            Next
        Next
    End Sub

#End Region


#Region "Graphic routines"

    ''' <summary>
    ''' Redraws the map whose name was last picked in the tree. The draw button and the X-position
    ''' control trigger the same call.
    ''' </summary>
    Private Sub Btn_redraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_redraw.Click
        lo_E_3D.plot3D(currentmap_EB3D)
    End Sub

    ''' <summary>
    ''' Fires on every value change, so each step of the control triggers a full redraw.
    ''' </summary>
    Private Sub NUD_SecOnl_Xpos_ValueChanged(sender As Object, e As EventArgs) Handles NUD_SecOnl_Xpos.ValueChanged
        lo_E_3D.plot3D(currentmap_EB3D)
    End Sub

    Private Sub Btn_EB3D_draw_map_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_EB3D_draw_map.Click
        lo_E_3D.plot3D(currentmap_EB3D)
    End Sub

    ''' <summary>
    ''' Updates the percentage label first, then rebuilds the camera from the raw slider value.
    ''' </summary>
    Private Sub TrB_Zoom_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrB_Zoom.Scroll
        lbl_zoom.Text = TrB_Zoom.Value.ToString() & " %"
        lo_E_3D.init_camera(TrB_Zoom.Value)

    End Sub

    ''' <summary>
    ''' All six shift and rotation sliders call transgroup without arguments. Only the rotation
    ''' handlers also update a degree label.
    ''' </summary>
    Private Sub TrB_shiftX_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrB_shiftX.Scroll
        lo_E_3D.transgroup()


    End Sub

    Private Sub TrB_shiftY_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrB_shiftY.Scroll
        lo_E_3D.transgroup()

    End Sub

    Private Sub TrB_shiftZ_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrB_shiftZ.Scroll
        lo_E_3D.transgroup()

    End Sub

    Private Sub TrB_X_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrB_X.Scroll
        lbl_rotX.Text = TrB_X.Value.ToString() & " °"
        lo_E_3D.transgroup()

    End Sub

    Private Sub TrB_Y_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrB_Y.Scroll
        lbl_rotY.Text = TrB_Y.Value.ToString() & " °"
        lo_E_3D.transgroup()


    End Sub

    Private Sub TrB_Z_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrB_Z.Scroll
        lbl_rotZ.Text = TrB_Z.Value.ToString() & " °"
        lo_E_3D.transgroup()


    End Sub

    ''' <summary>
    ''' Only stores the node text. Nothing is redrawn until a draw button is pressed or the
    ''' X-position control changes.
    ''' </summary>
    Private Sub TreeView1_EBSD3D_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1_EBSD3D.NodeMouseClick
        currentmap_EB3D = e.Node.Text

    End Sub

    ''' <summary>
    ''' Stores the cursor position relative to the form's top-left corner, both in screen
    ''' coordinates, so the drag below can keep that grip point under the cursor.
    ''' </summary>
    Private Sub Panel1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y

    End Sub

    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)


        ' The form follows the cursor while the left button is held. Example: with the form at
        ' (100,50) and a press at (130,60), leX=30 and leY=10. Moving the cursor to (200,90) then
        ' puts the form at (170,80).
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If

    End Sub


    ''' <summary>
    ''' Closes the form and then disposes it explicitly.
    ''' </summary>
    Private Sub Btn_Small_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' Toggles between filling the primary screen's working area and a smaller window, using
    ''' leresize as the state flag.
    ''' </summary>
    Private Sub Btn_Small_maxi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim wi As Integer
        Dim he As Integer
        If leresize = False Then
            wi = Screen.PrimaryScreen.WorkingArea.Width
            he = Screen.PrimaryScreen.WorkingArea.Height
            ' Pins the form to the origin so that the working-area size covers the screen.
            Me.Location = New Point(0, 0)
            Me.Height = he
            Me.Width = wi
            leresize = True
        Else
            he = Screen.FromControl(Me).Bounds.Size.Height
            wi = Screen.FromControl(Me).Bounds.Size.Width
            ' Shrinks the form only if its height is within 80 px of the current screen's full
            ' height. Example: 1080 bounds and a 1040 working area differ by 40, so the form
            ' becomes 940 high, narrows by 100 and moves 40 px right and down. Otherwise the size
            ' is kept. The flag is reset in both cases.
            If Abs(Me.Height - he) < 80 Then
                Me.Height -= 100
                Me.Width -= 100
                Me.Location = New Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If
            leresize = False
        End If
    End Sub


    Private Sub Btn_GrDetect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GrDetect.Click
        ' Computes disorientations only when added boundaries are requested and ttheta3DY does not
        ' yet exist. A second run reuses the earlier result.
        If CB_AddBound.Checked = True And lo_E_3D.ttheta3DY Is Nothing Then
            calculdisor()
        End If


        ' Grain detection runs before the output file is written, and the write is wrapped in
        ' progress-bar start and end calls.
        graindetection3D()

        debut_PGB("Writing ouput file", 0, 0)
        Write_fichier_galrerel()
        fin_PGB()


    End Sub


    ''' <summary>
    ''' Resizes the form so its bottom-right corner follows the cursor while the left button is
    ''' held. The cursor offset from the edge is not kept, unlike in the drag above.
    ''' </summary>
    Private Sub btn_resize_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            newpoint = MousePosition
            Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)
        End If

    End Sub
#End Region
#Region "Pole Figures"

    ''' <summary>
    ''' Each texture button reads the "texture" parameters and then prepares the data on the
    ''' ODF_CLMN form, in that order, before showing its own window.
    ''' </summary>
    Private Sub btn_PolFig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_PolFig.Click
        Call My.Forms.ODF_CLMN.Read_Param_CLMN("texture")
        Call My.Forms.ODF_CLMN.Prepare_data_CLM()
        Call My.Forms.Pole_Figures.Show()
    End Sub

#End Region

#Region "Euler Sections"

    ''' <summary>
    ''' Same preparation sequence as the pole figure button, then opens the Euler sections window.
    ''' </summary>
    Private Sub btn_Sections_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Sections.Click
        Call My.Forms.ODF_CLMN.Read_Param_CLMN("texture")
        Call My.Forms.ODF_CLMN.Prepare_data_CLM()
        Call My.Forms.Euler_Sections.Show()
    End Sub


#End Region

#Region "IPF "

    ''' <summary>
    ''' Same preparation sequence, then opens the inverse pole figure window.
    ''' </summary>
    Private Sub btn_IPFs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_IPFs.Click
        Call My.Forms.ODF_CLMN.Read_Param_CLMN("texture")
        Call My.Forms.ODF_CLMN.Prepare_data_CLM()
        Call My.Forms.IPF.Show()

    End Sub


#End Region

#Region "texture components"
    ''' <summary>
    ''' Same preparation sequence, then opens the texture components window.
    ''' </summary>
    Private Sub btn_compo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_compo.Click
        Call My.Forms.ODF_CLMN.Read_Param_CLMN("texture")
        Call My.Forms.ODF_CLMN.Prepare_data_CLM()
        Call My.Forms.Components_XIPF.Show()
    End Sub

#End Region

    ''' <summary>
    ''' Delegates the rotation to the EBSD_Interface form, passing TORVATRO_TYPE.
    ''' </summary>
    Private Sub btn_rot_data_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_rot_data.Click
        My.Forms.EBSD_Interface.vazyrotate(TORVATRO_TYPE)

    End Sub

    ''' <summary>
    ''' Switches the three inputs between two modes. In axis-angle mode they hold integer axis
    ''' components from -1000 to 1000, default axis (0,0,1), and the angle input is enabled. In
    ''' Euler mode they hold angles from -360 to 360 with two decimals, reset to 0, and the angle
    ''' input is disabled.
    ''' </summary>
    Private Sub Rb_Axis_Angle_ebsd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rb_Axis_Angle_ebsd.CheckedChanged
        If Rb_Axis_Angle_ebsd.Checked = True Then
            Lbl_X_Phi1_ebsd.Text = "Sample Rot. Axis X:"
            Lbl_Y_Phi0_ebsd.Text = "Sample Rot. Axis Y:"
            Lbl_Z_Phi2_ebsd.Text = "Sample Rot. Axis Z:"
            Lbl_Rot_Axis_Angle_ebsd.Enabled = True
            NUD_CLMN_Rot_Angle_ebsd.Enabled = True
            NUD_CLMN_Rot_Axe_X_ebsd.Increment = 1
            ' Value is set before the new bounds. The values used, 0 and 1, lie inside both the
            ' -1000..1000 and -360..360 ranges, so the assignment stays in range whichever mode
            ' was active.
            NUD_CLMN_Rot_Axe_X_ebsd.Value = 0
            NUD_CLMN_Rot_Axe_X_ebsd.Minimum = -1000
            NUD_CLMN_Rot_Axe_X_ebsd.Maximum = 1000
            NUD_CLMN_Rot_Axe_X_ebsd.DecimalPlaces = 0
            NUD_CLMN_Rot_Axe_Y_ebsd.Increment = 1
            NUD_CLMN_Rot_Axe_Y_ebsd.Value = 0
            NUD_CLMN_Rot_Axe_Y_ebsd.Minimum = -1000
            NUD_CLMN_Rot_Axe_Y_ebsd.Maximum = 1000
            NUD_CLMN_Rot_Axe_Y_ebsd.DecimalPlaces = 0
            NUD_CLMN_Rot_Axe_Z_ebsd.Increment = 1
            NUD_CLMN_Rot_Axe_Z_ebsd.Value = 1
            NUD_CLMN_Rot_Axe_Z_ebsd.Minimum = -1000
            NUD_CLMN_Rot_Axe_Z_ebsd.Maximum = 1000
            NUD_CLMN_Rot_Axe_Z_ebsd.DecimalPlaces = 0
        Else
            Lbl_X_Phi1_ebsd.Text = "Euler Phi1:"
            Lbl_Y_Phi0_ebsd.Text = "Euler Phi:"
            Lbl_Z_Phi2_ebsd.Text = "Euler Phi2:"
            Lbl_Rot_Axis_Angle_ebsd.Enabled = False
            NUD_CLMN_Rot_Angle_ebsd.Enabled = False
            NUD_CLMN_Rot_Axe_X_ebsd.Increment = 1
            ' Reset to 0 before the bounds narrow to ±360, so a large axis component such as 500
            ' is not carried into Euler mode.
            NUD_CLMN_Rot_Axe_X_ebsd.Value = 0
            NUD_CLMN_Rot_Axe_X_ebsd.Minimum = -360
            NUD_CLMN_Rot_Axe_X_ebsd.Maximum = 360
            NUD_CLMN_Rot_Axe_X_ebsd.DecimalPlaces = 2
            NUD_CLMN_Rot_Axe_Y_ebsd.Increment = 1
            NUD_CLMN_Rot_Axe_Y_ebsd.Value = 0
            NUD_CLMN_Rot_Axe_Y_ebsd.Minimum = -360
            NUD_CLMN_Rot_Axe_Y_ebsd.Maximum = 360
            NUD_CLMN_Rot_Axe_Y_ebsd.DecimalPlaces = 2
            NUD_CLMN_Rot_Axe_Z_ebsd.Increment = 1
            NUD_CLMN_Rot_Axe_Z_ebsd.Value = 0
            NUD_CLMN_Rot_Axe_Z_ebsd.Minimum = -360
            NUD_CLMN_Rot_Axe_Z_ebsd.Maximum = 360
            NUD_CLMN_Rot_Axe_Z_ebsd.DecimalPlaces = 2
        End If


    End Sub

End Class
