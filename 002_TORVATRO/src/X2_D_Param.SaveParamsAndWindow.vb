' Lets the user edit the wavelength, detector geometry and per-image goniometer angles (2θ, θ, χ,
' φ), then stores them in Lo_X_2D and shows them on Detect2D. The form is dragged by Label4:
' MouseDown stores the cursor offset in leX/leY and MouseMove reads it back. On save, each "same"
' checkbox first copies one value into its grid column for every row. A confirmation dialog
' follows. On Yes the detector fields and the per-image angles are written, Detect2D's labels are
' refreshed from Lo_X_2D, and the form closes.
Partial Public Class X2_D_Param
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records how far the cursor sits from the form's top-left corner so the form keeps that grip
    ''' point while moving; e.g. form at (100,50) clicked at screen (130,60) gives offsets (30,10).
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Label4.MouseDown
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Label4.MouseMove
        ' Moves only while the left button is held, relying on the offsets from MouseDown; with
        ' offsets (30,10), a cursor at (200,90) puts the form at (170,80).
        If e.Button = Windows.Forms.MouseButtons.Left Then
            newpoint = MousePosition
            newpoint.X -= leX
            newpoint.Y -= leY
            Me.Location = newpoint
        End If
    End Sub

    Private Sub Btn_Small_Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub Btn_SAve_Param_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_SAve_Param.Click
        Dim lint_i As Integer

        ' Grid columns 2 to 5 hold 2θ, θ, χ and φ; a checked "same" box overwrites its whole
        ' column so the grid shows what will be stored.
        If CB_same_2Theta.Checked = True Then
            For lint_i = 0 To Me.DataGridView1.Rows.Count - 1
                Me.DataGridView1.Rows(lint_i).Cells(2).Value = Me.NUD_Gonio_2Theta.Value
            Next
        End If

        If CB_same_Theta.Checked = True Then
            For lint_i = 0 To Me.DataGridView1.Rows.Count - 1
                Me.DataGridView1.Rows(lint_i).Cells(3).Value = Me.NUD_Gonio_Theta.Value
            Next
        End If

        If CB_same_Khi.Checked = True Then
            For lint_i = 0 To Me.DataGridView1.Rows.Count - 1
                Me.DataGridView1.Rows(lint_i).Cells(4).Value = Me.NUD_Gonio_Khi.Value
            Next
        End If

        If CB_same_Phi.Checked = True Then
            For lint_i = 0 To Me.DataGridView1.Rows.Count - 1
                Me.DataGridView1.Rows(lint_i).Cells(5).Value = Me.NUD_Gonio_Phi.Value
            Next
        End If

        ' Only Yes commits; No returns with Lo_X_2D untouched and the form still open, and any
        ' other result passes through the Select doing nothing.
        Dim lMsg As New MessageBox("Did you agree with these data?", False, True, "succes")
        Select Case lMsg.ShowDialog
            Case System.Windows.Forms.DialogResult.Yes
                With Lo_X_2D
                    .Lambda = Me.NUD_Param_Lambda.Value
                    ' The image count comes from the grid rows, and the loops below pair the n-th
                    ' image of Les_Cliches with grid row n, so Les_Cliches must not hold more
                    ' images than the grid has rows.
                    .NB_Cliches = Me.DataGridView1.Rows.Count
                    .le_Detecteur.NbpixX_CCD = Me.NUD_Detecteur_NBpixX.Value
                    .le_Detecteur.NbpixY_CCD = Me.NUD_Detecteur_NbpixY.Value
                    .le_Detecteur.Sample_Distance_mm = Me.NUD_Detecteur_Distance.Value
                    .le_Detecteur.X_centre_CCD = Me.NUD_Detecteur_Centre_X.Value
                    .le_Detecteur.Y_centre_CCD = Me.NUD_Detecteur_Centre_Y.Value
                    .le_Detecteur.pixel_size_X_mm = Me.NUD_Detecteur_PixSize_X.Value
                    .le_Detecteur.pixel_size_Y_mm = Me.NUD_Detecteur_PixSize_Y.Value
                    .Complement_Khi = Me.CB_Gonio_Complement_Khi.Checked

                    ' When the box is checked the spinner value is used directly, which matches
                    ' the grid because that column was already filled above.
                    If (CB_same_2Theta.Checked = True) Then
                        For Each llo_Image As X_2D_Image_detecteur In .Les_Cliches
                            llo_Image.Gonio_Deux_Theta = NUD_Gonio_2Theta.Value
                        Next
                    Else
                        ' The counter starts at -1 and is raised before use, so the first image
                        ' reads row 0.
                        lint_i = -1
                        For Each llo_Image As X_2D_Image_detecteur In .Les_Cliches
                            lint_i += 1
                            llo_Image.Gonio_Deux_Theta = Me.DataGridView1.Rows(lint_i).Cells(2).Value
                        Next
                    End If
                    If (Me.CB_same_Theta.Checked = True) Then
                        For Each llo_Image As X_2D_Image_detecteur In .Les_Cliches
                            llo_Image.Gonio_Theta = NUD_Gonio_Theta.Value
                        Next
                    Else
                        lint_i = -1
                        For Each llo_Image As X_2D_Image_detecteur In .Les_Cliches
                            lint_i += 1
                            llo_Image.Gonio_Theta = Me.DataGridView1.Rows(lint_i).Cells(3).Value
                        Next
                    End If

                    If Me.CB_same_Khi.Checked = True Then
                        For Each llo_Image As X_2D_Image_detecteur In .Les_Cliches
                            llo_Image.Gonio_Khi = Me.NUD_Gonio_Khi.Value
                        Next
                    Else
                        lint_i = -1
                        For Each llo_Image As X_2D_Image_detecteur In .Les_Cliches
                            lint_i += 1
                            llo_Image.Gonio_Khi = Me.DataGridView1.Rows(lint_i).Cells(4).Value
                        Next
                    End If

                    If Me.CB_same_Phi.Checked = True Then
                        For Each llo_Image As X_2D_Image_detecteur In .Les_Cliches
                            llo_Image.Gonio_Phi = Me.NUD_Gonio_Phi.Value
                        Next
                    Else
                        lint_i = -1
                        For Each llo_Image As X_2D_Image_detecteur In .Les_Cliches
                            lint_i += 1
                            llo_Image.Gonio_Phi = Me.DataGridView1.Rows(lint_i).Cells(5).Value
                        Next
                    End If
                End With

                ' Must run after the With block, because it reads the values just written to
                ' Lo_X_2D rather than the spinners.
                Claque_dans_Detect2D()

                Me.Close()
                Me.Dispose()
            Case System.Windows.Forms.DialogResult.No
                Exit Sub

        End Select

    End Sub

    Public Sub claque_dans_les_NUD()

    End Sub

    ''' <summary>
    ''' Copies the committed detector settings from Lo_X_2D into Detect2D's spinner and labels.
    ''' </summary>
    Private Sub Claque_dans_Detect2D()
        With Lo_X_2D

            Detect2D.NUD_Distance.Value = .le_Detecteur.Sample_Distance_mm
            Detect2D.Lbl_Distance.Text = .le_Detecteur.Sample_Distance_mm.ToString
            Detect2D.Lbl_PixelSize.Text = .le_Detecteur.pixel_size_X_mm.ToString & " / " & Lo_X_2D.le_Detecteur.pixel_size_Y_mm.ToString & "mm"
            Detect2D.Lbl_X_Center.Text = .le_Detecteur.X_centre_CCD.ToString
            Detect2D.Lbl_Y_Center.Text = .le_Detecteur.Y_centre_CCD.ToString
            Detect2D.Lbl_Lamnda.Text = .Lambda.ToString
            ' Shows both pixel counts and their product, e.g. 2048 x 2048 = 4194304.
            Detect2D.Lbl_Nb_Pix_Detec2D.Text = .le_Detecteur.NbpixX_CCD.ToString & " x " & .le_Detecteur.NbpixY_CCD.ToString & " = " & _
                                        (.le_Detecteur.NbpixX_CCD * .le_Detecteur.NbpixY_CCD).ToString
            ' Overwrites the pixel-size text set a few lines above, so the displayed value is
            ' rounded to four decimals, e.g. 0.079137 shows as 0.0791.
            Detect2D.Lbl_PixelSize.Text = Math.Round(.le_Detecteur.pixel_size_X_mm, 4).ToString & " / " & Math.Round(.le_Detecteur.pixel_size_Y_mm, 4).ToString & " mm"
        End With
    End Sub

    Private Sub X2_D_Param_Load(sender As Object, e As EventArgs)
        claque_dans_les_NUD()

    End Sub

End Class
