' Event handlers for a form that corrects unindexed and noisy pixels in an EBSD orientation map.
' The per-pixel working arrays Phi1_NR, Phi0_NR, Phi2_NR, Phase_NR and BC_NR are flat, indexed as
' alapix = y * NbpixX + x. Reset loads them from lo_EBSD, apply writes them back into it, and save
' copies them into a new EBSD object. Each view change redraws them through fait_new_map1D and
' AutosizeImage_EBSDmap. debut_PGB, active_PGB and fin_PGB show, advance and hide a progress bar
' during long work.
Imports System.Drawing.Drawing2D
Imports LiveCharts
Imports LiveCharts.Wpf
Imports NationalInstruments.DAQmx
Imports Accord.Imaging
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices

Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.Windows.Interop
Imports Accord.Math

Partial Public Class EBSD_Corrections_noise
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a unit quaternion from Bunge Euler angles in radians using the half-sum P,
    ''' half-difference Qd and half-angle R. With all three angles 0 the result is (1, 0, 0, 0).
    ''' With afi1 = pi and the others 0, P = pi/2 and R = 0, which gives (0, 0, 0, 1). The ByRef
    ''' arguments are only read.
    ''' </summary>
    Private Function QUATERNION2_Correction(ByRef afi1 As Single, ByRef afi As Single, ByRef afi2 As Single) As Weldetec
        'this functions computes the quaternion components q1,q2,q3,q4 from the 3 Euler angles afi1,afi,afi2 ( expressed in radians)
        'verified with Channel software, it is ok!!!!

        Dim aquat As Weldetec

        Dim s As Single
        Dim den, P, Qd, R As Single
        Dim q(3) As Single



        s = 2.0!
        P = (afi1 + afi2) / s 'DATA EXPRESSED IN RADIAN
        Qd = (afi2 - afi1) / s
        R = afi / s


        q(0) = Math.Cos(R) * Math.Cos(P)
        q(1) = Math.Sin(R) * Math.Cos(Qd)
        q(2) = -Math.Sin(R) * Math.Sin(Qd)
        q(3) = Math.Cos(R) * Math.Sin(P)


        ' The sin/cos products already have unit norm in exact arithmetic, so this division only
        ' removes rounding drift.
        den = Math.Sqrt(q(0) * q(0) + q(1) * q(1) + q(2) * q(2) + q(3) * q(3))

        q(0) = q(0) / den
        q(1) = q(1) / den
        q(2) = q(2) / den
        q(3) = q(3) / den

        ' q(3)>=0 is imposed
        If q(3) < 0 Then
            q(0) = q(0) * -1
            q(1) = q(1) * -1
            q(2) = q(2) * -1
            q(3) = q(3) * -1
        End If

        aquat.q1 = q(0)
        aquat.q2 = q(1)
        aquat.q3 = q(2)
        aquat.q4 = q(3)

        Return aquat

    End Function

    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If e.Button = Windows.Forms.MouseButtons.Left Then 'If leftbutton is pressed
            ' MousePosition is in screen coordinates, so subtracting leX and leY puts the form's
            ' top-left corner that far up and left of the cursor while the left button is held.
            newpoint = MousePosition
            newpoint.X -= leX  ' Left and then up
            newpoint.Y -= leY
            Me.Location = newpoint  'Set new location
        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Hides the progress panel and restores the default cursor before the form closes.
        fin_PGB()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    ''' <summary>
    ''' This handler also runs when CB_spike_Full changes, but it only reads CB_Zero_Full. Together
    ''' with the next handler, it stops CB_Zero_Full and CB_Zero_Full_Neigh from both being checked.
    ''' </summary>
    Private Sub CB_Zero_Full_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Zero_Full.CheckedChanged, CB_spike_Full.CheckedChanged
        If CB_Zero_Full.Checked = True Then
            CB_Zero_Full_Neigh.Checked = False
        End If
    End Sub

    Private Sub CB_Zero_Full_Neigh_CheckedChanged(sender As Object, e As EventArgs) Handles CB_Zero_Full_Neigh.CheckedChanged
        If CB_Zero_Full_Neigh.Checked = True Then
            CB_Zero_Full.Checked = False
        End If
    End Sub

    Private Sub Btn_Undo_Click_1(sender As Object, e As EventArgs) Handles Btn_Undo.Click
        Dim alapix, i As Integer

        ' Reverts only the phase of the first nb_point_corr pixels listed in pix_zero_corr_nmoins1
        ' back to 0 (unindexed). Their Euler angles keep their corrected values.
        For i = 0 To nb_point_corr - 1
            alapix = pix_zero_corr_nmoins1(i)
            Phase_NR(alapix) = 0
        Next

        Dim map_temp As Bitmap = fait_new_map1D(BC_back_FLAG, lo_EBSD.NbpixX, lo_EBSD.NbpixY, lo_EBSD.BC, Phi1_NR, Phi0_NR, Phi2_NR, Phase_NR, 1)
        AutosizeImage_EBSDmap(map_temp, Me.PictureBox1, PictureBoxSizeMode.AutoSize)

        ' pix_zero_sol is first grown to one slot per pixel so it can hold the worst case, then
        ' trimmed to the count found. With nb_pix_zero = 0 the trim gives an empty array (0 To
        ' -1).
        ReDim Preserve pix_zero_sol(0 To lo_EBSD.nbpix - 1) 'vecteur solution qui va contenir tous les pix zero dans image originale

        nb_pix_zero = 0
        For ct1 = 0 To lo_EBSD.nbpix - 1
            If (Phase_NR(ct1) = 0) Then
                nb_pix_zero += 1
                pix_zero_sol(nb_pix_zero - 1) = ct1
            End If
        Next

        ReDim Preserve pix_zero_sol(0 To nb_pix_zero - 1)

    End Sub

    Private Sub Btn_save_Click(sender As Object, e As EventArgs) Handles btn_save.Click
        Dim alapix As Integer
        Dim Phase_temp(0 To lo_EBSD.NbpixX - 1, 0 To lo_EBSD.NbpixY - 1) As Single
        Dim Phi1_temp(0 To lo_EBSD.NbpixX - 1, 0 To lo_EBSD.NbpixY - 1) As Single
        Dim Phi0_temp(0 To lo_EBSD.NbpixX - 1, 0 To lo_EBSD.NbpixY - 1) As Single
        Dim Phi2_temp(0 To lo_EBSD.NbpixX - 1, 0 To lo_EBSD.NbpixY - 1) As Single


        ' Unflattens the working arrays. For example, with NbpixX = 100, pixel x = 3, y = 2 is
        ' read from alapix = 203.
        For ct1 = 0 To lo_EBSD.NbpixX - 1
            For ct2 = 0 To lo_EBSD.NbpixY - 1
                alapix = ct2 * lo_EBSD.NbpixX + ct1
                Phi1_temp(ct1, ct2) = Phi1_NR(alapix)
                Phi0_temp(ct1, ct2) = Phi0_NR(alapix)
                Phi2_temp(ct1, ct2) = Phi2_NR(alapix)
                Phase_temp(ct1, ct2) = Phase_NR(alapix)
            Next
        Next

        Dim FSPbis(0 To lo_EBSD.NbpixX - 1, 0 To lo_EBSD.NbpixY - 1) As Integer

        For ct1 = 0 To lo_EBSD.NbpixX - 1
            For ct2 = 0 To lo_EBSD.NbpixY - 1
                FSPbis(ct1, ct2) = 1
            Next
        Next

        'liste Private Phi0(,), Phi1, Phi2, Phase, confidence, Spot_number
        Dim lob As New EBSD
        ' The copy keeps every other field of lo_EBSD, including BC rather than BC_NR. Only phase
        ' and the three angles are replaced, so lo_EBSD itself stays unchanged.
        lob = copy_ebsd_object(lo_EBSD)

        lob.Phase = Phase_temp
        lob.Phi1 = Phi1_temp
        lob.Phi0 = Phi0_temp
        lob.Phi2 = Phi2_temp

        Call Save_un_dataset_h5(lob, True)

    End Sub

    Private Sub Btn_reset_Click(sender As Object, e As EventArgs) Handles btn_reset.Click
        Dim alapix As Integer

        total_spike_corrected = 0

        Panelim.Visible = True
        ' Reloads every working array from lo_EBSD, discarding all corrections made since the last
        ' apply.
        ReDim Preserve pix_zero_sol(0 To lo_EBSD.nbpix - 1) 'vecteur solution
        Dim zeromax As Single
        zeromax = 0
        nb_pix_zero = 0
        For ct1 = 0 To lo_EBSD.NbpixX - 1
            For ct2 = 0 To lo_EBSD.NbpixY - 1
                alapix = ct2 * lo_EBSD.NbpixX + ct1
                Phi1_NR(alapix) = lo_EBSD.Phi1(ct1, ct2)
                Phi0_NR(alapix) = lo_EBSD.Phi0(ct1, ct2)
                Phi2_NR(alapix) = lo_EBSD.Phi2(ct1, ct2)
                Phase_NR(alapix) = lo_EBSD.Phase(ct1, ct2)
                BC_NR(alapix) = lo_EBSD.BC(ct1, ct2)

                ' quat_gbl is recomputed from the reloaded angles so it matches them again after a
                ' reset.
                quat_gbl(alapix) = QUATERNION2_Correction(Phi1_NR(alapix), Phi0_NR(alapix), Phi2_NR(alapix))

                If (lo_EBSD.Phase(ct1, ct2) = 0) Then
                    nb_pix_zero += 1
                    pix_zero_sol(nb_pix_zero - 1) = alapix
                End If

            Next
        Next

        ' Percentage of indexed (non-zero phase) pixels. For example, 10000 pixels with 1500 zeros
        ' gives 85%.
        zeromax = (lo_EBSD.nbpix - nb_pix_zero) / lo_EBSD.nbpix * 100
        ReDim Preserve pix_zero_sol(0 To nb_pix_zero - 1)
        Lblini.Text = Math.Round(zeromax, 2).ToString + "%"

        Dim map_temp As Bitmap = fait_new_map1D(BC_back_FLAG, lo_EBSD.NbpixX, lo_EBSD.NbpixY, lo_EBSD.BC, Phi1_NR, Phi0_NR, Phi2_NR, Phase_NR, 1)
        AutosizeImage_EBSDmap(map_temp, Me.PictureBox1, PictureBoxSizeMode.AutoSize)
        ' The picture box size after this first autosized draw is stored as saveW/saveH. Resize
        ' returns to it, and zoom-out never shrinks below it.
        PictureBox1.Width = PictureBox1.Image.Width
        PictureBox1.Height = PictureBox1.Image.Height
        saveW = PictureBox1.Width
        saveH = PictureBox1.Height
        Lblafter8.Text = "-"
        Lblafter7.Text = "-"
        Lblafter6.Text = "-"
        Lblafter5.Text = "-"
        Lblafter4.Text = "-"
        Lblafter3.Text = "-"
        Lblafter2.Text = "-"
        Lblafter1.Text = "-"
        LblSpike.Text = "-"
    End Sub

    Private Sub PictureBox1_MouseDown_1(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        ' Stores the press point in screen coordinates and raises IsDragging, which the MouseUp
        ' handler clears.
        StartPoint = PictureBox1.PointToScreen(New Point(e.X, e.Y))
        IsDragging = True
    End Sub

    Private Sub PictureBox1_MouseUp_1(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseUp
        IsDragging = False
    End Sub

    Private Sub ToolStripBtnZoomPlus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripBtnZoomPlus.Click
        ' Each zoom step grows both sides by 50 px and re-anchors the box at StartPointini before
        ' the map is redrawn at the new size.
        PictureBox1.Width += 50
        PictureBox1.Height += 50
        PictureBox1.Location = (StartPointini)

        Dim map_temp As Bitmap = fait_new_map1D(BC_back_FLAG, lo_EBSD.NbpixX, lo_EBSD.NbpixY, lo_EBSD.BC, Phi1_NR, Phi0_NR, Phi2_NR, Phase_NR, 1)
        AutosizeImage_EBSDmap(map_temp, Me.PictureBox1, PictureBoxSizeMode.AutoSize)

    End Sub

    Private Sub ToolStripBtnResize_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripBtnResize.Click
        PictureBox1.Width = saveW
        PictureBox1.Height = saveH
        PictureBox1.Location = (StartPointini)
        Dim map_temp As Bitmap = fait_new_map1D(BC_back_FLAG, lo_EBSD.NbpixX, lo_EBSD.NbpixY, lo_EBSD.BC, Phi1_NR, Phi0_NR, Phi2_NR, Phase_NR, 1)
        AutosizeImage_EBSDmap(map_temp, Me.PictureBox1, PictureBoxSizeMode.AutoSize)

    End Sub


    Private Sub Btn_apply_current_map_Click(sender As Object, e As EventArgs) Handles btn_apply_current_map.Click
        Call apply_to_current_map()
        ' Every dialog result leads to the same outcome. The branches below take no action.
        Dim leMsgb As New MessageBox("Data have been modified, you have to redraw the maps you've already drawn", False, False, "succes")
        Dim res As DialogResult = leMsgb.ShowDialog
        Select Case res
            Case System.Windows.Forms.DialogResult.Yes
            Case System.Windows.Forms.DialogResult.No
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Inverse of the reset loop: writes each flat working value, BC included, back into lo_EBSD's
    ''' (x, y) arrays, making the corrections the current data.
    ''' </summary>
    Sub apply_to_current_map()
        Dim alapix As Integer
        For ct1 = 0 To lo_EBSD.NbpixX - 1
            For ct2 = 0 To lo_EBSD.NbpixY - 1
                alapix = ct2 * lo_EBSD.NbpixX + ct1
                lo_EBSD.Phi1(ct1, ct2) = Phi1_NR(alapix)
                lo_EBSD.Phi0(ct1, ct2) = Phi0_NR(alapix)
                lo_EBSD.Phi2(ct1, ct2) = Phi2_NR(alapix)
                lo_EBSD.Phase(ct1, ct2) = Phase_NR(alapix)
                lo_EBSD.BC(ct1, ct2) = BC_NR(alapix)
            Next
        Next

    End Sub

    Private Sub btn_show_unindexed_Click(sender As Object, e As EventArgs) Handles btn_show_unindexed.Click
        ' The redraw below runs even if the colour dialog is cancelled.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then btn_show_unindexed.BackColor = ColorDialog1.Color

        ' Any exception while redrawing is swallowed, so the previous image stays on screen.
        Try

            If RB_back_BC.Checked = True Then
                BC_back_FLAG = True
            Else
                BC_back_FLAG = False
            End If

            Dim map_temp As Bitmap = fait_new_map1D(BC_back_FLAG, lo_EBSD.NbpixX, lo_EBSD.NbpixY, lo_EBSD.BC, Phi1_NR, Phi0_NR, Phi2_NR, Phase_NR, 1)
            Public_Functions.AutosizeImage_EBSDmap(map_temp, Me.PictureBox1, PictureBoxSizeMode.AutoSize)
        Catch ex As Exception

        End Try


    End Sub


    Private Sub RB_back_BC_CheckedChanged(sender As Object, e As EventArgs) Handles RB_back_BC.CheckedChanged
        Try

            If RB_back_BC.Checked = True Then
                BC_back_FLAG = True
            Else
                BC_back_FLAG = False
            End If

            Dim map_temp As Bitmap = fait_new_map1D(BC_back_FLAG, lo_EBSD.NbpixX, lo_EBSD.NbpixY, lo_EBSD.BC, Phi1_NR, Phi0_NR, Phi2_NR, Phase_NR, 1)
            Public_Functions.AutosizeImage_EBSDmap(map_temp, Me.PictureBox1, PictureBoxSizeMode.AutoSize)
        Catch ex As Exception

        End Try

    End Sub


    Private Sub CB_BCex_CheckedChanged(sender As Object, e As EventArgs) Handles CB_BCex.CheckedChanged
        ' The numeric box is editable only while the checkbox is ticked.
        If CB_BCex.Checked = True Then NUD_BCex.Enabled = True Else NUD_BCex.Enabled = False
    End Sub

    Private Sub ToolStripBtnZoomMoins_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripBtnZoomMoins.Click
        ' Shrinks only while at least one side exceeds the saved baseline, so repeated clicks stop
        ' at the size set by reset.
        If PictureBox1.Width > saveW Or PictureBox1.Height > saveH Then
            PictureBox1.Width -= 50
            PictureBox1.Height -= 50
            PictureBox1.Location = (StartPointini)
            Dim map_temp As Bitmap = fait_new_map1D(BC_back_FLAG, lo_EBSD.NbpixX, lo_EBSD.NbpixY, lo_EBSD.BC, Phi1_NR, Phi0_NR, Phi2_NR, Phase_NR, 1)
            Public_Functions.AutosizeImage_EBSDmap(map_temp, Me.PictureBox1, PictureBoxSizeMode.AutoSize)
        End If

    End Sub

    Private Sub debut_PGB(ByVal letext As String)
        'Called at the beginning of the treatment ( lancement calcul)
        ' CALLED by start point
        'When you call DEBUT_PGB('some text'), 
        '   PROGRESS BAR begins => animation
        ' the text 'some text' is displayed in progress bar
        Me.Cursor = Cursors.WaitCursor
        lbl_info.Text = letext + ", please wait..."
        Panel_progressbar.Visible = True
        ' DoEvents lets the panel and message paint before the calling code blocks the UI thread.
        Application.DoEvents()

        ' Texts starting with "Plotting" show only the message, with no bar or percentage. letext
        ' must be at least 8 characters long, or Substring throws.
        If letext.Substring(0, 8) = "Plotting" Then
            PanBgPGB.Visible = False
            lbl_pgbar.Visible = False
        Else
            PanBgPGB.Visible = True
            lbl_pgbar.Visible = True

            PanFgPGB.Width = PanBgPGB.Width / 40.0F
            PanFgPGB.Width = 10
            PanFgPGB.Height = 4
            ' Puts the moving marker at the left end and collapses the trailing strip to zero
            ' width before active_PGB starts moving them.
            PanFgPGB.Location = New Point(-5, 2)

            PnPG2.Height = 2
            PnPG2.Width = 0
            PnPG2.Visible = True
            PnPG2.Location = New Point(2, 3)
        End If

    End Sub

    Private Sub fin_PGB()
        'Called at the end of the treatment
        'When you call FIN_PGB() , 
        '   PROGRESS BAR is stopped
        Panel_progressbar.Visible = False
        ' Flushes the hide to the screen before the cursor is restored.
        Application.DoEvents()
        Me.Cursor = Cursors.Default ' Stops the animation of cursor
    End Sub
    Private Sub active_PGB(ByVal i As Single, ByVal lemax As Single)
        ''Inputs of ACTIVE_PGB(i,n_max) subroutine
        'i = advance variable
        'lemax = max value of i variable
        ' when you call ACTIVE_PGB(i,n_max) , 
        '      PROGRESS BAR is updated, in order to evaluate the advance of the ongoing process 
        '      as a percentage
        ' ---------------------------------------------------------------------------
        If lemax = 0 Then
            lbl_pgbar.Text = " "
            Exit Sub
        Else
            ' Below 0.5% the integer rounding would show 0, so one decimal is kept instead. For
            ' example, i = 0 and lemax = 300 shows 0.3%, while i = 149 shows 50%. Both are capped
            ' at 100.
            If Math.Round(100 * (i + 1) / lemax, 0) = 0 Then 'lemax can not be equal to 0
                lbl_pgbar.Text = Math.Min(Math.Round(100 * (i + 1) / lemax, 1), 100).ToString + "%"
            Else
                lbl_pgbar.Text = Math.Min(Math.Round(100 * (i + 1) / lemax, 0), 100).ToString + "%"
            End If
        End If

        ' Centres the marker on the progress fraction (i + 1) / lemax of the background width.
        PanFgPGB.Location = New Point(CInt(PanBgPGB.Width * (i + 1) / lemax) - PanFgPGB.Width / 2, 2)

        ' In the first half the strip grows from the left with progress. Past halfway its width is
        ' the remaining fraction, and it is placed to end at the marker. For example, with a
        ' background width of 200, a marker width of 10, i = 150 and lemax = 200, the width is 50,
        ' the marker X is 146 and the strip X is 96.
        If i / lemax > 0.5 Then
            PnPG2.Width = PanBgPGB.Width * (1 - (i / lemax))
            PnPG2.Location = New Point(PanFgPGB.Location.X - PnPG2.Width, 3)
        Else
            PnPG2.Width = PanBgPGB.Width * (i + 1) / lemax
        End If
        ' Repaints the bar during the caller's loop.
        Application.DoEvents()
    End Sub
End Class
