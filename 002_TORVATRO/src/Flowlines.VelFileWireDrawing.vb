' Builds a wire-drawing flowline model and writes velocity-gradient (.vel) files from it. Every
' wire input change or button click runs draw_wire_altan. It charts nine flowlines at 10% to 90%
' of the radius through a cubic die profile, plus one selected flowline, and builds one 3x3
' velocity gradient per increment along that selected line. Only when a button has set
' flagwrite_wire are those tensors passed to write_vel_file. That method drops near-zero steps,
' may rotate and negate them, and either creates a file or appends increments to an existing one.
' The flags are cleared afterwards, so later redraws do not write.
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class Flowlines
    Inherits System.Windows.Forms.Form

    Private Sub write_vel_file(ByVal LL As List(Of Single(,)), ByVal dt As List(Of Single), ByVal IsAddFile As Boolean, rotangle As Single, Axe_X As Single, Axe_Y As Single, Axe_Z As Single, flowlinetype As String, IsOpposite As Boolean)
        Dim Mr(2, 2) As Single
        Dim max, eq As Single
        ' The request is taken here, so a write that fails is not repeated by a later value change.
        flagwrite_roll = False
        flagwrite_roll_add = False
        flagwrite_ecae = False
        flagwrite_ecae_add = False
        ' max starts at -1, so an empty LL keeps no steps and writes a file with zero increments.
        max = -1
        eq = 0
        Dim L As New List(Of Single(,))
        Dim size As Integer = LL.Count
        ' Each step's equivalent rate uses only the symmetric part of its tensor, with
        ' off-diagonals averaged as (Lij+Lji)/2, and the largest value is kept as max.
        For i As Integer = 0 To size - 1
            Dim temp(2, 2) As Single
            temp(0, 0) = LL(i)(0, 0)
            temp(1, 1) = LL(i)(1, 1)
            temp(2, 2) = LL(i)(2, 2)
            temp(0, 1) = (LL(i)(0, 1) + LL(i)(1, 0)) / 2
            temp(1, 0) = temp(0, 1)
            temp(0, 2) = (LL(i)(0, 2) + LL(i)(2, 0)) / 2
            temp(2, 0) = temp(0, 2)
            temp(1, 2) = (LL(i)(1, 2) + LL(i)(2, 1)) / 2
            temp(2, 1) = temp(1, 2)
            L.Add(temp)
            ' Von Mises form: for diag(1,-0.5,-0.5), 2/3*(1+0.25+0.25)=1, so eq=1.
            eq = Math.Sqrt((2 / 3) * ((L(i)(0, 0) ^ 2) + (L(i)(1, 1) ^ 2) + (L(i)(2, 2) ^ 2) + (2 * L(i)(0, 1) ^ 2) + (2 * L(i)(0, 2) ^ 2) + (2 * L(i)(1, 2) ^ 2)))
            If max < eq Then
                max = eq
            End If
        Next
        Dim L2 As New List(Of Single(,))

        Dim Start As Integer = 0
        For i As Integer = 0 To size - 1
            eq = Math.Sqrt((2 / 3) * ((L(i)(0, 0) ^ 2) + (L(i)(1, 1) ^ 2) + (L(i)(2, 2) ^ 2) + (2 * L(i)(0, 1) ^ 2) + (2 * L(i)(0, 2) ^ 2) + (2 * L(i)(1, 2) ^ 2)))
            ' Steps at or below a thousandth of the peak are dropped. With max=2, any step with
            ' eq<=0.002 is skipped, and Start counts only the kept steps. If every tensor is zero,
            ' max is 0 and nothing is kept.
            If eq > max / 1000 Then
                Start += 1

                ' Rotation is skipped for angles within 1e-6 degrees of zero. Otherwise ROTW gets
                ' the axis and the angle converted to radians.
                If Math.Abs(rotangle) > 0.000001 Then
                    Mr = ROTW(Axe_X, Axe_Y, Axe_Z, rotangle * Math.PI / 180)

                    Dim R2_t(,) As Single
                    Dim R_t(,), R_T_t(,) As Single

                    R_t = matmul(LL(i), Mr, 2)
                    R_T_t = Mat_transpose(Mr)

                    ' The kept tensor is Mr^T·L·Mr, built from the full LL(i) rather than its
                    ' symmetric part.
                    R2_t = matmul(R_T_t, R_t, 2)
                    L2.Add(R2_t)
                Else
                    ' This adds the caller's own array, not a copy, so the sign flip below also
                    ' changes the matching entry of LL when no rotation is applied.
                    L2.Add(LL(i))
                End If
            End If

        Next

        ' Every component is negated in place, which reverses the direction of the deformation.
        If IsOpposite Then
            For i = 0 To L2.Count - 1
                L2(i)(0, 0) = -L2(i)(0, 0)
                L2(i)(0, 1) = -L2(i)(0, 1)
                L2(i)(0, 2) = -L2(i)(0, 2)
                L2(i)(1, 0) = -L2(i)(1, 0)
                L2(i)(1, 1) = -L2(i)(1, 1)
                L2(i)(1, 2) = -L2(i)(1, 2)
                L2(i)(2, 0) = -L2(i)(2, 0)
                L2(i)(2, 1) = -L2(i)(2, 1)
                L2(i)(2, 2) = -L2(i)(2, 2)
            Next

        End If

        ' From here size means the number of kept rows, which sets the loop counts and the counts
        ' written to the file.
        size = Start ' number of steps after translation

        If IsAddFile Then
            OpenFileDialog1.Filter = "Velocity Gradient files (*.vel)|*.vel"
            If OpenFileDialog1.ShowDialog = DialogResult.OK Then
                Dim newtext As String = ""
                Using oldfile As New StreamReader(OpenFileDialog1.FileName)
                Dim Line As String = oldfile.ReadLine
                ' The existing first header line is kept, and "+ type N incr. " is appended to it
                ' so the title lists every block added.
                Dim line2 As String = "+ " + flowlinetype + " " & size.ToString() & " incr. "
                newtext = newtext & Line + line2 & vbNewLine
                Line = oldfile.ReadLine
                newtext = newtext & Line & vbNewLine
                Line = oldfile.ReadLine
                ' The third line must hold the current increment count as its first token.
                ' Separators such as ; tab space : / , are accepted, and a missing line or token
                ' throws.
                Dim tabl1 As String() = Line.Split(New Char() {";"c,
                                     vbTab,
                                     " "c, ":"c, "/"c, ","c},
                                                   StringSplitOptions.RemoveEmptyEntries)
                ' The token goes through CSng and is then stored as an Integer, so a value such as
                ' "12.0" still gives 12.
                Dim Start_inc As Integer = CSng(tabl1(0))
                newtext = newtext & (Start_inc + size).ToString() & vbNewLine

                ' Exactly Start_inc data rows are copied unchanged. Any lines after them are not
                ' carried into the new text.
                For i As Integer = 0 To Start_inc - 1
                    Line = oldfile.ReadLine
                    newtext = newtext & Line & vbNewLine
                Next
                oldfile.Close()

                ' Numbering continues the old block. With Start_inc=50 and size=3, the new rows
                ' are 51, 52 and 53.
                For i As Integer = 0 To size - 1
                    newtext = newtext & (Start_inc + i + 1).ToString() & "     " & dt(i).ToString() & "     " & _
                                L2(i)(0, 0).ToString() & "     " & L2(i)(0, 1).ToString() & "     " & L2(i)(0, 2).ToString() & _
                                "     " & L2(i)(1, 0).ToString() & "     " & L2(i)(1, 1).ToString() & "     " & L2(i)(1, 2).ToString() & _
                                "     " & L2(i)(2, 0).ToString() & "     " & L2(i)(2, 1).ToString() & "     " & L2(i)(2, 2).ToString() & "     0.00000" & vbNewLine
                Next
                End Using
                ' The whole file is rewritten from the assembled text only after the reader has
                ' been closed by End Using.
                Dim newfile As New StreamWriter(OpenFileDialog1.FileName)
                newfile.WriteLine(newtext)
                newfile.Close()

                Dim Message As String = "The velocity file composed of " & size.ToString() & " increments, has been added in the velocity file"
                Dim MBX10 As New MessageBox(Message, False, False, "succes")
                Dim result3 As DialogResult = MBX10.ShowDialog()

                If result3 = Windows.Forms.DialogResult.No OrElse result3 = Windows.Forms.DialogResult.Yes Then
                Else
                    Exit Sub
                End If

            End If
        Else
            SaveFileDialog1.Filter = "Velocity Gradient files (*.vel)|*.vel"
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK AndAlso SaveFileDialog1.FileName <> String.Empty Then
                outfull = SaveFileDialog1.FileName
                TB_file_ecae.Text = outfull
                ' Any file chosen is deleted first, so a new file never keeps old content.
                If IO.File.Exists(outfull) Then
                    Dim fi As New IO.FileInfo(outfull)
                    fi.Delete()
                End If
                Dim File_write2 As New StreamWriter(outfull)
                ' Header layout: a title line, a column-name line, then the increment count on its
                ' own line. The add branch reads the count back from that third line.
                File_write2.WriteLine("TORVATRO-software flowlines: " + flowlinetype + " " & size.ToString() & "incr. ")
                File_write2.WriteLine("         dt         L11        L12       L13       L21      L22       L23       L31       L32      L33      volume")
                File_write2.WriteLine(size.ToString())

                For i As Integer = 0 To size - 1
                    ' Row format: increment index, dt, the nine components in row order L11..L33,
                    ' and a fixed volume column of 0.00000.
                    File_write2.WriteLine((i + 1).ToString() & "     " & dt(i).ToString() & _
                                          "     " & L2(i)(0, 0).ToString() & "     " & L2(i)(0, 1).ToString() & "     " & L2(i)(0, 2).ToString() & _
                                          "     " & L2(i)(1, 0).ToString() & "     " & L2(i)(1, 1).ToString() & "     " & L2(i)(1, 2).ToString() & _
                                          "     " & L2(i)(2, 0).ToString() & "     " & L2(i)(2, 1).ToString() & "     " & L2(i)(2, 2).ToString() & _
                                          "     0.00000")
                Next
                File_write2.Close()
                Dim Message As String = "The velocity file composed of " & size.ToString() & " increments, has been created in " & outfull
                Dim MBX10 As New MessageBox(Message, False, False, "succes")
                Dim result3 As DialogResult = MBX10.ShowDialog()
                If result3 = Windows.Forms.DialogResult.No OrElse result3 = Windows.Forms.DialogResult.Yes Then
                Else
                    Exit Sub
                End If
            End If

        End If
    End Sub

    Private Sub FlowLayoutPanel2_Paint(sender As Object, e As PaintEventArgs) Handles FlowLayoutPanel2.Paint
        Dim locationpoint As Point
        ' Both charts take the panel width minus 8 and just under half its height, so they stack.
        ' A 400x300 panel gives 392x145 each.
        locationpoint = New Point(FlowLayoutPanel2.Size.Width - 8, (FlowLayoutPanel2.Size.Height) / 2 - 5)

        Chart08.Size = locationpoint
        Chart09.Size = locationpoint
    End Sub

    ''' <summary>
    ''' Setting flagwrite_wire before the redraw is what makes draw_wire_altan call write_vel_file.
    ''' On an error both wire flags are reset, so the next value change does not write.
    ''' </summary>
    Private Sub btn_write_wiredrawing_Click(sender As Object, e As EventArgs) Handles btn_write_wiredrawing.Click
        flagwrite_wire = True
        Try
            draw_wire_altan()

        Catch ex As Exception
            flagwrite_wire = False
            flagwrite_wire_add = False
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The same as the write button, but flagwrite_wire_add makes write_vel_file append to an
    ''' existing file instead of creating one.
    ''' </summary>
    Private Sub btn_add_vel_wire_Click(sender As Object, e As EventArgs) Handles btn_add_vel_wire.Click
        flagwrite_wire = True
        flagwrite_wire_add = True
        Try
            draw_wire_altan()

        Catch ex As Exception
            flagwrite_wire = False
            flagwrite_wire_add = False
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only redraws, since no write flag is set here. Exceptions from invalid intermediate inputs
    ''' are ignored so that typing does not raise dialogs.
    ''' </summary>
    Private Sub NUD_wire_V0_ValueChanged(sender As Object, e As EventArgs) Handles NUD_wire_V0.ValueChanged
        Try
            draw_wire_altan()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub NUD_wire_R2_ValueChanged(sender As Object, e As EventArgs) Handles NUD_wire_R2.ValueChanged
        Try
            draw_wire_altan()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub NUD_wire_R1_ValueChanged(sender As Object, e As EventArgs) Handles NUD_wire_R1.ValueChanged
        Try
            draw_wire_altan()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub NUD_wire_die_angle_ValueChanged(sender As Object, e As EventArgs) Handles NUD_wire_die_angle.ValueChanged
        Try
            draw_wire_altan()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub nud_nbinc_wire_ValueChanged(sender As Object, e As EventArgs) Handles nud_nbinc_wire.ValueChanged
        Try
            draw_wire_altan()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub NUD_wire_entry_pourcent_ValueChanged(sender As Object, e As EventArgs) Handles NUD_wire_entry_pourcent.ValueChanged
        Try
            draw_wire_altan()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads the die inputs into the shared fields R1, R2, DA, AA and VF, which write_vel_file does
    ''' not use. It then draws the flowlines, builds the selected line's tensors and writes them if
    ''' a button asked for it.
    ''' </summary>
    Private Sub draw_wire_altan()
        R1 = NUD_wire_R1.Value
        R2 = NUD_wire_R2.Value
        DA = NUD_wire_die_angle.Value * Math.PI / 180
        ' AA is the axial length of the die from the radius difference and the angle. R1=5, R2=3
        ' and 45 degrees give AA=2.
        AA = (R1 - R2) / Math.Tan(DA)
        VF = NUD_wire_V0.Value
        lbl_die_length.Text = Math.Round(AA, 2).ToString()

        Dim NB_POINTS As Integer
        Dim Pourcentage As Single
        NB_POINTS = nud_nbinc_wire.Value
        ' If nud_nbinc_wire is 0, these arrays are empty and r_s(0)=0 below throws an
        ' IndexOutOfRangeException.
        Dim x1(NB_POINTS - 1), r_s(NB_POINTS - 1) As Single
        Dim L_r(NB_POINTS - 1), L_333(NB_POINTS - 1), L_z(NB_POINTS - 1), L_rz(NB_POINTS - 1) As Single
        Dim L_112(NB_POINTS - 1), L_222(NB_POINTS - 1), L_221(NB_POINTS - 1), L_212(NB_POINTS - 1) As Single
        Dim Ri As Single
        Dim Max_Strain_rate As Single
        Dim R_M_1 As Single
        Dim VF11(8) As Single
        Max_Strain_rate = -100000000000.0
        R_M_1 = R2
        For Rregion = 1 To 9

            Dim R_sum As Single = 0
            ' Ri/R2 reduces to Rregion/10, so series 0 to 8 are the flowlines at 10% to 90% of the
            ' radius.
            Ri = R_M_1 / 10 * Rregion
            Pourcentage = Ri / R2

            ReDim r_s(NB_POINTS - 1)
            ReDim x1(NB_POINTS - 1)

            Dim incr As Single
            ' Points start at 0 and step by AA/NB_POINTS, so the last point is AA*(N-1)/N, not AA.
            ' With AA=10 and N=5 they are 0, 2, 4, 6 and 8.
            incr = AA / NB_POINTS

            r_s(0) = 0
            For i = 1 To NB_POINTS - 1
                r_s(i) = r_s(i - 1) + incr
            Next
            For i = 0 To NB_POINTS - 1
                ' Cubic profile: the radius is p*R2 at z=0 and p*R1 at z=AA, and the slope
                ' 6z(AA-z) is zero at both ends.
                x1(i) = Pourcentage * (R2 + (R1 - R2) / (AA ^ 3) * r_s(i) * r_s(i) * (3 * AA - 2 * r_s(i)))

                Dim R_total As Single
                ' R_total equals the local radius times AA^3/(R1-R2), so the rates below scale
                ' with inverse powers of the radius.
                R_total = r_s(i) * r_s(i) * (3 * AA - 2 * r_s(i)) + R2 / (R1 - R2) * AA ^ 3
                L_z(i) = -VF * (R2 / (R1 - R2) * AA ^ 3) ^ 2 * 6 * r_s(i) * (AA - r_s(i)) / R_total ^ 3
                L_333(i) = L_z(i)
                ' With L_r=-2*L_z and L_333=L_z, the trace is zero, so the volume is kept
                ' constant.
                L_r(i) = -2 * L_z(i)
                L_rz(i) = -6 * VF * (R2 / (R1 - R2) * AA ^ 3) ^ 2 * ((AA - 2 * r_s(i)) * (R_total ^ (-3)) - 3 * r_s(i) * r_s(i) * (AA - r_s(i)) ^ 2 * R_total ^ (-4))

                L_221(i) = L_r(i)
                L_222(i) = L_333(i)
                L_112(i) = L_z(i)
                L_212(i) = L_rz(i) / 2

            Next

            For i = 0 To NB_POINTS - 1
                L_z(i) = L_z(i) * R_sum / NB_POINTS
                L_333(i) = L_333(i) * R_sum / NB_POINTS
                L_r(i) = L_r(i) * R_sum / NB_POINTS
                L_rz(i) = L_rz(i) * R_sum / NB_POINTS
            Next

            chart_wire_flowlines.Series(Rregion - 1).Points.DataBindXY(r_s, x1)
            chart_wire_flowlines.Series(Rregion - 1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
            chart_wire_flowlines.Series(Rregion - 1).MarkerColor = Color.Transparent

        Next
        ' Series 10 is the straight die wall from (0,R2) to (AA,R1). The Y axis is stretched to
        ' the larger of R1 and AA.
        Dim x_wall(1), y_wall(1) As Single
        x_wall(0) = 0
        x_wall(1) = AA
        y_wall(0) = R2
        y_wall(1) = R1
        chart_wire_flowlines.Series(10).Points.DataBindXY(x_wall, y_wall)
        chart_wire_flowlines.Series(10).ChartType = DataVisualization.Charting.SeriesChartType.FastLine
        chart_wire_flowlines.Series(10).Color = Color.Orange
        chart_wire_flowlines.Series(10).BorderWidth = 3
        chart_wire_flowlines.ChartAreas(0).AxisY.Maximum = Math.Max(R1, AA)
        chart_wire_flowlines.Titles(0).Text = "Flowlines"
        ' Draw velocity gradient
        NB_POINTS = nud_nbinc_wire.Value
        ' The selected flowline uses the entry percentage directly, so 50 puts it at half the
        ' radius.
        Pourcentage = NUD_wire_entry_pourcent.Value / 100
        ReDim r_s(NB_POINTS - 1)
        ReDim x1(NB_POINTS - 1)
        Dim length(NB_POINTS - 1) As Single
        Dim L_eq_sum, L_eq As Single

        Dim incrL As Single = AA / NB_POINTS
        r_s(0) = 0

        For i = 1 To NB_POINTS - 1
            r_s(i) = r_s(i - 1) + incrL

        Next
        Max_Strain_rate = 0
        L_eq_sum = 0
        Dim L2 As New List(Of Single(,))
        Dim dt2 As New List(Of Single)

        For i = 0 To NB_POINTS - 1
            x1(i) = Pourcentage * (R2 + (R1 - R2) / (AA ^ 3) * r_s(i) * r_s(i) * (3 * AA - 2 * r_s(i)))
            Dim Sx, Sy As Single
            ' length(i) is the chord from the previous point, and the first point gets 0. L_eq_sum
            ' ends as the polyline length of the flowline.
            If i - 1 >= 0 Then
                Sx = r_s(i) - r_s(i - 1)
                Sy = x1(i) - x1(i - 1)
            Else
                Sx = 0
                Sy = 0
            End If
            length(i) = Math.Sqrt(Sx * Sx + Sy * Sy)
            L_eq_sum = L_eq_sum + length(i)
            Dim R_total As Single
            R_total = r_s(i) * r_s(i) * (3 * AA - 2 * r_s(i)) + R2 / (R1 - R2) * AA ^ 3

            Dim Al As Single
            ' Al is (R2*AA^3/(R1-R2))^2, the same squared factor used in the first loop.
            Al = R2 * AA * AA * AA / (R1 - R2)
            Al = Al * Al

            L_z(i) = -VF * Al * 6 * r_s(i) * (AA - r_s(i)) / R_total ^ 3
            L_333(i) = L_z(i)
            L_r(i) = -2 * L_z(i)
            ' Unlike the first loop, the shear term is multiplied by the point's radial position
            ' x1(i), so it vanishes on the axis.
            L_rz(i) = -6 * x1(i) * VF * Al * ((AA - 2 * r_s(i)) * (R_total ^ (-3)) - 3 * r_s(i) * r_s(i) * (AA - r_s(i)) ^ 2 * R_total ^ (-4))

            L_221(i) = L_r(i)
            L_222(i) = L_333(i)
            L_112(i) = L_z(i)
            L_212(i) = L_rz(i) / 2

            ' VF11(0) adds up the unscaled equivalent rates. The efficiency label later divides
            ' this sum by VF.
            VF11(0) = VF11(0) + Math.Sqrt(2 / 3 * (L_221(i) * L_221(i) + L_222(i) * L_222(i) + L_112(i) * L_112(i) + L_212(i) * L_212(i)))
            L_eq = Math.Sqrt(2 / 3 * (L_221(i) * L_221(i) + L_222(i) * L_222(i) + L_112(i) * L_112(i) + L_212(i) * L_212(i)))
            If Max_Strain_rate < L_eq Then
                Max_Strain_rate = L_eq
            End If
        Next

        For i = 0 To NB_POINTS - 1
            ' Components are scaled by total path length / NB_POINTS, the average step length.
            ' Max_Strain_rate and VF11 keep the unscaled values.
            L_z(i) = L_z(i) * L_eq_sum / NB_POINTS
            L_333(i) = L_333(i) * L_eq_sum / NB_POINTS
            L_r(i) = L_r(i) * L_eq_sum / NB_POINTS
            L_rz(i) = L_rz(i) * L_eq_sum / NB_POINTS

            ' Tensor layout: (0,0)=L_z, (0,2)=L_rz, (1,1)=L_333 and (2,2)=L_r, with all other
            ' entries zero, so only one shear component is written.
            Dim LL(2, 2) As Single
            LL(0, 0) = L_z(i)
            LL(0, 1) = 0
            LL(0, 2) = L_rz(i)
            LL(1, 0) = 0
            LL(1, 1) = L_333(i)
            LL(1, 2) = 0
            LL(2, 0) = 0
            LL(2, 1) = 0
            LL(2, 2) = L_r(i)

            L2.Add(LL)
            ' Each increment gets a time step of 1.
            dt2.Add(1)

        Next

        ' These charts show the scaled components, so their values differ from the maximum rate in
        ' lbl_wire_maxstrainrate.
        Chart_LIJ.Series(0).Points.DataBindXY(r_s, L_z)
        Chart_LIJ.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        Chart_LIJ.Series(0).MarkerColor = Color.Transparent
        Chart_LIJ.Series(1).Points.DataBindXY(r_s, L_r)
        Chart_LIJ.Series(1).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        Chart_LIJ.Series(1).MarkerColor = Color.Transparent
        Chart_LIJ.Series(2).Points.DataBindXY(r_s, L_rz)
        Chart_LIJ.Series(2).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
        Chart_LIJ.Series(2).MarkerColor = Color.Transparent
        Chart_LIJ.ChartAreas(0).AxisX.Title = "z (mm)"
        Chart_LIJ.Titles(0).Text = "Lij (1/s) of the selected flowline"

        lbl_wire_maxstrainrate.Text = Max_Strain_rate.ToString("0.0000e0")
        lbl_wire_eqvm.Text = Math.Round(VF11(0) / VF, 4).ToString

        chart_wire_flowlines.Series(9).Points.DataBindXY(r_s, x1)


        Dim rot_angle, Axe_X_r, Axe_Y_r, Axe_Z_r As Single
        rot_angle = NUD_Rot_Angle_wire.Value
        Axe_X_r = NUD_Rot_Axe_X_wire.Value
        Axe_Y_r = NUD_Rot_Axe_Y_wire.Value
        Axe_Z_r = NUD_Rot_Axe_Z_wire.Value

        ' The flags are cleared after any write attempt, including a cancelled dialog, so only the
        ' button handlers can trigger the next write.
        If flagwrite_wire = True Then
            write_vel_file(L2, dt2, flagwrite_wire_add, rot_angle, Axe_X_r, Axe_Y_r, Axe_Z_r, "Wire Drawing", CB_opposite_wire.Checked)
        End If
        flagwrite_wire = False
        flagwrite_wire_add = False

    End Sub

End Class
