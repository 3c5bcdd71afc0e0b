' Handles the interactive side of the pole-figure window and every way of exporting its figures.
' Mouse drawing, the status line and figure selection work on the list
' Lo_xipf_trace.Les_figure_pole, which is 1-based through La_Figure_Marque (item La_Figure_Marque
' - 1 is the marked figure). The zoom buttons and the first/second point menu items change shared
' state and then call Trace_Figure to redraw. The exports all render each figure with
' Plot_PF_Papier, then write PNG files, the clipboard, a PowerPoint file, an HDF5 dataset or a
' text table, and most of them go through the shared SaveFileDialog_PF.
Imports TORVATRO.ModulepublicDeclarations
Imports PureHDF
Imports System.Drawing.Printing
Imports Accord.Math.Comparers
Imports TORVATRO.ModulepublicDeclarations.Pole_Figure
Imports TORVATRO.ModulepublicDeclarations.ODF_Calculation
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Math
Imports TORVATRO.Paillasse
Imports PureHDF.Filters
Imports System.Threading.Thread
Imports Accord.Math

Partial Public Class Pole_Figures
    Inherits System.Windows.Forms.Form

#Region "Gestion de la souris"

    ''' <summary>
    ''' Draws a live guide over figure num_fig while the mouse moves. The start point (ix1, iy1) is
    ''' recorded elsewhere, the cursor becomes (ix2, iy2), and the shape depends on the
    ''' Online/OnCircle radio buttons and the draw mode chosen in instantgraph.
    ''' </summary>
    Private Sub transfert_to_instantgraph_mouse_move(xx As Single, yy As Single, ByVal num_fig As Integer)
        Dim rectangle1 As New Rectangle
        Dim xm, ym, rayon As Single
        ' Nothing is drawn until both start coordinates are positive, so a zero or negative start
        ' point means no drag is under way.
        If ix1 > 0 And iy1 > 0 Then
            ix2 = CInt(xx)
            iy2 = CInt(yy)

            ' Refresh erases the previous guide before the new one is drawn on the same control
            ' surface, so only the latest line or circle stays visible.
            Dim g As Graphics = FlowLayoutPanel1.Controls(num_fig).CreateGraphics()
            FlowLayoutPanel1.Controls(num_fig).Refresh()
            Dim mode_draw As String = CStr(instantgraph.CB_drawmode.SelectedItem)
            xm = Lo_xipf_trace.Les_figure_pole(num_fig).xm
            ym = Lo_xipf_trace.Les_figure_pole(num_fig).ym
            rayon = Lo_xipf_trace.Les_figure_pole(num_fig).rayon

            If instantgraph.RB_Online.Checked Then

                Select Case mode_draw

                    Case "Free Line"
                        g.DrawLine(Pens.GhostWhite, ix1, iy1, ix2, iy2)

                    Case "Horizontal Line"
                        g.DrawLine(Pens.GhostWhite, ix1, iy1, ix2, iy1)

                    Case "Vertical Line"
                        g.DrawLine(Pens.GhostWhite, ix1, iy1, ix1, iy2)

                    Case "Crossing PF. Centre"
                        ' The far end is the cursor mirrored through the figure centre: ix2 +
                        ' 2*(xm - ix2) = 2*xm - ix2. With xm = 100 and ix2 = 60 the line runs from
                        ' 60 to 140, so it crosses the whole figure through its centre.
                        g.DrawLine(Pens.GhostWhite, ix2, iy2, CSng(ix2 + 2 * (xm - ix2)), CSng(iy2 + 2 * (ym - iy2)))

                    Case "From PF. Centre"
                        g.DrawLine(Pens.GhostWhite, xm, ym, ix2, iy2)

                End Select

            End If


            If instantgraph.RB_OnCircle.Checked Then
                Select Case mode_draw

                    ' Both circle modes centre the circle on the start point (ix1, iy1), and the
                    ' radius is the distance to the cursor. Any other mode leaves rectangle1 at
                    ' its default zero size at (0, 0).
                    Case "Free Circle", "Centre on PF Centre"
                        g.DrawLine(Pens.GhostWhite, ix1, iy1, ix2, iy2)
                        ' The width is twice the radius. A start of (100, 100) and a cursor at
                        ' (103, 104) give a distance of 5, a width and height of 10, and a corner
                        ' at (95, 95).
                        rectangle1.Width = CInt(2 * Math.Sqrt((ix2 - ix1) ^ 2 + (iy2 - iy1) ^ 2))
                        rectangle1.Height = rectangle1.Width
                        rectangle1.X = CInt(ix1 - rectangle1.Width / 2)
                        rectangle1.Y = CInt(iy1 - rectangle1.Width / 2)

                End Select
                g.DrawEllipse(Pens.GhostWhite, rectangle1)
            End If
            ' The Graphics object comes from CreateGraphics, so it is disposed here after every
            ' move.
            g.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' sous-routine de gestion de la frame d'état à l'affichage d'une figure de pole
    ''' </summary>
    ''' <param name="Num_Fig">numéro de la figure sujet à interrogation (sert de clé pour accéder à la structure dans xipf.les_figure_pole(i) </param>
    ''' <param name="LePoint">PointF identifiant les coordonnées Phi, Khi</param>
    Private Sub Remplit_StatusStrip(ByVal Num_Fig As Integer, ByVal LePoint As PointF)
        Dim Phi, Khi, Intens As Single
        Dim StrTexte As String
        Try
            ' Num_Fig is 1-based, so figure 1 reads item 0 of the list.
            With Lo_xipf_trace.Les_figure_pole(Num_Fig - 1)
                StrTexte = " | Pole Figure: (" & .hkl(0).ToString & .hkl(1).ToString & .hkl(3).ToString & ")"
                StrTexte = StrTexte & " | Symm.: " & Lo_xipf_trace.Lo_Sample.la_Phase.SystemCrist

                StrTexte = StrTexte & " | PF Index: " & .PF_Index.ToString("0.###")
                StrTexte = StrTexte & " | Intens Max.: " & .Intens_Max.ToString("0.###")

                StrTexte = StrTexte & " | Texture Index: " & Lo_xipf_trace.l_ODF.Texture_Index.ToString("0.###")

                Try

                    ' Negative values for Phi, Khi and Intens all together are treated as a point
                    ' outside the figure and shown as "Ind". Otherwise the angles are written with
                    ' at most two decimals, so 35.456 shows as "35.46 °".
                    .Get_Status_Info(LePoint.X, LePoint.Y, Phi, Khi, Intens)
                    If Phi < 0 And Khi < 0 And Intens < 0 Then
                        StrTexte = StrTexte & " | Phi= Ind, " & " Khi= Ind"
                        StrTexte = StrTexte & " | Current PF Value: " & " Ind"
                    Else
                        StrTexte = StrTexte & " | Phi= " & Phi.ToString("0.## °") & ", " & " Khi= " & Khi.ToString("0.## °")
                        StrTexte = StrTexte & " | Current PF Value:  " & Intens.ToString("0.###")
                    End If
                Catch ex As Exception
                    ' If Get_Status_Info throws, the label is cleared. If anything earlier throws,
                    ' the outer handler leaves the label as it was.
                    StrTexte = ""
                End Try
            End With
            lbl_localval.Text = StrTexte
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Sous routine pour contrôler l'affichage de la figure de pole d'intérêt
    ''' </summary>
    ''' <param name="La_figure">PictureBox qui correspond à la figure de pole d'intérêt </param>
    Private Sub Marque_la_figure(ByRef La_figure As PictureBox)

        ' All eighteen picture boxes lose their border first, so only the box passed in ends up
        ' framed.
        Try
            Pict_PF_1.BorderStyle = BorderStyle.None
            Pict_PF_2.BorderStyle = BorderStyle.None
            Pict_PF_3.BorderStyle = BorderStyle.None
            Pict_PF_4.BorderStyle = BorderStyle.None
            Pict_PF_5.BorderStyle = BorderStyle.None
            Pict_PF_6.BorderStyle = BorderStyle.None
            Pict_PF_7.BorderStyle = BorderStyle.None
            Pict_PF_8.BorderStyle = BorderStyle.None
            Pict_PF_9.BorderStyle = BorderStyle.None
            Pict_PF_10.BorderStyle = BorderStyle.None
            Pict_PF_11.BorderStyle = BorderStyle.None
            Pict_PF_12.BorderStyle = BorderStyle.None
            Pict_PF_13.BorderStyle = BorderStyle.None
            Pict_PF_14.BorderStyle = BorderStyle.None
            Pict_PF_15.BorderStyle = BorderStyle.None
            Pict_PF_16.BorderStyle = BorderStyle.None
            Pict_PF_17.BorderStyle = BorderStyle.None
            Pict_PF_18.BorderStyle = BorderStyle.None
            La_figure.BorderStyle = BorderStyle.FixedSingle
            ' With an empty figure list, Routine_EXE is run with N_Step_G = 3 to build figures
            ' before item La_Figure_Marque - 1 is read. The step counters are then reset to zero.
            If Lo_xipf_trace.Les_figure_pole.Count < 1 Then
                N_Step_G = 3 'on veut 3 figures
                I_Step_G = 0
                Routine_EXE()
                N_Step_G = 0 'on remet à zero
                I_Step_G = 0 ' par securite
                fin_PGB()
            End If
            ' The settings are read from the figure at La_Figure_Marque, not from the PictureBox
            ' passed in, so La_Figure_Marque must already point to the chosen figure.
            With Lo_xipf_trace.Les_figure_pole(La_Figure_Marque - 1)
                'pas de niveau isolignes en projection directe
                If RB_DirProj.Checked Then
                    ' In direct projection there are no isolines, so only the open "laboule" form
                    ' gets the figure, and the isoline controls are left unchanged.
                    If Application.OpenForms("laboule") IsNot Nothing Then CObj(Application.OpenForms("laboule")).sequenceplot(Lo_xipf_trace.Les_figure_pole(La_Figure_Marque - 1))
                    Exit Sub
                End If

                'Modifie les paramètres des isolignes en fonction de la figure marquée
                NUD_nblevel.Value = .Nb_Niveaux

                ' The NumericUpDown Maximum is raised to 110 % of the wanted value before Value is
                ' set. With Intens_Min = 12, Minimum = 0 and Maximum = 10, Maximum becomes 13.2
                ' and Value becomes 12.
                If Max(.Intens_Min, CSng(NUD_minlevel.Minimum)) > CSng(NUD_minlevel.Maximum) Then
                    NUD_minlevel.Maximum = CDec(Max(.Intens_Min, CSng(NUD_minlevel.Minimum)) * 1.1)
                End If

                NUD_minlevel.Value = CDec(Max(.Intens_Min, CSng(NUD_minlevel.Minimum)))
                If Max(.Intens_Max, CSng(NUD_maxlevel.Minimum)) > CSng(NUD_maxlevel.Maximum) Then
                    NUD_maxlevel.Maximum = CDec(Max(.Intens_Max, CSng(NUD_maxlevel.Minimum)) * 1.1)
                End If
                ' Max keeps the value from going below the Minimum, and the Maximum is raised
                ' above so that the value fits.
                NUD_maxlevel.Value = CDec(Max(.Intens_Max, CSng(NUD_maxlevel.Minimum)))
                ' Case n jumps to label n and falls through every label below it, so boxes n down
                ' to 1 are filled. For three levels, labels 3, 2 and 1 fill Levels(2..0) and
                ' Couleurs(2..0). A count that matches no case starts at label 12 and fills all
                ' twelve.
                Select Case NUD_nblevel.Value
                    Case 1
                        GoTo 1
                    Case 2
                        GoTo 2
                    Case 3
                        GoTo 3
                    Case 4
                        GoTo 4
                    Case 5
                        GoTo 5
                    Case 6
                        GoTo 6
                    Case 7
                        GoTo 7
                    Case 8
                        GoTo 8
                    Case 9
                        GoTo 9
                    Case 10
                        GoTo 10
                    Case 11
                        GoTo 11
                    Case 12
                        GoTo 12
                End Select
12:             TB_Isoline_Level_12.Text = Math.Round(.Levels(11), 2).ToString
                Btn_Isoline_Color_12.BackColor = .Couleurs(11)
11:             TB_Isoline_Level_11.Text = Math.Round(.Levels(10), 2).ToString
                Btn_Isoline_Color_11.BackColor = .Couleurs(10)
10:             TB_Isoline_Level_10.Text = Math.Round(.Levels(9), 2).ToString
                Btn_Isoline_Color_10.BackColor = .Couleurs(9)
9:              TB_Isoline_Level_9.Text = Math.Round(.Levels(8), 2).ToString
                Btn_Isoline_Color_9.BackColor = .Couleurs(8)
8:              TB_Isoline_Level_8.Text = Math.Round(.Levels(7), 2).ToString
                Btn_Isoline_Color_8.BackColor = .Couleurs(7)
7:              TB_Isoline_Level_7.Text = Math.Round(.Levels(6), 2).ToString
                Btn_Isoline_Color_7.BackColor = .Couleurs(6)
6:              TB_Isoline_Level_6.Text = Math.Round(.Levels(5), 2).ToString
                Btn_Isoline_Color_6.BackColor = .Couleurs(5)
5:              TB_Isoline_Level_5.Text = Math.Round(.Levels(4), 2).ToString
                Btn_Isoline_Color_5.BackColor = .Couleurs(4)
4:              TB_Isoline_Level_4.Text = Math.Round(.Levels(3), 2).ToString
                Btn_Isoline_Color_4.BackColor = .Couleurs(3)
3:              TB_Isoline_Level_3.Text = Math.Round(.Levels(2), 2).ToString
                Btn_Isoline_Color_3.BackColor = .Couleurs(2)
2:              TB_Isoline_Level_2.Text = Math.Round(.Levels(1), 2).ToString
                Btn_Isoline_Color_2.BackColor = .Couleurs(1)
1:              TB_Isoline_Level_1.Text = Math.Round(.Levels(0), 2).ToString
                Btn_Isoline_Color_1.BackColor = .Couleurs(0)

            End With
            ' The companion view is redrawn only while it is open.
            Dim boule As Object = Application.OpenForms("laboule")
            If boule IsNot Nothing Then boule.sequenceplot(Lo_xipf_trace.Les_figure_pole(La_Figure_Marque - 1))
        Catch ex As Exception
            MsgBox("Erreur dans 'Marque la figure'")
        End Try

    End Sub

#End Region

    'les sous-routines concernant les zooms avants et arrieres
    Private Sub ToolStripBtn_Redraw_Click(sender As Object, e As EventArgs) Handles ToolStripBtn_Redraw.Click
        ' Redraws with the current settings and zoom.
        Trace_Figure()
    End Sub

    Private Sub ToolStripButton_Xray_Zoom_Plus_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Xray_Zoom_Plus.Click
        ' Each click adds 0.1 to the zoom factor, capped at 5.0.
        Xray_Zoom_Factor = CSng(Min(Xray_Zoom_Factor + 0.1, 5.0))
        Trace_Figure()
    End Sub

    Private Sub ToolStripButton_Xray_Zoom_moins_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Xray_Zoom_moins.Click
        ' Each click takes 0.1 off the zoom factor, with a floor of 0.2.
        Xray_Zoom_Factor = CSng(Max(Xray_Zoom_Factor - 0.1, 0.2))
        Trace_Figure()
    End Sub

    Private Sub ToolStripButton_Xray_Zoom_Resize_Click(sender As Object, e As EventArgs) Handles ToolStripButton_Xray_Zoom_Resize.Click
        ' The factor goes back to 1 and Taille_Initiale runs before the redraw, so the figure
        ' returns to its starting size.
        Xray_Zoom_Factor = 1.0
        Taille_Initiale()
        Trace_Figure()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        ' The marked figure and the clicked coordinate Coord_Marque give the first point of a
        ' component. The Compo tool is checked only when Premier_Point_OK ends up True.
        Lo_xipf_trace.Set_First_point(La_Figure_Marque, Coord_Marque, Premier_Point_OK)
        If Premier_Point_OK Then ToolStrip_Compo.Checked = True
        Trace_Figure()
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        ' After a valid second point, Premier_Point_OK is cleared so the next pick starts a new
        ' pair, and the components list is rebuilt. If the point is not valid, the figure is only
        ' redrawn.
        Lo_xipf_trace.Set_Second_point(La_Figure_Marque, Coord_Marque, Second_Point_OK)
        If Second_Point_OK Then
            ToolStrip_Compo.Checked = True
            CB_ShowCompo.Checked = True
            Premier_Point_OK = False
            Components_XIPF.actualise_liste_composante_new(Components_XIPF.ListView1)
        Else
            Trace_Figure()
        End If
    End Sub

#Region "SAVING IN THE PICTUREBOX"

    Private Sub toolstrip_btn_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolstrip_btn_save.Click
        ' The suggested name is the shortened base name, "_PF" and hkl(0), hkl(1) and hkl(3). A
        ' base "SAMPLE_ALUMINIUM" with those indices at 1, 1 and 1 gives "SAMPLE_A_PF111.png".
        SaveFileDialog_PF.Filter = "Png files (*.png)|*.png"
        SaveFileDialog_PF.InitialDirectory = DirName_TORVATRO
        ' The name takes at most the first 8 characters of the base name.
        SaveFileDialog_PF.FileName = FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) _
                                     & "_PF" _
                                     & Lo_xipf_trace.Les_figure_pole(La_Figure_Marque - 1).hkl(0).ToString _
                                     & Lo_xipf_trace.Les_figure_pole(La_Figure_Marque - 1).hkl(1).ToString _
                                     & Lo_xipf_trace.Les_figure_pole(La_Figure_Marque - 1).hkl(3).ToString _
                                     & ".png"
        If SaveFileDialog_PF.ShowDialog() = DialogResult.OK Then
            ' Plot_PF_Papier renders the marked figure to a bitmap, which is saved as PNG and then
            ' disposed.
            Dim leBMP As Bitmap = CType(Plot_PF_Papier(Lo_xipf_trace.Les_figure_pole(La_Figure_Marque - 1), False), Bitmap)
            leBMP.Save(SaveFileDialog_PF.FileName, System.Drawing.Imaging.ImageFormat.Png)
            leBMP.Dispose()
        End If

    End Sub

    Private Sub ToolStrip_clipboard_Click(sender As Object, e As EventArgs) Handles ToolStrip_clipboard.Click
        ' The same rendering goes to the clipboard, with True as the second argument instead of
        ' the False used for files.
        Clipboard.SetImage(CType(Plot_PF_Papier(Lo_xipf_trace.Les_figure_pole(La_Figure_Marque - 1), True), Bitmap))
    End Sub

    Private Sub ToolStrip_btn_save_all_Click(sender As Object, e As EventArgs) Handles ToolStrip_btn_save_all.Click

    End Sub

    ''' <summary>
    ''' Tiles every figure into one PNG. The grid's columns and rows are counted from the on-screen
    ''' positions of the visible controls in FlowLayoutPanel1.
    ''' </summary>
    Sub All_to_One()
        SaveFileDialog_PF.Filter = "Png files (*.png)|*.png"
        SaveFileDialog_PF.InitialDirectory = DirName_TORVATRO
        SaveFileDialog_PF.FileName = FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) _
                                     & "_PF_all" & ".png"

        If SaveFileDialog_PF.ShowDialog() = DialogResult.OK Then

            Dim ncol As Integer
            Dim nlin As Integer
            ' The arrays hold Count + 1 entries, so at least one slot keeps its default 0.
            Dim xcoord(FlowLayoutPanel1.Controls.Count) As Integer
            Dim ycoord(FlowLayoutPanel1.Controls.Count) As Integer
            Dim index_pos As Integer = -1
            For Each c As Control In FlowLayoutPanel1.Controls
                If c.Visible Then
                    index_pos += 1
                    xcoord(index_pos) = c.Location.X
                    ycoord(index_pos) = c.Location.Y
                End If
            Next
            ' The subtraction removes the 0 from unused slots. Three visible figures at X = 3, 209
            ' and 415 and Y = 3 give xcoord {3, 209, 415, 0}, which is 4 distinct values and 3
            ' columns, and ycoord {3, 3, 3, 0}, which is 2 distinct values and 1 row.
            ncol = xcoord.Distinct.Count - 1
            nlin = ycoord.Distinct.Count - 1

            ' The canvas is ncol by nlin print-sized cells. It is 32-bit ARGB, so any cell without
            ' a figure stays transparent.
            Dim lebmp As New Bitmap((la_taille_FdP_Print.Width) * ncol,
                                    (la_taille_FdP_Print.Height) * nlin,
                                     System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            Dim ghBMP As Graphics = Graphics.FromImage(lebmp)
            Dim ind_FdP As Integer = 0
            Dim tempBMP As Bitmap
            For Each Uneficher As Pole_Figure In Lo_xipf_trace.Les_figure_pole
                ind_FdP += 1
                tempBMP = CType(Plot_PF_Papier(Uneficher, False), Bitmap)
                ' Figures fill the grid row by row. With ncol = 3, the fifth figure (index 4) goes
                ' to column 4 Mod 3 = 1 and row Int(4/3) = 1.
                ghBMP.DrawImage(tempBMP, New Rectangle(((ind_FdP - 1) Mod ncol) * tempBMP.Width,
                                                       Int((ind_FdP - 1) / ncol) * tempBMP.Height,
                                    tempBMP.Width, tempBMP.Height))
                tempBMP.Dispose()
            Next
            ghBMP.Dispose()
            lebmp.Save(SaveFileDialog_PF.FileName, System.Drawing.Imaging.ImageFormat.Png)
            lebmp.Dispose()

        End If
    End Sub ' save all pole figure to one image

    ''' <summary>
    ''' Builds the same tiled image as All_to_One and exports it as one picture to a .pptx file
    ''' chosen by the user.
    ''' </summary>
    Private Sub PF_to_PPT()
        Using saveFileDialog As New System.Windows.Forms.SaveFileDialog()
            saveFileDialog.Filter = "PowerPoint File (*.pptx)|*.pptx"
            saveFileDialog.Title = "Save PowerPoint File"
            saveFileDialog.DefaultExt = "pptx"
            ' The default name is the dataset's base name followed directly by a yyyyMMdd_HHmmss
            ' timestamp, so each export gets a new name.
            saveFileDialog.FileName = H5TORVATRO_File_Info.filename_sans_ext & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".pptx"

            If saveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                ' Collect bitmaps
                Dim bitmapsToExport As New List(Of Bitmap)()

                Dim ncol As Integer
                Dim nlin As Integer
                Dim xcoord(FlowLayoutPanel1.Controls.Count) As Integer
                Dim ycoord(FlowLayoutPanel1.Controls.Count) As Integer
                Dim index_pos As Integer = -1
                For Each c As Control In FlowLayoutPanel1.Controls
                    If c.Visible Then
                        index_pos += 1
                        xcoord(index_pos) = c.Location.X
                        ycoord(index_pos) = c.Location.Y
                    End If
                Next
                ncol = xcoord.Distinct.Count - 1
                nlin = ycoord.Distinct.Count - 1

                Dim lebmp As New Bitmap((la_taille_FdP_Print.Width) * ncol,
                                                       (la_taille_FdP_Print.Height) * nlin,
                                                        System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                Dim ghBMP As Graphics = Graphics.FromImage(lebmp)
                Dim ind_FdP As Integer = 0
                Dim tempBMP As Bitmap
                For Each Uneficher As Pole_Figure In Lo_xipf_trace.Les_figure_pole
                    ind_FdP += 1
                    tempBMP = CType(Plot_PF_Papier(Uneficher, False), Bitmap)
                    ghBMP.DrawImage(tempBMP, New Rectangle(((ind_FdP - 1) Mod ncol) * tempBMP.Width,
                                                           Int((ind_FdP - 1) / ncol) * tempBMP.Height,
                                            tempBMP.Width, tempBMP.Height))
                    tempBMP.Dispose()
                Next
                ghBMP.Dispose()
                ' Call the export function
                bitmapsToExport.Add(lebmp)
                ' The composite bitmap is the only item in the list. It is disposed right after
                ' the export call returns, so the export must have finished reading it by then.
                To_powerpoint.ExportBitmapsToPowerPoint(bitmapsToExport, saveFileDialog.FileName)
                lebmp.Dispose()
                Dim message As String = "The file: " & saveFileDialog.FileName & " has been saved in your working directory."
                Dim NoYesChoice As Boolean = True
                Dim CloseAll As Boolean = True
                ' MessageBox here is built with a constructor and shown modally, so it is a form
                ' class of the program rather than the WinForms static MessageBox.
                Dim response As DialogResult = New MessageBox(message, NoYesChoice, CloseAll, "succes").ShowDialog()
                If response = DialogResult.Yes Then

                ElseIf response = DialogResult.No Then

                End If
            End If
        End Using

    End Sub

    Private Sub Save_All_to_One_Click(sender As Object, e As EventArgs) Handles Save_All_to_One.Click
        ' The menu entry delegates to All_to_One.
        All_to_One()
    End Sub

    Private Sub Save_All_to_several_Click(sender As Object, e As EventArgs) Handles Save_All_to_several.Click


        SaveFileDialog_PF.Filter = "Png files (*.png)|*.png"
        SaveFileDialog_PF.InitialDirectory = DirName_TORVATRO
        SaveFileDialog_PF.FileName = FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) _
                                     & "_PFhkl" & ".png"
        If SaveFileDialog_PF.ShowDialog() = DialogResult.OK Then

            Dim lebmp As Bitmap
            Dim laFig As String
            ' One PNG is written per figure, and each bitmap is disposed once saved.
            For Each Uneficher As Pole_Figure In Lo_xipf_trace.Les_figure_pole
                lebmp = CType(Plot_PF_Papier(Uneficher, False), Bitmap)

                ' The last 10 characters are cut because the default suffix "_PFhkl.png" is 10
                ' long. For example, "ABCDEFGH_PFhkl.png" with type REC and hkl 1 1 1 gives
                ' "ABCDEFGH_PF_REC_111.png". A name typed with another ending loses only its
                ' extension.
                If SaveFileDialog_PF.FileName.EndsWith("_PFhkl.png", StringComparison.OrdinalIgnoreCase) Then
                    laFig = Mid(SaveFileDialog_PF.FileName, 1, Len(SaveFileDialog_PF.FileName) - 10)
                Else
                    laFig = System.IO.Path.ChangeExtension(SaveFileDialog_PF.FileName, Nothing)
                End If
                ' The name is rebuilt from the dialog's name on every pass, so the suffix of one
                ' figure never carries over to the next.
                laFig = laFig & "_PF_" & Uneficher.PF_Type & "_" & Uneficher.hkl(0).ToString & Uneficher.hkl(1).ToString & Uneficher.hkl(3).ToString & ".png"
                lebmp.Save(laFig, System.Drawing.Imaging.ImageFormat.Png)
                lebmp.Dispose()

            Next
        End If
    End Sub

    ''' <summary>
    ''' Collects every recalculated (REC) figure into a new EXPF for the current sample and phase,
    ''' and saves it as a measured dataset.
    ''' </summary>
    Private Sub Save_As_Measured_PF_Click(sender As Object, e As EventArgs) Handles Save_As_Measured_PF.Click
        Dim un_exptf As New EXPF
        un_exptf.la_phase = Lo_xipf_trace.Lo_Sample.la_Phase
        un_exptf.Sample = Lo_xipf_trace.Lo_Sample.Nom
        un_exptf.Origine_Data = "Recalculated PF"
        un_exptf.List_PF = New List(Of Pole_Figure)
        Dim index_pf As Integer = -1
        ' The loop runs from the last figure to the first, so List_PF holds the REC figures in
        ' reverse screen order.
        For i = Lo_xipf_trace.Les_figure_pole.Count To 1 Step -1
            If Lo_xipf_trace.Les_figure_pole.Item(i - 1).PF_Type = "REC" Then
                index_pf += 1
                ' A copy is saved, so the figures on screen keep their own arrays and stay REC.
                Dim la_copie As Pole_Figure = CType(Lo_xipf_trace.Les_figure_pole.Item(i - 1).Clone(), Pole_Figure)
                With la_copie
                    ' New Single(a, b) gives upper bounds a and b, so each array is (Nbe_Cour + 1)
                    ' by (Nbe_Cases + 1). The loop below sets only indices 0 to Nbe_Cour - 1 and 0
                    ' to Nbe_Cases - 1, and the last row and column keep the default 0.
                    .bdf_inf_reg = New Single(.Nbe_Cour, .Nbe_Cases) {}
                    .bdf_sup_reg = New Single(.Nbe_Cour, .Nbe_Cases) {}
                    .Coef_Cor_reg = New Single(.Nbe_Cour, .Nbe_Cases) {}

                    ' Lower and upper backgrounds of 0 and a correction factor of 1 make the
                    ' regularised corrections leave intensities unchanged.
                    For i1 = 0 To .Nbe_Cour - 1
                        For i2 = 0 To .Nbe_Cases - 1
                            .bdf_inf_reg(i1, i2) = 0.0
                            .bdf_sup_reg(i1, i2) = 0.0
                            .Coef_Cor_reg(i1, i2) = 1.0
                        Next i2
                    Next i1
                    .la_phase = Lo_xipf_trace.Lo_Sample.la_Phase
                End With
                un_exptf.List_PF.Add(la_copie)
            End If
        Next
        ' index_pf starts at -1, so adding 1 gives the number of REC figures copied, which is zero
        ' when none were found.
        un_exptf.Nb_Pole_Fig = index_pf + 1
        'convert to exp pole figure regene

        For Each shorePF As Pole_Figure In un_exptf.List_PF
            ' The type changes to EXP only after all copies are gathered, and only on the copies,
            ' so the figures on screen keep REC.
            If shorePF.PF_Type = "REC" Then shorePF.PF_Type = "EXP"
        Next

        ' The whole EXPF is written as one HDF5 dataset through TORVATRO_HDF5.
        TORVATRO_HDF5.Save_un_dataset_h5(un_exptf, True)


    End Sub

    Private Sub ToolStrip_Add_Report_all_Click(sender As Object, e As EventArgs) Handles ToolStrip_Add_Report_all.Click
    End Sub

    Private Sub Add_All_to_One_Click(sender As Object, e As EventArgs) Handles Add_All_to_One.Click
        Add_All_to_One_to_report()
    End Sub


    ''' <summary>
    ''' Exports the marked figure as a "phi ; khi ; intens" table, using the same name rule as the
    ''' PNG save but with .txt.
    ''' </summary>
    Private Sub ToolStrip_Save_Txt_Click(sender As Object, e As EventArgs) Handles ToolStrip_Save_Txt.Click
        SaveFileDialog_PF.Filter = "Text files (*.txt)|*.txt"
        SaveFileDialog_PF.InitialDirectory = DirName_TORVATRO
        SaveFileDialog_PF.FileName = FileSansExt.Substring(0, Math.Min(8, FileSansExt.Length)) _
                                     & "_PF" _
                                     & Lo_xipf_trace.Les_figure_pole(La_Figure_Marque - 1).hkl(0).ToString _
                                     & Lo_xipf_trace.Les_figure_pole(La_Figure_Marque - 1).hkl(1).ToString _
                                     & Lo_xipf_trace.Les_figure_pole(La_Figure_Marque - 1).hkl(3).ToString _
                                     & ".txt"
        If SaveFileDialog_PF.ShowDialog() = DialogResult.OK Then
            ' Values are written with ToString in the current culture, which may use a decimal
            ' comma, and the semicolons keep the columns apart either way.
            Dim leFic As New System.IO.StreamWriter(SaveFileDialog_PF.FileName)
            leFic.WriteLine("phi ; khi ; intens ")
            With Lo_xipf_trace.Les_figure_pole(La_Figure_Marque - 1)
                ' Direct projection writes its own rows through Trace_Projection_Directe_Export,
                ' using the same open writer.
                If .Plot_Direct Then
                    .Trace_Projection_Directe_Export(leFic)
                Else
                    ' On a regular grid the loops run over indices 1 to Nbe_Cour and 1 to
                    ' Nbe_Cases of the regularised arrays. Otherwise the rows come from the
                    ' nbpo_crm points of the phi_crm, khi_crm and Int_crm arrays, also starting at
                    ' 1.
                    If .Regular_Grid Then
                        For Ix = 1 To .Nbe_Cour
                            For Iy = 1 To .Nbe_Cases
                                leFic.WriteLine(.Phi_reg(Ix, Iy).ToString _
                                                 & " ; " & .khi_reg(Ix, Iy).ToString _
                                                 & " ; " & .intensite_reg(Ix, Iy).ToString _
                                                 )
                            Next
                        Next
                    Else
                        For index = 1 To .nbpo_crm
                            leFic.WriteLine(.phi_crm(index).ToString _
                                                     & " ; " & .khi_crm(index).ToString _
                                                     & " ; " & .Int_crm(index).ToString _
                                           )
                        Next
                    End If
                End If
            End With
            ' Close flushes the writer, so the rows reach the file only here.
            leFic.Close()
        End If
    End Sub

#End Region

End Class
