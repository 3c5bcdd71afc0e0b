' Handles the colorbar picker's buttons, check boxes and preview strips. Selecting builds
' lacolorbar from Code_Colorbar, the reverse flag, the three swatch colours held in the buttons'
' BackColor and an optional "sector" mode, then closes. With no colorbar chosen it shows a message
' and keeps the form open instead. Colour and option changes flow back through actualise_choice
' and actualise_colorbars, hovered preview strips widen, and the drag handlers move the window by
' an offset captured on mouse down.
Partial Class Colorbars
    Inherits System.Windows.Forms.Form

    Private Sub Btn_Select_Click(sender As Object, e As EventArgs) Handles Btn_Select.Click
        ' Get_Colorbars_Structure takes the sector mode as a string, which is set to "sector" only
        ' when CB_sector is ticked.
        Dim sector As String = ""
        If CB_sector.Checked Then sector = "sector"
        If Code_Colorbar IsNot Nothing Then
            ' The 300 and 100 sizes, the reverse flag, both custom colours, the monochrome colour
            ' and the sector mode are passed whichever colorbar is chosen, so the swatch buttons
            ' serve as stored state for the result.
            lacolorbar = Get_Colorbars_Structure(300, 100, Code_Colorbar, CB_colorbar_reverse.Checked, btn_color1.BackColor, btn_color2.BackColor, btn_monochrome.BackColor, sector)
            Me.Close()
        Else
            'Message
            Dim message As String = "Please select a colorbar or click on the cancel button"
            ' The MessageBox used here is built with a constructor and shown with ShowDialog, so
            ' it is a class with its own arguments rather than the framework's static MessageBox.
            Dim res As DialogResult
            Dim echec As Boolean = False, enable_apply As Boolean = False

            'Display a message
            Dim Ia_message = New MessageBox(message, echec, enable_apply, "echec")
            'Return the result
            res = Ia_message.ShowDialog
            'Fetch the result
            If res = Windows.Forms.DialogResult.Yes OrElse res = Windows.Forms.DialogResult.No Then
            Else
                Exit Sub
            End If
            ' Every answer leaves the handler without closing, so the picker stays open for
            ' another choice.
            Exit Sub
        End If
        Me.Close()
    End Sub
    Private Sub btn_cancel_Click(sender As Object, e As EventArgs) Handles btn_cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' CB_colorbar_reverse and CB_log share this handler, so toggling either one re-runs
    ''' actualise_colorbars with the new options.
    ''' </summary>
    Private Sub CB_colorbar_reverse_CheckedChanged(sender As Object, e As EventArgs) Handles CB_colorbar_reverse.CheckedChanged, CB_log.CheckedChanged
        actualise_colorbars()
    End Sub

    Private Sub btn_color1_Click(sender As Object, e As EventArgs) Handles btn_color1.Click
        ' Seeding the dialog with the button's current colour means cancelling leaves it
        ' unchanged; the BackColor is where this colour is kept and what Btn_Select_Click passes
        ' as the first custom colour.
        ColorDialog_colorbars.Color = btn_color1.BackColor
        If ColorDialog_colorbars.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        btn_color1.BackColor = ColorDialog_colorbars.Color
        ' Editing a custom colour also moves the selection to the custom strip, named by its
        ' control name, before the previews are refreshed.
        actualise_choice("PB_colorbar_CUSTOM")
        actualise_colorbars()

    End Sub

    ''' <summary>
    ''' Same flow as btn_color1_Click, for the second custom colour passed to
    ''' Get_Colorbars_Structure.
    ''' </summary>
    Private Sub btn_color2_Click(sender As Object, e As EventArgs) Handles btn_color2.Click
        ColorDialog_colorbars.Color = btn_color2.BackColor
        If ColorDialog_colorbars.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        btn_color2.BackColor = ColorDialog_colorbars.Color
        actualise_choice("PB_colorbar_CUSTOM")
        actualise_colorbars()
    End Sub

    Private Sub btn_monochrome_Click(sender As Object, e As EventArgs) Handles btn_monochrome.Click
        ColorDialog_colorbars.Color = btn_monochrome.BackColor
        If ColorDialog_colorbars.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        btn_monochrome.BackColor = ColorDialog_colorbars.Color
        ' Unlike the two custom colours, choosing a monochrome colour selects the monochrome strip
        ' but does not call actualise_colorbars.
        actualise_choice("PB_colorbar_MONOCHROME")
    End Sub
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs)
        ' Stores the cursor's offset from the form's top-left corner in screen coordinates; for
        ' example, a form at (100, 50) with the cursor at (130, 60) gives leX 30 and leY 10.
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub
    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs)

        ' Only a left-button drag moves the form; continuing the example, a cursor at (200, 90)
        ' puts the form at (170, 80), keeping the grab point under the cursor.
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        newpoint = MousePosition
        newpoint.X -= leX
        newpoint.Y -= leY
        Me.Location = newpoint

    End Sub

    Private Sub CB_sector_CheckedChanged(sender As Object, e As EventArgs) Handles CB_sector.CheckedChanged
        actualise_colorbars()
    End Sub

    ''' <summary>
    ''' sender is typed Object, so Size is set through late binding on whichever preview strip
    ''' raised the event.
    ''' </summary>
    Private Sub PB_colorbar_TORVATRO_COLORS_MouseHover(sender As Object, e As EventArgs) Handles PB_colorbar_TORVATRO.MouseHover, PB_colorbar_ATEXPOSNEG.MouseHover, PB_colorbar_PRWCOOLTOWARMEXT.MouseHover, PB_colorbar_PRWBBRADIATION.MouseHover, PB_colorbar_PRWBGO.MouseHover, PB_colorbar_PRWBBW.MouseHover, PB_colorbar_PRWLINEARGREEN.MouseHover, PB_colorbar_PRWRAINBOWUNI.MouseHover, PB_colorbar_PRWCOLDANDHOT.MouseHover, PB_colorbar_PRWRAINBOWDES.MouseHover, PB_colorbar_PRWCOOLTOWARM.MouseHover, PB_colorbar_PRWGRAYANDHOT.MouseHover, PB_colorbar_MATPLOTLIBPLASMA.MouseHover, PB_colorbar_MATPLOTLIBTURBO.MouseHover, PB_colorbar_MATPLOTLIBVIRIDIS.MouseHover, PB_colorbar_MATPLOTLIBINFERNO.MouseHover, PB_colorbar_MATPLOTLIBMAGMA.MouseHover, PB_colorbar_MATPLOTLIBCIVIDIS.MouseHover, PB_colorbar_MATPLOTLIBSEISMICPOSNEG.MouseHover, PB_colorbar_MATLABPINK.MouseHover, PB_colorbar_MATLABCOPPER.MouseHover, PB_colorbar_MATLABHOT.MouseHover, PB_colorbar_MATLABJET.MouseHover, PB_colorbar_MATLABHSV.MouseHover, PB_colorbar_MATLABCOOL.MouseHover, PB_colorbar_MATLABBONE.MouseHover, PB_colorbar_MATLABSPRING.MouseHover, PB_colorbar_MATLABSUMMER.MouseHover, PB_colorbar_MATLABAUTOMN.MouseHover, PB_colorbar_MATLABWINTER.MouseHover, PB_colorbar_MATLABPARULA.MouseHover, PB_colorbar_BLACKANDWHITE.MouseHover, PB_colorbar_TORVATRO_EXT.MouseHover, PB_colorbar_ATEXPOSNEGII.MouseHover, PB_colorbar_ATEXPOSNEGIII.MouseHover, PB_colorbar_ATEXPOSNEG_EXT.MouseHover, PB_colorbar_ATEXPOSNEGII_EXT.MouseHover, PB_colorbar_ATEXPOSNEGIII_EXT.MouseHover, PB_colorbar_ATEXPOSNEGIV.MouseHover, PB_colorbar_ATEXPOSNEGIV_EXT.MouseHover, PB_colorbar_TORVATRO_SPECTRE.MouseHover, PB_colorbar_TORVATRO_SOLAR.MouseHover, PB_colorbar_TORVATRO_COLORS.MouseHover
        ' Widens the hovered strip by 12 pixels from its resting width of 296 as a highlight, and
        ' MouseLeave puts it back.
        sender.Size = New System.Drawing.Size(308, 16)
    End Sub

    Private Sub PB_colorbar_TORVATRO_COLORS_MouseLeave(sender As Object, e As EventArgs) Handles PB_colorbar_TORVATRO.MouseLeave, PB_colorbar_ATEXPOSNEG.MouseLeave, PB_colorbar_PRWCOOLTOWARMEXT.MouseLeave, PB_colorbar_PRWBBRADIATION.MouseLeave, PB_colorbar_PRWBGO.MouseLeave, PB_colorbar_PRWBBW.MouseLeave, PB_colorbar_PRWLINEARGREEN.MouseLeave, PB_colorbar_PRWRAINBOWUNI.MouseLeave, PB_colorbar_PRWCOLDANDHOT.MouseLeave, PB_colorbar_PRWRAINBOWDES.MouseLeave, PB_colorbar_PRWCOOLTOWARM.MouseLeave, PB_colorbar_PRWGRAYANDHOT.MouseLeave, PB_colorbar_MATPLOTLIBPLASMA.MouseLeave, PB_colorbar_MATPLOTLIBTURBO.MouseLeave, PB_colorbar_MATPLOTLIBVIRIDIS.MouseLeave, PB_colorbar_MATPLOTLIBINFERNO.MouseLeave, PB_colorbar_MATPLOTLIBMAGMA.MouseLeave, PB_colorbar_MATPLOTLIBCIVIDIS.MouseLeave, PB_colorbar_MATPLOTLIBSEISMICPOSNEG.MouseLeave, PB_colorbar_MATLABPINK.MouseLeave, PB_colorbar_MATLABCOPPER.MouseLeave, PB_colorbar_MATLABHOT.MouseLeave, PB_colorbar_MATLABJET.MouseLeave, PB_colorbar_MATLABHSV.MouseLeave, PB_colorbar_MATLABCOOL.MouseLeave, PB_colorbar_MATLABBONE.MouseLeave, PB_colorbar_MATLABSPRING.MouseLeave, PB_colorbar_MATLABSUMMER.MouseLeave, PB_colorbar_MATLABAUTOMN.MouseLeave, PB_colorbar_MATLABWINTER.MouseLeave, PB_colorbar_MATLABPARULA.MouseLeave, PB_colorbar_BLACKANDWHITE.MouseLeave, PB_colorbar_TORVATRO_EXT.MouseLeave, PB_colorbar_ATEXPOSNEGII.MouseLeave, PB_colorbar_ATEXPOSNEGIII.MouseLeave, PB_colorbar_ATEXPOSNEG_EXT.MouseLeave, PB_colorbar_ATEXPOSNEGII_EXT.MouseLeave, PB_colorbar_ATEXPOSNEGIII_EXT.MouseLeave, PB_colorbar_ATEXPOSNEGIV.MouseLeave, PB_colorbar_ATEXPOSNEGIV_EXT.MouseLeave, PB_colorbar_TORVATRO_SPECTRE.MouseLeave, PB_colorbar_TORVATRO_SOLAR.MouseLeave, PB_colorbar_TORVATRO_COLORS.MouseLeave
        sender.Size = New System.Drawing.Size(296, 16)
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        Me.Close()
        ' Disposing after Close releases the form's resources, so this instance cannot be shown
        ' again.
        Me.Dispose()
    End Sub


    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

End Class
