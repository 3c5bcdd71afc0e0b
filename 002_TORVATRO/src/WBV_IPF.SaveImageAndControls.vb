' Redraws the IPF plot through vazytrace whenever a display control changes, and sends image and
' text exports through that same routine by raising a shared flag around a single call. flagsave
' and flagwrite are set before vazytrace runs and are cleared in a Finally block, so a failed
' redraw cannot leave the form stuck in save or write mode. vazysavela writes the shared imagesave
' bitmap to a PNG file the user chooses. Most redraw handlers swallow every exception, so a
' setting that cannot be drawn leaves the form usable.
Partial Public Class WBV_IPF
    Inherits System.Windows.Forms.Form

    'saving and IPF plot
    Private Sub vazysavela(hh As Single, kk As Single)



        Dim save As New SaveFileDialog
        save.Title = "Save your Image picture as...."
        save.InitialDirectory = DirName_TORVATRO
        save.FileName = "Burgers_Vectors_IPF"
        save.Filter = "Png files (*.png)|*.png"

        ' If the user cancels the dialog or leaves the name empty, the method returns without
        ' writing anything.
        If save.ShowDialog <> Windows.Forms.DialogResult.OK OrElse save.FileName = String.Empty Then

            Return
        Else

            ' imagesave must already hold a rendered bitmap when this runs, because this line only
            ' writes it out.
            imagesave.Save(save.FileName, System.Drawing.Imaging.ImageFormat.Png)
        End If
    End Sub

    Private Sub Btn_instantplots_Click(sender As Object, e As EventArgs) Handles Btn_instantplots.Click

        Dim val As Integer = NUD_pointsize.Value
        Dim labelsize As Integer = NUD_font_size.Value

        ' Doubling is capped at the control's Maximum: a point size of 6 with a maximum of 10
        ' becomes 10, not 12. Each Value change fires NUD_PFsize_ValueChanged, which redraws while
        ' flagsave is still False.
        NUD_pointsize.Value = Math.Min(NUD_pointsize.Maximum, NUD_pointsize.Value * 2)

        NUD_font_size.Value = Math.Min(NUD_font_size.Maximum, NUD_font_size.Value * 2)
        ' The flag is raised only after both sizes are doubled, so only this explicit call
        ' produces the saved image.
        flagsave = True
        Try
            vazytrace()
        Finally
            flagsave = False

            ' Restoring the sizes fires the ValueChanged redraws again, now at normal size.
            NUD_pointsize.Value = val
            NUD_font_size.Value = labelsize
        End Try


        ' Redraws once more so the screen ends at the user's own sizes.
        vazytrace()
    End Sub

    Private Sub btn_play_Click(sender As Object, e As EventArgs) Handles btn_play.Click
        vazytrace()
    End Sub

    Private Sub NUD_PFsize_ValueChanged(sender As Object, e As EventArgs) Handles NUD_PFsize.ValueChanged, NUD_point_size.ValueChanged, NUD_pointsize.ValueChanged, NUD_font_size.ValueChanged, NUD_maxindice.ValueChanged
        Dim val As Integer = NUD_PFsize.Value
        Dim pointsize As Single = 1 + val / 20 - 0.05


        ' Any drawing error is discarded, so a value the plot cannot draw leaves the old plot and
        ' a working form.
        Try
            vazytrace()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ComboBoxColoringProj_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxColoringProj.SelectedIndexChanged
        ' Only the "Custom Color..." entry opens the dialog. Cancelling keeps the previous
        ' lacouleur, but the plot is still redrawn.
        If ComboBoxColoringProj.SelectedItem = "Custom Color..." Then
            If ColorDialog1.ShowDialog() = DialogResult.OK Then lacouleur = ColorDialog1.Color
            Try
                vazytrace()
            Catch ex As Exception

            End Try

        End If
    End Sub

    Private Sub NUD_oneover_ValueChanged(sender As Object, e As EventArgs) Handles NUD_oneover.ValueChanged



        Try

            vazytrace()
        Catch ex As Exception

        End Try


    End Sub

    Private Sub PROJ_NUDPhase_ValueChanged(sender As Object, e As EventArgs) Handles PROJ_NUDPhase.ValueChanged


        Try

            vazytrace()
        Catch ex As Exception

        End Try


    End Sub

    Private Sub NUD_MinAngle_par_ValueChanged(sender As Object, e As EventArgs)
        Try

            vazytrace()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub NUD_MaxAngle_par_ValueChanged(sender As Object, e As EventArgs)
        Try

            vazytrace()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub RBtn_Stereo_CheckedChanged(sender As Object, e As EventArgs) Handles RBtn_Stereo.CheckedChanged
        ' CheckedChanged fires on both the button being cleared and the one being set, so testing
        ' Checked gives one redraw per switch.
        If RBtn_Stereo.Checked = True Then

            Try

                vazytrace()
            Catch ex As Exception

            End Try


        End If
    End Sub

    Private Sub RBtn_Equal_Area_CheckedChanged(sender As Object, e As EventArgs) Handles RBtn_Equal_Area.CheckedChanged
        If RBtn_Equal_Area.Checked = True Then

            Try

                vazytrace()

            Catch ex As Exception

            End Try


        End If
    End Sub

    Private Sub CB_WULF_IPF_CheckedChanged(sender As Object, e As EventArgs) Handles CB_WULF_IPF.CheckedChanged

        Try

            vazytrace()

        Catch ex As Exception

        End Try

        ' The axes panel is enabled or disabled after the redraw, to match the checkbox.
        If CB_WULF_IPF.Checked = True Then
            Panel_AXES_IPF.Enabled = True
        Else
            Panel_AXES_IPF.Enabled = False
        End If
    End Sub
    '------------------- Choix des couleurs-------------------------------
    Private Sub btn_color_point_Click(sender As Object, e As EventArgs) Handles btn_color_point.Click

        ' Cancelling the dialog keeps the button's current colour, which is still redrawn.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then btn_color_point.BackColor = ColorDialog1.Color

        Try

            vazytrace()

        Catch ex As Exception

        End Try

    End Sub


    Private Sub btn_color_label_Click(sender As Object, e As EventArgs) Handles btn_color_label.Click

        If ColorDialog1.ShowDialog() = DialogResult.OK Then btn_color_label.BackColor = ColorDialog1.Color

        Try

            vazytrace()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub CB_show_label_CheckedChanged(sender As Object, e As EventArgs) Handles CB_show_label.CheckedChanged
        Try

            vazytrace()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btn_EXport_IIPF_val_Click(sender As Object, e As EventArgs) Handles btn_EXport_IIPF_val.Click
        SaveFileDialog_WBV.InitialDirectory = DirName_TORVATRO
        ' The suggested name is the loaded file's name without its extension, plus
        ' "_Burgers_IPF.txt".
        SaveFileDialog_WBV.FileName = TORVATRO_File_Info.filename_sans_ext & "_Burgers_IPF.txt"

        SaveFileDialog_WBV.Filter = "Text File|*.txt"

        If SaveFileDialog_WBV.ShowDialog() <> Windows.Forms.DialogResult.OK OrElse SaveFileDialog_WBV.FileName = String.Empty Then

            Return
        Else
            ' flagwrite and name_write_txt tell vazytrace where to write the values. The Finally
            ' block clears the flag even if the write fails.
            flagwrite = True

            name_write_txt = SaveFileDialog_WBV.FileName
            Try
                vazytrace()
            Finally
                flagwrite = False
            End Try
        End If
    End Sub

End Class
