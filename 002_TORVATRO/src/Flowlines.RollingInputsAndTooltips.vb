' Keeps the rolling inputs of the Flowlines form in step with their status images and shared
' fields. Each TextChanged handler parses its box with IsNumeric, stores the value in a form-level
' field, shows the VERT or ROUGE image and sets a matching flag. It then ends by calling
' calculparamgros followed by autoriserolling. Entry thickness, exit thickness and reduction are
' tied together, so editing one of them rewrites another box, and that box's handler then runs in
' turn. The rest of the file holds hover help texts, the export of the selected flowline and its
' tensor series to a text file, the menu that switches tabs, and custom dragging, maximizing and
' resizing of the window.
Imports System.Math

Partial Public Class Flowlines
    Inherits System.Windows.Forms.Form

    'déclaration des variables

    Private Sub TB_Entry_TextChanged(sender As Object, e As EventArgs) Handles TB_Entry.TextChanged
        'fonction asservissement paramètre/zone d'affichage

        If IsNumeric(TB_Entry.Text) = True Then
            ' The value is stored before the range test, so EntryThick keeps even a zero or
            ' negative entry. The comparison uses the ExitThick left by the last edit of the exit
            ' box.
            EntryThick = TB_Entry.Text
            If EntryThick > 0 And EntryThick > ExitThick Then
                PB_Entry.Image = My.Resources.VERT
                lbl_ent.Text = EntryThick.ToString + " mm"
                flagentry = True
                ' A valid entry re-reads the exit box. An exit that failed the EntryThick >
                ' ExitThick test against the old entry may pass against the new one, and both must
                ' be valid before a reduction is derived.
                If IsNumeric(TB_Exit.Text) = True Then
                    ExitThick = TB_Exit.Text
                    If ExitThick > 0 And EntryThick > ExitThick Then
                        PB_Exit.Image = My.Resources.VERT
                        lbl_exit.Text = ExitThick.ToString + " mm"
                        flagexit = True
                        ' Reduction is the percentage of thickness removed: an entry of 10 mm and
                        ' an exit of 7 mm give (10 - 7) / 10 * 100 = 30. Writing TB_reduction.Text
                        ' raises TB_reduction_TextChanged when the text differs, and that handler
                        ' recomputes the exit from it.
                        reduction = (EntryThick - ExitThick) / EntryThick * 100
                        TB_reduction.Text = reduction.ToString
                    Else
                        PB_Exit.Image = My.Resources.ROUGE
                        lbl_exit.Text = "mm"
                        flagexit = False
                    End If
                Else
                    PB_Exit.Image = My.Resources.ROUGE
                    lbl_exit.Text = "mm"
                    flagexit = False
                End If
            Else
                PB_Entry.Image = My.Resources.ROUGE
                lbl_ent.Text = "mm"
                flagentry = False
            End If
        Else
            PB_Entry.Image = My.Resources.ROUGE
            lbl_ent.Text = "mm"
            flagentry = False
        End If
        ' Recalculation and the enabling step run on every edit, valid or not, so they always see
        ' the flags as just set above.
        calculparamgros()
        autoriserolling()
    End Sub

    ''' <summary>
    ''' Mirrors the entry handler: the exit is checked first, then the entry box is re-read so that
    ''' both flags reflect the current pair.
    ''' </summary>
    Private Sub TB_Exit_TextChanged(sender As Object, e As EventArgs) Handles TB_Exit.TextChanged
        'fonction asservissement paramètre/zone d'affichage

        If IsNumeric(TB_Exit.Text) = True Then
            ExitThick = TB_Exit.Text
            If ExitThick > 0 And EntryThick > ExitThick Then
                PB_Exit.Image = My.Resources.VERT
                ' Only the exit label is rounded to one decimal, so an exit of 6.666 shows as 6.7
                ' mm while ExitThick keeps full precision.
                lbl_exit.Text = Math.Round(ExitThick, 1).ToString + " mm"
                flagexit = True
                If IsNumeric(TB_Entry.Text) = True Then
                    EntryThick = TB_Entry.Text
                    If EntryThick > 0 And EntryThick > ExitThick Then
                        PB_Entry.Image = My.Resources.VERT
                        lbl_ent.Text = EntryThick.ToString + " mm"
                        flagentry = True
                        reduction = (EntryThick - ExitThick) / EntryThick * 100
                        TB_reduction.Text = reduction.ToString
                    Else
                        PB_Entry.Image = My.Resources.ROUGE
                        lbl_ent.Text = "mm"
                        flagentry = False
                    End If
                Else
                    PB_Entry.Image = My.Resources.ROUGE
                    lbl_ent.Text = "mm"
                    flagentry = False
                End If
            Else
                PB_Exit.Image = My.Resources.ROUGE
                lbl_exit.Text = "mm"
                flagexit = False
            End If
        Else
            PB_Exit.Image = My.Resources.ROUGE
            lbl_exit.Text = "mm"
            flagexit = False
        End If
        calculparamgros()
        autoriserolling()
    End Sub

    ''' <summary>
    ''' Derives the exit thickness from the entry thickness and the typed percentage, which closes
    ''' the loop between the three linked boxes.
    ''' </summary>
    Private Sub TB_reduction_TextChanged(sender As Object, e As EventArgs) Handles TB_reduction.TextChanged
        If IsNumeric(TB_reduction.Text) = True Then
            reduction = TB_reduction.Text
            ' Only a reduction strictly between 0 and 100 is accepted. A value of 0 would leave
            ' the exit equal to the entry, and 100 would bring it to zero, and the thickness
            ' handlers reject both.
            If reduction > 0 And reduction < 100 Then
                reduction = TB_reduction.Text
                ' With an entry of 8 mm at 25 %, the exit is 8 - 25 * 8 / 100 = 6 mm. Assigning
                ' TB_Exit.Text then runs TB_Exit_TextChanged, which re-validates both thicknesses
                ' and writes the reduction back into this box.
                ExitThick = EntryThick - reduction * EntryThick / 100
                TB_Exit.Text = ExitThick.ToString
                PB_reduction.Image = My.Resources.VERT
                flagreduction = True
            Else
                PB_reduction.Image = My.Resources.ROUGE
                flagreduction = False
            End If
        Else
            PB_reduction.Image = My.Resources.ROUGE
            flagreduction = False
        End If
        calculparamgros()
        autoriserolling()
    End Sub

    Private Sub TB_speedratio_TextChanged(sender As Object, e As EventArgs) Handles TB_speedratio.TextChanged
        If IsNumeric(TB_speedratio.Text) = True Then
            speedratio = TB_speedratio.Text
            If speedratio >= 0 Then
                speedratio = TB_speedratio.Text
                ' The lower roll speed is the upper speed divided by the ratio, so 12 rpm at a
                ' ratio of 1.5 gives 8 rpm. A ratio of 0 passes the test above and is then forced
                ' to a lower speed of 0 instead of the quotient.
                speedlower = Speedupper / speedratio
                If speedratio = 0 Then
                    speedlower = 0
                End If
                TB_Speed_Lower.Text = speedlower.ToString
                PB_speedratio.Image = My.Resources.VERT
                flagspeedratio = True
            Else
                PB_speedratio.Image = My.Resources.ROUGE
                flagspeedratio = False
            End If
        Else
            PB_speedratio.Image = My.Resources.ROUGE
            flagspeedratio = False
        End If
        calculparamgros()
        autoriserolling()
    End Sub

    Private Sub TB_LongTole_TextChanged(sender As Object, e As EventArgs) Handles TB_LongTole.TextChanged
        If IsNumeric(TB_LongTole.Text) = True Then
            Tole_length = TB_LongTole.Text
            ' Sheet length, like the width below, only needs to be strictly positive; no upper
            ' bound is applied.
            If Tole_length > 0 Then
                PB_LongTole.Image = My.Resources.VERT
                flagtolelentgh = True
            Else
                PB_LongTole.Image = My.Resources.ROUGE
                flagtolelentgh = False
            End If
        Else
            PB_LongTole.Image = My.Resources.ROUGE
            flagtolelentgh = False
        End If
        calculparamgros()
        autoriserolling()
    End Sub

    Private Sub TB_LargeTole_TextChanged(sender As Object, e As EventArgs) Handles TB_LargeTole.TextChanged
        If IsNumeric(TB_LargeTole.Text) = True Then
            largeurbande = TB_LargeTole.Text
            If largeurbande > 0 Then
                PB_LargeTole.Image = My.Resources.VERT
                flagtolelargeur = True
            Else
                PB_LargeTole.Image = My.Resources.ROUGE
                flagtolelargeur = False
            End If
        Else
            PB_LargeTole.Image = My.Resources.ROUGE
            flagtolelargeur = False
        End If
        calculparamgros()
        autoriserolling()
    End Sub

    Private Sub TB_frot_TextChanged(sender As Object, e As EventArgs) Handles TB_frot.TextChanged
        If IsNumeric(TB_frot.Text) = True Then
            mfrot = TB_frot.Text
            ' The friction coefficient is accepted in the half-open range (0, 1], so 1 is valid
            ' but 0 is not.
            If mfrot > 0 And mfrot <= 1 Then
                PB_frot.Image = My.Resources.VERT
                flagfrot = True
            Else
                PB_frot.Image = My.Resources.ROUGE
                flagfrot = False
            End If
        Else
            PB_frot.Image = My.Resources.ROUGE
            flagfrot = False
        End If
        calculparamgros()
        autoriserolling()
    End Sub

    Private Sub TB_Sigma0_TextChanged(sender As Object, e As EventArgs) Handles TB_Sigma0.TextChanged
        If IsNumeric(TB_Sigma0.Text) = True Then
            sigma0 = TB_Sigma0.Text
            If sigma0 > 0 Then
                PB_Sigma0.Image = My.Resources.VERT
                flagsigma0 = True
            Else
                PB_Sigma0.Image = My.Resources.ROUGE
                flagsigma0 = False
            End If
        Else
            PB_Sigma0.Image = My.Resources.ROUGE
            flagsigma0 = False
        End If
        calculparamgros()
        autoriserolling()
    End Sub

    Private Sub TB_Roll_Radius_TextChanged(sender As Object, e As EventArgs) Handles TB_Roll_Radius.TextChanged
        If IsNumeric(TB_Roll_Radius.Text) = True Then
            rolldiam = TB_Roll_Radius.Text
            ' The box holds a diameter, and the radius is half of it, so 300 mm gives 150 mm. Both
            ' fields are written before the sign test, so they keep the typed value even when the
            ' flag turns false.
            rollrayon = rolldiam / 2.0F
            If rolldiam > 0 Then
                PB_Roll_Radius.Image = My.Resources.VERT
                flagrollradius = True
            Else
                PB_Roll_Radius.Image = My.Resources.ROUGE
                flagrollradius = False
            End If
        Else
            PB_Roll_Radius.Image = My.Resources.ROUGE
            flagrollradius = False
        End If
        calculparamgros()
        autoriserolling()
    End Sub

    Private Sub TB_exponent_TextChanged(sender As Object, e As EventArgs) Handles TB_exponent.TextChanged
        If IsNumeric(TB_exponent.Text) = True Then
            N_expo = TB_exponent.Text
            ' Values above 200 are clamped. Typing 250 rewrites the box to "200", which raises
            ' this handler again with 200 before the outer call carries on, so N_expo ends up in
            ' (0, 200] when valid.
            If N_expo > 200 Then
                TB_exponent.Text = "200"
                N_expo = 200
            End If
            If N_expo > 0 Then
                PB_exponent.Image = My.Resources.VERT
                flagrollN_expo = True
            Else
                PB_exponent.Image = My.Resources.ROUGE
                flagrollN_expo = False
            End If
        Else
            PB_exponent.Image = My.Resources.ROUGE
            flagrollN_expo = False
        End If
        calculparamgros()
        autoriserolling()
    End Sub

    ''' <summary>
    ''' Every help icon shares the single ToolTip2 component. For that reason each hover handler
    ''' resets its title before attaching the text for its own control.
    ''' </summary>
    Private Sub Q_speedUp_MouseHover(sender As Object, e As EventArgs) Handles Q_speedUp.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"
        ToolTip2.SetToolTip(Q_speedUp, "Rotational speed of the upper roll, from 0 to 17 rpm")
    End Sub

    Private Sub Q_speedbottom_MouseHover(sender As Object, e As EventArgs) Handles Q_speedbottom.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"
        ToolTip2.SetToolTip(Q_speedbottom, "Rotational speed of the bottom roll, from 0 to 17 rpm")
    End Sub

    Private Sub Q_speedratio_MouseHover(sender As Object, e As EventArgs) Handles Q_speedratio.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"
        ToolTip2.SetToolTip(Q_speedratio, "Upper roll speed / Lower roll speed")
    End Sub

    ''' <summary>
    ''' Saves the selected flowline and its tensor components as space-separated columns, with a
    ''' header line and then one row per point.
    ''' </summary>
    Private Sub ExportValuesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportValuesToolStripMenuItem.Click
        SaveFileDialog2.Filter = "Text files (*.txt)|*.txt"
        SaveFileDialog2.FileName = "ECAE_flowlines.txt"

        If SaveFileDialog2.ShowDialog() = DialogResult.OK Then

            ' write the text file
            Dim fullpath As String = System.IO.Path.GetFullPath(SaveFileDialog2.FileName)
            Dim m_streamWriter As System.IO.StreamWriter
            m_streamWriter = New System.IO.StreamWriter(fullpath)


            'Start Progress bar
            debut_PGB("Writing Txt file", 0, 0)

            ' write the header line
            m_streamWriter.WriteLine("Selected_Flowline   Lxx   Lyy   Lxy   Lyx   Exx   Exy   Eyy")

            ' The row count comes from series 9 of Chart07. Each row reads the point at the same
            ' index from Chart09 series 0 to 3 (Lxx, Lyy, Lxy, Lyx) and Chart08 series 0 to 2
            ' (Exx, Exy, Eyy), so those series must hold at least as many points.
            For i As Integer = 0 To (Chart07.Series.Item(9).Points.Count - 1)
                m_streamWriter.WriteLine(Chart07.Series.Item(9).Points.Item(i).ToString + " " + Chart09.Series.Item(0).Points.Item(i).ToString + " " + Chart09.Series.Item(1).Points.Item(i).ToString + " " + Chart09.Series.Item(2).Points.Item(i).ToString + " " + Chart09.Series.Item(3).Points.Item(i).ToString + " " + Chart08.Series.Item(0).Points.Item(i).ToString + " " + Chart08.Series.Item(1).Points.Item(i).ToString + " " + Chart08.Series.Item(2).Points.Item(i).ToString)
            Next

            Dim write_message As String = "The txt file" + fullpath + " has been written successfully."
            Dim flag_msg1 As Boolean = False
            Dim flag_msg2 As Boolean = False
            ' The confirmation dialog is built from the message, two flags and a kind string and
            ' is shown modally; its result is not used afterwards.
            Dim msg_box As New MessageBox(write_message, flag_msg1, flag_msg2, "succes")
            Dim res As DialogResult = msg_box.ShowDialog()
            ' The writer is closed only after the confirmation dialog is dismissed, and closing it
            ' flushes the buffered rows to the file.
            m_streamWriter.Close()

            'Terminate progress bar
            fin_PGB()
        End If
    End Sub

    ''' <summary>
    ''' The start position feeds the same recalculation pair as the text inputs.
    ''' </summary>
    Private Sub nud_x_start_ValueChanged(sender As Object, e As EventArgs) Handles nud_x_start.ValueChanged
        calculparamgros()
        autoriserolling()
    End Sub

    Private Sub Q_Entry_MouseHover(sender As Object, e As EventArgs) Handles Q_Entry.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"
        ToolTip2.SetToolTip(Q_Entry, "Entry thickness in mm")
    End Sub
    Private Sub Q_Exit_MouseHover(sender As Object, e As EventArgs) Handles Q_Exit.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"
        ToolTip2.SetToolTip(Q_Exit, "Exit thickness in mm")
    End Sub

    Private Sub Q_reduction_MouseHover(sender As Object, e As EventArgs) Handles Q_reduction.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"
        ToolTip2.SetToolTip(Q_reduction, "(Entry Thickness - Exit Thickness) / Entry Thickness * 100")
    End Sub

    ''' <summary>
    ''' This handler also runs for PB_Doi_Rolling, but it always attaches the text to Q_longueur,
    ''' whichever control raised the event.
    ''' </summary>
    Private Sub Q_longueur_MouseHover(sender As Object, e As EventArgs) Handles Q_longueur.MouseHover, PB_Doi_Rolling.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"
        ToolTip2.SetToolTip(Q_longueur, "Initial sheet length in mm")
    End Sub

    Private Sub Q_largeur_MouseHover(sender As Object, e As EventArgs) Handles Q_largeur.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"
        ToolTip2.SetToolTip(Q_largeur, "Initial sheet width in mm")
    End Sub

    Private Sub Q_friction_MouseHover(sender As Object, e As EventArgs) Handles Q_friction.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"
        ToolTip2.SetToolTip(Q_friction, "Friction coefficient between the sheet and the roll")
    End Sub

    Private Sub Q_Yield_MouseHover(sender As Object, e As EventArgs) Handles Q_Yield.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"
        ToolTip2.SetToolTip(Q_Yield, "Material yield stress")
    End Sub

    Private Sub Q_exponent_MouseHover(sender As Object, e As EventArgs) Handles Q_exponent.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"
        ToolTip2.SetToolTip(Q_exponent, "n-exponent of the flowline")
    End Sub
    Private Sub Q_Rolldiam_MouseHover(sender As Object, e As EventArgs) Handles Q_Rolldiam.MouseHover
        ToolTip2.ToolTipTitle = "TORVATRO Help"
        ToolTip2.SetToolTip(Q_Rolldiam, "Roll Diameter (mm)")
    End Sub

    ''' <summary>
    ''' All three menu buttons share this handler. Every button in FlowLayoutPanel10 is first reset
    ''' to GhostWhite text with no border. The clicked one is then outlined in its own back colour
    ''' made fully opaque, and its name picks the tab to show.
    ''' </summary>
    Private Sub Btn_menu_WIRE_Click(sender As Object, e As EventArgs) Handles Btn_menu_ROLLING.Click, Btn_menu_ECAE.Click, Btn_menu_WIRE.Click
        Try

            color_bouton_menu(Me.FlowLayoutPanel10, 0)

            For Each ctrl As Object In FlowLayoutPanel10.Controls
                If TypeOf ctrl Is Button Then
                    With ctrl
                        .ForeColor = System.Drawing.Color.GhostWhite
                        .FlatAppearance.BorderSize = 0
                    End With
                End If
            Next

            ' The sender must be a Button. A name that matches no case leaves the selected tab
            ' unchanged, and any exception in the block is caught and dropped.
            Dim bouton_selec As Button = CType(sender, Button)
            Dim col_1 As Color = System.Drawing.Color.FromArgb(255, bouton_selec.BackColor)
            bouton_selec.ForeColor = col_1
            bouton_selec.FlatAppearance.BorderColor = col_1
            bouton_selec.FlatAppearance.BorderSize = 1

            Select Case bouton_selec.Name
                Case "Btn_menu_ROLLING"
                    Tab_Control_Flowline.SelectedTab = TP_ROLLING
                Case "Btn_menu_ECAE"
                    Tab_Control_Flowline.SelectedTab = TP_ECAE
                Case "Btn_menu_WIRE"
                    Tab_Control_Flowline.SelectedTab = TP_WIRED
            End Select


        Catch ex As Exception

        End Try
    End Sub

    Private Sub Flowlines_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' The menu buttons are re-laid out whenever the form's size changes.
        resize_bouton_menu_horizontal(FlowLayoutPanel10, 0, 3000)
    End Sub

    Private Sub PB_Die_angle_Click(sender As Object, e As EventArgs) Handles PB_Die_angle.Click
        ToolTip2.ToolTipTitle = "TORVATRO Help"
        ' Unlike the other help texts, this one is attached when the image is clicked rather than
        ' hovered.
        ToolTip2.SetToolTip(PB_Die_angle, "The velocity gradient of ecae with a die angle of 90° is corrected to fit the Eqvm calculated by the Segal formula: Eqvm = 2 * cot(die angle) / sqrt(3)" + vbNewLine + "[Ref] Segal, V.M., Reznikov, V.I., Drobyshevskiy, A.E. and Kopylov, V.I. (1981) Plastic Working of Metals by Simple Shear. Russian Metallurgy, 1, 99-105.")

    End Sub

    ''' <summary>
    ''' Stores the cursor's offset from the form's top-left corner when Label4 is pressed, so that
    ''' dragging keeps that point under the cursor.
    ''' </summary>
    Private Sub Panel1_MouseDown(sender As Object, e As MouseEventArgs) Handles Label4.MouseDown
        leX = MousePosition.X - Me.Location.X
        leY = MousePosition.Y - Me.Location.Y
    End Sub

    Private Sub Panel1_MouseMove(sender As Object, e As MouseEventArgs) Handles Label4.MouseMove
        If e.Button <> Windows.Forms.MouseButtons.Left Then
            Exit Sub
        End If
        ' The form moves to the cursor position minus that offset. A form at (100, 50) pressed at
        ' screen (130, 60) gives an offset of (30, 10), and moving the cursor to (200, 100) places
        ' the form at (170, 90).
        newpoint = MousePosition
        newpoint.X -= leX
        newpoint.Y -= leY
        Me.Location = newpoint
    End Sub

    Private Sub Btn_Small_Exit_Click(sender As Object, e As EventArgs)
        ' Close is followed by Dispose, so the form's resources are released at once.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Btn_Small_mini_Click(sender As Object, e As EventArgs)
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub Btn_Small_maxi_Click(sender As Object, e As EventArgs)
        Dim largeur, hauteur As Integer
        ' leresize toggles between two states. The first click fills the primary screen's working
        ' area from (0, 0), and the next click restores a smaller size.
        If leresize = False Then
            largeur = Screen.PrimaryScreen.WorkingArea.Width
            hauteur = Screen.PrimaryScreen.WorkingArea.Height
            Me.Location = New System.Drawing.Point(0, 0)
            Me.Height = hauteur
            Me.Width = largeur
            leresize = True
        Else
            hauteur = Screen.FromControl(Me).Bounds.Size.Height
            largeur = Screen.FromControl(Me).Bounds.Size.Width
            ' The form shrinks by 100 pixels each way and moves 40 pixels right and down only when
            ' its height is within 80 pixels of its screen's height. A 1040-pixel form on a
            ' 1080-pixel screen qualifies; otherwise only the state flips.
            If (Math.Abs(Me.Height - hauteur) < 80) Then
                Me.Height = Me.Height - 100
                Me.Width = Me.Width - 100
                Me.Location = New System.Drawing.Point(Me.Location.X + 40, Me.Location.Y + 40)
            End If
            leresize = False
        End If

    End Sub

    Private Sub btn_resize_MouseMove(sender As Object, e As MouseEventArgs)


        If e.Button <> Windows.Forms.MouseButtons.Left Then
            Exit Sub
        End If

        newpoint = MousePosition
        ' The new size is the distance from the form's top-left corner to the cursor, so the
        ' bottom-right corner follows the cursor while the left button is held.
        Me.Size = New Size(newpoint.X - Me.Location.X, newpoint.Y - Me.Location.Y)

    End Sub

    Private Sub btn_refresh_Click(sender As Object, e As EventArgs) Handles btn_refresh.Click
        ' The write flag is raised before calling the same recalculation pair as the inputs. The
        ' add button below raises flagwrite_roll_add as well.
        flagwrite_roll = True
        calculparamgros()
        autoriserolling()
    End Sub

    Private Sub btn_add_vel_roll_Click(sender As Object, e As EventArgs) Handles btn_add_vel_roll.Click
        flagwrite_roll = True
        flagwrite_roll_add = True
        calculparamgros()
        autoriserolling()
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PB_Doi_Rolling.Click
        ' Each of these click handlers passes a fixed document address to Process.Start, which
        ' opens it through the shell.
        System.Diagnostics.Process.Start("http://www.texture-lab.example/papers/BT09.pdf")
    End Sub

    Private Sub PB_help_ecae_Click(sender As Object, e As EventArgs) Handles PB_Doi_ecae1.Click
        System.Diagnostics.Process.Start("http://www.texture-lab.example/help/TSA04.pdf")
    End Sub

    Private Sub PB_Doi_ecae3_Click(sender As Object, e As EventArgs) Handles PB_Doi_ecae3.Click
        System.Diagnostics.Process.Start("https://www.hindawi.com/journals/amse/2019/5682585/")
    End Sub

    Private Sub PB_Doi_ecae2_Click(sender As Object, e As EventArgs) Handles PB_Doi_ecae2.Click
        System.Diagnostics.Process.Start("http://www.texture-lab.example/papers/HTB10.pdf")
    End Sub

    Private Sub PictureBox1_Click_1(sender As Object, e As EventArgs) Handles PictureBox1.Click
        System.Diagnostics.Process.Start("http://www.texture-lab.example/papers/GTL11.pdf")
    End Sub

    ''' <summary>
    ''' Changes to the increment count and to the entry position both trigger the shared
    ''' recalculation.
    ''' </summary>
    Private Sub NUD_nbincrem_ValueChanged(sender As Object, e As EventArgs) Handles NUD_nbincrem.ValueChanged, NUD_entrypos.ValueChanged
        calculparamgros()
        autoriserolling()
    End Sub

    Private Sub FlowLayoutPanel1_SizeChanged(sender As Object, e As EventArgs) Handles FlowLayoutPanel1.SizeChanged
        ' Six charts share a three-by-two grid. Each one gets a third of the panel width less 8
        ' and half its height less 5, so a 900 by 600 panel gives 292 by 295.
        Dim taillechart As New System.Drawing.Point(FlowLayoutPanel1.Size.Width / 3 - 8, FlowLayoutPanel1.Size.Height / 2 - 5)
        Chart1.Size = taillechart
        Chart2.Size = taillechart
        Chart3.Size = taillechart
        Chart4.Size = taillechart
        Chart5.Size = taillechart
        Chart6.Size = taillechart

    End Sub

End Class
