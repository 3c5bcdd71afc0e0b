' Builds the status line for one property figure and draws a guide while a section is being
' chosen. The status line shows the figure's indices, crystal system and maximum, plus Phi, Khi
' and intensity under the mouse. Both routines read figure data from
' Lo_XIPF_Properties.Les_figure_pole. The status routine takes a 1-based figure number and the
' drawing routine a 0-based one. The guide depends on the anchor ix1, iy1, which
' transfert_to_instantgraph sets on the first click and resets to 0 after a section.
Partial Public Class Properties_Figures
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Status line of a property figure under the mouse, as in Pole_Figures but for the figures
    ''' of Lo_XIPF_Properties. Num_Fig is 1-based; LePoint is the mouse position in the figure.
    ''' </summary>
    Private Sub Remplit_StatusStrip(ByVal Num_Fig As Integer, ByVal LePoint As PointF)
        Dim Phi, Khi, Intens As Single
        Dim StrTexte As String
        Try
            With Lo_XIPF_Properties.Les_figure_pole(Num_Fig - 1)
                StrTexte = " | Figure: (" & .hkl(0).ToString & .hkl(1).ToString & .hkl(3).ToString & ")"
                StrTexte = StrTexte & " | Symm.: " & Lo_XIPF_Properties.Lo_Sample.la_Phase.SystemCrist
                StrTexte = StrTexte & " | Max.: " & .Intens_Max.ToString("0.###")
                Try
                    .Get_Status_Info(LePoint.X, LePoint.Y, Phi, Khi, Intens)
                    ' The point is shown as undetermined (Ind) only when Phi, Khi and Intens are
                    ' all negative.
                    If Phi < 0 And Khi < 0 And Intens < 0 Then
                        StrTexte = StrTexte & " | Phi= Ind, " & " Khi= Ind"
                        StrTexte = StrTexte & " | Current Value: " & " Ind"
                    Else
                        StrTexte = StrTexte & " | Phi= " & Phi.ToString("0.## °") & ", " & " Khi= " & Khi.ToString("0.## °")
                        StrTexte = StrTexte & " | Current Value:  " & Intens.ToString("0.###")
                    End If
                Catch ex As Exception
                    ' A failed lookup blanks the whole line rather than showing partial text.
                    StrTexte = ""
                End Try
            End With
            lbl_localval.Text = StrTexte
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Draws on figure num_fig (0-based) the guide of the instant graph from the anchor (ix1, iy1)
    ''' to the mouse, in the mode chosen in instantgraph, as in Pole_Figures.
    ''' </summary>
    Private Sub transfert_to_instantgraph_mouse_move(xx As Single, yy As Single, ByVal num_fig As Integer)
        ' An anchor at or below 0 means no first click is pending, so nothing is drawn.
        If ix1 <= 0 Or iy1 <= 0 Then Exit Sub
        ix2 = CInt(xx)
        iy2 = CInt(yy)
        Dim g As Graphics = FlowLayoutPanel1.Controls(num_fig).CreateGraphics()
        ' Refresh repaints the figure and erases the previous guide, which is not kept between
        ' moves.
        FlowLayoutPanel1.Controls(num_fig).Refresh()
        Dim mode_draw As String = CStr(instantgraph.CB_drawmode.SelectedItem)
        Dim xm As Single = Lo_XIPF_Properties.Les_figure_pole(num_fig).xm
        Dim ym As Single = Lo_XIPF_Properties.Les_figure_pole(num_fig).ym
        If instantgraph.RB_Online.Checked Then
            Select Case mode_draw
                Case "Free Line" : g.DrawLine(Pens.GhostWhite, ix1, iy1, ix2, iy2)
                Case "Horizontal Line" : g.DrawLine(Pens.GhostWhite, ix1, iy1, ix2, iy1)
                Case "Vertical Line" : g.DrawLine(Pens.GhostWhite, ix1, iy1, ix1, iy2)
                ' The segment joins the mouse to its mirror image through the pole centre.
                ' Example: centre (100, 100) and mouse (60, 80) end at (140, 120).
                Case "Crossing PF. Centre" : g.DrawLine(Pens.GhostWhite, ix2, iy2, CSng(ix2 + 2 * (xm - ix2)), CSng(iy2 + 2 * (ym - iy2)))
                Case "From PF. Centre" : g.DrawLine(Pens.GhostWhite, xm, ym, ix2, iy2)
            End Select
        End If
        If instantgraph.RB_OnCircle.Checked Then
            Dim rectangle1 As New Rectangle
            Select Case mode_draw
                Case "Free Circle", "Centre on PF Centre"
                    g.DrawLine(Pens.GhostWhite, ix1, iy1, ix2, iy2)
                    ' The radius is the distance from anchor to mouse, and the width is the
                    ' diameter. Example: anchor (100, 100) and mouse (130, 140) give radius 50 and
                    ' a 100-pixel square at (50, 50).
                    rectangle1.Width = CInt(2 * Math.Sqrt((ix2 - ix1) ^ 2 + (iy2 - iy1) ^ 2))
                    rectangle1.Height = rectangle1.Width
                    rectangle1.X = CInt(ix1 - rectangle1.Width / 2)
                    rectangle1.Y = CInt(iy1 - rectangle1.Width / 2)
            End Select
            g.DrawEllipse(Pens.GhostWhite, rectangle1)
        End If
        g.Dispose()
    End Sub

End Class
